<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPictureMacros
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPictureMacros))
        Me.TabControl2 = New System.Windows.Forms.TabControl
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtMasterMacro = New System.Windows.Forms.TextBox
        Me.btnUpdateMaster = New System.Windows.Forms.Button
        Me.btnAddMaster = New System.Windows.Forms.Button
        Me.TabPage4 = New System.Windows.Forms.TabPage
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtNoteText = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtNoteName = New System.Windows.Forms.TextBox
        Me.btnUpdateNote = New System.Windows.Forms.Button
        Me.btnAddNote = New System.Windows.Forms.Button
        Me.TreeView1 = New System.Windows.Forms.TreeView
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.btnDelete = New System.Windows.Forms.Button
        Me.btnUse = New System.Windows.Forms.Button
        Me.TabControl2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl2
        '
        Me.TabControl2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl2.Controls.Add(Me.TabPage3)
        Me.TabControl2.Controls.Add(Me.TabPage4)
        Me.TabControl2.Location = New System.Drawing.Point(20, 233)
        Me.TabControl2.Name = "TabControl2"
        Me.TabControl2.SelectedIndex = 0
        Me.TabControl2.Size = New System.Drawing.Size(230, 257)
        Me.TabControl2.TabIndex = 9
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.Label4)
        Me.TabPage3.Controls.Add(Me.txtMasterMacro)
        Me.TabPage3.Controls.Add(Me.btnUpdateMaster)
        Me.TabPage3.Controls.Add(Me.btnAddMaster)
        Me.TabPage3.ImageIndex = 0
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(222, 231)
        Me.TabPage3.TabIndex = 0
        Me.TabPage3.Text = "Add Master Macro"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(9, 15)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(131, 13)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "Enter Master Macro Name"
        '
        'txtMasterMacro
        '
        Me.txtMasterMacro.Location = New System.Drawing.Point(6, 32)
        Me.txtMasterMacro.Name = "txtMasterMacro"
        Me.txtMasterMacro.Size = New System.Drawing.Size(213, 21)
        Me.txtMasterMacro.TabIndex = 3
        '
        'btnUpdateMaster
        '
        Me.btnUpdateMaster.Enabled = False
        Me.btnUpdateMaster.Image = Global.iScopeWebService.My.Resources.Resources.update_data
        Me.btnUpdateMaster.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnUpdateMaster.Location = New System.Drawing.Point(144, 199)
        Me.btnUpdateMaster.Name = "btnUpdateMaster"
        Me.btnUpdateMaster.Size = New System.Drawing.Size(75, 23)
        Me.btnUpdateMaster.TabIndex = 2
        Me.btnUpdateMaster.Text = "Update"
        Me.btnUpdateMaster.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnUpdateMaster.UseVisualStyleBackColor = True
        '
        'btnAddMaster
        '
        Me.btnAddMaster.Enabled = False
        Me.btnAddMaster.Image = Global.iScopeWebService.My.Resources.Resources.add
        Me.btnAddMaster.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAddMaster.Location = New System.Drawing.Point(63, 199)
        Me.btnAddMaster.Name = "btnAddMaster"
        Me.btnAddMaster.Size = New System.Drawing.Size(75, 23)
        Me.btnAddMaster.TabIndex = 1
        Me.btnAddMaster.Text = "Add"
        Me.btnAddMaster.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnAddMaster.UseVisualStyleBackColor = True
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.Label6)
        Me.TabPage4.Controls.Add(Me.txtNoteText)
        Me.TabPage4.Controls.Add(Me.Label5)
        Me.TabPage4.Controls.Add(Me.txtNoteName)
        Me.TabPage4.Controls.Add(Me.btnUpdateNote)
        Me.TabPage4.Controls.Add(Me.btnAddNote)
        Me.TabPage4.ImageIndex = 1
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(222, 231)
        Me.TabPage4.TabIndex = 1
        Me.TabPage4.Text = "Add Note"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(7, 55)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(55, 13)
        Me.Label6.TabIndex = 8
        Me.Label6.Text = "Note Text"
        '
        'txtNoteText
        '
        Me.txtNoteText.Location = New System.Drawing.Point(6, 72)
        Me.txtNoteText.MaxLength = 200
        Me.txtNoteText.Multiline = True
        Me.txtNoteText.Name = "txtNoteText"
        Me.txtNoteText.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtNoteText.Size = New System.Drawing.Size(213, 121)
        Me.txtNoteText.TabIndex = 7
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(9, 15)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(89, 13)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "Enter Note Name"
        '
        'txtNoteName
        '
        Me.txtNoteName.Location = New System.Drawing.Point(6, 32)
        Me.txtNoteName.Name = "txtNoteName"
        Me.txtNoteName.Size = New System.Drawing.Size(213, 21)
        Me.txtNoteName.TabIndex = 5
        '
        'btnUpdateNote
        '
        Me.btnUpdateNote.Enabled = False
        Me.btnUpdateNote.Image = Global.iScopeWebService.My.Resources.Resources.update_data
        Me.btnUpdateNote.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnUpdateNote.Location = New System.Drawing.Point(144, 199)
        Me.btnUpdateNote.Name = "btnUpdateNote"
        Me.btnUpdateNote.Size = New System.Drawing.Size(75, 23)
        Me.btnUpdateNote.TabIndex = 4
        Me.btnUpdateNote.Text = "Update"
        Me.btnUpdateNote.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnUpdateNote.UseVisualStyleBackColor = True
        '
        'btnAddNote
        '
        Me.btnAddNote.Enabled = False
        Me.btnAddNote.Image = Global.iScopeWebService.My.Resources.Resources.add
        Me.btnAddNote.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAddNote.Location = New System.Drawing.Point(63, 199)
        Me.btnAddNote.Name = "btnAddNote"
        Me.btnAddNote.Size = New System.Drawing.Size(75, 23)
        Me.btnAddNote.TabIndex = 3
        Me.btnAddNote.Text = "Add"
        Me.btnAddNote.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnAddNote.UseVisualStyleBackColor = True
        '
        'TreeView1
        '
        Me.TreeView1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.TreeView1.HideSelection = False
        Me.TreeView1.ImageIndex = 0
        Me.TreeView1.ImageList = Me.ImageList1
        Me.TreeView1.Location = New System.Drawing.Point(18, 11)
        Me.TreeView1.Name = "TreeView1"
        Me.TreeView1.SelectedImageIndex = 0
        Me.TreeView1.Size = New System.Drawing.Size(233, 189)
        Me.TreeView1.TabIndex = 6
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "macro.png")
        Me.ImageList1.Images.SetKeyName(1, "note.png")
        '
        'btnDelete
        '
        Me.btnDelete.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDelete.Enabled = False
        Me.btnDelete.Image = Global.iScopeWebService.My.Resources.Resources.cross
        Me.btnDelete.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnDelete.Location = New System.Drawing.Point(175, 204)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(75, 23)
        Me.btnDelete.TabIndex = 8
        Me.btnDelete.Text = "Delete"
        Me.btnDelete.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnDelete.UseVisualStyleBackColor = True
        '
        'btnUse
        '
        Me.btnUse.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnUse.Enabled = False
        Me.btnUse.Image = Global.iScopeWebService.My.Resources.Resources.paste
        Me.btnUse.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnUse.Location = New System.Drawing.Point(94, 204)
        Me.btnUse.Name = "btnUse"
        Me.btnUse.Size = New System.Drawing.Size(75, 23)
        Me.btnUse.TabIndex = 7
        Me.btnUse.Text = "Use It"
        Me.btnUse.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnUse.UseVisualStyleBackColor = True
        '
        'frmPictureMacros
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(269, 502)
        Me.Controls.Add(Me.TabControl2)
        Me.Controls.Add(Me.btnDelete)
        Me.Controls.Add(Me.btnUse)
        Me.Controls.Add(Me.TreeView1)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPictureMacros"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Text = "Macro Notes"
        Me.TopMost = True
        Me.TabControl2.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TabControl2 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtMasterMacro As System.Windows.Forms.TextBox
    Friend WithEvents btnUpdateMaster As System.Windows.Forms.Button
    Friend WithEvents btnAddMaster As System.Windows.Forms.Button
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtNoteText As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtNoteName As System.Windows.Forms.TextBox
    Friend WithEvents btnUpdateNote As System.Windows.Forms.Button
    Friend WithEvents btnAddNote As System.Windows.Forms.Button
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents btnUse As System.Windows.Forms.Button
    Friend WithEvents TreeView1 As System.Windows.Forms.TreeView
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
End Class
