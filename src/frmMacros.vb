' Lets the user browse macro groups in lvwMacroGroups and the macros of the selected group in
' lvwMacros, and manage them through context menus: adding, renaming and deleting, setting
' shortcut codes, moving or copying macros between groups, and exporting to or importing from text
' files. Each edit calls a shared routine such as UpdateMacro, SaveMacro or DeleteMacro, then
' LoadMacros, then DisplayMacroGroups or DisplayMacros, which rebuild the lists from
' colMacroGroups and colMacros. Most handlers take the current group from
' lvwMacroGroups.SelectedItems(0), so they need a group to be selected. Both column-click handlers
' share m_SortingColumn, and the "> " or "< " prefix on a header's text records the sort
' direction.
Imports gListviewControl
Imports System.IO

Public Class frmMacros

    ''' <summary>
    ''' Set in gListView_DragHelper to the list view that started the most recent drag.
    ''' </summary>
    Private Source As Control      'used in drag/drop
    ' --- Store an instance of the ColumnHeader encountered
    ' --- when sorting was initiated.
    Dim m_SortingColumn As ColumnHeader

    ''' <summary>
    ''' Rebuilds the macro list from colMacros, keeping only entries with ID 1 whose Group exactly
    ''' matches the selected group's text. The list and label are cleared first, so when no group is
    ''' selected both are left empty.
    ''' </summary>
    Private Sub DisplayMacros()
        Dim index As Integer = 0
        lvwMacros.Items.Clear()
        lblGroup.Text = ""

        If lvwMacroGroups.SelectedItems.Count = 0 Then Exit Sub
        'Add all items in this group to listview

        Dim aMacro As clsMacro
        For Each aMacro In colMacros
            If aMacro.ID = 1 And aMacro.Group = lvwMacroGroups.SelectedItems(0).Text Then
                'Only macros (id=1) not list items
                Dim newItem As ListViewItem = lvwMacros.Items.Add(aMacro.Name)
                ' newItem is the row just added, wherever the sorter placed it.
                newItem.SubItems.Add(aMacro.Shortcut)
                index += 1
            End If
        Next
        ' The rebuilt list has no selected macro, so the menu button stays off until
        ' lvwMacros_SelectedIndexChanged turns it on.
        btnMenu.Enabled = False
        Try
            ' A Label treats "&" as a mnemonic prefix, so each one is doubled to show it
            ' literally: "Tom & Jerry" becomes "Tom && Jerry" and displays one ampersand.
            lblGroup.Text = Replace(lvwMacroGroups.SelectedItems(0).Text, "&", "&&")
        Catch
        End Try

    End Sub

    ''' <summary>
    ''' Rebuilds the group list from colMacroGroups, with the group's shortcut code in the second
    ''' column.
    ''' </summary>
    Private Sub DisplayMacroGroups()
        Dim index As Integer = 0
        'Display the Macro Groups
        lvwMacroGroups.Items.Clear()
        Dim aGroup As clsMacroGroup
        For Each aGroup In colMacroGroups
            ' QuickButtons is hidden here and is also left out of the Move To and Copy To submenus
            ' in mnuMacros_Opening, so this form cannot select it or target it.
            If aGroup.Name = "QuickButtons" Then Continue For
            Dim newItem As ListViewItem = lvwMacroGroups.Items.Add(aGroup.Name)
            newItem.SubItems.Add(aGroup.Shortcut)
            index += 1
        Next
    End Sub

    Private Sub frmMacros_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Both lists follow the form's height with a fixed 100-pixel margin, so a form 700 pixels
        ' high gives lists 600 pixels high.
        lvwMacroGroups.Height = Me.Height - 100
        lvwMacros.Height = Me.Height - 100
    End Sub

    Private Sub frmMacros_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Maximizing raises Resize, which sizes the lists before they are filled.
        Me.WindowState = FormWindowState.Maximized
        DisplayMacroGroups()
        ' Selects the first group and then calls DisplayMacros directly, so the macro list is
        ' filled even if the selection event has not already done it.
        If lvwMacroGroups.Items.Count > 0 Then
            lvwMacroGroups.Items(0).Selected = True
            DisplayMacros()
        End If
        LoadMacroQuickKeys()
    End Sub

    ' --- This sub fires when the user clicks a column header
    Private Sub lvwMacros_ColumnClick(ByVal sender As Object, _
    ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lvwMacros.ColumnClick
        ' --- Store the ColumnHeader instance that was clicked.
        Dim clickedColumn As ColumnHeader = lvwMacros.Columns(e.Column)
        ' Sort direction example: the first click on "Name" sorts ascending and shows "> Name". A
        ' second click sees the "> " prefix and sorts descending, showing "< Name". A third click
        ' sees "< " and goes back to ascending. Clicking a different column strips two characters
        ' from the old header and starts ascending. That strip depends on the stored header always
        ' carrying a two-character prefix, which holds because a prefix is added whenever a column
        ' is stored.
        Dim order As Windows.Forms.SortOrder
        ' --- Determines the sort order --- '
        If m_SortingColumn Is Nothing Then
            ' --- No Column has been clicked. Start with ascending order sort.
            order = SortOrder.Ascending
        Else
            ' --- A column has already been sorted. Check if it's the same
            ' --- Column that was clicked.

            If clickedColumn.Equals(m_SortingColumn) Then
                ' --- User clicks same column
                ' --- If still arrow down then reverse. 
                ' --- Else start with new column.
                If m_SortingColumn.Text.StartsWith("> ") Then
                    order = SortOrder.Descending
                Else
                    order = SortOrder.Ascending
                End If
            Else
                ' --- The user started on a new column...start with ascending order sort -
                order = SortOrder.Ascending
            End If

            ' --- Removes the text from the previous sorting column
            m_SortingColumn.Text = m_SortingColumn.Text.Substring(2)
        End If

        ' --- Gets m_SortingColumn to be the new column.
        m_SortingColumn = clickedColumn
        ' --- Displays the sorting column header with the proper 
        ' --- character indicating the direction of the sort.
        If order = SortOrder.Ascending Then
            m_SortingColumn.Text = "> " & m_SortingColumn.Text
        Else
            m_SortingColumn.Text = "< " & m_SortingColumn.Text
        End If

        ' --- Sort instance of the ListView by the column.
        lvwMacros.ListViewItemSorter = New clsListViewColumnComparer(e.Column, _
        order)
        ' --- perform the sort to reorder the list.
        lvwMacros.Sort()
    End Sub

    Private Sub lvwMacros_ItemDrag(sender As Object, e As ItemDragEventArgs) Handles lvwMacros.ItemDrag
        ' The cast requires the list to be a gListView, because the helper uses its gCurrCursor
        ' member.
        Dim GlistView As gListView = CType(sender, gListView)
        gListView_DragHelper(GlistView)
    End Sub

    ''' <summary>
    ''' Collects the text of every selected row. When the list has a gCurrCursor, the texts are
    ''' joined one per line into its gText before MakeCursor is called. A single selection is
    ''' dragged as a ListViewItem, and several are dragged as the SelectedListViewItemCollection, so
    ''' a drop target must handle both data types. DoDragDrop does not return until the drag ends,
    ''' so the Refresh that follows redraws the list after the drop.
    ''' </summary>
    Public Sub gListView_DragHelper(ByVal glist As gListView, Optional ByVal allowedEffect As DragDropEffects = DragDropEffects.Copy Or DragDropEffects.Move)
        Dim TextArray As New ArrayList
        For Each lvItem As ListViewItem In glist.SelectedItems
            TextArray.Add(lvItem.Text)
        Next
        If glist.gCurrCursor IsNot Nothing Then
            glist.gCurrCursor.gText = Join(TextArray.ToArray, vbNewLine)
            glist.gCurrCursor.MakeCursor(True)
        End If
        Source = glist
        With glist
            If TextArray.Count = 1 Then
                .DoDragDrop(.SelectedItems(0), allowedEffect)
            Else
                .DoDragDrop(.SelectedItems, allowedEffect)
            End If
            .Refresh()
        End With
    End Sub

    Private Sub lvwMacros_MouseUp(sender As Object, e As MouseEventArgs) Handles lvwMacros.MouseUp
        If e.Button = Windows.Forms.MouseButtons.Right Then
            ' The menu opens only when both a macro and a group are selected, because its handlers
            ' read SelectedItems(0) from both lists. Cursor.Position is in screen coordinates,
            ' which is what Show(x, y) expects.
            If lvwMacros.SelectedItems.Count > 0 And lvwMacroGroups.SelectedItems.Count > 0 Then
                mnuMacros.Show(System.Windows.Forms.Cursor.Position.X, System.Windows.Forms.Cursor.Position.Y)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Attached to the submenu items built in mnuMacros_Opening. The late-bound sender.text is the
    ''' caption of the clicked item, which is the target group's name or the "Start a New Group"
    ''' caption.
    ''' </summary>
    Private Sub MoveMacroToNewGroup(sender As Object, e As EventArgs)
        Dim NewGroupName As String = sender.text

        If NewGroupName = "Start a New Group" Then
            'Create new group
            Dim Group As String
            Group = InputBox("Enter a Name for your new Macro Group", "Add Macro Group")
            ' An empty or all-blank name ends the move without changes. Cancelling the InputBox
            ' also returns an empty string.
            If Len(Trim(Group)) = 0 Then Exit Sub
            If colMacroGroups.Contains(Group) Then
                MsgBox("A Macro Group of that name already exists", MsgBoxStyle.Exclamation, "Cannot Add Group")
                Exit Sub
            End If
            NewGroupName = Group
        End If

        'First check whether we are going to have duplicate names (common)
        For Each lvi As ListViewItem In lvwMacros.SelectedItems
            ' All selected macros are checked before any is moved, so one clash cancels the whole
            ' move. The name comparison is exact, so names that differ only in case do not count
            ' as a clash here.
            For Each aM As clsMacro In colMacros
                If aM.Group = NewGroupName And aM.Name = lvi.Text Then
                    MsgBox("Move not possible because there is a name conflict. " & _
                        "Macro '" & lvi.Text & "' already exists in the target group", MsgBoxStyle.Exclamation, "Move cannot be completed")
                    Exit Sub
                End If
            Next
        Next
        'No names conflict, we can move these macros
        For Each lv As ListViewItem In lvwMacros.SelectedItems
            ' The source group is the selected group and the macro is found by its row text. The
            ' lists are reloaded and redisplayed once, after every macro has been moved, so the
            ' moved rows drop out of the current list.
            MoveMacro(lvwMacroGroups.SelectedItems(0).Text, lv.Text, NewGroupName)
        Next
        LoadMacros()
        DisplayMacros()
    End Sub

    ''' <summary>
    ''' Works like MoveMacroToNewGroup, with the same all-or-nothing clash check. There is no
    ''' new-group prompt, because only the Move To submenu gets the "Start a New Group" item.
    ''' </summary>
    Private Sub CopyMacroToNewGroup(sender As Object, e As EventArgs)
        Dim NewGroupName As String = sender.text

        'First check whether we are going to have duplicate names (common)
        For Each lvi As ListViewItem In lvwMacros.SelectedItems
            For Each aM As clsMacro In colMacros
                If aM.Group = NewGroupName And aM.Name = lvi.Text Then
                    MsgBox("Copy not possible because there is a name conflict. " & _
                        "Macro '" & lvi.Text & "' already exists in the target group", MsgBoxStyle.Exclamation, "Move cannot be completed")
                    Exit Sub
                End If
            Next
        Next
        'No names conflict, we can copy these macros
        For Each lv As ListViewItem In lvwMacros.SelectedItems
            ' CopyMacro receives the same source group, macro name and target arguments as
            ' MoveMacro does.
            CopyMacro(lvwMacroGroups.SelectedItems(0).Text, lv.Text, NewGroupName)
        Next
        LoadMacros()
        DisplayMacros()
    End Sub

    ''' <summary>
    ''' The menu button follows whether any macro is selected.
    ''' </summary>
    Private Sub lvwMacros_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lvwMacros.SelectedIndexChanged
        If lvwMacros.SelectedItems.Count = 0 Then
            btnMenu.Enabled = False
        Else
            btnMenu.Enabled = True
        End If
        ' Every row is first reset to the list font and then the selected rows are made bold, so
        ' rows that lose the selection return to normal. Each bold row gets a newly created Font.
        For Each lvItem As ListViewItem In lvwMacros.Items
            lvItem.Font = lvwMacros.Font
        Next
        For Each lvItem As ListViewItem In lvwMacros.SelectedItems
            lvItem.Font = New Font(lvwMacros.Font, FontStyle.Bold)
        Next
    End Sub

    ''' <summary>
    ''' Same logic as lvwMacros_ColumnClick, and it shares m_SortingColumn with it. If the macro
    ''' list was last sorted by "&gt; Name", a click here strips that header back to "Name" and
    ''' starts this list ascending.
    ''' </summary>
    Private Sub lvwMacroGroups_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lvwMacroGroups.ColumnClick
        ' --- Store the ColumnHeader instance that was clicked.
        Dim clickedColumn As ColumnHeader = lvwMacroGroups.Columns(e.Column)

        Dim order As Windows.Forms.SortOrder

        ' --- Determines the sort order --- '
        If m_SortingColumn Is Nothing Then
            ' --- No Column has been clicked. Start with ascending order sort.
            order = SortOrder.Ascending
        Else
            ' --- A column has already been sorted. Check if it's the same
            ' --- Column that was clicked.

            If clickedColumn.Equals(m_SortingColumn) Then
                ' --- User clicks same column
                ' --- If still arrow down then reverse. 
                ' --- Else start with new column.
                If m_SortingColumn.Text.StartsWith("> ") Then
                    order = SortOrder.Descending
                Else
                    order = SortOrder.Ascending
                End If
            Else
                ' --- The user started on a new column...start with ascending order sort -
                order = SortOrder.Ascending
            End If

            ' --- Removes the text from the previous sorting column
            m_SortingColumn.Text = m_SortingColumn.Text.Substring(2)
        End If

        ' --- Gets m_SortingColumn to be the new column.
        m_SortingColumn = clickedColumn

        ' --- Displays the sorting column header with the proper 
        ' --- character indicating the direction of the sort.
        If order = SortOrder.Ascending Then
            m_SortingColumn.Text = "> " & m_SortingColumn.Text
        Else
            m_SortingColumn.Text = "< " & m_SortingColumn.Text
        End If

        ' --- Sort instance of the ListView by the column.
        lvwMacroGroups.ListViewItemSorter = New clsListViewColumnComparer(e.Column, _
        order)
        ' --- perform the sort to reorder the list.
        lvwMacroGroups.Sort()
    End Sub

    Private Sub lvwMacroGroups_ItemDrag(sender As Object, e As ItemDragEventArgs) Handles lvwMacroGroups.ItemDrag
        ' Same drag path as lvwMacros_ItemDrag, starting from the group list.
        Dim GlistView As gListView = CType(sender, gListView)
        gListView_DragHelper(GlistView)
    End Sub

    Private Sub lvwMacroGroups_MouseUp(sender As Object, e As MouseEventArgs) Handles lvwMacroGroups.MouseUp
        'Pops up menu for macrogroups
        If e.Button = Windows.Forms.MouseButtons.Right Then
            If lvwMacroGroups.SelectedItems.Count > 0 Then
                ' The Delete item's submenu is emptied each time before the menu is shown.
                DeleteMacroGroupToolStripMenuItem.DropDownItems.Clear()
                mnuMacroGroups.Show(System.Windows.Forms.Cursor.Position.X, System.Windows.Forms.Cursor.Position.Y)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Deletes the group named by the sender's caption with no confirmation, then reloads and
    ''' redisplays the groups.
    ''' </summary>
    Private Sub UserDeleteMacroGroup(sender As Object, e As EventArgs)
        Dim GroupName As String = sender.text
        DeleteMacroGroup(GroupName)
        LoadMacros()
        DisplayMacroGroups()
    End Sub

    Private Sub lvwMacroGroups_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lvwMacroGroups.SelectedIndexChanged
        ' Same bolding scheme as the macro list: reset every row, then bold the selected rows.
        For Each lvItem As ListViewItem In lvwMacroGroups.Items
            lvItem.Font = lvwMacroGroups.Font
        Next
        For Each lvItem As ListViewItem In lvwMacroGroups.SelectedItems
            lvItem.Font = New Font(lvwMacroGroups.Font, FontStyle.Bold)
        Next
        lvwMacros.Items.Clear()
        lblGroup.Text = ""

        ' The event can fire while nothing is selected, so in that case the macro list is left
        ' cleared.
        If lvwMacroGroups.SelectedItems.Count = 0 Then Exit Sub
        DisplayMacros()
    End Sub

    Private Sub DeleteMacrosToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DeleteMacrosToolStripMenuItem.Click
        ' Only Yes goes ahead, and No and Cancel both leave the macros untouched. The prompt reads
        ' "this macro?" for one macro or "these 3 macros?" for three.
        If MsgBox("Are you sure you want to DELETE " & IIf(lvwMacros.SelectedItems.Count = 1, "this macro?", "these " & lvwMacros.SelectedItems.Count & " macros?"), MsgBoxStyle.YesNoCancel + MsgBoxStyle.Question, "Confirm DELETE") = MsgBoxResult.Yes Then
            For Each lv As ListViewItem In lvwMacros.SelectedItems
                ' Each delete uses the selected group and the row text. The reload and redisplay
                ' run once, after the loop.
                DeleteMacro(lvwMacroGroups.SelectedItems(0).Text, lv.Text)
            Next
            LoadMacros()
            DisplayMacros()
        End If
    End Sub

    Private Sub AddKeyboardShortcutToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AddKeyboardShortcutToolStripMenuItem.Click
        'Add a shortcut
        If lvwMacros.SelectedItems.Count <> 1 Then Exit Sub

        ' Keeps prompting until a code passes the checks. An empty entry, or Cancel, leaves
        ' without changes. Input is trimmed and uppercased, so " ab " becomes "AB".
        Dim Shortcut As String
        Do
            Shortcut = Trim(UCase(InputBox("Enter the short cut code that you want to use for this Macro", "Keyboard shortcut for '" & lvwMacros.SelectedItems(0).Text & "'")))
            If Shortcut.Length = 0 Then Exit Sub
            ' Continue Do leaves the inner For Each loop and starts the prompt again.
            If Shortcut.Contains(",") Then
                MsgBox("Shortcut codes cannot contain commas", MsgBoxStyle.Exclamation, "Cannot use that short cut")
                Continue Do
            End If
            'Check this is unique
            For Each aMacro As clsMacro In colMacros
                ' The uniqueness check covers only the selected group, and the macro's own current
                ' code counts too, so entering the code it already has is refused.
                If aMacro.Shortcut = Shortcut And aMacro.Group = lvwMacroGroups.SelectedItems(0).Text Then
                    'This is already used
                    MsgBox("You already have a macro with that shortcut code ('" & aMacro.Name & "')", MsgBoxStyle.Exclamation, "Cannot use that short cut")
                    Continue Do
                End If
            Next
            'Use this one, it is not in use
            Exit Do
        Loop

        'Now update
        UpdateMacro(lvwMacroGroups.SelectedItems(0).Text, lvwMacros.SelectedItems(0).Text, Shortcut)
        ' The update targets the selected group and the single selected macro.
        LoadMacros()
        DisplayMacros()

    End Sub

    Private Sub RemoveKeyboardShortcutToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RemoveKeyboardShortcutToolStripMenuItem.Click
        ' Only the first selected macro loses its shortcut, even when several are selected. An
        ' empty string is passed as the new code.
        If lvwMacroGroups.SelectedItems.Count = 0 Or lvwMacros.SelectedItems.Count = 0 Then Exit Sub
        UpdateMacro(lvwMacroGroups.SelectedItems(0).Text, lvwMacros.SelectedItems(0).Text, "")
        LoadMacros()
        DisplayMacros()
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        Me.Close()
    End Sub

    Private Sub AddShortcutCodeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AddShortcutCodeToolStripMenuItem.Click
        AddMacroGroupShortcut()
    End Sub

    ''' <summary>
    ''' Unlike macro shortcuts, group codes must be unique across every group, and there is no
    ''' re-prompt: a clash ends the attempt. The empty macro-name argument to UpdateMacro is the
    ''' same form used for group shortcuts by the remove handler and by import.
    ''' </summary>
    Private Sub AddMacroGroupShortcut()
        'Add a shortcut to the macro group
        If lvwMacroGroups.SelectedItems.Count <> 1 Then Exit Sub

        Dim Shortcut As String
        Shortcut = Trim(UCase(InputBox("Enter the short cut code that you want to use for this Macro Group", "Keyboard shortcut for '" & lvwMacroGroups.SelectedItems(0).Text & "'")))
        If Shortcut.Length = 0 Then Exit Sub
        'Check this is unique
        For Each aMG As clsMacroGroup In colMacroGroups
            If aMG.Shortcut = Shortcut Then
                'This is already used
                MsgBox("You already have a macro group with that shortcut code ('" & aMG.Name & "')", MsgBoxStyle.Exclamation, "Cannot use that short cut")
                Exit Sub
            End If
        Next

        'Update the relevant record in DB
        UpdateMacro(lvwMacroGroups.SelectedItems(0).Text, "", Shortcut)

        LoadMacros()
        DisplayMacroGroups()
    End Sub

    ''' <summary>
    ''' Passes empty strings for both the macro name and the shortcut.
    ''' </summary>
    Private Sub RemoveShortcutCodeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RemoveShortcutCodeToolStripMenuItem.Click
        'Remove the shortcut from the macro group
        If lvwMacroGroups.SelectedItems.Count = 0 Then Exit Sub

        'Update the relevant record in DB
        UpdateMacro(lvwMacroGroups.SelectedItems(0).Text, "", "")

        LoadMacros()
        DisplayMacroGroups()
    End Sub

    Private Sub AddANewMacroGroupToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AddANewMacroGroupToolStripMenuItem.Click
        AddMacroGroup()
    End Sub

    ''' <summary>
    ''' The name is checked only for being non-blank after trimming. It is stored as typed, so
    ''' leading and trailing spaces are kept.
    ''' </summary>
    Private Sub AddMacroGroup()
        'Get a name for a new group
        Dim Group As String
        Group = InputBox("Enter a Name for your new Macro Group", "Add Macro Group")
        If Len(Trim(Group)) = 0 Then Exit Sub
        If colMacroGroups.Contains(Group) Then
            MsgBox("A Macro Group of that name already exists", MsgBoxStyle.Exclamation, "Cannot Add Group")
            Exit Sub
        End If
        'Add a macro group identified by a blank "List" entry.
        SaveMacro(Group, "", "", "", "", "", "", "", "", 0, 0, "", False)
        ' The group list is rebuilt, and the new group appears with no selection.
        LoadMacros()
        DisplayMacroGroups()
    End Sub

    ''' <summary>
    ''' The parent item does nothing when clicked; the actions come from the submenu items added in
    ''' mnuMacros_Opening.
    ''' </summary>
    Private Sub MoveToToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MoveToToolStripMenuItem.Click
    End Sub

    Private Sub DeleteMacroGroupToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DeleteMacroGroupToolStripMenuItem.Click
        DeleteAMacroGroup()
    End Sub

    Private Sub DeleteAMacroGroup()
        ' The confirmation comes before the Default check, so a request to delete Default is
        ' confirmed first and then refused.
        If lvwMacroGroups.SelectedItems.Count = 0 Then Exit Sub
        If MsgBox("Are you sure you want to DELETE macro group '" & lvwMacroGroups.SelectedItems(0).Text & "'", MsgBoxStyle.YesNoCancel + MsgBoxStyle.Question, "Confirm DELETE") <> MsgBoxResult.Yes Then Exit Sub
        ' Any exception from the delete or reload ends the method without a message.
        Try
            If lvwMacroGroups.SelectedItems(0).Text = "Default" Then
                MsgBox("You cannot delete the 'Default' macro group", MsgBoxStyle.Exclamation, "Delete Macro Group")
            Else
                DeleteMacroGroup(lvwMacroGroups.SelectedItems(0).Text)
                LoadMacros()
                DisplayMacroGroups()
                ' After the rebuild no group is selected, so the macro list is emptied to match.
                lvwMacros.Items.Clear()
            End If
        Catch
        End Try
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub mnuMacroGroups_Opening(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles mnuMacroGroups.Opening
        ' With no group selected, every group action is disabled.
        If lvwMacroGroups.SelectedItems.Count = 0 Then
            AddShortcutCodeToolStripMenuItem.Enabled = False
            RemoveShortcutCodeToolStripMenuItem.Enabled = False
            RenameThisMacroGroupToolStripMenuItem.Enabled = False
            DeleteMacroGroupToolStripMenuItem.Enabled = False
            ExportMacroGroupToolStripMenuItem.Enabled = False
        Else
            Try
                ' Exactly one of Add and Remove shortcut is enabled, depending on whether the
                ' selected group's shortcut column is empty. The Try covers a row that has no
                ' second column.
                If lvwMacroGroups.SelectedItems(0).SubItems(1).Text = "" Then
                    RemoveShortcutCodeToolStripMenuItem.Enabled = False
                    AddShortcutCodeToolStripMenuItem.Enabled = True
                Else
                    RemoveShortcutCodeToolStripMenuItem.Enabled = True
                    AddShortcutCodeToolStripMenuItem.Enabled = False
                End If
            Catch
            End Try
            RenameThisMacroGroupToolStripMenuItem.Enabled = True
            DeleteMacroGroupToolStripMenuItem.Enabled = True
            ExportMacroGroupToolStripMenuItem.Enabled = True
        End If
    End Sub

    Private Sub btnMGMenu_Click(sender As Object, e As EventArgs) Handles btnMGMenu.Click
        ' Opens the same menu as a right-click. mnuMacroGroups_Opening disables the items when no
        ' group is selected.
        mnuMacroGroups.Show(System.Windows.Forms.Cursor.Position.X, System.Windows.Forms.Cursor.Position.Y)
    End Sub

    Private Sub btnMenu_Click(sender As Object, e As EventArgs) Handles btnMenu.Click
        ' btnMenu is enabled only while a macro is selected, so this menu opens with a selection
        ' present.
        mnuMacros.Show(System.Windows.Forms.Cursor.Position.X, System.Windows.Forms.Cursor.Position.Y)
    End Sub

    ''' <summary>
    ''' AddMacroToExport is called once per macro with the same path, so the old file is deleted
    ''' first. There is no ID filter, so every entry of the group with a selected name is written. A
    ''' failure ends with an error message.
    ''' </summary>
    Private Sub ExportMacrosToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExportMacrosToolStripMenuItem.Click
        Dim lv As ListViewItem
        ' myPath is the starting folder for the save dialog.
        dlgExport.InitialDirectory = myPath
        If dlgExport.ShowDialog <> Windows.Forms.DialogResult.OK Then Exit Sub
        ' Deleting a file that does not exist raises no error in .NET, so a new path is fine here.
        File.Delete(dlgExport.FileName)
        Try
            For Each lv In lvwMacros.SelectedItems
                For Each m As clsMacro In colMacros
                    If m.Group = lvwMacroGroups.SelectedItems(0).Text And m.Name = lv.Text Then
                        AddMacroToExport(dlgExport.FileName, m)
                    End If
                Next
            Next
        Catch ex As Exception
            'Error in output
            MsgBox("Failed in Macro Export with error " & ex.Message)
            Exit Sub
        End Try
        MsgBox("Macro(s) exported successfully to:" & vbCrLf & dlgExport.FileName, MsgBoxStyle.Information, "Complete")
    End Sub

    ''' <summary>
    ''' Offers the group name as the default file name. Every colMacros entry in the group is
    ''' written, whatever its ID, to the same file, which is deleted first.
    ''' </summary>
    Private Sub ExportMacroGroupToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExportMacroGroupToolStripMenuItem.Click
        If lvwMacroGroups.SelectedItems.Count <> 1 Then Exit Sub
        dlgExport.InitialDirectory = myPath
        dlgExport.FileName = lvwMacroGroups.SelectedItems(0).Text
        If dlgExport.ShowDialog <> Windows.Forms.DialogResult.OK Then Exit Sub
        ' Errors from this delete or from the exports below are not caught in this handler.
        File.Delete(dlgExport.FileName)
        For Each m As clsMacro In colMacros
            If m.Group = lvwMacroGroups.SelectedItems(0).Text Then
                AddMacroToExport(dlgExport.FileName, m)
            End If
        Next
        MsgBox("Macro Group exported successfully to:" & vbCrLf & dlgExport.FileName, MsgBoxStyle.Information, "Complete")
    End Sub

    ''' <summary>
    ''' Each line is split on "|" and must have exactly 15 fields (UBound 14); any other line is
    ''' skipped. Field 0 is the group, 1 the group's shortcut, 2 the macro name, and 3 a flag that,
    ''' when equal to 1, deletes the existing macro first. Field 14 is passed as SaveMacro's third
    ''' argument, ahead of fields 4 to 13. Fields 10 and 11 go through CSng and field 13 through
    ''' CBool.
    ''' </summary>
    Private Sub ImportMacrosToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ImportMacrosToolStripMenuItem.Click
        If dlgImport.ShowDialog <> Windows.Forms.DialogResult.OK Then Exit Sub

        ' The form is disabled with a wait cursor during the import. Both the success path and the
        ' Catch path restore them.
        Me.Enabled = False
        Me.Cursor = Cursors.WaitCursor

        Dim mySR As StreamReader = Nothing
        Try
            mySR = New StreamReader(dlgImport.FileName)

            Dim Instr As String
            Dim Members() As String

            Do Until mySR.EndOfStream
                Instr = mySR.ReadLine()
                Members = Split(Instr, "|")
                If UBound(Members) <> 14 Then
                    'Ignore this data
                    Continue Do
                End If

                'If this is over-writing a macro with the same name as one that is already there we delete it first
                If Members(3) = 1 Then
                    DeleteMacro(Members(0), Members(2))
                End If
                ' A value that CSng or CBool cannot convert throws, which ends the import at that
                ' line. Lines already saved stay saved.
                SaveMacro(Members(0), Members(2), Members(14), Members(4), Members(5), Members(6), Members(7), Members(8), Members(9), CSng(Members(10)), CSng(Members(11)), Members(12), CBool(Members(13)))

                'Now the group is the "Shortcut" for the group - if that group already exists for the user then blank the Shortcut
                For Each mg As clsMacroGroup In colMacroGroups
                    ' An imported group shortcut is dropped if any listed group already uses it.
                    ' For example, if a group already has "AB", an incoming "AB" becomes empty and
                    ' the group shortcut is not updated.
                    If mg.Shortcut = Members(1) Then Members(1) = ""
                Next
                If Members(1).Length > 0 Then
                    UpdateMacro(Members(0), "", Members(1))
                End If
            Loop
            mySR.Close()
            mySR = Nothing
            Me.Enabled = True
            Me.Cursor = Cursors.Arrow
            MsgBox("Macro(s) successfully imported", MsgBoxStyle.Information, "Complete")
        Catch ex As Exception
            Me.Enabled = True
            Me.Cursor = Cursors.Arrow
            If mySR IsNot Nothing Then mySR.Close()
            MsgBox("Failed in Macro Import with error " & ex.Message)
        End Try
        ' Runs after both success and failure, so the lists show whatever was saved before an
        ' error.
        LoadMacros()
        DisplayMacroGroups()
    End Sub

    Private Sub ShowItemsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ShowItemsToolStripMenuItem.Click
        Dim x As Integer = 0
        Dim aMacro As clsMacro
        Dim tblRows As Integer
        ' Opens the detail form modally with its edit panel visible, passing the selected group,
        ' the macro name and the macro's shortcut column. Nothing is reloaded after it closes.
        Dim aFrm As New frmMacroDetail
        aFrm.pnlEdit.Visible = True
        aFrm.MacroGroup = lvwMacroGroups.SelectedItems(0).Text
        aFrm.MacroName = lvwMacros.SelectedItems(0).Text
        aFrm.ShortCut = lvwMacros.SelectedItems(0).SubItems(1).Text

        aFrm.ShowDialog()

    End Sub

    Private Sub RenameThisMacroGroupToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RenameThisMacroGroupToolStripMenuItem.Click
        If lvwMacroGroups.SelectedItems.Count = 0 Then Exit Sub
        ' The InputBox is pre-filled with the current name.
        Dim NewName As String = InputBox("Enter a new Name for this Macro Group", "Rename '" & lvwMacroGroups.SelectedItems(0).Text & "'", lvwMacroGroups.SelectedItems(0).Text)
        If Len(Trim(NewName)) = 0 Then Exit Sub
        If colMacroGroups.Contains(NewName) Then
            MsgBox("A Macro Group of that name already exists", MsgBoxStyle.Exclamation, "Cannot Rename")
            Exit Sub
        End If
        ' The existing-name check uses colMacroGroups.Contains, which is the same test used when
        ' adding a group.
        RenameMacroGroup(lvwMacroGroups.SelectedItems(0).Text, NewName)
        LoadMacros()
        ' DisplayMacroGroups leaves no group selected, so the DisplayMacros call that follows
        ' finds no selection and leaves the macro list and label empty.
        DisplayMacroGroups()
        DisplayMacros()
    End Sub

    Private Sub mnuMacros_Opening(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles mnuMacros.Opening
        ' Any exception, such as from reading SelectedItems(0) with no group selected, ends the
        ' setup quietly and keeps the enabled states set so far.
        Try
            ' Items that need exactly one macro start disabled. The block below turns them back on
            ' only for a single selection.
            ShowItemsToolStripMenuItem.Enabled = False
            RenameThisMacroToolStripMenuItem.Enabled = False
            AddKeyboardShortcutToolStripMenuItem.Enabled = False
            RemoveKeyboardShortcutToolStripMenuItem.Enabled = False
            ExportMacrosToolStripMenuItem.Enabled = False
            If lvwMacros.SelectedItems.Count = 0 Then
                AddKeyboardShortcutToolStripMenuItem.Enabled = False
                RemoveKeyboardShortcutToolStripMenuItem.Enabled = False
                MoveToToolStripMenuItem.Enabled = False
                CopyToToolStripMenuItem.Enabled = False
                DeleteMacrosToolStripMenuItem.Enabled = False
                ExportMacrosToolStripMenuItem.Enabled = False
            Else
                AddKeyboardShortcutToolStripMenuItem.Enabled = True
                RemoveKeyboardShortcutToolStripMenuItem.Enabled = True
                MoveToToolStripMenuItem.Enabled = True
                CopyToToolStripMenuItem.Enabled = True
                DeleteMacrosToolStripMenuItem.Enabled = True
                ExportMacrosToolStripMenuItem.Enabled = True

                ' The submenus are rebuilt every time the menu opens. QuickButtons and the current
                ' group are left out, and only Move To gets the extra "Start a New Group" item.
                MoveToToolStripMenuItem.DropDownItems.Clear()
                CopyToToolStripMenuItem.DropDownItems.Clear()
                'Add a submenu with all the groups not including QuickButtons
                For Each aMacroGroup As clsMacroGroup In colMacroGroups
                    If aMacroGroup.Name = "QuickButtons" Then Continue For
                    'Don't put the current group in the Move To list
                    If aMacroGroup.Name = lvwMacroGroups.SelectedItems(0).Text Then Continue For
                    MoveToToolStripMenuItem.DropDownItems.Add(aMacroGroup.Name, MoveToToolStripMenuItem.Image, AddressOf MoveMacroToNewGroup)
                    CopyToToolStripMenuItem.DropDownItems.Add(aMacroGroup.Name, CopyToToolStripMenuItem.Image, AddressOf CopyMacroToNewGroup)
                Next
                'Add a way to add a new group
                MoveToToolStripMenuItem.DropDownItems.Add("Start a New Group", MoveToToolStripMenuItem.Image, AddressOf MoveMacroToNewGroup)
            End If
            If lvwMacros.SelectedItems.Count = 1 Then
                'We can rename this macro
                ShowItemsToolStripMenuItem.Enabled = True
                RenameThisMacroToolStripMenuItem.Enabled = True

                AddKeyboardShortcutToolStripMenuItem.Enabled = True
                ' The Add item's caption switches between "Replace Shortcut code" and "Add
                ' Shortcut code", depending on whether the macro already has a code.
                If lvwMacros.SelectedItems(0).SubItems(1).Text.Length > 0 Then
                    RemoveKeyboardShortcutToolStripMenuItem.Enabled = True
                    AddKeyboardShortcutToolStripMenuItem.Text = "Replace Shortcut code"
                Else
                    AddKeyboardShortcutToolStripMenuItem.Text = "Add Shortcut code"
                End If
            End If
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' The new name is compared, ignoring case and surrounding spaces, against every ID 1 macro in
    ''' the selected group, including the macro being renamed. So renaming "Greeting" to "greeting "
    ''' is refused, and so is keeping the same name.
    ''' </summary>
    Private Sub RenameThisMacroToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RenameThisMacroToolStripMenuItem.Click
        Dim NewName As String = InputBox("Enter a new Name for this Macro", "Rename '" & lvwMacros.SelectedItems(0).Text & "'", lvwMacros.SelectedItems(0).Text)
        If Len(Trim(NewName)) = 0 Then Exit Sub
        Dim FoundOne As Boolean = False
        'Check to see the name is different to any in this group for this user.
        For Each aM As clsMacro In colMacros
            If aM.ID = 1 And aM.Group = lvwMacroGroups.SelectedItems(0).Text Then
                If UCase(Trim(aM.Name)) = UCase(Trim(NewName)) Then
                    MsgBox("A Macro with that name already exists in this group", MsgBoxStyle.Exclamation, "Cannot Rename")
                    Exit Sub
                End If
            End If
        Next
        'Not there already - so rename
        RenameMacro(lvwMacroGroups.SelectedItems(0).Text, lvwMacros.SelectedItems(0).Text, NewName)
        LoadMacros()
        DisplayMacros()
    End Sub
End Class
