Partial Class frmAddRoom
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAddRoom))
        Me.lstRooms = New System.Windows.Forms.ListBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.chkIncludeFixtures = New System.Windows.Forms.CheckBox
        Me.chkTasks = New System.Windows.Forms.CheckBox
        Me.chkOpenings = New System.Windows.Forms.CheckBox
        Me.lstEstimates = New System.Windows.Forms.ListBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.dgvRooms = New System.Windows.Forms.DataGridView
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ceiling = New System.Windows.Forms.DataGridViewComboBoxColumn
        Me.Column7 = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.Column5 = New System.Windows.Forms.DataGridViewButtonColumn
        Me.Column6 = New System.Windows.Forms.DataGridViewButtonColumn
        Me.Column8 = New System.Windows.Forms.DataGridViewButtonColumn
        Me.grpCopyRoom = New System.Windows.Forms.GroupBox
        Me.chkTemplate = New System.Windows.Forms.CheckBox
        Me.btnCopy = New System.Windows.Forms.Button
        Me.grpOpenings = New System.Windows.Forms.GroupBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.lblExteriorWalls = New System.Windows.Forms.Label
        Me.lstExteriorWalls = New System.Windows.Forms.CheckedListBox
        Me.btnDeleteMW = New System.Windows.Forms.Button
        Me.lvwOpenings = New System.Windows.Forms.ListView
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.lblOpenings = New System.Windows.Forms.Label
        Me.pnlOpenings = New System.Windows.Forms.FlowLayoutPanel
        Me.lblWindows = New System.Windows.Forms.Label
        Me.pnlWindows = New System.Windows.Forms.FlowLayoutPanel
        Me.lblDoors = New System.Windows.Forms.Label
        Me.pnlDoors = New System.Windows.Forms.FlowLayoutPanel
        Me.pnlDims = New System.Windows.Forms.Panel
        Me.btnAddOffset = New System.Windows.Forms.Button
        Me.txtOffsetName = New System.Windows.Forms.TextBox
        Me.txtHeight = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtWidth = New System.Windows.Forms.TextBox
        Me.txtLength = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.btnDeleteOffset = New System.Windows.Forms.Button
        Me.lvwOffsets = New System.Windows.Forms.ListView
        Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.grpExistingRooms = New System.Windows.Forms.GroupBox
        Me.btnMoveToGrid = New System.Windows.Forms.Button
        Me.lstExistingRooms = New System.Windows.Forms.ListBox
        Me.btnCancel = New System.Windows.Forms.Button
        Me.mnuOptions = New System.Windows.Forms.MenuStrip
        Me.RoomListToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ManageRoomNameSuggestionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.btnOK = New System.Windows.Forms.Button
        Me.tmrJumpCell = New System.Windows.Forms.Timer(Me.components)
        Me.nHeight = New System.Windows.Forms.NumericUpDown
        Me.Label8 = New System.Windows.Forms.Label
        Me.txtDefaultHeight = New System.Windows.Forms.TextBox
        Me.grpOffsets = New System.Windows.Forms.GroupBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.grpFixtures = New System.Windows.Forms.GroupBox
        Me.grpStandardFixtures = New System.Windows.Forms.GroupBox
        Me.pnlStdFixtures = New System.Windows.Forms.FlowLayoutPanel
        Me.cboFixturesGroup = New System.Windows.Forms.ComboBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.pnlDimsF = New System.Windows.Forms.Panel
        Me.Label13 = New System.Windows.Forms.Label
        Me.nWalls = New System.Windows.Forms.NumericUpDown
        Me.btnAddFixture = New System.Windows.Forms.Button
        Me.txtFixtureName = New System.Windows.Forms.TextBox
        Me.txtFHeight = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtFDepth = New System.Windows.Forms.TextBox
        Me.txtFLength = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.btnDeleteFixture = New System.Windows.Forms.Button
        Me.lvwFixtures = New System.Windows.Forms.ListView
        Me.ColumnHeader5 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader6 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader7 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.GroupBox1.SuspendLayout()
        CType(Me.dgvRooms, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpCopyRoom.SuspendLayout()
        Me.grpOpenings.SuspendLayout()
        Me.pnlDims.SuspendLayout()
        Me.grpExistingRooms.SuspendLayout()
        Me.mnuOptions.SuspendLayout()
        CType(Me.nHeight, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpOffsets.SuspendLayout()
        Me.grpFixtures.SuspendLayout()
        Me.grpStandardFixtures.SuspendLayout()
        Me.pnlDimsF.SuspendLayout()
        CType(Me.nWalls, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lstRooms
        '
        Me.lstRooms.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstRooms.FormattingEnabled = True
        Me.lstRooms.ItemHeight = 14
        Me.lstRooms.Location = New System.Drawing.Point(270, 62)
        Me.lstRooms.Name = "lstRooms"
        Me.lstRooms.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.lstRooms.Size = New System.Drawing.Size(258, 242)
        Me.lstRooms.TabIndex = 3
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.chkIncludeFixtures)
        Me.GroupBox1.Controls.Add(Me.chkTasks)
        Me.GroupBox1.Controls.Add(Me.chkOpenings)
        Me.GroupBox1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(544, 50)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(248, 82)
        Me.GroupBox1.TabIndex = 6
        Me.GroupBox1.TabStop = False
        '
        'chkIncludeFixtures
        '
        Me.chkIncludeFixtures.AutoSize = True
        Me.chkIncludeFixtures.Location = New System.Drawing.Point(6, 45)
        Me.chkIncludeFixtures.Name = "chkIncludeFixtures"
        Me.chkIncludeFixtures.Size = New System.Drawing.Size(112, 18)
        Me.chkIncludeFixtures.TabIndex = 3
        Me.chkIncludeFixtures.Text = "Include Fixtures"
        Me.chkIncludeFixtures.UseVisualStyleBackColor = True
        '
        'chkTasks
        '
        Me.chkTasks.AutoSize = True
        Me.chkTasks.Location = New System.Drawing.Point(142, 21)
        Me.chkTasks.Name = "chkTasks"
        Me.chkTasks.Size = New System.Drawing.Size(100, 18)
        Me.chkTasks.TabIndex = 2
        Me.chkTasks.Text = "Include Tasks"
        Me.chkTasks.UseVisualStyleBackColor = True
        '
        'chkOpenings
        '
        Me.chkOpenings.AutoSize = True
        Me.chkOpenings.Location = New System.Drawing.Point(6, 21)
        Me.chkOpenings.Name = "chkOpenings"
        Me.chkOpenings.Size = New System.Drawing.Size(121, 18)
        Me.chkOpenings.TabIndex = 1
        Me.chkOpenings.Text = "Include Openings"
        Me.chkOpenings.UseVisualStyleBackColor = True
        '
        'lstEstimates
        '
        Me.lstEstimates.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstEstimates.FormattingEnabled = True
        Me.lstEstimates.ItemHeight = 14
        Me.lstEstimates.Location = New System.Drawing.Point(12, 62)
        Me.lstEstimates.Name = "lstEstimates"
        Me.lstEstimates.Size = New System.Drawing.Size(252, 242)
        Me.lstEstimates.TabIndex = 7
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(12, 45)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(59, 14)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "Estimates"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(267, 45)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(43, 14)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "Rooms"
        '
        'dgvRooms
        '
        Me.dgvRooms.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvRooms.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2, Me.Column3, Me.Column4, Me.Ceiling, Me.Column7, Me.Column5, Me.Column6, Me.Column8})
        Me.dgvRooms.Location = New System.Drawing.Point(165, 36)
        Me.dgvRooms.Name = "dgvRooms"
        Me.dgvRooms.Size = New System.Drawing.Size(563, 84)
        Me.dgvRooms.TabIndex = 1
        '
        'Column1
        '
        Me.Column1.HeaderText = "Room Name"
        Me.Column1.MaxInputLength = 200
        Me.Column1.Name = "Column1"
        Me.Column1.Width = 110
        '
        'Column2
        '
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Column2.DefaultCellStyle = DataGridViewCellStyle1
        Me.Column2.HeaderText = "Len"
        Me.Column2.MaxInputLength = 5
        Me.Column2.Name = "Column2"
        Me.Column2.Width = 40
        '
        'Column3
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Column3.DefaultCellStyle = DataGridViewCellStyle2
        Me.Column3.HeaderText = "Wdth"
        Me.Column3.MaxInputLength = 5
        Me.Column3.Name = "Column3"
        Me.Column3.Width = 40
        '
        'Column4
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Column4.DefaultCellStyle = DataGridViewCellStyle3
        Me.Column4.HeaderText = "Hght"
        Me.Column4.MaxInputLength = 5
        Me.Column4.Name = "Column4"
        Me.Column4.Width = 40
        '
        'Ceiling
        '
        Me.Ceiling.HeaderText = "Ceiling"
        Me.Ceiling.Items.AddRange(New Object() {"Flat", "Peaked", "Sloped"})
        Me.Ceiling.MaxDropDownItems = 4
        Me.Ceiling.Name = "Ceiling"
        Me.Ceiling.Width = 70
        '
        'Column7
        '
        Me.Column7.HeaderText = "Report dims."
        Me.Column7.Name = "Column7"
        Me.Column7.Width = 45
        '
        'Column5
        '
        Me.Column5.HeaderText = "Openings"
        Me.Column5.Name = "Column5"
        Me.Column5.ReadOnly = True
        Me.Column5.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Column5.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.Column5.Width = 60
        '
        'Column6
        '
        Me.Column6.HeaderText = "Offsets"
        Me.Column6.Name = "Column6"
        Me.Column6.ReadOnly = True
        Me.Column6.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Column6.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.Column6.Width = 50
        '
        'Column8
        '
        Me.Column8.HeaderText = "Fixtures"
        Me.Column8.Name = "Column8"
        Me.Column8.Width = 60
        '
        'grpCopyRoom
        '
        Me.grpCopyRoom.Controls.Add(Me.chkTemplate)
        Me.grpCopyRoom.Controls.Add(Me.btnCopy)
        Me.grpCopyRoom.Controls.Add(Me.lstEstimates)
        Me.grpCopyRoom.Controls.Add(Me.lstRooms)
        Me.grpCopyRoom.Controls.Add(Me.GroupBox1)
        Me.grpCopyRoom.Controls.Add(Me.Label3)
        Me.grpCopyRoom.Controls.Add(Me.Label2)
        Me.grpCopyRoom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.grpCopyRoom.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpCopyRoom.Location = New System.Drawing.Point(0, 439)
        Me.grpCopyRoom.Name = "grpCopyRoom"
        Me.grpCopyRoom.Size = New System.Drawing.Size(1246, 310)
        Me.grpCopyRoom.TabIndex = 11
        Me.grpCopyRoom.TabStop = False
        Me.grpCopyRoom.Text = "Copy Room(s) from another Estimate"
        '
        'chkTemplate
        '
        Me.chkTemplate.AutoSize = True
        Me.chkTemplate.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkTemplate.Location = New System.Drawing.Point(15, 21)
        Me.chkTemplate.Name = "chkTemplate"
        Me.chkTemplate.Size = New System.Drawing.Size(195, 18)
        Me.chkTemplate.TabIndex = 3
        Me.chkTemplate.Text = "Show Template Estimates only"
        Me.chkTemplate.UseVisualStyleBackColor = True
        '
        'btnCopy
        '
        Me.btnCopy.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCopy.Location = New System.Drawing.Point(544, 21)
        Me.btnCopy.Name = "btnCopy"
        Me.btnCopy.Size = New System.Drawing.Size(248, 23)
        Me.btnCopy.TabIndex = 10
        Me.btnCopy.Text = "Copy selected Room(s)  to the list above"
        Me.btnCopy.UseVisualStyleBackColor = True
        '
        'grpOpenings
        '
        Me.grpOpenings.Controls.Add(Me.Label10)
        Me.grpOpenings.Controls.Add(Me.lblExteriorWalls)
        Me.grpOpenings.Controls.Add(Me.lstExteriorWalls)
        Me.grpOpenings.Controls.Add(Me.btnDeleteMW)
        Me.grpOpenings.Controls.Add(Me.lvwOpenings)
        Me.grpOpenings.Controls.Add(Me.lblOpenings)
        Me.grpOpenings.Controls.Add(Me.pnlOpenings)
        Me.grpOpenings.Controls.Add(Me.lblWindows)
        Me.grpOpenings.Controls.Add(Me.pnlWindows)
        Me.grpOpenings.Controls.Add(Me.lblDoors)
        Me.grpOpenings.Controls.Add(Me.pnlDoors)
        Me.grpOpenings.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpOpenings.Location = New System.Drawing.Point(734, 58)
        Me.grpOpenings.Name = "grpOpenings"
        Me.grpOpenings.Size = New System.Drawing.Size(441, 154)
        Me.grpOpenings.TabIndex = 12
        Me.grpOpenings.TabStop = False
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label10.Location = New System.Drawing.Point(7, 20)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(84, 19)
        Me.Label10.TabIndex = 342
        Me.Label10.Text = "Openings"
        '
        'lblExteriorWalls
        '
        Me.lblExteriorWalls.AutoSize = True
        Me.lblExteriorWalls.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblExteriorWalls.ForeColor = System.Drawing.Color.RoyalBlue
        Me.lblExteriorWalls.Location = New System.Drawing.Point(298, 83)
        Me.lblExteriorWalls.Name = "lblExteriorWalls"
        Me.lblExteriorWalls.Size = New System.Drawing.Size(97, 16)
        Me.lblExteriorWalls.TabIndex = 341
        Me.lblExteriorWalls.Text = "Exterior Walls"
        '
        'lstExteriorWalls
        '
        Me.lstExteriorWalls.CheckOnClick = True
        Me.lstExteriorWalls.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstExteriorWalls.FormattingEnabled = True
        Me.lstExteriorWalls.Location = New System.Drawing.Point(301, 102)
        Me.lstExteriorWalls.Name = "lstExteriorWalls"
        Me.lstExteriorWalls.Size = New System.Drawing.Size(100, 36)
        Me.lstExteriorWalls.TabIndex = 340
        '
        'btnDeleteMW
        '
        Me.btnDeleteMW.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDeleteMW.Location = New System.Drawing.Point(11, 105)
        Me.btnDeleteMW.Name = "btnDeleteMW"
        Me.btnDeleteMW.Size = New System.Drawing.Size(75, 23)
        Me.btnDeleteMW.TabIndex = 326
        Me.btnDeleteMW.Text = "Delete"
        Me.btnDeleteMW.UseVisualStyleBackColor = True
        '
        'lvwOpenings
        '
        Me.lvwOpenings.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2})
        Me.lvwOpenings.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lvwOpenings.FullRowSelect = True
        Me.lvwOpenings.Location = New System.Drawing.Point(10, 42)
        Me.lvwOpenings.Name = "lvwOpenings"
        Me.lvwOpenings.Size = New System.Drawing.Size(169, 57)
        Me.lvwOpenings.TabIndex = 325
        Me.lvwOpenings.UseCompatibleStateImageBehavior = False
        Me.lvwOpenings.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Type"
        Me.ColumnHeader1.Width = 72
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "W x H"
        Me.ColumnHeader2.Width = 72
        '
        'lblOpenings
        '
        Me.lblOpenings.AutoSize = True
        Me.lblOpenings.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOpenings.ForeColor = System.Drawing.Color.RoyalBlue
        Me.lblOpenings.Location = New System.Drawing.Point(298, 15)
        Me.lblOpenings.Name = "lblOpenings"
        Me.lblOpenings.Size = New System.Drawing.Size(93, 16)
        Me.lblOpenings.TabIndex = 324
        Me.lblOpenings.Text = "Missing Walls"
        '
        'pnlOpenings
        '
        Me.pnlOpenings.AutoScroll = True
        Me.pnlOpenings.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlOpenings.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnlOpenings.ForeColor = System.Drawing.SystemColors.ControlText
        Me.pnlOpenings.Location = New System.Drawing.Point(301, 32)
        Me.pnlOpenings.Name = "pnlOpenings"
        Me.pnlOpenings.Size = New System.Drawing.Size(100, 46)
        Me.pnlOpenings.TabIndex = 323
        '
        'lblWindows
        '
        Me.lblWindows.AutoSize = True
        Me.lblWindows.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWindows.ForeColor = System.Drawing.Color.RoyalBlue
        Me.lblWindows.Location = New System.Drawing.Point(188, 81)
        Me.lblWindows.Name = "lblWindows"
        Me.lblWindows.Size = New System.Drawing.Size(66, 16)
        Me.lblWindows.TabIndex = 322
        Me.lblWindows.Text = "Windows"
        '
        'pnlWindows
        '
        Me.pnlWindows.AutoScroll = True
        Me.pnlWindows.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlWindows.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnlWindows.Location = New System.Drawing.Point(191, 97)
        Me.pnlWindows.Name = "pnlWindows"
        Me.pnlWindows.Size = New System.Drawing.Size(100, 35)
        Me.pnlWindows.TabIndex = 321
        '
        'lblDoors
        '
        Me.lblDoors.AutoSize = True
        Me.lblDoors.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDoors.ForeColor = System.Drawing.Color.RoyalBlue
        Me.lblDoors.Location = New System.Drawing.Point(190, 15)
        Me.lblDoors.Name = "lblDoors"
        Me.lblDoors.Size = New System.Drawing.Size(46, 16)
        Me.lblDoors.TabIndex = 320
        Me.lblDoors.Text = "Doors"
        '
        'pnlDoors
        '
        Me.pnlDoors.AutoScroll = True
        Me.pnlDoors.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlDoors.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnlDoors.Location = New System.Drawing.Point(192, 32)
        Me.pnlDoors.Name = "pnlDoors"
        Me.pnlDoors.Size = New System.Drawing.Size(100, 46)
        Me.pnlDoors.TabIndex = 319
        '
        'pnlDims
        '
        Me.pnlDims.Controls.Add(Me.btnAddOffset)
        Me.pnlDims.Controls.Add(Me.txtOffsetName)
        Me.pnlDims.Controls.Add(Me.txtHeight)
        Me.pnlDims.Controls.Add(Me.Label5)
        Me.pnlDims.Controls.Add(Me.Label4)
        Me.pnlDims.Controls.Add(Me.txtWidth)
        Me.pnlDims.Controls.Add(Me.txtLength)
        Me.pnlDims.Controls.Add(Me.Label6)
        Me.pnlDims.Location = New System.Drawing.Point(11, 118)
        Me.pnlDims.Name = "pnlDims"
        Me.pnlDims.Size = New System.Drawing.Size(285, 72)
        Me.pnlDims.TabIndex = 339
        '
        'btnAddOffset
        '
        Me.btnAddOffset.Image = Global.iScopeWebService.My.Resources.Resources.add
        Me.btnAddOffset.Location = New System.Drawing.Point(241, 37)
        Me.btnAddOffset.Name = "btnAddOffset"
        Me.btnAddOffset.Size = New System.Drawing.Size(38, 23)
        Me.btnAddOffset.TabIndex = 353
        Me.btnAddOffset.UseVisualStyleBackColor = True
        '
        'txtOffsetName
        '
        Me.txtOffsetName.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOffsetName.Location = New System.Drawing.Point(7, 9)
        Me.txtOffsetName.Name = "txtOffsetName"
        Me.txtOffsetName.Size = New System.Drawing.Size(272, 22)
        Me.txtOffsetName.TabIndex = 349
        '
        'txtHeight
        '
        Me.txtHeight.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHeight.Location = New System.Drawing.Point(178, 37)
        Me.txtHeight.MaxLength = 5
        Me.txtHeight.Name = "txtHeight"
        Me.txtHeight.Size = New System.Drawing.Size(43, 22)
        Me.txtHeight.TabIndex = 352
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(151, 43)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(26, 13)
        Me.Label5.TabIndex = 344
        Me.Label5.Text = "x  H"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(69, 43)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(29, 13)
        Me.Label4.TabIndex = 343
        Me.Label4.Text = "x  W"
        '
        'txtWidth
        '
        Me.txtWidth.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtWidth.Location = New System.Drawing.Point(101, 37)
        Me.txtWidth.MaxLength = 5
        Me.txtWidth.Name = "txtWidth"
        Me.txtWidth.Size = New System.Drawing.Size(47, 22)
        Me.txtWidth.TabIndex = 351
        '
        'txtLength
        '
        Me.txtLength.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLength.Location = New System.Drawing.Point(22, 37)
        Me.txtLength.MaxLength = 5
        Me.txtLength.Name = "txtLength"
        Me.txtLength.Size = New System.Drawing.Size(42, 22)
        Me.txtLength.TabIndex = 350
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(4, 40)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(12, 15)
        Me.Label6.TabIndex = 340
        Me.Label6.Text = "L"
        '
        'btnDeleteOffset
        '
        Me.btnDeleteOffset.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDeleteOffset.Location = New System.Drawing.Point(11, 89)
        Me.btnDeleteOffset.Name = "btnDeleteOffset"
        Me.btnDeleteOffset.Size = New System.Drawing.Size(75, 23)
        Me.btnDeleteOffset.TabIndex = 328
        Me.btnDeleteOffset.Text = "Delete"
        Me.btnDeleteOffset.UseVisualStyleBackColor = True
        '
        'lvwOffsets
        '
        Me.lvwOffsets.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader4, Me.ColumnHeader3})
        Me.lvwOffsets.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lvwOffsets.FullRowSelect = True
        Me.lvwOffsets.HideSelection = False
        Me.lvwOffsets.Location = New System.Drawing.Point(10, 42)
        Me.lvwOffsets.MultiSelect = False
        Me.lvwOffsets.Name = "lvwOffsets"
        Me.lvwOffsets.Size = New System.Drawing.Size(279, 41)
        Me.lvwOffsets.TabIndex = 327
        Me.lvwOffsets.UseCompatibleStateImageBehavior = False
        Me.lvwOffsets.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "Name"
        Me.ColumnHeader4.Width = 158
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "L x W x H"
        Me.ColumnHeader3.Width = 100
        '
        'grpExistingRooms
        '
        Me.grpExistingRooms.Controls.Add(Me.btnMoveToGrid)
        Me.grpExistingRooms.Controls.Add(Me.lstExistingRooms)
        Me.grpExistingRooms.Location = New System.Drawing.Point(12, 30)
        Me.grpExistingRooms.Name = "grpExistingRooms"
        Me.grpExistingRooms.Size = New System.Drawing.Size(147, 127)
        Me.grpExistingRooms.TabIndex = 13
        Me.grpExistingRooms.TabStop = False
        Me.grpExistingRooms.Text = "Existing Rooms"
        '
        'btnMoveToGrid
        '
        Me.btnMoveToGrid.Location = New System.Drawing.Point(7, 21)
        Me.btnMoveToGrid.Name = "btnMoveToGrid"
        Me.btnMoveToGrid.Size = New System.Drawing.Size(134, 23)
        Me.btnMoveToGrid.TabIndex = 1
        Me.btnMoveToGrid.Text = "Move to Grid >>"
        Me.btnMoveToGrid.UseVisualStyleBackColor = True
        '
        'lstExistingRooms
        '
        Me.lstExistingRooms.FormattingEnabled = True
        Me.lstExistingRooms.ItemHeight = 14
        Me.lstExistingRooms.Location = New System.Drawing.Point(6, 50)
        Me.lstExistingRooms.Name = "lstExistingRooms"
        Me.lstExistingRooms.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.lstExistingRooms.Size = New System.Drawing.Size(135, 46)
        Me.lstExistingRooms.TabIndex = 0
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(734, 5)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 14
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'mnuOptions
        '
        Me.mnuOptions.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RoomListToolStripMenuItem, Me.FileToolStripMenuItem})
        Me.mnuOptions.Location = New System.Drawing.Point(0, 0)
        Me.mnuOptions.Name = "mnuOptions"
        Me.mnuOptions.Size = New System.Drawing.Size(1246, 24)
        Me.mnuOptions.TabIndex = 16
        Me.mnuOptions.Text = "MenuStrip1"
        '
        'RoomListToolStripMenuItem
        '
        Me.RoomListToolStripMenuItem.Image = Global.iScopeWebService.My.Resources.Resources.house
        Me.RoomListToolStripMenuItem.Name = "RoomListToolStripMenuItem"
        Me.RoomListToolStripMenuItem.Size = New System.Drawing.Size(88, 20)
        Me.RoomListToolStripMenuItem.Text = "Room List"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ManageRoomNameSuggestionsToolStripMenuItem})
        Me.FileToolStripMenuItem.Image = Global.iScopeWebService.My.Resources.Resources.wrench
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(77, 20)
        Me.FileToolStripMenuItem.Text = "Options"
        '
        'ManageRoomNameSuggestionsToolStripMenuItem
        '
        Me.ManageRoomNameSuggestionsToolStripMenuItem.Name = "ManageRoomNameSuggestionsToolStripMenuItem"
        Me.ManageRoomNameSuggestionsToolStripMenuItem.Size = New System.Drawing.Size(254, 22)
        Me.ManageRoomNameSuggestionsToolStripMenuItem.Text = "Manage Room Name Suggestions"
        '
        'btnOK
        '
        Me.btnOK.Image = CType(resources.GetObject("btnOK.Image"), System.Drawing.Image)
        Me.btnOK.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnOK.Location = New System.Drawing.Point(734, 34)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(255, 25)
        Me.btnOK.TabIndex = 2
        Me.btnOK.Text = "Add Room(s) to the Estimate"
        Me.btnOK.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'nHeight
        '
        Me.nHeight.DecimalPlaces = 2
        Me.nHeight.Location = New System.Drawing.Point(544, 8)
        Me.nHeight.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.nHeight.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nHeight.Name = "nHeight"
        Me.nHeight.Size = New System.Drawing.Size(21, 22)
        Me.nHeight.TabIndex = 17
        Me.nHeight.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nHeight.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(449, 10)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(43, 14)
        Me.Label8.TabIndex = 18
        Me.Label8.Text = "Height"
        '
        'txtDefaultHeight
        '
        Me.txtDefaultHeight.Location = New System.Drawing.Point(499, 8)
        Me.txtDefaultHeight.Name = "txtDefaultHeight"
        Me.txtDefaultHeight.Size = New System.Drawing.Size(48, 22)
        Me.txtDefaultHeight.TabIndex = 19
        Me.txtDefaultHeight.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'grpOffsets
        '
        Me.grpOffsets.Controls.Add(Me.Label11)
        Me.grpOffsets.Controls.Add(Me.pnlDims)
        Me.grpOffsets.Controls.Add(Me.btnDeleteOffset)
        Me.grpOffsets.Controls.Add(Me.lvwOffsets)
        Me.grpOffsets.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpOffsets.Location = New System.Drawing.Point(19, 173)
        Me.grpOffsets.Name = "grpOffsets"
        Me.grpOffsets.Size = New System.Drawing.Size(435, 200)
        Me.grpOffsets.TabIndex = 20
        Me.grpOffsets.TabStop = False
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label11.Location = New System.Drawing.Point(7, 20)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(66, 19)
        Me.Label11.TabIndex = 343
        Me.Label11.Text = "Offsets"
        '
        'grpFixtures
        '
        Me.grpFixtures.Controls.Add(Me.grpStandardFixtures)
        Me.grpFixtures.Controls.Add(Me.Label12)
        Me.grpFixtures.Controls.Add(Me.pnlDimsF)
        Me.grpFixtures.Controls.Add(Me.btnDeleteFixture)
        Me.grpFixtures.Controls.Add(Me.lvwFixtures)
        Me.grpFixtures.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpFixtures.Location = New System.Drawing.Point(475, 231)
        Me.grpFixtures.Name = "grpFixtures"
        Me.grpFixtures.Size = New System.Drawing.Size(523, 208)
        Me.grpFixtures.TabIndex = 20
        Me.grpFixtures.TabStop = False
        '
        'grpStandardFixtures
        '
        Me.grpStandardFixtures.Controls.Add(Me.pnlStdFixtures)
        Me.grpStandardFixtures.Controls.Add(Me.cboFixturesGroup)
        Me.grpStandardFixtures.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpStandardFixtures.Location = New System.Drawing.Point(313, 42)
        Me.grpStandardFixtures.Name = "grpStandardFixtures"
        Me.grpStandardFixtures.Size = New System.Drawing.Size(200, 147)
        Me.grpStandardFixtures.TabIndex = 344
        Me.grpStandardFixtures.TabStop = False
        Me.grpStandardFixtures.Text = "Standard Fixtures"
        '
        'pnlStdFixtures
        '
        Me.pnlStdFixtures.AutoScroll = True
        Me.pnlStdFixtures.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlStdFixtures.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnlStdFixtures.Location = New System.Drawing.Point(8, 50)
        Me.pnlStdFixtures.Name = "pnlStdFixtures"
        Me.pnlStdFixtures.Size = New System.Drawing.Size(187, 97)
        Me.pnlStdFixtures.TabIndex = 1
        '
        'cboFixturesGroup
        '
        Me.cboFixturesGroup.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFixturesGroup.FormattingEnabled = True
        Me.cboFixturesGroup.Location = New System.Drawing.Point(6, 21)
        Me.cboFixturesGroup.Name = "cboFixturesGroup"
        Me.cboFixturesGroup.Size = New System.Drawing.Size(189, 22)
        Me.cboFixturesGroup.TabIndex = 0
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label12.Location = New System.Drawing.Point(7, 20)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(75, 19)
        Me.Label12.TabIndex = 343
        Me.Label12.Text = "Fixtures"
        '
        'pnlDimsF
        '
        Me.pnlDimsF.Controls.Add(Me.Label13)
        Me.pnlDimsF.Controls.Add(Me.nWalls)
        Me.pnlDimsF.Controls.Add(Me.btnAddFixture)
        Me.pnlDimsF.Controls.Add(Me.txtFixtureName)
        Me.pnlDimsF.Controls.Add(Me.txtFHeight)
        Me.pnlDimsF.Controls.Add(Me.Label1)
        Me.pnlDimsF.Controls.Add(Me.Label7)
        Me.pnlDimsF.Controls.Add(Me.txtFDepth)
        Me.pnlDimsF.Controls.Add(Me.txtFLength)
        Me.pnlDimsF.Controls.Add(Me.Label9)
        Me.pnlDimsF.Location = New System.Drawing.Point(10, 117)
        Me.pnlDimsF.Name = "pnlDimsF"
        Me.pnlDimsF.Size = New System.Drawing.Size(285, 72)
        Me.pnlDimsF.TabIndex = 341
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(193, 12)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(33, 13)
        Me.Label13.TabIndex = 355
        Me.Label13.Text = "Walls"
        '
        'nWalls
        '
        Me.nWalls.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nWalls.Location = New System.Drawing.Point(232, 10)
        Me.nWalls.Maximum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.nWalls.Name = "nWalls"
        Me.nWalls.Size = New System.Drawing.Size(47, 22)
        Me.nWalls.TabIndex = 354
        Me.nWalls.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnAddFixture
        '
        Me.btnAddFixture.Image = Global.iScopeWebService.My.Resources.Resources.add
        Me.btnAddFixture.Location = New System.Drawing.Point(241, 37)
        Me.btnAddFixture.Name = "btnAddFixture"
        Me.btnAddFixture.Size = New System.Drawing.Size(38, 23)
        Me.btnAddFixture.TabIndex = 353
        Me.btnAddFixture.UseVisualStyleBackColor = True
        '
        'txtFixtureName
        '
        Me.txtFixtureName.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFixtureName.Location = New System.Drawing.Point(7, 9)
        Me.txtFixtureName.Name = "txtFixtureName"
        Me.txtFixtureName.Size = New System.Drawing.Size(170, 22)
        Me.txtFixtureName.TabIndex = 349
        '
        'txtFHeight
        '
        Me.txtFHeight.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFHeight.Location = New System.Drawing.Point(176, 37)
        Me.txtFHeight.MaxLength = 5
        Me.txtFHeight.Name = "txtFHeight"
        Me.txtFHeight.Size = New System.Drawing.Size(43, 22)
        Me.txtFHeight.TabIndex = 352
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(148, 43)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(26, 13)
        Me.Label1.TabIndex = 344
        Me.Label1.Text = "x  H"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(67, 43)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(26, 13)
        Me.Label7.TabIndex = 343
        Me.Label7.Text = "x  D"
        '
        'txtFDepth
        '
        Me.txtFDepth.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFDepth.Location = New System.Drawing.Point(98, 37)
        Me.txtFDepth.MaxLength = 5
        Me.txtFDepth.Name = "txtFDepth"
        Me.txtFDepth.Size = New System.Drawing.Size(47, 22)
        Me.txtFDepth.TabIndex = 351
        '
        'txtFLength
        '
        Me.txtFLength.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFLength.Location = New System.Drawing.Point(20, 37)
        Me.txtFLength.MaxLength = 5
        Me.txtFLength.Name = "txtFLength"
        Me.txtFLength.Size = New System.Drawing.Size(42, 22)
        Me.txtFLength.TabIndex = 350
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(4, 40)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(12, 15)
        Me.Label9.TabIndex = 340
        Me.Label9.Text = "L"
        '
        'btnDeleteFixture
        '
        Me.btnDeleteFixture.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDeleteFixture.Location = New System.Drawing.Point(11, 88)
        Me.btnDeleteFixture.Name = "btnDeleteFixture"
        Me.btnDeleteFixture.Size = New System.Drawing.Size(75, 23)
        Me.btnDeleteFixture.TabIndex = 340
        Me.btnDeleteFixture.Text = "Delete"
        Me.btnDeleteFixture.UseVisualStyleBackColor = True
        '
        'lvwFixtures
        '
        Me.lvwFixtures.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader5, Me.ColumnHeader6, Me.ColumnHeader7})
        Me.lvwFixtures.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lvwFixtures.FullRowSelect = True
        Me.lvwFixtures.Location = New System.Drawing.Point(10, 42)
        Me.lvwFixtures.MultiSelect = False
        Me.lvwFixtures.Name = "lvwFixtures"
        Me.lvwFixtures.Size = New System.Drawing.Size(279, 44)
        Me.lvwFixtures.TabIndex = 328
        Me.lvwFixtures.UseCompatibleStateImageBehavior = False
        Me.lvwFixtures.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "Name"
        Me.ColumnHeader5.Width = 122
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "L x D x H"
        Me.ColumnHeader6.Width = 98
        '
        'ColumnHeader7
        '
        Me.ColumnHeader7.Text = "Walls"
        Me.ColumnHeader7.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader7.Width = 42
        '
        'frmAddRoom
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(1263, 724)
        Me.Controls.Add(Me.grpOffsets)
        Me.Controls.Add(Me.grpFixtures)
        Me.Controls.Add(Me.txtDefaultHeight)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.nHeight)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.grpExistingRooms)
        Me.Controls.Add(Me.grpOpenings)
        Me.Controls.Add(Me.grpCopyRoom)
        Me.Controls.Add(Me.dgvRooms)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.mnuOptions)
        Me.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MainMenuStrip = Me.mnuOptions
        Me.MinimizeBox = False
        Me.Name = "frmAddRoom"
        Me.ShowIcon = False
        Me.Text = "Add Room(s)"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.dgvRooms, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpCopyRoom.ResumeLayout(False)
        Me.grpCopyRoom.PerformLayout()
        Me.grpOpenings.ResumeLayout(False)
        Me.grpOpenings.PerformLayout()
        Me.pnlDims.ResumeLayout(False)
        Me.pnlDims.PerformLayout()
        Me.grpExistingRooms.ResumeLayout(False)
        Me.mnuOptions.ResumeLayout(False)
        Me.mnuOptions.PerformLayout()
        CType(Me.nHeight, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpOffsets.ResumeLayout(False)
        Me.grpOffsets.PerformLayout()
        Me.grpFixtures.ResumeLayout(False)
        Me.grpFixtures.PerformLayout()
        Me.grpStandardFixtures.ResumeLayout(False)
        Me.pnlDimsF.ResumeLayout(False)
        Me.pnlDimsF.PerformLayout()
        CType(Me.nWalls, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
