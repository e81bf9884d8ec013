<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBrowseRecord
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmBrowseRecord))
        Me.tsMain = New System.Windows.Forms.ToolStrip
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel
        Me.tscLimit = New System.Windows.Forms.ToolStripComboBox
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuSorting = New System.Windows.Forms.ToolStripDropDownButton
        Me.mnuFields = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFieldLinkId = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFieldUrl = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFieldTitle = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFieldIndexDate = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFieldLevel = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFieldCrawl = New System.Windows.Forms.ToolStripMenuItem
        Me.OrderByToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuOrderByAscending = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuOrderByDescending = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.tstSearch = New System.Windows.Forms.ToolStripTextBox
        Me.tsbRefresh = New System.Windows.Forms.ToolStripButton
        Me.ssMain = New System.Windows.Forms.StatusStrip
        Me.tssReady = New System.Windows.Forms.ToolStripStatusLabel
        Me.tssRecord = New System.Windows.Forms.ToolStripStatusLabel
        Me.lvMain = New System.Windows.Forms.ListView
        Me.Context = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cntEdit = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.cntDelete = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.cntRefresh = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuViewAsContent = New System.Windows.Forms.ToolStripMenuItem
        Me.tsMain.SuspendLayout()
        Me.ssMain.SuspendLayout()
        Me.Context.SuspendLayout()
        Me.SuspendLayout()
        '
        'tsMain
        '
        Me.tsMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel1, Me.tscLimit, Me.ToolStripSeparator1, Me.mnuSorting, Me.ToolStripSeparator2, Me.tstSearch, Me.tsbRefresh})
        Me.tsMain.Location = New System.Drawing.Point(0, 0)
        Me.tsMain.Name = "tsMain"
        Me.tsMain.Size = New System.Drawing.Size(693, 25)
        Me.tsMain.TabIndex = 0
        Me.tsMain.Text = "ToolStrip1"
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(37, 22)
        Me.ToolStripLabel1.Text = "Limit:"
        '
        'tscLimit
        '
        Me.tscLimit.AutoCompleteCustomSource.AddRange(New String() {"100", "1000", "10000", "100000", "1000000", "10000000", "100000000"})
        Me.tscLimit.Items.AddRange(New Object() {"100", "1000", "100000", "-1"})
        Me.tscLimit.Name = "tscLimit"
        Me.tscLimit.Size = New System.Drawing.Size(75, 25)
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'mnuSorting
        '
        Me.mnuSorting.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.mnuSorting.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFields, Me.OrderByToolStripMenuItem})
        Me.mnuSorting.Image = CType(resources.GetObject("mnuSorting.Image"), System.Drawing.Image)
        Me.mnuSorting.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnuSorting.Name = "mnuSorting"
        Me.mnuSorting.Size = New System.Drawing.Size(58, 22)
        Me.mnuSorting.Text = "Sorting"
        '
        'mnuFields
        '
        Me.mnuFields.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFieldLinkId, Me.mnuFieldUrl, Me.mnuFieldTitle, Me.mnuFieldIndexDate, Me.mnuFieldLevel, Me.mnuFieldCrawl})
        Me.mnuFields.Name = "mnuFields"
        Me.mnuFields.Size = New System.Drawing.Size(120, 22)
        Me.mnuFields.Text = "Fields"
        '
        'mnuFieldLinkId
        '
        Me.mnuFieldLinkId.Checked = True
        Me.mnuFieldLinkId.CheckState = System.Windows.Forms.CheckState.Checked
        Me.mnuFieldLinkId.Name = "mnuFieldLinkId"
        Me.mnuFieldLinkId.Size = New System.Drawing.Size(126, 22)
        Me.mnuFieldLinkId.Tag = "field"
        Me.mnuFieldLinkId.Text = "Link_Id"
        '
        'mnuFieldUrl
        '
        Me.mnuFieldUrl.Name = "mnuFieldUrl"
        Me.mnuFieldUrl.Size = New System.Drawing.Size(126, 22)
        Me.mnuFieldUrl.Tag = "field"
        Me.mnuFieldUrl.Text = "URL"
        '
        'mnuFieldTitle
        '
        Me.mnuFieldTitle.Name = "mnuFieldTitle"
        Me.mnuFieldTitle.Size = New System.Drawing.Size(126, 22)
        Me.mnuFieldTitle.Tag = "field"
        Me.mnuFieldTitle.Text = "Title"
        '
        'mnuFieldIndexDate
        '
        Me.mnuFieldIndexDate.Name = "mnuFieldIndexDate"
        Me.mnuFieldIndexDate.Size = New System.Drawing.Size(126, 22)
        Me.mnuFieldIndexDate.Tag = "field"
        Me.mnuFieldIndexDate.Text = "IndexDate"
        '
        'mnuFieldLevel
        '
        Me.mnuFieldLevel.Name = "mnuFieldLevel"
        Me.mnuFieldLevel.Size = New System.Drawing.Size(126, 22)
        Me.mnuFieldLevel.Tag = "field"
        Me.mnuFieldLevel.Text = "Level"
        '
        'mnuFieldCrawl
        '
        Me.mnuFieldCrawl.Name = "mnuFieldCrawl"
        Me.mnuFieldCrawl.Size = New System.Drawing.Size(126, 22)
        Me.mnuFieldCrawl.Tag = "field"
        Me.mnuFieldCrawl.Text = "Crawl"
        '
        'OrderByToolStripMenuItem
        '
        Me.OrderByToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuOrderByAscending, Me.mnuOrderByDescending})
        Me.OrderByToolStripMenuItem.Name = "OrderByToolStripMenuItem"
        Me.OrderByToolStripMenuItem.Size = New System.Drawing.Size(120, 22)
        Me.OrderByToolStripMenuItem.Text = "Order By"
        '
        'mnuOrderByAscending
        '
        Me.mnuOrderByAscending.Name = "mnuOrderByAscending"
        Me.mnuOrderByAscending.Size = New System.Drawing.Size(136, 22)
        Me.mnuOrderByAscending.Text = "Ascending"
        '
        'mnuOrderByDescending
        '
        Me.mnuOrderByDescending.Checked = True
        Me.mnuOrderByDescending.CheckState = System.Windows.Forms.CheckState.Checked
        Me.mnuOrderByDescending.Name = "mnuOrderByDescending"
        Me.mnuOrderByDescending.Size = New System.Drawing.Size(136, 22)
        Me.mnuOrderByDescending.Text = "Descending"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'tstSearch
        '
        Me.tstSearch.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tstSearch.Name = "tstSearch"
        Me.tstSearch.Size = New System.Drawing.Size(300, 25)
        Me.tstSearch.Text = "Search"
        '
        'tsbRefresh
        '
        Me.tsbRefresh.Image = My.Resources.Resources.old_view_refresh
        Me.tsbRefresh.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbRefresh.Name = "tsbRefresh"
        Me.tsbRefresh.Size = New System.Drawing.Size(66, 22)
        Me.tsbRefresh.Text = "Refresh"
        '
        'ssMain
        '
        Me.ssMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tssReady, Me.tssRecord})
        Me.ssMain.Location = New System.Drawing.Point(0, 327)
        Me.ssMain.Name = "ssMain"
        Me.ssMain.Size = New System.Drawing.Size(693, 22)
        Me.ssMain.TabIndex = 1
        Me.ssMain.Text = "StatusStrip1"
        '
        'tssReady
        '
        Me.tssReady.Name = "tssReady"
        Me.tssReady.Size = New System.Drawing.Size(629, 17)
        Me.tssReady.Spring = True
        Me.tssReady.Text = "Ready"
        Me.tssReady.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tssRecord
        '
        Me.tssRecord.Name = "tssRecord"
        Me.tssRecord.Size = New System.Drawing.Size(49, 17)
        Me.tssRecord.Text = "Records"
        '
        'lvMain
        '
        Me.lvMain.Location = New System.Drawing.Point(24, 96)
        Me.lvMain.Name = "lvMain"
        Me.lvMain.Size = New System.Drawing.Size(195, 151)
        Me.lvMain.TabIndex = 2
        Me.lvMain.UseCompatibleStateImageBehavior = False
        '
        'Context
        '
        Me.Context.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cntEdit, Me.mnuViewAsContent, Me.ToolStripSeparator3, Me.cntDelete, Me.ToolStripSeparator4, Me.cntRefresh})
        Me.Context.Name = "ContextMenuStrip1"
        Me.Context.Size = New System.Drawing.Size(160, 126)
        '
        'cntEdit
        '
        Me.cntEdit.Name = "cntEdit"
        Me.cntEdit.Size = New System.Drawing.Size(159, 22)
        Me.cntEdit.Text = "&Edit"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(156, 6)
        '
        'cntDelete
        '
        Me.cntDelete.Name = "cntDelete"
        Me.cntDelete.Size = New System.Drawing.Size(159, 22)
        Me.cntDelete.Text = "&Delete"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(156, 6)
        '
        'cntRefresh
        '
        Me.cntRefresh.Name = "cntRefresh"
        Me.cntRefresh.Size = New System.Drawing.Size(159, 22)
        Me.cntRefresh.Text = "&Refresh"
        '
        'mnuViewAsContent
        '
        Me.mnuViewAsContent.Name = "mnuViewAsContent"
        Me.mnuViewAsContent.Size = New System.Drawing.Size(159, 22)
        Me.mnuViewAsContent.Text = "View as &Content"
        '
        'frmBrowseRecord
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(693, 349)
        Me.Controls.Add(Me.lvMain)
        Me.Controls.Add(Me.ssMain)
        Me.Controls.Add(Me.tsMain)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmBrowseRecord"
        Me.Text = "Browse"
        Me.tsMain.ResumeLayout(False)
        Me.tsMain.PerformLayout()
        Me.ssMain.ResumeLayout(False)
        Me.ssMain.PerformLayout()
        Me.Context.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tsMain As System.Windows.Forms.ToolStrip
    Friend WithEvents ssMain As System.Windows.Forms.StatusStrip
    Friend WithEvents lvMain As System.Windows.Forms.ListView
    Friend WithEvents tssReady As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tssRecord As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tstSearch As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents mnuSorting As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents tscLimit As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents OrderByToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuOrderByAscending As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuOrderByDescending As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFields As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFieldLinkId As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFieldUrl As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFieldTitle As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFieldIndexDate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFieldLevel As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFieldCrawl As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Context As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents cntEdit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cntDelete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cntRefresh As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbRefresh As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnuViewAsContent As System.Windows.Forms.ToolStripMenuItem
End Class
