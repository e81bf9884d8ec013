' Extracts the link list from the stored HTML. Data must be set before Extract_Html runs, because
' the page URL is read from its "url" key.
Imports HtmlAgilityPack
Imports System.Collections.Specialized

Public Class Extract
    Private _html As String
    Private _data As NameValueCollection

    Public Property Data() As NameValueCollection
        Get
            Return _data
        End Get
        Set(value As NameValueCollection)
            _data = value
        End Set
    End Property
    Public Sub New(ByVal Html As String)
        _html = Html
    End Sub

    ''' <summary>
    ''' Returns MyHtmlAgilityPack's anchor links, taken with Data("url") as Domain, with every empty
    ''' entry removed.
    ''' </summary>
    Public Function Extract_Html() As ArrayList
        Dim ObjHtml As New MyHtmlAgilityPack(_html)
        Dim ListUrl As ArrayList

        Dim temp = New MyUrl(Data("url"))

        With ObjHtml
            .Domain = Data("url")
            ListUrl = .Tag_Ahref()
        End With
        ' An anchor without href gives "", which is no link to follow.
        Do While ListUrl.Contains("")
            ListUrl.Remove("")
        Loop
        Return ListUrl
    End Function
End Class
