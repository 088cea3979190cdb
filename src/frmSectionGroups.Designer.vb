<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSectionGroups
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
        Me.lstGroup1 = New System.Windows.Forms.CheckedListBox()
        Me.txtGroup1 = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtGroup2 = New System.Windows.Forms.TextBox()
        Me.lstGroup2 = New System.Windows.Forms.CheckedListBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtGroup4 = New System.Windows.Forms.TextBox()
        Me.lstGroup4 = New System.Windows.Forms.CheckedListBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtGroup3 = New System.Windows.Forms.TextBox()
        Me.lstGroup3 = New System.Windows.Forms.CheckedListBox()
        Me.btnApply = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lstGroup1
        '
        Me.lstGroup1.CheckOnClick = True
        Me.lstGroup1.FormattingEnabled = True
        Me.lstGroup1.Location = New System.Drawing.Point(29, 61)
        Me.lstGroup1.Name = "lstGroup1"
        Me.lstGroup1.Size = New System.Drawing.Size(186, 356)
        Me.lstGroup1.TabIndex = 0
        '
        'txtGroup1
        '
        Me.txtGroup1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGroup1.Location = New System.Drawing.Point(29, 34)
        Me.txtGroup1.Name = "txtGroup1"
        Me.txtGroup1.Size = New System.Drawing.Size(186, 21)
        Me.txtGroup1.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(26, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(51, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Group 1"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(245, 18)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(51, 13)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Group 2"
        '
        'txtGroup2
        '
        Me.txtGroup2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGroup2.Location = New System.Drawing.Point(248, 34)
        Me.txtGroup2.Name = "txtGroup2"
        Me.txtGroup2.Size = New System.Drawing.Size(186, 21)
        Me.txtGroup2.TabIndex = 4
        '
        'lstGroup2
        '
        Me.lstGroup2.CheckOnClick = True
        Me.lstGroup2.FormattingEnabled = True
        Me.lstGroup2.Location = New System.Drawing.Point(248, 61)
        Me.lstGroup2.Name = "lstGroup2"
        Me.lstGroup2.Size = New System.Drawing.Size(186, 356)
        Me.lstGroup2.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(677, 18)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(51, 13)
        Me.Label3.TabIndex = 11
        Me.Label3.Text = "Group 4"
        '
        'txtGroup4
        '
        Me.txtGroup4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGroup4.Location = New System.Drawing.Point(680, 34)
        Me.txtGroup4.Name = "txtGroup4"
        Me.txtGroup4.Size = New System.Drawing.Size(186, 21)
        Me.txtGroup4.TabIndex = 10
        '
        'lstGroup4
        '
        Me.lstGroup4.CheckOnClick = True
        Me.lstGroup4.FormattingEnabled = True
        Me.lstGroup4.Location = New System.Drawing.Point(680, 61)
        Me.lstGroup4.Name = "lstGroup4"
        Me.lstGroup4.Size = New System.Drawing.Size(186, 356)
        Me.lstGroup4.TabIndex = 9
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(458, 18)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(51, 13)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "Group 3"
        '
        'txtGroup3
        '
        Me.txtGroup3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGroup3.Location = New System.Drawing.Point(461, 34)
        Me.txtGroup3.Name = "txtGroup3"
        Me.txtGroup3.Size = New System.Drawing.Size(186, 21)
        Me.txtGroup3.TabIndex = 7
        '
        'lstGroup3
        '
        Me.lstGroup3.CheckOnClick = True
        Me.lstGroup3.FormattingEnabled = True
        Me.lstGroup3.Location = New System.Drawing.Point(461, 61)
        Me.lstGroup3.Name = "lstGroup3"
        Me.lstGroup3.Size = New System.Drawing.Size(186, 356)
        Me.lstGroup3.TabIndex = 6
        '
        'btnApply
        '
        Me.btnApply.Location = New System.Drawing.Point(791, 449)
        Me.btnApply.Name = "btnApply"
        Me.btnApply.Size = New System.Drawing.Size(75, 23)
        Me.btnApply.TabIndex = 12
        Me.btnApply.Text = "Apply"
        Me.btnApply.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(29, 449)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 13
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'frmSectionGroups
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(896, 496)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnApply)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtGroup4)
        Me.Controls.Add(Me.lstGroup4)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtGroup3)
        Me.Controls.Add(Me.lstGroup3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtGroup2)
        Me.Controls.Add(Me.lstGroup2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtGroup1)
        Me.Controls.Add(Me.lstGroup1)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSectionGroups"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Place Sections into Groups"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lstGroup1 As System.Windows.Forms.CheckedListBox
    Friend WithEvents txtGroup1 As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtGroup2 As System.Windows.Forms.TextBox
    Friend WithEvents lstGroup2 As System.Windows.Forms.CheckedListBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtGroup4 As System.Windows.Forms.TextBox
    Friend WithEvents lstGroup4 As System.Windows.Forms.CheckedListBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtGroup3 As System.Windows.Forms.TextBox
    Friend WithEvents lstGroup3 As System.Windows.Forms.CheckedListBox
    Friend WithEvents btnApply As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
End Class
