''' <summary>
''' Lets the user save the task rows passed in through Tasks as a named macro inside a chosen macro
''' group. Each time the form is shown, DisplayTreeView rebuilds a tree of groups and their macros
''' and selects the default group. Selecting any node paints its top-level group blue, and
''' btnOK_Click relies on that colour to find the target group. btnOK_Click then checks the name and
''' shortcut against colMacros and calls SaveMacro once per task row. Closing only hides the form,
''' so the same instance and its fields are reused.
''' </summary>
Public Class frmAddMacro
    Public Tasks As ListView.SelectedListViewItemCollection
    ''' <summary>
    ''' Width of the longest group or ID-1 macro name, used to line up shortcuts. The form is hidden
    ''' rather than closed, and this field is never reset, so it can only grow between showings.
    ''' </summary>
    Private MaxLen As Integer = 0

    Private Sub DisplayTreeView()
        Dim mgIndex As Integer = 0, m1Index As Integer = 0, Spaces As Integer = 0

        For Each mgItem As clsMacroGroup In colMacroGroups
            If mgItem.Name.Length > MaxLen Then
                MaxLen = mgItem.Name.Length
            End If
        Next

        For Each mItem As clsMacro In colMacros
            ' Only macros whose ID is 1 count toward the width, and only they are listed below.
            If mItem.ID = 1 And mItem.Name.Length > MaxLen Then
                MaxLen = mItem.Name.Length
            End If
        Next

        tvwMacros.Nodes.Clear()
        For Each mgItem As clsMacroGroup In colMacroGroups
            Spaces = 0
            If Len(mgItem.Shortcut) > 0 Then
                ' The shortcut starts five spaces past the longest name. For example, with MaxLen
                ' 12 a group named "Paint" gets 12 - 5 + 5 = 12 spaces, so every shortcut starts
                ' in column 18.
                Spaces = MaxLen - (mgItem.Name.Length) + 5
            End If
            tvwMacros.Nodes.Add(mgItem.Name & IIf(Len(mgItem.Shortcut) > 0, Space(Spaces) & UCase(mgItem.Shortcut), ""))
            ' The Tag holds "Name|SHORTCUT", so later code can recover the plain name without the
            ' padding.
            tvwMacros.Nodes(mgIndex).Tag = mgItem.Name & "|" & UCase(mgItem.Shortcut)
            m1Index = 0
            For Each mItem As clsMacro In colMacros
                ' Children are matched to their group by the group's name, so the tree depends on
                ' the Group strings matching exactly.
                If mItem.Group = mgItem.Name And mItem.ID = 1 Then
                    Spaces = 0
                    If Len(mItem.Shortcut) > 0 Then
                        Spaces = MaxLen - (mItem.Name.Length) + 5
                    End If
                    tvwMacros.Nodes(mgIndex).Nodes.Add(mItem.Name & IIf(Len(mItem.Shortcut) > 0, Space(Spaces) & UCase(mItem.Shortcut), ""))
                    tvwMacros.Nodes(mgIndex).Nodes(m1Index).Tag = mItem.Name & "|" & UCase(mItem.Shortcut)
                    m1Index += 1
                End If
            Next
            mgIndex += 1
        Next

        'Highlight the Macro Group that is set as the default Macro group
        Dim aTag() As String
        ' Setting SelectedNode raises AfterSelect, which highlights the group. If several groups
        ' match, the last one wins.
        For Each mgNode As TreeNode In tvwMacros.Nodes
            aTag = Split(mgNode.Tag, "|")
            If aTag(0) = myPreferences.DefaultMacroGroup Then
                tvwMacros.SelectedNode = mgNode
            End If
        Next

    End Sub


    Private Sub frmAddMacro_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        e.Cancel = True
        Me.Hide()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim Group As String = ""
        ' An empty name returns without any message.
        If txtMacroName.TextLength = 0 Then Exit Sub

        'Get the Group
        For Each mgNode As TreeNode In tvwMacros.Nodes
            ' The blue background set in tvwMacros_AfterSelect is the only record of which group
            ' was chosen.
            If mgNode.BackColor = Color.Blue Then
                Dim aTag() As String = Split(mgNode.Tag, "|")
                Group = aTag(0)
            End If
        Next

        'Validate the shortcut
        If txtShortcut.Text.Contains(",") Then
            MsgBox("Shortcut codes cannot contain commas", MsgBoxStyle.Exclamation, "Choose a different shortcut")
            Exit Sub
        End If

        If Group.Length = 0 Then Exit Sub
        For Each m As clsMacro In colMacros
            If m.Group = Group And m.Name = txtMacroName.Text Then
                'Macro name collision in this group
                If MsgBox("A macro with that name already exists in the '" & m.Group & "' group. Do you want to Overwrite it ?", MsgBoxStyle.YesNoCancel Or MsgBoxStyle.Question, "Overwrite?") = MsgBoxResult.Yes Then
                    ' After a Yes, the existing macro is deleted and the loop goes on checking the
                    ' remaining macros. No or Cancel abandons the save.
                    DeleteMacro(m.Group, txtMacroName.Text)
                Else
                    Exit Sub
                End If
            ElseIf m.Group = Group And UCase(m.Shortcut) = UCase(txtShortcut.Text) And Trim(txtShortcut.Text).Length > 0 Then
                'Macro shortcut collision in this group
                MsgBox("This group already has a macro with this shortcut", MsgBoxStyle.Exclamation, "Choose a different shortcut")
                Exit Sub
            End If
        Next


        'All collisons resolved, save it
        For Each m As ListViewItem In Tasks


            Dim Amt As Single = 0
            Dim Time As Single = 0
            Dim aUnit() As String
            Dim aTag() As String

            ' The MatUnit and LabUnit tags are pipe-separated, and the second field is parsed as
            ' the amount or time.
            aUnit = Split(m.SubItems("MatUnit").Tag, "|")
            Amt = CSng(aUnit(1))

            aTag = Split(m.SubItems("LabUnit").Tag, "|")
            Time = CSng(aTag(1))

            Dim n As Boolean
            ' A Tag on the Notes subitem is what marks the row as having notes.
            If m.SubItems("Notes").Tag Is Nothing Then
                n = False
            Else
                n = True
            End If

            ' Every task row is saved under the same group, name and upper-cased shortcut.
            SaveMacro(Group,
                      txtMacroName.Text,
                      UCase(txtShortcut.Text),
                      m.SubItems("Sec").Text,
                      m.SubItems("Code").Text,
                      m.SubItems("Pr").Text,
                      m.SubItems("Desc").Text,
                      m.SubItems("Quant").Text,
                      m.SubItems("UOM").Text,
                      Amt,
                      Time,
                      m.SubItems("Notes").Text,
                      n)
        Next


        'Done
        Me.Hide()
    End Sub

    Private Sub frmAddMacro_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        DisplayTreeView()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Hide()
    End Sub

    Private Sub tvwMacros_AfterExpand(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvwMacros.AfterExpand
        ' Expanding a group also selects it, so it becomes the target group.
        tvwMacros.SelectedNode = e.Node
    End Sub

    Private Sub tvwMacros_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvwMacros.AfterSelect
        If e.Node.Level = 0 Then
            e.Node.Expand()
            ClearAllSelection()
            e.Node.BackColor = Color.Blue
            e.Node.ForeColor = Color.White
        Else
            ' Choosing a macro moves the selection to its parent group. This raises AfterSelect
            ' again at level 0, so only groups can end up highlighted.
            tvwMacros.SelectedNode = e.Node.Parent
            ClearAllSelection()
            e.Node.Parent.BackColor = Color.Blue
            e.Node.Parent.ForeColor = Color.White
        End If

    End Sub

    Private Sub ClearAllSelection()
        ' Clearing SelectedNode first lets the next assignment raise AfterSelect even for the same
        ' node. Only two tree levels are reset, which matches what DisplayTreeView builds.
        tvwMacros.SelectedNode = Nothing
        For Each t As TreeNode In tvwMacros.Nodes
            t.BackColor = Color.FromKnownColor(KnownColor.Window)
            t.ForeColor = Color.Black
            For Each c As TreeNode In t.Nodes
                c.BackColor = Color.FromKnownColor(KnownColor.Window)
                c.ForeColor = Color.Black
            Next
        Next
    End Sub

End Class
