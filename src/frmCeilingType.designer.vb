<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCeilingType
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCeilingType))
        Me.btnOK = New System.Windows.Forms.Button
        Me.txtHeightShortWall = New System.Windows.Forms.TextBox
        Me.lblHeightShortWall = New System.Windows.Forms.Label
        Me.lblMeasure1 = New System.Windows.Forms.Label
        Me.txtHeightTallWall = New System.Windows.Forms.TextBox
        Me.lblHeightTallWall = New System.Windows.Forms.Label
        Me.lblMeasure2 = New System.Windows.Forms.Label
        Me.txtHeightToPeak = New System.Windows.Forms.TextBox
        Me.lblHeightToPeak = New System.Windows.Forms.Label
        Me.lblMeasure3 = New System.Windows.Forms.Label
        Me.txtShortWallToPeak = New System.Windows.Forms.TextBox
        Me.lblShortWallToPeak = New System.Windows.Forms.Label
        Me.lblMeasure4 = New System.Windows.Forms.Label
        Me.picSloped = New System.Windows.Forms.PictureBox
        Me.picPeaked = New System.Windows.Forms.PictureBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.btnCancel = New System.Windows.Forms.Button
        Me.picFlat = New System.Windows.Forms.PictureBox
        CType(Me.picSloped, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picPeaked, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picFlat, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(440, 277)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 0
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'txtHeightShortWall
        '
        Me.txtHeightShortWall.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHeightShortWall.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtHeightShortWall.Location = New System.Drawing.Point(34, 205)
        Me.txtHeightShortWall.MaxLength = 5
        Me.txtHeightShortWall.Name = "txtHeightShortWall"
        Me.txtHeightShortWall.Size = New System.Drawing.Size(60, 21)
        Me.txtHeightShortWall.TabIndex = 13
        '
        'lblHeightShortWall
        '
        Me.lblHeightShortWall.AutoSize = True
        Me.lblHeightShortWall.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHeightShortWall.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblHeightShortWall.Location = New System.Drawing.Point(34, 188)
        Me.lblHeightShortWall.Name = "lblHeightShortWall"
        Me.lblHeightShortWall.Size = New System.Drawing.Size(121, 13)
        Me.lblHeightShortWall.TabIndex = 14
        Me.lblHeightShortWall.Text = "Height of Short Wall (A)"
        '
        'lblMeasure1
        '
        Me.lblMeasure1.AutoSize = True
        Me.lblMeasure1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMeasure1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblMeasure1.Location = New System.Drawing.Point(34, 228)
        Me.lblMeasure1.Name = "lblMeasure1"
        Me.lblMeasure1.Size = New System.Drawing.Size(28, 13)
        Me.lblMeasure1.TabIndex = 15
        Me.lblMeasure1.Text = "0' 0"""
        '
        'txtHeightTallWall
        '
        Me.txtHeightTallWall.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHeightTallWall.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtHeightTallWall.Location = New System.Drawing.Point(172, 205)
        Me.txtHeightTallWall.MaxLength = 5
        Me.txtHeightTallWall.Name = "txtHeightTallWall"
        Me.txtHeightTallWall.Size = New System.Drawing.Size(60, 21)
        Me.txtHeightTallWall.TabIndex = 16
        '
        'lblHeightTallWall
        '
        Me.lblHeightTallWall.AutoSize = True
        Me.lblHeightTallWall.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHeightTallWall.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblHeightTallWall.Location = New System.Drawing.Point(172, 188)
        Me.lblHeightTallWall.Name = "lblHeightTallWall"
        Me.lblHeightTallWall.Size = New System.Drawing.Size(110, 13)
        Me.lblHeightTallWall.TabIndex = 17
        Me.lblHeightTallWall.Text = "Height of Tall Wall (B)"
        '
        'lblMeasure2
        '
        Me.lblMeasure2.AutoSize = True
        Me.lblMeasure2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMeasure2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblMeasure2.Location = New System.Drawing.Point(172, 228)
        Me.lblMeasure2.Name = "lblMeasure2"
        Me.lblMeasure2.Size = New System.Drawing.Size(28, 13)
        Me.lblMeasure2.TabIndex = 18
        Me.lblMeasure2.Text = "0' 0"""
        '
        'txtHeightToPeak
        '
        Me.txtHeightToPeak.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHeightToPeak.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtHeightToPeak.Location = New System.Drawing.Point(37, 277)
        Me.txtHeightToPeak.MaxLength = 5
        Me.txtHeightToPeak.Name = "txtHeightToPeak"
        Me.txtHeightToPeak.Size = New System.Drawing.Size(60, 21)
        Me.txtHeightToPeak.TabIndex = 19
        '
        'lblHeightToPeak
        '
        Me.lblHeightToPeak.AutoSize = True
        Me.lblHeightToPeak.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHeightToPeak.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblHeightToPeak.Location = New System.Drawing.Point(37, 260)
        Me.lblHeightToPeak.Name = "lblHeightToPeak"
        Me.lblHeightToPeak.Size = New System.Drawing.Size(129, 13)
        Me.lblHeightToPeak.TabIndex = 20
        Me.lblHeightToPeak.Text = "Height to Top of Peak (C)"
        '
        'lblMeasure3
        '
        Me.lblMeasure3.AutoSize = True
        Me.lblMeasure3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMeasure3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblMeasure3.Location = New System.Drawing.Point(37, 300)
        Me.lblMeasure3.Name = "lblMeasure3"
        Me.lblMeasure3.Size = New System.Drawing.Size(28, 13)
        Me.lblMeasure3.TabIndex = 21
        Me.lblMeasure3.Text = "0' 0"""
        '
        'txtShortWallToPeak
        '
        Me.txtShortWallToPeak.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtShortWallToPeak.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtShortWallToPeak.Location = New System.Drawing.Point(172, 277)
        Me.txtShortWallToPeak.MaxLength = 5
        Me.txtShortWallToPeak.Name = "txtShortWallToPeak"
        Me.txtShortWallToPeak.Size = New System.Drawing.Size(60, 21)
        Me.txtShortWallToPeak.TabIndex = 22
        '
        'lblShortWallToPeak
        '
        Me.lblShortWallToPeak.AutoSize = True
        Me.lblShortWallToPeak.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblShortWallToPeak.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblShortWallToPeak.Location = New System.Drawing.Point(172, 260)
        Me.lblShortWallToPeak.Name = "lblShortWallToPeak"
        Me.lblShortWallToPeak.Size = New System.Drawing.Size(182, 13)
        Me.lblShortWallToPeak.TabIndex = 23
        Me.lblShortWallToPeak.Text = "Distance of Peak from Short Wall (D)"
        '
        'lblMeasure4
        '
        Me.lblMeasure4.AutoSize = True
        Me.lblMeasure4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMeasure4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblMeasure4.Location = New System.Drawing.Point(172, 300)
        Me.lblMeasure4.Name = "lblMeasure4"
        Me.lblMeasure4.Size = New System.Drawing.Size(28, 13)
        Me.lblMeasure4.TabIndex = 24
        Me.lblMeasure4.Text = "0' 0"""
        '
        'picSloped
        '
        Me.picSloped.Image = CType(resources.GetObject("picSloped.Image"), System.Drawing.Image)
        Me.picSloped.Location = New System.Drawing.Point(34, 12)
        Me.picSloped.Name = "picSloped"
        Me.picSloped.Size = New System.Drawing.Size(139, 88)
        Me.picSloped.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picSloped.TabIndex = 25
        Me.picSloped.TabStop = False
        '
        'picPeaked
        '
        Me.picPeaked.Image = CType(resources.GetObject("picPeaked.Image"), System.Drawing.Image)
        Me.picPeaked.Location = New System.Drawing.Point(214, 12)
        Me.picPeaked.Name = "picPeaked"
        Me.picPeaked.Size = New System.Drawing.Size(139, 88)
        Me.picPeaked.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picPeaked.TabIndex = 26
        Me.picPeaked.TabStop = False
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(381, 150)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(134, 100)
        Me.Label1.TabIndex = 27
        Me.Label1.Text = "Note: When you dimension a room with a slope or peak, make sure that the LENGTH o" & _
            "f the room rises with the slope"
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(440, 306)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 28
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'picFlat
        '
        Me.picFlat.Image = CType(resources.GetObject("picFlat.Image"), System.Drawing.Image)
        Me.picFlat.Location = New System.Drawing.Point(384, 12)
        Me.picFlat.Name = "picFlat"
        Me.picFlat.Size = New System.Drawing.Size(112, 88)
        Me.picFlat.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picFlat.TabIndex = 29
        Me.picFlat.TabStop = False
        '
        'frmCeilingType
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(527, 335)
        Me.Controls.Add(Me.picFlat)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.picPeaked)
        Me.Controls.Add(Me.picSloped)
        Me.Controls.Add(Me.txtShortWallToPeak)
        Me.Controls.Add(Me.lblShortWallToPeak)
        Me.Controls.Add(Me.lblMeasure4)
        Me.Controls.Add(Me.txtHeightToPeak)
        Me.Controls.Add(Me.lblHeightToPeak)
        Me.Controls.Add(Me.lblMeasure3)
        Me.Controls.Add(Me.txtHeightTallWall)
        Me.Controls.Add(Me.lblHeightTallWall)
        Me.Controls.Add(Me.lblMeasure2)
        Me.Controls.Add(Me.txtHeightShortWall)
        Me.Controls.Add(Me.lblHeightShortWall)
        Me.Controls.Add(Me.lblMeasure1)
        Me.Controls.Add(Me.btnOK)
        Me.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCeilingType"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Configure Peaked or Sloped Ceiling"
        CType(Me.picSloped, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picPeaked, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picFlat, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents txtHeightShortWall As System.Windows.Forms.TextBox
    Friend WithEvents lblHeightShortWall As System.Windows.Forms.Label
    Friend WithEvents lblMeasure1 As System.Windows.Forms.Label
    Friend WithEvents txtHeightTallWall As System.Windows.Forms.TextBox
    Friend WithEvents lblHeightTallWall As System.Windows.Forms.Label
    Friend WithEvents lblMeasure2 As System.Windows.Forms.Label
    Friend WithEvents txtHeightToPeak As System.Windows.Forms.TextBox
    Friend WithEvents lblHeightToPeak As System.Windows.Forms.Label
    Friend WithEvents lblMeasure3 As System.Windows.Forms.Label
    Friend WithEvents txtShortWallToPeak As System.Windows.Forms.TextBox
    Friend WithEvents lblShortWallToPeak As System.Windows.Forms.Label
    Friend WithEvents lblMeasure4 As System.Windows.Forms.Label
    Friend WithEvents picSloped As System.Windows.Forms.PictureBox
    Friend WithEvents picPeaked As System.Windows.Forms.PictureBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents picFlat As System.Windows.Forms.PictureBox
End Class
