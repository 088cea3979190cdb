<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTextMessage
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
        Me.Label2 = New System.Windows.Forms.Label
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnSendMessage = New System.Windows.Forms.Button
        Me.txtMessage = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(22, 27)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(533, 39)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Sending a brief Text Message is often a quicker way of contacting iScope Technica" & _
            "l Support than sending an email"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(22, 75)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(533, 39)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Please provide a contact telephone number where Technical Support can reach you -" & _
            " preferably at the computer where you have the problem"
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(25, 244)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 2
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnSendMessage
        '
        Me.btnSendMessage.Location = New System.Drawing.Point(427, 244)
        Me.btnSendMessage.Name = "btnSendMessage"
        Me.btnSendMessage.Size = New System.Drawing.Size(112, 23)
        Me.btnSendMessage.TabIndex = 3
        Me.btnSendMessage.Text = "Send Message"
        Me.btnSendMessage.UseVisualStyleBackColor = True
        '
        'txtMessage
        '
        Me.txtMessage.Location = New System.Drawing.Point(25, 156)
        Me.txtMessage.MaxLength = 132
        Me.txtMessage.Multiline = True
        Me.txtMessage.Name = "txtMessage"
        Me.txtMessage.Size = New System.Drawing.Size(514, 60)
        Me.txtMessage.TabIndex = 4
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(22, 114)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(533, 39)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Your message is limited to 132 characters"
        '
        'frmTextMessage
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(567, 280)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtMessage)
        Me.Controls.Add(Me.btnSendMessage)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmTextMessage"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Send Text Message to Tech Support"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnSendMessage As System.Windows.Forms.Button
    Friend WithEvents txtMessage As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmVideo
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
        Me.lblVideo = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.btnPlayVideo = New System.Windows.Forms.Button
        Me.rdoOnLine = New System.Windows.Forms.RadioButton
        Me.rdoPlayLocal = New System.Windows.Forms.RadioButton
        Me.btnDownload = New System.Windows.Forms.Button
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblVideo
        '
        Me.lblVideo.AutoSize = True
        Me.lblVideo.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVideo.Location = New System.Drawing.Point(12, 26)
        Me.lblVideo.Name = "lblVideo"
        Me.lblVideo.Size = New System.Drawing.Size(41, 14)
        Me.lblVideo.TabIndex = 0
        Me.lblVideo.Text = "Video"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.btnPlayVideo)
        Me.GroupBox1.Controls.Add(Me.rdoOnLine)
        Me.GroupBox1.Controls.Add(Me.rdoPlayLocal)
        Me.GroupBox1.Location = New System.Drawing.Point(15, 55)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(538, 137)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Options "
        '
        'btnPlayVideo
        '
        Me.btnPlayVideo.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPlayVideo.Image = Global.iScopeWebService.My.Resources.Resources.media_play
        Me.btnPlayVideo.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnPlayVideo.Location = New System.Drawing.Point(437, 103)
        Me.btnPlayVideo.Name = "btnPlayVideo"
        Me.btnPlayVideo.Size = New System.Drawing.Size(95, 24)
        Me.btnPlayVideo.TabIndex = 20
        Me.btnPlayVideo.Text = "Play"
        Me.btnPlayVideo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnPlayVideo.UseVisualStyleBackColor = True
        '
        'rdoOnLine
        '
        Me.rdoOnLine.AutoSize = True
        Me.rdoOnLine.Location = New System.Drawing.Point(35, 75)
        Me.rdoOnLine.Name = "rdoOnLine"
        Me.rdoOnLine.Size = New System.Drawing.Size(210, 18)
        Me.rdoOnLine.TabIndex = 2
        Me.rdoOnLine.TabStop = True
        Me.rdoOnLine.Text = "Play the on-line copy of this video"
        Me.rdoOnLine.UseVisualStyleBackColor = True
        '
        'rdoPlayLocal
        '
        Me.rdoPlayLocal.AutoSize = True
        Me.rdoPlayLocal.Location = New System.Drawing.Point(35, 38)
        Me.rdoPlayLocal.Name = "rdoPlayLocal"
        Me.rdoPlayLocal.Size = New System.Drawing.Size(328, 18)
        Me.rdoPlayLocal.TabIndex = 0
        Me.rdoPlayLocal.TabStop = True
        Me.rdoPlayLocal.Text = "Play the local copy of this video saved on my hard drive"
        Me.rdoPlayLocal.UseVisualStyleBackColor = True
        '
        'btnDownload
        '
        Me.btnDownload.Image = Global.iScopeWebService.My.Resources.Resources.arrow_down_green
        Me.btnDownload.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnDownload.Location = New System.Drawing.Point(236, 237)
        Me.btnDownload.Name = "btnDownload"
        Me.btnDownload.Size = New System.Drawing.Size(311, 23)
        Me.btnDownload.TabIndex = 2
        Me.btnDownload.Text = "Download the latest videos to my hard drive"
        Me.btnDownload.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnDownload.UseVisualStyleBackColor = True
        '
        'frmVideo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(587, 282)
        Me.Controls.Add(Me.btnDownload)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.lblVideo)
        Me.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmVideo"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Instructional Videos"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblVideo As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents rdoOnLine As System.Windows.Forms.RadioButton
    Friend WithEvents rdoPlayLocal As System.Windows.Forms.RadioButton
    Friend WithEvents btnPlayVideo As System.Windows.Forms.Button
    Friend WithEvents btnDownload As System.Windows.Forms.Button
End Class
