<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmItemInfo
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
        Me.lblLongDescription = New System.Windows.Forms.Label
        Me.btnClose = New System.Windows.Forms.Button
        Me.myWebBrowser = New System.Windows.Forms.WebBrowser
        Me.SuspendLayout()
        '
        'lblLongDescription
        '
        Me.lblLongDescription.Location = New System.Drawing.Point(21, 18)
        Me.lblLongDescription.Name = "lblLongDescription"
        Me.lblLongDescription.Size = New System.Drawing.Size(639, 138)
        Me.lblLongDescription.TabIndex = 0
        Me.lblLongDescription.Text = "Long Description"
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(677, 133)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 23)
        Me.btnClose.TabIndex = 2
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'myWebBrowser
        '
        Me.myWebBrowser.Location = New System.Drawing.Point(24, 177)
        Me.myWebBrowser.MinimumSize = New System.Drawing.Size(20, 20)
        Me.myWebBrowser.Name = "myWebBrowser"
        Me.myWebBrowser.Size = New System.Drawing.Size(560, 256)
        Me.myWebBrowser.TabIndex = 5
        '
        'frmItemInfo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(764, 595)
        Me.Controls.Add(Me.myWebBrowser)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.lblLongDescription)
        Me.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "frmItemInfo"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Information"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblLongDescription As System.Windows.Forms.Label
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents myWebBrowser As System.Windows.Forms.WebBrowser

End Class
