Partial Class frmPriceList
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPriceList))
        Me.lvwSections = New System.Windows.Forms.ListView
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.Label11 = New System.Windows.Forms.Label
        Me.txtKeywords1 = New System.Windows.Forms.TextBox
        Me.grpSearch = New System.Windows.Forms.GroupBox
        Me.btnClearSearch = New System.Windows.Forms.Button
        Me.chkAllCodes = New System.Windows.Forms.CheckBox
        Me.btnSearch = New System.Windows.Forms.Button
        Me.chkThisSectionOnly = New System.Windows.Forms.CheckBox
        Me.txtKeywords5 = New System.Windows.Forms.TextBox
        Me.txtKeywords4 = New System.Windows.Forms.TextBox
        Me.txtKeywords3 = New System.Windows.Forms.TextBox
        Me.txtKeywords2 = New System.Windows.Forms.TextBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.rdoAll = New System.Windows.Forms.RadioButton
        Me.rdoFrequent = New System.Windows.Forms.RadioButton
        Me.rdoRecent = New System.Windows.Forms.RadioButton
        Me.rdoAllUsed = New System.Windows.Forms.RadioButton
        Me.btnOK = New System.Windows.Forms.Button
        Me.lblSection = New System.Windows.Forms.Label
        Me.btnCancel = New System.Windows.Forms.Button
        Me.pnlSearch = New System.Windows.Forms.Panel
        Me.GroupBox13 = New System.Windows.Forms.GroupBox
        Me.lstProcessCodes = New System.Windows.Forms.CheckedListBox
        Me.pnlMain = New System.Windows.Forms.Panel
        Me.cboSectionFilter = New System.Windows.Forms.ComboBox
        Me.dgvCodes = New System.Windows.Forms.DataGridView
        Me.Column7 = New System.Windows.Forms.DataGridViewImageColumn
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column4 = New System.Windows.Forms.DataGridViewComboBoxColumn
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.pnlTreeView = New System.Windows.Forms.Panel
        Me.picClose = New System.Windows.Forms.PictureBox
        Me.lblTreeViewHeader = New System.Windows.Forms.Label
        Me.tvwCodes = New System.Windows.Forms.TreeView
        Me.mnuSubSections = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.RenameThisSubsectionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.grpSection = New System.Windows.Forms.GroupBox
        Me.btnAddCode = New System.Windows.Forms.Button
        Me.btnAddSection = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.cboPriceList = New System.Windows.Forms.ComboBox
        Me.pnlButtons = New System.Windows.Forms.Panel
        Me.lblCount = New System.Windows.Forms.Label
        Me.btnDrop = New System.Windows.Forms.Button
        Me.grpLoading = New System.Windows.Forms.GroupBox
        Me.btnStop = New System.Windows.Forms.Button
        Me.lblLoading = New System.Windows.Forms.Label
        Me.prgLoading = New System.Windows.Forms.ProgressBar
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.popUpToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.mnuSections = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.HideTheseSectionsInFutureSearchesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ShowTheseSectionsInFutureSearchesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.RenameThisSectionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DeleteThisSectionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.AddANewCodeToThisSectionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator
        Me.PlaceSectionsIntoGroupsInteriorExteriorEtcToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuCodes = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.AddToEstimateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.HideTheseCodesMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ShowTheseCodesMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.EditThisCodeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CopyThisCodeToMakeANewOneToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CombineTheseTwoCodesIntoOneToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.DeleteThisCodeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator
        Me.MoveTheseCodesIntoANewSubsectionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MoveTheseCodesToANewSectionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.grpSearch.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlSearch.SuspendLayout()
        Me.GroupBox13.SuspendLayout()
        Me.pnlMain.SuspendLayout()
        CType(Me.dgvCodes, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlTreeView.SuspendLayout()
        CType(Me.picClose, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.mnuSubSections.SuspendLayout()
        Me.grpSection.SuspendLayout()
        Me.pnlButtons.SuspendLayout()
        Me.grpLoading.SuspendLayout()
        Me.mnuSections.SuspendLayout()
        Me.mnuCodes.SuspendLayout()
        Me.SuspendLayout()
        '
        'lvwSections
        '
        Me.lvwSections.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2})
        Me.lvwSections.FullRowSelect = True
        Me.lvwSections.GridLines = True
        Me.lvwSections.Location = New System.Drawing.Point(7, 42)
        Me.lvwSections.Name = "lvwSections"
        Me.lvwSections.Size = New System.Drawing.Size(347, 235)
        Me.lvwSections.TabIndex = 0
        Me.lvwSections.UseCompatibleStateImageBehavior = False
        Me.lvwSections.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Section"
        Me.ColumnHeader1.Width = 98
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = ""
        Me.ColumnHeader2.Width = 197
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(16, 24)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(89, 13)
        Me.Label11.TabIndex = 335
        Me.Label11.Text = "Search keywords"
        '
        'txtKeywords1
        '
        Me.txtKeywords1.Location = New System.Drawing.Point(17, 40)
        Me.txtKeywords1.Name = "txtKeywords1"
        Me.txtKeywords1.Size = New System.Drawing.Size(206, 21)
        Me.txtKeywords1.TabIndex = 334
        '
        'grpSearch
        '
        Me.grpSearch.Controls.Add(Me.btnClearSearch)
        Me.grpSearch.Controls.Add(Me.chkAllCodes)
        Me.grpSearch.Controls.Add(Me.btnSearch)
        Me.grpSearch.Controls.Add(Me.chkThisSectionOnly)
        Me.grpSearch.Controls.Add(Me.txtKeywords5)
        Me.grpSearch.Controls.Add(Me.txtKeywords4)
        Me.grpSearch.Controls.Add(Me.txtKeywords3)
        Me.grpSearch.Controls.Add(Me.txtKeywords2)
        Me.grpSearch.Controls.Add(Me.txtKeywords1)
        Me.grpSearch.Controls.Add(Me.Label11)
        Me.grpSearch.Location = New System.Drawing.Point(4, 52)
        Me.grpSearch.Name = "grpSearch"
        Me.grpSearch.Size = New System.Drawing.Size(238, 303)
        Me.grpSearch.TabIndex = 336
        Me.grpSearch.TabStop = False
        Me.grpSearch.Text = "Search by Description"
        '
        'btnClearSearch
        '
        Me.btnClearSearch.Location = New System.Drawing.Point(141, 177)
        Me.btnClearSearch.Name = "btnClearSearch"
        Me.btnClearSearch.Size = New System.Drawing.Size(82, 23)
        Me.btnClearSearch.TabIndex = 344
        Me.btnClearSearch.Text = "Clear Search"
        Me.btnClearSearch.UseVisualStyleBackColor = True
        '
        'chkAllCodes
        '
        Me.chkAllCodes.Location = New System.Drawing.Point(38, 245)
        Me.chkAllCodes.Name = "chkAllCodes"
        Me.chkAllCodes.Size = New System.Drawing.Size(185, 44)
        Me.chkAllCodes.TabIndex = 6
        Me.chkAllCodes.Text = "Show All Codes (including those that are Hidden)"
        Me.chkAllCodes.UseVisualStyleBackColor = True
        '
        'btnSearch
        '
        Me.btnSearch.Location = New System.Drawing.Point(19, 177)
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.Size = New System.Drawing.Size(76, 23)
        Me.btnSearch.TabIndex = 340
        Me.btnSearch.Text = "Search"
        Me.btnSearch.UseVisualStyleBackColor = True
        '
        'chkThisSectionOnly
        '
        Me.chkThisSectionOnly.AutoSize = True
        Me.chkThisSectionOnly.Location = New System.Drawing.Point(38, 222)
        Me.chkThisSectionOnly.Name = "chkThisSectionOnly"
        Me.chkThisSectionOnly.Size = New System.Drawing.Size(142, 17)
        Me.chkThisSectionOnly.TabIndex = 4
        Me.chkThisSectionOnly.Text = "Search this Section Only"
        Me.chkThisSectionOnly.UseVisualStyleBackColor = True
        '
        'txtKeywords5
        '
        Me.txtKeywords5.Location = New System.Drawing.Point(19, 148)
        Me.txtKeywords5.Name = "txtKeywords5"
        Me.txtKeywords5.Size = New System.Drawing.Size(204, 21)
        Me.txtKeywords5.TabIndex = 339
        '
        'txtKeywords4
        '
        Me.txtKeywords4.Location = New System.Drawing.Point(19, 121)
        Me.txtKeywords4.Name = "txtKeywords4"
        Me.txtKeywords4.Size = New System.Drawing.Size(204, 21)
        Me.txtKeywords4.TabIndex = 338
        '
        'txtKeywords3
        '
        Me.txtKeywords3.Location = New System.Drawing.Point(19, 94)
        Me.txtKeywords3.Name = "txtKeywords3"
        Me.txtKeywords3.Size = New System.Drawing.Size(204, 21)
        Me.txtKeywords3.TabIndex = 337
        '
        'txtKeywords2
        '
        Me.txtKeywords2.Location = New System.Drawing.Point(17, 67)
        Me.txtKeywords2.Name = "txtKeywords2"
        Me.txtKeywords2.Size = New System.Drawing.Size(206, 21)
        Me.txtKeywords2.TabIndex = 336
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.PictureBox2)
        Me.GroupBox3.Controls.Add(Me.PictureBox1)
        Me.GroupBox3.Controls.Add(Me.rdoAll)
        Me.GroupBox3.Controls.Add(Me.rdoFrequent)
        Me.GroupBox3.Controls.Add(Me.rdoRecent)
        Me.GroupBox3.Controls.Add(Me.rdoAllUsed)
        Me.GroupBox3.Location = New System.Drawing.Point(486, 409)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(239, 150)
        Me.GroupBox3.TabIndex = 340
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Show"
        Me.GroupBox3.Visible = False
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = Global.iScopeWebService.My.Resources.Resources.star_green
        Me.PictureBox2.Location = New System.Drawing.Point(7, 72)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(20, 20)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox2.TabIndex = 7
        Me.PictureBox2.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = Global.iScopeWebService.My.Resources.Resources.star_yellow
        Me.PictureBox1.Location = New System.Drawing.Point(6, 95)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(20, 20)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabIndex = 6
        Me.PictureBox1.TabStop = False
        '
        'rdoAll
        '
        Me.rdoAll.AutoSize = True
        Me.rdoAll.Location = New System.Drawing.Point(39, 26)
        Me.rdoAll.Name = "rdoAll"
        Me.rdoAll.Size = New System.Drawing.Size(112, 17)
        Me.rdoAll.TabIndex = 5
        Me.rdoAll.TabStop = True
        Me.rdoAll.Text = "All available codes"
        Me.rdoAll.UseVisualStyleBackColor = True
        '
        'rdoFrequent
        '
        Me.rdoFrequent.AutoSize = True
        Me.rdoFrequent.Location = New System.Drawing.Point(39, 72)
        Me.rdoFrequent.Name = "rdoFrequent"
        Me.rdoFrequent.Size = New System.Drawing.Size(158, 17)
        Me.rdoFrequent.TabIndex = 2
        Me.rdoFrequent.TabStop = True
        Me.rdoFrequent.Text = "Frequently Used codes only"
        Me.rdoFrequent.UseVisualStyleBackColor = False
        '
        'rdoRecent
        '
        Me.rdoRecent.AutoSize = True
        Me.rdoRecent.Location = New System.Drawing.Point(39, 95)
        Me.rdoRecent.Name = "rdoRecent"
        Me.rdoRecent.Size = New System.Drawing.Size(148, 17)
        Me.rdoRecent.TabIndex = 1
        Me.rdoRecent.TabStop = True
        Me.rdoRecent.Text = "Recently Used codes only"
        Me.rdoRecent.UseVisualStyleBackColor = False
        '
        'rdoAllUsed
        '
        Me.rdoAllUsed.AutoSize = True
        Me.rdoAllUsed.Location = New System.Drawing.Point(39, 48)
        Me.rdoAllUsed.Name = "rdoAllUsed"
        Me.rdoAllUsed.Size = New System.Drawing.Size(175, 17)
        Me.rdoAllUsed.TabIndex = 0
        Me.rdoAllUsed.TabStop = True
        Me.rdoAllUsed.Text = "All codes that I have ever used"
        Me.rdoAllUsed.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.BackColor = System.Drawing.Color.LawnGreen
        Me.btnOK.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnOK.Location = New System.Drawing.Point(247, 3)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(86, 27)
        Me.btnOK.TabIndex = 337
        Me.btnOK.Text = "OK"
        Me.popUpToolTip.SetToolTip(Me.btnOK, "Close this screen and add all items into the estimate")
        Me.btnOK.UseVisualStyleBackColor = False
        '
        'lblSection
        '
        Me.lblSection.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSection.Location = New System.Drawing.Point(3, 4)
        Me.lblSection.Name = "lblSection"
        Me.lblSection.Size = New System.Drawing.Size(265, 45)
        Me.lblSection.TabIndex = 339
        Me.lblSection.Text = "Section"
        '
        'btnCancel
        '
        Me.btnCancel.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(348, 3)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(86, 27)
        Me.btnCancel.TabIndex = 340
        Me.btnCancel.Text = "Cancel"
        Me.popUpToolTip.SetToolTip(Me.btnCancel, "Close this screen without adding any items into the estimate")
        Me.btnCancel.UseVisualStyleBackColor = False
        '
        'pnlSearch
        '
        Me.pnlSearch.AutoScroll = True
        Me.pnlSearch.Controls.Add(Me.lblSection)
        Me.pnlSearch.Controls.Add(Me.grpSearch)
        Me.pnlSearch.Dock = System.Windows.Forms.DockStyle.Left
        Me.pnlSearch.Location = New System.Drawing.Point(0, 0)
        Me.pnlSearch.Name = "pnlSearch"
        Me.pnlSearch.Size = New System.Drawing.Size(270, 935)
        Me.pnlSearch.TabIndex = 343
        '
        'GroupBox13
        '
        Me.GroupBox13.Controls.Add(Me.lstProcessCodes)
        Me.GroupBox13.Location = New System.Drawing.Point(359, 468)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Size = New System.Drawing.Size(114, 91)
        Me.GroupBox13.TabIndex = 346
        Me.GroupBox13.TabStop = False
        Me.GroupBox13.Text = "Show these Process Codes"
        Me.GroupBox13.Visible = False
        '
        'lstProcessCodes
        '
        Me.lstProcessCodes.CheckOnClick = True
        Me.lstProcessCodes.FormattingEnabled = True
        Me.lstProcessCodes.Location = New System.Drawing.Point(11, 20)
        Me.lstProcessCodes.Name = "lstProcessCodes"
        Me.lstProcessCodes.Size = New System.Drawing.Size(206, 180)
        Me.lstProcessCodes.TabIndex = 1
        '
        'pnlMain
        '
        Me.pnlMain.Controls.Add(Me.GroupBox13)
        Me.pnlMain.Controls.Add(Me.cboSectionFilter)
        Me.pnlMain.Controls.Add(Me.dgvCodes)
        Me.pnlMain.Controls.Add(Me.pnlTreeView)
        Me.pnlMain.Controls.Add(Me.grpSection)
        Me.pnlMain.Controls.Add(Me.GroupBox3)
        Me.pnlMain.Controls.Add(Me.Label1)
        Me.pnlMain.Controls.Add(Me.cboPriceList)
        Me.pnlMain.Controls.Add(Me.pnlButtons)
        Me.pnlMain.Controls.Add(Me.grpLoading)
        Me.pnlMain.Controls.Add(Me.lvwSections)
        Me.pnlMain.Dock = System.Windows.Forms.DockStyle.Left
        Me.pnlMain.Location = New System.Drawing.Point(270, 0)
        Me.pnlMain.Name = "pnlMain"
        Me.pnlMain.Size = New System.Drawing.Size(828, 935)
        Me.pnlMain.TabIndex = 344
        '
        'cboSectionFilter
        '
        Me.cboSectionFilter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSectionFilter.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboSectionFilter.FormattingEnabled = True
        Me.cboSectionFilter.Location = New System.Drawing.Point(9, 283)
        Me.cboSectionFilter.Name = "cboSectionFilter"
        Me.cboSectionFilter.Size = New System.Drawing.Size(61, 21)
        Me.cboSectionFilter.TabIndex = 366
        '
        'dgvCodes
        '
        Me.dgvCodes.AllowUserToAddRows = False
        Me.dgvCodes.AllowUserToDeleteRows = False
        Me.dgvCodes.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvCodes.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column7, Me.Column1, Me.Column3, Me.Column4, Me.Column5, Me.Column6})
        Me.dgvCodes.Location = New System.Drawing.Point(565, 40)
        Me.dgvCodes.Name = "dgvCodes"
        Me.dgvCodes.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvCodes.Size = New System.Drawing.Size(250, 270)
        Me.dgvCodes.TabIndex = 365
        '
        'Column7
        '
        Me.Column7.HeaderText = ""
        Me.Column7.Name = "Column7"
        Me.Column7.ReadOnly = True
        Me.Column7.Width = 20
        '
        'Column1
        '
        Me.Column1.HeaderText = "Section"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.Width = 75
        '
        'Column3
        '
        Me.Column3.HeaderText = "Definition"
        Me.Column3.Name = "Column3"
        Me.Column3.ReadOnly = True
        Me.Column3.Width = 300
        '
        'Column4
        '
        Me.Column4.HeaderText = "Process"
        Me.Column4.Name = "Column4"
        Me.Column4.Width = 200
        '
        'Column5
        '
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Column5.DefaultCellStyle = DataGridViewCellStyle1
        Me.Column5.HeaderText = "Cost"
        Me.Column5.Name = "Column5"
        Me.Column5.ReadOnly = True
        Me.Column5.Width = 75
        '
        'Column6
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Column6.DefaultCellStyle = DataGridViewCellStyle2
        Me.Column6.HeaderText = "Measure"
        Me.Column6.Name = "Column6"
        Me.Column6.ReadOnly = True
        Me.Column6.Width = 50
        '
        'pnlTreeView
        '
        Me.pnlTreeView.BackColor = System.Drawing.Color.DodgerBlue
        Me.pnlTreeView.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlTreeView.Controls.Add(Me.picClose)
        Me.pnlTreeView.Controls.Add(Me.lblTreeViewHeader)
        Me.pnlTreeView.Controls.Add(Me.tvwCodes)
        Me.pnlTreeView.Location = New System.Drawing.Point(359, 42)
        Me.pnlTreeView.Name = "pnlTreeView"
        Me.pnlTreeView.Size = New System.Drawing.Size(200, 269)
        Me.pnlTreeView.TabIndex = 362
        Me.pnlTreeView.Visible = False
        '
        'picClose
        '
        Me.picClose.Image = Global.iScopeWebService.My.Resources.Resources.delete
        Me.picClose.Location = New System.Drawing.Point(170, 4)
        Me.picClose.Name = "picClose"
        Me.picClose.Size = New System.Drawing.Size(25, 23)
        Me.picClose.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picClose.TabIndex = 363
        Me.picClose.TabStop = False
        '
        'lblTreeViewHeader
        '
        Me.lblTreeViewHeader.AutoSize = True
        Me.lblTreeViewHeader.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTreeViewHeader.ForeColor = System.Drawing.Color.White
        Me.lblTreeViewHeader.Location = New System.Drawing.Point(4, 4)
        Me.lblTreeViewHeader.Name = "lblTreeViewHeader"
        Me.lblTreeViewHeader.Size = New System.Drawing.Size(53, 14)
        Me.lblTreeViewHeader.TabIndex = 362
        Me.lblTreeViewHeader.Text = "Section"
        '
        'tvwCodes
        '
        Me.tvwCodes.ContextMenuStrip = Me.mnuSubSections
        Me.tvwCodes.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.tvwCodes.FullRowSelect = True
        Me.tvwCodes.Location = New System.Drawing.Point(0, 33)
        Me.tvwCodes.Name = "tvwCodes"
        Me.tvwCodes.Size = New System.Drawing.Size(198, 234)
        Me.tvwCodes.TabIndex = 361
        '
        'mnuSubSections
        '
        Me.mnuSubSections.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RenameThisSubsectionToolStripMenuItem})
        Me.mnuSubSections.Name = "mnuSubSections"
        Me.mnuSubSections.Size = New System.Drawing.Size(205, 26)
        '
        'RenameThisSubsectionToolStripMenuItem
        '
        Me.RenameThisSubsectionToolStripMenuItem.Name = "RenameThisSubsectionToolStripMenuItem"
        Me.RenameThisSubsectionToolStripMenuItem.Size = New System.Drawing.Size(204, 22)
        Me.RenameThisSubsectionToolStripMenuItem.Text = "Rename this sub-section"
        '
        'grpSection
        '
        Me.grpSection.Controls.Add(Me.btnAddCode)
        Me.grpSection.Controls.Add(Me.btnAddSection)
        Me.grpSection.Location = New System.Drawing.Point(6, 314)
        Me.grpSection.Name = "grpSection"
        Me.grpSection.Size = New System.Drawing.Size(350, 41)
        Me.grpSection.TabIndex = 347
        Me.grpSection.TabStop = False
        '
        'btnAddCode
        '
        Me.btnAddCode.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnAddCode.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAddCode.Location = New System.Drawing.Point(178, 17)
        Me.btnAddCode.Name = "btnAddCode"
        Me.btnAddCode.Size = New System.Drawing.Size(169, 21)
        Me.btnAddCode.TabIndex = 17
        Me.btnAddCode.Text = "Add a New Code to this Section"
        Me.btnAddCode.UseVisualStyleBackColor = True
        '
        'btnAddSection
        '
        Me.btnAddSection.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnAddSection.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAddSection.Location = New System.Drawing.Point(3, 17)
        Me.btnAddSection.Name = "btnAddSection"
        Me.btnAddSection.Size = New System.Drawing.Size(110, 21)
        Me.btnAddSection.TabIndex = 15
        Me.btnAddSection.Text = "Add a New Section"
        Me.btnAddSection.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(6, 14)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(58, 13)
        Me.Label1.TabIndex = 343
        Me.Label1.Text = "Price List"
        '
        'cboPriceList
        '
        Me.cboPriceList.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPriceList.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboPriceList.FormattingEnabled = True
        Me.cboPriceList.Location = New System.Drawing.Point(82, 10)
        Me.cboPriceList.Name = "cboPriceList"
        Me.cboPriceList.Size = New System.Drawing.Size(271, 21)
        Me.cboPriceList.TabIndex = 346
        '
        'pnlButtons
        '
        Me.pnlButtons.Controls.Add(Me.lblCount)
        Me.pnlButtons.Controls.Add(Me.btnDrop)
        Me.pnlButtons.Controls.Add(Me.btnOK)
        Me.pnlButtons.Controls.Add(Me.btnCancel)
        Me.pnlButtons.Location = New System.Drawing.Point(359, 4)
        Me.pnlButtons.Name = "pnlButtons"
        Me.pnlButtons.Size = New System.Drawing.Size(437, 32)
        Me.pnlButtons.TabIndex = 345
        '
        'lblCount
        '
        Me.lblCount.AutoSize = True
        Me.lblCount.Location = New System.Drawing.Point(136, 10)
        Me.lblCount.Name = "lblCount"
        Me.lblCount.Size = New System.Drawing.Size(43, 13)
        Me.lblCount.TabIndex = 342
        Me.lblCount.Text = "0 Items"
        '
        'btnDrop
        '
        Me.btnDrop.BackColor = System.Drawing.Color.Gold
        Me.btnDrop.Image = Global.iScopeWebService.My.Resources.Resources.shoppingcart
        Me.btnDrop.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnDrop.Location = New System.Drawing.Point(3, 2)
        Me.btnDrop.Name = "btnDrop"
        Me.btnDrop.Size = New System.Drawing.Size(127, 27)
        Me.btnDrop.TabIndex = 341
        Me.btnDrop.Text = "Add Item(s) to Cart"
        Me.btnDrop.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.popUpToolTip.SetToolTip(Me.btnDrop, "Add highlighted items into the estimate and allow further selection")
        Me.btnDrop.UseVisualStyleBackColor = False
        '
        'grpLoading
        '
        Me.grpLoading.BackColor = System.Drawing.Color.DarkSeaGreen
        Me.grpLoading.Controls.Add(Me.btnStop)
        Me.grpLoading.Controls.Add(Me.lblLoading)
        Me.grpLoading.Controls.Add(Me.prgLoading)
        Me.grpLoading.Location = New System.Drawing.Point(22, 361)
        Me.grpLoading.Name = "grpLoading"
        Me.grpLoading.Size = New System.Drawing.Size(309, 63)
        Me.grpLoading.TabIndex = 344
        Me.grpLoading.TabStop = False
        '
        'btnStop
        '
        Me.btnStop.Location = New System.Drawing.Point(238, 20)
        Me.btnStop.Name = "btnStop"
        Me.btnStop.Size = New System.Drawing.Size(51, 23)
        Me.btnStop.TabIndex = 343
        Me.btnStop.Text = "Stop"
        Me.btnStop.UseVisualStyleBackColor = True
        '
        'lblLoading
        '
        Me.lblLoading.AutoSize = True
        Me.lblLoading.Location = New System.Drawing.Point(6, 17)
        Me.lblLoading.Name = "lblLoading"
        Me.lblLoading.Size = New System.Drawing.Size(56, 13)
        Me.lblLoading.TabIndex = 342
        Me.lblLoading.Text = "Loading..."
        '
        'prgLoading
        '
        Me.prgLoading.Location = New System.Drawing.Point(6, 33)
        Me.prgLoading.Name = "prgLoading"
        Me.prgLoading.Size = New System.Drawing.Size(208, 10)
        Me.prgLoading.TabIndex = 341
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "star_green.png")
        Me.ImageList1.Images.SetKeyName(1, "star_yellow.png")
        '
        'mnuSections
        '
        Me.mnuSections.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HideTheseSectionsInFutureSearchesToolStripMenuItem, Me.ShowTheseSectionsInFutureSearchesToolStripMenuItem, Me.ToolStripSeparator2, Me.RenameThisSectionToolStripMenuItem, Me.DeleteThisSectionToolStripMenuItem, Me.ToolStripSeparator3, Me.AddANewCodeToThisSectionToolStripMenuItem, Me.ToolStripSeparator7, Me.PlaceSectionsIntoGroupsInteriorExteriorEtcToolStripMenuItem})
        Me.mnuSections.Name = "mnuSections"
        Me.mnuSections.Size = New System.Drawing.Size(331, 154)
        '
        'HideTheseSectionsInFutureSearchesToolStripMenuItem
        '
        Me.HideTheseSectionsInFutureSearchesToolStripMenuItem.Image = Global.iScopeWebService.My.Resources.Resources.lightbulb
        Me.HideTheseSectionsInFutureSearchesToolStripMenuItem.Name = "HideTheseSectionsInFutureSearchesToolStripMenuItem"
        Me.HideTheseSectionsInFutureSearchesToolStripMenuItem.Size = New System.Drawing.Size(330, 22)
        Me.HideTheseSectionsInFutureSearchesToolStripMenuItem.Text = "Hide these Sections in future searches"
        '
        'ShowTheseSectionsInFutureSearchesToolStripMenuItem
        '
        Me.ShowTheseSectionsInFutureSearchesToolStripMenuItem.Image = Global.iScopeWebService.My.Resources.Resources.lightbulb_on
        Me.ShowTheseSectionsInFutureSearchesToolStripMenuItem.Name = "ShowTheseSectionsInFutureSearchesToolStripMenuItem"
        Me.ShowTheseSectionsInFutureSearchesToolStripMenuItem.Size = New System.Drawing.Size(330, 22)
        Me.ShowTheseSectionsInFutureSearchesToolStripMenuItem.Text = "Show these Sections in future searches"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(327, 6)
        '
        'RenameThisSectionToolStripMenuItem
        '
        Me.RenameThisSectionToolStripMenuItem.Image = Global.iScopeWebService.My.Resources.Resources.edit
        Me.RenameThisSectionToolStripMenuItem.Name = "RenameThisSectionToolStripMenuItem"
        Me.RenameThisSectionToolStripMenuItem.Size = New System.Drawing.Size(330, 22)
        Me.RenameThisSectionToolStripMenuItem.Text = "Rename this Section"
        '
        'DeleteThisSectionToolStripMenuItem
        '
        Me.DeleteThisSectionToolStripMenuItem.Image = Global.iScopeWebService.My.Resources.Resources.cross
        Me.DeleteThisSectionToolStripMenuItem.Name = "DeleteThisSectionToolStripMenuItem"
        Me.DeleteThisSectionToolStripMenuItem.Size = New System.Drawing.Size(330, 22)
        Me.DeleteThisSectionToolStripMenuItem.Text = "Delete this Section"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(327, 6)
        '
        'AddANewCodeToThisSectionToolStripMenuItem
        '
        Me.AddANewCodeToThisSectionToolStripMenuItem.Image = Global.iScopeWebService.My.Resources.Resources.add
        Me.AddANewCodeToThisSectionToolStripMenuItem.Name = "AddANewCodeToThisSectionToolStripMenuItem"
        Me.AddANewCodeToThisSectionToolStripMenuItem.Size = New System.Drawing.Size(330, 22)
        Me.AddANewCodeToThisSectionToolStripMenuItem.Text = "Add a New Code to this Section"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(327, 6)
        '
        'PlaceSectionsIntoGroupsInteriorExteriorEtcToolStripMenuItem
        '
        Me.PlaceSectionsIntoGroupsInteriorExteriorEtcToolStripMenuItem.Image = Global.iScopeWebService.My.Resources.Resources.preferences
        Me.PlaceSectionsIntoGroupsInteriorExteriorEtcToolStripMenuItem.Name = "PlaceSectionsIntoGroupsInteriorExteriorEtcToolStripMenuItem"
        Me.PlaceSectionsIntoGroupsInteriorExteriorEtcToolStripMenuItem.Size = New System.Drawing.Size(330, 22)
        Me.PlaceSectionsIntoGroupsInteriorExteriorEtcToolStripMenuItem.Text = "Place Sections into Groups (Interior, Exterior, etc)"
        '
        'mnuCodes
        '
        Me.mnuCodes.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AddToEstimateToolStripMenuItem, Me.ToolStripSeparator1, Me.HideTheseCodesMenuItem, Me.ShowTheseCodesMenuItem, Me.ToolStripSeparator4, Me.EditThisCodeToolStripMenuItem, Me.CopyThisCodeToMakeANewOneToolStripMenuItem, Me.CombineTheseTwoCodesIntoOneToolStripMenuItem, Me.ToolStripSeparator5, Me.DeleteThisCodeToolStripMenuItem, Me.ToolStripSeparator6, Me.MoveTheseCodesIntoANewSubsectionToolStripMenuItem, Me.MoveTheseCodesToANewSectionToolStripMenuItem})
        Me.mnuCodes.Name = "mnuSections"
        Me.mnuCodes.Size = New System.Drawing.Size(316, 226)
        '
        'AddToEstimateToolStripMenuItem
        '
        Me.AddToEstimateToolStripMenuItem.Image = Global.iScopeWebService.My.Resources.Resources.check
        Me.AddToEstimateToolStripMenuItem.Name = "AddToEstimateToolStripMenuItem"
        Me.AddToEstimateToolStripMenuItem.Size = New System.Drawing.Size(315, 22)
        Me.AddToEstimateToolStripMenuItem.Text = "Add to Estimate"
        Me.AddToEstimateToolStripMenuItem.ToolTipText = "Drop this code into your estimate"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(312, 6)
        '
        'HideTheseCodesMenuItem
        '
        Me.HideTheseCodesMenuItem.Image = Global.iScopeWebService.My.Resources.Resources.lightbulb
        Me.HideTheseCodesMenuItem.Name = "HideTheseCodesMenuItem"
        Me.HideTheseCodesMenuItem.Size = New System.Drawing.Size(315, 22)
        Me.HideTheseCodesMenuItem.Text = "Hide these Codes in future searches"
        Me.HideTheseCodesMenuItem.ToolTipText = "Make this list shorter by hiding items that you never use"
        '
        'ShowTheseCodesMenuItem
        '
        Me.ShowTheseCodesMenuItem.Image = Global.iScopeWebService.My.Resources.Resources.lightbulb_on
        Me.ShowTheseCodesMenuItem.Name = "ShowTheseCodesMenuItem"
        Me.ShowTheseCodesMenuItem.Size = New System.Drawing.Size(315, 22)
        Me.ShowTheseCodesMenuItem.Text = "Show these Codes in future searches"
        Me.ShowTheseCodesMenuItem.ToolTipText = "Reinstate hidden items"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(312, 6)
        '
        'EditThisCodeToolStripMenuItem
        '
        Me.EditThisCodeToolStripMenuItem.Image = Global.iScopeWebService.My.Resources.Resources.edit
        Me.EditThisCodeToolStripMenuItem.Name = "EditThisCodeToolStripMenuItem"
        Me.EditThisCodeToolStripMenuItem.Size = New System.Drawing.Size(315, 22)
        Me.EditThisCodeToolStripMenuItem.Text = "Edit this Code"
        Me.EditThisCodeToolStripMenuItem.ToolTipText = "Edit description, pricing and other details"
        '
        'CopyThisCodeToMakeANewOneToolStripMenuItem
        '
        Me.CopyThisCodeToMakeANewOneToolStripMenuItem.Image = Global.iScopeWebService.My.Resources.Resources.update_data
        Me.CopyThisCodeToMakeANewOneToolStripMenuItem.Name = "CopyThisCodeToMakeANewOneToolStripMenuItem"
        Me.CopyThisCodeToMakeANewOneToolStripMenuItem.Size = New System.Drawing.Size(315, 22)
        Me.CopyThisCodeToMakeANewOneToolStripMenuItem.Text = "Copy this Code to make a new Price List Entry"
        Me.CopyThisCodeToMakeANewOneToolStripMenuItem.ToolTipText = "The new code adopts the pricing of the original and is also updated with any pric" & _
            "e list changes"
        '
        'CombineTheseTwoCodesIntoOneToolStripMenuItem
        '
        Me.CombineTheseTwoCodesIntoOneToolStripMenuItem.Image = Global.iScopeWebService.My.Resources.Resources.refresh
        Me.CombineTheseTwoCodesIntoOneToolStripMenuItem.Name = "CombineTheseTwoCodesIntoOneToolStripMenuItem"
        Me.CombineTheseTwoCodesIntoOneToolStripMenuItem.Size = New System.Drawing.Size(315, 22)
        Me.CombineTheseTwoCodesIntoOneToolStripMenuItem.Text = "Combine these two Codes into one"
        Me.CombineTheseTwoCodesIntoOneToolStripMenuItem.ToolTipText = "Make a new code that merges two others together and combines their pricing"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(312, 6)
        '
        'DeleteThisCodeToolStripMenuItem
        '
        Me.DeleteThisCodeToolStripMenuItem.Image = Global.iScopeWebService.My.Resources.Resources.cross
        Me.DeleteThisCodeToolStripMenuItem.Name = "DeleteThisCodeToolStripMenuItem"
        Me.DeleteThisCodeToolStripMenuItem.Size = New System.Drawing.Size(315, 22)
        Me.DeleteThisCodeToolStripMenuItem.Text = "Delete this Code"
        Me.DeleteThisCodeToolStripMenuItem.ToolTipText = "Permanently Delete codes that you are sure that you will never use - consider ""Hi" & _
            "de"" instead"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(312, 6)
        '
        'MoveTheseCodesIntoANewSubsectionToolStripMenuItem
        '
        Me.MoveTheseCodesIntoANewSubsectionToolStripMenuItem.Image = Global.iScopeWebService.My.Resources.Resources.view
        Me.MoveTheseCodesIntoANewSubsectionToolStripMenuItem.Name = "MoveTheseCodesIntoANewSubsectionToolStripMenuItem"
        Me.MoveTheseCodesIntoANewSubsectionToolStripMenuItem.Size = New System.Drawing.Size(315, 22)
        Me.MoveTheseCodesIntoANewSubsectionToolStripMenuItem.Text = "Move these Codes into a new sub-section"
        '
        'MoveTheseCodesToANewSectionToolStripMenuItem
        '
        Me.MoveTheseCodesToANewSectionToolStripMenuItem.Image = Global.iScopeWebService.My.Resources.Resources.export1
        Me.MoveTheseCodesToANewSectionToolStripMenuItem.Name = "MoveTheseCodesToANewSectionToolStripMenuItem"
        Me.MoveTheseCodesToANewSectionToolStripMenuItem.Size = New System.Drawing.Size(315, 22)
        Me.MoveTheseCodesToANewSectionToolStripMenuItem.Text = "Move these Codes to a new Section"
        '
        'frmPriceList
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(1144, 935)
        Me.Controls.Add(Me.pnlMain)
        Me.Controls.Add(Me.pnlSearch)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KeyPreview = True
        Me.MinimizeBox = False
        Me.Name = "frmPriceList"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Price List"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.grpSearch.ResumeLayout(False)
        Me.grpSearch.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlSearch.ResumeLayout(False)
        Me.GroupBox13.ResumeLayout(False)
        Me.pnlMain.ResumeLayout(False)
        Me.pnlMain.PerformLayout()
        CType(Me.dgvCodes, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlTreeView.ResumeLayout(False)
        Me.pnlTreeView.PerformLayout()
        CType(Me.picClose, System.ComponentModel.ISupportInitialize).EndInit()
        Me.mnuSubSections.ResumeLayout(False)
        Me.grpSection.ResumeLayout(False)
        Me.pnlButtons.ResumeLayout(False)
        Me.pnlButtons.PerformLayout()
        Me.grpLoading.ResumeLayout(False)
        Me.grpLoading.PerformLayout()
        Me.mnuSections.ResumeLayout(False)
        Me.mnuCodes.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
