<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAddEstimate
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
        Me.txtName = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.grpCopyEstimate = New System.Windows.Forms.GroupBox()
        Me.chkTemplateOnly = New System.Windows.Forms.CheckBox()
        Me.lstEstimates = New System.Windows.Forms.ListBox()
        Me.chkTemplate = New System.Windows.Forms.CheckBox()
        Me.lblMessage = New System.Windows.Forms.Label()
        Me.grpProgress = New System.Windows.Forms.GroupBox()
        Me.prgCopy = New System.Windows.Forms.ProgressBar()
        Me.grpCopyEstimate.SuspendLayout()
        Me.grpProgress.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtName
        '
        Me.txtName.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtName.Location = New System.Drawing.Point(30, 40)
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(399, 22)
        Me.txtName.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(27, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(183, 14)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Give your New Estimate a Name"
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(453, 38)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 2
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'grpCopyEstimate
        '
        Me.grpCopyEstimate.Controls.Add(Me.chkTemplateOnly)
        Me.grpCopyEstimate.Controls.Add(Me.lstEstimates)
        Me.grpCopyEstimate.Location = New System.Drawing.Point(30, 142)
        Me.grpCopyEstimate.Name = "grpCopyEstimate"
        Me.grpCopyEstimate.Size = New System.Drawing.Size(652, 213)
        Me.grpCopyEstimate.TabIndex = 3
        Me.grpCopyEstimate.TabStop = False
        Me.grpCopyEstimate.Text = "Make this a copy of another Estimate"
        '
        'chkTemplateOnly
        '
        Me.chkTemplateOnly.AutoSize = True
        Me.chkTemplateOnly.Location = New System.Drawing.Point(423, 28)
        Me.chkTemplateOnly.Name = "chkTemplateOnly"
        Me.chkTemplateOnly.Size = New System.Drawing.Size(195, 18)
        Me.chkTemplateOnly.TabIndex = 4
        Me.chkTemplateOnly.Text = "Show Template Estimates only"
        Me.chkTemplateOnly.UseVisualStyleBackColor = True
        '
        'lstEstimates
        '
        Me.lstEstimates.FormattingEnabled = True
        Me.lstEstimates.ItemHeight = 14
        Me.lstEstimates.Location = New System.Drawing.Point(15, 28)
        Me.lstEstimates.Name = "lstEstimates"
        Me.lstEstimates.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.lstEstimates.Size = New System.Drawing.Size(355, 172)
        Me.lstEstimates.TabIndex = 1
        '
        'chkTemplate
        '
        Me.chkTemplate.AutoSize = True
        Me.chkTemplate.Location = New System.Drawing.Point(30, 67)
        Me.chkTemplate.Name = "chkTemplate"
        Me.chkTemplate.Size = New System.Drawing.Size(222, 18)
        Me.chkTemplate.TabIndex = 2
        Me.chkTemplate.Text = "Make this new Estimate a Template"
        Me.chkTemplate.UseVisualStyleBackColor = True
        '
        'lblMessage
        '
        Me.lblMessage.AutoSize = True
        Me.lblMessage.Location = New System.Drawing.Point(6, 17)
        Me.lblMessage.Name = "lblMessage"
        Me.lblMessage.Size = New System.Drawing.Size(53, 14)
        Me.lblMessage.TabIndex = 4
        Me.lblMessage.Text = "Message"
        '
        'grpProgress
        '
        Me.grpProgress.Controls.Add(Me.prgCopy)
        Me.grpProgress.Controls.Add(Me.lblMessage)
        Me.grpProgress.Location = New System.Drawing.Point(453, 67)
        Me.grpProgress.Name = "grpProgress"
        Me.grpProgress.Size = New System.Drawing.Size(193, 57)
        Me.grpProgress.TabIndex = 5
        Me.grpProgress.TabStop = False
        '
        'prgCopy
        '
        Me.prgCopy.Location = New System.Drawing.Point(6, 33)
        Me.prgCopy.Name = "prgCopy"
        Me.prgCopy.Size = New System.Drawing.Size(181, 10)
        Me.prgCopy.TabIndex = 5
        '
        'frmAddEstimate
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(749, 367)
        Me.Controls.Add(Me.grpProgress)
        Me.Controls.Add(Me.chkTemplate)
        Me.Controls.Add(Me.grpCopyEstimate)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtName)
        Me.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "frmAddEstimate"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Add Estimate"
        Me.grpCopyEstimate.ResumeLayout(False)
        Me.grpCopyEstimate.PerformLayout()
        Me.grpProgress.ResumeLayout(False)
        Me.grpProgress.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents grpCopyEstimate As System.Windows.Forms.GroupBox
    Friend WithEvents lstEstimates As System.Windows.Forms.ListBox
    Friend WithEvents chkTemplate As System.Windows.Forms.CheckBox
    Friend WithEvents chkTemplateOnly As System.Windows.Forms.CheckBox
    Friend WithEvents lblMessage As System.Windows.Forms.Label
    Friend WithEvents grpProgress As System.Windows.Forms.GroupBox
    Friend WithEvents prgCopy As System.Windows.Forms.ProgressBar
End Class
