<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmElement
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmElement))
        Me.tsMain = New System.Windows.Forms.ToolStrip()
        Me.tsbBack = New System.Windows.Forms.ToolStripButton()
        Me.tsbForward = New System.Windows.Forms.ToolStripButton()
        Me.tsbRefresh = New System.Windows.Forms.ToolStripButton()
        Me.tsbRefreshText = New System.Windows.Forms.ToolStripButton()
        Me.tss1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbCode = New System.Windows.Forms.ToolStripButton()
        Me.tsbText = New System.Windows.Forms.ToolStripButton()
        Me.tsbFormat = New System.Windows.Forms.ToolStripButton()
        Me.txtAddress = New System.Windows.Forms.ToolStripTextBox()
        Me.tsbMenu = New System.Windows.Forms.ToolStripDropDownButton()
        Me.mnuAddProperties = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRunxPath = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuGetContent = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.scMain = New System.Windows.Forms.SplitContainer()
        Me.scHeader = New System.Windows.Forms.SplitContainer()
        Me.wbMain = New System.Windows.Forms.WebBrowser()
        Me.cntWebBrowser = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuLink = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuImage = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuViewSource = New System.Windows.Forms.ToolStripMenuItem()
        Me.lvMain = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.scElement = New System.Windows.Forms.SplitContainer()
        Me.rtbMain = New System.Windows.Forms.RichTextBox()
        Me.rtbAttribute = New System.Windows.Forms.RichTextBox()
        Me.ssMain = New System.Windows.Forms.StatusStrip()
        Me.tssText = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tspbMain = New System.Windows.Forms.ToolStripProgressBar()
        Me.tsMain.SuspendLayout()
        CType(Me.scMain,System.ComponentModel.ISupportInitialize).BeginInit
        Me.scMain.Panel1.SuspendLayout
        Me.scMain.Panel2.SuspendLayout
        Me.scMain.SuspendLayout
        CType(Me.scHeader,System.ComponentModel.ISupportInitialize).BeginInit
        Me.scHeader.Panel1.SuspendLayout
        Me.scHeader.Panel2.SuspendLayout
        Me.scHeader.SuspendLayout
        Me.cntWebBrowser.SuspendLayout
        CType(Me.scElement,System.ComponentModel.ISupportInitialize).BeginInit
        Me.scElement.Panel1.SuspendLayout
        Me.scElement.Panel2.SuspendLayout
        Me.scElement.SuspendLayout
        Me.ssMain.SuspendLayout
        Me.SuspendLayout
        '
        'tsMain
        '
        Me.tsMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbBack, Me.tsbForward, Me.tsbRefresh, Me.tsbRefreshText, Me.tss1, Me.tsbCode, Me.tsbText, Me.tsbFormat, Me.txtAddress, Me.tsbMenu})
        Me.tsMain.Location = New System.Drawing.Point(0, 0)
        Me.tsMain.Name = "tsMain"
        Me.tsMain.Size = New System.Drawing.Size(674, 25)
        Me.tsMain.TabIndex = 0
        Me.tsMain.Text = "ToolStrip1"
        '
        'tsbBack
        '
        Me.tsbBack.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbBack.Enabled = false
        Me.tsbBack.Image = CType(resources.GetObject("tsbBack.Image"),System.Drawing.Image)
        Me.tsbBack.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbBack.Name = "tsbBack"
        Me.tsbBack.Size = New System.Drawing.Size(23, 22)
        Me.tsbBack.Text = "Back"
        '
        'tsbForward
        '
        Me.tsbForward.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbForward.Enabled = false
        Me.tsbForward.Image = CType(resources.GetObject("tsbForward.Image"),System.Drawing.Image)
        Me.tsbForward.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbForward.Name = "tsbForward"
        Me.tsbForward.Size = New System.Drawing.Size(23, 22)
        Me.tsbForward.Text = "Forward"
        '
        'tsbRefresh
        '
        Me.tsbRefresh.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbRefresh.Image = CType(resources.GetObject("tsbRefresh.Image"),System.Drawing.Image)
        Me.tsbRefresh.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbRefresh.Name = "tsbRefresh"
        Me.tsbRefresh.Size = New System.Drawing.Size(23, 22)
        Me.tsbRefresh.Text = "Refresh"
        '
        'tsbRefreshText
        '
        Me.tsbRefreshText.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbRefreshText.Image = CType(resources.GetObject("tsbRefreshText.Image"),System.Drawing.Image)
        Me.tsbRefreshText.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbRefreshText.Name = "tsbRefreshText"
        Me.tsbRefreshText.Size = New System.Drawing.Size(23, 22)
        Me.tsbRefreshText.Text = "Refresh HTML"
        '
        'tss1
        '
        Me.tss1.Name = "tss1"
        Me.tss1.Size = New System.Drawing.Size(6, 25)
        '
        'tsbCode
        '
        Me.tsbCode.Checked = true
        Me.tsbCode.CheckState = System.Windows.Forms.CheckState.Checked
        Me.tsbCode.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbCode.Image = CType(resources.GetObject("tsbCode.Image"),System.Drawing.Image)
        Me.tsbCode.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbCode.Name = "tsbCode"
        Me.tsbCode.Size = New System.Drawing.Size(23, 22)
        Me.tsbCode.Text = "Code"
        '
        'tsbText
        '
        Me.tsbText.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbText.Image = CType(resources.GetObject("tsbText.Image"),System.Drawing.Image)
        Me.tsbText.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbText.Name = "tsbText"
        Me.tsbText.Size = New System.Drawing.Size(23, 22)
        Me.tsbText.Text = "Text"
        '
        'tsbFormat
        '
        Me.tsbFormat.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbFormat.Image = CType(resources.GetObject("tsbFormat.Image"),System.Drawing.Image)
        Me.tsbFormat.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbFormat.Name = "tsbFormat"
        Me.tsbFormat.Size = New System.Drawing.Size(23, 22)
        Me.tsbFormat.Text = "Formated"
        '
        'txtAddress
        '
        Me.txtAddress.Name = "txtAddress"
        Me.txtAddress.Size = New System.Drawing.Size(200, 25)
        Me.txtAddress.Text = "localhost/level"
        '
        'tsbMenu
        '
        Me.tsbMenu.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbMenu.AutoToolTip = false
        Me.tsbMenu.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuAddProperties, Me.mnuRunxPath, Me.ToolStripSeparator2, Me.mnuGetContent, Me.ToolStripSeparator1, Me.mnuExit})
        Me.tsbMenu.Image = CType(resources.GetObject("tsbMenu.Image"),System.Drawing.Image)
        Me.tsbMenu.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbMenu.Name = "tsbMenu"
        Me.tsbMenu.Size = New System.Drawing.Size(29, 22)
        Me.tsbMenu.Text = "Menu"
        '
        'mnuAddProperties
        '
        Me.mnuAddProperties.Name = "mnuAddProperties"
        Me.mnuAddProperties.ShortcutKeys = System.Windows.Forms.Keys.F2
        Me.mnuAddProperties.Size = New System.Drawing.Size(171, 22)
        Me.mnuAddProperties.Text = "Add &Properties"
        '
        'mnuRunxPath
        '
        Me.mnuRunxPath.Name = "mnuRunxPath"
        Me.mnuRunxPath.ShortcutKeys = System.Windows.Forms.Keys.F5
        Me.mnuRunxPath.Size = New System.Drawing.Size(171, 22)
        Me.mnuRunxPath.Text = "&Run xPath"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(168, 6)
        '
        'mnuGetContent
        '
        Me.mnuGetContent.Name = "mnuGetContent"
        Me.mnuGetContent.Size = New System.Drawing.Size(171, 22)
        Me.mnuGetContent.Text = "Get &Content"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(168, 6)
        '
        'mnuExit
        '
        Me.mnuExit.Name = "mnuExit"
        Me.mnuExit.Size = New System.Drawing.Size(171, 22)
        Me.mnuExit.Text = "&Exit"
        '
        'scMain
        '
        Me.scMain.Location = New System.Drawing.Point(25, 28)
        Me.scMain.Name = "scMain"
        Me.scMain.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'scMain.Panel1
        '
        Me.scMain.Panel1.Controls.Add(Me.scHeader)
        '
        'scMain.Panel2
        '
        Me.scMain.Panel2.Controls.Add(Me.scElement)
        Me.scMain.Size = New System.Drawing.Size(577, 348)
        Me.scMain.SplitterDistance = 200
        Me.scMain.TabIndex = 1
        '
        'scHeader
        '
        Me.scHeader.Location = New System.Drawing.Point(24, 13)
        Me.scHeader.Name = "scHeader"
        '
        'scHeader.Panel1
        '
        Me.scHeader.Panel1.Controls.Add(Me.wbMain)
        '
        'scHeader.Panel2
        '
        Me.scHeader.Panel2.Controls.Add(Me.lvMain)
        Me.scHeader.Size = New System.Drawing.Size(483, 166)
        Me.scHeader.SplitterDistance = 375
        Me.scHeader.TabIndex = 1
        '
        'wbMain
        '
        Me.wbMain.ContextMenuStrip = Me.cntWebBrowser
        Me.wbMain.IsWebBrowserContextMenuEnabled = false
        Me.wbMain.Location = New System.Drawing.Point(21, 35)
        Me.wbMain.MinimumSize = New System.Drawing.Size(20, 20)
        Me.wbMain.Name = "wbMain"
        Me.wbMain.ScriptErrorsSuppressed = true
        Me.wbMain.Size = New System.Drawing.Size(101, 102)
        Me.wbMain.TabIndex = 1
        '
        'cntWebBrowser
        '
        Me.cntWebBrowser.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuLink, Me.mnuImage, Me.mnuViewSource})
        Me.cntWebBrowser.Name = "cntWebBrowser"
        Me.cntWebBrowser.Size = New System.Drawing.Size(139, 70)
        '
        'mnuLink
        '
        Me.mnuLink.Name = "mnuLink"
        Me.mnuLink.Size = New System.Drawing.Size(138, 22)
        Me.mnuLink.Text = "&Link"
        '
        'mnuImage
        '
        Me.mnuImage.Name = "mnuImage"
        Me.mnuImage.Size = New System.Drawing.Size(138, 22)
        Me.mnuImage.Text = "&Image"
        '
        'mnuViewSource
        '
        Me.mnuViewSource.Name = "mnuViewSource"
        Me.mnuViewSource.Size = New System.Drawing.Size(138, 22)
        Me.mnuViewSource.Text = "&View Source"
        '
        'lvMain
        '
        Me.lvMain.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2})
        Me.lvMain.FullRowSelect = true
        Me.lvMain.Location = New System.Drawing.Point(22, 18)
        Me.lvMain.Name = "lvMain"
        Me.lvMain.Size = New System.Drawing.Size(211, 127)
        Me.lvMain.TabIndex = 1
        Me.lvMain.UseCompatibleStateImageBehavior = false
        Me.lvMain.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Property"
        Me.ColumnHeader1.Width = 100
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Value"
        Me.ColumnHeader2.Width = 150
        '
        'scElement
        '
        Me.scElement.Dock = System.Windows.Forms.DockStyle.Fill
        Me.scElement.Location = New System.Drawing.Point(0, 0)
        Me.scElement.Name = "scElement"
        '
        'scElement.Panel1
        '
        Me.scElement.Panel1.Controls.Add(Me.rtbMain)
        Me.scElement.Panel1MinSize = 50
        '
        'scElement.Panel2
        '
        Me.scElement.Panel2.Controls.Add(Me.rtbAttribute)
        Me.scElement.Size = New System.Drawing.Size(577, 144)
        Me.scElement.SplitterDistance = 433
        Me.scElement.TabIndex = 0
        '
        'rtbMain
        '
        Me.rtbMain.Location = New System.Drawing.Point(12, 12)
        Me.rtbMain.Name = "rtbMain"
        Me.rtbMain.Size = New System.Drawing.Size(186, 112)
        Me.rtbMain.TabIndex = 0
        Me.rtbMain.Text = ""
        '
        'rtbAttribute
        '
        Me.rtbAttribute.Location = New System.Drawing.Point(35, 35)
        Me.rtbAttribute.Name = "rtbAttribute"
        Me.rtbAttribute.Size = New System.Drawing.Size(70, 89)
        Me.rtbAttribute.TabIndex = 1
        Me.rtbAttribute.Text = ""
        '
        'ssMain
        '
        Me.ssMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tssText, Me.tspbMain})
        Me.ssMain.Location = New System.Drawing.Point(0, 386)
        Me.ssMain.Name = "ssMain"
        Me.ssMain.Size = New System.Drawing.Size(674, 22)
        Me.ssMain.TabIndex = 2
        Me.ssMain.Text = "StatusStrip1"
        '
        'tssText
        '
        Me.tssText.Name = "tssText"
        Me.tssText.Size = New System.Drawing.Size(659, 17)
        Me.tssText.Spring = true
        Me.tssText.Text = "Ready"
        Me.tssText.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tspbMain
        '
        Me.tspbMain.Name = "tspbMain"
        Me.tspbMain.Size = New System.Drawing.Size(100, 16)
        Me.tspbMain.Visible = false
        '
        'frmElement
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 13!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(674, 408)
        Me.Controls.Add(Me.ssMain)
        Me.Controls.Add(Me.scMain)
        Me.Controls.Add(Me.tsMain)
        Me.Icon = CType(resources.GetObject("$this.Icon"),System.Drawing.Icon)
        Me.Name = "frmElement"
        Me.Text = "Inspect Element"
        Me.tsMain.ResumeLayout(false)
        Me.tsMain.PerformLayout
        Me.scMain.Panel1.ResumeLayout(false)
        Me.scMain.Panel2.ResumeLayout(false)
        CType(Me.scMain,System.ComponentModel.ISupportInitialize).EndInit
        Me.scMain.ResumeLayout(false)
        Me.scHeader.Panel1.ResumeLayout(false)
        Me.scHeader.Panel2.ResumeLayout(false)
        CType(Me.scHeader,System.ComponentModel.ISupportInitialize).EndInit
        Me.scHeader.ResumeLayout(false)
        Me.cntWebBrowser.ResumeLayout(false)
        Me.scElement.Panel1.ResumeLayout(false)
        Me.scElement.Panel2.ResumeLayout(false)
        CType(Me.scElement,System.ComponentModel.ISupportInitialize).EndInit
        Me.scElement.ResumeLayout(false)
        Me.ssMain.ResumeLayout(false)
        Me.ssMain.PerformLayout
        Me.ResumeLayout(false)
        Me.PerformLayout

End Sub
    Friend WithEvents tsMain As System.Windows.Forms.ToolStrip
    Friend WithEvents scMain As System.Windows.Forms.SplitContainer
    Friend WithEvents scElement As System.Windows.Forms.SplitContainer
    Friend WithEvents rtbMain As System.Windows.Forms.RichTextBox
    Friend WithEvents tsbBack As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbForward As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbRefresh As System.Windows.Forms.ToolStripButton
    Friend WithEvents txtAddress As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents tss1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbCode As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbText As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbFormat As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbRefreshText As System.Windows.Forms.ToolStripButton
    Friend WithEvents ssMain As System.Windows.Forms.StatusStrip
    Friend WithEvents tssText As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tspbMain As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents tsbMenu As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents mnuExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cntWebBrowser As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuLink As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuImage As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuViewSource As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents rtbAttribute As System.Windows.Forms.RichTextBox
    Friend WithEvents mnuGetContent As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents scHeader As System.Windows.Forms.SplitContainer
    Friend WithEvents wbMain As System.Windows.Forms.WebBrowser
    Friend WithEvents lvMain As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents mnuAddProperties As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuRunxPath As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
End Class
