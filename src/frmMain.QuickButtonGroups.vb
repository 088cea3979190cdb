' Manages the main form's quick button groups: deleting, renaming and adding groups, assigning
' groups to the ten group buttons, saving highlighted tasks as a quick button macro, pasting tasks
' chosen from previous estimates, and exporting chosen groups to a text file. Group data is read
' from colMacroQuickKeys and changed by building a new clsMacroQuickKey and passing the old and
' new entries to SaveMacroQuickKey, after which DisplayMacroQuickKeys redraws the strip. The
' right-click handler stores the clicked group button's number in QuickMacroGroupButton, and
' ClearGroupButton and SetCategoryButton read it when a menu item is later clicked. Quick button
' macros live in the "QuickButtons" macro group under names of the form Category~Group~n.
Imports System.IO
Imports System.IO.Path
Imports VB = Microsoft.VisualBasic
Imports System.Data.OleDb
Imports iScopeDLL
Imports System.Collections.ObjectModel

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    Private Sub DeleteGroupToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteGroupToolStripMenuItem.Click
        ' The guard counts entries in colMacroQuickKeys, and only exactly one entry blocks the
        ' delete.
        If colMacroQuickKeys.Count = 1 Then
            MsgBox("Sorry but you must have at least one Group", MsgBoxStyle.Exclamation, "Delete Macro Quick Key Group")
            Exit Sub
        End If
        ' Any answer other than Yes, including No and Cancel, leaves everything untouched.
        If MsgBox("This will delete your '" & cboMacroHotKeys.SelectedItem & "' group and all its macro quick buttons" & vbCrLf & "Continue?", MsgBoxStyle.YesNoCancel + MsgBoxStyle.Question, "Confirm Delete") <> MsgBoxResult.Yes Then
            Exit Sub
        End If
        For i = 1 To 10
            ' Quick button macros are named "Category~Group~n", with an empty category part when no
            ' category is selected. For example, button 3 of group "Tiles" in category "Kitchen" is
            ' "Kitchen~Tiles~3". The loop covers the ten quick buttons of the group.
            Dim Macro As String = cboMacroHotKeysCategory.SelectedItem & "~" & cboMacroHotKeys.SelectedItem & "~" & i
            DeleteMacro("QuickButtons", Macro)
        Next
        ' The group's quick key entries are removed only after its ten macros, and the strip is
        ' then redrawn so the deleted group no longer shows.
        DeleteMacroQuickKey(cboMacroHotKeysCategory.SelectedItem, cboMacroHotKeys.SelectedItem, 0)
        DisplayMacroQuickKeys()
    End Sub

    ''' <summary>
    ''' Shared by all ten group buttons and acting only on a right click. Each button's Tag holds
    ''' its number, which is kept in QuickMacroGroupButton for the menu handlers. The menu is
    ''' rebuilt on every click, and any error is swallowed, so no menu appears.
    ''' </summary>
    Private Sub btnMacroQuickKeyGroup1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnMacroQuickKeyGroup1.MouseDown, btnMacroQuickKeyGroup2.MouseDown, btnMacroQuickKeyGroup3.MouseDown, _
        btnMacroQuickKeyGroup4.MouseDown, btnMacroQuickKeyGroup5.MouseDown, btnMacroQuickKeyGroup6.MouseDown, _
        btnMacroQuickKeyGroup7.MouseDown, btnMacroQuickKeyGroup8.MouseDown, btnMacroQuickKeyGroup9.MouseDown, btnMacroQuickKeyGroup10.MouseDown

        Try
            If e.Button = Windows.Forms.MouseButtons.Right Then
                QuickMacroGroupButton = sender.tag
                mnuMacroQuickKeyGroups.Items.Clear()
                ' The clear item is always at index 0, which is why the handler is attached to
                ' Items(0).
                mnuMacroQuickKeyGroups.Items.Add("Clear this Group button")
                AddHandler mnuMacroQuickKeyGroups.Items(0).Click, AddressOf ClearGroupButton

                For Each QK As clsMacroQuickKey In colMacroQuickKeys
                    If QK.Category = cboMacroHotKeysCategory.Text Then
                        ' Several entries can share one group name (one per quick button, as
                        ' AddTasksToMacroQuickButton saves them), so the text check lists each
                        ' group of the category once.
                        If Not ItemExistsInMenu(mnuMacroQuickKeyGroups, QK.Group) Then
                            mnuMacroQuickKeyGroups.Items.Add(QK.Group)
                            ' The item just added is the last one, so Count - 1 addresses it.
                            AddHandler mnuMacroQuickKeyGroups.Items(mnuMacroQuickKeyGroups.Items.Count - 1).Click, AddressOf SetCategoryButton
                        End If
                    End If
                Next
                mnuMacroQuickKeyGroups.Show(Cursor.Position.X, Cursor.Position.Y)
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Linear scan by exact item text. It returns False for an empty menu and stops at the first
    ''' match.
    ''' </summary>
    Private Function ItemExistsInMenu(ByVal Menu As ContextMenuStrip, ByVal Text As String)
        ItemExistsInMenu = False
        For Each MI As ToolStripItem In Menu.Items
            If MI.Text = Text Then
                ItemExistsInMenu = True
                Exit Function
            End If
        Next
    End Function

    ''' <summary>
    ''' Unassigns the right-clicked group button by setting GroupButton to 0 on the first entry of
    ''' the current category that holds that button number. The Exit For means only that first match
    ''' is changed.
    ''' </summary>
    Private Sub ClearGroupButton()
        Try
            For Each QK As clsMacroQuickKey In colMacroQuickKeys
                If QK.Category = cboMacroHotKeysCategory.Text And QK.GroupButton = QuickMacroGroupButton Then
                    Dim NewQK As New clsMacroQuickKey
                    NewQK = QK
                    NewQK.GroupButton = 0
                    SaveMacroQuickKey(QK, NewQK)
                    Exit For
                End If
            Next
            DisplayMacroQuickKeys()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub MoveQKGroup(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            ' The destination comes from the text of the clicked sender, while the group and
            ' category are taken from the current combo selections.
            MoveQuickKeyGroup(cboMacroHotKeys.Text, cboMacroHotKeysCategory.Text, sender.text)
            DisplayMacroQuickKeys()
        Catch ex As Exception
        End Try
    End Sub
    Private Sub CopyQKGroup(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            CopyQuickKeyGroup(cboMacroHotKeys.Text, cboMacroHotKeysCategory.Text, sender.text)
            DisplayMacroQuickKeys()
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' The clicked menu item's text is a group name. The first entry of that group in the current
    ''' category receives the stored group button number.
    ''' </summary>
    Private Sub SetCategoryButton(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            For Each QK As clsMacroQuickKey In colMacroQuickKeys
                If QK.Category = cboMacroHotKeysCategory.Text And QK.Group = sender.text Then
                    Dim NewQK As New clsMacroQuickKey
                    NewQK = QK
                    NewQK.GroupButton = QuickMacroGroupButton
                    SaveMacroQuickKey(QK, NewQK)
                    Exit For
                End If
            Next
            DisplayMacroQuickKeys()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub btnMacroQuickKeyGroup1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnMacroQuickKeyGroup1.Click, btnMacroQuickKeyGroup2.Click, btnMacroQuickKeyGroup3.Click, btnMacroQuickKeyGroup4.Click _
        , btnMacroQuickKeyGroup5.Click, btnMacroQuickKeyGroup6.Click, btnMacroQuickKeyGroup7.Click, btnMacroQuickKeyGroup8.Click, btnMacroQuickKeyGroup9.Click, btnMacroQuickKeyGroup10.Click
        Try
            ' A group button's caption is the group name, so clicking it selects that group in the
            ' combo.
            cboMacroHotKeys.SelectedItem = sender.text
        Catch ex As Exception
        End Try
    End Sub

    Private Sub RenameCategoryToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RenameCategoryToolStripMenuItem.Click
        Try
            ' The current group name is offered as the default. Cancel, or input that is blank
            ' after trimming, exits with nothing changed.
            Dim Inp As String = InputBox("Enter a new name for your button Group", "Rename Macro Quick Button Group", cboMacroHotKeys.SelectedItem)
            If Trim(Inp).Length = 0 Then Exit Sub
            ' The input is passed untrimmed, so surrounding spaces become part of the new name.
            RenameMacroQuickKeyGroup(cboMacroHotKeysCategory.SelectedItem, cboMacroHotKeys.SelectedItem, Inp)
            DisplayMacroQuickKeys()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub AddCategoryToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddCategoryToolStripMenuItem.Click
        Try
            Dim Inp As String = InputBox("Enter a name for your new button Group", "Add Macro Quick Button Group", "", -1, -1)
            If Trim(Inp).Length = 0 Then Exit Sub
            ' colMQK stays freshly constructed and is passed as the old value, so the save gets no
            ' existing entry to replace.
            Dim colMQK As New clsMacroQuickKey
            Dim NewQK As New clsMacroQuickKey
            NewQK.Category = cboMacroHotKeysCategory.Text
            NewQK.Group = Inp

            SaveMacroQuickKey(colMQK, NewQK)
            ' Called after the save with the current category.
            DeleteBlankQuickKeyCategory(cboMacroHotKeysCategory.Text)
            DisplayMacroQuickKeys()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub btnShowPrevEstimates_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShowPrevEstimates.Click
        ShowPreviousEstimates()
    End Sub

    ''' <summary>
    ''' The root node and the current selection are captured before the dialog because a project
    ''' reload may change the tree. Rows that carry no Tag are rebuilt as a clsTask from sub-items 3
    ''' to 9. Non-numeric cost text makes CSng throw, and the outer Catch then silently skips the
    ''' paste.
    ''' </summary>
    Private Sub ShowPreviousEstimates()
        Try
            Dim Room As ARMSoft.FlexibleTreeView.Nodes.Node
            Room = ftvwProject.Nodes.Item(0)
            Dim lastroom As ARMSoft.FlexibleTreeView.Nodes.Node
            lastroom = ftvwProject.SelectedNode

            Dim oForm As New frmMyEstimates
            oForm.SingleItemSearch = False
            oForm.ShowDialog()
            If oForm.DialogResult = Windows.Forms.DialogResult.OK Then
                ' colCopyTasks is cleared first so that PasteTasks gets only this cart's tasks.
                colCopyTasks.Clear()
                For Each item As ListViewItem In oForm.lvwCart.Items
                    Dim Task As clsTask
                    If item.Tag Is Nothing Then
                        Task = New clsTask With {.Section = item.SubItems(3).Text, .Code = item.SubItems(4).Text, _
                                                 .Definition = item.SubItems(5).Text, .Quantifier = item.SubItems(6).Text, _
                                                 .UserMaterialCostPer = CSng(item.SubItems(7).Text), _
                                                 .UserLaborCostPer = CSng(item.SubItems(8).Text), _
                                                 .Measure = item.SubItems(9).Text}
                    Else
                        Task = item.Tag
                    End If

                    colCopyTasks.Add(Task)
                Next

                ' The tasks are pasted into myRoom.
                PasteTasks(myRoom)
            End If
            If oForm.RefreshTasks Then
                myProject.Load(True, False)
                ' Selecting the root first makes the second assignment a change of selection,
                ' unless lastroom is the root itself.
                ftvwProject.SelectedNode = Room
                ftvwProject.SelectedNode = lastroom
            End If
            oForm.Dispose()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub pnlCalc_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pnlCalc.Paint
    End Sub

    ''' <summary>
    ''' Adding tasks is enabled only while tasks are selected. Rename is disabled for MacroHotKey 1
    ''' to 5 when that button's Tag is empty, and any other MacroHotKey value leaves it enabled.
    ''' </summary>
    Private Sub mnuMacroQuickKeys_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles mnuMacroQuickKeys.Opening
        If lvwTasks.SelectedItems.Count > 0 Then
            AddTheHighlightedTasksToThisButtonToolStripMenuItem.Enabled = True
        Else
            AddTheHighlightedTasksToThisButtonToolStripMenuItem.Enabled = False
        End If
        RenameThisButtonToolStripMenuItem.Enabled = True
        Select Case MacroHotKey
            Case 1
                If btnMacroQuickKey1.Tag = "" Then
                    RenameThisButtonToolStripMenuItem.Enabled = False
                End If
            Case 2
                If btnMacroQuickKey2.Tag = "" Then
                    RenameThisButtonToolStripMenuItem.Enabled = False
                End If
            Case 3
                If btnMacroQuickKey3.Tag = "" Then
                    RenameThisButtonToolStripMenuItem.Enabled = False
                End If
            Case 4
                If btnMacroQuickKey4.Tag = "" Then
                    RenameThisButtonToolStripMenuItem.Enabled = False
                End If
            Case 5
                If btnMacroQuickKey5.Tag = "" Then
                    RenameThisButtonToolStripMenuItem.Enabled = False
                End If
        End Select
    End Sub

    Private Sub AddTheHighlightedTasksToThisButtonToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddTheHighlightedTasksToThisButtonToolStripMenuItem.Click
        AddTasksToMacroQuickButton(cboMacroHotKeysCategory.Text, cboMacroHotKeys.Text, MacroHotKey)
    End Sub

    Private Sub AddToMacroQuickButtonToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddToMacroQuickButtonToolStripMenuItem.Click
        ' Blank category and group with button 0 mean that no argument overrides the dialog's
        ' defaults.
        AddTasksToMacroQuickButton("", "", 0)
    End Sub

    ''' <summary>
    ''' The dialog is prefilled from the current combos when its lists have items, then overridden
    ''' by any non-empty arguments. Button is 1-based, so Button 3 selects index 2. On OK it
    ''' rewrites one macro, saving one row per selected task, then updates or creates the matching
    ''' quick key entries.
    ''' </summary>
    Private Sub AddTasksToMacroQuickButton(ByVal Category As String, ByVal Group As String, ByVal Button As Integer)


        ' Remembered so the same group can be reselected after the strip is redrawn.
        Dim CurrentMacroQK As String = cboMacroHotKeys.Text

        Dim oFrm As New frmAddTasksToMacroButton
        oFrm.PopulateCombo()
        oFrm.ButtonCombo()
        If oFrm.cboCategory.Items.Count > 0 Then
            oFrm.cboCategory.Text = cboMacroHotKeysCategory.Text
        End If
        If oFrm.cboGroup.Items.Count > 0 Then
            oFrm.cboGroup.Text = cboMacroHotKeys.Text
        End If
        If Category.Length > 0 Then
            oFrm.cboCategory.Text = Category
        End If
        If Group.Length > 0 Then
            oFrm.cboGroup.Text = Group
        End If
        If Button > 0 Then
            oFrm.cboButton.SelectedIndex = Button - 1
        End If

        If oFrm.ShowDialog = Windows.Forms.DialogResult.Cancel Then
            oFrm.Dispose()
            Exit Sub
        End If

        Try
            Dim NotesFlag As Boolean
            ' Addition binds tighter than &, so the index is incremented before joining. Category
            ' "Kitchen", group "Tiles" and index 2 give "Kitchen~Tiles~3".
            Dim strMacroName As String = oFrm.cboCategory.Text & "~" & oFrm.cboGroup.Text & "~" & oFrm.cboButton.SelectedIndex + 1

            'Delete any macro with the same name to clear out Hotkeys that may be different
            DeleteMacro("QuickButtons", strMacroName)

            Dim fMatQty, fLabQty As Single
            Dim stringparts() As String

            For Each item As ListViewItem In lvwTasks.SelectedItems
                fMatQty = 0
                fLabQty = 0

                ' The MatUnit and LabUnit tags are "|"-separated strings, and the second field is
                ' parsed as the quantity. With a tag such as "x|2.5" the quantity is 2.5. A tag
                ' with no "|" makes index 1 out of range, and the outer Catch then ends the loop
                ' with earlier tasks already saved.
                stringparts = Split(item.SubItems("MatUnit").Tag, "|")
                fMatQty = CSng(stringparts(1))
                stringparts = Split(item.SubItems("LabUnit").Tag, "|")
                fLabQty = CSng(stringparts(1))
                ' NotesFlag records only whether the Notes sub-item carries a Tag. The notes text
                ' itself is passed separately.
                If item.SubItems("Notes").Tag Is Nothing Then
                    NotesFlag = False
                Else
                    NotesFlag = True
                End If

                SaveMacro("QuickButtons", strMacroName, "", item.SubItems("Sec").Text, item.SubItems("Code").Text, item.SubItems("Pr").Text, item.SubItems("Desc").Text, item.SubItems("Quant").Text, item.SubItems("UOM").Text, fMatQty, fLabQty, item.SubItems("Notes").Text, NotesFlag)
            Next

            LoadMacros()

            Dim isMacroGroup As Boolean = False
            ' The loop has no Exit For, so every entry matching category, group and button is
            ' updated. Each keeps its own GroupButton while taking the new caption and macro name.
            For Each mqk As clsMacroQuickKey In colMacroQuickKeys
                If mqk.Category = oFrm.cboCategory.Text And _
                    mqk.Group = oFrm.cboGroup.Text And _
                    mqk.QuickButton = oFrm.cboButton.SelectedIndex + 1 Then

                    Dim OurMQK As New clsMacroQuickKey
                    OurMQK.Category = mqk.Category
                    OurMQK.Group = oFrm.cboGroup.Text
                    OurMQK.GroupButton = mqk.GroupButton
                    OurMQK.QuickButton = oFrm.cboButton.SelectedIndex + 1
                    OurMQK.QuickButtonText = oFrm.txtButtonText.Text
                    OurMQK.MacroGroup = "QuickButtons"
                    OurMQK.MacroName = strMacroName
                    SaveMacroQuickKey(mqk, OurMQK)
                    isMacroGroup = True
                End If
            Next

            ' With no matching entry a new one is created. Its group button is found from the
            ' captions on the strip, and it stays 0 when the group is not shown on any button.
            If isMacroGroup = False Then
                Dim MQK As New clsMacroQuickKey
                Dim OurMQK As New clsMacroQuickKey
                OurMQK.Category = oFrm.cboCategory.Text
                OurMQK.Group = oFrm.cboGroup.Text
                OurMQK.GroupButton = GetQuickKeysGroupButton(oFrm.cboGroup.Text)
                OurMQK.QuickButton = oFrm.cboButton.SelectedIndex + 1
                OurMQK.QuickButtonText = oFrm.txtButtonText.Text
                OurMQK.MacroGroup = "QuickButtons"
                OurMQK.MacroName = strMacroName
                SaveMacroQuickKey(MQK, OurMQK)
            End If
            ' Called with the saved category and group once the button entry exists.
            DeleteBlankQuickKeyGroup(oFrm.cboCategory.Text, oFrm.cboGroup.Text)
            oFrm.Dispose()
            DisplayMacroQuickKeys()
            ' Restores the group that was selected on entry, because redrawing may change the
            ' selection.
            cboMacroHotKeys.SelectedItem = CurrentMacroQK

        Catch
        Finally
            ' Runs on every path past the Cancel check, including after an error. It is a second
            ' Dispose after the normal path, which IDisposable allows.
            oFrm.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Returns the number of the first group button, 1 to 10, whose caption equals Text, or 0 when
    ''' none does. A group shown on the fourth button gives 4.
    ''' </summary>
    Private Function GetQuickKeysGroupButton(ByVal Text As String) As Integer
        Dim Result As Integer = 0
        If btnMacroQuickKeyGroup1.Text = Text Then Return 1
        If btnMacroQuickKeyGroup2.Text = Text Then Return 2
        If btnMacroQuickKeyGroup3.Text = Text Then Return 3
        If btnMacroQuickKeyGroup4.Text = Text Then Return 4
        If btnMacroQuickKeyGroup5.Text = Text Then Return 5
        If btnMacroQuickKeyGroup6.Text = Text Then Return 6
        If btnMacroQuickKeyGroup7.Text = Text Then Return 7
        If btnMacroQuickKeyGroup8.Text = Text Then Return 8
        If btnMacroQuickKeyGroup9.Text = Text Then Return 9
        If btnMacroQuickKeyGroup10.Text = Text Then Return 10
        Return Result
    End Function

    Private Sub RegularMacrosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RegularMacrosToolStripMenuItem.Click
        Dim f As New frmMacros
        f.ShowDialog()
        f.Dispose()
    End Sub

    Private Sub QuickButtonMacrosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportQuickButtonMacrosToolStripMenuItem.Click
        Dim f As New frmExportMacroQuickButton
        If f.ShowDialog <> Windows.Forms.DialogResult.OK Then
            f.Dispose()
            Exit Sub
        End If
        Dim BG As Collection
        BG = New Collection
        ' Each checked item is both the value and the key, so the export can test membership with
        ' Contains. Collection keys in Microsoft.VisualBasic compare without regard to case.
        For i As Integer = 0 To f.lstButtonGroups.CheckedItems.Count - 1
            BG.Add(f.lstButtonGroups.CheckedItems(i), f.lstButtonGroups.CheckedItems(i))
        Next
        ' The dialog is disposed before the export, so only the checked names are carried over.
        f.Dispose()

        ExportQuickButtonMacros(BG)
    End Sub

    ''' <summary>
    ''' The target file is deleted first because every line is appended. An entry is exported when
    ''' the collection holds its group name or "Category - Group". Its line is followed by every
    ''' macro in colMacros with the same macro group and name. An error shows its message and stops,
    ''' leaving the lines already written in the file.
    ''' </summary>
    Private Sub ExportQuickButtonMacros(ByVal colQBExport As Collection)
        dlgExport.InitialDirectory = myPath
        dlgExport.FileName = "QuickButtons"
        If dlgExport.ShowDialog <> Windows.Forms.DialogResult.OK Then Exit Sub
        ' File.Delete does nothing when the file is missing. It sits outside the Try, so its own
        ' errors are not reported by this method.
        File.Delete(dlgExport.FileName)
        Try
            For Each Qk As clsMacroQuickKey In colMacroQuickKeys
                If colQBExport.Contains(Qk.Group) Or colQBExport.Contains(Qk.Category & " - " & Qk.Group) Then
                    AddQuickButtonToExport(dlgExport.FileName, Qk)
                    For Each Mcr As clsMacro In colMacros
                        If Mcr.Group = Qk.MacroGroup AndAlso Mcr.Name = Qk.MacroName Then
                            AddMacroToExport(dlgExport.FileName, Mcr)
                        End If
                    Next
                End If
            Next
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Export")
            Exit Sub
        End Try
        MsgBox("Quick Buttons exported successfully to:" & vbCrLf & dlgExport.FileName, MsgBoxStyle.Information, "Complete")
    End Sub

    Private Sub AddQuickButtonToExport(ByVal ExportPath As String, ByVal QK As clsMacroQuickKey)

        Dim stringers As String = ""
        ' Seven "^"-separated fields in a fixed order. For example,
        ' "Kitchen^Tiles^2^Grout^3^QuickButtons^Kitchen~Tiles~3" is category, group, group button,
        ' caption, quick button, macro group and macro name.
        stringers = QK.Category & "^" & QK.Group & "^" & QK.GroupButton & "^" & QK.QuickButtonText & "^" & QK.QuickButton & "^" & QK.MacroGroup & "^" & QK.MacroName
        Try
            File.AppendAllText(ExportPath, stringers & vbCrLf)
        Catch ex As Exception
            ' Rethrown so that ExportQuickButtonMacros's Catch reports the error and stops the
            ' export.
            Throw

        End Try
    End Sub

End Class
