' Lets the user pick macros from a two-level tree of macro groups and collects the picks in
' colApplyList. DisplayTreeView fills the tree from modMain's group and macro collections and
' stores "Name|SHORTCUT" in each node's Tag. The handlers split that Tag on "|" to match typed
' shortcuts: a group shortcut expands its group, and comma-separated macro shortcuts check child
' nodes. AfterCheck keeps colApplyList in step with the check boxes, and NodeState stops one mouse
' click from toggling a node twice. Closing only hides the form, so the instance and its list
' survive between showings.
Option Explicit On

Public Class frmApplyMacro

    ''' <summary>
    ''' Keyed by "Group|Name", so adding a macro that is already in the list throws. Every Add and
    ''' Remove below swallows that error, which makes repeated checks and unchecks harmless. The
    ''' list is Public, so it stays readable after the form hides; OK keeps it and Cancel empties
    ''' it.
    ''' </summary>
    Public colApplyList As New Collection
    ''' <summary>
    ''' Length of the longest group or macro name, used to pad shortcuts into a column. It is never
    ''' reset, so across showings it can only grow.
    ''' </summary>
    Private MaxLen As Integer = 0
    Private DefaultShortcut As String = ""
    Private fDetail As New frmMacroDetail
    ''' <summary>
    ''' NodeState values: NA means the next label click may toggle, VALIDATED means a label click
    ''' just toggled, and DONE means the check box itself was clicked with the mouse.
    ''' </summary>
    Private Const NODESTATE_NA As Integer = 0
    Private Const NODESTATE_VALIDATED As Integer = 1
    Private Const NODESTATE_DONE As Integer = 2
    Private NodeState As Integer = NODESTATE_NA


#Region " Routines "


    ''' <summary>
    ''' Cancels the close and hides instead, so colApplyList and the tree survive for the next
    ''' showing. Only the detail window is disposed.
    ''' </summary>
    Private Sub frmApplyMacro_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            fDetail.Dispose()
        Catch
        End Try
        Me.Hide()
        e.Cancel = True
    End Sub

    Private Sub frmApplyMacro_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Me.tvwMacros.Height = Me.Height - 300
    End Sub

    Private Sub frmApplyMacro_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown

        ' Starts every showing with an empty list; DisplayTreeView rebuilds all nodes unchecked,
        ' so the list and the tree start in step.
        colApplyList.Clear()

        ' ==== Display macro groups ====
        DisplayTreeView()

        Dim ListIndex As Integer = 0
        ' Group names are compared without regard to case; if several match, the last one's
        ' shortcut wins. If none match, the value from an earlier showing is kept.
        For Each oItem As clsMacroGroup In modMain.colMacroGroups
            If UCase(oItem.Name) = UCase(modMain.myPreferences.DefaultMacroGroup) Then
                DefaultShortcut = oItem.Shortcut
            End If
        Next

        If DefaultShortcut Is Nothing Then
            ' do nothing
        ElseIf DefaultShortcut.Length > 0 Then
            Me.txtMacroGroup.Text = DefaultShortcut
            Me.txtMacroGroup.SelectionStart = 0
            Me.txtMacroGroup.SelectionLength = Me.txtMacroGroup.TextLength
            Dim tNode As TreeNode
            Dim aStr() As String
            For Each tNode In Me.tvwMacros.Nodes
                aStr = Split(CStr(tNode.Tag), "|")
                If UBound(aStr) > 0 Then
                    ' Tags hold the shortcut in upper case, so the typed text is upper-cased
                    ' before comparing.
                    If aStr(1) = UCase(Me.txtMacroGroup.Text) Then tNode.Expand()
                End If
            Next
            Me.txtMacro.Focus()
        End If
        Dim n As TreeNode
        For Each n In Me.tvwMacros.Nodes
            ' Node text carries the padded shortcut, so this exact match succeeds only for a
            ' default group that has no shortcut; a group with one is expanded by the loop above.
            If n.Text = modMain.myPreferences.DefaultMacroGroup Then
                n.Expand()
            End If
        Next
        ' Focus ends here, after the earlier txtMacro.Focus call.
        Me.txtMacroGroup.Focus()

    End Sub

    Private Sub DisplayTreeView()

        ' Determine length of longest group
        Dim i As Integer = 0
        Dim j As Integer = 0
        Dim k As Integer = 0
        For Each oGroup As clsMacroGroup In colMacroGroups
            If oGroup.Name.Length > MaxLen Then
                MaxLen = CInt(oGroup.Name.Length)
            End If
        Next
        ' Determine length of longest macro
        For Each oMacro As clsMacro In colMacros
            ' Only macros with ID = 1 are counted, matching the filter used when adding child
            ' nodes.
            If oMacro.ID = 1 And oMacro.Name.Length > MaxLen Then
                MaxLen = CInt(oMacro.Name.Length)
            End If
        Next

        ' Initialize treeview with macro groups and macros
        Me.tvwMacros.Nodes.Clear()
        For Each oGroup As clsMacroGroup In colMacroGroups
            ' QuickButtons is skipped, and i advances only for groups that are added, so Nodes(i)
            ' is always the node just added.
            If oGroup.Name <> "QuickButtons" Then
                k = 0
                If Len(oGroup.Shortcut) > 0 Then
                    ' Pads so every shortcut starts at the same offset. For example, with MaxLen
                    ' 12 and the name "Edit", k = 12 - 4 + 5 = 13 spaces.
                    k = MaxLen - oGroup.Name.Length + 5
                End If
                Me.tvwMacros.Nodes.Add(oGroup.Name & IIf(Len(oGroup.Shortcut) > 0, Space(k) & UCase(oGroup.Shortcut), ""))
                Me.tvwMacros.Nodes(i).Tag = oGroup.Name & "|" & UCase(oGroup.Shortcut)
                j = 0
                For Each oMacro As clsMacro In colMacros
                    ' The group name must match exactly, case included; only ID = 1 macros appear.
                    If oMacro.Group = oGroup.Name And oMacro.ID = 1 Then
                        k = 0
                        If Len(oMacro.Shortcut) > 0 Then
                            k = MaxLen - oMacro.Name.Length + 5
                        End If
                        Me.tvwMacros.Nodes(i).Nodes.Add(oMacro.Name & IIf(Len(oMacro.Shortcut) > 0, Space(k) & UCase(oMacro.Shortcut), ""))
                        Me.tvwMacros.Nodes(i).Nodes(j).Tag = oMacro.Name & "|" & UCase(oMacro.Shortcut)
                        j = j + 1
                    End If
                Next ' colMacros
                i = i + 1
            End If
        Next ' colMacroGroups

    End Sub

    ''' <summary>
    ''' The sender is late-bound, so this works for both text boxes and selects their whole text on
    ''' focus or mouse down.
    ''' </summary>
    Private Sub FieldHighlight(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMacro.GotFocus, txtMacroGroup.GotFocus, txtMacro.MouseDown, txtMacroGroup.MouseDown
        sender.SelectionStart = 0
        sender.SelectionLength = sender.TextLength
    End Sub

    Private Sub txtMacroGroup_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMacroGroup.Validated
        Dim tNode As TreeNode
        Dim aStr() As String
        For Each tNode In Me.tvwMacros.Nodes
            aStr = Split(CStr(tNode.Tag), "|")
            If UBound(aStr) > 0 Then
                ' Blank shortcuts are skipped so that empty input does not expand groups without
                ' one.
                If Trim(aStr(1)).Length > 0 And aStr(1) = UCase(Me.txtMacroGroup.Text) Then
                    tNode.Expand()
                End If
            End If
        Next
    End Sub


#End Region

#Region " Macro Group "

#End Region

#Region " Macro "


    ''' <summary>
    ''' Hides without clearing, leaving colApplyList filled with the checked macros.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' Ok to apply macro
        Try
            fDetail.Dispose()
        Catch ex As Exception
        End Try
        Me.Hide()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        colApplyList.Clear()
        Me.Hide()
    End Sub

    Private Sub ShowDetailsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub lvwMacros_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub


#End Region

    ''' <summary>
    ''' Each comma-separated entry is matched, without trimming, against the child shortcuts. It
    ''' looks in the group whose shortcut equals txtMacroGroup, or, for groups without a shortcut,
    ''' in the selected group. Setting Checked raises AfterCheck, which updates colApplyList. For
    ''' example, "A,B" checks the children tagged A and B.
    ''' </summary>
    Private Sub txtMacro_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMacro.Validated
        If txtMacro.Text.Trim.Length = 0 Then
            Exit Sub
        End If
        Dim mac() As String = Split(txtMacro.Text, ",")
        For i As Integer = 0 To UBound(mac, 1)
            If mac(i).Length > 0 Then
                For Each n As TreeNode In Me.tvwMacros.Nodes
                    Dim knp() As String = Split(CStr(n.Tag), "|")
                    ' Tags built by DisplayTreeView always contain "|", so knp(1) exists, although
                    ' it may be empty.
                    If Len(knp(1)) > 0 Then
                        ' Try to fetch macro group
                        If knp(1) = UCase(Me.txtMacroGroup.Text) And Me.txtMacroGroup.Text.Trim.Length > 0 Then
                            ' Try to fetch macro
                            For Each np As TreeNode In n.Nodes
                                Dim pnk() As String = Split(CStr(np.Tag), "|")
                                If UBound(pnk) > 0 Then
                                    If pnk(1) = UCase(mac(i)) Then
                                        ' A check set in code raises AfterCheck with an Action
                                        ' other than ByMouse, so NodeState is left alone.
                                        np.Checked = True
                                        Exit For
                                    End If
                                End If
                            Next
                        End If
                    ElseIf n.IsSelected Then
                        ' Try to fetch macro
                        For Each np As TreeNode In n.Nodes
                            Dim pnk() As String = Split(CStr(np.Tag), "|")
                            If UBound(pnk) > 0 Then
                                If pnk(1) = UCase(mac(i)) Then
                                    np.Checked = True
                                    Exit For
                                End If
                            End If
                        Next
                    End If
                Next
            End If
        Next
        Me.txtMacro.Text = ""
        Me.txtMacro.Focus()
    End Sub

    Private Sub tvwMacros_AfterCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvwMacros.AfterCheck

        Me.tvwMacros.SelectedNode = e.Node

        ' Checking a group cascades to its children. Each child's change raises AfterCheck again
        ' at level 1, so every macro is added or removed twice, and the second attempt fails
        ' silently on the key.
        If e.Node.Level = 0 Then

            NodeState = NODESTATE_NA
            e.Node.Expand()
            For Each np As TreeNode In e.Node.Nodes
                np.Checked = e.Node.Checked
                Dim knp() As String = Split(CStr(e.Node.Tag), "|")
                Dim pnk() As String = Split(CStr(np.Tag), "|")
                For Each p As clsMacro In modMain.colMacros
                    ' Looks up the first ID = 1 macro by group and name and stores a copy holding
                    ' only Group and Name.
                    If p.Group = knp(0) And p.Name = pnk(0) And p.ID = 1 Then
                        Dim oMacro As New clsMacro
                        oMacro.Group = p.Group
                        oMacro.Name = p.Name
                        If np.Checked Then
                            Try
                                ' Add to applied macro list (checked)
                                colApplyList.Add(oMacro, oMacro.Group & "|" & oMacro.Name)
                            Catch
                            End Try
                        Else
                            Try
                                ' Remove from applied macro list (unchecked)
                                colApplyList.Remove(oMacro.Group & "|" & oMacro.Name)
                            Catch
                            End Try
                        End If
                        Exit For
                    End If
                Next
            Next
            Me.tvwMacros.SelectedNode = e.Node

        ElseIf e.Node.Level = 1 Then

            ' A mouse click on the check box already toggled the node. DONE tells NodeMouseClick
            ' not to toggle it back for the same click.
            If e.Action = TreeViewAction.ByMouse Then NodeState = NODESTATE_DONE
            Dim pnk() As String = Split(CStr(e.Node.Parent.Tag), "|")
            Dim knp() As String = Split(CStr(e.Node.Tag), "|")
            For Each p As clsMacro In modMain.colMacros
                If p.Group = pnk(0) And p.Name = knp(0) And p.ID = 1 Then
                    Dim oMacro As New clsMacro
                    oMacro.Group = p.Group
                    oMacro.Name = p.Name
                    If e.Node.Checked Then
                        Try
                            ' Add to applied macro list (checked)
                            colApplyList.Add(oMacro, oMacro.Group & "|" & oMacro.Name)
                        Catch
                        End Try
                    Else
                        Try
                            ' Remove from applied macro list (unchecked)
                            colApplyList.Remove(oMacro.Group & "|" & oMacro.Name)
                        Catch
                        End Try
                    End If
                    Exit For
                End If
            Next

        End If
        ' The count covers every checked macro across all groups.
        Me.lblCount.Text = colApplyList.Count & " Macros"

    End Sub

    Private Sub tvwMacros_AfterExpand(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvwMacros.AfterExpand
        Dim knp() As String = Split(CStr(e.Node.Tag), "|")
        ' Setting the text raises txtMacroGroup_TextChanged. A group without a shortcut puts an
        ' empty string in the box.
        If UBound(knp) > 0 Then Me.txtMacroGroup.Text = knp(1)
        Me.tvwMacros.SelectedNode = e.Node
    End Sub

    Private Sub tvwMacros_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvwMacros.AfterSelect
        ' Selecting a macro shows its parent group's shortcut.
        If e.Node.Level = 1 Then
            Dim knp() As String = Split(CStr(e.Node.Parent.Tag), "|")
            If UBound(knp) > 0 Then Me.txtMacroGroup.Text = knp(1)
        End If
    End Sub

    Private Sub tvwMacros_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tvwMacros.KeyDown
        ' Any key in the tree re-arms label clicks to toggle.
        NodeState = NODESTATE_NA
    End Sub

    ''' <summary>
    ''' Group clicks never toggle. A click on a macro's label flips its check unless the check box
    ''' click already did so (DONE), in which case the state is reset.
    ''' </summary>
    Private Sub tvwMacros_NodeMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles tvwMacros.NodeMouseClick
        If e.Node.Level = 0 Then
            ' Do nothing
            NodeState = NODESTATE_NA
        Else
            If NodeState < NODESTATE_DONE Then
                e.Node.Checked = Not (e.Node.Checked)
                NodeState = NODESTATE_VALIDATED
            Else
                NodeState = NODESTATE_NA
            End If
        End If
    End Sub

    ''' <summary>
    ''' Double-clicking a macro opens a fresh detail window with its edit panel hidden. The previous
    ''' window is disposed first, so at most one detail window is open at a time.
    ''' </summary>
    Private Sub tvwMacros_NodeMouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles tvwMacros.NodeMouseDoubleClick
        If e.Node.Level <> 1 Then
            Exit Sub
        End If

        Dim mGroup As Integer = 0
        Try
            fDetail.Dispose()
        Catch ex As Exception
        End Try
        fDetail = New frmMacroDetail
        fDetail.pnlEdit.Visible = False
        Dim knp() As String = Split(CStr(e.Node.Parent.Tag), "|")
        fDetail.MacroGroup = knp(0)
        Dim pnk() As String = Split(CStr(e.Node.Tag), "|")
        fDetail.MacroName = pnk(0)
        If UBound(pnk) > 0 Then
            fDetail.ShortCut = pnk(1)
        End If
        fDetail.Show()

    End Sub

    ''' <summary>
    ''' Counts the groups whose shortcut begins with the typed text, and expands only when exactly
    ''' one does and the text equals it. With shortcuts AB and CD, typing A counts one but expands
    ''' nothing; typing AB expands AB's group. Empty text matches every group.
    ''' </summary>
    Private Sub txtMacroGroup_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMacroGroup.TextChanged
        Dim iCount As Integer = 0
        Dim tNode As TreeNode
        Dim aStr() As String
        For Each tNode In Me.tvwMacros.Nodes
            aStr = Split(CStr(tNode.Tag), "|")
            If UBound(aStr) > 0 Then
                If Trim(aStr(1)).Length >= CInt(Me.txtMacroGroup.TextLength) And UCase(Me.txtMacroGroup.Text).StartsWith(UCase(Strings.Left(aStr(1), CInt(Me.txtMacroGroup.TextLength)))) Then
                    iCount = iCount + 1
                End If
            End If
        Next
        If iCount = 1 Then
            For Each tNode In Me.tvwMacros.Nodes
                aStr = Split(CStr(tNode.Tag), "|")
                If UBound(aStr) > 0 Then
                    If aStr(1) = UCase(Me.txtMacroGroup.Text) And tNode.IsExpanded = False Then
                        tNode.Expand()
                    End If
                End If
            Next
        End If
    End Sub
End Class
