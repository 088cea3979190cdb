Partial Class frmProject
    Inherits System.Windows.Forms.Form

    Friend WithEvents UploadThisEstimateToTheCloudToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator13 As ToolStripSeparator
    Friend WithEvents UploadThisEstimateToTheCloudToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents mnuCloud As ContextMenuStrip
    Friend WithEvents DownloadACopyOfThisEstimateToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator15 As ToolStripSeparator
    Friend WithEvents DeleteThisEstimateFromCloudSharingToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents bgwUpload As System.ComponentModel.BackgroundWorker
    Friend WithEvents ToolStripSeparator16 As ToolStripSeparator
    Friend WithEvents PublishThisEstimateToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator17 As ToolStripSeparator
    Friend WithEvents PublishThisEstimateToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents DeletePublishedEstimateToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents DeletePublishedEstimateToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ColumnHeader13 As ColumnHeader
    Friend WithEvents CopyPublishedWebAddressToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents CopyPublishedWebAddressToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents btnManageShare As Button
    Friend WithEvents EmailTechSupportToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents MyIScopeCustomerNumberIDIsToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents StartRemoteSupportTeamViewerToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SendTextMessageToTechSupportToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents PriceListPaletteToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator18 As ToolStripSeparator
    Friend WithEvents DownloadInstructionalVideosToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents bgwStats As System.ComponentModel.BackgroundWorker
    Friend WithEvents chkDisplayColumns As CheckedListBox
    Friend WithEvents lblColumns As Label
    Friend WithEvents ColumnHeader14 As ColumnHeader
    Friend WithEvents ColumnHeader15 As ColumnHeader
    Friend WithEvents ColumnHeader16 As ColumnHeader
    Friend WithEvents ColumnHeader17 As ColumnHeader
    Friend WithEvents ColumnHeader18 As ColumnHeader
    Friend WithEvents ColumnHeader19 As ColumnHeader
    Friend WithEvents ColumnHeader20 As ColumnHeader
    Friend WithEvents ColumnHeader21 As ColumnHeader
    Friend WithEvents lvwImages As ImageList
    Friend WithEvents btnContactManager As Button
End Class
