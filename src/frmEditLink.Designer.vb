<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEditLink
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.tcMain = New System.Windows.Forms.TabControl
        Me.tpLinks = New System.Windows.Forms.TabPage
        Me.btnAnalize = New System.Windows.Forms.Button
        Me.txtStatus = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.txtSize = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.chkIsCrawl = New System.Windows.Forms.CheckBox
        Me.txtOutLinks = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.txtInLinks = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.txtStatusCode = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.txtContentType = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.txtLevel = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtMD5SUM = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtIndexDate = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtDescription = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtTitle = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtUrl = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtProjectName = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.tpFullText = New System.Windows.Forms.TabPage
        Me.rtbFullText = New System.Windows.Forms.RichTextBox
        Me.tpBrowser = New System.Windows.Forms.TabPage
        Me.wbMain = New System.Windows.Forms.WebBrowser
        Me.tpMeta = New System.Windows.Forms.TabPage
        Me.lvMain = New System.Windows.Forms.ListView
        Me.chName = New System.Windows.Forms.ColumnHeader
        Me.chValue = New System.Windows.Forms.ColumnHeader
        Me.tpHTML = New System.Windows.Forms.TabPage
        Me.rtbHTML = New System.Windows.Forms.RichTextBox
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.wbFullText = New System.Windows.Forms.WebBrowser
        Me.tcMain.SuspendLayout()
        Me.tpLinks.SuspendLayout()
        Me.tpFullText.SuspendLayout()
        Me.tpBrowser.SuspendLayout()
        Me.tpMeta.SuspendLayout()
        Me.tpHTML.SuspendLayout()
        Me.SuspendLayout()
        '
        'tcMain
        '
        Me.tcMain.Controls.Add(Me.tpLinks)
        Me.tcMain.Controls.Add(Me.tpFullText)
        Me.tcMain.Controls.Add(Me.tpBrowser)
        Me.tcMain.Controls.Add(Me.tpHTML)
        Me.tcMain.Controls.Add(Me.tpMeta)
        Me.tcMain.Location = New System.Drawing.Point(12, 12)
        Me.tcMain.Name = "tcMain"
        Me.tcMain.SelectedIndex = 0
        Me.tcMain.Size = New System.Drawing.Size(769, 495)
        Me.tcMain.TabIndex = 0
        '
        'tpLinks
        '
        Me.tpLinks.Controls.Add(Me.wbFullText)
        Me.tpLinks.Controls.Add(Me.btnAnalize)
        Me.tpLinks.Controls.Add(Me.txtStatus)
        Me.tpLinks.Controls.Add(Me.Label13)
        Me.tpLinks.Controls.Add(Me.txtSize)
        Me.tpLinks.Controls.Add(Me.Label8)
        Me.tpLinks.Controls.Add(Me.chkIsCrawl)
        Me.tpLinks.Controls.Add(Me.txtOutLinks)
        Me.tpLinks.Controls.Add(Me.Label12)
        Me.tpLinks.Controls.Add(Me.txtInLinks)
        Me.tpLinks.Controls.Add(Me.Label11)
        Me.tpLinks.Controls.Add(Me.txtStatusCode)
        Me.tpLinks.Controls.Add(Me.Label10)
        Me.tpLinks.Controls.Add(Me.txtContentType)
        Me.tpLinks.Controls.Add(Me.Label9)
        Me.tpLinks.Controls.Add(Me.txtLevel)
        Me.tpLinks.Controls.Add(Me.Label7)
        Me.tpLinks.Controls.Add(Me.txtMD5SUM)
        Me.tpLinks.Controls.Add(Me.Label6)
        Me.tpLinks.Controls.Add(Me.txtIndexDate)
        Me.tpLinks.Controls.Add(Me.Label5)
        Me.tpLinks.Controls.Add(Me.txtDescription)
        Me.tpLinks.Controls.Add(Me.Label4)
        Me.tpLinks.Controls.Add(Me.txtTitle)
        Me.tpLinks.Controls.Add(Me.Label3)
        Me.tpLinks.Controls.Add(Me.txtUrl)
        Me.tpLinks.Controls.Add(Me.Label2)
        Me.tpLinks.Controls.Add(Me.txtProjectName)
        Me.tpLinks.Controls.Add(Me.Label1)
        Me.tpLinks.Location = New System.Drawing.Point(4, 22)
        Me.tpLinks.Name = "tpLinks"
        Me.tpLinks.Padding = New System.Windows.Forms.Padding(3)
        Me.tpLinks.Size = New System.Drawing.Size(761, 469)
        Me.tpLinks.TabIndex = 0
        Me.tpLinks.Text = "Links"
        Me.tpLinks.UseVisualStyleBackColor = True
        '
        'btnAnalize
        '
        Me.btnAnalize.Location = New System.Drawing.Point(297, 427)
        Me.btnAnalize.Name = "btnAnalize"
        Me.btnAnalize.Size = New System.Drawing.Size(75, 23)
        Me.btnAnalize.TabIndex = 40
        Me.btnAnalize.Text = "Analize"
        Me.btnAnalize.UseVisualStyleBackColor = True
        '
        'txtStatus
        '
        Me.txtStatus.Location = New System.Drawing.Point(84, 377)
        Me.txtStatus.Name = "txtStatus"
        Me.txtStatus.Size = New System.Drawing.Size(288, 20)
        Me.txtStatus.TabIndex = 38
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(6, 380)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(40, 13)
        Me.Label13.TabIndex = 39
        Me.Label13.Text = "Status:"
        '
        'txtSize
        '
        Me.txtSize.Location = New System.Drawing.Point(84, 222)
        Me.txtSize.Name = "txtSize"
        Me.txtSize.Size = New System.Drawing.Size(288, 20)
        Me.txtSize.TabIndex = 36
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(6, 225)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(30, 13)
        Me.Label8.TabIndex = 37
        Me.Label8.Text = "Size:"
        '
        'chkIsCrawl
        '
        Me.chkIsCrawl.AutoSize = True
        Me.chkIsCrawl.Location = New System.Drawing.Point(84, 302)
        Me.chkIsCrawl.Name = "chkIsCrawl"
        Me.chkIsCrawl.Size = New System.Drawing.Size(62, 17)
        Me.chkIsCrawl.TabIndex = 35
        Me.chkIsCrawl.Text = "Is crawl"
        Me.chkIsCrawl.UseVisualStyleBackColor = True
        '
        'txtOutLinks
        '
        Me.txtOutLinks.Location = New System.Drawing.Point(209, 403)
        Me.txtOutLinks.Name = "txtOutLinks"
        Me.txtOutLinks.Size = New System.Drawing.Size(71, 20)
        Me.txtOutLinks.TabIndex = 33
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(152, 406)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(51, 13)
        Me.Label12.TabIndex = 34
        Me.Label12.Text = "Out links:"
        '
        'txtInLinks
        '
        Me.txtInLinks.Location = New System.Drawing.Point(84, 403)
        Me.txtInLinks.Name = "txtInLinks"
        Me.txtInLinks.Size = New System.Drawing.Size(62, 20)
        Me.txtInLinks.TabIndex = 31
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(6, 406)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(43, 13)
        Me.Label11.TabIndex = 32
        Me.Label11.Text = "In links:"
        '
        'txtStatusCode
        '
        Me.txtStatusCode.Location = New System.Drawing.Point(84, 351)
        Me.txtStatusCode.Name = "txtStatusCode"
        Me.txtStatusCode.Size = New System.Drawing.Size(62, 20)
        Me.txtStatusCode.TabIndex = 29
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(6, 354)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(67, 13)
        Me.Label10.TabIndex = 30
        Me.Label10.Text = "Status code:"
        '
        'txtContentType
        '
        Me.txtContentType.Location = New System.Drawing.Point(84, 325)
        Me.txtContentType.Name = "txtContentType"
        Me.txtContentType.Size = New System.Drawing.Size(288, 20)
        Me.txtContentType.TabIndex = 27
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(6, 328)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(70, 13)
        Me.Label9.TabIndex = 28
        Me.Label9.Text = "Content type:"
        '
        'txtLevel
        '
        Me.txtLevel.Location = New System.Drawing.Point(84, 273)
        Me.txtLevel.Name = "txtLevel"
        Me.txtLevel.Size = New System.Drawing.Size(62, 20)
        Me.txtLevel.TabIndex = 23
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(6, 276)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(36, 13)
        Me.Label7.TabIndex = 24
        Me.Label7.Text = "Level:"
        '
        'txtMD5SUM
        '
        Me.txtMD5SUM.Location = New System.Drawing.Point(84, 247)
        Me.txtMD5SUM.Name = "txtMD5SUM"
        Me.txtMD5SUM.Size = New System.Drawing.Size(288, 20)
        Me.txtMD5SUM.TabIndex = 21
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(6, 250)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(57, 13)
        Me.Label6.TabIndex = 22
        Me.Label6.Text = "MD5SUM:"
        '
        'txtIndexDate
        '
        Me.txtIndexDate.Location = New System.Drawing.Point(84, 196)
        Me.txtIndexDate.Name = "txtIndexDate"
        Me.txtIndexDate.Size = New System.Drawing.Size(288, 20)
        Me.txtIndexDate.TabIndex = 19
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(6, 199)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(60, 13)
        Me.Label5.TabIndex = 20
        Me.Label5.Text = "Index date:"
        '
        'txtDescription
        '
        Me.txtDescription.Location = New System.Drawing.Point(84, 101)
        Me.txtDescription.Multiline = True
        Me.txtDescription.Name = "txtDescription"
        Me.txtDescription.Size = New System.Drawing.Size(288, 89)
        Me.txtDescription.TabIndex = 17
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(6, 104)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(63, 13)
        Me.Label4.TabIndex = 18
        Me.Label4.Text = "Description:"
        '
        'txtTitle
        '
        Me.txtTitle.Location = New System.Drawing.Point(84, 75)
        Me.txtTitle.Name = "txtTitle"
        Me.txtTitle.Size = New System.Drawing.Size(288, 20)
        Me.txtTitle.TabIndex = 15
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(6, 78)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(30, 13)
        Me.Label3.TabIndex = 16
        Me.Label3.Text = "Title:"
        '
        'txtUrl
        '
        Me.txtUrl.Location = New System.Drawing.Point(84, 49)
        Me.txtUrl.Name = "txtUrl"
        Me.txtUrl.Size = New System.Drawing.Size(288, 20)
        Me.txtUrl.TabIndex = 13
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 52)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(34, 13)
        Me.Label2.TabIndex = 14
        Me.Label2.Text = "URIs:"
        '
        'txtProjectName
        '
        Me.txtProjectName.Location = New System.Drawing.Point(84, 23)
        Me.txtProjectName.Name = "txtProjectName"
        Me.txtProjectName.Size = New System.Drawing.Size(288, 20)
        Me.txtProjectName.TabIndex = 11
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 26)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(72, 13)
        Me.Label1.TabIndex = 12
        Me.Label1.Text = "Project name:"
        '
        'tpFullText
        '
        Me.tpFullText.Controls.Add(Me.rtbFullText)
        Me.tpFullText.Location = New System.Drawing.Point(4, 22)
        Me.tpFullText.Name = "tpFullText"
        Me.tpFullText.Size = New System.Drawing.Size(761, 469)
        Me.tpFullText.TabIndex = 2
        Me.tpFullText.Text = "Full text:"
        Me.tpFullText.UseVisualStyleBackColor = True
        '
        'rtbFullText
        '
        Me.rtbFullText.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rtbFullText.Location = New System.Drawing.Point(0, 0)
        Me.rtbFullText.Name = "rtbFullText"
        Me.rtbFullText.Size = New System.Drawing.Size(761, 469)
        Me.rtbFullText.TabIndex = 0
        Me.rtbFullText.Text = ""
        '
        'tpBrowser
        '
        Me.tpBrowser.Controls.Add(Me.wbMain)
        Me.tpBrowser.Location = New System.Drawing.Point(4, 22)
        Me.tpBrowser.Name = "tpBrowser"
        Me.tpBrowser.Size = New System.Drawing.Size(761, 469)
        Me.tpBrowser.TabIndex = 3
        Me.tpBrowser.Text = "Browser"
        Me.tpBrowser.UseVisualStyleBackColor = True
        '
        'wbMain
        '
        Me.wbMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.wbMain.Location = New System.Drawing.Point(0, 0)
        Me.wbMain.MinimumSize = New System.Drawing.Size(20, 20)
        Me.wbMain.Name = "wbMain"
        Me.wbMain.ScriptErrorsSuppressed = True
        Me.wbMain.Size = New System.Drawing.Size(761, 469)
        Me.wbMain.TabIndex = 0
        '
        'tpMeta
        '
        Me.tpMeta.Controls.Add(Me.lvMain)
        Me.tpMeta.Location = New System.Drawing.Point(4, 22)
        Me.tpMeta.Name = "tpMeta"
        Me.tpMeta.Padding = New System.Windows.Forms.Padding(3)
        Me.tpMeta.Size = New System.Drawing.Size(761, 469)
        Me.tpMeta.TabIndex = 1
        Me.tpMeta.Text = "Meta"
        Me.tpMeta.UseVisualStyleBackColor = True
        '
        'lvMain
        '
        Me.lvMain.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chName, Me.chValue})
        Me.lvMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvMain.Location = New System.Drawing.Point(3, 3)
        Me.lvMain.Name = "lvMain"
        Me.lvMain.Size = New System.Drawing.Size(755, 463)
        Me.lvMain.TabIndex = 0
        Me.lvMain.UseCompatibleStateImageBehavior = False
        Me.lvMain.View = System.Windows.Forms.View.Details
        '
        'chName
        '
        Me.chName.Text = "Name"
        Me.chName.Width = 180
        '
        'chValue
        '
        Me.chValue.Text = "Value"
        Me.chValue.Width = 240
        '
        'tpHTML
        '
        Me.tpHTML.Controls.Add(Me.rtbHTML)
        Me.tpHTML.Cursor = System.Windows.Forms.Cursors.Default
        Me.tpHTML.Location = New System.Drawing.Point(4, 22)
        Me.tpHTML.Name = "tpHTML"
        Me.tpHTML.Size = New System.Drawing.Size(761, 469)
        Me.tpHTML.TabIndex = 4
        Me.tpHTML.Text = "HTML"
        Me.tpHTML.UseVisualStyleBackColor = True
        '
        'rtbHTML
        '
        Me.rtbHTML.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rtbHTML.Location = New System.Drawing.Point(0, 0)
        Me.rtbHTML.Name = "rtbHTML"
        Me.rtbHTML.Size = New System.Drawing.Size(761, 469)
        Me.rtbHTML.TabIndex = 1
        Me.rtbHTML.Text = ""
        '
        'btnOK
        '
        Me.btnOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnOK.Location = New System.Drawing.Point(621, 533)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 1
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(702, 533)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 2
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'wbFullText
        '
        Me.wbFullText.Location = New System.Drawing.Point(378, 23)
        Me.wbFullText.MinimumSize = New System.Drawing.Size(20, 20)
        Me.wbFullText.Name = "wbFullText"
        Me.wbFullText.ScriptErrorsSuppressed = True
        Me.wbFullText.Size = New System.Drawing.Size(377, 400)
        Me.wbFullText.TabIndex = 41
        '
        'frmEditLink
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(793, 568)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.tcMain)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmEditLink"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Edit Links"
        Me.tcMain.ResumeLayout(False)
        Me.tpLinks.ResumeLayout(False)
        Me.tpLinks.PerformLayout()
        Me.tpFullText.ResumeLayout(False)
        Me.tpBrowser.ResumeLayout(False)
        Me.tpMeta.ResumeLayout(False)
        Me.tpHTML.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tcMain As System.Windows.Forms.TabControl
    Friend WithEvents tpLinks As System.Windows.Forms.TabPage
    Friend WithEvents tpMeta As System.Windows.Forms.TabPage
    Friend WithEvents txtOutLinks As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtInLinks As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtStatusCode As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtContentType As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtLevel As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtMD5SUM As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtIndexDate As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtDescription As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtTitle As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtUrl As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtProjectName As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents tpFullText As System.Windows.Forms.TabPage
    Friend WithEvents tpBrowser As System.Windows.Forms.TabPage
    Friend WithEvents chkIsCrawl As System.Windows.Forms.CheckBox
    Friend WithEvents lvMain As System.Windows.Forms.ListView
    Friend WithEvents chName As System.Windows.Forms.ColumnHeader
    Friend WithEvents chValue As System.Windows.Forms.ColumnHeader
    Friend WithEvents rtbFullText As System.Windows.Forms.RichTextBox
    Friend WithEvents wbMain As System.Windows.Forms.WebBrowser
    Friend WithEvents txtSize As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtStatus As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents tpHTML As System.Windows.Forms.TabPage
    Friend WithEvents rtbHTML As System.Windows.Forms.RichTextBox
    Friend WithEvents btnAnalize As System.Windows.Forms.Button
    Friend WithEvents wbFullText As System.Windows.Forms.WebBrowser
End Class
