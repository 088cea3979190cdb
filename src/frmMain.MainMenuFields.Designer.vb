Partial Class frmMain
    Inherits System.Windows.Forms.Form


    Friend WithEvents txtSection As System.Windows.Forms.TextBox
    Friend WithEvents pnlDimensions As System.Windows.Forms.Panel
    Friend WithEvents pnlTasks As System.Windows.Forms.Panel
    Friend WithEvents btnSortQty As System.Windows.Forms.Button
    Friend WithEvents grpTasks As System.Windows.Forms.GroupBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txtLaborCost As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents txtLaborCostPer As System.Windows.Forms.TextBox
    Friend WithEvents txtMaterialCostPer As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ColumnHeader17 As System.Windows.Forms.ColumnHeader
    Friend WithEvents lblTotals As System.Windows.Forms.Label
    Friend WithEvents txtDep As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblDep As System.Windows.Forms.Label
    Friend WithEvents ApplyDepreciationToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents picQuantifier As System.Windows.Forms.PictureBox
    Friend WithEvents chkOP As System.Windows.Forms.CheckBox
    Friend WithEvents chkSalesTax As System.Windows.Forms.CheckBox
    Friend WithEvents mnuMain As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EstimateToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditEstimateDetailsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator12 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AddBuildingToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AddUnitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AddRoomToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator13 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AddPicturesToThisEstimateToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator14 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SaveToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator16 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents EmailThisEstimateToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ManageMacrosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PriceListMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImportCraftsmanPriceListToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditIndividualItemsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FactoringToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OptionsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GlobalPreferencesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DepreciationToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator19 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents VideoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator20 As System.Windows.Forms.ToolStripSeparator

End Class
