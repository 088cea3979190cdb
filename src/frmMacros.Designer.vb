<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMacros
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMacros))
        Me.lvwMacros = New gListviewControl.gListView
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader
        Me.mnuMacros = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.MoveToToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CopyToToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DefaultToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.AddKeyboardShortcutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.RemoveKeyboardShortcutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.RenameThisMacroToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DeleteMacrosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.ExportMacrosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator
        Me.ShowItemsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuMacroGroups = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.AddShortcutCodeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.RemoveShortcutCodeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.AddANewMacroGroupToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.RenameThisMacroGroupToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DeleteMacroGroupToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.ExportMacroGroupToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ImportMacrosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.lvwMacroGroups = New gListviewControl.gListView
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader4 = New System.Windows.Forms.ColumnHeader
        Me.lblGroup = New System.Windows.Forms.Label
        Me.dlgExport = New System.Windows.Forms.SaveFileDialog
        Me.dlgImport = New System.Windows.Forms.OpenFileDialog
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnMenu = New System.Windows.Forms.Button
        Me.btnMGMenu = New System.Windows.Forms.Button
        Me.mnuMacros.SuspendLayout()
        Me.mnuMacroGroups.SuspendLayout()
        Me.SuspendLayout()
        '
        'lvwMacros
        '
        Me.lvwMacros.AllowDrop = True
        Me.lvwMacros.AutoScroll = gListviewControl.gListView.eAutoScroll.AutoScrollDown
        Me.lvwMacros.ColorRowA = System.Drawing.Color.White
        Me.lvwMacros.ColorRowB = System.Drawing.Color.Beige
        Me.lvwMacros.ColorRows = False
        Me.lvwMacros.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2})
        Me.lvwMacros.DropBarColor = System.Drawing.Color.Red
        Me.lvwMacros.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.lvwMacros.FullRowSelect = True
        Me.lvwMacros.gCurrCursor = Nothing
        Me.lvwMacros.gCursorVisible = True
        Me.lvwMacros.GridLines = True
        Me.lvwMacros.HideSelection = False
        Me.lvwMacros.Location = New System.Drawing.Point(457, 34)
        Me.lvwMacros.MatchFont = True
        Me.lvwMacros.Name = "lvwMacros"
        Me.lvwMacros.OwnerDraw = True
        Me.lvwMacros.Size = New System.Drawing.Size(360, 330)
        Me.lvwMacros.TabIndex = 345
        Me.lvwMacros.UseCompatibleStateImageBehavior = False
        Me.lvwMacros.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Macro"
        Me.ColumnHeader1.Width = 200
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Shortcut Code"
        Me.ColumnHeader2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader2.Width = 135
        '
        'mnuMacros
        '
        Me.mnuMacros.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MoveToToolStripMenuItem, Me.CopyToToolStripMenuItem, Me.ToolStripSeparator3, Me.AddKeyboardShortcutToolStripMenuItem, Me.RemoveKeyboardShortcutToolStripMenuItem, Me.ToolStripSeparator2, Me.RenameThisMacroToolStripMenuItem, Me.DeleteMacrosToolStripMenuItem, Me.ToolStripSeparator5, Me.ExportMacrosToolStripMenuItem, Me.ToolStripSeparator6, Me.ShowItemsToolStripMenuItem})
        Me.mnuMacros.Name = "mnuMacros"
        Me.mnuMacros.Size = New System.Drawing.Size(197, 204)
        '
        'MoveToToolStripMenuItem
        '
        Me.MoveToToolStripMenuItem.Image = CType(resources.GetObject("MoveToToolStripMenuItem.Image"), System.Drawing.Image)
        Me.MoveToToolStripMenuItem.Name = "MoveToToolStripMenuItem"
        Me.MoveToToolStripMenuItem.Size = New System.Drawing.Size(196, 22)
        Me.MoveToToolStripMenuItem.Text = "Move to"
        '
        'CopyToToolStripMenuItem
        '
        Me.CopyToToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DefaultToolStripMenuItem})
        Me.CopyToToolStripMenuItem.Image = CType(resources.GetObject("CopyToToolStripMenuItem.Image"), System.Drawing.Image)
        Me.CopyToToolStripMenuItem.Name = "CopyToToolStripMenuItem"
        Me.CopyToToolStripMenuItem.Size = New System.Drawing.Size(196, 22)
        Me.CopyToToolStripMenuItem.Text = "Copy to"
        '
        'DefaultToolStripMenuItem
        '
        Me.DefaultToolStripMenuItem.Checked = True
        Me.DefaultToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.DefaultToolStripMenuItem.Name = "DefaultToolStripMenuItem"
        Me.DefaultToolStripMenuItem.Size = New System.Drawing.Size(112, 22)
        Me.DefaultToolStripMenuItem.Text = "Default"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(193, 6)
        '
        'AddKeyboardShortcutToolStripMenuItem
        '
        Me.AddKeyboardShortcutToolStripMenuItem.Name = "AddKeyboardShortcutToolStripMenuItem"
        Me.AddKeyboardShortcutToolStripMenuItem.Size = New System.Drawing.Size(196, 22)
        Me.AddKeyboardShortcutToolStripMenuItem.Text = "Add Shortcut Code"
        '
        'RemoveKeyboardShortcutToolStripMenuItem
        '
        Me.RemoveKeyboardShortcutToolStripMenuItem.Name = "RemoveKeyboardShortcutToolStripMenuItem"
        Me.RemoveKeyboardShortcutToolStripMenuItem.Size = New System.Drawing.Size(196, 22)
        Me.RemoveKeyboardShortcutToolStripMenuItem.Text = "Remove Shortcut Code"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(193, 6)
        '
        'RenameThisMacroToolStripMenuItem
        '
        Me.RenameThisMacroToolStripMenuItem.Name = "RenameThisMacroToolStripMenuItem"
        Me.RenameThisMacroToolStripMenuItem.Size = New System.Drawing.Size(196, 22)
        Me.RenameThisMacroToolStripMenuItem.Text = "Rename this Macro"
        '
        'DeleteMacrosToolStripMenuItem
        '
        Me.DeleteMacrosToolStripMenuItem.Image = CType(resources.GetObject("DeleteMacrosToolStripMenuItem.Image"), System.Drawing.Image)
        Me.DeleteMacrosToolStripMenuItem.Name = "DeleteMacrosToolStripMenuItem"
        Me.DeleteMacrosToolStripMenuItem.Size = New System.Drawing.Size(196, 22)
        Me.DeleteMacrosToolStripMenuItem.Text = "Delete Macro(s)"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(193, 6)
        '
        'ExportMacrosToolStripMenuItem
        '
        Me.ExportMacrosToolStripMenuItem.Image = Global.iScopeWebService.My.Resources.Resources.export1
        Me.ExportMacrosToolStripMenuItem.Name = "ExportMacrosToolStripMenuItem"
        Me.ExportMacrosToolStripMenuItem.Size = New System.Drawing.Size(196, 22)
        Me.ExportMacrosToolStripMenuItem.Text = "Export Macro(s)"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(193, 6)
        '
        'ShowItemsToolStripMenuItem
        '
        Me.ShowItemsToolStripMenuItem.Image = Global.iScopeWebService.My.Resources.Resources.view
        Me.ShowItemsToolStripMenuItem.Name = "ShowItemsToolStripMenuItem"
        Me.ShowItemsToolStripMenuItem.Size = New System.Drawing.Size(196, 22)
        Me.ShowItemsToolStripMenuItem.Text = "Show Items"
        '
        'mnuMacroGroups
        '
        Me.mnuMacroGroups.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AddShortcutCodeToolStripMenuItem, Me.RemoveShortcutCodeToolStripMenuItem, Me.ToolStripSeparator4, Me.AddANewMacroGroupToolStripMenuItem, Me.RenameThisMacroGroupToolStripMenuItem, Me.DeleteMacroGroupToolStripMenuItem, Me.ToolStripSeparator1, Me.ExportMacroGroupToolStripMenuItem, Me.ImportMacrosToolStripMenuItem})
        Me.mnuMacroGroups.Name = "mnuMacros"
        Me.mnuMacroGroups.Size = New System.Drawing.Size(236, 170)
        '
        'AddShortcutCodeToolStripMenuItem
        '
        Me.AddShortcutCodeToolStripMenuItem.Name = "AddShortcutCodeToolStripMenuItem"
        Me.AddShortcutCodeToolStripMenuItem.Size = New System.Drawing.Size(235, 22)
        Me.AddShortcutCodeToolStripMenuItem.Text = "Add Shortcut Code"
        '
        'RemoveShortcutCodeToolStripMenuItem
        '
        Me.RemoveShortcutCodeToolStripMenuItem.Name = "RemoveShortcutCodeToolStripMenuItem"
        Me.RemoveShortcutCodeToolStripMenuItem.Size = New System.Drawing.Size(235, 22)
        Me.RemoveShortcutCodeToolStripMenuItem.Text = "Remove Shortcut Code"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(232, 6)
        '
        'AddANewMacroGroupToolStripMenuItem
        '
        Me.AddANewMacroGroupToolStripMenuItem.Image = CType(resources.GetObject("AddANewMacroGroupToolStripMenuItem.Image"), System.Drawing.Image)
        Me.AddANewMacroGroupToolStripMenuItem.Name = "AddANewMacroGroupToolStripMenuItem"
        Me.AddANewMacroGroupToolStripMenuItem.Size = New System.Drawing.Size(235, 22)
        Me.AddANewMacroGroupToolStripMenuItem.Text = "Add a New Macro Group"
        '
        'RenameThisMacroGroupToolStripMenuItem
        '
        Me.RenameThisMacroGroupToolStripMenuItem.Name = "RenameThisMacroGroupToolStripMenuItem"
        Me.RenameThisMacroGroupToolStripMenuItem.Size = New System.Drawing.Size(235, 22)
        Me.RenameThisMacroGroupToolStripMenuItem.Text = "Rename this Macro Group"
        '
        'DeleteMacroGroupToolStripMenuItem
        '
        Me.DeleteMacroGroupToolStripMenuItem.Image = CType(resources.GetObject("DeleteMacroGroupToolStripMenuItem.Image"), System.Drawing.Image)
        Me.DeleteMacroGroupToolStripMenuItem.Name = "DeleteMacroGroupToolStripMenuItem"
        Me.DeleteMacroGroupToolStripMenuItem.Size = New System.Drawing.Size(235, 22)
        Me.DeleteMacroGroupToolStripMenuItem.Text = "Delete this Macro Group"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(232, 6)
        '
        'ExportMacroGroupToolStripMenuItem
        '
        Me.ExportMacroGroupToolStripMenuItem.Image = Global.iScopeWebService.My.Resources.Resources.export1
        Me.ExportMacroGroupToolStripMenuItem.Name = "ExportMacroGroupToolStripMenuItem"
        Me.ExportMacroGroupToolStripMenuItem.Size = New System.Drawing.Size(235, 22)
        Me.ExportMacroGroupToolStripMenuItem.Text = "Export all Macros in this Group"
        '
        'ImportMacrosToolStripMenuItem
        '
        Me.ImportMacrosToolStripMenuItem.Image = Global.iScopeWebService.My.Resources.Resources.import1
        Me.ImportMacrosToolStripMenuItem.Name = "ImportMacrosToolStripMenuItem"
        Me.ImportMacrosToolStripMenuItem.Size = New System.Drawing.Size(235, 22)
        Me.ImportMacrosToolStripMenuItem.Text = "Import Macro(s)"
        '
        'lvwMacroGroups
        '
        Me.lvwMacroGroups.AllowDrop = True
        Me.lvwMacroGroups.AutoScroll = gListviewControl.gListView.eAutoScroll.AutoScrollDown
        Me.lvwMacroGroups.ColorRowA = System.Drawing.Color.White
        Me.lvwMacroGroups.ColorRowB = System.Drawing.Color.Beige
        Me.lvwMacroGroups.ColorRows = False
        Me.lvwMacroGroups.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader3, Me.ColumnHeader4})
        Me.lvwMacroGroups.DropBarColor = System.Drawing.Color.Red
        Me.lvwMacroGroups.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.lvwMacroGroups.FullRowSelect = True
        Me.lvwMacroGroups.gCurrCursor = Nothing
        Me.lvwMacroGroups.gCursorVisible = True
        Me.lvwMacroGroups.GridLines = True
        Me.lvwMacroGroups.HideSelection = False
        Me.lvwMacroGroups.Location = New System.Drawing.Point(10, 39)
        Me.lvwMacroGroups.MatchFont = True
        Me.lvwMacroGroups.MultiSelect = False
        Me.lvwMacroGroups.Name = "lvwMacroGroups"
        Me.lvwMacroGroups.OwnerDraw = True
        Me.lvwMacroGroups.Size = New System.Drawing.Size(360, 330)
        Me.lvwMacroGroups.TabIndex = 347
        Me.lvwMacroGroups.UseCompatibleStateImageBehavior = False
        Me.lvwMacroGroups.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Macro Group"
        Me.ColumnHeader3.Width = 200
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "F1 Shortcut Code"
        Me.ColumnHeader4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader4.Width = 135
        '
        'lblGroup
        '
        Me.lblGroup.AutoSize = True
        Me.lblGroup.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGroup.Location = New System.Drawing.Point(457, 15)
        Me.lblGroup.Name = "lblGroup"
        Me.lblGroup.Size = New System.Drawing.Size(41, 13)
        Me.lblGroup.TabIndex = 350
        Me.lblGroup.Text = "Group"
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
        'btnOK
        '
        Me.btnOK.Image = Global.iScopeWebService.My.Resources.Resources.check
        Me.btnOK.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnOK.Location = New System.Drawing.Point(855, 38)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 348
        Me.btnOK.Text = "OK"
        Me.btnOK.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Image = Global.iScopeWebService.My.Resources.Resources.delete
        Me.btnCancel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancel.Location = New System.Drawing.Point(855, 67)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 349
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnMenu
        '
        Me.btnMenu.Image = Global.iScopeWebService.My.Resources.Resources.navigate_down2
        Me.btnMenu.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnMenu.Location = New System.Drawing.Point(742, 5)
        Me.btnMenu.Name = "btnMenu"
        Me.btnMenu.Size = New System.Drawing.Size(75, 23)
        Me.btnMenu.TabIndex = 352
        Me.btnMenu.Text = "Menu"
        Me.btnMenu.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnMenu.UseVisualStyleBackColor = True
        '
        'btnMGMenu
        '
        Me.btnMGMenu.Image = Global.iScopeWebService.My.Resources.Resources.navigate_down2
        Me.btnMGMenu.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnMGMenu.Location = New System.Drawing.Point(10, 10)
        Me.btnMGMenu.Name = "btnMGMenu"
        Me.btnMGMenu.Size = New System.Drawing.Size(75, 23)
        Me.btnMGMenu.TabIndex = 351
        Me.btnMGMenu.Text = "Menu"
        Me.btnMGMenu.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnMGMenu.UseVisualStyleBackColor = True
        '
        'frmMacros
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(961, 522)
        Me.Controls.Add(Me.btnMenu)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnMGMenu)
        Me.Controls.Add(Me.lvwMacros)
        Me.Controls.Add(Me.lvwMacroGroups)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.lblGroup)
        Me.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KeyPreview = True
        Me.Name = "frmMacros"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Manage Macros"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.mnuMacros.ResumeLayout(False)
        Me.mnuMacroGroups.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lvwMacros As gListviewControl.gListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents mnuMacros As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents MoveToToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeleteMacrosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuMacroGroups As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents DeleteMacroGroupToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents AddKeyboardShortcutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RemoveKeyboardShortcutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents lvwMacroGroups As gListviewControl.gListView
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents AddShortcutCodeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RemoveShortcutCodeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents lblGroup As System.Windows.Forms.Label
    Friend WithEvents AddANewMacroGroupToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnMGMenu As System.Windows.Forms.Button
    Friend WithEvents btnMenu As System.Windows.Forms.Button
    Friend WithEvents CopyToToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DefaultToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ExportMacroGroupToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImportMacrosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ExportMacrosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents dlgExport As System.Windows.Forms.SaveFileDialog
    Friend WithEvents dlgImport As System.Windows.Forms.OpenFileDialog
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ShowItemsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RenameThisMacroGroupToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RenameThisMacroToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
