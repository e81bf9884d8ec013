''' <summary>
''' A browser window that loads a page, keeps three views of its HTML and lets the user pick page
''' elements with the mouse. The three views are the raw source, the text from
''' MyHtmlAgilityPack.Convert and a one-line-per-tag listing, and the toolbar buttons swap them into
''' rtbMain. Each completed load rebuilds the views, creates a new StyleGenerator and rewires the
''' page's mouse-move handler. Hovering over or clicking an element gives it a border through SG and
''' lists matching tags in rtbAttribute. lvMain holds title and "grab =&gt; remove, remove" rules,
''' which Run xPath only prints back as text. The hover and mouse-leave handlers share SG and Ele,
''' and SG stays Nothing until the first page has finished loading.
''' </summary>
Public Class frmElement
    ''' <summary>
    ''' Source from the last completed load; Code, Get Content, Run xPath and element lookup all
    ''' parse this cached copy rather than the live document.
    ''' </summary>
    Dim _html As String = ""
    Dim _text As String = ""
    Dim _format As String = ""
    Dim _location As Point
    ''' <summary>
    ''' WithEvents lets the Handles clauses for Click, MouseOver and MouseLeave follow whichever
    ''' document is assigned; MouseMove is attached by hand in DocumentCompleted.
    ''' </summary>
    Dim WithEvents CurrentDocument As HtmlDocument
    Private MousePoint As Point
    ''' <summary>
    ''' The element most recently found under the mouse; MouseLeave strips the border from it and
    ''' the link menu reads its href.
    ''' </summary>
    Private Ele As HtmlElement
    ''' <summary>
    ''' Created on each completed load; it holds the parsed inline style of the hovered element
    ''' between hover and mouse-leave.
    ''' </summary>
    Dim SG As StyleGenerator = Nothing

#Region "Properites"
#End Region

#Region "Main Form"
    Private Sub frmElement_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        scMain.Dock = DockStyle.Fill
        wbMain.Dock = DockStyle.Fill
        lvMain.Dock = DockStyle.Fill
        rtbAttribute.Dock = DockStyle.Fill
        rtbAttribute.Visible = True
        rtbMain.Dock = DockStyle.Fill
        scHeader.Dock = DockStyle.Fill
        txtAddress.Focus()
        ' Navigates only if the designer gave txtAddress a value; an empty box leaves the browser
        ' blank.
        Local_Browse()
        ' Seed rule. Run xPath splits it into grab "//h1 " and remove " //span, //div", and
        ' because the remove part has two entries it prints it as "REDEFINE TAG:  //span, //div,
        ' ".
        lvMain.Items.Add("title").SubItems.Add("//h1 => //span, //div")
        Me.WindowState = FormWindowState.Maximized
    End Sub

    Private Sub frmElement_Resize(sender As System.Object, e As System.EventArgs) Handles Me.Resize
        Local_Resize()
    End Sub
#End Region


#Region "TSMenu"
    Private Sub txtAddress_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtAddress.KeyDown
        Dim DoBrowse As Boolean = False
        If e.Control And e.KeyCode = Keys.Enter Then
            txtAddress.Text = "http://www." & txtAddress.Text & ".com"
            DoBrowse = True
        ElseIf e.KeyCode = Keys.Enter Then
            DoBrowse = True
        End If
        If DoBrowse Then
            Local_Browse()
        End If
    End Sub

    Private Sub wbMain_CanGoBackChanged(sender As System.Object, e As System.EventArgs) Handles wbMain.CanGoBackChanged
        tsbBack.Enabled = wbMain.CanGoBack
    End Sub

    Private Sub wbMain_CanGoForwardChanged(sender As System.Object, e As System.EventArgs) Handles wbMain.CanGoForwardChanged
        tsbForward.Enabled = wbMain.CanGoForward
    End Sub

    Private Sub wbMain_DocumentCompleted(sender As System.Object, e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs) Handles wbMain.DocumentCompleted
        _html = wbMain.DocumentText
        rtbMain.Text = _html
        SG = New StyleGenerator()
        ' Detaching from the old document before reassigning keeps the handler from being attached
        ' twice when the same document object is seen again.
        If CurrentDocument IsNot Nothing Then RemoveHandler CurrentDocument.MouseMove, AddressOf CurrentDocument_MouseMove
        CurrentDocument = wbMain.Document
        If CurrentDocument IsNot Nothing Then AddHandler CurrentDocument.MouseMove, AddressOf CurrentDocument_MouseMove
        Dim MYH As New MyHtmlAgilityPack(_html)
        ' The text and format views are rebuilt here, so they stay empty until the first load
        ' completes.
        _text = MYH.Convert("")
        ' The Formated view lists each tag with its attributes, as frmNew's All Tags list does.
        Dim Tags As String(,) = MYH.Tag_All_Full(True)
        _format = ""
        ' Tags is two-dimensional: row 0 holds the tag name and row 1 its attributes, and the loop
        ' walks the second dimension, one line per tag.
        For i As Integer = 0 To Tags.GetUpperBound(1)
            _format &= Tags(0, i) & " " & Tags(1, i) & vbCrLf
        Next
        ' Loading is over, so the button goes back to Refresh; Navigated switches it to Stop.
        tsbRefresh.Text = "Refresh"
    End Sub

    Private Sub wbMain_DocumentTitleChanged(sender As System.Object, e As System.EventArgs) Handles wbMain.DocumentTitleChanged
        Me.Text = wbMain.DocumentTitle
    End Sub

    Private Sub wbMain_Navigated(sender As System.Object, e As System.Windows.Forms.WebBrowserNavigatedEventArgs) Handles wbMain.Navigated
        txtAddress.Text = wbMain.Url.ToString
        tsbRefresh.Text = "Stop"
    End Sub

    Private Sub wbMain_ProgressChanged(sender As System.Object, e As System.Windows.Forms.WebBrowserProgressChangedEventArgs) Handles wbMain.ProgressChanged
        Try
            If e.CurrentProgress > 0 Then
                tspbMain.Visible = True
                ' Converts progress to a percentage, e.g. 50 of 200 gives 25; any error from the
                ' arithmetic or the bar's range is swallowed.
                tspbMain.Value = CInt((e.CurrentProgress * 100) / e.MaximumProgress)
            End If
            ' A value of -1, or progress equal to the maximum, marks the end of loading and hides
            ' the bar.
            If e.CurrentProgress = -1 Or e.CurrentProgress = e.MaximumProgress Then
                tspbMain.Value = 100
                tspbMain.Visible = False
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub wbMain_StatusTextChanged(sender As System.Object, e As System.EventArgs) Handles wbMain.StatusTextChanged
        tssText.Text = wbMain.StatusText
    End Sub

    Private Sub tsbBack_Click(sender As System.Object, e As System.EventArgs) Handles tsbBack.Click
        wbMain.GoBack()
    End Sub

    Private Sub tsbForward_Click(sender As System.Object, e As System.EventArgs) Handles tsbForward.Click
        wbMain.GoForward()
    End Sub

    Private Sub tsbRefresh_Click(sender As System.Object, e As System.EventArgs) Handles tsbRefresh.Click
        ' The caption doubles as the loading state, so this click either stops a load or reloads.
        If tsbRefresh.Text = "Stop" Then
            wbMain.Stop()
            tsbRefresh.Text = "Refresh"
        Else
            wbMain.Refresh()
        End If
    End Sub

    Private Sub tsbRefreshText_Click(sender As System.Object, e As System.EventArgs) Handles tsbRefreshText.Click
        Local_Browse_Html()
    End Sub

    Private Sub tsbCode_Click(sender As System.Object, e As System.EventArgs) Handles tsbCode.Click
        Local_Code()
    End Sub

    Private Sub tsbText_Click(sender As System.Object, e As System.EventArgs) Handles tsbText.Click
        Local_Text()
    End Sub

    Private Sub tsbFormat_Click(sender As System.Object, e As System.EventArgs) Handles tsbFormat.Click
        Local_Format()
    End Sub

    Private Sub mnuExit_Click_1(ByVal sender As Object, ByVal e As EventArgs) Handles mnuExit.Click
        Me.Close()
    End Sub

    Private Sub Local_Browse()
        Try
            If txtAddress.TextLength > 0 Then
                wbMain.Navigate(txtAddress.Text)
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Local_Browse_Html()
        Try
            If rtbMain.Text.Length > 0 Then
                ' Pushes the edited rtbMain text into the browser; the resulting document load
                ' rebuilds _html, _text and _format from it.
                wbMain.DocumentText = rtbMain.Text
                wbMain.Refresh()
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Local_Resize()
        Dim iMin As Integer
        Try
            ' Adds up the widths of every other toolbar item so the address box can take the rest.
            iMin = tsbBack.Width + tsbForward.Width + tsbRefresh.Width + tsbCode.Width + tsbText.Width + tsbFormat.Width + tss1.Width + tsbMenu.Width + tsbRefreshText.Width
            ' Leaves a 20 px margin, e.g. a 1000 px toolbar with 400 px of items gives a 580 px
            ' box.
            iMin = tsMain.Width - (iMin + 20)
            txtAddress.Size = New Size(iMin, 25)
            tsMain.Refresh()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Local_Code()
        rtbMain.Text = _html
    End Sub

    Private Sub Local_Text()
        rtbMain.Text = _text
    End Sub

    Private Sub Local_Format()
        rtbMain.Text = _format
    End Sub
#End Region

#Region "Web Browser Control"
    Private Sub cntWebBrowser_Opening(sender As System.Object, e As System.ComponentModel.CancelEventArgs) Handles cntWebBrowser.Opening

    End Sub

    Private Sub mnuLink_Click(sender As System.Object, e As System.EventArgs) Handles mnuLink.Click
        ' Ele is the last element found under the mouse, Nothing until one was found.
        If Ele IsNot Nothing Then MsgBox(Ele.GetAttribute("href"))
    End Sub

    Private Sub mnuViewSource_Click(sender As System.Object, e As System.EventArgs) Handles mnuViewSource.Click
        ' Reads the browser's current source, not the cached _html, so it shows whatever the
        ' browser now holds.
        rtbMain.Text = wbMain.DocumentText
    End Sub

    'Load html element to Text BOX
    Private Sub CurrentDocument_Click(ByVal sender As Object, ByVal e As HtmlElementEventArgs) Handles CurrentDocument.Click
        Local_GetElementFromPoint(e.MousePosition)
    End Sub

    Private Sub CurrentDocument_MouseOver(ByVal sender As Object, ByVal e As HtmlElementEventArgs) Handles CurrentDocument.MouseOver
        Local_GetElementFromPoint(e.MousePosition)
    End Sub

    Private Sub CurrentDocument_MouseMove(ByVal sender As Object, ByVal e As HtmlElementEventArgs)
        ' Only records the pointer position; element lookup is done by the Click and MouseOver
        ' handlers.
        MousePoint = e.MousePosition
    End Sub

    Private Sub CurrentDocument_MouseLeave(ByVal sender As Object, ByVal e As HtmlElementEventArgs) Handles CurrentDocument.MouseLeave
        ' Removing only the border keeps any style the element had before hover, because SG parsed
        ' that style first; clearing SG lets the next element start from nothing.
        If Ele Is Nothing = False Then
            SG.RemoveStyle("border")
            Ele.Style = SG.GetStyleString
            SG.Clear()
        End If
    End Sub
#End Region


#Region "Methods"
    Private Sub mnuGetContent_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuGetContent.Click
        Local_Get_Content()
    End Sub

    Private Sub Local_Get_Content()
        Dim xPath As String = InputBox("Input xPath code:", "Get Content")
        ' InputBox returns an empty string on Cancel, so nothing is queried then.
        If xPath.Length > 0 Then
            Dim MYH As New MyHtmlAgilityPack(_html)
            rtbAttribute.Text = MYH.Get_Text_From_xPath(xPath, False)
        End If
    End Sub

    Private Sub mnuAddProperties_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuAddProperties.Click
        Local_Add_Properties()
    End Sub
    Private Sub Local_Add_Properties()
        Try
            Dim s As String = InputBox("Input xPath code (separate by comma) Sample: title, //h1", "Get Content")
            If s.Length > 0 Then
                ' "title, //h1" gives the name "title" and the value " //h1"; input with no comma
                ' has no second part, and the index error goes to Config.ShowError.
                Dim xVals As String() = s.Split(","c)
                lvMain.Items.Add(xVals(0).ToString).SubItems.Add(xVals(1).ToString)
            End If
        Catch ex As Exception
            Config.ShowError(ex.ToString, "Local Add Properties")
        End Try
    End Sub

    Private Sub mnuRunxPath_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuRunxPath.Click
        Local_Run_xPath()
    End Sub
    Private Sub Local_Run_xPath()
        Try
            Dim sdata As String = ""
            Dim MYH As New MyHtmlAgilityPack(_html)
            For Each li As ListViewItem In lvMain.Items
                Dim ProTitle As String = li.SubItems(0).Text
                Dim ProValue As String = li.SubItems(1).Text
                ' The text before "=>" is the tag to grab and the text after it is the tag list to
                ' remove; with no "=>" the remove part stays empty.
                Dim xVals As String() = Split(ProValue, "=>")
                Dim TagGrab As String = xVals(0)
                Dim TagRemove As String = ""
                Dim v As String() = {}
                If xVals.GetUpperBound(0) > 0 Then
                    TagRemove = xVals(1)
                    v = Split(TagRemove, ", ")
                    ' Only a list of two or more entries gets the "REDEFINE TAG: " prefix, and
                    ' every entry is followed by ", ".
                    If v.GetUpperBound(0) > 0 Then
                        TagRemove = "REDEFINE TAG: "
                        For Each s As String In v
                            TagRemove = TagRemove & s & ", "
                        Next
                    End If
                End If
                sdata = sdata & "Title: " & ProTitle & " VALUE INIT: " & ProValue & vbCrLf & "TAG GRAB: " & TagGrab & " TAG REMOVE: " & TagRemove & vbCrLf
            Next
            rtbAttribute.Text = sdata
        Catch ex As Exception
            Config.ShowError(ex.ToString, "Local Run xPath")
        End Try
    End Sub

    Private Sub txtAddress_Click(sender As System.Object, e As System.EventArgs) Handles txtAddress.Click

    End Sub

    Private Sub lvMain_DoubleClick(sender As System.Object, e As System.EventArgs) Handles lvMain.DoubleClick
        If lvMain.SelectedItems.Count > 0 Then
            ' Double-clicking a row deletes the first selected rule.
            lvMain.SelectedItems(0).Remove()
        End If
    End Sub

    Private Sub lvMain_MouseDoubleClick(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles lvMain.MouseDoubleClick

    End Sub

    Private Sub lvMain_MouseLeave(sender As System.Object, e As System.EventArgs) Handles lvMain.MouseLeave

    End Sub

    Private Sub lvMain_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles lvMain.SelectedIndexChanged

    End Sub

    Private Sub Local_GetElementFromPoint(e As Point)
        Try
            ' GetElementFromPoint takes client coordinates; if no element is there, Ele is Nothing
            ' and the next line's error is reported by the Catch.
            Ele = wbMain.Document.GetElementFromPoint(e)
            Dim bInclude As Boolean = True
            Dim eTagname As String = Ele.TagName.ToLower
            Dim eAttributes As String() = {"id", "class", "name"}
            ' An empty array has an upper bound of -1, so the output loop runs zero times when
            ' none of the attributes is set.
            Dim tR(,) As String = New String(-1, -1) {}
            Dim MYH As New MyHtmlAgilityPack(_html)
            If bInclude = True Then
                If Ele.Style Is Nothing = False Then
                    ' Loading the element's existing inline style first means setting the border
                    ' adds to that style instead of replacing it.
                    SG.ParseStyleString(Ele.Style)
                End If
                SG.SetStyle("border", "2px solid #feedbb")
                Ele.Style = SG.GetStyleString()
                ' The first non-empty attribute of id, class and name wins. For <div id="x">, for
                ' example, the query is Tag_Attibutes("div", "id=""x""", True).
                For Each sAttribute As String In eAttributes
                    Dim tmp As String = Ele.GetAttribute(sAttribute)
                    If tmp.Length > 0 Then
                        tR = MYH.Tag_Attibutes(eTagname, sAttribute & "=" & Chr(34) & tmp & Chr(34), True)
                        Exit For
                    End If
                Next
                Dim s As String = ""
                For l As Integer = 0 To tR.GetUpperBound(1)
                    ' Each match is written as "<" plus the lowercased tag name from row 0 and the
                    ' row 1 text, followed by a closing tag.
                    s &= "<" & tR(0, l).ToLower & " " & tR(1, l) & "</" & tR(0, l).ToLower & ">"
                Next
                rtbAttribute.Text = s
            End If
        Catch ex As Exception
            Config.ShowError(ex.ToString, "CurrentDocument_MouseOver")
        End Try
    End Sub
#End Region

End Class
