' Decides whether a crawled link may be followed, using a table of banned words, per-site settings
' held in Data and the link's crawl depth in Level. Check_Rule trims the URL and runs five checks
' in turn: banned table words, leaving the site's host, the depth limit, disallowed words and
' required words. The caller fills dtUnlink, Data and Level before calling. Status carries the
' reason for a refusal, and also a note when a link leaves the host but that is allowed.
Imports System.Collections.Specialized
Public Class URLCheckRule
    ''' <summary>
    ''' Column 1 of each row holds a word, and a URL containing it anywhere, with matching case, is
    ''' refused.
    ''' </summary>
    Public Property dtUnlink As DataTable
    ''' <summary>
    ''' Read through the keys host, can_leave_domain, spider_depth, disallowed and required; a
    ''' missing disallowed or required key makes Length throw, so the link is refused by the Catch.
    ''' </summary>
    Public Property Data As New NameValueCollection
    ''' <summary>
    ''' Depth of the link being checked, compared with spider_depth.
    ''' </summary>
    Public Property Level As Int32

    ''' <summary>
    ''' Checks run in order and stop at the first refusal, which sets Status. On an exception the
    ''' error is shown and the link is refused with the error as Status.
    ''' </summary>
    Public Function Check_Rule(Uri As String, ByRef Status As String) As Boolean
        Dim Result As Boolean = True
        Try
            ' Uri is passed by value, so trimming here doesn't change the caller's string.
            Uri = Uri.Trim

            If Result Then
                If dtUnlink.Rows.Count > 0 Then
                    Dim arrUnlink As List(Of String) = dtUnlink.AsEnumerable.Select(Function(row) row.Item(1).ToString).ToList
                    For Each word As String In arrUnlink
                        If Uri.Contains(word) Then
                            Status = "Banned by word in table unlink - " & word
                            Result = False
                            Exit For
                        End If
                    Next
                End If
            End If
            If Result Then
                Dim linkUrl As New MyUrl(Uri)
                If Not linkUrl.IsSameHost(Data.Item("host")) Then
                    If CBool(Data.Item("can_leave_domain")) Then
                        Status = "Allow leave domain"
                    Else
                        Status = "Can't leave domain"
                        Result = False
                    End If
                    ' Runs for both outcomes, so an allowed off-host link still returns True with
                    ' Status filled.
                    Status = Status & " Site (" & Data.Item("host") & " -> URL = " & linkUrl.Host & ") = " & linkUrl.Url
                End If
            End If

            If Result Then
                Dim Spider_depth As Int32 = CInt(Data.Item("spider_depth"))
                ' A spider_depth of 0 or less turns the limit off; with 3, Level 4 is refused and
                ' Level 3 passes.
                If Spider_depth > 0 Then
                    If Level > Spider_depth AndAlso Level > 0 Then
                        Status = "Ignore by level (Record Level = " & Level & " - Website Level " & Spider_depth
                        Result = False
                    End If
                End If
            End If
            If Result Then
                '4 - Check_Include_Disallow
                '-------------------------------
                If Data.Item("disallowed").Length > 0 Then
                    ' Words are neither trimmed nor lowercased. An empty entry from a trailing
                    ' comma is skipped.
                    Dim arrDisallow() As String = Split(Data.Item("disallowed"), ",")
                    For Each word As String In arrDisallow
                        If word.Length > 0 And Uri.Contains(word) Then
                            Status = "Banned Exclude/Disallow, URL contain word """ & word & """"
                            Result = False
                            Exit For
                        End If
                    Next
                End If
                'End Check_Include_Disallow
            End If
            If Result Then
                If Data.Item("required").Length > 0 Then
                    Dim take_ok As Boolean = False
                    Dim arrInclude() As String = Split(Data.Item("required"), ",")
                    ' Unlike disallowed words, required words match ignoring case and surrounding
                    ' spaces, and one match is enough: with "news, blog", a URL containing
                    ' "/Blog/" passes.
                    Dim UriSmall As String = Uri.ToLower.Trim
                    For Each word As String In arrInclude
                        Dim wordSmall As String = word.ToLower.Trim
                        If wordSmall.Length > 0 And UriSmall.Contains(wordSmall) Then
                            take_ok = True
                            Exit For
                        End If
                    Next
                    If take_ok Then
                        Result = True
                    Else
                        ' The refusal lists every required word, untrimmed, joined with a comma
                        ' and a space.
                        Dim strWord As String = Join(arrInclude, ", ")
                        Status = "Banned Include/Required, URL must contain word """ & strWord & """"
                        Result = False
                    End If
                End If
            End If
        Catch ex As Exception
            ' A link that can't be checked, such as a relative one, is refused.
            Status = ex.Message
            Result = False
            Config.ShowError(ex.ToString, "Thread Check Rule")
        End Try

        Return Result
    End Function
End Class
