''' <summary>
''' Dialog that gathers a named xPath rule from its inputs into the public Fields structure, which
''' the caller reads after the dialog closes with OK.
''' </summary>
Public Class frmNewXPath
    Public Fields As strFields
    Public Structure strFields
        Public Name As String
        Public xPath As String
        Public xPath_Remove As String
        Public xPath_Result_Is_Html As Boolean
        Public Position As String
        Public Auto_Tag_Begin As String
        Public Auto_Tag_End As String
    End Structure
    Private Sub OK_Button_Click(sender As System.Object, e As System.EventArgs) Handles OK_Button.Click
        ' Only Name and xPath are required, and the dialog stays open when either is empty. Every
        ' other field may be left blank.
        If String.IsNullOrEmpty(NameX.Text) Or String.IsNullOrEmpty(xPath.Text) Then
            MsgBox("Name and xPath grab cannot empty!", MsgBoxStyle.Critical)
        Else
            Fields.Name = NameX.Text
            Fields.xPath = xPath.Text
            Fields.xPath_Remove = xPathRemove.Text
            Fields.Position = Position.Text
            Fields.Auto_Tag_Begin = Auto_Tag_Begin.Text
            Fields.Auto_Tag_End = Auto_Tag_Ends.Text
            Fields.xPath_Result_Is_Html = xPath_Result_Is_HTML.Checked
            ' Setting DialogResult before Close makes the caller's ShowDialog return OK, and this
            ' is the only path that fills Fields.
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
            Me.Close()
        End If
    End Sub

    Private Sub Cancel_Button_Click(sender As System.Object, e As System.EventArgs) Handles Cancel_Button.Click
        ' Fields is not written here, so it keeps whatever values it held before.
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

End Class
