<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMacroDetail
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
        Me.lblMacroGroup = New System.Windows.Forms.Label()
        Me.lblMacroName = New System.Windows.Forms.Label()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.pnlEdit = New System.Windows.Forms.Panel()
        Me.btnAdd = New System.Windows.Forms.Button()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.lblShortCut = New System.Windows.Forms.Label()
        Me.lvwDetail = New gListviewControl.gListView()
        Me.ColumnHeader9 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader10 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader11 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader12 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader13 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader14 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader15 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader16 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.pnlEdit.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblMacroGroup
        '
        Me.lblMacroGroup.AutoSize = True
        Me.lblMacroGroup.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMacroGroup.Location = New System.Drawing.Point(21, 13)
        Me.lblMacroGroup.Name = "lblMacroGroup"
        Me.lblMacroGroup.Size = New System.Drawing.Size(97, 18)
        Me.lblMacroGroup.TabIndex = 0
        Me.lblMacroGroup.Text = "Macro Group"
        '
        'lblMacroName
        '
        Me.lblMacroName.AutoSize = True
        Me.lblMacroName.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMacroName.Location = New System.Drawing.Point(21, 37)
        Me.lblMacroName.Name = "lblMacroName"
        Me.lblMacroName.Size = New System.Drawing.Size(95, 18)
        Me.lblMacroName.TabIndex = 1
        Me.lblMacroName.Text = "Macro Name"
        '
        'btnOK
        '
        Me.btnOK.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnOK.Location = New System.Drawing.Point(671, 17)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(90, 23)
        Me.btnOK.TabIndex = 3
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'pnlEdit
        '
        Me.pnlEdit.Controls.Add(Me.btnAdd)
        Me.pnlEdit.Controls.Add(Me.btnDelete)
        Me.pnlEdit.Location = New System.Drawing.Point(463, 8)
        Me.pnlEdit.Name = "pnlEdit"
        Me.pnlEdit.Size = New System.Drawing.Size(138, 69)
        Me.pnlEdit.TabIndex = 4
        '
        'btnAdd
        '
        Me.btnAdd.Image = Global.iScopeWebService.My.Resources.Resources.add
        Me.btnAdd.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAdd.Location = New System.Drawing.Point(29, 9)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(90, 23)
        Me.btnAdd.TabIndex = 1
        Me.btnAdd.Text = "Add Item"
        Me.btnAdd.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnAdd.UseVisualStyleBackColor = True
        '
        'btnDelete
        '
        Me.btnDelete.Image = Global.iScopeWebService.My.Resources.Resources.delete
        Me.btnDelete.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnDelete.Location = New System.Drawing.Point(29, 38)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(90, 23)
        Me.btnDelete.TabIndex = 0
        Me.btnDelete.Text = "Delete Item"
        Me.btnDelete.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnDelete.UseVisualStyleBackColor = True
        '
        'lblShortCut
        '
        Me.lblShortCut.AutoSize = True
        Me.lblShortCut.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblShortCut.Location = New System.Drawing.Point(21, 59)
        Me.lblShortCut.Name = "lblShortCut"
        Me.lblShortCut.Size = New System.Drawing.Size(64, 18)
        Me.lblShortCut.TabIndex = 5
        Me.lblShortCut.Text = "Shortcut"
        '
        'lvwDetail
        '
        Me.lvwDetail.AllowDrop = True
        Me.lvwDetail.AutoScroll = gListviewControl.gListView.eAutoScroll.All
        Me.lvwDetail.BackColor = System.Drawing.SystemColors.Window
        Me.lvwDetail.ColorRowA = System.Drawing.Color.White
        Me.lvwDetail.ColorRowB = System.Drawing.Color.Beige
        Me.lvwDetail.ColorRows = False
        Me.lvwDetail.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader9, Me.ColumnHeader10, Me.ColumnHeader11, Me.ColumnHeader12, Me.ColumnHeader13, Me.ColumnHeader14, Me.ColumnHeader15, Me.ColumnHeader16})
        Me.lvwDetail.DropBarColor = System.Drawing.Color.Red
        Me.lvwDetail.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.lvwDetail.FullRowSelect = True
        Me.lvwDetail.gCurrCursor = Nothing
        Me.lvwDetail.gCursorVisible = True
        Me.lvwDetail.GridLines = True
        Me.lvwDetail.HideSelection = False
        Me.lvwDetail.Location = New System.Drawing.Point(24, 99)
        Me.lvwDetail.MatchFont = True
        Me.lvwDetail.Name = "lvwDetail"
        Me.lvwDetail.OwnerDraw = True
        Me.lvwDetail.ShowGroups = False
        Me.lvwDetail.Size = New System.Drawing.Size(737, 158)
        Me.lvwDetail.TabIndex = 345
        Me.lvwDetail.UseCompatibleStateImageBehavior = False
        Me.lvwDetail.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader9
        '
        Me.ColumnHeader9.Text = "Section"
        Me.ColumnHeader9.Width = 120
        '
        'ColumnHeader10
        '
        Me.ColumnHeader10.Text = "Code"
        '
        'ColumnHeader11
        '
        Me.ColumnHeader11.Text = "Definition"
        Me.ColumnHeader11.Width = 200
        '
        'ColumnHeader12
        '
        Me.ColumnHeader12.Text = "Process"
        '
        'ColumnHeader13
        '
        Me.ColumnHeader13.Text = "Quantifier"
        '
        'ColumnHeader14
        '
        Me.ColumnHeader14.Text = "Measure"
        '
        'ColumnHeader15
        '
        Me.ColumnHeader15.Text = "Material"
        Me.ColumnHeader15.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ColumnHeader16
        '
        Me.ColumnHeader16.Text = "Labor"
        Me.ColumnHeader16.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(671, 46)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(90, 23)
        Me.btnCancel.TabIndex = 346
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'frmMacroDetail
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(781, 527)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.lvwDetail)
        Me.Controls.Add(Me.lblShortCut)
        Me.Controls.Add(Me.pnlEdit)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.lblMacroName)
        Me.Controls.Add(Me.lblMacroGroup)
        Me.Name = "frmMacroDetail"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Macro Items"
        Me.TopMost = True
        Me.pnlEdit.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblMacroGroup As System.Windows.Forms.Label
    Friend WithEvents lblMacroName As System.Windows.Forms.Label
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents pnlEdit As System.Windows.Forms.Panel
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents lblShortCut As System.Windows.Forms.Label
    Friend WithEvents lvwDetail As gListviewControl.gListView
    Friend WithEvents ColumnHeader9 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader10 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader11 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader12 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader13 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader14 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader15 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader16 As System.Windows.Forms.ColumnHeader
    Friend WithEvents btnCancel As System.Windows.Forms.Button
End Class
