' Lets the user enter a MySQL server, user, password and database name, test them, and store them
' as the application's connection string. The Load handler splits a saved connection string back
' into the four text boxes, and OK builds a new one with Config.Connection_Create and saves it to
' settings. The test button opens a connection, then checks the database's tables against a fixed
' list of seven names. If the connection fails it offers to create the database; if tables are
' missing it offers to run the ImportSql resource script again. Each helper builds its connection
' string from the current text boxes, so edits take effect before they are saved.
Imports MySql.Data.MySqlClient

Public Class frmSetting
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' Nothing is tested before saving, so the values are stored as typed even if a connection
        ' with them would fail.
        Dim CreateConnection As String = Config.Connection_Create(Server.Text, User_ID.Text, Password.Text, Database_Name.Text, True)
        My.Settings.ConnectionString = CreateConnection
        My.Settings.Save()
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub Test_Connection_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Test_Connection_Button.Click
        If Local_Test_Connection() Then
            ' Only reached once a connection opens; the table check then decides between reporting
            ' success and offering to re-run the schema script.
            If Local_Test_Table_IsExist() Then
                MsgBox("Connection successfully... ", vbInformation)
            Else
                If MsgBox("Database is exist, but table contain error. Do you wan't to re-create table? ", vbYesNo) = vbYes Then
                    ' False skips CREATE DATABASE because the database already accepted a
                    ' connection, and runs only the script.
                    If Local_Create_Database(False) Then
                        MsgBox("Creating new table is successfully...")
                    End If
                End If
            End If
        Else
            If MsgBox("Do you want to create new database """ & Database_Name.Text & """? ", vbYesNo) = vbYes Then
                ' The return value is not used here, so unlike the re-create branch no success
                ' message is shown.
                Local_Create_Database(True)
            End If
        End If
    End Sub

#Region "Local Function"
    ''' <summary>
    ''' Create new database
    ''' </summary>
    ''' <param name="CreateDatabase">BOOLEAN [TRUE] ^ Create database (if database variable not exist) <br/>[FALSE] ^ Create table only </param>
    Private Function Local_Create_Database(Optional ByVal CreateDatabase As Boolean = True) As Boolean
        ' Connects without a database name, because the database may not exist yet.
        Dim ConnectionString As String = Config.Connection_Create(Server.Text, User_ID.Text, Password.Text, "", False)
        ' Doubling backticks keeps the name as one quoted identifier, e.g. ab`c becomes `ab``c`.
        Dim CreateString As String = "CREATE DATABASE IF NOT EXISTS `" & Database_Name.Text.Replace("`", "``") & "`"
        ' Starts True so that when CreateDatabase is False the script step still runs.
        Dim ErrorChecked As Boolean = True
        If CreateDatabase Then
            ErrorChecked = Database.Db_Query(CreateString, ConnectionString, True)
        End If
        If ErrorChecked Then
            Dim CurrentConnection As New MySqlConnection
            ' This second connection names the database, so the script's tables are created inside
            ' it.
            ConnectionString = Config.Connection_Create(Server.Text, User_ID.Text, Password.Text, Database_Name.Text, True)
            ' This SQL will used to create database layer.
            Try
                CurrentConnection.ConnectionString = ConnectionString
                CurrentConnection.Open()
                ' The whole resource text runs as a single command on this connection.
                CreateString = My.Resources.ImportSql.ToString
                Dim CurrentCmd As New MySqlCommand(CreateString, CurrentConnection)
                CurrentCmd.ExecuteNonQuery()
                CurrentConnection.Close()
            Catch ex As Exception
                ErrorChecked = False
                ' Closing here releases the connection when Open or the script throws.
                CurrentConnection.Close()
                MsgBox(ex.ToString, vbCritical, "Create Database")
            End Try
        End If
        Return ErrorChecked
    End Function

    ''' <summary>
    ''' Test table is exist
    ''' </summary>
    Private Function Local_Test_Table_IsExist()
        Dim ErrorChecked As Boolean = True
        Dim CurrentConnection As New MySqlConnection
        Dim ConnectionString As String = Config.Connection_Create(Server.Text, User_ID.Text, Password.Text, Database_Name.Text, True)
        Try
            CurrentConnection.ConnectionString = ConnectionString
            CurrentConnection.Open()
            ' SHOW TABLES returns one column named Tables_in_ followed by the database name, which
            ' is read by that name below.
            Dim CMD As String = "SHOW TABLES FROM `" & Database_Name.Text.Replace("`", "``") & "`"
            Dim Command As New MySqlCommand(CMD, CurrentConnection)
            Dim Reader As MySqlDataReader = Command.ExecuteReader
            ' Read Data
            Dim AllTables As String() = New String() {"sites",
                                                        "sites_xpath",
                                                        "settings",
                                                        "unlink",
                                                        "links",
                                                        "links_html",
                                                        "links_xpath"}
            ' Uses the unescaped name, because the column header holds the plain database name.
            Dim ShowTablesName As String = "Tables_in_" & Database_Name.Text
            Dim GetTables() As String = {}
            Dim Count As Integer = 0
            While Reader.Read
                ' Grows the array by one slot per row, so Count ends equal to the number of tables
                ' read.
                ReDim Preserve GetTables(Count)
                GetTables(Count) = "" & Reader(ShowTablesName).ToString
                Count += 1
            End While
            ' Every name in AllTables must appear. Extra tables in the database are ignored.
            For Each CheckTable As String In AllTables
                Dim FoundTable As Boolean = False
                ' Loop Comparing Table String
                For Each GetTablesItem As String In GetTables
                    If GetTablesItem = CheckTable Then
                        FoundTable = True
                        Exit For
                    End If
                Next
                ' Is not found table?
                If FoundTable = False Then
                    ErrorChecked = False
                    ' The first missing table ends the search with a False result.
                    Exit For
                End If
            Next
            Reader.Close()
            CurrentConnection.Close()
        Catch ex As Exception
            ErrorChecked = False
            CurrentConnection.Close()
            MsgBox(ex.ToString, vbCritical, "Test Table Is Exist")
        End Try
        Return ErrorChecked
    End Function

    ''' <summary>
    ''' Test connection
    ''' </summary>
    Private Function Local_Test_Connection() As Boolean
        Dim ErrorChecked As Boolean = True
        Dim CurrentConnection As New MySqlConnection
        Dim ConnectionString As String = Config.Connection_Create(Server.Text, User_ID.Text, Password.Text, Database_Name.Text, True)
        Try
            CurrentConnection.ConnectionString = ConnectionString
            CurrentConnection.Open()
            ' Opening and then closing is the whole test. Any failure, such as a bad host, wrong
            ' credentials or an unknown database, returns False, and the caller then offers to
            ' create the database.
            CurrentConnection.Close()
        Catch ex As Exception
            ErrorChecked = False
            MsgBox(ex.ToString, vbCritical, "Test Connection")
        End Try
        Return ErrorChecked
    End Function

#End Region

    Private Sub frmSetting_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' An empty setting leaves the boxes at their designer values.
        If My.Settings.ConnectionString.Length > 0 Then
            ' Exploding connectino key.
            Dim ExpConnection() As String = My.Settings.ConnectionString.Split(";")
            For Each ItemConnection As String In ExpConnection
                ' Only the first "=" separates, so a value may hold "=" itself.
                Dim ExpItem() As String = ItemConnection.Split("=".ToCharArray, 2)
                ' An upper bound above zero means an "=" was present; pieces without one are
                ' ignored.
                If ExpItem.GetUpperBound(0) > 0 Then
                    ' Checking key value
                    Select Case ExpItem(0)
                        Case "server"
                            Server.Text = ExpItem(1)
                        Case "user id"
                            User_ID.Text = ExpItem(1)
                        Case "password"
                            Password.Text = ExpItem(1)
                        Case "database"
                            Database_Name.Text = ExpItem(1)
                    End Select
                End If
            Next
        End If
    End Sub
End Class
