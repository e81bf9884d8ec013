''' <summary>
''' Holds program-wide state shared by the other modules: flags that mute message boxes, a stored
''' connection string, the server settings, and a thread status value. It also provides ShowError,
''' the single message-box path the database helpers report through, and a builder that assembles
''' MySQL connection strings from parts.
''' </summary>
Module Config

    Public showCriticalMessage As Boolean = True
    Public showProcessMessage As Boolean = True

    Public Sub ShowError(Optional ByVal msg As String = "", Optional ByVal module_error As String = "")
        ' When showCriticalMessage is False, errors are dropped silently; module_error becomes the
        ' box caption.
        If showCriticalMessage Then MsgBox(msg, MsgBoxStyle.Critical, module_error)
    End Sub

    Private _cn As String

    Public Property connectionString() As String
        Get
            Return _cn
        End Get
        Set(ByVal value As String)
            _cn = value
        End Set
    End Property

    Public Function Connection_Create(ByVal Server As String, ByVal User_ID As String, ByVal Password As String, Optional ByVal Database As String = "", Optional ByVal WithDatabase As Boolean = True) As String

        ' Parts are concatenated as given, so Connection_Create("h","u","p","d") yields
        ' "server=h;user id=u;password=p;database=d;".
        Connection_Create = "server=" & Server & ";user id=" & User_ID & ";password=" & Password & ";"

        ' Passing False omits the database key entirely, whatever Database holds.
        If WithDatabase Then
            Connection_Create &= "database=" & Database & ";"
        End If

    End Function

    Structure strSetting
        Dim Server As String
        Dim User_ID As String
        Dim Password As String
        Dim Database_Name As String
    End Structure
    Public setting As strSetting

    Public Enum threadEnum
        Finished = -1
        Canceled = -2
        Statusbar = 0
        LvMain = 1
        lvSecond = 2
        Text = 3
        Progressbar = 4
        Titlebar = 5
    End Enum

    Public threadControl As threadEnum

End Module
