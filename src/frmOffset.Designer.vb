<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOffset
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmOffset))
        Me.grpBasic = New System.Windows.Forms.GroupBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.lblHeight = New System.Windows.Forms.Label
        Me.lblWidth = New System.Windows.Forms.Label
        Me.lblLength = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtWidth = New System.Windows.Forms.TextBox
        Me.mnuBlank = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtLength = New System.Windows.Forms.TextBox
        Me.txtHeight = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.btnSave = New System.Windows.Forms.Button
        Me.lblBuilding = New System.Windows.Forms.Label
        Me.btnCalcs = New System.Windows.Forms.Button
        Me.grpOpenings = New System.Windows.Forms.GroupBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.pnlOpenings = New System.Windows.Forms.FlowLayoutPanel
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.pnlWindows = New System.Windows.Forms.FlowLayoutPanel
        Me.btnDeleteOpening = New System.Windows.Forms.Button
        Me.Label11 = New System.Windows.Forms.Label
        Me.btnEditOpening = New System.Windows.Forms.Button
        Me.pnlDoors = New System.Windows.Forms.FlowLayoutPanel
        Me.btnAddOpening = New System.Windows.Forms.Button
        Me.lvwOpenings = New System.Windows.Forms.ListView
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader8 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader9 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.btnCancel = New System.Windows.Forms.Button
        Me.txtRoom = New System.Windows.Forms.TextBox
        Me.grpBasic.SuspendLayout()
        Me.grpOpenings.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpBasic
        '
        Me.grpBasic.Controls.Add(Me.Label6)
        Me.grpBasic.Controls.Add(Me.lblHeight)
        Me.grpBasic.Controls.Add(Me.lblWidth)
        Me.grpBasic.Controls.Add(Me.lblLength)
        Me.grpBasic.Controls.Add(Me.Label5)
        Me.grpBasic.Controls.Add(Me.Label4)
        Me.grpBasic.Controls.Add(Me.txtWidth)
        Me.grpBasic.Controls.Add(Me.Label3)
        Me.grpBasic.Controls.Add(Me.txtLength)
        Me.grpBasic.Controls.Add(Me.txtHeight)
        Me.grpBasic.Controls.Add(Me.Label1)
        Me.grpBasic.Controls.Add(Me.Label2)
        Me.grpBasic.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpBasic.Location = New System.Drawing.Point(16, 73)
        Me.grpBasic.Name = "grpBasic"
        Me.grpBasic.Size = New System.Drawing.Size(291, 110)
        Me.grpBasic.TabIndex = 303
        Me.grpBasic.TabStop = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label6.Location = New System.Drawing.Point(12, 11)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(125, 19)
        Me.Label6.TabIndex = 13
        Me.Label6.Text = "Basic Dimensions"
        '
        'lblHeight
        '
        Me.lblHeight.AutoSize = True
        Me.lblHeight.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHeight.Location = New System.Drawing.Point(195, 73)
        Me.lblHeight.Name = "lblHeight"
        Me.lblHeight.Size = New System.Drawing.Size(32, 15)
        Me.lblHeight.TabIndex = 12
        Me.lblHeight.Text = "0' 0"""
        '
        'lblWidth
        '
        Me.lblWidth.AutoSize = True
        Me.lblWidth.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWidth.Location = New System.Drawing.Point(111, 73)
        Me.lblWidth.Name = "lblWidth"
        Me.lblWidth.Size = New System.Drawing.Size(32, 15)
        Me.lblWidth.TabIndex = 11
        Me.lblWidth.Text = "0' 0"""
        '
        'lblLength
        '
        Me.lblLength.AutoSize = True
        Me.lblLength.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLength.Location = New System.Drawing.Point(13, 73)
        Me.lblLength.Name = "lblLength"
        Me.lblLength.Size = New System.Drawing.Size(32, 15)
        Me.lblLength.TabIndex = 10
        Me.lblLength.Text = "0' 0"""
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(176, 52)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(12, 13)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "x"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(83, 51)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(12, 13)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "x"
        '
        'txtWidth
        '
        Me.txtWidth.ContextMenuStrip = Me.mnuBlank
        Me.txtWidth.Location = New System.Drawing.Point(105, 50)
        Me.txtWidth.MaxLength = 5
        Me.txtWidth.Name = "txtWidth"
        Me.txtWidth.Size = New System.Drawing.Size(60, 23)
        Me.txtWidth.TabIndex = 2
        '
        'mnuBlank
        '
        Me.mnuBlank.Name = "mnuBlank"
        Me.mnuBlank.Size = New System.Drawing.Size(61, 4)
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(195, 31)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(42, 15)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Height"
        '
        'txtLength
        '
        Me.txtLength.ContextMenuStrip = Me.mnuBlank
        Me.txtLength.Location = New System.Drawing.Point(13, 50)
        Me.txtLength.MaxLength = 5
        Me.txtLength.Name = "txtLength"
        Me.txtLength.Size = New System.Drawing.Size(60, 23)
        Me.txtLength.TabIndex = 0
        '
        'txtHeight
        '
        Me.txtHeight.ContextMenuStrip = Me.mnuBlank
        Me.txtHeight.Location = New System.Drawing.Point(195, 50)
        Me.txtHeight.MaxLength = 5
        Me.txtHeight.Name = "txtHeight"
        Me.txtHeight.Size = New System.Drawing.Size(60, 23)
        Me.txtHeight.TabIndex = 4
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(13, 31)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(42, 15)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Length"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(105, 31)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(41, 15)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Width"
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(569, 84)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(136, 23)
        Me.btnSave.TabIndex = 309
        Me.btnSave.Text = "Save and Exit"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'lblBuilding
        '
        Me.lblBuilding.AutoSize = True
        Me.lblBuilding.Font = New System.Drawing.Font("Calibri", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBuilding.ForeColor = System.Drawing.Color.DarkBlue
        Me.lblBuilding.Location = New System.Drawing.Point(12, 9)
        Me.lblBuilding.Name = "lblBuilding"
        Me.lblBuilding.Size = New System.Drawing.Size(75, 23)
        Me.lblBuilding.TabIndex = 310
        Me.lblBuilding.Text = "Building"
        '
        'btnCalcs
        '
        Me.btnCalcs.Location = New System.Drawing.Point(411, 84)
        Me.btnCalcs.Name = "btnCalcs"
        Me.btnCalcs.Size = New System.Drawing.Size(137, 23)
        Me.btnCalcs.TabIndex = 311
        Me.btnCalcs.Text = "Show Calcs"
        Me.btnCalcs.UseVisualStyleBackColor = True
        '
        'grpOpenings
        '
        Me.grpOpenings.Controls.Add(Me.Label15)
        Me.grpOpenings.Controls.Add(Me.pnlOpenings)
        Me.grpOpenings.Controls.Add(Me.Label14)
        Me.grpOpenings.Controls.Add(Me.Label9)
        Me.grpOpenings.Controls.Add(Me.pnlWindows)
        Me.grpOpenings.Controls.Add(Me.btnDeleteOpening)
        Me.grpOpenings.Controls.Add(Me.Label11)
        Me.grpOpenings.Controls.Add(Me.btnEditOpening)
        Me.grpOpenings.Controls.Add(Me.pnlDoors)
        Me.grpOpenings.Controls.Add(Me.btnAddOpening)
        Me.grpOpenings.Controls.Add(Me.lvwOpenings)
        Me.grpOpenings.Location = New System.Drawing.Point(16, 189)
        Me.grpOpenings.Name = "grpOpenings"
        Me.grpOpenings.Size = New System.Drawing.Size(773, 238)
        Me.grpOpenings.TabIndex = 312
        Me.grpOpenings.TabStop = False
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label15.Location = New System.Drawing.Point(655, 44)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(93, 16)
        Me.Label15.TabIndex = 318
        Me.Label15.Text = "Missing Walls"
        '
        'pnlOpenings
        '
        Me.pnlOpenings.AutoScroll = True
        Me.pnlOpenings.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlOpenings.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnlOpenings.ForeColor = System.Drawing.SystemColors.ControlText
        Me.pnlOpenings.Location = New System.Drawing.Point(658, 60)
        Me.pnlOpenings.Name = "pnlOpenings"
        Me.pnlOpenings.Size = New System.Drawing.Size(100, 135)
        Me.pnlOpenings.TabIndex = 317
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label14.Location = New System.Drawing.Point(550, 44)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(66, 16)
        Me.Label14.TabIndex = 316
        Me.Label14.Text = "Windows"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label9.Location = New System.Drawing.Point(6, 10)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(67, 16)
        Me.Label9.TabIndex = 15
        Me.Label9.Text = "Openings"
        '
        'pnlWindows
        '
        Me.pnlWindows.AutoScroll = True
        Me.pnlWindows.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlWindows.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnlWindows.Location = New System.Drawing.Point(553, 60)
        Me.pnlWindows.Name = "pnlWindows"
        Me.pnlWindows.Size = New System.Drawing.Size(100, 135)
        Me.pnlWindows.TabIndex = 315
        '
        'btnDeleteOpening
        '
        Me.btnDeleteOpening.Image = CType(resources.GetObject("btnDeleteOpening.Image"), System.Drawing.Image)
        Me.btnDeleteOpening.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnDeleteOpening.Location = New System.Drawing.Point(368, 201)
        Me.btnDeleteOpening.Name = "btnDeleteOpening"
        Me.btnDeleteOpening.Size = New System.Drawing.Size(75, 23)
        Me.btnDeleteOpening.TabIndex = 7
        Me.btnDeleteOpening.Text = "Delete"
        Me.btnDeleteOpening.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnDeleteOpening.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label11.Location = New System.Drawing.Point(447, 44)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(46, 16)
        Me.Label11.TabIndex = 314
        Me.Label11.Text = "Doors"
        '
        'btnEditOpening
        '
        Me.btnEditOpening.Image = CType(resources.GetObject("btnEditOpening.Image"), System.Drawing.Image)
        Me.btnEditOpening.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnEditOpening.Location = New System.Drawing.Point(188, 201)
        Me.btnEditOpening.Name = "btnEditOpening"
        Me.btnEditOpening.Size = New System.Drawing.Size(75, 23)
        Me.btnEditOpening.TabIndex = 6
        Me.btnEditOpening.Text = "Edit"
        Me.btnEditOpening.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnEditOpening.UseVisualStyleBackColor = True
        '
        'pnlDoors
        '
        Me.pnlDoors.AutoScroll = True
        Me.pnlDoors.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlDoors.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnlDoors.Location = New System.Drawing.Point(449, 60)
        Me.pnlDoors.Name = "pnlDoors"
        Me.pnlDoors.Size = New System.Drawing.Size(100, 135)
        Me.pnlDoors.TabIndex = 313
        '
        'btnAddOpening
        '
        Me.btnAddOpening.Image = CType(resources.GetObject("btnAddOpening.Image"), System.Drawing.Image)
        Me.btnAddOpening.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAddOpening.Location = New System.Drawing.Point(6, 201)
        Me.btnAddOpening.Name = "btnAddOpening"
        Me.btnAddOpening.Size = New System.Drawing.Size(75, 23)
        Me.btnAddOpening.TabIndex = 5
        Me.btnAddOpening.Text = "Add"
        Me.btnAddOpening.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnAddOpening.UseVisualStyleBackColor = True
        '
        'lvwOpenings
        '
        Me.lvwOpenings.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader8, Me.ColumnHeader9})
        Me.lvwOpenings.FullRowSelect = True
        Me.lvwOpenings.Location = New System.Drawing.Point(6, 38)
        Me.lvwOpenings.Name = "lvwOpenings"
        Me.lvwOpenings.Size = New System.Drawing.Size(437, 157)
        Me.lvwOpenings.TabIndex = 4
        Me.lvwOpenings.UseCompatibleStateImageBehavior = False
        Me.lvwOpenings.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = ""
        Me.ColumnHeader1.Width = 85
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "W x H"
        Me.ColumnHeader2.Width = 100
        '
        'ColumnHeader8
        '
        Me.ColumnHeader8.Text = "Opens To"
        Me.ColumnHeader8.Width = 119
        '
        'ColumnHeader9
        '
        Me.ColumnHeader9.Text = "Meets"
        Me.ColumnHeader9.Width = 125
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(569, 114)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(136, 23)
        Me.btnCancel.TabIndex = 313
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'txtRoom
        '
        Me.txtRoom.Font = New System.Drawing.Font("Calibri", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRoom.ForeColor = System.Drawing.Color.DarkGreen
        Me.txtRoom.Location = New System.Drawing.Point(16, 35)
        Me.txtRoom.Name = "txtRoom"
        Me.txtRoom.Size = New System.Drawing.Size(291, 31)
        Me.txtRoom.TabIndex = 314
        '
        'frmOffset
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(798, 473)
        Me.Controls.Add(Me.txtRoom)
        Me.Controls.Add(Me.grpOpenings)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.lblBuilding)
        Me.Controls.Add(Me.grpBasic)
        Me.Controls.Add(Me.btnCalcs)
        Me.Controls.Add(Me.btnSave)
        Me.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "frmOffset"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Offset"
        Me.grpBasic.ResumeLayout(False)
        Me.grpBasic.PerformLayout()
        Me.grpOpenings.ResumeLayout(False)
        Me.grpOpenings.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents grpBasic As System.Windows.Forms.GroupBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lblHeight As System.Windows.Forms.Label
    Friend WithEvents lblWidth As System.Windows.Forms.Label
    Friend WithEvents lblLength As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtWidth As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtLength As System.Windows.Forms.TextBox
    Friend WithEvents txtHeight As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents lblBuilding As System.Windows.Forms.Label
    Friend WithEvents btnCalcs As System.Windows.Forms.Button
    Friend WithEvents grpOpenings As System.Windows.Forms.GroupBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents btnDeleteOpening As System.Windows.Forms.Button
    Friend WithEvents btnEditOpening As System.Windows.Forms.Button
    Friend WithEvents btnAddOpening As System.Windows.Forms.Button
    Friend WithEvents lvwOpenings As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader8 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader9 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents pnlWindows As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents pnlDoors As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents pnlOpenings As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents mnuBlank As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents txtRoom As System.Windows.Forms.TextBox
End Class
