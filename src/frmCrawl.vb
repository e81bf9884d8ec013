' Runs a crawl of one site from this form. On load it reads the site's settings and its xpath
' rules from MySQL into Data and DataXPath; Site_ID must be set before the form loads. Start runs
' a BackgroundWorker that fetches every link of the site still marked crawl=0, stores the page,
' its hash and its xpath results, and inserts the links it finds one level deeper with crawl=0.
' Each fetched link is set to crawl=1 at the end of Thread_Get_Html, so the worker loop ends once
' no pending row is left or cancellation is requested. Messages and progress reach the list and
' toolbar through Invoke and ReportProgress, because those controls belong to the UI thread.
Imports System.ComponentModel

Partial Public Class frmCrawl
    ''' <summary>
    ''' One row of sites_xpath, filled by Local_Init_Site_xPath. Thread_Get_Html evaluates value
    ''' against the page, strips the tags named in value_remove, and stores the result under id. A
    ''' name of "title" does not count toward the page being content.
    ''' </summary>
    Public Structure strXPath
        Dim id As Integer
        Dim name As String
        Dim value As String
        Dim value_remove As String
        Dim ishtml As Boolean
        Dim order As Integer
        Dim auto_tag_begin As String
        Dim auto_tag_end As String
    End Structure
    ' type: 0 - General Website / Document,  1 - Image , 2 - Document, 3 - Application (.xxx)
    Enum eTypeCrawl
        GENERAL = 0
        IMAGE = 1
        DOCUMENT = 2
        APPLICATION = 3
    End Enum

    ''' <summary>
    ''' Site settings keyed by column name, plus "host" taken from the url and "level" set to "0".
    ''' The worker reads them and passes them to Extract and URLCheckRule. NameValueCollection.Add
    ''' appends, so a key added twice would return comma-joined values.
    ''' </summary>
    Dim Data As New Collections.Specialized.NameValueCollection
    ''' <summary>
    ''' Stays Nothing when the site has no xpath rows, which is why Thread_Get_Html checks for
    ''' Nothing before looping.
    ''' </summary>
    Dim DataXPath() As strXPath

    ''' <summary>
    ''' Rows of the unlink table, loaded once per run in Thread_Crawl and handed to every
    ''' URLCheckRule.
    ''' </summary>
    Dim dtUnlink As DataTable

    Public Property URL As String

    Public Property Site_ID As String

    Private Sub frmCrawl_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.WindowState = FormWindowState.Maximized
        With lvMain
            .Dock = DockStyle.Fill
            .View = View.Details
            With .Columns
                .Add("Information").Width = 600
                .Add("Status").Width = 450
                .Add("Time").Width = 250
            End With
        End With

        ' The toggle mirrors the shared showProcessMessage flag. That flag decides whether each
        ' checked link gets its own list row or only updates the status bar.
        tsbShowProcess.Checked = showProcessMessage

        ' Fills Data and DataXPath here on the UI thread, so they are ready before the worker can
        ' be started.
        Local_Init_Site()

    End Sub

#Region "UI"
    Private Sub tsbStartStop_Click(sender As Object, e As EventArgs) Handles tsbStartStop.Click
        ' The button's own caption serves as the running state: Local_Start_Crawl sets it to
        ' "Stop" and Local_Stop_Crawl sets it back to "Start".
        If tsbStartStop.Text = "Start" Then
            Local_Start_Crawl()
        Else
            Local_Stop_Crawl()
        End If
    End Sub
    Private Sub tsbShowProcess_Click(sender As Object, e As EventArgs) Handles tsbShowProcess.Click
        tsbShowProcess.Checked = Not tsbShowProcess.Checked
        showProcessMessage = tsbShowProcess.Checked
    End Sub

    Private Sub tsMain_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles tsMain.ItemClicked

    End Sub

    Private Sub lvMain_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles lvMain.MouseDoubleClick
        If Not lvMain.SelectedItems Is Nothing Then
            ' Only the summary rows written by Thread_Extract_Html carry a link_id in Tag. Other
            ' rows have an empty Tag, so double-clicking them opens nothing.
            If lvMain.SelectedItems(0).Tag.ToString.Length > 0 Then
                Dim frm As New frmEditLink
                frm.Link_ID = lvMain.SelectedItems(0).Tag
                frm.Show()
            End If
        End If
    End Sub

    Private Sub lvMain_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lvMain.SelectedIndexChanged

    End Sub
#End Region

#Region "bw_event"
    Private Sub bw_DoWork(sender As Object, e As DoWorkEventArgs) Handles bw.DoWork
        Thread_Crawl(sender, e)
    End Sub

    Private Sub bw_ProgressChanged(sender As Object, e As ProgressChangedEventArgs) Handles bw.ProgressChanged
        ' Runs on the UI thread. Only the value is passed, so the maximum and visibility of the
        ' progress bar keep their current settings.
        Thread_Progress(e.ProgressPercentage)
    End Sub

    Private Sub bw_RunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs) Handles bw.RunWorkerCompleted
        ' Cancelled is true only when Thread_Crawl set e.Cancel after seeing CancellationPending.
        If e.Cancelled = True Then
            Thread_Info("Canceled!")
        ElseIf e.Error IsNot Nothing Then
            Thread_Info("Error: " & e.Error.Message)
        Else
            Thread_Info("Done!")
        End If
    End Sub
#End Region

#Region "Local Function"
    Private Sub Local_Init_Site()
        ' Nothing is loaded when Site_ID is empty, so Data stays empty.
        If Site_ID.Length > 0 Then

            Dim myconn As MySql.Data.MySqlClient.MySqlConnection
            Dim MyCommand As MySql.Data.MySqlClient.MySqlCommand
            Dim MyDataReader As MySql.Data.MySqlClient.MySqlDataReader
            Dim sSql As String

            myconn = New MySql.Data.MySqlClient.MySqlConnection(My.Settings.ConnectionString)

            sSql = "SELECT * FROM sites WHERE site_id=@site_id "
            MyCommand = New MySql.Data.MySqlClient.MySqlCommand(sSql, myconn)
            MyCommand.Parameters.AddWithValue("@site_id", Site_ID)

            Try
                myconn.Open()
                MyDataReader = MyCommand.ExecuteReader
                Do While MyDataReader.Read = True
                    ' Each column is concatenated with "" so the values are stored as strings.
                    ' Thread_Get_Html later compares document_type to 0 and tests save_to_folder
                    ' by its length.
                    Data.Add("site_id", MyDataReader.Item("site_id"))
                    Data.Add("url", "" & MyDataReader.Item("url"))
                    Data.Add("title", "" & MyDataReader.Item("title"))
                    Data.Add("spider_depth", "" & MyDataReader.Item("spider_depth"))
                    Data.Add("required", "" & MyDataReader.Item("required"))
                    Data.Add("disallowed", "" & MyDataReader.Item("disallowed"))
                    Data.Add("can_leave_domain", "" & MyDataReader.Item("can_leave_domain"))
                    Data.Add("save_to_folder", "" & MyDataReader.Item("save_to_folder"))
                    Data.Add("max_file_count", "" & MyDataReader.Item("max_file_count"))
                    ' store level
                    Data.Add("level", "0")
                    Data.Add("document_type", "" & MyDataReader.Item("document_type"))

                    ' host is derived from the stored url. If the url cannot be parsed, Uri
                    ' throws, and the catch below shows the message box.
                    Dim siteUri As New Uri(Data.Item("url").ToString)
                    Data.Add("host", siteUri.Host)

                Loop
                ' Loads the xpath rules on a second connection while this reader is still open.
                ' Because it is inside this Try, the title is only set when both queries ran.
                Local_Init_Site_xPath()

                ' More Info
                Me.Text = Data.Item("title").ToString & " - " & Data.Item("url").ToString

                MyDataReader.Close()
            Catch ex As Exception
                MsgBox(ex.ToString)
            Finally
                myconn.Close()
            End Try


        End If
    End Sub
    Private Sub Local_Init_Site_xPath()
        Dim myconn As MySql.Data.MySqlClient.MySqlConnection
        Dim MyCommand As MySql.Data.MySqlClient.MySqlCommand
        Dim MyDataReader As MySql.Data.MySqlClient.MySqlDataReader
        Dim sSql As String

        myconn = New MySql.Data.MySqlClient.MySqlConnection(My.Settings.ConnectionString)

        ' ORDER BY xpath_order fixes the order in which Thread_Get_Html evaluates and saves the
        ' rules.
        sSql = "SELECT * FROM sites_xpath WHERE site_id=@site_id ORDER BY xpath_order"
        MyCommand = New MySql.Data.MySqlClient.MySqlCommand(sSql, myconn)
        MyCommand.Parameters.AddWithValue("@site_id", Me.Site_ID)

        Try
            myconn.Open()
            MyDataReader = MyCommand.ExecuteReader
            Dim i As Integer = 0
            Do While MyDataReader.Read = True
                ' Grows the array by one slot per row, so with three rows DataXPath ends with
                ' indexes 0 to 2.
                ReDim Preserve DataXPath(i)
                DataXPath(i).id = "" & MyDataReader.Item("xpath_id")
                DataXPath(i).name = "" & MyDataReader.Item("xpath_name")
                DataXPath(i).value = "" & MyDataReader.Item("xpath_value")
                DataXPath(i).value_remove = "" & MyDataReader.Item("xpath_value_remove")
                ' The text of the column is converted implicitly to Boolean when it is assigned to
                ' ishtml.
                DataXPath(i).ishtml = "" & MyDataReader.Item("xpath_result_is_html")
                DataXPath(i).order = "" & MyDataReader.Item("xpath_order")
                DataXPath(i).auto_tag_begin = "" & MyDataReader.Item("xpath_auto_tag_begin")
                DataXPath(i).auto_tag_end = "" & MyDataReader.Item("xpath_auto_tag_end")
                i += 1
            Loop
            MyDataReader.Close()
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            myconn.Close()
        End Try


    End Sub
    Private Sub Local_Start_Crawl()
        With tsbStartStop
            .Text = "Stop"
            ' The button is switched before the worker starts. A second click therefore goes to
            ' Local_Stop_Crawl, even when the worker was already busy and was not restarted.
            .Image = My.Resources.hourglass_stop
        End With
        With lvMain
            .Items.Clear()
        End With
        If Not bw.IsBusy = True Then

            ' Start the asynchronous operation.
            bw.RunWorkerAsync()
        End If
    End Sub
    Private Sub Local_Stop_Crawl()
        If bw.WorkerSupportsCancellation = True Then
            ' CancelAsync only raises CancellationPending. The worker finishes the link it is
            ' working on and checks the flag after it, while the button is reset at once.
            bw.CancelAsync()
        End If
        Try
            With tsbStartStop
                .Text = "Start"
                ' This also runs on a normal finish, through the Invoke at the end of
                ' Thread_Crawl, which resets the button for the next run.
                .Image = My.Resources.hourglass_run
            End With
        Catch ex As Exception
            ShowError(ex.ToString, "Local Stop Crawl")
        End Try
    End Sub
#End Region

#Region "Thread"
    ''' <summary>
    ''' Makes sure the site's start url is queued with crawl=0. It is inserted at level 0 if
    ''' missing, or reset if it is already in links, so every run begins from the start page.
    ''' </summary>
    Private Sub Thread_Crawl_Init()
        Dim myconn As New MySql.Data.MySqlClient.MySqlConnection(My.Settings.ConnectionString)
        myconn.Open()

        Try
            Dim sSql As String
            Dim MyCommand As MySql.Data.MySqlClient.MySqlCommand

            sSql = "SELECT COUNT(*) FROM links WHERE url=@url AND site_id=@site_id LIMIT 1"
            MyCommand = New MySql.Data.MySqlClient.MySqlCommand(sSql, myconn)
            With MyCommand
                ' @indexdate is not used by the COUNT. It is added here because the same command,
                ' with all its parameters, is handed to Db_Query_Cmd together with the UPDATE
                ' text.
                .Parameters.AddWithValue("@indexdate", Now)
                .Parameters.AddWithValue("@url", Data.Item("url"))
                .Parameters.AddWithValue("@site_id", Data.Item("site_id"))
            End With
            Dim i As Integer = MyCommand.ExecuteScalar
            ' ExecuteScalar returns the count as a Long, which is narrowed to Integer. A result of
            ' 0 means the start url has no row yet for this site.
            If i = 0 Then
                Dim nameVal As New Collections.Specialized.NameValueCollection
                With nameVal
                    .Add("site_id", Data.Item("site_id"))
                    .Add("url", Data.Item("url"))
                    .Add("size", 0)
                    .Add("md5sum", "")
                    .Add("level", 0)
                    .Add("crawl", 0)

                End With
                Thread_Save_Crawl(nameVal)
                ' save in database
            Else
                sSql = "UPDATE links SET crawl=0, indexdate=@indexdate WHERE url=@url AND site_id=@site_id LIMIT 1"
                Db_Query_Cmd(sSql, MyCommand, "", True, 0)
            End If

            Exit Try

        Catch ex As Exception
            ShowError(ex.ToString, "Thread Crawl Init")
        Finally
            myconn.Close()
        End Try
    End Sub

    Private Function Thread_Populate_Url() As DataTable
        Dim dt As New DataTable

        Dim myconn As MySql.Data.MySqlClient.MySqlConnection
        Dim MyCommand As MySql.Data.MySqlClient.MySqlCommand
        Dim MyDataReader As MySql.Data.MySqlClient.MySqlDataReader
        Dim sSql As String

        myconn = New MySql.Data.MySqlClient.MySqlConnection(My.Settings.ConnectionString)

        ' Returns every pending link of the site. If the query fails, the table is empty, so
        ' UrlCount becomes 0 and the crawl loop ends.
        sSql = "SELECT * FROM links WHERE site_id=@site_id AND crawl=0"
        MyCommand = New MySql.Data.MySqlClient.MySqlCommand(sSql, myconn)
        MyCommand.Parameters.AddWithValue("@site_id", Data.Item("site_id"))

        Try
            myconn.Open()
            MyDataReader = MyCommand.ExecuteReader
            dt.Load(MyDataReader)
            MyDataReader.Close()
        Catch ex As Exception
            ShowError(ex.ToString, "")
        Finally
            myconn.Close()
        End Try

        Return dt
    End Function
    Private Function Thread_Populate_Unlink() As DataTable
        Dim dt As New DataTable

        Dim myconn As MySql.Data.MySqlClient.MySqlConnection
        Dim MyCommand As MySql.Data.MySqlClient.MySqlCommand
        Dim MyDataReader As MySql.Data.MySqlClient.MySqlDataReader
        Dim sSql As String

        myconn = New MySql.Data.MySqlClient.MySqlConnection(My.Settings.ConnectionString)

        ' Loads the whole unlink table with no filter. URLCheckRule receives it through dtUnlink
        ' and uses it when checking links.
        sSql = "SELECT * FROM unlink"
        MyCommand = New MySql.Data.MySqlClient.MySqlCommand(sSql, myconn)

        Try
            myconn.Open()
            MyDataReader = MyCommand.ExecuteReader
            dt.Load(MyDataReader)
            MyDataReader.Close()
        Catch ex As Exception
            ShowError(ex.ToString, "")
        Finally
            myconn.Close()
        End Try

        Return dt
    End Function

    ''' <summary>
    ''' Runs on the worker thread. Stamps the site, queues the start url, then crawls in rounds.
    ''' Each round reloads all crawl=0 links, which includes the ones inserted by the previous
    ''' round, and the loop stops when a round finds none.
    ''' </summary>
    Private Sub Thread_Crawl(sender As System.Object, e As DoWorkEventArgs)
        '' use for thread, report UI when looping
        Dim worker As BackgroundWorker = CType(sender, BackgroundWorker)

        ' update sites indexdate
        Thread_Update_Sites_Info()

        Thread_Crawl_Init()

        ' Starts at 1 only so the Do loop runs at least once. It is overwritten by the real row
        ' count at the top of every round.
        Dim UrlCount As Integer = 1


        ' Unlink
        dtUnlink = Thread_Populate_Unlink()

        Do While UrlCount <> 0
            Dim dt As New DataTable
            dt = Thread_Populate_Url()
            UrlCount = dt.Rows.Count
            For Each dr As DataRow In dt.Rows
                ' CheckRule is False for level 0, so the start page is never refused by the rules.
                ' Deeper links are checked again here even though they passed the check when they
                ' were extracted.
                Dim rs As String = Thread_Get_Html(dr.Item("url"), dr.Item("link_id"), dr.Item("level"), True, IIf(dr.Item("level") <> 0, True, False), True)
                ' An empty result means every download method failed or the rules refused the
                ' page. That link is still marked crawl=1, so it is not retried in the next round.
                If rs.Length > 0 Then

                    Thread_Extract_Html(rs, dr.Item("url"), dr.Item("link_id"), dr.Item("level"), True)

                End If
                ' Cancellation is only looked at after a whole link has been fetched and
                ' extracted. Setting UrlCount to 0 also ends the outer Do loop.
                If worker.CancellationPending = True Then
                    e.Cancel = True
                    UrlCount = 0
                    Exit For
                End If
            Next
        Loop
        ' The toolbar belongs to the UI thread.
        Invoke(New Action(AddressOf Local_Stop_Crawl))
    End Sub

    ''' <summary>
    ''' Fetches one page and records it. It tries three download methods in turn, each only when the
    ''' previous one returned an empty string. For general sites it saves the xpath results and the
    ''' raw HTML, then updates the links row. The link is always set to crawl=1 at the end, even
    ''' after an error.
    ''' </summary>
    Private Function Thread_Get_Html(pageUrl As String, Link_id As Integer, Level As Integer, Optional showInfo As Boolean = True, Optional CheckRule As Boolean = True, Optional GetByHttpWebRequest As Boolean = True) As String
        Dim rValue As String = ""
        '' Crawl funciton
        Dim status As String = "Success"
        Dim isValidRule As Boolean = True
        Dim sSql As String

        sSql = ""

        Try

            ' Level 0 skips the rule check, so the start url is always fetched. When a link is
            ' refused, status carries the reason into the error row.
            If (CheckRule = True And Level > 0) Then
                isValidRule = Thread_Check_Rule(pageUrl, Level, status)
            End If


            ' Progress steps 10, 30, 40, 50, 60, 80, 90 and 100 mark the stages of a single page,
            ' not the progress of the whole crawl.
            bw.ReportProgress(10)
            If isValidRule = True Then
                Dim cr As New Crawl(pageUrl)
                If Data.Item("save_to_folder").Length > 0 Then
                    cr.Saveto_Folder = Data.Item("save_to_folder")
                End If

                '' get html              
                If showInfo = True Then
                    Thread_Info("Get HTML (WebRequest) from " & pageUrl, , , 1)
                End If
                rValue = cr.GetWith_WebRequest


                bw.ReportProgress(30)
                If rValue.Length = 0 Then
                    If showInfo = True Then
                        Thread_Info("Get HTML (webClient) from " & pageUrl, , , 1)
                    End If
                    rValue = cr.GetWith_HttpWebRequest
                    bw.ReportProgress(40)
                    If rValue.Length = 0 Then
                        If showInfo = True Then
                            Thread_Info("Get HTML (webClient) from " & pageUrl, , , 1)
                        End If
                        rValue = cr.GetWith_WebClient(True)
                        bw.ReportProgress(50)

                    End If
                End If

                If rValue.Length > 0 Then
                    If showInfo = True Then
                        Thread_Info("Get Content from " & pageUrl, , , 1)
                    End If


                    ' The MD5 hash of the downloaded text is stored in links.md5sum.
                    Dim enc As New Encript
                    Dim md5sum As String = enc.getMD5Hash(rValue)

                    Dim html As New MyHtmlAgilityPack(rValue)

                    ' remove comment
                    html.Tag_Comment_Remove()

                    Dim content_type As String = cr.Content_Type
                    Dim Status_str As String = cr.Status
                    Dim Status_code As Integer = cr.Status_Code
                    Dim link_iscontent As Boolean = False

                    bw.ReportProgress(60)

                    ' doctype = 0 general

                    If Data.Item("document_type") = 0 Then
                        ' xpath
                        If DataXPath IsNot Nothing AndAlso DataXPath.Length > 0 Then
                            Dim get_text As String
                            Dim is_content As Integer = 0

                            For Each xp As strXPath In DataXPath

                                ' Each rule is evaluated against the same parsed page, which has
                                ' already had its comments removed.
                                get_text = html.Get_Text_From_xPath(xp.value, xp.ishtml)

                                ' The result ends in a line break even when the path matched nothing.
                                If get_text.Trim.Length > 0 Then
                                    ' The matched fragment is parsed again on its own so the tags
                                    ' named in value_remove can be stripped from it before it is
                                    ' saved.
                                    If xp.value_remove.Length > 0 Then
                                        Dim html_tmp As New MyHtmlAgilityPack(get_text)
                                        get_text = html_tmp.Tag_Remove(xp.value_remove, False)
                                    End If

                                    Local_Save_Links_xPath(get_text, Link_id, Site_ID, xp.id)
                                    ' Any rule not named "title" that yields text marks the page
                                    ' as content. is_content is never reset, so one such match is
                                    ' enough to keep link_iscontent True.
                                    If xp.name <> "title" Then
                                        '' check if it's a content
                                        If get_text.Length > 0 Then
                                            is_content += 1
                                        End If

                                    End If
                                    '' check if it's a content, >= 1 then return true
                                    If is_content >= 1 Then
                                        link_iscontent = True
                                    End If

                                End If
                            Next
                        End If
                    End If

                    bw.ReportProgress(80)

                    'get size of page
                    Dim _size As Double = FormatNumber(Len(rValue) / 1024, 2)


                    '' update to db
                    Dim MyCommand As New MySql.Data.MySqlClient.MySqlCommand
                    '' update content and size, md5sum            


                    sSql = "UPDATE links SET crawl=1, indexdate=@indexdate, size=@size, md5sum=@md5sum, link_iscontent=@link_iscontent, content_type=@content_type, " _
                        & "status_code=@status_code, status=@status WHERE link_id = " & Link_id

                    With MyCommand
                        .Parameters.AddWithValue("@indexdate", Now)
                        .Parameters.AddWithValue("@size", _size)
                        .Parameters.AddWithValue("@md5sum", md5sum)
                        .Parameters.AddWithValue("@link_iscontent", link_iscontent)
                        .Parameters.AddWithValue("@content_type", content_type)
                        .Parameters.AddWithValue("@status_code", Status_code)
                        .Parameters.AddWithValue("@status", Status_str)

                    End With

                    ' save result to table links_html, links_xpath
                    Db_Query_Cmd(sSql, MyCommand, "", True, 0)

                    If Data.Item("document_type") = 0 Then
                        ' INSERT IGNORE skips the row when it collides with a unique key of
                        ' links_html, so a stored page is not replaced on a later crawl.
                        sSql = "INSERT IGNORE INTO links_html (link_id, site_id, html) VALUES  (@link_id, @site_id, @html) "
                        MyCommand = New MySql.Data.MySqlClient.MySqlCommand
                        With MyCommand.Parameters
                            .AddWithValue("@link_id", Link_id)
                            .AddWithValue("@site_id", Site_ID)
                            .AddWithValue("@html", rValue)
                        End With

                        Db_Query_Cmd(sSql, MyCommand, "", True, 0)
                    End If

                End If
                bw.ReportProgress(90)
            Else
                If showInfo = True Then
                    Thread_Info("Error while get content from " & pageUrl, status)
                End If

            End If

        Catch ex As Exception
            ShowError(ex.ToString, "Thread Get Html")
        End Try
        bw.ReportProgress(100)

        ' Runs after the Try, even when fetching threw, so every processed link leaves the pending
        ' set and the crawl loop can end.
        sSql = "UPDATE links SET crawl=1 WHERE link_id = " & Link_id
        Db_Query(sSql, "", True)
        Return rValue
    End Function

    ''' <summary>
    ''' Pulls the links out of a page and queues the ones the rules accept as new rows one level
    ''' deeper. It reports each link and a summary row whose Tag holds link_id.
    ''' </summary>
    Private Function Thread_Extract_Html(Html As String, UrlPage As String, link_id As Integer, Level As Integer, Optional showInfo As Boolean = True) As Boolean
        Dim status As Boolean = False
        Dim msg As String = ""
        Dim status_msg As String = ""

        If showInfo = True Then
            Thread_Info("Extracting Content from " & UrlPage, , , 1)
        End If
        Dim ext As New Extract(Html)
        With ext
            ' Links resolve against the page they were found on.
            .Data = New Collections.Specialized.NameValueCollection(Data)
            .Data("url") = UrlPage
            Dim arList As ArrayList = .Extract_Html
            ' Found links are one level below their page. For example, links found on a level 2
            ' page are checked and saved with level 3.
            Level += 1
            Dim totalNew As Integer = 0
            Dim totalLost As Integer = 0
            Dim i As Integer = 0

            For Each linkUrl As String In arList
                Dim checkRule As Boolean = True
                status_msg = "Success"
                msg = "Checking URL: " & linkUrl

                ' check rule
                Try
                    ' If the rule check throws, the link is refused with the error, as in frmNew's check.
                    checkRule = Thread_Check_Rule(linkUrl, Level, status_msg)
                Catch ex As Exception
                    checkRule = False
                    status_msg = ex.Message
                    ShowError(ex.ToString, "Thread Extract HTML")
                End Try

                If checkRule = True Then
                    ' start save
                    Dim nameVal As New Collections.Specialized.NameValueCollection
                    With nameVal
                        .Add("site_id", Data.Item("site_id"))
                        .Add("url", linkUrl)
                        .Add("size", 0)
                        .Add("md5sum", "")
                        .Add("level", Level)

                        .Add("crawl", 0)
                    End With
                    ' Saved with crawl=0 so the next round of Thread_Crawl fetches the link.
                    ' INSERT IGNORE in Thread_Save_Crawl skips rows that collide with a unique
                    ' key, yet the link is still counted as new.
                    Thread_Save_Crawl(nameVal)
                    totalNew += 1
                Else
                    totalLost += 1
                End If
                If showInfo = True Then
                    ' With showProcessMessage off, ControlDisplay is 1, so each checked link only
                    ' replaces the status bar text instead of adding a list row.
                    Thread_Info(msg, status_msg, , IIf(showProcessMessage = True, 0, 1))
                End If
                i += 1
            Next
            '' Report summary
            If showInfo = True Then
                Thread_Info("Found " & arList.Count & " In Links From " & UrlPage, totalNew & " New, " & totalLost & " Failed.", , , link_id.ToString)
            End If

        End With

        If showInfo = True Then
            Thread_Info("Ready", , , 1)
        End If
        status = True
        Return status
    End Function
    ''' <summary>
    ''' A new URLCheckRule is built for each call. It gets the shared Data and dtUnlink and the
    ''' level of the link, and its reason comes back through Status.
    ''' </summary>
    Private Function Thread_Check_Rule(Uri As String, Level As Integer, ByRef Status As String) As Boolean
        Dim cls As New URLCheckRule
        With cls
            .dtUnlink = dtUnlink
            .Data = Data
            .Level = Level

            Return .Check_Rule(Uri, Status)
        End With
    End Function

    ''' <summary>
    ''' ControlDisplay 0 adds a row to the list. Any other value only replaces the status bar text.
    ''' Called from the worker, it runs on the UI thread: Mono hangs when the list scrolls from another thread.
    ''' </summary>
    Private Sub Thread_Info(info As String, Optional status As String = "", Optional date_info As String = "", Optional ControlDisplay As Integer = 0, Optional TagId As String = "")
        If InvokeRequired Then
            Invoke(New Action(Of String, String, String, Integer, String)(AddressOf Thread_Info), info, status, date_info, ControlDisplay, TagId)
            Return
        End If
        ' With no time given, the current time as text fills the Time column.
        If date_info.Length = 0 Then
            date_info = CDate(Now).ToString
        End If

        Try
            If ControlDisplay = 0 Then
                With lvMain
                    Dim lvItems As ListViewItem = .Items.Add(info)
                    lvItems.SubItems.Add(status)
                    lvItems.SubItems.Add(date_info)
                    lvItems.EnsureVisible()
                    ' The row is only used by lvMain_MouseDoubleClick, which opens frmEditLink
                    ' when this Tag is not empty.
                    lvItems.Tag = TagId

                End With
            Else
                tssInfo.Text = info & IIf(status.Length > 0, " - " & status, "")
            End If
        Catch ex As Exception
            ShowError(ex.ToString, "Tread Info")
        End Try


    End Sub
    ''' <summary>
    ''' An argument of -1 or less leaves the matching property unchanged, so callers set only what
    ''' they pass.
    ''' </summary>
    Private Sub Thread_Progress(Optional Value As Integer = -1, Optional MaxValue As Integer = -1, Optional Visible As Integer = -1)

        If Visible > 0 Then
            ' A positive Visible converts to True, so this method can show the bar but never hide
            ' it.
            tssProgress.Visible = Visible
        End If
        If MaxValue > 0 Then
            tssProgress.Maximum = MaxValue
        End If
        If Value > 0 Then
            tssProgress.Value = Value
        End If

    End Sub

    ''' <summary>
    ''' Marks the site with the current time at the start of every run, before any link is fetched.
    ''' </summary>
    Private Sub Thread_Update_Sites_Info()
        Dim sSql As String = "UPDATE sites SET indexdate=@indexdate WHERE site_id=@site_id "
        Dim MyCommand As New MySql.Data.MySqlClient.MySqlCommand

        With MyCommand.Parameters
            .AddWithValue("@indexdate", Now)
            .AddWithValue("@site_id", Site_ID)

        End With

        Db_Query_Cmd(sSql, MyCommand, "", True, 0)

    End Sub
    ''' <summary>
    ''' Empty results are not written. INSERT IGNORE skips a result when it collides with a unique
    ''' key of links_xpath.
    ''' </summary>
    Private Sub Local_Save_Links_xPath(Result As String, LinkID As Integer, SiteID As Integer, XPathId As Integer)

        If Result.Length > 0 Then

            Dim sSql As String = "INSERT IGNORE INTO links_xpath (site_id, link_id, xpath_id, xpath_result) VALUES  (@site_id, @link_id, @xpath_id, @xpath_result) "
            Dim MyCommand As New MySql.Data.MySqlClient.MySqlCommand
            With MyCommand.Parameters
                .AddWithValue("@site_id", SiteID)
                .AddWithValue("@link_id", LinkID)
                .AddWithValue("@xpath_id", XPathId)
                .AddWithValue("@xpath_result", Result)

            End With

            Db_Query_Cmd(sSql, MyCommand, "", True, 0)
        End If
    End Sub
    ''' <summary>
    ''' Inserts one links row. The parameter names are built from the Record keys, so callers must
    ''' supply exactly site_id, url, size, md5sum, level and crawl; indexdate is always the current
    ''' time. Returns False only when an exception was caught.
    ''' </summary>
    Private Function Thread_Save_Crawl(Record As System.Collections.Specialized.NameValueCollection) As Boolean
        Dim status As Boolean = False

        Dim myconn As MySql.Data.MySqlClient.MySqlConnection
        Dim MyCommand As MySql.Data.MySqlClient.MySqlCommand
        Dim sSql As String

        myconn = New MySql.Data.MySqlClient.MySqlConnection(My.Settings.ConnectionString)
        myconn.Open()
        Try
            sSql = "INSERT IGNORE INTO links (site_id, url, size, md5sum, level, crawl, indexdate) VALUES (@site_id, @url,@size, @md5sum, @level, @crawl, @indexdate)"
            MyCommand = New MySql.Data.MySqlClient.MySqlCommand(sSql, myconn)
            Dim _key As String
            For Each _key In Record.AllKeys
                MyCommand.Parameters.AddWithValue("@" & _key, Record.Item(_key))
            Next
            MyCommand.Parameters.AddWithValue("@indexdate", Now)
            MyCommand.ExecuteNonQuery()
            status = True
        Catch ex As Exception

            ShowError(ex.ToString, "Thread Save Crawl")
        Finally
            myconn.Close()
        End Try
        Return status
    End Function

    ''' <summary>
    ''' Evaluates the xpath in the second column of each list row against the given HTML and shows
    ''' each result in a message box. The return value stays an empty string.
    ''' </summary>
    Public Function Thread_Grab_Content_From_XPathXX(_html As String) As String
        Dim pages As MyHtmlAgilityPack = New MyHtmlAgilityPack(_html)
        Dim rValue As String = ""

        pages.Tag_Comment_Remove()

        ' Reads lvMain, so it has to be called on the UI thread.
        For Each _row As ListViewItem In lvMain.Items
            Dim xpath_str As String = _row.SubItems(1).Text
            If xpath_str.Length > 0 Then
                Dim xpath_result As String = pages.Get_Text_From_xPath(xpath_str, True)

                Dim remove_html_filter As String = _row.SubItems(2).Text
                If remove_html_filter.Length > 0 Then
                    ' When the third column holds a filter, the xpath result is parsed again and
                    ' those tags are stripped before the result is shown.
                    Dim tmp As New MyHtmlAgilityPack(xpath_result)
                    xpath_result = tmp.Tag_Remove(remove_html_filter, False)
                End If

                MsgBox("Result from xPath: " & xpath_str & ControlChars.NewLine & xpath_result)
            End If
        Next

        Return rValue
    End Function
#End Region


End Class
