''' <summary>
''' Holds an element's inline CSS as name/value pairs, in the order they were first set.
''' </summary>
Public Class StyleGenerator
    Private _styles As New List(Of KeyValuePair(Of String, String))

    ''' <summary>
    ''' Reads "color: red; border: 1px solid" into the pairs; pieces without a ":" are skipped.
    ''' </summary>
    Public Sub ParseStyleString(ByVal Style As String)
        For Each Item As String In Style.Split(";"c)
            Dim Colon As Integer = Item.IndexOf(":"c)
            If Colon > 0 Then SetStyle(Item.Substring(0, Colon), Item.Substring(Colon + 1))
        Next
    End Sub

    Public Sub SetStyle(ByVal Name As String, ByVal Value As String)
        Name = Name.Trim.ToLower
        Dim Index As Integer = _styles.FindIndex(Function(p) p.Key = Name)
        Dim Pair As New KeyValuePair(Of String, String)(Name, Value.Trim)
        If Index >= 0 Then _styles(Index) = Pair Else _styles.Add(Pair)
    End Sub

    Public Sub RemoveStyle(ByVal Name As String)
        _styles.RemoveAll(Function(p) p.Key = Name.Trim.ToLower)
    End Sub

    Public Function GetStyleString() As String
        Return String.Join(" ", _styles.Select(Function(p) p.Key & ": " & p.Value & ";"))
    End Function

    Public Sub Clear()
        _styles.Clear()
    End Sub
End Class
