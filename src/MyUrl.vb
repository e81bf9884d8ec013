''' <summary>
''' Wraps one URL string together with its parsed System.Uri. The constructor parses the string
''' once, and Host, IsSameHost and URIs all read that parsed value, while Url and GetFileNameFromURL
''' work on the raw string.
''' </summary>
Public Class MyUrl

    Private _url As String
    Private _uri As System.Uri

    Sub New(ByVal Url As String)
        Me._url = Url
        Try
            ' An empty Url, or one that fails to parse, leaves _uri as Nothing, and Host then
            ' throws.
            If Url.Length Then
                Me._uri = New System.Uri(Url)
            End If
        Catch ex As Exception
            ' Any exception raised in the Try, including one from a Nothing Url, is passed to
            ' ShowError with the URL and is not rethrown, so construction still completes.
            ShowError(Url & vbLf & ex.ToString, "New MyUrl Class")
        End Try
    End Sub

    Public Function IsSameHost(ByVal MainHost As String) As Boolean
        IsSameHost = False
        ' The host itself or one under it, so "sub.example.com" matches "example.com" and
        ' "notexample.com" does not.
        If Host = MainHost Or Host.EndsWith("." & MainHost) Then
            IsSameHost = True
        End If

        Return IsSameHost
    End Function

    Private Function isServerAccessible() As Boolean
        Try
            ' AndAlso means Ping runs only when a network is available; it waits up to 1000 ms,
            ' and any exception it throws gives False.
            If My.Computer.Network.IsAvailable() AndAlso My.Computer.Network.Ping(_uri, 1000) Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function

    Public Function GetFileNameFromURL() As String
        Try
            Return _url.Substring(Url.LastIndexOf("/") + 1)
        Catch
            Return _url
        End Try
    End Function

    Private Sub Sample()
        Dim address1 As New Uri("http://www.contoso.com/")
        Dim address2 As New Uri(address1, "catalog/shownew.htm?date=today")
        Console.WriteLine(address2.AbsolutePath)
    End Sub

    Public ReadOnly Property Host() As String
        Get
            Return _uri.Host
        End Get
    End Property
    Public ReadOnly Property Url() As String
        Get
            Return _url
        End Get
    End Property
    Public ReadOnly Property URIs() As System.Uri
        Get
            Return _uri
        End Get
    End Property

End Class
