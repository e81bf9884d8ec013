Imports System.Windows.Forms
Imports HtmlAgilityPack
Imports System.Xml.Linq
Imports System.Text.RegularExpressions
Imports System.Net

Public Class frmContent
    ''' <summary>
    ''' The empty default makes Local_Refresh skip all database work, so a caller must set Link_ID
    ''' before the form loads.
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

    ''' <summary>
    ''' Docking is set before Local_Refresh fills the controls, and the form is maximized only after
    ''' the data is loaded.
    ''' </summary>
    Private Sub frmContent_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        tcMain.Dock = DockStyle.Fill
        rtbMain.Dock = DockStyle.Fill
        wbMain.Dock = DockStyle.Fill
        ' In the code shown, Load is the only caller of Local_Refresh, so changing Link_ID after
        ' the form has loaded does not reload its content.
        Local_Refresh()
        Me.WindowState = FormWindowState.Maximized
    End Sub
    Private Sub Local_Refresh()
        If Link_ID.Length > 0 Then
            Dim sql_conn As New MySql.Data.MySqlClient.MySqlConnection(My.Settings.ConnectionString)
            Dim sql As String = "SELECT * FROM links WHERE link_id=@link_id"
            Dim sql_comm As New MySql.Data.MySqlClient.MySqlCommand(sql, sql_conn)
            ' Link_ID is bound as a parameter here, while the helper queries below build their
            ' link_id filter by string concatenation.
            sql_comm.Parameters.AddWithValue("@link_id", Link_ID)
            Try
                sql_conn.Open()
                Dim sql_reader As MySql.Data.MySqlClient.MySqlDataReader = sql_comm.ExecuteReader
                ' The loop runs once for each matching links row. Each pass overwrites both text
                ' boxes, so the last row with non-empty formatted HTML wins.
                While sql_reader.Read
                    rtbOriginal.Text = Local_HTML()
                    ' The helper opens its own connection, so it can run while this reader is
                    ' still open. The link_id column value is converted implicitly to the Integer
                    ' parameter.
                    Dim strHtml As String = Local_HTML_From_xPath_Result(sql_reader.Item("link_id"))
                    ' An empty result leaves the previous content in rtbMain and wbMain.
                    If strHtml.Length > 0 Then
                        rtbMain.Text = strHtml
                        wbMain.DocumentText = strHtml

                    End If
                End While
                sql_reader.Close()
                ' With Formatted False, the raw title text becomes the window caption without h1
                ' tags or HTML encoding. A non-numeric Link_ID fails this conversion and falls
                ' into the Catch.
                Me.Text = Local_HTML_From_xPath_Result(Link_ID, "title", False)
            Catch ex As Exception
                ' The full exception text is passed to Config.ShowError.
                Call Config.ShowError(ex.ToString, "")
            Finally
                ' The connection is closed on both the success path and the error path.
                sql_conn.Close()
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Joins links_xpath rows to their links, sites and sites_xpath rows, then concatenates
    ''' xpath_result in xpath_order. Only rows whose xpath_for_content flag is true contribute text.
    ''' </summary>
    Private Function Local_HTML_From_xPath_Result( _
        ByVal LinkId As Integer, _
        Optional ByVal sName As String = "", _
        Optional ByVal Formatted As Boolean = True) As String
        Dim sAdd As String = ""
        If sName.Length > 0 Then
            sAdd = " AND d.xpath_name=@xpath_name"
        End If
        ' For LinkId 42 and sName "title", the SQL ends with "WHERE b.link_id=42 AND
        ' d.xpath_name=@xpath_name ORDER BY d.xpath_order".
        Dim sql As String = "SELECT * FROM links_xpath a " & _
                            "INNER JOIN links b ON b.link_id = a.link_id " & _
                            "INNER JOIN sites c ON c.site_id = b.site_id " & _
                            "INNER JOIN sites_xpath d ON d.xpath_id = a.xpath_id " & _
                            "WHERE b.link_id=" & LinkId & sAdd & " " & _
                            "ORDER BY d.xpath_order "
        Dim strHtml As String = ""

        Dim cn As New MySql.Data.MySqlClient.MySqlConnection(My.Settings.ConnectionString)
        Try
            cn.Open()
            Dim cmd As New MySql.Data.MySqlClient.MySqlCommand(sql, cn)
            If sName.Length > 0 Then
                cmd.Parameters.AddWithValue("@xpath_name", sName)
            End If
            Dim rdr As MySql.Data.MySqlClient.MySqlDataReader = cmd.ExecuteReader
            Do While rdr.Read()
                Dim strAdd As String = ""
                ' Rows that are not flagged for content leave strAdd empty, so they add nothing to
                ' the result.
                If CBool(rdr("xpath_for_content")) = True Then
                    strAdd = strAdd & rdr("xpath_result")
                    If Formatted = True Then
                        ' Names other than title, cover and movie pass their raw result through
                        ' unencoded. For example, the title "A & B" becomes "<h1>A &amp; B</h1>".
                        Select Case rdr("xpath_name")
                            Case "title"
                                strAdd = "<h1>" & WebUtility.HtmlEncode(strAdd) & "</h1>"
                            Case "cover"
                                strAdd = "<p><img src=""" & WebUtility.HtmlEncode(strAdd) & """ /></p>"
                            Case "movie"
                                ' A movie value that the video pattern does not match yields an
                                ' empty "<p></p>".
                                strAdd = "<p>" & Get_Video_ID(strAdd, "iframe", 0, 0, 0, False) & "</p>"
                        End Select
                    End If
                End If
                strHtml = strHtml & strAdd
            Loop
            rdr.Close()
            cn.Close()
        Catch ex As Exception
            cn.Close()
            ' The message includes the SQL text. The HTML gathered before the failure is still
            ' returned.
            Config.ShowError("Local HTML From XPath Result: " & ex.Message & "SQL: " & sql, "")
        End Try
        Return strHtml
    End Function
    Private Function Local_HTML() As String
        ' CInt throws on a non-numeric Link_ID. Local_Refresh calls this function inside its Try
        ' block.
        Dim sql As String = "SELECT html FROM links_html WHERE link_id=" & CInt(Link_ID)
        Dim strHtml As String = Database.Db_Get_Record_Single(sql, "")
        Return strHtml
    End Function

    Private Function Get_Video_ID(ByVal Url As String, Optional ByVal EmbedUsing As String = "url", Optional ByVal Width As Integer = 0, Optional ByVal Height As Integer = 0, Optional ByVal Frameborder As Integer = 0, Optional ByVal AutoPlay As Boolean = False) As String
        Dim VideoID As String = ""
        Dim youTubeRegex As Regex = New Regex("^[^v]+v=(.{11}).*")
        Dim youTubeMatch As Match = youTubeRegex.Match(Url)

        If youTubeMatch.Success Then
            ' The id is escaped before it is placed in any of the markup forms below.
            Dim strId As String = Encode_Video_ID(youTubeMatch.Groups(1).Value)

            ' An EmbedUsing value other than url, iframe or object leaves VideoID empty.
            Select Case EmbedUsing
                Case "url"
                    'example.
                    ' <embed src = http://www.youtube.com/v/youTubeVideoId 
                    ' type = "application/x-shockwave-flash" allowscriptaccess = "always" width="320" height="240"
                    ' ></embed>
                    VideoID = "http://www.youtube.com/v/" & strId
                Case "iframe"
                    'example
                    ' <iframe width="853" height="480" src="http://www.youtube.com/embed/QH2-TGUlwu4?autoplay=1" frameborder="0" allowfullscreen></iframe>
                    Dim strResult As String = ""
                    ' IIf evaluates both branches and returns Object, which is then converted to
                    ' String.
                    Dim strAdd As String = IIf(AutoPlay = True, "?autoplay=1", "")

                    ' Zero or negative sizes fall back to width 640, height 390 and frameborder 0.
                    ' With all defaults the tag starts "<iframe width=640 height=390 frameborder=0
                    ' type='text/html'".
                    strResult = strResult & IIf(Width > 0, "width=" & Width & " ", "width=640 ")
                    strResult = strResult & IIf(Height > 0, "height=" & Height & " ", "height=390 ")
                    strResult = strResult & IIf(Frameborder > 0, "frameborder=" & Frameborder & " ", "frameborder=0 ")
                    VideoID = "<iframe " & strResult & " type='text/html' src='http://www.youtube.com/embed/" & strId & strAdd & "'></iframe>"
                Case "object"
                    'example
                    ' <object width="425" height="344"> 
                    ' <param name="movie" value="https://www.youtube.com/v/1gSh7W815O8?version=3&autoplay=0"></param> 
                    ' <param name="allowScriptAccess" value="always"></param> 
                    ' <embed src="https://www.youtube.com/v/1gSh7W815O8?version=3&autoplay=0"
                    ' type="application/x-shockwave-flash" allowscriptaccess="always" width="425" height="344"></embed> 
                    ' </object> 
                    ' With no size given the player gets the iframe's default size.
                    If Width = 0 Then Width = 640
                    If Height = 0 Then Height = 390
                    ' AutoPlay becomes 1 or 0 and is written into both the movie param and the
                    ' embed src.
                    VideoID = "<object width=" & Width & " height=" & Height & "> " & _
                    "<param name=movie value=https://www.youtube.com/v/" & strId & "?version=3&autoplay=" & IIf(AutoPlay, 1, 0) & "></param>" & _
                    "<param name=allowScriptAccess value=always></param>" & _
                    "<embed src=https://www.youtube.com/v/" & strId & "?version=3&autoplay=" & IIf(AutoPlay, 1, 0) & " " & _
                    "Type = ""application/x-shockwave-flash"" allowscriptaccess = ""always"" " & _
                    "width=" & Width & " height=" & Height & ">" & _
                    "</embed></object>"
            End Select
        End If

        Return VideoID
    End Function

    ''' <summary>
    ''' The id is percent-escaped first and then HTML-encoded. For example, "ab&amp;cd" becomes
    ''' "ab%26cd", and the second step leaves that result unchanged.
    ''' </summary>
    Private Function Encode_Video_ID(ByVal Id As String) As String
        Return WebUtility.HtmlEncode(Uri.EscapeDataString(Id))
    End Function
End Class
