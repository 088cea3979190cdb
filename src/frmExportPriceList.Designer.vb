<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmExportPriceList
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
        Me.txtExportPath = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnTargetFolder = New System.Windows.Forms.Button()
        Me.dlgTargetFile = New System.Windows.Forms.SaveFileDialog()
        Me.grpProgress = New System.Windows.Forms.GroupBox()
        Me.lblProgress = New System.Windows.Forms.Label()
        Me.prgCount = New System.Windows.Forms.ProgressBar()
        Me.btnExport = New System.Windows.Forms.Button()
        Me.grpProgress.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtExportPath
        '
        Me.txtExportPath.Enabled = False
        Me.txtExportPath.Location = New System.Drawing.Point(36, 34)
        Me.txtExportPath.Multiline = True
        Me.txtExportPath.Name = "txtExportPath"
        Me.txtExportPath.Size = New System.Drawing.Size(333, 39)
        Me.txtExportPath.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(36, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(53, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Export To"
        '
        'btnTargetFolder
        '
        Me.btnTargetFolder.Location = New System.Drawing.Point(376, 49)
        Me.btnTargetFolder.Name = "btnTargetFolder"
        Me.btnTargetFolder.Size = New System.Drawing.Size(37, 23)
        Me.btnTargetFolder.TabIndex = 2
        Me.btnTargetFolder.Text = "..."
        Me.btnTargetFolder.UseVisualStyleBackColor = True
        '
        'dlgTargetFile
        '
        Me.dlgTargetFile.DefaultExt = "CSV"
        Me.dlgTargetFile.Filter = "CSV format|*.csv"
        '
        'grpProgress
        '
        Me.grpProgress.Controls.Add(Me.lblProgress)
        Me.grpProgress.Controls.Add(Me.prgCount)
        Me.grpProgress.Location = New System.Drawing.Point(39, 148)
        Me.grpProgress.Name = "grpProgress"
        Me.grpProgress.Size = New System.Drawing.Size(330, 100)
        Me.grpProgress.TabIndex = 3
        Me.grpProgress.TabStop = False
        '
        'lblProgress
        '
        Me.lblProgress.AutoSize = True
        Me.lblProgress.Location = New System.Drawing.Point(72, 26)
        Me.lblProgress.Name = "lblProgress"
        Me.lblProgress.Size = New System.Drawing.Size(34, 13)
        Me.lblProgress.TabIndex = 1
        Me.lblProgress.Text = "0 of 0"
        '
        'prgCount
        '
        Me.prgCount.Location = New System.Drawing.Point(72, 45)
        Me.prgCount.Name = "prgCount"
        Me.prgCount.Size = New System.Drawing.Size(210, 10)
        Me.prgCount.TabIndex = 0
        '
        'btnExport
        '
        Me.btnExport.Location = New System.Drawing.Point(171, 100)
        Me.btnExport.Name = "btnExport"
        Me.btnExport.Size = New System.Drawing.Size(94, 23)
        Me.btnExport.TabIndex = 4
        Me.btnExport.Text = "Export"
        Me.btnExport.UseVisualStyleBackColor = True
        '
        'frmExportPriceList
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(485, 292)
        Me.Controls.Add(Me.btnExport)
        Me.Controls.Add(Me.grpProgress)
        Me.Controls.Add(Me.btnTargetFolder)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtExportPath)
        Me.Name = "frmExportPriceList"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Export Price List to Excel"
        Me.grpProgress.ResumeLayout(False)
        Me.grpProgress.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtExportPath As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnTargetFolder As System.Windows.Forms.Button
    Friend WithEvents dlgTargetFile As System.Windows.Forms.SaveFileDialog
    Friend WithEvents grpProgress As System.Windows.Forms.GroupBox
    Friend WithEvents prgCount As System.Windows.Forms.ProgressBar
    Friend WithEvents btnExport As System.Windows.Forms.Button
    Friend WithEvents lblProgress As System.Windows.Forms.Label
End Class
