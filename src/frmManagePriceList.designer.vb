<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmManagePriceList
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cboPriceList = New System.Windows.Forms.ComboBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnNewPriceList = New System.Windows.Forms.Button()
        Me.btnCopyPriceList = New System.Windows.Forms.Button()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.btnExport = New System.Windows.Forms.Button()
        Me.btnImport = New System.Windows.Forms.Button()
        Me.btnEditPriceList = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.grpFactor = New System.Windows.Forms.GroupBox()
        Me.btnFactor = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.nLabor = New System.Windows.Forms.NumericUpDown()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.nMaterial = New System.Windows.Forms.NumericUpDown()
        Me.GroupBox1.SuspendLayout()
        Me.grpFactor.SuspendLayout()
        CType(Me.nLabor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nMaterial, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(23, 28)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(0, 14)
        Me.Label1.TabIndex = 0
        '
        'cboPriceList
        '
        Me.cboPriceList.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPriceList.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboPriceList.FormattingEnabled = True
        Me.cboPriceList.Location = New System.Drawing.Point(14, 32)
        Me.cboPriceList.Name = "cboPriceList"
        Me.cboPriceList.Size = New System.Drawing.Size(213, 21)
        Me.cboPriceList.TabIndex = 348
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.cboPriceList)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 28)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(288, 103)
        Me.GroupBox1.TabIndex = 355
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Choose your Price List"
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(12, 381)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 358
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnNewPriceList
        '
        Me.btnNewPriceList.Image = Global.iScopeWebService.My.Resources.Resources.add
        Me.btnNewPriceList.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnNewPriceList.Location = New System.Drawing.Point(340, 102)
        Me.btnNewPriceList.Name = "btnNewPriceList"
        Me.btnNewPriceList.Size = New System.Drawing.Size(244, 23)
        Me.btnNewPriceList.TabIndex = 359
        Me.btnNewPriceList.Text = "Make a New Empty Price List"
        Me.btnNewPriceList.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnNewPriceList.UseVisualStyleBackColor = True
        '
        'btnCopyPriceList
        '
        Me.btnCopyPriceList.Image = Global.iScopeWebService.My.Resources.Resources.preferences
        Me.btnCopyPriceList.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCopyPriceList.Location = New System.Drawing.Point(340, 131)
        Me.btnCopyPriceList.Name = "btnCopyPriceList"
        Me.btnCopyPriceList.Size = New System.Drawing.Size(244, 23)
        Me.btnCopyPriceList.TabIndex = 360
        Me.btnCopyPriceList.Text = "Copy this Price List to a New One"
        Me.btnCopyPriceList.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnCopyPriceList.UseVisualStyleBackColor = True
        '
        'btnDelete
        '
        Me.btnDelete.Image = Global.iScopeWebService.My.Resources.Resources.delete2
        Me.btnDelete.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnDelete.Location = New System.Drawing.Point(340, 160)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(244, 23)
        Me.btnDelete.TabIndex = 361
        Me.btnDelete.Text = "Delete this complete Price List"
        Me.btnDelete.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnDelete.UseVisualStyleBackColor = True
        '
        'btnExport
        '
        Me.btnExport.Image = Global.iScopeWebService.My.Resources.Resources.export1
        Me.btnExport.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnExport.Location = New System.Drawing.Point(340, 200)
        Me.btnExport.Name = "btnExport"
        Me.btnExport.Size = New System.Drawing.Size(244, 23)
        Me.btnExport.TabIndex = 362
        Me.btnExport.Text = "Export this Price List to Excel"
        Me.btnExport.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnExport.UseVisualStyleBackColor = True
        '
        'btnImport
        '
        Me.btnImport.Image = Global.iScopeWebService.My.Resources.Resources.import1
        Me.btnImport.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnImport.Location = New System.Drawing.Point(340, 229)
        Me.btnImport.Name = "btnImport"
        Me.btnImport.Size = New System.Drawing.Size(244, 23)
        Me.btnImport.TabIndex = 363
        Me.btnImport.Text = "Import from Excel into this Price List"
        Me.btnImport.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnImport.UseVisualStyleBackColor = True
        '
        'btnEditPriceList
        '
        Me.btnEditPriceList.Image = Global.iScopeWebService.My.Resources.Resources.edit
        Me.btnEditPriceList.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnEditPriceList.Location = New System.Drawing.Point(340, 60)
        Me.btnEditPriceList.Name = "btnEditPriceList"
        Me.btnEditPriceList.Size = New System.Drawing.Size(244, 23)
        Me.btnEditPriceList.TabIndex = 365
        Me.btnEditPriceList.Text = "Edit Items in this Price List"
        Me.btnEditPriceList.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnEditPriceList.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(414, 12)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 366
        Me.Button1.Text = "Verbs"
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button1.Visible = False
        '
        'grpFactor
        '
        Me.grpFactor.Controls.Add(Me.btnFactor)
        Me.grpFactor.Controls.Add(Me.Label3)
        Me.grpFactor.Controls.Add(Me.nLabor)
        Me.grpFactor.Controls.Add(Me.Label2)
        Me.grpFactor.Controls.Add(Me.nMaterial)
        Me.grpFactor.Location = New System.Drawing.Point(298, 317)
        Me.grpFactor.Name = "grpFactor"
        Me.grpFactor.Size = New System.Drawing.Size(286, 87)
        Me.grpFactor.TabIndex = 367
        Me.grpFactor.TabStop = False
        Me.grpFactor.Text = "Adjust all prices by a %"
        '
        'btnFactor
        '
        Me.btnFactor.Location = New System.Drawing.Point(216, 42)
        Me.btnFactor.Name = "btnFactor"
        Me.btnFactor.Size = New System.Drawing.Size(58, 23)
        Me.btnFactor.TabIndex = 4
        Me.btnFactor.Text = "Go"
        Me.btnFactor.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(123, 26)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(37, 14)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Labor"
        '
        'nLabor
        '
        Me.nLabor.DecimalPlaces = 2
        Me.nLabor.Location = New System.Drawing.Point(123, 42)
        Me.nLabor.Minimum = New Decimal(New Integer() {100, 0, 0, -2147483648})
        Me.nLabor.Name = "nLabor"
        Me.nLabor.Size = New System.Drawing.Size(73, 22)
        Me.nLabor.TabIndex = 2
        Me.nLabor.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(20, 26)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(53, 14)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Materials"
        '
        'nMaterial
        '
        Me.nMaterial.DecimalPlaces = 2
        Me.nMaterial.Location = New System.Drawing.Point(20, 42)
        Me.nMaterial.Minimum = New Decimal(New Integer() {100, 0, 0, -2147483648})
        Me.nMaterial.Name = "nMaterial"
        Me.nMaterial.Size = New System.Drawing.Size(73, 22)
        Me.nMaterial.TabIndex = 0
        Me.nMaterial.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'frmManagePriceList
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(622, 419)
        Me.Controls.Add(Me.grpFactor)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.btnEditPriceList)
        Me.Controls.Add(Me.btnImport)
        Me.Controls.Add(Me.btnExport)
        Me.Controls.Add(Me.btnDelete)
        Me.Controls.Add(Me.btnCopyPriceList)
        Me.Controls.Add(Me.btnNewPriceList)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KeyPreview = True
        Me.Name = "frmManagePriceList"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Manage Price Lists"
        Me.GroupBox1.ResumeLayout(False)
        Me.grpFactor.ResumeLayout(False)
        Me.grpFactor.PerformLayout()
        CType(Me.nLabor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nMaterial, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cboPriceList As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnNewPriceList As System.Windows.Forms.Button
    Friend WithEvents btnCopyPriceList As System.Windows.Forms.Button
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents btnExport As System.Windows.Forms.Button
    Friend WithEvents btnImport As System.Windows.Forms.Button
    Friend WithEvents btnEditPriceList As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents grpFactor As System.Windows.Forms.GroupBox
    Friend WithEvents btnFactor As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents nLabor As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents nMaterial As System.Windows.Forms.NumericUpDown
End Class
