Partial Class frmPreferences
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPreferences))
        Me.txtNewProjectBuilding = New System.Windows.Forms.TextBox
        Me.btnSave = New System.Windows.Forms.Button
        Me.chkAutoBuilding = New System.Windows.Forms.CheckBox
        Me.myTabs = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.chkSearchShowDuplicates = New System.Windows.Forms.CheckBox
        Me.chkConvertEstimateToCustomer = New System.Windows.Forms.CheckBox
        Me.GroupBox11 = New System.Windows.Forms.GroupBox
        Me.rdo3Tier = New System.Windows.Forms.RadioButton
        Me.rdo2Tier = New System.Windows.Forms.RadioButton
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.Label33 = New System.Windows.Forms.Label
        Me.Label32 = New System.Windows.Forms.Label
        Me.nSPOC = New System.Windows.Forms.NumericUpDown
        Me.chkSubRoomHeight = New System.Windows.Forms.CheckBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtHeight = New System.Windows.Forms.TextBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Label49 = New System.Windows.Forms.Label
        Me.chkShowCopyRooms = New System.Windows.Forms.CheckBox
        Me.chkTasks = New System.Windows.Forms.CheckBox
        Me.chkOpenings = New System.Windows.Forms.CheckBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.btnBillTo = New System.Windows.Forms.Button
        Me.Label39 = New System.Windows.Forms.Label
        Me.cboBillTo = New System.Windows.Forms.ComboBox
        Me.btnOpeningStatement = New System.Windows.Forms.Button
        Me.btnCompanyInfo = New System.Windows.Forms.Button
        Me.Label36 = New System.Windows.Forms.Label
        Me.Label35 = New System.Windows.Forms.Label
        Me.cboOpeningStatement = New System.Windows.Forms.ComboBox
        Me.cboCompanyInfo = New System.Windows.Forms.ComboBox
        Me.chkOfferCopy = New System.Windows.Forms.CheckBox
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.Label34 = New System.Windows.Forms.Label
        Me.cboPriceList = New System.Windows.Forms.ComboBox
        Me.Button1 = New System.Windows.Forms.Button
        Me.Label38 = New System.Windows.Forms.Label
        Me.txtDisplayLimit = New System.Windows.Forms.NumericUpDown
        Me.Label5 = New System.Windows.Forms.Label
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.txtRecentDays = New System.Windows.Forms.NumericUpDown
        Me.txtUsagePercent = New System.Windows.Forms.NumericUpDown
        Me.btnReset = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.rdoFrequent = New System.Windows.Forms.RadioButton
        Me.rdoRecent = New System.Windows.Forms.RadioButton
        Me.rdoAll = New System.Windows.Forms.RadioButton
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.lvwTasks = New System.Windows.Forms.ListView
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader7 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader8 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.TabPage4 = New System.Windows.Forms.TabPage
        Me.GroupBox8 = New System.Windows.Forms.GroupBox
        Me.btnDeleteOther = New System.Windows.Forms.Button
        Me.btnAddOther = New System.Windows.Forms.Button
        Me.lstOther = New System.Windows.Forms.ListBox
        Me.lblOtherHeight = New System.Windows.Forms.Label
        Me.lblOtherLength = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.txtOtherLength = New System.Windows.Forms.TextBox
        Me.txtOtherHeight = New System.Windows.Forms.TextBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.btnDeleteWindow = New System.Windows.Forms.Button
        Me.btnAddWindow = New System.Windows.Forms.Button
        Me.lstWindows = New System.Windows.Forms.ListBox
        Me.lblWindowHeight = New System.Windows.Forms.Label
        Me.lblWindowLength = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.txtWindowLength = New System.Windows.Forms.TextBox
        Me.txtWindowHeight = New System.Windows.Forms.TextBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.btnDoorDelete = New System.Windows.Forms.Button
        Me.btnAddDoor = New System.Windows.Forms.Button
        Me.lstDoors = New System.Windows.Forms.ListBox
        Me.lblDoorHeight = New System.Windows.Forms.Label
        Me.lblDoorLength = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.txtDoorLength = New System.Windows.Forms.TextBox
        Me.txtDoorHeight = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.TabPage12 = New System.Windows.Forms.TabPage
        Me.grpFixtures = New System.Windows.Forms.GroupBox
        Me.btnEditFixture = New System.Windows.Forms.Button
        Me.grpAddFixture = New System.Windows.Forms.GroupBox
        Me.Label54 = New System.Windows.Forms.Label
        Me.Label55 = New System.Windows.Forms.Label
        Me.txtFixtureHeight = New System.Windows.Forms.TextBox
        Me.txtFixtureLength = New System.Windows.Forms.TextBox
        Me.Label56 = New System.Windows.Forms.Label
        Me.txtFixtureDepth = New System.Windows.Forms.TextBox
        Me.Label57 = New System.Windows.Forms.Label
        Me.Label58 = New System.Windows.Forms.Label
        Me.Label52 = New System.Windows.Forms.Label
        Me.txtFixtureName = New System.Windows.Forms.TextBox
        Me.btnCancelAddFixture = New System.Windows.Forms.Button
        Me.btnOKAddFixture = New System.Windows.Forms.Button
        Me.btnDeleteFixture = New System.Windows.Forms.Button
        Me.btnAddFixture = New System.Windows.Forms.Button
        Me.lvwFixtures = New System.Windows.Forms.ListView
        Me.ColumnHeader9 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader10 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.GroupBox15 = New System.Windows.Forms.GroupBox
        Me.btnEditGroup = New System.Windows.Forms.Button
        Me.grpAddGroup = New System.Windows.Forms.GroupBox
        Me.nFixtureWalls = New System.Windows.Forms.NumericUpDown
        Me.btnCancelAddGroup = New System.Windows.Forms.Button
        Me.btnOKAddGroup = New System.Windows.Forms.Button
        Me.Label51 = New System.Windows.Forms.Label
        Me.Label50 = New System.Windows.Forms.Label
        Me.txtGroupName = New System.Windows.Forms.TextBox
        Me.btnDeleteGroup = New System.Windows.Forms.Button
        Me.btnAddGroup = New System.Windows.Forms.Button
        Me.lvwFixtureGroups = New System.Windows.Forms.ListView
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader5 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.TabPage5 = New System.Windows.Forms.TabPage
        Me.Label12 = New System.Windows.Forms.Label
        Me.lstUOM = New System.Windows.Forms.CheckedListBox
        Me.TabPage7 = New System.Windows.Forms.TabPage
        Me.GroupBox16 = New System.Windows.Forms.GroupBox
        Me.btnSaveButtonGroups = New System.Windows.Forms.Button
        Me.Label53 = New System.Windows.Forms.Label
        Me.lstButtonGroups = New System.Windows.Forms.CheckedListBox
        Me.Label25 = New System.Windows.Forms.Label
        Me.cboRoom = New System.Windows.Forms.ComboBox
        Me.Label24 = New System.Windows.Forms.Label
        Me.GroupBox9 = New System.Windows.Forms.GroupBox
        Me.rdo10 = New System.Windows.Forms.RadioButton
        Me.rdo5 = New System.Windows.Forms.RadioButton
        Me.Label13 = New System.Windows.Forms.Label
        Me.cboMacroGroups = New System.Windows.Forms.ComboBox
        Me.TabPage8 = New System.Windows.Forms.TabPage
        Me.GroupBox21 = New System.Windows.Forms.GroupBox
        Me.chkUseiScopeAccount = New System.Windows.Forms.CheckBox
        Me.Label69 = New System.Windows.Forms.Label
        Me.chkSSL = New System.Windows.Forms.CheckBox
        Me.Label68 = New System.Windows.Forms.Label
        Me.nSMTPPort = New System.Windows.Forms.NumericUpDown
        Me.Label67 = New System.Windows.Forms.Label
        Me.txtSMTPEmailPassword = New System.Windows.Forms.TextBox
        Me.Label66 = New System.Windows.Forms.Label
        Me.txtSMTPEmailAddress = New System.Windows.Forms.TextBox
        Me.Label65 = New System.Windows.Forms.Label
        Me.Label64 = New System.Windows.Forms.Label
        Me.txtSMTPHost = New System.Windows.Forms.TextBox
        Me.rdoWeb = New System.Windows.Forms.RadioButton
        Me.rdoClient = New System.Windows.Forms.RadioButton
        Me.btnEmailTest = New System.Windows.Forms.Button
        Me.txtEmail3 = New System.Windows.Forms.TextBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.txtEmail2 = New System.Windows.Forms.TextBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.txtEmail1 = New System.Windows.Forms.TextBox
        Me.TabPage9 = New System.Windows.Forms.TabPage
        Me.grpRandomPricing = New System.Windows.Forms.GroupBox
        Me.rdoRandomLabor = New System.Windows.Forms.RadioButton
        Me.rdoRandomMaterial = New System.Windows.Forms.RadioButton
        Me.rdoRandomBoth = New System.Windows.Forms.RadioButton
        Me.Label47 = New System.Windows.Forms.Label
        Me.Label48 = New System.Windows.Forms.Label
        Me.nRandomQtyMin = New System.Windows.Forms.NumericUpDown
        Me.nRandomQtyMax = New System.Windows.Forms.NumericUpDown
        Me.Label45 = New System.Windows.Forms.Label
        Me.Label46 = New System.Windows.Forms.Label
        Me.nRandomLaborMin = New System.Windows.Forms.NumericUpDown
        Me.nRandomLaborMax = New System.Windows.Forms.NumericUpDown
        Me.Label44 = New System.Windows.Forms.Label
        Me.Label43 = New System.Windows.Forms.Label
        Me.nRandomMaterialMin = New System.Windows.Forms.NumericUpDown
        Me.nRandomMaterialMax = New System.Windows.Forms.NumericUpDown
        Me.GroupBox12 = New System.Windows.Forms.GroupBox
        Me.Label30 = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.chkSalesTaxApplyBoth = New System.Windows.Forms.CheckBox
        Me.txtProfit = New System.Windows.Forms.NumericUpDown
        Me.txtOverhead = New System.Windows.Forms.NumericUpDown
        Me.Label26 = New System.Windows.Forms.Label
        Me.Label29 = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.txtSalesTax = New System.Windows.Forms.TextBox
        Me.chkSalesTaxPlus = New System.Windows.Forms.CheckBox
        Me.chkCumulative = New System.Windows.Forms.CheckBox
        Me.GroupBox10 = New System.Windows.Forms.GroupBox
        Me.rdoDepBoth = New System.Windows.Forms.RadioButton
        Me.rdoDepMaterialOnly = New System.Windows.Forms.RadioButton
        Me.rdoDepNone = New System.Windows.Forms.RadioButton
        Me.chkDepOverheadProfit = New System.Windows.Forms.CheckBox
        Me.TabPage6 = New System.Windows.Forms.TabPage
        Me.GroupBox22 = New System.Windows.Forms.GroupBox
        Me.lstCustomerNameLabels = New System.Windows.Forms.ListBox
        Me.btnRemoveCustomerNameLabel = New System.Windows.Forms.Button
        Me.btnAddCustomerNameLabel = New System.Windows.Forms.Button
        Me.chkReportShowCosts = New System.Windows.Forms.CheckBox
        Me.GroupBox14 = New System.Windows.Forms.GroupBox
        Me.btnRemoveNoMeasurementRoom = New System.Windows.Forms.Button
        Me.btnAddNoMeasurementRoom = New System.Windows.Forms.Button
        Me.lstRooms = New System.Windows.Forms.ListBox
        Me.GroupBox13 = New System.Windows.Forms.GroupBox
        Me.btnEditPDFLocation = New System.Windows.Forms.Button
        Me.Label37 = New System.Windows.Forms.Label
        Me.txtPDFFolder = New System.Windows.Forms.TextBox
        Me.chkMeasurements = New System.Windows.Forms.CheckBox
        Me.Label31 = New System.Windows.Forms.Label
        Me.cboPicturesPerPage = New System.Windows.Forms.ComboBox
        Me.chkPrintLineNumbers = New System.Windows.Forms.CheckBox
        Me.chkCodeSummary = New System.Windows.Forms.CheckBox
        Me.chkSectionSummary = New System.Windows.Forms.CheckBox
        Me.chkSingleCost = New System.Windows.Forms.CheckBox
        Me.TabPage10 = New System.Windows.Forms.TabPage
        Me.grpAutoShrink = New System.Windows.Forms.GroupBox
        Me.lblShrink = New System.Windows.Forms.Label
        Me.Label42 = New System.Windows.Forms.Label
        Me.tbarShrink = New System.Windows.Forms.TrackBar
        Me.Label41 = New System.Windows.Forms.Label
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.rdoNoShrink = New System.Windows.Forms.RadioButton
        Me.rdoShrink = New System.Windows.Forms.RadioButton
        Me.Label40 = New System.Windows.Forms.Label
        Me.TabPage11 = New System.Windows.Forms.TabPage
        Me.Label7 = New System.Windows.Forms.Label
        Me.lstColumns = New System.Windows.Forms.CheckedListBox
        Me.TabPage13 = New System.Windows.Forms.TabPage
        Me.GroupBox19 = New System.Windows.Forms.GroupBox
        Me.nBackup = New System.Windows.Forms.NumericUpDown
        Me.chkBackup = New System.Windows.Forms.CheckBox
        Me.Label61 = New System.Windows.Forms.Label
        Me.GroupBox17 = New System.Windows.Forms.GroupBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.chkAutoBackup = New System.Windows.Forms.CheckBox
        Me.TabPage14 = New System.Windows.Forms.TabPage
        Me.GroupBox18 = New System.Windows.Forms.GroupBox
        Me.lblSharingStatus = New System.Windows.Forms.Label
        Me.btnShopSharing = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.Label62 = New System.Windows.Forms.Label
        Me.prgUpload = New System.Windows.Forms.ProgressBar
        Me.btnUpload = New System.Windows.Forms.Button
        Me.Label60 = New System.Windows.Forms.Label
        Me.Label59 = New System.Windows.Forms.Label
        Me.TabPage15 = New System.Windows.Forms.TabPage
        Me.btnResetUserPassword = New System.Windows.Forms.Button
        Me.btnDeleteUser = New System.Windows.Forms.Button
        Me.btnAddUser = New System.Windows.Forms.Button
        Me.Label63 = New System.Windows.Forms.Label
        Me.lvwUsers = New System.Windows.Forms.ListView
        Me.ColumnHeader6 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.GroupBox20 = New System.Windows.Forms.GroupBox
        Me.rdoFullLogon = New System.Windows.Forms.RadioButton
        Me.rdoLogonUserName = New System.Windows.Forms.RadioButton
        Me.rdoNoLogon = New System.Windows.Forms.RadioButton
        Me.dlgFolder = New System.Windows.Forms.FolderBrowserDialog
        Me.myTabs.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        CType(Me.nSPOC, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        CType(Me.txtDisplayLimit, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        CType(Me.txtRecentDays, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtUsagePercent, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.TabPage12.SuspendLayout()
        Me.grpFixtures.SuspendLayout()
        Me.grpAddFixture.SuspendLayout()
        Me.GroupBox15.SuspendLayout()
        Me.grpAddGroup.SuspendLayout()
        CType(Me.nFixtureWalls, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage5.SuspendLayout()
        Me.TabPage7.SuspendLayout()
        Me.GroupBox16.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.TabPage8.SuspendLayout()
        Me.GroupBox21.SuspendLayout()
        CType(Me.nSMTPPort, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage9.SuspendLayout()
        Me.grpRandomPricing.SuspendLayout()
        CType(Me.nRandomQtyMin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nRandomQtyMax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nRandomLaborMin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nRandomLaborMax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nRandomMaterialMin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nRandomMaterialMax, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox12.SuspendLayout()
        CType(Me.txtProfit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtOverhead, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox10.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        Me.GroupBox22.SuspendLayout()
        Me.GroupBox14.SuspendLayout()
        Me.GroupBox13.SuspendLayout()
        Me.TabPage10.SuspendLayout()
        Me.grpAutoShrink.SuspendLayout()
        CType(Me.tbarShrink, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox5.SuspendLayout()
        Me.TabPage11.SuspendLayout()
        Me.TabPage13.SuspendLayout()
        Me.GroupBox19.SuspendLayout()
        CType(Me.nBackup, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox17.SuspendLayout()
        Me.TabPage14.SuspendLayout()
        Me.GroupBox18.SuspendLayout()
        Me.TabPage15.SuspendLayout()
        Me.GroupBox20.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtNewProjectBuilding
        '
        Me.txtNewProjectBuilding.Location = New System.Drawing.Point(9, 49)
        Me.txtNewProjectBuilding.Name = "txtNewProjectBuilding"
        Me.txtNewProjectBuilding.Size = New System.Drawing.Size(194, 21)
        Me.txtNewProjectBuilding.TabIndex = 0
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(950, 451)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(107, 26)
        Me.btnSave.TabIndex = 2
        Me.btnSave.Text = "Save and Exit"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'chkAutoBuilding
        '
        Me.chkAutoBuilding.AutoSize = True
        Me.chkAutoBuilding.Location = New System.Drawing.Point(9, 26)
        Me.chkAutoBuilding.Name = "chkAutoBuilding"
        Me.chkAutoBuilding.Size = New System.Drawing.Size(214, 17)
        Me.chkAutoBuilding.TabIndex = 3
        Me.chkAutoBuilding.Text = "Always create a Building with this name"
        Me.chkAutoBuilding.UseVisualStyleBackColor = True
        '
        'myTabs
        '
        Me.myTabs.Controls.Add(Me.TabPage1)
        Me.myTabs.Controls.Add(Me.TabPage3)
        Me.myTabs.Controls.Add(Me.TabPage2)
        Me.myTabs.Controls.Add(Me.TabPage4)
        Me.myTabs.Controls.Add(Me.TabPage12)
        Me.myTabs.Controls.Add(Me.TabPage5)
        Me.myTabs.Controls.Add(Me.TabPage7)
        Me.myTabs.Controls.Add(Me.TabPage8)
        Me.myTabs.Controls.Add(Me.TabPage9)
        Me.myTabs.Controls.Add(Me.TabPage6)
        Me.myTabs.Controls.Add(Me.TabPage10)
        Me.myTabs.Controls.Add(Me.TabPage11)
        Me.myTabs.Controls.Add(Me.TabPage13)
        Me.myTabs.Controls.Add(Me.TabPage14)
        Me.myTabs.Controls.Add(Me.TabPage15)
        Me.myTabs.Location = New System.Drawing.Point(12, 12)
        Me.myTabs.Name = "myTabs"
        Me.myTabs.SelectedIndex = 0
        Me.myTabs.Size = New System.Drawing.Size(1049, 433)
        Me.myTabs.TabIndex = 4
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.chkSearchShowDuplicates)
        Me.TabPage1.Controls.Add(Me.chkConvertEstimateToCustomer)
        Me.TabPage1.Controls.Add(Me.GroupBox11)
        Me.TabPage1.Controls.Add(Me.GroupBox4)
        Me.TabPage1.Controls.Add(Me.GroupBox3)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(1041, 407)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "New Estimates and Rooms"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'chkSearchShowDuplicates
        '
        Me.chkSearchShowDuplicates.Location = New System.Drawing.Point(407, 278)
        Me.chkSearchShowDuplicates.Name = "chkSearchShowDuplicates"
        Me.chkSearchShowDuplicates.Size = New System.Drawing.Size(319, 44)
        Me.chkSearchShowDuplicates.TabIndex = 11
        Me.chkSearchShowDuplicates.Text = "When searching previous estimates, I prefer to show duplicates (where items in di" & _
            "fferent estimates share the same code and costs)"
        Me.chkSearchShowDuplicates.UseVisualStyleBackColor = True
        '
        'chkConvertEstimateToCustomer
        '
        Me.chkConvertEstimateToCustomer.Location = New System.Drawing.Point(407, 223)
        Me.chkConvertEstimateToCustomer.Name = "chkConvertEstimateToCustomer"
        Me.chkConvertEstimateToCustomer.Size = New System.Drawing.Size(319, 44)
        Me.chkConvertEstimateToCustomer.TabIndex = 10
        Me.chkConvertEstimateToCustomer.Text = "Convert Estimate Name to Customer Name" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "('Doe, John and Jan" & _
            "e"" converts to ""John and Jane Doe"")"
        Me.chkConvertEstimateToCustomer.UseVisualStyleBackColor = True
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.rdo3Tier)
        Me.GroupBox11.Controls.Add(Me.rdo2Tier)
        Me.GroupBox11.Location = New System.Drawing.Point(3, 318)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(395, 60)
        Me.GroupBox11.TabIndex = 9
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Text = "Typical Property Type"
        '
        'rdo3Tier
        '
        Me.rdo3Tier.AutoSize = True
        Me.rdo3Tier.Location = New System.Drawing.Point(9, 33)
        Me.rdo3Tier.Name = "rdo3Tier"
        Me.rdo3Tier.Size = New System.Drawing.Size(204, 17)
        Me.rdo3Tier.TabIndex = 1
        Me.rdo3Tier.TabStop = True
        Me.rdo3Tier.Text = "3 tier : Building(s) - Unit(s) -  Room(s)"
        Me.rdo3Tier.UseVisualStyleBackColor = True
        '
        'rdo2Tier
        '
        Me.rdo2Tier.AutoSize = True
        Me.rdo2Tier.Location = New System.Drawing.Point(9, 16)
        Me.rdo2Tier.Name = "rdo2Tier"
        Me.rdo2Tier.Size = New System.Drawing.Size(159, 17)
        Me.rdo2Tier.TabIndex = 0
        Me.rdo2Tier.TabStop = True
        Me.rdo2Tier.Text = "2 tier : Building(s) - Room(s)"
        Me.rdo2Tier.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Label33)
        Me.GroupBox4.Controls.Add(Me.Label32)
        Me.GroupBox4.Controls.Add(Me.nSPOC)
        Me.GroupBox4.Controls.Add(Me.chkSubRoomHeight)
        Me.GroupBox4.Controls.Add(Me.Label6)
        Me.GroupBox4.Controls.Add(Me.txtHeight)
        Me.GroupBox4.Controls.Add(Me.GroupBox2)
        Me.GroupBox4.Location = New System.Drawing.Point(407, 15)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(438, 203)
        Me.GroupBox4.TabIndex = 8
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "In the Add Room screen"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.Location = New System.Drawing.Point(10, 166)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(188, 13)
        Me.Label33.TabIndex = 11
        Me.Label33.Text = "One Switch Plate or Outlet Cover per "
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.Location = New System.Drawing.Point(250, 166)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(135, 13)
        Me.Label32.TabIndex = 10
        Me.Label32.Text = "linear feet of wall (default)"
        '
        'nSPOC
        '
        Me.nSPOC.Location = New System.Drawing.Point(198, 158)
        Me.nSPOC.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.nSPOC.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nSPOC.Name = "nSPOC"
        Me.nSPOC.Size = New System.Drawing.Size(47, 21)
        Me.nSPOC.TabIndex = 9
        Me.nSPOC.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nSPOC.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'chkSubRoomHeight
        '
        Me.chkSubRoomHeight.Location = New System.Drawing.Point(268, 77)
        Me.chkSubRoomHeight.Name = "chkSubRoomHeight"
        Me.chkSubRoomHeight.Size = New System.Drawing.Size(164, 33)
        Me.chkSubRoomHeight.TabIndex = 8
        Me.chkSubRoomHeight.Text = "Default Offsets to same Height as main Room"
        Me.chkSubRoomHeight.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(265, 34)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(106, 13)
        Me.Label6.TabIndex = 7
        Me.Label6.Text = "Default Room Height"
        '
        'txtHeight
        '
        Me.txtHeight.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHeight.Location = New System.Drawing.Point(268, 50)
        Me.txtHeight.MaxLength = 5
        Me.txtHeight.Name = "txtHeight"
        Me.txtHeight.Size = New System.Drawing.Size(60, 21)
        Me.txtHeight.TabIndex = 6
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label49)
        Me.GroupBox2.Controls.Add(Me.chkShowCopyRooms)
        Me.GroupBox2.Controls.Add(Me.chkTasks)
        Me.GroupBox2.Controls.Add(Me.chkOpenings)
        Me.GroupBox2.Location = New System.Drawing.Point(10, 26)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(235, 119)
        Me.GroupBox2.TabIndex = 5
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Copy Rooms from Other Estimates "
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label49.Location = New System.Drawing.Point(6, 57)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(56, 13)
        Me.Label49.TabIndex = 8
        Me.Label49.Text = "By default"
        '
        'chkShowCopyRooms
        '
        Me.chkShowCopyRooms.AutoSize = True
        Me.chkShowCopyRooms.Location = New System.Drawing.Point(6, 27)
        Me.chkShowCopyRooms.Name = "chkShowCopyRooms"
        Me.chkShowCopyRooms.Size = New System.Drawing.Size(105, 17)
        Me.chkShowCopyRooms.TabIndex = 7
        Me.chkShowCopyRooms.Text = "Show this option"
        Me.chkShowCopyRooms.UseVisualStyleBackColor = True
        '
        'chkTasks
        '
        Me.chkTasks.AutoSize = True
        Me.chkTasks.Location = New System.Drawing.Point(6, 93)
        Me.chkTasks.Name = "chkTasks"
        Me.chkTasks.Size = New System.Drawing.Size(166, 17)
        Me.chkTasks.TabIndex = 6
        Me.chkTasks.Text = "Copy Tasks to the new Room"
        Me.chkTasks.UseVisualStyleBackColor = True
        '
        'chkOpenings
        '
        Me.chkOpenings.AutoSize = True
        Me.chkOpenings.Location = New System.Drawing.Point(6, 73)
        Me.chkOpenings.Name = "chkOpenings"
        Me.chkOpenings.Size = New System.Drawing.Size(184, 17)
        Me.chkOpenings.TabIndex = 5
        Me.chkOpenings.Text = "Copy Openings to the new Room"
        Me.chkOpenings.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.btnBillTo)
        Me.GroupBox3.Controls.Add(Me.Label39)
        Me.GroupBox3.Controls.Add(Me.cboBillTo)
        Me.GroupBox3.Controls.Add(Me.btnOpeningStatement)
        Me.GroupBox3.Controls.Add(Me.btnCompanyInfo)
        Me.GroupBox3.Controls.Add(Me.Label36)
        Me.GroupBox3.Controls.Add(Me.Label35)
        Me.GroupBox3.Controls.Add(Me.cboOpeningStatement)
        Me.GroupBox3.Controls.Add(Me.cboCompanyInfo)
        Me.GroupBox3.Controls.Add(Me.chkOfferCopy)
        Me.GroupBox3.Controls.Add(Me.txtNewProjectBuilding)
        Me.GroupBox3.Controls.Add(Me.chkAutoBuilding)
        Me.GroupBox3.Location = New System.Drawing.Point(6, 15)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(395, 297)
        Me.GroupBox3.TabIndex = 7
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "When Starting a New Estimate"
        '
        'btnBillTo
        '
        Me.btnBillTo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBillTo.Image = Global.iScopeWebService.My.Resources.Resources.businessman
        Me.btnBillTo.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnBillTo.Location = New System.Drawing.Point(209, 237)
        Me.btnBillTo.Name = "btnBillTo"
        Me.btnBillTo.Size = New System.Drawing.Size(148, 25)
        Me.btnBillTo.TabIndex = 360
        Me.btnBillTo.Text = "Manage Bill To Clients"
        Me.btnBillTo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnBillTo.UseVisualStyleBackColor = True
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.Location = New System.Drawing.Point(6, 223)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(102, 13)
        Me.Label39.TabIndex = 359
        Me.Label39.Text = "Default Bill To Client"
        '
        'cboBillTo
        '
        Me.cboBillTo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBillTo.FormattingEnabled = True
        Me.cboBillTo.Location = New System.Drawing.Point(6, 239)
        Me.cboBillTo.Name = "cboBillTo"
        Me.cboBillTo.Size = New System.Drawing.Size(197, 21)
        Me.cboBillTo.TabIndex = 358
        '
        'btnOpeningStatement
        '
        Me.btnOpeningStatement.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOpeningStatement.Image = Global.iScopeWebService.My.Resources.Resources.edit
        Me.btnOpeningStatement.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnOpeningStatement.Location = New System.Drawing.Point(209, 184)
        Me.btnOpeningStatement.Name = "btnOpeningStatement"
        Me.btnOpeningStatement.Size = New System.Drawing.Size(148, 25)
        Me.btnOpeningStatement.TabIndex = 357
        Me.btnOpeningStatement.Text = "Manage Statements"
        Me.btnOpeningStatement.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnOpeningStatement.UseVisualStyleBackColor = True
        '
        'btnCompanyInfo
        '
        Me.btnCompanyInfo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCompanyInfo.Image = Global.iScopeWebService.My.Resources.Resources.users4
        Me.btnCompanyInfo.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCompanyInfo.Location = New System.Drawing.Point(209, 138)
        Me.btnCompanyInfo.Name = "btnCompanyInfo"
        Me.btnCompanyInfo.Size = New System.Drawing.Size(148, 25)
        Me.btnCompanyInfo.TabIndex = 356
        Me.btnCompanyInfo.Text = "Manage Company Info"
        Me.btnCompanyInfo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnCompanyInfo.UseVisualStyleBackColor = True
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.Location = New System.Drawing.Point(3, 120)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(149, 13)
        Me.Label36.TabIndex = 13
        Me.Label36.Text = "Default Company Information"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.Location = New System.Drawing.Point(6, 170)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(138, 13)
        Me.Label35.TabIndex = 12
        Me.Label35.Text = "Default Opening Statement"
        '
        'cboOpeningStatement
        '
        Me.cboOpeningStatement.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboOpeningStatement.FormattingEnabled = True
        Me.cboOpeningStatement.Location = New System.Drawing.Point(6, 186)
        Me.cboOpeningStatement.Name = "cboOpeningStatement"
        Me.cboOpeningStatement.Size = New System.Drawing.Size(197, 21)
        Me.cboOpeningStatement.TabIndex = 11
        '
        'cboCompanyInfo
        '
        Me.cboCompanyInfo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCompanyInfo.FormattingEnabled = True
        Me.cboCompanyInfo.Location = New System.Drawing.Point(6, 138)
        Me.cboCompanyInfo.Name = "cboCompanyInfo"
        Me.cboCompanyInfo.Size = New System.Drawing.Size(197, 21)
        Me.cboCompanyInfo.TabIndex = 7
        '
        'chkOfferCopy
        '
        Me.chkOfferCopy.AutoSize = True
        Me.chkOfferCopy.Location = New System.Drawing.Point(6, 85)
        Me.chkOfferCopy.Name = "chkOfferCopy"
        Me.chkOfferCopy.Size = New System.Drawing.Size(240, 17)
        Me.chkOfferCopy.TabIndex = 6
        Me.chkOfferCopy.Text = "Give me the option to copy another estimate"
        Me.chkOfferCopy.UseVisualStyleBackColor = True
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.Label34)
        Me.TabPage3.Controls.Add(Me.cboPriceList)
        Me.TabPage3.Controls.Add(Me.Button1)
        Me.TabPage3.Controls.Add(Me.Label38)
        Me.TabPage3.Controls.Add(Me.txtDisplayLimit)
        Me.TabPage3.Controls.Add(Me.Label5)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(1041, 407)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Price List"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.Location = New System.Drawing.Point(21, 154)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(177, 13)
        Me.Label34.TabIndex = 347
        Me.Label34.Text = "Default Price List for New Estimates"
        '
        'cboPriceList
        '
        Me.cboPriceList.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPriceList.FormattingEnabled = True
        Me.cboPriceList.Location = New System.Drawing.Point(21, 170)
        Me.cboPriceList.Name = "cboPriceList"
        Me.cboPriceList.Size = New System.Drawing.Size(197, 21)
        Me.cboPriceList.TabIndex = 346
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(21, 75)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(344, 23)
        Me.Button1.TabIndex = 345
        Me.Button1.Text = "Place Price List Sections into Groups (Exterior, Interior, etc)"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(333, 23)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(32, 13)
        Me.Label38.TabIndex = 344
        Me.Label38.Text = "items"
        '
        'txtDisplayLimit
        '
        Me.txtDisplayLimit.Location = New System.Drawing.Point(280, 15)
        Me.txtDisplayLimit.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.txtDisplayLimit.Name = "txtDisplayLimit"
        Me.txtDisplayLimit.Size = New System.Drawing.Size(47, 21)
        Me.txtDisplayLimit.TabIndex = 343
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(18, 23)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(256, 13)
        Me.Label5.TabIndex = 342
        Me.Label5.Text = "Warn me if a search in the price list finds more than "
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.txtRecentDays)
        Me.TabPage2.Controls.Add(Me.txtUsagePercent)
        Me.TabPage2.Controls.Add(Me.btnReset)
        Me.TabPage2.Controls.Add(Me.GroupBox1)
        Me.TabPage2.Controls.Add(Me.Label3)
        Me.TabPage2.Controls.Add(Me.Label4)
        Me.TabPage2.Controls.Add(Me.Label2)
        Me.TabPage2.Controls.Add(Me.Label1)
        Me.TabPage2.Controls.Add(Me.lvwTasks)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(1041, 407)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Code Usage"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'txtRecentDays
        '
        Me.txtRecentDays.Location = New System.Drawing.Point(313, 37)
        Me.txtRecentDays.Maximum = New Decimal(New Integer() {180, 0, 0, 0})
        Me.txtRecentDays.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.txtRecentDays.Name = "txtRecentDays"
        Me.txtRecentDays.Size = New System.Drawing.Size(41, 21)
        Me.txtRecentDays.TabIndex = 10
        Me.txtRecentDays.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'txtUsagePercent
        '
        Me.txtUsagePercent.Location = New System.Drawing.Point(177, 10)
        Me.txtUsagePercent.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.txtUsagePercent.Name = "txtUsagePercent"
        Me.txtUsagePercent.Size = New System.Drawing.Size(41, 21)
        Me.txtUsagePercent.TabIndex = 9
        Me.txtUsagePercent.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'btnReset
        '
        Me.btnReset.Location = New System.Drawing.Point(702, 33)
        Me.btnReset.Name = "btnReset"
        Me.btnReset.Size = New System.Drawing.Size(107, 23)
        Me.btnReset.TabIndex = 8
        Me.btnReset.Text = "Reset Counts"
        Me.btnReset.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.rdoFrequent)
        Me.GroupBox1.Controls.Add(Me.rdoRecent)
        Me.GroupBox1.Controls.Add(Me.rdoAll)
        Me.GroupBox1.Location = New System.Drawing.Point(548, 75)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(261, 97)
        Me.GroupBox1.TabIndex = 7
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "In the list to the left, show"
        '
        'rdoFrequent
        '
        Me.rdoFrequent.AutoSize = True
        Me.rdoFrequent.Location = New System.Drawing.Point(19, 63)
        Me.rdoFrequent.Name = "rdoFrequent"
        Me.rdoFrequent.Size = New System.Drawing.Size(144, 17)
        Me.rdoFrequent.TabIndex = 2
        Me.rdoFrequent.TabStop = True
        Me.rdoFrequent.Text = "Frequent Use codes only"
        Me.rdoFrequent.UseVisualStyleBackColor = True
        '
        'rdoRecent
        '
        Me.rdoRecent.AutoSize = True
        Me.rdoRecent.Location = New System.Drawing.Point(19, 44)
        Me.rdoRecent.Name = "rdoRecent"
        Me.rdoRecent.Size = New System.Drawing.Size(148, 17)
        Me.rdoRecent.TabIndex = 1
        Me.rdoRecent.TabStop = True
        Me.rdoRecent.Text = "Recently Used codes only"
        Me.rdoRecent.UseVisualStyleBackColor = True
        '
        'rdoAll
        '
        Me.rdoAll.AutoSize = True
        Me.rdoAll.Location = New System.Drawing.Point(19, 25)
        Me.rdoAll.Name = "rdoAll"
        Me.rdoAll.Size = New System.Drawing.Size(175, 17)
        Me.rdoAll.TabIndex = 0
        Me.rdoAll.TabStop = True
        Me.rdoAll.Text = "All codes that I have ever used"
        Me.rdoAll.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(360, 43)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(30, 13)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "days"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(6, 43)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(301, 13)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = """Recently Used"" codes are those that I have used in the past"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(224, 18)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(112, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "% of codes that I use"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(171, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = """Frequent Use"" codes are the top "
        '
        'lvwTasks
        '
        Me.lvwTasks.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader4, Me.ColumnHeader7, Me.ColumnHeader8})
        Me.lvwTasks.FullRowSelect = True
        Me.lvwTasks.Location = New System.Drawing.Point(9, 75)
        Me.lvwTasks.Name = "lvwTasks"
        Me.lvwTasks.Size = New System.Drawing.Size(524, 311)
        Me.lvwTasks.TabIndex = 0
        Me.lvwTasks.UseCompatibleStateImageBehavior = False
        Me.lvwTasks.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Section"
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Code"
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "Description"
        Me.ColumnHeader4.Width = 211
        '
        'ColumnHeader7
        '
        Me.ColumnHeader7.Text = "Usage %"
        Me.ColumnHeader7.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ColumnHeader8
        '
        Me.ColumnHeader8.Text = "Last Used"
        Me.ColumnHeader8.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader8.Width = 97
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.GroupBox8)
        Me.TabPage4.Controls.Add(Me.GroupBox7)
        Me.TabPage4.Controls.Add(Me.Label8)
        Me.TabPage4.Controls.Add(Me.GroupBox6)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(1041, 407)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Standard Openings"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.btnDeleteOther)
        Me.GroupBox8.Controls.Add(Me.btnAddOther)
        Me.GroupBox8.Controls.Add(Me.lstOther)
        Me.GroupBox8.Controls.Add(Me.lblOtherHeight)
        Me.GroupBox8.Controls.Add(Me.lblOtherLength)
        Me.GroupBox8.Controls.Add(Me.Label17)
        Me.GroupBox8.Controls.Add(Me.Label18)
        Me.GroupBox8.Controls.Add(Me.txtOtherLength)
        Me.GroupBox8.Controls.Add(Me.txtOtherHeight)
        Me.GroupBox8.Controls.Add(Me.Label19)
        Me.GroupBox8.Location = New System.Drawing.Point(583, 66)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(265, 250)
        Me.GroupBox8.TabIndex = 35
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "Other Openings"
        '
        'btnDeleteOther
        '
        Me.btnDeleteOther.Location = New System.Drawing.Point(198, 93)
        Me.btnDeleteOther.Name = "btnDeleteOther"
        Me.btnDeleteOther.Size = New System.Drawing.Size(61, 23)
        Me.btnDeleteOther.TabIndex = 33
        Me.btnDeleteOther.Text = "Delete"
        Me.btnDeleteOther.UseVisualStyleBackColor = True
        '
        'btnAddOther
        '
        Me.btnAddOther.Location = New System.Drawing.Point(198, 39)
        Me.btnAddOther.Name = "btnAddOther"
        Me.btnAddOther.Size = New System.Drawing.Size(61, 23)
        Me.btnAddOther.TabIndex = 32
        Me.btnAddOther.Text = "Add"
        Me.btnAddOther.UseVisualStyleBackColor = True
        '
        'lstOther
        '
        Me.lstOther.FormattingEnabled = True
        Me.lstOther.Location = New System.Drawing.Point(15, 93)
        Me.lstOther.Name = "lstOther"
        Me.lstOther.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.lstOther.Size = New System.Drawing.Size(169, 134)
        Me.lstOther.TabIndex = 31
        '
        'lblOtherHeight
        '
        Me.lblOtherHeight.AutoSize = True
        Me.lblOtherHeight.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOtherHeight.Location = New System.Drawing.Point(115, 65)
        Me.lblOtherHeight.Name = "lblOtherHeight"
        Me.lblOtherHeight.Size = New System.Drawing.Size(29, 13)
        Me.lblOtherHeight.TabIndex = 30
        Me.lblOtherHeight.Text = "0' 0"""
        '
        'lblOtherLength
        '
        Me.lblOtherLength.AutoSize = True
        Me.lblOtherLength.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOtherLength.Location = New System.Drawing.Point(15, 65)
        Me.lblOtherLength.Name = "lblOtherLength"
        Me.lblOtherLength.Size = New System.Drawing.Size(29, 13)
        Me.lblOtherLength.TabIndex = 29
        Me.lblOtherLength.Text = "0' 0"""
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(93, 43)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(12, 13)
        Me.Label17.TabIndex = 28
        Me.Label17.Text = "x"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(115, 22)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(38, 13)
        Me.Label18.TabIndex = 27
        Me.Label18.Text = "Height"
        '
        'txtOtherLength
        '
        Me.txtOtherLength.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOtherLength.Location = New System.Drawing.Point(15, 41)
        Me.txtOtherLength.MaxLength = 5
        Me.txtOtherLength.Name = "txtOtherLength"
        Me.txtOtherLength.Size = New System.Drawing.Size(69, 20)
        Me.txtOtherLength.TabIndex = 24
        '
        'txtOtherHeight
        '
        Me.txtOtherHeight.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOtherHeight.Location = New System.Drawing.Point(115, 41)
        Me.txtOtherHeight.MaxLength = 5
        Me.txtOtherHeight.Name = "txtOtherHeight"
        Me.txtOtherHeight.Size = New System.Drawing.Size(69, 20)
        Me.txtOtherHeight.TabIndex = 26
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(15, 22)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(40, 13)
        Me.Label19.TabIndex = 25
        Me.Label19.Text = "Length"
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.btnDeleteWindow)
        Me.GroupBox7.Controls.Add(Me.btnAddWindow)
        Me.GroupBox7.Controls.Add(Me.lstWindows)
        Me.GroupBox7.Controls.Add(Me.lblWindowHeight)
        Me.GroupBox7.Controls.Add(Me.lblWindowLength)
        Me.GroupBox7.Controls.Add(Me.Label14)
        Me.GroupBox7.Controls.Add(Me.Label15)
        Me.GroupBox7.Controls.Add(Me.txtWindowLength)
        Me.GroupBox7.Controls.Add(Me.txtWindowHeight)
        Me.GroupBox7.Controls.Add(Me.Label16)
        Me.GroupBox7.Location = New System.Drawing.Point(305, 66)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(265, 250)
        Me.GroupBox7.TabIndex = 34
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Windows"
        '
        'btnDeleteWindow
        '
        Me.btnDeleteWindow.Location = New System.Drawing.Point(198, 93)
        Me.btnDeleteWindow.Name = "btnDeleteWindow"
        Me.btnDeleteWindow.Size = New System.Drawing.Size(61, 23)
        Me.btnDeleteWindow.TabIndex = 33
        Me.btnDeleteWindow.Text = "Delete"
        Me.btnDeleteWindow.UseVisualStyleBackColor = True
        '
        'btnAddWindow
        '
        Me.btnAddWindow.Location = New System.Drawing.Point(198, 39)
        Me.btnAddWindow.Name = "btnAddWindow"
        Me.btnAddWindow.Size = New System.Drawing.Size(61, 23)
        Me.btnAddWindow.TabIndex = 32
        Me.btnAddWindow.Text = "Add"
        Me.btnAddWindow.UseVisualStyleBackColor = True
        '
        'lstWindows
        '
        Me.lstWindows.FormattingEnabled = True
        Me.lstWindows.Location = New System.Drawing.Point(15, 93)
        Me.lstWindows.Name = "lstWindows"
        Me.lstWindows.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.lstWindows.Size = New System.Drawing.Size(169, 134)
        Me.lstWindows.TabIndex = 31
        '
        'lblWindowHeight
        '
        Me.lblWindowHeight.AutoSize = True
        Me.lblWindowHeight.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWindowHeight.Location = New System.Drawing.Point(115, 65)
        Me.lblWindowHeight.Name = "lblWindowHeight"
        Me.lblWindowHeight.Size = New System.Drawing.Size(29, 13)
        Me.lblWindowHeight.TabIndex = 30
        Me.lblWindowHeight.Text = "0' 0"""
        '
        'lblWindowLength
        '
        Me.lblWindowLength.AutoSize = True
        Me.lblWindowLength.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWindowLength.Location = New System.Drawing.Point(15, 65)
        Me.lblWindowLength.Name = "lblWindowLength"
        Me.lblWindowLength.Size = New System.Drawing.Size(29, 13)
        Me.lblWindowLength.TabIndex = 29
        Me.lblWindowLength.Text = "0' 0"""
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(93, 43)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(12, 13)
        Me.Label14.TabIndex = 28
        Me.Label14.Text = "x"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(115, 22)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(38, 13)
        Me.Label15.TabIndex = 27
        Me.Label15.Text = "Height"
        '
        'txtWindowLength
        '
        Me.txtWindowLength.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtWindowLength.Location = New System.Drawing.Point(15, 41)
        Me.txtWindowLength.MaxLength = 5
        Me.txtWindowLength.Name = "txtWindowLength"
        Me.txtWindowLength.Size = New System.Drawing.Size(69, 20)
        Me.txtWindowLength.TabIndex = 24
        '
        'txtWindowHeight
        '
        Me.txtWindowHeight.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtWindowHeight.Location = New System.Drawing.Point(115, 41)
        Me.txtWindowHeight.MaxLength = 5
        Me.txtWindowHeight.Name = "txtWindowHeight"
        Me.txtWindowHeight.Size = New System.Drawing.Size(69, 20)
        Me.txtWindowHeight.TabIndex = 26
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(15, 22)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(40, 13)
        Me.Label16.TabIndex = 25
        Me.Label16.Text = "Length"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(12, 13)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(254, 13)
        Me.Label8.TabIndex = 1
        Me.Label8.Text = "Specify commonly used Door and Window Openings"
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.btnDoorDelete)
        Me.GroupBox6.Controls.Add(Me.btnAddDoor)
        Me.GroupBox6.Controls.Add(Me.lstDoors)
        Me.GroupBox6.Controls.Add(Me.lblDoorHeight)
        Me.GroupBox6.Controls.Add(Me.lblDoorLength)
        Me.GroupBox6.Controls.Add(Me.Label9)
        Me.GroupBox6.Controls.Add(Me.Label10)
        Me.GroupBox6.Controls.Add(Me.txtDoorLength)
        Me.GroupBox6.Controls.Add(Me.txtDoorHeight)
        Me.GroupBox6.Controls.Add(Me.Label11)
        Me.GroupBox6.Location = New System.Drawing.Point(15, 66)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(265, 250)
        Me.GroupBox6.TabIndex = 0
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Doors"
        '
        'btnDoorDelete
        '
        Me.btnDoorDelete.Location = New System.Drawing.Point(198, 93)
        Me.btnDoorDelete.Name = "btnDoorDelete"
        Me.btnDoorDelete.Size = New System.Drawing.Size(61, 23)
        Me.btnDoorDelete.TabIndex = 33
        Me.btnDoorDelete.Text = "Delete"
        Me.btnDoorDelete.UseVisualStyleBackColor = True
        '
        'btnAddDoor
        '
        Me.btnAddDoor.Location = New System.Drawing.Point(198, 39)
        Me.btnAddDoor.Name = "btnAddDoor"
        Me.btnAddDoor.Size = New System.Drawing.Size(61, 23)
        Me.btnAddDoor.TabIndex = 32
        Me.btnAddDoor.Text = "Add"
        Me.btnAddDoor.UseVisualStyleBackColor = True
        '
        'lstDoors
        '
        Me.lstDoors.FormattingEnabled = True
        Me.lstDoors.Location = New System.Drawing.Point(15, 93)
        Me.lstDoors.Name = "lstDoors"
        Me.lstDoors.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.lstDoors.Size = New System.Drawing.Size(169, 134)
        Me.lstDoors.TabIndex = 31
        '
        'lblDoorHeight
        '
        Me.lblDoorHeight.AutoSize = True
        Me.lblDoorHeight.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDoorHeight.Location = New System.Drawing.Point(115, 65)
        Me.lblDoorHeight.Name = "lblDoorHeight"
        Me.lblDoorHeight.Size = New System.Drawing.Size(29, 13)
        Me.lblDoorHeight.TabIndex = 30
        Me.lblDoorHeight.Text = "0' 0"""
        '
        'lblDoorLength
        '
        Me.lblDoorLength.AutoSize = True
        Me.lblDoorLength.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDoorLength.Location = New System.Drawing.Point(15, 65)
        Me.lblDoorLength.Name = "lblDoorLength"
        Me.lblDoorLength.Size = New System.Drawing.Size(29, 13)
        Me.lblDoorLength.TabIndex = 29
        Me.lblDoorLength.Text = "0' 0"""
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(93, 43)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(12, 13)
        Me.Label9.TabIndex = 28
        Me.Label9.Text = "x"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(115, 22)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(38, 13)
        Me.Label10.TabIndex = 27
        Me.Label10.Text = "Height"
        '
        'txtDoorLength
        '
        Me.txtDoorLength.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDoorLength.Location = New System.Drawing.Point(15, 41)
        Me.txtDoorLength.MaxLength = 5
        Me.txtDoorLength.Name = "txtDoorLength"
        Me.txtDoorLength.Size = New System.Drawing.Size(69, 20)
        Me.txtDoorLength.TabIndex = 24
        '
        'txtDoorHeight
        '
        Me.txtDoorHeight.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDoorHeight.Location = New System.Drawing.Point(115, 41)
        Me.txtDoorHeight.MaxLength = 5
        Me.txtDoorHeight.Name = "txtDoorHeight"
        Me.txtDoorHeight.Size = New System.Drawing.Size(69, 20)
        Me.txtDoorHeight.TabIndex = 26
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(15, 22)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(40, 13)
        Me.Label11.TabIndex = 25
        Me.Label11.Text = "Length"
        '
        'TabPage12
        '
        Me.TabPage12.Controls.Add(Me.grpFixtures)
        Me.TabPage12.Controls.Add(Me.GroupBox15)
        Me.TabPage12.Location = New System.Drawing.Point(4, 22)
        Me.TabPage12.Name = "TabPage12"
        Me.TabPage12.Size = New System.Drawing.Size(1041, 407)
        Me.TabPage12.TabIndex = 12
        Me.TabPage12.Text = "Fixtures"
        Me.TabPage12.UseVisualStyleBackColor = True
        '
        'grpFixtures
        '
        Me.grpFixtures.Controls.Add(Me.btnEditFixture)
        Me.grpFixtures.Controls.Add(Me.grpAddFixture)
        Me.grpFixtures.Controls.Add(Me.btnDeleteFixture)
        Me.grpFixtures.Controls.Add(Me.btnAddFixture)
        Me.grpFixtures.Controls.Add(Me.lvwFixtures)
        Me.grpFixtures.Location = New System.Drawing.Point(482, 13)
        Me.grpFixtures.Name = "grpFixtures"
        Me.grpFixtures.Size = New System.Drawing.Size(355, 391)
        Me.grpFixtures.TabIndex = 2
        Me.grpFixtures.TabStop = False
        Me.grpFixtures.Text = "Fixtures in this Group"
        '
        'btnEditFixture
        '
        Me.btnEditFixture.Image = Global.iScopeWebService.My.Resources.Resources.edit
        Me.btnEditFixture.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnEditFixture.Location = New System.Drawing.Point(143, 239)
        Me.btnEditFixture.Name = "btnEditFixture"
        Me.btnEditFixture.Size = New System.Drawing.Size(83, 23)
        Me.btnEditFixture.TabIndex = 6
        Me.btnEditFixture.Text = "Edit"
        Me.btnEditFixture.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnEditFixture.UseVisualStyleBackColor = True
        '
        'grpAddFixture
        '
        Me.grpAddFixture.Controls.Add(Me.Label54)
        Me.grpAddFixture.Controls.Add(Me.Label55)
        Me.grpAddFixture.Controls.Add(Me.txtFixtureHeight)
        Me.grpAddFixture.Controls.Add(Me.txtFixtureLength)
        Me.grpAddFixture.Controls.Add(Me.Label56)
        Me.grpAddFixture.Controls.Add(Me.txtFixtureDepth)
        Me.grpAddFixture.Controls.Add(Me.Label57)
        Me.grpAddFixture.Controls.Add(Me.Label58)
        Me.grpAddFixture.Controls.Add(Me.Label52)
        Me.grpAddFixture.Controls.Add(Me.txtFixtureName)
        Me.grpAddFixture.Controls.Add(Me.btnCancelAddFixture)
        Me.grpAddFixture.Controls.Add(Me.btnOKAddFixture)
        Me.grpAddFixture.Location = New System.Drawing.Point(21, 268)
        Me.grpAddFixture.Name = "grpAddFixture"
        Me.grpAddFixture.Size = New System.Drawing.Size(311, 100)
        Me.grpAddFixture.TabIndex = 5
        Me.grpAddFixture.TabStop = False
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label54.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label54.Location = New System.Drawing.Point(100, 56)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(36, 13)
        Me.Label54.TabIndex = 25
        Me.Label54.Text = "Depth"
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label55.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label55.Location = New System.Drawing.Point(14, 56)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(40, 13)
        Me.Label55.TabIndex = 23
        Me.Label55.Text = "Length"
        '
        'txtFixtureHeight
        '
        Me.txtFixtureHeight.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFixtureHeight.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtFixtureHeight.Location = New System.Drawing.Point(185, 73)
        Me.txtFixtureHeight.MaxLength = 5
        Me.txtFixtureHeight.Name = "txtFixtureHeight"
        Me.txtFixtureHeight.Size = New System.Drawing.Size(60, 21)
        Me.txtFixtureHeight.TabIndex = 24
        '
        'txtFixtureLength
        '
        Me.txtFixtureLength.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFixtureLength.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtFixtureLength.Location = New System.Drawing.Point(14, 73)
        Me.txtFixtureLength.MaxLength = 5
        Me.txtFixtureLength.Name = "txtFixtureLength"
        Me.txtFixtureLength.Size = New System.Drawing.Size(60, 21)
        Me.txtFixtureLength.TabIndex = 21
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label56.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label56.Location = New System.Drawing.Point(185, 56)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(38, 13)
        Me.Label56.TabIndex = 26
        Me.Label56.Text = "Height"
        '
        'txtFixtureDepth
        '
        Me.txtFixtureDepth.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFixtureDepth.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtFixtureDepth.Location = New System.Drawing.Point(100, 73)
        Me.txtFixtureDepth.MaxLength = 5
        Me.txtFixtureDepth.Name = "txtFixtureDepth"
        Me.txtFixtureDepth.Size = New System.Drawing.Size(60, 21)
        Me.txtFixtureDepth.TabIndex = 22
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label57.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label57.Location = New System.Drawing.Point(78, 74)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(13, 13)
        Me.Label57.TabIndex = 27
        Me.Label57.Text = "x"
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label58.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label58.Location = New System.Drawing.Point(166, 75)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(13, 13)
        Me.Label58.TabIndex = 28
        Me.Label58.Text = "x"
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Location = New System.Drawing.Point(6, 15)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(71, 13)
        Me.Label52.TabIndex = 9
        Me.Label52.Text = "Fixture Name"
        '
        'txtFixtureName
        '
        Me.txtFixtureName.Location = New System.Drawing.Point(9, 31)
        Me.txtFixtureName.Name = "txtFixtureName"
        Me.txtFixtureName.Size = New System.Drawing.Size(236, 21)
        Me.txtFixtureName.TabIndex = 8
        '
        'btnCancelAddFixture
        '
        Me.btnCancelAddFixture.Image = Global.iScopeWebService.My.Resources.Resources.cross
        Me.btnCancelAddFixture.Location = New System.Drawing.Point(265, 13)
        Me.btnCancelAddFixture.Name = "btnCancelAddFixture"
        Me.btnCancelAddFixture.Size = New System.Drawing.Size(39, 23)
        Me.btnCancelAddFixture.TabIndex = 7
        Me.btnCancelAddFixture.UseVisualStyleBackColor = True
        '
        'btnOKAddFixture
        '
        Me.btnOKAddFixture.Location = New System.Drawing.Point(265, 71)
        Me.btnOKAddFixture.Name = "btnOKAddFixture"
        Me.btnOKAddFixture.Size = New System.Drawing.Size(39, 23)
        Me.btnOKAddFixture.TabIndex = 6
        Me.btnOKAddFixture.Text = "OK"
        Me.btnOKAddFixture.UseVisualStyleBackColor = True
        '
        'btnDeleteFixture
        '
        Me.btnDeleteFixture.Image = Global.iScopeWebService.My.Resources.Resources.delete2
        Me.btnDeleteFixture.ImageAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.btnDeleteFixture.Location = New System.Drawing.Point(257, 239)
        Me.btnDeleteFixture.Name = "btnDeleteFixture"
        Me.btnDeleteFixture.Size = New System.Drawing.Size(75, 23)
        Me.btnDeleteFixture.TabIndex = 4
        Me.btnDeleteFixture.Text = "Delete"
        Me.btnDeleteFixture.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnDeleteFixture.UseVisualStyleBackColor = True
        '
        'btnAddFixture
        '
        Me.btnAddFixture.Image = Global.iScopeWebService.My.Resources.Resources.add
        Me.btnAddFixture.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAddFixture.Location = New System.Drawing.Point(21, 239)
        Me.btnAddFixture.Name = "btnAddFixture"
        Me.btnAddFixture.Size = New System.Drawing.Size(91, 23)
        Me.btnAddFixture.TabIndex = 3
        Me.btnAddFixture.Text = "Add"
        Me.btnAddFixture.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnAddFixture.UseVisualStyleBackColor = True
        '
        'lvwFixtures
        '
        Me.lvwFixtures.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader9, Me.ColumnHeader10})
        Me.lvwFixtures.FullRowSelect = True
        Me.lvwFixtures.GridLines = True
        Me.lvwFixtures.HideSelection = False
        Me.lvwFixtures.Location = New System.Drawing.Point(21, 25)
        Me.lvwFixtures.MultiSelect = False
        Me.lvwFixtures.Name = "lvwFixtures"
        Me.lvwFixtures.Size = New System.Drawing.Size(311, 208)
        Me.lvwFixtures.TabIndex = 1
        Me.lvwFixtures.UseCompatibleStateImageBehavior = False
        Me.lvwFixtures.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader9
        '
        Me.ColumnHeader9.Text = "Name"
        Me.ColumnHeader9.Width = 156
        '
        'ColumnHeader10
        '
        Me.ColumnHeader10.Text = "L x D x H"
        Me.ColumnHeader10.Width = 121
        '
        'GroupBox15
        '
        Me.GroupBox15.Controls.Add(Me.btnEditGroup)
        Me.GroupBox15.Controls.Add(Me.grpAddGroup)
        Me.GroupBox15.Controls.Add(Me.btnDeleteGroup)
        Me.GroupBox15.Controls.Add(Me.btnAddGroup)
        Me.GroupBox15.Controls.Add(Me.lvwFixtureGroups)
        Me.GroupBox15.Location = New System.Drawing.Point(15, 13)
        Me.GroupBox15.Name = "GroupBox15"
        Me.GroupBox15.Size = New System.Drawing.Size(423, 391)
        Me.GroupBox15.TabIndex = 1
        Me.GroupBox15.TabStop = False
        Me.GroupBox15.Text = "Fixture Groups"
        '
        'btnEditGroup
        '
        Me.btnEditGroup.Image = Global.iScopeWebService.My.Resources.Resources.edit
        Me.btnEditGroup.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnEditGroup.Location = New System.Drawing.Point(170, 239)
        Me.btnEditGroup.Name = "btnEditGroup"
        Me.btnEditGroup.Size = New System.Drawing.Size(83, 23)
        Me.btnEditGroup.TabIndex = 4
        Me.btnEditGroup.Text = "Edit"
        Me.btnEditGroup.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnEditGroup.UseVisualStyleBackColor = True
        '
        'grpAddGroup
        '
        Me.grpAddGroup.Controls.Add(Me.nFixtureWalls)
        Me.grpAddGroup.Controls.Add(Me.btnCancelAddGroup)
        Me.grpAddGroup.Controls.Add(Me.btnOKAddGroup)
        Me.grpAddGroup.Controls.Add(Me.Label51)
        Me.grpAddGroup.Controls.Add(Me.Label50)
        Me.grpAddGroup.Controls.Add(Me.txtGroupName)
        Me.grpAddGroup.Location = New System.Drawing.Point(25, 268)
        Me.grpAddGroup.Name = "grpAddGroup"
        Me.grpAddGroup.Size = New System.Drawing.Size(364, 93)
        Me.grpAddGroup.TabIndex = 3
        Me.grpAddGroup.TabStop = False
        '
        'nFixtureWalls
        '
        Me.nFixtureWalls.Location = New System.Drawing.Point(17, 66)
        Me.nFixtureWalls.Maximum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.nFixtureWalls.Name = "nFixtureWalls"
        Me.nFixtureWalls.Size = New System.Drawing.Size(63, 21)
        Me.nFixtureWalls.TabIndex = 6
        Me.nFixtureWalls.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnCancelAddGroup
        '
        Me.btnCancelAddGroup.Image = Global.iScopeWebService.My.Resources.Resources.cross
        Me.btnCancelAddGroup.Location = New System.Drawing.Point(319, 10)
        Me.btnCancelAddGroup.Name = "btnCancelAddGroup"
        Me.btnCancelAddGroup.Size = New System.Drawing.Size(39, 23)
        Me.btnCancelAddGroup.TabIndex = 5
        Me.btnCancelAddGroup.UseVisualStyleBackColor = True
        '
        'btnOKAddGroup
        '
        Me.btnOKAddGroup.Location = New System.Drawing.Point(319, 63)
        Me.btnOKAddGroup.Name = "btnOKAddGroup"
        Me.btnOKAddGroup.Size = New System.Drawing.Size(39, 23)
        Me.btnOKAddGroup.TabIndex = 4
        Me.btnOKAddGroup.Text = "OK"
        Me.btnOKAddGroup.UseVisualStyleBackColor = True
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Location = New System.Drawing.Point(14, 50)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(281, 13)
        Me.Label51.TabIndex = 3
        Me.Label51.Text = "How many Sides of fixtures in tis group are against a wall"
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Location = New System.Drawing.Point(14, 10)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(66, 13)
        Me.Label50.TabIndex = 1
        Me.Label50.Text = "Group Name"
        '
        'txtGroupName
        '
        Me.txtGroupName.Location = New System.Drawing.Point(17, 26)
        Me.txtGroupName.Name = "txtGroupName"
        Me.txtGroupName.Size = New System.Drawing.Size(263, 21)
        Me.txtGroupName.TabIndex = 0
        '
        'btnDeleteGroup
        '
        Me.btnDeleteGroup.Image = Global.iScopeWebService.My.Resources.Resources.delete2
        Me.btnDeleteGroup.ImageAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.btnDeleteGroup.Location = New System.Drawing.Point(314, 239)
        Me.btnDeleteGroup.Name = "btnDeleteGroup"
        Me.btnDeleteGroup.Size = New System.Drawing.Size(75, 23)
        Me.btnDeleteGroup.TabIndex = 2
        Me.btnDeleteGroup.Text = "Delete"
        Me.btnDeleteGroup.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnDeleteGroup.UseVisualStyleBackColor = True
        '
        'btnAddGroup
        '
        Me.btnAddGroup.Image = Global.iScopeWebService.My.Resources.Resources.add
        Me.btnAddGroup.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAddGroup.Location = New System.Drawing.Point(25, 239)
        Me.btnAddGroup.Name = "btnAddGroup"
        Me.btnAddGroup.Size = New System.Drawing.Size(80, 23)
        Me.btnAddGroup.TabIndex = 1
        Me.btnAddGroup.Text = "Add"
        Me.btnAddGroup.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnAddGroup.UseVisualStyleBackColor = True
        '
        'lvwFixtureGroups
        '
        Me.lvwFixtureGroups.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader3, Me.ColumnHeader5})
        Me.lvwFixtureGroups.FullRowSelect = True
        Me.lvwFixtureGroups.GridLines = True
        Me.lvwFixtureGroups.HideSelection = False
        Me.lvwFixtureGroups.Location = New System.Drawing.Point(15, 25)
        Me.lvwFixtureGroups.MultiSelect = False
        Me.lvwFixtureGroups.Name = "lvwFixtureGroups"
        Me.lvwFixtureGroups.Size = New System.Drawing.Size(392, 208)
        Me.lvwFixtureGroups.TabIndex = 0
        Me.lvwFixtureGroups.UseCompatibleStateImageBehavior = False
        Me.lvwFixtureGroups.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Group"
        Me.ColumnHeader3.Width = 201
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "Sides against a Wall"
        Me.ColumnHeader5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader5.Width = 164
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.Label12)
        Me.TabPage5.Controls.Add(Me.lstUOM)
        Me.TabPage5.Location = New System.Drawing.Point(4, 22)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Size = New System.Drawing.Size(1041, 407)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "Units of Measure"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(24, 15)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(299, 13)
        Me.Label12.TabIndex = 1
        Me.Label12.Text = "Check those Units of Measure that you use in your Estimates"
        '
        'lstUOM
        '
        Me.lstUOM.FormattingEnabled = True
        Me.lstUOM.Location = New System.Drawing.Point(26, 32)
        Me.lstUOM.Name = "lstUOM"
        Me.lstUOM.Size = New System.Drawing.Size(306, 356)
        Me.lstUOM.TabIndex = 0
        '
        'TabPage7
        '
        Me.TabPage7.Controls.Add(Me.GroupBox16)
        Me.TabPage7.Controls.Add(Me.GroupBox9)
        Me.TabPage7.Controls.Add(Me.Label13)
        Me.TabPage7.Controls.Add(Me.cboMacroGroups)
        Me.TabPage7.Location = New System.Drawing.Point(4, 22)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Size = New System.Drawing.Size(1041, 407)
        Me.TabPage7.TabIndex = 6
        Me.TabPage7.Text = "Macros && Buttons"
        Me.TabPage7.UseVisualStyleBackColor = True
        '
        'GroupBox16
        '
        Me.GroupBox16.Controls.Add(Me.btnSaveButtonGroups)
        Me.GroupBox16.Controls.Add(Me.Label53)
        Me.GroupBox16.Controls.Add(Me.lstButtonGroups)
        Me.GroupBox16.Controls.Add(Me.Label25)
        Me.GroupBox16.Controls.Add(Me.cboRoom)
        Me.GroupBox16.Controls.Add(Me.Label24)
        Me.GroupBox16.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox16.Location = New System.Drawing.Point(408, 33)
        Me.GroupBox16.Name = "GroupBox16"
        Me.GroupBox16.Size = New System.Drawing.Size(443, 343)
        Me.GroupBox16.TabIndex = 3
        Me.GroupBox16.TabStop = False
        Me.GroupBox16.Text = "Associate Button Groups with common Room Names"
        '
        'btnSaveButtonGroups
        '
        Me.btnSaveButtonGroups.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSaveButtonGroups.Image = Global.iScopeWebService.My.Resources.Resources.disk_blue
        Me.btnSaveButtonGroups.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSaveButtonGroups.Location = New System.Drawing.Point(251, 75)
        Me.btnSaveButtonGroups.Name = "btnSaveButtonGroups"
        Me.btnSaveButtonGroups.Size = New System.Drawing.Size(85, 23)
        Me.btnSaveButtonGroups.TabIndex = 5
        Me.btnSaveButtonGroups.Text = "Save"
        Me.btnSaveButtonGroups.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnSaveButtonGroups.UseVisualStyleBackColor = True
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label53.Location = New System.Drawing.Point(6, 103)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(71, 13)
        Me.Label53.TabIndex = 4
        Me.Label53.Text = "Button Group"
        '
        'lstButtonGroups
        '
        Me.lstButtonGroups.CheckOnClick = True
        Me.lstButtonGroups.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstButtonGroups.FormattingEnabled = True
        Me.lstButtonGroups.Location = New System.Drawing.Point(9, 119)
        Me.lstButtonGroups.Name = "lstButtonGroups"
        Me.lstButtonGroups.Size = New System.Drawing.Size(412, 212)
        Me.lstButtonGroups.TabIndex = 3
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(6, 59)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(64, 13)
        Me.Label25.TabIndex = 2
        Me.Label25.Text = "Room Name"
        '
        'cboRoom
        '
        Me.cboRoom.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboRoom.FormattingEnabled = True
        Me.cboRoom.Location = New System.Drawing.Point(9, 75)
        Me.cboRoom.Name = "cboRoom"
        Me.cboRoom.Size = New System.Drawing.Size(190, 21)
        Me.cboRoom.TabIndex = 1
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(6, 25)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(366, 13)
        Me.Label24.TabIndex = 0
        Me.Label24.Text = "With this Option, selecting a Room changes the button group automatically"
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.rdo10)
        Me.GroupBox9.Controls.Add(Me.rdo5)
        Me.GroupBox9.Location = New System.Drawing.Point(20, 92)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(253, 74)
        Me.GroupBox9.TabIndex = 2
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "Quick Buttons (above the Tasks list)"
        '
        'rdo10
        '
        Me.rdo10.AutoSize = True
        Me.rdo10.Location = New System.Drawing.Point(16, 44)
        Me.rdo10.Name = "rdo10"
        Me.rdo10.Size = New System.Drawing.Size(138, 17)
        Me.rdo10.TabIndex = 1
        Me.rdo10.TabStop = True
        Me.rdo10.Text = "Show 10 (wider screen)"
        Me.rdo10.UseVisualStyleBackColor = True
        '
        'rdo5
        '
        Me.rdo5.AutoSize = True
        Me.rdo5.Location = New System.Drawing.Point(16, 21)
        Me.rdo5.Name = "rdo5"
        Me.rdo5.Size = New System.Drawing.Size(139, 17)
        Me.rdo5.TabIndex = 0
        Me.rdo5.TabStop = True
        Me.rdo5.Text = "Show 5 (smaller screen)"
        Me.rdo5.UseVisualStyleBackColor = True
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(17, 33)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(292, 13)
        Me.Label13.TabIndex = 1
        Me.Label13.Text = "When Applying macros with F1, default to this Macro Group"
        '
        'cboMacroGroups
        '
        Me.cboMacroGroups.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMacroGroups.FormattingEnabled = True
        Me.cboMacroGroups.Location = New System.Drawing.Point(20, 49)
        Me.cboMacroGroups.Name = "cboMacroGroups"
        Me.cboMacroGroups.Size = New System.Drawing.Size(212, 21)
        Me.cboMacroGroups.TabIndex = 0
        '
        'TabPage8
        '
        Me.TabPage8.Controls.Add(Me.GroupBox21)
        Me.TabPage8.Controls.Add(Me.btnEmailTest)
        Me.TabPage8.Controls.Add(Me.txtEmail3)
        Me.TabPage8.Controls.Add(Me.Label21)
        Me.TabPage8.Controls.Add(Me.txtEmail2)
        Me.TabPage8.Controls.Add(Me.Label20)
        Me.TabPage8.Controls.Add(Me.txtEmail1)
        Me.TabPage8.Location = New System.Drawing.Point(4, 22)
        Me.TabPage8.Name = "TabPage8"
        Me.TabPage8.Size = New System.Drawing.Size(1041, 407)
        Me.TabPage8.TabIndex = 7
        Me.TabPage8.Text = "Email"
        Me.TabPage8.UseVisualStyleBackColor = True
        '
        'GroupBox21
        '
        Me.GroupBox21.Controls.Add(Me.chkUseiScopeAccount)
        Me.GroupBox21.Controls.Add(Me.Label69)
        Me.GroupBox21.Controls.Add(Me.chkSSL)
        Me.GroupBox21.Controls.Add(Me.Label68)
        Me.GroupBox21.Controls.Add(Me.nSMTPPort)
        Me.GroupBox21.Controls.Add(Me.Label67)
        Me.GroupBox21.Controls.Add(Me.txtSMTPEmailPassword)
        Me.GroupBox21.Controls.Add(Me.Label66)
        Me.GroupBox21.Controls.Add(Me.txtSMTPEmailAddress)
        Me.GroupBox21.Controls.Add(Me.Label65)
        Me.GroupBox21.Controls.Add(Me.Label64)
        Me.GroupBox21.Controls.Add(Me.txtSMTPHost)
        Me.GroupBox21.Controls.Add(Me.rdoWeb)
        Me.GroupBox21.Controls.Add(Me.rdoClient)
        Me.GroupBox21.Location = New System.Drawing.Point(370, 34)
        Me.GroupBox21.Name = "GroupBox21"
        Me.GroupBox21.Size = New System.Drawing.Size(515, 289)
        Me.GroupBox21.TabIndex = 7
        Me.GroupBox21.TabStop = False
        '
        'chkUseiScopeAccount
        '
        Me.chkUseiScopeAccount.AutoSize = True
        Me.chkUseiScopeAccount.Location = New System.Drawing.Point(33, 249)
        Me.chkUseiScopeAccount.Name = "chkUseiScopeAccount"
        Me.chkUseiScopeAccount.Size = New System.Drawing.Size(202, 17)
        Me.chkUseiScopeAccount.TabIndex = 13
        Me.chkUseiScopeAccount.Text = "Use the iScope built in email account "
        Me.chkUseiScopeAccount.UseVisualStyleBackColor = True
        '
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.Location = New System.Drawing.Point(30, 193)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(59, 13)
        Me.Label69.TabIndex = 12
        Me.Label69.Text = "Enable SSL"
        '
        'chkSSL
        '
        Me.chkSSL.AutoSize = True
        Me.chkSSL.Location = New System.Drawing.Point(142, 193)
        Me.chkSSL.Name = "chkSSL"
        Me.chkSSL.Size = New System.Drawing.Size(15, 14)
        Me.chkSSL.TabIndex = 11
        Me.chkSSL.UseVisualStyleBackColor = True
        '
        'Label68
        '
        Me.Label68.AutoSize = True
        Me.Label68.Location = New System.Drawing.Point(28, 167)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(56, 13)
        Me.Label68.TabIndex = 10
        Me.Label68.Text = "SMTP Port"
        '
        'nSMTPPort
        '
        Me.nSMTPPort.Location = New System.Drawing.Point(142, 165)
        Me.nSMTPPort.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nSMTPPort.Name = "nSMTPPort"
        Me.nSMTPPort.Size = New System.Drawing.Size(57, 21)
        Me.nSMTPPort.TabIndex = 9
        Me.nSMTPPort.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nSMTPPort.Value = New Decimal(New Integer() {587, 0, 0, 0})
        '
        'Label67
        '
        Me.Label67.AutoSize = True
        Me.Label67.Location = New System.Drawing.Point(28, 140)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(78, 13)
        Me.Label67.TabIndex = 8
        Me.Label67.Text = "Your password"
        '
        'txtSMTPEmailPassword
        '
        Me.txtSMTPEmailPassword.Location = New System.Drawing.Point(142, 137)
        Me.txtSMTPEmailPassword.Name = "txtSMTPEmailPassword"
        Me.txtSMTPEmailPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtSMTPEmailPassword.Size = New System.Drawing.Size(153, 21)
        Me.txtSMTPEmailPassword.TabIndex = 7
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.Location = New System.Drawing.Point(28, 113)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(97, 13)
        Me.Label66.TabIndex = 6
        Me.Label66.Text = "Your email address"
        '
        'txtSMTPEmailAddress
        '
        Me.txtSMTPEmailAddress.Location = New System.Drawing.Point(142, 110)
        Me.txtSMTPEmailAddress.Name = "txtSMTPEmailAddress"
        Me.txtSMTPEmailAddress.Size = New System.Drawing.Size(153, 21)
        Me.txtSMTPEmailAddress.TabIndex = 5
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label65.Location = New System.Drawing.Point(301, 86)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(162, 13)
        Me.Label65.TabIndex = 4
        Me.Label65.Text = "For Gmail this is 'smtp.gmail.com'"
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.Location = New System.Drawing.Point(28, 86)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(58, 13)
        Me.Label64.TabIndex = 3
        Me.Label64.Text = "SMTP Host"
        '
        'txtSMTPHost
        '
        Me.txtSMTPHost.Location = New System.Drawing.Point(142, 83)
        Me.txtSMTPHost.Name = "txtSMTPHost"
        Me.txtSMTPHost.Size = New System.Drawing.Size(153, 21)
        Me.txtSMTPHost.TabIndex = 2
        '
        'rdoWeb
        '
        Me.rdoWeb.AutoSize = True
        Me.rdoWeb.Location = New System.Drawing.Point(28, 44)
        Me.rdoWeb.Name = "rdoWeb"
        Me.rdoWeb.Size = New System.Drawing.Size(258, 17)
        Me.rdoWeb.TabIndex = 1
        Me.rdoWeb.TabStop = True
        Me.rdoWeb.Text = "Send emails using the following web mail account"
        Me.rdoWeb.UseVisualStyleBackColor = True
        '
        'rdoClient
        '
        Me.rdoClient.AutoSize = True
        Me.rdoClient.Location = New System.Drawing.Point(28, 21)
        Me.rdoClient.Name = "rdoClient"
        Me.rdoClient.Size = New System.Drawing.Size(181, 17)
        Me.rdoClient.TabIndex = 0
        Me.rdoClient.TabStop = True
        Me.rdoClient.Text = "Send emails using my email client"
        Me.rdoClient.UseVisualStyleBackColor = True
        '
        'btnEmailTest
        '
        Me.btnEmailTest.Location = New System.Drawing.Point(100, 174)
        Me.btnEmailTest.Name = "btnEmailTest"
        Me.btnEmailTest.Size = New System.Drawing.Size(140, 23)
        Me.btnEmailTest.TabIndex = 6
        Me.btnEmailTest.Text = "Send Test Email"
        Me.btnEmailTest.UseVisualStyleBackColor = True
        '
        'txtEmail3
        '
        Me.txtEmail3.Location = New System.Drawing.Point(38, 127)
        Me.txtEmail3.MaxLength = 50
        Me.txtEmail3.Name = "txtEmail3"
        Me.txtEmail3.Size = New System.Drawing.Size(279, 21)
        Me.txtEmail3.TabIndex = 5
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(35, 84)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(45, 13)
        Me.Label21.TabIndex = 4
        Me.Label21.Text = "Copy to"
        '
        'txtEmail2
        '
        Me.txtEmail2.Location = New System.Drawing.Point(38, 100)
        Me.txtEmail2.MaxLength = 50
        Me.txtEmail2.Name = "txtEmail2"
        Me.txtEmail2.Size = New System.Drawing.Size(279, 21)
        Me.txtEmail2.TabIndex = 3
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(35, 34)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(181, 13)
        Me.Label20.TabIndex = 1
        Me.Label20.Text = "Send Estimates to this email address"
        '
        'txtEmail1
        '
        Me.txtEmail1.Location = New System.Drawing.Point(38, 50)
        Me.txtEmail1.MaxLength = 50
        Me.txtEmail1.Name = "txtEmail1"
        Me.txtEmail1.Size = New System.Drawing.Size(279, 21)
        Me.txtEmail1.TabIndex = 0
        '
        'TabPage9
        '
        Me.TabPage9.Controls.Add(Me.grpRandomPricing)
        Me.TabPage9.Controls.Add(Me.GroupBox12)
        Me.TabPage9.Controls.Add(Me.GroupBox10)
        Me.TabPage9.Location = New System.Drawing.Point(4, 22)
        Me.TabPage9.Name = "TabPage9"
        Me.TabPage9.Size = New System.Drawing.Size(1041, 407)
        Me.TabPage9.TabIndex = 8
        Me.TabPage9.Text = "Financials"
        Me.TabPage9.UseVisualStyleBackColor = True
        '
        'grpRandomPricing
        '
        Me.grpRandomPricing.Controls.Add(Me.rdoRandomLabor)
        Me.grpRandomPricing.Controls.Add(Me.rdoRandomMaterial)
        Me.grpRandomPricing.Controls.Add(Me.rdoRandomBoth)
        Me.grpRandomPricing.Controls.Add(Me.Label47)
        Me.grpRandomPricing.Controls.Add(Me.Label48)
        Me.grpRandomPricing.Controls.Add(Me.nRandomQtyMin)
        Me.grpRandomPricing.Controls.Add(Me.nRandomQtyMax)
        Me.grpRandomPricing.Controls.Add(Me.Label45)
        Me.grpRandomPricing.Controls.Add(Me.Label46)
        Me.grpRandomPricing.Controls.Add(Me.nRandomLaborMin)
        Me.grpRandomPricing.Controls.Add(Me.nRandomLaborMax)
        Me.grpRandomPricing.Controls.Add(Me.Label44)
        Me.grpRandomPricing.Controls.Add(Me.Label43)
        Me.grpRandomPricing.Controls.Add(Me.nRandomMaterialMin)
        Me.grpRandomPricing.Controls.Add(Me.nRandomMaterialMax)
        Me.grpRandomPricing.Location = New System.Drawing.Point(374, 177)
        Me.grpRandomPricing.Name = "grpRandomPricing"
        Me.grpRandomPricing.Size = New System.Drawing.Size(480, 209)
        Me.grpRandomPricing.TabIndex = 14
        Me.grpRandomPricing.TabStop = False
        Me.grpRandomPricing.Text = "Random Options "
        '
        'rdoRandomLabor
        '
        Me.rdoRandomLabor.AutoSize = True
        Me.rdoRandomLabor.Location = New System.Drawing.Point(20, 177)
        Me.rdoRandomLabor.Name = "rdoRandomLabor"
        Me.rdoRandomLabor.Size = New System.Drawing.Size(185, 17)
        Me.rdoRandomLabor.TabIndex = 14
        Me.rdoRandomLabor.TabStop = True
        Me.rdoRandomLabor.Text = "By default adjust only Labor Cost"
        Me.rdoRandomLabor.UseVisualStyleBackColor = True
        '
        'rdoRandomMaterial
        '
        Me.rdoRandomMaterial.AutoSize = True
        Me.rdoRandomMaterial.Location = New System.Drawing.Point(20, 154)
        Me.rdoRandomMaterial.Name = "rdoRandomMaterial"
        Me.rdoRandomMaterial.Size = New System.Drawing.Size(196, 17)
        Me.rdoRandomMaterial.TabIndex = 13
        Me.rdoRandomMaterial.TabStop = True
        Me.rdoRandomMaterial.Text = "By default adjust only Material Cost"
        Me.rdoRandomMaterial.UseVisualStyleBackColor = True
        '
        'rdoRandomBoth
        '
        Me.rdoRandomBoth.AutoSize = True
        Me.rdoRandomBoth.Location = New System.Drawing.Point(20, 131)
        Me.rdoRandomBoth.Name = "rdoRandomBoth"
        Me.rdoRandomBoth.Size = New System.Drawing.Size(254, 17)
        Me.rdoRandomBoth.TabIndex = 12
        Me.rdoRandomBoth.TabStop = True
        Me.rdoRandomBoth.Text = "By default adjust both Material and Labor Costs"
        Me.rdoRandomBoth.UseVisualStyleBackColor = True
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Location = New System.Drawing.Point(291, 36)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(28, 13)
        Me.Label47.TabIndex = 11
        Me.Label47.Text = "and "
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Location = New System.Drawing.Point(18, 36)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(145, 13)
        Me.Label48.TabIndex = 10
        Me.Label48.Text = "Adjust Qty by a % between "
        '
        'nRandomQtyMin
        '
        Me.nRandomQtyMin.DecimalPlaces = 2
        Me.nRandomQtyMin.Location = New System.Drawing.Point(219, 28)
        Me.nRandomQtyMin.Minimum = New Decimal(New Integer() {100, 0, 0, -2147483648})
        Me.nRandomQtyMin.Name = "nRandomQtyMin"
        Me.nRandomQtyMin.Size = New System.Drawing.Size(66, 21)
        Me.nRandomQtyMin.TabIndex = 9
        Me.nRandomQtyMin.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'nRandomQtyMax
        '
        Me.nRandomQtyMax.DecimalPlaces = 2
        Me.nRandomQtyMax.Location = New System.Drawing.Point(321, 28)
        Me.nRandomQtyMax.Minimum = New Decimal(New Integer() {100, 0, 0, -2147483648})
        Me.nRandomQtyMax.Name = "nRandomQtyMax"
        Me.nRandomQtyMax.Size = New System.Drawing.Size(66, 21)
        Me.nRandomQtyMax.TabIndex = 8
        Me.nRandomQtyMax.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(290, 89)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(28, 13)
        Me.Label45.TabIndex = 7
        Me.Label45.Text = "and "
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Location = New System.Drawing.Point(17, 89)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(179, 13)
        Me.Label46.TabIndex = 6
        Me.Label46.Text = "Adjust Labor Cost by a % between "
        '
        'nRandomLaborMin
        '
        Me.nRandomLaborMin.DecimalPlaces = 2
        Me.nRandomLaborMin.Location = New System.Drawing.Point(218, 84)
        Me.nRandomLaborMin.Minimum = New Decimal(New Integer() {100, 0, 0, -2147483648})
        Me.nRandomLaborMin.Name = "nRandomLaborMin"
        Me.nRandomLaborMin.Size = New System.Drawing.Size(66, 21)
        Me.nRandomLaborMin.TabIndex = 5
        Me.nRandomLaborMin.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'nRandomLaborMax
        '
        Me.nRandomLaborMax.DecimalPlaces = 2
        Me.nRandomLaborMax.Location = New System.Drawing.Point(320, 84)
        Me.nRandomLaborMax.Minimum = New Decimal(New Integer() {100, 0, 0, -2147483648})
        Me.nRandomLaborMax.Name = "nRandomLaborMax"
        Me.nRandomLaborMax.Size = New System.Drawing.Size(66, 21)
        Me.nRandomLaborMax.TabIndex = 4
        Me.nRandomLaborMax.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(291, 63)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(28, 13)
        Me.Label44.TabIndex = 3
        Me.Label44.Text = "and "
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(18, 63)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(195, 13)
        Me.Label43.TabIndex = 2
        Me.Label43.Text = "Adjust Materials Cost by a % between "
        '
        'nRandomMaterialMin
        '
        Me.nRandomMaterialMin.DecimalPlaces = 2
        Me.nRandomMaterialMin.Location = New System.Drawing.Point(219, 55)
        Me.nRandomMaterialMin.Minimum = New Decimal(New Integer() {100, 0, 0, -2147483648})
        Me.nRandomMaterialMin.Name = "nRandomMaterialMin"
        Me.nRandomMaterialMin.Size = New System.Drawing.Size(66, 21)
        Me.nRandomMaterialMin.TabIndex = 1
        Me.nRandomMaterialMin.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'nRandomMaterialMax
        '
        Me.nRandomMaterialMax.DecimalPlaces = 2
        Me.nRandomMaterialMax.Location = New System.Drawing.Point(321, 55)
        Me.nRandomMaterialMax.Minimum = New Decimal(New Integer() {100, 0, 0, -2147483648})
        Me.nRandomMaterialMax.Name = "nRandomMaterialMax"
        Me.nRandomMaterialMax.Size = New System.Drawing.Size(66, 21)
        Me.nRandomMaterialMax.TabIndex = 0
        Me.nRandomMaterialMax.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'GroupBox12
        '
        Me.GroupBox12.Controls.Add(Me.Label30)
        Me.GroupBox12.Controls.Add(Me.Label28)
        Me.GroupBox12.Controls.Add(Me.chkSalesTaxApplyBoth)
        Me.GroupBox12.Controls.Add(Me.txtProfit)
        Me.GroupBox12.Controls.Add(Me.txtOverhead)
        Me.GroupBox12.Controls.Add(Me.Label26)
        Me.GroupBox12.Controls.Add(Me.Label29)
        Me.GroupBox12.Controls.Add(Me.Label27)
        Me.GroupBox12.Controls.Add(Me.txtSalesTax)
        Me.GroupBox12.Controls.Add(Me.chkSalesTaxPlus)
        Me.GroupBox12.Controls.Add(Me.chkCumulative)
        Me.GroupBox12.Location = New System.Drawing.Point(3, 25)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Size = New System.Drawing.Size(327, 361)
        Me.GroupBox12.TabIndex = 13
        Me.GroupBox12.TabStop = False
        '
        'Label30
        '
        Me.Label30.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.Location = New System.Drawing.Point(6, 317)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(315, 29)
        Me.Label30.TabIndex = 13
        Me.Label30.Text = "These are default values applied automatically to new estimates; they can be over" & _
            "-ridden for each Estimate"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.Location = New System.Drawing.Point(6, 17)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(104, 13)
        Me.Label28.TabIndex = 5
        Me.Label28.Text = "In New Estimates"
        '
        'chkSalesTaxApplyBoth
        '
        Me.chkSalesTaxApplyBoth.AutoSize = True
        Me.chkSalesTaxApplyBoth.Location = New System.Drawing.Point(9, 254)
        Me.chkSalesTaxApplyBoth.Name = "chkSalesTaxApplyBoth"
        Me.chkSalesTaxApplyBoth.Size = New System.Drawing.Size(218, 17)
        Me.chkSalesTaxApplyBoth.TabIndex = 12
        Me.chkSalesTaxApplyBoth.Text = "By default, apply to Materials and Labor"
        Me.chkSalesTaxApplyBoth.UseVisualStyleBackColor = True
        '
        'txtProfit
        '
        Me.txtProfit.Location = New System.Drawing.Point(9, 106)
        Me.txtProfit.Name = "txtProfit"
        Me.txtProfit.Size = New System.Drawing.Size(51, 21)
        Me.txtProfit.TabIndex = 2
        Me.txtProfit.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtOverhead
        '
        Me.txtOverhead.Location = New System.Drawing.Point(9, 59)
        Me.txtOverhead.Name = "txtOverhead"
        Me.txtOverhead.Size = New System.Drawing.Size(51, 21)
        Me.txtOverhead.TabIndex = 0
        Me.txtOverhead.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(6, 43)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(153, 13)
        Me.Label26.TabIndex = 1
        Me.Label26.Text = "Default Value for Overhead %"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(6, 194)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(105, 13)
        Me.Label29.TabIndex = 9
        Me.Label29.Text = "Default Sales Tax %"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(6, 90)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(131, 13)
        Me.Label27.TabIndex = 3
        Me.Label27.Text = "Default Value for Profit %"
        '
        'txtSalesTax
        '
        Me.txtSalesTax.Location = New System.Drawing.Point(9, 210)
        Me.txtSalesTax.Name = "txtSalesTax"
        Me.txtSalesTax.Size = New System.Drawing.Size(64, 21)
        Me.txtSalesTax.TabIndex = 8
        Me.txtSalesTax.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'chkSalesTaxPlus
        '
        Me.chkSalesTaxPlus.AutoSize = True
        Me.chkSalesTaxPlus.Location = New System.Drawing.Point(9, 277)
        Me.chkSalesTaxPlus.Name = "chkSalesTaxPlus"
        Me.chkSalesTaxPlus.Size = New System.Drawing.Size(297, 17)
        Me.chkSalesTaxPlus.TabIndex = 7
        Me.chkSalesTaxPlus.Text = "By default, add Overhead and Profit on top of Sales Tax"
        Me.chkSalesTaxPlus.UseVisualStyleBackColor = True
        '
        'chkCumulative
        '
        Me.chkCumulative.AutoSize = True
        Me.chkCumulative.Location = New System.Drawing.Point(9, 133)
        Me.chkCumulative.Name = "chkCumulative"
        Me.chkCumulative.Size = New System.Drawing.Size(160, 17)
        Me.chkCumulative.TabIndex = 4
        Me.chkCumulative.Text = "Make Cumulative by Default"
        Me.chkCumulative.UseVisualStyleBackColor = True
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.rdoDepBoth)
        Me.GroupBox10.Controls.Add(Me.rdoDepMaterialOnly)
        Me.GroupBox10.Controls.Add(Me.rdoDepNone)
        Me.GroupBox10.Controls.Add(Me.chkDepOverheadProfit)
        Me.GroupBox10.Location = New System.Drawing.Point(374, 25)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(480, 135)
        Me.GroupBox10.TabIndex = 11
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "Depreciation "
        '
        'rdoDepBoth
        '
        Me.rdoDepBoth.AutoSize = True
        Me.rdoDepBoth.Location = New System.Drawing.Point(17, 66)
        Me.rdoDepBoth.Name = "rdoDepBoth"
        Me.rdoDepBoth.Size = New System.Drawing.Size(199, 17)
        Me.rdoDepBoth.TabIndex = 4
        Me.rdoDepBoth.TabStop = True
        Me.rdoDepBoth.Text = "Depreciate Both Materials and Labor"
        Me.rdoDepBoth.UseVisualStyleBackColor = True
        '
        'rdoDepMaterialOnly
        '
        Me.rdoDepMaterialOnly.AutoSize = True
        Me.rdoDepMaterialOnly.Location = New System.Drawing.Point(17, 43)
        Me.rdoDepMaterialOnly.Name = "rdoDepMaterialOnly"
        Me.rdoDepMaterialOnly.Size = New System.Drawing.Size(148, 17)
        Me.rdoDepMaterialOnly.TabIndex = 3
        Me.rdoDepMaterialOnly.TabStop = True
        Me.rdoDepMaterialOnly.Text = "Depreciate Materials Only"
        Me.rdoDepMaterialOnly.UseVisualStyleBackColor = True
        '
        'rdoDepNone
        '
        Me.rdoDepNone.AutoSize = True
        Me.rdoDepNone.Location = New System.Drawing.Point(17, 20)
        Me.rdoDepNone.Name = "rdoDepNone"
        Me.rdoDepNone.Size = New System.Drawing.Size(140, 17)
        Me.rdoDepNone.TabIndex = 2
        Me.rdoDepNone.TabStop = True
        Me.rdoDepNone.Text = "Do not use Depreciation"
        Me.rdoDepNone.UseVisualStyleBackColor = True
        '
        'chkDepOverheadProfit
        '
        Me.chkDepOverheadProfit.AutoSize = True
        Me.chkDepOverheadProfit.Location = New System.Drawing.Point(17, 106)
        Me.chkDepOverheadProfit.Name = "chkDepOverheadProfit"
        Me.chkDepOverheadProfit.Size = New System.Drawing.Size(230, 17)
        Me.chkDepOverheadProfit.TabIndex = 10
        Me.chkDepOverheadProfit.Text = "Apply Depreciation to Overhead and Profit"
        Me.chkDepOverheadProfit.UseVisualStyleBackColor = True
        '
        'TabPage6
        '
        Me.TabPage6.Controls.Add(Me.GroupBox22)
        Me.TabPage6.Controls.Add(Me.chkReportShowCosts)
        Me.TabPage6.Controls.Add(Me.GroupBox14)
        Me.TabPage6.Controls.Add(Me.GroupBox13)
        Me.TabPage6.Controls.Add(Me.chkMeasurements)
        Me.TabPage6.Controls.Add(Me.Label31)
        Me.TabPage6.Controls.Add(Me.cboPicturesPerPage)
        Me.TabPage6.Controls.Add(Me.chkPrintLineNumbers)
        Me.TabPage6.Controls.Add(Me.chkCodeSummary)
        Me.TabPage6.Controls.Add(Me.chkSectionSummary)
        Me.TabPage6.Controls.Add(Me.chkSingleCost)
        Me.TabPage6.Location = New System.Drawing.Point(4, 22)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Size = New System.Drawing.Size(1041, 407)
        Me.TabPage6.TabIndex = 9
        Me.TabPage6.Text = "Reports"
        Me.TabPage6.UseVisualStyleBackColor = True
        '
        'GroupBox22
        '
        Me.GroupBox22.Controls.Add(Me.lstCustomerNameLabels)
        Me.GroupBox22.Controls.Add(Me.btnRemoveCustomerNameLabel)
        Me.GroupBox22.Controls.Add(Me.btnAddCustomerNameLabel)
        Me.GroupBox22.Location = New System.Drawing.Point(712, 15)
        Me.GroupBox22.Name = "GroupBox22"
        Me.GroupBox22.Size = New System.Drawing.Size(295, 151)
        Me.GroupBox22.TabIndex = 15
        Me.GroupBox22.TabStop = False
        Me.GroupBox22.Text = "Options for 'Customer Name' title on reports "
        '
        'lstCustomerNameLabels
        '
        Me.lstCustomerNameLabels.FormattingEnabled = True
        Me.lstCustomerNameLabels.Location = New System.Drawing.Point(7, 20)
        Me.lstCustomerNameLabels.Name = "lstCustomerNameLabels"
        Me.lstCustomerNameLabels.Size = New System.Drawing.Size(191, 121)
        Me.lstCustomerNameLabels.TabIndex = 5
        '
        'btnRemoveCustomerNameLabel
        '
        Me.btnRemoveCustomerNameLabel.Image = Global.iScopeWebService.My.Resources.Resources.delete
        Me.btnRemoveCustomerNameLabel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnRemoveCustomerNameLabel.Location = New System.Drawing.Point(204, 69)
        Me.btnRemoveCustomerNameLabel.Name = "btnRemoveCustomerNameLabel"
        Me.btnRemoveCustomerNameLabel.Size = New System.Drawing.Size(75, 23)
        Me.btnRemoveCustomerNameLabel.TabIndex = 4
        Me.btnRemoveCustomerNameLabel.Text = "Remove"
        Me.btnRemoveCustomerNameLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnRemoveCustomerNameLabel.UseVisualStyleBackColor = True
        '
        'btnAddCustomerNameLabel
        '
        Me.btnAddCustomerNameLabel.Image = Global.iScopeWebService.My.Resources.Resources.add
        Me.btnAddCustomerNameLabel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAddCustomerNameLabel.Location = New System.Drawing.Point(204, 29)
        Me.btnAddCustomerNameLabel.Name = "btnAddCustomerNameLabel"
        Me.btnAddCustomerNameLabel.Size = New System.Drawing.Size(75, 23)
        Me.btnAddCustomerNameLabel.TabIndex = 3
        Me.btnAddCustomerNameLabel.Text = "Add"
        Me.btnAddCustomerNameLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnAddCustomerNameLabel.UseVisualStyleBackColor = True
        '
        'chkReportShowCosts
        '
        Me.chkReportShowCosts.AutoSize = True
        Me.chkReportShowCosts.Location = New System.Drawing.Point(34, 25)
        Me.chkReportShowCosts.Name = "chkReportShowCosts"
        Me.chkReportShowCosts.Size = New System.Drawing.Size(160, 17)
        Me.chkReportShowCosts.TabIndex = 12
        Me.chkReportShowCosts.Text = "Include Costs in  the Report"
        Me.chkReportShowCosts.UseVisualStyleBackColor = True
        '
        'GroupBox14
        '
        Me.GroupBox14.Controls.Add(Me.btnRemoveNoMeasurementRoom)
        Me.GroupBox14.Controls.Add(Me.btnAddNoMeasurementRoom)
        Me.GroupBox14.Controls.Add(Me.lstRooms)
        Me.GroupBox14.Location = New System.Drawing.Point(34, 220)
        Me.GroupBox14.Name = "GroupBox14"
        Me.GroupBox14.Size = New System.Drawing.Size(364, 171)
        Me.GroupBox14.TabIndex = 11
        Me.GroupBox14.TabStop = False
        Me.GroupBox14.Text = "Room Names that by default do not show Measurements on the report"
        '
        'btnRemoveNoMeasurementRoom
        '
        Me.btnRemoveNoMeasurementRoom.Image = Global.iScopeWebService.My.Resources.Resources.delete
        Me.btnRemoveNoMeasurementRoom.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnRemoveNoMeasurementRoom.Location = New System.Drawing.Point(248, 74)
        Me.btnRemoveNoMeasurementRoom.Name = "btnRemoveNoMeasurementRoom"
        Me.btnRemoveNoMeasurementRoom.Size = New System.Drawing.Size(75, 23)
        Me.btnRemoveNoMeasurementRoom.TabIndex = 2
        Me.btnRemoveNoMeasurementRoom.Text = "Remove"
        Me.btnRemoveNoMeasurementRoom.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnRemoveNoMeasurementRoom.UseVisualStyleBackColor = True
        '
        'btnAddNoMeasurementRoom
        '
        Me.btnAddNoMeasurementRoom.Image = Global.iScopeWebService.My.Resources.Resources.add
        Me.btnAddNoMeasurementRoom.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAddNoMeasurementRoom.Location = New System.Drawing.Point(248, 34)
        Me.btnAddNoMeasurementRoom.Name = "btnAddNoMeasurementRoom"
        Me.btnAddNoMeasurementRoom.Size = New System.Drawing.Size(75, 23)
        Me.btnAddNoMeasurementRoom.TabIndex = 1
        Me.btnAddNoMeasurementRoom.Text = "Add"
        Me.btnAddNoMeasurementRoom.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnAddNoMeasurementRoom.UseVisualStyleBackColor = True
        '
        'lstRooms
        '
        Me.lstRooms.FormattingEnabled = True
        Me.lstRooms.Location = New System.Drawing.Point(11, 21)
        Me.lstRooms.Name = "lstRooms"
        Me.lstRooms.Size = New System.Drawing.Size(229, 134)
        Me.lstRooms.TabIndex = 0
        '
        'GroupBox13
        '
        Me.GroupBox13.Controls.Add(Me.btnEditPDFLocation)
        Me.GroupBox13.Controls.Add(Me.Label37)
        Me.GroupBox13.Controls.Add(Me.txtPDFFolder)
        Me.GroupBox13.Location = New System.Drawing.Point(420, 15)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Size = New System.Drawing.Size(251, 151)
        Me.GroupBox13.TabIndex = 7
        Me.GroupBox13.TabStop = False
        Me.GroupBox13.Text = "PDF Location"
        '
        'btnEditPDFLocation
        '
        Me.btnEditPDFLocation.Location = New System.Drawing.Point(19, 119)
        Me.btnEditPDFLocation.Name = "btnEditPDFLocation"
        Me.btnEditPDFLocation.Size = New System.Drawing.Size(148, 23)
        Me.btnEditPDFLocation.TabIndex = 2
        Me.btnEditPDFLocation.Text = "Change PDF Save Folder"
        Me.btnEditPDFLocation.UseVisualStyleBackColor = True
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(19, 28)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(137, 13)
        Me.Label37.TabIndex = 1
        Me.Label37.Text = "PDF files will be saved here"
        '
        'txtPDFFolder
        '
        Me.txtPDFFolder.Enabled = False
        Me.txtPDFFolder.Location = New System.Drawing.Point(19, 47)
        Me.txtPDFFolder.Multiline = True
        Me.txtPDFFolder.Name = "txtPDFFolder"
        Me.txtPDFFolder.Size = New System.Drawing.Size(209, 68)
        Me.txtPDFFolder.TabIndex = 0
        '
        'chkMeasurements
        '
        Me.chkMeasurements.AutoSize = True
        Me.chkMeasurements.Location = New System.Drawing.Point(34, 117)
        Me.chkMeasurements.Name = "chkMeasurements"
        Me.chkMeasurements.Size = New System.Drawing.Size(340, 17)
        Me.chkMeasurements.TabIndex = 6
        Me.chkMeasurements.Text = "Include Room Square Footage and Linear Footage measurements"
        Me.chkMeasurements.UseVisualStyleBackColor = True
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(33, 167)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(116, 13)
        Me.Label31.TabIndex = 5
        Me.Label31.Text = "Print Pictures Per Page"
        '
        'cboPicturesPerPage
        '
        Me.cboPicturesPerPage.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPicturesPerPage.FormattingEnabled = True
        Me.cboPicturesPerPage.Items.AddRange(New Object() {"None (do not print pictures)", "One picture per page", "Two pictures per page", "Three pictures per page"})
        Me.cboPicturesPerPage.Location = New System.Drawing.Point(34, 183)
        Me.cboPicturesPerPage.Name = "cboPicturesPerPage"
        Me.cboPicturesPerPage.Size = New System.Drawing.Size(191, 21)
        Me.cboPicturesPerPage.TabIndex = 4
        '
        'chkPrintLineNumbers
        '
        Me.chkPrintLineNumbers.AutoSize = True
        Me.chkPrintLineNumbers.Location = New System.Drawing.Point(34, 140)
        Me.chkPrintLineNumbers.Name = "chkPrintLineNumbers"
        Me.chkPrintLineNumbers.Size = New System.Drawing.Size(115, 17)
        Me.chkPrintLineNumbers.TabIndex = 3
        Me.chkPrintLineNumbers.Text = "Print Line Numbers"
        Me.chkPrintLineNumbers.UseVisualStyleBackColor = True
        '
        'chkCodeSummary
        '
        Me.chkCodeSummary.AutoSize = True
        Me.chkCodeSummary.Location = New System.Drawing.Point(34, 94)
        Me.chkCodeSummary.Name = "chkCodeSummary"
        Me.chkCodeSummary.Size = New System.Drawing.Size(150, 17)
        Me.chkCodeSummary.TabIndex = 2
        Me.chkCodeSummary.Text = "Print Code Summary page"
        Me.chkCodeSummary.UseVisualStyleBackColor = True
        '
        'chkSectionSummary
        '
        Me.chkSectionSummary.AutoSize = True
        Me.chkSectionSummary.Location = New System.Drawing.Point(34, 71)
        Me.chkSectionSummary.Name = "chkSectionSummary"
        Me.chkSectionSummary.Size = New System.Drawing.Size(165, 17)
        Me.chkSectionSummary.TabIndex = 1
        Me.chkSectionSummary.Text = "Print Sections Summary page"
        Me.chkSectionSummary.UseVisualStyleBackColor = True
        '
        'chkSingleCost
        '
        Me.chkSingleCost.AutoSize = True
        Me.chkSingleCost.Location = New System.Drawing.Point(34, 48)
        Me.chkSingleCost.Name = "chkSingleCost"
        Me.chkSingleCost.Size = New System.Drawing.Size(271, 17)
        Me.chkSingleCost.TabIndex = 0
        Me.chkSingleCost.Text = "Print Material and Labor Costs as separate columns"
        Me.chkSingleCost.UseVisualStyleBackColor = True
        '
        'TabPage10
        '
        Me.TabPage10.Controls.Add(Me.grpAutoShrink)
        Me.TabPage10.Controls.Add(Me.GroupBox5)
        Me.TabPage10.Controls.Add(Me.Label40)
        Me.TabPage10.Location = New System.Drawing.Point(4, 22)
        Me.TabPage10.Name = "TabPage10"
        Me.TabPage10.Size = New System.Drawing.Size(1041, 407)
        Me.TabPage10.TabIndex = 10
        Me.TabPage10.Text = "Pictures"
        Me.TabPage10.UseVisualStyleBackColor = True
        '
        'grpAutoShrink
        '
        Me.grpAutoShrink.Controls.Add(Me.lblShrink)
        Me.grpAutoShrink.Controls.Add(Me.Label42)
        Me.grpAutoShrink.Controls.Add(Me.tbarShrink)
        Me.grpAutoShrink.Controls.Add(Me.Label41)
        Me.grpAutoShrink.Location = New System.Drawing.Point(58, 199)
        Me.grpAutoShrink.Name = "grpAutoShrink"
        Me.grpAutoShrink.Size = New System.Drawing.Size(523, 93)
        Me.grpAutoShrink.TabIndex = 8
        Me.grpAutoShrink.TabStop = False
        '
        'lblShrink
        '
        Me.lblShrink.Location = New System.Drawing.Point(171, 68)
        Me.lblShrink.Name = "lblShrink"
        Me.lblShrink.Size = New System.Drawing.Size(186, 19)
        Me.lblShrink.TabIndex = 4
        Me.lblShrink.Text = "Shrink files to less than xxx KB"
        Me.lblShrink.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.Location = New System.Drawing.Point(387, 28)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(67, 26)
        Me.Label42.TabIndex = 7
        Me.Label42.Text = "Most Shrink" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Least quality"
        '
        'tbarShrink
        '
        Me.tbarShrink.Location = New System.Drawing.Point(171, 20)
        Me.tbarShrink.Maximum = 500
        Me.tbarShrink.Minimum = 50
        Me.tbarShrink.Name = "tbarShrink"
        Me.tbarShrink.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.tbarShrink.Size = New System.Drawing.Size(186, 45)
        Me.tbarShrink.SmallChange = 100
        Me.tbarShrink.TabIndex = 2
        Me.tbarShrink.TickFrequency = 100
        Me.tbarShrink.Value = 50
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.Location = New System.Drawing.Point(21, 28)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(110, 26)
        Me.Label41.TabIndex = 6
        Me.Label41.Text = "Least Shrink" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Retain highest quality"
        Me.Label41.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.rdoNoShrink)
        Me.GroupBox5.Controls.Add(Me.rdoShrink)
        Me.GroupBox5.Location = New System.Drawing.Point(58, 102)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(523, 81)
        Me.GroupBox5.TabIndex = 3
        Me.GroupBox5.TabStop = False
        '
        'rdoNoShrink
        '
        Me.rdoNoShrink.AutoSize = True
        Me.rdoNoShrink.Location = New System.Drawing.Point(18, 43)
        Me.rdoNoShrink.Name = "rdoNoShrink"
        Me.rdoNoShrink.Size = New System.Drawing.Size(202, 17)
        Me.rdoNoShrink.TabIndex = 1
        Me.rdoNoShrink.TabStop = True
        Me.rdoNoShrink.Text = "I prefer to shrink pictures individually"
        Me.rdoNoShrink.UseVisualStyleBackColor = True
        '
        'rdoShrink
        '
        Me.rdoShrink.AutoSize = True
        Me.rdoShrink.Location = New System.Drawing.Point(18, 20)
        Me.rdoShrink.Name = "rdoShrink"
        Me.rdoShrink.Size = New System.Drawing.Size(178, 17)
        Me.rdoShrink.TabIndex = 0
        Me.rdoShrink.TabStop = True
        Me.rdoShrink.Text = "Shrink my pictures automatically"
        Me.rdoShrink.UseVisualStyleBackColor = True
        '
        'Label40
        '
        Me.Label40.Location = New System.Drawing.Point(55, 17)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(579, 82)
        Me.Label40.TabIndex = 2
        Me.Label40.Text = resources.GetString("Label40.Text")
        '
        'TabPage11
        '
        Me.TabPage11.Controls.Add(Me.Label7)
        Me.TabPage11.Controls.Add(Me.lstColumns)
        Me.TabPage11.Location = New System.Drawing.Point(4, 22)
        Me.TabPage11.Name = "TabPage11"
        Me.TabPage11.Size = New System.Drawing.Size(1041, 407)
        Me.TabPage11.TabIndex = 11
        Me.TabPage11.Text = "Tasks List"
        Me.TabPage11.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(29, 11)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(511, 93)
        Me.Label7.TabIndex = 1
        Me.Label7.Text = resources.GetString("Label7.Text")
        '
        'lstColumns
        '
        Me.lstColumns.CheckOnClick = True
        Me.lstColumns.FormattingEnabled = True
        Me.lstColumns.Location = New System.Drawing.Point(32, 119)
        Me.lstColumns.Name = "lstColumns"
        Me.lstColumns.Size = New System.Drawing.Size(231, 276)
        Me.lstColumns.TabIndex = 0
        '
        'TabPage13
        '
        Me.TabPage13.Controls.Add(Me.GroupBox19)
        Me.TabPage13.Controls.Add(Me.GroupBox17)
        Me.TabPage13.Location = New System.Drawing.Point(4, 22)
        Me.TabPage13.Name = "TabPage13"
        Me.TabPage13.Size = New System.Drawing.Size(1041, 407)
        Me.TabPage13.TabIndex = 13
        Me.TabPage13.Text = "Backups"
        Me.TabPage13.UseVisualStyleBackColor = True
        '
        'GroupBox19
        '
        Me.GroupBox19.Controls.Add(Me.nBackup)
        Me.GroupBox19.Controls.Add(Me.chkBackup)
        Me.GroupBox19.Controls.Add(Me.Label61)
        Me.GroupBox19.Location = New System.Drawing.Point(16, 21)
        Me.GroupBox19.Name = "GroupBox19"
        Me.GroupBox19.Size = New System.Drawing.Size(352, 95)
        Me.GroupBox19.TabIndex = 4
        Me.GroupBox19.TabStop = False
        Me.GroupBox19.Text = "GroupBox19"
        '
        'nBackup
        '
        Me.nBackup.Location = New System.Drawing.Point(195, 49)
        Me.nBackup.Maximum = New Decimal(New Integer() {60, 0, 0, 0})
        Me.nBackup.Name = "nBackup"
        Me.nBackup.Size = New System.Drawing.Size(50, 21)
        Me.nBackup.TabIndex = 2
        Me.nBackup.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'chkBackup
        '
        Me.chkBackup.AutoSize = True
        Me.chkBackup.Location = New System.Drawing.Point(18, 28)
        Me.chkBackup.Name = "chkBackup"
        Me.chkBackup.Size = New System.Drawing.Size(185, 17)
        Me.chkBackup.TabIndex = 1
        Me.chkBackup.Text = "Auto Backup my current estimate"
        Me.chkBackup.UseVisualStyleBackColor = True
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Location = New System.Drawing.Point(15, 51)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(152, 13)
        Me.Label61.TabIndex = 0
        Me.Label61.Text = "Minutes between each backup"
        '
        'GroupBox17
        '
        Me.GroupBox17.Controls.Add(Me.Label22)
        Me.GroupBox17.Controls.Add(Me.Label23)
        Me.GroupBox17.Controls.Add(Me.chkAutoBackup)
        Me.GroupBox17.Location = New System.Drawing.Point(415, 21)
        Me.GroupBox17.Name = "GroupBox17"
        Me.GroupBox17.Size = New System.Drawing.Size(407, 173)
        Me.GroupBox17.TabIndex = 3
        Me.GroupBox17.TabStop = False
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(17, 35)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(260, 13)
        Me.Label22.TabIndex = 1
        Me.Label22.Text = "This feature is available to licensed iScope users only"
        '
        'Label23
        '
        Me.Label23.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(17, 103)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(320, 36)
        Me.Label23.TabIndex = 2
        Me.Label23.Text = "Your first backup may take a few minutes to complete. Subsequent cloud backups wi" & _
            "ll be quicker."
        '
        'chkAutoBackup
        '
        Me.chkAutoBackup.AutoSize = True
        Me.chkAutoBackup.Location = New System.Drawing.Point(20, 68)
        Me.chkAutoBackup.Name = "chkAutoBackup"
        Me.chkAutoBackup.Size = New System.Drawing.Size(226, 17)
        Me.chkAutoBackup.TabIndex = 0
        Me.chkAutoBackup.Text = "Backup to the cloud when iScope is closed"
        Me.chkAutoBackup.UseVisualStyleBackColor = True
        '
        'TabPage14
        '
        Me.TabPage14.Controls.Add(Me.GroupBox18)
        Me.TabPage14.Controls.Add(Me.Label59)
        Me.TabPage14.Location = New System.Drawing.Point(4, 22)
        Me.TabPage14.Name = "TabPage14"
        Me.TabPage14.Size = New System.Drawing.Size(1041, 407)
        Me.TabPage14.TabIndex = 14
        Me.TabPage14.Text = "Data Sharing"
        Me.TabPage14.UseVisualStyleBackColor = True
        '
        'GroupBox18
        '
        Me.GroupBox18.Controls.Add(Me.lblSharingStatus)
        Me.GroupBox18.Controls.Add(Me.btnShopSharing)
        Me.GroupBox18.Controls.Add(Me.btnCancel)
        Me.GroupBox18.Controls.Add(Me.Label62)
        Me.GroupBox18.Controls.Add(Me.prgUpload)
        Me.GroupBox18.Controls.Add(Me.btnUpload)
        Me.GroupBox18.Controls.Add(Me.Label60)
        Me.GroupBox18.Location = New System.Drawing.Point(16, 91)
        Me.GroupBox18.Name = "GroupBox18"
        Me.GroupBox18.Size = New System.Drawing.Size(505, 260)
        Me.GroupBox18.TabIndex = 3
        Me.GroupBox18.TabStop = False
        Me.GroupBox18.Text = "Upload Statistics"
        '
        'lblSharingStatus
        '
        Me.lblSharingStatus.AutoSize = True
        Me.lblSharingStatus.Location = New System.Drawing.Point(402, 236)
        Me.lblSharingStatus.Name = "lblSharingStatus"
        Me.lblSharingStatus.Size = New System.Drawing.Size(97, 13)
        Me.lblSharingStatus.TabIndex = 6
        Me.lblSharingStatus.Text = "Data Sharing is ON"
        '
        'btnShopSharing
        '
        Me.btnShopSharing.Location = New System.Drawing.Point(6, 231)
        Me.btnShopSharing.Name = "btnShopSharing"
        Me.btnShopSharing.Size = New System.Drawing.Size(169, 23)
        Me.btnShopSharing.TabIndex = 5
        Me.btnShopSharing.Text = "Stop Sharing my statistics"
        Me.btnShopSharing.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(209, 165)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 4
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.Location = New System.Drawing.Point(110, 125)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(41, 13)
        Me.Label62.TabIndex = 3
        Me.Label62.Text = "Project"
        '
        'prgUpload
        '
        Me.prgUpload.Location = New System.Drawing.Point(110, 144)
        Me.prgUpload.Name = "prgUpload"
        Me.prgUpload.Size = New System.Drawing.Size(259, 10)
        Me.prgUpload.TabIndex = 2
        '
        'btnUpload
        '
        Me.btnUpload.Location = New System.Drawing.Point(55, 70)
        Me.btnUpload.Name = "btnUpload"
        Me.btnUpload.Size = New System.Drawing.Size(388, 41)
        Me.btnUpload.TabIndex = 1
        Me.btnUpload.Text = "Share ""Search my Estimates"" and ""Price List Palette"" statistics with the iScope co" & _
            "mmunity"
        Me.btnUpload.UseVisualStyleBackColor = True
        '
        'Label60
        '
        Me.Label60.Location = New System.Drawing.Point(22, 25)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(438, 52)
        Me.Label60.TabIndex = 0
        Me.Label60.Text = "In normal use, your statistics are uploaded each time you work an estimate. To sa" & _
            "ve you from having to visit each estimate, you can upload all your estimates usi" & _
            "ng this one button."
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Location = New System.Drawing.Point(13, 17)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(829, 52)
        Me.Label59.TabIndex = 0
        Me.Label59.Text = resources.GetString("Label59.Text")
        '
        'TabPage15
        '
        Me.TabPage15.Controls.Add(Me.btnResetUserPassword)
        Me.TabPage15.Controls.Add(Me.btnDeleteUser)
        Me.TabPage15.Controls.Add(Me.btnAddUser)
        Me.TabPage15.Controls.Add(Me.Label63)
        Me.TabPage15.Controls.Add(Me.lvwUsers)
        Me.TabPage15.Controls.Add(Me.GroupBox20)
        Me.TabPage15.Location = New System.Drawing.Point(4, 22)
        Me.TabPage15.Name = "TabPage15"
        Me.TabPage15.Size = New System.Drawing.Size(1041, 407)
        Me.TabPage15.TabIndex = 15
        Me.TabPage15.Text = "Logon"
        Me.TabPage15.UseVisualStyleBackColor = True
        '
        'btnResetUserPassword
        '
        Me.btnResetUserPassword.Location = New System.Drawing.Point(622, 136)
        Me.btnResetUserPassword.Name = "btnResetUserPassword"
        Me.btnResetUserPassword.Size = New System.Drawing.Size(122, 23)
        Me.btnResetUserPassword.TabIndex = 5
        Me.btnResetUserPassword.Text = "Reset User Password"
        Me.btnResetUserPassword.UseVisualStyleBackColor = True
        '
        'btnDeleteUser
        '
        Me.btnDeleteUser.Location = New System.Drawing.Point(622, 107)
        Me.btnDeleteUser.Name = "btnDeleteUser"
        Me.btnDeleteUser.Size = New System.Drawing.Size(122, 23)
        Me.btnDeleteUser.TabIndex = 4
        Me.btnDeleteUser.Text = "Delete User"
        Me.btnDeleteUser.UseVisualStyleBackColor = True
        '
        'btnAddUser
        '
        Me.btnAddUser.Location = New System.Drawing.Point(622, 78)
        Me.btnAddUser.Name = "btnAddUser"
        Me.btnAddUser.Size = New System.Drawing.Size(122, 23)
        Me.btnAddUser.TabIndex = 3
        Me.btnAddUser.Text = "Add User"
        Me.btnAddUser.UseVisualStyleBackColor = True
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.Location = New System.Drawing.Point(373, 36)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(34, 13)
        Me.Label63.TabIndex = 2
        Me.Label63.Text = "Users"
        '
        'lvwUsers
        '
        Me.lvwUsers.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader6})
        Me.lvwUsers.FullRowSelect = True
        Me.lvwUsers.GridLines = True
        Me.lvwUsers.Location = New System.Drawing.Point(373, 55)
        Me.lvwUsers.Name = "lvwUsers"
        Me.lvwUsers.Size = New System.Drawing.Size(219, 228)
        Me.lvwUsers.TabIndex = 1
        Me.lvwUsers.UseCompatibleStateImageBehavior = False
        Me.lvwUsers.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "User Name"
        Me.ColumnHeader6.Width = 193
        '
        'GroupBox20
        '
        Me.GroupBox20.Controls.Add(Me.rdoFullLogon)
        Me.GroupBox20.Controls.Add(Me.rdoLogonUserName)
        Me.GroupBox20.Controls.Add(Me.rdoNoLogon)
        Me.GroupBox20.Location = New System.Drawing.Point(26, 26)
        Me.GroupBox20.Name = "GroupBox20"
        Me.GroupBox20.Size = New System.Drawing.Size(316, 105)
        Me.GroupBox20.TabIndex = 0
        Me.GroupBox20.TabStop = False
        Me.GroupBox20.Text = "Type of Logon"
        '
        'rdoFullLogon
        '
        Me.rdoFullLogon.AutoSize = True
        Me.rdoFullLogon.Location = New System.Drawing.Point(16, 75)
        Me.rdoFullLogon.Name = "rdoFullLogon"
        Me.rdoFullLogon.Size = New System.Drawing.Size(206, 17)
        Me.rdoFullLogon.TabIndex = 2
        Me.rdoFullLogon.TabStop = True
        Me.rdoFullLogon.Text = "Full Logon (User Name and Password)"
        Me.rdoFullLogon.UseVisualStyleBackColor = True
        '
        'rdoLogonUserName
        '
        Me.rdoLogonUserName.AutoSize = True
        Me.rdoLogonUserName.Location = New System.Drawing.Point(16, 52)
        Me.rdoLogonUserName.Name = "rdoLogonUserName"
        Me.rdoLogonUserName.Size = New System.Drawing.Size(172, 17)
        Me.rdoLogonUserName.TabIndex = 1
        Me.rdoLogonUserName.TabStop = True
        Me.rdoLogonUserName.Text = "User Name only (no password)"
        Me.rdoLogonUserName.UseVisualStyleBackColor = True
        '
        'rdoNoLogon
        '
        Me.rdoNoLogon.AutoSize = True
        Me.rdoNoLogon.Location = New System.Drawing.Point(16, 29)
        Me.rdoNoLogon.Name = "rdoNoLogon"
        Me.rdoNoLogon.Size = New System.Drawing.Size(70, 17)
        Me.rdoNoLogon.TabIndex = 0
        Me.rdoNoLogon.TabStop = True
        Me.rdoNoLogon.Text = "No Logon"
        Me.rdoNoLogon.UseVisualStyleBackColor = True
        '
        'frmPreferences
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(1077, 489)
        Me.Controls.Add(Me.myTabs)
        Me.Controls.Add(Me.btnSave)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "frmPreferences"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Global Preferences"
        Me.myTabs.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox11.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        CType(Me.nSPOC, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        CType(Me.txtDisplayLimit, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        CType(Me.txtRecentDays, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtUsagePercent, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.TabPage12.ResumeLayout(False)
        Me.grpFixtures.ResumeLayout(False)
        Me.grpAddFixture.ResumeLayout(False)
        Me.grpAddFixture.PerformLayout()
        Me.GroupBox15.ResumeLayout(False)
        Me.grpAddGroup.ResumeLayout(False)
        Me.grpAddGroup.PerformLayout()
        CType(Me.nFixtureWalls, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage5.PerformLayout()
        Me.TabPage7.ResumeLayout(False)
        Me.TabPage7.PerformLayout()
        Me.GroupBox16.ResumeLayout(False)
        Me.GroupBox16.PerformLayout()
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        Me.TabPage8.ResumeLayout(False)
        Me.TabPage8.PerformLayout()
        Me.GroupBox21.ResumeLayout(False)
        Me.GroupBox21.PerformLayout()
        CType(Me.nSMTPPort, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage9.ResumeLayout(False)
        Me.grpRandomPricing.ResumeLayout(False)
        Me.grpRandomPricing.PerformLayout()
        CType(Me.nRandomQtyMin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nRandomQtyMax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nRandomLaborMin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nRandomLaborMax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nRandomMaterialMin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nRandomMaterialMax, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox12.ResumeLayout(False)
        Me.GroupBox12.PerformLayout()
        CType(Me.txtProfit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtOverhead, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        Me.TabPage6.ResumeLayout(False)
        Me.TabPage6.PerformLayout()
        Me.GroupBox22.ResumeLayout(False)
        Me.GroupBox14.ResumeLayout(False)
        Me.GroupBox13.ResumeLayout(False)
        Me.GroupBox13.PerformLayout()
        Me.TabPage10.ResumeLayout(False)
        Me.grpAutoShrink.ResumeLayout(False)
        Me.grpAutoShrink.PerformLayout()
        CType(Me.tbarShrink, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.TabPage11.ResumeLayout(False)
        Me.TabPage13.ResumeLayout(False)
        Me.GroupBox19.ResumeLayout(False)
        Me.GroupBox19.PerformLayout()
        CType(Me.nBackup, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox17.ResumeLayout(False)
        Me.GroupBox17.PerformLayout()
        Me.TabPage14.ResumeLayout(False)
        Me.TabPage14.PerformLayout()
        Me.GroupBox18.ResumeLayout(False)
        Me.GroupBox18.PerformLayout()
        Me.TabPage15.ResumeLayout(False)
        Me.TabPage15.PerformLayout()
        Me.GroupBox20.ResumeLayout(False)
        Me.GroupBox20.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
