Public Class MyWebBrowser
    Private _html As String
    Private _wb As New System.Windows.Forms.WebBrowser

    Sub New(ByVal Html As String)
        _html = Html
        ' A new control has no document until it is given one.
        _wb.DocumentText = Html
    End Sub

    ''' <summary>
    ''' Returns one entry per element in Document.All, formatted as TagName--&gt;Id.
    ''' </summary>
    Public Function Get_All_Element() As ArrayList
        Dim arr As New ArrayList
        For Each webElement As System.Windows.Forms.HtmlElement In _wb.Document.All
            arr.Add(webElement.TagName & "-->" & webElement.Id)
        Next
        Return arr
    End Function
End Class
