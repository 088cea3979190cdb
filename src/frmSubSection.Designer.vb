<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSubSection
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
        Me.lblSection = New System.Windows.Forms.Label
        Me.cboSub1 = New System.Windows.Forms.ComboBox
        Me.cboSub2 = New System.Windows.Forms.ComboBox
        Me.cboSub3 = New System.Windows.Forms.ComboBox
        Me.lblSub1 = New System.Windows.Forms.Label
        Me.lblSub2 = New System.Windows.Forms.Label
        Me.lblSub3 = New System.Windows.Forms.Label
        Me.lvwCodes = New System.Windows.Forms.ListView
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.btnUpdate = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblSection
        '
        Me.lblSection.AutoSize = True
        Me.lblSection.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSection.Location = New System.Drawing.Point(12, 9)
        Me.lblSection.Name = "lblSection"
        Me.lblSection.Size = New System.Drawing.Size(69, 19)
        Me.lblSection.TabIndex = 0
        Me.lblSection.Text = "Section"
        '
        'cboSub1
        '
        Me.cboSub1.FormattingEnabled = True
        Me.cboSub1.Location = New System.Drawing.Point(17, 40)
        Me.cboSub1.Name = "cboSub1"
        Me.cboSub1.Size = New System.Drawing.Size(194, 22)
        Me.cboSub1.TabIndex = 1
        '
        'cboSub2
        '
        Me.cboSub2.FormattingEnabled = True
        Me.cboSub2.Location = New System.Drawing.Point(17, 89)
        Me.cboSub2.Name = "cboSub2"
        Me.cboSub2.Size = New System.Drawing.Size(194, 22)
        Me.cboSub2.TabIndex = 2
        '
        'cboSub3
        '
        Me.cboSub3.FormattingEnabled = True
        Me.cboSub3.Location = New System.Drawing.Point(17, 146)
        Me.cboSub3.Name = "cboSub3"
        Me.cboSub3.Size = New System.Drawing.Size(194, 22)
        Me.cboSub3.TabIndex = 3
        '
        'lblSub1
        '
        Me.lblSub1.AutoSize = True
        Me.lblSub1.Location = New System.Drawing.Point(14, 23)
        Me.lblSub1.Name = "lblSub1"
        Me.lblSub1.Size = New System.Drawing.Size(84, 14)
        Me.lblSub1.TabIndex = 4
        Me.lblSub1.Text = "Sub Section 1"
        '
        'lblSub2
        '
        Me.lblSub2.AutoSize = True
        Me.lblSub2.Location = New System.Drawing.Point(14, 72)
        Me.lblSub2.Name = "lblSub2"
        Me.lblSub2.Size = New System.Drawing.Size(84, 14)
        Me.lblSub2.TabIndex = 5
        Me.lblSub2.Text = "Sub Section 2"
        '
        'lblSub3
        '
        Me.lblSub3.AutoSize = True
        Me.lblSub3.Location = New System.Drawing.Point(14, 129)
        Me.lblSub3.Name = "lblSub3"
        Me.lblSub3.Size = New System.Drawing.Size(84, 14)
        Me.lblSub3.TabIndex = 6
        Me.lblSub3.Text = "Sub Section 3"
        '
        'lvwCodes
        '
        Me.lvwCodes.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1})
        Me.lvwCodes.GridLines = True
        Me.lvwCodes.Location = New System.Drawing.Point(16, 47)
        Me.lvwCodes.MultiSelect = False
        Me.lvwCodes.Name = "lvwCodes"
        Me.lvwCodes.Size = New System.Drawing.Size(412, 187)
        Me.lvwCodes.TabIndex = 7
        Me.lvwCodes.UseCompatibleStateImageBehavior = False
        Me.lvwCodes.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Item"
        Me.ColumnHeader1.Width = 387
        '
        'btnUpdate
        '
        Me.btnUpdate.Location = New System.Drawing.Point(254, 160)
        Me.btnUpdate.Name = "btnUpdate"
        Me.btnUpdate.Size = New System.Drawing.Size(100, 23)
        Me.btnUpdate.TabIndex = 8
        Me.btnUpdate.Text = "Update"
        Me.btnUpdate.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(16, 240)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(100, 23)
        Me.btnCancel.TabIndex = 9
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.cboSub1)
        Me.GroupBox1.Controls.Add(Me.cboSub2)
        Me.GroupBox1.Controls.Add(Me.btnUpdate)
        Me.GroupBox1.Controls.Add(Me.cboSub3)
        Me.GroupBox1.Controls.Add(Me.lblSub1)
        Me.GroupBox1.Controls.Add(Me.lblSub3)
        Me.GroupBox1.Controls.Add(Me.lblSub2)
        Me.GroupBox1.Location = New System.Drawing.Point(434, 36)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(371, 198)
        Me.GroupBox1.TabIndex = 10
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Move to"
        '
        'frmSubSection
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(822, 270)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.lvwCodes)
        Me.Controls.Add(Me.lblSection)
        Me.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "frmSubSection"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Move Sub Sections"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblSection As System.Windows.Forms.Label
    Friend WithEvents cboSub1 As System.Windows.Forms.ComboBox
    Friend WithEvents cboSub2 As System.Windows.Forms.ComboBox
    Friend WithEvents cboSub3 As System.Windows.Forms.ComboBox
    Friend WithEvents lblSub1 As System.Windows.Forms.Label
    Friend WithEvents lblSub2 As System.Windows.Forms.Label
    Friend WithEvents lblSub3 As System.Windows.Forms.Label
    Friend WithEvents lvwCodes As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents btnUpdate As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
End Class
