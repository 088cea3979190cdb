Partial Class frmMain
    Inherits System.Windows.Forms.Form

    Friend WithEvents AddCategoryToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RenameCategoryToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeleteGroupToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AddToMacroQuickButtonToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AddTheHighlightedTasksToThisButtonToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RegularMacrosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator18 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ExportQuickButtonMacrosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImportQuickButtonMacrosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents dlgExport As System.Windows.Forms.SaveFileDialog
    Friend WithEvents dlgImport As System.Windows.Forms.OpenFileDialog
    Friend WithEvents ClearThisButtonToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cboMacroHotKeysCategory As System.Windows.Forms.ComboBox
    Friend WithEvents mnuMacroQuickKeyCategoryCombo As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents AddQuickButtonCategory As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RenameQuickButtonCategory As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeleteQuickButtonCategory As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MoveThisButtonGroupToToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator26 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator28 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PublishThisEstimateToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CopyPublishedWebLinkAddressToClipboardToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeletePublishedCopyOfThisEstimatedeletesAllWebLinksToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tmrQtySort As System.Windows.Forms.Timer
    Friend WithEvents grpFixtures As System.Windows.Forms.GroupBox
    Friend WithEvents lvwFixtures As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader7 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader10 As System.Windows.Forms.ColumnHeader
    Friend WithEvents btnDeleteFixture As System.Windows.Forms.Button
    Friend WithEvents btnAddFixture As System.Windows.Forms.Button
    Friend WithEvents btnEditFixture As System.Windows.Forms.Button
    Friend WithEvents ColumnHeader11 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents pnlStdFixtures As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents cboFixturesGroup As System.Windows.Forms.ComboBox
    Friend WithEvents btnSearchPriceList As System.Windows.Forms.Button
    Friend WithEvents btnQCode As System.Windows.Forms.Button

    Friend WithEvents RenameThisButtonToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EmailTechSupportToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MyIScopeCustomerNumberIDIsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StartRemoteSupportTeamViewerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SendTextMessageToTechSupportToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PriceListPaletteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator29 As System.Windows.Forms.ToolStripSeparator
End Class
