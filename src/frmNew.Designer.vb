<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNew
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmNew))
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.tpContent = New System.Windows.Forms.TabPage()
        Me.chkShowMessageBox = New System.Windows.Forms.CheckBox()
        Me.chkXPathIsHtml = New System.Windows.Forms.CheckBox()
        Me.btnRemove = New System.Windows.Forms.Button()
        Me.btnAddContent = New System.Windows.Forms.Button()
        Me.txtValueRemove = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.btnAnalizeXPath = New System.Windows.Forms.Button()
        Me.txtAutoTagEnd = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtAutoTagBegin = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtPosition = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtValue = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.btnEditContent = New System.Windows.Forms.Button()
        Me.txtName = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.lvMain = New System.Windows.Forms.ListView()
        Me.chProperty = New System.Windows.Forms.ColumnHeader()
        Me.chValue = New System.Windows.Forms.ColumnHeader()
        Me.chValueRemove = New System.Windows.Forms.ColumnHeader()
        Me.chXPathIsHTML = New System.Windows.Forms.ColumnHeader()
        Me.chOrder = New System.Windows.Forms.ColumnHeader()
        Me.chBegin = New System.Windows.Forms.ColumnHeader()
        Me.chEnd = New System.Windows.Forms.ColumnHeader()
        Me.chXPath = New System.Windows.Forms.ColumnHeader()
        Me.tpText = New System.Windows.Forms.TabPage()
        Me.rtbText = New System.Windows.Forms.RichTextBox()
        Me.tpHTML = New System.Windows.Forms.TabPage()
        Me.rtbHTML = New System.Windows.Forms.RichTextBox()
        Me.tpBrowser = New System.Windows.Forms.TabPage()
        Me.scBrowser = New System.Windows.Forms.SplitContainer()
        Me.wbMain = New System.Windows.Forms.WebBrowser()
        Me.Context = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuAddToXPath = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCopyXPath = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuForTitle = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuForDescription = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuForFullText = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAnalizeTagFromXPath = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuInspectElement = New System.Windows.Forms.ToolStripMenuItem()
        Me.rtbBrowser = New System.Windows.Forms.RichTextBox()
        Me.tpProject = New System.Windows.Forms.TabPage()
        Me.btnCheckValiditionURL = New System.Windows.Forms.Button()
        Me.Document_Type = New System.Windows.Forms.ComboBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.btnURL = New System.Windows.Forms.Button()
        Me.chkCanLeaveDomain = New System.Windows.Forms.CheckBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtExclude = New System.Windows.Forms.TextBox()
        Me.txtInclude = New System.Windows.Forms.TextBox()
        Me.txtSaveFolder = New System.Windows.Forms.TextBox()
        Me.txtRootURL = New System.Windows.Forms.TextBox()
        Me.txtProjectName = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.nudMaxFileCount = New System.Windows.Forms.NumericUpDown()
        Me.nudMaxLinkDeep = New System.Windows.Forms.NumericUpDown()
        Me.btnHTML = New System.Windows.Forms.Button()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.btnSaveFileTo = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.tcMain = New System.Windows.Forms.TabControl()
        Me.tpTags = New System.Windows.Forms.TabPage()
        Me.lvTags = New System.Windows.Forms.ListView()
        Me.ColumnHeader5 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader6 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader7 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader8 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader9 = New System.Windows.Forms.ColumnHeader()
        Me.Meta = New System.Windows.Forms.TabPage()
        Me.lvMeta = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader()
        Me.tpLinks = New System.Windows.Forms.TabPage()
        Me.lvLinks = New System.Windows.Forms.ListView()
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader4 = New System.Windows.Forms.ColumnHeader()
        Me.lblXPath = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.chkAuto = New System.Windows.Forms.CheckBox()
        Me.tpAccount = New System.Windows.Forms.TabPage()
        Me.lvAccount = New System.Windows.Forms.ListView()
        Me.ColumnHeader10 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader11 = New System.Windows.Forms.ColumnHeader()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.tpContent.SuspendLayout()
        Me.tpText.SuspendLayout()
        Me.tpHTML.SuspendLayout()
        Me.tpBrowser.SuspendLayout()
        CType(Me.scBrowser, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.scBrowser.Panel1.SuspendLayout()
        Me.scBrowser.Panel2.SuspendLayout()
        Me.scBrowser.SuspendLayout()
        Me.Context.SuspendLayout()
        Me.tpProject.SuspendLayout()
        CType(Me.nudMaxFileCount, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudMaxLinkDeep, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tcMain.SuspendLayout()
        Me.tpTags.SuspendLayout()
        Me.Meta.SuspendLayout()
        Me.tpLinks.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.tpAccount.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.btnCancel.Location = New System.Drawing.Point(752, 11)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 11
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnSave
        '
        Me.btnSave.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.btnSave.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnSave.Location = New System.Drawing.Point(662, 11)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(75, 23)
        Me.btnSave.TabIndex = 10
        Me.btnSave.Text = "&Save"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'tpContent
        '
        Me.tpContent.Controls.Add(Me.TableLayoutPanel3)
        Me.tpContent.Location = New System.Drawing.Point(4, 22)
        Me.tpContent.Name = "tpContent"
        Me.tpContent.Padding = New System.Windows.Forms.Padding(3)
        Me.tpContent.Size = New System.Drawing.Size(831, 513)
        Me.tpContent.TabIndex = 3
        Me.tpContent.Text = "xPath"
        Me.tpContent.UseVisualStyleBackColor = True
        '
        'chkShowMessageBox
        '
        Me.chkShowMessageBox.AutoSize = True
        Me.chkShowMessageBox.Checked = True
        Me.chkShowMessageBox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkShowMessageBox.Location = New System.Drawing.Point(516, 207)
        Me.chkShowMessageBox.Name = "chkShowMessageBox"
        Me.chkShowMessageBox.Size = New System.Drawing.Size(118, 17)
        Me.chkShowMessageBox.TabIndex = 29
        Me.chkShowMessageBox.Text = "Show message box"
        Me.chkShowMessageBox.UseVisualStyleBackColor = True
        '
        'chkXPathIsHtml
        '
        Me.chkXPathIsHtml.AutoSize = True
        Me.chkXPathIsHtml.Location = New System.Drawing.Point(95, 173)
        Me.chkXPathIsHtml.Name = "chkXPathIsHtml"
        Me.chkXPathIsHtml.Size = New System.Drawing.Size(124, 17)
        Me.chkXPathIsHtml.TabIndex = 28
        Me.chkXPathIsHtml.Text = "xPath result is HTML"
        Me.chkXPathIsHtml.UseVisualStyleBackColor = True
        '
        'btnRemove
        '
        Me.btnRemove.Location = New System.Drawing.Point(268, 203)
        Me.btnRemove.Name = "btnRemove"
        Me.btnRemove.Size = New System.Drawing.Size(80, 23)
        Me.btnRemove.TabIndex = 27
        Me.btnRemove.Text = "&Remove"
        Me.btnRemove.UseVisualStyleBackColor = True
        '
        'btnAddContent
        '
        Me.btnAddContent.Location = New System.Drawing.Point(96, 203)
        Me.btnAddContent.Name = "btnAddContent"
        Me.btnAddContent.Size = New System.Drawing.Size(80, 23)
        Me.btnAddContent.TabIndex = 26
        Me.btnAddContent.Text = "&Add"
        Me.btnAddContent.UseVisualStyleBackColor = True
        '
        'txtValueRemove
        '
        Me.txtValueRemove.Location = New System.Drawing.Point(95, 68)
        Me.txtValueRemove.Name = "txtValueRemove"
        Me.txtValueRemove.Size = New System.Drawing.Size(221, 20)
        Me.txtValueRemove.TabIndex = 24
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(14, 71)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(75, 13)
        Me.Label17.TabIndex = 25
        Me.Label17.Text = "xPath remove:"
        '
        'btnAnalizeXPath
        '
        Me.btnAnalizeXPath.Location = New System.Drawing.Point(430, 203)
        Me.btnAnalizeXPath.Name = "btnAnalizeXPath"
        Me.btnAnalizeXPath.Size = New System.Drawing.Size(80, 23)
        Me.btnAnalizeXPath.TabIndex = 23
        Me.btnAnalizeXPath.Text = "Analize xPath"
        Me.btnAnalizeXPath.UseVisualStyleBackColor = True
        '
        'txtAutoTagEnd
        '
        Me.txtAutoTagEnd.Location = New System.Drawing.Point(95, 146)
        Me.txtAutoTagEnd.Name = "txtAutoTagEnd"
        Me.txtAutoTagEnd.Size = New System.Drawing.Size(221, 20)
        Me.txtAutoTagEnd.TabIndex = 21
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(14, 149)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(71, 13)
        Me.Label16.TabIndex = 22
        Me.Label16.Text = "Auto tag end:"
        '
        'txtAutoTagBegin
        '
        Me.txtAutoTagBegin.Location = New System.Drawing.Point(95, 120)
        Me.txtAutoTagBegin.Name = "txtAutoTagBegin"
        Me.txtAutoTagBegin.Size = New System.Drawing.Size(221, 20)
        Me.txtAutoTagBegin.TabIndex = 19
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(14, 123)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(79, 13)
        Me.Label12.TabIndex = 20
        Me.Label12.Text = "Auto tag begin:"
        '
        'txtPosition
        '
        Me.txtPosition.Location = New System.Drawing.Point(95, 94)
        Me.txtPosition.Name = "txtPosition"
        Me.txtPosition.Size = New System.Drawing.Size(221, 20)
        Me.txtPosition.TabIndex = 17
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(14, 97)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(45, 13)
        Me.Label11.TabIndex = 18
        Me.Label11.Text = "Postion:"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(322, 75)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(127, 13)
        Me.Label10.TabIndex = 16
        Me.Label10.Text = "Remove: //script, //span"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(322, 49)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(133, 13)
        Me.Label8.TabIndex = 15
        Me.Label8.Text = "Sintax: //*[@id=""content""]"
        '
        'txtValue
        '
        Me.txtValue.Location = New System.Drawing.Point(95, 42)
        Me.txtValue.Name = "txtValue"
        Me.txtValue.Size = New System.Drawing.Size(221, 20)
        Me.txtValue.TabIndex = 2
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(14, 45)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(37, 13)
        Me.Label6.TabIndex = 14
        Me.Label6.Text = "xPath:"
        '
        'btnEditContent
        '
        Me.btnEditContent.Location = New System.Drawing.Point(182, 203)
        Me.btnEditContent.Name = "btnEditContent"
        Me.btnEditContent.Size = New System.Drawing.Size(80, 23)
        Me.btnEditContent.TabIndex = 3
        Me.btnEditContent.Text = "&Edit"
        Me.btnEditContent.UseVisualStyleBackColor = True
        '
        'txtName
        '
        Me.txtName.Location = New System.Drawing.Point(95, 16)
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(221, 20)
        Me.txtName.TabIndex = 1
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Location = New System.Drawing.Point(14, 19)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(38, 13)
        Me.Label13.TabIndex = 11
        Me.Label13.Text = "Name:"
        '
        'lvMain
        '
        Me.lvMain.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvMain.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chProperty, Me.chValue, Me.chValueRemove, Me.chXPathIsHTML, Me.chOrder, Me.chBegin, Me.chEnd, Me.chXPath})
        Me.lvMain.FullRowSelect = True
        Me.lvMain.Location = New System.Drawing.Point(3, 3)
        Me.lvMain.Name = "lvMain"
        Me.lvMain.Size = New System.Drawing.Size(819, 247)
        Me.lvMain.TabIndex = 0
        Me.lvMain.UseCompatibleStateImageBehavior = False
        Me.lvMain.View = System.Windows.Forms.View.Details
        '
        'chProperty
        '
        Me.chProperty.Text = "Name"
        Me.chProperty.Width = 100
        '
        'chValue
        '
        Me.chValue.Text = "xPath"
        Me.chValue.Width = 150
        '
        'chValueRemove
        '
        Me.chValueRemove.Text = "xPath Remove"
        Me.chValueRemove.Width = 150
        '
        'chXPathIsHTML
        '
        Me.chXPathIsHTML.Text = "Is HTML"
        '
        'chOrder
        '
        Me.chOrder.Text = "Position"
        '
        'chBegin
        '
        Me.chBegin.Text = "Tag Begin"
        '
        'chEnd
        '
        Me.chEnd.Text = "Tag End"
        '
        'chXPath
        '
        Me.chXPath.Text = "xPath Result"
        Me.chXPath.Width = 180
        '
        'tpText
        '
        Me.tpText.Controls.Add(Me.rtbText)
        Me.tpText.Location = New System.Drawing.Point(4, 22)
        Me.tpText.Name = "tpText"
        Me.tpText.Size = New System.Drawing.Size(831, 401)
        Me.tpText.TabIndex = 6
        Me.tpText.Text = "Text"
        Me.tpText.UseVisualStyleBackColor = True
        '
        'rtbText
        '
        Me.rtbText.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rtbText.Location = New System.Drawing.Point(0, 0)
        Me.rtbText.Name = "rtbText"
        Me.rtbText.Size = New System.Drawing.Size(831, 401)
        Me.rtbText.TabIndex = 0
        Me.rtbText.Text = ""
        '
        'tpHTML
        '
        Me.tpHTML.AutoScroll = True
        Me.tpHTML.Controls.Add(Me.rtbHTML)
        Me.tpHTML.Location = New System.Drawing.Point(4, 22)
        Me.tpHTML.Name = "tpHTML"
        Me.tpHTML.Padding = New System.Windows.Forms.Padding(3)
        Me.tpHTML.Size = New System.Drawing.Size(831, 401)
        Me.tpHTML.TabIndex = 4
        Me.tpHTML.Text = "HTML"
        Me.tpHTML.UseVisualStyleBackColor = True
        '
        'rtbHTML
        '
        Me.rtbHTML.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rtbHTML.Location = New System.Drawing.Point(3, 3)
        Me.rtbHTML.Name = "rtbHTML"
        Me.rtbHTML.Size = New System.Drawing.Size(825, 395)
        Me.rtbHTML.TabIndex = 0
        Me.rtbHTML.Text = ""
        '
        'tpBrowser
        '
        Me.tpBrowser.Controls.Add(Me.scBrowser)
        Me.tpBrowser.Location = New System.Drawing.Point(4, 22)
        Me.tpBrowser.Name = "tpBrowser"
        Me.tpBrowser.Size = New System.Drawing.Size(831, 401)
        Me.tpBrowser.TabIndex = 5
        Me.tpBrowser.Text = "Browser"
        Me.tpBrowser.UseVisualStyleBackColor = True
        '
        'scBrowser
        '
        Me.scBrowser.Dock = System.Windows.Forms.DockStyle.Fill
        Me.scBrowser.Location = New System.Drawing.Point(0, 0)
        Me.scBrowser.Name = "scBrowser"
        Me.scBrowser.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'scBrowser.Panel1
        '
        Me.scBrowser.Panel1.Controls.Add(Me.wbMain)
        '
        'scBrowser.Panel2
        '
        Me.scBrowser.Panel2.Controls.Add(Me.rtbBrowser)
        Me.scBrowser.Size = New System.Drawing.Size(831, 401)
        Me.scBrowser.SplitterDistance = 248
        Me.scBrowser.TabIndex = 12
        '
        'wbMain
        '
        Me.wbMain.ContextMenuStrip = Me.Context
        Me.wbMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.wbMain.IsWebBrowserContextMenuEnabled = False
        Me.wbMain.Location = New System.Drawing.Point(0, 0)
        Me.wbMain.MinimumSize = New System.Drawing.Size(20, 20)
        Me.wbMain.Name = "wbMain"
        Me.wbMain.ScriptErrorsSuppressed = True
        Me.wbMain.Size = New System.Drawing.Size(831, 248)
        Me.wbMain.TabIndex = 11
        '
        'Context
        '
        Me.Context.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuAddToXPath, Me.mnuCopyXPath, Me.mnuAnalizeTagFromXPath, Me.ToolStripSeparator1, Me.mnuInspectElement})
        Me.Context.Name = "Context"
        Me.Context.Size = New System.Drawing.Size(202, 98)
        '
        'mnuAddToXPath
        '
        Me.mnuAddToXPath.Name = "mnuAddToXPath"
        Me.mnuAddToXPath.Size = New System.Drawing.Size(201, 22)
        Me.mnuAddToXPath.Text = "&Add to xPath"
        '
        'mnuCopyXPath
        '
        Me.mnuCopyXPath.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuForTitle, Me.mnuForDescription, Me.mnuForFullText})
        Me.mnuCopyXPath.Name = "mnuCopyXPath"
        Me.mnuCopyXPath.Size = New System.Drawing.Size(201, 22)
        Me.mnuCopyXPath.Text = "&Copy xPath"
        Me.mnuCopyXPath.Visible = False
        '
        'mnuForTitle
        '
        Me.mnuForTitle.Name = "mnuForTitle"
        Me.mnuForTitle.Size = New System.Drawing.Size(154, 22)
        Me.mnuForTitle.Text = "For Title"
        '
        'mnuForDescription
        '
        Me.mnuForDescription.Name = "mnuForDescription"
        Me.mnuForDescription.Size = New System.Drawing.Size(154, 22)
        Me.mnuForDescription.Text = "For Description"
        '
        'mnuForFullText
        '
        Me.mnuForFullText.Name = "mnuForFullText"
        Me.mnuForFullText.Size = New System.Drawing.Size(154, 22)
        Me.mnuForFullText.Text = "For Full Text"
        '
        'mnuAnalizeTagFromXPath
        '
        Me.mnuAnalizeTagFromXPath.Name = "mnuAnalizeTagFromXPath"
        Me.mnuAnalizeTagFromXPath.Size = New System.Drawing.Size(201, 22)
        Me.mnuAnalizeTagFromXPath.Text = "Analize Tag From xPath "
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(198, 6)
        '
        'mnuInspectElement
        '
        Me.mnuInspectElement.Name = "mnuInspectElement"
        Me.mnuInspectElement.Size = New System.Drawing.Size(201, 22)
        Me.mnuInspectElement.Text = "Inspect Element"
        '
        'rtbBrowser
        '
        Me.rtbBrowser.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rtbBrowser.Location = New System.Drawing.Point(0, 0)
        Me.rtbBrowser.Name = "rtbBrowser"
        Me.rtbBrowser.Size = New System.Drawing.Size(831, 149)
        Me.rtbBrowser.TabIndex = 0
        Me.rtbBrowser.Text = ""
        '
        'tpProject
        '
        Me.tpProject.Controls.Add(Me.btnCheckValiditionURL)
        Me.tpProject.Controls.Add(Me.Document_Type)
        Me.tpProject.Controls.Add(Me.Label18)
        Me.tpProject.Controls.Add(Me.btnURL)
        Me.tpProject.Controls.Add(Me.chkCanLeaveDomain)
        Me.tpProject.Controls.Add(Me.Label7)
        Me.tpProject.Controls.Add(Me.txtExclude)
        Me.tpProject.Controls.Add(Me.txtInclude)
        Me.tpProject.Controls.Add(Me.txtSaveFolder)
        Me.tpProject.Controls.Add(Me.txtRootURL)
        Me.tpProject.Controls.Add(Me.txtProjectName)
        Me.tpProject.Controls.Add(Me.Label15)
        Me.tpProject.Controls.Add(Me.Label14)
        Me.tpProject.Controls.Add(Me.nudMaxFileCount)
        Me.tpProject.Controls.Add(Me.nudMaxLinkDeep)
        Me.tpProject.Controls.Add(Me.btnHTML)
        Me.tpProject.Controls.Add(Me.Label9)
        Me.tpProject.Controls.Add(Me.btnSaveFileTo)
        Me.tpProject.Controls.Add(Me.Label5)
        Me.tpProject.Controls.Add(Me.Label4)
        Me.tpProject.Controls.Add(Me.Label3)
        Me.tpProject.Controls.Add(Me.Label2)
        Me.tpProject.Controls.Add(Me.Label1)
        Me.tpProject.Location = New System.Drawing.Point(4, 22)
        Me.tpProject.Name = "tpProject"
        Me.tpProject.Padding = New System.Windows.Forms.Padding(3)
        Me.tpProject.Size = New System.Drawing.Size(831, 513)
        Me.tpProject.TabIndex = 0
        Me.tpProject.Text = "Project"
        Me.tpProject.UseVisualStyleBackColor = True
        '
        'btnCheckValiditionURL
        '
        Me.btnCheckValiditionURL.Location = New System.Drawing.Point(499, 188)
        Me.btnCheckValiditionURL.Name = "btnCheckValiditionURL"
        Me.btnCheckValiditionURL.Size = New System.Drawing.Size(134, 23)
        Me.btnCheckValiditionURL.TabIndex = 35
        Me.btnCheckValiditionURL.Text = "Chek validation URL"
        Me.btnCheckValiditionURL.UseVisualStyleBackColor = True
        '
        'Document_Type
        '
        Me.Document_Type.FormattingEnabled = True
        Me.Document_Type.Items.AddRange(New Object() {"All type documents", "Images (PNG, JPG, BMP, ... )", "Documents (PDF, Office, Text, ...)", "Executable files (EXE)"})
        Me.Document_Type.Location = New System.Drawing.Point(115, 374)
        Me.Document_Type.Name = "Document_Type"
        Me.Document_Type.Size = New System.Drawing.Size(232, 21)
        Me.Document_Type.TabIndex = 11
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(15, 374)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(82, 13)
        Me.Label18.TabIndex = 34
        Me.Label18.Text = "Document type:"
        '
        'btnURL
        '
        Me.btnURL.Location = New System.Drawing.Point(499, 58)
        Me.btnURL.Name = "btnURL"
        Me.btnURL.Size = New System.Drawing.Size(63, 23)
        Me.btnURL.TabIndex = 2
        Me.btnURL.Text = "Go"
        Me.btnURL.UseVisualStyleBackColor = True
        '
        'chkCanLeaveDomain
        '
        Me.chkCanLeaveDomain.AutoSize = True
        Me.chkCanLeaveDomain.Location = New System.Drawing.Point(188, 117)
        Me.chkCanLeaveDomain.Name = "chkCanLeaveDomain"
        Me.chkCanLeaveDomain.Size = New System.Drawing.Size(111, 17)
        Me.chkCanLeaveDomain.TabIndex = 7
        Me.chkCanLeaveDomain.Text = "Can leave domain"
        Me.chkCanLeaveDomain.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(112, 335)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(187, 13)
        Me.Label7.TabIndex = 32
        Me.Label7.Text = "Include && Exclude separate by comma"
        '
        'txtExclude
        '
        Me.txtExclude.AllowDrop = True
        Me.txtExclude.Location = New System.Drawing.Point(115, 263)
        Me.txtExclude.Multiline = True
        Me.txtExclude.Name = "txtExclude"
        Me.txtExclude.Size = New System.Drawing.Size(378, 69)
        Me.txtExclude.TabIndex = 10
        '
        'txtInclude
        '
        Me.txtInclude.AllowDrop = True
        Me.txtInclude.Location = New System.Drawing.Point(115, 188)
        Me.txtInclude.Multiline = True
        Me.txtInclude.Name = "txtInclude"
        Me.txtInclude.Size = New System.Drawing.Size(378, 69)
        Me.txtInclude.TabIndex = 9
        '
        'txtSaveFolder
        '
        Me.txtSaveFolder.Location = New System.Drawing.Point(115, 87)
        Me.txtSaveFolder.Name = "txtSaveFolder"
        Me.txtSaveFolder.Size = New System.Drawing.Size(378, 20)
        Me.txtSaveFolder.TabIndex = 4
        '
        'txtRootURL
        '
        Me.txtRootURL.Location = New System.Drawing.Point(115, 61)
        Me.txtRootURL.Name = "txtRootURL"
        Me.txtRootURL.Size = New System.Drawing.Size(378, 20)
        Me.txtRootURL.TabIndex = 1
        Me.txtRootURL.Text = "http://"
        '
        'txtProjectName
        '
        Me.txtProjectName.Location = New System.Drawing.Point(115, 35)
        Me.txtProjectName.Name = "txtProjectName"
        Me.txtProjectName.Size = New System.Drawing.Size(378, 20)
        Me.txtProjectName.TabIndex = 0
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(15, 266)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(48, 13)
        Me.Label15.TabIndex = 30
        Me.Label15.Text = "Exclude:"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(15, 191)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(45, 13)
        Me.Label14.TabIndex = 28
        Me.Label14.Text = "Include:"
        '
        'nudMaxFileCount
        '
        Me.nudMaxFileCount.Location = New System.Drawing.Point(115, 140)
        Me.nudMaxFileCount.Maximum = New Decimal(New Integer() {-727379969, 232, 0, 0})
        Me.nudMaxFileCount.Name = "nudMaxFileCount"
        Me.nudMaxFileCount.Size = New System.Drawing.Size(67, 20)
        Me.nudMaxFileCount.TabIndex = 8
        '
        'nudMaxLinkDeep
        '
        Me.nudMaxLinkDeep.Location = New System.Drawing.Point(115, 114)
        Me.nudMaxLinkDeep.Maximum = New Decimal(New Integer() {-727379969, 232, 0, 0})
        Me.nudMaxLinkDeep.Name = "nudMaxLinkDeep"
        Me.nudMaxLinkDeep.Size = New System.Drawing.Size(67, 20)
        Me.nudMaxLinkDeep.TabIndex = 6
        Me.nudMaxLinkDeep.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'btnHTML
        '
        Me.btnHTML.Location = New System.Drawing.Point(570, 58)
        Me.btnHTML.Name = "btnHTML"
        Me.btnHTML.Size = New System.Drawing.Size(63, 23)
        Me.btnHTML.TabIndex = 3
        Me.btnHTML.Text = "HTML"
        Me.btnHTML.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(112, 163)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(85, 13)
        Me.Label9.TabIndex = 24
        Me.Label9.Text = "0 means no limit."
        '
        'btnSaveFileTo
        '
        Me.btnSaveFileTo.Location = New System.Drawing.Point(499, 84)
        Me.btnSaveFileTo.Name = "btnSaveFileTo"
        Me.btnSaveFileTo.Size = New System.Drawing.Size(32, 23)
        Me.btnSaveFileTo.TabIndex = 5
        Me.btnSaveFileTo.Text = "..."
        Me.btnSaveFileTo.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(15, 142)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(76, 13)
        Me.Label5.TabIndex = 18
        Me.Label5.Text = "Max file count:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(15, 116)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(76, 13)
        Me.Label4.TabIndex = 16
        Me.Label4.Text = "Max link deep:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(15, 90)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(64, 13)
        Me.Label3.TabIndex = 14
        Me.Label3.Text = "Save folder:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(15, 64)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(58, 13)
        Me.Label2.TabIndex = 12
        Me.Label2.Text = "Root URL:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(15, 38)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(72, 13)
        Me.Label1.TabIndex = 10
        Me.Label1.Text = "Project name:"
        '
        'tcMain
        '
        Me.tcMain.Controls.Add(Me.tpProject)
        Me.tcMain.Controls.Add(Me.tpContent)
        Me.tcMain.Controls.Add(Me.tpBrowser)
        Me.tcMain.Controls.Add(Me.tpTags)
        Me.tcMain.Controls.Add(Me.Meta)
        Me.tcMain.Controls.Add(Me.tpLinks)
        Me.tcMain.Controls.Add(Me.tpHTML)
        Me.tcMain.Controls.Add(Me.tpText)
        Me.tcMain.Controls.Add(Me.tpAccount)
        Me.tcMain.Location = New System.Drawing.Point(12, 12)
        Me.tcMain.Name = "tcMain"
        Me.tcMain.SelectedIndex = 0
        Me.tcMain.Size = New System.Drawing.Size(839, 539)
        Me.tcMain.TabIndex = 0
        '
        'tpTags
        '
        Me.tpTags.Controls.Add(Me.lvTags)
        Me.tpTags.Location = New System.Drawing.Point(4, 22)
        Me.tpTags.Name = "tpTags"
        Me.tpTags.Size = New System.Drawing.Size(831, 401)
        Me.tpTags.TabIndex = 9
        Me.tpTags.Text = "All Tags"
        Me.tpTags.UseVisualStyleBackColor = True
        '
        'lvTags
        '
        Me.lvTags.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader5, Me.ColumnHeader6, Me.ColumnHeader7, Me.ColumnHeader8, Me.ColumnHeader9})
        Me.lvTags.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvTags.Location = New System.Drawing.Point(0, 0)
        Me.lvTags.Name = "lvTags"
        Me.lvTags.Size = New System.Drawing.Size(831, 401)
        Me.lvTags.TabIndex = 2
        Me.lvTags.UseCompatibleStateImageBehavior = False
        Me.lvTags.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "Name"
        Me.ColumnHeader5.Width = 100
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "Value"
        Me.ColumnHeader6.Width = 200
        '
        'ColumnHeader7
        '
        Me.ColumnHeader7.Text = "InnerHTML"
        Me.ColumnHeader7.Width = 150
        '
        'ColumnHeader8
        '
        Me.ColumnHeader8.Text = "InnerText"
        Me.ColumnHeader8.Width = 150
        '
        'ColumnHeader9
        '
        Me.ColumnHeader9.Text = "NodeType"
        Me.ColumnHeader9.Width = 80
        '
        'Meta
        '
        Me.Meta.Controls.Add(Me.lvMeta)
        Me.Meta.Location = New System.Drawing.Point(4, 22)
        Me.Meta.Name = "Meta"
        Me.Meta.Size = New System.Drawing.Size(831, 401)
        Me.Meta.TabIndex = 7
        Me.Meta.Text = "Meta"
        Me.Meta.UseVisualStyleBackColor = True
        '
        'lvMeta
        '
        Me.lvMeta.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2})
        Me.lvMeta.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvMeta.Location = New System.Drawing.Point(0, 0)
        Me.lvMeta.Name = "lvMeta"
        Me.lvMeta.Size = New System.Drawing.Size(831, 401)
        Me.lvMeta.TabIndex = 1
        Me.lvMeta.UseCompatibleStateImageBehavior = False
        Me.lvMeta.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Name"
        Me.ColumnHeader1.Width = 150
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Value"
        Me.ColumnHeader2.Width = 240
        '
        'tpLinks
        '
        Me.tpLinks.Controls.Add(Me.lvLinks)
        Me.tpLinks.Location = New System.Drawing.Point(4, 22)
        Me.tpLinks.Name = "tpLinks"
        Me.tpLinks.Size = New System.Drawing.Size(831, 401)
        Me.tpLinks.TabIndex = 8
        Me.tpLinks.Text = "Links"
        Me.tpLinks.UseVisualStyleBackColor = True
        '
        'lvLinks
        '
        Me.lvLinks.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader3, Me.ColumnHeader4})
        Me.lvLinks.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvLinks.FullRowSelect = True
        Me.lvLinks.Location = New System.Drawing.Point(0, 0)
        Me.lvLinks.Name = "lvLinks"
        Me.lvLinks.Size = New System.Drawing.Size(831, 401)
        Me.lvLinks.TabIndex = 2
        Me.lvLinks.UseCompatibleStateImageBehavior = False
        Me.lvLinks.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Name"
        Me.ColumnHeader3.Width = 500
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "Value"
        Me.ColumnHeader4.Width = 650
        '
        'lblXPath
        '
        Me.lblXPath.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblXPath.AutoSize = True
        Me.lblXPath.Location = New System.Drawing.Point(3, 16)
        Me.lblXPath.Name = "lblXPath"
        Me.lblXPath.Size = New System.Drawing.Size(37, 13)
        Me.lblXPath.TabIndex = 13
        Me.lblXPath.Text = "xPath:"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 4
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 290.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 90.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 90.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.btnCancel, 3, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.btnSave, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.chkAuto, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lblXPath, 0, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 575)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(839, 45)
        Me.TableLayoutPanel1.TabIndex = 14
        '
        'chkAuto
        '
        Me.chkAuto.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.chkAuto.AutoSize = True
        Me.chkAuto.Checked = True
        Me.chkAuto.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkAuto.Location = New System.Drawing.Point(529, 14)
        Me.chkAuto.Name = "chkAuto"
        Me.chkAuto.Size = New System.Drawing.Size(127, 17)
        Me.chkAuto.TabIndex = 14
        Me.chkAuto.Text = "Auto capture element"
        Me.chkAuto.UseVisualStyleBackColor = True
        '
        'tpAccount
        '
        Me.tpAccount.Controls.Add(Me.TableLayoutPanel2)
        Me.tpAccount.Location = New System.Drawing.Point(4, 22)
        Me.tpAccount.Name = "tpAccount"
        Me.tpAccount.Size = New System.Drawing.Size(831, 513)
        Me.tpAccount.TabIndex = 10
        Me.tpAccount.Text = "Post Account"
        Me.tpAccount.UseVisualStyleBackColor = True
        '
        'lvAccount
        '
        Me.lvAccount.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader10, Me.ColumnHeader11})
        Me.lvAccount.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvAccount.Location = New System.Drawing.Point(3, 3)
        Me.lvAccount.Name = "lvAccount"
        Me.lvAccount.Size = New System.Drawing.Size(825, 250)
        Me.lvAccount.TabIndex = 0
        Me.lvAccount.UseCompatibleStateImageBehavior = False
        Me.lvAccount.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader10
        '
        Me.ColumnHeader10.Text = "Name"
        Me.ColumnHeader10.Width = 200
        '
        'ColumnHeader11
        '
        Me.ColumnHeader11.Text = "Value"
        Me.ColumnHeader11.Width = 400
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(92, 71)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(221, 20)
        Me.TextBox1.TabIndex = 16
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(11, 74)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(56, 13)
        Me.Label19.TabIndex = 18
        Me.Label19.Text = "Password:"
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(92, 45)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(221, 20)
        Me.TextBox2.TabIndex = 15
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.Location = New System.Drawing.Point(11, 48)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(58, 13)
        Me.Label20.TabIndex = 17
        Me.Label20.Text = "Username:"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.Location = New System.Drawing.Point(11, 21)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(73, 13)
        Me.Label21.TabIndex = 19
        Me.Label21.Text = "Account type:"
        '
        'ComboBox1
        '
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Items.AddRange(New Object() {"Website", "Wordpress", "Blogspot", "Tumblr"})
        Me.ComboBox1.Location = New System.Drawing.Point(92, 18)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(221, 21)
        Me.ComboBox1.TabIndex = 20
        '
        'TextBox3
        '
        Me.TextBox3.Location = New System.Drawing.Point(92, 97)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(221, 20)
        Me.TextBox3.TabIndex = 21
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(11, 100)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(39, 13)
        Me.Label22.TabIndex = 22
        Me.Label22.Text = "Group:"
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 1
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.Panel1, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.lvAccount, 0, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 2
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(831, 513)
        Me.TableLayoutPanel2.TabIndex = 23
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.ComboBox1)
        Me.Panel1.Controls.Add(Me.Label20)
        Me.Panel1.Controls.Add(Me.TextBox3)
        Me.Panel1.Controls.Add(Me.TextBox2)
        Me.Panel1.Controls.Add(Me.Label22)
        Me.Panel1.Controls.Add(Me.Label19)
        Me.Panel1.Controls.Add(Me.TextBox1)
        Me.Panel1.Controls.Add(Me.Label21)
        Me.Panel1.Location = New System.Drawing.Point(3, 259)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(500, 234)
        Me.Panel1.TabIndex = 24
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 1
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.Panel2, 0, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.lvMain, 0, 0)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 2
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(825, 507)
        Me.TableLayoutPanel3.TabIndex = 30
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Label13)
        Me.Panel2.Controls.Add(Me.txtName)
        Me.Panel2.Controls.Add(Me.chkShowMessageBox)
        Me.Panel2.Controls.Add(Me.btnEditContent)
        Me.Panel2.Controls.Add(Me.chkXPathIsHtml)
        Me.Panel2.Controls.Add(Me.Label6)
        Me.Panel2.Controls.Add(Me.btnRemove)
        Me.Panel2.Controls.Add(Me.txtValue)
        Me.Panel2.Controls.Add(Me.btnAddContent)
        Me.Panel2.Controls.Add(Me.Label8)
        Me.Panel2.Controls.Add(Me.txtValueRemove)
        Me.Panel2.Controls.Add(Me.Label10)
        Me.Panel2.Controls.Add(Me.Label17)
        Me.Panel2.Controls.Add(Me.Label11)
        Me.Panel2.Controls.Add(Me.btnAnalizeXPath)
        Me.Panel2.Controls.Add(Me.txtPosition)
        Me.Panel2.Controls.Add(Me.txtAutoTagEnd)
        Me.Panel2.Controls.Add(Me.Label12)
        Me.Panel2.Controls.Add(Me.Label16)
        Me.Panel2.Controls.Add(Me.txtAutoTagBegin)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(3, 256)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(819, 248)
        Me.Panel2.TabIndex = 31
        '
        'frmNew
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(839, 620)
        Me.Controls.Add(Me.tcMain)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmNew"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "New Project"
        Me.tpContent.ResumeLayout(False)
        Me.tpText.ResumeLayout(False)
        Me.tpHTML.ResumeLayout(False)
        Me.tpBrowser.ResumeLayout(False)
        Me.scBrowser.Panel1.ResumeLayout(False)
        Me.scBrowser.Panel2.ResumeLayout(False)
        CType(Me.scBrowser, System.ComponentModel.ISupportInitialize).EndInit()
        Me.scBrowser.ResumeLayout(False)
        Me.Context.ResumeLayout(False)
        Me.tpProject.ResumeLayout(False)
        Me.tpProject.PerformLayout()
        CType(Me.nudMaxFileCount, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudMaxLinkDeep, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tcMain.ResumeLayout(False)
        Me.tpTags.ResumeLayout(False)
        Me.Meta.ResumeLayout(False)
        Me.tpLinks.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.tpAccount.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents tpContent As System.Windows.Forms.TabPage
    Friend WithEvents btnEditContent As System.Windows.Forms.Button
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents lvMain As System.Windows.Forms.ListView
    Friend WithEvents chProperty As System.Windows.Forms.ColumnHeader
    Friend WithEvents tpText As System.Windows.Forms.TabPage
    Friend WithEvents rtbText As System.Windows.Forms.RichTextBox
    Friend WithEvents tpHTML As System.Windows.Forms.TabPage
    Friend WithEvents rtbHTML As System.Windows.Forms.RichTextBox
    Friend WithEvents tpBrowser As System.Windows.Forms.TabPage
    Friend WithEvents wbMain As System.Windows.Forms.WebBrowser
    Friend WithEvents tpProject As System.Windows.Forms.TabPage
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtExclude As System.Windows.Forms.TextBox
    Friend WithEvents txtInclude As System.Windows.Forms.TextBox
    Friend WithEvents txtSaveFolder As System.Windows.Forms.TextBox
    Friend WithEvents txtRootURL As System.Windows.Forms.TextBox
    Friend WithEvents txtProjectName As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents nudMaxFileCount As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudMaxLinkDeep As System.Windows.Forms.NumericUpDown
    Friend WithEvents btnHTML As System.Windows.Forms.Button
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents btnSaveFileTo As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents tcMain As System.Windows.Forms.TabControl
    Friend WithEvents chValue As System.Windows.Forms.ColumnHeader
    Friend WithEvents txtValue As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents chkCanLeaveDomain As System.Windows.Forms.CheckBox
    Friend WithEvents Meta As System.Windows.Forms.TabPage
    Friend WithEvents lvMeta As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents tpLinks As System.Windows.Forms.TabPage
    Friend WithEvents lvLinks As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents tpTags As System.Windows.Forms.TabPage
    Friend WithEvents lvTags As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader7 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader8 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader9 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtAutoTagEnd As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txtAutoTagBegin As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtPosition As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents chOrder As System.Windows.Forms.ColumnHeader
    Friend WithEvents chBegin As System.Windows.Forms.ColumnHeader
    Friend WithEvents chEnd As System.Windows.Forms.ColumnHeader
    Friend WithEvents btnAnalizeXPath As System.Windows.Forms.Button
    Friend WithEvents chXPath As System.Windows.Forms.ColumnHeader
    Friend WithEvents scBrowser As System.Windows.Forms.SplitContainer
    Friend WithEvents rtbBrowser As System.Windows.Forms.RichTextBox
    Friend WithEvents Context As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuCopyXPath As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblXPath As System.Windows.Forms.Label
    Friend WithEvents mnuForTitle As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuForDescription As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuForFullText As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents txtValueRemove As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents chValueRemove As System.Windows.Forms.ColumnHeader
    Friend WithEvents btnAddContent As System.Windows.Forms.Button
    Friend WithEvents mnuAddToXPath As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnRemove As System.Windows.Forms.Button
    Friend WithEvents chkXPathIsHtml As System.Windows.Forms.CheckBox
    Friend WithEvents chXPathIsHTML As System.Windows.Forms.ColumnHeader
    Friend WithEvents mnuAnalizeTagFromXPath As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnURL As System.Windows.Forms.Button
    Friend WithEvents Document_Type As System.Windows.Forms.ComboBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuInspectElement As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents chkAuto As System.Windows.Forms.CheckBox
    Friend WithEvents chkShowMessageBox As System.Windows.Forms.CheckBox
    Friend WithEvents btnCheckValiditionURL As System.Windows.Forms.Button
    Friend WithEvents tpAccount As System.Windows.Forms.TabPage
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents lvAccount As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader10 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader11 As System.Windows.Forms.ColumnHeader
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
End Class
