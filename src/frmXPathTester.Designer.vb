<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmXPathTester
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
        Me.ssMain = New System.Windows.Forms.StatusStrip()
        Me.tsMain = New System.Windows.Forms.ToolStrip()
        Me.tlpMain = New System.Windows.Forms.TableLayoutPanel()
        Me.rtbHtml = New System.Windows.Forms.RichTextBox()
        Me.wbMain = New System.Windows.Forms.WebBrowser()
        Me.rtbText = New System.Windows.Forms.RichTextBox()
        Me.pnMain = New System.Windows.Forms.Panel()
        Me.btnRun = New System.Windows.Forms.Button()
        Me.txtFullText = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtDescription = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtTitle = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.tlpMain.SuspendLayout()
        Me.pnMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'ssMain
        '
        Me.ssMain.Location = New System.Drawing.Point(0, 407)
        Me.ssMain.Name = "ssMain"
        Me.ssMain.Size = New System.Drawing.Size(736, 22)
        Me.ssMain.TabIndex = 0
        Me.ssMain.Text = "StatusStrip1"
        '
        'tsMain
        '
        Me.tsMain.Location = New System.Drawing.Point(0, 0)
        Me.tsMain.Name = "tsMain"
        Me.tsMain.Size = New System.Drawing.Size(736, 25)
        Me.tsMain.TabIndex = 1
        Me.tsMain.Text = "ToolStrip1"
        '
        'tlpMain
        '
        Me.tlpMain.ColumnCount = 2
        Me.tlpMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpMain.Controls.Add(Me.rtbHtml, 0, 0)
        Me.tlpMain.Controls.Add(Me.wbMain, 1, 0)
        Me.tlpMain.Controls.Add(Me.rtbText, 1, 1)
        Me.tlpMain.Controls.Add(Me.pnMain, 0, 1)
        Me.tlpMain.Location = New System.Drawing.Point(28, 51)
        Me.tlpMain.Name = "tlpMain"
        Me.tlpMain.RowCount = 2
        Me.tlpMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpMain.Size = New System.Drawing.Size(637, 315)
        Me.tlpMain.TabIndex = 2
        '
        'rtbHtml
        '
        Me.rtbHtml.Location = New System.Drawing.Point(3, 3)
        Me.rtbHtml.Name = "rtbHtml"
        Me.rtbHtml.Size = New System.Drawing.Size(100, 96)
        Me.rtbHtml.TabIndex = 0
        Me.rtbHtml.Text = ""
        '
        'wbMain
        '
        Me.wbMain.Location = New System.Drawing.Point(321, 3)
        Me.wbMain.MinimumSize = New System.Drawing.Size(20, 20)
        Me.wbMain.Name = "wbMain"
        Me.wbMain.Size = New System.Drawing.Size(250, 151)
        Me.wbMain.TabIndex = 1
        '
        'rtbText
        '
        Me.rtbText.Location = New System.Drawing.Point(321, 160)
        Me.rtbText.Name = "rtbText"
        Me.rtbText.Size = New System.Drawing.Size(100, 96)
        Me.rtbText.TabIndex = 2
        Me.rtbText.Text = ""
        '
        'pnMain
        '
        Me.pnMain.Controls.Add(Me.btnRun)
        Me.pnMain.Controls.Add(Me.txtFullText)
        Me.pnMain.Controls.Add(Me.Label3)
        Me.pnMain.Controls.Add(Me.txtDescription)
        Me.pnMain.Controls.Add(Me.Label2)
        Me.pnMain.Controls.Add(Me.txtTitle)
        Me.pnMain.Controls.Add(Me.Label1)
        Me.pnMain.Location = New System.Drawing.Point(3, 160)
        Me.pnMain.Name = "pnMain"
        Me.pnMain.Size = New System.Drawing.Size(295, 138)
        Me.pnMain.TabIndex = 3
        '
        'btnRun
        '
        Me.btnRun.Location = New System.Drawing.Point(209, 97)
        Me.btnRun.Name = "btnRun"
        Me.btnRun.Size = New System.Drawing.Size(75, 23)
        Me.btnRun.TabIndex = 6
        Me.btnRun.Text = "Run"
        Me.btnRun.UseVisualStyleBackColor = True
        '
        'txtFullText
        '
        Me.txtFullText.Location = New System.Drawing.Point(72, 70)
        Me.txtFullText.Name = "txtFullText"
        Me.txtFullText.Size = New System.Drawing.Size(207, 20)
        Me.txtFullText.TabIndex = 5
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(3, 73)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(46, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Full text:"
        '
        'txtDescription
        '
        Me.txtDescription.Location = New System.Drawing.Point(72, 44)
        Me.txtDescription.Name = "txtDescription"
        Me.txtDescription.Size = New System.Drawing.Size(207, 20)
        Me.txtDescription.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(3, 47)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(63, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Description:"
        '
        'txtTitle
        '
        Me.txtTitle.Location = New System.Drawing.Point(72, 18)
        Me.txtTitle.Name = "txtTitle"
        Me.txtTitle.Size = New System.Drawing.Size(207, 20)
        Me.txtTitle.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(3, 21)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(30, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Title:"
        '
        'frmXPathTester
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(736, 429)
        Me.Controls.Add(Me.tlpMain)
        Me.Controls.Add(Me.tsMain)
        Me.Controls.Add(Me.ssMain)
        Me.Name = "frmXPathTester"
        Me.Text = "xPath Tester"
        Me.tlpMain.ResumeLayout(False)
        Me.pnMain.ResumeLayout(False)
        Me.pnMain.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ssMain As System.Windows.Forms.StatusStrip
    Friend WithEvents tsMain As System.Windows.Forms.ToolStrip
    Friend WithEvents tlpMain As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents rtbHtml As System.Windows.Forms.RichTextBox
    Friend WithEvents wbMain As System.Windows.Forms.WebBrowser
    Friend WithEvents rtbText As System.Windows.Forms.RichTextBox
    Friend WithEvents pnMain As System.Windows.Forms.Panel
    Friend WithEvents txtDescription As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtTitle As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnRun As System.Windows.Forms.Button
    Friend WithEvents txtFullText As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
End Class
