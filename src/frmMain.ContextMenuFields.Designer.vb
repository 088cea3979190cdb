Partial Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code"
    Friend WithEvents SuggestionBoxToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator21 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents RegisterIScopeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UpdateTrialToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveCompleteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveWarningToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveAndExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents dlgSaveAsPDF As System.Windows.Forms.SaveFileDialog
    Friend WithEvents ToolStripSeparator22 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents DuplicateThisRoomToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator23 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents DuplicateThisBuildingToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents chkSelectAll As System.Windows.Forms.CheckBox
    Friend WithEvents chkAddToPriceList As System.Windows.Forms.CheckBox
    Friend WithEvents ToolStripSeparator24 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AddMISCItemToThePriceListToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator25 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CopyAllTasksFromThisRoomIntoOtherRoomsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ftvwProject As ARMSoft.FlexibleTreeView.FlexibleTreeView
    Friend WithEvents NodeImage1 As ARMSoft.FlexibleTreeView.NodeControls.NodeImage
    Friend WithEvents lblETotal As System.Windows.Forms.Label
    Friend WithEvents pnlTotals As System.Windows.Forms.Panel
    Friend WithEvents PrintToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveToPDFToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExcludeTheseItemsFromOverheadAndProfitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents IncludeTheseItemsInOverheadAndProfitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents pnlHelp As System.Windows.Forms.Panel
    Friend WithEvents ToolStripSeparator11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ApplySalesTaxToTheseItemsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExcludeSalesTaxFromTheseItemsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator15 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents picHelp As System.Windows.Forms.PictureBox
    Friend WithEvents lnkHelp As System.Windows.Forms.LinkLabel
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents lblExteriorWalls As System.Windows.Forms.Label
    Friend WithEvents lstExteriorWalls As System.Windows.Forms.CheckedListBox
    Friend WithEvents ToolStripSeparator17 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ApplyARandomPriceAdjustmentToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ApplyARandomQuantityAdjustmentToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DuplicateTasksToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator27 As System.Windows.Forms.ToolStripSeparator
#End Region

End Class
