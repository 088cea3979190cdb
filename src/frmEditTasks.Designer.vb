<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEditTasks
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
        Me.Label1 = New System.Windows.Forms.Label
        Me.pnlCalc = New System.Windows.Forms.Panel
        Me.btnCalcClear = New System.Windows.Forms.Button
        Me.btnCalcOK = New System.Windows.Forms.Button
        Me.pnlCalcOperators = New System.Windows.Forms.Panel
        Me.cboRoofPitch = New System.Windows.Forms.ComboBox
        Me.btnM115 = New System.Windows.Forms.Button
        Me.btnM110 = New System.Windows.Forms.Button
        Me.btnM4 = New System.Windows.Forms.Button
        Me.btnM3 = New System.Windows.Forms.Button
        Me.btnM2 = New System.Windows.Forms.Button
        Me.btnD4 = New System.Windows.Forms.Button
        Me.btnD3 = New System.Windows.Forms.Button
        Me.btnD2 = New System.Windows.Forms.Button
        Me.btnM117 = New System.Windows.Forms.Button
        Me.QtyUpDown2 = New System.Windows.Forms.NumericUpDown
        Me.pnlCalcShortCuts = New System.Windows.Forms.Panel
        Me.btnCodes = New System.Windows.Forms.Button
        Me.btnV = New System.Windows.Forms.Button
        Me.btnRCost = New System.Windows.Forms.Button
        Me.btnRQty = New System.Windows.Forms.Button
        Me.btnSY = New System.Windows.Forms.Button
        Me.btnF = New System.Windows.Forms.Button
        Me.btnPC = New System.Windows.Forms.Button
        Me.btnPF = New System.Windows.Forms.Button
        Me.btnC = New System.Windows.Forms.Button
        Me.btnWC = New System.Windows.Forms.Button
        Me.btnW = New System.Windows.Forms.Button
        Me.txtResult = New System.Windows.Forms.TextBox
        Me.pnlCalcMain = New System.Windows.Forms.Panel
        Me.btnComma = New System.Windows.Forms.Button
        Me.btnCloseBracket = New System.Windows.Forms.Button
        Me.btnOpenBracket = New System.Windows.Forms.Button
        Me.btnPlus = New System.Windows.Forms.Button
        Me.btnMinus = New System.Windows.Forms.Button
        Me.btnDiv = New System.Windows.Forms.Button
        Me.btnEquals = New System.Windows.Forms.Button
        Me.btnMult = New System.Windows.Forms.Button
        Me.btnBack = New System.Windows.Forms.Button
        Me.btnDec = New System.Windows.Forms.Button
        Me.btn0 = New System.Windows.Forms.Button
        Me.btn3 = New System.Windows.Forms.Button
        Me.btn2 = New System.Windows.Forms.Button
        Me.btn1 = New System.Windows.Forms.Button
        Me.btn6 = New System.Windows.Forms.Button
        Me.btn5 = New System.Windows.Forms.Button
        Me.btn4 = New System.Windows.Forms.Button
        Me.btn9 = New System.Windows.Forms.Button
        Me.btn8 = New System.Windows.Forms.Button
        Me.btn7 = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnOK = New System.Windows.Forms.Button
        Me.txtLaborCostPer = New System.Windows.Forms.TextBox
        Me.txtMaterialCostPer = New System.Windows.Forms.TextBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.txtLaborCost = New System.Windows.Forms.TextBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.txtMaterialCost = New System.Windows.Forms.TextBox
        Me.lblCost = New System.Windows.Forms.Label
        Me.txtQuantifier = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.txtQty = New System.Windows.Forms.TextBox
        Me.QtyUpDown = New System.Windows.Forms.NumericUpDown
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.txtDef = New System.Windows.Forms.TextBox
        Me.tmrButton = New System.Windows.Forms.Timer(Me.components)
        Me.pnlCalc.SuspendLayout()
        Me.pnlCalcOperators.SuspendLayout()
        CType(Me.QtyUpDown2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlCalcShortCuts.SuspendLayout()
        Me.pnlCalcMain.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.QtyUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(24, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(422, 14)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "The changes you make on this screen affect each of the highlighted Tasks "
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
        Me.pnlCalc.Location = New System.Drawing.Point(326, 66)
        Me.pnlCalc.Name = "pnlCalc"
        Me.pnlCalc.Size = New System.Drawing.Size(220, 285)
        Me.pnlCalc.TabIndex = 395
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
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.btnCancel)
        Me.GroupBox1.Controls.Add(Me.btnOK)
        Me.GroupBox1.Controls.Add(Me.txtLaborCostPer)
        Me.GroupBox1.Controls.Add(Me.txtMaterialCostPer)
        Me.GroupBox1.Controls.Add(Me.Label16)
        Me.GroupBox1.Controls.Add(Me.Label18)
        Me.GroupBox1.Controls.Add(Me.txtLaborCost)
        Me.GroupBox1.Controls.Add(Me.Label17)
        Me.GroupBox1.Controls.Add(Me.txtMaterialCost)
        Me.GroupBox1.Controls.Add(Me.lblCost)
        Me.GroupBox1.Controls.Add(Me.txtQuantifier)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.txtQty)
        Me.GroupBox1.Controls.Add(Me.QtyUpDown)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.txtDef)
        Me.GroupBox1.Location = New System.Drawing.Point(27, 56)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(254, 295)
        Me.GroupBox1.TabIndex = 398
        Me.GroupBox1.TabStop = False
        '
        'btnCancel
        '
        Me.btnCancel.Image = Global.iScopeWebService.My.Resources.Resources.delete
        Me.btnCancel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancel.Location = New System.Drawing.Point(14, 256)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 415
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Image = Global.iScopeWebService.My.Resources.Resources.check
        Me.btnOK.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnOK.Location = New System.Drawing.Point(158, 256)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 414
        Me.btnOK.Text = "OK"
        Me.btnOK.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'txtLaborCostPer
        '
        Me.txtLaborCostPer.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLaborCostPer.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLaborCostPer.Location = New System.Drawing.Point(83, 189)
        Me.txtLaborCostPer.Name = "txtLaborCostPer"
        Me.txtLaborCostPer.Size = New System.Drawing.Size(73, 22)
        Me.txtLaborCostPer.TabIndex = 407
        Me.txtLaborCostPer.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtMaterialCostPer
        '
        Me.txtMaterialCostPer.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMaterialCostPer.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtMaterialCostPer.Location = New System.Drawing.Point(83, 166)
        Me.txtMaterialCostPer.Name = "txtMaterialCostPer"
        Me.txtMaterialCostPer.Size = New System.Drawing.Size(73, 22)
        Me.txtMaterialCostPer.TabIndex = 405
        Me.txtMaterialCostPer.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label16.Location = New System.Drawing.Point(103, 150)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(57, 14)
        Me.Label16.TabIndex = 412
        Me.Label16.Text = "Unit Cost"
        '
        'Label18
        '
        Me.Label18.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label18.Location = New System.Drawing.Point(24, 191)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(56, 14)
        Me.Label18.TabIndex = 411
        Me.Label18.Text = "Labor :"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtLaborCost
        '
        Me.txtLaborCost.Enabled = False
        Me.txtLaborCost.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLaborCost.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLaborCost.Location = New System.Drawing.Point(167, 189)
        Me.txtLaborCost.Name = "txtLaborCost"
        Me.txtLaborCost.Size = New System.Drawing.Size(62, 22)
        Me.txtLaborCost.TabIndex = 408
        Me.txtLaborCost.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label17
        '
        Me.Label17.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label17.Location = New System.Drawing.Point(20, 168)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(62, 19)
        Me.Label17.TabIndex = 410
        Me.Label17.Text = "Material :"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtMaterialCost
        '
        Me.txtMaterialCost.Enabled = False
        Me.txtMaterialCost.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMaterialCost.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtMaterialCost.Location = New System.Drawing.Point(167, 166)
        Me.txtMaterialCost.Name = "txtMaterialCost"
        Me.txtMaterialCost.Size = New System.Drawing.Size(62, 22)
        Me.txtMaterialCost.TabIndex = 406
        Me.txtMaterialCost.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblCost
        '
        Me.lblCost.AutoSize = True
        Me.lblCost.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCost.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblCost.Location = New System.Drawing.Point(198, 150)
        Me.lblCost.Name = "lblCost"
        Me.lblCost.Size = New System.Drawing.Size(35, 14)
        Me.lblCost.TabIndex = 402
        Me.lblCost.Text = "Total"
        '
        'txtQuantifier
        '
        Me.txtQuantifier.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtQuantifier.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtQuantifier.Location = New System.Drawing.Point(50, 114)
        Me.txtQuantifier.Multiline = True
        Me.txtQuantifier.Name = "txtQuantifier"
        Me.txtQuantifier.Size = New System.Drawing.Size(101, 29)
        Me.txtQuantifier.TabIndex = 403
        Me.txtQuantifier.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label9.Location = New System.Drawing.Point(101, 98)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(60, 14)
        Me.Label9.TabIndex = 401
        Me.Label9.Text = "Quantifier"
        '
        'txtQty
        '
        Me.txtQty.Enabled = False
        Me.txtQty.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtQty.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtQty.Location = New System.Drawing.Point(183, 114)
        Me.txtQty.Name = "txtQty"
        Me.txtQty.Size = New System.Drawing.Size(46, 22)
        Me.txtQty.TabIndex = 404
        Me.txtQty.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'QtyUpDown
        '
        Me.QtyUpDown.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.QtyUpDown.ForeColor = System.Drawing.SystemColors.WindowText
        Me.QtyUpDown.Location = New System.Drawing.Point(155, 114)
        Me.QtyUpDown.Maximum = New Decimal(New Integer() {999999, 0, 0, 0})
        Me.QtyUpDown.Name = "QtyUpDown"
        Me.QtyUpDown.Size = New System.Drawing.Size(19, 21)
        Me.QtyUpDown.TabIndex = 409
        Me.QtyUpDown.UpDownAlign = System.Windows.Forms.LeftRightAlignment.Left
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label10.Location = New System.Drawing.Point(204, 98)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(27, 14)
        Me.Label10.TabIndex = 400
        Me.Label10.Text = "Qty"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label8.Location = New System.Drawing.Point(11, 21)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(58, 14)
        Me.Label8.TabIndex = 399
        Me.Label8.Text = "Definition"
        '
        'txtDef
        '
        Me.txtDef.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDef.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDef.Location = New System.Drawing.Point(10, 37)
        Me.txtDef.MaxLength = 255
        Me.txtDef.Multiline = True
        Me.txtDef.Name = "txtDef"
        Me.txtDef.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtDef.Size = New System.Drawing.Size(219, 48)
        Me.txtDef.TabIndex = 398
        '
        'tmrButton
        '
        Me.tmrButton.Interval = 200
        '
        'frmEditTasks
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(578, 372)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.pnlCalc)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmEditTasks"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Edit Tasks"
        Me.pnlCalc.ResumeLayout(False)
        Me.pnlCalc.PerformLayout()
        Me.pnlCalcOperators.ResumeLayout(False)
        CType(Me.QtyUpDown2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlCalcShortCuts.ResumeLayout(False)
        Me.pnlCalcMain.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.QtyUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Private WithEvents pnlCalc As System.Windows.Forms.Panel
    Friend WithEvents btnCalcClear As System.Windows.Forms.Button
    Friend WithEvents btnCalcOK As System.Windows.Forms.Button
    Friend WithEvents pnlCalcOperators As System.Windows.Forms.Panel
    Friend WithEvents cboRoofPitch As System.Windows.Forms.ComboBox
    Friend WithEvents btnM115 As System.Windows.Forms.Button
    Friend WithEvents btnM110 As System.Windows.Forms.Button
    Friend WithEvents btnM4 As System.Windows.Forms.Button
    Friend WithEvents btnM3 As System.Windows.Forms.Button
    Friend WithEvents btnM2 As System.Windows.Forms.Button
    Friend WithEvents btnD4 As System.Windows.Forms.Button
    Friend WithEvents btnD3 As System.Windows.Forms.Button
    Friend WithEvents btnD2 As System.Windows.Forms.Button
    Friend WithEvents btnM117 As System.Windows.Forms.Button
    Friend WithEvents QtyUpDown2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents pnlCalcShortCuts As System.Windows.Forms.Panel
    Friend WithEvents btnCodes As System.Windows.Forms.Button
    Friend WithEvents btnV As System.Windows.Forms.Button
    Friend WithEvents btnRCost As System.Windows.Forms.Button
    Friend WithEvents btnRQty As System.Windows.Forms.Button
    Friend WithEvents btnSY As System.Windows.Forms.Button
    Friend WithEvents btnF As System.Windows.Forms.Button
    Friend WithEvents btnPC As System.Windows.Forms.Button
    Friend WithEvents btnPF As System.Windows.Forms.Button
    Friend WithEvents btnC As System.Windows.Forms.Button
    Friend WithEvents btnWC As System.Windows.Forms.Button
    Friend WithEvents btnW As System.Windows.Forms.Button
    Friend WithEvents txtResult As System.Windows.Forms.TextBox
    Friend WithEvents pnlCalcMain As System.Windows.Forms.Panel
    Friend WithEvents btnComma As System.Windows.Forms.Button
    Friend WithEvents btnCloseBracket As System.Windows.Forms.Button
    Friend WithEvents btnOpenBracket As System.Windows.Forms.Button
    Friend WithEvents btnPlus As System.Windows.Forms.Button
    Friend WithEvents btnMinus As System.Windows.Forms.Button
    Friend WithEvents btnDiv As System.Windows.Forms.Button
    Friend WithEvents btnEquals As System.Windows.Forms.Button
    Friend WithEvents btnMult As System.Windows.Forms.Button
    Friend WithEvents btnBack As System.Windows.Forms.Button
    Friend WithEvents btnDec As System.Windows.Forms.Button
    Friend WithEvents btn0 As System.Windows.Forms.Button
    Friend WithEvents btn3 As System.Windows.Forms.Button
    Friend WithEvents btn2 As System.Windows.Forms.Button
    Friend WithEvents btn1 As System.Windows.Forms.Button
    Friend WithEvents btn6 As System.Windows.Forms.Button
    Friend WithEvents btn5 As System.Windows.Forms.Button
    Friend WithEvents btn4 As System.Windows.Forms.Button
    Friend WithEvents btn9 As System.Windows.Forms.Button
    Friend WithEvents btn8 As System.Windows.Forms.Button
    Friend WithEvents btn7 As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents txtLaborCostPer As System.Windows.Forms.TextBox
    Friend WithEvents txtMaterialCostPer As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txtLaborCost As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents txtMaterialCost As System.Windows.Forms.TextBox
    Friend WithEvents lblCost As System.Windows.Forms.Label
    Friend WithEvents txtQuantifier As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtQty As System.Windows.Forms.TextBox
    Friend WithEvents QtyUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtDef As System.Windows.Forms.TextBox
    Friend WithEvents tmrButton As System.Windows.Forms.Timer
End Class
