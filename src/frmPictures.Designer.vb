<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPictures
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
        Me.pnlFlow = New System.Windows.Forms.FlowLayoutPanel()
        Me.pnlMenu = New System.Windows.Forms.Panel()
        Me.btnShrink = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.btnApply = New System.Windows.Forms.Button()
        Me.txtNotes = New System.Windows.Forms.TextBox()
        Me.btnMacro = New System.Windows.Forms.Button()
        Me.btnRefresh = New System.Windows.Forms.Button()
        Me.grpRename = New System.Windows.Forms.GroupBox()
        Me.btnRename = New System.Windows.Forms.Button()
        Me.txtTitle = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.lblCount = New System.Windows.Forms.Label()
        Me.btnAdd = New System.Windows.Forms.Button()
        Me.cboSize = New System.Windows.Forms.ComboBox()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.dlgFiles = New System.Windows.Forms.FolderBrowserDialog()
        Me.chkAll = New System.Windows.Forms.CheckBox()
        Me.pnlMenu.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.grpRename.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlFlow
        '
        Me.pnlFlow.AutoScroll = True
        Me.pnlFlow.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlFlow.Location = New System.Drawing.Point(0, 374)
        Me.pnlFlow.Name = "pnlFlow"
        Me.pnlFlow.Size = New System.Drawing.Size(1004, 124)
        Me.pnlFlow.TabIndex = 7
        '
        'pnlMenu
        '
        Me.pnlMenu.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlMenu.Controls.Add(Me.chkAll)
        Me.pnlMenu.Controls.Add(Me.btnShrink)
        Me.pnlMenu.Controls.Add(Me.Label3)
        Me.pnlMenu.Controls.Add(Me.Label2)
        Me.pnlMenu.Controls.Add(Me.GroupBox1)
        Me.pnlMenu.Controls.Add(Me.btnRefresh)
        Me.pnlMenu.Controls.Add(Me.grpRename)
        Me.pnlMenu.Controls.Add(Me.btnDelete)
        Me.pnlMenu.Controls.Add(Me.lblCount)
        Me.pnlMenu.Controls.Add(Me.btnAdd)
        Me.pnlMenu.Controls.Add(Me.cboSize)
        Me.pnlMenu.Controls.Add(Me.btnClose)
        Me.pnlMenu.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlMenu.Location = New System.Drawing.Point(0, 0)
        Me.pnlMenu.Name = "pnlMenu"
        Me.pnlMenu.Size = New System.Drawing.Size(1004, 137)
        Me.pnlMenu.TabIndex = 8
        '
        'btnShrink
        '
        Me.btnShrink.Image = Global.iScopeWebService.My.Resources.Resources.redo
        Me.btnShrink.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnShrink.Location = New System.Drawing.Point(149, 77)
        Me.btnShrink.Name = "btnShrink"
        Me.btnShrink.Size = New System.Drawing.Size(106, 23)
        Me.btnShrink.TabIndex = 13
        Me.btnShrink.Text = "Shrink"
        Me.btnShrink.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnShrink.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(146, 101)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(345, 29)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Shrink larger pictures to reduce the size of report and email files.  Sizes are s" & _
            "hown alongside each image."
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(11, 37)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(45, 13)
        Me.Label2.TabIndex = 12
        Me.Label2.Text = "Preview"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.btnApply)
        Me.GroupBox1.Controls.Add(Me.txtNotes)
        Me.GroupBox1.Controls.Add(Me.btnMacro)
        Me.GroupBox1.Location = New System.Drawing.Point(606, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(261, 77)
        Me.GroupBox1.TabIndex = 11
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Group Notes "
        '
        'btnApply
        '
        Me.btnApply.Location = New System.Drawing.Point(192, 48)
        Me.btnApply.Name = "btnApply"
        Me.btnApply.Size = New System.Drawing.Size(63, 23)
        Me.btnApply.TabIndex = 12
        Me.btnApply.Text = "Apply"
        Me.btnApply.UseVisualStyleBackColor = True
        '
        'txtNotes
        '
        Me.txtNotes.Location = New System.Drawing.Point(7, 21)
        Me.txtNotes.MaxLength = 200
        Me.txtNotes.Multiline = True
        Me.txtNotes.Name = "txtNotes"
        Me.txtNotes.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtNotes.Size = New System.Drawing.Size(167, 50)
        Me.txtNotes.TabIndex = 11
        '
        'btnMacro
        '
        Me.btnMacro.Location = New System.Drawing.Point(192, 13)
        Me.btnMacro.Name = "btnMacro"
        Me.btnMacro.Size = New System.Drawing.Size(63, 23)
        Me.btnMacro.TabIndex = 10
        Me.btnMacro.Text = "Macros"
        Me.btnMacro.UseVisualStyleBackColor = True
        '
        'btnRefresh
        '
        Me.btnRefresh.Image = Global.iScopeWebService.My.Resources.Resources.refresh
        Me.btnRefresh.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnRefresh.Location = New System.Drawing.Point(908, 51)
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.Size = New System.Drawing.Size(75, 23)
        Me.btnRefresh.TabIndex = 9
        Me.btnRefresh.Text = "Refresh"
        Me.btnRefresh.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnRefresh.UseVisualStyleBackColor = True
        '
        'grpRename
        '
        Me.grpRename.Controls.Add(Me.btnRename)
        Me.grpRename.Controls.Add(Me.txtTitle)
        Me.grpRename.Controls.Add(Me.Label1)
        Me.grpRename.Location = New System.Drawing.Point(289, 3)
        Me.grpRename.Name = "grpRename"
        Me.grpRename.Size = New System.Drawing.Size(311, 77)
        Me.grpRename.TabIndex = 7
        Me.grpRename.TabStop = False
        Me.grpRename.Text = "Auto Rename (select one or more pictures first)"
        '
        'btnRename
        '
        Me.btnRename.Location = New System.Drawing.Point(190, 48)
        Me.btnRename.Name = "btnRename"
        Me.btnRename.Size = New System.Drawing.Size(40, 23)
        Me.btnRename.TabIndex = 3
        Me.btnRename.Text = "Go"
        Me.btnRename.UseVisualStyleBackColor = True
        '
        'txtTitle
        '
        Me.txtTitle.BackColor = System.Drawing.Color.LightYellow
        Me.txtTitle.Location = New System.Drawing.Point(6, 50)
        Me.txtTitle.Name = "txtTitle"
        Me.txtTitle.Size = New System.Drawing.Size(177, 21)
        Me.txtTitle.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(6, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(177, 29)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Enter a group Title such as 'Smith John' or 'Roof'"
        '
        'btnDelete
        '
        Me.btnDelete.Image = Global.iScopeWebService.My.Resources.Resources.delete2
        Me.btnDelete.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnDelete.Location = New System.Drawing.Point(149, 44)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(106, 23)
        Me.btnDelete.TabIndex = 5
        Me.btnDelete.Text = "Delete"
        Me.btnDelete.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnDelete.UseVisualStyleBackColor = True
        '
        'lblCount
        '
        Me.lblCount.AutoSize = True
        Me.lblCount.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCount.ForeColor = System.Drawing.Color.Green
        Me.lblCount.Location = New System.Drawing.Point(11, 11)
        Me.lblCount.Name = "lblCount"
        Me.lblCount.Size = New System.Drawing.Size(73, 16)
        Me.lblCount.TabIndex = 4
        Me.lblCount.Text = "0 pictures"
        '
        'btnAdd
        '
        Me.btnAdd.Image = Global.iScopeWebService.My.Resources.Resources.add
        Me.btnAdd.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAdd.Location = New System.Drawing.Point(149, 11)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(106, 23)
        Me.btnAdd.TabIndex = 3
        Me.btnAdd.Text = "Add Pictures"
        Me.btnAdd.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnAdd.UseVisualStyleBackColor = True
        '
        'cboSize
        '
        Me.cboSize.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSize.FormattingEnabled = True
        Me.cboSize.Items.AddRange(New Object() {"None", "Small", "Medium", "Large"})
        Me.cboSize.Location = New System.Drawing.Point(11, 53)
        Me.cboSize.Name = "cboSize"
        Me.cboSize.Size = New System.Drawing.Size(95, 21)
        Me.cboSize.TabIndex = 1
        '
        'btnClose
        '
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Image = Global.iScopeWebService.My.Resources.Resources.check
        Me.btnClose.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnClose.Location = New System.Drawing.Point(908, 16)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 23)
        Me.btnClose.TabIndex = 0
        Me.btnClose.Text = "Close"
        Me.btnClose.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'dlgFiles
        '
        Me.dlgFiles.ShowNewFolderButton = False
        '
        'chkAll
        '
        Me.chkAll.AutoSize = True
        Me.chkAll.Location = New System.Drawing.Point(11, 113)
        Me.chkAll.Name = "chkAll"
        Me.chkAll.Size = New System.Drawing.Size(110, 17)
        Me.chkAll.TabIndex = 16
        Me.chkAll.Text = "Select All Pictures"
        Me.chkAll.UseVisualStyleBackColor = True
        '
        'frmPictures
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.CancelButton = Me.btnClose
        Me.ClientSize = New System.Drawing.Size(1004, 498)
        Me.Controls.Add(Me.pnlMenu)
        Me.Controls.Add(Me.pnlFlow)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KeyPreview = True
        Me.Name = "frmPictures"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Manage Pictures"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.pnlMenu.ResumeLayout(False)
        Me.pnlMenu.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.grpRename.ResumeLayout(False)
        Me.grpRename.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlFlow As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents pnlMenu As System.Windows.Forms.Panel
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cboSize As System.Windows.Forms.ComboBox
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents lblCount As System.Windows.Forms.Label
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents grpRename As System.Windows.Forms.GroupBox
    Friend WithEvents txtTitle As System.Windows.Forms.TextBox
    Friend WithEvents btnRename As System.Windows.Forms.Button
    Friend WithEvents btnRefresh As System.Windows.Forms.Button
    Friend WithEvents btnMacro As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents btnApply As System.Windows.Forms.Button
    Friend WithEvents txtNotes As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents dlgFiles As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnShrink As System.Windows.Forms.Button
    Friend WithEvents chkAll As System.Windows.Forms.CheckBox
End Class
