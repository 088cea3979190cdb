<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDuplicateRoom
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
        Me.chkTasks = New System.Windows.Forms.CheckBox()
        Me.lblRoom = New System.Windows.Forms.Label()
        Me.nCopies = New System.Windows.Forms.NumericUpDown()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtName = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblDupNames = New System.Windows.Forms.Label()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.grpProgress = New System.Windows.Forms.GroupBox()
        Me.lblDuplicate = New System.Windows.Forms.Label()
        Me.prgDuplicate = New System.Windows.Forms.ProgressBar()
        CType(Me.nCopies, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpProgress.SuspendLayout()
        Me.SuspendLayout()
        '
        'chkTasks
        '
        Me.chkTasks.AutoSize = True
        Me.chkTasks.Location = New System.Drawing.Point(24, 217)
        Me.chkTasks.Name = "chkTasks"
        Me.chkTasks.Size = New System.Drawing.Size(245, 18)
        Me.chkTasks.TabIndex = 0
        Me.chkTasks.Text = "Also duplicate the Tasks from this Room"
        Me.chkTasks.UseVisualStyleBackColor = True
        '
        'lblRoom
        '
        Me.lblRoom.AutoSize = True
        Me.lblRoom.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRoom.Location = New System.Drawing.Point(21, 20)
        Me.lblRoom.Name = "lblRoom"
        Me.lblRoom.Size = New System.Drawing.Size(44, 16)
        Me.lblRoom.TabIndex = 1
        Me.lblRoom.Text = "Room"
        '
        'nCopies
        '
        Me.nCopies.Location = New System.Drawing.Point(24, 89)
        Me.nCopies.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nCopies.Name = "nCopies"
        Me.nCopies.Size = New System.Drawing.Size(54, 22)
        Me.nCopies.TabIndex = 2
        Me.nCopies.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nCopies.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(23, 72)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(104, 14)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Number of Copies"
        '
        'txtName
        '
        Me.txtName.Location = New System.Drawing.Point(24, 141)
        Me.txtName.MaxLength = 100
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(254, 22)
        Me.txtName.TabIndex = 4
        Me.txtName.Text = "Duplicate"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(21, 124)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(175, 14)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Name of your Duplicate Rooms"
        '
        'lblDupNames
        '
        Me.lblDupNames.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.lblDupNames.Location = New System.Drawing.Point(23, 166)
        Me.lblDupNames.Name = "lblDupNames"
        Me.lblDupNames.Size = New System.Drawing.Size(298, 34)
        Me.lblDupNames.TabIndex = 6
        Me.lblDupNames.Text = "Your Rooms will be named 'Duplicate 1', 'Duplicate 2' ...."
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(236, 272)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 7
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(26, 272)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 8
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'grpProgress
        '
        Me.grpProgress.Controls.Add(Me.lblDuplicate)
        Me.grpProgress.Controls.Add(Me.prgDuplicate)
        Me.grpProgress.Location = New System.Drawing.Point(26, 321)
        Me.grpProgress.Name = "grpProgress"
        Me.grpProgress.Size = New System.Drawing.Size(285, 77)
        Me.grpProgress.TabIndex = 9
        Me.grpProgress.TabStop = False
        '
        'lblDuplicate
        '
        Me.lblDuplicate.AutoSize = True
        Me.lblDuplicate.Location = New System.Drawing.Point(16, 15)
        Me.lblDuplicate.Name = "lblDuplicate"
        Me.lblDuplicate.Size = New System.Drawing.Size(117, 14)
        Me.lblDuplicate.TabIndex = 1
        Me.lblDuplicate.Text = "Adding Room 1 of 1"
        '
        'prgDuplicate
        '
        Me.prgDuplicate.Location = New System.Drawing.Point(19, 32)
        Me.prgDuplicate.Name = "prgDuplicate"
        Me.prgDuplicate.Size = New System.Drawing.Size(246, 10)
        Me.prgDuplicate.TabIndex = 0
        '
        'frmDuplicateRoom
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(349, 413)
        Me.Controls.Add(Me.grpProgress)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.lblDupNames)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtName)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.nCopies)
        Me.Controls.Add(Me.lblRoom)
        Me.Controls.Add(Me.chkTasks)
        Me.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDuplicateRoom"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Duplicate Room"
        CType(Me.nCopies, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpProgress.ResumeLayout(False)
        Me.grpProgress.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents chkTasks As System.Windows.Forms.CheckBox
    Friend WithEvents lblRoom As System.Windows.Forms.Label
    Friend WithEvents nCopies As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblDupNames As System.Windows.Forms.Label
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents grpProgress As System.Windows.Forms.GroupBox
    Friend WithEvents lblDuplicate As System.Windows.Forms.Label
    Friend WithEvents prgDuplicate As System.Windows.Forms.ProgressBar
End Class
