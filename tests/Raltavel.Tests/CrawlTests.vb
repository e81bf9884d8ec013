Imports System.IO

''' <summary>
''' These tests run crawls and fetches against a TestSite whose pages are set in each test, then
''' check what the crawl window lists and what the links tables hold afterwards.
''' </summary>
Public Class CrawlTests

    Private Function Site_With_Pages(ByVal site As TestSite) As Integer
        ' The index links to five addresses: two pages on the same site, one on another host, one
        ' under private and one under /ads/. That gives the expected 2 New, 3 Failed.
        site.Pages("index.html") = "<html><head><title>Home</title></head><body><h1>Home page</h1><div class='c'><p>Welcome</p></div>" &
            "<a href='/p1.html'>1</a><a href='/sub/p2.html'>2</a><a href='http://away.example/x.html'>away</a><a href='/private/s.html'>s</a><a href='/ads/b.html'>ad</a></body></html>"
        site.Pages("p1.html") = "<html><head><title>One</title></head><body><h1>Page one</h1></body></html>"
        site.Pages("sub/p2.html") = "<html><head><title>Two</title></head><body><h1>Page two</h1><div class='c'><p>Two text</p></div><a href='p3.html'>3</a></body></html>"
        site.Pages("sub/p3.html") = "<html><head><title>Three</title></head><body><h1>Page three</h1></body></html>"
        ' This unlink word is what bans /ads/b.html.
        Database.Db_Query("INSERT INTO unlink (word) VALUES ('/ads/')")
        ' Depth 2, disallowed word "private" and no leaving the domain are the rules the banned
        ' rows report.
        Dim id As Integer = TestDb.Insert("INSERT INTO sites (url, title, spider_depth, required, disallowed, can_leave_domain, save_to_folder, max_file_count, sample_html, document_type) " &
                                          "VALUES (@p0, 'Test', 2, '', 'private', 0, '', 0, '', 0)", site.Root & "index.html")
        ' Title takes the h1 text; body takes the div with class c as HTML.
        TestDb.Insert("INSERT INTO sites_xpath (site_id, xpath_name, xpath_value, xpath_value_remove, xpath_result_is_html, xpath_order) VALUES " &
                      "(@p0, 'title', '//h1', '', 0, 1), (@p0, 'body', '//div[@class=""c""]', '', 1, 2)", id)
        Return id
    End Function

    Private Function Rows(ByVal frm As frmCrawl) As String()
        ' Each row reads as "text | column 1", the form the asserts below expect.
        Return frm.lvMain.Items.Cast(Of ListViewItem).Select(Function(i) i.Text & " | " & i.SubItems(1).Text).ToArray
    End Function

    ''' <summary>
    ''' A fresh database with the site's project, and its crawl window after Start.
    ''' </summary>
    Private Function Started_Crawl(ByVal site As TestSite) As frmCrawl
        TestDb.Fresh()
        Dim frm As New frmCrawl With {.Site_ID = Site_With_Pages(site).ToString}
        frm.Show()
        ' Start begins the crawl; the button then reads Stop until the crawl ends.
        frm.tsbStartStop.PerformClick()
        Return frm
    End Function

    <Fact>
    Public Sub Crawl_follows_the_rules_and_saves_each_page()
        Using site As New TestSite
            Using frm As frmCrawl = Started_Crawl(site)
                Assert.Equal("Stop", frm.tsbStartStop.Text)
                ' WaitFor polls until the last row reads "Done!", which marks the end of the
                ' crawl.
                Assert.True(UI.WaitFor(Function() frm.lvMain.Items.Count > 0 AndAlso frm.lvMain.Items(frm.lvMain.Items.Count - 1).Text = "Done!"))
                Assert.Equal("Start", frm.tsbStartStop.Text)
                Dim list As String() = Rows(frm)
                ' The 2 new links are p1 and sub/p2; the 3 that failed are the foreign host,
                ' private and ads.
                Assert.Contains("Found 5 In Links From " & site.Root & "index.html | 2 New, 3 Failed.", list)
                Assert.Contains(list, Function(r) r.StartsWith("Checking URL: http://away.example/x.html | Can't leave domain"))
                Assert.Contains("Checking URL: " & site.Root & "private/s.html | Banned Exclude/Disallow, URL contain word ""private""", list)
                Assert.Contains("Checking URL: " & site.Root & "ads/b.html | Banned by word in table unlink - /ads/", list)
            End Using
            ' SUBSTRING is 1-based, so Root.Length + 1 strips the root. The levels are 0 for the
            ' index, 1 for the pages it links to and 2 for p3.
            Assert.Equal({"index.html 0", "p1.html 1", "sub/p2.html 1", "sub/p3.html 2"},
                         TestDb.Column("SELECT CONCAT(SUBSTRING(url, @p0), ' ', level) FROM links WHERE crawl=1 AND status_code=200 AND content_type LIKE 'text/html%' ORDER BY url", site.Root.Length + 1))
            ' No link is left waiting to be crawled.
            Assert.Equal(0, Database.Db_Reccount("SELECT COUNT(*) FROM links WHERE crawl=0"))
            ' The HTML of all four fetched pages is stored.
            Assert.Equal(4, Database.Db_Reccount("SELECT COUNT(*) FROM links_html WHERE html LIKE '%<h1>%'"))
            ' p2's results are joined in rule order, and each one ends with a CRLF.
            Assert.Equal("Page two" & vbCrLf & "|<p>Two text</p>" & vbCrLf, Database.Db_Get_Record_Single("SELECT GROUP_CONCAT(xpath_result ORDER BY xpath_id SEPARATOR '|') FROM links_xpath x JOIN links l ON l.link_id = x.link_id WHERE l.url LIKE '%p2.html' GROUP BY x.link_id"))
            ' Only a rule other than title makes a page content.
            Assert.Equal({"0", "1"}, Database.Db_Get_Record("SELECT link_iscontent + 0 FROM links WHERE url LIKE '%p1.html' OR url LIKE '%p2.html' ORDER BY url"))
            ' The site's index date is set once the crawl is done.
            Assert.NotEqual("", Database.Db_Get_Record_Single("SELECT indexdate FROM sites WHERE indexdate IS NOT NULL"))
        End Using
    End Sub

    <Fact>
    Public Sub Stop_cancels_at_the_next_page()
        Using site As New TestSite
            Using frm As frmCrawl = Started_Crawl(site)
                ' A second click stops the crawl: the button reads Start at once, and "Canceled!"
                ' appears later with an empty second column.
                frm.tsbStartStop.PerformClick()
                Assert.Equal("Start", frm.tsbStartStop.Text)
                Assert.True(UI.WaitFor(Function() Rows(frm).Contains("Canceled! | ")))
            End Using
            ' Only the first page was crawled before the cancel took effect.
            Assert.Equal(1, Database.Db_Reccount("SELECT COUNT(*) FROM links WHERE crawl=1"))
        End Using
    End Sub

    <Fact>
    Public Sub Fetches_read_body_status_and_headers()
        ' This is switched off before the fetches, one of which asks for a missing page.
        Config.showCriticalMessage = False
        Using site As New TestSite
            site.Pages("a.html") = "<html><body><a href='/b.html'>b</a></body></html>"
            Dim cr As New Crawl(site.Root & "a.html")
            Assert.Equal(site.Pages("a.html"), cr.GetWith_WebRequest())
            Assert.Equal(200, cr.Status_Code)
            Assert.StartsWith("text/html", cr.Content_Type)
            Assert.Equal(site.Pages("a.html"), cr.GetWith_HttpWebRequest())
            ' Header is a two-dimensional array whose row 0 holds the header names; the test site
            ' sends X-Test.
            Assert.Contains("X-Test", Enumerable.Range(0, cr.Header.GetLength(1)).Select(Function(i) cr.Header(0, i)))
            ' With True, the text returned contains the absolute address of the relative link
            ' /b.html.
            Assert.Contains(site.Root & "b.html", cr.GetWith_WebClient(True))
            ' A missing page gives an empty string.
            Assert.Equal("", New Crawl(site.Root & "missing.html").GetWith_WebRequest())

            ' An empty page, or a read that stops at a blank line, frees its connection: more
            ' fetches than the host's connection limit finish at once.
            site.Pages("empty.html") = ""
            site.Pages("head.html") = "one" & vbCrLf & vbCrLf & "rest"
            ' The fetches run on another task so that Wait(10000) can put a time limit on them;
            ' there are three rounds, each with two fetches.
            Dim fetches As Threading.Tasks.Task = Threading.Tasks.Task.Run(Sub()
                                               For i As Integer = 1 To 3
                                                   Call New Crawl(site.Root & "empty.html").GetWith_HttpWebRequest()
                                                   Assert.Equal("", New GetHtml(site.Root & "head.html").GetWith_StreamReader())
                                               Next
                                           End Sub)
            Assert.True(fetches.Wait(10000), "a fetch waited for a connection")
        End Using
    End Sub

    <Fact>
    Public Sub Page_hash_tells_apart_texts_that_differ_outside_ASCII()
        Dim enc As New Encript
        ' The digest comes back as 32 lowercase hex characters.
        Assert.Equal("900150983cd24fb0d6963f7d28e17f72", enc.getMD5Hash("abc"))
        ' The two texts differ only in one non-ASCII letter, and their hashes must still differ.
        Assert.NotEqual(enc.getMD5Hash("café"), enc.getMD5Hash("cafè"))
    End Sub

    <Fact>
    Public Sub Images_are_saved_only_inside_the_folder()
        Using site As New TestSite
            site.Pages("img/cat.png") = "PNGDATA"
            site.Pages("cat.png") = "OUTSIDE"
            ' A unique parent folder, with files saved into "inner", lets the test check that
            ' nothing lands beside that folder.
            Dim parent As String = Path.Combine(Path.GetTempPath(), "raltavel-img-" & Guid.NewGuid.ToString("N"))
            Dim folder As String = Path.Combine(parent, "inner")
            Directory.CreateDirectory(folder)
            Dim cr As New Crawl(site.Root & "img/cat.png") With {.Saveto_Folder = folder}
            cr.GetWith_HttpWebRequest()
            Assert.Equal("PNGDATA", File.ReadAllText(Path.Combine(folder, "cat.png")))
            ' The file name "..\cat.png" would land beside the folder: it is fetched but not written.
            Dim outside As New Crawl(site.Root & "img/..\cat.png") With {.Saveto_Folder = folder}
            Assert.Equal("OUTSIDE", outside.GetWith_HttpWebRequest())
            Assert.False(File.Exists(Path.Combine(parent, "cat.png")))
            ' The whole temporary tree is removed.
            Directory.Delete(parent, True)
        End Using
    End Sub

    <Fact>
    Public Sub WRequest_posts_the_data_and_reports_errors_as_text()
        Using site As New TestSite
            site.Pages("form") = "thanks"
            Dim cr As New Crawl(site.Root)
            ' WRequest takes its own address and method, so the Crawl's address is not used here.
            Assert.Equal("thanks", cr.WRequest(site.Root & "form", "POST", "name=cat&x=1"))
            ' The POST body reaches the server unchanged.
            Assert.Equal("name=cat&x=1", site.LastPost)
            ' A failing request returns the error as text and does not throw.
            Assert.StartsWith("An error occurred: ", cr.WRequest(site.Root & "nothing", "GET", ""))
        End Using
    End Sub
End Class
