<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRoomList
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
        Me.lblGroup1 = New System.Windows.Forms.Label
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.lblGroup2 = New System.Windows.Forms.Label
        Me.lblGroup3 = New System.Windows.Forms.Label
        Me.lblGroup4 = New System.Windows.Forms.Label
        Me.lblGroup5 = New System.Windows.Forms.Label
        Me.lblGroup9 = New System.Windows.Forms.Label
        Me.lblGroup8 = New System.Windows.Forms.Label
        Me.lblGroup7 = New System.Windows.Forms.Label
        Me.lblGroup6 = New System.Windows.Forms.Label
        Me.lstRooms1 = New System.Windows.Forms.CheckedListBox
        Me.lstRooms2 = New System.Windows.Forms.CheckedListBox
        Me.lstRooms3 = New System.Windows.Forms.CheckedListBox
        Me.lstRooms4 = New System.Windows.Forms.CheckedListBox
        Me.lstRooms5 = New System.Windows.Forms.CheckedListBox
        Me.lstRooms6 = New System.Windows.Forms.CheckedListBox
        Me.lstRooms7 = New System.Windows.Forms.CheckedListBox
        Me.lstRooms8 = New System.Windows.Forms.CheckedListBox
        Me.lstRooms9 = New System.Windows.Forms.CheckedListBox
        Me.SuspendLayout()
        '
        'lblGroup1
        '
        Me.lblGroup1.AutoSize = True
        Me.lblGroup1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGroup1.Location = New System.Drawing.Point(12, 13)
        Me.lblGroup1.Name = "lblGroup1"
        Me.lblGroup1.Size = New System.Drawing.Size(47, 14)
        Me.lblGroup1.TabIndex = 4
        Me.lblGroup1.Text = "Label1"
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(827, 432)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(130, 23)
        Me.btnOK.TabIndex = 5
        Me.btnOK.Text = "Add these Rooms"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(827, 462)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(130, 23)
        Me.btnCancel.TabIndex = 6
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'lblGroup2
        '
        Me.lblGroup2.AutoSize = True
        Me.lblGroup2.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGroup2.Location = New System.Drawing.Point(213, 13)
        Me.lblGroup2.Name = "lblGroup2"
        Me.lblGroup2.Size = New System.Drawing.Size(47, 14)
        Me.lblGroup2.TabIndex = 7
        Me.lblGroup2.Text = "Label1"
        '
        'lblGroup3
        '
        Me.lblGroup3.AutoSize = True
        Me.lblGroup3.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGroup3.Location = New System.Drawing.Point(402, 12)
        Me.lblGroup3.Name = "lblGroup3"
        Me.lblGroup3.Size = New System.Drawing.Size(47, 14)
        Me.lblGroup3.TabIndex = 9
        Me.lblGroup3.Text = "Label1"
        '
        'lblGroup4
        '
        Me.lblGroup4.AutoSize = True
        Me.lblGroup4.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGroup4.Location = New System.Drawing.Point(599, 12)
        Me.lblGroup4.Name = "lblGroup4"
        Me.lblGroup4.Size = New System.Drawing.Size(47, 14)
        Me.lblGroup4.TabIndex = 11
        Me.lblGroup4.Text = "Label1"
        '
        'lblGroup5
        '
        Me.lblGroup5.AutoSize = True
        Me.lblGroup5.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGroup5.Location = New System.Drawing.Point(792, 12)
        Me.lblGroup5.Name = "lblGroup5"
        Me.lblGroup5.Size = New System.Drawing.Size(47, 14)
        Me.lblGroup5.TabIndex = 13
        Me.lblGroup5.Text = "Label1"
        '
        'lblGroup9
        '
        Me.lblGroup9.AutoSize = True
        Me.lblGroup9.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGroup9.Location = New System.Drawing.Point(599, 254)
        Me.lblGroup9.Name = "lblGroup9"
        Me.lblGroup9.Size = New System.Drawing.Size(47, 14)
        Me.lblGroup9.TabIndex = 21
        Me.lblGroup9.Text = "Label1"
        '
        'lblGroup8
        '
        Me.lblGroup8.AutoSize = True
        Me.lblGroup8.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGroup8.Location = New System.Drawing.Point(402, 254)
        Me.lblGroup8.Name = "lblGroup8"
        Me.lblGroup8.Size = New System.Drawing.Size(47, 14)
        Me.lblGroup8.TabIndex = 19
        Me.lblGroup8.Text = "Label1"
        '
        'lblGroup7
        '
        Me.lblGroup7.AutoSize = True
        Me.lblGroup7.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGroup7.Location = New System.Drawing.Point(213, 255)
        Me.lblGroup7.Name = "lblGroup7"
        Me.lblGroup7.Size = New System.Drawing.Size(47, 14)
        Me.lblGroup7.TabIndex = 17
        Me.lblGroup7.Text = "Label1"
        '
        'lblGroup6
        '
        Me.lblGroup6.AutoSize = True
        Me.lblGroup6.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGroup6.Location = New System.Drawing.Point(12, 255)
        Me.lblGroup6.Name = "lblGroup6"
        Me.lblGroup6.Size = New System.Drawing.Size(47, 14)
        Me.lblGroup6.TabIndex = 16
        Me.lblGroup6.Text = "Label1"
        '
        'lstRooms1
        '
        Me.lstRooms1.CheckOnClick = True
        Me.lstRooms1.FormattingEnabled = True
        Me.lstRooms1.Location = New System.Drawing.Point(12, 30)
        Me.lstRooms1.Name = "lstRooms1"
        Me.lstRooms1.Size = New System.Drawing.Size(165, 208)
        Me.lstRooms1.TabIndex = 22
        '
        'lstRooms2
        '
        Me.lstRooms2.CheckOnClick = True
        Me.lstRooms2.FormattingEnabled = True
        Me.lstRooms2.Location = New System.Drawing.Point(207, 30)
        Me.lstRooms2.Name = "lstRooms2"
        Me.lstRooms2.Size = New System.Drawing.Size(165, 208)
        Me.lstRooms2.TabIndex = 23
        '
        'lstRooms3
        '
        Me.lstRooms3.CheckOnClick = True
        Me.lstRooms3.FormattingEnabled = True
        Me.lstRooms3.Location = New System.Drawing.Point(405, 30)
        Me.lstRooms3.Name = "lstRooms3"
        Me.lstRooms3.Size = New System.Drawing.Size(165, 208)
        Me.lstRooms3.TabIndex = 24
        '
        'lstRooms4
        '
        Me.lstRooms4.CheckOnClick = True
        Me.lstRooms4.FormattingEnabled = True
        Me.lstRooms4.Location = New System.Drawing.Point(602, 30)
        Me.lstRooms4.Name = "lstRooms4"
        Me.lstRooms4.Size = New System.Drawing.Size(165, 208)
        Me.lstRooms4.TabIndex = 25
        '
        'lstRooms5
        '
        Me.lstRooms5.CheckOnClick = True
        Me.lstRooms5.FormattingEnabled = True
        Me.lstRooms5.Location = New System.Drawing.Point(792, 30)
        Me.lstRooms5.Name = "lstRooms5"
        Me.lstRooms5.Size = New System.Drawing.Size(165, 208)
        Me.lstRooms5.TabIndex = 26
        '
        'lstRooms6
        '
        Me.lstRooms6.CheckOnClick = True
        Me.lstRooms6.FormattingEnabled = True
        Me.lstRooms6.Location = New System.Drawing.Point(15, 277)
        Me.lstRooms6.Name = "lstRooms6"
        Me.lstRooms6.Size = New System.Drawing.Size(165, 208)
        Me.lstRooms6.TabIndex = 27
        '
        'lstRooms7
        '
        Me.lstRooms7.CheckOnClick = True
        Me.lstRooms7.FormattingEnabled = True
        Me.lstRooms7.Location = New System.Drawing.Point(207, 277)
        Me.lstRooms7.Name = "lstRooms7"
        Me.lstRooms7.Size = New System.Drawing.Size(165, 208)
        Me.lstRooms7.TabIndex = 28
        '
        'lstRooms8
        '
        Me.lstRooms8.CheckOnClick = True
        Me.lstRooms8.FormattingEnabled = True
        Me.lstRooms8.Location = New System.Drawing.Point(405, 277)
        Me.lstRooms8.Name = "lstRooms8"
        Me.lstRooms8.Size = New System.Drawing.Size(165, 208)
        Me.lstRooms8.TabIndex = 29
        '
        'lstRooms9
        '
        Me.lstRooms9.CheckOnClick = True
        Me.lstRooms9.FormattingEnabled = True
        Me.lstRooms9.Location = New System.Drawing.Point(602, 277)
        Me.lstRooms9.Name = "lstRooms9"
        Me.lstRooms9.Size = New System.Drawing.Size(165, 208)
        Me.lstRooms9.TabIndex = 30
        '
        'frmRoomList
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(1011, 516)
        Me.Controls.Add(Me.lstRooms9)
        Me.Controls.Add(Me.lstRooms8)
        Me.Controls.Add(Me.lstRooms7)
        Me.Controls.Add(Me.lstRooms6)
        Me.Controls.Add(Me.lstRooms5)
        Me.Controls.Add(Me.lstRooms4)
        Me.Controls.Add(Me.lstRooms3)
        Me.Controls.Add(Me.lstRooms2)
        Me.Controls.Add(Me.lstRooms1)
        Me.Controls.Add(Me.lblGroup9)
        Me.Controls.Add(Me.lblGroup8)
        Me.Controls.Add(Me.lblGroup7)
        Me.Controls.Add(Me.lblGroup6)
        Me.Controls.Add(Me.lblGroup5)
        Me.Controls.Add(Me.lblGroup4)
        Me.Controls.Add(Me.lblGroup3)
        Me.Controls.Add(Me.lblGroup2)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.lblGroup1)
        Me.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "frmRoomList"
        Me.ShowIcon = False
        Me.Text = "Room List"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblGroup1 As System.Windows.Forms.Label
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents lblGroup2 As System.Windows.Forms.Label
    Friend WithEvents lblGroup3 As System.Windows.Forms.Label
    Friend WithEvents lblGroup4 As System.Windows.Forms.Label
    Friend WithEvents lblGroup5 As System.Windows.Forms.Label
    Friend WithEvents lblGroup9 As System.Windows.Forms.Label
    Friend WithEvents lblGroup8 As System.Windows.Forms.Label
    Friend WithEvents lblGroup7 As System.Windows.Forms.Label
    Friend WithEvents lblGroup6 As System.Windows.Forms.Label
    Friend WithEvents lstRooms1 As System.Windows.Forms.CheckedListBox
    Friend WithEvents lstRooms2 As System.Windows.Forms.CheckedListBox
    Friend WithEvents lstRooms3 As System.Windows.Forms.CheckedListBox
    Friend WithEvents lstRooms4 As System.Windows.Forms.CheckedListBox
    Friend WithEvents lstRooms5 As System.Windows.Forms.CheckedListBox
    Friend WithEvents lstRooms6 As System.Windows.Forms.CheckedListBox
    Friend WithEvents lstRooms7 As System.Windows.Forms.CheckedListBox
    Friend WithEvents lstRooms8 As System.Windows.Forms.CheckedListBox
    Friend WithEvents lstRooms9 As System.Windows.Forms.CheckedListBox
End Class
