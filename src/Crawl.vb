' Fetches the page at the URL given to the constructor in several ways and exposes the results
' through properties. GetWith_HttpWebRequest fills Content_Type, Header, Status_Code and Status,
' and can save an image response into Saveto_Folder. GetWith_WebRequest fills all of these except
' Header. GetWith_WebClient can pass the markup through MyHtmlAgilityPack.
' GetWith_WebClient_With_Progress runs asynchronously, so pb must be set first, and Html is filled
' only when its completion handler runs.
Imports System.Net
Imports System.Net.Sockets
Imports System.IO
Imports System.Windows.Forms

Public Class Crawl
    Private _url As String
    Private _pb As ToolStripProgressBar
    Private _html As String
    ''' <summary>
    ''' Row 0 holds header names and row 1 holds their values, one column per header; the empty
    ''' initial array means reading Header before any fetch gives an empty array rather than
    ''' Nothing.
    ''' </summary>
    Private _header(,) As String = {}
    Private _status As String = ""
    Private _status_code As Integer = 0
    Private _content_type As String = ""
    ''' <summary>
    ''' When empty, GetWith_HttpWebRequest saves no image file.
    ''' </summary>
    Private _saveto_folder As String = ""

    Public Property pb() As ToolStripProgressBar
        Get
            Return _pb
        End Get
        Set(ByVal value As ToolStripProgressBar)
            _pb = value
        End Set
    End Property

    Public Property Html() As String
        Get
            Return _html
        End Get
        Set(ByVal value As String)
            _html = value
        End Set
    End Property

    Public Property Header() As String(,)
        Get
            Return _header
        End Get
        Set(ByVal value As String(,))
            _header = value
        End Set
    End Property

    Public Property Status() As String
        Get
            Return _status
        End Get
        Set(ByVal value As String)
            _status = value
        End Set
    End Property

    Public Property Status_Code() As Integer
        Get
            Return _status_code
        End Get
        Set(ByVal value As Integer)
            _status_code = value
        End Set
    End Property

    Public Property Content_Type() As String
        Get
            Return _content_type
        End Get
        Set(ByVal value As String)
            _content_type = value
        End Set
    End Property

    Public Property Saveto_Folder() As String
        Get
            Return _saveto_folder
        End Get
        Set(ByVal value As String)
            _saveto_folder = value
        End Set
    End Property

    Public Sub New(ByVal Url As String)
        _url = Url
    End Sub

    ''' <summary>
    ''' Declared without a return type, so it returns an Object holding the body text; on any
    ''' exception the error goes to Config.ShowError and the empty string is returned.
    ''' </summary>
    Public Function GetWith_WebRequest()
        Dim full_html As String = ""
        Try
            Dim objRequest As WebRequest = WebRequest.Create(_url)
            Dim objResponse As WebResponse = objRequest.GetResponse()
            ' The conversion is implicit, so a non-HTTP response raises an InvalidCastException
            ' that ends in the Catch.
            Dim loWebResponse As HttpWebResponse = objResponse

            Using sr As StreamReader = New StreamReader(objResponse.GetResponseStream())
                full_html = sr.ReadToEnd()
            End Using

            ' These are set only after the body is read, so a failure while reading leaves the
            ' values from the previous call.
            Content_Type = objResponse.ContentType.ToString
            Status_Code = loWebResponse.StatusCode
            Status = loWebResponse.StatusDescription

        Catch ex As Exception
            Config.ShowError("Get With WebRequest: " & ex.ToString, "")
        Finally

        End Try
        Return full_html
    End Function

    ''' <summary>
    ''' When ValidateUrlInHTML is True, the markup goes through MyHtmlAgilityPack with the page URL
    ''' as Domain, and its anchor, img, link and script tags are processed. Any exception is
    ''' swallowed, so the caller gets whatever full_html held at that point.
    ''' </summary>
    Public Function GetWith_WebClient(Optional ByVal ValidateUrlInHTML As Boolean = True) As String
        Dim full_html As String = ""
        Try
            Dim wc As New WebClient()
            wc.Headers("User-Agent") = My.Settings.UserAgent
            full_html = wc.DownloadString(_url)
            If ValidateUrlInHTML = True Then
                Dim OHtml As New MyHtmlAgilityPack(full_html)
                OHtml.Domain = _url
                OHtml.Validate_Tag_Ahref()
                OHtml.Validate_Tag_Img()
                OHtml.Validate_Tag_Link()
                OHtml.Validate_Tag_Script()
                full_html = OHtml.HTML
            End If
        Catch exc As Exception

        Finally

        End Try
        Return full_html
    End Function

    ''' <summary>
    ''' Only WebException is caught here, so other exceptions, such as a malformed URL from the Uri
    ''' constructor, reach the caller.
    ''' </summary>
    Public Function GetWith_HttpWebRequest() As String
        Dim full_html As String = ""
        Try
            Dim uriForUse As New Uri(_url)
            Dim webReq As HttpWebRequest = WebRequest.Create(uriForUse)
            webReq.UserAgent = My.Settings.UserAgent
            Dim webResp As HttpWebResponse = webReq.GetResponse()
            Content_Type = webResp.ContentType.ToString

            ' ContentLength is -1 when the server sends no length, for example with chunked
            ' replies; the body is then not read and stays empty, although headers and status are
            ' still collected.
            If webResp.ContentLength > 0 Then
                Dim sr As New StreamReader(webResp.GetResponseStream())
                full_html = sr.ReadToEnd()
                ' Save the file to the folder when the response is an image
                If Content_Type.Contains("image/") Then
                    If Saveto_Folder.Length > 0 Then
                        Dim webC As New WebClient()
                        Dim url As New MyUrl(_url)
                        ' The trailing separator stops a sibling such as C:\imgs2 from passing as
                        ' a prefix; with Saveto_Folder C:\imgs, a name of ..\x.png resolves to
                        ' C:\x.png and is not downloaded.
                        Dim baseFolder As String = Path.GetFullPath(Saveto_Folder).TrimEnd(Path.DirectorySeparatorChar, Path.AltDirectorySeparatorChar) & Path.DirectorySeparatorChar
                        Dim FNFinal As String = Path.GetFullPath(Saveto_Folder & "\" & url.GetFileNameFromURL)
                        If FNFinal.StartsWith(baseFolder, StringComparison.OrdinalIgnoreCase) Then
                            ' The image is fetched a second time by WebClient rather than written
                            ' from the text already read.
                            webC.DownloadFile(_url, FNFinal)
                        End If
                    End If
                End If
                sr.Close()
            End If


            Dim coll As WebHeaderCollection = webResp.Headers
            ' ReDim Preserve can change only the last dimension, so names and values share a
            ' 2-by-n array that grows by one column per header.
            Dim headers(,) As String = {}
            Dim totalHeader As Integer = 0
            ' Collect each header and its value.
            Dim i As Integer
            For i = 0 To coll.Count - 1
                Dim str As String = coll.GetKey(i)
                Dim strs() As String = coll.GetValues(str)
                Dim value_text As String = ""
                ' Headers with an empty name are skipped, so totalHeader counts only stored
                ' columns.
                If str.Length > 0 Then
                    ReDim Preserve headers(1, totalHeader) 'rmb to use preserve or else u start from blank again looping
                    headers(0, totalHeader) = str


                    If strs.Length > 0 Then
                        Dim j As Integer
                        For j = 0 To strs.Length - 1
                            ' Multiple values are joined with spaces and keep a trailing one;
                            ' values a and b give "a b ".
                            value_text &= strs(j) & " "
                        Next j
                    Else

                    End If

                    headers(1, totalHeader) = value_text

                    totalHeader += 1
                End If
            Next i
            Header = headers

            Status_Code = webResp.StatusCode
            Status = webResp.StatusDescription
            ' Closing the response frees the connection, read or not.
            webResp.Close()
        Catch exc As WebException

        Finally

        End Try
        Return full_html
    End Function

    ''' <summary>
    ''' Uses neither the stored URL nor the properties. It returns the body text, or the exception
    ''' message prefixed with "An error occurred: ".
    ''' </summary>
    Public Function WRequest(ByVal URL As String, ByVal method As String, ByVal POSTdata As String) As String
        Dim responseData As String = ""
        Dim hwrequest As HttpWebRequest
        Dim hwresponse As HttpWebResponse
        Try
            hwrequest = System.Net.WebRequest.Create(URL)
            hwrequest.Accept = "*/*"
            hwrequest.AllowAutoRedirect = True
            hwrequest.UserAgent = "http_requester/0.1"
            hwrequest.Timeout = 60000
            hwrequest.Method = method
            If hwrequest.Method = "POST" Then
                hwrequest.ContentType = "application/x-www-form-urlencoded"
                ' ASCII turns any non-ASCII character in POSTdata into "?".
                Dim encoding As New System.Text.ASCIIEncoding() 'Use UTF8Encoding for XML requests
                Dim postByteArray() As Byte = encoding.GetBytes(POSTdata)
                ' ContentLength must be set before the request stream is opened; it counts bytes,
                ' which under ASCII equal characters.
                hwrequest.ContentLength = postByteArray.Length
                Dim postStream As System.IO.Stream = hwrequest.GetRequestStream()
                postStream.Write(postByteArray, 0, postByteArray.Length)
                postStream.Close()
            End If
            hwresponse = hwrequest.GetResponse()
            ' Error statuses such as 404 make GetResponse throw a WebException, which lands in the
            ' Catch; a success code other than OK, such as 204, returns an empty string.
            If hwresponse.StatusCode = HttpStatusCode.OK Then
                Dim responseStream As StreamReader = New StreamReader(hwresponse.GetResponseStream())
                responseData = responseStream.ReadToEnd()
            End If
            hwresponse.Close()
        Catch e As Exception
            responseData = "An error occurred: " & e.Message
        End Try
        Return responseData
    End Function

    ''' <summary>
    ''' Returns at once while the download continues. Both handlers dereference pb, so it must be
    ''' set before this call.
    ''' </summary>
    Public Sub GetWith_WebClient_With_Progress()
        Try
            Dim webClient As System.Net.WebClient = New System.Net.WebClient
            Dim uriForUse As New Uri(_url)

            AddHandler webClient.DownloadProgressChanged, AddressOf webClient_ProgressChanged
            AddHandler webClient.DownloadStringCompleted, AddressOf webClient_DownloadCompleted

            webClient.DownloadStringAsync(uriForUse)
        Catch exc As Exception
            Config.ShowError("Get With WebClient With Progress: " & exc.ToString, "")

        Finally

        End Try
    End Sub

    Private Sub webClient_ProgressChanged(ByVal sender As Object, ByVal e As Net.DownloadProgressChangedEventArgs)
        ' This method is called every time a data block is read.
        ' We can update the progress bar control or a label when this happens, to reflect the overall progress of the download.
        pb.Value = e.ProgressPercentage
    End Sub

    Private Sub webClient_DownloadCompleted(ByVal sender As Object, ByVal e As Net.DownloadStringCompletedEventArgs)
        ' The download completed, either successfully, or not.
        Dim webClient As Net.WebClient = CType(sender, Net.WebClient)

        ' We no longer need to know when data is read or when the download is finished.
        ' We should unplug our event handlers
        RemoveHandler webClient.DownloadProgressChanged, AddressOf webClient_ProgressChanged
        RemoveHandler webClient.DownloadStringCompleted, AddressOf webClient_DownloadCompleted

        ' Reset the progress bar control to 0 when the download is finished.
        pb.Value = 0

        ' Html is assigned only on success; on error or cancellation it keeps its earlier value.
        If e.Error IsNot Nothing Then
            MessageBox.Show(e.Error.Message)
        ElseIf e.Cancelled Then
            MessageBox.Show("Download cancelled by the user")
        Else
            Html = e.Result
        End If

        ' The bar is hidden in every outcome, and nothing here shows it again for a later
        ' download.
        pb.Visible = False
    End Sub

End Class
