<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCopyTasks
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
        Me.Label1 = New System.Windows.Forms.Label
        Me.lstRooms = New System.Windows.Forms.ListBox
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel
        Me.Label2 = New System.Windows.Forms.Label
        Me.grpHelp = New System.Windows.Forms.GroupBox
        Me.picHelp = New System.Windows.Forms.PictureBox
        Me.grpHelp.SuspendLayout()
        CType(Me.picHelp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(22, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(209, 14)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Copy Tasks to the following Room(s)"
        '
        'lstRooms
        '
        Me.lstRooms.FormattingEnabled = True
        Me.lstRooms.ItemHeight = 14
        Me.lstRooms.Location = New System.Drawing.Point(25, 56)
        Me.lstRooms.Name = "lstRooms"
        Me.lstRooms.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.lstRooms.Size = New System.Drawing.Size(537, 312)
        Me.lstRooms.TabIndex = 1
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(578, 316)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 2
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(578, 345)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 3
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'LinkLabel1
        '
        Me.LinkLabel1.Location = New System.Drawing.Point(57, 37)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(402, 20)
        Me.LinkLabel1.TabIndex = 4
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "Click here for information about control key options."
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(57, 23)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(331, 14)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Did you know that you can also copy Tasks using CTRL + C"
        '
        'grpHelp
        '
        Me.grpHelp.BackColor = System.Drawing.Color.PaleTurquoise
        Me.grpHelp.Controls.Add(Me.picHelp)
        Me.grpHelp.Controls.Add(Me.Label2)
        Me.grpHelp.Controls.Add(Me.LinkLabel1)
        Me.grpHelp.Location = New System.Drawing.Point(25, 381)
        Me.grpHelp.Name = "grpHelp"
        Me.grpHelp.Size = New System.Drawing.Size(537, 67)
        Me.grpHelp.TabIndex = 6
        Me.grpHelp.TabStop = False
        '
        'picHelp
        '
        Me.picHelp.Image = Global.iScopeWebService.My.Resources.Resources.help
        Me.picHelp.Location = New System.Drawing.Point(6, 21)
        Me.picHelp.Name = "picHelp"
        Me.picHelp.Size = New System.Drawing.Size(36, 33)
        Me.picHelp.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picHelp.TabIndex = 6
        Me.picHelp.TabStop = False
        '
        'frmCopyTasks
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(673, 460)
        Me.Controls.Add(Me.grpHelp)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.lstRooms)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCopyTasks"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Copy Tasks"
        Me.grpHelp.ResumeLayout(False)
        Me.grpHelp.PerformLayout()
        CType(Me.picHelp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lstRooms As System.Windows.Forms.ListBox
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents grpHelp As System.Windows.Forms.GroupBox
    Friend WithEvents picHelp As System.Windows.Forms.PictureBox
End Class
