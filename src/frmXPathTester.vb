''' <summary>
''' Lets a user paste HTML, type up to three XPath expressions and see the text they select. The
''' Html property is copied into rtbHtml when the form loads. The Run button then parses the box's
''' current text with MyHtmlAgilityPack and joins each expression's result into rtbText.
''' </summary>
Public Class frmXPathTester

    Private _html As String = ""

    Public Property Html As String
        Get
            Return _html
        End Get
        Set(value As String)
            _html = value
        End Set
    End Property

    Private Sub frmXPath_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load

        tlpMain.Dock = DockStyle.Fill
        rtbHtml.Dock = DockStyle.Fill
        rtbText.Dock = DockStyle.Fill
        wbMain.Dock = DockStyle.Fill
        pnMain.BorderStyle = BorderStyle.Fixed3D
        pnMain.BackColor = Color.White
        pnMain.Dock = DockStyle.Fill

        ' Html must be set before the form loads; later assignments do not reach the text box.
        rtbHtml.Text = Html
        Me.WindowState = FormWindowState.Maximized

    End Sub

    Private Sub btnRun_Click(sender As System.Object, e As System.EventArgs) Handles btnRun.Click
        Local_Grab_Content()
    End Sub

    Private Sub Local_Grab_Content()

        ' With no HTML the previous output is left untouched.
        If Not rtbHtml.TextLength > 0 Then Return

        Dim [myClass] As New MyHtmlAgilityPack(rtbHtml.Text)
        Dim selectedValue As String = ""

        If txtTitle.TextLength > 0 Then selectedValue = [myClass].Get_Text_From_xPath(txtTitle.Text, False)

        ' When the title field is empty, the result starts with a line break, because results are
        ' joined with vbCrLf regardless.
        If txtDescription.TextLength > 0 Then selectedValue = selectedValue & vbCrLf & [myClass].Get_Text_From_xPath(txtDescription.Text, False)

        If txtFullText.TextLength > 0 Then selectedValue = selectedValue & vbCrLf & [myClass].Get_Text_From_xPath(txtFullText.Text, False)

        rtbText.Text = selectedValue

    End Sub

End Class
