''' <summary>
''' Shows the stored crawl record of one link, chosen by setting Link_ID before the form loads. On
''' load, Local_Refresh reads the links row and fills the fields. For title, description, full text
''' and a combined view it calls Local_HTML_From_xPath_Result. Local_HTML supplies the saved page
''' HTML, which is shown raw and rendered. The analyse button parses that HTML into the meta list,
''' so it relies on a completed load. OK and Cancel both just close the form and write nothing back.
''' </summary>
Public Class frmEditLink
    ''' <summary>
    ''' Empty by default, and Local_Refresh runs no query while it stays empty.
    ''' </summary>
    Private _link_id As String = ""
    Public Property Link_ID() As String
        Get
            Return _link_id
        End Get
        Set(ByVal value As String)
            _link_id = value
        End Set
    End Property
    Private Sub frmEditLink_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Local_Refresh()
    End Sub
    Private Sub Local_Refresh()
        If Link_ID.Length > 0 Then
            Dim conn As New MySql.Data.MySqlClient.MySqlConnection(My.Settings.ConnectionString)
            Dim sSQL As String = "SELECT * FROM links WHERE link_id=@link_id"
            Dim cmd As New MySql.Data.MySqlClient.MySqlCommand(sSQL, conn)
            cmd.Parameters.AddWithValue("@link_id", Link_ID)
            Try
                conn.Open()
                Dim dr As MySql.Data.MySqlClient.MySqlDataReader = cmd.ExecuteReader
                ' Drops meta rows left over from an earlier analysis.
                lvMain.Items.Clear()
                While dr.Read
                    ' Prefixing "" turns a DBNull column into an empty string instead of failing
                    ' on conversion.
                    txtProjectName.Text = "" & dr("site_id")
                    txtUrl.Text = "" & dr("url")
                    ' Each xpath lookup opens its own connection while this reader still holds
                    ' conn.
                    txtTitle.Text = Local_HTML_From_xPath_Result(dr("link_id"), "title")
                    txtDescription.Text = Local_HTML_From_xPath_Result(dr("link_id"), "description")
                    rtbFullText.Text = Local_HTML_From_xPath_Result(dr("link_id"), "fulltxt")
                    txtIndexDate.Text = "" & dr("indexdate")
                    txtSize.Text = "" & dr("size")
                    txtMD5SUM.Text = "" & dr("md5sum")
                    ' "True" or "1" checks the box; "False", "0" and a NULL clear it.
                    chkIsCrawl.Checked = ("" & dr("crawl")) = "1" Or ("" & dr("crawl")) = "True"
                    txtLevel.Text = "" & dr("level")
                    txtContentType.Text = "" & dr("content_type")
                    txtStatusCode.Text = "" & dr("status_code")
                    txtStatus.Text = "" & dr("status")

                    txtInLinks.Text = "" & dr("inlinks")
                    txtOutLinks.Text = "" & dr("outlinks")

                    rtbHTML.Text = Local_HTML()
                    ' The browser is updated only for non-empty HTML, so a link with no stored
                    ' page keeps its previous document.
                    If rtbHTML.TextLength > 0 Then
                        wbMain.DocumentText = rtbHTML.Text
                    End If
                    ' An empty name adds no name filter, so this joins every xpath result of the
                    ' link in xpath_order.
                    Dim sFT As String = Local_HTML_From_xPath_Result(dr("link_id"), "")
                    If (sFT.Length > 0) Then
                        wbFullText.DocumentText = sFT
                    End If
                End While
                dr.Close()
                Me.Text = "Open Project"
            Catch ex As Exception
                Config.ShowError(ex.ToString, "")
            Finally
                conn.Close()
            End Try

        End If

    End Sub

    Private Function Local_HTML_From_xPath_Result(ByVal LinkId As Integer, Optional ByVal sName As String = "") As String
        ' sName is reused as the extra WHERE clause. For example, "title" becomes " AND
        ' d.xpath_name='title'", while "" adds nothing.
        sName = IIf(sName.Length > 0, " AND d.xpath_name='" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(sName) & "'", "")
        Dim SQL As String = "SELECT * FROM links_xpath a INNER JOIN links b ON b.link_id = a.link_id INNER JOIN sites c ON c.site_id = b.site_id INNER JOIN sites_xpath d ON d.xpath_id = a.xpath_id WHERE b.link_id=" & LinkId & sName & " ORDER BY d.xpath_order "
        Dim Result As String = ""
        Dim conn As New MySql.Data.MySqlClient.MySqlConnection(My.Settings.ConnectionString)
        Try
            conn.Open()
            Dim cmd As New MySql.Data.MySqlClient.MySqlCommand(SQL, conn)
            Dim dr As MySql.Data.MySqlClient.MySqlDataReader = cmd.ExecuteReader
            While dr.Read
                ' Several matching rows are joined with no separator.
                Result &= "" & dr("xpath_result")
            End While
            dr.Close()
            conn.Close()
        Catch ex As Exception
            conn.Close()
            Config.ShowError("Local HTML From XPath Result: " & ex.Message & "SQL: " & SQL, "")
        End Try
        Return Result
    End Function

    Private Function Local_HTML() As String
        ' Here Link_ID is escaped and quoted as a string, while the xpath query uses the numeric
        ' id.
        Dim sSQL As String = "SELECT html FROM links_html WHERE link_id='" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(Link_ID) & "'"
        Dim cHTML As String = Database.Db_Get_Record_Single(sSQL, "")
        Return cHTML
    End Function

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Local_OK()
    End Sub
    Private Sub Local_OK()
        Me.Close()
    End Sub
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Local_Cancel()
    End Sub
    Private Sub Local_Cancel()
        Me.Close()
    End Sub
    Private Sub btnAnalize_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnalize.Click

        Local_Analize()
    End Sub
    ''' <summary>
    ''' Lists the meta tags of the page HTML by name and value, as frmNew's Meta list does.
    ''' </summary>
    Private Sub Local_Analize()
        Dim list_meta As String(,) = New MyHtmlAgilityPack(rtbHTML.Text).Tag_Meta_Full()
        lvMain.Items.Clear()
        ' Row 0 holds names and row 1 values, one column per tag. An empty result gives an upper
        ' bound of -1, so the loop adds nothing.
        For i = 0 To list_meta.GetUpperBound(1)
            lvMain.Items.Add(list_meta(0, i)).SubItems.Add(list_meta(1, i))
        Next
        ' Switches to the meta tab so the new list is visible.
        tcMain.SelectedTab = tpMeta
    End Sub

End Class
