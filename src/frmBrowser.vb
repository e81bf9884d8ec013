''' <summary>
''' A small web browser form in which the address box drives Local_Navigate, which turns the typed
''' text into a URI and hands it to the WebBrowser control. Browser events then update the
''' interface: Navigated writes back the final address and relabels the refresh button "Stop",
''' DocumentCompleted copies the page source into the rich text box and restores "Refresh", and
''' progress events drive the progress bar. That captured source is shared state: refresh uses it to
''' choose between reloading and navigating, and the analytics button parses it for links shown in
''' the info list.
''' </summary>
Public Class frmBrowser
    Dim _return_value As ArrayList
#Region "Properties & Page Refresh"
    Private Sub frmBrowser_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        With scMain
            .Dock = DockStyle.Fill
            .Panel2Collapsed = False
        End With

        With wbMain
            .Dock = DockStyle.Fill
            ' The default address is written further down, after this check, so a page loads here
            ' only when a caller set URL before the form loaded.
            If Len(tsbURL.Text) Then Local_Navigate(tsbURL.Text)
            .AllowWebBrowserDrop = False
        End With
        With rtbMain
            .Dock = DockStyle.Fill
        End With

        tsbSource.Checked = True

        lvInfo.Dock = DockStyle.Fill
        With scInfo
            .Dock = DockStyle.Fill
            .Panel2Collapsed = False
        End With

        tsbInfo.Checked = True
        tsbURL.Text = "http://www.google.com"
        Me.WindowState = FormWindowState.Maximized
    End Sub


    Private Sub frmBrowser_Resize(sender As Object, e As EventArgs) Handles Me.Resize, Me.Shown
        ' Under Mono the address box's text box is laid out one pixel wide unless its size is set once the form is shown.
        tsbURL.Size = New Size(200, 25)
    End Sub

    Private Sub tsbSource_Click(sender As System.Object, e As System.EventArgs) Handles tsbSource.Click
        ' Load shows the pane and checks the button together, so flipping both keeps the check
        ' mark matching the pane's visibility.
        scMain.Panel2Collapsed = Not scMain.Panel2Collapsed
        tsbSource.Checked = Not tsbSource.Checked
    End Sub


    Private Sub tsbInfo_Click(sender As Object, e As EventArgs) Handles tsbInfo.Click
        scInfo.Panel2Collapsed = Not scInfo.Panel2Collapsed
        tsbInfo.Checked = Not tsbInfo.Checked
    End Sub

#End Region

#Region "URL Navigation"
    Private Sub tsbURL_Disposed(sender As Object, e As EventArgs) Handles tsbURL.Disposed

    End Sub

    Private Sub tsbURL_KeyDown(sender As Object, e As KeyEventArgs) Handles tsbURL.KeyDown
        Dim navigate As Boolean = False

        If e.Control And e.KeyCode = Keys.Enter Then
            tsbURL.Text = "http://www." & tsbURL.Text & ".com"
            navigate = True
        ElseIf e.KeyCode = Keys.Enter Then
            navigate = True
        End If

        If navigate = True Then
            Local_Navigate(tsbURL.Text)
        End If

    End Sub

    Private Sub Local_Navigate(ByVal URL As String)

        If Not String.IsNullOrEmpty(URL) Then
            If URL.Equals("about:blank") Then
                Exit Sub
            End If

            If Not (URL.StartsWith("http://") Or URL.StartsWith("https://") Or URL.StartsWith("file:///")) Then
                URL = "http://" & URL
            End If

            ' Text that still does not parse as a URI is dropped without a message, and the
            ' browser stays on its current page.
            Try
                wbMain.Url = New Uri(URL)
            Catch ex As UriFormatException
                Exit Sub
            End Try
        End If
    End Sub
#End Region

#Region "Browser Navigation"
    Private Sub tsbBack_Click(sender As System.Object, e As System.EventArgs) Handles tsbBack.Click
        wbMain.GoBack()
    End Sub

    Private Sub tsbForward_Click(sender As System.Object, e As System.EventArgs) Handles tsbForward.Click
        wbMain.GoForward()
    End Sub

    Private Sub tsbRefresh_Click(sender As System.Object, e As System.EventArgs) Handles tsbRefresh.Click
        ' The button caption doubles as the loading flag: Navigated sets "Stop" and
        ' DocumentCompleted sets "Refresh".
        If tsbRefresh.Text = "Stop" Then
            wbMain.Stop()
            ' A stopped load raises no DocumentCompleted to set the caption back.
            tsbRefresh.Text = "Refresh"
        ElseIf String.IsNullOrEmpty(rtbMain.Text) Then
            ' An empty source box means no page has completed yet, so there is nothing to reload
            ' and the address box is navigated instead.
            Local_Navigate(tsbURL.Text)
        Else
            wbMain.Refresh()
        End If

    End Sub
#End Region

#Region "Events"

    Private Sub wbMain_CanGoBackChanged(sender As Object, e As System.EventArgs) Handles wbMain.CanGoBackChanged
        tsbBack.Enabled = wbMain.CanGoBack
    End Sub

    Private Sub wbMain_CanGoForwardChanged(sender As Object, e As System.EventArgs) Handles wbMain.CanGoForwardChanged
        tsbForward.Enabled = wbMain.CanGoForward
    End Sub

    Private Sub wbMain_DocumentCompleted(sender As System.Object, e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs) Handles wbMain.DocumentCompleted
        With rtbMain
            .Text = wbMain.DocumentText
        End With

        tssText.Text = "Ready"
        tsbRefresh.Text = "Refresh"
        tspbMain.Visible = False

    End Sub

    Private Sub wbMain_DocumentTitleChanged(sender As Object, e As System.EventArgs) Handles wbMain.DocumentTitleChanged
        Me.Text = wbMain.DocumentTitle
    End Sub

    Private Sub wbMain_Navigated(sender As System.Object, e As System.Windows.Forms.WebBrowserNavigatedEventArgs) Handles wbMain.Navigated
        ' Shows the address actually reached, which after a redirect can differ from what was
        ' typed.
        tsbURL.Text = wbMain.Url.ToString
        tsbRefresh.Text = "Stop"
    End Sub

    Private Sub wbMain_ProgressChanged(sender As System.Object, e As System.Windows.Forms.WebBrowserProgressChangedEventArgs) Handles wbMain.ProgressChanged

        Try
            ' The bar shows a percentage, so 50 of a maximum of 200 gives 25; any exception from
            ' this arithmetic or from setting the bar is swallowed by the empty Catch.
            If e.CurrentProgress > 0 Then
                tspbMain.Visible = True
                tspbMain.Value = CInt((e.CurrentProgress * 100) / e.MaximumProgress)
            End If

            ' A progress of -1, or progress equal to the maximum, marks the load as finished, so
            ' the bar is filled and hidden.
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

#End Region

    Private Sub tsbAnalytics_Click(sender As Object, e As EventArgs) Handles tsbAnalytics.Click
        Local_Analytics()
    End Sub

    Private Sub Local_Analytics()
        ' Parses the source captured at DocumentCompleted, not a fresh download, so the results
        ' follow the last completed page.
        Dim analytics As New MyHtmlAgilityPack(rtbMain.Text)
        Dim links As New ArrayList

        ' An address bar that does not hold an absolute URI leaves the links as written.
        Try
            analytics.Domain = (New Uri(tsbURL.Text)).AbsoluteUri
        Catch ex As UriFormatException
        End Try
        ' Clearing first keeps repeated clicks from piling up duplicate rows.
        lvInfo.Items.Clear()

        links = analytics.Tag_Ahref()
        For Each item As Object In links
            ' Each link becomes one row with "href" in the first column and the link text as its
            ' subitem.
            lvInfo.Items.Add("href").SubItems.Add(item.ToString)
        Next

    End Sub

    ''' <summary>
    ''' Reads and writes only the address box; setting it after the form has loaded does not
    ''' navigate.
    ''' </summary>
    Public Property URL() As String
        Get
            URL = tsbURL.Text
        End Get
        Set(value As String)
            tsbURL.Text = value
        End Set
    End Property

    ''' <summary>
    ''' The form stores and returns this list but never fills it itself.
    ''' </summary>
    Public Property Return_Value() As ArrayList
        Get
            Return _return_value
        End Get
        Set(value As ArrayList)
            _return_value = value
        End Set
    End Property

    Private Sub tsbURL_Click(sender As Object, e As EventArgs) Handles tsbURL.Click

    End Sub
End Class
