' Loads an HTML string into an HtmlAgilityPack document and offers extraction and rewriting over
' it: plain-text conversion, title, link, meta and attribute tables, and XPath lookups. The raw
' markup in _html and the parsed tree in _doc are shared by every method. Each method that changes
' the tree (the Validate_ rewriters, Tag_Comment_Remove and Tag_Remove) writes the tree back into
' _html and parses it again, so later reads see the change. Address resolution depends on _domain,
' which stays unset until Domain is assigned; while it is unset, relative addresses are left as
' written. Text conversion runs as mutual recursion between ConvertTo and ConvertContentTo.
Imports System.IO
Imports HtmlAgilityPack

Public Class MyHtmlAgilityPack

    ''' <summary>
    ''' Raw markup that the mutating methods keep in step with _doc by reloading after each change.
    ''' </summary>
    Private _html As String
    ''' <summary>
    ''' The one parsed tree that every query and rewrite runs against, created once and refilled by
    ''' LoadHtml.
    ''' </summary>
    Private _doc As New HtmlAgilityPack.HtmlDocument()
    ''' <summary>
    ''' Base address for resolving relative URLs; it is not set by the constructor, so it is Nothing
    ''' until Domain is assigned, and the IsNullOrEmpty checks then skip resolution.
    ''' </summary>
    Private _domain As String

    ''' <summary>
    ''' Create new Instance of MyHtmlAgilityPack
    ''' </summary>
    ''' <param name="Html"></param>
    ''' <remarks>Javadocument</remarks>
    Sub New(ByVal Html As String)
        _html = Html
        ' The same markup is kept as raw text and as a parsed tree. Setting HTML later reloads
        ' both.
        _doc.LoadHtml(Html)
    End Sub

    ''' <summary>
    ''' Result (title, description, keyword ) as namevalue
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks>more developer</remarks>
    Public Function ExtractStandardTag() As System.Collections.Specialized.NameValueCollection
        ' Holds only the "title" key at present; the value comes from Tag_Title with its defaults,
        ' so it is the first <title> text, trimmed.
        Dim NV As New System.Collections.Specialized.NameValueCollection
        NV.Add("title", Tag_Title())

        Return NV
    End Function

    ''' <summary>
    ''' An empty xPath converts the whole document; a non-empty one converts only its first match,
    ''' and no match yields "".
    ''' </summary>
    Public Function Convert(Optional ByVal xPath As String = "")
        Dim sw As StringWriter = New StringWriter
        If xPath.Length > 0 Then
            Dim h As HtmlAgilityPack.HtmlNode = _doc.DocumentNode.SelectSingleNode(xPath)
            If h IsNot Nothing Then ConvertTo(h, sw)
        Else
            ConvertTo(_doc.DocumentNode, sw)
        End If
        sw.Flush()
        Return sw.ToString()
    End Function

    ''' <summary>Convert Html to Text</summary>
    ''' <param name="node"></param>
    ''' <param name="sw"></param>
    ''' <remarks></remarks>
    Public Sub ConvertTo(ByVal node As HtmlAgilityPack.HtmlNode, ByVal sw As StringWriter)
        Dim html As String = ""
        ' Comments write nothing, the document node only recurses, text nodes are written and
        ' elements may add line breaks before recursing. For example, "<p>Hi <b>there</b></p>"
        ' becomes CRLF CRLF, then "Hi  " (the node's own space plus the appended one), then "there
        ' ".
        Select Case node.NodeType
            Case HtmlNodeType.Comment
            ' don't output comments
            Case HtmlNodeType.Document
                ConvertContentTo(node, sw)
            Case HtmlNodeType.Text
                ' script and style must not be output
                Dim parentName As String = node.ParentNode.Name
                ' Text inside script or style is code rather than content, so it is dropped, while
                ' sibling elements are still visited.
                If (parentName = "script") Or (parentName = "style") Then
                    Exit Select
                End If
                ' get text
                html = node.InnerText
                ' is it in fact a special closing node output as text?
                If HtmlNode.IsOverlappedClosingElement(html) Then
                    Exit Select
                End If

                ' check the text is meaningful and not a bunch of whitespaces
                If html.Trim().Length > 0 Then
                    ' DeEntitize turns entities such as &amp; into characters. The appended space
                    ' keeps adjacent text nodes apart, because inline elements add no separator of
                    ' their own.
                    sw.Write(HtmlEntity.DeEntitize(html) + " ")
                End If
            Case HtmlNodeType.Element
                Select Case node.Name
                    ' Only p and br produce breaks: a paragraph writes a blank line before its
                    ' content and br writes a bare LF. Every other element contributes only its
                    ' children's text.
                    Case "p"
                        ' treat paragraphs as crlf
                        sw.Write(vbCrLf & vbCrLf)
                    Case "br"
                        sw.Write(vbLf)
                End Select

                If node.HasChildNodes Then
                    ConvertContentTo(node, sw)
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Visits the children in document order, so the text comes out in reading order; the recursion
    ''' ends at text and comment nodes.
    ''' </summary>
    Public Sub ConvertContentTo(ByVal node As HtmlAgilityPack.HtmlNode, ByVal outText As StringWriter)
        For Each subnode As HtmlNode In node.ChildNodes
            ConvertTo(subnode, outText)
        Next
    End Sub

    ''' <summary>Get Tag Title </summary>
    ''' <param name="XPath">XPath</param>
    ''' <param name="XPath_Remove_Text">Removed Text Seprated Coma</param>
    ''' <remarks>for blogspot : "//*[@id='main-breadcrumbs']"</remarks>
    Public Function Tag_Title(Optional ByVal XPath As String = "//title", Optional ByVal XPath_Remove_Text As String = "") As String
        Dim str As String = ""

        Try
            ' Only the first match is used. With no match, str stays "" and the method returns "".
            Dim title As HtmlAgilityPack.HtmlNodeCollection = _doc.DocumentNode.SelectNodes(XPath)
            If Not title Is Nothing Then
                str = title(0).InnerText


                If XPath_Remove_Text.Length >= 1 Then
                    ' Each comma-separated piece is trimmed, and only its first occurrence is cut.
                    ' For example, the title "My Blog: Post" with "My Blog:" returns "Post" after
                    ' the final Trim. An empty piece finds index 0 and removes zero characters, so
                    ' it changes nothing.
                    Dim str1 As String() = XPath_Remove_Text.Split(",")
                    For Each Str_remove As String In str1
                        Str_remove = Str_remove.Trim
                        If str.Contains(Str_remove) Then
                            Dim Startcutter As Integer = str.IndexOf(Str_remove)
                            If Startcutter >= 0 Then
                                str = str.Remove(Startcutter, Str_remove.Length)
                            End If
                        End If
                    Next
                End If
            End If

        Catch ex As Exception
            ' Any exception is handed to ShowError and the title built so far is still returned.
            ShowError("Error Title: " & ex.ToString, "Tag_Title")
        End Try
        Return str.Trim
    End Function

    ''' <summary>Get Tag ahref without attibute</summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function Tag_Ahref() As ArrayList
        ' FOR tag Ahref 
        Dim arrahref_o As New ArrayList
        ' SelectNodes gives Nothing rather than an empty collection when no anchor exists, hence
        ' the check.
        Dim arrahref As HtmlAgilityPack.HtmlNodeCollection = _doc.DocumentNode.SelectNodes("//a")
        If Not arrahref Is Nothing Then
            For Each item As HtmlAgilityPack.HtmlNode In arrahref
                ' An anchor without href adds "", so the list has one entry per anchor, in
                ' document order.
                Dim url As String = item.GetAttributeValue("href", "")
                If Not String.IsNullOrEmpty(_domain) Then
                    ' Resolved against the page address, so "b.html", "//host/x" and "#top" come out whole.
                    If url.Length > 0 And Not url.StartsWith("http://") And Not url.StartsWith("https://") Then
                        ' The relative part is resolved against the whole _domain value, path
                        ' included. Reading Domain first reduces that value to scheme and host. A
                        ' _domain that is not an absolute URI makes the Uri constructor throw, and
                        ' nothing here catches it.
                        url = New Uri(New Uri(_domain), url).AbsoluteUri
                    End If
                End If
                arrahref_o.Add(url)
            Next
        End If
        Return arrahref_o
    End Function

    ''' <summary>
    ''' Same resolution as Tag_Ahref, but the absolute address is written back into each anchor's
    ''' href.
    ''' </summary>
    Public Sub Validate_Tag_Ahref()
        Dim arrahref As HtmlAgilityPack.HtmlNodeCollection = _doc.DocumentNode.SelectNodes("//a")
        If Not arrahref Is Nothing Then
            For Each item As HtmlAgilityPack.HtmlNode In arrahref
                Dim url As String = item.GetAttributeValue("href", "")
                If Not String.IsNullOrEmpty(_domain) Then
                    If url.Length > 0 And Not url.StartsWith("http://") And Not url.StartsWith("https://") Then
                        url = New Uri(New Uri(_domain), url).AbsoluteUri
                        item.SetAttributeValue("href", url)
                    End If
                End If
            Next
        End If
        ' Serialising and reparsing makes _html and _doc agree before any later method reads
        ' either one.
        _html = _doc.DocumentNode.InnerHtml
        _doc.LoadHtml(_html)
    End Sub

    ''' <summary>
    ''' Rewrites relative img src values the same way and then reloads.
    ''' </summary>
    Public Sub Validate_Tag_Img()
        Dim arrImg As HtmlAgilityPack.HtmlNodeCollection = _doc.DocumentNode.SelectNodes("//img")
        If Not arrImg Is Nothing Then
            For Each item As HtmlAgilityPack.HtmlNode In arrImg
                Dim url As String = item.GetAttributeValue("src", "")
                If Not String.IsNullOrEmpty(_domain) Then
                    If url.Length > 0 And Not url.StartsWith("http://") And Not url.StartsWith("https://") Then
                        url = New Uri(New Uri(_domain), url).AbsoluteUri
                        item.SetAttributeValue("src", url)
                    End If
                End If
            Next
        End If
        _html = _doc.DocumentNode.InnerHtml
        _doc.LoadHtml(_html)
    End Sub

    ''' <summary>
    ''' Rewrites relative link href values, such as stylesheets, then reloads.
    ''' </summary>
    Public Sub Validate_Tag_Link()
        Dim arrlink As HtmlAgilityPack.HtmlNodeCollection = _doc.DocumentNode.SelectNodes("//link")
        If Not arrlink Is Nothing Then
            For Each item As HtmlAgilityPack.HtmlNode In arrlink
                Dim url As String = item.GetAttributeValue("href", "")
                If Not String.IsNullOrEmpty(_domain) Then
                    If url.Length > 0 And Not url.StartsWith("http://") And Not url.StartsWith("https://") Then
                        url = New Uri(New Uri(_domain), url).AbsoluteUri
                        item.SetAttributeValue("href", url)
                    End If
                End If
            Next
        End If
        _html = _doc.DocumentNode.InnerHtml
        _doc.LoadHtml(_html)
    End Sub

    ''' <summary>
    ''' Rewrites relative script src values; inline scripts have no src and are skipped by the
    ''' length test.
    ''' </summary>
    Public Sub Validate_Tag_Script()
        Dim arrscript As HtmlAgilityPack.HtmlNodeCollection = _doc.DocumentNode.SelectNodes("//script")
        If Not arrscript Is Nothing Then
            For Each item As HtmlAgilityPack.HtmlNode In arrscript
                Dim url As String = item.GetAttributeValue("src", "")
                If Not String.IsNullOrEmpty(_domain) Then
                    If url.Length > 0 Then
                        If Not url.StartsWith("http://") And Not url.StartsWith("https://") Then
                            url = New Uri(New Uri(_domain), url).AbsoluteUri
                            item.SetAttributeValue("src", url)
                        End If
                    End If
                End If
            Next
        End If
        _html = _doc.DocumentNode.InnerHtml
        _doc.LoadHtml(_html)
    End Sub

    ''' <summary>Get ahref 2 Dimention url & text</summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function Tag_Ahref_Full() As String(,)
        ' The result has two rows: row 0 holds the href and row 1 the link text, one column per
        ' link.
        Dim arr(,) As String = New String(-1, -1) {}

        Try
            Dim g As Integer = 0
            ' When no anchor has an href, SelectNodes returns Nothing and the loop raises. The
            ' Catch passes that to ShowError and returns the array as it stands.
            For Each Item As HtmlAgilityPack.HtmlNode In _doc.DocumentNode.SelectNodes("//a[@href]")
                ' ReDim Preserve can only grow the last dimension, which is why entries are
                ' columns. The third link makes the bounds (1, 2).
                ReDim Preserve arr(1, g)
                arr(0, g) = Item.Attributes("href").Value
                arr(1, g) = Item.InnerText
                g += 1
            Next
        Catch ex As Exception
            ShowError(ex.ToString, "Tag Ahref Full")
        End Try
        Return arr
    End Function

    ''' <summary>Get metat full element in 2 dimension array name, value</summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function Tag_Meta_Full() As String(,)
        ' Row 0 holds the meta name and row 1 its content.
        Dim arr(,) As String = New String(-1, -1) {}
        Try
            Dim g As Integer = 0
            For Each Item As HtmlAgilityPack.HtmlNode In _doc.DocumentNode.SelectNodes("//meta")
                ' Meta tags without content, such as a bare charset declaration, are skipped. Tags
                ' that carry content but no name attribute get "" in row 0.
                Dim Str As String = Item.GetAttributeValue("content", String.Empty)
                If Str <> String.Empty Then
                    ReDim Preserve arr(1, g)
                    arr(0, g) = Item.GetAttributeValue("name", String.Empty)
                    arr(1, g) = Item.GetAttributeValue("content", String.Empty)
                    g += 1
                End If
            Next
        Catch ex As Exception
            ShowError(ex.ToString, "Tag Meta Full")
        End Try
        Return arr
    End Function

    ''' <summary>Get Attibute Full element 2 dimension array</summary>
    ''' <param name="Formatted"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function Tag_All_Full(Optional ByVal Formatted As Boolean = True) As String(,)
        ' One column per node that has any attribute: row 0 is the lower-cased tag name and row 1
        ' the attribute list as one string.
        Dim arr(,) As String = New String(-1, -1) {}
        Try
            Dim g As Integer = 0
            ' Descendants includes text and comment nodes too; they have no attributes, so the
            ' length test leaves them out.
            For Each Item As HtmlAgilityPack.HtmlNode In _doc.DocumentNode.Descendants
                Dim Element As String = Item.Name.ToLower
                Dim attributes As String = ""
                Dim CanAdd As Boolean = True

                If Not Item Is Nothing Then
                    For Each Attr As HtmlAgilityPack.HtmlAttribute In Item.Attributes
                        If Attr.Name.Length > 0 Or Attr.Value.Length > 0 Then
                            If Formatted Then
                                ' With Formatted, href="x" becomes "<href=x> "; without it,
                                ' "href=x ". Values are not quoted in either form.
                                attributes &= "<" & Attr.Name & "=" & Attr.Value & "> "
                            Else
                                attributes &= Attr.Name & "=" & Attr.Value & " "
                            End If
                        End If
                    Next
                End If

                If CanAdd And attributes.Length > 0 Then
                    ReDim Preserve arr(1, g)
                    arr(0, g) = Element
                    arr(1, g) = attributes
                    g += 1
                End If
            Next
        Catch ex As Exception
            ShowError(ex.ToString, "Tag All Full")
        End Try
        Return arr
    End Function

    ''' <summary>Get attributes from selected element</summary>
    ''' <param name="Element">Tag</param>
    ''' <param name="AttributeName">Required Attribute</param>
    ''' <param name="WithCrLf">formatted result with CrLf</param>
    ''' <returns></returns>
    ''' <remarks>Javadocument</remarks>
    Public Function Tag_Attibutes(ByVal Element As String, ByVal AttributeName As String, Optional ByVal WithCrLf As Boolean = True) As String(,)
        Dim arr(,) As String = New String(-1, -1) {}
        Try
            Dim g As Integer = 0
            ' Builds a path such as "//img[@src]" from ("img", "src"), so only elements that carry
            ' the attribute are matched.
            Dim Element1 = "//" & Element & "[@" & AttributeName & "]"
            Dim t As HtmlAgilityPack.HtmlNodeCollection = _doc.DocumentNode.SelectNodes(Element1)
            If Not t Is Nothing Then
                For Each Item As HtmlAgilityPack.HtmlNode In _doc.DocumentNode.SelectNodes(Element1)
                    Dim Element2 As String = Item.Name.ToLower
                    Dim attributes As String = ""
                    Dim CanAdd As Boolean = True
                    ' Row 1 lists every attribute of the element, not just AttributeName. With
                    ' WithCrLf each one is written as name="value" followed by CRLF.
                    For Each Attr As HtmlAgilityPack.HtmlAttribute In Item.Attributes
                        If Attr.Name.Length > 0 Or Attr.Value.Length > 0 Then
                            If WithCrLf Then
                                attributes &= Attr.Name & "=""" & Attr.Value & """" & vbCrLf
                            Else
                                attributes &= "<" & Attr.Name & " = " & Attr.Value & "> "
                            End If
                        End If
                    Next

                    If CanAdd And attributes.Length > 0 Then
                        ReDim Preserve arr(1, g)
                        arr(0, g) = Element2
                        arr(1, g) = attributes
                        g += 1
                    End If
                Next
            End If
        Catch ex As Exception
            ShowError(ex.ToString, "Tag Attributes")
        End Try
        Return arr
    End Function

    ''' <summary>Get Text from xPath </summary>
    ''' <param name="xPath"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function Get_Text_From_xPath(xPath As String, Optional ByVal WithInnerHtml As Boolean = False) As String
        Dim str As String = ""
        Try
            ' Commas separate paths, so a single XPath that contains a comma cannot be passed.
            Dim strxPath As String() = xPath.Split(",")
            For Each tagX As String In strxPath
                Dim doc = _doc.DocumentNode.SelectNodes(tagX)
                If Not doc Is Nothing Then
                    ' Only the first match of each path is read. An img gives its src, an a gives
                    ' its href, and any other element gives its text, or its inner HTML when
                    ' asked.
                    Select Case doc.Item(0).Name.ToLower
                        Case "img"
                            str &= doc.Item(0).GetAttributeValue("src", "")
                            If WithInnerHtml Then
                                ' With WithInnerHtml an image yields its src followed by a rebuilt
                                ' img tag carrying the same src.
                                str &= "<img src=""" & doc.Item(0).GetAttributeValue("src", "") & """ />"
                            End If
                        Case "a"
                            str &= doc.Item(0).GetAttributeValue("href", "")
                            If WithInnerHtml Then
                                str &= doc.Item(0).InnerHtml
                            End If
                        Case Else
                            If WithInnerHtml Then
                                str &= doc.Item(0).InnerHtml
                            Else
                                str &= doc.Item(0).InnerText
                            End If
                    End Select

                End If
                ' Written even when a path matches nothing, so each input path owns exactly one
                ' line. For example, "//h1,//missing" gives "Heading" CRLF, then CRLF.
                str &= vbCrLf
            Next
        Catch ex As Exception
            ShowError(ex.ToString, "Get Text from xPath")
        End Try
        Return str
    End Function

    Public Function Get_Value_From_Attribute(xPath As String) As String
        Dim str As String = ""
        Try
            ' Without "@", LastIndexOf returns -1 and Substring(0) uses the whole path as the
            ' attribute name. No attribute has that name, so the default applies.
            Dim doc = _doc.DocumentNode.SelectNodes(xPath)
            If Not doc Is Nothing Then
                ' An XPath ending in an attribute, such as "//a/@href", gives that attribute's value
                ' of the first node matched; any other gives its InnerText, and no match gives "".
                str = doc.Item(0).GetAttributeValue(xPath.Substring(xPath.LastIndexOf("@") + 1), doc.Item(0).InnerText)
            End If
        Catch ex As Exception
            ShowError(ex.ToString, "Get Text from xPath")
        End Try
        Return str
    End Function

    ''' <summary>Remove HTML Comment</summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function Tag_Comment_Remove() As String
        Dim str As String = ""
        Dim doc = _doc.DocumentNode.SelectNodes("//comment()")
        If Not doc Is Nothing Then
            For Each item As HtmlAgilityPack.HtmlNode In doc
                If item.NodeType = HtmlNodeType.Comment Then
                    ' Comments whose text begins with "DOCTYPE" stay in the tree; every other
                    ' comment node is removed.
                    If Not item.InnerText.StartsWith("DOCTYPE") Then
                        item.ParentNode.RemoveChild(item)
                    End If
                End If
            Next
        End If
        ' The returned markup is reloaded into _doc and stored in _html.
        str = _doc.DocumentNode.InnerHtml
        ' _html is overwritten as well, so later reads through HTML return the markup without
        ' comments.
        _html = str
        _doc.LoadHtml(str)
        Return str
    End Function

    ''' <summary>Remove attributes from Tag and return all Children</summary>
    ''' <param name="xPath">Tag, "div", "span" or Tag By Class name, Ex: "div[@id='abc']</param>
    ''' <param name="KeepGrandChildren"></param>
    ''' <returns>Is Html and******must be store in variable html ..first onthe call*****************</returns>
    ''' <remarks>remove tag before extract domain,  for removed unused tag (Ads, nav, script)</remarks>
    Public Function Tag_Remove(xPath As String, Optional ByVal KeepGrandChildren As Boolean = True) As String
        Try
            If xPath.Length > 0 Then
                ' Paths are applied in order; each one runs against the tree left by the one
                ' before.
                Dim arrtags() As String = xPath.Split(",")
                For Each tag As String In arrtags
                    Dim node = _doc.DocumentNode.SelectNodes(tag)
                    If Not node Is Nothing Then
                        For Each item As HtmlAgilityPack.HtmlNode In node
                            ' With KeepGrandChildren the removed element's children are moved up
                            ' into its place, which strips only the wrapper. Without it, the whole
                            ' subtree goes.
                            item.ParentNode.RemoveChild(item, KeepGrandChildren)
                        Next
                        ' Reloading after each path keeps the next SelectNodes consistent with the
                        ' removals. When no path matches, _html stays as it was loaded.
                        _html = _doc.DocumentNode.InnerHtml
                        _doc.LoadHtml(_html)
                    End If
                Next
            End If
        Catch ex As Exception
            ShowError("Error Remove Unused: " & ex.ToString, "")
        End Try
        Return _html.Trim
    End Function

    Public Property Domain() As String
        Get
            If _domain.Length > 0 Then
                Dim uri As Uri = New Uri(_domain)
                _domain = uri.Authority
                If uri.Scheme = Uri.UriSchemeHttp Then
                    _domain = "http://" & _domain
                ElseIf uri.Scheme = Uri.UriSchemeHttps Then
                    _domain = "https://" & _domain
                End If
            End If
            Return _domain
        End Get
        Set(value As String)
            ' The value is stored as given; the Validate_ methods and Tag_Ahref use it unshortened
            ' unless the getter has run.
            _domain = value
        End Set
    End Property

    Public Property HTML() As String
        Get
            Return _html
        End Get
        Set(value As String)
            ' Replacing the markup reparses it at once, so no stale tree survives.
            _html = value
            _doc.LoadHtml(value)
        End Set
    End Property


    ' kalau mau return multi value, pake Structure
    Structure sAHREF
        ''' <summary>
        ''' Pairs a link address with its text, the same pair that Tag_Ahref_Full stores column by
        ''' column.
        ''' </summary>
        Dim Url As String
        Dim Text As String
    End Structure

End Class
