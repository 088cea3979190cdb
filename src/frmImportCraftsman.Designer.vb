<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmImportCraftsman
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
        Me.btnBrowse = New System.Windows.Forms.Button
        Me.dlgCraftsman = New System.Windows.Forms.OpenFileDialog
        Me.btnImport = New System.Windows.Forms.Button
        Me.grpImport = New System.Windows.Forms.GroupBox
        Me.btnCancel = New System.Windows.Forms.Button
        Me.lblImport = New System.Windows.Forms.Label
        Me.prgImport = New System.Windows.Forms.ProgressBar
        Me.btnResetGroups = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.grpImport.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnBrowse
        '
        Me.btnBrowse.Location = New System.Drawing.Point(158, 32)
        Me.btnBrowse.Name = "btnBrowse"
        Me.btnBrowse.Size = New System.Drawing.Size(188, 23)
        Me.btnBrowse.TabIndex = 0
        Me.btnBrowse.Text = "Choose Craftsman database"
        Me.btnBrowse.UseVisualStyleBackColor = True
        '
        'dlgCraftsman
        '
        Me.dlgCraftsman.FileName = "OpenFileDialog1"
        Me.dlgCraftsman.Filter = "Craftsman Database|*.mdb"
        '
        'btnImport
        '
        Me.btnImport.Location = New System.Drawing.Point(112, 19)
        Me.btnImport.Name = "btnImport"
        Me.btnImport.Size = New System.Drawing.Size(188, 23)
        Me.btnImport.TabIndex = 1
        Me.btnImport.Text = "Import Data"
        Me.btnImport.UseVisualStyleBackColor = True
        '
        'grpImport
        '
        Me.grpImport.Controls.Add(Me.btnCancel)
        Me.grpImport.Controls.Add(Me.lblImport)
        Me.grpImport.Controls.Add(Me.prgImport)
        Me.grpImport.Controls.Add(Me.btnImport)
        Me.grpImport.Location = New System.Drawing.Point(46, 91)
        Me.grpImport.Name = "grpImport"
        Me.grpImport.Size = New System.Drawing.Size(413, 214)
        Me.grpImport.TabIndex = 2
        Me.grpImport.TabStop = False
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(170, 139)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 4
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'lblImport
        '
        Me.lblImport.Location = New System.Drawing.Point(47, 62)
        Me.lblImport.Name = "lblImport"
        Me.lblImport.Size = New System.Drawing.Size(310, 38)
        Me.lblImport.TabIndex = 3
        Me.lblImport.Text = "Progress"
        Me.lblImport.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'prgImport
        '
        Me.prgImport.Location = New System.Drawing.Point(112, 103)
        Me.prgImport.Name = "prgImport"
        Me.prgImport.Size = New System.Drawing.Size(188, 13)
        Me.prgImport.TabIndex = 2
        '
        'btnResetGroups
        '
        Me.btnResetGroups.Location = New System.Drawing.Point(158, 324)
        Me.btnResetGroups.Name = "btnResetGroups"
        Me.btnResetGroups.Size = New System.Drawing.Size(188, 23)
        Me.btnResetGroups.TabIndex = 5
        Me.btnResetGroups.Text = "Reset Group Codes"
        Me.btnResetGroups.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(158, 353)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(188, 23)
        Me.Button1.TabIndex = 6
        Me.Button1.Text = "Process combined codes"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(384, 353)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(128, 23)
        Me.Button2.TabIndex = 7
        Me.Button2.Text = "List Deleted Codes"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'frmImportCraftsman
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(524, 384)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.btnResetGroups)
        Me.Controls.Add(Me.grpImport)
        Me.Controls.Add(Me.btnBrowse)
        Me.Name = "frmImportCraftsman"
        Me.ShowIcon = False
        Me.Text = "Import Price List from Craftsman"
        Me.grpImport.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnBrowse As System.Windows.Forms.Button
    Friend WithEvents dlgCraftsman As System.Windows.Forms.OpenFileDialog
    Friend WithEvents btnImport As System.Windows.Forms.Button
    Friend WithEvents grpImport As System.Windows.Forms.GroupBox
    Friend WithEvents lblImport As System.Windows.Forms.Label
    Friend WithEvents prgImport As System.Windows.Forms.ProgressBar
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnResetGroups As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
End Class
