Imports System.Net
Imports System.Threading
Imports MySql.Data.MySqlClient

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' A fresh test database built from the program's own schema, with My.Settings pointing at it.
''' </summary>
Public Module TestDb
    ''' <summary>
    ''' Connection details for a local MySQL server, and the name of the database that Fresh drops
    ''' and creates again.
    ''' </summary>
    Public Const Server As String = "localhost"
    Public Const User As String = "raltavel"
    Public Const Password As String = "raltavel"
    Public Const Name As String = "raltavel_test"

    ''' <summary>
    ''' Call Fresh first in any test that touches the database, so that each test starts from the
    ''' schema alone and sees no earlier test's rows.
    ''' </summary>
    Public Sub Fresh()
        Config.showCriticalMessage = False
        ' This first connection names no database, because the test database may not exist yet and
        ' is dropped and created through it.
        Dim cn As String = Config.Connection_Create(Server, User, Password, "", False)
        ' Both statements go in one query. IF EXISTS lets the very first run work when there is
        ' nothing to drop.
        Database.Db_Query("DROP DATABASE IF EXISTS " & Name & "; CREATE DATABASE " & Name, cn)
        cn = Config.Connection_Create(Server, User, Password, Name)
        ' The program's own bundled SQL builds the tables inside the new database.
        Database.Db_Query(Global.Raltavel.My.Resources.ImportSql, cn)
        ' Column and the program's code read the connection from My.Settings, so setting it here
        ' points them all at the test database.
        Global.Raltavel.My.Settings.ConnectionString = cn
    End Sub

    Private Function Command(ByVal Values As Object()) As MySqlCommand
        Dim cmd As New MySqlCommand
        For i As Integer = 0 To Values.Length - 1
            cmd.Parameters.AddWithValue("@p" & i, Values(i))
        Next
        Return cmd
    End Function

    ''' <summary>
    ''' Runs Sql with the values as @p0, @p1...; returns the new row's id.
    ''' </summary>
    Public Function Insert(ByVal Sql As String, ParamArray Values As Object()) As Integer
        Dim id As Integer
        ' The command carries only the parameters; the SQL goes separately, and the id comes back
        ' through the last argument.
        Database.Db_Query_Cmd(Sql, Command(Values), "", True, id)
        Return id
    End Function

    ''' <summary>
    ''' The first column of each row that Sql finds, with the values as @p0, @p1...
    ''' </summary>
    Public Function Column(ByVal Sql As String, ParamArray Values As Object()) As String()
        Dim rows As New List(Of String)
        ' The connection and command are disposed once the reader is done, even if the query
        ' fails.
        Using cn As New MySqlConnection(Global.Raltavel.My.Settings.ConnectionString), cmd As MySqlCommand = Command(Values)
            cn.Open()
            cmd.Connection = cn
            cmd.CommandText = Sql
            Using reader As MySqlDataReader = cmd.ExecuteReader()
                While reader.Read()
                    ' A NULL first column comes back as an empty string, because DBNull.ToString
                    ' gives one.
                    rows.Add(reader(0).ToString)
                End While
            End Using
        End Using
        Return rows.ToArray
    End Function
End Module

''' <summary>
''' A small web site on 127.0.0.1: path to page text; a path missing from Pages gives 404.
''' </summary>
Public Class TestSite
    Implements IDisposable
    ''' <summary>
    ''' Keys have no leading slash: a request for /a/page.html looks up "a/page.html", and a query
    ''' string is not part of the key.
    ''' </summary>
    Public ReadOnly Pages As New Dictionary(Of String, String)
    Public ReadOnly Root As String
    ''' <summary>
    ''' Holds the body of the most recent POST, whatever its path; nothing clears it between
    ''' requests.
    ''' </summary>
    Public LastPost As String = ""
    Private ReadOnly Listener As New HttpListener

    Public Sub New()
        ' Random.Next excludes its upper bound, so the port is between 20000 and 39999.
        Dim port As Integer = New Random().Next(20000, 40000)
        ' The root ends in a slash, which HttpListener needs in a prefix and which lets tests
        ' write Root & "index.html".
        Root = "http://127.0.0.1:" & port & "/"
        Listener.Prefixes.Add(Root)
        Listener.Start()
        ' The listener is started before the thread runs, so GetContext can wait at once. As a
        ' background thread it never keeps the test process alive.
        Dim t As New Thread(AddressOf Serve)
        t.IsBackground = True
        t.Start()
    End Sub

    Private Sub Serve()
        While Listener.IsListening
            Try
                ' This waits for the next request; Dispose closing the listener makes it throw,
                ' which is how the loop ends.
                Dim ctx As HttpListenerContext = Listener.GetContext()
                If ctx.Request.HttpMethod = "POST" Then
                    LastPost = New IO.StreamReader(ctx.Request.InputStream).ReadToEnd()
                End If
                Dim page As String = Nothing
                Dim path As String = ctx.Request.Url.AbsolutePath.TrimStart("/"c)
                If Pages.TryGetValue(path, page) Then
                    ' Only paths ending in .png are typed as images; every other known page is
                    ' sent as UTF-8 HTML.
                    ctx.Response.ContentType = If(path.EndsWith(".png"), "image/png", "text/html; charset=utf-8")
                    ctx.Response.AddHeader("X-Test", "yes")
                Else
                    ' An unknown path gets status 404 with the word "missing" as its body.
                    ctx.Response.StatusCode = 404
                    page = "missing"
                End If
                Dim body As Byte() = Text.Encoding.UTF8.GetBytes(page)
                ' The length is counted in UTF-8 bytes, not characters, so a page holding "é"
                ' sends one byte more than its length.
                ctx.Response.ContentLength64 = body.Length
                ctx.Response.OutputStream.Write(body, 0, body.Length)
                ctx.Response.Close()
            Catch ex As Exception
            End Try
        End While
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Listener.Close()
    End Sub
End Class

Public Module UI
    ''' <summary>
    ''' Pumps the form's messages until Done holds or the time runs out.
    ''' </summary>
    Public Function WaitFor(ByVal Done As Func(Of Boolean), Optional ByVal Seconds As Integer = 20) As Boolean
        ' The default of 20 seconds allows roughly a thousand 20 ms rounds.
        Dim limit As Date = Now.AddSeconds(Seconds)
        While Not Done() AndAlso Now < limit
            ' DoEvents lets the form and its browser handle their queued messages on this thread
            ' while the test waits.
            Application.DoEvents()
            Thread.Sleep(20)
        End While
        ' Done is checked once more, so a condition that comes true at the deadline still counts.
        Return Done()
    End Function

    ''' <summary>
    ''' Answers each message box that the program opens while Action runs, and returns their texts.
    ''' </summary>
    Public Function Answering(ByVal Answer As DialogResult, ByVal Action As Action) As List(Of String)
        Dim seen As New List(Of String)
        ' A Forms timer ticks through the message loop, and a modal message box runs one too, so
        ' ticks still come while Action is blocked in a box.
        Dim timer As New System.Windows.Forms.Timer With {.Interval = 100}
        AddHandler timer.Tick, Sub()
                                   ' The list is copied so that boxes closing during the loop
                                   ' cannot change the collection being walked.
                                   For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                       If f.GetType().Name = "MessageBoxForm" Then
                                           ' The box's text is read from a private field by
                                           ' reflection. If the message box is some other type,
                                           ' nothing is seen and the list stays empty.
                                           seen.Add(CStr(f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f)))
                                           ' Setting DialogResult on a modal form ends its loop,
                                           ' so the box closes with Answer and Action goes on.
                                           f.DialogResult = Answer
                                       End If
                                   Next
                               End Sub
        timer.Start()
        Try
            Action()
        Finally
            ' The timer stops even when Action throws, so no later test's boxes are answered by
            ' it.
            timer.Stop()
        End Try
        Return seen
    End Function
End Module
