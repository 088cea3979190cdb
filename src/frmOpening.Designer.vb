Imports System.ComponentModel

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOpening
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
        Me.components = New System.ComponentModel.Container
        Me.lblHeight = New System.Windows.Forms.Label
        Me.lblLength = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtLength = New System.Windows.Forms.TextBox
        Me.mnuBlank = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.txtHeight = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.grpMeets = New System.Windows.Forms.GroupBox
        Me.rdoType3 = New System.Windows.Forms.RadioButton
        Me.rdoType2 = New System.Windows.Forms.RadioButton
        Me.rdoType1 = New System.Windows.Forms.RadioButton
        Me.rdoType0 = New System.Windows.Forms.RadioButton
        Me.btnOK = New System.Windows.Forms.Button
        Me.cboOpensTo = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.rdoDoor = New System.Windows.Forms.RadioButton
        Me.rdoWindow = New System.Windows.Forms.RadioButton
        Me.rdoMissingWall = New System.Windows.Forms.RadioButton
        Me.grpMeets.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblHeight
        '
        Me.lblHeight.AutoSize = True
        Me.lblHeight.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHeight.Location = New System.Drawing.Point(183, 53)
        Me.lblHeight.Name = "lblHeight"
        Me.lblHeight.Size = New System.Drawing.Size(32, 15)
        Me.lblHeight.TabIndex = 23
        Me.lblHeight.Text = "0' 0"""
        '
        'lblLength
        '
        Me.lblLength.AutoSize = True
        Me.lblLength.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLength.Location = New System.Drawing.Point(22, 53)
        Me.lblLength.Name = "lblLength"
        Me.lblLength.Size = New System.Drawing.Size(32, 15)
        Me.lblLength.TabIndex = 21
        Me.lblLength.Text = "0' 0"""
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(131, 33)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(12, 13)
        Me.Label5.TabIndex = 20
        Me.Label5.Text = "x"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(183, 10)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(42, 15)
        Me.Label3.TabIndex = 18
        Me.Label3.Text = "Height"
        '
        'txtLength
        '
        Me.txtLength.ContextMenuStrip = Me.mnuBlank
        Me.txtLength.Location = New System.Drawing.Point(22, 29)
        Me.txtLength.MaxLength = 5
        Me.txtLength.Name = "txtLength"
        Me.txtLength.Size = New System.Drawing.Size(69, 22)
        Me.txtLength.TabIndex = 13
        '
        'mnuBlank
        '
        Me.mnuBlank.Name = "mnuBlank"
        Me.mnuBlank.Size = New System.Drawing.Size(61, 4)
        '
        'txtHeight
        '
        Me.txtHeight.ContextMenuStrip = Me.mnuBlank
        Me.txtHeight.Location = New System.Drawing.Point(183, 29)
        Me.txtHeight.MaxLength = 5
        Me.txtHeight.Name = "txtHeight"
        Me.txtHeight.Size = New System.Drawing.Size(69, 22)
        Me.txtHeight.TabIndex = 17
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(22, 10)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(42, 15)
        Me.Label1.TabIndex = 14
        Me.Label1.Text = "Length"
        '
        'grpMeets
        '
        Me.grpMeets.Controls.Add(Me.rdoType3)
        Me.grpMeets.Controls.Add(Me.rdoType2)
        Me.grpMeets.Controls.Add(Me.rdoType1)
        Me.grpMeets.Controls.Add(Me.rdoType0)
        Me.grpMeets.Location = New System.Drawing.Point(22, 169)
        Me.grpMeets.Name = "grpMeets"
        Me.grpMeets.Size = New System.Drawing.Size(231, 129)
        Me.grpMeets.TabIndex = 24
        Me.grpMeets.TabStop = False
        Me.grpMeets.Text = "Meets "
        '
        'rdoType3
        '
        Me.rdoType3.AutoSize = True
        Me.rdoType3.Location = New System.Drawing.Point(19, 99)
        Me.rdoType3.Name = "rdoType3"
        Me.rdoType3.Size = New System.Drawing.Size(180, 18)
        Me.rdoType3.TabIndex = 3
        Me.rdoType3.TabStop = True
        Me.rdoType3.Tag = "3"
        Me.rdoType3.Text = "Meets both Ceiling and Floor"
        Me.rdoType3.UseVisualStyleBackColor = True
        '
        'rdoType2
        '
        Me.rdoType2.AutoSize = True
        Me.rdoType2.Location = New System.Drawing.Point(19, 74)
        Me.rdoType2.Name = "rdoType2"
        Me.rdoType2.Size = New System.Drawing.Size(114, 18)
        Me.rdoType2.TabIndex = 2
        Me.rdoType2.TabStop = True
        Me.rdoType2.Tag = "2"
        Me.rdoType2.Text = "Meets Floor only"
        Me.rdoType2.UseVisualStyleBackColor = True
        '
        'rdoType1
        '
        Me.rdoType1.AutoSize = True
        Me.rdoType1.Location = New System.Drawing.Point(19, 50)
        Me.rdoType1.Name = "rdoType1"
        Me.rdoType1.Size = New System.Drawing.Size(122, 18)
        Me.rdoType1.TabIndex = 1
        Me.rdoType1.TabStop = True
        Me.rdoType1.Tag = "1"
        Me.rdoType1.Text = "Meets Ceiling only"
        Me.rdoType1.UseVisualStyleBackColor = True
        '
        'rdoType0
        '
        Me.rdoType0.AutoSize = True
        Me.rdoType0.Location = New System.Drawing.Point(19, 25)
        Me.rdoType0.Name = "rdoType0"
        Me.rdoType0.Size = New System.Drawing.Size(191, 18)
        Me.rdoType0.TabIndex = 0
        Me.rdoType0.TabStop = True
        Me.rdoType0.Tag = "0"
        Me.rdoType0.Text = "Meets neither Floor nor Ceiling"
        Me.rdoType0.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(166, 381)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(87, 25)
        Me.btnOK.TabIndex = 25
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'cboOpensTo
        '
        Me.cboOpensTo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboOpensTo.FormattingEnabled = True
        Me.cboOpensTo.Location = New System.Drawing.Point(22, 330)
        Me.cboOpensTo.Name = "cboOpensTo"
        Me.cboOpensTo.Size = New System.Drawing.Size(230, 22)
        Me.cboOpensTo.TabIndex = 26
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(22, 311)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(57, 15)
        Me.Label2.TabIndex = 27
        Me.Label2.Text = "Opens To"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.rdoMissingWall)
        Me.GroupBox2.Controls.Add(Me.rdoWindow)
        Me.GroupBox2.Controls.Add(Me.rdoDoor)
        Me.GroupBox2.Location = New System.Drawing.Point(21, 75)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(231, 88)
        Me.GroupBox2.TabIndex = 28
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Type "
        '
        'rdoDoor
        '
        Me.rdoDoor.AutoSize = True
        Me.rdoDoor.Location = New System.Drawing.Point(20, 21)
        Me.rdoDoor.Name = "rdoDoor"
        Me.rdoDoor.Size = New System.Drawing.Size(51, 18)
        Me.rdoDoor.TabIndex = 2
        Me.rdoDoor.TabStop = True
        Me.rdoDoor.Tag = "1"
        Me.rdoDoor.Text = "Door"
        Me.rdoDoor.UseVisualStyleBackColor = True
        '
        'rdoWindow
        '
        Me.rdoWindow.AutoSize = True
        Me.rdoWindow.Location = New System.Drawing.Point(20, 42)
        Me.rdoWindow.Name = "rdoWindow"
        Me.rdoWindow.Size = New System.Drawing.Size(70, 18)
        Me.rdoWindow.TabIndex = 3
        Me.rdoWindow.TabStop = True
        Me.rdoWindow.Tag = "1"
        Me.rdoWindow.Text = "Window"
        Me.rdoWindow.UseVisualStyleBackColor = True
        '
        'rdoMissingWall
        '
        Me.rdoMissingWall.AutoSize = True
        Me.rdoMissingWall.Location = New System.Drawing.Point(20, 62)
        Me.rdoMissingWall.Name = "rdoMissingWall"
        Me.rdoMissingWall.Size = New System.Drawing.Size(88, 18)
        Me.rdoMissingWall.TabIndex = 4
        Me.rdoMissingWall.TabStop = True
        Me.rdoMissingWall.Tag = "1"
        Me.rdoMissingWall.Text = "Missing Wall"
        Me.rdoMissingWall.UseVisualStyleBackColor = True
        '
        'frmOpening
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(275, 431)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cboOpensTo)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.grpMeets)
        Me.Controls.Add(Me.lblHeight)
        Me.Controls.Add(Me.lblLength)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtLength)
        Me.Controls.Add(Me.txtHeight)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmOpening"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Opening"
        Me.grpMeets.ResumeLayout(False)
        Me.grpMeets.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblHeight As System.Windows.Forms.Label
    Friend WithEvents lblLength As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtLength As System.Windows.Forms.TextBox
    Friend WithEvents txtHeight As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents grpMeets As System.Windows.Forms.GroupBox
    Friend WithEvents rdoType3 As System.Windows.Forms.RadioButton
    Friend WithEvents rdoType2 As System.Windows.Forms.RadioButton
    Friend WithEvents rdoType1 As System.Windows.Forms.RadioButton
    Friend WithEvents rdoType0 As System.Windows.Forms.RadioButton
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents cboOpensTo As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents mnuBlank As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents rdoMissingWall As System.Windows.Forms.RadioButton
    Friend WithEvents rdoWindow As System.Windows.Forms.RadioButton
    Friend WithEvents rdoDoor As System.Windows.Forms.RadioButton
End Class
