<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmShareWith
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
        Me.lblShare = New System.Windows.Forms.Label
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.lstEstimates = New System.Windows.Forms.ListBox
        Me.lblShare1 = New System.Windows.Forms.Label
        Me.lvwShareWith = New System.Windows.Forms.ListView
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader4 = New System.Windows.Forms.ColumnHeader
        Me.SuspendLayout()
        '
        'lblShare
        '
        Me.lblShare.AutoSize = True
        Me.lblShare.Location = New System.Drawing.Point(29, 135)
        Me.lblShare.Name = "lblShare"
        Me.lblShare.Size = New System.Drawing.Size(319, 14)
        Me.lblShare.TabIndex = 0
        Me.lblShare.Text = "Select each person you want to share this Estimate with"
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(498, 377)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 2
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(32, 377)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 3
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'lstEstimates
        '
        Me.lstEstimates.FormattingEnabled = True
        Me.lstEstimates.ItemHeight = 14
        Me.lstEstimates.Location = New System.Drawing.Point(32, 35)
        Me.lstEstimates.Name = "lstEstimates"
        Me.lstEstimates.Size = New System.Drawing.Size(541, 88)
        Me.lstEstimates.TabIndex = 4
        '
        'lblShare1
        '
        Me.lblShare1.AutoSize = True
        Me.lblShare1.Location = New System.Drawing.Point(29, 18)
        Me.lblShare1.Name = "lblShare1"
        Me.lblShare1.Size = New System.Drawing.Size(121, 14)
        Me.lblShare1.TabIndex = 5
        Me.lblShare1.Text = "Sharing this Estimate"
        '
        'lvwShareWith
        '
        Me.lvwShareWith.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader4})
        Me.lvwShareWith.FullRowSelect = True
        Me.lvwShareWith.GridLines = True
        Me.lvwShareWith.HideSelection = False
        Me.lvwShareWith.Location = New System.Drawing.Point(32, 152)
        Me.lvwShareWith.Name = "lvwShareWith"
        Me.lvwShareWith.Size = New System.Drawing.Size(541, 219)
        Me.lvwShareWith.TabIndex = 6
        Me.lvwShareWith.UseCompatibleStateImageBehavior = False
        Me.lvwShareWith.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Group"
        Me.ColumnHeader1.Width = 203
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Name"
        Me.ColumnHeader2.Width = 258
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "ID"
        '
        'frmShareWith
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(607, 416)
        Me.Controls.Add(Me.lvwShareWith)
        Me.Controls.Add(Me.lblShare1)
        Me.Controls.Add(Me.lstEstimates)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.lblShare)
        Me.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmShareWith"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Share With"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblShare As System.Windows.Forms.Label
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents lstEstimates As System.Windows.Forms.ListBox
    Friend WithEvents lblShare1 As System.Windows.Forms.Label
    Friend WithEvents lvwShareWith As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
End Class
