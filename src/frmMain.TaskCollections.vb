' Event handlers and helpers on the main form for adding, deleting and renaming buildings and
' units, editing a room's offsets, and entering tasks into a room. A unit is stored as a building
' whose name joins the building and unit names with a pipe, so the tree view and the database
' share one naming scheme. The tasks list view is the working copy of a room's tasks:
' BuildTasksCollection rewrites myRoom.colTasks from its rows before btnOK_Click appends any new
' task and recalculates the room. State is shared through form-level fields such as myProject,
' myBuilding, myRoom, myOffset, EditItem and colCopyTasks. Most structural changes first call
' modDB.SaveAllData, then show the save-complete menu item and hide the save warning.
Imports gListviewControl
Imports iScopeDLL
Imports FB_Claim
Imports System.Data.OleDb
Imports ARMSoft.FlexibleTreeView.Nodes
Imports iScopePocket
Imports iScope.NumberBoxControlNS
Imports iScope.core

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Adds a unit under the selected top-level building node. The new row is stored as
    ''' "Building|Unit", e.g. building "North" and unit "Apt 2" give "North|Apt 2". The project is
    ''' then saved, reloaded and the tree rebuilt.
    ''' </summary>
    Public Sub NewUnit()
        Try
            'solve a random disapearing project problem
            If Me.ftvwProject.Nodes.Count = 1 Then Me.ftvwProject.SelectedNode = Me.ftvwProject.Nodes(0)
        Catch
        End Try

        ' Only a level-0 node is a building, so a unit or deeper node is refused here.
        If Me.ftvwProject.SelectedNode Is Nothing OrElse Me.ftvwProject.SelectedNode.Level <> 0 Then
            MsgBox("Select a Building first", MsgBoxStyle.Exclamation, "Add a Unit")
            Exit Sub
        End If

        Dim NewUnitName As String = InputBox("Enter the Name of the Unit", "Add Unit to " & Me.ftvwProject.SelectedNode.Text)
        ' InputBox returns an empty string on Cancel, which exits silently. Input made only of
        ' spaces gets a warning instead.
        If NewUnitName.Length > 0 And Trim(NewUnitName).Length = 0 Then
            MsgBox("Your Unit must have a name", MsgBoxStyle.Exclamation, "Add a Unit")
            Exit Sub
        ElseIf Trim(NewUnitName).Length = 0 Then
            Exit Sub
        Else
            ' The pipe is the separator between building and unit, so it cannot appear inside a
            ' unit name; "A|B" becomes "A-B".
            NewUnitName = Replace(NewUnitName, "|", "-")
        End If

        ' The duplicate check compares full combined names across all of the project's buildings,
        ' so the same unit name is allowed under a different building.
        For Each oBuilding As clsBuilding In myProject.Buildings
            If oBuilding.Name = Me.ftvwProject.SelectedNode.Text & "|" & NewUnitName Then
                MsgBox("A Unit with this name already exists in this Building. Please choose a different name", MsgBoxStyle.Exclamation, "Add a Unit")
                Exit Sub
            End If
        Next

        Try
            modDB.AddBuilding(myProject.ProjectName, Me.ftvwProject.SelectedNode.Text & "|" & NewUnitName)
            modDB.SaveAllData()
            SaveCompleteToolStripMenuItem.Visible = True
            SaveWarningToolStripMenuItem.Visible = False
            ' Reloading the project before BuildTreeView makes the tree reflect the row just added
            ' to the database.
            myProject.Load(True, False)

            Call BuildTreeView()

            'now locate the Building node
            For Each oNode As Node In Me.ftvwProject.Nodes
                ' Scans only top-level nodes for one whose text equals the combined name and
                ' selects it. If nothing matches, the selection is left as BuildTreeView set it.
                If oNode.Text = Me.ftvwProject.SelectedNode.Text & "|" & NewUnitName Then Me.ftvwProject.SelectedNode = oNode
            Next

        Catch
            'An error occurred.
        End Try
    End Sub

    ''' <summary>
    ''' Deletes the selected building or unit and all of its rooms after a Yes answer; No and Cancel
    ''' both abort. The prompt says "Building" for a level-0 node and "Unit" otherwise.
    ''' </summary>
    Private Sub DeleteBuildingToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DeleteBuildingToolStripMenuItem.Click
        If MsgBox("If you continue, " & IIf(Me.ftvwProject.SelectedNode.Level = 0, "Building", "Unit") & " '" & Me.ftvwProject.SelectedNode.Text & "' will be permanently deleted together with all rooms" & vbNewLine & _
                "Do you want to continue ?", MsgBoxStyle.Question + MsgBoxStyle.YesNoCancel, "Confirm DELETE") <> MsgBoxResult.Yes Then Exit Sub

        Try
            ' Pending changes are written before the delete, so the reload below does not lose
            ' unsaved edits elsewhere in the project.
            modDB.SaveAllData()
            SaveCompleteToolStripMenuItem.Visible = True
            SaveWarningToolStripMenuItem.Visible = False

            Dim sTag As String = Me.ftvwProject.SelectedNode.Tag
            ' Trailing pipes are stripped from the node tag before it is used as the building key;
            ' e.g. a tag of "North|" is passed as "North".
            Do While sTag.EndsWith("|")
                sTag = Mid(sTag, 1, sTag.Length - 1)
            Loop
            modDB.DeleteBuilding(myProject.ProjectName, sTag)
            ' Dropping the current building reference keeps the form from pointing at a building
            ' that no longer exists in the reloaded project.
            myBuilding = Nothing
            myProject.Load(True, False)
            Call BuildTreeView()

        Catch
            'An error occurred.
        End Try
    End Sub

    Private Sub RenameBuildingToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RenameBuildingToolStripMenuItem.Click
        ' The Building flag is set on the rename dialog before it opens.
        Dim oFrm As New frmRename
        oFrm.Building = True
        ' The project is saved before the dialog renames the rows, and reloaded whatever it returns.
        Try
            modDB.SaveAllData()
            SaveCompleteToolStripMenuItem.Visible = True
            SaveWarningToolStripMenuItem.Visible = False
            oFrm.ShowDialog()
            oFrm.Dispose()
            myProject.Load(True, False)

            Call BuildTreeView()

        Catch
            'An error occurred.
        End Try
    End Sub

    ''' <summary>
    ''' Creates a new offset for the current room and opens the offset dialog on it. The dialog
    ''' receives no arguments, so the shared myOffset field must be filled before ShowDialog. The
    ''' index is one above the room's highest, e.g. room "Kitchen" with highest offset 2 gives
    ''' "Kitchen - 3".
    ''' </summary>
    Private Sub btnAddOffset_Click(sender As Object, e As EventArgs) Handles btnAddOffset.Click
        Dim NewOffset As New frmOffset
        myOffset = New clsRoom
        myOffset.Index = myRoom.HighestOffsetIndex + 1
        myOffset.Name = myRoom.Name & " - " & myOffset.Index
        myOffset.Parent = myRoom.Name
        ' The room's height is copied to the offset only when the user preference asks for it;
        ' otherwise the new clsRoom keeps its own default.
        If myPreferences.ApplyRoomHeightToOffsets Then myOffset.eHeight = myRoom.eHeight

        NewOffset.ShowDialog()
        NewOffset.Dispose()
        ' Redisplays the room's exterior walls after the dialog closes, so changes made to the
        ' offset are shown.
        DisplayExteriorWalls(myRoom)
    End Sub

    ''' <summary>
    ''' Works only with exactly one selected row. The offset is matched by name against the room's
    ''' offsets, and the last match wins. If no name matches, the dialog opens on the fresh clsRoom
    ''' created here.
    ''' </summary>
    Private Sub btnEditOffset_Click(sender As Object, e As EventArgs) Handles btnEditOffset.Click
        If Me.lvwOffsets.SelectedItems.Count <> 1 Then Exit Sub

        Dim NewOffset As New frmOffset
        myOffset = New clsRoom

        For Each oRoom As clsRoom In myRoom.colOffsets
            If oRoom.Name = Me.lvwOffsets.SelectedItems(0).Text Then myOffset = oRoom
        Next
        NewOffset.ShowDialog()
        NewOffset.Dispose()
        DisplayExteriorWalls(myRoom)
    End Sub

    ''' <summary>
    ''' Deletes the selected offset after a Yes answer. Data is saved first, then the room is
    ''' reloaded from the database for the current project and building. It is then recalculated and
    ''' marked dirty so the displayed results and the save state reflect the removal.
    ''' </summary>
    Private Sub btnDeleteOffset_Click(sender As Object, e As EventArgs) Handles btnDeleteOffset.Click
        If Me.lvwOffsets.SelectedItems.Count <> 1 Then Exit Sub

        If MsgBox("Are you sure you want to DELETE " & Me.lvwOffsets.SelectedItems(0).Text & vbCrLf & "This action is permanent", MsgBoxStyle.Question + MsgBoxStyle.YesNoCancel, "Confirm DELETE") <> MsgBoxResult.Yes Then Exit Sub

        modDB.SaveAllData()

        SaveCompleteToolStripMenuItem.Visible = True
        SaveWarningToolStripMenuItem.Visible = False

        myRoom.DeleteOffset(Me.lvwOffsets.SelectedItems(0).Text)
        myRoom.Load(myProject.ProjectName, myBuilding.Name)
        myRoom.Calculate()
        myRoom.MarkAsDirty()
        DisplayResults()
    End Sub

    ''' <summary>
    ''' Recalculates the room before opening the calculations dialog so it shows current figures.
    ''' Any exception is shown as a message rather than propagated.
    ''' </summary>
    Private Sub btnCalcs_Click(sender As Object, e As EventArgs) Handles btnCalcs.Click
        Try
            myRoom.Calculate()
            Dim oCalcs As New frmRoomCalcs
            oCalcs.Room = myRoom
            oCalcs.ShowDialog()
            oCalcs.Dispose()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Room Calculations")
        End Try
    End Sub

    Private Sub lvwOffsets_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles lvwOffsets.MouseDoubleClick
        ' Double-clicking an offset behaves exactly like pressing Edit, including its
        ' single-selection check.
        Me.btnEditOffset.PerformClick()
    End Sub

    ''' <summary>
    ''' Commits the task edit fields. Existing rows are rewritten from the list view, and a new task
    ''' is appended only when EditItem is negative. Nothing happens while a sorter is set on the
    ''' list.
    ''' </summary>
    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        If Me.lvwTasks.ListViewItemSorter IsNot Nothing Then
            'task list is sorted and cannot be edited
        Else
            For Each lvw As ListViewItem In Me.lvwTasks.Items
                ' Resets every row to regular font, clearing any bold highlighting before the list
                ' is rebuilt.
                lvw.Font = New Font(lvw.Font, FontStyle.Regular)
            Next

            ' Section and code are both required. Without them the click only resets fonts.
            If Me.txtSection.TextLength = 0 Or Me.txtCode.TextLength = 0 Then Exit Sub

            Try
                myTask = New clsTask
                ' A "MISC" code (any case) keeps an empty clsTask. Any other code replaces myTask
                ' with the price-list entry for that section and code.
                If UCase(Me.txtCode.Text) = "MISC" Then
                Else
                    'this item is from the central price list
                    myTask = modPriceListDB.LoadPriceListItem(P_ConnectionString, Me.txtSection.Text, Me.txtCode.Text)
                End If

                Me.txtMaterialCostPer.BackColor = Me.txtSection.BackColor
                Me.txtLaborCostPer.BackColor = Me.txtSection.BackColor

                ' Material cost is checked before labor, so only one field is flagged red per
                ' click. A blank field passes here and is set to 0 just below.
                If IsNumeric(Me.txtMaterialCostPer.Text) = False And Trim(Me.txtMaterialCostPer.Text).Length > 0 Then
                    Me.txtMaterialCostPer.BackColor = Color.Red
                    Me.txtMaterialCostPer.Focus()
                    Exit Sub
                ElseIf IsNumeric(Me.txtLaborCostPer.Text) = False And Trim(Me.txtLaborCostPer.Text).Length > 0 Then
                    Me.txtLaborCostPer.BackColor = Color.Red
                    Me.txtLaborCostPer.Focus()
                    Exit Sub
                End If
                If Trim(Me.txtMaterialCostPer.Text).Length = 0 Then
                    Me.txtMaterialCostPer.Text = 0
                End If
                If Trim(Me.txtLaborCostPer.Text).Length = 0 Then
                    Me.txtLaborCostPer.Text = 0
                End If

                ' A non-numeric quantity is forced to 0. The zero-or-negative prompt then runs, so
                ' Qty "abc" becomes 0 and needs a Yes to continue.
                If IsNumeric(Trim(Me.txtQty.Text)) = False Then Me.txtQty.Text = 0
                If CSng(Me.txtQty.Text) <= 0 Then
                    If MsgBox("Quantity is zero or negative. Accept anyway ?", MsgBoxStyle.Question + MsgBoxStyle.YesNoCancel, "Check Qty") <> MsgBoxResult.Yes Then Exit Sub
                End If

                ' Rebuilds colTasks from the list view before any new task is added, so the new
                ' task's index follows the rebuilt count.
                Call BuildTasksCollection()

                If EditItem < 0 Then 'only create aditional task, if not editing existing one
                    Dim oTask As New clsTask
                    ' With three existing tasks the new one gets Index 3 and collection key "T3",
                    ' matching the keys BuildTasksCollection gives.
                    oTask.Index = myRoom.colTasks.Count
                    oTask.Section = UCase(Me.txtSection.Text)
                    oTask.Code = UCase(Me.txtCode.Text)
                    oTask.Process = Me.ExtractCode(Me.cboProcess.Text)
                    oTask.Definition = Me.txtDef.Text
                    oTask.Quantifier = UCase(Me.txtQuantifier.Text)
                    oTask.RandomNumberCalc = Me.txtQuantifier.Tag
                    oTask.Qty = Me.txtQty.Text
                    oTask.Measure = Me.ExtractCode(Me.cboMeasure.Text)

                    '----------------------------------------------------------------
                    If Len(Trim(Me.txtMaterialCostPer.Text)) = 0 Then
                        oTask.UserMaterialCostPer = 0
                    Else
                        oTask.UserMaterialCostPer = Me.txtMaterialCostPer.Text
                    End If
                    If Len(Trim(Me.txtLaborCostPer.Text)) = 0 Then
                        oTask.UserLaborCostPer = 0
                    Else
                        oTask.UserLaborCostPer = Me.txtLaborCostPer.Text
                    End If
                    ' Shows the new task's material and labor values to two decimals in the
                    ' read-only cost boxes.
                    Me.txtMaterialCost.Text = Format(oTask.MatACV, "0.00")
                    Me.txtLaborCost.Text = Format(oTask.LabACV, "0.00")
                    oTask.Dep = Convert.ToInt32(Me.txtDep.Value)
                    oTask.Notes = Me.txtNotes.Text
                    oTask.NotesInternal = Me.chkInternal.Checked
                    oTask.ApplyTax = Me.chkSalesTax.Checked
                    oTask.ApplyOP = Me.chkOP.Checked
                    oTask.StatsShare = Me.chkStatsShare.Checked
                    myRoom.colTasks.Add(oTask, "T" & oTask.Index)
                End If

                myRoom.Calculate()
                myRoom.MarkAsDirty()
                Call DisplayTasks()

                'add Misc item to price list
                If Me.chkAddToPriceList.Visible And Me.chkAddToPriceList.Checked Then
                    AddMISCToPriceList(UCase(Me.txtSection.Text), Me.txtDef.Text, ExtractCode(Me.cboMeasure.Text), _
                                              ExtractCode(Me.cboProcess.Text), UCase(Me.txtQuantifier.Text), _
                                              Me.txtMaterialCostPer.Text, Me.txtLaborCostPer.Text)
                End If
                ' Clearing the fields and setting EditItem to -1 returns the form to add mode for
                ' the next task.
                Call ClearTaskFields()
                EditItem = -1

            Catch
                'An error occurred. Could be a corrupt price list or whatever.

            End Try
        End If
    End Sub

    ''' <summary>
    ''' Replaces myRoom.colTasks with one clsTask per list row, in display order, with indexes and
    ''' keys "T0", "T1" and so on. The row whose Tag equals EditItem takes its values from the edit
    ''' fields; every other row is read from its sub-items.
    ''' </summary>
    Private Sub BuildTasksCollection()
        myRoom.colTasks.Clear()

        Dim i As Integer = 0
        Dim oTask As clsTask
        'Build task Collection
        For Each oItem As ListViewItem In Me.lvwTasks.Items
            For j As Integer = 0 To Me.lvwTasks.Columns.Count - 1
                ' Sub-items get their column's Name so they can be looked up by key such as "Sec"
                ' or "MatUnit" below.
                oItem.SubItems(j).Name = Me.lvwTasks.Columns(j).Name
            Next
            oTask = New clsTask
            oTask.Index = i

            If Me.EditItem = oItem.Tag Then
                'user is editing this item and we should get the values from the edit fields
                oTask.Section = UCase(Me.txtSection.Text)
                oTask.Code = UCase(Me.txtCode.Text)
                oTask.Process = Me.ExtractCode(Me.cboProcess.Text)
                oTask.Definition = Me.txtDef.Text
                oTask.Quantifier = Me.txtQuantifier.Text
                oTask.RandomNumberCalc = IIf(Me.txtQuantifier.Tag Is Nothing, "", Me.txtQuantifier.Tag)
                If IsNumeric(Me.txtQty.Text) Then oTask.Qty = Me.txtQty.Text
                oTask.Measure = Me.ExtractCode(Me.cboMeasure.Text)

                '----------------------------------------------------------------
                Try
                    If IsNumeric(oItem.SubItems("MatUnit").Text) Then
                        ' The unit-cost sub-item Tag holds "base|user", e.g. "12.50|0" gives
                        ' MaterialCostPer 12.50 and UserMaterialCostPer 0. It is read only when
                        ' the displayed text is numeric.
                        Dim myArray() As String = Split(oItem.SubItems("MatUnit").Tag, "|")
                        oTask.MaterialCostPer = myArray(0)
                        oTask.UserMaterialCostPer = myArray(1) 'do not use the displayed value as Overheads should not be included in the UserMatCostPer
                    End If
                    If IsNumeric(oItem.SubItems("LabUnit").Text) Then
                        Dim myArray() As String = Split(oItem.SubItems("LabUnit").Tag, "|")
                        oTask.LaborCostPer = myArray(0)
                        oTask.UserLaborCostPer = myArray(1)
                    End If

                    'save user price changes:
                    If Len(Trim(Me.txtMaterialCostPer.Text)) > 0 AndAlso oTask.AdjustedMaterialCostPer <> CSng(Me.txtMaterialCostPer.Text) Then
                        oTask.UserMaterialCostPer = Me.txtMaterialCostPer.Text
                    End If
                    If Len(Trim(Me.txtLaborCostPer.Text)) > 0 AndAlso oTask.AdjustedLaborCostPer <> CSng(Me.txtLaborCostPer.Text) Then
                        oTask.UserLaborCostPer = Me.txtLaborCostPer.Text
                    End If
                Catch
                End Try

                oTask.Dep = Convert.ToInt32(Me.txtDep.Value)
                oTask.Notes = Me.txtNotes.Text
                oTask.NotesInternal = Me.chkInternal.Checked
                oTask.ApplyTax = Me.chkSalesTax.Checked
                oTask.ApplyOP = Me.chkOP.Checked
                oTask.StatsShare = Me.chkStatsShare.Checked

            Else

                oTask.Section = oItem.SubItems("Sec").Text
                oTask.Code = oItem.SubItems("Code").Text
                oTask.Process = oItem.SubItems("Pr").Text
                oTask.Definition = oItem.SubItems("Desc").Text
                oTask.Quantifier = oItem.SubItems("Quant").Text
                oTask.RandomNumberCalc = IIf(oItem.SubItems("Quant").Tag Is Nothing, "", oItem.SubItems("Quant").Tag)
                If IsNumeric(oItem.SubItems("Qty").Text) Then oTask.Qty = oItem.SubItems("Qty").Text
                oTask.Measure = oItem.SubItems("UOM").Text

                If IsNumeric(oItem.SubItems("MatUnit").Text) Then
                    Dim myArray() As String = Split(oItem.SubItems("MatUnit").Tag, "|")
                    oTask.MaterialCostPer = myArray(0)
                    oTask.UserMaterialCostPer = myArray(1) 'do not use the displayed value as Overheads should not be included in the UserMatCostPer
                End If
                If IsNumeric(oItem.SubItems("LabUnit").Text) Then
                    Dim myArray() As String = Split(oItem.SubItems("LabUnit").Tag, "|")
                    oTask.LaborCostPer = myArray(0)
                    oTask.UserLaborCostPer = myArray(1)
                End If

                ' A depreciation text that cannot be converted leaves Dep at its default.
                Try
                    oTask.Dep = oItem.SubItems("Dp").Text
                Catch
                End Try
                oTask.Notes = oItem.SubItems("Notes").Text
                ' Any Tag on the Notes sub-item marks the notes as internal, whatever its value.
                If oItem.SubItems("Notes").Tag Is Nothing Then
                    oTask.NotesInternal = False
                Else
                    oTask.NotesInternal = True
                End If
                ' An untagged Section sub-item defaults tax, O&P and stats sharing to on.
                ' Otherwise its Tag holds three pipe-separated flags, e.g. "1|0|1" gives ApplyTax
                ' True, ApplyOP False, StatsShare True.
                If oItem.SubItems("Sec").Tag Is Nothing Then
                    oTask.ApplyTax = True
                    oTask.ApplyOP = True
                    oTask.StatsShare = True
                Else
                    Dim myItem() As String = Split(oItem.SubItems("Sec").Tag, "|")
                    oTask.ApplyTax = IIf(myItem(0) = 1, True, False)
                    oTask.ApplyOP = IIf(myItem(1) = 1, True, False)
                    oTask.StatsShare = IIf(myItem(2) = 1, True, False)
                End If

            End If

            myRoom.colTasks.Add(oTask, "T" & i)
            i += 1
        Next
    End Sub

    ''' <summary>
    ''' Copies the selected rows into colCopyTasks as new clsTask objects, reading sub-items by name
    ''' as BuildTasksCollection does. No Index or key is assigned, and the tax, O&amp;P and stats
    ''' flags are not read, so those keep clsTask's defaults.
    ''' </summary>
    Private Sub BuildSelectedTasksCollection()
        colCopyTasks.Clear()

        Dim oTask As clsTask
        'Build task Collection
        For Each oItem As ListViewItem In Me.lvwTasks.SelectedItems
            oTask = New clsTask

            oTask.Section = oItem.SubItems("Sec").Text
            oTask.Code = oItem.SubItems("Code").Text
            oTask.Process = oItem.SubItems("Pr").Text
            oTask.Definition = oItem.SubItems("Desc").Text
            oTask.Quantifier = oItem.SubItems("Quant").Text
            oTask.RandomNumberCalc = IIf(oItem.SubItems("Quant").Tag Is Nothing, "", oItem.SubItems("Quant").Tag)
            If IsNumeric(oItem.SubItems("Qty").Text) Then oTask.Qty = oItem.SubItems("Qty").Text
            oTask.Measure = oItem.SubItems("UOM").Text

            If IsNumeric(oItem.SubItems("MatUnit").Text) Then
                Dim myArray() As String = Split(oItem.SubItems("MatUnit").Tag, "|")
                oTask.MaterialCostPer = myArray(0)
                oTask.UserMaterialCostPer = myArray(1) 'do not use the displayed value as Overheads should not be included in the UserMatCostPer
            End If
            If IsNumeric(oItem.SubItems("LabUnit").Text) Then
                Dim myArray() As String = Split(oItem.SubItems("LabUnit").Tag, "|")
                oTask.LaborCostPer = myArray(0)
                oTask.UserLaborCostPer = myArray(1)
            End If
            Try
                oTask.Dep = oItem.SubItems("Dp").Text
            Catch ex As Exception

            End Try
            oTask.Notes = oItem.SubItems("Notes").Text
            If oItem.SubItems("Notes").Tag Is Nothing Then
                oTask.NotesInternal = False
            Else
                oTask.NotesInternal = True
            End If

            colCopyTasks.Add(oTask)
        Next
    End Sub

    ''' <summary>
    ''' Returns the upper-cased text before the first "]" with any "[" removed, e.g. "[sf] Square
    ''' feet" gives "SF". Text without brackets is returned whole and upper-cased.
    ''' </summary>
    Private Function ExtractCode(ByVal InString As String) As String
        Dim myString() As String = Split(InString, "]")
        Return UCase(Replace(myString(0), "[", ""))
    End Function

    ''' <summary>
    ''' Returns the trimmed text after the first "]", e.g. "[SF] Square feet" gives "Square feet".
    ''' Text with no "]" is returned whole, trimmed. With more than one "]", only the part between
    ''' the first and second is returned.
    ''' </summary>
    Private Function ExtractDescription(ByVal InString As String) As String

        Dim myString() As String = Split(InString, "]")
        If UBound(myString) = 0 Then
            ReDim myString(1)
            myString(0) = ""
            myString(1) = InString
        End If
        Return Trim(myString(1))

    End Function
End Class
