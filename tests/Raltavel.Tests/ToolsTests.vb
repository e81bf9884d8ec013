''' <summary>
''' Drives the XPath tester, the browser, frmMain's Tools menu and the element inspector through
''' their controls. The browser test fetches a page from TestSite and uses UI.WaitFor to wait until
''' it has loaded. The menu test counts Application.OpenForms before and after each click.
''' </summary>
Public Class ToolsTests

    <Fact>
    Public Sub XPath_tester_shows_the_text_each_path_finds()
        Using frm As New frmXPathTester
            ' Html is set before Show, and the tester runs on its HTML box, so emptying that box
            ' later stops the run.
            frm.Html = "<html><head><title>T</title></head><body><h1>Head</h1><p class='d'>Desc</p><div id='f'>Full <b>text</b></div></body></html>"
            frm.Show()
            frm.txtTitle.Text = "//h1"
            frm.txtDescription.Text = "//p[@class='d']"
            frm.txtFullText.Text = "//div[@id='f'],//title"
            frm.btnRun.PerformClick()
            ' Each box's paths give one line apiece, with a blank line after the title and
            ' description boxes; the full-text box's two paths give two lines.
            Assert.Equal("Head" & vbCrLf & vbCrLf & "Desc" & vbCrLf & vbCrLf & "Full text" & vbCrLf & "T" & vbCrLf, frm.rtbText.Text)

            ' With the HTML box empty nothing is run and the result stays.
            frm.rtbHtml.Text = ""
            frm.btnRun.PerformClick()
            ' Only the start is compared, because the earlier result is kept.
            Assert.StartsWith("Head", frm.rtbText.Text)
        End Using
    End Sub

    <Fact>
    Public Sub Browser_analytics_makes_relative_links_absolute()
        Config.showCriticalMessage = False
        Using site As New TestSite, frm As New frmBrowser
            site.Pages("a/page.html") = "<html><head><title>A page</title></head><body><a href='/b.html'>b</a><a href='http://other.example/c'>c</a></body></html>"
            frm.Show()
            ' Under Mono the address box's hosted text box can be left one pixel wide: no click reaches it.
            Assert.True(frm.tsbURL.Control.Width > 100, "address box width " & frm.tsbURL.Control.Width)
            frm.tsbURL.Text = site.Root & "a/page.html"
            frm.tsbRefresh.PerformClick()
            Assert.True(UI.WaitFor(Function() frm.rtbMain.Text.Contains("A page")))
            Assert.Equal("A page", frm.Text)
            frm.tsbAnalytics.PerformClick()
            ' Analytics joins /b.html with the loaded page's scheme, host and port.
            Assert.Equal({site.Root & "b.html", "http://other.example/c"}, frm.lvInfo.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(1).Text).ToArray)
            ' An address bar without a scheme lists the links as written.
            frm.tsbURL.Text = "127.0.0.1"
            frm.tsbAnalytics.PerformClick()
            Assert.Equal({"/b.html", "http://other.example/c"}, frm.lvInfo.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(1).Text).ToArray)
        End Using
    End Sub

    <Fact>
    Public Sub Tools_menu_opens_each_window()
        TestDb.Fresh()
        Using frm As New frmMain
            frm.Show()
            For Each item As ToolStripMenuItem In {frm.mnuWebBrowser, frm.mnuElementInspector, frm.mnuXPathTester}
                Dim before As Integer = Application.OpenForms.Count
                item.PerformClick()
                Assert.Equal(before + 1, Application.OpenForms.Count)
                ' Closing the form that just opened brings the count back, so each item is
                ' measured from the same base.
                Application.OpenForms(Application.OpenForms.Count - 1).Close()
            Next
        End Using
    End Sub

    <Fact>
    Public Sub Element_inspector_link_item_waits_for_an_element()
        Using frm As New frmElement
            frm.Show()
            ' Clicking with no element chosen must not throw; the test checks nothing else.
            frm.mnuLink.PerformClick()
        End Using
    End Sub
End Class
