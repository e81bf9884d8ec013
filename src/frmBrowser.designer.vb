<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBrowser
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmBrowser))
        Me.tsMain = New System.Windows.Forms.ToolStrip()
        Me.tsbBack = New System.Windows.Forms.ToolStripButton()
        Me.tsbForward = New System.Windows.Forms.ToolStripButton()
        Me.tsbRefresh = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbSource = New System.Windows.Forms.ToolStripButton()
        Me.tsbInfo = New System.Windows.Forms.ToolStripButton()
        Me.tsbAnalytics = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbURL = New System.Windows.Forms.ToolStripTextBox()
        Me.ssMain = New System.Windows.Forms.StatusStrip()
        Me.tssText = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tspbMain = New System.Windows.Forms.ToolStripProgressBar()
        Me.scMain = New System.Windows.Forms.SplitContainer()
        Me.wbMain = New System.Windows.Forms.WebBrowser()
        Me.scInfo = New System.Windows.Forms.SplitContainer()
        Me.rtbMain = New System.Windows.Forms.RichTextBox()
        Me.lvInfo = New System.Windows.Forms.ListView()
        Me.chProperty = New System.Windows.Forms.ColumnHeader()
        Me.chValue = New System.Windows.Forms.ColumnHeader()
        Me.tsMain.SuspendLayout()
        Me.ssMain.SuspendLayout()
        CType(Me.scMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.scMain.Panel1.SuspendLayout()
        Me.scMain.Panel2.SuspendLayout()
        Me.scMain.SuspendLayout()
        CType(Me.scInfo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.scInfo.Panel1.SuspendLayout()
        Me.scInfo.Panel2.SuspendLayout()
        Me.scInfo.SuspendLayout()
        Me.SuspendLayout()
        '
        'tsMain
        '
        Me.tsMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbBack, Me.tsbForward, Me.tsbRefresh, Me.ToolStripSeparator1, Me.tsbSource, Me.tsbInfo, Me.tsbAnalytics, Me.ToolStripSeparator2, Me.tsbURL})
        Me.tsMain.Location = New System.Drawing.Point(0, 0)
        Me.tsMain.Name = "tsMain"
        Me.tsMain.Size = New System.Drawing.Size(759, 55)
        Me.tsMain.TabIndex = 0
        Me.tsMain.Text = "ToolStrip1"
        '
        'tsbBack
        '
        Me.tsbBack.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbBack.Enabled = False
        Me.tsbBack.Image = CType(resources.GetObject("tsbBack.Image"), System.Drawing.Image)
        Me.tsbBack.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbBack.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbBack.Name = "tsbBack"
        Me.tsbBack.Size = New System.Drawing.Size(34, 52)
        Me.tsbBack.Text = "Back"
        '
        'tsbForward
        '
        Me.tsbForward.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbForward.Enabled = False
        Me.tsbForward.Image = CType(resources.GetObject("tsbForward.Image"), System.Drawing.Image)
        Me.tsbForward.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbForward.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbForward.Name = "tsbForward"
        Me.tsbForward.Size = New System.Drawing.Size(34, 52)
        Me.tsbForward.Text = "Forward"
        '
        'tsbRefresh
        '
        Me.tsbRefresh.Image = CType(resources.GetObject("tsbRefresh.Image"), System.Drawing.Image)
        Me.tsbRefresh.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbRefresh.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbRefresh.Name = "tsbRefresh"
        Me.tsbRefresh.Size = New System.Drawing.Size(80, 52)
        Me.tsbRefresh.Text = "Refresh"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 55)
        '
        'tsbSource
        '
        Me.tsbSource.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbSource.Image = CType(resources.GetObject("tsbSource.Image"), System.Drawing.Image)
        Me.tsbSource.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbSource.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSource.Name = "tsbSource"
        Me.tsbSource.Size = New System.Drawing.Size(34, 52)
        Me.tsbSource.Text = "Source"
        '
        'tsbInfo
        '
        Me.tsbInfo.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbInfo.Image = CType(resources.GetObject("tsbInfo.Image"), System.Drawing.Image)
        Me.tsbInfo.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbInfo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbInfo.Name = "tsbInfo"
        Me.tsbInfo.Size = New System.Drawing.Size(34, 52)
        Me.tsbInfo.Text = "Info"
        '
        'tsbAnalytics
        '
        Me.tsbAnalytics.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbAnalytics.Image = CType(resources.GetObject("tsbAnalytics.Image"), System.Drawing.Image)
        Me.tsbAnalytics.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbAnalytics.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbAnalytics.Name = "tsbAnalytics"
        Me.tsbAnalytics.Size = New System.Drawing.Size(52, 52)
        Me.tsbAnalytics.Text = "Analytics"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 55)
        '
        'tsbURL
        '
        Me.tsbURL.Name = "tsbURL"
        Me.tsbURL.Size = New System.Drawing.Size(200, 55)
        '
        'ssMain
        '
        Me.ssMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tssText, Me.tspbMain})
        Me.ssMain.Location = New System.Drawing.Point(0, 381)
        Me.ssMain.Name = "ssMain"
        Me.ssMain.Size = New System.Drawing.Size(759, 22)
        Me.ssMain.TabIndex = 1
        Me.ssMain.Text = "StatusStrip1"
        '
        'tssText
        '
        Me.tssText.Name = "tssText"
        Me.tssText.Size = New System.Drawing.Size(744, 17)
        Me.tssText.Spring = True
        Me.tssText.Text = "Ready"
        Me.tssText.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tspbMain
        '
        Me.tspbMain.Name = "tspbMain"
        Me.tspbMain.Size = New System.Drawing.Size(100, 16)
        Me.tspbMain.Visible = False
        '
        'scMain
        '
        Me.scMain.Location = New System.Drawing.Point(12, 53)
        Me.scMain.Name = "scMain"
        '
        'scMain.Panel1
        '
        Me.scMain.Panel1.Controls.Add(Me.wbMain)
        '
        'scMain.Panel2
        '
        Me.scMain.Panel2.Controls.Add(Me.scInfo)
        Me.scMain.Size = New System.Drawing.Size(563, 292)
        Me.scMain.SplitterDistance = 187
        Me.scMain.TabIndex = 2
        '
        'wbMain
        '
        Me.wbMain.Location = New System.Drawing.Point(14, 18)
        Me.wbMain.MinimumSize = New System.Drawing.Size(20, 20)
        Me.wbMain.Name = "wbMain"
        Me.wbMain.ScriptErrorsSuppressed = True
        Me.wbMain.Size = New System.Drawing.Size(152, 253)
        Me.wbMain.TabIndex = 0
        '
        'scInfo
        '
        Me.scInfo.Location = New System.Drawing.Point(32, 18)
        Me.scInfo.Name = "scInfo"
        '
        'scInfo.Panel1
        '
        Me.scInfo.Panel1.Controls.Add(Me.rtbMain)
        '
        'scInfo.Panel2
        '
        Me.scInfo.Panel2.Controls.Add(Me.lvInfo)
        Me.scInfo.Size = New System.Drawing.Size(321, 253)
        Me.scInfo.SplitterDistance = 135
        Me.scInfo.TabIndex = 0
        '
        'rtbMain
        '
        Me.rtbMain.Location = New System.Drawing.Point(21, 21)
        Me.rtbMain.Name = "rtbMain"
        Me.rtbMain.Size = New System.Drawing.Size(93, 208)
        Me.rtbMain.TabIndex = 1
        Me.rtbMain.Text = ""
        '
        'lvInfo
        '
        Me.lvInfo.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chProperty, Me.chValue})
        Me.lvInfo.Location = New System.Drawing.Point(24, 38)
        Me.lvInfo.Name = "lvInfo"
        Me.lvInfo.Size = New System.Drawing.Size(137, 165)
        Me.lvInfo.TabIndex = 0
        Me.lvInfo.UseCompatibleStateImageBehavior = False
        Me.lvInfo.View = System.Windows.Forms.View.Details
        '
        'chProperty
        '
        Me.chProperty.Text = "Property"
        Me.chProperty.Width = 100
        '
        'chValue
        '
        Me.chValue.Text = "Value"
        Me.chValue.Width = 400
        '
        'frmBrowser
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(759, 403)
        Me.Controls.Add(Me.scMain)
        Me.Controls.Add(Me.ssMain)
        Me.Controls.Add(Me.tsMain)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmBrowser"
        Me.Text = "Browser"
        Me.tsMain.ResumeLayout(False)
        Me.tsMain.PerformLayout()
        Me.ssMain.ResumeLayout(False)
        Me.ssMain.PerformLayout()
        Me.scMain.Panel1.ResumeLayout(False)
        Me.scMain.Panel2.ResumeLayout(False)
        CType(Me.scMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.scMain.ResumeLayout(False)
        Me.scInfo.Panel1.ResumeLayout(False)
        Me.scInfo.Panel2.ResumeLayout(False)
        CType(Me.scInfo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.scInfo.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tsMain As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbBack As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbForward As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbRefresh As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbURL As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents ssMain As System.Windows.Forms.StatusStrip
    Friend WithEvents tssText As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents scMain As System.Windows.Forms.SplitContainer
    Friend WithEvents wbMain As System.Windows.Forms.WebBrowser
    Friend WithEvents tsbSource As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbInfo As System.Windows.Forms.ToolStripButton
    Friend WithEvents scInfo As System.Windows.Forms.SplitContainer
    Friend WithEvents rtbMain As System.Windows.Forms.RichTextBox
    Friend WithEvents lvInfo As System.Windows.Forms.ListView
    Friend WithEvents chProperty As System.Windows.Forms.ColumnHeader
    Friend WithEvents chValue As System.Windows.Forms.ColumnHeader
    Friend WithEvents tspbMain As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents tsbAnalytics As System.Windows.Forms.ToolStripButton
End Class
