<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEmail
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
        Me.txtEmail3 = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.txtEmail2 = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.txtEmail1 = New System.Windows.Forms.TextBox()
        Me.chkEmail1 = New System.Windows.Forms.CheckBox()
        Me.chkEmail2 = New System.Windows.Forms.CheckBox()
        Me.chkEmail3 = New System.Windows.Forms.CheckBox()
        Me.btnSend = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'txtEmail3
        '
        Me.txtEmail3.Location = New System.Drawing.Point(46, 113)
        Me.txtEmail3.MaxLength = 50
        Me.txtEmail3.Name = "txtEmail3"
        Me.txtEmail3.Size = New System.Drawing.Size(279, 22)
        Me.txtEmail3.TabIndex = 10
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(43, 70)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(50, 14)
        Me.Label21.TabIndex = 9
        Me.Label21.Text = "Copy to"
        '
        'txtEmail2
        '
        Me.txtEmail2.Location = New System.Drawing.Point(46, 86)
        Me.txtEmail2.MaxLength = 50
        Me.txtEmail2.Name = "txtEmail2"
        Me.txtEmail2.Size = New System.Drawing.Size(279, 22)
        Me.txtEmail2.TabIndex = 8
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(43, 20)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(201, 14)
        Me.Label20.TabIndex = 7
        Me.Label20.Text = "Send Estimate to this email address"
        '
        'txtEmail1
        '
        Me.txtEmail1.Location = New System.Drawing.Point(46, 36)
        Me.txtEmail1.MaxLength = 50
        Me.txtEmail1.Name = "txtEmail1"
        Me.txtEmail1.Size = New System.Drawing.Size(279, 22)
        Me.txtEmail1.TabIndex = 6
        '
        'chkEmail1
        '
        Me.chkEmail1.AutoSize = True
        Me.chkEmail1.Location = New System.Drawing.Point(23, 39)
        Me.chkEmail1.Name = "chkEmail1"
        Me.chkEmail1.Size = New System.Drawing.Size(15, 14)
        Me.chkEmail1.TabIndex = 11
        Me.chkEmail1.UseVisualStyleBackColor = True
        '
        'chkEmail2
        '
        Me.chkEmail2.AutoSize = True
        Me.chkEmail2.Location = New System.Drawing.Point(23, 89)
        Me.chkEmail2.Name = "chkEmail2"
        Me.chkEmail2.Size = New System.Drawing.Size(15, 14)
        Me.chkEmail2.TabIndex = 12
        Me.chkEmail2.UseVisualStyleBackColor = True
        '
        'chkEmail3
        '
        Me.chkEmail3.AutoSize = True
        Me.chkEmail3.Location = New System.Drawing.Point(23, 117)
        Me.chkEmail3.Name = "chkEmail3"
        Me.chkEmail3.Size = New System.Drawing.Size(15, 14)
        Me.chkEmail3.TabIndex = 13
        Me.chkEmail3.UseVisualStyleBackColor = True
        '
        'btnSend
        '
        Me.btnSend.Location = New System.Drawing.Point(250, 170)
        Me.btnSend.Name = "btnSend"
        Me.btnSend.Size = New System.Drawing.Size(75, 23)
        Me.btnSend.TabIndex = 14
        Me.btnSend.Text = "Send"
        Me.btnSend.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(46, 170)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 15
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(350, 36)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(221, 65)
        Me.Label1.TabIndex = 16
        Me.Label1.Text = "NOTE: If you use an email client, you will have to attach your PDF estimate to yo" & _
    "ur email manually"
        '
        'frmEmail
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(599, 224)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnSend)
        Me.Controls.Add(Me.chkEmail3)
        Me.Controls.Add(Me.chkEmail2)
        Me.Controls.Add(Me.chkEmail1)
        Me.Controls.Add(Me.txtEmail3)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.txtEmail2)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.txtEmail1)
        Me.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "frmEmail"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Email my Estimate"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtEmail3 As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents txtEmail2 As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents txtEmail1 As System.Windows.Forms.TextBox
    Friend WithEvents chkEmail1 As System.Windows.Forms.CheckBox
    Friend WithEvents chkEmail2 As System.Windows.Forms.CheckBox
    Friend WithEvents chkEmail3 As System.Windows.Forms.CheckBox
    Friend WithEvents btnSend As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
