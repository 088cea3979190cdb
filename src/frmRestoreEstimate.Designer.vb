<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRestoreEstimate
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
        Me.lblDatabase = New System.Windows.Forms.Label
        Me.lstEstimates = New System.Windows.Forms.CheckedListBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.chkAll = New System.Windows.Forms.CheckBox
        Me.btnRestore = New System.Windows.Forms.Button
        Me.rdoComplete = New System.Windows.Forms.RadioButton
        Me.rdoEstimates = New System.Windows.Forms.RadioButton
        Me.SuspendLayout()
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Image = Global.iScopeWebService.My.Resources.Resources.delete
        Me.btnCancel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancel.Location = New System.Drawing.Point(504, 292)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(97, 23)
        Me.btnCancel.TabIndex = 0
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'lblDatabase
        '
        Me.lblDatabase.AutoSize = True
        Me.lblDatabase.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDatabase.Location = New System.Drawing.Point(27, 9)
        Me.lblDatabase.Name = "lblDatabase"
        Me.lblDatabase.Size = New System.Drawing.Size(70, 16)
        Me.lblDatabase.TabIndex = 1
        Me.lblDatabase.Text = "Database"
        '
        'lstEstimates
        '
        Me.lstEstimates.CheckOnClick = True
        Me.lstEstimates.FormattingEnabled = True
        Me.lstEstimates.Location = New System.Drawing.Point(27, 141)
        Me.lstEstimates.Name = "lstEstimates"
        Me.lstEstimates.Size = New System.Drawing.Size(453, 174)
        Me.lstEstimates.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(27, 35)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(511, 14)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Select either the entire database or just the individual Estimate(s) that you wan" & _
            "t to restore"
        '
        'chkAll
        '
        Me.chkAll.AutoSize = True
        Me.chkAll.Location = New System.Drawing.Point(30, 117)
        Me.chkAll.Name = "chkAll"
        Me.chkAll.Size = New System.Drawing.Size(94, 18)
        Me.chkAll.TabIndex = 4
        Me.chkAll.Text = "All Estimates"
        Me.chkAll.UseVisualStyleBackColor = True
        '
        'btnRestore
        '
        Me.btnRestore.Image = Global.iScopeWebService.My.Resources.Resources.refresh
        Me.btnRestore.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnRestore.Location = New System.Drawing.Point(504, 182)
        Me.btnRestore.Name = "btnRestore"
        Me.btnRestore.Size = New System.Drawing.Size(97, 23)
        Me.btnRestore.TabIndex = 5
        Me.btnRestore.Text = "Restore"
        Me.btnRestore.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnRestore.UseVisualStyleBackColor = True
        '
        'rdoComplete
        '
        Me.rdoComplete.AutoSize = True
        Me.rdoComplete.Location = New System.Drawing.Point(30, 63)
        Me.rdoComplete.Name = "rdoComplete"
        Me.rdoComplete.Size = New System.Drawing.Size(424, 18)
        Me.rdoComplete.TabIndex = 7
        Me.rdoComplete.TabStop = True
        Me.rdoComplete.Text = "Restore entire database (includes company information and preferences)"
        Me.rdoComplete.UseVisualStyleBackColor = True
        '
        'rdoEstimates
        '
        Me.rdoEstimates.AutoSize = True
        Me.rdoEstimates.Location = New System.Drawing.Point(30, 87)
        Me.rdoEstimates.Name = "rdoEstimates"
        Me.rdoEstimates.Size = New System.Drawing.Size(201, 18)
        Me.rdoEstimates.TabIndex = 8
        Me.rdoEstimates.TabStop = True
        Me.rdoEstimates.Text = "Restore individual estimates only"
        Me.rdoEstimates.UseVisualStyleBackColor = True
        '
        'frmRestoreEstimate
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(613, 331)
        Me.Controls.Add(Me.rdoEstimates)
        Me.Controls.Add(Me.rdoComplete)
        Me.Controls.Add(Me.btnRestore)
        Me.Controls.Add(Me.chkAll)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lstEstimates)
        Me.Controls.Add(Me.lblDatabase)
        Me.Controls.Add(Me.btnCancel)
        Me.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmRestoreEstimate"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Restore from BackUp"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents lblDatabase As System.Windows.Forms.Label
    Friend WithEvents lstEstimates As System.Windows.Forms.CheckedListBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents chkAll As System.Windows.Forms.CheckBox
    Friend WithEvents btnRestore As System.Windows.Forms.Button
    Friend WithEvents rdoComplete As System.Windows.Forms.RadioButton
    Friend WithEvents rdoEstimates As System.Windows.Forms.RadioButton
End Class
