<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDuplicateBuilding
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
        Me.grpProgress = New System.Windows.Forms.GroupBox()
        Me.lblDuplicate = New System.Windows.Forms.Label()
        Me.prgDuplicate = New System.Windows.Forms.ProgressBar()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.lblDupNames = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtName = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.nCopies = New System.Windows.Forms.NumericUpDown()
        Me.lblBuilding = New System.Windows.Forms.Label()
        Me.chkTasks = New System.Windows.Forms.CheckBox()
        Me.lblRoom = New System.Windows.Forms.Label()
        Me.grpProgress.SuspendLayout()
        CType(Me.nCopies, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grpProgress
        '
        Me.grpProgress.Controls.Add(Me.lblRoom)
        Me.grpProgress.Controls.Add(Me.lblDuplicate)
        Me.grpProgress.Controls.Add(Me.prgDuplicate)
        Me.grpProgress.Location = New System.Drawing.Point(27, 330)
        Me.grpProgress.Name = "grpProgress"
        Me.grpProgress.Size = New System.Drawing.Size(332, 83)
        Me.grpProgress.TabIndex = 19
        Me.grpProgress.TabStop = False
        '
        'lblDuplicate
        '
        Me.lblDuplicate.AutoSize = True
        Me.lblDuplicate.Location = New System.Drawing.Point(19, 16)
        Me.lblDuplicate.Name = "lblDuplicate"
        Me.lblDuplicate.Size = New System.Drawing.Size(127, 14)
        Me.lblDuplicate.TabIndex = 1
        Me.lblDuplicate.Text = "Adding Building 1 of 1"
        '
        'prgDuplicate
        '
        Me.prgDuplicate.Location = New System.Drawing.Point(22, 34)
        Me.prgDuplicate.Name = "prgDuplicate"
        Me.prgDuplicate.Size = New System.Drawing.Size(287, 11)
        Me.prgDuplicate.TabIndex = 0
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(27, 277)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(87, 25)
        Me.btnCancel.TabIndex = 18
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(272, 277)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(87, 25)
        Me.btnOK.TabIndex = 17
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'lblDupNames
        '
        Me.lblDupNames.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.lblDupNames.Location = New System.Drawing.Point(23, 163)
        Me.lblDupNames.Name = "lblDupNames"
        Me.lblDupNames.Size = New System.Drawing.Size(336, 35)
        Me.lblDupNames.TabIndex = 16
        Me.lblDupNames.Text = "Your Buildings will be named 'Duplicate 1', 'Duplicate 2' ...."
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(21, 117)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(185, 14)
        Me.Label2.TabIndex = 15
        Me.Label2.Text = "Name of your Duplicate Buildings"
        '
        'txtName
        '
        Me.txtName.Location = New System.Drawing.Point(24, 136)
        Me.txtName.MaxLength = 100
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(296, 22)
        Me.txtName.TabIndex = 14
        Me.txtName.Text = "Duplicate"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(23, 61)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(104, 14)
        Me.Label1.TabIndex = 13
        Me.Label1.Text = "Number of Copies"
        '
        'nCopies
        '
        Me.nCopies.Location = New System.Drawing.Point(24, 80)
        Me.nCopies.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nCopies.Name = "nCopies"
        Me.nCopies.Size = New System.Drawing.Size(63, 22)
        Me.nCopies.TabIndex = 12
        Me.nCopies.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nCopies.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'lblBuilding
        '
        Me.lblBuilding.AutoSize = True
        Me.lblBuilding.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBuilding.Location = New System.Drawing.Point(23, 22)
        Me.lblBuilding.Name = "lblBuilding"
        Me.lblBuilding.Size = New System.Drawing.Size(57, 16)
        Me.lblBuilding.TabIndex = 11
        Me.lblBuilding.Text = "Building"
        '
        'chkTasks
        '
        Me.chkTasks.AutoSize = True
        Me.chkTasks.Location = New System.Drawing.Point(24, 218)
        Me.chkTasks.Name = "chkTasks"
        Me.chkTasks.Size = New System.Drawing.Size(252, 18)
        Me.chkTasks.TabIndex = 10
        Me.chkTasks.Text = "Also duplicate the Tasks from each Room"
        Me.chkTasks.UseVisualStyleBackColor = True
        '
        'lblRoom
        '
        Me.lblRoom.Location = New System.Drawing.Point(19, 57)
        Me.lblRoom.Name = "lblRoom"
        Me.lblRoom.Size = New System.Drawing.Size(290, 23)
        Me.lblRoom.TabIndex = 2
        Me.lblRoom.Text = "Room"
        Me.lblRoom.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'frmDuplicateBuilding
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(380, 419)
        Me.Controls.Add(Me.grpProgress)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.lblDupNames)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtName)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.nCopies)
        Me.Controls.Add(Me.lblBuilding)
        Me.Controls.Add(Me.chkTasks)
        Me.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDuplicateBuilding"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Duplicate Building"
        Me.grpProgress.ResumeLayout(False)
        Me.grpProgress.PerformLayout()
        CType(Me.nCopies, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents grpProgress As System.Windows.Forms.GroupBox
    Friend WithEvents lblDuplicate As System.Windows.Forms.Label
    Friend WithEvents prgDuplicate As System.Windows.Forms.ProgressBar
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents lblDupNames As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents nCopies As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblBuilding As System.Windows.Forms.Label
    Friend WithEvents chkTasks As System.Windows.Forms.CheckBox
    Friend WithEvents lblRoom As System.Windows.Forms.Label
End Class
