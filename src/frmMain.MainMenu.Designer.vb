Partial Class frmMain
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart4()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.DuplicateTasksToolStripMenuItem.Size = New System.Drawing.Size(331, 22)
        Me.DuplicateTasksToolStripMenuItem.Text = "Duplicate Task(s)"
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(328, 6)
        Me.SaveAsMacroToolStripMenuItem.Image = CType(resources.GetObject("SaveAsMacroToolStripMenuItem.Image"), System.Drawing.Image)
        Me.SaveAsMacroToolStripMenuItem.Name = "SaveAsMacroToolStripMenuItem"
        Me.SaveAsMacroToolStripMenuItem.Size = New System.Drawing.Size(331, 22)
        Me.SaveAsMacroToolStripMenuItem.Text = "Save as Macro"
        Me.AddToMacroQuickButtonToolStripMenuItem.Image = My.Resources.Resources.flash
        Me.AddToMacroQuickButtonToolStripMenuItem.Name = "AddToMacroQuickButtonToolStripMenuItem"
        Me.AddToMacroQuickButtonToolStripMenuItem.Size = New System.Drawing.Size(331, 22)
        Me.AddToMacroQuickButtonToolStripMenuItem.Text = "Add to Macro Quick Button"
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(328, 6)
        Me.DeleteThisTaskToolStripMenuItem.Image = CType(resources.GetObject("DeleteThisTaskToolStripMenuItem.Image"), System.Drawing.Image)
        Me.DeleteThisTaskToolStripMenuItem.Name = "DeleteThisTaskToolStripMenuItem"
        Me.DeleteThisTaskToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.X), System.Windows.Forms.Keys)
        Me.DeleteThisTaskToolStripMenuItem.Size = New System.Drawing.Size(331, 22)
        Me.DeleteThisTaskToolStripMenuItem.Text = "Delete Task(s)"
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(328, 6)
        Me.ApplyDepreciationToolStripMenuItem.Image = My.Resources.Resources.percent
        Me.ApplyDepreciationToolStripMenuItem.Name = "ApplyDepreciationToolStripMenuItem"
        Me.ApplyDepreciationToolStripMenuItem.Size = New System.Drawing.Size(331, 22)
        Me.ApplyDepreciationToolStripMenuItem.Text = "Apply Depreciation"
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(328, 6)
        Me.IncludeTheseItemsInOverheadAndProfitToolStripMenuItem.Image = My.Resources.Resources.column_preferences
        Me.IncludeTheseItemsInOverheadAndProfitToolStripMenuItem.Name = "IncludeTheseItemsInOverheadAndProfitToolStripMenuItem"
        Me.IncludeTheseItemsInOverheadAndProfitToolStripMenuItem.Size = New System.Drawing.Size(331, 22)
        Me.IncludeTheseItemsInOverheadAndProfitToolStripMenuItem.Text = "Include these item(s) in Overhead and Profit"
        Me.ExcludeTheseItemsFromOverheadAndProfitToolStripMenuItem.Image = My.Resources.Resources.column_delete
        Me.ExcludeTheseItemsFromOverheadAndProfitToolStripMenuItem.Name = "ExcludeTheseItemsFromOverheadAndProfitToolStripMenuItem"
        Me.ExcludeTheseItemsFromOverheadAndProfitToolStripMenuItem.Size = New System.Drawing.Size(331, 22)
        Me.ExcludeTheseItemsFromOverheadAndProfitToolStripMenuItem.Text = "Exclude these item(s) from Overhead and Profit"
        Me.ToolStripSeparator24.Name = "ToolStripSeparator24"
        Me.ToolStripSeparator24.Size = New System.Drawing.Size(328, 6)
        Me.ApplySalesTaxToTheseItemsToolStripMenuItem.Name = "ApplySalesTaxToTheseItemsToolStripMenuItem"
        Me.ApplySalesTaxToTheseItemsToolStripMenuItem.Size = New System.Drawing.Size(331, 22)
        Me.ApplySalesTaxToTheseItemsToolStripMenuItem.Text = "Apply Sales Tax to these item(s)"
        Me.ExcludeSalesTaxFromTheseItemsToolStripMenuItem.Name = "ExcludeSalesTaxFromTheseItemsToolStripMenuItem"
        Me.ExcludeSalesTaxFromTheseItemsToolStripMenuItem.Size = New System.Drawing.Size(331, 22)
        Me.ExcludeSalesTaxFromTheseItemsToolStripMenuItem.Text = "Exclude Sales Tax from these item(s)"
        Me.ToolStripSeparator15.Name = "ToolStripSeparator15"
        Me.ToolStripSeparator15.Size = New System.Drawing.Size(328, 6)
        Me.AddMISCItemToThePriceListToolStripMenuItem.Image = My.Resources.Resources.currency_dollar
        Me.AddMISCItemToThePriceListToolStripMenuItem.Name = "AddMISCItemToThePriceListToolStripMenuItem"
        Me.AddMISCItemToThePriceListToolStripMenuItem.Size = New System.Drawing.Size(331, 22)
        Me.AddMISCItemToThePriceListToolStripMenuItem.Text = "Add MISC item to the Price List"
        Me.ToolStripSeparator17.Name = "ToolStripSeparator17"
        Me.ToolStripSeparator17.Size = New System.Drawing.Size(328, 6)
        Me.ApplyARandomPriceAdjustmentToolStripMenuItem.Image = My.Resources.Resources.replace2
        Me.ApplyARandomPriceAdjustmentToolStripMenuItem.Name = "ApplyARandomPriceAdjustmentToolStripMenuItem"
        Me.ApplyARandomPriceAdjustmentToolStripMenuItem.Size = New System.Drawing.Size(331, 22)
        Me.ApplyARandomPriceAdjustmentToolStripMenuItem.Text = "Apply a Random Price Adjustment"
        Me.ApplyARandomQuantityAdjustmentToolStripMenuItem.Image = My.Resources.Resources.refresh
        Me.ApplyARandomQuantityAdjustmentToolStripMenuItem.Name = "ApplyARandomQuantityAdjustmentToolStripMenuItem"
        Me.ApplyARandomQuantityAdjustmentToolStripMenuItem.Size = New System.Drawing.Size(331, 22)
        Me.ApplyARandomQuantityAdjustmentToolStripMenuItem.Text = "Apply a Random Quantity Adjustment"
        Me.ToolStripSeparator30.Name = "ToolStripSeparator30"
        Me.ToolStripSeparator30.Size = New System.Drawing.Size(328, 6)
        Me.ShowAllOccurrencesOfThisItemInThisEstimateToolStripMenuItem.Image = My.Resources.Resources.view
        Me.ShowAllOccurrencesOfThisItemInThisEstimateToolStripMenuItem.Name = "ShowAllOccurrencesOfThisItemInThisEstimateToolStripMenuItem"
        Me.ShowAllOccurrencesOfThisItemInThisEstimateToolStripMenuItem.Size = New System.Drawing.Size(331, 22)
        Me.ShowAllOccurrencesOfThisItemInThisEstimateToolStripMenuItem.Text = "Show all occurrences of this item in this estimate"
        '
        'mnuMain
        '
        Me.mnuMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.EstimateToolStripMenuItem, Me.PrintToolStripMenuItem1, Me.SaveToPDFToolStripMenuItem, Me.ManageMacrosToolStripMenuItem, Me.PriceListMenuItem, Me.OptionsToolStripMenuItem, Me.DepreciationToolStripMenuItem, Me.HelpToolStripMenuItem, Me.SaveCompleteToolStripMenuItem, Me.SaveWarningToolStripMenuItem, Me.SaveAndExitToolStripMenuItem, Me.CalculatorToolStripMenuItem})
        Me.mnuMain.Location = New System.Drawing.Point(0, 0)
        Me.mnuMain.Name = "mnuMain"
        Me.mnuMain.Size = New System.Drawing.Size(1236, 24)
        Me.mnuMain.TabIndex = 17
        Me.mnuMain.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ExitToolStripMenuItem1})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(37, 20)
        Me.FileToolStripMenuItem.Text = "&File"
        '
        'ExitToolStripMenuItem1
        '
        Me.ExitToolStripMenuItem1.Name = "ExitToolStripMenuItem1"
        Me.ExitToolStripMenuItem1.Size = New System.Drawing.Size(202, 22)
        Me.ExitToolStripMenuItem1.Text = "E&xit (Close this Estimate)"
        '
        'EstimateToolStripMenuItem
        '
        Me.EstimateToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EditEstimateDetailsToolStripMenuItem, Me.ToolStripSeparator12, Me.AddBuildingToolStripMenuItem, Me.AddUnitToolStripMenuItem, Me.AddRoomToolStripMenuItem, Me.ToolStripSeparator13, Me.AddPicturesToThisEstimateToolStripMenuItem, Me.ToolStripSeparator14, Me.SaveToolStripMenuItem, Me.ToolStripSeparator16, Me.EmailThisEstimateToolStripMenuItem, Me.ToolStripSeparator28, Me.PublishThisEstimateToolStripMenuItem, Me.CopyPublishedWebLinkAddressToClipboardToolStripMenuItem, Me.DeletePublishedCopyOfThisEstimatedeletesAllWebLinksToolStripMenuItem})
        Me.EstimateToolStripMenuItem.Name = "EstimateToolStripMenuItem"
        Me.EstimateToolStripMenuItem.Size = New System.Drawing.Size(64, 20)
        Me.EstimateToolStripMenuItem.Text = "&Estimate"
        '
        'EditEstimateDetailsToolStripMenuItem
        '
        Me.EditEstimateDetailsToolStripMenuItem.Image = My.Resources.Resources.users4
        Me.EditEstimateDetailsToolStripMenuItem.Name = "EditEstimateDetailsToolStripMenuItem"
        Me.EditEstimateDetailsToolStripMenuItem.Size = New System.Drawing.Size(392, 22)
        Me.EditEstimateDetailsToolStripMenuItem.Text = "Edit Customer and Property Details for this Estimate"
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        Me.ToolStripSeparator12.Size = New System.Drawing.Size(389, 6)
        '
        'AddBuildingToolStripMenuItem
        '
        Me.AddBuildingToolStripMenuItem.Image = My.Resources.Resources.house
        Me.AddBuildingToolStripMenuItem.Name = "AddBuildingToolStripMenuItem"
        Me.AddBuildingToolStripMenuItem.Size = New System.Drawing.Size(392, 22)
        Me.AddBuildingToolStripMenuItem.Text = "Add a Building to this Estimate"
        '
        'AddUnitToolStripMenuItem
        '
        Me.AddUnitToolStripMenuItem.Image = My.Resources.Resources.houses
        Me.AddUnitToolStripMenuItem.Name = "AddUnitToolStripMenuItem"
        Me.AddUnitToolStripMenuItem.Size = New System.Drawing.Size(392, 22)
        Me.AddUnitToolStripMenuItem.Text = "Add a Unit to a Building"
        '
        'AddRoomToolStripMenuItem
        '
        Me.AddRoomToolStripMenuItem.Name = "AddRoomToolStripMenuItem"
        Me.AddRoomToolStripMenuItem.Size = New System.Drawing.Size(392, 22)
        Me.AddRoomToolStripMenuItem.Text = "Add a Room"
        '
        'ToolStripSeparator13
        '
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        Me.ToolStripSeparator13.Size = New System.Drawing.Size(389, 6)
        '
        'AddPicturesToThisEstimateToolStripMenuItem
        '
        Me.AddPicturesToThisEstimateToolStripMenuItem.Image = My.Resources.Resources.photo_scenery
        Me.AddPicturesToThisEstimateToolStripMenuItem.Name = "AddPicturesToThisEstimateToolStripMenuItem"
        Me.AddPicturesToThisEstimateToolStripMenuItem.Size = New System.Drawing.Size(392, 22)
        Me.AddPicturesToThisEstimateToolStripMenuItem.Text = "Add Pictures to this Estimate"
        '
        'ToolStripSeparator14
        '
        Me.ToolStripSeparator14.Name = "ToolStripSeparator14"
        Me.ToolStripSeparator14.Size = New System.Drawing.Size(389, 6)
        '
        'SaveToolStripMenuItem
        '
        Me.SaveToolStripMenuItem.Image = My.Resources.Resources.disk_blue
        Me.SaveToolStripMenuItem.Name = "SaveToolStripMenuItem"
        Me.SaveToolStripMenuItem.Size = New System.Drawing.Size(392, 22)
        Me.SaveToolStripMenuItem.Text = "Save this Estimate"
        '
        'ToolStripSeparator16
        '
        Me.ToolStripSeparator16.Name = "ToolStripSeparator16"
        Me.ToolStripSeparator16.Size = New System.Drawing.Size(389, 6)
        '
        'EmailThisEstimateToolStripMenuItem
        '
        Me.EmailThisEstimateToolStripMenuItem.Image = My.Resources.Resources.mail2
        Me.EmailThisEstimateToolStripMenuItem.Name = "EmailThisEstimateToolStripMenuItem"
        Me.EmailThisEstimateToolStripMenuItem.Size = New System.Drawing.Size(392, 22)
        Me.EmailThisEstimateToolStripMenuItem.Text = "Email this Estimate"
        '
        'ToolStripSeparator28
        '
        Me.ToolStripSeparator28.Name = "ToolStripSeparator28"
        Me.ToolStripSeparator28.Size = New System.Drawing.Size(389, 6)
        '
        'PublishThisEstimateToolStripMenuItem
        '
        Me.PublishThisEstimateToolStripMenuItem.Image = My.Resources.Resources.server_add
        Me.PublishThisEstimateToolStripMenuItem.Name = "PublishThisEstimateToolStripMenuItem"
        Me.PublishThisEstimateToolStripMenuItem.Size = New System.Drawing.Size(392, 22)
        Me.PublishThisEstimateToolStripMenuItem.Text = "Publish this Estimate"
        '
        'CopyPublishedWebLinkAddressToClipboardToolStripMenuItem
        '
        Me.CopyPublishedWebLinkAddressToClipboardToolStripMenuItem.Image = My.Resources.Resources.server_mail
        Me.CopyPublishedWebLinkAddressToClipboardToolStripMenuItem.Name = "CopyPublishedWebLinkAddressToClipboardToolStripMenuItem"
        Me.CopyPublishedWebLinkAddressToClipboardToolStripMenuItem.Size = New System.Drawing.Size(392, 22)
        Me.CopyPublishedWebLinkAddressToClipboardToolStripMenuItem.Text = "Copy published web link address to clipboard"
        '
        'DeletePublishedCopyOfThisEstimatedeletesAllWebLinksToolStripMenuItem
        '
        Me.DeletePublishedCopyOfThisEstimatedeletesAllWebLinksToolStripMenuItem.Image = My.Resources.Resources.server_delete
        Me.DeletePublishedCopyOfThisEstimatedeletesAllWebLinksToolStripMenuItem.Name = "DeletePublishedCopyOfThisEstimatedeletesAllWebLinksToolStripMenuItem"
        Me.DeletePublishedCopyOfThisEstimatedeletesAllWebLinksToolStripMenuItem.Size = New System.Drawing.Size(392, 22)
        Me.DeletePublishedCopyOfThisEstimatedeletesAllWebLinksToolStripMenuItem.Text = "Delete Published Copy of this Estimate (deletes all web links)"
        '
        'PrintToolStripMenuItem1
        '
        Me.PrintToolStripMenuItem1.Image = My.Resources.Resources.printer
        Me.PrintToolStripMenuItem1.Name = "PrintToolStripMenuItem1"
        Me.PrintToolStripMenuItem1.Size = New System.Drawing.Size(60, 20)
        Me.PrintToolStripMenuItem1.Text = "Print"
        '
        'SaveToPDFToolStripMenuItem
        '
        Me.SaveToPDFToolStripMenuItem.Image = My.Resources.Resources.PDFIcon
        Me.SaveToPDFToolStripMenuItem.Name = "SaveToPDFToolStripMenuItem"
        Me.SaveToPDFToolStripMenuItem.Size = New System.Drawing.Size(97, 20)
        Me.SaveToPDFToolStripMenuItem.Text = "Save to PDF"
        '
        'ManageMacrosToolStripMenuItem
        '
        Me.ManageMacrosToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RegularMacrosToolStripMenuItem, Me.ToolStripSeparator18, Me.ExportQuickButtonMacrosToolStripMenuItem, Me.ImportQuickButtonMacrosToolStripMenuItem})
        Me.ManageMacrosToolStripMenuItem.Name = "ManageMacrosToolStripMenuItem"
        Me.ManageMacrosToolStripMenuItem.Size = New System.Drawing.Size(58, 20)
        Me.ManageMacrosToolStripMenuItem.Text = "&Macros"
        '
        'RegularMacrosToolStripMenuItem
        '
        Me.RegularMacrosToolStripMenuItem.Name = "RegularMacrosToolStripMenuItem"
        Me.RegularMacrosToolStripMenuItem.Size = New System.Drawing.Size(225, 22)
        Me.RegularMacrosToolStripMenuItem.Text = "Manage Regular Macros"
        '
        'ToolStripSeparator18
        '
        Me.ToolStripSeparator18.Name = "ToolStripSeparator18"
        Me.ToolStripSeparator18.Size = New System.Drawing.Size(222, 6)
        '
        'ExportQuickButtonMacrosToolStripMenuItem
        '
        Me.ExportQuickButtonMacrosToolStripMenuItem.Name = "ExportQuickButtonMacrosToolStripMenuItem"
        Me.ExportQuickButtonMacrosToolStripMenuItem.Size = New System.Drawing.Size(225, 22)
        Me.ExportQuickButtonMacrosToolStripMenuItem.Text = "Export Quick Button Macros"
        '
        'ImportQuickButtonMacrosToolStripMenuItem
        '
        Me.ImportQuickButtonMacrosToolStripMenuItem.Name = "ImportQuickButtonMacrosToolStripMenuItem"
        Me.ImportQuickButtonMacrosToolStripMenuItem.Size = New System.Drawing.Size(225, 22)
        Me.ImportQuickButtonMacrosToolStripMenuItem.Text = "Import Quick Button Macros"
        '
        'PriceListMenuItem
        '
        Me.PriceListMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PriceListPaletteToolStripMenuItem, Me.ToolStripSeparator29, Me.ImportCraftsmanPriceListToolStripMenuItem, Me.EditIndividualItemsToolStripMenuItem, Me.FactoringToolStripMenuItem})
        Me.PriceListMenuItem.Name = "PriceListMenuItem"
        Me.PriceListMenuItem.Size = New System.Drawing.Size(56, 20)
        Me.PriceListMenuItem.Text = "&Pricing"
        '
        'PriceListPaletteToolStripMenuItem
        '
        Me.PriceListPaletteToolStripMenuItem.Image = My.Resources.Resources.pie_chart
        Me.PriceListPaletteToolStripMenuItem.Name = "PriceListPaletteToolStripMenuItem"
        Me.PriceListPaletteToolStripMenuItem.Size = New System.Drawing.Size(370, 22)
        Me.PriceListPaletteToolStripMenuItem.Text = "Price List Palette"
        '
        'ToolStripSeparator29
        '
        Me.ToolStripSeparator29.Name = "ToolStripSeparator29"
        Me.ToolStripSeparator29.Size = New System.Drawing.Size(367, 6)
        '
        'ImportCraftsmanPriceListToolStripMenuItem
        '
        Me.ImportCraftsmanPriceListToolStripMenuItem.Name = "ImportCraftsmanPriceListToolStripMenuItem"
        Me.ImportCraftsmanPriceListToolStripMenuItem.Size = New System.Drawing.Size(370, 22)
        Me.ImportCraftsmanPriceListToolStripMenuItem.Text = "Import Craftsman Price List"
        Me.ImportCraftsmanPriceListToolStripMenuItem.Visible = False
        '
        'EditIndividualItemsToolStripMenuItem
        '
        Me.EditIndividualItemsToolStripMenuItem.Image = My.Resources.Resources.currency_dollar
        Me.EditIndividualItemsToolStripMenuItem.Name = "EditIndividualItemsToolStripMenuItem"
        Me.EditIndividualItemsToolStripMenuItem.Size = New System.Drawing.Size(370, 22)
        Me.EditIndividualItemsToolStripMenuItem.Text = "Manage Price Lists"
        '
        'FactoringToolStripMenuItem
        '
        Me.FactoringToolStripMenuItem.Image = My.Resources.Resources.percent
        Me.FactoringToolStripMenuItem.Name = "FactoringToolStripMenuItem"
        Me.FactoringToolStripMenuItem.Size = New System.Drawing.Size(370, 22)
        Me.FactoringToolStripMenuItem.Text = "Factoring - adjust Multiple Line Items by % or by $ value"
        '
        'OptionsToolStripMenuItem
        '
        Me.OptionsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GlobalPreferencesToolStripMenuItem})
        Me.OptionsToolStripMenuItem.Name = "OptionsToolStripMenuItem"
        Me.OptionsToolStripMenuItem.Size = New System.Drawing.Size(72, 20)
        Me.OptionsToolStripMenuItem.Text = "&Configure"
        '
        'GlobalPreferencesToolStripMenuItem
        '
        Me.GlobalPreferencesToolStripMenuItem.Name = "GlobalPreferencesToolStripMenuItem"
        Me.GlobalPreferencesToolStripMenuItem.Size = New System.Drawing.Size(172, 22)
        Me.GlobalPreferencesToolStripMenuItem.Text = "Global Preferences"
        '
        'DepreciationToolStripMenuItem
        '
        Me.DepreciationToolStripMenuItem.Name = "DepreciationToolStripMenuItem"
        Me.DepreciationToolStripMenuItem.Size = New System.Drawing.Size(86, 20)
        Me.DepreciationToolStripMenuItem.Text = "&Depreciation"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AboutToolStripMenuItem, Me.MyIScopeCustomerNumberIDIsToolStripMenuItem, Me.ToolStripSeparator19, Me.VideoToolStripMenuItem, Me.DownloadInstructionalVideosToolStripMenuItem, Me.ToolStripSeparator20, Me.EmailTechSupportToolStripMenuItem, Me.SendTextMessageToTechSupportToolStripMenuItem, Me.StartRemoteSupportTeamViewerToolStripMenuItem, Me.SuggestionBoxToolStripMenuItem, Me.ToolStripSeparator21, Me.UpdateTrialToolStripMenuItem, Me.RegisterIScopeToolStripMenuItem})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(44, 20)
        Me.HelpToolStripMenuItem.Text = "&Help"
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(349, 22)
        Me.AboutToolStripMenuItem.Text = "&About"
        '
        'MyIScopeCustomerNumberIDIsToolStripMenuItem
        '
        Me.MyIScopeCustomerNumberIDIsToolStripMenuItem.Name = "MyIScopeCustomerNumberIDIsToolStripMenuItem"
        Me.MyIScopeCustomerNumberIDIsToolStripMenuItem.Size = New System.Drawing.Size(349, 22)
        Me.MyIScopeCustomerNumberIDIsToolStripMenuItem.Text = "My iScope Customer Number (ID) is "
        '
        'ToolStripSeparator19
        '
        Me.ToolStripSeparator19.Name = "ToolStripSeparator19"
        Me.ToolStripSeparator19.Size = New System.Drawing.Size(346, 6)
        '
        'VideoToolStripMenuItem
        '
        Me.VideoToolStripMenuItem.Name = "VideoToolStripMenuItem"
        Me.VideoToolStripMenuItem.Size = New System.Drawing.Size(349, 22)
        Me.VideoToolStripMenuItem.Text = "Instructional Videos"
        '
        'DownloadInstructionalVideosToolStripMenuItem
        '
        Me.DownloadInstructionalVideosToolStripMenuItem.Name = "DownloadInstructionalVideosToolStripMenuItem"
        Me.DownloadInstructionalVideosToolStripMenuItem.Size = New System.Drawing.Size(349, 22)
        Me.DownloadInstructionalVideosToolStripMenuItem.Text = "Download Instructional Videos"
        '
        'ToolStripSeparator20
        '
        Me.ToolStripSeparator20.Name = "ToolStripSeparator20"
        Me.ToolStripSeparator20.Size = New System.Drawing.Size(346, 6)
        '
        'EmailTechSupportToolStripMenuItem
        '
        Me.EmailTechSupportToolStripMenuItem.Name = "EmailTechSupportToolStripMenuItem"
        Me.EmailTechSupportToolStripMenuItem.Size = New System.Drawing.Size(349, 22)
        Me.EmailTechSupportToolStripMenuItem.Text = "Email Tech Support (support@helpdesk.example)"
        '
        'SendTextMessageToTechSupportToolStripMenuItem
        '
        Me.SendTextMessageToTechSupportToolStripMenuItem.Name = "SendTextMessageToTechSupportToolStripMenuItem"
        Me.SendTextMessageToTechSupportToolStripMenuItem.Size = New System.Drawing.Size(349, 22)
        Me.SendTextMessageToTechSupportToolStripMenuItem.Text = "Send Text Message to Tech Support"
        '
        'StartRemoteSupportTeamViewerToolStripMenuItem
        '
        Me.StartRemoteSupportTeamViewerToolStripMenuItem.Name = "StartRemoteSupportTeamViewerToolStripMenuItem"
        Me.StartRemoteSupportTeamViewerToolStripMenuItem.Size = New System.Drawing.Size(349, 22)
        Me.StartRemoteSupportTeamViewerToolStripMenuItem.Text = "Start Remote Support (Team Viewer)"
        '
        'SuggestionBoxToolStripMenuItem
        '
        Me.SuggestionBoxToolStripMenuItem.Name = "SuggestionBoxToolStripMenuItem"
        Me.SuggestionBoxToolStripMenuItem.Size = New System.Drawing.Size(349, 22)
        Me.SuggestionBoxToolStripMenuItem.Text = "Suggestion Box"
        '
        'ToolStripSeparator21
        '
        Me.ToolStripSeparator21.Name = "ToolStripSeparator21"
        Me.ToolStripSeparator21.Size = New System.Drawing.Size(346, 6)
        '
        'UpdateTrialToolStripMenuItem
        '
        Me.UpdateTrialToolStripMenuItem.Name = "UpdateTrialToolStripMenuItem"
        Me.UpdateTrialToolStripMenuItem.Size = New System.Drawing.Size(349, 22)
        Me.UpdateTrialToolStripMenuItem.Text = "Lease iScope"
        '
        'RegisterIScopeToolStripMenuItem
        '
        Me.RegisterIScopeToolStripMenuItem.Name = "RegisterIScopeToolStripMenuItem"
        Me.RegisterIScopeToolStripMenuItem.Size = New System.Drawing.Size(349, 22)
        Me.RegisterIScopeToolStripMenuItem.Text = "Edit your Contact Details"
        '
        'SaveCompleteToolStripMenuItem
        '
        Me.SaveCompleteToolStripMenuItem.Image = CType(resources.GetObject("SaveCompleteToolStripMenuItem.Image"), System.Drawing.Image)
        Me.SaveCompleteToolStripMenuItem.Name = "SaveCompleteToolStripMenuItem"
        Me.SaveCompleteToolStripMenuItem.Size = New System.Drawing.Size(59, 20)
        Me.SaveCompleteToolStripMenuItem.Text = "&Save"
        '
        'SaveWarningToolStripMenuItem
        '
        Me.SaveWarningToolStripMenuItem.Image = CType(resources.GetObject("SaveWarningToolStripMenuItem.Image"), System.Drawing.Image)
        Me.SaveWarningToolStripMenuItem.Name = "SaveWarningToolStripMenuItem"
        Me.SaveWarningToolStripMenuItem.Size = New System.Drawing.Size(108, 20)
        Me.SaveWarningToolStripMenuItem.Text = "&Save Changes"
        '
        'SaveAndExitToolStripMenuItem
        '
        Me.SaveAndExitToolStripMenuItem.Image = CType(resources.GetObject("SaveAndExitToolStripMenuItem.Image"), System.Drawing.Image)
        Me.SaveAndExitToolStripMenuItem.Name = "SaveAndExitToolStripMenuItem"
        Me.SaveAndExitToolStripMenuItem.Size = New System.Drawing.Size(103, 20)
        Me.SaveAndExitToolStripMenuItem.Text = "Save and E&xit"
        '
        'CalculatorToolStripMenuItem
        '
        Me.CalculatorToolStripMenuItem.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.CalculatorToolStripMenuItem.Image = My.Resources.Resources.calculator
        Me.CalculatorToolStripMenuItem.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CalculatorToolStripMenuItem.Name = "CalculatorToolStripMenuItem"
        Me.CalculatorToolStripMenuItem.Size = New System.Drawing.Size(89, 20)
        Me.CalculatorToolStripMenuItem.Text = "Calculator"
        Me.CalculatorToolStripMenuItem.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        '
        'tmrButton
        '
        Me.tmrButton.Interval = 200
        '
        'bgwUsageData
        '
        Me.bgwUsageData.WorkerSupportsCancellation = True
        '
        'mnuMacroQuickKeyGroups
        '
        Me.mnuMacroQuickKeyGroups.Name = "mnuMacroHotKeyGroups"
        Me.mnuMacroQuickKeyGroups.Size = New System.Drawing.Size(61, 4)
        '
        'mnuMacroQuickKeyCombo
        '
        Me.mnuMacroQuickKeyCombo.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AddCategoryToolStripMenuItem, Me.RenameCategoryToolStripMenuItem, Me.MoveThisButtonGroupToToolStripMenuItem, Me.CopyThisButtonGroupToCategoryToolStripMenuItem, Me.ToolStripSeparator26, Me.DeleteGroupToolStripMenuItem})
        Me.mnuMacroQuickKeyCombo.Name = "mnuMacroHotKeyGroups"
        Me.mnuMacroQuickKeyCombo.Size = New System.Drawing.Size(267, 120)
        '
        'AddCategoryToolStripMenuItem
        '
        Me.AddCategoryToolStripMenuItem.Name = "AddCategoryToolStripMenuItem"
        Me.AddCategoryToolStripMenuItem.Size = New System.Drawing.Size(266, 22)
        Me.AddCategoryToolStripMenuItem.Text = "Add a button Group"
        '
        'RenameCategoryToolStripMenuItem
        '
        Me.RenameCategoryToolStripMenuItem.Name = "RenameCategoryToolStripMenuItem"
        Me.RenameCategoryToolStripMenuItem.Size = New System.Drawing.Size(266, 22)
        Me.RenameCategoryToolStripMenuItem.Text = "Rename this button Group"
        '
        'MoveThisButtonGroupToToolStripMenuItem
        '
        Me.MoveThisButtonGroupToToolStripMenuItem.Name = "MoveThisButtonGroupToToolStripMenuItem"
        Me.MoveThisButtonGroupToToolStripMenuItem.Size = New System.Drawing.Size(266, 22)
        Me.MoveThisButtonGroupToToolStripMenuItem.Text = "Move this button Group to Category"
        '
        'CopyThisButtonGroupToCategoryToolStripMenuItem
        '
        Me.CopyThisButtonGroupToCategoryToolStripMenuItem.Name = "CopyThisButtonGroupToCategoryToolStripMenuItem"
        Me.CopyThisButtonGroupToCategoryToolStripMenuItem.Size = New System.Drawing.Size(266, 22)
        Me.CopyThisButtonGroupToCategoryToolStripMenuItem.Text = "Copy this button Group to Category"
        '
        'ToolStripSeparator26
        '
        Me.ToolStripSeparator26.Name = "ToolStripSeparator26"
        Me.ToolStripSeparator26.Size = New System.Drawing.Size(263, 6)
        '
        'DeleteGroupToolStripMenuItem
        '
        Me.DeleteGroupToolStripMenuItem.Name = "DeleteGroupToolStripMenuItem"
        Me.DeleteGroupToolStripMenuItem.Size = New System.Drawing.Size(266, 22)
        Me.DeleteGroupToolStripMenuItem.Text = "Delete this button Group"
        '
        'dlgExport
        '
        Me.dlgExport.DefaultExt = "ism"
        Me.dlgExport.Filter = "iScope Macro|*ism"
        Me.dlgExport.Title = "Where do you want to save your Macro export file?"
        '
        'dlgImport
        '
        Me.dlgImport.DefaultExt = "ism"
        Me.dlgImport.Filter = "iScope Macro|*ism"
        Me.dlgImport.Title = "Choose the Macro file to import"
        '
        'mnuMacroQuickKeyCategoryCombo
        '
        Me.mnuMacroQuickKeyCategoryCombo.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AddQuickButtonCategory, Me.RenameQuickButtonCategory, Me.DeleteQuickButtonCategory})
        Me.mnuMacroQuickKeyCategoryCombo.Name = "mnuMacroHotKeyGroups"
        Me.mnuMacroQuickKeyCategoryCombo.Size = New System.Drawing.Size(191, 70)
        '
        'AddQuickButtonCategory
        '
        Me.AddQuickButtonCategory.Name = "AddQuickButtonCategory"
        Me.AddQuickButtonCategory.Size = New System.Drawing.Size(190, 22)
        Me.AddQuickButtonCategory.Text = "Add a New Category"
        '
        'RenameQuickButtonCategory
        '
        Me.RenameQuickButtonCategory.Name = "RenameQuickButtonCategory"
        Me.RenameQuickButtonCategory.Size = New System.Drawing.Size(190, 22)
        Me.RenameQuickButtonCategory.Text = "Rename this Category"
        '
        'DeleteQuickButtonCategory
        '
        Me.DeleteQuickButtonCategory.Name = "DeleteQuickButtonCategory"
        Me.DeleteQuickButtonCategory.Size = New System.Drawing.Size(190, 22)
        Me.DeleteQuickButtonCategory.Text = "Delete this Category"
        '
        'tmrQtySort
        '
        Me.tmrQtySort.Interval = 500
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1236, 724)
        Me.Controls.Add(Me.mnuMain)
        Me.Controls.Add(Me.pnlSide)
        Me.Controls.Add(Me.pnlRoom)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "frmMain"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.mnuRoom.ResumeLayout(False)
        Me.pnlRoom.ResumeLayout(False)
        Me.pnlRoom.PerformLayout()
        Me.pnlMacroHotKeys.ResumeLayout(False)
        Me.pnlQuickButtons.ResumeLayout(False)
        CType(Me.nMacroHotKey, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlTotals.ResumeLayout(False)
        Me.pnlTotals.PerformLayout()
        Me.myTabs.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.pnlDimensions.ResumeLayout(False)
        Me.pnlDimensions.PerformLayout()
        Me.grpFixtures.ResumeLayout(False)
        Me.grpFixtures.PerformLayout()
        Me.grpOpenings.ResumeLayout(False)
        Me.grpOpenings.PerformLayout()
        Me.grpDims.ResumeLayout(False)
        Me.grpDims.PerformLayout()
        Me.grpOffsets.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.pnlTasks.ResumeLayout(False)
        Me.pnlTasks.PerformLayout()
        Me.pnlCalc.ResumeLayout(False)
        Me.pnlCalc.PerformLayout()
        Me.pnlCalcOperators.ResumeLayout(False)
        CType(Me.QtyUpDown2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlCalcShortCuts.ResumeLayout(False)
        Me.pnlCalcMain.ResumeLayout(False)
        CType(Me.picCalcClose, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlHelp.ResumeLayout(False)
        Me.pnlHelp.PerformLayout()
        CType(Me.picHelp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpTasks.ResumeLayout(False)
        Me.grpTasks.PerformLayout()
        CType(Me.picQuantifier, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDep, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.QtyUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        Me.mnuMacroQuickKeys.ResumeLayout(False)
        Me.pnlSide.ResumeLayout(False)
        Me.pnlSide.PerformLayout()
        Me.pnlTreeView.ResumeLayout(False)
        Me.pnlButtons.ResumeLayout(False)
        Me.mnuBuilding.ResumeLayout(False)
        Me.mnuTasks.ResumeLayout(False)
        Me.mnuMain.ResumeLayout(False)
        Me.mnuMain.PerformLayout()
        Me.mnuMacroQuickKeyCombo.ResumeLayout(False)
        Me.mnuMacroQuickKeyCategoryCombo.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
