''' <summary>
''' Drives frmNew, frmNewXPath and frmMain through their controls as a user would, with TestDb
''' giving each database test an empty schema and TestSite serving pages. Most tests share one page
''' with a title, a description meta tag, an h1, a div holding an ad span, and four links: one on
''' the same site, one off the domain, one under /private/ and one under /ads/. Each feature under
''' test reads that same page. Add_Rule fills the rule boxes and clicks Add with the Content tab
''' selected. The save test opens four frmNew sessions on one site row and re-reads sites_xpath
''' after each.
''' </summary>
Public Class ProjectTests

    Private Const Page As String = "<html><head><title>Cat Home | Site</title><meta name='description' content='About cats'></head><body><h1 id='head'>Welcome</h1>" &
        "<div class='content'><p>Cats <span>ad</span> rule</p></div><a href='/p1.html'>One</a><a href='http://away.example/x.html'>Away</a>" &
        "<a href='/private/s.html'>S</a><a href='/ads/b.html'>Ad</a></body></html>"

    ''' <summary>
    ''' Column 0 reads the item's own text and any other number reads that sub-item, so Column 1 on
    ''' lvMeta gives the meta content.
    ''' </summary>
    Private Function Texts(ByVal List As ListView, Optional ByVal Column As Integer = 0) As String()
        Return List.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(Column).Text).ToArray
    End Function

    <Fact>
    Public Sub Analyze_URL_fills_the_project_from_the_page()
        TestDb.Fresh()
        Using site As New TestSite, frm As New frmNew
            site.Pages("index.html") = Page
            frm.Show()
            frm.txtRootURL.Text = site.Root & "index.html"
            frm.btnURL.PerformClick()
            ' The page title becomes the project name whole, " | Site" included.
            Assert.Equal("Cat Home | Site", frm.txtProjectName.Text)
            Assert.Contains(site.Root & "p1.html", frm.rtbHTML.Text)
            Assert.Contains("Welcome", frm.rtbText.Text)
            ' Links are listed in page order: relative ones are joined to the root, and the
            ' off-domain one is kept as written. Exclude and unlink rules do not filter this list.
            Assert.Equal({site.Root & "p1.html", "http://away.example/x.html", site.Root & "private/s.html", site.Root & "ads/b.html"}, Texts(frm.lvLinks))
            Assert.Equal({"About cats"}, Texts(frm.lvMeta, 1))
            Assert.Contains("h1", Texts(frm.lvTags))

            frm.txtRootURL.Text = ""
            ' With the root box empty, the click shows exactly one box and nothing else.
            Assert.Equal({"Please input Root URLs 1st"}, UI.Answering(DialogResult.OK, Sub() frm.btnURL.PerformClick()))
        End Using
    End Sub

    <Fact>
    Public Sub Analyze_HTML_makes_the_pasted_links_absolute()
        Using frm As New frmNew
            frm.Show()
            ' Nothing serves this address; it only gives the pasted links a base to join against.
            frm.txtRootURL.Text = "http://127.0.0.1:9/index.html"
            frm.rtbHTML.Text = Page
            frm.btnHTML.PerformClick()
            Assert.Equal("Cat Home | Site", frm.txtProjectName.Text)
            Assert.Contains("http://127.0.0.1:9/ads/b.html", frm.rtbHTML.Text)
            Assert.Equal(4, frm.lvLinks.Items.Count)
        End Using
    End Sub

    ''' <summary>
    ''' Every rule button is clicked with the Content tab selected, as it is here.
    ''' </summary>
    Private Sub Add_Rule(ByVal frm As frmNew, ByVal Name As String, ByVal XPath As String, ByVal IsHtml As Boolean, ByVal Position As String)
        frm.txtName.Text = Name
        frm.txtValue.Text = XPath
        frm.chkXPathIsHtml.Checked = IsHtml
        frm.txtPosition.Text = Position
        frm.tcMain.SelectedTab = frm.tpContent
        frm.btnAddContent.PerformClick()
    End Sub

    <Fact>
    Public Sub Rules_are_added_edited_and_checked_for_name_and_value()
        Using frm As New frmNew
            frm.Show()
            Add_Rule(frm, "title", "//h1", False, "1")
            Add_Rule(frm, "body", "//div", True, "2")
            ' Selecting row 0 and changing only the value makes Edit replace that row's xPath
            ' while keeping its name and position.
            frm.lvMain.Items(0).Selected = True
            frm.txtValue.Text = "//h1[@id='head']"
            frm.btnEditContent.PerformClick()
            Assert.Equal({"title|//h1[@id='head']|0|1", "body|//div|True|2"},
                         frm.lvMain.Items.Cast(Of ListViewItem).Select(Function(i) i.Text & "|" & i.SubItems(1).Text & "|" & i.SubItems(3).Text & "|" & i.SubItems(4).Text).ToArray)
            frm.txtName.Text = ""
            ' An empty name makes both Add and Edit refuse with one box each, and the list stays
            ' at two rows.
            Assert.Equal({"Property and Value cannot be empty", "Property and Value cannot be empty"},
                         UI.Answering(DialogResult.OK, Sub()
                                                           frm.btnAddContent.PerformClick()
                                                           frm.btnEditContent.PerformClick()
                                                       End Sub))
            Assert.Equal(2, frm.lvMain.Items.Count)
            ' A row added from an inspected element has no is-HTML value.
            frm.lvMain.Items.Add("cover").SubItems.AddRange({"//img", "", "", "", "", ""})
            frm.lvMain.Items(2).Selected = True
            Assert.False(frm.chkXPathIsHtml.Checked)
        End Using
    End Sub

    <Fact>
    Public Sub Add_to_xPath_dialog_needs_a_name_and_a_path()
        Using dlg As New frmNewXPath
            dlg.Show()
            dlg.xPath.Text = "//h1"
            ' OK with no name shows the box and leaves DialogResult unset; Fields is checked only
            ' after a successful OK.
            Assert.Equal({"Name and xPath grab cannot empty!"}, UI.Answering(DialogResult.OK, Sub() dlg.OK_Button.PerformClick()))
            Assert.NotEqual(DialogResult.OK, dlg.DialogResult)
            dlg.NameX.Text = "title"
            dlg.xPath_Result_Is_HTML.Checked = True
            dlg.OK_Button.PerformClick()
            Assert.Equal(DialogResult.OK, dlg.DialogResult)
            Assert.Equal("title", dlg.Fields.Name)
            Assert.True(dlg.Fields.xPath_Result_Is_Html)
        End Using
    End Sub

    <Fact>
    Public Sub Check_validation_lists_each_link_with_its_rule_outcome()
        TestDb.Fresh()
        ' This unlink word is what bans the /ads/ link, while the exclude box bans the /private/
        ' one.
        Database.Db_Query("INSERT INTO unlink (word) VALUES ('/ads/')")
        Using frm As New frmNew
            frm.Show()
            frm.txtRootURL.Text = "http://127.0.0.1:9/index.html"
            frm.txtExclude.Text = "private"
            frm.rtbHTML.Text = Page
            frm.btnCheckValiditionURL.PerformClick()
            ' Outcomes follow link order. The last row totals 4 links: only p1 passes, and 1 new
            ' plus 3 failed makes 4.
            Assert.Equal({"Success", "Can't leave domain Site (127.0.0.1 -> URL = away.example) = http://away.example/x.html",
                          "Banned Exclude/Disallow, URL contain word ""private""", "Banned by word in table unlink - /ads/",
                          "Found 4 In Links From http://127.0.0.1:9/index.html 1 New, 3 Failed."}, Texts(frm.lvLinks, 1))
        End Using
    End Sub

    <Fact>
    Public Sub Save_then_Edit_Project_keeps_the_site_and_its_rules()
        TestDb.Fresh()
        Using frm As New frmNew
            frm.Show()
            frm.txtRootURL.Text = "http://127.0.0.1:9/index.html"
            frm.txtProjectName.Text = "Cats"
            frm.nudMaxLinkDeep.Value = 3
            frm.txtExclude.Text = "private"
            frm.chkCanLeaveDomain.Checked = True
            Add_Rule(frm, "title", "//h1", False, "2")
            Add_Rule(frm, "body", "//div", True, "")
            frm.btnSave.PerformClick()
        End Using
        ' The form is disposed before this query. The row is found by the values typed in: depth
        ' 3, exclude "private" and leaving the domain allowed.
        Dim site As String = Database.Db_Get_Record_Single("SELECT site_id FROM sites WHERE title='Cats' AND spider_depth=3 AND disallowed='private' AND can_leave_domain=1")
        Assert.NotEqual("", site)
        ' Saved queries the table afresh on each call. Ordering by xpath_id keeps the rules in
        ' insert order.
        Dim Saved As Func(Of String()) = Function() TestDb.Column("SELECT CONCAT(xpath_name, ' ', xpath_result_is_html, ' ', xpath_order) FROM sites_xpath WHERE site_id=@p0 ORDER BY xpath_id", site)
        ' The second rule's empty position is stored as 2, the same as the first rule's.
        Assert.Equal({"title 0 2", "body 1 2"}, Saved())

        Using main As New frmMain
            main.Show()
            ' The main list names each site as its title, a dash, and its root URL.
            Assert.Equal({"Cats - http://127.0.0.1:9/index.html"}, Texts(main.lvMain))
        End Using

        Using frm As New frmNew
            frm.Site_ID = site
            frm.Show()
            Assert.Equal("Cats", frm.txtProjectName.Text)
            Assert.True(frm.chkCanLeaveDomain.Checked)
            ' Flags loaded from the database show as "0" and "1".
            Assert.Equal({"0", "1"}, Texts(frm.lvMain, 3))
            frm.lvMain.Items(1).Selected = True
            Assert.True(frm.chkXPathIsHtml.Checked)
            frm.btnSave.PerformClick()
        End Using
        ' Saving an unchanged project leaves the same two rows, with no copies.
        Assert.Equal({"title 0 2", "body 1 2"}, Saved())

        Using frm As New frmNew
            frm.Site_ID = site
            frm.Show()
            frm.lvMain.Items(0).Selected = True
            frm.tcMain.SelectedTab = frm.tpContent
            ' Remove takes the selected rule out of the list, and the check after this block shows
            ' the stored rows gone too, with no Save clicked.
            frm.btnRemove.PerformClick()
            Assert.Equal({"body"}, Texts(frm.lvMain))
            frm.lvMain.Items(0).Selected = True
            frm.btnRemove.PerformClick()
        End Using
        Assert.Empty(Saved())

        ' A project with no rules opens with an empty list and saves none.
        Using frm As New frmNew
            frm.Site_ID = site
            frm.Show()
            Assert.Empty(frm.lvMain.Items)
            frm.btnSave.PerformClick()
        End Using
        Assert.Empty(Saved())
    End Sub
End Class
