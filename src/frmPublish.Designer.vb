<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPublish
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
        Me.grpPictures = New System.Windows.Forms.GroupBox()
        Me.rdoPicturesSeparateZIP = New System.Windows.Forms.RadioButton()
        Me.rdoPicturesSeparatePDF = New System.Windows.Forms.RadioButton()
        Me.rdoPicturesMainEstimate = New System.Windows.Forms.RadioButton()
        Me.lblPicsPerPage = New System.Windows.Forms.Label()
        Me.cboPicturesPerPage = New System.Windows.Forms.ComboBox()
        Me.lblUploading = New System.Windows.Forms.Label()
        Me.lblEstimate = New System.Windows.Forms.Label()
        Me.btnPublish = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.grpPictures.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpPictures
        '
        Me.grpPictures.Controls.Add(Me.rdoPicturesSeparateZIP)
        Me.grpPictures.Controls.Add(Me.rdoPicturesSeparatePDF)
        Me.grpPictures.Controls.Add(Me.rdoPicturesMainEstimate)
        Me.grpPictures.Controls.Add(Me.lblPicsPerPage)
        Me.grpPictures.Controls.Add(Me.cboPicturesPerPage)
        Me.grpPictures.Location = New System.Drawing.Point(22, 51)
        Me.grpPictures.Name = "grpPictures"
        Me.grpPictures.Size = New System.Drawing.Size(457, 168)
        Me.grpPictures.TabIndex = 10
        Me.grpPictures.TabStop = False
        Me.grpPictures.Text = "Picture Options "
        '
        'rdoPicturesSeparateZIP
        '
        Me.rdoPicturesSeparateZIP.AutoSize = True
        Me.rdoPicturesSeparateZIP.Location = New System.Drawing.Point(19, 134)
        Me.rdoPicturesSeparateZIP.Name = "rdoPicturesSeparateZIP"
        Me.rdoPicturesSeparateZIP.Size = New System.Drawing.Size(364, 17)
        Me.rdoPicturesSeparateZIP.TabIndex = 11
        Me.rdoPicturesSeparateZIP.TabStop = True
        Me.rdoPicturesSeparateZIP.Text = "Publish pictures in a separate ZIP file with a link from the main estimate"
        Me.rdoPicturesSeparateZIP.UseVisualStyleBackColor = True
        '
        'rdoPicturesSeparatePDF
        '
        Me.rdoPicturesSeparatePDF.AutoSize = True
        Me.rdoPicturesSeparatePDF.Location = New System.Drawing.Point(19, 48)
        Me.rdoPicturesSeparatePDF.Name = "rdoPicturesSeparatePDF"
        Me.rdoPicturesSeparatePDF.Size = New System.Drawing.Size(350, 17)
        Me.rdoPicturesSeparatePDF.TabIndex = 10
        Me.rdoPicturesSeparatePDF.TabStop = True
        Me.rdoPicturesSeparatePDF.Text = "Publish pictures in a separate PDF with a link from the main estimate"
        Me.rdoPicturesSeparatePDF.UseVisualStyleBackColor = True
        '
        'rdoPicturesMainEstimate
        '
        Me.rdoPicturesMainEstimate.AutoSize = True
        Me.rdoPicturesMainEstimate.Location = New System.Drawing.Point(19, 25)
        Me.rdoPicturesMainEstimate.Name = "rdoPicturesMainEstimate"
        Me.rdoPicturesMainEstimate.Size = New System.Drawing.Size(200, 17)
        Me.rdoPicturesMainEstimate.TabIndex = 9
        Me.rdoPicturesMainEstimate.TabStop = True
        Me.rdoPicturesMainEstimate.Text = "Include pictures in the main estimate"
        Me.rdoPicturesMainEstimate.UseVisualStyleBackColor = True
        '
        'lblPicsPerPage
        '
        Me.lblPicsPerPage.AutoSize = True
        Me.lblPicsPerPage.Location = New System.Drawing.Point(16, 84)
        Me.lblPicsPerPage.Name = "lblPicsPerPage"
        Me.lblPicsPerPage.Size = New System.Drawing.Size(91, 13)
        Me.lblPicsPerPage.TabIndex = 8
        Me.lblPicsPerPage.Text = "Pictures Per Page"
        '
        'cboPicturesPerPage
        '
        Me.cboPicturesPerPage.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPicturesPerPage.FormattingEnabled = True
        Me.cboPicturesPerPage.Items.AddRange(New Object() {"Exclude pictures", "One picture per page", "Two pictures per page", "Three pictures per page"})
        Me.cboPicturesPerPage.Location = New System.Drawing.Point(19, 100)
        Me.cboPicturesPerPage.Name = "cboPicturesPerPage"
        Me.cboPicturesPerPage.Size = New System.Drawing.Size(191, 21)
        Me.cboPicturesPerPage.TabIndex = 7
        '
        'lblUploading
        '
        Me.lblUploading.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUploading.ForeColor = System.Drawing.Color.Red
        Me.lblUploading.Location = New System.Drawing.Point(22, 232)
        Me.lblUploading.Name = "lblUploading"
        Me.lblUploading.Size = New System.Drawing.Size(457, 18)
        Me.lblUploading.TabIndex = 12
        Me.lblUploading.Text = "Publishing - please wait"
        Me.lblUploading.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lblUploading.Visible = False
        '
        'lblEstimate
        '
        Me.lblEstimate.AutoSize = True
        Me.lblEstimate.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEstimate.Location = New System.Drawing.Point(18, 20)
        Me.lblEstimate.Name = "lblEstimate"
        Me.lblEstimate.Size = New System.Drawing.Size(133, 19)
        Me.lblEstimate.TabIndex = 14
        Me.lblEstimate.Text = "Estimate Name"
        '
        'btnPublish
        '
        Me.btnPublish.Image = Global.iScopeWebService.My.Resources.Resources.server
        Me.btnPublish.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnPublish.Location = New System.Drawing.Point(388, 279)
        Me.btnPublish.Name = "btnPublish"
        Me.btnPublish.Size = New System.Drawing.Size(91, 23)
        Me.btnPublish.TabIndex = 13
        Me.btnPublish.Text = "Publish"
        Me.btnPublish.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnPublish.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.Image = Global.iScopeWebService.My.Resources.Resources.cross
        Me.btnClose.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnClose.Location = New System.Drawing.Point(22, 279)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 23)
        Me.btnClose.TabIndex = 12
        Me.btnClose.Text = "Close"
        Me.btnClose.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'frmPublish
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(505, 321)
        Me.ControlBox = False
        Me.Controls.Add(Me.lblUploading)
        Me.Controls.Add(Me.lblEstimate)
        Me.Controls.Add(Me.btnPublish)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.grpPictures)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPublish"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Publish Estimate"
        Me.grpPictures.ResumeLayout(False)
        Me.grpPictures.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents grpPictures As System.Windows.Forms.GroupBox
    Friend WithEvents lblUploading As System.Windows.Forms.Label
    Friend WithEvents rdoPicturesSeparateZIP As System.Windows.Forms.RadioButton
    Friend WithEvents rdoPicturesSeparatePDF As System.Windows.Forms.RadioButton
    Friend WithEvents rdoPicturesMainEstimate As System.Windows.Forms.RadioButton
    Friend WithEvents lblPicsPerPage As System.Windows.Forms.Label
    Friend WithEvents cboPicturesPerPage As System.Windows.Forms.ComboBox
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnPublish As System.Windows.Forms.Button
    Friend WithEvents lblEstimate As System.Windows.Forms.Label
End Class
