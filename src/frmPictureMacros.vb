''' <summary>
''' Edits a two-level list of named macros, each holding titled note texts, in a TreeView, and
''' applies a chosen note to the highlighted pictures on the linked pictures form. On Shown the tree
''' is filled from the shared colPictureNoteMacros collection. On closing, that collection is
''' rebuilt from the tree and SavePictureMacros is called, so edits made in between exist only in
''' the tree. Macro nodes use image index 0 and note nodes use image index 1, and the handlers tell
''' the two levels apart by ImageIndex rather than by depth, with each note's text carried in its
''' node's Tag. EnableButtons reruns after every selection or text change to keep the buttons in
''' step.
''' </summary>
Public Class frmPictureMacros

    ''' <summary>
    ''' Must be set before Use is clicked, because btnUse_Click reads its pnlFlow controls and calls
    ''' its DescriptionChanged.
    ''' </summary>
    Public PicturesForm As frmPictures

    ''' <summary>
    ''' A picture counts as highlighted only when its BackColor equals this colour exactly.
    ''' </summary>
    Dim SelectedColor As Color = Color.Blue

    Private Sub frmPictureMacros_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        SaveMacros()
    End Sub

    Private Sub frmPictureMacros_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        DisplayMacros()
    End Sub
    ''' <summary>
    ''' Clears before rebuilding, so showing the form again does not duplicate nodes. An exception
    ''' silently stops the rebuild and leaves whatever nodes were already added.
    ''' </summary>
    Private Sub DisplayMacros()
        Try
            TreeView1.Nodes.Clear()
            Dim tvn As TreeNode
            Dim tvnNote As TreeNode
            For Each m As clsPictureNoteMacro In colPictureNoteMacros
                tvn = TreeView1.Nodes.Add(m.MacroName)
                tvn.ImageIndex = 0
                tvn.SelectedImageIndex = 0
                For Each n As clsPictureNote In m.colNotes
                    tvnNote = tvn.Nodes.Add(n.NoteTitle)
                    tvnNote.Tag = n.NoteText
                    tvnNote.ImageIndex = 1
                    tvnNote.SelectedImageIndex = 1

                Next
            Next
        Catch

        End Try

    End Sub

    Private Sub SaveMacros()
        ' The shared collection is emptied before the copy loop, so if the loop throws, only the
        ' macros copied before the failure are kept.
        colPictureNoteMacros.Clear()
        Try
            For i As Integer = 0 To TreeView1.Nodes.Count - 1
                Dim tvn As TreeNode = TreeView1.Nodes(i)
                Dim m As New clsPictureNoteMacro
                m.MacroName = tvn.Text

                For j As Integer = 0 To tvn.Nodes.Count - 1
                    Dim n As New clsPictureNote
                    Dim tvnNote As TreeNode = tvn.Nodes(j)
                    n.NoteTitle = tvnNote.Text
                    n.NoteText = tvnNote.Tag
                    m.colNotes.Add(n)
                Next

                colPictureNoteMacros.Add(m)
            Next
        Catch

        End Try

        ' Runs even when the copy loop was cut short by a caught exception.
        SavePictureMacros()
    End Sub

    Private Sub TreeView1_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView1.AfterSelect
        Dim tvn As TreeNode = e.Node
        If Not IsNothing(tvn) Then
            ' Selecting a macro blanks both note boxes, so Add Note stays disabled until a title
            ' and a text are typed again.
            If tvn.ImageIndex = 0 Then
                txtMasterMacro.Text = tvn.Text
                txtNoteName.Text = ""
                txtNoteText.Text = ""
            Else
                txtMasterMacro.Text = ""
                txtNoteName.Text = tvn.Text
                txtNoteText.Text = tvn.Tag
            End If
        End If

        EnableButtons()
    End Sub

    Private Sub EnableButtons()
        Dim tvn As TreeNode = TreeView1.SelectedNode
        ' Add Note needs a selected node of either level plus a non-empty title and text. The
        ' handler moves a note selection up to its parent macro.
        If Not IsNothing(tvn) And txtNoteName.Text.Length > 0 And txtNoteText.Text.Length > 0 Then
            btnAddNote.Enabled = True
        Else
            btnAddNote.Enabled = False
        End If

        If txtMasterMacro.Text.Length > 0 Then
            btnAddMaster.Enabled = True
        Else
            btnAddMaster.Enabled = False
        End If

        If Not IsNothing(tvn) Then
            btnDelete.Enabled = True
            If tvn.ImageIndex = 0 Then
                ' Update Master follows Add Master, so it is enabled only while the master box has
                ' text.
                btnUpdateMaster.Enabled = btnAddMaster.Enabled
                btnUpdateNote.Enabled = False
                btnUse.Enabled = False
            Else
                btnUpdateMaster.Enabled = False
                btnUpdateNote.Enabled = btnAddNote.Enabled
                btnUse.Enabled = True
            End If
        Else
            ' With no selection only Delete is forced off; the Update and Use buttons keep
            ' whatever state they had last.
            btnDelete.Enabled = False

        End If
    End Sub


    Private Sub btnUse_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnUse.Click
        ' Counts highlighted pictures first, so the user is warned and nothing changes when none
        ' are highlighted.
        Dim count As Integer = 0
        For Each c As Control In PicturesForm.pnlFlow.Controls
            If c.BackColor = SelectedColor Then
                count += 1
            End If
        Next

        If count = 0 Then
            MsgBox("Highlight the pictures that you want to apply the macro to", vbOKOnly + vbInformation, "No pictures selected")
            Exit Sub
        End If

        Dim tvn As TreeNode = TreeView1.SelectedNode
        If tvn Is Nothing Then
            MsgBox("You have not selected a macro from the list", vbOKOnly + vbInformation, "No macro selected")
            Exit Sub
        End If

        ' Note text is capped at 200 characters: a 250-character note is cut to its first 200.
        Dim txt As String = tvn.Tag
        If txt.Length > 200 Then
            txt = txt.Substring(0, 200)
        End If

        If Not IsNothing(tvn) Then
            If tvn.ImageIndex = 1 Then
                Try
                    ' Each "|" becomes a space, so "a|b" is written as "a b".
                    txt = Replace(txt, "|", " ")
                    For Each c As Control In PicturesForm.pnlFlow.Controls
                        If c.BackColor = SelectedColor Then
                            For Each oCon As Control In c.Controls
                                ' Only child controls named "Notes" receive the text.
                                ' DescriptionChanged is then called with that control as sender,
                                ' so the pictures form reacts as if the description had been
                                ' edited there.
                                If oCon.Name = "Notes" Then
                                    oCon.Text = txt
                                    Dim e2 As New System.EventArgs
                                    PicturesForm.DescriptionChanged(oCon, e2)
                                End If
                            Next
                        End If
                    Next
                Catch

                End Try
            End If
        End If
    End Sub

    Private Sub btnDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        Dim tvn As TreeNode = TreeView1.SelectedNode
        If Not IsNothing(tvn) Then
            ' A note is removed from its parent macro. Removing a macro node also takes all of its
            ' notes with it.
            If tvn.ImageIndex = 1 Then
                Dim tvnParent As TreeNode = tvn.Parent
                tvnParent.Nodes.Remove(tvn)
            Else
                TreeView1.Nodes.Remove(tvn)
            End If
        End If
    End Sub

    Private Sub btnAddMaster_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAddMaster.Click
        For Each tvn As TreeNode In TreeView1.Nodes
            ' Names are compared case-insensitively, so "Daily" is rejected when "daily" already
            ' exists.
            If tvn.Text.ToLower = txtMasterMacro.Text.ToLower Then
                MessageBox.Show("A Master Macro with same name already exists. Please enter a different name", Me.Text)
                Exit Sub
            End If
        Next
        Dim tvnParent As TreeNode = TreeView1.Nodes.Add(txtMasterMacro.Text)
        tvnParent.ImageIndex = 0
        tvnParent.SelectedImageIndex = 0
    End Sub

    Private Sub btnUpdateMaster_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnUpdateMaster.Click
        Dim tvn As TreeNode = TreeView1.SelectedNode
        If Not IsNothing(tvn) Then
            If tvn.ImageIndex = 0 Then
                tvn.Text = txtMasterMacro.Text
            End If
        End If
    End Sub

    Private Sub btnAddNote_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAddNote.Click
        Dim tvnParent As TreeNode = TreeView1.SelectedNode
        ' When a note is selected, the new note goes under that note's macro. Titles are checked
        ' only within that macro, so the same title may appear under different macros.
        If tvnParent.ImageIndex <> 0 Then
            tvnParent = tvnParent.Parent
        End If

        For Each tvn As TreeNode In tvnParent.Nodes
            If tvn.Text.ToLower = txtNoteName.Text.ToLower Then
                MessageBox.Show("A Note with same name already exists. Please enter a different name", Me.Text)
                Exit Sub
            End If
        Next
        Dim tvnNote As TreeNode = tvnParent.Nodes.Add(txtNoteName.Text)
        tvnNote.ImageIndex = 1
        tvnNote.SelectedImageIndex = 1
        ' The text is stored in Tag; SaveMacros later reads it back from there as NoteText.
        tvnNote.Tag = txtNoteText.Text
        ' Expands the macro so the newly added note is visible.
        tvnParent.Expand()

    End Sub

    Private Sub btnUpdateNote_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnUpdateNote.Click
        Dim tvn As TreeNode = TreeView1.SelectedNode
        If Not IsNothing(tvn) Then
            If tvn.ImageIndex = 1 Then
                tvn.Text = txtNoteName.Text
                tvn.Tag = txtNoteText.Text
            End If
        End If
    End Sub

    ''' <summary>
    ''' This handler and the two below rerun EnableButtons on every keystroke, so button state
    ''' always tracks the current box contents.
    ''' </summary>
    Private Sub txtNoteName_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNoteName.TextChanged
        EnableButtons()
    End Sub

    Private Sub txtNoteText_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNoteText.TextChanged
        EnableButtons()
    End Sub

    Private Sub txtMasterMacro_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMasterMacro.TextChanged
        EnableButtons()
    End Sub
End Class
