Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        '
        'pnlDimensions
        '
        Me.pnlDimensions.Size = New System.Drawing.Size(930, 592)
        Me.pnlDimensions.TabIndex = 302
        '
        'grpFixtures
        '
        Me.grpFixtures.Controls.Add(Me.cboFixturesGroup)
        Me.grpFixtures.Controls.Add(Me.pnlStdFixtures)
        Me.grpFixtures.Controls.Add(Me.Label12)
        Me.grpFixtures.Controls.Add(Me.lvwFixtures)
        Me.grpFixtures.Controls.Add(Me.btnDeleteFixture)
        Me.grpFixtures.Controls.Add(Me.btnAddFixture)
        Me.grpFixtures.Controls.Add(Me.btnEditFixture)
        Me.grpFixtures.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpFixtures.ForeColor = System.Drawing.Color.RoyalBlue
        Me.grpFixtures.Location = New System.Drawing.Point(3, 520)
        Me.grpFixtures.Name = "grpFixtures"
        Me.grpFixtures.Size = New System.Drawing.Size(704, 157)
        Me.grpFixtures.TabIndex = 314
        Me.grpFixtures.TabStop = False
        Me.grpFixtures.Text = "Fixtures"
        '
        'cboFixturesGroup
        '
        Me.cboFixturesGroup.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFixturesGroup.FormattingEnabled = True
        Me.cboFixturesGroup.Location = New System.Drawing.Point(483, 41)
        Me.cboFixturesGroup.Name = "cboFixturesGroup"
        Me.cboFixturesGroup.Size = New System.Drawing.Size(203, 24)
        Me.cboFixturesGroup.TabIndex = 310
        '
        'pnlStdFixtures
        '
        Me.pnlStdFixtures.AutoScroll = True
        Me.pnlStdFixtures.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlStdFixtures.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnlStdFixtures.ForeColor = System.Drawing.SystemColors.ControlText
        Me.pnlStdFixtures.Location = New System.Drawing.Point(483, 71)
        Me.pnlStdFixtures.Name = "pnlStdFixtures"
        Me.pnlStdFixtures.Size = New System.Drawing.Size(203, 72)
        Me.pnlStdFixtures.TabIndex = 309
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label12.Location = New System.Drawing.Point(480, 22)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(123, 16)
        Me.Label12.TabIndex = 308
        Me.Label12.Text = "Standard Fixtures"
        '
        'lvwFixtures
        '
        Me.lvwFixtures.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader7, Me.ColumnHeader10, Me.ColumnHeader11})
        Me.lvwFixtures.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lvwFixtures.FullRowSelect = True
        Me.lvwFixtures.Location = New System.Drawing.Point(18, 22)
        Me.lvwFixtures.MultiSelect = False
        Me.lvwFixtures.Name = "lvwFixtures"
        Me.lvwFixtures.Size = New System.Drawing.Size(443, 64)
        Me.lvwFixtures.TabIndex = 0
        Me.lvwFixtures.UseCompatibleStateImageBehavior = False
        Me.lvwFixtures.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader7
        '
        Me.ColumnHeader7.Text = "Name"
        Me.ColumnHeader7.Width = 212
        '
        'ColumnHeader10
        '
        Me.ColumnHeader10.Text = "L x D x H"
        Me.ColumnHeader10.Width = 146
        '
        'ColumnHeader11
        '
        Me.ColumnHeader11.Text = "Walls"
        '
        'btnDeleteFixture
        '
        Me.btnDeleteFixture.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDeleteFixture.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnDeleteFixture.Image = CType(resources.GetObject("btnDeleteFixture.Image"), System.Drawing.Image)
        Me.btnDeleteFixture.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnDeleteFixture.Location = New System.Drawing.Point(386, 101)
        Me.btnDeleteFixture.Name = "btnDeleteFixture"
        Me.btnDeleteFixture.Size = New System.Drawing.Size(75, 23)
        Me.btnDeleteFixture.TabIndex = 16
        Me.btnDeleteFixture.Text = "Delete"
        Me.btnDeleteFixture.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnDeleteFixture.UseVisualStyleBackColor = True
        '
        'btnAddFixture
        '
        Me.btnAddFixture.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAddFixture.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnAddFixture.Image = CType(resources.GetObject("btnAddFixture.Image"), System.Drawing.Image)
        Me.btnAddFixture.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAddFixture.Location = New System.Drawing.Point(18, 101)
        Me.btnAddFixture.Name = "btnAddFixture"
        Me.btnAddFixture.Size = New System.Drawing.Size(75, 23)
        Me.btnAddFixture.TabIndex = 10
        Me.btnAddFixture.Text = "Add "
        Me.btnAddFixture.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnAddFixture.UseVisualStyleBackColor = True
        '
        'btnEditFixture
        '
        Me.btnEditFixture.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEditFixture.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnEditFixture.Image = CType(resources.GetObject("btnEditFixture.Image"), System.Drawing.Image)
        Me.btnEditFixture.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnEditFixture.Location = New System.Drawing.Point(201, 101)
        Me.btnEditFixture.Name = "btnEditFixture"
        Me.btnEditFixture.Size = New System.Drawing.Size(75, 23)
        Me.btnEditFixture.TabIndex = 15
        Me.btnEditFixture.Text = "Edit"
        Me.btnEditFixture.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnEditFixture.UseVisualStyleBackColor = True
        '
        'lblExteriorWalls
        '
        Me.lblExteriorWalls.AutoSize = True
        Me.lblExteriorWalls.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblExteriorWalls.ForeColor = System.Drawing.Color.RoyalBlue
        Me.lblExteriorWalls.Location = New System.Drawing.Point(506, 96)
        Me.lblExteriorWalls.Name = "lblExteriorWalls"
        Me.lblExteriorWalls.Size = New System.Drawing.Size(97, 16)
        Me.lblExteriorWalls.TabIndex = 343
        Me.lblExteriorWalls.Text = "Exterior Walls"
        '
        'lstExteriorWalls
        '
        Me.lstExteriorWalls.CheckOnClick = True
        Me.lstExteriorWalls.FormattingEnabled = True
        Me.lstExteriorWalls.Location = New System.Drawing.Point(509, 115)
        Me.lstExteriorWalls.Name = "lstExteriorWalls"
        Me.lstExteriorWalls.Size = New System.Drawing.Size(170, 106)
        Me.lstExteriorWalls.TabIndex = 342
        '
        'grpOpenings
        '
        Me.grpOpenings.Controls.Add(Me.lvwOpenings)
        Me.grpOpenings.Controls.Add(Me.btnEditOpening)
        Me.grpOpenings.Controls.Add(Me.btnAddOpening)
        Me.grpOpenings.Controls.Add(Me.Label15)
        Me.grpOpenings.Controls.Add(Me.pnlOpenings)
        Me.grpOpenings.Controls.Add(Me.btnDeleteOpening)
        Me.grpOpenings.Controls.Add(Me.Label11)
        Me.grpOpenings.Controls.Add(Me.Label14)
        Me.grpOpenings.Controls.Add(Me.pnlWindows)
        Me.grpOpenings.Controls.Add(Me.pnlDoors)
        Me.grpOpenings.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpOpenings.ForeColor = System.Drawing.Color.RoyalBlue
        Me.grpOpenings.Location = New System.Drawing.Point(3, 299)
        Me.grpOpenings.Name = "grpOpenings"
        Me.grpOpenings.Size = New System.Drawing.Size(704, 215)
        Me.grpOpenings.TabIndex = 314
        Me.grpOpenings.TabStop = False
        Me.grpOpenings.Text = "Openings"
        '
        'lvwOpenings
        '
        Me.lvwOpenings.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader6, Me.ColumnHeader2, Me.ColumnHeader8, Me.ColumnHeader9})
        Me.lvwOpenings.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lvwOpenings.FullRowSelect = True
        Me.lvwOpenings.Location = New System.Drawing.Point(16, 22)
        Me.lvwOpenings.Name = "lvwOpenings"
        Me.lvwOpenings.Size = New System.Drawing.Size(356, 150)
        Me.lvwOpenings.TabIndex = 4
        Me.lvwOpenings.UseCompatibleStateImageBehavior = False
        Me.lvwOpenings.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = ""
        Me.ColumnHeader6.Width = 72
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "W x H"
        Me.ColumnHeader2.Width = 65
        '
        'ColumnHeader8
        '
        Me.ColumnHeader8.Text = "Opens To"
        Me.ColumnHeader8.Width = 82
        '
        'ColumnHeader9
        '
        Me.ColumnHeader9.Text = "Meets"
        Me.ColumnHeader9.Width = 125
        '
        'btnEditOpening
        '
        Me.btnEditOpening.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEditOpening.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnEditOpening.Image = CType(resources.GetObject("btnEditOpening.Image"), System.Drawing.Image)
        Me.btnEditOpening.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnEditOpening.Location = New System.Drawing.Point(153, 178)
        Me.btnEditOpening.Name = "btnEditOpening"
        Me.btnEditOpening.Size = New System.Drawing.Size(75, 23)
        Me.btnEditOpening.TabIndex = 25
        Me.btnEditOpening.Text = "Edit"
        Me.btnEditOpening.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnEditOpening.UseVisualStyleBackColor = True
        '
        'btnAddOpening
        '
        Me.btnAddOpening.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAddOpening.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnAddOpening.Image = CType(resources.GetObject("btnAddOpening.Image"), System.Drawing.Image)
        Me.btnAddOpening.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAddOpening.Location = New System.Drawing.Point(16, 178)
        Me.btnAddOpening.Name = "btnAddOpening"
        Me.btnAddOpening.Size = New System.Drawing.Size(75, 23)
        Me.btnAddOpening.TabIndex = 20
        Me.btnAddOpening.Text = "Add"
        Me.btnAddOpening.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnAddOpening.UseVisualStyleBackColor = True
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label15.Location = New System.Drawing.Point(583, 22)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(93, 16)
        Me.Label15.TabIndex = 311
        Me.Label15.Text = "Missing Walls"
        '
        'pnlOpenings
        '
        Me.pnlOpenings.AutoScroll = True
        Me.pnlOpenings.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlOpenings.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnlOpenings.ForeColor = System.Drawing.SystemColors.ControlText
        Me.pnlOpenings.Location = New System.Drawing.Point(586, 38)
        Me.pnlOpenings.Name = "pnlOpenings"
        Me.pnlOpenings.Size = New System.Drawing.Size(100, 135)
        Me.pnlOpenings.TabIndex = 310
        '
        'btnDeleteOpening
        '
        Me.btnDeleteOpening.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDeleteOpening.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnDeleteOpening.Image = CType(resources.GetObject("btnDeleteOpening.Image"), System.Drawing.Image)
        Me.btnDeleteOpening.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnDeleteOpening.Location = New System.Drawing.Point(296, 178)
        Me.btnDeleteOpening.Name = "btnDeleteOpening"
        Me.btnDeleteOpening.Size = New System.Drawing.Size(75, 23)
        Me.btnDeleteOpening.TabIndex = 30
        Me.btnDeleteOpening.Text = "Delete"
        Me.btnDeleteOpening.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnDeleteOpening.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label11.Location = New System.Drawing.Point(379, 22)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(46, 16)
        Me.Label11.TabIndex = 307
        Me.Label11.Text = "Doors"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label14.Location = New System.Drawing.Point(480, 22)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(66, 16)
        Me.Label14.TabIndex = 309
        Me.Label14.Text = "Windows"
        '
        'pnlWindows
        '
        Me.pnlWindows.AutoScroll = True
        Me.pnlWindows.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlWindows.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnlWindows.ForeColor = System.Drawing.SystemColors.ControlText
        Me.pnlWindows.Location = New System.Drawing.Point(483, 38)
        Me.pnlWindows.Name = "pnlWindows"
        Me.pnlWindows.Size = New System.Drawing.Size(100, 135)
        Me.pnlWindows.TabIndex = 308
        '
        'pnlDoors
        '
        Me.pnlDoors.AutoScroll = True
        Me.pnlDoors.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlDoors.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnlDoors.ForeColor = System.Drawing.SystemColors.ControlText
        Me.pnlDoors.Location = New System.Drawing.Point(381, 38)
        Me.pnlDoors.Name = "pnlDoors"
        Me.pnlDoors.Size = New System.Drawing.Size(100, 135)
        Me.pnlDoors.TabIndex = 306
        '
        'grpDims
        '
        Me.grpDims.Controls.Add(Me.Label6)
        Me.grpDims.Controls.Add(Me.cboCeilingType)
        Me.grpDims.Controls.Add(Me.chkShowMeasurements)
        Me.grpDims.Controls.Add(Me.btnDimsOK)
        Me.grpDims.Controls.Add(Me.btnCalcs)
        Me.grpDims.Controls.Add(Me.Label2)
        Me.grpDims.Controls.Add(Me.Label1)
        Me.grpDims.Controls.Add(Me.txtHeight)
        Me.grpDims.Controls.Add(Me.txtLength)
        Me.grpDims.Controls.Add(Me.Label3)
        Me.grpDims.Controls.Add(Me.txtWidth)
        Me.grpDims.Controls.Add(Me.Label4)
        Me.grpDims.Controls.Add(Me.Label5)
        Me.grpDims.Controls.Add(Me.lblLength)
        Me.grpDims.Controls.Add(Me.lblWidth)
        Me.grpDims.Controls.Add(Me.lblHeight)
        Me.grpDims.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpDims.ForeColor = System.Drawing.Color.RoyalBlue
        Me.grpDims.Location = New System.Drawing.Point(3, 3)
        Me.grpDims.Name = "grpDims"
        Me.grpDims.Size = New System.Drawing.Size(486, 84)
        Me.grpDims.TabIndex = 312
        Me.grpDims.TabStop = False
        Me.grpDims.Text = "Basic Dimensions"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(205, 22)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(65, 13)
        Me.Label6.TabIndex = 308
        Me.Label6.Text = "Ceiling Type"
        '
        'cboCeilingType
        '
        Me.cboCeilingType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCeilingType.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboCeilingType.FormattingEnabled = True
        Me.cboCeilingType.Items.AddRange(New Object() {"Flat", "Peaked", "Sloped"})
        Me.cboCeilingType.Location = New System.Drawing.Point(208, 39)
        Me.cboCeilingType.Name = "cboCeilingType"
        Me.cboCeilingType.Size = New System.Drawing.Size(62, 22)
        Me.cboCeilingType.TabIndex = 307
        '
        'chkShowMeasurements
        '
        Me.chkShowMeasurements.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkShowMeasurements.ForeColor = System.Drawing.SystemColors.MenuText
        Me.chkShowMeasurements.Location = New System.Drawing.Point(390, 50)
        Me.chkShowMeasurements.Name = "chkShowMeasurements"
        Me.chkShowMeasurements.Size = New System.Drawing.Size(90, 34)
        Me.chkShowMeasurements.TabIndex = 306
        Me.chkShowMeasurements.Text = "Show Dims in Report"
        Me.chkShowMeasurements.UseVisualStyleBackColor = True
        '
        'btnDimsOK
        '
        Me.btnDimsOK.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDimsOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnDimsOK.Location = New System.Drawing.Point(306, 39)
        Me.btnDimsOK.Name = "btnDimsOK"
        Me.btnDimsOK.Size = New System.Drawing.Size(48, 23)
        Me.btnDimsOK.TabIndex = 305
        Me.btnDimsOK.Text = "OK"
        Me.btnDimsOK.UseVisualStyleBackColor = True
        '
        'btnCalcs
        '
        Me.btnCalcs.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCalcs.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnCalcs.Location = New System.Drawing.Point(391, 22)
        Me.btnCalcs.Name = "btnCalcs"
        Me.btnCalcs.Size = New System.Drawing.Size(80, 23)
        Me.btnCalcs.TabIndex = 304
        Me.btnCalcs.Text = "Show Calcs"
        Me.btnCalcs.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(78, 22)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(35, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Width"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(11, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(40, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Length"
        '
        'txtHeight
        '
        Me.txtHeight.ContextMenuStrip = Me.mnuBlank
        Me.txtHeight.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHeight.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtHeight.Location = New System.Drawing.Point(147, 39)
        Me.txtHeight.MaxLength = 5
        Me.txtHeight.Name = "txtHeight"
        Me.txtHeight.Size = New System.Drawing.Size(51, 21)
        Me.txtHeight.TabIndex = 2
        '
        'mnuBlank
        '
        Me.mnuBlank.Name = "mnuBlank"
        Me.mnuBlank.Size = New System.Drawing.Size(61, 4)
        '
        'txtLength
        '
        Me.txtLength.ContextMenuStrip = Me.mnuBlank
        Me.txtLength.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLength.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtLength.Location = New System.Drawing.Point(11, 39)
        Me.txtLength.MaxLength = 5
        Me.txtLength.Name = "txtLength"
        Me.txtLength.Size = New System.Drawing.Size(40, 21)
        Me.txtLength.TabIndex = 0
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(147, 22)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(38, 13)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Height"
        '
        'txtWidth
        '
        Me.txtWidth.ContextMenuStrip = Me.mnuBlank
        Me.txtWidth.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtWidth.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtWidth.Location = New System.Drawing.Point(78, 39)
        Me.txtWidth.MaxLength = 5
        Me.txtWidth.Name = "txtWidth"
        Me.txtWidth.Size = New System.Drawing.Size(45, 21)
        Me.txtWidth.TabIndex = 1
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(56, 40)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(13, 13)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "x"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(128, 41)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(13, 13)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "x"
        '
        'lblLength
        '
        Me.lblLength.AutoSize = True
        Me.lblLength.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLength.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLength.Location = New System.Drawing.Point(11, 62)
        Me.lblLength.Name = "lblLength"
        Me.lblLength.Size = New System.Drawing.Size(28, 13)
        Me.lblLength.TabIndex = 10
        Me.lblLength.Text = "0' 0"""
        '
        'lblWidth
        '
        Me.lblWidth.AutoSize = True
        Me.lblWidth.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWidth.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblWidth.Location = New System.Drawing.Point(84, 62)
        Me.lblWidth.Name = "lblWidth"
        Me.lblWidth.Size = New System.Drawing.Size(28, 13)
        Me.lblWidth.TabIndex = 11
        Me.lblWidth.Text = "0' 0"""
        '
        'lblHeight
        '
        Me.lblHeight.AutoSize = True
        Me.lblHeight.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHeight.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblHeight.Location = New System.Drawing.Point(147, 62)
        Me.lblHeight.Name = "lblHeight"
        Me.lblHeight.Size = New System.Drawing.Size(28, 13)
        Me.lblHeight.TabIndex = 12
        Me.lblHeight.Text = "0' 0"""
        '
        'grpOffsets
        '
        Me.grpOffsets.Controls.Add(Me.lvwOffsets)
        Me.grpOffsets.Controls.Add(Me.btnDeleteOffset)
        Me.grpOffsets.Controls.Add(Me.btnAddOffset)
        Me.grpOffsets.Controls.Add(Me.btnEditOffset)
        Me.grpOffsets.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpOffsets.ForeColor = System.Drawing.Color.RoyalBlue
        Me.grpOffsets.Location = New System.Drawing.Point(3, 93)
        Me.grpOffsets.Name = "grpOffsets"
        Me.grpOffsets.Size = New System.Drawing.Size(486, 200)
        Me.grpOffsets.TabIndex = 313
        Me.grpOffsets.TabStop = False
        Me.grpOffsets.Text = "Offsets"
        '
        'lvwOffsets
        '
        Me.lvwOffsets.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader3, Me.ColumnHeader4})
        Me.lvwOffsets.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lvwOffsets.FullRowSelect = True
        Me.lvwOffsets.Location = New System.Drawing.Point(18, 22)
        Me.lvwOffsets.MultiSelect = False
        Me.lvwOffsets.Name = "lvwOffsets"
        Me.lvwOffsets.Size = New System.Drawing.Size(443, 141)
        Me.lvwOffsets.TabIndex = 0
        Me.lvwOffsets.UseCompatibleStateImageBehavior = False
        Me.lvwOffsets.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Name"
        Me.ColumnHeader3.Width = 212
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "Dimensions"
        Me.ColumnHeader4.Width = 142
        '
        'btnDeleteOffset
        '
        Me.btnDeleteOffset.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDeleteOffset.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnDeleteOffset.Image = CType(resources.GetObject("btnDeleteOffset.Image"), System.Drawing.Image)
        Me.btnDeleteOffset.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnDeleteOffset.Location = New System.Drawing.Point(386, 169)
        Me.btnDeleteOffset.Name = "btnDeleteOffset"
        Me.btnDeleteOffset.Size = New System.Drawing.Size(75, 23)
        Me.btnDeleteOffset.TabIndex = 16
        Me.btnDeleteOffset.Text = "Delete"
        Me.btnDeleteOffset.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnDeleteOffset.UseVisualStyleBackColor = True
        '
        'btnAddOffset
        '
        Me.btnAddOffset.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAddOffset.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnAddOffset.Image = CType(resources.GetObject("btnAddOffset.Image"), System.Drawing.Image)
        Me.btnAddOffset.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAddOffset.Location = New System.Drawing.Point(18, 169)
        Me.btnAddOffset.Name = "btnAddOffset"
        Me.btnAddOffset.Size = New System.Drawing.Size(75, 23)
        Me.btnAddOffset.TabIndex = 10
        Me.btnAddOffset.Text = "Add "
        Me.btnAddOffset.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnAddOffset.UseVisualStyleBackColor = True
        '
        'btnEditOffset
        '
        Me.btnEditOffset.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEditOffset.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnEditOffset.Image = CType(resources.GetObject("btnEditOffset.Image"), System.Drawing.Image)
        Me.btnEditOffset.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnEditOffset.Location = New System.Drawing.Point(201, 169)
        Me.btnEditOffset.Name = "btnEditOffset"
        Me.btnEditOffset.Size = New System.Drawing.Size(75, 23)
        Me.btnEditOffset.TabIndex = 15
        Me.btnEditOffset.Text = "Edit"
        Me.btnEditOffset.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnEditOffset.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.pnlTasks)
        Me.TabPage2.Location = New System.Drawing.Point(4, 23)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(936, 598)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Tasks"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'pnlTasks
        '
        Me.pnlTasks.AutoSize = True
        Me.pnlTasks.Controls.Add(Me.btnShowPrevEstimates)
        Me.pnlTasks.Controls.Add(Me.pnlCalc)
        Me.pnlTasks.Controls.Add(Me.pnlHelp)
        Me.pnlTasks.Controls.Add(Me.chkSelectAll)
        Me.pnlTasks.Controls.Add(Me.grpTasks)
        Me.pnlTasks.Controls.Add(Me.btnSortQty)
        Me.pnlTasks.Controls.Add(Me.lvwTasks)
        Me.pnlTasks.Controls.Add(Me.btnMacro)
        Me.pnlTasks.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlTasks.Location = New System.Drawing.Point(3, 3)
        Me.pnlTasks.Name = "pnlTasks"
        Me.pnlTasks.Size = New System.Drawing.Size(930, 592)
        Me.pnlTasks.TabIndex = 344
        '
        'btnShowPrevEstimates
        '
        Me.btnShowPrevEstimates.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnShowPrevEstimates.Image = Global.iScopeWebService.My.Resources.Resources.view
        Me.btnShowPrevEstimates.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnShowPrevEstimates.Location = New System.Drawing.Point(565, 4)
        Me.btnShowPrevEstimates.Name = "btnShowPrevEstimates"
        Me.btnShowPrevEstimates.Size = New System.Drawing.Size(160, 22)
        Me.btnShowPrevEstimates.TabIndex = 378
        Me.btnShowPrevEstimates.Text = "Search my Estimates (F3)"
        Me.btnShowPrevEstimates.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnShowPrevEstimates.UseVisualStyleBackColor = True
        '
        'pnlCalc
        '
        Me.pnlCalc.BackColor = System.Drawing.Color.LightSteelBlue
        Me.pnlCalc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlCalc.Controls.Add(Me.btnCalcClear)
        Me.pnlCalc.Controls.Add(Me.btnCalcOK)
        Me.pnlCalc.Controls.Add(Me.pnlCalcOperators)
        Me.pnlCalc.Controls.Add(Me.QtyUpDown2)
        Me.pnlCalc.Controls.Add(Me.pnlCalcShortCuts)
        Me.pnlCalc.Controls.Add(Me.txtResult)
        Me.pnlCalc.Controls.Add(Me.pnlCalcMain)
        Me.pnlCalc.Controls.Add(Me.picCalcClose)
        Me.pnlCalc.Location = New System.Drawing.Point(409, 147)
        Me.pnlCalc.Name = "pnlCalc"
        Me.pnlCalc.Size = New System.Drawing.Size(220, 285)
        Me.pnlCalc.TabIndex = 377
        '
        'btnCalcClear
        '
        Me.btnCalcClear.BackColor = System.Drawing.Color.MediumSeaGreen
        Me.btnCalcClear.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCalcClear.Location = New System.Drawing.Point(3, 258)
        Me.btnCalcClear.Name = "btnCalcClear"
        Me.btnCalcClear.Size = New System.Drawing.Size(39, 23)
        Me.btnCalcClear.TabIndex = 9
        Me.btnCalcClear.Text = "CLR"
        Me.btnCalcClear.UseVisualStyleBackColor = False
        '
        'btnCalcOK
        '
        Me.btnCalcOK.BackColor = System.Drawing.Color.MediumSeaGreen
        Me.btnCalcOK.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCalcOK.Location = New System.Drawing.Point(174, 258)
        Me.btnCalcOK.Name = "btnCalcOK"
        Me.btnCalcOK.Size = New System.Drawing.Size(39, 23)
        Me.btnCalcOK.TabIndex = 8
        Me.btnCalcOK.Text = "OK"
        Me.btnCalcOK.UseVisualStyleBackColor = False
        '
        'pnlCalcOperators
        '
        Me.pnlCalcOperators.BackColor = System.Drawing.Color.Gainsboro
        Me.pnlCalcOperators.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlCalcOperators.Controls.Add(Me.cboRoofPitch)
        Me.pnlCalcOperators.Controls.Add(Me.btnM115)
        Me.pnlCalcOperators.Controls.Add(Me.btnM110)
        Me.pnlCalcOperators.Controls.Add(Me.btnM4)
        Me.pnlCalcOperators.Controls.Add(Me.btnM3)
        Me.pnlCalcOperators.Controls.Add(Me.btnM2)
        Me.pnlCalcOperators.Controls.Add(Me.btnD4)
        Me.pnlCalcOperators.Controls.Add(Me.btnD3)
        Me.pnlCalcOperators.Controls.Add(Me.btnD2)
        Me.pnlCalcOperators.Controls.Add(Me.btnM117)
        Me.pnlCalcOperators.Location = New System.Drawing.Point(3, 163)
        Me.pnlCalcOperators.Name = "pnlCalcOperators"
        Me.pnlCalcOperators.Size = New System.Drawing.Size(212, 89)
        Me.pnlCalcOperators.TabIndex = 6
        '
        'cboRoofPitch
        '
        Me.cboRoofPitch.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboRoofPitch.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboRoofPitch.FormattingEnabled = True
        Me.cboRoofPitch.Items.AddRange(New Object() {"Roof Pitch", "2/12", "3/12", "4/12", "5/12", "6/12", "7/12", "8/12", "9/12", "10/12", "12/12", "14/12", "16/12", "18/12", "20/12", "22/12", "24/12"})
        Me.cboRoofPitch.Location = New System.Drawing.Point(3, 63)
        Me.cboRoofPitch.Name = "cboRoofPitch"
        Me.cboRoofPitch.Size = New System.Drawing.Size(133, 21)
        Me.cboRoofPitch.TabIndex = 38
        '
        'btnM115
        '
        Me.btnM115.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnM115.Location = New System.Drawing.Point(48, 38)
        Me.btnM115.Name = "btnM115"
        Me.btnM115.Size = New System.Drawing.Size(45, 20)
        Me.btnM115.TabIndex = 37
        Me.btnM115.Text = "*1.15"
        Me.btnM115.UseVisualStyleBackColor = True
        '
        'btnM110
        '
        Me.btnM110.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnM110.Location = New System.Drawing.Point(3, 38)
        Me.btnM110.Name = "btnM110"
        Me.btnM110.Size = New System.Drawing.Size(45, 20)
        Me.btnM110.TabIndex = 36
        Me.btnM110.Text = "*1.10"
        Me.btnM110.UseVisualStyleBackColor = True
        '
        'btnM4
        '
        Me.btnM4.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnM4.Location = New System.Drawing.Point(93, 19)
        Me.btnM4.Name = "btnM4"
        Me.btnM4.Size = New System.Drawing.Size(45, 20)
        Me.btnM4.TabIndex = 35
        Me.btnM4.Text = "*4"
        Me.btnM4.UseVisualStyleBackColor = True
        '
        'btnM3
        '
        Me.btnM3.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnM3.Location = New System.Drawing.Point(48, 19)
        Me.btnM3.Name = "btnM3"
        Me.btnM3.Size = New System.Drawing.Size(45, 20)
        Me.btnM3.TabIndex = 34
        Me.btnM3.Text = "*3"
        Me.btnM3.UseVisualStyleBackColor = True
        '
        'btnM2
        '
        Me.btnM2.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnM2.Location = New System.Drawing.Point(3, 19)
        Me.btnM2.Name = "btnM2"
        Me.btnM2.Size = New System.Drawing.Size(45, 20)
        Me.btnM2.TabIndex = 33
        Me.btnM2.Text = "*2"
        Me.btnM2.UseVisualStyleBackColor = True
        '
        'btnD4
        '
        Me.btnD4.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnD4.Location = New System.Drawing.Point(93, 0)
        Me.btnD4.Name = "btnD4"
        Me.btnD4.Size = New System.Drawing.Size(45, 20)
        Me.btnD4.TabIndex = 32
        Me.btnD4.Text = "/4"
        Me.btnD4.UseVisualStyleBackColor = True
        '
        'btnD3
        '
        Me.btnD3.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnD3.Location = New System.Drawing.Point(48, 0)
        Me.btnD3.Name = "btnD3"
        Me.btnD3.Size = New System.Drawing.Size(45, 20)
        Me.btnD3.TabIndex = 31
        Me.btnD3.Text = "/3"
        Me.btnD3.UseVisualStyleBackColor = True
        '
        'btnD2
        '
        Me.btnD2.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnD2.Location = New System.Drawing.Point(3, 0)
        Me.btnD2.Name = "btnD2"
        Me.btnD2.Size = New System.Drawing.Size(45, 20)
        Me.btnD2.TabIndex = 30
        Me.btnD2.Text = "/2"
        Me.btnD2.UseVisualStyleBackColor = True
        '
        'btnM117
        '
        Me.btnM117.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnM117.Location = New System.Drawing.Point(93, 38)
        Me.btnM117.Name = "btnM117"
        Me.btnM117.Size = New System.Drawing.Size(45, 20)
        Me.btnM117.TabIndex = 29
        Me.btnM117.Text = "*1.17"
        Me.btnM117.UseVisualStyleBackColor = True
        '
        'QtyUpDown2
        '
        Me.QtyUpDown2.Location = New System.Drawing.Point(199, 24)
        Me.QtyUpDown2.Maximum = New Decimal(New Integer() {1410065407, 2, 0, 0})
        Me.QtyUpDown2.Minimum = New Decimal(New Integer() {1410065407, 2, 0, -2147483648})
        Me.QtyUpDown2.Name = "QtyUpDown2"
        Me.QtyUpDown2.Size = New System.Drawing.Size(16, 22)
        Me.QtyUpDown2.TabIndex = 4
        '
        'pnlCalcShortCuts
        '
        Me.pnlCalcShortCuts.BackColor = System.Drawing.Color.Gainsboro
        Me.pnlCalcShortCuts.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlCalcShortCuts.Controls.Add(Me.btnCodes)
        Me.pnlCalcShortCuts.Controls.Add(Me.btnV)
        Me.pnlCalcShortCuts.Controls.Add(Me.btnRCost)
        Me.pnlCalcShortCuts.Controls.Add(Me.btnRQty)
        Me.pnlCalcShortCuts.Controls.Add(Me.btnSY)
        Me.pnlCalcShortCuts.Controls.Add(Me.btnF)
        Me.pnlCalcShortCuts.Controls.Add(Me.btnPC)
        Me.pnlCalcShortCuts.Controls.Add(Me.btnPF)
        Me.pnlCalcShortCuts.Controls.Add(Me.btnC)
        Me.pnlCalcShortCuts.Controls.Add(Me.btnWC)
        Me.pnlCalcShortCuts.Controls.Add(Me.btnW)
        Me.pnlCalcShortCuts.Location = New System.Drawing.Point(100, 49)
        Me.pnlCalcShortCuts.Name = "pnlCalcShortCuts"
        Me.pnlCalcShortCuts.Size = New System.Drawing.Size(115, 112)
        Me.pnlCalcShortCuts.TabIndex = 3
        '
        'btnCodes
        '
        Me.btnCodes.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCodes.Image = Global.iScopeWebService.My.Resources.Resources.navigate_close
        Me.btnCodes.Location = New System.Drawing.Point(74, 44)
        Me.btnCodes.Name = "btnCodes"
        Me.btnCodes.Size = New System.Drawing.Size(35, 20)
        Me.btnCodes.TabIndex = 30
        Me.btnCodes.UseVisualStyleBackColor = True
        '
        'btnV
        '
        Me.btnV.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnV.Location = New System.Drawing.Point(39, 44)
        Me.btnV.Name = "btnV"
        Me.btnV.Size = New System.Drawing.Size(35, 20)
        Me.btnV.TabIndex = 16
        Me.btnV.Text = "V"
        Me.btnV.UseVisualStyleBackColor = True
        '
        'btnRCost
        '
        Me.btnRCost.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRCost.Location = New System.Drawing.Point(39, 86)
        Me.btnRCost.Name = "btnRCost"
        Me.btnRCost.Size = New System.Drawing.Size(35, 20)
        Me.btnRCost.TabIndex = 29
        Me.btnRCost.Text = "R$"
        Me.btnRCost.UseVisualStyleBackColor = True
        '
        'btnRQty
        '
        Me.btnRQty.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRQty.Location = New System.Drawing.Point(4, 86)
        Me.btnRQty.Name = "btnRQty"
        Me.btnRQty.Size = New System.Drawing.Size(35, 20)
        Me.btnRQty.TabIndex = 28
        Me.btnRQty.Text = "RQ"
        Me.btnRQty.UseVisualStyleBackColor = True
        '
        'btnSY
        '
        Me.btnSY.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSY.Location = New System.Drawing.Point(4, 44)
        Me.btnSY.Name = "btnSY"
        Me.btnSY.Size = New System.Drawing.Size(35, 20)
        Me.btnSY.TabIndex = 15
        Me.btnSY.Text = "SY"
        Me.btnSY.UseVisualStyleBackColor = True
        '
        'btnF
        '
        Me.btnF.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnF.Location = New System.Drawing.Point(74, 23)
        Me.btnF.Name = "btnF"
        Me.btnF.Size = New System.Drawing.Size(35, 20)
        Me.btnF.TabIndex = 14
        Me.btnF.Text = "F"
        Me.btnF.UseVisualStyleBackColor = True
        '
        'btnPC
        '
        Me.btnPC.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPC.Location = New System.Drawing.Point(39, 23)
        Me.btnPC.Name = "btnPC"
        Me.btnPC.Size = New System.Drawing.Size(35, 20)
        Me.btnPC.TabIndex = 13
        Me.btnPC.Text = "PC"
        Me.btnPC.UseVisualStyleBackColor = True
        '
        'btnPF
        '
        Me.btnPF.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPF.Location = New System.Drawing.Point(4, 23)
        Me.btnPF.Name = "btnPF"
        Me.btnPF.Size = New System.Drawing.Size(35, 20)
        Me.btnPF.TabIndex = 12
        Me.btnPF.Text = "PF"
        Me.btnPF.UseVisualStyleBackColor = True
        '
        'btnC
        '
        Me.btnC.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnC.Location = New System.Drawing.Point(74, 3)
        Me.btnC.Name = "btnC"
        Me.btnC.Size = New System.Drawing.Size(35, 20)
        Me.btnC.TabIndex = 11
        Me.btnC.Text = "C"
        Me.btnC.UseVisualStyleBackColor = True
        '
        'btnWC
        '
        Me.btnWC.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnWC.Location = New System.Drawing.Point(39, 3)
        Me.btnWC.Name = "btnWC"
        Me.btnWC.Size = New System.Drawing.Size(35, 20)
        Me.btnWC.TabIndex = 10
        Me.btnWC.Text = "WC"
        Me.btnWC.UseVisualStyleBackColor = True
        '
        'btnW
        '
        Me.btnW.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnW.Location = New System.Drawing.Point(4, 3)
        Me.btnW.Name = "btnW"
        Me.btnW.Size = New System.Drawing.Size(35, 20)
        Me.btnW.TabIndex = 9
        Me.btnW.Text = "W"
        Me.btnW.UseVisualStyleBackColor = True
        '
        'txtResult
        '
        Me.txtResult.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtResult.Location = New System.Drawing.Point(1, 23)
        Me.txtResult.Name = "txtResult"
        Me.txtResult.Size = New System.Drawing.Size(193, 22)
        Me.txtResult.TabIndex = 2
        '
        'pnlCalcMain
        '
        Me.pnlCalcMain.BackColor = System.Drawing.Color.Gainsboro
        Me.pnlCalcMain.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlCalcMain.Controls.Add(Me.btnComma)
        Me.pnlCalcMain.Controls.Add(Me.btnCloseBracket)
        Me.pnlCalcMain.Controls.Add(Me.btnOpenBracket)
        Me.pnlCalcMain.Controls.Add(Me.btnPlus)
        Me.pnlCalcMain.Controls.Add(Me.btnMinus)
        Me.pnlCalcMain.Controls.Add(Me.btnDiv)
        Me.pnlCalcMain.Controls.Add(Me.btnEquals)
        Me.pnlCalcMain.Controls.Add(Me.btnMult)
        Me.pnlCalcMain.Controls.Add(Me.btnBack)
        Me.pnlCalcMain.Controls.Add(Me.btnDec)
        Me.pnlCalcMain.Controls.Add(Me.btn0)
        Me.pnlCalcMain.Controls.Add(Me.btn3)
        Me.pnlCalcMain.Controls.Add(Me.btn2)
        Me.pnlCalcMain.Controls.Add(Me.btn1)
        Me.pnlCalcMain.Controls.Add(Me.btn6)
        Me.pnlCalcMain.Controls.Add(Me.btn5)
        Me.pnlCalcMain.Controls.Add(Me.btn4)
        Me.pnlCalcMain.Controls.Add(Me.btn9)
        Me.pnlCalcMain.Controls.Add(Me.btn8)
        Me.pnlCalcMain.Controls.Add(Me.btn7)
        Me.pnlCalcMain.Location = New System.Drawing.Point(3, 49)
        Me.pnlCalcMain.Name = "pnlCalcMain"
        Me.pnlCalcMain.Size = New System.Drawing.Size(91, 112)
        Me.pnlCalcMain.TabIndex = 1
        '
        'btnComma
        '
        Me.btnComma.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnComma.Location = New System.Drawing.Point(42, 64)
        Me.btnComma.Name = "btnComma"
        Me.btnComma.Size = New System.Drawing.Size(20, 20)
        Me.btnComma.TabIndex = 27
        Me.btnComma.Text = ","
        Me.btnComma.UseVisualStyleBackColor = True
        '
        'btnCloseBracket
        '
        Me.btnCloseBracket.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCloseBracket.Location = New System.Drawing.Point(42, 86)
        Me.btnCloseBracket.Name = "btnCloseBracket"
        Me.btnCloseBracket.Size = New System.Drawing.Size(20, 20)
        Me.btnCloseBracket.TabIndex = 26
        Me.btnCloseBracket.Text = ")"
        Me.btnCloseBracket.UseVisualStyleBackColor = True
        '
        'btnOpenBracket
        '
        Me.btnOpenBracket.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOpenBracket.Location = New System.Drawing.Point(25, 86)
        Me.btnOpenBracket.Name = "btnOpenBracket"
        Me.btnOpenBracket.Size = New System.Drawing.Size(20, 20)
        Me.btnOpenBracket.TabIndex = 25
        Me.btnOpenBracket.Text = "("
        Me.btnOpenBracket.UseVisualStyleBackColor = True
        '
        'btnPlus
        '
        Me.btnPlus.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPlus.Location = New System.Drawing.Point(68, 64)
        Me.btnPlus.Name = "btnPlus"
        Me.btnPlus.Size = New System.Drawing.Size(20, 20)
        Me.btnPlus.TabIndex = 24
        Me.btnPlus.Text = "+"
        Me.btnPlus.UseVisualStyleBackColor = True
        '
        'btnMinus
        '
        Me.btnMinus.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMinus.Location = New System.Drawing.Point(68, 44)
        Me.btnMinus.Name = "btnMinus"
        Me.btnMinus.Size = New System.Drawing.Size(20, 20)
        Me.btnMinus.TabIndex = 23
        Me.btnMinus.Text = "-"
        Me.btnMinus.UseVisualStyleBackColor = True

    End Sub

End Class
