<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmExcelImport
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
        Me.grpImport = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lstErrors = New System.Windows.Forms.ListBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.lblProgress = New System.Windows.Forms.Label()
        Me.prgProgress = New System.Windows.Forms.ProgressBar()
        Me.dlgExcel = New System.Windows.Forms.OpenFileDialog()
        Me.btnChooseFile = New System.Windows.Forms.Button()
        Me.lblTable = New System.Windows.Forms.Label()
        Me.grpImport.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpImport
        '
        Me.grpImport.Controls.Add(Me.Label1)
        Me.grpImport.Controls.Add(Me.lstErrors)
        Me.grpImport.Controls.Add(Me.Label6)
        Me.grpImport.Controls.Add(Me.btnCancel)
        Me.grpImport.Controls.Add(Me.lblProgress)
        Me.grpImport.Controls.Add(Me.prgProgress)
        Me.grpImport.Location = New System.Drawing.Point(18, 102)
        Me.grpImport.Name = "grpImport"
        Me.grpImport.Size = New System.Drawing.Size(487, 445)
        Me.grpImport.TabIndex = 5
        Me.grpImport.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(16, 99)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(99, 13)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Progress Messages"
        '
        'lstErrors
        '
        Me.lstErrors.FormattingEnabled = True
        Me.lstErrors.Location = New System.Drawing.Point(19, 115)
        Me.lstErrors.Name = "lstErrors"
        Me.lstErrors.Size = New System.Drawing.Size(462, 316)
        Me.lstErrors.TabIndex = 5
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(16, 16)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(80, 13)
        Me.Label6.TabIndex = 4
        Me.Label6.Text = "IMPORTING...."
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(232, 51)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 3
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'lblProgress
        '
        Me.lblProgress.AutoSize = True
        Me.lblProgress.Location = New System.Drawing.Point(16, 46)
        Me.lblProgress.Name = "lblProgress"
        Me.lblProgress.Size = New System.Drawing.Size(39, 13)
        Me.lblProgress.TabIndex = 1
        Me.lblProgress.Text = "Label2"
        '
        'prgProgress
        '
        Me.prgProgress.Location = New System.Drawing.Point(19, 62)
        Me.prgProgress.Name = "prgProgress"
        Me.prgProgress.Size = New System.Drawing.Size(186, 12)
        Me.prgProgress.TabIndex = 0
        '
        'dlgExcel
        '
        Me.dlgExcel.Filter = "Excel 2007|*.xlsx|Excel 97-2003|*.xls"
        '
        'btnChooseFile
        '
        Me.btnChooseFile.Location = New System.Drawing.Point(18, 58)
        Me.btnChooseFile.Name = "btnChooseFile"
        Me.btnChooseFile.Size = New System.Drawing.Size(299, 23)
        Me.btnChooseFile.TabIndex = 6
        Me.btnChooseFile.Text = "Choose the Excel File that contains your Import data"
        Me.btnChooseFile.UseVisualStyleBackColor = True
        '
        'lblTable
        '
        Me.lblTable.AutoSize = True
        Me.lblTable.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTable.Location = New System.Drawing.Point(14, 9)
        Me.lblTable.Name = "lblTable"
        Me.lblTable.Size = New System.Drawing.Size(53, 20)
        Me.lblTable.TabIndex = 12
        Me.lblTable.Text = "Table"
        '
        'frmExcelImport
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(540, 559)
        Me.Controls.Add(Me.btnChooseFile)
        Me.Controls.Add(Me.lblTable)
        Me.Controls.Add(Me.grpImport)
        Me.Name = "frmExcelImport"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Import from Excel"
        Me.grpImport.ResumeLayout(False)
        Me.grpImport.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents grpImport As System.Windows.Forms.GroupBox
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents lblProgress As System.Windows.Forms.Label
    Friend WithEvents prgProgress As System.Windows.Forms.ProgressBar
    Friend WithEvents dlgExcel As System.Windows.Forms.OpenFileDialog
    Friend WithEvents btnChooseFile As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lblTable As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lstErrors As System.Windows.Forms.ListBox
End Class
