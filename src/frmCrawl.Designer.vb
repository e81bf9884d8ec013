<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCrawl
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCrawl))
        Me.tsMain = New System.Windows.Forms.ToolStrip()
        Me.tsbStartStop = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbShowProcess = New System.Windows.Forms.ToolStripButton()
        Me.ssMain = New System.Windows.Forms.StatusStrip()
        Me.tssInfo = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tssProgress = New System.Windows.Forms.ToolStripProgressBar()
        Me.lvMain = New System.Windows.Forms.ListView()
        Me.bw = New System.ComponentModel.BackgroundWorker()
        Me.tsMain.SuspendLayout()
        Me.ssMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'tsMain
        '
        Me.tsMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbStartStop, Me.ToolStripSeparator1, Me.tsbShowProcess})
        Me.tsMain.Location = New System.Drawing.Point(0, 0)
        Me.tsMain.Name = "tsMain"
        Me.tsMain.ShowItemToolTips = False
        Me.tsMain.Size = New System.Drawing.Size(702, 70)
        Me.tsMain.TabIndex = 0
        Me.tsMain.Text = "ToolStrip1"
        '
        'tsbStartStop
        '
        Me.tsbStartStop.Image = My.Resources.Resources.hourglass_run
        Me.tsbStartStop.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbStartStop.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbStartStop.Name = "tsbStartStop"
        Me.tsbStartStop.Size = New System.Drawing.Size(52, 67)
        Me.tsbStartStop.Text = "Start"
        Me.tsbStartStop.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 70)
        '
        'tsbShowProcess
        '
        Me.tsbShowProcess.Image = My.Resources.Resources.gear
        Me.tsbShowProcess.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbShowProcess.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbShowProcess.Name = "tsbShowProcess"
        Me.tsbShowProcess.Size = New System.Drawing.Size(83, 67)
        Me.tsbShowProcess.Text = "Show Process"
        Me.tsbShowProcess.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ssMain
        '
        Me.ssMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tssInfo, Me.tssProgress})
        Me.ssMain.Location = New System.Drawing.Point(0, 350)
        Me.ssMain.Name = "ssMain"
        Me.ssMain.Size = New System.Drawing.Size(702, 22)
        Me.ssMain.TabIndex = 1
        Me.ssMain.Text = "StatusStrip1"
        '
        'tssInfo
        '
        Me.tssInfo.Name = "tssInfo"
        Me.tssInfo.Size = New System.Drawing.Size(585, 17)
        Me.tssInfo.Spring = True
        Me.tssInfo.Text = "Ready"
        Me.tssInfo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tssProgress
        '
        Me.tssProgress.Name = "tssProgress"
        Me.tssProgress.Size = New System.Drawing.Size(100, 16)
        '
        'lvMain
        '
        Me.lvMain.FullRowSelect = True
        Me.lvMain.Location = New System.Drawing.Point(21, 73)
        Me.lvMain.Name = "lvMain"
        Me.lvMain.Size = New System.Drawing.Size(121, 97)
        Me.lvMain.TabIndex = 2
        Me.lvMain.UseCompatibleStateImageBehavior = False
        Me.lvMain.View = System.Windows.Forms.View.Details
        '
        'bw
        '
        Me.bw.WorkerReportsProgress = True
        Me.bw.WorkerSupportsCancellation = True
        '
        'frmCrawl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(702, 372)
        Me.Controls.Add(Me.lvMain)
        Me.Controls.Add(Me.ssMain)
        Me.Controls.Add(Me.tsMain)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmCrawl"
        Me.Text = "Crawl"
        Me.tsMain.ResumeLayout(False)
        Me.tsMain.PerformLayout()
        Me.ssMain.ResumeLayout(False)
        Me.ssMain.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tsMain As System.Windows.Forms.ToolStrip
    Friend WithEvents ssMain As System.Windows.Forms.StatusStrip
    Friend WithEvents lvMain As System.Windows.Forms.ListView
    Friend WithEvents tsbStartStop As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbShowProcess As System.Windows.Forms.ToolStripButton
    Friend WithEvents tssInfo As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents bw As System.ComponentModel.BackgroundWorker
    Friend WithEvents tssProgress As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
End Class
