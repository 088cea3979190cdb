' Handles task entry on the main form: it looks up price-list items when a section or code is
' entered, adds items picked in the price list dialog to the current room, and pastes, deletes,
' undoes and re-prices tasks. It also collapses duplicate rows in the summary list, sorts tasks by
' quantity and keeps a small cost calculator. The methods share state through modMain (myRoom,
' myTask, myProject, myBuilding) and through the form fields EditItem, UndoRoom, UndoTasks and
' colCopyTasks. A room's tasks are keyed "T" & Index in colTasks, and DeleteTasks reads the same
' index back from each list row's Tag. Most changes end by calling Calculate and MarkAsDirty on
' the room, then DisplayTasks and BuildTasksCollection.
#Region "Imports"
Imports System.Text.RegularExpressions
Imports ARMSoft.FlexibleTreeView
Imports System.Drawing.Drawing2D
Imports iScopeDLL
Imports iScopeDLL.DbAL

#End Region

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Tasks"

    ''' <summary>
    ''' The room is recalculated before either tab is drawn, so the tab shows current totals. Tab 0
    ''' hides the quick buttons and macro hot keys and disables the calculator, and tab 1 brings
    ''' them back. With no room selected nothing runs, and that includes SizeControls.
    ''' </summary>
    Private Sub myTabs_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles myTabs.SelectedIndexChanged
        If Not modMain.myRoom Is Nothing Then
            modMain.myRoom.Calculate()
            Select Case myTabs.SelectedIndex
                Case 0 'Standard Doors and Windows
                    DisplayStandardDoorsAndWindows()
                    pnlQuickButtons.Visible = False
                    pnlMacroHotKeys.Visible = False
                    CalculatorToolStripMenuItem.Enabled = False
                Case 1
                    DisplayTasks()
                    pnlQuickButtons.Visible = True
                    pnlMacroHotKeys.Visible = True
                    CalculatorToolStripMenuItem.Enabled = True
            End Select
            SizeControls()
        End If
    End Sub

    Private Sub myTabs_TabIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
                Handles myTabs.TabIndexChanged
        SizeControls()
    End Sub

    Private Sub txtCode_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles txtCode.TextChanged
        ' The code is trimmed and uppercased before the test, so " misc " counts as MISC. It then
        ' shows an unchecked add-to-price-list box and hides the lookup button. A blank code hides
        ' the lookup button and disables OK, whatever the MISC branch did just before.
        txtCode.BackColor = Color.White
        If UCase(Trim(txtCode.Text)) = "MISC" Then
            chkAddToPriceList.Visible = True
            chkAddToPriceList.Checked = False
            btnQCode.Visible = False
        Else
            chkAddToPriceList.Visible = False
            btnQCode.Visible = True
        End If
        If Trim(txtCode.Text).Length = 0 Then
            btnQCode.Visible = False
            btnOK.Enabled = False
        Else
            btnOK.Enabled = True
        End If

    End Sub


    Private Sub txtCode_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles txtCode.Validated
        ' myTask is replaced even when no item matches. A returned task with an empty Section is
        ' taken to mean "not found", and in that case the entry fields are left alone.
        modMain.myTask = modPriceListDB.LoadPriceListItem(P_ConnectionString, UCase(txtSection.Text), UCase(txtCode.Text))
        If modMain.myTask.Section.Length > 0 Then
            txtDef.Text = modMain.myTask.Definition
            Dim i As Int32 = 0
            ' Combo entries are matched on the bracketed code inside their text, such as "[" &
            ' Process & "]". The loop does not stop at the first hit, so if several entries match,
            ' the last one stays selected.
            For Each p As String In cboProcess.Items
                If p.Contains("[" & modMain.myTask.Process & "]") Then
                    cboProcess.SelectedIndex = i
                End If
                i += 1
            Next
            i = 0
            For Each m As String In cboMeasure.Items
                If m.Contains("[" & modMain.myTask.Measure & "]") Then
                    cboMeasure.SelectedIndex = i
                End If
                i += 1
            Next
            txtQuantifier.Text = modMain.myTask.Quantifier
            ' An item with no quantifier gets "1", and the quantity box and spinner are reset to 1
            ' to match.
            If txtQuantifier.TextLength = 0 Then
                txtQuantifier.Text = "1"
                txtQty.Text = "1"
                QtyUpDown.Value = 1
            End If
            txtMaterialCostPer.Text = Format(modMain.myTask.MaterialCostPer, "0.00")
            txtLaborCostPer.Text = Format(modMain.myTask.LaborCostPer, "0.00")
            ' Depreciation is looked up per project, building, room, section and code only when a
            ' depreciation model is set (above 0). Otherwise the Dep value loaded with the item is
            ' shown.
            If modMain.myPreferences.DepreciationModel > 0 Then
                modMain.myTask.Dep = modDB.DepreciationPercentage(modMain.myProject.ProjectName, modMain.myBuilding.Name, _
                                                         modMain.myRoom.Name, modMain.myTask.Section, _
                                                         modMain.myTask.Code)
            End If

            txtDep.Value = modMain.myTask.Dep
        End If
        ' MISC entries start without sales tax and every other code starts with it. chkOP is
        ' always checked again after a code is validated.
        If UCase(txtCode.Text) = "MISC" Then
            chkSalesTax.Checked = False
        Else
            chkSalesTax.Checked = True
        End If
        chkOP.Checked = True
    End Sub

    Private Sub txtSection_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles txtSection.Validated
        ' This is the same lookup as code validation, but it only fills the definition, process
        ' and measure. Costs, depreciation and a quantifier from the item are not copied, and an
        ' empty quantifier just becomes "1".
        modMain.myTask = modPriceListDB.LoadPriceListItem(P_ConnectionString, UCase(txtSection.Text), UCase(txtCode.Text))
        If modMain.myTask.Section.Length > 0 Then
            txtDef.Text = modMain.myTask.Definition
            Dim i As Int32 = 0
            For Each p As String In cboProcess.Items
                If p.Contains("[" & modMain.myTask.Process & "]") Then
                    cboProcess.SelectedIndex = i
                End If
                i += 1
            Next
            i = 0
            For Each m As String In cboMeasure.Items
                If m.Contains("[" & modMain.myTask.Measure & "]") Then
                    cboMeasure.SelectedIndex = i
                End If
                i += 1
            Next
            If txtQuantifier.TextLength = 0 Then
                txtQuantifier.Text = "1"
            End If
        End If
    End Sub

    Private Sub SelectCodes(ByVal SearchString As String)
        ' The MISC placeholders are cleared so the price list dialog is not opened with MISC as
        ' its section or code.
        If txtSection.Text = "MISC" Then txtSection.Text = ""
        If txtCode.Text = "MISC" Then txtCode.Text = ""
        If modMain.myRoom Is Nothing Then Exit Sub
        Try
            Dim blnLeaveAfterSecAdded As Boolean = False
            Dim f As New frmPriceList
            f.Text = "Price List - " & modMain.myRoom.Name
            f.Section = Trim(txtSection.Text)
            f.Code = Trim(txtCode.Text)
            f.EditItem = EditItem


            Try
                ' Line breaks are removed and the text is split on spaces into the five keyword
                ' boxes. When there are fewer than five words, the first missing index throws and
                ' the Catch ends the fill, so "paint wall" fills only boxes 1 and 2.
                If SearchString.Length > 0 Then
                    SearchString = Replace(SearchString, vbNewLine, "")
                    Dim words As String() = Split(SearchString, " ")
                    f.txtKeywords1.Text = words(0)
                    f.txtKeywords2.Text = words(1)
                    f.txtKeywords3.Text = words(2)
                    f.txtKeywords4.Text = words(3)
                    f.txtKeywords5.Text = words(4)
                End If
            Catch
            End Try

            f.ShowDialog()

            If f.Cancelled = False Then
                ' EditItem = -1 means add mode, and any other value means the picked item replaces
                ' the fields of the task being edited.
                If EditItem = -1 Then
                    ' If no items were picked but exactly one section was selected, only that
                    ' section is copied into txtSection. blnLeaveAfterSecAdded then keeps the task
                    ' list from being redrawn and the fields from being cleared at the end.
                    If f.colItems.Count = 0 And f.lvwSections.SelectedItems.Count = 1 Then
                        txtSection.Text = f.lvwSections.SelectedItems(0).Text
                        blnLeaveAfterSecAdded = True
                    End If
                    BuildTasksCollection()
                    For Each item As String In f.colItems
                        ' Each picked item is a "|"-separated string. Its first field goes where
                        ' other calls pass the connection string, and the second and third fields
                        ' are the section and code.
                        Dim itms As String() = Split(item, "|")
                        modMain.myTask = modPriceListDB.LoadPriceListItem(itms(0), UCase(itms(1)), UCase(itms(2)))
                        ' The new task's Index is the task count before the add, so a room holding
                        ' 3 tasks stores the next one under key "T3".
                        modMain.myTask.Index = modMain.myRoom.colTasks.Count
                        ' A missing quantifier becomes "0". A numeric quantifier such as "12" is
                        ' used as the quantity directly. Any other text is resolved as a room
                        ' dimension through RoomDimension, and a result of -1 is stored as 0.
                        If modMain.myTask.Quantifier Is Nothing Then modMain.myTask.Quantifier = "0"
                        If modMain.myTask.Quantifier.Length = 0 Then modMain.myTask.Quantifier = "0"
                        If IsNumeric(Trim(modMain.myTask.Quantifier)) = True Then
                            modMain.myTask.Qty = modMain.myTask.Quantifier
                        Else
                            modMain.myTask.Qty = modMain.RoomDimension(modMain.myRoom, modMain.myTask.Quantifier)
                        End If

                        If modMain.myTask.Qty = -1 Then modMain.myTask.Qty = 0


                        If modMain.myPreferences.DepreciationModel > 0 Then
                            modMain.myTask.Dep = modDB.DepreciationPercentage(modMain.myProject.ProjectName, modMain.myBuilding.Name, _
                                                                         modMain.myRoom.Name, modMain.myTask.Section, _
                                                                         modMain.myTask.Code)
                        End If
                        modMain.myRoom.colTasks.Add(modMain.myTask, "T" & modMain.myTask.Index)
                    Next
                Else
                    Try
                        ' In edit mode each picked item overwrites the fields, so with several
                        ' picks only the last one shows. Unlike code validation, this uses the
                        ' adjusted per-unit costs.
                        For Each item As String In f.colItems
                            Dim itms As String() = Split(item, "|")
                            modMain.myTask = modPriceListDB.LoadPriceListItem(itms(0), UCase(itms(1)), UCase(itms(2)))
                            txtSection.Text = modMain.myTask.Section
                            txtCode.Text = modMain.myTask.Code
                            txtDef.Text = modMain.myTask.Definition
                            txtMaterialCostPer.Text = Format(modMain.myTask.AdjustedMaterialCostPer, "0.00")
                            txtLaborCostPer.Text = Format(modMain.myTask.AdjustedLaborCostPer, "0.00")
                            If modMain.myPreferences.DepreciationModel > 0 Then
                                txtDep.Value = modDB.DepreciationPercentage(modMain.myProject.ProjectName, modMain.myBuilding.Name, _
                                                                        modMain.myRoom.Name, modMain.myTask.Section, _
                                                                        modMain.myTask.Code)
                            End If

                        Next
                    Catch

                    End Try
                End If

                ' The room is marked dirty after any dialog that was not cancelled, even in edit
                ' mode where only the entry fields changed.
                modMain.myRoom.MarkAsDirty()

            End If
            f.Dispose()
            ' The list is redrawn and the fields cleared only after an add, and not when just a
            ' section was chosen.
            If EditItem = -1 And blnLeaveAfterSecAdded = False Then
                DisplayTasks()
                ClearTaskFields()
            End If
        Catch

        End Try

    End Sub

    Private Sub btnAddRoom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles btnAddRoom.Click
        NewRoom()
    End Sub

    Private Sub btnDups_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles btnDups.Click
        Me.Cursor = Cursors.WaitCursor
        ' Tag 0 means the full list is showing and the click collapses it. Tag 1 restores the full
        ' list through DisplaySummary.
        If btnDups.Tag = 0 Then
            Dim colTasks As New Collection
            For Each i As ListViewItem In lvwAllTasks.Items
                modMain.myTask = New clsTask
                modMain.myTask.Section = i.SubItems(1).Text
                modMain.myTask.Code = i.SubItems(2).Text
                modMain.myTask.Process = i.SubItems(3).Text
                ' MISC rows lose their definition in the collapsed view. The duplicate key below
                ' uses only the section and code.
                If UCase(modMain.myTask.Code) = "MISC" Then
                    modMain.myTask.Definition = ""
                Else
                    modMain.myTask.Definition = i.SubItems(4).Text
                End If
                ' Collection.Add throws on a key it already holds, so the first row for each
                ' section and code is kept and later duplicates are dropped by the Catch.
                Try
                    colTasks.Add(modMain.myTask, modMain.myTask.Section & modMain.myTask.Code)
                Catch ex As Exception

                End Try
            Next
            lvwAllTasks.Items.Clear()
            Dim indx As Int32 = 0
            For Each t As clsTask In colTasks
                ' Rows are rebuilt with an empty first column, so the section, code, process and
                ' definition land in subitems 1 to 4, the same positions they were read from.
                lvwAllTasks.Items.Add("")
                lvwAllTasks.Items(indx).SubItems.Add(t.Section)
                lvwAllTasks.Items(indx).SubItems.Add(t.Code)
                lvwAllTasks.Items(indx).SubItems.Add(t.Process)
                lvwAllTasks.Items(indx).SubItems.Add(t.Definition)
                indx += 1
            Next
            btnDups.Text = "Full List"
            btnDups.Tag = 1
        Else
            DisplaySummary()
            btnDups.Text = "Delete Duplicates"
            btnDups.Tag = 0
        End If
        Me.Cursor = Cursors.Arrow
    End Sub

    Private Sub CopyTasksToAnotherRoomOrEstimateToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyTasksToAnotherRoomOrEstimateToolStripMenuItem.Click
        ' The selected tasks are gathered before the copy dialog opens, and the totals are
        ' refreshed after it closes.
        BuildSelectedTasksCollection()
        Dim f As New frmCopyTasks
        f.ShowDialog()
        UpdateTotals()
    End Sub

    Private Sub lvwTasks_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles lvwTasks.SelectedIndexChanged

        ClearTaskFields()
        ' When nothing is selected, the form goes back to add mode (EditItem = -1) and the
        ' calculator result is cleared.
        If lvwTasks.SelectedItems.Count = 0 Then
            HighlightSelectedTasks()
            EditItem = -1
            txtResult.Text = ""
            Exit Sub
        End If

        ' With a selection and the calculator panel showing, the calculator timer is started.
        If pnlCalc.Visible = True Then
            tmrCalc.Enabled = True
        End If

    End Sub

    Private Sub EditTaskToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditTaskToolStripMenuItem.Click
        If lvwTasks.SelectedItems.Count <> 1 Then Exit Sub
        EditTask(lvwTasks.SelectedItems(0))
    End Sub

    Private Sub QtyUpDown_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles QtyUpDown.ValueChanged
        ' The spinner is copied into the quantifier only when the quantifier is numeric or blank,
        ' so a dimension name typed there is kept.
        If IsNumeric(txtQuantifier.Text) Then txtQuantifier.Text = CStr(QtyUpDown.Value)
        If Trim(txtQuantifier.Text).Length = 0 Then txtQuantifier.Text = CStr(QtyUpDown.Value)
    End Sub

    Private Sub btnMacro_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles btnMacro.Click
        ' Macros chosen in the dialog are applied to the current room in the order of
        ' colApplyList.
        If modMain.myRoom Is Nothing Then Exit Sub
        Dim f As New frmApplyMacro
        f.lblRoom.Text = modMain.myRoom.Name
        f.ShowDialog()

        Me.Cursor = Cursors.WaitCursor
        For Each m As clsMacro In f.colApplyList
            ApplyMacro(m.Group, m.Name)
        Next
        Me.Cursor = Cursors.Arrow
        f.Dispose()

    End Sub

    Private Sub btnDeleteRooms_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles btnDeleteRooms.Click
        Dim f As New frmDeleteRoom
        f.ShowDialog()

        ' This runs after the dialog however it was closed: all data is saved, the save status
        ' menu items are switched, the project is reloaded and the tree rebuilt. No room is
        ' current afterwards.
        modDB.SaveAllData()

        SaveCompleteToolStripMenuItem.Visible = True
        SaveWarningToolStripMenuItem.Visible = False

        modMain.myProject.Load(True, False)
        BuildTreeView()
        modMain.myRoom = Nothing
    End Sub
    Private Sub PasteTaskssToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasteTasksToolStripMenuItem.Click
        PasteTasks(modMain.myRoom)
    End Sub

    ''' <summary>
    ''' Each copied task is added as a Copy, so pasting the same clipboard twice gives separate task
    ''' objects. An exception stops the loop and skips the recalculation and redisplay, and tasks
    ''' already added stay in the room.
    ''' </summary>
    Private Sub PasteTasks(ByRef rm As clsRoom)
        Dim TR As clsTask
        Dim T As clsTask
        Try
            For Each T In colCopyTasks
                TR = New clsTask
                TR = T.Copy
                TR.Index = rm.colTasks.Count
                rm.colTasks.Add(TR, "T" & CStr(TR.Index))
            Next
            rm.MarkAsDirty()
            rm.Calculate()
            DisplayTasks()
            BuildTasksCollection()
        Catch

        End Try
    End Sub

    Private Sub DeleteTasks()

        Dim indx As Int32 = 0
        ' The room's tasks as they are before this delete, for Undo to put back.
        UndoRoom = modMain.myRoom : UndoTasks = New Collection
        For Each t As clsTask In modMain.myRoom.colTasks
            UndoTasks.Add(t, "T" & t.Index)
        Next
        Try
            ' Each selected row's Tag holds the task index, so "T" & Tag is its key in colTasks.
            For i As Int32 = 0 To lvwTasks.SelectedItems.Count - 1
                indx = lvwTasks.SelectedItems(i).Tag
                modMain.myRoom.colTasks.Remove("T" & indx)
            Next
        Catch

        End Try


        Try
            ' The recalculation and redisplay run in their own Try, so they still happen after a
            ' removal throws.
            modMain.myRoom.Calculate()
            DisplayTasks()
            BuildTasksCollection()
            modMain.myRoom.MarkAsDirty()
        Catch

        End Try
        ' After the redraw, the row at the position equal to the last removed Tag is reselected.
        ' If there is no such row, the exception is ignored.
        Try
            lvwTasks.Items(indx).Selected = True
            lvwTasks.Items(indx).Focused = True
        Catch ex As Exception

        End Try

        ClearTaskFields()
        EditItem = -1


    End Sub

    Private Sub PasteTasksIntoThisRoomToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasteTasksIntoThisRoomToolStripMenuItem.Click
        ' Tree node Tags are compared with both "building|room" and "building||room". For building
        ' "B1" and room "Kitchen", a node tagged "B1|Kitchen" or "B1||Kitchen" gets the paste.
        For Each n As ARMSoft.FlexibleTreeView.Nodes.Node In ftvwProject.SelectedNodes
            For Each b As clsBuilding In modMain.myProject.Buildings
                For Each r As clsRoom In b.Rooms
                    If b.Name & "|" & r.Name = n.Tag Or b.Name & "||" & r.Name = n.Tag Then PasteTasks(r)
                Next
            Next
        Next
    End Sub

    Private Sub btnMisc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMisc.Click
        txtCode.Text = "MISC"
        ' When the section summary preference is on, the user must choose a real section.
        ' Cancelling leaves the code as MISC but exits before the tax and chkOP defaults are set.
        If modMain.myPreferences.ReportsShowSectionSummary Then
            Dim f As New frmChooseSection
            If f.ShowDialog() <> Windows.Forms.DialogResult.OK Then f.Dispose() : Exit Sub
            txtSection.Text = f.cboSection.SelectedItem
            f.Dispose()
        Else
            txtSection.Text = "MISC"
        End If
        chkSalesTax.Checked = False
        chkOP.Checked = True

        txtDef.Focus()
    End Sub

    Private Sub btnMacro_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles btnMacro.KeyDown

    End Sub

    Private Sub pnlDimensions_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pnlDimensions.Paint

    End Sub


#Region "Sort by Qty"

#Region " Qty Sort Functions"

    ''' <summary>
    ''' Returns False when no sort is active, so the caller goes on to sort. Otherwise it removes
    ''' the sorter, re-enables the controls the sort locked, redraws the tasks in their normal order
    ''' and returns True, which makes the button act as a toggle.
    ''' </summary>
    Private Function CancelQtySort() As Boolean
        Dim blnCancelSort As Boolean = False
        If lvwTasks.ListViewItemSorter Is Nothing Then
            Return blnCancelSort
        End If
        lvwTasks.ListViewItemSorter = Nothing
        grpTasks.Enabled = True
        btnMacro.Enabled = True
        btnShowPrevEstimates.Enabled = True
        pnlQuickButtons.Enabled = True
        DisplayTasks()
        btnSortQty.Text = "Sort by Qty (F2)"
        tmrQtySort.Enabled = False
        btnSortQty.BackColor = btnShowPrevEstimates.BackColor
        Return True
    End Function

    Private Sub btnSortQty_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles btnSortQty.Click
        If CancelQtySort() = True Then Exit Sub

        ' The column is found by its key "Qty", and the sort is always ascending.
        Dim columnIndex As Integer = lvwTasks.Columns("Qty").Index

        ' Get the new sorting column.
        Dim new_sorting_column As ColumnHeader = lvwTasks.Columns(columnIndex)

        ' Figure out the new sorting order.
        Dim sort_order As System.Windows.Forms.SortOrder
        sort_order = Windows.Forms.SortOrder.Ascending

        m_SortingColumn = new_sorting_column

        ' Create a comparer.
        lvwTasks.ListViewItemSorter = New clsListViewColumnComparer(columnIndex, sort_order)

        ' Sort.
        lvwTasks.Sort()
        ' Editing, macros, previous estimates and quick buttons stay locked while the sorted view
        ' is shown, until CancelQtySort runs.
        grpTasks.Enabled = False
        btnMacro.Enabled = False
        btnShowPrevEstimates.Enabled = False
        pnlQuickButtons.Enabled = False
        btnSortQty.Text = "Cancel Sort (F2)"
        tmrQtySort.Enabled = True

    End Sub

#End Region

#End Region

#Region "Main Menu"
    ''' <summary>
    ''' DeleteTasks fills these fields. UndoTasks holds the same task objects the room held, so Undo
    ''' brings back which tasks the room has, but not changes made to those objects later.
    ''' </summary>
    Private UndoRoom As clsRoom, UndoTasks As Collection

    Private Sub Undo()
        ' Project(0) is set by a cut or a delete of tasks. Without it there is nothing to undo.
        If modMain.Project(0) Is Nothing Then
            MsgBox("Undo is not available")
            Exit Sub
        End If
        ' The building and room are found again by name inside the restored project, because the
        ' current objects belong to the project being replaced. The room loop does not exit early,
        ' so the last room with that name wins.
        Dim bldgName As String = modMain.myBuilding.Name
        Dim rmName As String = modMain.myRoom.Name
        modMain.myProject = modMain.Project(0)
        For Each b As clsBuilding In modMain.myProject.Buildings
            If b.Name = bldgName Then
                modMain.myBuilding = b
                Exit For
            End If
        Next
        For Each r As clsRoom In modMain.myBuilding.Rooms
            If r.Name = rmName Then modMain.myRoom = r
        Next
        ' The tasks of the room that the last delete acted on come back.
        If UndoRoom IsNot Nothing Then UndoRoom.colTasks = UndoTasks : UndoRoom.Calculate() : UndoRoom.MarkAsDirty()
        DisplayResults()
        DisplayTasks()
    End Sub

#End Region

#Region "Calculator"
    Private Sub txtLaborCostPer_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles txtLaborCost.TextChanged
        ' Setting the labor total back to white removes any highlight colour as soon as its text
        ' changes.
        txtLaborCost.BackColor = Color.White
    End Sub

    Private Sub txtQty_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles txtQty.TextChanged

    End Sub

    Private Sub txtMaterialCostPer_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) _
        Handles txtMaterialCostPer.KeyPress
        ' Enter (character 13) is swallowed so it does not reach the text box, and it submits the
        ' entry through OK.
        If Asc(e.KeyChar) = 13 Then
            e.Handled = True
            btnOK.PerformClick()
        End If
    End Sub

    Private Sub txtMaterialCostPer_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles txtMaterialCostPer.Validated
        If Not IsNumeric(txtMaterialCostPer.Text) Then Exit Sub
        Try
            ' The material total is the per-unit cost times the quantity, to two decimals, so 2.5
            ' × 4 gives "10.00". A non-numeric quantity throws and leaves the total unchanged.
            txtMaterialCost.Text = Format(CSng(txtMaterialCostPer.Text) * CSng(txtQty.Text), "0.00")
        Catch
        End Try
    End Sub

    Private Sub txtLaborCostPer_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) _
        Handles txtLaborCostPer.KeyPress
        If Asc(e.KeyChar) = 13 Then
            e.Handled = True
            btnOK.PerformClick()
        End If
    End Sub

    Private Sub txtLaborCostPer_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles txtLaborCostPer.Validated
        If Not IsNumeric(txtLaborCostPer.Text) Then Exit Sub
        Try
            txtLaborCost.Text = Format(CSng(txtLaborCostPer.Text) * CSng(txtQty.Text), "0.00")
        Catch
        End Try
    End Sub

#End Region

    Private Sub frmMain_KeyUp(ByVal sender As System.Object, ByVal e As KeyEventArgs) _
        Handles Me.KeyUp
        ' F12 with exactly one selected row opens the item info dialog, reading the subitems by
        ' their names "Code" and "Desc".
        If e.KeyCode = Keys.F12 And lvwTasks.SelectedItems.Count = 1 Then
            Dim f As New frmItemInfo
            f.lblLongDescription.Text = modPriceListDB.LongDescription((lvwTasks.SelectedItems(0).SubItems("Code").Text))
            ' If no long description is stored, the row description is used instead with "&"
            ' doubled, so the label shows ampersands rather than treating them as mnemonic
            ' markers.
            If f.lblLongDescription.Text.Length = 0 Then f.lblLongDescription.Text = Replace(lvwTasks.SelectedItems(0).SubItems("Desc").Text, "&", "&&")
            f.KeyWords = lvwTasks.SelectedItems(0).SubItems("Desc").Text
            f.ShowDialog()
        End If

    End Sub

    Private Sub ApplyDepreciationToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ApplyDepreciationToolStripMenuItem.Click
        Try
            ' A cancelled prompt returns an empty string and exits. Values outside 0–100 also exit
            ' without a message, so "15" is applied but "150" is not.
            Dim strDepPer As String = InputBox("Depreciation %", "Apply Depreciation")
            If strDepPer.Length = 0 Then Exit Sub
            If Not IsNumeric(strDepPer) Then Exit Sub
            If CDbl(strDepPer) < 0 Or CDbl(strDepPer) > 100 Then Exit Sub

            For Each i As ListViewItem In lvwTasks.SelectedItems
                ' Only the "Dp" column of the selected rows is changed. Those values are already
                ' in the list when BuildTasksCollection runs, before DisplayTasks redraws the
                ' list.
                i.SubItems("Dp").Text = strDepPer
            Next
        Catch

        End Try
        modMain.myRoom.MarkAsDirty()
        BuildTasksCollection()
        DisplayTasks()
    End Sub

#End Region

End Class
