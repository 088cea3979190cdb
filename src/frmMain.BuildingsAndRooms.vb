' Keeps a project's building, unit and room tree in step with the database, and shows the estimate
' for the selected room or building. Buildings are top-level tree nodes. Units and rooms placed
' directly in a building are their children, and unit rooms sit one level lower. Names join levels
' with "|", so a unit is stored as a building called "Building|Unit". The edit actions save
' pending data with SaveAllData, change stored rows through modDB routines or a dialog, and in
' most cases reload myProject and rebuild the tree. The current selection is shared through
' myProject, myBuilding and myRoom, which the display routines read.
Imports System.Math
Imports System.Data.OleDb
Imports iScopeDLL
Imports ICSharpCode.SharpZipLib.Zip
Imports ARMSoft.FlexibleTreeView
Imports ARMSoft.FlexibleTreeView.Nodes
Imports System.Text.RegularExpressions

Partial Public Class frmMain

    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' After a drag in the tree, finds moved units and rooms by comparing each node's current
    ''' position with the path in its Tag, then moves or renames their stored rows and writes
    ''' display sequences for every building, unit and room. Tags hold "Building|Unit|Room" with
    ''' empty parts: a unit is "B|U||", a room directly in a building is "B||R", and a room in a
    ''' unit is "B|U|R". A name clash stops the whole save and rebuilds the tree from the loaded
    ''' data.
    ''' </summary>
    Private Sub SaveTreeViewSequence()
        Dim bFlatTree = False
        Dim nR = 0
        Dim nU = 0
        Dim sKey As String = ""
        Dim nodexx As Node
        Dim NodeDirDrag As Node
        Dim x As clsBuilding
        Dim Location() As String
        Dim rx As clsRoom
        Dim aax As Node
        Dim LocationA() As String
        Dim ax2 As clsBuilding
        Dim rx2 As clsRoom
        Dim LocationStorage() As String
        Dim aaax As Node
        Dim LocationRoom() As String
        Dim nBldgSeq = 0

        ' Rebuild the Key tags in the treeview element so that they are ready to be saved
        If fpw Is Nothing Then fpw = New frmPleaseWait
        fpw.lblMessage.Text = "Updating..."
        fpw.Show()
        Application.DoEvents()
        Enabled = False

        ' Any exception ends both passes silently. The save, reload and rebuild after End Try
        ' still run, so moves and sequences written before the failure stay.
        Try

            ' Save the Building and Unit sequences first
            For Each nodexx In ftvwProject.Nodes
                ' First pass detects and applies moves. Second-level nodes are either units (Tag
                ' ending "||") or rooms placed directly in the building.
                For Each NodeDirDrag In nodexx.Nodes
                    ' Building
                    If NodeDirDrag.Tag.ToString().EndsWith("||") Then
                        ' Building
                        sKey = nodexx.Text & "|" & NodeDirDrag.Text & "||"
                        ' This is the key the unit would have under its current parent, and a
                        ' different Tag means it was dragged or renamed. For example, Tag
                        ' "North|U1||" under node "South" gives key "South|U1||".
                        If sKey <> NodeDirDrag.Tag Then
                            ' Has moved - Check for name conflict before saving
                            For Each x In myProject.Buildings
                                ' A unit is stored as a building named "Building|Unit", so any
                                ' existing building with the target name is a clash.
                                If x.Name = nodexx.Text & "|" & NodeDirDrag.Text Then
                                    fpw.Hide()
                                    MsgBox("A unit named '" & NodeDirDrag.Text & "' already exists in Building '" & nodexx.Text & "'" & vbCrLf & "Rename the unit before moving it", MsgBoxStyle.Exclamation, "Unit name conflict")
                                    ' Early exits hide the wait form and re-enable the form
                                    ' themselves, because they leave before the cleanup at the
                                    ' end.
                                    BuildTreeView()
                                    Enabled = True
                                    Exit Sub
                                End If
                            Next
                            ' Pending edits are saved before stored rows are renamed, so the later
                            ' reload does not drop them.
                            SaveAllData()
                            bFlatTree = True
                            ' With "||" stripped, the old and new names in the example above are
                            ' "North|U1" and "South|U1".
                            RenameBuilding(myProject.ProjectName, Replace(CStr(NodeDirDrag.Tag), "||", ""), Replace(sKey, "||", ""))
                        End If
                    Else
                        ' Unit
                        sKey = nodexx.Text & "||" & NodeDirDrag.Text
                        ' A building-level room's key is "Building||Room". It differs from the Tag
                        ' when the room was dragged under another building.
                        If sKey <> NodeDirDrag.Tag Then
                            ' Has moved - Check for name conflict before saving
                            For Each x In myProject.Buildings
                                For Each rx In x.Rooms
                                    ' Only a room of the same name already in the target building
                                    ' blocks the move.
                                    If x.Name = nodexx.Text And rx.Name = NodeDirDrag.Text Then
                                        ' Rooms cannot match buildings
                                        fpw.Hide()
                                        MsgBox("A room named '" & NodeDirDrag.Text & "' already exists in Building '" & nodexx.Text & "'" & vbCrLf & "Rename the room before moving it", MsgBoxStyle.Exclamation, "Room name conflict")
                                        BuildTreeView()
                                        Enabled = True
                                        Exit Sub
                                    End If
                                Next
                            Next
                            SaveAllData()
                            bFlatTree = True
                            ' Tag "North||Kitchen" splits into "North", "", "Kitchen", so element
                            ' 0 is the building the room came from.
                            Location = Split(NodeDirDrag.Tag, "|")
                            MoveRoom(myProject.ProjectName, NodeDirDrag.Text, Location(0), nodexx.Text)
                        End If
                    End If
                    ' Rooms now
                    For Each aax In NodeDirDrag.Nodes
                        ' Third-level nodes are rooms inside a unit. Their Tag is matched against
                        ' their unit's loaded Tag, "Building|Unit|Room", so rooms that moved with
                        ' their unit, which was renamed above, are not moved again.
                        sKey = Replace(CStr(NodeDirDrag.Tag), "||", "|") & aax.Text
                        ' A room under unit Tag "South|U1||" gets key "South|U1|Bath". It differs
                        ' from the room's Tag when the room was dragged into this unit from
                        ' elsewhere.
                        If sKey <> aax.Tag Then
                            ' Has moved - Check for name conflict before saving
                            For Each ax2 In myProject.Buildings
                                For Each rx2 In ax2.Rooms
                                    ' The clash check targets the unit's stored building name
                                    ' "Building|Unit", not the top-level building.
                                    If ax2.Name = nodexx.Text & "|" & NodeDirDrag.Text And rx2.Name = aax.Text Then
                                        ' Rooms cannot match buildings
                                        fpw.Hide()
                                        MsgBox("A room named '" & aax.Text & "' already exists in Unit '" & nodexx.Text & "|" & NodeDirDrag.Text & "'" & vbCrLf & "Rename the room before moving it", MsgBoxStyle.Exclamation, "Room name conflict")
                                        BuildTreeView()
                                        Enabled = True
                                        Exit Sub
                                    End If
                                Next
                            Next
                            SaveAllData()
                            bFlatTree = True
                            LocationA = Split(aax.Tag, "|")
                            ' The source is "B" when the room was directly in a building (Tag
                            ' "B||R") and "B|U" when it came from a unit (Tag "B|U|R"). The target
                            ' is this unit.
                            MoveRoom(myProject.ProjectName, aax.Text, LocationA(0) & If(LocationA(1).Length > 0, "|" & LocationA(1), ""), nodexx.Text & "|" & NodeDirDrag.Text)
                        End If
                    Next
                Next
            Next
            If bFlatTree = True Then
                SaveCompleteToolStripMenuItem.Visible = True
                SaveWarningToolStripMenuItem.Visible = False
            End If
            ' Now save all Buildings and Units
            For Each nodexx In ftvwProject.Nodes
                ' Save the Building sequence
                nBldgSeq += 1
                ' Second pass: buildings are numbered 1, 2, 3 in tree order and stored through
                ' UpdateBuilding with that sequence.
                modDB.UpdateBuilding(myProject.ProjectName, nodexx.Text, nBldgSeq)
                ' Unit and room counters restart for each building. Rooms share one counter across
                ' the building's own rooms and all its units' rooms.
                nU = 0
                nR = 0
                ' Loop through the units and save them, followed by their rooms
                For Each aax In nodexx.Nodes
                    ' A unit Tag "B|U||" splits into "B", "U", "", "" and a room Tag "B||R" into
                    ' "B", "", "R", so an empty third part marks a unit.
                    LocationStorage = Split(aax.Tag, "|")
                    If LocationStorage(2).Length = 0 Then
                        ' Save the unit
                        nU += 1
                        ' Units are stored as buildings named "Building|Unit", so their order also
                        ' goes through UpdateBuilding.
                        modDB.UpdateBuilding(myProject.ProjectName, nodexx.Text & "|" & LocationStorage(1), nU)

                    Else
                        ' Save the room
                        nR += 1
                        modDB.UpdateRoomSequence(myProject.ProjectName, nodexx.Text, LocationStorage(2), nR)
                    End If

                    ' Rooms inside a unit are saved against "Building|Unit", using the unit name
                    ' from the unit's Tag. For example, unit U1 with rooms A and B, followed by
                    ' room C directly in the building, gives A=1, B=2, C=3.
                    For Each aaax In aax.Nodes
                        ' Save each Room
                        LocationRoom = Split(aaax.Tag, "|")
                        nR += 1
                        ' LocationRoom(2) is the room part of "B|U|R".
                        modDB.UpdateRoomSequence(myProject.ProjectName, nodexx.Text & "|" & LocationStorage(1), LocationRoom(2), nR)
                    Next
                Next
            Next

        Catch

        End Try

        ' This runs after an error or when nothing moved, so the tree and its Tags are rebuilt
        ' from freshly loaded data.
        SaveAllData()
        SaveCompleteToolStripMenuItem.Visible = True
        SaveWarningToolStripMenuItem.Visible = False
        myProject.Load(True, False)
        BuildTreeView()
        Enabled = True
        fpw.Hide()

    End Sub
    ''' <summary>
    ''' Saves first, lets frmRename change the stored name, then reloads the project and rebuilds
    ''' the tree so the new name appears. Errors are ignored.
    ''' </summary>
    Private Sub RenameThisRoomToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RenameThisRoomToolStripMenuItem.Click
        ' Launch a dialog to get the new name and then change it
        Dim f As New frmRename
        ' Building is set False before the dialog is shown.
        f.Building = False
        Try

            ' The data is saved before the dialog renames the rows, so the reload keeps the changes.
            SaveAllData()
            SaveCompleteToolStripMenuItem.Visible = True
            SaveWarningToolStripMenuItem.Visible = False
            f.ShowDialog()
            ' The reload runs after the modal dialog closes, whether or not a rename was made.
            myProject.Load(True, False)

            BuildTreeView()

        Catch

        End Try

    End Sub
    Private Sub DeleteThisRoomAndAllItsItemsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteThisRoomAndAllItsItemsToolStripMenuItem.Click
        DeleteMyRoom()
    End Sub
    ''' <summary>
    ''' Deletes the room named by the selected tree node from myBuilding after confirmation. Only
    ''' Yes proceeds; No and Cancel leave everything unchanged.
    ''' </summary>
    Private Sub DeleteMyRoom()
        If MsgBox("If you continue, room '" & ftvwProject.SelectedNode.Text & "' will be permanently deleted" & vbCrLf & "Do you want to continue ?", MsgBoxStyle.YesNoCancel + MsgBoxStyle.Question, "Confirm DELETE") = MsgBoxResult.Yes Then
            Try

                SaveAllData()
                SaveCompleteToolStripMenuItem.Visible = True
                SaveWarningToolStripMenuItem.Visible = False
                ' The room is found by the selected node's text within myBuilding, so myBuilding
                ' must be that room's building.
                modDB.DeleteRoom(myProject.ProjectName, myBuilding.Name, ftvwProject.SelectedNode.Text, False)
                myProject.Load(True, False)
                BuildTreeView()
                ' The current room reference is cleared so later display code does not use the
                ' deleted room.
                myRoom = Nothing

            Catch

            End Try

        End If
    End Sub
    ''' <summary>
    ''' Opens frmAddRoom for the current building, then selects the newest child of the selected
    ''' tree node.
    ''' </summary>
    Public Sub NewRoom()

        ' The Buildings collection is indexed from 1, so this picks its single entry.
        If myProject.Buildings.Count = 1 Then
            ' Default to the only Building. Easier on the polishers, who will not have to stop and select a Building first
            myBuilding = CType(myProject.Buildings(1), clsBuilding)
        Else
            ' With several buildings a tree selection is required, and myBuilding is expected to
            ' follow it.
            If ftvwProject.SelectedNode Is Nothing Then
                MsgBox("Please select a Building first", MsgBoxStyle.Exclamation, "Add a Room")
                Exit Sub
            End If
        End If
        ' A selection alone is not enough: without myBuilding set, the user is asked to add a
        ' building.
        If myBuilding Is Nothing Then
            MsgBox("Please add a Building first", MsgBoxStyle.Exclamation, "Add a Room")
            Exit Sub
        End If
        SaveAllData()
        SaveCompleteToolStripMenuItem.Visible = True
        SaveWarningToolStripMenuItem.Visible = False
        Dim f As New frmAddRoom
        f.ShowDialog()
        Try
            Dim nd As Node
            ' The new room is taken to be the last child of the selected node. With no selection
            ' or no children the access throws, and the empty Catch skips the selection.
            nd = ftvwProject.SelectedNode
            nd.ExpandChildren(True)
            ftvwProject.SelectedNode = nd.Nodes(nd.Nodes.Count - 1)
        Catch
        End Try
    End Sub
    ''' <summary>
    ''' Enter in the quantifier box acts as a click on OK. Marking the key handled stops the box
    ''' from also processing it.
    ''' </summary>
    Private Sub txtQuantifier_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtQuantifier.KeyPress
        If Asc(e.KeyChar) = 13 Then
            e.Handled = True
            btnOK.PerformClick()
        End If
    End Sub
    ''' <summary>
    ''' Selects the whole text of a dimension, section or code box when it gets focus or is clicked,
    ''' so typing replaces the old value.
    ''' </summary>
    Private Sub FieldHighlight(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtWidth.GotFocus, txtLength.GotFocus, txtHeight.GotFocus, txtSection.GotFocus, txtCode.GotFocus, txtWidth.MouseDown, txtLength.MouseDown, txtHeight.MouseDown, txtSection.MouseDown, txtCode.MouseDown
        ' sender is typed Object, so these member accesses are late bound and resolve on the text
        ' box at run time.
        sender.SelectionStart = 0
        sender.SelectionLength = sender.TextLength
    End Sub
    ''' <summary>
    ''' Runs when a dimension box is validated or the dimensions button is clicked. Each value is
    ''' stored on myRoom only after it passes ValidChars, in the order length, width, height. The
    ''' first invalid value stops the run, and DisplayResults writes myRoom's stored values back
    ''' into the boxes. For example, a valid new length with a bad width keeps the new length and
    ''' restores the old width text. Recalculation and the dirty mark happen only when all three
    ''' pass.
    ''' </summary>
    Private Sub Calculate(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLength.Validated, txtHeight.Validated, txtWidth.Validated, btnDimsOK.Click

        Try
            Dim dWidth As Double
            Dim dLength As Double
            Dim dHeight As Double
            ' Dimensions are valid. Now calculate walls and offset arrays
            If ValidChars(txtLength.Text) = False Then
                DisplayResults()
                Exit Sub
            End If
            myRoom.eLength = txtLength.Text

            If ValidChars(txtWidth.Text) = False Then
                DisplayResults()
                Exit Sub
            End If
            myRoom.eWidth = txtWidth.Text

            If ValidChars(txtHeight.Text) = False Then
                DisplayResults()
                Exit Sub
            End If

            myRoom.eHeight = txtHeight.Text
            myRoom.ShowMeasurementsInReport = chkShowMeasurements.Checked
            myRoom.Calculate()
            myRoom.MarkAsDirty()

            DisplayResults()
        Catch
        End Try

    End Sub
    ''' <summary>
    ''' Fills every room panel from myRoom: dimensions, ceiling type, offsets, openings, fixtures,
    ''' the fixture group list, doors and windows, exterior walls and tasks. The empty Catch means
    ''' an error, such as myRoom being Nothing, stops the refresh where it occurs and leaves the
    ''' remaining panels as they were.
    ''' </summary>
    Public Sub DisplayResults()
        ' Refreshes the Display after a Calc, or a Level load
        Dim nOC As Integer
        Dim Offset As clsRoom
        Dim T As clsTask
        Dim Opening As clsOpening
        Dim s As String
        Dim s2 As String
        Dim Fixture As clsFixture
        Dim sFT As clsStandardFixture
        Try

            ' The text boxes show eLength, eWidth and eHeight, which Calculate stored from them.
            ' The labels show impLength, impWidth and impHeight.
            txtLength.Text = myRoom.eLength
            txtWidth.Text = myRoom.eWidth
            txtHeight.Text = myRoom.eHeight
            lblLength.Text = myRoom.impLength
            lblWidth.Text = myRoom.impWidth
            lblHeight.Text = myRoom.impHeight
            ' Ceiling types 0, 1 and 2 map to Flat, Peaked and Sloped. Any other value leaves the
            ' combo text unchanged.
            Select Case myRoom.CeilingType
                Case 0
                    cboCeilingType.Text = "Flat"
                Case 1
                    cboCeilingType.Text = "Peaked"
                Case 2
                    cboCeilingType.Text = "Sloped"
            End Select
            chkShowMeasurements.Checked = myRoom.ShowMeasurementsInReport
            ' Offsets
            lvwOffsets.Items.Clear()
            nOC = 0
            ' nOC is the index of the row just added. It matches because the list was cleared
            ' first.
            For Each Offset In myRoom.colOffsets
                lvwOffsets.Items.Add(Offset.Name)
                lvwOffsets.Items.Item(nOC).SubItems.Add(Offset.impLength & " x " & Offset.impWidth & " x " & Offset.impHeight)
                nOC += 1
            Next
            grpOffsets.Text = "Offsets (" & myRoom.colOffsets.Count & ")"
            ' Openings
            nOC = 0
            lvwOpenings.Items.Clear()
            For Each Opening In myRoom.colOpenings
                lvwOpenings.Items.Add(Opening.Type)
                lvwOpenings.Items.Item(nOC).SubItems.Add(Opening.impWidth & " x " & Opening.impHeight)
                s = "Exterior"
                ' An opening with no OpensTo value is shown as opening to the exterior.
                If Opening.OpensTo IsNot Nothing AndAlso Opening.OpensTo.Length > 0 Then
                    s = Opening.OpensTo
                End If
                lvwOpenings.Items.Item(nOC).SubItems.Add(s)
                s2 = ""
                ' Meets codes 0 to 3 give the floor and ceiling contact text. Other values show an
                ' empty cell.
                Select Case Opening.Meets
                    Case 0
                        s2 = "Neither Floor nor Ceiling"
                    Case 1
                        s2 = "Ceiling only"
                    Case 2
                        s2 = "Floor only"
                    Case 3
                        s2 = "Both Floor and Ceiling"
                End Select
                lvwOpenings.Items.Item(nOC).SubItems.Add(s2)
                ' The opening object is kept on its row so it can be reached from a selected item.
                lvwOpenings.Items.Item(nOC).Tag = Opening
                nOC += 1
            Next
            grpOpenings.Text = "Openings (" & myRoom.colOpenings.Count & ")"

            ' Fixtures
            lvwFixtures.Items.Clear()
            ' Rows are addressed through Count - 1, the row just added, instead of a counter.
            For Each Fixture In myRoom.colFixtures
                lvwFixtures.Items.Add(Fixture.Name)
                lvwFixtures.Items.Item(lvwFixtures.Items.Count - 1).SubItems.Add(Fixture.eLength & " x " & Fixture.eDepth & " x " & Fixture.eHeight)
                lvwFixtures.Items.Item(lvwFixtures.Items.Count - 1).SubItems.Add(Fixture.Walls)
            Next
            grpFixtures.Text = "Fixtures (" & myRoom.colFixtures.Count & ")"
            ' Repopulate the combobox
            cboFixturesGroup.Items.Clear()
            ' Only Level 0 standard fixtures fill the group combo. The first group is selected
            ' when any exist.
            For Each sFT In colStandardFixtures
                If sFT.Level = 0 Then
                    cboFixturesGroup.Items.Add(sFT.GroupName)
                End If
            Next
            If cboFixturesGroup.Items.Count > 0 Then
                cboFixturesGroup.SelectedIndex = 0
            End If
            ' Doors and Windows
            DisplayStandardDoorsAndWindows()
            ' Exterior Walls
            DisplayExteriorWalls(myRoom)

            ' Estimate Tasks
            DisplayTasks()

        Catch
        End Try
    End Sub
    ''' <summary>
    ''' Lists every task of the rooms under the selected building or unit, with material and labor
    ''' totals. A myBuilding name containing "|" is a unit, and only its own rooms are listed. A
    ''' plain name lists the building's own rooms plus those of every unit stored as
    ''' "Building|Unit". Each room is recalculated before its tasks are read.
    ''' </summary>
    Private Sub DisplaySummary()
        Dim nCount = 0
        Dim dLaborSubTot As Single
        Dim dMatSubTot As Single
        Dim x As clsBuilding
        Dim r As clsRoom
        Dim T As clsTask
        Dim Location() As String

        ' Summary
        lvwAllTasks.BeginUpdate()
        lvwAllTasks.Items.Clear()
        ' The sorter is removed so new rows stay in insertion order and Items.Item(nCount) is the
        ' row just added.
        lvwAllTasks.ListViewItemSorter = Nothing

        ' Without a building the list is left empty and the totals label is not changed.
        If myBuilding Is Nothing Then
            lvwAllTasks.EndUpdate()
            Exit Sub
        End If
        ' "North|U1" splits into two parts and takes the unit branch, while "North" gives one
        ' part.
        Location = Split(myBuilding.Name, "|")

        If UBound(Location) > 0 Then
            ' Selected node is a Unit
            ' Loop through this unit only
            For Each x In myProject.Buildings
                If x.Name = myBuilding.Name Then
                    For Each r In x.Rooms
                        r.Calculate()
                        For Each T In r.colTasks
                            lvwAllTasks.Items.Add(r.Name)
                            lvwAllTasks.Items.Item(nCount).SubItems.Add(T.Section)
                            lvwAllTasks.Items.Item(nCount).SubItems.Add(T.Code)
                            lvwAllTasks.Items.Item(nCount).SubItems.Add(T.Process)
                            lvwAllTasks.Items.Item(nCount).SubItems.Add(T.Definition)
                            lvwAllTasks.Items.Item(nCount).SubItems.Add(T.Quantifier)
                            lvwAllTasks.Items.Item(nCount).SubItems.Add(Format(T.Qty, "0.00"))
                            lvwAllTasks.Items.Item(nCount).SubItems.Add(T.Measure)
                            lvwAllTasks.Items.Item(nCount).SubItems.Add(Format(T.MatRCV, "$ ###,##0.00"))
                            lvwAllTasks.Items.Item(nCount).SubItems.Add(Format(T.LabRCV, "$ ###,##0.00"))
                            dLaborSubTot += T.LabRCV
                            dMatSubTot += T.MatRCV

                            ' Next available line for total
                            nCount += 1
                        Next
                    Next
                End If
            Next
        Else
            ' Selected node is a building
            For Each x In myProject.Buildings
                ' The building itself and every "Building|Unit" entry under it.
                If x.Name = Location(0) Or x.Name.StartsWith(Location(0) & "|") Then
                    ' Reached for building x itself or for units whose names begin with the
                    ' building name and "|". The separator keeps "North" from matching
                    ' "Northside".
                    For Each r In x.Rooms
                        r.Calculate()

                        For Each T In r.colTasks
                            lvwAllTasks.Items.Add(r.Name)
                            lvwAllTasks.Items.Item(nCount).SubItems.Add(T.Section)
                            lvwAllTasks.Items.Item(nCount).SubItems.Add(T.Code)
                            lvwAllTasks.Items.Item(nCount).SubItems.Add(T.Process)
                            lvwAllTasks.Items.Item(nCount).SubItems.Add(T.Definition)
                            lvwAllTasks.Items.Item(nCount).SubItems.Add(T.Quantifier)
                            lvwAllTasks.Items.Item(nCount).SubItems.Add(Format(T.Qty, "0.00"))
                            lvwAllTasks.Items.Item(nCount).SubItems.Add(T.Measure)
                            lvwAllTasks.Items.Item(nCount).SubItems.Add(Format(T.MatRCV, "$ ###,##0.00"))
                            lvwAllTasks.Items.Item(nCount).SubItems.Add(Format(T.LabRCV, "$ ###,##0.00"))
                            dLaborSubTot += T.LabRCV
                            dMatSubTot += T.MatRCV

                            ' Next available line for total
                            nCount += 1
                        Next
                    Next
                End If
            Next
        End If
        lvwAllTasks.EndUpdate()
        ' Totals are Single sums over every listed task. UpdateTotals runs after the list is
        ' filled.
        lblTotals.Text = "Material : " & Format(dMatSubTot, "$ ###,##0.00") & vbCrLf & "Labor : " & Format(dLaborSubTot, "$ ###,##0.00")
        UpdateTotals()

    End Sub

#Region "Add Building and Room"
    ''' <summary>
    ''' Asks for a building name, rejects blank or duplicate names, stores the building, reloads the
    ''' project and selects the new node.
    ''' </summary>
    Public Sub NewBuilding()
        ' Add a Building to this project
        Dim sResp As String
        Dim x As clsBuilding
        Dim BuildingCount As Integer = 0
        ' InputBox returns an empty string when cancelled, and also when OK is pressed on an empty
        ' box.
        sResp = InputBox("Enter the Name of the Building", "Add Building to Estimate")
        ' Text made only of spaces is reported as an error. An empty reply, including Cancel,
        ' exits silently on the next line.
        If sResp.Length > 0 And Trim(sResp).Length = 0 Then MsgBox("Your Building must have a name", MsgBoxStyle.Exclamation, "Add a Building") : Exit Sub
        If Trim(sResp).Length = 0 Then Exit Sub
        ' "|" separates building and unit in stored names, so it is replaced: "North|East" becomes
        ' "North-East".
        sResp = Replace(sResp, "|", "-")
        ' Prevent two Buildings having the same name
        For Each x In myProject.Buildings
            ' The check runs on the replaced name, so an entry "A|B" is rejected when "A-B"
            ' already exists. Names are compared without trimming.
            If x.Name = sResp Then
                MsgBox("A Building with this name already exists. Please choose a different name", MsgBoxStyle.Exclamation, "Add a Building")
                Exit Sub
            End If

        Next
        ' Name valid, Save building
        Try

            ' The building is added before the save and reload, so the reloaded project and
            ' rebuilt tree include it.
            AddBuilding(myProject.ProjectName, sResp)
            SaveAllData()
            SaveCompleteToolStripMenuItem.Visible = True
            SaveWarningToolStripMenuItem.Visible = False
            myProject.Load(True, False)
            ' Select the building that has just been added
            BuildTreeView()
            Dim nodex As ARMSoft.FlexibleTreeView.Nodes.Node
            ' Selects the top-level node whose text equals the new name. If several matched, the
            ' last would win.
            For Each nodex In ftvwProject.Nodes
                If nodex.Text = sResp Then ftvwProject.SelectedNode = nodex
            Next

        Catch
        End Try
    End Sub
#End Region

End Class
