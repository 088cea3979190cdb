<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmImportPriceList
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
        Me.dlgChooseFile = New System.Windows.Forms.OpenFileDialog
        Me.btnImport = New System.Windows.Forms.Button
        Me.grpProgress = New System.Windows.Forms.GroupBox
        Me.btnStop = New System.Windows.Forms.Button
        Me.lstErrors = New System.Windows.Forms.ListBox
        Me.lblProgress = New System.Windows.Forms.Label
        Me.prgCount = New System.Windows.Forms.ProgressBar
        Me.btnTargetFolder = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtImportPath = New System.Windows.Forms.TextBox
        Me.grpHeader = New System.Windows.Forms.GroupBox
        Me.rdoMerge = New System.Windows.Forms.RadioButton
        Me.rdoReplace = New System.Windows.Forms.RadioButton
        Me.grpProgress.SuspendLayout()
        Me.grpHeader.SuspendLayout()
        Me.SuspendLayout()
        '
        'dlgChooseFile
        '
        Me.dlgChooseFile.Filter = "CSV Format|*.csv"
        '
        'btnImport
        '
        Me.btnImport.Location = New System.Drawing.Point(165, 150)
        Me.btnImport.Name = "btnImport"
        Me.btnImport.Size = New System.Drawing.Size(117, 23)
        Me.btnImport.TabIndex = 9
        Me.btnImport.Text = "Import"
        Me.btnImport.UseVisualStyleBackColor = True
        '
        'grpProgress
        '
        Me.grpProgress.Controls.Add(Me.btnStop)
        Me.grpProgress.Controls.Add(Me.lstErrors)
        Me.grpProgress.Controls.Add(Me.lblProgress)
        Me.grpProgress.Controls.Add(Me.prgCount)
        Me.grpProgress.Location = New System.Drawing.Point(94, 228)
        Me.grpProgress.Name = "grpProgress"
        Me.grpProgress.Size = New System.Drawing.Size(330, 214)
        Me.grpProgress.TabIndex = 8
        Me.grpProgress.TabStop = False
        '
        'btnStop
        '
        Me.btnStop.Location = New System.Drawing.Point(264, 40)
        Me.btnStop.Name = "btnStop"
        Me.btnStop.Size = New System.Drawing.Size(49, 23)
        Me.btnStop.TabIndex = 11
        Me.btnStop.Text = "Stop"
        Me.btnStop.UseVisualStyleBackColor = True
        '
        'lstErrors
        '
        Me.lstErrors.FormattingEnabled = True
        Me.lstErrors.HorizontalScrollbar = True
        Me.lstErrors.Location = New System.Drawing.Point(18, 104)
        Me.lstErrors.Name = "lstErrors"
        Me.lstErrors.Size = New System.Drawing.Size(295, 95)
        Me.lstErrors.TabIndex = 10
        '
        'lblProgress
        '
        Me.lblProgress.AutoSize = True
        Me.lblProgress.Location = New System.Drawing.Point(25, 34)
        Me.lblProgress.Name = "lblProgress"
        Me.lblProgress.Size = New System.Drawing.Size(34, 13)
        Me.lblProgress.TabIndex = 1
        Me.lblProgress.Text = "0 of 0"
        '
        'prgCount
        '
        Me.prgCount.Location = New System.Drawing.Point(25, 53)
        Me.prgCount.Name = "prgCount"
        Me.prgCount.Size = New System.Drawing.Size(210, 10)
        Me.prgCount.TabIndex = 0
        '
        'btnTargetFolder
        '
        Me.btnTargetFolder.Location = New System.Drawing.Point(406, 48)
        Me.btnTargetFolder.Name = "btnTargetFolder"
        Me.btnTargetFolder.Size = New System.Drawing.Size(37, 23)
        Me.btnTargetFolder.TabIndex = 7
        Me.btnTargetFolder.Text = "..."
        Me.btnTargetFolder.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(18, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(59, 13)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Import from"
        '
        'txtImportPath
        '
        Me.txtImportPath.Enabled = False
        Me.txtImportPath.Location = New System.Drawing.Point(21, 32)
        Me.txtImportPath.Multiline = True
        Me.txtImportPath.Name = "txtImportPath"
        Me.txtImportPath.Size = New System.Drawing.Size(379, 39)
        Me.txtImportPath.TabIndex = 5
        '
        'grpHeader
        '
        Me.grpHeader.Controls.Add(Me.rdoMerge)
        Me.grpHeader.Controls.Add(Me.btnImport)
        Me.grpHeader.Controls.Add(Me.rdoReplace)
        Me.grpHeader.Controls.Add(Me.btnTargetFolder)
        Me.grpHeader.Controls.Add(Me.Label1)
        Me.grpHeader.Controls.Add(Me.txtImportPath)
        Me.grpHeader.Location = New System.Drawing.Point(35, 21)
        Me.grpHeader.Name = "grpHeader"
        Me.grpHeader.Size = New System.Drawing.Size(463, 191)
        Me.grpHeader.TabIndex = 10
        Me.grpHeader.TabStop = False
        '
        'rdoMerge
        '
        Me.rdoMerge.AutoSize = True
        Me.rdoMerge.Location = New System.Drawing.Point(113, 111)
        Me.rdoMerge.Name = "rdoMerge"
        Me.rdoMerge.Size = New System.Drawing.Size(205, 17)
        Me.rdoMerge.TabIndex = 1
        Me.rdoMerge.TabStop = True
        Me.rdoMerge.Text = "Merge this file into my existing price list"
        Me.rdoMerge.UseVisualStyleBackColor = True
        '
        'rdoReplace
        '
        Me.rdoReplace.AutoSize = True
        Me.rdoReplace.Location = New System.Drawing.Point(113, 88)
        Me.rdoReplace.Name = "rdoReplace"
        Me.rdoReplace.Size = New System.Drawing.Size(217, 17)
        Me.rdoReplace.TabIndex = 0
        Me.rdoReplace.TabStop = True
        Me.rdoReplace.Text = "Replace my existing price list with this file"
        Me.rdoReplace.UseVisualStyleBackColor = True
        '
        'frmImportPriceList
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(534, 491)
        Me.Controls.Add(Me.grpHeader)
        Me.Controls.Add(Me.grpProgress)
        Me.Name = "frmImportPriceList"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Import Price List from Excel"
        Me.grpProgress.ResumeLayout(False)
        Me.grpProgress.PerformLayout()
        Me.grpHeader.ResumeLayout(False)
        Me.grpHeader.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dlgChooseFile As System.Windows.Forms.OpenFileDialog
    Friend WithEvents btnImport As System.Windows.Forms.Button
    Friend WithEvents grpProgress As System.Windows.Forms.GroupBox
    Friend WithEvents lblProgress As System.Windows.Forms.Label
    Friend WithEvents prgCount As System.Windows.Forms.ProgressBar
    Friend WithEvents btnTargetFolder As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtImportPath As System.Windows.Forms.TextBox
    Friend WithEvents lstErrors As System.Windows.Forms.ListBox
    Friend WithEvents btnStop As System.Windows.Forms.Button
    Friend WithEvents grpHeader As System.Windows.Forms.GroupBox
    Friend WithEvents rdoMerge As System.Windows.Forms.RadioButton
    Friend WithEvents rdoReplace As System.Windows.Forms.RadioButton
End Class
