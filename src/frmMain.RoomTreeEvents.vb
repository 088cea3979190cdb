' Event handlers for the main form's project tree and the menus around it. Each tree node's Tag
' holds three '|'-separated fields. Selection and right-click read those fields to find a building
' (the first field, or the first two joined by '|') and a room (the third field), and store them
' in the shared myBuilding and myRoom. Most other handlers then act on those shared fields: the
' task-list menus rewrite per-task flag strings, the randomize routines alter the tasks picked in
' lvwTasks, and the measurement handlers edit myRoom's wall and report settings. Edits are
' followed by MarkAsDirty, usually with a redisplay call after it, while the report menus drive
' frmPrint.
Imports System.io
Imports ARMSoft.FlexibleTreeView
Imports ARMSoft.FlexibleTreeView.Constants
Imports ARMSoft.FlexibleTreeView.Events
Imports ARMSoft.FlexibleTreeView.Nodes

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form


    '   Objects for the quick buttons


#Region "Weird and Wonderful Worlds"

    ''' <summary>
    ''' Runs while something is dragged over the tree. In some source/target combinations it exits
    ''' and leaves e.Effect untouched; in the rest it assigns e.Effect. Which combination applies
    ''' depends on DragDropState.Position (0 for a drop onto a node, otherwise before or after it),
    ''' on node levels, and on which Tag fields are empty.
    ''' </summary>
    Private Sub ftvwProject_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles ftvwProject.DragOver

        '   Purpose :   Checks what node can be dragged to which node

        '   Inputs  :   sender  = *FlexibleTreeView
        '               e       = *System.EventArgs 

        '   Outputs :   None


        Dim s As ARMSoft.FlexibleTreeView.FlexibleTreeView
        Dim n, ns As ARMSoft.FlexibleTreeView.Nodes.Node

        s = CType(sender, ARMSoft.FlexibleTreeView.FlexibleTreeView)

        ' With no real target under the pointer and a selected node below the root level, the
        ' effect is assigned and nothing else is checked. The And operator evaluates both sides,
        ' so SelectedNode is read even when a target exists.
        If s.DragDropState.RealTargetNode Is Nothing And s.SelectedNode.Level > 0 Then
            e.Effect = DragDropEffects.Move & DragDropEffects.None
            Exit Sub
        End If

        Try

            ' A multi-selection whose nodes sit on different levels is handled the same way as a
            ' missing target. Any exception raised while reading the list is swallowed, and the
            ' position checks below still run.
            For Each n In s.SelectedNodesList
                If n.Level <> s.SelectedNodesList(0).Level Then
                    e.Effect = DragDropEffects.Move & DragDropEffects.None
                    Exit Sub
                End If
            Next

        Catch

        End Try

        With s.DragDropState

            ' Position 0 means a drop onto TargetNode. Both Tags are split on '|' and fields 1 and
            ' 2 are indexed, so every node Tag must contain at least two separators; a shorter Tag
            ' throws here, outside any Try.
            If .Position = 0 Then
                '   We're dragging to a room or a building
                '   So, it all depends on the node we're dragging
                n = s.SelectedNodesList(0)

                '   Check that we do have a building/otherroom, not just a room
                Dim SourceNode() As String = Split(n.Tag, "|")
                Dim TargetNode() As String = Split(.TargetNode.Tag, "|")

                ' Source with fields 1 and 2 both empty, such as Tag 'Main||': the effect is
                ' assigned whatever the target is.
                If SourceNode(1).Length = 0 And SourceNode(2).Length = 0 Then
                    e.Effect = DragDropEffects.Move & DragDropEffects.None
                ElseIf SourceNode(2).Length = 0 Then
                    ' Source with only field 2 empty, such as 'Main|Garage|': dropping onto a node
                    ' whose fields 1 and 2 are both empty exits, and dropping onto any other node
                    ' assigns the effect.
                    If TargetNode(1).Length = 0 And TargetNode(2).Length = 0 Then
                        Exit Sub
                    Else
                        e.Effect = DragDropEffects.Move & DragDropEffects.None
                    End If
                Else
                    'we are moving a room
                    If TargetNode(2).Length > 0 Then
                        ' Source with field 2 filled: the effect is assigned when the target's
                        ' field 2 is also filled, and left alone otherwise.
                        e.Effect = DragDropEffects.Move & DragDropEffects.None
                    Else
                        Exit Sub
                    End If
                End If
            Else
                '   We're dragging before/after
                '   The only limitation is that we cannot drag a room/outbuilding to one that is higher up in the tree
                n = s.SelectedNodesList(0)
                ' For before/after drops, only the first selected node is compared with the
                ' target; the loop above has already dealt with selections that span levels.
                ns = .TargetNode
                ' A smaller Level is nearer the root, so this branch covers a source placed
                ' beside a target on another level, higher up or lower down.
                If n.Level <> ns.Level Then
                    e.Effect = DragDropEffects.Move & DragDropEffects.None
                Else
                    Exit Sub
                End If
            End If

        End With

    End Sub

    ''' <summary>
    ''' Empty handler; the tree getting focus triggers nothing here.
    ''' </summary>
    Private Sub ftvwProject_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ftvwProject.GotFocus

    End Sub

    ''' <summary>
    ''' On a right click, selects the node under the pointer, resolves myBuilding and myRoom from
    ''' its Tag, and opens the room or building menu at the cursor. Any failure, such as no node
    ''' under the pointer leaving n as Nothing, is swallowed by the outer Catch, and no menu opens.
    ''' </summary>
    Private Sub ftvwProject_MouseDown(ByVal pTreeview As ARMSoft.FlexibleTreeView.FlexibleTreeView, ByVal pArgs As ARMSoft.FlexibleTreeView.MouseActionArgs) Handles ftvwProject.MouseDown

        '   Purpose :   Handles right click of menu items

        '   Inputs  :   pTreeview   = *FlexibleTreeView
        '               pArgs       = *MouseActionArgs

        '   Outputs :   None


        Try
            If pArgs.Button = MouseButtons.Right Then

                Dim n As ARMSoft.FlexibleTreeView.Nodes.Node
                Dim SearchPhrase As String

                '   Get the building/room that we are right-mouse-clicking
                n = ftvwProject.GetNodeAt(pArgs.Location)
                ftvwProject.SelectedNode = n

                '   Make sure that clsBuilding and clsRoom are set so the option menus work accordingly
                Dim s() As String = Split(n.Tag, "|")

                ' The building key is field 0, or fields 0 and 1 joined by '|' when field 1 is
                ' set, and it is compared with building names. Tag 'Main|Garage|Bath' gives
                ' 'Main|Garage'.
                SearchPhrase = s(0)
                If s(1).Length > 0 Then
                    SearchPhrase = s(0) & "|" & s(1)
                End If

                Dim b As clsBuilding
                ' When no building name matches, myBuilding keeps the value from an earlier
                ' selection, and the room lookup below searches that building.
                For Each b In myProject.Buildings
                    If b.Name = SearchPhrase Then
                        myBuilding = b
                        Exit For
                    End If
                Next

                ' A filled third field chooses the room menu. The menu is shown even if no room of
                ' that name was found, in which case myRoom still holds its previous value.
                If s(2).Length > 0 Then
                    Dim r As clsRoom
                    Try
                        For Each r In myBuilding.Rooms
                            If r.Name = s(2) Then
                                myRoom = r
                                Exit For
                            End If
                        Next
                    Catch
                        '   No rooms
                    End Try
                    ' Cursor.Position gives the pointer in screen coordinates, and both menus are
                    ' shown at that point.
                    mnuRoom.Show(Cursor.Position.X, Cursor.Position.Y)
                Else
                    mnuBuilding.Show(Cursor.Position.X, Cursor.Position.Y)
                End If
            End If

        Catch

        End Try

    End Sub

    ''' <summary>
    ''' Refreshes the right-hand panels whenever the tree selection changes. It resolves myBuilding
    ''' and myRoom from the first selected node's Tag in the same way as the right-click handler. It
    ''' then shows the room's tabs and results for a room node, or the task summary for any other
    ''' node.
    ''' </summary>
    Private Sub ftvwProject_SelectionChanged(ByVal pTreeview As ARMSoft.FlexibleTreeView.FlexibleTreeView, ByVal pArgs As ARMSoft.FlexibleTreeView.SelectionChangedEventArgs) Handles ftvwProject.SelectionChanged

        '   Purpose :   Handles selected node section

        '   Inputs  :   pTreeview   = *FlexibleTreeView
        '               pArgs       = *SelectionChangedEventArgs

        '   Outputs :   None


        Dim n As ARMSoft.FlexibleTreeView.Nodes.Node
        Dim b As clsBuilding
        Dim r As clsRoom
        Dim s() As String
        Dim SearchPhrase As String

        '   Don't allow a combination of room/building/other rooms to be selected at the same time
        Try
            ' With more than one node selected, nodes on a different level from the first are
            ' deselected, and the handler exits without refreshing, so the panels keep showing the
            ' earlier node. Exceptions in this loop are swallowed.
            If pTreeview.SelectedNodesList.Count > 1 Then
                For Each n In pTreeview.SelectedNodesList
                    If n.Level <> pTreeview.SelectedNodesList.Item(0).Level Then
                        If n.IsSelected = True Then n.Deselect()
                    End If
                Next
                Exit Sub
            End If
        Catch
        End Try

        ' Nothing selected: the panels are left as they are.
        If pTreeview.SelectedNodesList.Count = 0 Then Exit Sub

        s = Split(pTreeview.SelectedNodesList(0).Tag, "|")

        SearchPhrase = s(0)
        If s(1).Length > 0 Then
            SearchPhrase = s(0) & "|" & s(1)
        End If

        For Each b In myProject.Buildings
            If b.Name = SearchPhrase Then
                myBuilding = b
                Exit For
            End If
        Next

        ' DisplayPropertyDetails runs after myBuilding is resolved and before either the room
        ' branch or the summary branch.
        DisplayPropertyDetails()

        If s(2).Length > 0 Then
            '   A room has been selected
            btnDups.Visible = False
            lvwAllTasks.Visible = False

            Try
                For Each r In myBuilding.Rooms
                    If r.Name = s(2) Then
                        myRoom = r
                        Exit For
                    End If
                Next
            Catch
                '   No rooms
            End Try

            ' If no room name matched, myRoom may still hold a room from an earlier selection.
            ' When it is set, its label and panels are shown, and a room with a positive decLength
            ' is switched to tab 1 before Calculate runs.
            If Not myRoom Is Nothing Then
                lblRoom.Text = myRoom.Name
                myTabs.Visible = True
                pnlQuickButtons.Visible = True
                pnlMacroHotKeys.Visible = True
                If myRoom.decLength > 0 Then    '   i.e. has it some measurements?
                    myTabs.SelectTab(1)
                End If
                myRoom.Calculate()
            End If

            ' The quick-button and hot-key panels follow the active tab and override the settings
            ' above: they are visible only on tab 1 and hidden on tab 0, even when myRoom was
            ' found.
            Select Case myTabs.SelectedIndex
                Case 0
                    pnlQuickButtons.Visible = False
                    pnlMacroHotKeys.Visible = False
                Case 1
                    pnlQuickButtons.Visible = True
                    pnlMacroHotKeys.Visible = True
            End Select

            ' The layout is resized after the visibility changes, then the task entry fields are
            ' cleared and the results are drawn for the current myRoom.
            SizeControls()
            ClearTaskFields()
            DisplayResults()

        Else
            ' Non-room node: the label shows the building key, so Tag 'Main|Garage|' gives 'Task
            ' Summary - Main|Garage', and the summary list replaces the room tabs.
            lblRoom.Text = "Task Summary - " & SearchPhrase
            lblRoom.ForeColor = Color.Green
            lvwAllTasks.Visible = True
            pnlQuickButtons.Visible = False
            pnlMacroHotKeys.Visible = False

            btnDups.Visible = True
            myTabs.Visible = False
            DisplaySummary()
        End If

    End Sub

#End Region


#Region "Top Navbar"

    ''' <summary>
    ''' Opens the report dialog modally. A form shown with ShowDialog is only hidden when it closes,
    ''' so Dispose releases it here.
    ''' </summary>
    Private Sub PrintToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintToolStripMenuItem1.Click

        '   Purpose :   Handles where the "Reports" button is clicked

        '   Inputs  :   sender  = *System.Object
        '               e       = *System.EventArgs

        '   Outputs :   None

        Dim f As New frmPrint

        f.ShowDialog()
        f.Dispose()
    End Sub

    ''' <summary>
    ''' Builds a PDF without showing frmPrint. The pictures-per-page and cost options are copied
    ''' from saved preferences into the dialog's controls before MakePDFReport(False) is called. An
    ''' empty returned file name skips the confirmation message.
    ''' </summary>
    Private Sub SaveToPDFToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveToPDFToolStripMenuItem.Click

        '   Purpose :   Handles where "Save to PDF" button is clicked

        '   Inputs  :   sender  = *System.Object
        '               e       = *System.EventArgs

        '   Outputs :   None

        Dim f As New frmPrint
        Dim FileName As String

        f.cboPicturesPerPage.SelectedIndex = myPreferences.ReportsPicturesPerPage
        f.chkIncludeCosts.Checked = myPreferences.ReportsShowCosts

        FileName = f.MakePDFReport(False)

        f.Dispose()

        If FileName.Length > 0 Then
            MsgBox("Your PDF has been saved at" & vbNewLine & vbNewLine & FileName & vbNewLine & vbNewLine & "To change the default save location, visit Configure > Global Preferences > Reports", vbInformation, "PDF Save Complete")
        End If
    End Sub

#End Region


#Region "Tasks Screen                      (Right click)"

    ''' <summary>
    ''' Sets the third character of each selected task's 'Sec' subitem Tag to '1', keeping
    ''' characters 1-2 and 4-5, so '10011' becomes '10111'. Any characters past the fifth are
    ''' dropped.
    ''' </summary>
    Private Sub IncludeTheseItemsInOverheadAndProfitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IncludeTheseItemsInOverheadAndProfitToolStripMenuItem.Click

        '   Purpose :   Handles if any or all selected items need to be included in overhead and profit

        '   Inputs  :   sender  = *System.Object
        '               e       = *System.EventArgs

        '   Outputs :   None

        Dim i As ListViewItem

        For Each i In lvwTasks.SelectedItems
            i.SubItems.Item("Sec").Tag = Mid(CType(i.SubItems.Item("Sec").Tag, String), 1, 2) & "1" & Mid(CType(i.SubItems.Item("Sec").Tag, String), 4, 2)
        Next

        ' MarkAsDirty, BuildTasksCollection and DisplayTasks run once, after every selected Tag
        ' has been rewritten, not once per item.
        myRoom.MarkAsDirty()
        BuildTasksCollection()
        DisplayTasks()

    End Sub

    ''' <summary>
    ''' Mirrors the include handler but writes '0' as the third character, so '10111' becomes
    ''' '10011'; the same refresh sequence follows the loop.
    ''' </summary>
    Private Sub ExcludeTheseItemsFromOverheadAndProfitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExcludeTheseItemsFromOverheadAndProfitToolStripMenuItem.Click

        '   Purpose :   Handles if any or all selected items need to be excluded from overhead and profit

        '   Inputs  :   sender  = *System.Object
        '               e       = *System.EventArgs

        '   Outputs :   None

        Dim i As ListViewItem

        For Each i In lvwTasks.SelectedItems
            i.SubItems.Item("Sec").Tag = Mid(CType(i.SubItems.Item("Sec").Tag, String), 1, 2) & "0" & Mid(CType(i.SubItems.Item("Sec").Tag, String), 4, 2)
        Next

        myRoom.MarkAsDirty()
        BuildTasksCollection()
        DisplayTasks()

    End Sub

    ''' <summary>
    ''' Replaces the first character of each selected 'Sec' Tag with '1' and keeps characters 2 to
    ''' 6, so '00011' becomes '10011'; the same refresh sequence follows.
    ''' </summary>
    Private Sub ApplySalesTaxToTheseItemsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ApplySalesTaxToTheseItemsToolStripMenuItem.Click

        '   Purpose :   Handles if any or all selected items need to have sales tax applied

        '   Inputs  :   sender  = *System.Object
        '               e       = *System.EventArgs

        '   Outputs :   None

        Dim i As ListViewItem

        For Each i In lvwTasks.SelectedItems
            i.SubItems.Item("Sec").Tag = "1" & Mid(CType(i.SubItems.Item("Sec").Tag, String), 2, 5)
        Next

        myRoom.MarkAsDirty()
        BuildTasksCollection()
        DisplayTasks()

    End Sub

    ''' <summary>
    ''' Writes '0' as the first character instead, so '10011' becomes '00011'.
    ''' </summary>
    Private Sub ExcludeSalesTaxFromTheseItemsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExcludeSalesTaxFromTheseItemsToolStripMenuItem.Click

        '   Purpose :   Handles if any or all selected items need to have sales tax excluded

        '   Inputs  :   sender  = *System.Object
        '               e       = *System.EventArgs

        '   Outputs :   None

        Dim i As ListViewItem

        For Each i In lvwTasks.SelectedItems
            i.SubItems.Item("Sec").Tag = "0" & Mid(CType(i.SubItems.Item("Sec").Tag, String), 2, 5)
        Next

        myRoom.MarkAsDirty()
        BuildTasksCollection()
        DisplayTasks()

    End Sub

    ''' <summary>
    ''' Shows the shared fTasksHelp form without blocking, placed at lvwTasks' Top and Left. Closing
    ''' a form shown with Show disposes it, so a new instance is created only when the previous one
    ''' has been disposed.
    ''' </summary>
    Private Sub lnkHelp_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkHelp.LinkClicked
        If fTasksHelp.IsDisposed Then fTasksHelp = New frmTasksHelp
        fTasksHelp.Top = lvwTasks.Top
        fTasksHelp.Left = lvwTasks.Left
        fTasksHelp.Show()
    End Sub

    ''' <summary>
    ''' Same behaviour as the help link, for the help picture.
    ''' </summary>
    Private Sub picHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picHelp.Click
        If fTasksHelp.IsDisposed Then fTasksHelp = New frmTasksHelp
        fTasksHelp.Top = lvwTasks.Top
        fTasksHelp.Left = lvwTasks.Left
        fTasksHelp.Show()
    End Sub

#End Region


#Region "Measurements Screen               (Exterior Walls)"

    ''' <summary>
    ''' Rebuilds the exterior-wall strings from the checked list, reading items in groups of four
    ''' with one letter per item: 'Y' when checked, 'X' otherwise. Items 0-3 belong to myRoom, and
    ''' each offset in colOffsets takes the next four (4-7 for the first, 8-11 for the second).
    ''' Checking items 0 and 2 gives myRoom 'YXYX'.
    ''' </summary>
    Private Sub lstExteriorWalls_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstExteriorWalls.SelectedIndexChanged

        '   Purpose :   Handles what walls are and are not exterior

        '   Inputs  :   sender  = *Object
        '               e       = *System.EventArgs

        '   Outputs :   None

        Try

            Dim i, x, y As Integer
            Dim r As clsRoom

            myRoom.ExteriorWalls = ""
            For i = 0 To 3
                If lstExteriorWalls.GetItemCheckState(i) = CheckState.Checked Then
                    myRoom.ExteriorWalls = myRoom.ExteriorWalls & "Y"
                Else
                    myRoom.ExteriorWalls = myRoom.ExteriorWalls & "X"
                End If
            Next
            x = 4
            For Each r In myRoom.colOffsets
                r.ExteriorWalls = ""
                For y = x To x + 3
                    ' If the list holds fewer than four items per room, GetItemCheckState throws.
                    ' The Catch swallows it, which leaves strings cleared or only partly rebuilt
                    ' and skips MarkAsDirty and DisplayResults.
                    If lstExteriorWalls.GetItemCheckState(y) = CheckState.Checked Then
                        r.ExteriorWalls = r.ExteriorWalls & "Y"
                    Else
                        r.ExteriorWalls = r.ExteriorWalls & "X"
                    End If
                Next
                x = x + 4
            Next
            myRoom.MarkAsDirty()
            DisplayResults()

        Catch

        End Try

    End Sub

#End Region


#Region "Measurements Screen               (CALCULATOR)"

    ''' <summary>
    ''' Changes the labor cost per unit of each task selected in lvwTasks by a random percentage
    ''' taken from the preference range. Nothing happens unless RandomLaborMax is above
    ''' RandomLaborMin.
    ''' </summary>
    Private Sub RandomizeLabor()

        '   Purpose :   Randomly adjusts the cost value

        '   Inputs  :   None

        '   Outputs :   None

        Dim Perc, LaborCost As Single
        Dim i As Integer
        Dim t As ListViewItem
        Dim tt As clsTask

        If myPreferences.RandomLaborMin = 0 And myPreferences.RandomLaborMax = 0 Then Exit Sub
        If myPreferences.RandomLaborMax <= myPreferences.RandomLaborMin Then Exit Sub

        Try
            For Each t In lvwTasks.SelectedItems
                ' Each list item's Tag holds a zero-based index, and colTasks is addressed from
                ' one, hence i + 1.
                i = t.Tag
                tt = myRoom.colTasks(i + 1)

                LaborCost = tt.UserLaborCostPer
                ' A zero cost ends the whole method, so later selected items are not changed
                ' either.
                If LaborCost = 0 Then Exit Sub

                ' Repeats until the cost differs from its starting value, so a draw that changes
                ' nothing, such as a Perc of 0, is retried.
                Do While tt.UserLaborCostPer = LaborCost
                    ' The bounds are scaled by 100 before the draw and the result is divided by
                    ' 100. If the draw returns 750, Perc is 7.5, and a cost of 40 becomes 40 + 40
                    ' * 7.5 / 100 = 43.
                    Perc = GetRandomNumber(myPreferences.RandomLaborMin * 100, myPreferences.RandomLaborMax * 100) / 100
                    ' Only a negative cost reaches this branch, since zero has already exited; it
                    ' is replaced by the absolute value of Perc instead of being scaled.
                    If tt.UserLaborCostPer <= 0 Then
                        If Perc > 0 Then
                            '   Leave it positive
                            tt.UserLaborCostPer = Perc
                        Else
                            tt.UserLaborCostPer = -Perc
                        End If
                    Else
                        tt.UserLaborCostPer = tt.UserLaborCostPer + (tt.UserLaborCostPer * Perc) / 100
                    End If
                Loop
            Next
        Catch

        End Try

    End Sub

    ''' <summary>
    ''' Material counterpart of RandomizeLabor, with the same range checks, zero exit, retry loop
    ''' and scaling, applied to UserMaterialCostPer using the RandomMaterials preferences.
    ''' </summary>
    Private Sub RandomizeMaterials()

        '   Purpose :   Randomly adjusts the cost value

        '   Inputs  :   None

        '   Outputs :   None

        Dim Perc, MatCost As Single
        Dim i As Integer
        Dim t As ListViewItem
        Dim tt As clsTask

        If myPreferences.RandomMaterialsMin = 0 And myPreferences.RandomMaterialsMax = 0 Then Exit Sub
        If myPreferences.RandomMaterialsMax <= myPreferences.RandomMaterialsMin Then Exit Sub

        Try
            For Each t In lvwTasks.SelectedItems
                i = t.Tag
                tt = myRoom.colTasks(i + 1)

                MatCost = tt.UserMaterialCostPer
                If MatCost = 0 Then Exit Sub

                Do While tt.UserMaterialCostPer = MatCost
                    Perc = GetRandomNumber(myPreferences.RandomMaterialsMin * 100, myPreferences.RandomMaterialsMax * 100) / 100
                    If tt.UserMaterialCostPer <= 0 Then
                        If Perc > 0 Then
                            '   Leave it positive
                            tt.UserMaterialCostPer = Perc
                        Else
                            tt.UserMaterialCostPer = -Perc
                        End If
                    Else
                        tt.UserMaterialCostPer = tt.UserMaterialCostPer + (tt.UserMaterialCostPer * Perc) / 100
                    End If
                Loop
            Next
        Catch

        End Try
    End Sub

    ''' <summary>
    ''' Changes each selected task's Qty by a random percentage from the RandomQty preferences,
    ''' keeps whole quantities whole, and records the change in the task's Quantifier. Unlike the
    ''' cost routines it has no range check; instead each item gets at most 100 draws.
    ''' </summary>
    Private Sub RandomizeQty()

        '   Purpose :   Randomly adjusts the Qty value

        '   Inputs  :   None

        '   Outputs :   None

        Dim Diff, Perc, Qty As Single
        Dim i, Cnt As Integer
        Dim t As ListViewItem
        Dim tt As clsTask
        Dim WholeNums As Boolean

        Try
            For Each t In lvwTasks.SelectedItems
                i = t.Tag
                tt = myRoom.colTasks(i + 1)

                Qty = tt.Qty
                WholeNums = False
                ' A quantity with no fractional part is treated as whole: new values are truncated
                ' with Int, and only a change in the integer part ends the loop.
                If Int(Qty) = Qty Then WholeNums = True
                Cnt = 100

                If WholeNums Then
                    ' For example, Qty 10 with Perc 7.5 gives Int(10.75) = 10, which is unchanged,
                    ' so another draw is made; Perc 15 then gives Int(11.5) = 11 and the loop
                    ' ends.
                    Do While Int(tt.Qty) = Int(Qty)
                        Perc = GetRandomNumber(myPreferences.RandomQtyMin * 100, myPreferences.RandomQtyMax * 100) / 100
                        If tt.Qty <= 0 Then
                            'new quantity
                            If Perc > 0 Then
                                '   Leave it positive
                                tt.Qty = Int(Perc)
                            Else
                                tt.Qty = Int(-Perc)
                            End If
                        Else
                            tt.Qty = Int(tt.Qty + (tt.Qty * Perc) / 100)
                        End If
                        ' A result of 0 is reset to the original quantity, so the loop draws again
                        ' instead of keeping a zero.
                        If tt.Qty = 0 Then tt.Qty = Qty
                        Cnt = Cnt - 1
                        If Cnt < 1 Then Exit Do
                    Loop
                Else
                    ' Fractional quantities keep their exact new value, and the loop ends on any
                    ' change at all.
                    Do While tt.Qty = Qty
                        Perc = GetRandomNumber(myPreferences.RandomQtyMin * 100, myPreferences.RandomQtyMax * 100) / 100
                        If tt.Qty <= 0 Then
                            'new quantity
                            If Perc > 0 Then
                                '   Leave it positive
                                tt.Qty = Perc
                            Else
                                tt.Qty = -Perc
                            End If
                        Else
                            tt.Qty = tt.Qty + (tt.Qty * Perc) / 100
                        End If
                        If tt.Qty = 0 Then tt.Qty = Qty
                        Cnt = Cnt - 1
                        If Cnt < 1 Then Exit Do
                    Loop
                End If

                ' When all 100 draws fail, a message is shown and the method ends, leaving any
                ' later selected items unchanged.
                If Cnt < 1 Then
                    MsgBox("Sorry, iScope tried 100 times to randomize this Quantity but did not result in a new number", vbInformation, "Randomize")
                    Exit Sub
                End If
                Diff = tt.Qty - Qty
                ' The old Quantifier is wrapped in brackets and the signed difference is appended.
                ' With Quantifier 'L*W', going from 10 to 12 gives '(L*W)+2.00' and going to 8
                ' gives '(L*W)-2.00'; repeated runs nest the brackets.
                tt.Quantifier = "(" & tt.Quantifier & ")" & IIf(Diff > 0, "+" & Format(Diff, "###0.00"), "-" & Format(-Diff, "###0.00"))
            Next
        Catch

        End Try

    End Sub

    ''' <summary>
    ''' Shows the calculator panel and, when QString has text, loads it trimmed with the caret at
    ''' the end. The panel is made visible before the Try, so a Nothing QString, whose Length
    ''' throws, still leaves it visible with its old text.
    ''' </summary>
    Private Sub ShowCalculator(ByVal QString As String)

        '   Purpose :   Shows the calculator and it's content

        '   Inputs  :   QString = *String

        '   Outputs :   None

        pnlCalc.Visible = True

        Try
            If QString.Length > 0 Then
                txtResult.Text = Trim(QString)
                txtResult.SelectionStart = txtResult.TextLength
            End If
        Catch

        End Try

    End Sub

#End Region


#Region "Macro"

    '   Purpose :   Everything to do with apply random and duplicate tasks

    '   Inputs  :   None

    '   Outputs :   None

    Private Sub ApplyARandomPriceAdjustmentToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ApplyARandomPriceAdjustmentToolStripMenuItem.Click


        ' RandomCostOption picks materials (0), labor (1) or both (2). Any other value changes
        ' nothing, yet the room is still marked dirty and the tasks redisplayed.
        Select Case myPreferences.RandomCostOption
            Case 0
                RandomizeMaterials()
            Case 1
                RandomizeLabor()
            Case 2
                RandomizeMaterials()
                RandomizeLabor()
        End Select
        myRoom.MarkAsDirty()
        DisplayTasks()

    End Sub

    Private Sub ApplyARandomQuantityAdjustmentToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ApplyARandomQuantityAdjustmentToolStripMenuItem.Click

        ' RandomizeQty shows its own failure message, and the room is marked dirty and redisplayed
        ' in either case.
        RandomizeQty()
        myRoom.MarkAsDirty()
        DisplayTasks()

    End Sub

    Private Sub DuplicateTasksToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DuplicateTasksToolStripMenuItem.Click

        ' The selected tasks are collected first and then pasted into myRoom.
        BuildSelectedTasksCollection()
        PasteTasks(myRoom)

    End Sub

#End Region

#Region "Show / Hide Measurements : PDF Reports"

    '   Purpose :   Show or Hide measurements 

    '   Inputs  :   None

    '   Outputs :   None

    Private Sub ShowMeasurementsInTheReportToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowMeasurementsInTheReportToolStripMenuItem.Click
        ' Rooms are matched by node Text, not Tag, across every building, so every room whose name
        ' equals a selected node's text is changed, in any building. Setting the checkbox raises
        ' CheckedChanged, which copies the state to myRoom when its flag differs.
        Dim n As Node
        For Each n In ftvwProject.SelectedNodes
            For Each b As clsBuilding In myProject.Buildings
                For Each r As clsRoom In b.Rooms
                    If r.Name = n.Text Then
                        r.ShowMeasurementsInReport = True
                        chkShowMeasurements.Checked = True
                        r.MarkAsDirty()
                    End If
                Next
            Next
        Next
    End Sub

    ''' <summary>
    ''' Mirror of the show handler: matching rooms get ShowMeasurementsInReport set to False and the
    ''' checkbox is cleared, with the same CheckedChanged effect on myRoom.
    ''' </summary>
    Private Sub HideMeasurementsInTheReportToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HideMeasurementsInTheReportToolStripMenuItem.Click
        Dim n As Node
        For Each n In ftvwProject.SelectedNodes
            For Each b As clsBuilding In myProject.Buildings
                For Each r As clsRoom In b.Rooms
                    If r.Name = n.Text Then
                        r.ShowMeasurementsInReport = False
                        chkShowMeasurements.Checked = False
                        r.MarkAsDirty()
                    End If
                Next
            Next
        Next
    End Sub

    ''' <summary>
    ''' Copies the checkbox state to myRoom. The equality check exits when the flag already matches,
    ''' as it does after the menu handlers above set both, so the room is not marked dirty twice. A
    ''' missing myRoom throws here and the exception is swallowed.
    ''' </summary>
    Private Sub chkShowMeasurements_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkShowMeasurements.CheckedChanged
        Try
            If chkShowMeasurements.Checked = myRoom.ShowMeasurementsInReport Then Exit Sub
            myRoom.ShowMeasurementsInReport = chkShowMeasurements.Checked
            myRoom.MarkAsDirty()
        Catch

        End Try
    End Sub

#End Region

End Class
