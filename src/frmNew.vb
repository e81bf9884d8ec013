' Edits one crawl project and lets the user try it on a live page: a row in the sites table, plus
' its ordered rules in sites_xpath. A page is either downloaded from the root URL or taken from
' the pasted HTML. It is then shown in the embedded browser and split into link, meta and tag
' lists. Once the browser has loaded, hovering or inspecting an element highlights it and builds
' an xPath from its tag and its id, name or class. Rules are rows in lvMain, whose seven columns
' and Tag (the stored xpath_id) are read by analysis, save and removal. Saving writes the site row
' first and then its rules under that site's id.
Imports MySql.Data.MySqlClient

Public Class frmNew
    ''' <summary>
    ''' Set in wbMain_DocumentCompleted to each newly loaded document; the WithEvents handlers below
    ''' are bound through it.
    ''' </summary>
    Private WithEvents CurrentDocument As HtmlDocument
    Private MousePoint As Point
    ''' <summary>
    ''' Element last picked by Local_GetElementFromPoint; it keeps the dotted border until the
    ''' document raises MouseLeave.
    ''' </summary>
    Private Ele As HtmlElement
    ''' <summary>
    ''' Created in wbMain_DocumentCompleted, so element picking needs a loaded page; it holds the
    ''' parsed inline style of Ele between highlighting and MouseLeave.
    ''' </summary>
    Private SG As StyleGenerator = Nothing
    Private _html As String = ""
    Private _text As String = ""
    ''' <summary>
    ''' Last xPath built for a picked element; the copy and add menus read it, and they do nothing
    ''' while it is empty.
    ''' </summary>
    Private _xpath As String = ""
    Private _item_selected As Integer = 0
    ''' <summary>
    ''' Outer HTML of the last picked element, re-parsed by Local_Analize_Tag_From_xPath.
    ''' </summary>
    Private _outter As String = ""
    Private _inner As String = ""
    ''' <summary>
    ''' Last mouse position, updated on every hover and on right-button presses; Inspect Element
    ''' picks the element at this point.
    ''' </summary>
    Private p As Point
    ''' <summary>
    ''' Site settings as name/value pairs, filled only once: from the first loaded row, or from the
    ''' form by Local_Check_Data_Sites. It is handed to URLCheckRule and Extract.
    ''' </summary>
    Private Data As New Collections.Specialized.NameValueCollection
    ''' <summary>
    ''' Rows of the unlink table, reloaded before each URL check and handed to URLCheckRule.
    ''' </summary>
    Private dtUnlink As DataTable
    Private _site_id As String = ""


    ''' <summary>
    ''' Empty for a new project. When it is set before the form is shown, an existing site is
    ''' loaded, and saving updates that row instead of inserting one.
    ''' </summary>
    Property Site_ID() As String
        Get
            Return _site_id
        End Get
        Set(ByVal value As String)
            _site_id = value
        End Set
    End Property

    Private Sub frmNew_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Document_Type.SelectedIndex = 0
        Document_Type.DropDownStyle = ComboBoxStyle.DropDownList
        ' Site_ID has to be assigned before the form loads, because this check runs only once.
        If Site_ID.Length > 0 Then
            Call Local_Load_Project()
        End If
        tcMain.Dock = DockStyle.Fill
        Me.WindowState = FormWindowState.Maximized

    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Call Local_Save()
    End Sub

    Private Sub btnURL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnURL.Click
        Call Local_Analize()
    End Sub

    Private Sub btnAnalize_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHTML.Click
        Call Local_Analize(True)
    End Sub

    ''' <summary>
    ''' Fills every view from one page. FromHTML False downloads the root URL; True takes the HTML
    ''' pasted in rtbHTML and rewrites its links against the root URL. Both buttons are disabled for
    ''' the duration so a second run cannot start.
    ''' </summary>
    Private Sub Local_Analize(Optional ByVal FromHTML As Boolean = False)
        btnURL.Enabled = False
        btnHTML.Enabled = False

        ' Even the pasted-HTML path needs a root URL, because it is used as the domain when links
        ' are rewritten.
        If txtRootURL.Text.Length > 0 Then
            Me.Cursor = Cursors.WaitCursor
            txtProjectName.Text = ""
            Dim html As String = ""
            If Not FromHTML Then
                Dim cr As New Crawl(txtRootURL.Text)
                html = cr.GetWith_WebClient(True)
            Else
                ' The four Validate_Tag calls rewrite a, img, link and script references using
                ' Domain, and the rewritten HTML replaces the pasted text.
                Dim hap As New MyHtmlAgilityPack(rtbHTML.Text)
                hap.Domain = txtRootURL.Text
                hap.Validate_Tag_Ahref()
                hap.Validate_Tag_Img()
                hap.Validate_Tag_Link()
                hap.Validate_Tag_Script()
                html = hap.HTML
                rtbHTML.Text = html
            End If

            If html.Length > 0 Then
                Try
                    Dim hap As New MyHtmlAgilityPack(html)
                    txtProjectName.Text = hap.Tag_Title("//title", "")
                    ' Assigning DocumentText makes the browser load the page and later raise
                    ' DocumentCompleted, which sets _html, SG, CurrentDocument and the hover
                    ' handlers.
                    wbMain.DocumentText = html
                    wbMain.Refresh()
                    rtbHTML.Text = html
                    rtbText.Text = hap.Convert("")


                    ' Each list is a 2-D array with row 0 as the first column and row 1 as the
                    ' second, one array column per entry; for 3 links GetUpperBound(1) is 2 and
                    ' the loop runs 0 to 2.
                    Dim list_links As String(,) = hap.Tag_Ahref_Full()
                    lvLinks.Items.Clear()
                    For i = 0 To list_links.GetUpperBound(1)
                        lvLinks.Items.Add(list_links(0, i)).SubItems.Add(list_links(1, i))
                    Next


                    Dim list_meta As String(,) = hap.Tag_Meta_Full()
                    lvMeta.Items.Clear()
                    For i = 0 To list_meta.GetUpperBound(1)
                        lvMeta.Items.Add(list_meta(0, i)).SubItems.Add(list_meta(1, i))
                    Next


                    ' Tag_All_Full is called with True here and with False in Local_Get_xPath,
                    ' where only the first entry is used.
                    Dim list_tags As String(,) = hap.Tag_All_Full(True)
                    lvTags.Items.Clear()
                    For i = 0 To list_tags.GetUpperBound(1)
                        lvTags.Items.Add(list_tags(0, i)).SubItems.Add(list_tags(1, i))
                    Next
                Catch ex As Exception
                    ShowError(ex.ToString, "btnAnaluze Click")
                End Try
            End If
            Me.Cursor = Cursors.Default
        Else
            MsgBox("Please input Root URLs 1st", vbCritical)
        End If

        ' Reached on every path, including an empty URL and a caught exception, so the buttons
        ' always come back.
        btnHTML.Enabled = True
        btnURL.Enabled = True
    End Sub

    Private Sub btnSaveFileTo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveFileTo.Click
        With New FolderBrowserDialog
            .RootFolder = Environment.SpecialFolder.Desktop
            .SelectedPath = "c:\raltavel"
            .Description = "Save pages to folder"
            If .ShowDialog() = DialogResult.OK Then
                txtSaveFolder.Text = .SelectedPath
            End If
        End With
    End Sub

    ''' <summary>
    ''' Handles btnEditContent. It overwrites the selected row in place and leaves its Tag alone, so
    ''' the next save updates the same sites_xpath row rather than adding one.
    ''' </summary>
    Private Sub btnAddContent_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEditContent.Click
        If (String.IsNullOrEmpty(txtName.Text) = False AndAlso String.IsNullOrEmpty(txtValue.Text) = False) Then
            With lvMain
                If (.SelectedItems.Count > 0) Then
                    With .SelectedItems(0)
                        .Text = txtName.Text
                        .SubItems(1).Text = txtValue.Text
                        .SubItems(2).Text = txtValueRemove.Text
                        ' Stores 1 or 0; Local_Save_xPath and Local_AnalizeXPath accept both this
                        ' and "True".
                        .SubItems(3).Text = IIf(chkXPathIsHtml.Checked, 1, 0)
                        .SubItems(4).Text = txtPosition.Text
                        .SubItems(5).Text = txtAutoTagBegin.Text
                        .SubItems(6).Text = txtAutoTagEnd.Text
                    End With
                End If
            End With
        Else
            MsgBox("Property and Value cannot be empty", vbCritical)
        End If
    End Sub

    ''' <summary>
    ''' Writes the site row, then its rules, and closes the form only when no exception reached this
    ''' method's Catch.
    ''' </summary>
    Private Sub Local_Save()
        Dim Status As Boolean = True

        Dim sqlConn As New MySqlConnection(My.Settings.ConnectionString)
        Try
            Dim SiteId As Integer
            Dim query As String = ""
            sqlConn.Open()
            ' A non-empty Site_ID means the project was loaded, so its row is updated; otherwise a
            ' new row is inserted.
            If (Site_ID.Length > 0) Then
                query = "UPDATE sites SET url=@url, title=@title, spider_depth=@spider_depth, required=@required, disallowed=@disallowed, can_leave_domain=@can_leave_domain, save_to_folder=@save_to_folder, max_file_count=@max_file_count, sample_html=@sample_html, document_type=@document_type WHERE site_id=@site_id"

                Dim sqlComm As New MySqlCommand(query, sqlConn)
                With sqlComm
                    With .Parameters
                        .AddWithValue("@site_id", Site_ID)
                        .AddWithValue("@url", txtRootURL.Text)
                        .AddWithValue("@title", txtProjectName.Text)
                        .AddWithValue("@spider_depth", nudMaxLinkDeep.Value)
                        .AddWithValue("@required", txtInclude.Text)
                        .AddWithValue("@disallowed", txtExclude.Text)
                        .AddWithValue("@can_leave_domain", chkCanLeaveDomain.Checked)
                        .AddWithValue("@save_to_folder", txtSaveFolder.Text)
                        .AddWithValue("@max_file_count", nudMaxFileCount.Value)
                        .AddWithValue("@sample_html", rtbHTML.Text.ToString)
                        .AddWithValue("@document_type", Document_Type.SelectedIndex)
                    End With
                    .ExecuteNonQuery()
                End With
                ' Site_ID is text and is converted implicitly to Integer here.
                SiteId = Site_ID
            Else
                query = "INSERT IGNORE INTO sites (url, title, spider_depth, required, disallowed, can_leave_domain, save_to_folder, max_file_count, sample_html, document_type) " &
                        "VALUES (@url, @title, @spider_depth, @required, @disallowed, @can_leave_domain, @save_to_folder, @max_file_count, @sample_html, @document_type); "

                Dim sqlComm As New MySqlCommand()
                With sqlComm
                    .Connection = sqlConn
                    With .Parameters
                        .AddWithValue("@url", txtRootURL.Text)
                        .AddWithValue("@title", txtProjectName.Text)
                        .AddWithValue("@spider_depth", nudMaxLinkDeep.Value)
                        .AddWithValue("@required", txtInclude.Text)
                        .AddWithValue("@disallowed", txtExclude.Text)
                        .AddWithValue("@can_leave_domain", chkCanLeaveDomain.Checked)
                        .AddWithValue("@save_to_folder", txtSaveFolder.Text)
                        .AddWithValue("@max_file_count", nudMaxFileCount.Value)
                        .AddWithValue("@sample_html", rtbHTML.Text.ToString)
                        .AddWithValue("@document_type", Document_Type.SelectedIndex)
                    End With
                    .CommandText = query
                    .ExecuteNonQuery()
                    SiteId = .LastInsertedId
                End With
            End If

            ' Rules are only written when the list has rows. Rows removed by double-click stay in
            ' the database.
            If (lvMain.Items.Count > 0) Then
                Call Local_Save_xPath(SiteId)
            End If
            sqlConn.Close()

        Catch myerror As Exception
            ' Keeping Status False leaves the form open for another try. Errors inside
            ' Local_Save_xPath are reported there and do not reach this Catch.
            Status = False
            sqlConn.Close()
            MsgBox("Error" & myerror.ToString, vbOKOnly)
        End Try

        If (Status) Then
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Walks lvMain in display order on its own connection. For each row it updates the stored rule
    ''' named by the row's Tag, or inserts a new rule under SiteId.
    ''' </summary>
    Private Sub Local_Save_xPath(ByVal SiteId As Integer)
        Dim sqlConn As New MySqlConnection(My.Settings.ConnectionString)
        Try
            sqlConn.Open()

            ' One-based row position, used as the order of any row whose Position column is empty;
            ' the third row with no position gets order "3".
            Dim i As Integer = 1
            For Each lvItem As ListViewItem In lvMain.Items
                ' Check if it is for update or insert
                ' A row that was never saved has no Tag, or an empty one, and gives 0.
                Dim lXPathId As Integer = Val("" & lvItem.Tag)
                Dim xPath_Name As String = lvItem.SubItems(0).Text
                Dim xPath_Value As String = lvItem.SubItems(1).Text
                Dim xPath_Value_Remove As String = lvItem.SubItems(2).Text
                ' Column 3 can hold "1"/"0", "True"/"False" or "", depending on how the row was
                ' created; only "1" and "True" mean HTML.
                Dim xPath_Result_Is_Html As Boolean = IIf(lvItem.SubItems(3).Text = "1" Or lvItem.SubItems(3).Text = "True", True, False)
                Dim xPath_Order As String = lvItem.SubItems(4).Text
                Dim xPath_Begin As String = lvItem.SubItems(5).Text
                Dim xPath_End As String = lvItem.SubItems(6).Text

                If (String.IsNullOrEmpty(xPath_Order)) Then
                    xPath_Order = i
                End If

                Dim query As String = "SELECT * FROM sites_xpath WHERE xpath_id=@xpath_id"
                Dim sComm As New MySqlCommand(query, sqlConn)

                With sComm.Parameters
                    .AddWithValue("@xpath_id", lXPathId)
                End With

                ' ExecuteScalar returns the first column of the first matching row, or Nothing
                ' when there is none; Nothing converts to 0, which sends the row to the insert
                ' branch.
                Dim found As Integer = sComm.ExecuteScalar
                sComm = Nothing

                If (found > 0) Then
                    query = "UPDATE sites_xpath " &
                            "SET xpath_name=@xpath_name, xpath_value=@xpath_value, xpath_value_remove=@xpath_value_remove, xpath_result_is_html=@xpath_result_is_html, xpath_order=@xpath_order, " &
                            "xpath_auto_tag_begin=@xpath_auto_tag_begin, xpath_auto_tag_end=@xpath_auto_tag_end " &
                            "WHERE xpath_id=@xpath_id "
                    Dim sCommUpdate As New MySqlCommand(query, sqlConn)
                    With sCommUpdate.Parameters
                        .AddWithValue("@xpath_id", lXPathId)
                        .AddWithValue("@xpath_name", xPath_Name)
                        .AddWithValue("@xpath_value", xPath_Value)
                        .AddWithValue("@xpath_value_remove", xPath_Value_Remove)
                        .AddWithValue("@xpath_result_is_html", xPath_Result_Is_Html)
                        .AddWithValue("@xpath_order", xPath_Order)
                        .AddWithValue("@xpath_auto_tag_begin", xPath_Begin)
                        .AddWithValue("@xpath_auto_tag_end", xPath_End)
                    End With
                    sCommUpdate.ExecuteNonQuery()
                    sCommUpdate = Nothing
                Else
                    ' New rows are attached to the SiteId passed in, which is the inserted or
                    ' existing site id from Local_Save.
                    query = "INSERT IGNORE INTO sites_xpath (site_id, xpath_name, xpath_value, xpath_value_remove, xpath_result_is_html, xpath_order, xpath_auto_tag_begin, xpath_auto_tag_end) " &
                            "VALUES (@site_id, @xpath_name, @xpath_value, @xpath_value_remove, @xpath_result_is_html, @xpath_order, @xpath_auto_tag_begin, @xpath_auto_tag_end) "
                    Dim sCommInsert As New MySqlCommand()
                    With sCommInsert
                        .Connection = sqlConn
                        With .Parameters
                            .AddWithValue("@site_id", SiteId)
                            .AddWithValue("@xpath_name", xPath_Name)
                            .AddWithValue("@xpath_value", xPath_Value)
                            .AddWithValue("@xpath_value_remove", xPath_Value_Remove)
                            .AddWithValue("@xpath_result_is_html", xPath_Result_Is_Html)
                            .AddWithValue("@xpath_order", xPath_Order)
                            .AddWithValue("@xpath_auto_tag_begin", xPath_Begin)
                            .AddWithValue("@xpath_auto_tag_end", xPath_End)
                        End With
                        .CommandText = query
                        .ExecuteNonQuery()
                    End With
                    sCommInsert = Nothing
                End If
                i = i + 1
            Next

        Catch myerror As Exception
            ShowError(myerror.ToString, "Local Save xPath")
        Finally
            sqlConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Reads the site and all its rules in one query and puts them into the form controls and
    ''' lvMain.
    ''' </summary>
    Private Sub Local_Load_Project()
        Dim dbConn As New MySqlConnection(My.Settings.ConnectionString)
        ' The LEFT JOIN yields one row per rule, ordered by xpath_order, and repeats the site
        ' columns on each row. The controls are therefore set again on every row with the same
        ' values.
        Dim query As String = "SELECT * FROM sites s " & _
                        "LEFT JOIN sites_xpath x ON s.site_id = x.site_id " & _
                        "WHERE s.site_id=@site_id " & _
                        "ORDER BY x.xpath_order "

        Dim Sql As New MySqlCommand(query, dbConn)
        With Sql.Parameters
            .AddWithValue("@site_id", Site_ID)
        End With

        Try
            dbConn.Open()
            Dim Reader As MySqlDataReader = Sql.ExecuteReader()

            lvMain.Items.Clear()

            While Reader.Read()
                txtProjectName.Text = "" & Reader.Item("title")
                txtRootURL.Text = "" & Reader.Item("url")
                txtSaveFolder.Text = "" & Reader.Item("save_to_folder")

                ' The text is converted implicitly to the Decimal Value of the control; a stored
                ' number outside the control's Minimum/Maximum throws, and the Catch below reports
                ' it.
                nudMaxLinkDeep.Value = "" & Reader.Item("spider_depth")
                nudMaxFileCount.Value = "" & Reader.Item("max_file_count")
                txtInclude.Text = "" & Reader.Item("required")
                txtExclude.Text = "" & Reader.Item("disallowed")
                chkCanLeaveDomain.Checked = "" & Reader.Item("can_leave_domain")

                rtbHTML.Text = "" & Reader.Item("sample_html")

                Document_Type.SelectedIndex = "" & Reader.Item("document_type")

                ' Only the first row fills Data; later rows and later calls to
                ' Local_Check_Data_Sites leave it as loaded.
                If Data.Count = 0 Then
                    Data.Add("site_id", Reader.Item("site_id"))
                    Data.Add("url", "" & Reader.Item("url"))
                    Data.Add("title", "" & Reader.Item("title"))
                    Data.Add("spider_depth", "" & Reader.Item("spider_depth"))
                    Data.Add("required", "" & Reader.Item("required"))
                    Data.Add("disallowed", "" & Reader.Item("disallowed"))
                    Data.Add("can_leave_domain", "" & Reader.Item("can_leave_domain"))
                    Data.Add("save_to_folder", "" & Reader.Item("save_to_folder"))
                    Data.Add("max_file_count", "" & Reader.Item("max_file_count"))
                    Data.Add("level", "0")
                    Data.Add("document_type", "" & Reader.Item("document_type"))
                    ' New Uri throws for a stored URL that is not absolute, and the Catch below
                    ' reports it.
                    Dim mUri As New Uri(Data("url").ToString)
                    Data.Add("host", mUri.Host)
                End If

                ' A project with no rules gives one row with null xpath columns, and no rule.
                If Not IsDBNull(Reader.Item("xpath_id")) Then
                    Dim xMainTitle As ListViewItem = lvMain.Items.Add("" & Reader.Item("xpath_name"))
                    xMainTitle.SubItems.Add("" & Reader.Item("xpath_value"))
                    xMainTitle.SubItems.Add("" & Reader.Item("xpath_value_remove"))
                    xMainTitle.SubItems.Add("" & Reader.Item("xpath_result_is_html"))
                    xMainTitle.SubItems.Add("" & Reader.Item("xpath_order"))
                    xMainTitle.SubItems.Add("" & Reader.Item("xpath_auto_tag_begin"))
                    xMainTitle.SubItems.Add("" & Reader.Item("xpath_auto_tag_end"))

                    ' The stored id is kept as text in Tag and read back with Val when saving or
                    ' removing.
                    xMainTitle.Tag = "" & Reader.Item("xpath_id")
                End If

            End While
            Reader.Close()
            Me.Text = "Open Project " & txtProjectName.Text & " (" & Site_ID & ")"
        Catch myerror As Exception
            ShowError(myerror.ToString, "")
        Finally
            dbConn.Close()
        End Try
    End Sub

    Private Sub tpProject_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tpProject.Click

    End Sub

    Private Sub tpBrowser_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tpBrowser.Click

    End Sub

    Private Sub tcMain_LocationChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tcMain.LocationChanged

    End Sub

    Private Sub tcMain_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tcMain.SelectedIndexChanged
        If wbMain.DocumentText.Length = 0 Then
        End If
    End Sub

    Private Sub CurrentDocument_MouseUp(ByVal sender As Object, ByVal e As HtmlElementEventArgs) Handles CurrentDocument.MouseUp

    End Sub

    Private Sub CurrentDocument_Click(ByVal sender As Object, ByVal e As HtmlElementEventArgs) Handles CurrentDocument.Click

    End Sub

    Private Sub CurrentDocument_MouseOver(ByVal sender As Object, ByVal e As HtmlElementEventArgs) Handles CurrentDocument.MouseOver

    End Sub

    ''' <summary>
    ''' Takes only the border back off. The rest of the parsed style is written back to the element,
    ''' and SG is cleared so the next element starts from its own style.
    ''' </summary>
    Private Sub CurrentDocument_MouseLeave(ByVal sender As Object, ByVal e As HtmlElementEventArgs) Handles CurrentDocument.MouseLeave
        If Ele IsNot Nothing Then
            SG.RemoveStyle("border")
            Ele.Style = SG.GetStyleString()
            SG.Clear()
        End If
    End Sub

    ''' <summary>
    ''' Picks the element at point e in the browser and highlights it with a dotted red border. It
    ''' shows its inner and outer HTML together with matching tags from rtbHTML, and builds _xpath
    ''' from the element's outer HTML.
    ''' </summary>
    Private Sub Local_GetElementFromPoint(ByVal e As Point)
        Try

            Ele = wbMain.Document.GetElementFromPoint(e)
            Dim isOK As Boolean = True
            Dim TagName As String = Ele.TagName.ToLower
            Dim outter As String = Ele.OuterHtml
            Dim ScriptDebugInfo As String = "InnerHTML: " & vbCrLf & Ele.InnerHtml & vbCrLf & vbCrLf & "OuterHTML: " & outter & vbCrLf & vbCrLf
            Dim aQueryName As String() = {"id", "class", "name"}
            ' Empty array, so GetUpperBound(1) is -1 and the detail loop below adds nothing when
            ' no id, class or name is found.
            Dim List_Detail(-1, -1) As String

            ' Matching tags are searched in the text of rtbHTML, not in the live browser document.
            Dim hap As New MyHtmlAgilityPack(rtbHTML.Text)

            _outter = Ele.OuterHtml
            _inner = Ele.InnerHtml

            If isOK Then

                ' The existing inline style is parsed first, so that adding the border keeps the
                ' element's other style settings.
                If Ele.Style IsNot Nothing Then
                    SG.ParseStyleString(Ele.Style)
                End If
                SG.SetStyle("border", "2px dotted red")
                Ele.Style = SG.GetStyleString()

                ' Tries id, then class, then name, and uses only the first non-empty one. A div
                ' with class box and no id is looked up as tag div with the text class="box".
                For Each qname As String In aQueryName
                    Dim val As String = Ele.GetAttribute(qname)
                    If val.Length > 0 Then
                        List_Detail = hap.Tag_Attibutes(TagName, qname & "=""" & val & """", True)
                        Exit For
                    End If
                Next

                ScriptDebugInfo &= "Detail tag: " & TagName & vbCrLf
                For i As Integer = 0 To List_Detail.GetUpperBound(1)
                    ScriptDebugInfo &= "<" & List_Detail(0, i).ToLower & " " & List_Detail(1, i) & "</" & List_Detail(0, i).ToLower & ">"
                Next
                rtbBrowser.Text = ScriptDebugInfo
                ' The element's tag name is passed as the fallback, used when no tag is found in
                ' its outer HTML.
                _xpath = Local_Get_xPath(outter, TagName)
                lblXPath.Text = "xPath: " & _xpath
            End If
        Catch ex As Exception
            ShowError(ex.ToString, "CurrentDocument_MouseOver")
        End Try
    End Sub

    Private Function Local_Get_xPath(ByVal html As String, Optional ByVal sDefault As String = "") As String
        Dim xPath As String = ""

        If html.Length > 0 Then
            Try
                Dim paramName As String() = {"id=", "name=", "class="}
                Dim hap As New MyHtmlAgilityPack(html)
                Dim list_temp As String(,)

                list_temp = hap.Tag_All_Full(False)
                ' The inner Exit For and this one end the loop after the first entry, so only the
                ' first tag listed for html counts.
                For i = 0 To list_temp.GetUpperBound(0)
                    xPath = "//" & list_temp(0, i)
                    For Each attrib As String In paramName
                        If (list_temp(1, i).ToLower.Contains(attrib)) Then
                            ' The value runs from the matched attribute to the next "name=" or the end.
                            Dim temps As String = System.Text.RegularExpressions.Regex.Match(list_temp(1, i), "(?:^| )" & attrib & "(.*?) (?=[^ =]+=|$)").Groups(1).Value.Trim
                            xPath &= "[@" & attrib & """" & temps & """]"
                            Exit For
                        End If
                    Next
                    Exit For
                Next
                ' The loop always sets at least "//tag" once it runs, so sDefault is used only
                ' when the parser finds no tags.
                If (xPath.Length = 0) Then
                    xPath = "//" & sDefault
                End If
            Catch myerror As Exception
                ShowError(myerror.ToString, "Local Get xPath")
            End Try
        End If
        Return xPath
    End Function

    ''' <summary>
    ''' Sets _html, SG and CurrentDocument. Until it has run for the current page, hovering does
    ''' nothing and Local_AnalizeXPath sees empty HTML.
    ''' </summary>
    Private Sub wbMain_DocumentCompleted(ByVal sender As System.Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs) Handles wbMain.DocumentCompleted
        _html = wbMain.DocumentText
        Dim hap As New MyHtmlAgilityPack(_html)
        hap.Domain = txtRootURL.Text
        rtbHTML.Text = _html
        SG = New StyleGenerator

        CurrentDocument = wbMain.Document
        _text = hap.Convert("")
        rtbText.Text = _text

        ' Handlers are attached to the body of each newly loaded document; a new load brings a new
        ' body, which gets its own handlers.
        AddHandler CurrentDocument.Body.MouseDown, AddressOf wbMain_MouseDown
        AddHandler CurrentDocument.Body.MouseOver, AddressOf wbMain_MouseOver

    End Sub

    Private Sub wbMain_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.HtmlElementEventArgs)
        ' Only right-button presses move p, so Inspect Element on the context menu picks the
        ' element under the right-click.
        If e.MouseButtonsPressed = MouseButtons.Right Then
            p = e.MousePosition
        End If
    End Sub


    ''' <summary>
    ''' Shows the pointer position on every hover. With chkAuto checked, the element under the
    ''' pointer is also picked and highlighted live.
    ''' </summary>
    Private Sub wbMain_MouseOver(ByVal sender As Object, ByVal e As System.Windows.Forms.HtmlElementEventArgs)

        p = e.MousePosition
        Dim info As String = "Position: X=" & p.X & " Y=" & p.Y
        lblXPath.Text = info

        If chkAuto.Checked Then
            Call Local_GetElementFromPoint(p)
        End If
    End Sub

    Private Sub mnuCopyXPath_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCopyXPath.Click
        Call Local_Copy_XPath()
    End Sub

    Private Sub mnuForTitle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuForTitle.Click
        Call Local_Copy_XPath("title")
    End Sub

    Private Sub mnuForDescription_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuForDescription.Click
        Call Local_Copy_XPath("description")
    End Sub

    Private Sub mnuForFullText_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuForFullText.Click
        Call Local_Copy_XPath("fulltext")
    End Sub

    Private Sub mnuInspectElement_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuInspectElement.Click
        Call Local_GetElementFromPoint(p)
    End Sub

    ''' <summary>
    ''' With a rule name, appends a row named after it with _xpath as its value and empty remaining
    ''' columns. Without one, copies _xpath to the clipboard.
    ''' </summary>
    Private Sub Local_Copy_XPath(Optional ByVal ForXpath As String = "")
        If _xpath.Length > 0 Then
            If ForXpath.Length > 0 Then
                ' The new row has no Tag, so saving inserts it, and its empty column 3 reads as a
                ' non-HTML result.
                Dim xMainTitle As ListViewItem = lvMain.Items.Add(ForXpath)
                xMainTitle.SubItems.Add(_xpath)
                xMainTitle.SubItems.Add("")
                xMainTitle.SubItems.Add("")
                xMainTitle.SubItems.Add("")
                xMainTitle.SubItems.Add("")
                xMainTitle.SubItems.Add("")
            Else
                Clipboard.SetText(_xpath, TextDataFormat.Text)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Loads the selected row's seven columns into the editor fields, which the edit button writes
    ''' back.
    ''' </summary>
    Private Sub lvMain_ItemSelectionChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.ListViewItemSelectionChangedEventArgs) Handles lvMain.ItemSelectionChanged
        If e.IsSelected Then
            _item_selected = e.ItemIndex
            txtName.Text = e.Item.SubItems(0).Text
            txtValue.Text = e.Item.SubItems(1).Text
            txtValueRemove.Text = e.Item.SubItems(2).Text
            ' Loaded rows carry 1/0, rows added by Add carry True/False, and rows added from an
            ' inspected element carry "".
            chkXPathIsHtml.Checked = e.Item.SubItems(3).Text = "1" Or e.Item.SubItems(3).Text = "True"
            txtPosition.Text = e.Item.SubItems(4).Text
            txtAutoTagBegin.Text = e.Item.SubItems(5).Text
            txtAutoTagEnd.Text = e.Item.SubItems(6).Text
        End If
    End Sub

    ''' <summary>
    ''' Removes the row from the list only; a stored rule stays in sites_xpath unless it is removed
    ''' with btnRemove.
    ''' </summary>
    Private Sub lvMain_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lvMain.MouseDoubleClick
        If Not lvMain.SelectedItems Is Nothing Then
            lvMain.SelectedItems(0).Remove()
        End If
    End Sub

    Private Sub btnAnalizeXPath_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnalizeXPath.Click
        Call Local_AnalizeXPath()
    End Sub

    ''' <summary>
    ''' Runs each rule's xPath against the loaded page and lists each result in rtbText. With
    ''' chkShowMessageBox checked, each result is also shown in a message box.
    ''' </summary>
    Private Sub Local_AnalizeXPath()

        Try
            ' _html is filled only by wbMain_DocumentCompleted, so a run is started first, from
            ' the pasted HTML when there is any, otherwise from the URL.
            If _html.Length = 0 Then
                If rtbHTML.TextLength > 0 Then
                    Call Local_Analize(True)
                Else
                    Call Local_Analize()
                End If
            End If


            If _html.Length > 0 Then
                Dim hap As New MyHtmlAgilityPack(_html)

                ' Comments are stripped before matching, so text inside HTML comments is never
                ' returned by a rule.
                hap.Tag_Comment_Remove()

                rtbText.Text = ""
                For Each lvItem As ListViewItem In lvMain.Items
                    Dim xPath As String = lvItem.SubItems(1).Text
                    If (xPath.Length > 0) Then
                        ' Rules whose column 3 is "1" or "True" ask Get_Text_From_xPath for HTML
                        ' rather than text.
                        Dim xPath_Is_Html As Boolean = IIf(lvItem.SubItems(3).Text = "1" Or lvItem.SubItems(3).Text = "True", True, False)
                        Dim Text As String = hap.Get_Text_From_xPath(xPath, xPath_Is_Html)
                        Dim TagRemove As String = lvItem.SubItems(2).Text

                        ' The remove expression is applied to the rule's result through a second
                        ' parser, not to the whole page.
                        If (TagRemove.Length > 0) Then
                            Dim thap As New MyHtmlAgilityPack(Text)
                            Text = thap.Tag_Remove(TagRemove, False)
                        End If

                        ' Remove extra space
                        Text = Text.Trim()
                        If chkShowMessageBox.Checked Then
                            MsgBox("Result from xPath: " & xPath & vbCrLf & Text, vbOKOnly)
                        End If
                        rtbText.Text &= "xPath " & xPath & ":" & vbCrLf & Text & vbCrLf & vbCrLf

                    End If
                Next

            Else
                MsgBox("Empty HTML, please Analize 1st ", vbCritical, Nothing)
            End If

        Catch myerror As Exception
            ShowError(myerror.ToString, "Local Analize XPath")
        End Try
    End Sub

    Private Sub lvMain_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvMain.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Appends a new rule from the editor fields. The HTML flag is stored as "True"/"False", and no
    ''' Tag is set, so saving inserts it.
    ''' </summary>
    Private Sub btnAddContent_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddContent.Click

        If (String.IsNullOrEmpty(txtName.Text) = False AndAlso String.IsNullOrEmpty(txtValue.Text) = False) Then
            With lvMain.Items.Add(txtName.Text)
                .SubItems.Add(txtValue.Text) ' Value
                .SubItems.Add(txtValueRemove.Text)
                .SubItems.Add(chkXPathIsHtml.Checked.ToString)
                .SubItems.Add(txtPosition.Text)
                .SubItems.Add(txtAutoTagBegin.Text)
                .SubItems.Add(txtAutoTagEnd.Text)
            End With
        Else
            MsgBox("Property and Value cannot be empty", vbCritical)
        End If


    End Sub

    Private Sub mnuAddToXPath_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAddToXPath.Click
        Call Local_Add_To_XPath(_xpath)
    End Sub

    ''' <summary>
    ''' Opens frmNewXPath with the xPath prefilled and appends a row from its Fields only when the
    ''' dialog returns OK.
    ''' </summary>
    Private Sub Local_Add_To_XPath(ByVal sXPath As String)
        Dim frmXPath As New frmNewXPath
        frmXPath.xPath.Text = sXPath
        If frmXPath.ShowDialog = DialogResult.OK Then
            Dim lvItem As ListViewItem = lvMain.Items.Add(frmXPath.Fields.Name)
            lvItem.SubItems.Add(frmXPath.Fields.xPath)
            lvItem.SubItems.Add(frmXPath.Fields.xPath_Remove)
            lvItem.SubItems.Add(frmXPath.Fields.xPath_Result_Is_Html.ToString)
            lvItem.SubItems.Add(frmXPath.Fields.Position)
            lvItem.SubItems.Add(frmXPath.Fields.Auto_Tag_Begin)
            lvItem.SubItems.Add(frmXPath.Fields.Auto_Tag_End)
        End If
    End Sub

    ''' <summary>
    ''' Deletes the selected rule from sites_xpath by its Tag id, removes it from the list and
    ''' clears the editor. A row that was never saved has an empty Tag, which Val turns into 0.
    ''' </summary>
    Private Sub btnRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemove.Click
        With lvMain
            If (.SelectedItems.Count > 0) Then
                ' CLng(Val(...)) turns the Tag text into a whole number, so the statement always
                ' carries a numeric id.
                Dim SQL As String = "DELETE FROM sites_xpath WHERE xpath_id=" & CLng(Val("" & .SelectedItems(0).Tag)) & " LIMIT 1"
                Database.Db_Query(SQL, "", True)
                .SelectedItems(0).Remove()

                txtName.Text = ""
                txtValue.Text = ""
                txtValueRemove.Text = ""
                chkXPathIsHtml.Checked = False
                txtPosition.Text = ""
                txtAutoTagBegin.Text = ""
                txtAutoTagEnd.Text = ""
            End If
        End With
    End Sub

    Private Sub mnuAnalizeTagFromXPath_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAnalizeTagFromXPath.Click
        Call Local_Analize_Tag_From_xPath()
    End Sub

    ''' <summary>
    ''' Lists the tags inside the last picked element and switches to the tags tab. Before any
    ''' element is picked, _outter is empty.
    ''' </summary>
    Private Sub Local_Analize_Tag_From_xPath()

        Dim hap As New MyHtmlAgilityPack(_outter)
        Dim marray As String(,) = hap.Tag_All_Full(True)
        lvTags.Items.Clear()
        For index As Integer = 0 To marray.GetUpperBound(1)
            lvTags.Items.Add(marray(0, index)).SubItems.Add(marray(1, index))
        Next
        tcMain.SelectedTab = tpTags
    End Sub

    Private Sub btnCheckValiditionURL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCheckValiditionURL.Click
        Call Local_Check_Validation_Url()
    End Sub

    ''' <summary>
    ''' Checks every link found in the page HTML against the project's URL rules and lists each link
    ''' with its result on the links tab, followed by a summary row.
    ''' </summary>
    Private Sub Local_Check_Validation_Url()
        If txtRootURL.TextLength > 0 Then
            Dim mCheckRule As New URLCheckRule

            dtUnlink = Thread_Populate_Unlink()

            mCheckRule.dtUnlink = dtUnlink
            ' Data is filled from the form only if it is still empty, so edits made after loading
            ' or after a first check are not seen here.
            Call Local_Check_Data_Sites()
            mCheckRule.Data = Data
            mCheckRule.Level = 0

            Dim errorMessage As String = ""
            ' Without HTML the page is downloaded first; if that also yields nothing, the check is
            ' skipped.
            If rtbHTML.TextLength = 0 Then
                Call Local_Analize()
            End If


            If rtbHTML.TextLength > 0 Then
                Dim realVal As Boolean
                Dim aHTML As ArrayList
                lvLinks.Items.Clear()

                Dim mExtract As Extract = New Extract(rtbHTML.Text)
                With mExtract
                    .Data = Data
                    aHTML = .Extract_Html()
                    Dim new_count As Integer = 0
                    Dim failed As Integer = 0
                    Dim notice As String = ""
                    For Each item As String In aHTML
                        ' Each link starts with Success as its message, and that is what is listed
                        ' unless Check_Rule or the Catch replaces it.
                        errorMessage = "Success"
                        notice = "Checking URL: " & item
                        Try
                            realVal = mCheckRule.Check_Rule(item, errorMessage)
                        Catch ex As Exception
                            realVal = False
                            errorMessage = ex.Message
                            ShowError(ex.ToString, "Thread Extract HTML")
                        End Try
                        If (realVal) Then
                            new_count += 1
                        Else
                            failed += 1
                        End If
                        lvLinks.Items.Add(notice).SubItems.Add(errorMessage)
                    Next
                    ' With 10 links of which 7 pass, the summary reads "Found 10 In Links From
                    ' <root> 7 New, 3 Failed."
                    lvLinks.Items.Add("").SubItems.Add("Found " & aHTML.Count & " In Links From " & txtRootURL.Text & " " & new_count & " New, " & failed & " Failed.")
                End With
                tcMain.SelectedTab = tpLinks
            End If
        Else
            MsgBox("Enter URL Root before checking rule...", vbCritical)
        End If
    End Sub

    ''' <summary>
    ''' Fills Data from the form when nothing has been loaded. site_id is left empty and
    ''' document_type is fixed at 1 rather than read from Document_Type.
    ''' </summary>
    Private Sub Local_Check_Data_Sites()
        If Data.Count = 0 Then
            Data.Add("site_id", "")
            Data.Add("url", txtRootURL.Text)
            Data.Add("title", txtProjectName.Text)
            Data.Add("spider_depth", nudMaxLinkDeep.Value)
            Data.Add("required", txtInclude.Text)
            Data.Add("disallowed", txtExclude.Text)
            Data.Add("can_leave_domain", chkCanLeaveDomain.Checked)
            Data.Add("save_to_folder", txtSaveFolder.Text)
            Data.Add("max_file_count", nudMaxFileCount.Value)
            Data.Add("level", "0")
            Data.Add("document_type", 1)
            ' New Uri throws UriFormatException for a root URL that is not absolute, and nothing
            ' in this method catches it.
            Dim mUri As New Uri(Data("url").ToString)
            Data.Add("host", mUri.Host)
        End If
    End Sub

    ''' <summary>
    ''' Reads the whole unlink table into a new DataTable. On an error the error is shown and the
    ''' table is returned as far as it was loaded, which may be empty.
    ''' </summary>
    Private Function Thread_Populate_Unlink() As DataTable
        Dim mDataTable As New DataTable

        Dim mDbConn As New MySqlConnection(My.Settings.ConnectionString)
        Dim query As String = "SELECT * FROM unlink"

        Dim Sql As New MySqlCommand(query, mDbConn)
        Try
            mDbConn.Open()
            Dim Reader As MySqlDataReader = Sql.ExecuteReader()

            mDataTable.Load(Reader)
            Reader.Close()
        Catch myerror As Exception
            ShowError(myerror.ToString, "")
        Finally
            mDbConn.Close()
        End Try
        Return mDataTable
    End Function

    Private Sub tpAccount_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tpAccount.Click

    End Sub
End Class
