Partial Class frmProject
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmProject))
        Me.mnuProject = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.AddANewProjectToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CopyThisEstimateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RenameThisEstimateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ImportAProjectToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExportThisProjectToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.DeleteThisProjectToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.MarkThisEstimateAsCompleteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MarkThisEstimateAsInProgressToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.MakeThisEstimateATemplateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RemoveTemplateStatusFromThisEstimateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator14 = New System.Windows.Forms.ToolStripSeparator()
        Me.UploadThisEstimateToTheCloudToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator16 = New System.Windows.Forms.ToolStripSeparator()
        Me.PublishThisEstimateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CopyPublishedWebAddressToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeletePublishedEstimateToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnAddEstimate = New System.Windows.Forms.Button()
        Me.lvwProjects = New gListviewControl.gListView()
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader4 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader14 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader15 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader6 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader5 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader13 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader16 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader17 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader18 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader19 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader20 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader21 = New System.Windows.Forms.ColumnHeader()
        Me.lvwImages = New System.Windows.Forms.ImageList(Me.components)
        Me.grpSearch = New System.Windows.Forms.GroupBox()
        Me.btnCancelSearch = New System.Windows.Forms.Button()
        Me.btnSearch = New System.Windows.Forms.Button()
        Me.txtKeyWord5 = New System.Windows.Forms.TextBox()
        Me.txtKeyWord4 = New System.Windows.Forms.TextBox()
        Me.txtKeyWord3 = New System.Windows.Forms.TextBox()
        Me.txtKeyWord2 = New System.Windows.Forms.TextBox()
        Me.txtKeyWord1 = New System.Windows.Forms.TextBox()
        Me.mnuMain = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DatabaseBackUpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DatabaseRestoreToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExitToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.EstimateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AddNewEstimateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CopyThisEstimateToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.RenameThisEstimateToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.ImportAnEstimateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExportThisEstimateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.DeleteThisEstimateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.MarkThisEstimateAsCompleteToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MarkThisEstimateAsInProgressToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator()
        Me.MakeThisEstimateATemplateToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.RemoveTemplateStatusFromThisEstimateToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator()
        Me.UploadThisEstimateToTheCloudToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator17 = New System.Windows.Forms.ToolStripSeparator()
        Me.PublishThisEstimateToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.CopyPublishedWebAddressToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeletePublishedEstimateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PrintToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveToPDFToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ManageMacrosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PriceListMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PriceListPaletteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator18 = New System.Windows.Forms.ToolStripSeparator()
        Me.ImportCraftsmanPriceListToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditIndividualItemsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OptionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GlobalPreferencesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MyIScopeCustomerNumberIDIsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.VideoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DownloadInstructionalVideosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.EmailTechSupportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SendTextMessageToTechSupportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StartRemoteSupportTeamViewerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SuggestionBoxToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.UpdateTrialToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RegisterIScopeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.pnlBase = New System.Windows.Forms.Panel()
        Me.lblVersion = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.btnPlayVideo = New System.Windows.Forms.Button()
        Me.cboVideo = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.picVideo = New System.Windows.Forms.PictureBox()
        Me.chkComplete = New System.Windows.Forms.CheckBox()
        Me.pnlRight = New System.Windows.Forms.Panel()
        Me.lblColumns = New System.Windows.Forms.Label()
        Me.chkDisplayColumns = New System.Windows.Forms.CheckedListBox()
        Me.chkTemplate = New System.Windows.Forms.CheckBox()
        Me.chkInProgress = New System.Windows.Forms.CheckBox()
        Me.bgwExport = New System.ComponentModel.BackgroundWorker()
        Me.bgwImport = New System.ComponentModel.BackgroundWorker()
        Me.cboProjectsType = New System.Windows.Forms.ComboBox()
        Me.pnlCloud = New System.Windows.Forms.Panel()
        Me.btnManageShare = New System.Windows.Forms.Button()
        Me.lvwCloud = New gListviewControl.gListView()
        Me.ColumnHeader7 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader8 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader9 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader10 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader11 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader12 = New System.Windows.Forms.ColumnHeader()
        Me.mnuCloud = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.DownloadACopyOfThisEstimateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator15 = New System.Windows.Forms.ToolStripSeparator()
        Me.DeleteThisEstimateFromCloudSharingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.bgwUpload = New System.ComponentModel.BackgroundWorker()
        Me.bgwStats = New System.ComponentModel.BackgroundWorker()
        Me.btnContactManager = New System.Windows.Forms.Button()
        Me.mnuProject.SuspendLayout()
        Me.grpSearch.SuspendLayout()
        Me.mnuMain.SuspendLayout()
        Me.pnlBase.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.picVideo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlRight.SuspendLayout()
        Me.pnlCloud.SuspendLayout()
        Me.mnuCloud.SuspendLayout()
        Me.SuspendLayout()
        '
        'mnuProject
        '
        Me.mnuProject.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AddANewProjectToolStripMenuItem, Me.CopyThisEstimateToolStripMenuItem, Me.RenameThisEstimateToolStripMenuItem, Me.ToolStripSeparator3, Me.ImportAProjectToolStripMenuItem, Me.ExportThisProjectToolStripMenuItem, Me.ToolStripSeparator2, Me.DeleteThisProjectToolStripMenuItem, Me.ToolStripSeparator1, Me.MarkThisEstimateAsCompleteToolStripMenuItem, Me.MarkThisEstimateAsInProgressToolStripMenuItem, Me.ToolStripSeparator7, Me.MakeThisEstimateATemplateToolStripMenuItem, Me.RemoveTemplateStatusFromThisEstimateToolStripMenuItem, Me.ToolStripSeparator14, Me.UploadThisEstimateToTheCloudToolStripMenuItem1, Me.ToolStripSeparator16, Me.PublishThisEstimateToolStripMenuItem, Me.CopyPublishedWebAddressToolStripMenuItem1, Me.DeletePublishedEstimateToolStripMenuItem1})
        Me.mnuProject.Name = "mnuProject"
        Me.mnuProject.Size = New System.Drawing.Size(393, 348)
        '
        'AddANewProjectToolStripMenuItem
        '
        Me.AddANewProjectToolStripMenuItem.Image = My.Resources.Resources.add
        Me.AddANewProjectToolStripMenuItem.Name = "AddANewProjectToolStripMenuItem"
        Me.AddANewProjectToolStripMenuItem.Size = New System.Drawing.Size(392, 22)
        Me.AddANewProjectToolStripMenuItem.Text = "Add a New Estimate"
        '
        'CopyThisEstimateToolStripMenuItem
        '
        Me.CopyThisEstimateToolStripMenuItem.Image = My.Resources.Resources.edit
        Me.CopyThisEstimateToolStripMenuItem.Name = "CopyThisEstimateToolStripMenuItem"
        Me.CopyThisEstimateToolStripMenuItem.Size = New System.Drawing.Size(392, 22)
        Me.CopyThisEstimateToolStripMenuItem.Text = "Copy this Estimate"
        '
        'RenameThisEstimateToolStripMenuItem
        '
        Me.RenameThisEstimateToolStripMenuItem.Image = My.Resources.Resources.refresh
        Me.RenameThisEstimateToolStripMenuItem.Name = "RenameThisEstimateToolStripMenuItem"
        Me.RenameThisEstimateToolStripMenuItem.Size = New System.Drawing.Size(392, 22)
        Me.RenameThisEstimateToolStripMenuItem.Text = "Rename this Estimate"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(389, 6)
        '
        'ImportAProjectToolStripMenuItem
        '
        Me.ImportAProjectToolStripMenuItem.Image = My.Resources.Resources.import1
        Me.ImportAProjectToolStripMenuItem.Name = "ImportAProjectToolStripMenuItem"
        Me.ImportAProjectToolStripMenuItem.Size = New System.Drawing.Size(392, 22)
        Me.ImportAProjectToolStripMenuItem.Text = "Import an Estimate"
        '
        'ExportThisProjectToolStripMenuItem
        '
        Me.ExportThisProjectToolStripMenuItem.Image = My.Resources.Resources.export1
        Me.ExportThisProjectToolStripMenuItem.Name = "ExportThisProjectToolStripMenuItem"
        Me.ExportThisProjectToolStripMenuItem.Size = New System.Drawing.Size(392, 22)
        Me.ExportThisProjectToolStripMenuItem.Text = "Export this Estimate"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(389, 6)
        '
        'DeleteThisProjectToolStripMenuItem
        '
        Me.DeleteThisProjectToolStripMenuItem.Image = My.Resources.Resources.delete2
        Me.DeleteThisProjectToolStripMenuItem.Name = "DeleteThisProjectToolStripMenuItem"
        Me.DeleteThisProjectToolStripMenuItem.Size = New System.Drawing.Size(392, 22)
        Me.DeleteThisProjectToolStripMenuItem.Text = "Delete this Estimate"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(389, 6)
        '
        'MarkThisEstimateAsCompleteToolStripMenuItem
        '
        Me.MarkThisEstimateAsCompleteToolStripMenuItem.Image = My.Resources.Resources.check
        Me.MarkThisEstimateAsCompleteToolStripMenuItem.Name = "MarkThisEstimateAsCompleteToolStripMenuItem"
        Me.MarkThisEstimateAsCompleteToolStripMenuItem.Size = New System.Drawing.Size(392, 22)
        Me.MarkThisEstimateAsCompleteToolStripMenuItem.Text = "Mark this Estimate as Complete"
        '
        'MarkThisEstimateAsInProgressToolStripMenuItem
        '
        Me.MarkThisEstimateAsInProgressToolStripMenuItem.Image = My.Resources.Resources.wrench
        Me.MarkThisEstimateAsInProgressToolStripMenuItem.Name = "MarkThisEstimateAsInProgressToolStripMenuItem"
        Me.MarkThisEstimateAsInProgressToolStripMenuItem.Size = New System.Drawing.Size(392, 22)
        Me.MarkThisEstimateAsInProgressToolStripMenuItem.Text = "Mark this Estimate as In Progress"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(389, 6)
        '
        'MakeThisEstimateATemplateToolStripMenuItem
        '
        Me.MakeThisEstimateATemplateToolStripMenuItem.Image = My.Resources.Resources.bookmark_add
        Me.MakeThisEstimateATemplateToolStripMenuItem.Name = "MakeThisEstimateATemplateToolStripMenuItem"
        Me.MakeThisEstimateATemplateToolStripMenuItem.Size = New System.Drawing.Size(392, 22)
        Me.MakeThisEstimateATemplateToolStripMenuItem.Text = "Make this Estimate a Template"
        '
        'RemoveTemplateStatusFromThisEstimateToolStripMenuItem
        '
        Me.RemoveTemplateStatusFromThisEstimateToolStripMenuItem.Image = My.Resources.Resources.bookmark_delete
        Me.RemoveTemplateStatusFromThisEstimateToolStripMenuItem.Name = "RemoveTemplateStatusFromThisEstimateToolStripMenuItem"
        Me.RemoveTemplateStatusFromThisEstimateToolStripMenuItem.Size = New System.Drawing.Size(392, 22)
        Me.RemoveTemplateStatusFromThisEstimateToolStripMenuItem.Text = "Remove Template status from this Estimate"
        '
        'ToolStripSeparator14
        '
        Me.ToolStripSeparator14.Name = "ToolStripSeparator14"
        Me.ToolStripSeparator14.Size = New System.Drawing.Size(389, 6)
        '
        'UploadThisEstimateToTheCloudToolStripMenuItem1
        '
        Me.UploadThisEstimateToTheCloudToolStripMenuItem1.Image = My.Resources.Resources.arrow_up_green
        Me.UploadThisEstimateToTheCloudToolStripMenuItem1.Name = "UploadThisEstimateToTheCloudToolStripMenuItem1"
        Me.UploadThisEstimateToTheCloudToolStripMenuItem1.Size = New System.Drawing.Size(392, 22)
        Me.UploadThisEstimateToTheCloudToolStripMenuItem1.Text = "Share this Estimate by Uploading to the Cloud"
        '
        'ToolStripSeparator16
        '
        Me.ToolStripSeparator16.Name = "ToolStripSeparator16"
        Me.ToolStripSeparator16.Size = New System.Drawing.Size(389, 6)
        '
        'PublishThisEstimateToolStripMenuItem
        '
        Me.PublishThisEstimateToolStripMenuItem.Image = My.Resources.Resources.server_add
        Me.PublishThisEstimateToolStripMenuItem.Name = "PublishThisEstimateToolStripMenuItem"
        Me.PublishThisEstimateToolStripMenuItem.Size = New System.Drawing.Size(392, 22)
        Me.PublishThisEstimateToolStripMenuItem.Text = "Publish this Estimate"
        '
        'CopyPublishedWebAddressToolStripMenuItem1
        '
        Me.CopyPublishedWebAddressToolStripMenuItem1.Image = My.Resources.Resources.server_mail
        Me.CopyPublishedWebAddressToolStripMenuItem1.Name = "CopyPublishedWebAddressToolStripMenuItem1"
        Me.CopyPublishedWebAddressToolStripMenuItem1.Size = New System.Drawing.Size(392, 22)
        Me.CopyPublishedWebAddressToolStripMenuItem1.Text = "Copy published web link address to clipboard"
        '
        'DeletePublishedEstimateToolStripMenuItem1
        '
        Me.DeletePublishedEstimateToolStripMenuItem1.Image = My.Resources.Resources.server_delete
        Me.DeletePublishedEstimateToolStripMenuItem1.Name = "DeletePublishedEstimateToolStripMenuItem1"
        Me.DeletePublishedEstimateToolStripMenuItem1.Size = New System.Drawing.Size(392, 22)
        Me.DeletePublishedEstimateToolStripMenuItem1.Text = "Delete Published Copy of this Estimate (deletes all web links)"
        '
        'btnAddEstimate
        '
        Me.btnAddEstimate.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAddEstimate.Image = My.Resources.Resources.add
        Me.btnAddEstimate.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnAddEstimate.Location = New System.Drawing.Point(6, 29)
        Me.btnAddEstimate.Name = "btnAddEstimate"
        Me.btnAddEstimate.Size = New System.Drawing.Size(75, 58)
        Me.btnAddEstimate.TabIndex = 37
        Me.btnAddEstimate.Text = "Add Estimate"
        Me.btnAddEstimate.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnAddEstimate.UseVisualStyleBackColor = True
        '
        'lvwProjects
        '
        Me.lvwProjects.AllowDrop = True
        Me.lvwProjects.AutoScroll = gListviewControl.gListView.eAutoScroll.Both
        Me.lvwProjects.ColorRowA = System.Drawing.Color.White
        Me.lvwProjects.ColorRowB = System.Drawing.Color.Beige
        Me.lvwProjects.ColorRows = True
        Me.lvwProjects.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader3, Me.ColumnHeader4, Me.ColumnHeader14, Me.ColumnHeader15, Me.ColumnHeader6, Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader5, Me.ColumnHeader13, Me.ColumnHeader16, Me.ColumnHeader17, Me.ColumnHeader18, Me.ColumnHeader19, Me.ColumnHeader20, Me.ColumnHeader21})
        Me.lvwProjects.ContextMenuStrip = Me.mnuProject
        Me.lvwProjects.DropBarColor = System.Drawing.Color.Red
        Me.lvwProjects.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lvwProjects.FullRowSelect = True
        Me.lvwProjects.gCurrCursor = Nothing
        Me.lvwProjects.gCursorVisible = True
        Me.lvwProjects.GridLines = True
        Me.lvwProjects.HideSelection = False
        Me.lvwProjects.Location = New System.Drawing.Point(86, 60)
        Me.lvwProjects.MatchFont = True
        Me.lvwProjects.Name = "lvwProjects"
        Me.lvwProjects.OwnerDraw = True
        Me.lvwProjects.Size = New System.Drawing.Size(752, 142)
        Me.lvwProjects.SmallImageList = Me.lvwImages
        Me.lvwProjects.TabIndex = 353
        Me.lvwProjects.UseCompatibleStateImageBehavior = False
        Me.lvwProjects.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Estimate"
        Me.ColumnHeader3.Width = 164
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "Street Address"
        Me.ColumnHeader4.Width = 154
        '
        'ColumnHeader14
        '
        Me.ColumnHeader14.Text = "City"
        '
        'ColumnHeader15
        '
        Me.ColumnHeader15.Text = "State"
        Me.ColumnHeader15.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "Created"
        Me.ColumnHeader6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader6.Width = 93
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Status"
        Me.ColumnHeader1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader1.Width = 76
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "$ Value"
        Me.ColumnHeader2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader2.Width = 100
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "Bill To"
        Me.ColumnHeader5.Width = 142
        '
        'ColumnHeader13
        '
        Me.ColumnHeader13.Text = "Published"
        Me.ColumnHeader13.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader13.Width = 93
        '
        'ColumnHeader16
        '
        Me.ColumnHeader16.Text = "Loss City"
        '
        'ColumnHeader17
        '
        Me.ColumnHeader17.Text = "Loss State"
        Me.ColumnHeader17.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ColumnHeader18
        '
        Me.ColumnHeader18.Text = "Date of Loss"
        '
        'ColumnHeader19
        '
        Me.ColumnHeader19.Text = "Type of Loss"
        '
        'ColumnHeader20
        '
        Me.ColumnHeader20.Text = "Insurance Carrier"
        '
        'ColumnHeader21
        '
        Me.ColumnHeader21.Text = "Adjusters Name"
        '
        'lvwImages
        '
        Me.lvwImages.ImageStream = CType(resources.GetObject("lvwImages.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.lvwImages.TransparentColor = System.Drawing.Color.Transparent
        Me.lvwImages.Images.SetKeyName(0, "warning.png")
        Me.lvwImages.Images.SetKeyName(1, "check2.png")
        Me.lvwImages.Images.SetKeyName(2, "Blank.png")
        '
        'grpSearch
        '
        Me.grpSearch.Controls.Add(Me.btnCancelSearch)
        Me.grpSearch.Controls.Add(Me.btnSearch)
        Me.grpSearch.Controls.Add(Me.txtKeyWord5)
        Me.grpSearch.Controls.Add(Me.txtKeyWord4)
        Me.grpSearch.Controls.Add(Me.txtKeyWord3)
        Me.grpSearch.Controls.Add(Me.txtKeyWord2)
        Me.grpSearch.Controls.Add(Me.txtKeyWord1)
        Me.grpSearch.Location = New System.Drawing.Point(4, 87)
        Me.grpSearch.Name = "grpSearch"
        Me.grpSearch.Size = New System.Drawing.Size(402, 165)
        Me.grpSearch.TabIndex = 354
        Me.grpSearch.TabStop = False
        Me.grpSearch.Text = "Search Estimates by these Keywords"
        '
        'btnCancelSearch
        '
        Me.btnCancelSearch.Location = New System.Drawing.Point(275, 60)
        Me.btnCancelSearch.Name = "btnCancelSearch"
        Me.btnCancelSearch.Size = New System.Drawing.Size(101, 23)
        Me.btnCancelSearch.TabIndex = 6
        Me.btnCancelSearch.Text = "Cancel Search"
        Me.btnCancelSearch.UseVisualStyleBackColor = True
        '
        'btnSearch
        '
        Me.btnSearch.Location = New System.Drawing.Point(275, 31)
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.Size = New System.Drawing.Size(101, 23)
        Me.btnSearch.TabIndex = 5
        Me.btnSearch.Text = "Search"
        Me.btnSearch.UseVisualStyleBackColor = True
        '
        'txtKeyWord5
        '
        Me.txtKeyWord5.Location = New System.Drawing.Point(11, 132)
        Me.txtKeyWord5.MaxLength = 50
        Me.txtKeyWord5.Name = "txtKeyWord5"
        Me.txtKeyWord5.Size = New System.Drawing.Size(234, 22)
        Me.txtKeyWord5.TabIndex = 4
        '
        'txtKeyWord4
        '
        Me.txtKeyWord4.Location = New System.Drawing.Point(11, 107)
        Me.txtKeyWord4.MaxLength = 50
        Me.txtKeyWord4.Name = "txtKeyWord4"
        Me.txtKeyWord4.Size = New System.Drawing.Size(234, 22)
        Me.txtKeyWord4.TabIndex = 3
        '
        'txtKeyWord3
        '
        Me.txtKeyWord3.Location = New System.Drawing.Point(11, 82)
        Me.txtKeyWord3.MaxLength = 50
        Me.txtKeyWord3.Name = "txtKeyWord3"
        Me.txtKeyWord3.Size = New System.Drawing.Size(234, 22)
        Me.txtKeyWord3.TabIndex = 2
        '
        'txtKeyWord2
        '
        Me.txtKeyWord2.Location = New System.Drawing.Point(11, 57)
        Me.txtKeyWord2.MaxLength = 50
        Me.txtKeyWord2.Name = "txtKeyWord2"
        Me.txtKeyWord2.Size = New System.Drawing.Size(234, 22)
        Me.txtKeyWord2.TabIndex = 1
        '
        'txtKeyWord1
        '
        Me.txtKeyWord1.Location = New System.Drawing.Point(11, 31)
        Me.txtKeyWord1.MaxLength = 50
        Me.txtKeyWord1.Name = "txtKeyWord1"
        Me.txtKeyWord1.Size = New System.Drawing.Size(234, 22)
        Me.txtKeyWord1.TabIndex = 0
        '
        'mnuMain
        '
        Me.mnuMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.EstimateToolStripMenuItem, Me.PrintToolStripMenuItem, Me.SaveToPDFToolStripMenuItem, Me.ManageMacrosToolStripMenuItem, Me.PriceListMenuItem, Me.OptionsToolStripMenuItem, Me.HelpToolStripMenuItem})
        Me.mnuMain.Location = New System.Drawing.Point(0, 0)
        Me.mnuMain.Name = "mnuMain"
        Me.mnuMain.Size = New System.Drawing.Size(1256, 24)
        Me.mnuMain.TabIndex = 355
        Me.mnuMain.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DatabaseBackUpToolStripMenuItem, Me.DatabaseRestoreToolStripMenuItem, Me.ToolStripSeparator4, Me.ExitToolStripMenuItem1})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(37, 20)
        Me.FileToolStripMenuItem.Text = "&File"
        '
        'DatabaseBackUpToolStripMenuItem
        '
        Me.DatabaseBackUpToolStripMenuItem.Name = "DatabaseBackUpToolStripMenuItem"
        Me.DatabaseBackUpToolStripMenuItem.Size = New System.Drawing.Size(165, 22)
        Me.DatabaseBackUpToolStripMenuItem.Text = "Database BackUp"
        '
        'DatabaseRestoreToolStripMenuItem
        '
        Me.DatabaseRestoreToolStripMenuItem.Name = "DatabaseRestoreToolStripMenuItem"
        Me.DatabaseRestoreToolStripMenuItem.Size = New System.Drawing.Size(165, 22)
        Me.DatabaseRestoreToolStripMenuItem.Text = "Database Restore"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(162, 6)
        '
        'ExitToolStripMenuItem1
        '
        Me.ExitToolStripMenuItem1.Name = "ExitToolStripMenuItem1"
        Me.ExitToolStripMenuItem1.Size = New System.Drawing.Size(165, 22)
        Me.ExitToolStripMenuItem1.Text = "E&xit"
        '
        'EstimateToolStripMenuItem
        '
        Me.EstimateToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AddNewEstimateToolStripMenuItem, Me.CopyThisEstimateToolStripMenuItem1, Me.RenameThisEstimateToolStripMenuItem1, Me.ToolStripSeparator5, Me.ImportAnEstimateToolStripMenuItem, Me.ExportThisEstimateToolStripMenuItem, Me.ToolStripSeparator6, Me.DeleteThisEstimateToolStripMenuItem, Me.ToolStripSeparator8, Me.MarkThisEstimateAsCompleteToolStripMenuItem1, Me.MarkThisEstimateAsInProgressToolStripMenuItem1, Me.ToolStripSeparator12, Me.MakeThisEstimateATemplateToolStripMenuItem1, Me.RemoveTemplateStatusFromThisEstimateToolStripMenuItem1, Me.ToolStripSeparator13, Me.UploadThisEstimateToTheCloudToolStripMenuItem, Me.ToolStripSeparator17, Me.PublishThisEstimateToolStripMenuItem1, Me.CopyPublishedWebAddressToolStripMenuItem, Me.DeletePublishedEstimateToolStripMenuItem})
        Me.EstimateToolStripMenuItem.Name = "EstimateToolStripMenuItem"
        Me.EstimateToolStripMenuItem.Size = New System.Drawing.Size(64, 20)
        Me.EstimateToolStripMenuItem.Text = "&Estimate"
        '
        'AddNewEstimateToolStripMenuItem
        '
        Me.AddNewEstimateToolStripMenuItem.Image = My.Resources.Resources.add
        Me.AddNewEstimateToolStripMenuItem.Name = "AddNewEstimateToolStripMenuItem"
        Me.AddNewEstimateToolStripMenuItem.Size = New System.Drawing.Size(392, 22)
        Me.AddNewEstimateToolStripMenuItem.Text = "Add New Estimate"
        '
        'CopyThisEstimateToolStripMenuItem1
        '
        Me.CopyThisEstimateToolStripMenuItem1.Image = My.Resources.Resources.edit
        Me.CopyThisEstimateToolStripMenuItem1.Name = "CopyThisEstimateToolStripMenuItem1"
        Me.CopyThisEstimateToolStripMenuItem1.Size = New System.Drawing.Size(392, 22)
        Me.CopyThisEstimateToolStripMenuItem1.Text = "Copy this Estimate"
        '
        'RenameThisEstimateToolStripMenuItem1
        '
        Me.RenameThisEstimateToolStripMenuItem1.Image = My.Resources.Resources.refresh
        Me.RenameThisEstimateToolStripMenuItem1.Name = "RenameThisEstimateToolStripMenuItem1"
        Me.RenameThisEstimateToolStripMenuItem1.Size = New System.Drawing.Size(392, 22)
        Me.RenameThisEstimateToolStripMenuItem1.Text = "Rename this Estimate"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(389, 6)
        '
        'ImportAnEstimateToolStripMenuItem
        '
        Me.ImportAnEstimateToolStripMenuItem.Image = My.Resources.Resources.import1
        Me.ImportAnEstimateToolStripMenuItem.Name = "ImportAnEstimateToolStripMenuItem"
        Me.ImportAnEstimateToolStripMenuItem.Size = New System.Drawing.Size(392, 22)
        Me.ImportAnEstimateToolStripMenuItem.Text = "Import an Estimate"
        '
        'ExportThisEstimateToolStripMenuItem
        '
        Me.ExportThisEstimateToolStripMenuItem.Image = My.Resources.Resources.export1
        Me.ExportThisEstimateToolStripMenuItem.Name = "ExportThisEstimateToolStripMenuItem"
        Me.ExportThisEstimateToolStripMenuItem.Size = New System.Drawing.Size(392, 22)
        Me.ExportThisEstimateToolStripMenuItem.Text = "Export this Estimate"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(389, 6)
        '
        'DeleteThisEstimateToolStripMenuItem
        '
        Me.DeleteThisEstimateToolStripMenuItem.Image = My.Resources.Resources.delete2
        Me.DeleteThisEstimateToolStripMenuItem.Name = "DeleteThisEstimateToolStripMenuItem"
        Me.DeleteThisEstimateToolStripMenuItem.Size = New System.Drawing.Size(392, 22)
        Me.DeleteThisEstimateToolStripMenuItem.Text = "Delete this Estimate"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(389, 6)
        '
        'MarkThisEstimateAsCompleteToolStripMenuItem1
        '
        Me.MarkThisEstimateAsCompleteToolStripMenuItem1.Image = My.Resources.Resources.check
        Me.MarkThisEstimateAsCompleteToolStripMenuItem1.Name = "MarkThisEstimateAsCompleteToolStripMenuItem1"
        Me.MarkThisEstimateAsCompleteToolStripMenuItem1.Size = New System.Drawing.Size(392, 22)
        Me.MarkThisEstimateAsCompleteToolStripMenuItem1.Text = "Mark this Estimate as Complete"
        '
        'MarkThisEstimateAsInProgressToolStripMenuItem1
        '
        Me.MarkThisEstimateAsInProgressToolStripMenuItem1.Image = My.Resources.Resources.wrench
        Me.MarkThisEstimateAsInProgressToolStripMenuItem1.Name = "MarkThisEstimateAsInProgressToolStripMenuItem1"
        Me.MarkThisEstimateAsInProgressToolStripMenuItem1.Size = New System.Drawing.Size(392, 22)
        Me.MarkThisEstimateAsInProgressToolStripMenuItem1.Text = "Mark this Estimate as in Progress"
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        Me.ToolStripSeparator12.Size = New System.Drawing.Size(389, 6)
        '
        'MakeThisEstimateATemplateToolStripMenuItem1
        '
        Me.MakeThisEstimateATemplateToolStripMenuItem1.Image = My.Resources.Resources.bookmark_add
        Me.MakeThisEstimateATemplateToolStripMenuItem1.Name = "MakeThisEstimateATemplateToolStripMenuItem1"
        Me.MakeThisEstimateATemplateToolStripMenuItem1.Size = New System.Drawing.Size(392, 22)
        Me.MakeThisEstimateATemplateToolStripMenuItem1.Text = "Make this Estimate a Template"
        '
        'RemoveTemplateStatusFromThisEstimateToolStripMenuItem1
        '
        Me.RemoveTemplateStatusFromThisEstimateToolStripMenuItem1.Image = My.Resources.Resources.bookmark_delete
        Me.RemoveTemplateStatusFromThisEstimateToolStripMenuItem1.Name = "RemoveTemplateStatusFromThisEstimateToolStripMenuItem1"
        Me.RemoveTemplateStatusFromThisEstimateToolStripMenuItem1.Size = New System.Drawing.Size(392, 22)
        Me.RemoveTemplateStatusFromThisEstimateToolStripMenuItem1.Text = "Remove Template status from this Estimate"
        '
        'ToolStripSeparator13
        '
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        Me.ToolStripSeparator13.Size = New System.Drawing.Size(389, 6)
        '
        'UploadThisEstimateToTheCloudToolStripMenuItem
        '
        Me.UploadThisEstimateToTheCloudToolStripMenuItem.Image = My.Resources.Resources.arrow_up_green
        Me.UploadThisEstimateToTheCloudToolStripMenuItem.Name = "UploadThisEstimateToTheCloudToolStripMenuItem"
        Me.UploadThisEstimateToTheCloudToolStripMenuItem.Size = New System.Drawing.Size(392, 22)
        Me.UploadThisEstimateToTheCloudToolStripMenuItem.Text = "Share this Estimate by Uploading to the Cloud"
        '
        'ToolStripSeparator17
        '
        Me.ToolStripSeparator17.Name = "ToolStripSeparator17"
        Me.ToolStripSeparator17.Size = New System.Drawing.Size(389, 6)
        '
        'PublishThisEstimateToolStripMenuItem1
        '
        Me.PublishThisEstimateToolStripMenuItem1.Image = My.Resources.Resources.server_add
        Me.PublishThisEstimateToolStripMenuItem1.Name = "PublishThisEstimateToolStripMenuItem1"
        Me.PublishThisEstimateToolStripMenuItem1.Size = New System.Drawing.Size(392, 22)
        Me.PublishThisEstimateToolStripMenuItem1.Text = "Publish this Estimate"
        '
        'CopyPublishedWebAddressToolStripMenuItem
        '
        Me.CopyPublishedWebAddressToolStripMenuItem.Image = My.Resources.Resources.server_mail
        Me.CopyPublishedWebAddressToolStripMenuItem.Name = "CopyPublishedWebAddressToolStripMenuItem"
        Me.CopyPublishedWebAddressToolStripMenuItem.Size = New System.Drawing.Size(392, 22)
        Me.CopyPublishedWebAddressToolStripMenuItem.Text = "Copy published web link address to clipboard"
        '
        'DeletePublishedEstimateToolStripMenuItem
        '
        Me.DeletePublishedEstimateToolStripMenuItem.Image = My.Resources.Resources.server_delete
        Me.DeletePublishedEstimateToolStripMenuItem.Name = "DeletePublishedEstimateToolStripMenuItem"
        Me.DeletePublishedEstimateToolStripMenuItem.Size = New System.Drawing.Size(392, 22)
        Me.DeletePublishedEstimateToolStripMenuItem.Text = "Delete Published Copy of this Estimate (deletes all web links)"
        '
        'PrintToolStripMenuItem
        '
        Me.PrintToolStripMenuItem.Image = My.Resources.Resources.printer
        Me.PrintToolStripMenuItem.Name = "PrintToolStripMenuItem"
        Me.PrintToolStripMenuItem.Size = New System.Drawing.Size(60, 20)
        Me.PrintToolStripMenuItem.Text = "Print"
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
        Me.ManageMacrosToolStripMenuItem.Name = "ManageMacrosToolStripMenuItem"
        Me.ManageMacrosToolStripMenuItem.Size = New System.Drawing.Size(58, 20)
        Me.ManageMacrosToolStripMenuItem.Text = "&Macros"
        '
        'PriceListMenuItem
        '
        Me.PriceListMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PriceListPaletteToolStripMenuItem, Me.ToolStripSeparator18, Me.ImportCraftsmanPriceListToolStripMenuItem, Me.EditIndividualItemsToolStripMenuItem})
        Me.PriceListMenuItem.Name = "PriceListMenuItem"
        Me.PriceListMenuItem.Size = New System.Drawing.Size(56, 20)
        Me.PriceListMenuItem.Text = "&Pricing"
        '
        'PriceListPaletteToolStripMenuItem
        '
        Me.PriceListPaletteToolStripMenuItem.Image = My.Resources.Resources.pie_chart
        Me.PriceListPaletteToolStripMenuItem.Name = "PriceListPaletteToolStripMenuItem"
        Me.PriceListPaletteToolStripMenuItem.Size = New System.Drawing.Size(218, 22)
        Me.PriceListPaletteToolStripMenuItem.Text = "Price List Palette"
        '
        'ToolStripSeparator18
        '
        Me.ToolStripSeparator18.Name = "ToolStripSeparator18"
        Me.ToolStripSeparator18.Size = New System.Drawing.Size(215, 6)
        '
        'ImportCraftsmanPriceListToolStripMenuItem
        '
        Me.ImportCraftsmanPriceListToolStripMenuItem.Name = "ImportCraftsmanPriceListToolStripMenuItem"
        Me.ImportCraftsmanPriceListToolStripMenuItem.Size = New System.Drawing.Size(218, 22)
        Me.ImportCraftsmanPriceListToolStripMenuItem.Text = "Import Craftsman Price List"
        Me.ImportCraftsmanPriceListToolStripMenuItem.Visible = False
        '
        'EditIndividualItemsToolStripMenuItem
        '
        Me.EditIndividualItemsToolStripMenuItem.Image = My.Resources.Resources.currency_dollar
        Me.EditIndividualItemsToolStripMenuItem.Name = "EditIndividualItemsToolStripMenuItem"
        Me.EditIndividualItemsToolStripMenuItem.Size = New System.Drawing.Size(218, 22)
        Me.EditIndividualItemsToolStripMenuItem.Text = "Manage Price Lists"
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
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AboutToolStripMenuItem, Me.MyIScopeCustomerNumberIDIsToolStripMenuItem, Me.ToolStripSeparator10, Me.VideoToolStripMenuItem, Me.DownloadInstructionalVideosToolStripMenuItem, Me.ToolStripSeparator11, Me.EmailTechSupportToolStripMenuItem, Me.SendTextMessageToTechSupportToolStripMenuItem, Me.StartRemoteSupportTeamViewerToolStripMenuItem, Me.SuggestionBoxToolStripMenuItem, Me.ToolStripSeparator9, Me.UpdateTrialToolStripMenuItem, Me.RegisterIScopeToolStripMenuItem})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(44, 20)
        Me.HelpToolStripMenuItem.Text = "&Help"
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(342, 22)
        Me.AboutToolStripMenuItem.Text = "&About"
        '
        'MyIScopeCustomerNumberIDIsToolStripMenuItem
        '
        Me.MyIScopeCustomerNumberIDIsToolStripMenuItem.Name = "MyIScopeCustomerNumberIDIsToolStripMenuItem"
        Me.MyIScopeCustomerNumberIDIsToolStripMenuItem.Size = New System.Drawing.Size(342, 22)
        Me.MyIScopeCustomerNumberIDIsToolStripMenuItem.Text = "My iScope Customer Number (ID) is "
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(339, 6)
        '
        'VideoToolStripMenuItem
        '
        Me.VideoToolStripMenuItem.Name = "VideoToolStripMenuItem"
        Me.VideoToolStripMenuItem.Size = New System.Drawing.Size(342, 22)
        Me.VideoToolStripMenuItem.Text = "Instructional Videos"
        '
        'DownloadInstructionalVideosToolStripMenuItem
        '
        Me.DownloadInstructionalVideosToolStripMenuItem.Name = "DownloadInstructionalVideosToolStripMenuItem"
        Me.DownloadInstructionalVideosToolStripMenuItem.Size = New System.Drawing.Size(342, 22)
        Me.DownloadInstructionalVideosToolStripMenuItem.Text = "Download Instructional Videos"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(339, 6)
        '
        'EmailTechSupportToolStripMenuItem
        '
        Me.EmailTechSupportToolStripMenuItem.Name = "EmailTechSupportToolStripMenuItem"
        Me.EmailTechSupportToolStripMenuItem.ShowShortcutKeys = False
        Me.EmailTechSupportToolStripMenuItem.Size = New System.Drawing.Size(342, 22)
        Me.EmailTechSupportToolStripMenuItem.Text = "Email Tech Support (Support@helpdesk.example)"
        '
        'SendTextMessageToTechSupportToolStripMenuItem
        '
        Me.SendTextMessageToTechSupportToolStripMenuItem.Name = "SendTextMessageToTechSupportToolStripMenuItem"
        Me.SendTextMessageToTechSupportToolStripMenuItem.Size = New System.Drawing.Size(342, 22)
        Me.SendTextMessageToTechSupportToolStripMenuItem.Text = "Send Text Message to Tech Support"
        '
        'StartRemoteSupportTeamViewerToolStripMenuItem
        '
        Me.StartRemoteSupportTeamViewerToolStripMenuItem.Name = "StartRemoteSupportTeamViewerToolStripMenuItem"
        Me.StartRemoteSupportTeamViewerToolStripMenuItem.Size = New System.Drawing.Size(342, 22)
        Me.StartRemoteSupportTeamViewerToolStripMenuItem.Text = "Start Remote Support (TeamViewer)"
        '
        'SuggestionBoxToolStripMenuItem
        '
        Me.SuggestionBoxToolStripMenuItem.Name = "SuggestionBoxToolStripMenuItem"
        Me.SuggestionBoxToolStripMenuItem.Size = New System.Drawing.Size(342, 22)
        Me.SuggestionBoxToolStripMenuItem.Text = "Suggestion Box"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(339, 6)
        '
        'UpdateTrialToolStripMenuItem
        '
        Me.UpdateTrialToolStripMenuItem.Name = "UpdateTrialToolStripMenuItem"
        Me.UpdateTrialToolStripMenuItem.Size = New System.Drawing.Size(342, 22)
        Me.UpdateTrialToolStripMenuItem.Text = "Lease iScope"
        '
        'RegisterIScopeToolStripMenuItem
        '
        Me.RegisterIScopeToolStripMenuItem.Name = "RegisterIScopeToolStripMenuItem"
        Me.RegisterIScopeToolStripMenuItem.Size = New System.Drawing.Size(342, 22)
        Me.RegisterIScopeToolStripMenuItem.Text = "Edit your Contact Details"
        '
        'pnlBase
        '
        Me.pnlBase.Controls.Add(Me.lblVersion)
        Me.pnlBase.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlBase.Location = New System.Drawing.Point(0, 673)
        Me.pnlBase.Name = "pnlBase"
        Me.pnlBase.Size = New System.Drawing.Size(1256, 27)
        Me.pnlBase.TabIndex = 356
        '
        'lblVersion
        '
        Me.lblVersion.AutoSize = True
        Me.lblVersion.Location = New System.Drawing.Point(3, 8)
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.Size = New System.Drawing.Size(47, 14)
        Me.lblVersion.TabIndex = 0
        Me.lblVersion.Text = "Version"
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.btnPlayVideo)
        Me.Panel2.Controls.Add(Me.cboVideo)
        Me.Panel2.Controls.Add(Me.Label9)
        Me.Panel2.Controls.Add(Me.Label8)
        Me.Panel2.Controls.Add(Me.picVideo)
        Me.Panel2.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Panel2.Location = New System.Drawing.Point(4, 258)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(403, 141)
        Me.Panel2.TabIndex = 357
        '
        'btnPlayVideo
        '
        Me.btnPlayVideo.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPlayVideo.Image = My.Resources.Resources.media_play
        Me.btnPlayVideo.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnPlayVideo.Location = New System.Drawing.Point(290, 99)
        Me.btnPlayVideo.Name = "btnPlayVideo"
        Me.btnPlayVideo.Size = New System.Drawing.Size(95, 24)
        Me.btnPlayVideo.TabIndex = 19
        Me.btnPlayVideo.Text = "Play"
        Me.btnPlayVideo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnPlayVideo.UseVisualStyleBackColor = True
        '
        'cboVideo
        '
        Me.cboVideo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboVideo.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboVideo.FormattingEnabled = True
        Me.cboVideo.Location = New System.Drawing.Point(100, 71)
        Me.cboVideo.Name = "cboVideo"
        Me.cboVideo.Size = New System.Drawing.Size(285, 22)
        Me.cboVideo.TabIndex = 18
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Comic Sans MS", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(97, 31)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(288, 41)
        Me.Label9.TabIndex = 17
        Me.Label9.Text = "Use this collection of videos to help you get the most out of iScope"
        '
        'Label8
        '
        Me.Label8.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Comic Sans MS", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(95, 4)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(192, 27)
        Me.Label8.TabIndex = 16
        Me.Label8.Text = "Instructional videos"
        '
        'picVideo
        '
        Me.picVideo.Image = My.Resources.Resources.VideoCamera
        Me.picVideo.Location = New System.Drawing.Point(3, 4)
        Me.picVideo.Name = "picVideo"
        Me.picVideo.Size = New System.Drawing.Size(86, 89)
        Me.picVideo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picVideo.TabIndex = 0
        Me.picVideo.TabStop = False
        '
        'chkComplete
        '
        Me.chkComplete.Checked = True
        Me.chkComplete.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkComplete.Location = New System.Drawing.Point(10, 8)
        Me.chkComplete.Name = "chkComplete"
        Me.chkComplete.Size = New System.Drawing.Size(200, 22)
        Me.chkComplete.TabIndex = 358
        Me.chkComplete.Text = "Show Completed Estimates"
        Me.chkComplete.UseVisualStyleBackColor = True
        '
        'pnlRight
        '
        Me.pnlRight.Controls.Add(Me.lblColumns)
        Me.pnlRight.Controls.Add(Me.chkDisplayColumns)
        Me.pnlRight.Controls.Add(Me.chkTemplate)
        Me.pnlRight.Controls.Add(Me.chkInProgress)
        Me.pnlRight.Controls.Add(Me.grpSearch)
        Me.pnlRight.Controls.Add(Me.chkComplete)
        Me.pnlRight.Controls.Add(Me.Panel2)
        Me.pnlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.pnlRight.Location = New System.Drawing.Point(844, 24)
        Me.pnlRight.Name = "pnlRight"
        Me.pnlRight.Size = New System.Drawing.Size(412, 649)
        Me.pnlRight.TabIndex = 359
        '
        'lblColumns
        '
        Me.lblColumns.AutoSize = True
        Me.lblColumns.Location = New System.Drawing.Point(7, 419)
        Me.lblColumns.Name = "lblColumns"
        Me.lblColumns.Size = New System.Drawing.Size(186, 14)
        Me.lblColumns.TabIndex = 366
        Me.lblColumns.Text = "Choose which columns to display"
        '
        'chkDisplayColumns
        '
        Me.chkDisplayColumns.CheckOnClick = True
        Me.chkDisplayColumns.FormattingEnabled = True
        Me.chkDisplayColumns.Items.AddRange(New Object() {"Estimate Name", "Street Address", "City", "State", "Date Created", "Status (In-Progress, Complete)", "Estimate Value", "Bill To", "Published on-line (Yes/No)", "Loss City", "Loss State", "Date of Loss", "Type of Loss", "Insurance Carrier", "Adjusters Name"})
        Me.chkDisplayColumns.Location = New System.Drawing.Point(4, 436)
        Me.chkDisplayColumns.Name = "chkDisplayColumns"
        Me.chkDisplayColumns.Size = New System.Drawing.Size(221, 208)
        Me.chkDisplayColumns.TabIndex = 365
        '
        'chkTemplate
        '
        Me.chkTemplate.Checked = True
        Me.chkTemplate.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkTemplate.Location = New System.Drawing.Point(10, 50)
        Me.chkTemplate.Name = "chkTemplate"
        Me.chkTemplate.Size = New System.Drawing.Size(200, 22)
        Me.chkTemplate.TabIndex = 360
        Me.chkTemplate.Text = "Show Template Estimates"
        Me.chkTemplate.UseVisualStyleBackColor = True
        '
        'chkInProgress
        '
        Me.chkInProgress.Checked = True
        Me.chkInProgress.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkInProgress.Location = New System.Drawing.Point(10, 29)
        Me.chkInProgress.Name = "chkInProgress"
        Me.chkInProgress.Size = New System.Drawing.Size(200, 22)
        Me.chkInProgress.TabIndex = 359
        Me.chkInProgress.Text = "Show In Progress Estimates"
        Me.chkInProgress.UseVisualStyleBackColor = True
        '
        'bgwExport
        '
        Me.bgwExport.WorkerReportsProgress = True
        Me.bgwExport.WorkerSupportsCancellation = True
        '
        'bgwImport
        '
        Me.bgwImport.WorkerReportsProgress = True
        Me.bgwImport.WorkerSupportsCancellation = True
        '
        'cboProjectsType
        '
        Me.cboProjectsType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboProjectsType.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboProjectsType.FormattingEnabled = True
        Me.cboProjectsType.Items.AddRange(New Object() {"Local Estimates on this PC", "Shared Estimates in the Cloud"})
        Me.cboProjectsType.Location = New System.Drawing.Point(2, 1)
        Me.cboProjectsType.Name = "cboProjectsType"
        Me.cboProjectsType.Size = New System.Drawing.Size(360, 22)
        Me.cboProjectsType.TabIndex = 361
        '
        'pnlCloud
        '
        Me.pnlCloud.Controls.Add(Me.btnManageShare)
        Me.pnlCloud.Controls.Add(Me.cboProjectsType)
        Me.pnlCloud.Location = New System.Drawing.Point(87, 29)
        Me.pnlCloud.Name = "pnlCloud"
        Me.pnlCloud.Size = New System.Drawing.Size(658, 25)
        Me.pnlCloud.TabIndex = 363
        Me.pnlCloud.Visible = False
        '
        'btnManageShare
        '
        Me.btnManageShare.Image = My.Resources.Resources.users4
        Me.btnManageShare.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnManageShare.Location = New System.Drawing.Point(447, 1)
        Me.btnManageShare.Name = "btnManageShare"
        Me.btnManageShare.Size = New System.Drawing.Size(208, 23)
        Me.btnManageShare.TabIndex = 362
        Me.btnManageShare.Text = "Manage who I share with"
        Me.btnManageShare.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnManageShare.UseVisualStyleBackColor = True
        '
        'lvwCloud
        '
        Me.lvwCloud.AllowDrop = True
        Me.lvwCloud.AutoScroll = gListviewControl.gListView.eAutoScroll.Both
        Me.lvwCloud.ColorRowA = System.Drawing.Color.White
        Me.lvwCloud.ColorRowB = System.Drawing.Color.Beige
        Me.lvwCloud.ColorRows = True
        Me.lvwCloud.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader7, Me.ColumnHeader8, Me.ColumnHeader9, Me.ColumnHeader10, Me.ColumnHeader11, Me.ColumnHeader12})
        Me.lvwCloud.ContextMenuStrip = Me.mnuCloud
        Me.lvwCloud.DropBarColor = System.Drawing.Color.Red
        Me.lvwCloud.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lvwCloud.FullRowSelect = True
        Me.lvwCloud.gCurrCursor = Nothing
        Me.lvwCloud.gCursorVisible = True
        Me.lvwCloud.GridLines = True
        Me.lvwCloud.HideSelection = False
        Me.lvwCloud.Location = New System.Drawing.Point(86, 208)
        Me.lvwCloud.MatchFont = True
        Me.lvwCloud.Name = "lvwCloud"
        Me.lvwCloud.OwnerDraw = True
        Me.lvwCloud.Size = New System.Drawing.Size(752, 142)
        Me.lvwCloud.TabIndex = 364
        Me.lvwCloud.UseCompatibleStateImageBehavior = False
        Me.lvwCloud.View = System.Windows.Forms.View.Details
        Me.lvwCloud.Visible = False
        '
        'ColumnHeader7
        '
        Me.ColumnHeader7.Text = "Estimate"
        Me.ColumnHeader7.Width = 164
        '
        'ColumnHeader8
        '
        Me.ColumnHeader8.Text = "Shared With"
        Me.ColumnHeader8.Width = 100
        '
        'ColumnHeader9
        '
        Me.ColumnHeader9.Text = "Last Uploaded"
        Me.ColumnHeader9.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader9.Width = 150
        '
        'ColumnHeader10
        '
        Me.ColumnHeader10.Text = "Last Uploaded By"
        Me.ColumnHeader10.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader10.Width = 150
        '
        'ColumnHeader11
        '
        Me.ColumnHeader11.Text = "Last Downloaded"
        Me.ColumnHeader11.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader11.Width = 150
        '
        'ColumnHeader12
        '
        Me.ColumnHeader12.Text = "Last Downloaded By"
        Me.ColumnHeader12.Width = 150
        '
        'mnuCloud
        '
        Me.mnuCloud.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DownloadACopyOfThisEstimateToolStripMenuItem, Me.ToolStripSeparator15, Me.DeleteThisEstimateFromCloudSharingToolStripMenuItem})
        Me.mnuCloud.Name = "mnuCloud"
        Me.mnuCloud.Size = New System.Drawing.Size(276, 54)
        '
        'DownloadACopyOfThisEstimateToolStripMenuItem
        '
        Me.DownloadACopyOfThisEstimateToolStripMenuItem.Image = My.Resources.Resources.arrow_down_green
        Me.DownloadACopyOfThisEstimateToolStripMenuItem.Name = "DownloadACopyOfThisEstimateToolStripMenuItem"
        Me.DownloadACopyOfThisEstimateToolStripMenuItem.Size = New System.Drawing.Size(275, 22)
        Me.DownloadACopyOfThisEstimateToolStripMenuItem.Text = "Download a copy of this Estimate"
        '
        'ToolStripSeparator15
        '
        Me.ToolStripSeparator15.Name = "ToolStripSeparator15"
        Me.ToolStripSeparator15.Size = New System.Drawing.Size(272, 6)
        '
        'DeleteThisEstimateFromCloudSharingToolStripMenuItem
        '
        Me.DeleteThisEstimateFromCloudSharingToolStripMenuItem.Image = My.Resources.Resources.cross
        Me.DeleteThisEstimateFromCloudSharingToolStripMenuItem.Name = "DeleteThisEstimateFromCloudSharingToolStripMenuItem"
        Me.DeleteThisEstimateFromCloudSharingToolStripMenuItem.Size = New System.Drawing.Size(275, 22)
        Me.DeleteThisEstimateFromCloudSharingToolStripMenuItem.Text = "Delete Estimate(s) from Cloud Sharing"
        '
        'bgwUpload
        '
        Me.bgwUpload.WorkerReportsProgress = True
        Me.bgwUpload.WorkerSupportsCancellation = True
        '
        'bgwStats
        '
        Me.bgwStats.WorkerSupportsCancellation = True
        '
        'btnContactManager
        '
        Me.btnContactManager.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnContactManager.Image = My.Resources.Resources.users4
        Me.btnContactManager.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnContactManager.Location = New System.Drawing.Point(6, 101)
        Me.btnContactManager.Name = "btnContactManager"
        Me.btnContactManager.Size = New System.Drawing.Size(75, 63)
        Me.btnContactManager.TabIndex = 365
        Me.btnContactManager.Text = "Contact Manager (Hidden)"
        Me.btnContactManager.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnContactManager.UseVisualStyleBackColor = True
        Me.btnContactManager.Visible = False
        '
        'frmProject
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(1256, 700)
        Me.Controls.Add(Me.btnContactManager)
        Me.Controls.Add(Me.lvwCloud)
        Me.Controls.Add(Me.pnlCloud)
        Me.Controls.Add(Me.pnlRight)
        Me.Controls.Add(Me.pnlBase)
        Me.Controls.Add(Me.mnuMain)
        Me.Controls.Add(Me.lvwProjects)
        Me.Controls.Add(Me.btnAddEstimate)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "frmProject"
        Me.Text = "Estimates List"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.mnuProject.ResumeLayout(False)
        Me.grpSearch.ResumeLayout(False)
        Me.grpSearch.PerformLayout()
        Me.mnuMain.ResumeLayout(False)
        Me.mnuMain.PerformLayout()
        Me.pnlBase.ResumeLayout(False)
        Me.pnlBase.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.picVideo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlRight.ResumeLayout(False)
        Me.pnlRight.PerformLayout()
        Me.pnlCloud.ResumeLayout(False)
        Me.mnuCloud.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
