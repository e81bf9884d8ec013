Imports System.Collections.Specialized

Public Class RulesTests

    ''' <summary>
    ''' Level is the URL's own depth and Depth is the site's spider_depth. The site is site.test,
    ''' with one unlink word, two disallowed words and two required words.
    ''' </summary>
    Private Function Rule(ByVal Level As Integer, ByVal Depth As Integer, ByVal CanLeave As Boolean) As URLCheckRule
        Dim unlink As New DataTable
        unlink.Columns.Add("unlink_id")
        unlink.Columns.Add("word")
        unlink.Rows.Add("1", "/ads/")
        Config.showCriticalMessage = False
        Dim data As New NameValueCollection From {{"host", "site.test"}, {"can_leave_domain", CanLeave.ToString}, {"spider_depth", Depth.ToString},
                                                   {"disallowed", "private,login"}, {"required", "News , blog"}}
        Return New URLCheckRule With {.dtUnlink = unlink, .Data = data, .Level = Level}
    End Function

    ''' <summary>
    ''' Checks run in a fixed order. The first URL contains both /ads/ and "news" but fails on the
    ''' unlink word, and the third contains both "news" and "private" but fails on the exclude word.
    ''' </summary>
    <Theory>
    <InlineData("http://site.test/ads/news", False, "Banned by word in table unlink - /ads/")>
    <InlineData("http://other.test/news", False, "Can't leave domain Site (site.test -> URL = other.test) = http://other.test/news")>
    <InlineData("http://site.test/news/private", False, "Banned Exclude/Disallow, URL contain word ""private""")>
    <InlineData("http://site.test/about", False, "Banned Include/Required, URL must contain word ""News ,  blog""")>
    <InlineData(" http://site.test/BLOG/1 ", True, "")>
    <InlineData("news/1", False, "Object reference not set to an instance of an object")>
    Public Sub Check_Rule_refuses_with_its_reason(ByVal Url As String, ByVal Expected As Boolean, ByVal Status As String)
        ' The status starts empty, so any text in it after the call was written by Check_Rule.
        Dim got As String = ""
        Assert.Equal(Expected, Rule(1, 2, False).Check_Rule(Url, got))
        Assert.Equal(Status, got)
    End Sub

    <Fact>
    Public Sub Check_Rule_depth_and_leaving_the_domain()
        Dim status As String = ""
        ' A record at level 3 is refused when the site's depth is 2.
        Assert.False(Rule(3, 2, False).Check_Rule("http://site.test/news", status))
        Assert.Equal("Ignore by level (Record Level = 3 - Website Level 2", status)
        status = ""
        ' A level equal to the depth passes.
        Assert.True(Rule(2, 2, False).Check_Rule("http://site.test/news", status))
        ' A depth of 0 lets even level 50 through, and the status stays empty.
        Assert.True(Rule(50, 0, False).Check_Rule("http://site.test/news", status))
        Assert.Equal("", status)
        ' When leaving the domain is allowed, the off-domain URL passes, but the status still
        ' records that it left.
        Assert.True(Rule(1, 2, True).Check_Rule("http://other.test/news", status))
        Assert.Equal("Allow leave domain Site (site.test -> URL = other.test) = http://other.test/news", status)
    End Sub

    <Fact>
    Public Sub Extract_Html_returns_the_links_against_the_page_url()
        Dim ext As New Extract("<p><a href='/a'>a</a><a href='https://x.test/b'>b</a><a>none</a></p>")
        ext.Data = New NameValueCollection From {{"url", "http://site.test:81/dir/page.html"}}
        ' An href starting with / keeps the page's scheme, host and port 81 and drops
        ' /dir/page.html. An anchor with no href is skipped.
        Assert.Equal({"http://site.test:81/a", "https://x.test/b"}, ext.Extract_Html().Cast(Of String).ToArray)
    End Sub

    <Fact>
    Public Sub Title_takes_the_first_match_less_the_remove_list()
        Dim hap As New MyHtmlAgilityPack("<title>My Post | Blog - Site</title><h1>One</h1><h1>Two</h1>")
        ' The first match is taken, and each comma-separated piece of the list is removed: "My
        ' Post | Blog - Site" loses "| Blog" and "- Site", leaving "My Post".
        Assert.Equal("My Post", hap.Tag_Title("//title", "| Blog, - Site"))
        Assert.Equal("One", hap.Tag_Title("//h1"))
        Assert.Equal("", hap.Tag_Title("//h2"))
        ' Setting HTML replaces the document that later calls read.
        hap.HTML = "<title>New | Blog</title>"
        Assert.Equal("New", hap.Tag_Title("//title", "| Blog"))
    End Sub

    <Fact>
    Public Sub Validate_tags_make_relative_addresses_absolute()
        Dim hap As New MyHtmlAgilityPack("<a href='/a'>a</a><a href='http://x.test/b'>b</a><a href='c.html'>c</a><a href='//cdn.test/d'>d</a><a name='e'>e</a><img src='/i.png'><link href='/s.css'><script src='/j.js'></script><script>var x;</script>")
        hap.Domain = "https://site.test/path/page"
        ' "c.html" joins to /path/, "//cdn.test/d" takes https from Domain, and the anchor with no
        ' href gives an empty entry.
        Assert.Equal({"https://site.test/a", "http://x.test/b", "https://site.test/path/c.html", "https://cdn.test/d", ""}, hap.Tag_Ahref().Cast(Of String).ToArray)
        hap.Validate_Tag_Ahref()
        hap.Validate_Tag_Img()
        hap.Validate_Tag_Link()
        hap.Validate_Tag_Script()
        ' Each Validate call rewrites its tag's address in HTML. The anchor with no href and the
        ' inline script are left as they were.
        Assert.Equal("<a href='https://site.test/a'>a</a><a href='http://x.test/b'>b</a><a href='https://site.test/path/c.html'>c</a><a href='https://cdn.test/d'>d</a><a name='e'>e</a><img src='https://site.test/i.png'><link href='https://site.test/s.css'><script src='https://site.test/j.js'></script><script>var x;</script>", hap.HTML)
    End Sub

    <Fact>
    Public Sub Get_Text_From_xPath_gives_a_line_per_path()
        Dim hap As New MyHtmlAgilityPack("<h1>Head <b>bold</b></h1><img src='/c.png'><a href='/x'>link</a>")
        ' One line per path: img gives its src and a gives its href, not its text. //p finds
        ' nothing, so it adds an empty line.
        Assert.Equal("Head bold" & vbCrLf & "/c.png" & vbCrLf & "/x" & vbCrLf & vbCrLf, hap.Get_Text_From_xPath("//h1,//img,//a,//p"))
        ' In HTML mode, img and a give the address followed by their inner or outer markup.
        Assert.Equal("Head <b>bold</b>" & vbCrLf & "/c.png<img src=""/c.png"" />" & vbCrLf & "/xlink" & vbCrLf, hap.Get_Text_From_xPath("//h1,//img,//a", True))
    End Sub

    <Fact>
    Public Sub Tag_Remove_and_Comment_Remove_edit_the_page()
        ' False drops the span with its children; True keeps the children in the span's place.
        Assert.Equal("<div>keep</div><p>a <i>b</i></p>", New MyHtmlAgilityPack("<div>keep<span>drop <i>x</i></span></div><p>a <i>b</i></p>").Tag_Remove("//span", False))
        Assert.Equal("<div>keepdrop <i>x</i></div>", New MyHtmlAgilityPack("<div>keep<span>drop <i>x</i></span></div>").Tag_Remove("//span", True))
        Assert.Equal("<p>a</p>", New MyHtmlAgilityPack("<p>a<b>1</b></p><ul><li>2</li></ul>").Tag_Remove("//b,//ul", False))
        ' Every comment goes, both inside elements and between them.
        Assert.Equal("<p>a</p><p>b</p>", New MyHtmlAgilityPack("<p>a<!-- note --></p><!-- x --><p>b</p>").Tag_Comment_Remove())
    End Sub

    <Fact>
    Public Sub Convert_gives_the_readable_text()
        Dim hap As New MyHtmlAgilityPack("<p>a &amp; b</p><script>x()</script><style>p{}</style><!-- c --><p>c<br>d</p>")
        ' Script, style and comment text is dropped and entities are decoded. Each p starts with
        ' two CRLFs, text pieces end with a space, and br gives a bare LF.
        Assert.Equal(vbCrLf & vbCrLf & "a & b " & vbCrLf & vbCrLf & "c " & vbLf & "d ", hap.Convert())
        Assert.Equal(vbCrLf & vbCrLf & "c " & vbLf & "d ", hap.Convert("//p[2]"))
    End Sub

    <Fact>
    Public Sub Tag_lists_give_name_and_value_pairs()
        Dim hap As New MyHtmlAgilityPack("<meta name='description' content='About'><meta charset='utf-8'><meta content='x'>" &
                                         "<a href='/a'>A</a><a>none</a><div id='m' class='c'>t</div><img src='/i.png' alt='i'>")
        Dim links As String(,) = hap.Tag_Ahref_Full()
        ' Row 0 holds the href and row 1 the text. An upper bound of 0 means there is one column,
        ' so the anchor without an href is left out.
        Assert.Equal({"/a", "A"}, {links(0, 0), links(1, 0)})
        Assert.Equal(0, links.GetUpperBound(1))
        Dim meta As String(,) = hap.Tag_Meta_Full()
        ' The charset tag has no content and is skipped, so column 1 is the unnamed tag, with an
        ' empty name.
        Assert.Equal({"description", "About", "", "x"}, {meta(0, 0), meta(1, 0), meta(0, 1), meta(1, 1)})
        Dim all As String(,) = hap.Tag_All_Full(True)
        ' Column 4 is the div, after three meta tags and two anchors. True wraps each attribute in
        ' angle brackets.
        Assert.Equal({"div", "<id=m> <class=c> "}, {all(0, 4), all(1, 4)})
        Assert.Equal("id=m class=c ", hap.Tag_All_Full(False)(1, 4))
        Dim img As String(,) = hap.Tag_Attibutes("img", "src")
        ' Every attribute of the tag is listed as name="value" on its own line; False gives "<name
        ' = value> " instead.
        Assert.Equal({"img", "src=""/i.png""" & vbCrLf & "alt=""i""" & vbCrLf}, {img(0, 0), img(1, 0)})
        Assert.Equal("<src = /i.png> <alt = i> ", hap.Tag_Attibutes("img", "src", False)(1, 0))
        ' A tag that is not on the page gives an empty array.
        Assert.Equal(0, hap.Tag_Attibutes("video", "src").Length)
    End Sub
End Class
