''' <summary>
''' Needs the engine stand-in: MONO_BROWSER_ENGINE=webkit, as the README's test command sets it.
''' </summary>
Public Class EngineTests

    <Fact>
    Public Sub Analyze_xPath_runs_each_rule_on_the_loaded_page()
        TestDb.Fresh()
        Using site As New TestSite, frm As New frmNew
            site.Pages("index.html") = "<html><head><title>Cats</title></head><body><h1>Welcome</h1><div class='c'><p>Cats <span>ad</span>rule</p></div></body></html>"
            frm.Show()
            frm.txtRootURL.Text = site.Root & "index.html"
            frm.btnURL.PerformClick()
            ' The page counts as loaded only once the document has finished and its text holds the
            ' h1, so rules never run against a blank browser.
            Assert.True(UI.WaitFor(Function() frm.wbMain.ReadyState = WebBrowserReadyState.Complete AndAlso frm.wbMain.DocumentText.Contains("Welcome")))
            ' Each row is a name, an xPath, a path cut from the match, and the is-HTML flag as "0"
            ' or "1". The three trailing cells are left empty.
            For Each r As String() In {New String() {"title", "//h1", "", "0"}, New String() {"body", "//div[@class='c']", "//span", "1"}}
                frm.lvMain.Items.Add(r(0)).SubItems.AddRange({r(1), r(2), r(3), "", "", ""})
            Next
            frm.tcMain.SelectedTab = frm.tpContent
            ' With this box ticked, each rule's result also appears in a message box, which
            ' Answering collects in order.
            frm.chkShowMessageBox.Checked = True
            Dim shown As List(Of String) = UI.Answering(DialogResult.OK, Sub() frm.btnAnalizeXPath.PerformClick())
            ' The HTML rule keeps the <p> markup and loses the span named by its cut path, while
            ' the plain rule gives only the text.
            Assert.Equal({"Result from xPath: //h1" & vbCrLf & "Welcome", "Result from xPath: //div[@class='c']" & vbCrLf & "<p>Cats rule</p>"}, shown)
            Assert.Equal("xPath //h1:" & vbCrLf & "Welcome" & vbCrLf & vbCrLf & "xPath //div[@class='c']:" & vbCrLf & "<p>Cats rule</p>" & vbCrLf & vbCrLf, frm.rtbText.Text)
        End Using
    End Sub
End Class
