<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFactoring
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
        Me.lblEstimate = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.chkAllCodes = New System.Windows.Forms.CheckBox
        Me.lstCodes = New System.Windows.Forms.CheckedListBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.chkSame = New System.Windows.Forms.CheckBox
        Me.grpLabor = New System.Windows.Forms.GroupBox
        Me.nLFactor = New System.Windows.Forms.NumericUpDown
        Me.lblLFactor = New System.Windows.Forms.Label
        Me.grpMaterial = New System.Windows.Forms.GroupBox
        Me.nMFactor = New System.Windows.Forms.NumericUpDown
        Me.lblMFactor = New System.Windows.Forms.Label
        Me.rdoDollar = New System.Windows.Forms.RadioButton
        Me.rdoFixed = New System.Windows.Forms.RadioButton
        Me.rdoPercent = New System.Windows.Forms.RadioButton
        Me.grpBuildings = New System.Windows.Forms.GroupBox
        Me.chkEntireEstimate = New System.Windows.Forms.CheckBox
        Me.tvwProject = New System.Windows.Forms.TreeView
        Me.btnApply = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.grpLabor.SuspendLayout()
        CType(Me.nLFactor, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpMaterial.SuspendLayout()
        CType(Me.nMFactor, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpBuildings.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblEstimate
        '
        Me.lblEstimate.AutoSize = True
        Me.lblEstimate.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEstimate.Location = New System.Drawing.Point(12, 9)
        Me.lblEstimate.Name = "lblEstimate"
        Me.lblEstimate.Size = New System.Drawing.Size(81, 19)
        Me.lblEstimate.TabIndex = 0
        Me.lblEstimate.Text = "Estimate"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.chkAllCodes)
        Me.GroupBox1.Controls.Add(Me.lstCodes)
        Me.GroupBox1.Location = New System.Drawing.Point(313, 145)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(601, 412)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Which Line Item Codes? "
        '
        'chkAllCodes
        '
        Me.chkAllCodes.AutoSize = True
        Me.chkAllCodes.Location = New System.Drawing.Point(7, 21)
        Me.chkAllCodes.Name = "chkAllCodes"
        Me.chkAllCodes.Size = New System.Drawing.Size(70, 17)
        Me.chkAllCodes.TabIndex = 1
        Me.chkAllCodes.Text = "All Codes"
        Me.chkAllCodes.UseVisualStyleBackColor = True
        '
        'lstCodes
        '
        Me.lstCodes.CheckOnClick = True
        Me.lstCodes.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstCodes.FormattingEnabled = True
        Me.lstCodes.HorizontalScrollbar = True
        Me.lstCodes.Location = New System.Drawing.Point(6, 44)
        Me.lstCodes.Name = "lstCodes"
        Me.lstCodes.ScrollAlwaysVisible = True
        Me.lstCodes.Size = New System.Drawing.Size(571, 349)
        Me.lstCodes.TabIndex = 0
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.chkSame)
        Me.GroupBox2.Controls.Add(Me.grpLabor)
        Me.GroupBox2.Controls.Add(Me.grpMaterial)
        Me.GroupBox2.Controls.Add(Me.rdoDollar)
        Me.GroupBox2.Controls.Add(Me.rdoFixed)
        Me.GroupBox2.Controls.Add(Me.rdoPercent)
        Me.GroupBox2.Location = New System.Drawing.Point(16, 31)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(898, 100)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        '
        'chkSame
        '
        Me.chkSame.Location = New System.Drawing.Point(669, 36)
        Me.chkSame.Name = "chkSame"
        Me.chkSame.Size = New System.Drawing.Size(162, 47)
        Me.chkSame.TabIndex = 7
        Me.chkSame.Text = "Apply same change to both Material and Labor costs"
        Me.chkSame.UseVisualStyleBackColor = True
        '
        'grpLabor
        '
        Me.grpLabor.Controls.Add(Me.nLFactor)
        Me.grpLabor.Controls.Add(Me.lblLFactor)
        Me.grpLabor.Location = New System.Drawing.Point(486, 20)
        Me.grpLabor.Name = "grpLabor"
        Me.grpLabor.Size = New System.Drawing.Size(163, 63)
        Me.grpLabor.TabIndex = 6
        Me.grpLabor.TabStop = False
        Me.grpLabor.Text = "Labor"
        '
        'nLFactor
        '
        Me.nLFactor.DecimalPlaces = 2
        Me.nLFactor.Location = New System.Drawing.Point(57, 36)
        Me.nLFactor.Maximum = New Decimal(New Integer() {99999, 0, 0, 0})
        Me.nLFactor.Minimum = New Decimal(New Integer() {99999, 0, 0, -2147483648})
        Me.nLFactor.Name = "nLFactor"
        Me.nLFactor.Size = New System.Drawing.Size(89, 21)
        Me.nLFactor.TabIndex = 3
        Me.nLFactor.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nLFactor.ThousandsSeparator = True
        '
        'lblLFactor
        '
        Me.lblLFactor.AutoSize = True
        Me.lblLFactor.Location = New System.Drawing.Point(54, 20)
        Me.lblLFactor.Name = "lblLFactor"
        Me.lblLFactor.Size = New System.Drawing.Size(62, 13)
        Me.lblLFactor.TabIndex = 4
        Me.lblLFactor.Text = "Percentage"
        '
        'grpMaterial
        '
        Me.grpMaterial.Controls.Add(Me.nMFactor)
        Me.grpMaterial.Controls.Add(Me.lblMFactor)
        Me.grpMaterial.Location = New System.Drawing.Point(304, 20)
        Me.grpMaterial.Name = "grpMaterial"
        Me.grpMaterial.Size = New System.Drawing.Size(163, 63)
        Me.grpMaterial.TabIndex = 5
        Me.grpMaterial.TabStop = False
        Me.grpMaterial.Text = "Materials"
        '
        'nMFactor
        '
        Me.nMFactor.DecimalPlaces = 2
        Me.nMFactor.Location = New System.Drawing.Point(57, 36)
        Me.nMFactor.Maximum = New Decimal(New Integer() {99999, 0, 0, 0})
        Me.nMFactor.Minimum = New Decimal(New Integer() {99999, 0, 0, -2147483648})
        Me.nMFactor.Name = "nMFactor"
        Me.nMFactor.Size = New System.Drawing.Size(89, 21)
        Me.nMFactor.TabIndex = 3
        Me.nMFactor.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nMFactor.ThousandsSeparator = True
        '
        'lblMFactor
        '
        Me.lblMFactor.AutoSize = True
        Me.lblMFactor.Location = New System.Drawing.Point(54, 20)
        Me.lblMFactor.Name = "lblMFactor"
        Me.lblMFactor.Size = New System.Drawing.Size(62, 13)
        Me.lblMFactor.TabIndex = 4
        Me.lblMFactor.Text = "Percentage"
        '
        'rdoDollar
        '
        Me.rdoDollar.AutoSize = True
        Me.rdoDollar.Location = New System.Drawing.Point(16, 43)
        Me.rdoDollar.Name = "rdoDollar"
        Me.rdoDollar.Size = New System.Drawing.Size(222, 17)
        Me.rdoDollar.TabIndex = 2
        Me.rdoDollar.TabStop = True
        Me.rdoDollar.Text = "Change prices up or down by a $ amount"
        Me.rdoDollar.UseVisualStyleBackColor = True
        '
        'rdoFixed
        '
        Me.rdoFixed.AutoSize = True
        Me.rdoFixed.Location = New System.Drawing.Point(16, 66)
        Me.rdoFixed.Name = "rdoFixed"
        Me.rdoFixed.Size = New System.Drawing.Size(208, 17)
        Me.rdoFixed.TabIndex = 1
        Me.rdoFixed.TabStop = True
        Me.rdoFixed.Text = "Change prices to a specified $ amount"
        Me.rdoFixed.UseVisualStyleBackColor = True
        '
        'rdoPercent
        '
        Me.rdoPercent.AutoSize = True
        Me.rdoPercent.Location = New System.Drawing.Point(16, 20)
        Me.rdoPercent.Name = "rdoPercent"
        Me.rdoPercent.Size = New System.Drawing.Size(188, 17)
        Me.rdoPercent.TabIndex = 0
        Me.rdoPercent.TabStop = True
        Me.rdoPercent.Text = "Change prices up or down by a %"
        Me.rdoPercent.UseVisualStyleBackColor = True
        '
        'grpBuildings
        '
        Me.grpBuildings.Controls.Add(Me.chkEntireEstimate)
        Me.grpBuildings.Controls.Add(Me.tvwProject)
        Me.grpBuildings.Location = New System.Drawing.Point(16, 145)
        Me.grpBuildings.Name = "grpBuildings"
        Me.grpBuildings.Size = New System.Drawing.Size(263, 412)
        Me.grpBuildings.TabIndex = 3
        Me.grpBuildings.TabStop = False
        Me.grpBuildings.Text = "Which Buildings and Rooms?"
        '
        'chkEntireEstimate
        '
        Me.chkEntireEstimate.AutoSize = True
        Me.chkEntireEstimate.Location = New System.Drawing.Point(16, 21)
        Me.chkEntireEstimate.Name = "chkEntireEstimate"
        Me.chkEntireEstimate.Size = New System.Drawing.Size(98, 17)
        Me.chkEntireEstimate.TabIndex = 2
        Me.chkEntireEstimate.Text = "Entire Estimate"
        Me.chkEntireEstimate.UseVisualStyleBackColor = True
        '
        'tvwProject
        '
        Me.tvwProject.CheckBoxes = True
        Me.tvwProject.FullRowSelect = True
        Me.tvwProject.Location = New System.Drawing.Point(16, 44)
        Me.tvwProject.Name = "tvwProject"
        Me.tvwProject.Size = New System.Drawing.Size(222, 356)
        Me.tvwProject.TabIndex = 0
        '
        'btnApply
        '
        Me.btnApply.Image = Global.iScopeWebService.My.Resources.Resources.check
        Me.btnApply.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnApply.Location = New System.Drawing.Point(839, 569)
        Me.btnApply.Name = "btnApply"
        Me.btnApply.Size = New System.Drawing.Size(75, 23)
        Me.btnApply.TabIndex = 4
        Me.btnApply.Text = "Apply"
        Me.btnApply.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnApply.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Image = Global.iScopeWebService.My.Resources.Resources.delete
        Me.btnCancel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancel.Location = New System.Drawing.Point(685, 569)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 5
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'frmFactoring
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(926, 604)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnApply)
        Me.Controls.Add(Me.grpBuildings)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.lblEstimate)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "frmFactoring"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Apply Factoring to my Estimate"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.grpLabor.ResumeLayout(False)
        Me.grpLabor.PerformLayout()
        CType(Me.nLFactor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpMaterial.ResumeLayout(False)
        Me.grpMaterial.PerformLayout()
        CType(Me.nMFactor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpBuildings.ResumeLayout(False)
        Me.grpBuildings.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblEstimate As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents chkAllCodes As System.Windows.Forms.CheckBox
    Friend WithEvents lstCodes As System.Windows.Forms.CheckedListBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents rdoDollar As System.Windows.Forms.RadioButton
    Friend WithEvents rdoFixed As System.Windows.Forms.RadioButton
    Friend WithEvents rdoPercent As System.Windows.Forms.RadioButton
    Friend WithEvents grpBuildings As System.Windows.Forms.GroupBox
    Friend WithEvents tvwProject As System.Windows.Forms.TreeView
    Friend WithEvents chkEntireEstimate As System.Windows.Forms.CheckBox
    Friend WithEvents lblMFactor As System.Windows.Forms.Label
    Friend WithEvents nMFactor As System.Windows.Forms.NumericUpDown
    Friend WithEvents btnApply As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents grpMaterial As System.Windows.Forms.GroupBox
    Friend WithEvents grpLabor As System.Windows.Forms.GroupBox
    Friend WithEvents nLFactor As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblLFactor As System.Windows.Forms.Label
    Friend WithEvents chkSame As System.Windows.Forms.CheckBox
End Class
