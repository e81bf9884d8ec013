' Main window that lists crawl projects from the MySQL sites table in a list view and sends menu,
' toolbar and context-menu commands to a shared set of Local_ routines. On load it checks the
' saved connection string by opening a test connection, offers the settings dialog if that fails,
' and then fills the list. Selecting a row stores its site_id tag in _selected_item, which turns
' the project commands on and feeds the edit, crawl and browse windows. Crawl and browse windows
' are tagged with that id, so asking for one again focuses the open window instead of making
' another. Empty and delete run per-table DELETE statements through Db_Query and then reload the
' list.
Imports MySql.Data.MySqlClient

Public Class frmMain

#Region "Form Events"

    ''' <summary>
    ''' Maximizes the window and adds six columns, but the project reload fills only the first two:
    ''' the "title - url" text and indexdate.
    ''' </summary>
    Private Sub frmMain_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Me.WindowState = Windows.Forms.FormWindowState.Maximized

        With lvMain
            .Dock = DockStyle.Fill
            .View = View.Details
            With .Columns
                .Add("Project").Width = 450
                .Add("Last Crawl").Width = 150
                .Add("Queue").Width = 100
                .Add("Crawl").Width = 100
                .Add("Complete").Width = 100
                .Add("Log").Width = 100
            End With
        End With

        'check database connected?

        Dim dbConnectError As Boolean
        ' Stays True unless the user declines. If the user answers Yes, the list reload runs after
        ' the settings dialog closes, whatever result the dialog returned.
        Dim dbSetting As Boolean = True

        ' An empty connection string counts as a connection failure, and no connection attempt is
        ' made.
        If My.Settings.ConnectionString.Length = 0 Then
            dbConnectError = True
        Else
            ' This connection is opened only to test the settings and is closed at once. Any
            ' exception from Open marks the database as unreachable.
            Dim cn As New MySqlConnection(My.Settings.ConnectionString)
            Try
                cn.Open()
            Catch ex As Exception
                dbConnectError = True
            Finally
                cn.Close()
            End Try
        End If

        If dbConnectError Then
            If MsgBox("Setting database is missing, do you want to setting now?", MsgBoxStyle.YesNo) = vbYes Then
                Dim f As New frmSetting
                f.ShowDialog()
            Else
                dbSetting = False
            End If
        End If

        If dbSetting Then
            Local_Project_Refresh()
        End If


    End Sub

    Private Sub mnuNewProject_Click(sender As System.Object, e As System.EventArgs) Handles mnuNewProject.Click
        Local_NewProject()
    End Sub

    Private Sub mnuOpenProject_Click(sender As System.Object, e As System.EventArgs) Handles mnuOpenProject.Click
        Local_OpenProject()
    End Sub

    Private Sub mnuRefresh_Click(sender As System.Object, e As System.EventArgs) Handles mnuRefresh.Click
        Local_Refresh()
    End Sub

    Private Sub mnuExit_Click(sender As System.Object, e As System.EventArgs) Handles mnuExit.Click
        Local_Exit()
    End Sub

    Private Sub tsbNew_Click(sender As System.Object, e As System.EventArgs) Handles tsbNew.Click
        Local_NewProject()
    End Sub

    Private Sub tsbOpen_Click(sender As System.Object, e As System.EventArgs)
        Local_OpenProject()
    End Sub

#End Region

#Region "Local Variables"

    ''' <summary>
    ''' Holds the site_id tag of the selected row, or an empty string when no row is selected.
    ''' ItemSelectionChanged sets it, and a successful list reload clears it.
    ''' </summary>
    Private _selected_item As String

#End Region

#Region "Form Function"

    ''' <summary>
    ''' Opens frmNew modally without a Site_ID and reloads the list only when the dialog returns OK.
    ''' </summary>
    Private Sub Local_NewProject()
        Dim New_Project As New frmNew
        New_Project.ShowDialog()
        If New_Project.DialogResult = Windows.Forms.DialogResult.OK Then
            Local_Refresh()
        End If
    End Sub

    ''' <summary>
    ''' Uses the same dialog as a new project, but first passes the selected id as Site_ID.
    ''' </summary>
    Private Sub Local_OpenProject()
        If lvMain.SelectedItems IsNot Nothing Then
            Dim Open_Project As New frmNew
            Open_Project.Site_ID = _selected_item
            Open_Project.ShowDialog()
            If Open_Project.DialogResult = Windows.Forms.DialogResult.OK Then
                Local_Refresh()
            End If
        Else
            'do nothing
        End If
    End Sub

    Private Sub Local_Refresh()
        Local_Project_Refresh()
    End Sub

    Private Sub Local_Exit()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Reads every row of sites and rebuilds the list. Each item's text is title and url joined by
    ''' " - " (title "A" and url "B" give "A - B"), its one subitem is indexdate, and its Tag is
    ''' site_id as a string. Errors go to ShowError, and the connection is closed in Finally on both
    ''' paths.
    ''' </summary>
    Private Sub Local_Project_Refresh()

        Dim db_cn As New MySqlConnection(My.Settings.ConnectionString)

        Dim strSQL As String = "SELECT * FROM sites"
        Dim db_cmd As New MySqlCommand(strSQL, db_cn)

        Try
            db_cn.Open()
            Dim reader As MySqlDataReader = db_cmd.ExecuteReader
            With lvMain
                Dim lv_item As ListViewItem
                .Items.Clear()

                Do While reader.Read

                    lv_item = lvMain.Items.Add(reader("title").ToString & " - " & reader("url").ToString)
                    lv_item.SubItems.Add(reader("indexdate").ToString)

                    lv_item.Tag = reader("site_id").ToString

                Loop

                ' After the rebuild, no row is selected. Clearing the id and turning off the
                ' project commands keeps them from acting on a row that is gone.
                _selected_item = ""
                Local_Toolbar_Enable(False)

            End With
            reader.Close()
        Catch ex As Exception
            ShowError(ex.ToString, "")
        Finally
            db_cn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' A double-click on a row starts or focuses the crawl window for the selected id.
    ''' </summary>
    Private Sub lvMain_DoubleClick(sender As Object, e As System.EventArgs) Handles lvMain.DoubleClick
        If lvMain.SelectedItems IsNot Nothing Then
            Local_Start_Crawl()
        End If
    End Sub

    Private Sub lvMain_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles lvMain.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Moving the selection to another row raises a deselect for the old row before the select for
    ''' the new one, so the stored id ends up as the new row's tag. The project commands stay on
    ''' only while that id is not empty.
    ''' </summary>
    Private Sub lvMain_ItemSelectionChanged(sender As Object, e As System.Windows.Forms.ListViewItemSelectionChangedEventArgs) Handles lvMain.ItemSelectionChanged
        If e.IsSelected Then
            _selected_item = e.Item.Tag
        Else
            _selected_item = ""
        End If
        Local_Toolbar_Enable(IIf(_selected_item.Length > 0, True, False))
    End Sub

    Private Sub lvMain_LostFocus(sender As Object, e As System.EventArgs) Handles lvMain.LostFocus

    End Sub

    ''' <summary>
    ''' Turns the start button and the open, start, empty and delete menu items on or off together.
    ''' The browse button and the context-menu items are not part of this set.
    ''' </summary>
    Private Sub Local_Toolbar_Enable(Optional ByVal Enabled As Boolean = True)
        Me.tsbStart.Enabled = Enabled
        Me.mnuOpenProject.Enabled = Enabled
        Me.mnuStartProject.Enabled = Enabled
        Me.mnuEmptyProject.Enabled = Enabled
        Me.mnuDeleteProject.Enabled = Enabled
    End Sub

    Private Sub tsbStart_Click(sender As System.Object, e As System.EventArgs) Handles tsbStart.Click
        Local_Start_Crawl()
    End Sub

    ''' <summary>
    ''' Does nothing without a selected id. It scans the open forms from last to first for one whose
    ''' Tag equals the id and focuses the first match. Only when none matches does it create a
    ''' frmCrawl, tagged with the id so that later calls find it. For id "7", the window's Tag is
    ''' "7".
    ''' </summary>
    Private Sub Local_Start_Crawl()
        If _selected_item.Length > 0 Then
            'Only allow create 1 form instand
            Dim isOpen As Boolean = True
            Dim newForm As Form = Nothing

            If My.Application.OpenForms.Count > 0 Then
                For i = My.Application.OpenForms.Count - 1 To 0 Step -1
                    newForm = My.Application.OpenForms(i)
                    If newForm.Tag = _selected_item Then
                        newForm.Focus()
                        isOpen = False
                        Exit For
                    End If
                Next
            End If

            If isOpen Then
                Dim site As New frmCrawl()
                site.Tag = _selected_item
                site.Site_ID = _selected_item
                site.Show()
            End If


        End If



    End Sub

    Private Sub tsbBrowse_Click(sender As System.Object, e As System.EventArgs) Handles tsbBrowse.Click
        Local_Browse()
    End Sub

    ''' <summary>
    ''' Uses the same single-window check as the crawl window, but the Tag is "browse_" plus the id.
    ''' So the browse window for site 7 ("browse_7") never matches the crawl window "7". Unlike the
    ''' crawl method, this runs with an empty id, and then the tag is just "browse_".
    ''' </summary>
    Private Sub Local_Browse()
        ' Only allow create 1 form instand
        Dim isOpen As Boolean = True
        Dim newForm As Form = Nothing

        If My.Application.OpenForms.Count > 0 Then
            For i = My.Application.OpenForms.Count - 1 To 0 Step -1
                newForm = My.Application.OpenForms(i)
                If newForm.Tag = "browse_" & _selected_item Then
                    newForm.Focus()
                    isOpen = False
                    Exit For
                End If
            Next
        End If

        If isOpen Then
            Dim newBrowseForm As New frmBrowseRecord
            newBrowseForm.Tag = "browse_" & _selected_item
            newBrowseForm.Site_Id = _selected_item
            newBrowseForm.Show()
        End If

    End Sub
#End Region

#Region "ContextMenus"

    Private Sub lvMain_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles lvMain.MouseDown

    End Sub

    ''' <summary>
    ''' Shows the context menu only when the right button is released over a row. HitTest returns no
    ''' item over empty space.
    ''' </summary>
    Private Sub lvMain_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles lvMain.MouseUp
        If e.Button = Windows.Forms.MouseButtons.Right Then
            Dim lvItem As ListViewItem
            lvItem = Me.lvMain.HitTest(e.X, e.Y).Item
            If lvItem IsNot Nothing Then
                Me.Context.Show(lvMain, e.Location)
            End If
        End If
    End Sub

    Private Sub cntNewProject_Click(sender As System.Object, e As System.EventArgs) Handles cntNewProject.Click
        Local_NewProject()
    End Sub

    Private Sub cntOpenProject_Click(sender As System.Object, e As System.EventArgs) Handles cntOpenProject.Click
        Local_OpenProject()
    End Sub

    Private Sub cntStarCrawl_Click(sender As System.Object, e As System.EventArgs) Handles cntStarCrawl.Click
        Local_Start_Crawl()
    End Sub

    Private Sub cntDeleteProject_Click(sender As System.Object, e As System.EventArgs) Handles cntDeleteProject.Click
        Local_DeleteProject()
    End Sub

    Private Sub cntRefresh_Click(sender As System.Object, e As System.EventArgs) Handles cntRefresh.Click
        Local_Refresh()
    End Sub

    Private Sub cntBrowse_Click(sender As System.Object, e As System.EventArgs) Handles cntBrowse.Click
        Local_Browse()
    End Sub

    ''' <summary>
    ''' EmptyOnly chooses the word "Empty" or "Delete" for the prompt, the title and the success
    ''' message. The method acts on the first selected row's text and Tag. The id is placed directly
    ''' into each statement, so tag "7" gives "DELETE FROM links WHERE site_id=7". Emptying removes
    ''' the rows in links, links_html and links_xpath, and the list is reloaded afterwards.
    ''' </summary>
    Private Sub Local_DeleteProject(Optional ByVal EmptyOnly As Boolean = False)
        If lvMain.SelectedItems IsNot Nothing Then
            Dim [type] As String = IIf(EmptyOnly, "Empty", "Delete")
            Dim ProjectTitle As String = lvMain.SelectedItems(0).Text
            If MsgBox("Are you sure to " & [type] & " this project "" " & ProjectTitle & """? ", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, [type] & " Project") = vbYes Then
                Dim Site_ID As String = lvMain.SelectedItems(0).Tag
                Dim sql As String = "DELETE FROM links WHERE site_id=" & Site_ID
                Db_Query(sql, "", True)
                sql = "DELETE FROM links_html WHERE site_id=" & Site_ID
                Db_Query(sql, "", True)
                sql = "DELETE FROM links_xpath WHERE site_id=" & Site_ID
                Db_Query(sql, "", True)
                ' Only a full delete removes the sites row and the sites_xpath rows, so an emptied
                ' project still appears in the list after the reload.
                If Not EmptyOnly Then
                    sql = "DELETE FROM sites WHERE site_id=" & Site_ID
                    Db_Query(sql, "", True)
                    sql = "DELETE FROM sites_xpath WHERE site_id=" & Site_ID
                    Db_Query(sql, "", True)
                End If
                Local_Refresh()
                MsgBox([type] & " Project: """ & ProjectTitle & """ success!", vbInformation)
            End If
        End If

    End Sub


    Private Sub cntEmptyProject_Click(sender As System.Object, e As System.EventArgs) Handles cntEmptyProject.Click
        Local_DeleteProject(True)
    End Sub

#End Region

    Private Sub mnuLogShowProcess_Click(sender As System.Object, e As System.EventArgs) Handles mnuLogShowProcess.Click
        ' Toggles the check mark and copies it into Config.showProcessMessage, so the flag matches
        ' the menu state after every click.
        Me.mnuLogShowProcess.Checked = Not Me.mnuLogShowProcess.Checked
        Config.showProcessMessage = Me.mnuLogShowProcess.Checked
    End Sub

    Private Sub mnuStartProject_Click(sender As System.Object, e As System.EventArgs) Handles mnuStartProject.Click
        Local_Start_Crawl()
    End Sub

    Private Sub mnuBrowseLinks_Click(sender As System.Object, e As System.EventArgs) Handles mnuBrowseLinks.Click
        Local_Browse()
    End Sub

    Private Sub mnuEmptyProject_Click(sender As System.Object, e As System.EventArgs) Handles mnuEmptyProject.Click
        Local_DeleteProject(True)
    End Sub

    Private Sub mnuDeleteProject_Click(sender As System.Object, e As System.EventArgs) Handles mnuDeleteProject.Click
        Local_DeleteProject()
    End Sub

    Private Sub mnuWebBrowser_Click(sender As System.Object, e As System.EventArgs) Handles mnuWebBrowser.Click
        Local_Show_Tool(New frmBrowser)
    End Sub

    Private Sub mnuElementInspector_Click(sender As System.Object, e As System.EventArgs) Handles mnuElementInspector.Click
        Local_Show_Tool(New frmElement)
    End Sub

    Private Sub mnuXPathTester_Click(sender As System.Object, e As System.EventArgs) Handles mnuXPathTester.Click
        Local_Show_Tool(New frmXPathTester)
    End Sub

    ''' <summary>
    ''' Each tool menu click passes a new instance and shows it without a dialog, so several copies
    ''' of a tool can be open at once, unlike the crawl and browse windows.
    ''' </summary>
    Private Sub Local_Show_Tool(ByVal Tool As Form)
        Tool.Show()
    End Sub

    ''' <summary>
    ''' The reload builds a new connection from My.Settings, so a connection string saved in this
    ''' dialog is used right away when the result is OK.
    ''' </summary>
    Private Sub mnuSettings_Click(sender As System.Object, e As System.EventArgs) Handles mnuSettings.Click
        Dim frm As New frmSetting
        If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Local_Refresh()
        End If
    End Sub
End Class
