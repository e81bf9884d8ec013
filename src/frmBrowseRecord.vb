' Shows crawled links from a MySQL database in a list view and lets the user limit, sort, search,
' edit, view and delete them. The form keeps its query settings (row limit, sort column, sort
' direction and search text) in RecordOption. Each toolbar, menu and search handler changes one
' setting and then calls Local_Load_Record, which rebuilds the SELECT from all of them and refills
' the list. An optional site id, set through Site_Id before the form loads, narrows both the
' window title and the query to one site. Selecting a row stores its link id, which the edit and
' content windows receive.
Imports MySql.Data.MySqlClient

Public Class frmBrowseRecord

    ''' <summary>
    ''' Store the setting
    ''' </summary>
    Dim RecordOption as New System.Collections.Specialized.NameValueCollection

    ''' <summary>
    ''' Default selected item
    ''' </summary>
    Dim _selected_item As string = ""

    ''' <summary>
    ''' Site ID
    ''' </summary>
    Dim _site_id As String = ""

    ''' <summary>
    ''' Form Load
    ''' </summary>
    Private Sub frmBrowseRecord_Load( _
        ByVal sender As System.Object, _
        ByVal e As System.EventArgs _
    ) Handles MyBase.Load

        ' Configure the table
        With Me.lvMain 
            .View = System.Windows.Forms.View.Details
            .Dock = DockStyle.Fill

            ' Columns are added in this order and Local_Load_Record adds subitems in the same
            ' order, so a new column needs a matching subitem there.
            With .Columns
                .Add("link_id").Width = 60
                .Add("url").Width = 600
                .Add("indexdate").Width = 120
                .Add("size").Width = 50
                .Add("md5sum").Width = 120
                .Add("level").Width = 40
                .Add("crawl").Width=40
                .Add("iscontent").Width=40
            End With

            .FullRowSelect = True
        End With

        ' These defaults must exist before the first load, because Local_Load_Record reads all
        ' four keys and a missing "search" key would make its .Length call fail on Nothing.
        ' NameValueCollection keeps values as strings, so the limit is held as "100".
        With RecordOption
            .Add("limit", 100)
            .Add("order" , "link_id")
            .Add("by" , "DESC")
            .Add("search" , "")
        End With

        ' Both the title and the first load read Site_Id, so the caller has to set it before the
        ' form is shown.
        Me.Text = Local_Get_Project_Name()

        Local_Load_Record()

        Me.WindowState = FormWindowState.Maximized

    End Sub

    ''' <summary>
    ''' Load Crawler Record to lListView
    ''' </summary>
    Private Sub Local_Load_Record()
        Dim sqlconn As New MySqlConnection(My.Settings.ConnectionString)


        ' Init pencarian
        Dim where As string = Iif(Site_Id.Length = 0, " WHERE  ", "")
        ' Exactly one of where and [and] is non-empty: a site filter already opens the WHERE
        ' clause, so the search condition then joins it with AND.
        Dim [and] as String = Iif(Site_Id.Length > 0, " AND  ", "")

        ' Init variable
        Dim useSearchContent As String = Iif( RecordOption("search").Length > 0 , where & [and] & "(xpath_result LIKE CONCAT('%', @search, '%')) " , "" )

        ' With site id "5" and search "news" the filter becomes WHERE a.site_id=@site_id AND
        ' (xpath_result LIKE ...). With only a search it becomes WHERE (xpath_result LIKE ...).
        ' With neither there is no WHERE at all.
        Dim and_site_id as string = Iif( Site_Id.Length > 0 , "WHERE a.site_id=@site_id " , "" )

        ' The inner join drops links with no links_xpath row, and DISTINCT shows a link with
        ' several matching rows only once. Title is selected though not displayed, and CInt turns
        ' the stored limit string back into a number.
        Dim sqlstring As String = "SELECT DISTINCT a.link_id, a.url, a.title, indexdate, size, md5sum, level, crawl, link_iscontent FROM links a INNER JOIN links_xpath b ON b.link_id = a.link_id " & and_site_id & useSearchContent & "ORDER BY " & RecordOption("order") & " " & RecordOption("by") & " LIMIT " & CInt(RecordOption("limit"))


        Dim sqlcommand As New MySqlCommand(sqlstring, sqlconn)

        ' Both parameters are bound on every load, even when the text built above does not use
        ' them.
        With sqlcommand.Parameters
            .AddWithValue("@site_id", Site_Id)
            .AddWithValue("@search", RecordOption("search"))
        End With

        Try

            sqlconn.Open()

            Dim RecordReader As MySqlDataReader = sqlcommand.ExecuteReader()

            Dim count as Integer = 0

            ' The list is cleared only after the reader has opened, so a failed query leaves the
            ' previous rows on screen.
            lvMain.Items.Clear()

            Do While RecordReader.Read()

                ' Proses record

                With lvMain.Items.Add("" & RecordReader("link_id") )                
                    ' The tag keeps the link id as text. ItemSelectionChanged copies it to
                    ' _selected_item for the edit and content windows.
                    .Tag = "" & RecordReader("link_id")

                    With .SubItems
                        ' Prefixing "" makes a null column show as empty text.
                        .Add("" & RecordReader("url"))
                        .Add("" & RecordReader("indexdate"))
                        .Add("" & RecordReader("size"))
                        .Add("" & RecordReader("md5sum"))
                        .Add("" & RecordReader("level"))
                        .Add("" & RecordReader("crawl"))
                        .Add("" & RecordReader("link_iscontent"))

                    End With

                End With

                count += 1

            Loop

            ' The count is the number of rows shown, so it never exceeds the current limit.
            tssRecord.Text = count & " Records "

            RecordReader.Close()

        Catch ex As Exception

            Config.ShowError(ex.ToString , "Local Load Record")

        Finally

            ' Runs on success and on error, so each load leaves no open connection behind.
            sqlconn.Close()

        End Try

    End Sub

    ''' <summary>
    ''' Get name of selected project
    ''' </summary>
    Private Function Local_Get_Project_Name() As String


        ' Assigning to the function name sets the return value without leaving, so this text stays
        ' when no site id was given.
        Local_Get_Project_Name = "Browse for all links"

        ' Jika project id ada
        If _site_id.Length > 0 Then

            ' SQL Connection
            Dim sqlconn As New MySqlConnection(My.Settings.ConnectionString)
            Dim sqlstring As String = "SELECT CONCAT(title, ' (', url, ')' ) as nama FROM sites WHERE site_id = @site_id"
            Dim sqlcommand As New MySqlCommand(sqlstring, sqlconn)
            sqlcommand.Parameters.AddWithValue("@site_id", _site_id)

            Try

                sqlconn.Open()

                ' When no site matches, ExecuteScalar returns Nothing, which "" & turns into an
                ' empty title.
                Local_Get_Project_Name = "" & sqlcommand.ExecuteScalar()

            Catch ex As Exception

                ' A failed lookup leaves the window title empty rather than the all-links text.
                Local_Get_Project_Name = ""

                Config.ShowError(ex.ToString , "Local Get Project Name")

            Finally

                sqlconn.Close()

            End Try

        End If

    End Function

    ''' <summary>
    ''' Manage the limit
    ''' </summary>
    Private Sub tscLimit_TextChanged(sender As Object, e As System.EventArgs) Handles tscLimit.TextChanged

        ' Jika bukan angka abaikan perintah
        If Not Integer.TryParse(tscLimit.Text, Nothing) Then Return

        ' Zero and negative numbers are ignored. Every keystroke that forms a positive number
        ' reloads, so typing "25" loads 2 rows and then 25.
        If CInt(tscLimit.Text) > 0 Then

            ' Stored back as a string in the collection and read again with CInt when the query is
            ' built.
            RecordOption("limit") = CInt(tscLimit.Text)

            Local_Load_Record()

        End If

    End Sub

    ''' <summary>
    ''' Handles Sorting Ascending
    ''' </summary>
    Private Sub mnuOrderByAscending_Click(sender As Object, e As System.EventArgs) Handles mnuOrderByAscending.Click

        Local_Change_Sort()

    End Sub

    ''' <summary>
    ''' Handles Sorting Descending
    ''' </summary>
    Private Sub mnuOrderByDescending_Click(sender As Object, e As System.EventArgs) Handles mnuOrderByDescending.Click

        Local_Change_Sort(False)

    End Sub

    ''' <summary>
    ''' Local Handles Change Sort
    ''' </summary>
    Private Sub Local_Change_Sort(Optional ByVal Ascending as Boolean = True)

        ' The keyword is written straight into the ORDER BY clause by Local_Load_Record.
        RecordOption("by") = Iif( Ascending , "ASC" , "DESC" )

        ' Proses
        mnuOrderByAscending.Checked = Ascending
        ' Keeps the two direction items mutually exclusive so that the checked one matches
        ' RecordOption("by").
        mnuOrderByDescending.Checked = Not mnuOrderByAscending.Checked

        ' Reload data
        Local_Load_Record()

    End Sub

    ''' <summary>
    ''' Site ID
    ''' </summary>
    ''' <value>Site ID</value>
    ''' <returns>Site ID</returns>
    Public Property Site_Id As String
        Get
            Return _site_id
        End Get
        Set(value As String)
            _site_id = value
        End Set
    End Property

    ''' <summary>
    ''' Handles MnuLinkID
    ''' </summary>
    Private Sub mnuFieldLinkId_Click(sender As Object, e As System.EventArgs) Handles mnuFieldLinkId.Click

        ' The value serves both as the ORDER BY column and as the text that
        ' Local_Change_Sort_Field matches against menu captions.
        RecordOption("order") = "link_id"

        Local_Change_Sort_Field(RecordOption("order"))

    End Sub

    ''' <summary>
    ''' Handles MnuURL Range
    ''' </summary>
    Private Sub mnuFieldUrl_Click(sender As Object, e As System.EventArgs) Handles mnuFieldUrl.Click

        RecordOption("order") = "url"

        Local_Change_Sort_Field(RecordOption("order"))

    End Sub

    ''' <summary>
    ''' Handles MnuTitle Range
    ''' </summary>
    Private Sub mnuFieldTitle_Click(sender As Object, e As System.EventArgs) Handles mnuFieldTitle.Click

        RecordOption("order") = "title"

        Local_Change_Sort_Field(RecordOption("order"))

    End Sub

    ''' <summary>
    ''' Handles MnuIndexDate Range
    ''' </summary>
    Private Sub mnuFieldIndexDate_Click(sender As Object, e As System.EventArgs) Handles mnuFieldIndexDate.Click

        RecordOption("order") = "indexdate"

        Local_Change_Sort_Field(RecordOption("order"))

    End Sub

    ''' <summary>
    ''' Handles MnuLevel Range
    ''' </summary>
    Private Sub mnuFieldLevel_Click(sender As Object, e As System.EventArgs) Handles mnuFieldLevel.Click

        RecordOption("order") = "level"

        Local_Change_Sort_Field(RecordOption("order"))

    End Sub

    ''' <summary>
    ''' Handles MnuCrawl Range
    ''' </summary>
    Private Sub mnuFieldCrawl_Click(sender As Object, e As System.EventArgs) Handles mnuFieldCrawl.Click

        RecordOption("order") = "crawl"

        Local_Change_Sort_Field(RecordOption("order"))

    End Sub

    ''' <summary>
    ''' Local sort by field
    ''' </summary>
    ''' <param name="Field">Field Name</param>
    Private Sub Local_Change_Sort_Field(ByVal Field as String)

        ' Only items tagged "field" take part, so other entries in this drop-down keep their
        ' checked state.
        For Each menu as ToolStripMenuItem in mnuFields.DropDownItems

            If menu.Tag = "field" Then

                ' The comparison ignores case, so a caption "IndexDate" matches the column
                ' "indexdate".
                If menu.Text.ToLower = Field.ToLower Then

                    menu.Checked = True

                Else

                    menu.Checked = False

                End If

            End If

        Next

        ' Reload Record
        Local_Load_Record()

    End Sub

    Private Sub tstSearch_GotFocus(sender As Object, e As System.EventArgs) Handles tstSearch.GotFocus

        ' "Search" serves as placeholder text. It is cleared on focus and put back by
        ' tstSearch_Leave when the box is left empty.
        If tstSearch.Text = "Search" Then

            tstSearch.Text = ""

        End If

    End Sub

    Private Sub Local_Search_Record()

        ' An empty box clears a previous term, and the full list comes back.
        If tstSearch.Text.Length > 0 Or RecordOption("search").Length > 0 Then

            ' For example, pressing Enter in an empty box after searching "news" drops the filter.
            ' Pressing Enter in an empty box with no earlier term does nothing.
            RecordOption("search") = tstSearch.Text

            Local_Load_Record()

        End If

    End Sub

    Private Sub tstSearch_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles tstSearch.KeyUp

        ' Searching runs only on Enter, not on each keystroke as the limit box does.
        If e.KeyCode = Keys.Enter Then

            Local_Search_Record()

        End If

    End Sub

    Private Sub tstSearch_Leave(sender As Object, e As System.EventArgs) Handles tstSearch.Leave

        If tstSearch.TextLength = 0 Then

            tstSearch.Text = "Search"

        End If

    End Sub

    ''' <summary>
    ''' Handles Refresh Context Windows
    ''' </summary>
    Private Sub cntRefresh_Click(sender As Object, e As System.EventArgs) Handles cntRefresh.Click

        Local_Load_Record()

    End Sub

    ''' <summary>
    ''' Handles Delete Context Windows
    ''' </summary>
    Private Sub cntDelete_Click(sender As Object, e As System.EventArgs) Handles cntDelete.Click

        Local_Delete()

    End Sub

    ''' <summary>
    ''' Handles Edit Context Windows
    ''' </summary>
    Private Sub cntEdit_Click(sender As Object, e As System.EventArgs) Handles cntEdit.Click

        Local_Edit()

    End Sub


    ''' <summary>
    ''' Double Click
    ''' </summary>
    Private Sub lvMain_DoubleClick(sender As Object, e As System.EventArgs) Handles lvMain.DoubleClick

        Local_Edit()

    End Sub

    ''' <summary>
    ''' Handles Selected Item Changed
    ''' </summary>
    Private Sub lvMain_ItemSelectionChanged(sender As Object, e As System.Windows.Forms.ListViewItemSelectionChangedEventArgs) Handles lvMain.ItemSelectionChanged

        ' With several rows selected, only the first one's link id is kept.
        If lvMain.SelectedItems.Count > 0 Then

           _selected_item = lvMain.SelectedItems(0).Tag

        Else

            _selected_item = ""

        End If

    End Sub

    ''' <summary>
    ''' local delete record
    ''' </summary>
    Private Sub Local_Delete()

        If Not ( lvMain.SelectedItems Is Nothing) Then
            ' The URL comes from subitem 1, the url column, so the user sees which link will go.
            Dim url As String = lvMain.SelectedItems.Item(0).SubItems(1).Text

            If MsgBox("Are you sure to delete this URIs """ & url & """? " , MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Confirmation Delete") = MsgBoxResult.Yes Then

                ' The row named in the question is the one deleted.
                Dim link_id As String = lvMain.SelectedItems.Item(0).Tag
                Dim sqlconn As New MySqlConnection(My.Settings.ConnectionString)

                Try

                    sqlconn.Open()

                    ' Both deletes use the same open connection and one link id. If the first
                    ' fails, the second is skipped and the error is shown.
                    Dim sqlcommand As New MySqlCommand("DELETE FROM links WHERE link_id=@link_id LIMIT 1", sqlconn)
                    sqlcommand.Parameters.AddWithValue("@link_id", link_id)
                    sqlcommand.ExecuteNonQuery()

                    sqlcommand = New MySqlCommand("DELETE FROM links_html WHERE link_id=@link_id LIMIT 1", sqlconn)
                    sqlcommand.Parameters.AddWithValue("@link_id", link_id)
                    sqlcommand.ExecuteNonQuery()

                Catch ex As Exception

                    Config.ShowError(ex.ToString , "Local Delete")

                Finally

                    sqlconn.Close()

                End Try

                ' The list reloads whether or not the deletes succeeded, so it shows what the
                ' database now holds.
                Local_Load_Record()
            End If
        End If

    End Sub

    ''' <summary>
    ''' local edit record
    ''' </summary>
    Private Sub Local_Edit()

        ' Opened modally with the id kept by ItemSelectionChanged, which is empty when no row is
        ' selected.
        Dim form as New frmEditLink()
        form.Link_ID = _selected_item
        form.ShowDialog()

    End Sub

    ''' <summary>
    ''' Handles Mouse Up Context Window
    ''' </summary>
    Private Sub lvMain_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles lvMain.MouseUp

        If e.Button = Windows.Forms.MouseButtons.Right Then
            ' HitTest finds the row under the pointer. The context menu opens only when the right
            ' click lands on a row.
            Dim MouseOverItem As ListViewItem = lvMain.HitTest(e.X, e.Y).Item

            If Not ( MouseOverItem Is Nothing) Then

                Context.Show(lvMain, e.Location)

            End If

        End If

    End Sub

    ''' <summary>
    ''' Handles Refresh Clicked
    ''' </summary>
    Private Sub tsbRefresh_Click(sender As Object, e As System.EventArgs) Handles tsbRefresh.Click

        ' Refresh record
        Local_Load_Record()

    End Sub

    ''' <summary>
    ''' Handles selected Index Changed
    ''' </summary>
    Private Sub lvMain_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles lvMain.SelectedIndexChanged


    End Sub

    Private Sub mnuViewAsContent_Click(sender As Object, e As System.EventArgs) Handles mnuViewAsContent.Click

        ' Opened modelessly, so several content windows can be open at once, each with the id
        ' selected when it was opened.
        Dim form As New frmContent()
        form.Link_ID = _selected_item
        form.Show()

    End Sub
End Class
