<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEstimate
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEstimate))
        Me.txtZIP = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.cboState = New System.Windows.Forms.ComboBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtCity = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtAddress = New System.Windows.Forms.TextBox
        Me.txtName = New System.Windows.Forms.TextBox
        Me.lblProperty = New System.Windows.Forms.Label
        Me.dtLossDate = New System.Windows.Forms.DateTimePicker
        Me.lblDate = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.txtAdjuster = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.txtClaimNumber = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.txtPolicyNumber = New System.Windows.Forms.TextBox
        Me.dlgFile = New System.Windows.Forms.OpenFileDialog
        Me.Label1 = New System.Windows.Forms.Label
        Me.cboCompany = New System.Windows.Forms.ComboBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.cboReportCustomerName = New System.Windows.Forms.ComboBox
        Me.btnReprice = New System.Windows.Forms.Button
        Me.btnRemove = New System.Windows.Forms.Button
        Me.Label22 = New System.Windows.Forms.Label
        Me.chkStats = New System.Windows.Forms.CheckBox
        Me.cboLossType = New System.Windows.Forms.ComboBox
        Me.btnBillTo = New System.Windows.Forms.Button
        Me.Label21 = New System.Windows.Forms.Label
        Me.cboBillTo = New System.Windows.Forms.ComboBox
        Me.btnOpeningStatement = New System.Windows.Forms.Button
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.txtInsuranceCarrier = New System.Windows.Forms.TextBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.btnCompanyInfo = New System.Windows.Forms.Button
        Me.cboOpeningStatement = New System.Windows.Forms.ComboBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.cboPriceList = New System.Windows.Forms.ComboBox
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.rdo3Tier = New System.Windows.Forms.RadioButton
        Me.rdo2Tier = New System.Windows.Forms.RadioButton
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.chkSalesTaxApplyBoth = New System.Windows.Forms.CheckBox
        Me.txtSalesTaxRate = New System.Windows.Forms.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.txtUserNotes = New System.Windows.Forms.TextBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.chkSalesTaxPlus = New System.Windows.Forms.CheckBox
        Me.chkCumulative = New System.Windows.Forms.CheckBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.txtProfit = New System.Windows.Forms.NumericUpDown
        Me.Label16 = New System.Windows.Forms.Label
        Me.txtOverhead = New System.Windows.Forms.NumericUpDown
        Me.btnSave = New System.Windows.Forms.Button
        Me.chkAddressSame = New System.Windows.Forms.CheckBox
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.grpLossAddress = New System.Windows.Forms.GroupBox
        Me.lblLaborCostFactor = New System.Windows.Forms.Label
        Me.lblMaterialCostFactor = New System.Windows.Forms.Label
        Me.txtLossAddress = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtLossCity = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.cboLossState = New System.Windows.Forms.ComboBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.txtLossZIP = New System.Windows.Forms.TextBox
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.txtProfit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtOverhead, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        Me.grpLossAddress.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtZIP
        '
        Me.txtZIP.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtZIP.Location = New System.Drawing.Point(427, 94)
        Me.txtZIP.MaxLength = 20
        Me.txtZIP.Name = "txtZIP"
        Me.txtZIP.Size = New System.Drawing.Size(87, 22)
        Me.txtZIP.TabIndex = 28
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(424, 75)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(25, 14)
        Me.Label6.TabIndex = 29
        Me.Label6.Text = "ZIP"
        '
        'cboState
        '
        Me.cboState.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboState.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboState.FormattingEnabled = True
        Me.cboState.Items.AddRange(New Object() {"AK", "AL", "AR", "AZ", "CA", "CO", "CT", "DE", "FL", "GA", "HI", "IA", "ID", "IL", "IN", "KS", "KY", "LA", "MA", "MD", "ME", "MI", "MN", "MO", "MS", "MT", "NC", "ND", "NE", "NH", "NJ", "NM", "NV", "NY", "OH", "OK", "OR", "PA", "RI", "SC", "SD", "TN", "TX", "UT", "VA", "VT", "WA", "WI", "WV", "WY"})
        Me.cboState.Location = New System.Drawing.Point(356, 94)
        Me.cboState.Name = "cboState"
        Me.cboState.Size = New System.Drawing.Size(65, 22)
        Me.cboState.TabIndex = 27
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(353, 76)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(37, 14)
        Me.Label5.TabIndex = 26
        Me.Label5.Text = "State"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(23, 75)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(27, 14)
        Me.Label4.TabIndex = 25
        Me.Label4.Text = "City"
        '
        'txtCity
        '
        Me.txtCity.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCity.Location = New System.Drawing.Point(27, 95)
        Me.txtCity.MaxLength = 100
        Me.txtCity.Name = "txtCity"
        Me.txtCity.Size = New System.Drawing.Size(323, 22)
        Me.txtCity.TabIndex = 24
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(24, 30)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(50, 14)
        Me.Label3.TabIndex = 23
        Me.Label3.Text = "Address"
        '
        'txtAddress
        '
        Me.txtAddress.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAddress.Location = New System.Drawing.Point(24, 49)
        Me.txtAddress.MaxLength = 100
        Me.txtAddress.Name = "txtAddress"
        Me.txtAddress.Size = New System.Drawing.Size(490, 22)
        Me.txtAddress.TabIndex = 22
        '
        'txtName
        '
        Me.txtName.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtName.Location = New System.Drawing.Point(15, 38)
        Me.txtName.MaxLength = 100
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(541, 22)
        Me.txtName.TabIndex = 20
        '
        'lblProperty
        '
        Me.lblProperty.AutoSize = True
        Me.lblProperty.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblProperty.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProperty.Location = New System.Drawing.Point(0, 0)
        Me.lblProperty.Name = "lblProperty"
        Me.lblProperty.Size = New System.Drawing.Size(132, 19)
        Me.lblProperty.TabIndex = 31
        Me.lblProperty.Text = "Property Name"
        '
        'dtLossDate
        '
        Me.dtLossDate.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtLossDate.Location = New System.Drawing.Point(16, 219)
        Me.dtLossDate.Name = "dtLossDate"
        Me.dtLossDate.ShowCheckBox = True
        Me.dtLossDate.Size = New System.Drawing.Size(337, 22)
        Me.dtLossDate.TabIndex = 68
        '
        'lblDate
        '
        Me.lblDate.AutoSize = True
        Me.lblDate.Location = New System.Drawing.Point(17, 202)
        Me.lblDate.Name = "lblDate"
        Me.lblDate.Size = New System.Drawing.Size(75, 14)
        Me.lblDate.TabIndex = 40
        Me.lblDate.Text = "Date of Loss"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(17, 153)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(93, 14)
        Me.Label10.TabIndex = 39
        Me.Label10.Text = "Adjusters Name"
        '
        'txtAdjuster
        '
        Me.txtAdjuster.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAdjuster.Location = New System.Drawing.Point(16, 170)
        Me.txtAdjuster.MaxLength = 100
        Me.txtAdjuster.Name = "txtAdjuster"
        Me.txtAdjuster.Size = New System.Drawing.Size(341, 22)
        Me.txtAdjuster.TabIndex = 66
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(13, 67)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(84, 14)
        Me.Label9.TabIndex = 37
        Me.Label9.Text = "Policy Number"
        '
        'txtClaimNumber
        '
        Me.txtClaimNumber.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtClaimNumber.Location = New System.Drawing.Point(16, 127)
        Me.txtClaimNumber.MaxLength = 50
        Me.txtClaimNumber.Name = "txtClaimNumber"
        Me.txtClaimNumber.Size = New System.Drawing.Size(341, 22)
        Me.txtClaimNumber.TabIndex = 64
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(17, 111)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(81, 14)
        Me.Label8.TabIndex = 35
        Me.Label8.Text = "Claim Number"
        '
        'txtPolicyNumber
        '
        Me.txtPolicyNumber.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPolicyNumber.Location = New System.Drawing.Point(16, 86)
        Me.txtPolicyNumber.MaxLength = 50
        Me.txtPolicyNumber.Name = "txtPolicyNumber"
        Me.txtPolicyNumber.Size = New System.Drawing.Size(341, 22)
        Me.txtPolicyNumber.TabIndex = 62
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(625, 25)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(83, 14)
        Me.Label1.TabIndex = 46
        Me.Label1.Text = "Company Info"
        '
        'cboCompany
        '
        Me.cboCompany.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCompany.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboCompany.FormattingEnabled = True
        Me.cboCompany.Location = New System.Drawing.Point(628, 44)
        Me.cboCompany.Name = "cboCompany"
        Me.cboCompany.Size = New System.Drawing.Size(174, 22)
        Me.cboCompany.TabIndex = 45
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.cboReportCustomerName)
        Me.GroupBox1.Controls.Add(Me.btnReprice)
        Me.GroupBox1.Controls.Add(Me.btnRemove)
        Me.GroupBox1.Controls.Add(Me.Label22)
        Me.GroupBox1.Controls.Add(Me.chkStats)
        Me.GroupBox1.Controls.Add(Me.cboLossType)
        Me.GroupBox1.Controls.Add(Me.btnBillTo)
        Me.GroupBox1.Controls.Add(Me.Label21)
        Me.GroupBox1.Controls.Add(Me.cboBillTo)
        Me.GroupBox1.Controls.Add(Me.btnOpeningStatement)
        Me.GroupBox1.Controls.Add(Me.GroupBox2)
        Me.GroupBox1.Controls.Add(Me.cboCompany)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Label19)
        Me.GroupBox1.Controls.Add(Me.btnCompanyInfo)
        Me.GroupBox1.Controls.Add(Me.cboOpeningStatement)
        Me.GroupBox1.Controls.Add(Me.Label18)
        Me.GroupBox1.Controls.Add(Me.cboPriceList)
        Me.GroupBox1.Controls.Add(Me.GroupBox6)
        Me.GroupBox1.Controls.Add(Me.GroupBox5)
        Me.GroupBox1.Controls.Add(Me.Label15)
        Me.GroupBox1.Controls.Add(Me.txtUserNotes)
        Me.GroupBox1.Controls.Add(Me.GroupBox3)
        Me.GroupBox1.Controls.Add(Me.btnSave)
        Me.GroupBox1.Controls.Add(Me.chkAddressSame)
        Me.GroupBox1.Controls.Add(Me.GroupBox4)
        Me.GroupBox1.Controls.Add(Me.grpLossAddress)
        Me.GroupBox1.Controls.Add(Me.txtName)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox1.Location = New System.Drawing.Point(0, 19)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(996, 771)
        Me.GroupBox1.TabIndex = 49
        Me.GroupBox1.TabStop = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(163, 18)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(387, 13)
        Me.Label2.TabIndex = 30
        Me.Label2.Text = "Choose a title for the report (""Customer Name"", Insured"", ""Policy Holder"", etc.)"
        '
        'cboReportCustomerName
        '
        Me.cboReportCustomerName.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboReportCustomerName.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboReportCustomerName.FormattingEnabled = True
        Me.cboReportCustomerName.Location = New System.Drawing.Point(15, 14)
        Me.cboReportCustomerName.Name = "cboReportCustomerName"
        Me.cboReportCustomerName.Size = New System.Drawing.Size(142, 22)
        Me.cboReportCustomerName.TabIndex = 362
        '
        'btnReprice
        '
        Me.btnReprice.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnReprice.Image = Global.iScopeWebService.My.Resources.Resources.currency_dollar
        Me.btnReprice.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnReprice.Location = New System.Drawing.Point(824, 97)
        Me.btnReprice.Name = "btnReprice"
        Me.btnReprice.Size = New System.Drawing.Size(148, 25)
        Me.btnReprice.TabIndex = 361
        Me.btnReprice.Text = "Reprice this Estimate"
        Me.btnReprice.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnReprice.UseVisualStyleBackColor = True
        '
        'btnRemove
        '
        Me.btnRemove.Image = Global.iScopeWebService.My.Resources.Resources.cross
        Me.btnRemove.Location = New System.Drawing.Point(338, 215)
        Me.btnRemove.Name = "btnRemove"
        Me.btnRemove.Size = New System.Drawing.Size(27, 20)
        Me.btnRemove.TabIndex = 360
        Me.ToolTip1.SetToolTip(Me.btnRemove, "Highlight an unwanted Type of Loss entry and click here to delete it")
        Me.btnRemove.UseVisualStyleBackColor = True
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(368, 197)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(77, 14)
        Me.Label22.TabIndex = 41
        Me.Label22.Text = "Type of Loss"
        '
        'chkStats
        '
        Me.chkStats.AutoSize = True
        Me.chkStats.Location = New System.Drawing.Point(25, 673)
        Me.chkStats.Name = "chkStats"
        Me.chkStats.Size = New System.Drawing.Size(236, 18)
        Me.chkStats.TabIndex = 359
        Me.chkStats.Text = "Share this Estimate in on line Statistics"
        Me.chkStats.UseVisualStyleBackColor = True
        '
        'cboLossType
        '
        Me.cboLossType.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboLossType.FormattingEnabled = True
        Me.cboLossType.Items.AddRange(New Object() {"Wind", "Hail", "Water", "Vandalism", "Theft", "Hurricane", "Fire", "Flood"})
        Me.cboLossType.Location = New System.Drawing.Point(371, 215)
        Me.cboLossType.Name = "cboLossType"
        Me.cboLossType.Size = New System.Drawing.Size(188, 22)
        Me.cboLossType.TabIndex = 40
        '
        'btnBillTo
        '
        Me.btnBillTo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBillTo.Image = Global.iScopeWebService.My.Resources.Resources.businessman
        Me.btnBillTo.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnBillTo.Location = New System.Drawing.Point(824, 211)
        Me.btnBillTo.Name = "btnBillTo"
        Me.btnBillTo.Size = New System.Drawing.Size(148, 25)
        Me.btnBillTo.TabIndex = 358
        Me.btnBillTo.Text = "Manage Bill To Clients"
        Me.btnBillTo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnBillTo.UseVisualStyleBackColor = True
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(625, 192)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(39, 14)
        Me.Label21.TabIndex = 357
        Me.Label21.Text = "Bill To"
        '
        'cboBillTo
        '
        Me.cboBillTo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBillTo.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboBillTo.FormattingEnabled = True
        Me.cboBillTo.Location = New System.Drawing.Point(628, 211)
        Me.cboBillTo.Name = "cboBillTo"
        Me.cboBillTo.Size = New System.Drawing.Size(174, 22)
        Me.cboBillTo.TabIndex = 356
        '
        'btnOpeningStatement
        '
        Me.btnOpeningStatement.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOpeningStatement.Image = Global.iScopeWebService.My.Resources.Resources.edit
        Me.btnOpeningStatement.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnOpeningStatement.Location = New System.Drawing.Point(824, 152)
        Me.btnOpeningStatement.Name = "btnOpeningStatement"
        Me.btnOpeningStatement.Size = New System.Drawing.Size(148, 25)
        Me.btnOpeningStatement.TabIndex = 355
        Me.btnOpeningStatement.Text = "Manage Statements"
        Me.btnOpeningStatement.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnOpeningStatement.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.txtInsuranceCarrier)
        Me.GroupBox2.Controls.Add(Me.Label20)
        Me.GroupBox2.Controls.Add(Me.txtPolicyNumber)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.txtClaimNumber)
        Me.GroupBox2.Controls.Add(Me.Label10)
        Me.GroupBox2.Controls.Add(Me.txtAdjuster)
        Me.GroupBox2.Controls.Add(Me.lblDate)
        Me.GroupBox2.Controls.Add(Me.dtLossDate)
        Me.GroupBox2.Location = New System.Drawing.Point(609, 251)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(363, 251)
        Me.GroupBox2.TabIndex = 354
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Claim Details"
        '
        'txtInsuranceCarrier
        '
        Me.txtInsuranceCarrier.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtInsuranceCarrier.Location = New System.Drawing.Point(15, 40)
        Me.txtInsuranceCarrier.MaxLength = 50
        Me.txtInsuranceCarrier.Name = "txtInsuranceCarrier"
        Me.txtInsuranceCarrier.Size = New System.Drawing.Size(341, 22)
        Me.txtInsuranceCarrier.TabIndex = 60
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(14, 21)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(98, 14)
        Me.Label20.TabIndex = 43
        Me.Label20.Text = "Insurance Carrier"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(625, 133)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(116, 14)
        Me.Label19.TabIndex = 353
        Me.Label19.Text = "Opening Statement"
        '
        'btnCompanyInfo
        '
        Me.btnCompanyInfo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCompanyInfo.Image = Global.iScopeWebService.My.Resources.Resources.users4
        Me.btnCompanyInfo.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCompanyInfo.Location = New System.Drawing.Point(824, 44)
        Me.btnCompanyInfo.Name = "btnCompanyInfo"
        Me.btnCompanyInfo.Size = New System.Drawing.Size(148, 25)
        Me.btnCompanyInfo.TabIndex = 51
        Me.btnCompanyInfo.Text = "Manage Company Info"
        Me.btnCompanyInfo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnCompanyInfo.UseVisualStyleBackColor = True
        '
        'cboOpeningStatement
        '
        Me.cboOpeningStatement.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboOpeningStatement.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboOpeningStatement.FormattingEnabled = True
        Me.cboOpeningStatement.Location = New System.Drawing.Point(628, 152)
        Me.cboOpeningStatement.Name = "cboOpeningStatement"
        Me.cboOpeningStatement.Size = New System.Drawing.Size(174, 22)
        Me.cboOpeningStatement.TabIndex = 55
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(625, 78)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(98, 14)
        Me.Label18.TabIndex = 350
        Me.Label18.Text = "Default Price List"
        '
        'cboPriceList
        '
        Me.cboPriceList.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPriceList.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboPriceList.FormattingEnabled = True
        Me.cboPriceList.Location = New System.Drawing.Point(628, 97)
        Me.cboPriceList.Name = "cboPriceList"
        Me.cboPriceList.Size = New System.Drawing.Size(174, 22)
        Me.cboPriceList.TabIndex = 50
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.rdo3Tier)
        Me.GroupBox6.Controls.Add(Me.rdo2Tier)
        Me.GroupBox6.Location = New System.Drawing.Point(18, 554)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(542, 81)
        Me.GroupBox6.TabIndex = 57
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Property Type "
        '
        'rdo3Tier
        '
        Me.rdo3Tier.AutoSize = True
        Me.rdo3Tier.Location = New System.Drawing.Point(25, 50)
        Me.rdo3Tier.Name = "rdo3Tier"
        Me.rdo3Tier.Size = New System.Drawing.Size(233, 18)
        Me.rdo3Tier.TabIndex = 43
        Me.rdo3Tier.TabStop = True
        Me.rdo3Tier.Text = "3 tier : Building(s) - Unit(s) -  Room(s)"
        Me.rdo3Tier.UseVisualStyleBackColor = True
        '
        'rdo2Tier
        '
        Me.rdo2Tier.AutoSize = True
        Me.rdo2Tier.Location = New System.Drawing.Point(25, 27)
        Me.rdo2Tier.Name = "rdo2Tier"
        Me.rdo2Tier.Size = New System.Drawing.Size(180, 18)
        Me.rdo2Tier.TabIndex = 42
        Me.rdo2Tier.TabStop = True
        Me.rdo2Tier.Text = "2 tier : Building(s) - Room(s)"
        Me.rdo2Tier.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.chkSalesTaxApplyBoth)
        Me.GroupBox5.Controls.Add(Me.txtSalesTaxRate)
        Me.GroupBox5.Controls.Add(Me.Label14)
        Me.GroupBox5.Location = New System.Drawing.Point(609, 508)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(363, 87)
        Me.GroupBox5.TabIndex = 56
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Sales Tax"
        '
        'chkSalesTaxApplyBoth
        '
        Me.chkSalesTaxApplyBoth.Location = New System.Drawing.Point(123, 31)
        Me.chkSalesTaxApplyBoth.Name = "chkSalesTaxApplyBoth"
        Me.chkSalesTaxApplyBoth.Size = New System.Drawing.Size(191, 46)
        Me.chkSalesTaxApplyBoth.TabIndex = 72
        Me.chkSalesTaxApplyBoth.Text = "Apply to Labor and Materials"
        Me.chkSalesTaxApplyBoth.UseVisualStyleBackColor = True
        '
        'txtSalesTaxRate
        '
        Me.txtSalesTaxRate.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSalesTaxRate.Location = New System.Drawing.Point(16, 42)
        Me.txtSalesTaxRate.MaxLength = 50
        Me.txtSalesTaxRate.Name = "txtSalesTaxRate"
        Me.txtSalesTaxRate.Size = New System.Drawing.Size(91, 22)
        Me.txtSalesTaxRate.TabIndex = 70
        Me.txtSalesTaxRate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(12, 23)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(48, 14)
        Me.Label14.TabIndex = 52
        Me.Label14.Text = "Rate %"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(26, 428)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(67, 14)
        Me.Label15.TabIndex = 55
        Me.Label15.Text = "User Notes"
        '
        'txtUserNotes
        '
        Me.txtUserNotes.Location = New System.Drawing.Point(18, 447)
        Me.txtUserNotes.MaxLength = 2000
        Me.txtUserNotes.Multiline = True
        Me.txtUserNotes.Name = "txtUserNotes"
        Me.txtUserNotes.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtUserNotes.Size = New System.Drawing.Size(542, 89)
        Me.txtUserNotes.TabIndex = 40
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.chkSalesTaxPlus)
        Me.GroupBox3.Controls.Add(Me.chkCumulative)
        Me.GroupBox3.Controls.Add(Me.Label17)
        Me.GroupBox3.Controls.Add(Me.txtProfit)
        Me.GroupBox3.Controls.Add(Me.Label16)
        Me.GroupBox3.Controls.Add(Me.txtOverhead)
        Me.GroupBox3.Location = New System.Drawing.Point(609, 607)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(363, 103)
        Me.GroupBox3.TabIndex = 53
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Overhead and Profit"
        '
        'chkSalesTaxPlus
        '
        Me.chkSalesTaxPlus.AutoSize = True
        Me.chkSalesTaxPlus.Location = New System.Drawing.Point(162, 66)
        Me.chkSalesTaxPlus.Name = "chkSalesTaxPlus"
        Me.chkSalesTaxPlus.Size = New System.Drawing.Size(167, 18)
        Me.chkSalesTaxPlus.TabIndex = 86
        Me.chkSalesTaxPlus.Text = "Apply on top of Sales Tax"
        Me.chkSalesTaxPlus.UseVisualStyleBackColor = True
        '
        'chkCumulative
        '
        Me.chkCumulative.AutoSize = True
        Me.chkCumulative.Location = New System.Drawing.Point(162, 48)
        Me.chkCumulative.Name = "chkCumulative"
        Me.chkCumulative.Size = New System.Drawing.Size(117, 18)
        Me.chkCumulative.TabIndex = 84
        Me.chkCumulative.Text = "Make Cumulative"
        Me.chkCumulative.UseVisualStyleBackColor = True
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(94, 29)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(52, 14)
        Me.Label17.TabIndex = 55
        Me.Label17.Text = "Profit %"
        '
        'txtProfit
        '
        Me.txtProfit.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtProfit.Location = New System.Drawing.Point(97, 48)
        Me.txtProfit.Name = "txtProfit"
        Me.txtProfit.Size = New System.Drawing.Size(47, 22)
        Me.txtProfit.TabIndex = 82
        Me.txtProfit.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(6, 29)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(76, 14)
        Me.Label16.TabIndex = 53
        Me.Label16.Text = "Overhead %"
        '
        'txtOverhead
        '
        Me.txtOverhead.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOverhead.Location = New System.Drawing.Point(16, 48)
        Me.txtOverhead.Name = "txtOverhead"
        Me.txtOverhead.Size = New System.Drawing.Size(47, 22)
        Me.txtOverhead.TabIndex = 80
        Me.txtOverhead.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnSave
        '
        Me.btnSave.Image = CType(resources.GetObject("btnSave.Image"), System.Drawing.Image)
        Me.btnSave.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSave.Location = New System.Drawing.Point(824, 731)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(148, 25)
        Me.btnSave.TabIndex = 100
        Me.btnSave.Text = "Save Changes"
        Me.btnSave.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'chkAddressSame
        '
        Me.chkAddressSame.AutoSize = True
        Me.chkAddressSame.Location = New System.Drawing.Point(15, 207)
        Me.chkAddressSame.Name = "chkAddressSame"
        Me.chkAddressSame.Size = New System.Drawing.Size(246, 18)
        Me.chkAddressSame.TabIndex = 29
        Me.chkAddressSame.Text = "Loss Address same as Customer Address"
        Me.chkAddressSame.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.txtAddress)
        Me.GroupBox4.Controls.Add(Me.txtZIP)
        Me.GroupBox4.Controls.Add(Me.Label6)
        Me.GroupBox4.Controls.Add(Me.cboState)
        Me.GroupBox4.Controls.Add(Me.Label5)
        Me.GroupBox4.Controls.Add(Me.Label3)
        Me.GroupBox4.Controls.Add(Me.Label4)
        Me.GroupBox4.Controls.Add(Me.txtCity)
        Me.GroupBox4.Location = New System.Drawing.Point(15, 67)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(544, 127)
        Me.GroupBox4.TabIndex = 21
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Primary Address"
        '
        'grpLossAddress
        '
        Me.grpLossAddress.Controls.Add(Me.lblLaborCostFactor)
        Me.grpLossAddress.Controls.Add(Me.lblMaterialCostFactor)
        Me.grpLossAddress.Controls.Add(Me.txtLossAddress)
        Me.grpLossAddress.Controls.Add(Me.Label7)
        Me.grpLossAddress.Controls.Add(Me.txtLossCity)
        Me.grpLossAddress.Controls.Add(Me.Label11)
        Me.grpLossAddress.Controls.Add(Me.Label12)
        Me.grpLossAddress.Controls.Add(Me.cboLossState)
        Me.grpLossAddress.Controls.Add(Me.Label13)
        Me.grpLossAddress.Controls.Add(Me.txtLossZIP)
        Me.grpLossAddress.Location = New System.Drawing.Point(15, 243)
        Me.grpLossAddress.Name = "grpLossAddress"
        Me.grpLossAddress.Size = New System.Drawing.Size(545, 170)
        Me.grpLossAddress.TabIndex = 42
        Me.grpLossAddress.TabStop = False
        Me.grpLossAddress.Text = "Loss Address"
        '
        'lblLaborCostFactor
        '
        Me.lblLaborCostFactor.AutoSize = True
        Me.lblLaborCostFactor.Location = New System.Drawing.Point(25, 150)
        Me.lblLaborCostFactor.Name = "lblLaborCostFactor"
        Me.lblLaborCostFactor.Size = New System.Drawing.Size(106, 14)
        Me.lblLaborCostFactor.TabIndex = 39
        Me.lblLaborCostFactor.Text = "Labor Costs +xx%"
        '
        'lblMaterialCostFactor
        '
        Me.lblMaterialCostFactor.AutoSize = True
        Me.lblMaterialCostFactor.Location = New System.Drawing.Point(25, 133)
        Me.lblMaterialCostFactor.Name = "lblMaterialCostFactor"
        Me.lblMaterialCostFactor.Size = New System.Drawing.Size(117, 14)
        Me.lblMaterialCostFactor.TabIndex = 38
        Me.lblMaterialCostFactor.Text = "Material Costs +xx%"
        '
        'txtLossAddress
        '
        Me.txtLossAddress.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLossAddress.Location = New System.Drawing.Point(25, 49)
        Me.txtLossAddress.MaxLength = 100
        Me.txtLossAddress.Name = "txtLossAddress"
        Me.txtLossAddress.Size = New System.Drawing.Size(490, 22)
        Me.txtLossAddress.TabIndex = 30
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(25, 30)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(50, 14)
        Me.Label7.TabIndex = 31
        Me.Label7.Text = "Address"
        '
        'txtLossCity
        '
        Me.txtLossCity.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLossCity.Location = New System.Drawing.Point(28, 95)
        Me.txtLossCity.MaxLength = 100
        Me.txtLossCity.Name = "txtLossCity"
        Me.txtLossCity.Size = New System.Drawing.Size(323, 22)
        Me.txtLossCity.TabIndex = 32
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(24, 75)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(27, 14)
        Me.Label11.TabIndex = 33
        Me.Label11.Text = "City"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(354, 76)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(37, 14)
        Me.Label12.TabIndex = 34
        Me.Label12.Text = "State"
        '
        'cboLossState
        '
        Me.cboLossState.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLossState.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboLossState.FormattingEnabled = True
        Me.cboLossState.Items.AddRange(New Object() {"AK", "AL", "AR", "AZ", "CA", "CO", "CT", "DE", "FL", "GA", "HI", "IA", "ID", "IL", "IN", "KS", "KY", "LA", "MA", "MD", "ME", "MI", "MN", "MO", "MS", "MT", "NC", "ND", "NE", "NH", "NJ", "NM", "NV", "NY", "OH", "OK", "OR", "PA", "RI", "SC", "SD", "TN", "TX", "UT", "VA", "VT", "WA", "WI", "WV", "WY"})
        Me.cboLossState.Location = New System.Drawing.Point(357, 94)
        Me.cboLossState.Name = "cboLossState"
        Me.cboLossState.Size = New System.Drawing.Size(65, 22)
        Me.cboLossState.TabIndex = 35
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(425, 75)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(25, 14)
        Me.Label13.TabIndex = 37
        Me.Label13.Text = "ZIP"
        '
        'txtLossZIP
        '
        Me.txtLossZIP.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLossZIP.Location = New System.Drawing.Point(428, 94)
        Me.txtLossZIP.MaxLength = 20
        Me.txtLossZIP.Name = "txtLossZIP"
        Me.txtLossZIP.Size = New System.Drawing.Size(87, 22)
        Me.txtLossZIP.TabIndex = 36
        '
        'frmEstimate
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(1013, 742)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.lblProperty)
        Me.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "frmEstimate"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Edit Estimate Details"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.txtProfit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtOverhead, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.grpLossAddress.ResumeLayout(False)
        Me.grpLossAddress.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtZIP As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cboState As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtCity As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtAddress As System.Windows.Forms.TextBox
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents lblProperty As System.Windows.Forms.Label
    Friend WithEvents dtLossDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblDate As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtAdjuster As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtClaimNumber As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtPolicyNumber As System.Windows.Forms.TextBox
    Friend WithEvents dlgFile As System.Windows.Forms.OpenFileDialog
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cboCompany As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents btnCompanyInfo As System.Windows.Forms.Button
    Friend WithEvents grpLossAddress As System.Windows.Forms.GroupBox
    Friend WithEvents txtLossAddress As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtLossCity As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents cboLossState As System.Windows.Forms.ComboBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtLossZIP As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents chkAddressSame As System.Windows.Forms.CheckBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtSalesTaxRate As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtUserNotes As System.Windows.Forms.TextBox
    Friend WithEvents lblLaborCostFactor As System.Windows.Forms.Label
    Friend WithEvents lblMaterialCostFactor As System.Windows.Forms.Label
    Friend WithEvents chkCumulative As System.Windows.Forms.CheckBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents txtProfit As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txtOverhead As System.Windows.Forms.NumericUpDown
    Friend WithEvents chkSalesTaxPlus As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents chkSalesTaxApplyBoth As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents rdo3Tier As System.Windows.Forms.RadioButton
    Friend WithEvents rdo2Tier As System.Windows.Forms.RadioButton
    Friend WithEvents cboPriceList As System.Windows.Forms.ComboBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents cboOpeningStatement As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents btnOpeningStatement As System.Windows.Forms.Button
    Friend WithEvents txtInsuranceCarrier As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents btnBillTo As System.Windows.Forms.Button
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents cboBillTo As System.Windows.Forms.ComboBox
    Friend WithEvents chkStats As System.Windows.Forms.CheckBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents cboLossType As System.Windows.Forms.ComboBox
    Friend WithEvents btnRemove As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents btnReprice As System.Windows.Forms.Button
    Friend WithEvents cboReportCustomerName As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
End Class
