<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPrint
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
        Me.btnPDF = New System.Windows.Forms.Button()
        Me.chkInternalNotes = New System.Windows.Forms.CheckBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.cboPicturesPerPage = New System.Windows.Forms.ComboBox()
        Me.grpPictures = New System.Windows.Forms.GroupBox()
        Me.chkOpenPDF = New System.Windows.Forms.CheckBox()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.chkIncludeCosts = New System.Windows.Forms.CheckBox()
        Me.grpPictures.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnPDF
        '
        Me.btnPDF.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPDF.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnPDF.Location = New System.Drawing.Point(170, 28)
        Me.btnPDF.Name = "btnPDF"
        Me.btnPDF.Size = New System.Drawing.Size(189, 27)
        Me.btnPDF.TabIndex = 3
        Me.btnPDF.Text = "Print to PDF"
        Me.btnPDF.UseVisualStyleBackColor = True
        '
        'chkInternalNotes
        '
        Me.chkInternalNotes.AutoSize = True
        Me.chkInternalNotes.Location = New System.Drawing.Point(28, 140)
        Me.chkInternalNotes.Name = "chkInternalNotes"
        Me.chkInternalNotes.Size = New System.Drawing.Size(166, 17)
        Me.chkInternalNotes.TabIndex = 6
        Me.chkInternalNotes.Text = "Print Internal Use Only Notes"
        Me.chkInternalNotes.UseVisualStyleBackColor = True
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(16, 28)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(91, 13)
        Me.Label31.TabIndex = 8
        Me.Label31.Text = "Pictures Per Page"
        '
        'cboPicturesPerPage
        '
        Me.cboPicturesPerPage.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPicturesPerPage.FormattingEnabled = True
        Me.cboPicturesPerPage.Items.AddRange(New Object() {"None (do not print pictures)", "One picture per page", "Two pictures per page", "Three pictures per page"})
        Me.cboPicturesPerPage.Location = New System.Drawing.Point(17, 44)
        Me.cboPicturesPerPage.Name = "cboPicturesPerPage"
        Me.cboPicturesPerPage.Size = New System.Drawing.Size(191, 21)
        Me.cboPicturesPerPage.TabIndex = 7
        '
        'grpPictures
        '
        Me.grpPictures.Controls.Add(Me.Label31)
        Me.grpPictures.Controls.Add(Me.cboPicturesPerPage)
        Me.grpPictures.Location = New System.Drawing.Point(28, 175)
        Me.grpPictures.Name = "grpPictures"
        Me.grpPictures.Size = New System.Drawing.Size(457, 84)
        Me.grpPictures.TabIndex = 9
        Me.grpPictures.TabStop = False
        Me.grpPictures.Text = "Picture Options "
        '
        'chkOpenPDF
        '
        Me.chkOpenPDF.AutoSize = True
        Me.chkOpenPDF.Checked = True
        Me.chkOpenPDF.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkOpenPDF.Location = New System.Drawing.Point(28, 73)
        Me.chkOpenPDF.Name = "chkOpenPDF"
        Me.chkOpenPDF.Size = New System.Drawing.Size(209, 17)
        Me.chkOpenPDF.TabIndex = 10
        Me.chkOpenPDF.Text = "Open PDF on the screen after printing"
        Me.chkOpenPDF.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.Image = Global.iScopeWebService.My.Resources.Resources.cross
        Me.btnClose.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnClose.Location = New System.Drawing.Point(28, 274)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 23)
        Me.btnClose.TabIndex = 11
        Me.btnClose.Text = "Cancel"
        Me.btnClose.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'chkIncludeCosts
        '
        Me.chkIncludeCosts.AutoSize = True
        Me.chkIncludeCosts.Location = New System.Drawing.Point(28, 117)
        Me.chkIncludeCosts.Name = "chkIncludeCosts"
        Me.chkIncludeCosts.Size = New System.Drawing.Size(148, 17)
        Me.chkIncludeCosts.TabIndex = 12
        Me.chkIncludeCosts.Text = "Show Costs in the Report"
        Me.chkIncludeCosts.UseVisualStyleBackColor = True
        '
        'frmPrint
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(506, 336)
        Me.ControlBox = False
        Me.Controls.Add(Me.chkIncludeCosts)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.chkOpenPDF)
        Me.Controls.Add(Me.chkInternalNotes)
        Me.Controls.Add(Me.grpPictures)
        Me.Controls.Add(Me.btnPDF)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.Black
        Me.Name = "frmPrint"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Print my Estimate"
        Me.grpPictures.ResumeLayout(False)
        Me.grpPictures.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnPDF As System.Windows.Forms.Button
    Friend WithEvents chkInternalNotes As System.Windows.Forms.CheckBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents cboPicturesPerPage As System.Windows.Forms.ComboBox
    Friend WithEvents grpPictures As System.Windows.Forms.GroupBox
    Friend WithEvents chkOpenPDF As System.Windows.Forms.CheckBox
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents chkIncludeCosts As System.Windows.Forms.CheckBox
End Class
