<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOpeningStatements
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
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnSave = New System.Windows.Forms.Button
        Me.cboOpeningStatements = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.chkPolicyHolderSignature = New System.Windows.Forms.CheckBox
        Me.btnDelete = New System.Windows.Forms.Button
        Me.txtStatement = New System.Windows.Forms.RichTextBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.rdoSmall = New System.Windows.Forms.RadioButton
        Me.rdoMedium = New System.Windows.Forms.RadioButton
        Me.rdoLarge = New System.Windows.Forms.RadioButton
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancel.Location = New System.Drawing.Point(28, 498)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(99, 25)
        Me.btnCancel.TabIndex = 0
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnSave
        '
        Me.btnSave.Image = Global.iScopeWebService.My.Resources.Resources.disk_blue
        Me.btnSave.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSave.Location = New System.Drawing.Point(447, 498)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(117, 25)
        Me.btnSave.TabIndex = 1
        Me.btnSave.Text = "Save and Exit"
        Me.btnSave.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'cboOpeningStatements
        '
        Me.cboOpeningStatements.FormattingEnabled = True
        Me.cboOpeningStatements.Location = New System.Drawing.Point(28, 43)
        Me.cboOpeningStatements.Name = "cboOpeningStatements"
        Me.cboOpeningStatements.Size = New System.Drawing.Size(536, 22)
        Me.cboOpeningStatements.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(25, 26)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(441, 14)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Select an Existing Opening Statement or Enter the Code for a New Statement"
        '
        'chkPolicyHolderSignature
        '
        Me.chkPolicyHolderSignature.AutoSize = True
        Me.chkPolicyHolderSignature.Location = New System.Drawing.Point(30, 354)
        Me.chkPolicyHolderSignature.Name = "chkPolicyHolderSignature"
        Me.chkPolicyHolderSignature.Size = New System.Drawing.Size(483, 18)
        Me.chkPolicyHolderSignature.TabIndex = 5
        Me.chkPolicyHolderSignature.Text = "When printing, include Policy Holder acknowledgement (name, signature and date)"
        Me.chkPolicyHolderSignature.UseVisualStyleBackColor = True
        '
        'btnDelete
        '
        Me.btnDelete.Image = Global.iScopeWebService.My.Resources.Resources.delete2
        Me.btnDelete.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnDelete.Location = New System.Drawing.Point(200, 498)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(165, 25)
        Me.btnDelete.TabIndex = 6
        Me.btnDelete.Text = "Delete this Statement"
        Me.btnDelete.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnDelete.UseVisualStyleBackColor = True
        '
        'txtStatement
        '
        Me.txtStatement.HideSelection = False
        Me.txtStatement.Location = New System.Drawing.Point(28, 80)
        Me.txtStatement.MaxLength = 2500
        Me.txtStatement.Name = "txtStatement"
        Me.txtStatement.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.txtStatement.Size = New System.Drawing.Size(536, 258)
        Me.txtStatement.TabIndex = 7
        Me.txtStatement.Text = ""
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.rdoLarge)
        Me.GroupBox1.Controls.Add(Me.rdoMedium)
        Me.GroupBox1.Controls.Add(Me.rdoSmall)
        Me.GroupBox1.Location = New System.Drawing.Point(28, 390)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(536, 74)
        Me.GroupBox1.TabIndex = 8
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Print Font Size"
        '
        'rdoSmall
        '
        Me.rdoSmall.AutoSize = True
        Me.rdoSmall.Location = New System.Drawing.Point(29, 34)
        Me.rdoSmall.Name = "rdoSmall"
        Me.rdoSmall.Size = New System.Drawing.Size(52, 18)
        Me.rdoSmall.TabIndex = 0
        Me.rdoSmall.TabStop = True
        Me.rdoSmall.Text = "Small"
        Me.rdoSmall.UseVisualStyleBackColor = True
        '
        'rdoMedium
        '
        Me.rdoMedium.AutoSize = True
        Me.rdoMedium.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdoMedium.Location = New System.Drawing.Point(136, 30)
        Me.rdoMedium.Name = "rdoMedium"
        Me.rdoMedium.Size = New System.Drawing.Size(77, 22)
        Me.rdoMedium.TabIndex = 1
        Me.rdoMedium.TabStop = True
        Me.rdoMedium.Text = "Medium"
        Me.rdoMedium.UseVisualStyleBackColor = True
        '
        'rdoLarge
        '
        Me.rdoLarge.AutoSize = True
        Me.rdoLarge.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdoLarge.Location = New System.Drawing.Point(265, 25)
        Me.rdoLarge.Name = "rdoLarge"
        Me.rdoLarge.Size = New System.Drawing.Size(75, 27)
        Me.rdoLarge.TabIndex = 2
        Me.rdoLarge.TabStop = True
        Me.rdoLarge.Text = "Large"
        Me.rdoLarge.UseVisualStyleBackColor = True
        '
        'frmOpeningStatements
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(592, 551)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.txtStatement)
        Me.Controls.Add(Me.btnDelete)
        Me.Controls.Add(Me.chkPolicyHolderSignature)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cboOpeningStatements)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.btnCancel)
        Me.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmOpeningStatements"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Opening Statements"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents cboOpeningStatements As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents chkPolicyHolderSignature As System.Windows.Forms.CheckBox
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents txtStatement As System.Windows.Forms.RichTextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents rdoLarge As System.Windows.Forms.RadioButton
    Friend WithEvents rdoMedium As System.Windows.Forms.RadioButton
    Friend WithEvents rdoSmall As System.Windows.Forms.RadioButton
End Class
