Imports System.Reflection

''' <summary>
''' Each test fills the database through Crawled_Site or its own inserts, opens one form, acts on it
''' the way a user would, and then checks both what the form shows and which rows are left in the
''' tables.
''' </summary>
Public Class BrowseTests

    ''' <summary>
    ''' A site with three crawled links, written as the crawler writes them; returns the site_id.
    ''' </summary>
    Private Function Crawled_Site() As Integer
        TestDb.Fresh()
        Dim site As Integer = TestDb.Insert("INSERT INTO sites (url, title) VALUES ('http://site.test/', 'Cats')")
        Dim rule As New Dictionary(Of String, Integer)
        For Each name As String In {"title", "cover", "movie", "body"}
            ' The right side is evaluated before the key is added, so rule.Count + 1 gives
            ' title=1, cover=2, movie=3, body=4; the content view depends on this order, and the
            ' empty-project test counts these four rules.
            rule(name) = TestDb.Insert("INSERT INTO sites_xpath (site_id, xpath_name, xpath_order, xpath_result_is_html) VALUES (@p0, @p1, @p2, 0)", site, name, rule.Count + 1)
        Next
        ' Each page gets a content link row, its stored HTML with a description meta tag, and
        ' results for the title and body rules only; cover and movie stay empty until a test adds
        ' them.
        For Each page As String In {"a", "b", "c"}
            Dim link As Integer = TestDb.Insert("INSERT INTO links (site_id, url, size, md5sum, level, crawl, indexdate, link_iscontent, content_type, status_code, status) " &
                                                "VALUES (@p0, @p1, 0.5, 'abc', 1, 1, NOW(), 1, 'text/html', 200, 'OK')", site, "http://site.test/" & page & ".html")
            ' The meta description "Page a" is what the link details form lists after its
            ' analysis.
            TestDb.Insert("INSERT INTO links_html (link_id, site_id, html) VALUES (@p0, @p1, @p2)", link, site, "<html><head><meta name=""description"" content=""Page " & page & """></head><body>" & page & "</body></html>")
            TestDb.Insert("INSERT INTO links_xpath (site_id, link_id, xpath_id, xpath_result) VALUES (@p0, @p1, @p2, @p3)", site, link, rule("title"), "Title " & page)
            TestDb.Insert("INSERT INTO links_xpath (site_id, link_id, xpath_id, xpath_result) VALUES (@p0, @p1, @p2, @p3)", site, link, rule("body"), "<p>Body of " & page & "</p>")
        Next
        Return site
    End Function

    Private Function Urls(ByVal frm As frmBrowseRecord) As String()
        ' Column 1 holds the full URL; stripping the site prefix lets the asserts compare short
        ' names such as "a.html", in display order.
        Return frm.lvMain.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(1).Text.Replace("http://site.test/", "")).ToArray
    End Function

    <Fact>
    Public Sub Browse_lists_searches_sorts_limits_and_deletes()
        Dim site As Integer = Crawled_Site()
        ' This link has no HTML and no results, and it is expected in none of the lists below; it
        ' is still counted at the end, which gives a, b, c, none minus a = 3.
        TestDb.Insert("INSERT INTO links (site_id, url, crawl) VALUES (@p0, 'http://site.test/none.html', 1)", site)
        Using frm As New frmBrowseRecord
            frm.Site_Id = site.ToString
            frm.Show()
            ' The window title is the site title followed by its URL in brackets.
            Assert.Equal("Cats (http://site.test/)", frm.Text)
            ' The default order puts the newest rows first, so c, b, a.
            Assert.Equal({"c.html", "b.html", "a.html"}, Urls(frm))
            ' Changing the limit text reloads the list at once and keeps the first two rows of the
            ' current order.
            frm.tscLimit.Text = "2"
            Assert.Equal({"c.html", "b.html"}, Urls(frm))
            frm.mnuFieldUrl.PerformClick()
            ' After switching the sort field to URL and the order to ascending, the two rows kept
            ' are a and b.
            frm.mnuOrderByAscending.PerformClick()
            Assert.Equal({"a.html", "b.html"}, Urls(frm))
            Assert.True(frm.mnuFieldUrl.Checked)
            ' "of b" appears only in b's body result "<p>Body of b</p>", not in any title or URL,
            ' so the search must look through the rule results.
            frm.tstSearch.Text = "of b"
            ' OnKeyUp is protected, so it is called through reflection on the inner TextBox to act
            ' as an Enter press.
            GetType(Control).GetMethod("OnKeyUp", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(frm.tstSearch.TextBox, {New KeyEventArgs(Keys.Enter)})
            Assert.Equal({"b.html"}, Urls(frm))
            ' An emptied box and Enter bring the full list back.
            frm.tstSearch.Text = ""
            GetType(Control).GetMethod("OnKeyUp", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(frm.tstSearch.TextBox, {New KeyEventArgs(Keys.Enter)})
            Assert.Equal({"a.html", "b.html"}, Urls(frm))

            ' With two rows selected, the row named in the question is the one deleted.
            frm.lvMain.Items(0).Selected = True
            frm.lvMain.Items(1).Selected = True
            ' UI.Answering answers Yes to each message box and returns their texts; only one
            ' question is asked, and it names a.html, the first selected row.
            Assert.Equal({"Are you sure to delete this URIs ""http://site.test/a.html""? "}, UI.Answering(DialogResult.Yes, Sub() frm.cntDelete.PerformClick()))
            ' With a gone, the limit of 2 and the ascending order show b and c.
            Assert.Equal({"b.html", "c.html"}, Urls(frm))
        End Using
        ' The deletion also removes the link's stored HTML, not only its links row.
        Assert.Equal(0, Database.Db_Reccount("SELECT COUNT(*) FROM links_html h JOIN links l ON l.link_id = h.link_id WHERE l.url LIKE '%a.html'"))
        Assert.Equal({"3"}, TestDb.Column("SELECT COUNT(*) FROM links WHERE site_id=@p0", site))
    End Sub

    <Fact>
    Public Sub Link_details_show_the_row_its_results_and_its_meta_tags()
        Crawled_Site()
        Using frm As New frmEditLink
            ' The id comes back as text, which is the form Link_ID takes.
            frm.Link_ID = Database.Db_Get_Record_Single("SELECT link_id FROM links WHERE url LIKE '%a.html'")
            frm.Show()
            Assert.Equal("http://site.test/a.html", frm.txtUrl.Text)
            Assert.Equal("Title a", frm.txtTitle.Text)
            ' The stored values are shown as plain text in this order: size, MD5, level, content
            ' type, status code, status.
            Assert.Equal({"0.5", "abc", "1", "text/html", "200", "OK"}, {frm.txtSize.Text, frm.txtMD5SUM.Text, frm.txtLevel.Text, frm.txtContentType.Text, frm.txtStatusCode.Text, frm.txtStatus.Text})
            Assert.True(frm.chkIsCrawl.Checked)
            Assert.Contains("<body>a</body>", frm.rtbHTML.Text)
            ' The analysis reads the meta tags of the stored HTML into name/value rows and then
            ' switches to the meta tab.
            frm.btnAnalize.PerformClick()
            Assert.Equal("description=Page a", String.Join(",", frm.lvMain.Items.Cast(Of ListViewItem).Select(Function(i) i.Text & "=" & i.SubItems(1).Text)))
            Assert.Same(frm.tpMeta, frm.tcMain.SelectedTab)
        End Using
    End Sub

    <Fact>
    Public Sub Content_view_composes_the_results_in_rule_order()
        Dim site As Integer = Crawled_Site()
        Dim link As String = Database.Db_Get_Record_Single("SELECT link_id FROM links WHERE url LIKE '%c.html'")
        ' Each rule id is looked up by its name, and the same sites_xpath row supplies the site
        ' id, so the two new results join c's title and body results.
        For Each r As String() In {New String() {"cover", "http://site.test/c.png"}, New String() {"movie", "https://www.youtube.com/watch?v=abcdefghijk"}}
            TestDb.Insert("INSERT INTO links_xpath (site_id, link_id, xpath_id, xpath_result) SELECT site_id, @p0, xpath_id, @p1 FROM sites_xpath WHERE xpath_name=@p2", link, r(1), r(0))
        Next
        Using frm As New frmContent
            frm.Link_ID = link
            frm.Show()
            ' The parts follow xpath_order: the title as h1, the cover as an img, the watch URL
            ' turned into an embed iframe built from its v value, and the body as it is. The
            ' string must match exactly, spacing included.
            Assert.Equal("<h1>Title c</h1><p><img src=""http://site.test/c.png"" /></p><p><iframe width=640 height=390 frameborder=0  type='text/html' src='http://www.youtube.com/embed/abcdefghijk'></iframe></p><p>Body of c</p>", frm.rtbMain.Text)
            ' The window title is taken from the title result.
            Assert.Equal("Title c", frm.Text)
            Assert.Contains("<body>c</body>", frm.rtbOriginal.Text)
        End Using
    End Sub

    <Fact>
    Public Sub Empty_keeps_the_project_and_Delete_removes_it()
        Dim site As Integer = Crawled_Site()
        ' The helper counts the rows of any table for this site; the table name is put straight
        ' into the SQL.
        Dim Count As Func(Of String, Integer) = Function(t) CInt(TestDb.Column("SELECT COUNT(*) FROM " & t & " WHERE site_id=@p0", site)(0))
        Using frm As New frmMain
            frm.Show()
            frm.lvMain.Items(0).Selected = True
            ' Two boxes appear: the question and then the success message, both naming the title
            ' and the URL.
            Assert.Equal({"Are you sure to Empty this project "" Cats - http://site.test/""? ", "Empty Project: ""Cats - http://site.test/"" success!"},
                         UI.Answering(DialogResult.Yes, Sub() frm.mnuEmptyProject.PerformClick()))
            ' Emptying removes the links, HTML and results, and keeps the site row and its four
            ' rules.
            Assert.Equal({0, 0, 0, 1, 4}, {Count("links"), Count("links_html"), Count("links_xpath"), Count("sites"), Count("sites_xpath")})
            ' The emptied project stays listed.
            Assert.Single(frm.lvMain.Items)
            frm.lvMain.Items(0).Selected = True
            UI.Answering(DialogResult.Yes, Sub() frm.mnuDeleteProject.PerformClick())
            ' Deleting removes the site and its rules, and the list is then empty.
            Assert.Equal({0, 0}, {Count("sites"), Count("sites_xpath")})
            Assert.Empty(frm.lvMain.Items)
        End Using
    End Sub
End Class
