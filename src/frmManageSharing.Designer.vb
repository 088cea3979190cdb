<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmManageSharing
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
        Me.components = New System.ComponentModel.Container()
        Me.lvwGroups = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.mnuGroups = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.AddANewGroupToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RenameThisGroupToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteThisGroupToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.EditTheMembershipOfThisGroupToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.lblMembership = New System.Windows.Forms.Label()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnAddGroup = New System.Windows.Forms.Button()
        Me.btnRenameGroup = New System.Windows.Forms.Button()
        Me.btnDeleteGroup = New System.Windows.Forms.Button()
        Me.btnGroupMembership = New System.Windows.Forms.Button()
        Me.mnuGroups.SuspendLayout()
        Me.SuspendLayout()
        '
        'lvwGroups
        '
        Me.lvwGroups.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3})
        Me.lvwGroups.ContextMenuStrip = Me.mnuGroups
        Me.lvwGroups.FullRowSelect = True
        Me.lvwGroups.GridLines = True
        Me.lvwGroups.HideSelection = False
        Me.lvwGroups.Location = New System.Drawing.Point(24, 42)
        Me.lvwGroups.MultiSelect = False
        Me.lvwGroups.Name = "lvwGroups"
        Me.lvwGroups.Size = New System.Drawing.Size(438, 212)
        Me.lvwGroups.TabIndex = 0
        Me.lvwGroups.UseCompatibleStateImageBehavior = False
        Me.lvwGroups.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Group Name"
        Me.ColumnHeader1.Width = 149
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Group Manager"
        Me.ColumnHeader2.Width = 142
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Other members"
        Me.ColumnHeader3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader3.Width = 104
        '
        'mnuGroups
        '
        Me.mnuGroups.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AddANewGroupToolStripMenuItem, Me.RenameThisGroupToolStripMenuItem, Me.DeleteThisGroupToolStripMenuItem, Me.ToolStripSeparator1, Me.EditTheMembershipOfThisGroupToolStripMenuItem})
        Me.mnuGroups.Name = "mnuGroups"
        Me.mnuGroups.Size = New System.Drawing.Size(257, 98)
        '
        'AddANewGroupToolStripMenuItem
        '
        Me.AddANewGroupToolStripMenuItem.Image = Global.iScopeWebService.My.Resources.Resources.add
        Me.AddANewGroupToolStripMenuItem.Name = "AddANewGroupToolStripMenuItem"
        Me.AddANewGroupToolStripMenuItem.Size = New System.Drawing.Size(256, 22)
        Me.AddANewGroupToolStripMenuItem.Text = "Add a New Group"
        '
        'RenameThisGroupToolStripMenuItem
        '
        Me.RenameThisGroupToolStripMenuItem.Image = Global.iScopeWebService.My.Resources.Resources.edit
        Me.RenameThisGroupToolStripMenuItem.Name = "RenameThisGroupToolStripMenuItem"
        Me.RenameThisGroupToolStripMenuItem.Size = New System.Drawing.Size(256, 22)
        Me.RenameThisGroupToolStripMenuItem.Text = "Rename this Group"
        '
        'DeleteThisGroupToolStripMenuItem
        '
        Me.DeleteThisGroupToolStripMenuItem.Image = Global.iScopeWebService.My.Resources.Resources.delete2
        Me.DeleteThisGroupToolStripMenuItem.Name = "DeleteThisGroupToolStripMenuItem"
        Me.DeleteThisGroupToolStripMenuItem.Size = New System.Drawing.Size(256, 22)
        Me.DeleteThisGroupToolStripMenuItem.Text = "Delete this Group"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(253, 6)
        '
        'EditTheMembershipOfThisGroupToolStripMenuItem
        '
        Me.EditTheMembershipOfThisGroupToolStripMenuItem.Image = Global.iScopeWebService.My.Resources.Resources.users4
        Me.EditTheMembershipOfThisGroupToolStripMenuItem.Name = "EditTheMembershipOfThisGroupToolStripMenuItem"
        Me.EditTheMembershipOfThisGroupToolStripMenuItem.Size = New System.Drawing.Size(256, 22)
        Me.EditTheMembershipOfThisGroupToolStripMenuItem.Text = "Edit the Membership of this Group"
        '
        'lblMembership
        '
        Me.lblMembership.AutoSize = True
        Me.lblMembership.Location = New System.Drawing.Point(24, 23)
        Me.lblMembership.Name = "lblMembership"
        Me.lblMembership.Size = New System.Drawing.Size(201, 14)
        Me.lblMembership.TabIndex = 1
        Me.lblMembership.Text = "You are a member of these Groups"
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(24, 264)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 2
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnAddGroup
        '
        Me.btnAddGroup.Image = Global.iScopeWebService.My.Resources.Resources.add
        Me.btnAddGroup.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAddGroup.Location = New System.Drawing.Point(221, 293)
        Me.btnAddGroup.Name = "btnAddGroup"
        Me.btnAddGroup.Size = New System.Drawing.Size(241, 23)
        Me.btnAddGroup.TabIndex = 3
        Me.btnAddGroup.Text = "Add a New Group"
        Me.btnAddGroup.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnAddGroup.UseVisualStyleBackColor = True
        '
        'btnRenameGroup
        '
        Me.btnRenameGroup.Image = Global.iScopeWebService.My.Resources.Resources.edit
        Me.btnRenameGroup.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnRenameGroup.Location = New System.Drawing.Point(221, 322)
        Me.btnRenameGroup.Name = "btnRenameGroup"
        Me.btnRenameGroup.Size = New System.Drawing.Size(241, 23)
        Me.btnRenameGroup.TabIndex = 4
        Me.btnRenameGroup.Text = "Rename this Group"
        Me.btnRenameGroup.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnRenameGroup.UseVisualStyleBackColor = True
        '
        'btnDeleteGroup
        '
        Me.btnDeleteGroup.Image = Global.iScopeWebService.My.Resources.Resources.delete2
        Me.btnDeleteGroup.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnDeleteGroup.Location = New System.Drawing.Point(221, 351)
        Me.btnDeleteGroup.Name = "btnDeleteGroup"
        Me.btnDeleteGroup.Size = New System.Drawing.Size(241, 23)
        Me.btnDeleteGroup.TabIndex = 5
        Me.btnDeleteGroup.Text = "Delete this Group"
        Me.btnDeleteGroup.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnDeleteGroup.UseVisualStyleBackColor = True
        '
        'btnGroupMembership
        '
        Me.btnGroupMembership.Image = Global.iScopeWebService.My.Resources.Resources.users4
        Me.btnGroupMembership.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnGroupMembership.Location = New System.Drawing.Point(221, 264)
        Me.btnGroupMembership.Name = "btnGroupMembership"
        Me.btnGroupMembership.Size = New System.Drawing.Size(241, 23)
        Me.btnGroupMembership.TabIndex = 6
        Me.btnGroupMembership.Text = "Edit the Membership of this Group"
        Me.btnGroupMembership.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnGroupMembership.UseVisualStyleBackColor = True
        '
        'frmManageSharing
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(486, 385)
        Me.Controls.Add(Me.btnRenameGroup)
        Me.Controls.Add(Me.btnDeleteGroup)
        Me.Controls.Add(Me.btnGroupMembership)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.lblMembership)
        Me.Controls.Add(Me.btnAddGroup)
        Me.Controls.Add(Me.lvwGroups)
        Me.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmManageSharing"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Manage Cloud Sharing Groups"
        Me.mnuGroups.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lvwGroups As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents lblMembership As System.Windows.Forms.Label
    Friend WithEvents mnuGroups As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents AddANewGroupToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RenameThisGroupToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeleteThisGroupToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents EditTheMembershipOfThisGroupToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnAddGroup As System.Windows.Forms.Button
    Friend WithEvents btnRenameGroup As System.Windows.Forms.Button
    Friend WithEvents btnDeleteGroup As System.Windows.Forms.Button
    Friend WithEvents btnGroupMembership As System.Windows.Forms.Button
End Class
