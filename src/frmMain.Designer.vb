<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.msMain = New System.Windows.Forms.MenuStrip()
        Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuNewProject = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuOpenProject = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuStartProject = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuBrowseLinks = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRefresh = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuEmptyProject = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDeleteProject = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuSettings = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuLog = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuLogShowProcess = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuLogSaveToLogFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTools = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuWebBrowser = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuElementInspector = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuXPathTester = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsMain = New System.Windows.Forms.ToolStrip()
        Me.tsbNew = New System.Windows.Forms.ToolStripButton()
        Me.tsbStart = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbBrowse = New System.Windows.Forms.ToolStripButton()
        Me.ssMain = New System.Windows.Forms.StatusStrip()
        Me.tssText = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lvMain = New System.Windows.Forms.ListView()
        Me.Context = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cntNewProject = New System.Windows.Forms.ToolStripMenuItem()
        Me.cntOpenProject = New System.Windows.Forms.ToolStripMenuItem()
        Me.cntStarCrawl = New System.Windows.Forms.ToolStripMenuItem()
        Me.cntBrowse = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.cntEmptyProject = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.cntDeleteProject = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.cntRefresh = New System.Windows.Forms.ToolStripMenuItem()
        Me.msMain.SuspendLayout()
        Me.tsMain.SuspendLayout()
        Me.ssMain.SuspendLayout()
        Me.Context.SuspendLayout()
        Me.SuspendLayout()
        '
        'msMain
        '
        Me.msMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile, Me.mnuTools})
        Me.msMain.Location = New System.Drawing.Point(0, 0)
        Me.msMain.Name = "msMain"
        Me.msMain.Size = New System.Drawing.Size(799, 24)
        Me.msMain.TabIndex = 0
        Me.msMain.Text = "MenuStrip1"
        '
        'mnuFile
        '
        Me.mnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuNewProject, Me.mnuOpenProject, Me.mnuStartProject, Me.mnuBrowseLinks, Me.mnuRefresh, Me.ToolStripSeparator9, Me.mnuEmptyProject, Me.mnuDeleteProject, Me.ToolStripSeparator1, Me.mnuSettings, Me.ToolStripSeparator8, Me.mnuLog, Me.ToolStripSeparator3, Me.mnuExit})
        Me.mnuFile.Name = "mnuFile"
        Me.mnuFile.Size = New System.Drawing.Size(37, 20)
        Me.mnuFile.Text = "&File"
        '
        'mnuTools
        '
        Me.mnuTools.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuWebBrowser, Me.mnuElementInspector, Me.mnuXPathTester})
        Me.mnuTools.Name = "mnuTools"
        Me.mnuTools.Size = New System.Drawing.Size(48, 20)
        Me.mnuTools.Text = "&Tools"
        '
        'mnuWebBrowser
        '
        Me.mnuWebBrowser.Name = "mnuWebBrowser"
        Me.mnuWebBrowser.Size = New System.Drawing.Size(190, 22)
        Me.mnuWebBrowser.Text = "&Web Browser"
        '
        'mnuElementInspector
        '
        Me.mnuElementInspector.Name = "mnuElementInspector"
        Me.mnuElementInspector.Size = New System.Drawing.Size(190, 22)
        Me.mnuElementInspector.Text = "&Element Inspector"
        '
        'mnuXPathTester
        '
        Me.mnuXPathTester.Name = "mnuXPathTester"
        Me.mnuXPathTester.Size = New System.Drawing.Size(190, 22)
        Me.mnuXPathTester.Text = "&XPath Tester"
        '
        'mnuNewProject
        '
        Me.mnuNewProject.Name = "mnuNewProject"
        Me.mnuNewProject.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.mnuNewProject.Size = New System.Drawing.Size(190, 22)
        Me.mnuNewProject.Text = "&New Project..."
        '
        'mnuOpenProject
        '
        Me.mnuOpenProject.Enabled = False
        Me.mnuOpenProject.Name = "mnuOpenProject"
        Me.mnuOpenProject.ShortcutKeys = System.Windows.Forms.Keys.F2
        Me.mnuOpenProject.Size = New System.Drawing.Size(190, 22)
        Me.mnuOpenProject.Text = "&Edit Project..."
        '
        'mnuStartProject
        '
        Me.mnuStartProject.Enabled = False
        Me.mnuStartProject.Name = "mnuStartProject"
        Me.mnuStartProject.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.mnuStartProject.Size = New System.Drawing.Size(190, 22)
        Me.mnuStartProject.Text = "&Open Project"
        '
        'mnuBrowseLinks
        '
        Me.mnuBrowseLinks.Name = "mnuBrowseLinks"
        Me.mnuBrowseLinks.ShortcutKeys = System.Windows.Forms.Keys.F3
        Me.mnuBrowseLinks.Size = New System.Drawing.Size(190, 22)
        Me.mnuBrowseLinks.Text = "Browse Links"
        '
        'mnuRefresh
        '
        Me.mnuRefresh.Name = "mnuRefresh"
        Me.mnuRefresh.ShortcutKeys = System.Windows.Forms.Keys.F5
        Me.mnuRefresh.Size = New System.Drawing.Size(190, 22)
        Me.mnuRefresh.Text = "&Refresh"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(187, 6)
        '
        'mnuEmptyProject
        '
        Me.mnuEmptyProject.Enabled = False
        Me.mnuEmptyProject.Name = "mnuEmptyProject"
        Me.mnuEmptyProject.Size = New System.Drawing.Size(190, 22)
        Me.mnuEmptyProject.Text = "Empty Project"
        '
        'mnuDeleteProject
        '
        Me.mnuDeleteProject.Enabled = False
        Me.mnuDeleteProject.Name = "mnuDeleteProject"
        Me.mnuDeleteProject.Size = New System.Drawing.Size(190, 22)
        Me.mnuDeleteProject.Text = "Delete Project"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(187, 6)
        '
        'mnuSettings
        '
        Me.mnuSettings.Name = "mnuSettings"
        Me.mnuSettings.Size = New System.Drawing.Size(190, 22)
        Me.mnuSettings.Text = "Settings..."
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(187, 6)
        '
        'mnuLog
        '
        Me.mnuLog.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuLogShowProcess, Me.mnuLogSaveToLogFile})
        Me.mnuLog.Name = "mnuLog"
        Me.mnuLog.Size = New System.Drawing.Size(190, 22)
        Me.mnuLog.Text = "Log"
        '
        'mnuLogShowProcess
        '
        Me.mnuLogShowProcess.Checked = True
        Me.mnuLogShowProcess.CheckState = System.Windows.Forms.CheckState.Checked
        Me.mnuLogShowProcess.Name = "mnuLogShowProcess"
        Me.mnuLogShowProcess.Size = New System.Drawing.Size(156, 22)
        Me.mnuLogShowProcess.Text = "Show &Process"
        '
        'mnuLogSaveToLogFile
        '
        Me.mnuLogSaveToLogFile.Name = "mnuLogSaveToLogFile"
        Me.mnuLogSaveToLogFile.Size = New System.Drawing.Size(156, 22)
        Me.mnuLogSaveToLogFile.Text = "Save to &Log File"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(187, 6)
        '
        'mnuExit
        '
        Me.mnuExit.Name = "mnuExit"
        Me.mnuExit.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.F4), System.Windows.Forms.Keys)
        Me.mnuExit.Size = New System.Drawing.Size(190, 22)
        Me.mnuExit.Text = "E&xit"
        '
        'tsMain
        '
        Me.tsMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbNew, Me.tsbStart, Me.ToolStripSeparator4, Me.tsbBrowse})
        Me.tsMain.Location = New System.Drawing.Point(0, 24)
        Me.tsMain.Name = "tsMain"
        Me.tsMain.Size = New System.Drawing.Size(799, 70)
        Me.tsMain.TabIndex = 1
        Me.tsMain.Text = "ToolStrip1"
        '
        'tsbNew
        '
        Me.tsbNew.Image = My.Resources.Resources.Page
        Me.tsbNew.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbNew.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbNew.Name = "tsbNew"
        Me.tsbNew.Size = New System.Drawing.Size(52, 67)
        Me.tsbNew.Text = "New"
        Me.tsbNew.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsbStart
        '
        Me.tsbStart.Enabled = False
        Me.tsbStart.Image = My.Resources.Resources.Folder
        Me.tsbStart.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbStart.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbStart.Name = "tsbStart"
        Me.tsbStart.Size = New System.Drawing.Size(52, 67)
        Me.tsbStart.Text = "Open"
        Me.tsbStart.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 70)
        '
        'tsbBrowse
        '
        Me.tsbBrowse.Image = My.Resources.Resources.Search
        Me.tsbBrowse.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbBrowse.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbBrowse.Name = "tsbBrowse"
        Me.tsbBrowse.Size = New System.Drawing.Size(79, 67)
        Me.tsbBrowse.Text = "Browse Links"
        Me.tsbBrowse.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ssMain
        '
        Me.ssMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tssText})
        Me.ssMain.Location = New System.Drawing.Point(0, 384)
        Me.ssMain.Name = "ssMain"
        Me.ssMain.Size = New System.Drawing.Size(799, 22)
        Me.ssMain.TabIndex = 2
        Me.ssMain.Text = "StatusStrip1"
        '
        'tssText
        '
        Me.tssText.Name = "tssText"
        Me.tssText.Size = New System.Drawing.Size(784, 17)
        Me.tssText.Spring = True
        Me.tssText.Text = "Ready"
        Me.tssText.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lvMain
        '
        Me.lvMain.FullRowSelect = True
        Me.lvMain.Location = New System.Drawing.Point(12, 97)
        Me.lvMain.Name = "lvMain"
        Me.lvMain.Size = New System.Drawing.Size(433, 239)
        Me.lvMain.TabIndex = 3
        Me.lvMain.UseCompatibleStateImageBehavior = False
        '
        'Context
        '
        Me.Context.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cntNewProject, Me.cntOpenProject, Me.cntStarCrawl, Me.cntBrowse, Me.ToolStripSeparator5, Me.cntEmptyProject, Me.ToolStripSeparator7, Me.cntDeleteProject, Me.ToolStripSeparator6, Me.cntRefresh})
        Me.Context.Name = "Context"
        Me.Context.Size = New System.Drawing.Size(149, 176)
        '
        'cntNewProject
        '
        Me.cntNewProject.Name = "cntNewProject"
        Me.cntNewProject.Size = New System.Drawing.Size(148, 22)
        Me.cntNewProject.Text = "&New Project"
        '
        'cntOpenProject
        '
        Me.cntOpenProject.Name = "cntOpenProject"
        Me.cntOpenProject.Size = New System.Drawing.Size(148, 22)
        Me.cntOpenProject.Text = "&Edit Project"
        '
        'cntStarCrawl
        '
        Me.cntStarCrawl.Name = "cntStarCrawl"
        Me.cntStarCrawl.Size = New System.Drawing.Size(148, 22)
        Me.cntStarCrawl.Text = "&Open Crawl"
        '
        'cntBrowse
        '
        Me.cntBrowse.Name = "cntBrowse"
        Me.cntBrowse.Size = New System.Drawing.Size(148, 22)
        Me.cntBrowse.Text = "&Browse"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(145, 6)
        '
        'cntEmptyProject
        '
        Me.cntEmptyProject.Name = "cntEmptyProject"
        Me.cntEmptyProject.Size = New System.Drawing.Size(148, 22)
        Me.cntEmptyProject.Text = "&Empty Project"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(145, 6)
        '
        'cntDeleteProject
        '
        Me.cntDeleteProject.Name = "cntDeleteProject"
        Me.cntDeleteProject.Size = New System.Drawing.Size(148, 22)
        Me.cntDeleteProject.Text = "&Delete Project"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(145, 6)
        '
        'cntRefresh
        '
        Me.cntRefresh.Name = "cntRefresh"
        Me.cntRefresh.Size = New System.Drawing.Size(148, 22)
        Me.cntRefresh.Text = "&Refersh"
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(799, 406)
        Me.Controls.Add(Me.lvMain)
        Me.Controls.Add(Me.ssMain)
        Me.Controls.Add(Me.tsMain)
        Me.Controls.Add(Me.msMain)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.msMain
        Me.Name = "frmMain"
        Me.Text = "Raltavel"
        Me.msMain.ResumeLayout(False)
        Me.msMain.PerformLayout()
        Me.tsMain.ResumeLayout(False)
        Me.tsMain.PerformLayout()
        Me.ssMain.ResumeLayout(False)
        Me.ssMain.PerformLayout()
        Me.Context.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents msMain As System.Windows.Forms.MenuStrip
    Friend WithEvents mnuFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuNewProject As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuOpenProject As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsMain As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbNew As System.Windows.Forms.ToolStripButton
    Friend WithEvents ssMain As System.Windows.Forms.StatusStrip
    Friend WithEvents tssText As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lvMain As System.Windows.Forms.ListView
    Friend WithEvents mnuRefresh As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbStart As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbBrowse As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Context As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents cntNewProject As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cntOpenProject As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cntStarCrawl As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cntDeleteProject As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cntRefresh As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cntBrowse As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cntEmptyProject As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuLog As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuLogShowProcess As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuLogSaveToLogFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuStartProject As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuBrowseLinks As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuEmptyProject As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDeleteProject As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSettings As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTools As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuWebBrowser As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuElementInspector As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuXPathTester As System.Windows.Forms.ToolStripMenuItem

End Class
