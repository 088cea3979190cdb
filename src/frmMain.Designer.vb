Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.imgMenus = New System.Windows.Forms.ImageList(Me.components)
        Me.dlgFile = New System.Windows.Forms.OpenFileDialog()
        Me.mnuRoom = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.AddARoomToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.RenameThisRoomToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.DeleteThisRoomAndAllItsItemsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteAllTasksFromTheseRoomsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.PasteTasksIntoThisRoomToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator22 = New System.Windows.Forms.ToolStripSeparator()
        Me.DuplicateThisRoomToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator25 = New System.Windows.Forms.ToolStripSeparator()
        Me.CopyAllTasksFromThisRoomIntoOtherRoomsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator27 = New System.Windows.Forms.ToolStripSeparator()
        Me.ShowMeasurementsInTheReportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HideMeasurementsInTheReportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.pnlRoom = New System.Windows.Forms.Panel()
        Me.pnlMacroHotKeys = New System.Windows.Forms.Panel()
        Me.cboMacroHotKeysCategory = New System.Windows.Forms.ComboBox()
        Me.cboMacroHotKeys = New System.Windows.Forms.ComboBox()
        Me.pnlQuickButtons = New System.Windows.Forms.Panel()
        Me.btnMacroQuickKey10 = New System.Windows.Forms.Button()
        Me.btnMacroQuickKey9 = New System.Windows.Forms.Button()
        Me.btnMacroQuickKey8 = New System.Windows.Forms.Button()
        Me.btnMacroQuickKey7 = New System.Windows.Forms.Button()
        Me.btnMacroQuickKey6 = New System.Windows.Forms.Button()
        Me.btnMacroQuickKeyGroup10 = New System.Windows.Forms.Button()
        Me.btnMacroQuickKeyGroup9 = New System.Windows.Forms.Button()
        Me.btnMacroQuickKeyGroup8 = New System.Windows.Forms.Button()
        Me.btnMacroQuickKeyGroup7 = New System.Windows.Forms.Button()
        Me.btnMacroQuickKeyGroup6 = New System.Windows.Forms.Button()
        Me.btnMacroQuickKeyGroup5 = New System.Windows.Forms.Button()
        Me.btnMacroQuickKeyGroup4 = New System.Windows.Forms.Button()
        Me.btnMacroQuickKeyGroup3 = New System.Windows.Forms.Button()
        Me.btnMacroQuickKeyGroup2 = New System.Windows.Forms.Button()
        Me.btnMacroQuickKeyGroup1 = New System.Windows.Forms.Button()
        Me.nMacroHotKey = New System.Windows.Forms.NumericUpDown()
        Me.btnMacroQuickKey5 = New System.Windows.Forms.Button()
        Me.btnMacroQuickKey4 = New System.Windows.Forms.Button()
        Me.btnMacroQuickKey3 = New System.Windows.Forms.Button()
        Me.btnMacroQuickKey2 = New System.Windows.Forms.Button()
        Me.btnMacroQuickKey1 = New System.Windows.Forms.Button()
        Me.pnlTotals = New System.Windows.Forms.Panel()
        Me.lblETotal = New System.Windows.Forms.Label()
        Me.lblTotals = New System.Windows.Forms.Label()
        Me.btnDups = New System.Windows.Forms.Button()
        Me.myTabs = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.pnlDimensions = New System.Windows.Forms.Panel()
        Me.grpFixtures = New System.Windows.Forms.GroupBox()
        Me.cboFixturesGroup = New System.Windows.Forms.ComboBox()
        Me.pnlStdFixtures = New System.Windows.Forms.FlowLayoutPanel()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.lvwFixtures = New System.Windows.Forms.ListView()
        Me.ColumnHeader7 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader10 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader11 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.btnDeleteFixture = New System.Windows.Forms.Button()
        Me.btnAddFixture = New System.Windows.Forms.Button()
        Me.btnEditFixture = New System.Windows.Forms.Button()
        Me.lblExteriorWalls = New System.Windows.Forms.Label()
        Me.lstExteriorWalls = New System.Windows.Forms.CheckedListBox()
        Me.grpOpenings = New System.Windows.Forms.GroupBox()
        Me.lvwOpenings = New System.Windows.Forms.ListView()
        Me.ColumnHeader6 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader8 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader9 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.btnEditOpening = New System.Windows.Forms.Button()
        Me.btnAddOpening = New System.Windows.Forms.Button()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.pnlOpenings = New System.Windows.Forms.FlowLayoutPanel()
        Me.btnDeleteOpening = New System.Windows.Forms.Button()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.pnlWindows = New System.Windows.Forms.FlowLayoutPanel()
        Me.pnlDoors = New System.Windows.Forms.FlowLayoutPanel()
        Me.grpDims = New System.Windows.Forms.GroupBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cboCeilingType = New System.Windows.Forms.ComboBox()
        Me.chkShowMeasurements = New System.Windows.Forms.CheckBox()
        Me.btnDimsOK = New System.Windows.Forms.Button()
        Me.btnCalcs = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtHeight = New System.Windows.Forms.TextBox()
        Me.mnuBlank = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.txtLength = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtWidth = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblLength = New System.Windows.Forms.Label()
        Me.lblWidth = New System.Windows.Forms.Label()
        Me.lblHeight = New System.Windows.Forms.Label()
        Me.grpOffsets = New System.Windows.Forms.GroupBox()
        Me.lvwOffsets = New System.Windows.Forms.ListView()
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.btnDeleteOffset = New System.Windows.Forms.Button()
        Me.btnAddOffset = New System.Windows.Forms.Button()
        Me.btnEditOffset = New System.Windows.Forms.Button()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.pnlTasks = New System.Windows.Forms.Panel()
        Me.btnShowPrevEstimates = New System.Windows.Forms.Button()
        Me.pnlCalc = New System.Windows.Forms.Panel()
        Me.btnCalcClear = New System.Windows.Forms.Button()
        Me.btnCalcOK = New System.Windows.Forms.Button()
        Me.pnlCalcOperators = New System.Windows.Forms.Panel()
        Me.cboRoofPitch = New System.Windows.Forms.ComboBox()
        Me.btnM115 = New System.Windows.Forms.Button()
        Me.btnM110 = New System.Windows.Forms.Button()
        Me.btnM4 = New System.Windows.Forms.Button()
        Me.btnM3 = New System.Windows.Forms.Button()
        Me.btnM2 = New System.Windows.Forms.Button()
        Me.btnD4 = New System.Windows.Forms.Button()
        Me.btnD3 = New System.Windows.Forms.Button()
        Me.btnD2 = New System.Windows.Forms.Button()
        Me.btnM117 = New System.Windows.Forms.Button()
        Me.QtyUpDown2 = New System.Windows.Forms.NumericUpDown()
        Me.pnlCalcShortCuts = New System.Windows.Forms.Panel()
        Me.btnCodes = New System.Windows.Forms.Button()
        Me.btnV = New System.Windows.Forms.Button()
        Me.btnRCost = New System.Windows.Forms.Button()
        Me.btnRQty = New System.Windows.Forms.Button()
        Me.btnSY = New System.Windows.Forms.Button()
        Me.btnF = New System.Windows.Forms.Button()
        Me.btnPC = New System.Windows.Forms.Button()
        Me.btnPF = New System.Windows.Forms.Button()
        Me.btnC = New System.Windows.Forms.Button()
        Me.btnWC = New System.Windows.Forms.Button()
        Me.btnW = New System.Windows.Forms.Button()
        Me.txtResult = New System.Windows.Forms.TextBox()
        Me.pnlCalcMain = New System.Windows.Forms.Panel()
        Me.btnComma = New System.Windows.Forms.Button()
        Me.btnCloseBracket = New System.Windows.Forms.Button()
        Me.btnOpenBracket = New System.Windows.Forms.Button()
        Me.btnPlus = New System.Windows.Forms.Button()
        Me.btnMinus = New System.Windows.Forms.Button()
        Me.btnDiv = New System.Windows.Forms.Button()
        Me.btnEquals = New System.Windows.Forms.Button()
        Me.btnMult = New System.Windows.Forms.Button()
        Me.btnBack = New System.Windows.Forms.Button()
        Me.btnDec = New System.Windows.Forms.Button()
        Me.btn0 = New System.Windows.Forms.Button()
        Me.btn3 = New System.Windows.Forms.Button()
        Me.btn2 = New System.Windows.Forms.Button()
        Me.btn1 = New System.Windows.Forms.Button()
        Me.btn6 = New System.Windows.Forms.Button()
        Me.btn5 = New System.Windows.Forms.Button()
        Me.btn4 = New System.Windows.Forms.Button()
        Me.btn9 = New System.Windows.Forms.Button()
        Me.btn8 = New System.Windows.Forms.Button()
        Me.btn7 = New System.Windows.Forms.Button()
        Me.picCalcClose = New System.Windows.Forms.PictureBox()
        Me.pnlHelp = New System.Windows.Forms.Panel()
        Me.lnkHelp = New System.Windows.Forms.LinkLabel()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.picHelp = New System.Windows.Forms.PictureBox()
        Me.chkSelectAll = New System.Windows.Forms.CheckBox()
        Me.grpTasks = New System.Windows.Forms.GroupBox()
        Me.chkStatsShare = New System.Windows.Forms.CheckBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.btnQCode = New System.Windows.Forms.Button()
        Me.btnSearchPriceList = New System.Windows.Forms.Button()
        Me.chkAddToPriceList = New System.Windows.Forms.CheckBox()
        Me.chkOP = New System.Windows.Forms.CheckBox()
        Me.chkSalesTax = New System.Windows.Forms.CheckBox()
        Me.picQuantifier = New System.Windows.Forms.PictureBox()
        Me.lblDep = New System.Windows.Forms.Label()
        Me.txtDep = New System.Windows.Forms.NumericUpDown()
        Me.txtLaborCostPer = New System.Windows.Forms.TextBox()
        Me.txtMaterialCostPer = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtLaborCost = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtDef = New System.Windows.Forms.TextBox()
        Me.txtMaterialCost = New System.Windows.Forms.TextBox()
        Me.txtCode = New System.Windows.Forms.TextBox()
        Me.lblCost = New System.Windows.Forms.Label()
        Me.txtSection = New System.Windows.Forms.TextBox()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.txtQuantifier = New System.Windows.Forms.TextBox()
        Me.btnMisc = New System.Windows.Forms.Button()
        Me.cboProcess = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.chkInternal = New System.Windows.Forms.CheckBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.txtQty = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.QtyUpDown = New System.Windows.Forms.NumericUpDown()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.txtNotes = New System.Windows.Forms.TextBox()
        Me.cboMeasure = New System.Windows.Forms.ComboBox()
        Me.btnSortQty = New System.Windows.Forms.Button()
        Me.lvwTasks = New gListviewControl.gListView()
        Me.btnMacro = New System.Windows.Forms.Button()
        Me.lvwAllTasks = New gListviewControl.gListView()
        Me.ColumnHeader20 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader22 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader5 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader13 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader14 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader16 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader18 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader19 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader17 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lblRoom = New System.Windows.Forms.Label()
        Me.mnuMacroQuickKeys = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.AddTheHighlightedTasksToThisButtonToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ClearThisButtonToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RenameThisButtonToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.txtNameAddress = New System.Windows.Forms.TextBox()
        Me.pnlSide = New System.Windows.Forms.Panel()
        Me.pnlTreeView = New System.Windows.Forms.Panel()
        Me.ftvwProject = New ARMSoft.FlexibleTreeView.FlexibleTreeView()
        Me.NodeImage1 = New ARMSoft.FlexibleTreeView.NodeControls.NodeImage()
        Me.pnlButtons = New System.Windows.Forms.Panel()
        Me.btnDeleteRooms = New System.Windows.Forms.Button()
        Me.btnAddRoom = New System.Windows.Forms.Button()
        Me.mnuBuilding = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.AddAUnitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.RenameBuildingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.DeleteBuildingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.AddARoomToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator23 = New System.Windows.Forms.ToolStripSeparator()
        Me.DuplicateThisBuildingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTasks = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.EditTaskToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.CopyTasksToAnotherRoomOrEstimateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PasteTasksToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DuplicateTasksToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.SaveAsMacroToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AddToMacroQuickButtonToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.DeleteThisTaskToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.ApplyDepreciationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.IncludeTheseItemsInOverheadAndProfitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExcludeTheseItemsFromOverheadAndProfitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator24 = New System.Windows.Forms.ToolStripSeparator()
        Me.ApplySalesTaxToTheseItemsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExcludeSalesTaxFromTheseItemsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator15 = New System.Windows.Forms.ToolStripSeparator()
        Me.AddMISCItemToThePriceListToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator17 = New System.Windows.Forms.ToolStripSeparator()
        Me.ApplyARandomPriceAdjustmentToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ApplyARandomQuantityAdjustmentToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator30 = New System.Windows.Forms.ToolStripSeparator()
        Me.ShowAllOccurrencesOfThisItemInThisEstimateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.mnuMain = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExitToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.EstimateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditEstimateDetailsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator()
        Me.AddBuildingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AddUnitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AddRoomToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator()
        Me.AddPicturesToThisEstimateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator14 = New System.Windows.Forms.ToolStripSeparator()
        Me.SaveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator16 = New System.Windows.Forms.ToolStripSeparator()
        Me.EmailThisEstimateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator28 = New System.Windows.Forms.ToolStripSeparator()
        Me.PublishThisEstimateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CopyPublishedWebLinkAddressToClipboardToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeletePublishedCopyOfThisEstimatedeletesAllWebLinksToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PrintToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveToPDFToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ManageMacrosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RegularMacrosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator18 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExportQuickButtonMacrosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImportQuickButtonMacrosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PriceListMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PriceListPaletteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator29 = New System.Windows.Forms.ToolStripSeparator()
        Me.ImportCraftsmanPriceListToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditIndividualItemsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FactoringToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OptionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GlobalPreferencesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DepreciationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MyIScopeCustomerNumberIDIsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator19 = New System.Windows.Forms.ToolStripSeparator()
        Me.VideoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DownloadInstructionalVideosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator20 = New System.Windows.Forms.ToolStripSeparator()
        Me.EmailTechSupportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SendTextMessageToTechSupportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StartRemoteSupportTeamViewerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SuggestionBoxToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator21 = New System.Windows.Forms.ToolStripSeparator()
        Me.UpdateTrialToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RegisterIScopeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveCompleteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveWarningToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveAndExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CalculatorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.dlgSaveAsPDF = New System.Windows.Forms.SaveFileDialog()
        Me.tmrButton = New System.Windows.Forms.Timer(Me.components)
        Me.tmrCalc = New System.Windows.Forms.Timer(Me.components)
        Me.bgwUsageData = New System.ComponentModel.BackgroundWorker()
        Me.mnuMacroQuickKeyGroups = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuMacroQuickKeyCombo = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.AddCategoryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RenameCategoryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MoveThisButtonGroupToToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CopyThisButtonGroupToCategoryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator26 = New System.Windows.Forms.ToolStripSeparator()
        Me.DeleteGroupToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.dlgExport = New System.Windows.Forms.SaveFileDialog()
        Me.dlgImport = New System.Windows.Forms.OpenFileDialog()
        Me.mnuMacroQuickKeyCategoryCombo = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.AddQuickButtonCategory = New System.Windows.Forms.ToolStripMenuItem()
        Me.RenameQuickButtonCategory = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteQuickButtonCategory = New System.Windows.Forms.ToolStripMenuItem()
        Me.tmrQtySort = New System.Windows.Forms.Timer(Me.components)
        Me.mnuRoom.SuspendLayout()
        Me.pnlRoom.SuspendLayout()
        Me.pnlMacroHotKeys.SuspendLayout()
        Me.pnlQuickButtons.SuspendLayout()
        CType(Me.nMacroHotKey, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlTotals.SuspendLayout()
        Me.myTabs.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.pnlDimensions.SuspendLayout()
        Me.grpFixtures.SuspendLayout()
        Me.grpOpenings.SuspendLayout()
        Me.grpDims.SuspendLayout()
        Me.grpOffsets.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.pnlTasks.SuspendLayout()
        Me.pnlCalc.SuspendLayout()
        Me.pnlCalcOperators.SuspendLayout()
        CType(Me.QtyUpDown2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlCalcShortCuts.SuspendLayout()
        Me.pnlCalcMain.SuspendLayout()
        CType(Me.picCalcClose, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlHelp.SuspendLayout()
        CType(Me.picHelp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpTasks.SuspendLayout()
        CType(Me.picQuantifier, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDep, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.QtyUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.mnuMacroQuickKeys.SuspendLayout()
        Me.pnlSide.SuspendLayout()
        Me.pnlTreeView.SuspendLayout()
        Me.pnlButtons.SuspendLayout()
        Me.mnuBuilding.SuspendLayout()
        Me.mnuTasks.SuspendLayout()
        Me.mnuMain.SuspendLayout()
        Me.mnuMacroQuickKeyCombo.SuspendLayout()
        Me.mnuMacroQuickKeyCategoryCombo.SuspendLayout()
        Me.SuspendLayout()
        '
        'imgMenus
        '
        Me.imgMenus.ImageStream = CType(resources.GetObject("imgMenus.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgMenus.TransparentColor = System.Drawing.Color.Transparent
        Me.imgMenus.Images.SetKeyName(0, "home.png")
        Me.imgMenus.Images.SetKeyName(1, "arrow_right_blue.png")
        Me.imgMenus.Images.SetKeyName(2, "layout_center.png")
        '
        'mnuRoom
        '
        Me.mnuRoom.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AddARoomToolStripMenuItem, Me.ToolStripSeparator6, Me.RenameThisRoomToolStripMenuItem, Me.ToolStripSeparator7, Me.DeleteThisRoomAndAllItsItemsToolStripMenuItem, Me.DeleteAllTasksFromTheseRoomsToolStripMenuItem, Me.ToolStripSeparator2, Me.PasteTasksIntoThisRoomToolStripMenuItem, Me.ToolStripSeparator22, Me.DuplicateThisRoomToolStripMenuItem, Me.ToolStripSeparator25, Me.CopyAllTasksFromThisRoomIntoOtherRoomsToolStripMenuItem, Me.ToolStripSeparator27, Me.ShowMeasurementsInTheReportToolStripMenuItem, Me.HideMeasurementsInTheReportToolStripMenuItem})
        Me.mnuRoom.Name = "mnuProperty"
        Me.mnuRoom.Size = New System.Drawing.Size(341, 238)
        '
        'AddARoomToolStripMenuItem
        '
        Me.AddARoomToolStripMenuItem.Image = Global.iScopeWebService.My.Resources.Resources.add
        Me.AddARoomToolStripMenuItem.Name = "AddARoomToolStripMenuItem"
        Me.AddARoomToolStripMenuItem.Size = New System.Drawing.Size(340, 22)
        Me.AddARoomToolStripMenuItem.Text = "Add a Room"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(337, 6)
        '
        'RenameThisRoomToolStripMenuItem
        '
        Me.RenameThisRoomToolStripMenuItem.Image = Global.iScopeWebService.My.Resources.Resources.edit
        Me.RenameThisRoomToolStripMenuItem.Name = "RenameThisRoomToolStripMenuItem"
        Me.RenameThisRoomToolStripMenuItem.Size = New System.Drawing.Size(340, 22)
        Me.RenameThisRoomToolStripMenuItem.Text = "Rename this Room"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(337, 6)
        '
        'DeleteThisRoomAndAllItsItemsToolStripMenuItem
        '
        Me.DeleteThisRoomAndAllItsItemsToolStripMenuItem.Image = Global.iScopeWebService.My.Resources.Resources.delete
        Me.DeleteThisRoomAndAllItsItemsToolStripMenuItem.Name = "DeleteThisRoomAndAllItsItemsToolStripMenuItem"
        Me.DeleteThisRoomAndAllItsItemsToolStripMenuItem.Size = New System.Drawing.Size(340, 22)
        Me.DeleteThisRoomAndAllItsItemsToolStripMenuItem.Text = "Delete this Room"
        '
        'DeleteAllTasksFromTheseRoomsToolStripMenuItem
        '
        Me.DeleteAllTasksFromTheseRoomsToolStripMenuItem.Image = Global.iScopeWebService.My.Resources.Resources.delete2
        Me.DeleteAllTasksFromTheseRoomsToolStripMenuItem.Name = "DeleteAllTasksFromTheseRoomsToolStripMenuItem"
        Me.DeleteAllTasksFromTheseRoomsToolStripMenuItem.Size = New System.Drawing.Size(340, 22)
        Me.DeleteAllTasksFromTheseRoomsToolStripMenuItem.Text = "Delete all Tasks from these Room(s)"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(337, 6)
        '
        'PasteTasksIntoThisRoomToolStripMenuItem
        '
        Me.PasteTasksIntoThisRoomToolStripMenuItem.Image = Global.iScopeWebService.My.Resources.Resources.paste
        Me.PasteTasksIntoThisRoomToolStripMenuItem.Name = "PasteTasksIntoThisRoomToolStripMenuItem"
        Me.PasteTasksIntoThisRoomToolStripMenuItem.Size = New System.Drawing.Size(340, 22)
        Me.PasteTasksIntoThisRoomToolStripMenuItem.Text = "Paste Task(s) into this Room"
        '
        'ToolStripSeparator22
        '
        Me.ToolStripSeparator22.Name = "ToolStripSeparator22"
        Me.ToolStripSeparator22.Size = New System.Drawing.Size(337, 6)
        '
        'DuplicateThisRoomToolStripMenuItem
        '
        Me.DuplicateThisRoomToolStripMenuItem.Image = Global.iScopeWebService.My.Resources.Resources.refresh
        Me.DuplicateThisRoomToolStripMenuItem.Name = "DuplicateThisRoomToolStripMenuItem"
        Me.DuplicateThisRoomToolStripMenuItem.Size = New System.Drawing.Size(340, 22)
        Me.DuplicateThisRoomToolStripMenuItem.Text = "Duplicate this Room"
        '
        'ToolStripSeparator25
        '
        Me.ToolStripSeparator25.Name = "ToolStripSeparator25"
        Me.ToolStripSeparator25.Size = New System.Drawing.Size(337, 6)
        '
        'CopyAllTasksFromThisRoomIntoOtherRoomsToolStripMenuItem
        '
        Me.CopyAllTasksFromThisRoomIntoOtherRoomsToolStripMenuItem.Image = CType(resources.GetObject("CopyAllTasksFromThisRoomIntoOtherRoomsToolStripMenuItem.Image"), System.Drawing.Image)
        Me.CopyAllTasksFromThisRoomIntoOtherRoomsToolStripMenuItem.Name = "CopyAllTasksFromThisRoomIntoOtherRoomsToolStripMenuItem"
        Me.CopyAllTasksFromThisRoomIntoOtherRoomsToolStripMenuItem.Size = New System.Drawing.Size(340, 22)
        Me.CopyAllTasksFromThisRoomIntoOtherRoomsToolStripMenuItem.Text = "Copy All Tasks from this Room into other Room(s)"
        '
        'ToolStripSeparator27
        '
        Me.ToolStripSeparator27.Name = "ToolStripSeparator27"
        Me.ToolStripSeparator27.Size = New System.Drawing.Size(337, 6)
        '
        'ShowMeasurementsInTheReportToolStripMenuItem
        '
        Me.ShowMeasurementsInTheReportToolStripMenuItem.Image = Global.iScopeWebService.My.Resources.Resources.check
        Me.ShowMeasurementsInTheReportToolStripMenuItem.Name = "ShowMeasurementsInTheReportToolStripMenuItem"
        Me.ShowMeasurementsInTheReportToolStripMenuItem.Size = New System.Drawing.Size(340, 22)
        Me.ShowMeasurementsInTheReportToolStripMenuItem.Text = "Show Measurements in the Report"
        '
        'HideMeasurementsInTheReportToolStripMenuItem
        '
        Me.HideMeasurementsInTheReportToolStripMenuItem.Image = Global.iScopeWebService.My.Resources.Resources.cross
        Me.HideMeasurementsInTheReportToolStripMenuItem.Name = "HideMeasurementsInTheReportToolStripMenuItem"
        Me.HideMeasurementsInTheReportToolStripMenuItem.Size = New System.Drawing.Size(340, 22)
        Me.HideMeasurementsInTheReportToolStripMenuItem.Text = "Hide Measurements in the Report"
        '
        'pnlRoom
        '
        Me.pnlRoom.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.pnlRoom.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlRoom.Controls.Add(Me.pnlMacroHotKeys)
        Me.pnlRoom.Controls.Add(Me.pnlQuickButtons)
        Me.pnlRoom.Controls.Add(Me.pnlTotals)
        Me.pnlRoom.Controls.Add(Me.btnDups)
        Me.pnlRoom.Controls.Add(Me.myTabs)
        Me.pnlRoom.Controls.Add(Me.lvwAllTasks)
        Me.pnlRoom.Controls.Add(Me.lblRoom)
        Me.pnlRoom.Location = New System.Drawing.Point(243, 26)
        Me.pnlRoom.Name = "pnlRoom"
        Me.pnlRoom.Size = New System.Drawing.Size(972, 761)
        Me.pnlRoom.TabIndex = 14
        '
        'pnlMacroHotKeys
        '
        Me.pnlMacroHotKeys.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlMacroHotKeys.Controls.Add(Me.cboMacroHotKeysCategory)
        Me.pnlMacroHotKeys.Controls.Add(Me.cboMacroHotKeys)
        Me.pnlMacroHotKeys.Location = New System.Drawing.Point(139, 8)
        Me.pnlMacroHotKeys.Name = "pnlMacroHotKeys"
        Me.pnlMacroHotKeys.Size = New System.Drawing.Size(81, 53)
        Me.pnlMacroHotKeys.TabIndex = 379
        '
        'cboMacroHotKeysCategory
        '
        Me.cboMacroHotKeysCategory.BackColor = System.Drawing.SystemColors.Window
        Me.cboMacroHotKeysCategory.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMacroHotKeysCategory.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboMacroHotKeysCategory.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboMacroHotKeysCategory.FormattingEnabled = True
        Me.cboMacroHotKeysCategory.Location = New System.Drawing.Point(3, 3)
        Me.cboMacroHotKeysCategory.Name = "cboMacroHotKeysCategory"
        Me.cboMacroHotKeysCategory.Size = New System.Drawing.Size(52, 22)
        Me.cboMacroHotKeysCategory.TabIndex = 380
        '
        'cboMacroHotKeys
        '
        Me.cboMacroHotKeys.BackColor = System.Drawing.SystemColors.Window
        Me.cboMacroHotKeys.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMacroHotKeys.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboMacroHotKeys.FormattingEnabled = True
        Me.cboMacroHotKeys.Location = New System.Drawing.Point(3, 26)
        Me.cboMacroHotKeys.Name = "cboMacroHotKeys"
        Me.cboMacroHotKeys.Size = New System.Drawing.Size(52, 22)
        Me.cboMacroHotKeys.TabIndex = 372
        '
        'pnlQuickButtons
        '
        Me.pnlQuickButtons.AutoScroll = True
        Me.pnlQuickButtons.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlQuickButtons.Controls.Add(Me.btnMacroQuickKey10)
        Me.pnlQuickButtons.Controls.Add(Me.btnMacroQuickKey9)
        Me.pnlQuickButtons.Controls.Add(Me.btnMacroQuickKey8)
        Me.pnlQuickButtons.Controls.Add(Me.btnMacroQuickKey7)
        Me.pnlQuickButtons.Controls.Add(Me.btnMacroQuickKey6)
        Me.pnlQuickButtons.Controls.Add(Me.btnMacroQuickKeyGroup10)
        Me.pnlQuickButtons.Controls.Add(Me.btnMacroQuickKeyGroup9)
        Me.pnlQuickButtons.Controls.Add(Me.btnMacroQuickKeyGroup8)
        Me.pnlQuickButtons.Controls.Add(Me.btnMacroQuickKeyGroup7)
        Me.pnlQuickButtons.Controls.Add(Me.btnMacroQuickKeyGroup6)
        Me.pnlQuickButtons.Controls.Add(Me.btnMacroQuickKeyGroup5)
        Me.pnlQuickButtons.Controls.Add(Me.btnMacroQuickKeyGroup4)
        Me.pnlQuickButtons.Controls.Add(Me.btnMacroQuickKeyGroup3)
        Me.pnlQuickButtons.Controls.Add(Me.btnMacroQuickKeyGroup2)
        Me.pnlQuickButtons.Controls.Add(Me.btnMacroQuickKeyGroup1)
        Me.pnlQuickButtons.Controls.Add(Me.nMacroHotKey)
        Me.pnlQuickButtons.Controls.Add(Me.btnMacroQuickKey5)
        Me.pnlQuickButtons.Controls.Add(Me.btnMacroQuickKey4)
        Me.pnlQuickButtons.Controls.Add(Me.btnMacroQuickKey3)
        Me.pnlQuickButtons.Controls.Add(Me.btnMacroQuickKey2)
        Me.pnlQuickButtons.Controls.Add(Me.btnMacroQuickKey1)
        Me.pnlQuickButtons.Location = New System.Drawing.Point(220, 8)
        Me.pnlQuickButtons.Name = "pnlQuickButtons"
        Me.pnlQuickButtons.Size = New System.Drawing.Size(725, 53)
        Me.pnlQuickButtons.TabIndex = 378
        '
        'btnMacroQuickKey10
        '
        Me.btnMacroQuickKey10.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMacroQuickKey10.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnMacroQuickKey10.Location = New System.Drawing.Point(587, 20)
        Me.btnMacroQuickKey10.Name = "btnMacroQuickKey10"
        Me.btnMacroQuickKey10.Size = New System.Drawing.Size(58, 22)
        Me.btnMacroQuickKey10.TabIndex = 390
        Me.btnMacroQuickKey10.Tag = "1"
        Me.btnMacroQuickKey10.Text = "Right click to set"
        Me.btnMacroQuickKey10.UseVisualStyleBackColor = True
        '
        'btnMacroQuickKey9
        '
        Me.btnMacroQuickKey9.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMacroQuickKey9.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnMacroQuickKey9.Location = New System.Drawing.Point(523, 20)
        Me.btnMacroQuickKey9.Name = "btnMacroQuickKey9"
        Me.btnMacroQuickKey9.Size = New System.Drawing.Size(58, 22)
        Me.btnMacroQuickKey9.TabIndex = 389
        Me.btnMacroQuickKey9.Tag = "1"
        Me.btnMacroQuickKey9.Text = "Right click to set"
        Me.btnMacroQuickKey9.UseVisualStyleBackColor = True
        '
        'btnMacroQuickKey8
        '
        Me.btnMacroQuickKey8.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMacroQuickKey8.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnMacroQuickKey8.Location = New System.Drawing.Point(459, 20)
        Me.btnMacroQuickKey8.Name = "btnMacroQuickKey8"
        Me.btnMacroQuickKey8.Size = New System.Drawing.Size(58, 22)
        Me.btnMacroQuickKey8.TabIndex = 388
        Me.btnMacroQuickKey8.Tag = "1"
        Me.btnMacroQuickKey8.Text = "Right click to set"
        Me.btnMacroQuickKey8.UseVisualStyleBackColor = True
        '
        'btnMacroQuickKey7
        '
        Me.btnMacroQuickKey7.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMacroQuickKey7.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnMacroQuickKey7.Location = New System.Drawing.Point(399, 20)
        Me.btnMacroQuickKey7.Name = "btnMacroQuickKey7"
        Me.btnMacroQuickKey7.Size = New System.Drawing.Size(58, 22)
        Me.btnMacroQuickKey7.TabIndex = 387
        Me.btnMacroQuickKey7.Tag = "1"
        Me.btnMacroQuickKey7.Text = "Right click to set"
        Me.btnMacroQuickKey7.UseVisualStyleBackColor = True
        '
        'btnMacroQuickKey6
        '
        Me.btnMacroQuickKey6.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMacroQuickKey6.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnMacroQuickKey6.Location = New System.Drawing.Point(335, 20)
        Me.btnMacroQuickKey6.Name = "btnMacroQuickKey6"
        Me.btnMacroQuickKey6.Size = New System.Drawing.Size(58, 22)
        Me.btnMacroQuickKey6.TabIndex = 386
        Me.btnMacroQuickKey6.Tag = "1"
        Me.btnMacroQuickKey6.Text = "Right click to set"
        Me.btnMacroQuickKey6.UseVisualStyleBackColor = True
        '
        'btnMacroQuickKeyGroup10
        '
        Me.btnMacroQuickKeyGroup10.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMacroQuickKeyGroup10.ForeColor = System.Drawing.Color.SteelBlue
        Me.btnMacroQuickKeyGroup10.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnMacroQuickKeyGroup10.Location = New System.Drawing.Point(587, -1)
        Me.btnMacroQuickKeyGroup10.Name = "btnMacroQuickKeyGroup10"
        Me.btnMacroQuickKeyGroup10.Size = New System.Drawing.Size(100, 22)
        Me.btnMacroQuickKeyGroup10.TabIndex = 385
        Me.btnMacroQuickKeyGroup10.Tag = "1"
        Me.btnMacroQuickKeyGroup10.Text = "Right click to set"
        Me.btnMacroQuickKeyGroup10.UseVisualStyleBackColor = True
        '
        'btnMacroQuickKeyGroup9
        '
        Me.btnMacroQuickKeyGroup9.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMacroQuickKeyGroup9.ForeColor = System.Drawing.Color.SteelBlue
        Me.btnMacroQuickKeyGroup9.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnMacroQuickKeyGroup9.Location = New System.Drawing.Point(523, -1)
        Me.btnMacroQuickKeyGroup9.Name = "btnMacroQuickKeyGroup9"
        Me.btnMacroQuickKeyGroup9.Size = New System.Drawing.Size(58, 22)
        Me.btnMacroQuickKeyGroup9.TabIndex = 384
        Me.btnMacroQuickKeyGroup9.Tag = "1"
        Me.btnMacroQuickKeyGroup9.Text = "Right click to set"
        Me.btnMacroQuickKeyGroup9.UseVisualStyleBackColor = True
        '
        'btnMacroQuickKeyGroup8
        '
        Me.btnMacroQuickKeyGroup8.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMacroQuickKeyGroup8.ForeColor = System.Drawing.Color.SteelBlue
        Me.btnMacroQuickKeyGroup8.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnMacroQuickKeyGroup8.Location = New System.Drawing.Point(459, -1)
        Me.btnMacroQuickKeyGroup8.Name = "btnMacroQuickKeyGroup8"
        Me.btnMacroQuickKeyGroup8.Size = New System.Drawing.Size(58, 22)
        Me.btnMacroQuickKeyGroup8.TabIndex = 383
        Me.btnMacroQuickKeyGroup8.Tag = "1"
        Me.btnMacroQuickKeyGroup8.Text = "Right click to set"
        Me.btnMacroQuickKeyGroup8.UseVisualStyleBackColor = True
        '
        'btnMacroQuickKeyGroup7
        '
        Me.btnMacroQuickKeyGroup7.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMacroQuickKeyGroup7.ForeColor = System.Drawing.Color.SteelBlue
        Me.btnMacroQuickKeyGroup7.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnMacroQuickKeyGroup7.Location = New System.Drawing.Point(399, -1)
        Me.btnMacroQuickKeyGroup7.Name = "btnMacroQuickKeyGroup7"
        Me.btnMacroQuickKeyGroup7.Size = New System.Drawing.Size(58, 22)
        Me.btnMacroQuickKeyGroup7.TabIndex = 382
        Me.btnMacroQuickKeyGroup7.Tag = "1"
        Me.btnMacroQuickKeyGroup7.Text = "Right click to set"
        Me.btnMacroQuickKeyGroup7.UseVisualStyleBackColor = True
        '
        'btnMacroQuickKeyGroup6
        '
        Me.btnMacroQuickKeyGroup6.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMacroQuickKeyGroup6.ForeColor = System.Drawing.Color.SteelBlue
        Me.btnMacroQuickKeyGroup6.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnMacroQuickKeyGroup6.Location = New System.Drawing.Point(335, -1)
        Me.btnMacroQuickKeyGroup6.Name = "btnMacroQuickKeyGroup6"
        Me.btnMacroQuickKeyGroup6.Size = New System.Drawing.Size(58, 22)
        Me.btnMacroQuickKeyGroup6.TabIndex = 381
        Me.btnMacroQuickKeyGroup6.Tag = "1"
        Me.btnMacroQuickKeyGroup6.Text = "Right click to set"
        Me.btnMacroQuickKeyGroup6.UseVisualStyleBackColor = True
        '
        'btnMacroQuickKeyGroup5
        '
        Me.btnMacroQuickKeyGroup5.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMacroQuickKeyGroup5.ForeColor = System.Drawing.Color.SteelBlue
        Me.btnMacroQuickKeyGroup5.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnMacroQuickKeyGroup5.Location = New System.Drawing.Point(264, -1)
        Me.btnMacroQuickKeyGroup5.Name = "btnMacroQuickKeyGroup5"
        Me.btnMacroQuickKeyGroup5.Size = New System.Drawing.Size(65, 20)
        Me.btnMacroQuickKeyGroup5.TabIndex = 379
        Me.btnMacroQuickKeyGroup5.Tag = "5"
        Me.btnMacroQuickKeyGroup5.Text = "Right click to set"
        Me.btnMacroQuickKeyGroup5.UseVisualStyleBackColor = True
        '
        'btnMacroQuickKeyGroup4
        '
        Me.btnMacroQuickKeyGroup4.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMacroQuickKeyGroup4.ForeColor = System.Drawing.Color.SteelBlue
        Me.btnMacroQuickKeyGroup4.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnMacroQuickKeyGroup4.Location = New System.Drawing.Point(200, -1)
        Me.btnMacroQuickKeyGroup4.Name = "btnMacroQuickKeyGroup4"
        Me.btnMacroQuickKeyGroup4.Size = New System.Drawing.Size(58, 22)
        Me.btnMacroQuickKeyGroup4.TabIndex = 378
        Me.btnMacroQuickKeyGroup4.Tag = "4"
        Me.btnMacroQuickKeyGroup4.Text = "Right click to set"
        Me.btnMacroQuickKeyGroup4.UseVisualStyleBackColor = True
        '
        'btnMacroQuickKeyGroup3
        '
        Me.btnMacroQuickKeyGroup3.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMacroQuickKeyGroup3.ForeColor = System.Drawing.Color.SteelBlue
        Me.btnMacroQuickKeyGroup3.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnMacroQuickKeyGroup3.Location = New System.Drawing.Point(136, -1)
        Me.btnMacroQuickKeyGroup3.Name = "btnMacroQuickKeyGroup3"
        Me.btnMacroQuickKeyGroup3.Size = New System.Drawing.Size(58, 22)
        Me.btnMacroQuickKeyGroup3.TabIndex = 377
        Me.btnMacroQuickKeyGroup3.Tag = "3"
        Me.btnMacroQuickKeyGroup3.Text = "Right click to set"
        Me.btnMacroQuickKeyGroup3.UseVisualStyleBackColor = True
        '
        'btnMacroQuickKeyGroup2
        '
        Me.btnMacroQuickKeyGroup2.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMacroQuickKeyGroup2.ForeColor = System.Drawing.Color.SteelBlue
        Me.btnMacroQuickKeyGroup2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnMacroQuickKeyGroup2.Location = New System.Drawing.Point(69, -1)
        Me.btnMacroQuickKeyGroup2.Name = "btnMacroQuickKeyGroup2"
        Me.btnMacroQuickKeyGroup2.Size = New System.Drawing.Size(61, 22)
        Me.btnMacroQuickKeyGroup2.TabIndex = 376
        Me.btnMacroQuickKeyGroup2.Tag = "2"
        Me.btnMacroQuickKeyGroup2.Text = "Right click to set"
        Me.btnMacroQuickKeyGroup2.UseVisualStyleBackColor = True
        '
        'btnMacroQuickKeyGroup1
        '
        Me.btnMacroQuickKeyGroup1.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMacroQuickKeyGroup1.ForeColor = System.Drawing.Color.SteelBlue
        Me.btnMacroQuickKeyGroup1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnMacroQuickKeyGroup1.Location = New System.Drawing.Point(5, -1)
        Me.btnMacroQuickKeyGroup1.Name = "btnMacroQuickKeyGroup1"
        Me.btnMacroQuickKeyGroup1.Size = New System.Drawing.Size(58, 22)
        Me.btnMacroQuickKeyGroup1.TabIndex = 374
        Me.btnMacroQuickKeyGroup1.Tag = "1"
        Me.btnMacroQuickKeyGroup1.Text = "Right click to set"
        Me.btnMacroQuickKeyGroup1.UseVisualStyleBackColor = True
        '
        'nMacroHotKey
        '
        Me.nMacroHotKey.Location = New System.Drawing.Point(693, 3)
        Me.nMacroHotKey.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nMacroHotKey.Name = "nMacroHotKey"
        Me.nMacroHotKey.Size = New System.Drawing.Size(18, 22)
        Me.nMacroHotKey.TabIndex = 373
        '
        'btnMacroQuickKey5
        '
        Me.btnMacroQuickKey5.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMacroQuickKey5.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnMacroQuickKey5.Location = New System.Drawing.Point(264, 20)
        Me.btnMacroQuickKey5.Name = "btnMacroQuickKey5"
        Me.btnMacroQuickKey5.Size = New System.Drawing.Size(65, 22)
        Me.btnMacroQuickKey5.TabIndex = 371
        Me.btnMacroQuickKey5.Tag = "5"
        Me.btnMacroQuickKey5.Text = "Not Used"
        Me.btnMacroQuickKey5.UseVisualStyleBackColor = True
        '
        'btnMacroQuickKey4
        '
        Me.btnMacroQuickKey4.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMacroQuickKey4.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnMacroQuickKey4.Location = New System.Drawing.Point(200, 20)
        Me.btnMacroQuickKey4.Name = "btnMacroQuickKey4"
        Me.btnMacroQuickKey4.Size = New System.Drawing.Size(58, 22)
        Me.btnMacroQuickKey4.TabIndex = 370
        Me.btnMacroQuickKey4.Tag = "4"
        Me.btnMacroQuickKey4.Text = "Not Used"
        Me.btnMacroQuickKey4.UseVisualStyleBackColor = True
        '
        'btnMacroQuickKey3
        '
        Me.btnMacroQuickKey3.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMacroQuickKey3.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnMacroQuickKey3.Location = New System.Drawing.Point(136, 20)
        Me.btnMacroQuickKey3.Name = "btnMacroQuickKey3"
        Me.btnMacroQuickKey3.Size = New System.Drawing.Size(58, 22)
        Me.btnMacroQuickKey3.TabIndex = 369
        Me.btnMacroQuickKey3.Tag = "3"
        Me.btnMacroQuickKey3.Text = "Not Used"
        Me.btnMacroQuickKey3.UseVisualStyleBackColor = True
        '
        'btnMacroQuickKey2
        '
        Me.btnMacroQuickKey2.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMacroQuickKey2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnMacroQuickKey2.Location = New System.Drawing.Point(69, 20)
        Me.btnMacroQuickKey2.Name = "btnMacroQuickKey2"
        Me.btnMacroQuickKey2.Size = New System.Drawing.Size(61, 22)
        Me.btnMacroQuickKey2.TabIndex = 368
        Me.btnMacroQuickKey2.Tag = "2"
        Me.btnMacroQuickKey2.Text = "Not Used"
        Me.btnMacroQuickKey2.UseVisualStyleBackColor = True
        '
        'btnMacroQuickKey1
        '
        Me.btnMacroQuickKey1.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMacroQuickKey1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnMacroQuickKey1.Location = New System.Drawing.Point(5, 20)
        Me.btnMacroQuickKey1.Name = "btnMacroQuickKey1"
        Me.btnMacroQuickKey1.Size = New System.Drawing.Size(58, 22)
        Me.btnMacroQuickKey1.TabIndex = 367
        Me.btnMacroQuickKey1.Tag = "1"
        Me.btnMacroQuickKey1.Text = "Right click to set"
        Me.btnMacroQuickKey1.UseVisualStyleBackColor = True
        '
        'pnlTotals
        '
        Me.pnlTotals.Controls.Add(Me.lblETotal)
        Me.pnlTotals.Controls.Add(Me.lblTotals)
        Me.pnlTotals.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlTotals.Location = New System.Drawing.Point(0, 714)
        Me.pnlTotals.Name = "pnlTotals"
        Me.pnlTotals.Size = New System.Drawing.Size(970, 45)
        Me.pnlTotals.TabIndex = 377
        '
        'lblETotal
        '
        Me.lblETotal.AutoSize = True
        Me.lblETotal.Dock = System.Windows.Forms.DockStyle.Right
        Me.lblETotal.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblETotal.ForeColor = System.Drawing.Color.DarkGreen
        Me.lblETotal.Location = New System.Drawing.Point(921, 0)
        Me.lblETotal.Name = "lblETotal"
        Me.lblETotal.Size = New System.Drawing.Size(49, 19)
        Me.lblETotal.TabIndex = 375
        Me.lblETotal.Text = "Totals"
        Me.lblETotal.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblTotals
        '
        Me.lblTotals.AutoSize = True
        Me.lblTotals.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblTotals.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotals.ForeColor = System.Drawing.Color.DarkGreen
        Me.lblTotals.Location = New System.Drawing.Point(0, 0)
        Me.lblTotals.Name = "lblTotals"
        Me.lblTotals.Size = New System.Drawing.Size(49, 19)
        Me.lblTotals.TabIndex = 373
        Me.lblTotals.Text = "Totals"
        Me.lblTotals.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'btnDups
        '
        Me.btnDups.Location = New System.Drawing.Point(808, 4)
        Me.btnDups.Name = "btnDups"
        Me.btnDups.Size = New System.Drawing.Size(159, 23)
        Me.btnDups.TabIndex = 354
        Me.btnDups.Text = "Delete Duplicates"
        Me.btnDups.UseVisualStyleBackColor = True
        '
        'myTabs
        '
        Me.myTabs.Controls.Add(Me.TabPage1)
        Me.myTabs.Controls.Add(Me.TabPage2)
        Me.myTabs.Location = New System.Drawing.Point(5, 50)
        Me.myTabs.Multiline = True
        Me.myTabs.Name = "myTabs"
        Me.myTabs.SelectedIndex = 0
        Me.myTabs.Size = New System.Drawing.Size(944, 625)
        Me.myTabs.TabIndex = 353
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.pnlDimensions)
        Me.TabPage1.Location = New System.Drawing.Point(4, 23)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(936, 598)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Dimensions"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'pnlDimensions
        '
        Me.pnlDimensions.AutoScroll = True
        Me.pnlDimensions.Controls.Add(Me.grpFixtures)
        Me.pnlDimensions.Controls.Add(Me.lblExteriorWalls)
        Me.pnlDimensions.Controls.Add(Me.lstExteriorWalls)
        Me.pnlDimensions.Controls.Add(Me.grpOpenings)
        Me.pnlDimensions.Controls.Add(Me.grpDims)
        Me.pnlDimensions.Controls.Add(Me.grpOffsets)
        Me.pnlDimensions.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlDimensions.Location = New System.Drawing.Point(3, 3)
        Me.pnlDimensions.Name = "pnlDimensions"
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
    End Sub

End Class
