Imports iScopeDLL.iScopeDLLClass
Imports System.Environment
Imports System.Windows.Interop
Imports iScopeDLL
Imports ARMSoft.FlexibleTreeView
Imports System.Threading

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart3()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Dim TreeColumn1 As ARMSoft.FlexibleTreeView.Column.TreeColumn = New ARMSoft.FlexibleTreeView.Column.TreeColumn
        Dim TreeColumn2 As ARMSoft.FlexibleTreeView.Column.TreeColumn = New ARMSoft.FlexibleTreeView.Column.TreeColumn
        '
        'btnDiv
        '
        Me.btnDiv.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDiv.Location = New System.Drawing.Point(68, 23)
        Me.btnDiv.Name = "btnDiv"
        Me.btnDiv.Size = New System.Drawing.Size(20, 20)
        Me.btnDiv.TabIndex = 22
        Me.btnDiv.Text = "/"
        Me.btnDiv.UseVisualStyleBackColor = True
        '
        'btnEquals
        '
        Me.btnEquals.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEquals.Location = New System.Drawing.Point(68, 86)
        Me.btnEquals.Name = "btnEquals"
        Me.btnEquals.Size = New System.Drawing.Size(20, 20)
        Me.btnEquals.TabIndex = 21
        Me.btnEquals.Text = "="
        Me.btnEquals.UseVisualStyleBackColor = True
        '
        'btnMult
        '
        Me.btnMult.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMult.Location = New System.Drawing.Point(68, 3)
        Me.btnMult.Name = "btnMult"
        Me.btnMult.Size = New System.Drawing.Size(20, 20)
        Me.btnMult.TabIndex = 20
        Me.btnMult.Text = "*"
        Me.btnMult.UseVisualStyleBackColor = True
        '
        'btnBack
        '
        Me.btnBack.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBack.Location = New System.Drawing.Point(2, 86)
        Me.btnBack.Name = "btnBack"
        Me.btnBack.Size = New System.Drawing.Size(20, 20)
        Me.btnBack.TabIndex = 19
        Me.btnBack.Text = "<"
        Me.btnBack.UseVisualStyleBackColor = True
        '
        'btnDec
        '
        Me.btnDec.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDec.Location = New System.Drawing.Point(22, 64)
        Me.btnDec.Name = "btnDec"
        Me.btnDec.Size = New System.Drawing.Size(20, 20)
        Me.btnDec.TabIndex = 18
        Me.btnDec.Text = "."
        Me.btnDec.UseVisualStyleBackColor = True
        '
        'btn0
        '
        Me.btn0.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn0.Location = New System.Drawing.Point(2, 64)
        Me.btn0.Name = "btn0"
        Me.btn0.Size = New System.Drawing.Size(20, 20)
        Me.btn0.TabIndex = 17
        Me.btn0.Text = "0"
        Me.btn0.UseVisualStyleBackColor = True
        '
        'btn3
        '
        Me.btn3.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn3.Location = New System.Drawing.Point(42, 44)
        Me.btn3.Name = "btn3"
        Me.btn3.Size = New System.Drawing.Size(20, 20)
        Me.btn3.TabIndex = 16
        Me.btn3.Text = "3"
        Me.btn3.UseVisualStyleBackColor = True
        '
        'btn2
        '
        Me.btn2.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn2.Location = New System.Drawing.Point(22, 44)
        Me.btn2.Name = "btn2"
        Me.btn2.Size = New System.Drawing.Size(20, 20)
        Me.btn2.TabIndex = 15
        Me.btn2.Text = "2"
        Me.btn2.UseVisualStyleBackColor = True
        '
        'btn1
        '
        Me.btn1.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn1.Location = New System.Drawing.Point(2, 44)
        Me.btn1.Name = "btn1"
        Me.btn1.Size = New System.Drawing.Size(20, 20)
        Me.btn1.TabIndex = 14
        Me.btn1.Text = "1"
        Me.btn1.UseVisualStyleBackColor = True
        '
        'btn6
        '
        Me.btn6.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn6.Location = New System.Drawing.Point(42, 23)
        Me.btn6.Name = "btn6"
        Me.btn6.Size = New System.Drawing.Size(20, 20)
        Me.btn6.TabIndex = 13
        Me.btn6.Text = "6"
        Me.btn6.UseVisualStyleBackColor = True
        '
        'btn5
        '
        Me.btn5.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn5.Location = New System.Drawing.Point(22, 23)
        Me.btn5.Name = "btn5"
        Me.btn5.Size = New System.Drawing.Size(20, 20)
        Me.btn5.TabIndex = 12
        Me.btn5.Text = "5"
        Me.btn5.UseVisualStyleBackColor = True
        '
        'btn4
        '
        Me.btn4.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn4.Location = New System.Drawing.Point(2, 23)
        Me.btn4.Name = "btn4"
        Me.btn4.Size = New System.Drawing.Size(20, 20)
        Me.btn4.TabIndex = 11
        Me.btn4.Text = "4"
        Me.btn4.UseVisualStyleBackColor = True
        '
        'btn9
        '
        Me.btn9.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn9.Location = New System.Drawing.Point(42, 3)
        Me.btn9.Name = "btn9"
        Me.btn9.Size = New System.Drawing.Size(20, 20)
        Me.btn9.TabIndex = 10
        Me.btn9.Text = "9"
        Me.btn9.UseVisualStyleBackColor = True
        '
        'btn8
        '
        Me.btn8.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn8.Location = New System.Drawing.Point(22, 3)
        Me.btn8.Name = "btn8"
        Me.btn8.Size = New System.Drawing.Size(20, 20)
        Me.btn8.TabIndex = 9
        Me.btn8.Text = "8"
        Me.btn8.UseVisualStyleBackColor = True
        '
        'btn7
        '
        Me.btn7.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn7.Location = New System.Drawing.Point(2, 3)
        Me.btn7.Name = "btn7"
        Me.btn7.Size = New System.Drawing.Size(20, 20)
        Me.btn7.TabIndex = 8
        Me.btn7.Text = "7"
        Me.btn7.UseVisualStyleBackColor = True
        '
        'picCalcClose
        '
        Me.picCalcClose.Image = Global.iScopeWebService.My.Resources.Resources.delete2
        Me.picCalcClose.Location = New System.Drawing.Point(193, -1)
        Me.picCalcClose.Name = "picCalcClose"
        Me.picCalcClose.Size = New System.Drawing.Size(20, 20)
        Me.picCalcClose.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picCalcClose.TabIndex = 0
        Me.picCalcClose.TabStop = False
        '
        'pnlHelp
        '
        Me.pnlHelp.BackColor = System.Drawing.Color.PaleTurquoise
        Me.pnlHelp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlHelp.Controls.Add(Me.lnkHelp)
        Me.pnlHelp.Controls.Add(Me.Label19)
        Me.pnlHelp.Controls.Add(Me.picHelp)
        Me.pnlHelp.Location = New System.Drawing.Point(233, 528)
        Me.pnlHelp.Name = "pnlHelp"
        Me.pnlHelp.Size = New System.Drawing.Size(601, 65)
        Me.pnlHelp.TabIndex = 376
        '
        'lnkHelp
        '
        Me.lnkHelp.AutoSize = True
        Me.lnkHelp.Location = New System.Drawing.Point(45, 22)
        Me.lnkHelp.Name = "lnkHelp"
        Me.lnkHelp.Size = New System.Drawing.Size(220, 14)
        Me.lnkHelp.TabIndex = 2
        Me.lnkHelp.TabStop = True
        Me.lnkHelp.Text = "Click here for Help with selecting Tasks"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(46, 22)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(0, 14)
        Me.Label19.TabIndex = 1
        '
        'picHelp
        '
        Me.picHelp.Image = Global.iScopeWebService.My.Resources.Resources.help
        Me.picHelp.Location = New System.Drawing.Point(3, 3)
        Me.picHelp.Name = "picHelp"
        Me.picHelp.Size = New System.Drawing.Size(36, 33)
        Me.picHelp.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picHelp.TabIndex = 0
        Me.picHelp.TabStop = False
        '
        'chkSelectAll
        '
        Me.chkSelectAll.AutoSize = True
        Me.chkSelectAll.Location = New System.Drawing.Point(233, 30)
        Me.chkSelectAll.Name = "chkSelectAll"
        Me.chkSelectAll.Size = New System.Drawing.Size(110, 18)
        Me.chkSelectAll.TabIndex = 375
        Me.chkSelectAll.Text = "Select All Tasks"
        Me.chkSelectAll.UseVisualStyleBackColor = True
        '
        'grpTasks
        '
        Me.grpTasks.Controls.Add(Me.chkStatsShare)
        Me.grpTasks.Controls.Add(Me.Label8)
        Me.grpTasks.Controls.Add(Me.btnQCode)
        Me.grpTasks.Controls.Add(Me.btnSearchPriceList)
        Me.grpTasks.Controls.Add(Me.chkAddToPriceList)
        Me.grpTasks.Controls.Add(Me.chkOP)
        Me.grpTasks.Controls.Add(Me.chkSalesTax)
        Me.grpTasks.Controls.Add(Me.picQuantifier)
        Me.grpTasks.Controls.Add(Me.lblDep)
        Me.grpTasks.Controls.Add(Me.txtDep)
        Me.grpTasks.Controls.Add(Me.txtLaborCostPer)
        Me.grpTasks.Controls.Add(Me.txtMaterialCostPer)
        Me.grpTasks.Controls.Add(Me.Label16)
        Me.grpTasks.Controls.Add(Me.Label18)
        Me.grpTasks.Controls.Add(Me.txtLaborCost)
        Me.grpTasks.Controls.Add(Me.Label17)
        Me.grpTasks.Controls.Add(Me.txtDef)
        Me.grpTasks.Controls.Add(Me.txtMaterialCost)
        Me.grpTasks.Controls.Add(Me.txtCode)
        Me.grpTasks.Controls.Add(Me.lblCost)
        Me.grpTasks.Controls.Add(Me.txtSection)
        Me.grpTasks.Controls.Add(Me.btnOK)
        Me.grpTasks.Controls.Add(Me.txtQuantifier)
        Me.grpTasks.Controls.Add(Me.btnMisc)
        Me.grpTasks.Controls.Add(Me.cboProcess)
        Me.grpTasks.Controls.Add(Me.Label9)
        Me.grpTasks.Controls.Add(Me.chkInternal)
        Me.grpTasks.Controls.Add(Me.Label24)
        Me.grpTasks.Controls.Add(Me.txtQty)
        Me.grpTasks.Controls.Add(Me.Label13)
        Me.grpTasks.Controls.Add(Me.QtyUpDown)
        Me.grpTasks.Controls.Add(Me.Label10)
        Me.grpTasks.Controls.Add(Me.Label26)
        Me.grpTasks.Controls.Add(Me.txtNotes)
        Me.grpTasks.Controls.Add(Me.cboMeasure)
        Me.grpTasks.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpTasks.ForeColor = System.Drawing.SystemColors.WindowText
        Me.grpTasks.Location = New System.Drawing.Point(0, 0)
        Me.grpTasks.Name = "grpTasks"
        Me.grpTasks.Size = New System.Drawing.Size(227, 581)
        Me.grpTasks.TabIndex = 371
        Me.grpTasks.TabStop = False
        '
        'chkStatsShare
        '
        Me.chkStatsShare.AutoSize = True
        Me.chkStatsShare.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkStatsShare.ForeColor = System.Drawing.SystemColors.WindowText
        Me.chkStatsShare.Location = New System.Drawing.Point(10, 456)
        Me.chkStatsShare.Name = "chkStatsShare"
        Me.chkStatsShare.Size = New System.Drawing.Size(215, 17)
        Me.chkStatsShare.TabIndex = 390
        Me.chkStatsShare.Text = "OK to share this Task in online statistics"
        Me.chkStatsShare.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label8.Location = New System.Drawing.Point(4, 10)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(52, 13)
        Me.Label8.TabIndex = 354
        Me.Label8.Text = "Definition"
        '
        'btnQCode
        '
        Me.btnQCode.Image = Global.iScopeWebService.My.Resources.Resources.disk_blue
        Me.btnQCode.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.btnQCode.Location = New System.Drawing.Point(103, 479)
        Me.btnQCode.Name = "btnQCode"
        Me.btnQCode.Size = New System.Drawing.Size(112, 49)
        Me.btnQCode.TabIndex = 389
        Me.btnQCode.Text = "Save this Qty Result for use in other items"
        Me.btnQCode.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.btnQCode.UseVisualStyleBackColor = True
        '
        'btnSearchPriceList
        '
        Me.btnSearchPriceList.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSearchPriceList.Image = Global.iScopeWebService.My.Resources.Resources.find
        Me.btnSearchPriceList.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSearchPriceList.Location = New System.Drawing.Point(3, 80)
        Me.btnSearchPriceList.Name = "btnSearchPriceList"
        Me.btnSearchPriceList.Size = New System.Drawing.Size(211, 22)
        Me.btnSearchPriceList.TabIndex = 388
        Me.btnSearchPriceList.Text = "Show Price List"
        Me.btnSearchPriceList.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnSearchPriceList.UseVisualStyleBackColor = True
        '
        'chkAddToPriceList
        '
        Me.chkAddToPriceList.AutoSize = True
        Me.chkAddToPriceList.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkAddToPriceList.ForeColor = System.Drawing.SystemColors.WindowText
        Me.chkAddToPriceList.Location = New System.Drawing.Point(10, 441)
        Me.chkAddToPriceList.Name = "chkAddToPriceList"
        Me.chkAddToPriceList.Size = New System.Drawing.Size(193, 17)
        Me.chkAddToPriceList.TabIndex = 385
        Me.chkAddToPriceList.Text = "Add this MISC item to the Price List"
        Me.chkAddToPriceList.UseVisualStyleBackColor = True
        '
        'chkOP
        '
        Me.chkOP.AutoSize = True
        Me.chkOP.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkOP.ForeColor = System.Drawing.SystemColors.WindowText
        Me.chkOP.Location = New System.Drawing.Point(10, 426)
        Me.chkOP.Name = "chkOP"
        Me.chkOP.Size = New System.Drawing.Size(143, 17)
        Me.chkOP.TabIndex = 384
        Me.chkOP.Text = "Apply Overhead && Profit"
        Me.chkOP.UseVisualStyleBackColor = True
        '
        'chkSalesTax
        '
        Me.chkSalesTax.AutoSize = True
        Me.chkSalesTax.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSalesTax.ForeColor = System.Drawing.SystemColors.WindowText
        Me.chkSalesTax.Location = New System.Drawing.Point(10, 411)
        Me.chkSalesTax.Name = "chkSalesTax"
        Me.chkSalesTax.Size = New System.Drawing.Size(102, 17)
        Me.chkSalesTax.TabIndex = 383
        Me.chkSalesTax.Text = "Apply Sales Tax"
        Me.chkSalesTax.UseVisualStyleBackColor = True
        '
        'picQuantifier
        '
        Me.picQuantifier.Location = New System.Drawing.Point(10, 213)
        Me.picQuantifier.Name = "picQuantifier"
        Me.picQuantifier.Size = New System.Drawing.Size(15, 15)
        Me.picQuantifier.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picQuantifier.TabIndex = 380
        Me.picQuantifier.TabStop = False
        '
        'lblDep
        '
        Me.lblDep.AutoSize = True
        Me.lblDep.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDep.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblDep.Location = New System.Drawing.Point(84, 311)
        Me.lblDep.Name = "lblDep"
        Me.lblDep.Size = New System.Drawing.Size(81, 13)
        Me.lblDep.TabIndex = 379
        Me.lblDep.Text = "Depreciation %"
        '
        'txtDep
        '
        Me.txtDep.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDep.Location = New System.Drawing.Point(171, 305)
        Me.txtDep.Name = "txtDep"
        Me.txtDep.Size = New System.Drawing.Size(39, 21)
        Me.txtDep.TabIndex = 362
        '
        'txtLaborCostPer
        '
        Me.txtLaborCostPer.ContextMenuStrip = Me.mnuBlank
        Me.txtLaborCostPer.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLaborCostPer.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLaborCostPer.Location = New System.Drawing.Point(64, 281)
        Me.txtLaborCostPer.Name = "txtLaborCostPer"
        Me.txtLaborCostPer.Size = New System.Drawing.Size(73, 21)
        Me.txtLaborCostPer.TabIndex = 360
        Me.txtLaborCostPer.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtMaterialCostPer
        '
        Me.txtMaterialCostPer.ContextMenuStrip = Me.mnuBlank
        Me.txtMaterialCostPer.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMaterialCostPer.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtMaterialCostPer.Location = New System.Drawing.Point(64, 258)
        Me.txtMaterialCostPer.Name = "txtMaterialCostPer"
        Me.txtMaterialCostPer.Size = New System.Drawing.Size(73, 21)
        Me.txtMaterialCostPer.TabIndex = 357
        Me.txtMaterialCostPer.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label16.Location = New System.Drawing.Point(84, 242)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(51, 13)
        Me.Label16.TabIndex = 376
        Me.Label16.Text = "Unit Cost"
        '
        'Label18
        '
        Me.Label18.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label18.Location = New System.Drawing.Point(5, 283)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(56, 14)
        Me.Label18.TabIndex = 375
        Me.Label18.Text = "Labor :"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtLaborCost
        '
        Me.txtLaborCost.ContextMenuStrip = Me.mnuBlank
        Me.txtLaborCost.Enabled = False
        Me.txtLaborCost.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLaborCost.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLaborCost.Location = New System.Drawing.Point(148, 281)
        Me.txtLaborCost.Name = "txtLaborCost"
        Me.txtLaborCost.Size = New System.Drawing.Size(62, 21)
        Me.txtLaborCost.TabIndex = 361
        Me.txtLaborCost.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label17
        '
        Me.Label17.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label17.Location = New System.Drawing.Point(1, 260)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(62, 19)
        Me.Label17.TabIndex = 372
        Me.Label17.Text = "Material :"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtDef
        '
        Me.txtDef.ContextMenuStrip = Me.mnuBlank
        Me.txtDef.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDef.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDef.Location = New System.Drawing.Point(3, 26)
        Me.txtDef.MaxLength = 255
        Me.txtDef.Multiline = True
        Me.txtDef.Name = "txtDef"
        Me.txtDef.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtDef.Size = New System.Drawing.Size(212, 48)
        Me.txtDef.TabIndex = 352
        '
        'txtMaterialCost
        '
        Me.txtMaterialCost.ContextMenuStrip = Me.mnuBlank
        Me.txtMaterialCost.Enabled = False
        Me.txtMaterialCost.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMaterialCost.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtMaterialCost.Location = New System.Drawing.Point(148, 258)
        Me.txtMaterialCost.Name = "txtMaterialCost"
        Me.txtMaterialCost.Size = New System.Drawing.Size(62, 21)
        Me.txtMaterialCost.TabIndex = 358
        Me.txtMaterialCost.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtCode
        '
        Me.txtCode.ContextMenuStrip = Me.mnuBlank
        Me.txtCode.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCode.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCode.Location = New System.Drawing.Point(19, 7)
        Me.txtCode.MaxLength = 15
        Me.txtCode.Name = "txtCode"
        Me.txtCode.Size = New System.Drawing.Size(10, 21)
        Me.txtCode.TabIndex = 351
        Me.txtCode.Visible = False
        '
        'lblCost
        '
        Me.lblCost.AutoSize = True
        Me.lblCost.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCost.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblCost.Location = New System.Drawing.Point(179, 242)
        Me.lblCost.Name = "lblCost"
        Me.lblCost.Size = New System.Drawing.Size(31, 13)
        Me.lblCost.TabIndex = 343
        Me.lblCost.Text = "Total"
        '
        'txtSection
        '
        Me.txtSection.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSection.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSection.Location = New System.Drawing.Point(7, 7)
        Me.txtSection.Name = "txtSection"
        Me.txtSection.Size = New System.Drawing.Size(10, 21)
        Me.txtSection.TabIndex = 350
        Me.txtSection.Visible = False
        '
        'btnOK
        '
        Me.btnOK.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOK.ForeColor = System.Drawing.SystemColors.WindowText
        Me.btnOK.Image = CType(resources.GetObject("btnOK.Image"), System.Drawing.Image)
        Me.btnOK.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnOK.Location = New System.Drawing.Point(10, 479)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(60, 23)
        Me.btnOK.TabIndex = 365
        Me.btnOK.Text = "OK"
        Me.btnOK.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'txtQuantifier
        '
        Me.txtQuantifier.ContextMenuStrip = Me.mnuBlank
        Me.txtQuantifier.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtQuantifier.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtQuantifier.Location = New System.Drawing.Point(31, 206)
        Me.txtQuantifier.Multiline = True
        Me.txtQuantifier.Name = "txtQuantifier"
        Me.txtQuantifier.Size = New System.Drawing.Size(101, 29)
        Me.txtQuantifier.TabIndex = 355
        Me.txtQuantifier.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnMisc
        '
        Me.btnMisc.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMisc.ForeColor = System.Drawing.SystemColors.WindowText
        Me.btnMisc.Location = New System.Drawing.Point(132, 104)
        Me.btnMisc.Name = "btnMisc"
        Me.btnMisc.Size = New System.Drawing.Size(82, 24)
        Me.btnMisc.TabIndex = 367
        Me.btnMisc.Text = "Misc Item"
        Me.btnMisc.UseVisualStyleBackColor = True
        '
        'cboProcess
        '
        Me.cboProcess.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboProcess.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboProcess.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboProcess.FormattingEnabled = True
        Me.cboProcess.Location = New System.Drawing.Point(64, 137)
        Me.cboProcess.Name = "cboProcess"
        Me.cboProcess.Size = New System.Drawing.Size(151, 21)
        Me.cboProcess.TabIndex = 353
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label9.Location = New System.Drawing.Point(82, 190)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(55, 13)
        Me.Label9.TabIndex = 342
        Me.Label9.Text = "Quantifier"
        '
        'chkInternal
        '
        Me.chkInternal.AutoSize = True
        Me.chkInternal.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkInternal.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkInternal.ForeColor = System.Drawing.SystemColors.WindowText
        Me.chkInternal.Location = New System.Drawing.Point(77, 334)
        Me.chkInternal.Name = "chkInternal"
        Me.chkInternal.Size = New System.Drawing.Size(138, 17)
        Me.chkInternal.TabIndex = 364
        Me.chkInternal.Text = ".. for Internal Use Only"
        Me.chkInternal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkInternal.UseVisualStyleBackColor = True
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label24.Location = New System.Drawing.Point(6, 140)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(44, 13)
        Me.Label24.TabIndex = 335
        Me.Label24.Text = "Process"
        '
        'txtQty
        '
        Me.txtQty.Enabled = False
        Me.txtQty.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtQty.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtQty.Location = New System.Drawing.Point(164, 206)
        Me.txtQty.Name = "txtQty"
        Me.txtQty.Size = New System.Drawing.Size(46, 21)
        Me.txtQty.TabIndex = 356
        Me.txtQty.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label13.Location = New System.Drawing.Point(7, 338)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(35, 13)
        Me.Label13.TabIndex = 366
        Me.Label13.Text = "Notes"
        '
        'QtyUpDown
        '
        Me.QtyUpDown.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.QtyUpDown.ForeColor = System.Drawing.SystemColors.WindowText
        Me.QtyUpDown.Location = New System.Drawing.Point(136, 206)
        Me.QtyUpDown.Maximum = New Decimal(New Integer() {999999, 0, 0, 0})
        Me.QtyUpDown.Name = "QtyUpDown"
        Me.QtyUpDown.Size = New System.Drawing.Size(19, 21)
        Me.QtyUpDown.TabIndex = 363
        Me.QtyUpDown.UpDownAlign = System.Windows.Forms.LeftRightAlignment.Left
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label10.Location = New System.Drawing.Point(185, 190)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(25, 13)
        Me.Label10.TabIndex = 336
        Me.Label10.Text = "Qty"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label26.Location = New System.Drawing.Point(5, 167)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(48, 13)
        Me.Label26.TabIndex = 340
        Me.Label26.Text = "Measure"
        '
        'txtNotes
        '
        Me.txtNotes.ContextMenuStrip = Me.mnuBlank
        Me.txtNotes.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNotes.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtNotes.Location = New System.Drawing.Point(7, 355)
        Me.txtNotes.MaxLength = 1000
        Me.txtNotes.Multiline = True
        Me.txtNotes.Name = "txtNotes"
        Me.txtNotes.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtNotes.Size = New System.Drawing.Size(208, 48)
        Me.txtNotes.TabIndex = 363
        '
        'cboMeasure
        '
        Me.cboMeasure.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMeasure.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboMeasure.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboMeasure.FormattingEnabled = True
        Me.cboMeasure.Location = New System.Drawing.Point(64, 164)
        Me.cboMeasure.Name = "cboMeasure"
        Me.cboMeasure.Size = New System.Drawing.Size(151, 21)
        Me.cboMeasure.TabIndex = 354
        '
        'btnSortQty
        '
        Me.btnSortQty.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSortQty.Image = Global.iScopeWebService.My.Resources.Resources.preferences
        Me.btnSortQty.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSortQty.Location = New System.Drawing.Point(399, 4)
        Me.btnSortQty.Name = "btnSortQty"
        Me.btnSortQty.Size = New System.Drawing.Size(160, 22)
        Me.btnSortQty.TabIndex = 370
        Me.btnSortQty.Text = "Sort by Qty (F2)"
        Me.btnSortQty.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnSortQty.UseVisualStyleBackColor = True
        '
        'lvwTasks
        '
        Me.lvwTasks.AllowDrop = True
        Me.lvwTasks.AutoScroll = gListviewControl.gListView.eAutoScroll.Vertical
        Me.lvwTasks.BackColor = System.Drawing.SystemColors.Window
        Me.lvwTasks.ColorRowA = System.Drawing.Color.White
        Me.lvwTasks.ColorRowB = System.Drawing.Color.Beige
        Me.lvwTasks.ColorRows = False
        Me.lvwTasks.DropBarColor = System.Drawing.Color.Red
        Me.lvwTasks.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.lvwTasks.FullRowSelect = True
        Me.lvwTasks.gCurrCursor = Nothing
        Me.lvwTasks.gCursorVisible = True
        Me.lvwTasks.GridLines = True
        Me.lvwTasks.HideSelection = False
        Me.lvwTasks.Location = New System.Drawing.Point(233, 54)
        Me.lvwTasks.MatchFont = True
        Me.lvwTasks.Name = "lvwTasks"
        Me.lvwTasks.OwnerDraw = True
        Me.lvwTasks.ShowGroups = False
        Me.lvwTasks.Size = New System.Drawing.Size(648, 414)
        Me.lvwTasks.TabIndex = 344
        Me.lvwTasks.UseCompatibleStateImageBehavior = False
        Me.lvwTasks.View = System.Windows.Forms.View.Details
        '
        'btnMacro
        '
        Me.btnMacro.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMacro.Image = CType(resources.GetObject("btnMacro.Image"), System.Drawing.Image)
        Me.btnMacro.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnMacro.Location = New System.Drawing.Point(233, 4)
        Me.btnMacro.Name = "btnMacro"
        Me.btnMacro.Size = New System.Drawing.Size(160, 22)
        Me.btnMacro.TabIndex = 366
        Me.btnMacro.Text = " Drop in &Macro (F1)"
        Me.btnMacro.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnMacro.UseVisualStyleBackColor = True
        '
        'lvwAllTasks
        '
        Me.lvwAllTasks.AllowDrop = True
        Me.lvwAllTasks.AutoScroll = gListviewControl.gListView.eAutoScroll.Vertical
        Me.lvwAllTasks.ColorRowA = System.Drawing.Color.White
        Me.lvwAllTasks.ColorRowB = System.Drawing.Color.Beige
        Me.lvwAllTasks.ColorRows = True
        Me.lvwAllTasks.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader20, Me.ColumnHeader22, Me.ColumnHeader1, Me.ColumnHeader5, Me.ColumnHeader13, Me.ColumnHeader14, Me.ColumnHeader16, Me.ColumnHeader18, Me.ColumnHeader19, Me.ColumnHeader17})
        Me.lvwAllTasks.DropBarColor = System.Drawing.Color.Red
        Me.lvwAllTasks.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.lvwAllTasks.FullRowSelect = True
        Me.lvwAllTasks.gCurrCursor = Nothing
        Me.lvwAllTasks.gCursorVisible = True
        Me.lvwAllTasks.GridLines = True
        Me.lvwAllTasks.Location = New System.Drawing.Point(31, 660)
        Me.lvwAllTasks.MatchFont = True
        Me.lvwAllTasks.Name = "lvwAllTasks"
        Me.lvwAllTasks.OwnerDraw = True
        Me.lvwAllTasks.Size = New System.Drawing.Size(911, 62)
        Me.lvwAllTasks.TabIndex = 352
        Me.lvwAllTasks.UseCompatibleStateImageBehavior = False
        Me.lvwAllTasks.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader20
        '
        Me.ColumnHeader20.Text = "Room"
        Me.ColumnHeader20.Width = 108
        '
        'ColumnHeader22
        '
        Me.ColumnHeader22.Text = "Section"
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Code"
        Me.ColumnHeader1.Width = 100
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "Process"
        '
        'ColumnHeader13
        '
        Me.ColumnHeader13.Text = "Definition"
        Me.ColumnHeader13.Width = 225
        '
        'ColumnHeader14
        '
        Me.ColumnHeader14.Text = "Quantifier"
        Me.ColumnHeader14.Width = 88
        '
        'ColumnHeader16
        '
        Me.ColumnHeader16.Text = "Qty"
        Me.ColumnHeader16.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ColumnHeader18
        '
        Me.ColumnHeader18.Text = "Measure"
        Me.ColumnHeader18.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ColumnHeader19
        '
        Me.ColumnHeader19.Text = "Material Cost"
        Me.ColumnHeader19.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ColumnHeader17
        '
        Me.ColumnHeader17.Text = "Labor Cost"
        Me.ColumnHeader17.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblRoom
        '
        Me.lblRoom.AutoSize = True
        Me.lblRoom.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblRoom.Font = New System.Drawing.Font("Calibri", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRoom.ForeColor = System.Drawing.Color.DarkGreen
        Me.lblRoom.Location = New System.Drawing.Point(0, 0)
        Me.lblRoom.Name = "lblRoom"
        Me.lblRoom.Size = New System.Drawing.Size(63, 26)
        Me.lblRoom.TabIndex = 304
        Me.lblRoom.Text = "Room"
        '
        'mnuMacroQuickKeys
        '
        Me.mnuMacroQuickKeys.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AddTheHighlightedTasksToThisButtonToolStripMenuItem, Me.ClearThisButtonToolStripMenuItem, Me.RenameThisButtonToolStripMenuItem})
        Me.mnuMacroQuickKeys.Name = "mnuMacroHotKeys"
        Me.mnuMacroQuickKeys.Size = New System.Drawing.Size(288, 70)
        '
        'AddTheHighlightedTasksToThisButtonToolStripMenuItem
        '
        Me.AddTheHighlightedTasksToThisButtonToolStripMenuItem.Name = "AddTheHighlightedTasksToThisButtonToolStripMenuItem"
        Me.AddTheHighlightedTasksToThisButtonToolStripMenuItem.Size = New System.Drawing.Size(287, 22)
        Me.AddTheHighlightedTasksToThisButtonToolStripMenuItem.Text = "Add the highlighted Tasks to this button"
        '
        'ClearThisButtonToolStripMenuItem
        '
        Me.ClearThisButtonToolStripMenuItem.Name = "ClearThisButtonToolStripMenuItem"
        Me.ClearThisButtonToolStripMenuItem.Size = New System.Drawing.Size(287, 22)
        Me.ClearThisButtonToolStripMenuItem.Text = "Clear this button"
        '
        'RenameThisButtonToolStripMenuItem
        '
        Me.RenameThisButtonToolStripMenuItem.Name = "RenameThisButtonToolStripMenuItem"
        Me.RenameThisButtonToolStripMenuItem.Size = New System.Drawing.Size(287, 22)
        Me.RenameThisButtonToolStripMenuItem.Text = "Rename this button"
        '
        'txtNameAddress
        '
        Me.txtNameAddress.Dock = System.Windows.Forms.DockStyle.Top
        Me.txtNameAddress.Enabled = False
        Me.txtNameAddress.Location = New System.Drawing.Point(0, 0)
        Me.txtNameAddress.Multiline = True
        Me.txtNameAddress.Name = "txtNameAddress"
        Me.txtNameAddress.Size = New System.Drawing.Size(237, 185)
        Me.txtNameAddress.TabIndex = 9
        '
        'pnlSide
        '
        Me.pnlSide.Controls.Add(Me.pnlTreeView)
        Me.pnlSide.Controls.Add(Me.pnlButtons)
        Me.pnlSide.Controls.Add(Me.txtNameAddress)
        Me.pnlSide.Location = New System.Drawing.Point(0, 26)
        Me.pnlSide.Name = "pnlSide"
        Me.pnlSide.Size = New System.Drawing.Size(237, 761)
        Me.pnlSide.TabIndex = 16
        '
        'pnlTreeView
        '
        Me.pnlTreeView.AutoScrollMargin = New System.Drawing.Size(25, 0)
        Me.pnlTreeView.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.pnlTreeView.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlTreeView.Controls.Add(Me.ftvwProject)
        Me.pnlTreeView.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTreeView.Location = New System.Drawing.Point(0, 214)
        Me.pnlTreeView.Name = "pnlTreeView"
        Me.pnlTreeView.Size = New System.Drawing.Size(237, 427)
        Me.pnlTreeView.TabIndex = 14
        '
        'ftvwProject
        '
        TreeColumn1.Id = 0
        TreeColumn1.Name = "treeColumn1"
        TreeColumn1.Sortable = False
        TreeColumn1.Text = ""
        TreeColumn1.Width = 125
        TreeColumn2.Id = 1
        TreeColumn2.Name = "treeColumn2"
        TreeColumn2.Sortable = False
        TreeColumn2.Text = "Total Cost"
        TreeColumn2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        TreeColumn2.Width = 75
        Me.ftvwProject.Columns.Add(TreeColumn1)
        Me.ftvwProject.Columns.Add(TreeColumn2)
        Me.ftvwProject.Cursor = System.Windows.Forms.Cursors.Default
        Me.ftvwProject.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ftvwProject.DragDropOptions.AllowDrag = True
        Me.ftvwProject.DragDropOptions.AllowDrop = True
        Me.ftvwProject.DragDropOptions.AutoCollapse = False
        Me.ftvwProject.DragDropOptions.AutoExpandMode = ARMSoft.FlexibleTreeView.eDragAutoExpandMode.DoNothing
        Me.ftvwProject.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ftvwProject.Location = New System.Drawing.Point(0, 0)
        Me.ftvwProject.Name = "ftvwProject"
        Me.ftvwProject.NodeControls.Add(Me.NodeImage1)
        Me.ftvwProject.NodeIndent = 12
        Me.ftvwProject.Options.Selection.HideSelection = False
        Me.ftvwProject.Options.Selection.HighlightMode = ARMSoft.FlexibleTreeView.eNodeHighlightMode.WholeRow
        Me.ftvwProject.Options.Selection.HoverStyle = ARMSoft.FlexibleTreeView.eHoverStyle.HoverText
        Me.ftvwProject.Options.Selection.SelectionMode = ARMSoft.FlexibleTreeView.eNodeSelectionMode.Multiple
        Me.ftvwProject.Options.Selection.ValidateNodeSelection = True
        Me.ftvwProject.PreferredNodeHeight = 18
        Me.ftvwProject.Size = New System.Drawing.Size(235, 425)
        Me.ftvwProject.TabIndex = 9
        Me.ftvwProject.Text = "FlexibleTreeView1"
        '
        'NodeImage1
        '
        Me.NodeImage1.ColumnId = 0
        '
        'pnlButtons
        '
        Me.pnlButtons.Controls.Add(Me.btnDeleteRooms)
        Me.pnlButtons.Controls.Add(Me.btnAddRoom)
        Me.pnlButtons.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlButtons.Location = New System.Drawing.Point(0, 185)
        Me.pnlButtons.Name = "pnlButtons"
        Me.pnlButtons.Size = New System.Drawing.Size(237, 29)
        Me.pnlButtons.TabIndex = 13
        '
        'btnDeleteRooms
        '
        Me.btnDeleteRooms.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDeleteRooms.Location = New System.Drawing.Point(124, 3)
        Me.btnDeleteRooms.Name = "btnDeleteRooms"
        Me.btnDeleteRooms.Size = New System.Drawing.Size(103, 23)
        Me.btnDeleteRooms.TabIndex = 14
        Me.btnDeleteRooms.Text = "Delete Rooms"
        Me.btnDeleteRooms.UseVisualStyleBackColor = True
        '
        'btnAddRoom
        '
        Me.btnAddRoom.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAddRoom.Location = New System.Drawing.Point(3, 3)
        Me.btnAddRoom.Name = "btnAddRoom"
        Me.btnAddRoom.Size = New System.Drawing.Size(115, 23)
        Me.btnAddRoom.TabIndex = 13
        Me.btnAddRoom.Text = "Add a Room"
        Me.btnAddRoom.UseVisualStyleBackColor = True
        '
        'mnuBuilding
        '
        Me.mnuBuilding.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AddAUnitToolStripMenuItem, Me.ToolStripSeparator5, Me.RenameBuildingToolStripMenuItem, Me.ToolStripSeparator3, Me.DeleteBuildingToolStripMenuItem, Me.ToolStripSeparator9, Me.AddARoomToolStripMenuItem1, Me.ToolStripSeparator23, Me.DuplicateThisBuildingToolStripMenuItem})
        Me.mnuBuilding.Name = "mnuProperty"
        Me.mnuBuilding.Size = New System.Drawing.Size(214, 138)
        '
        'AddAUnitToolStripMenuItem
        '
        Me.AddAUnitToolStripMenuItem.Image = Global.iScopeWebService.My.Resources.Resources.add
        Me.AddAUnitToolStripMenuItem.Name = "AddAUnitToolStripMenuItem"
        Me.AddAUnitToolStripMenuItem.Size = New System.Drawing.Size(213, 22)
        Me.AddAUnitToolStripMenuItem.Text = "Add a Unit to this Building"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(210, 6)
        '
        'RenameBuildingToolStripMenuItem
        '
        Me.RenameBuildingToolStripMenuItem.Image = Global.iScopeWebService.My.Resources.Resources.edit
        Me.RenameBuildingToolStripMenuItem.Name = "RenameBuildingToolStripMenuItem"
        Me.RenameBuildingToolStripMenuItem.Size = New System.Drawing.Size(213, 22)
        Me.RenameBuildingToolStripMenuItem.Text = "Rename this Building"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(210, 6)
        '
        'DeleteBuildingToolStripMenuItem
        '
        Me.DeleteBuildingToolStripMenuItem.Image = Global.iScopeWebService.My.Resources.Resources.delete
        Me.DeleteBuildingToolStripMenuItem.Name = "DeleteBuildingToolStripMenuItem"
        Me.DeleteBuildingToolStripMenuItem.Size = New System.Drawing.Size(213, 22)
        Me.DeleteBuildingToolStripMenuItem.Text = "Delete this Building"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(210, 6)
        '
        'AddARoomToolStripMenuItem1
        '
        Me.AddARoomToolStripMenuItem1.Image = Global.iScopeWebService.My.Resources.Resources.add
        Me.AddARoomToolStripMenuItem1.Name = "AddARoomToolStripMenuItem1"
        Me.AddARoomToolStripMenuItem1.Size = New System.Drawing.Size(213, 22)
        Me.AddARoomToolStripMenuItem1.Text = "Add a Room"
        '
        'ToolStripSeparator23
        '
        Me.ToolStripSeparator23.Name = "ToolStripSeparator23"
        Me.ToolStripSeparator23.Size = New System.Drawing.Size(210, 6)
        '
        'DuplicateThisBuildingToolStripMenuItem
        '
        Me.DuplicateThisBuildingToolStripMenuItem.Image = Global.iScopeWebService.My.Resources.Resources.paste
        Me.DuplicateThisBuildingToolStripMenuItem.Name = "DuplicateThisBuildingToolStripMenuItem"
        Me.DuplicateThisBuildingToolStripMenuItem.Size = New System.Drawing.Size(213, 22)
        Me.DuplicateThisBuildingToolStripMenuItem.Text = "Duplicate this Building"
        '
        'mnuTasks
        '
        Me.mnuTasks.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EditTaskToolStripMenuItem, Me.ToolStripSeparator8, Me.CopyTasksToAnotherRoomOrEstimateToolStripMenuItem, Me.PasteTasksToolStripMenuItem, Me.DuplicateTasksToolStripMenuItem, Me.ToolStripSeparator1, Me.SaveAsMacroToolStripMenuItem, Me.AddToMacroQuickButtonToolStripMenuItem, Me.ToolStripSeparator4, Me.DeleteThisTaskToolStripMenuItem, Me.ToolStripSeparator10, Me.ApplyDepreciationToolStripMenuItem, Me.ToolStripSeparator11, Me.IncludeTheseItemsInOverheadAndProfitToolStripMenuItem, Me.ExcludeTheseItemsFromOverheadAndProfitToolStripMenuItem, Me.ToolStripSeparator24, Me.ApplySalesTaxToTheseItemsToolStripMenuItem, Me.ExcludeSalesTaxFromTheseItemsToolStripMenuItem, Me.ToolStripSeparator15, Me.AddMISCItemToThePriceListToolStripMenuItem, Me.ToolStripSeparator17, Me.ApplyARandomPriceAdjustmentToolStripMenuItem, Me.ApplyARandomQuantityAdjustmentToolStripMenuItem, Me.ToolStripSeparator30, Me.ShowAllOccurrencesOfThisItemInThisEstimateToolStripMenuItem})
        Me.mnuTasks.Name = "mnuTasks"
        Me.mnuTasks.Size = New System.Drawing.Size(332, 410)
        '
        'EditTaskToolStripMenuItem
        '
        Me.EditTaskToolStripMenuItem.Image = CType(resources.GetObject("EditTaskToolStripMenuItem.Image"), System.Drawing.Image)
        Me.EditTaskToolStripMenuItem.Name = "EditTaskToolStripMenuItem"
        Me.EditTaskToolStripMenuItem.Size = New System.Drawing.Size(331, 22)
        Me.EditTaskToolStripMenuItem.Text = "Edit Task"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(328, 6)
        '
        'CopyTasksToAnotherRoomOrEstimateToolStripMenuItem
        '
        Me.CopyTasksToAnotherRoomOrEstimateToolStripMenuItem.Image = CType(resources.GetObject("CopyTasksToAnotherRoomOrEstimateToolStripMenuItem.Image"), System.Drawing.Image)
        Me.CopyTasksToAnotherRoomOrEstimateToolStripMenuItem.Name = "CopyTasksToAnotherRoomOrEstimateToolStripMenuItem"
        Me.CopyTasksToAnotherRoomOrEstimateToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.CopyTasksToAnotherRoomOrEstimateToolStripMenuItem.Size = New System.Drawing.Size(331, 22)
        Me.CopyTasksToAnotherRoomOrEstimateToolStripMenuItem.Text = "Copy Task(s)"
        '
        'PasteTasksToolStripMenuItem
        '
        Me.PasteTasksToolStripMenuItem.Image = CType(resources.GetObject("PasteTasksToolStripMenuItem.Image"), System.Drawing.Image)
        Me.PasteTasksToolStripMenuItem.Name = "PasteTasksToolStripMenuItem"
        Me.PasteTasksToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.V), System.Windows.Forms.Keys)
        Me.PasteTasksToolStripMenuItem.Size = New System.Drawing.Size(331, 22)
        Me.PasteTasksToolStripMenuItem.Text = "Paste Tasks(s)"
        '
        'DuplicateTasksToolStripMenuItem
        '
        Me.DuplicateTasksToolStripMenuItem.Image = Global.iScopeWebService.My.Resources.Resources.preferences
        Me.DuplicateTasksToolStripMenuItem.Name = "DuplicateTasksToolStripMenuItem"
    End Sub
End Class
