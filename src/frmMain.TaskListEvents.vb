' Handles the main form's task list and openings list. Column width changes go to preferences and
' to the colTaskWidths cache. A drag from the task list is followed by BuildTasksCollection,
' DisplayTasks and marking myRoom dirty, in that order. A right click sets the state of each
' context menu item from the selection and from myProject's rates. A double-clicked row is loaded
' into the edit controls, with myTask and EditItem set. Opening changes in myRoom are repeated as
' mirror openings in the room or offset named by OpensTo, and are followed by DisplayResults.
Imports System.Data.OleDb
Imports System.Threading
Imports ARMSoft.FlexibleTreeView

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Looks up Code in colQuantifiers, splits the stored text on " | " and returns the trimmed
    ''' second field, so a stored "A | Linear feet" gives "Linear feet". A missing key or a value
    ''' with fewer than two fields raises inside the Try, and the result stays "".
    ''' </summary>
    Public Function QuantifierDescription(ByVal Code As String) As String
        Dim strCodeArray() As String
        QuantifierDescription = ""
        Try
            strCodeArray = Split(colQuantifiers.Item(Code), " | ")
            QuantifierDescription = Trim(strCodeArray(1))
        Catch
        End Try
    End Function

    ''' <summary>
    ''' Saves a resized task column's width under the preference "TW" plus the column name and in
    ''' the colTaskWidths cache. The save happens only when the new width differs from the cached
    ''' one.
    ''' </summary>
    Private Sub lvwTasks_ColumnWidthChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnWidthChangedEventArgs) Handles lvwTasks.ColumnWidthChanged
        Dim strName As String

        strName = lvwTasks.Columns(e.ColumnIndex).Name

        ' The OP and Tax widths are never stored.
        If strName = "OP" Or strName = "Tax" Then Exit Sub  'Size is fixed.

        ' With the depreciation model off, the ACV and depreciation columns are kept hidden. The
        ' three total columns store their widths under the RCV keys, so resizing "Total" to 80
        ' saves "TWTotRCV" = 80.
        If myPreferences.DepreciationModel = 0 Then
            Select Case strName
                Case "Dp", "LabACV", "MatACV", "TotACV"     'Off
                    ' Setting Width raises this event again. On that pass the width is 0, so the
                    ' handler only exits.
                    If lvwTasks.Columns(e.ColumnIndex).Width > 0 Then
                        lvwTasks.Columns(e.ColumnIndex).Width = 0
                    End If
                    Exit Sub
                Case "Mat Ttl"  'Off
                    strName = "MatRCV"
                Case "Lab Ttl"  'Off
                    strName = "LabRCV"
                Case "Total"    'Off
                    strName = "TotRCV"
            End Select
        End If

        If lvwTasks.Columns(e.ColumnIndex).Width <> colTaskWidths.Item(strName) Then
            SavePreference("TW" & strName, lvwTasks.Columns(e.ColumnIndex).Width, False)
            ' A Collection entry can't be replaced in place, so it is removed and re-added under
            ' the same key; errors are ignored.
            Try 'Update.
                colTaskWidths.Remove(strName)
                colTaskWidths.Add(lvwTasks.Columns(e.ColumnIndex).Width, strName)
            Catch ex As Exception
            End Try
        End If

    End Sub

    'DRAG & DROP
    Private Sub lvwTasks_ItemDrag(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemDragEventArgs) Handles lvwTasks.ItemDrag
        ' Holding Ctrl when the drag starts means no drag.
        If (Control.ModifierKeys And Keys.Control) = Keys.Control Then Return
        Dim glist = DirectCast(sender, gListViewControl.gListView)
        ' DoDragDrop inside the helper blocks until the drop ends. Only then is the tasks
        ' collection rebuilt from the list and redisplayed, and the room marked dirty.
        Call Me.gListView_DragHelper(glist)

        Call BuildTasksCollection()
        Call DisplayTasks()
        myRoom.MarkAsDirty()
    End Sub

    ''' <summary>
    ''' Builds the drag cursor text from the selected rows' first-column text, one per line, and
    ''' records the list in Source. It then starts the drag. One selected row is passed as a single
    ''' ListViewItem; several are passed as the whole SelectedItems collection, so a drop target may
    ''' get either type.
    ''' </summary>
    Public Sub gListView_DragHelper(ByVal glist As gListViewControl.gListView, Optional ByVal allowedEffect As DragDropEffects = DragDropEffects.Copy Or DragDropEffects.Move)
        Dim vItems As New ArrayList

        For Each Item As ListViewItem In glist.SelectedItems
            vItems.Add(Item.Text)
        Next

        If glist.gCurrCursor IsNot Nothing Then
            glist.gCurrCursor.gText = Join(vItems.ToArray, vbCrLf)
            glist.gCurrCursor.MakeCursor(True)
        End If

        Source = glist
        If vItems.Count = 1 Then
            glist.DoDragDrop(glist.SelectedItems(0), allowedEffect)
        Else
            glist.DoDragDrop(glist.SelectedItems, allowedEffect)
        End If
        glist.Refresh()
    End Sub

    ''' <summary>
    ''' Has no effect other than returning early when the task list has a sorter.
    ''' </summary>
    Private Sub lvwTasks_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lvwTasks.MouseClick
        Try
            If lvwTasks.ListViewItemSorter IsNot Nothing Then Exit Sub
        Catch
        End Try
    End Sub

    Private Sub lvwTasks_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lvwTasks.MouseDoubleClick

        Try
            'Reset previously bolded items.
            For Each item As ListViewItem In lvwTasks.Items
                ' Clears bold left on any row before the double-click is acted on.
                item.Font = New Font(item.Font, FontStyle.Regular)
            Next

            ' While a sorter is set, double-click editing is skipped. So is the context menu
            ' below.
            If lvwTasks.ListViewItemSorter IsNot Nothing Then Exit Sub

            Select Case lvwTasks.SelectedItems.Count
                Case 1
                    EditTask(lvwTasks.SelectedItems(0))
            End Select
        Catch
        End Try

    End Sub

    ''' <summary>
    ''' On a right click, sets the Enabled, Visible and Text state of each context menu item, then
    ''' shows mnuTasks at the cursor.
    ''' </summary>
    Private Sub lvwTasks_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lvwTasks.MouseUp
        Try
            If lvwTasks.ListViewItemSorter IsNot Nothing Then Exit Sub

            If e.Button = Windows.Forms.MouseButtons.Right Then
                AddMISCItemToThePriceListToolStripMenuItem.Enabled = False

                Try
                    ' And does not short-circuit, so with no selection SelectedItems(0) throws.
                    ' The inner Catch then leaves the MISC item disabled.
                    If lvwTasks.SelectedItems.Count > 0 And lvwTasks.SelectedItems(0).SubItems("Code").Text = "MISC" Then
                        AddMISCItemToThePriceListToolStripMenuItem.Enabled = True
                    End If
                Catch
                End Try

                If colCopyTasks.Count > 0 Then
                    PasteTasksToolStripMenuItem.Enabled = True
                Else
                    PasteTasksToolStripMenuItem.Enabled = False
                End If

                ' A nonzero EditItem means a row is loaded in the editor. Clicking OK commits it
                ' before the menu opens.
                If EditItem > 0 Then btnOK.PerformClick()

                ' Both rates zero hides the overhead and profit items. Otherwise the text names
                ' only the nonzero part, for example Overhead 0 and Profit 10 gives "Exclude these
                ' item(s) from Profit". "&&" shows a literal ampersand in the menu.
                If myProject.Overhead = 0 And myProject.Profit = 0 Then
                    ExcludeTheseItemsFromOverheadAndProfitToolStripMenuItem.Visible = False
                    IncludeTheseItemsInOverheadAndProfitToolStripMenuItem.Visible = False
                Else
                    ExcludeTheseItemsFromOverheadAndProfitToolStripMenuItem.Visible = True
                    IncludeTheseItemsInOverheadAndProfitToolStripMenuItem.Visible = True
                    ExcludeTheseItemsFromOverheadAndProfitToolStripMenuItem.Text = "Exclude these item(s) from Overhead && Profit"
                    IncludeTheseItemsInOverheadAndProfitToolStripMenuItem.Text = "Include these item(s) in Overhead and Profit"
                    ' At most one of these two checks can match, because the case where both are
                    ' zero was handled above.
                    If myProject.Overhead = 0 Then
                        ExcludeTheseItemsFromOverheadAndProfitToolStripMenuItem.Text = "Exclude these item(s) from Profit"
                        IncludeTheseItemsInOverheadAndProfitToolStripMenuItem.Text = "Include these item(s) in Profit"
                    End If

                    If myProject.Profit = 0 Then
                        ExcludeTheseItemsFromOverheadAndProfitToolStripMenuItem.Text = "Exclude these item(s) from Overhead"
                        IncludeTheseItemsInOverheadAndProfitToolStripMenuItem.Text = "Include these item(s) in Overhead"
                    End If
                End If

                If myProject.SalesTaxRate = 0 Then
                    ApplySalesTaxToTheseItemsToolStripMenuItem.Visible = False
                    ExcludeSalesTaxFromTheseItemsToolStripMenuItem.Visible = False
                Else
                    ApplySalesTaxToTheseItemsToolStripMenuItem.Visible = True
                    ExcludeSalesTaxFromTheseItemsToolStripMenuItem.Visible = True

                End If
                AddToMacroQuickButtonToolStripMenuItem.Enabled = False
                If lvwTasks.SelectedItems.Count > 0 Then

                    EditTaskToolStripMenuItem.Enabled = True
                    CopyTasksToAnotherRoomOrEstimateToolStripMenuItem.Enabled = True
                    DuplicateTasksToolStripMenuItem.Enabled = True
                    SaveAsMacroToolStripMenuItem.Enabled = True
                    DeleteThisTaskToolStripMenuItem.Enabled = True
                    If myPreferences.DepreciationModel > 0 Then
                        ApplyDepreciationToolStripMenuItem.Visible = True
                        ApplyDepreciationToolStripMenuItem.Enabled = True
                    Else
                        ApplyDepreciationToolStripMenuItem.Visible = False
                    End If
                    ApplyARandomPriceAdjustmentToolStripMenuItem.Enabled = True
                    ApplyARandomQuantityAdjustmentToolStripMenuItem.Enabled = True
                    AddToMacroQuickButtonToolStripMenuItem.Enabled = True

                Else
                    EditTaskToolStripMenuItem.Enabled = False
                    CopyTasksToAnotherRoomOrEstimateToolStripMenuItem.Enabled = False
                    DuplicateTasksToolStripMenuItem.Enabled = False
                    SaveAsMacroToolStripMenuItem.Enabled = False
                    DeleteThisTaskToolStripMenuItem.Enabled = False
                    If myPreferences.DepreciationModel > 0 Then
                        ApplyDepreciationToolStripMenuItem.Visible = True
                        ApplyDepreciationToolStripMenuItem.Enabled = False
                    Else
                        ApplyDepreciationToolStripMenuItem.Visible = False
                    End If
                    ExcludeTheseItemsFromOverheadAndProfitToolStripMenuItem.Visible = False
                    IncludeTheseItemsInOverheadAndProfitToolStripMenuItem.Visible = False
                    ApplySalesTaxToTheseItemsToolStripMenuItem.Visible = False
                    ExcludeSalesTaxFromTheseItemsToolStripMenuItem.Visible = False
                    ApplyARandomPriceAdjustmentToolStripMenuItem.Enabled = False
                    ApplyARandomQuantityAdjustmentToolStripMenuItem.Enabled = False
                End If

                ' Finding occurrences needs exactly one selected row.
                If lvwTasks.SelectedItems.Count = 1 Then
                    ShowAllOccurrencesOfThisItemInThisEstimateToolStripMenuItem.Enabled = True
                Else
                    ShowAllOccurrencesOfThisItemInThisEstimateToolStripMenuItem.Enabled = False
                End If

                mnuTasks.Show(Cursor.Position.X, Cursor.Position.Y)
            End If
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Sets every task row to regular weight, then bolds the selected ones.
    ''' </summary>
    Private Sub HighlightSelectedTasks()
        Try
            For Each Task As ListViewItem In lvwTasks.Items
                Task.Font = New Font(Task.Font, FontStyle.Regular)
                If Task.Selected = True Then
                    Task.Font = New Font(Task.Font, FontStyle.Bold)
                End If
            Next
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Loads a task row into the edit controls and into myTask, and sets EditItem from the row's
    ''' Tag to mark which task is being edited. The price list item is fetched by section and code;
    ''' if it comes back with an empty section or code, the row's own values fill them in.
    ''' </summary>
    Private Sub EditTask(ByVal Task As ListViewItem)
        Dim i As Integer = 0
        Dim taskMat() As String
        Dim taskLab() As String
        txtSection.Text = Task.SubItems("Sec").Text
        txtCode.Text = Task.SubItems("Code").Text

        ' Combo entries hold the code in square brackets, so a row is matched by the substring
        ' "[code]". The index is counted by hand, and the last match wins.
        For Each Process As Object In cboProcess.Items
            Dim process_ As String = CStr(Process)
            If process_.Contains("[" & Task.SubItems("Pr").Text & "]") Then
                cboProcess.SelectedIndex = i
            End If
            i += 1
        Next

        txtDef.Text = Task.SubItems("Desc").Text
        myTask = LoadPriceListItem(P_ConnectionString, Task.SubItems("Sec").Text, Task.SubItems("Code").Text)
        If myTask.Section = "" Then myTask.Section = Task.SubItems("Sec").Text
        If myTask.Code = "" Then myTask.Code = Task.SubItems("Code").Text
        txtQuantifier.Text = Task.SubItems("Quant").Text
        ' The Quant subitem's Tag holds the random-number calculation; no Tag gives "".
        myTask.RandomNumberCalc = IIf(Task.SubItems("Quant").Tag Is Nothing, "", Task.SubItems("Quant").Tag)
        txtQuantifier.Tag = myTask.RandomNumberCalc
        txtQty.Text = Task.SubItems("Qty").Text
        myTask.Qty = txtQty.Text
        i = 0
        For Each Process As Object In cboMeasure.Items
            Dim process_ As String = CStr(Process)
            If process_.Contains("[" & Task.SubItems("UOM").Text & "]") Then
                cboMeasure.SelectedIndex = i
            End If
            i += 1
        Next
        EditItem = Task.Tag
        ' The MatUnit and LabUnit Tags hold "base|user" pairs, for example "12.50|0" gives base
        ' cost 12.50 and user cost 0. The edit boxes then show the adjusted unit cost and the ACV,
        ' each with two decimals.
        taskMat = Split(Task.SubItems("MatUnit").Tag, "|")

        myTask.MaterialCostPer = taskMat(0)
        myTask.UserMaterialCostPer = taskMat(1)
        txtMaterialCostPer.Text = Format(myTask.AdjustedMaterialCostPer, "0.00")
        txtMaterialCost.Text = Format(myTask.MatACV, "0.00")
        taskLab = Split(Task.SubItems("LabUnit").Tag, "|")
        myTask.LaborCostPer = taskLab(0)
        myTask.UserLaborCostPer = taskLab(1)
        txtLaborCostPer.Text = Format(myTask.AdjustedLaborCostPer, "0.00")
        txtLaborCost.Text = Format(myTask.LabACV, "0.00")

        Try
            ' Depreciation is clamped to 0–100, and non-numeric text becomes 0. The result is
            ' written back to the row before it goes into txtDep, so "120" becomes 100 in both
            ' places.
            If IsNumeric(Task.SubItems("Dp").Text) Then
                If CInt(Task.SubItems("Dp").Text) > 100 Then Task.SubItems("Dp").Text = 100
                If CInt(Task.SubItems("Dp").Text) < 0 Then Task.SubItems("Dp").Text = 0
            Else
                Task.SubItems("Dp").Text = 0
            End If
            txtDep.Value = Task.SubItems("Dp").Text
        Catch
        End Try
        txtNotes.Text = Task.SubItems("Notes").Text
        ' Any Tag on the Notes subitem marks the note as internal.
        If Task.SubItems("Notes").Tag Is Nothing Then
            chkInternal.Checked = False
        Else
            chkInternal.Checked = True
        End If


        ' The Sec Tag holds three flags, "tax|op|stats", where 1 means checked; for example
        ' "1|0|1" turns off only O&P. With no Tag, all three are checked.
        If Task.SubItems("Sec").Tag Is Nothing Then

            'reset to Default
            chkSalesTax.Checked = True
            chkOP.Checked = True
            chkStatsShare.Checked = True

        Else

            Dim SecDep As String()

            SecDep = Split(Task.SubItems("Sec").Tag, "|")
            chkSalesTax.Checked = IIf(SecDep(0) = 1, True, False)
            chkOP.Checked = IIf(SecDep(1) = 1, True, False)
            chkStatsShare.Checked = IIf(SecDep(2) = 1, True, False)

        End If


        txtQuantifier.Focus()
        ' If the calculator panel is open, it is refreshed with the loaded quantity text.
        If pnlCalc.Visible = True Then
            ShowCalculator(txtQuantifier.Text)
        End If
        chkAddToPriceList.Checked = False
        ' The stats-share box shows only when ShareStats is 2.
        If myPreferences.ShareStats = 2 Then chkStatsShare.Visible = True Else chkStatsShare.Visible = False

    End Sub

    ''' <summary>
    ''' Opens frmOpening with the room's default size, a threshold meeting, and OpensTo set to the
    ''' room's parent or "Exterior". On confirm, the opening is added to myRoom, which returns its
    ''' id. A mirror opening with that id, pointing back at myRoom, is then added to the first room
    ''' or offset named OpensTo.
    ''' </summary>
    Private Sub btnAddOpening_Click(sender As Object, e As EventArgs) Handles btnAddOpening.Click

        Dim f As New frmOpening With {.Opening = New clsOpening}
        Dim strNewOpening As String

        f.RoomName = myRoom.Name
        f.Opening.eHeight = myRoom.eHeight
        f.Opening.eWidth = myRoom.eWidth
        f.Opening.Meets = En_Meeting.Threshold
        f.Opening.OpensTo = "Exterior"
        If myRoom.Parent IsNot Nothing AndAlso myRoom.Parent.Length > 0 Then f.Opening.OpensTo = myRoom.Parent
        f.ShowDialog()

        If f.Cancelled <> True Then

            strNewOpening = myRoom.AddOpening("", f.Opening.eWidth, f.Opening.eHeight, f.Opening.Meets, f.Opening.OpensTo, f.Opening.Type)

            ' A match on a room jumps straight to Done. A match on an offset ends only that room's
            ' offset loop, and the scan moves on to the next room.
            For Each Room As clsRoom In myBuilding.Rooms
                If Room.Name = f.Opening.OpensTo Then
                    ' A room literally named "Exterior" never receives a mirror.
                    If f.Opening.OpensTo = "Exterior" Then GoTo Skip_Room
                    Room.AddOpening(strNewOpening, f.Opening.eWidth, f.Opening.eHeight, f.Opening.Meets, myRoom.Name, f.Opening.Type)
                    Room.Calculate()
                    Room.MarkAsDirty()
                    GoTo Done
                End If
Skip_Room:
                For Each Offset As clsRoom In Room.colOffsets
                    If Offset.Name = f.Opening.OpensTo Then
                        If f.Opening.OpensTo = "Exterior" Then GoTo Skip_Offset
                        Offset.AddOpening(strNewOpening, f.Opening.eWidth, f.Opening.eHeight, f.Opening.Meets, myRoom.Name, f.Opening.Type)
                        Offset.Calculate()
                        Offset.MarkAsDirty()
                        GoTo Exit_For
                    End If
Skip_Offset:
                Next
Exit_For:
            Next

        End If

' Done lies after the End If, so the dispose, mark-dirty and redisplay run on every path,
' including a cancelled dialog.
Done:  'Do nothing.

        f.Dispose()
        myRoom.MarkAsDirty()
        DisplayResults()

    End Sub

    Private Sub btnEditOpening_Click(sender As Object, e As EventArgs) Handles btnEditOpening.Click

        If lvwOpenings.SelectedItems.Count <> 1 Then Exit Sub

        Dim f As New frmOpening
        ' f.Opening is the list item's own Tag object, so the dialog edits it directly. The old
        ' OpensTo is captured first so a change of target can be detected.
        f.Opening = lvwOpenings.SelectedItems(0).Tag
        Dim strOldOpensTo As String = f.Opening.OpensTo
        f.RoomName = myRoom.Name
        f.ShowDialog()

        If f.Cancelled <> True Then

            ' The delete and re-add reuse the same Index, so mirrors elsewhere still match this
            ' opening by id.
            myRoom.DeleteOpening(f.Opening.Index)
            myRoom.AddOpening(f.Opening.Index, f.Opening.eWidth, f.Opening.eHeight, f.Opening.Meets, f.Opening.OpensTo, f.Opening.Type)

            ' When the opening moves away from a non-exterior target, the old mirror is removed
            ' from every room and offset with that name. This loop has no early exit.
            If strOldOpensTo <> f.Opening.OpensTo AndAlso strOldOpensTo <> "Exterior" Then
                For Each OldRoom As clsRoom In myBuilding.Rooms
                    If OldRoom.Name = strOldOpensTo Then
                        OldRoom.DeleteOpening(f.Opening.Index)
                        OldRoom.MarkAsDirty()
                    End If
                    For Each OldOffset As clsRoom In OldRoom.colOffsets
                        If OldOffset.Name = strOldOpensTo Then
                            OldOffset.DeleteOpening(f.Opening.Index)
                            OldOffset.MarkAsDirty()
                        End If
                    Next
                Next
            End If

            ' Replaces the mirror in the new target with the same Index. Unlike in the add
            ' handler, the target is only marked dirty here, with no Calculate call.
            For Each Room As clsRoom In myBuilding.Rooms
                If Room.Name = f.Opening.OpensTo Then
                    If f.Opening.OpensTo = "Exterior" Then GoTo Skip_Room
                    Room.DeleteOpening(f.Opening.Index)
                    Room.AddOpening(f.Opening.Index, f.Opening.eWidth, f.Opening.eHeight, f.Opening.Meets, myRoom.Name, f.Opening.Type)
                    Room.MarkAsDirty()
                    GoTo Done
                End If
Skip_Room:
                For Each Offset As clsRoom In Room.colOffsets
                    If Offset.Name = f.Opening.OpensTo Then
                        If f.Opening.OpensTo = "Exterior" Then GoTo Skip_Offset
                        Offset.DeleteOpening(f.Opening.Index)
                        Offset.AddOpening(f.Opening.Index, f.Opening.eWidth, f.Opening.eHeight, f.Opening.Meets, myRoom.Name, f.Opening.Type)
                        Offset.MarkAsDirty()
                        GoTo Exit_For
                    End If
Skip_Offset:
                Next
Exit_For:
            Next

        End If

Done:  'Do nothing.

        f.Dispose()
        myRoom.MarkAsDirty()
        DisplayResults()

    End Sub

    ''' <summary>
    ''' For each selected opening, removes it from myRoom and then removes the mirror with the same
    ''' Index from the first room found under its OpensTo.
    ''' </summary>
    Private Sub btnDeleteOpening_Click(sender As Object, e As EventArgs) Handles btnDeleteOpening.Click

        If lvwOpenings.SelectedItems.Count = 0 Then Exit Sub

        For Each Opening As ListViewItem In lvwOpenings.SelectedItems

            ' The new clsOpening is at once replaced by the reference held in the row's Tag.
            Dim Obj As New clsOpening
            Obj = Opening.Tag

            myRoom.DeleteOpening(Obj.Index)
            For Each Room As clsRoom In myBuilding.Rooms
                If Room.Name = Obj.OpensTo Then
                    Room.DeleteOpening(Obj.Index)
                    Room.MarkAsDirty()
                    ' A room match ends the search for this opening. An offset match ends only
                    ' that room's offset loop.
                    GoTo Next_Opening
                End If
                For Each Offset As clsRoom In Room.colOffsets
                    If Offset.Name = Obj.OpensTo Then
                        Offset.DeleteOpening(Obj.Index)
                        Offset.MarkAsDirty()
                        GoTo Exit_For
                    End If
                Next
Exit_For:
            Next
Next_Opening:
        Next

        myRoom.MarkAsDirty()
        DisplayResults()

    End Sub

    Private Sub lvwOpenings_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles lvwOpenings.MouseDoubleClick
        If lvwOpenings.SelectedItems.Count = 1 Then
            ' A double-click on exactly one opening reuses the Edit button's handler.
            btnEditOpening.PerformClick()
        End If
    End Sub

    Private Sub lvwOpenings_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lvwOpenings.SelectedIndexChanged
    End Sub

    Private Sub SaveAsMacroToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SaveAsMacroToolStripMenuItem.Click
        Dim frmNewMacro As New frmAddMacro
        ' The dialog gets the live selected-items collection. Afterwards, macros and combos are
        ' reloaded so a new macro appears at once.
        frmNewMacro.Tasks = lvwTasks.SelectedItems
        frmNewMacro.ShowDialog()
        frmNewMacro.Dispose()
        LoadMacros()
        LoadCombos()
    End Sub

    Private Sub DeleteThisTaskToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DeleteThisTaskToolStripMenuItem.Click
        ' Project(0) is set to the current project before DeleteTasks runs.
        Project(0) = myProject
        DeleteTasks()
    End Sub

    Private Sub AddBuildingToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AddBuildingToolStripMenuItem.Click
        NewBuilding()
    End Sub

    Private Sub AddRoomToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AddRoomToolStripMenuItem.Click
        NewRoom()
    End Sub
    Private Sub AddAUnitToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AddAUnitToolStripMenuItem.Click
        NewUnit()
    End Sub

    Private Sub AddARoomToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AddARoomToolStripMenuItem.Click
        NewRoom()
    End Sub

    Private Sub AddARoomToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles AddARoomToolStripMenuItem1.Click
        NewRoom()
    End Sub

    ''' <summary>
    ''' Sorts the all-tasks list by the clicked column. The sort state lives in the header text as a
    ''' "&gt; " (ascending) or "&lt; " (descending) prefix. A newly clicked column sorts ascending;
    ''' clicking the same column again flips the order, so "Code" becomes "&gt; Code", then "&lt;
    ''' Code", then "&gt; Code".
    ''' </summary>
    Private Sub lvwAllTasks_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lvwAllTasks.ColumnClick
        Dim new_sorting_column As ColumnHeader = lvwAllTasks.Columns(e.Column)
        Dim sort_order As System.Windows.Forms.SortOrder
        'Determine the sort order.
        If m_SortingColumn Is Nothing Then
            ' New column. Sort ascending.
            sort_order = SortOrder.Ascending
        Else
            ' See if this is the same column.
            If new_sorting_column.Equals(m_SortingColumn) Then
                ' Same column. Switch the sort order.
                If m_SortingColumn.Text.StartsWith("> ") Then
                    sort_order = SortOrder.Descending
                Else
                    sort_order = SortOrder.Ascending
                End If
            Else
                'New column. Sort ascending.
                sort_order = SortOrder.Ascending
            End If
            'Remove the old sort indicator.
            m_SortingColumn.Text =
                m_SortingColumn.Text.Substring(2)
        End If
        'Display the new sort order.
        m_SortingColumn = new_sorting_column
        If sort_order = SortOrder.Ascending Then
            m_SortingColumn.Text = "> " & m_SortingColumn.Text
        Else
            m_SortingColumn.Text = "< " & m_SortingColumn.Text
        End If
        'Create a comparer.
        lvwAllTasks.ListViewItemSorter = New clsListViewColumnComparer(e.Column, sort_order)
        'Sort.
        lvwAllTasks.Sort()


    End Sub

End Class
