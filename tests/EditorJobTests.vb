Imports ARMSoft.FlexibleTreeView.Nodes
Imports Mono.Data.Sqlite

''' <summary>The estimate editor's jobs on buildings, rooms, items, quantities, pricing and macros, driven through frmMain and its dialogs.</summary>
Public Class EditorJobTests

    ''' <summary>A saved estimate: building House, a 10 x 8 x 8 kitchen holding DRY12 and DEMHAUL (qty 10 each) and an empty bath.</summary>
    Private Shared Sub MakeEstimate(ByVal name As String, Optional ByVal fresh As Boolean = True)
        If fresh Then DataFolder.Fresh()
        myProject = New clsProject
        myProject.ProjectName = name
        myProject.PriceList = "Craftsman"
        myProject.PropertyType = 2
        ' The project is saved first because AddBuilding and InsertRoom take the estimate by name.
        ' The estimate is then reloaded after each of those calls, so myBuilding and myRoom come
        ' from the loaded collections.
        myProject.Save()
        AddBuilding(name, "House")
        myProject.Load(True, False)
        ' Buildings is indexed from 1, and House is the only building at this point.
        myBuilding = myProject.Buildings(1)
        For Each room In {"Kitchen", "Bath"}
            Dim r As New clsRoom
            r.Name = room : r.eLength = "10" : r.eWidth = "8" : r.eHeight = "8"
            InsertRoom(name, "House", 1, room, r)
        Next
        myProject.Load(True, False)
        myBuilding = myProject.Buildings(1)
        myRoom = myBuilding.Rooms("Kitchen")
        ' Each inner pair is a section and a code, in the order LoadPriceListItem takes them. The
        ' parentheses make each pair its own array element.
        For Each item In {({"DRY", "DRY12"}), ({"DEM", "DEMHAUL"})}
            myTask = LoadPriceListItem(P_ConnectionString, item(0), item(1))
            ' The index is the task count before the add, so DRY12 gets index 0 and key "T0", and
            ' DEMHAUL gets 1 and "T1". This keeps the two keys in colTasks distinct.
            myTask.Index = myRoom.colTasks.Count
            myTask.Qty = 10
            myRoom.colTasks.Add(myTask, "T" & myTask.Index)
        Next
        ' The room is marked dirty before SaveAllData, as the other saves in this class do after
        ' they change a room.
        myRoom.MarkAsDirty()
        SaveAllData()
    End Sub

    ''' <summary>Gives the kitchen a door, a sink and the program's offset "Kitchen - 1" (4 x 2) with a door of its own, and saves them.</summary>
    Private Shared Sub Furnish()
        ' This is the kitchen's own door to the outside. In the rename test its index shows up as
        ' "Galley|Exterior|1", so an opening index reads room, then what it opens to, then a
        ' number.
        myRoom.AddOpening("", "3", "7", 2, "Exterior", "Door")
        myRoom.colFixtures.Add(myRoom.AddFixture("Sink", "2", "3", "4", 1), "Sink")
        ' The name "Room - n" with Parent and Index set matches what frmOffset itself produces.
        ' OffsetIsAddedEditedAndDeleted expects "Kitchen - 1" from the dialog.
        Dim offset As New clsRoom With {.Name = "Kitchen - 1", .Parent = "Kitchen", .Index = 1, .eLength = "4", .eWidth = "2", .eHeight = "8"}
        offset.AddOpening("", "2", "7", 2, "Exterior", "Door")
        ' The offset is keyed by its name, so later lookups such as colOffsets("Galley - 1") on a
        ' reloaded room find it by name.
        myRoom.colOffsets.Add(offset, offset.Name)
        myRoom.MarkAsDirty()
        SaveAllData()
    End Sub

    ''' <summary>Opens the estimate in frmMain as frmProject.LoadProject does and shows a room.</summary>
    Private Shared Function Opened(ByVal name As String, ByVal room As String) As frmMain
        myProject = New clsProject
        myProject.ProjectName = name
        ' This load uses the arguments (True, True), while Saved uses (True, False). The form
        ' works on this global myProject.
        myProject.Load(True, True)
        NewProject = False
        LoadProjects() ' the estimate list holds the estimate, as when it is opened from there
        Dim f As New frmMain
        ' fMain is assigned before the form is shown, so it already refers to this form while Show
        ' runs.
        fMain = f
        ' Any dialog that opens while the form loads is dismissed. Loading counts as finished once
        ' the caption equals the estimate name, and the 20 is the limit passed to Pump.
        Answering(AddressOf Dismiss, Sub()
                                         f.Show()
                                         Pump(Function() f.Text = name, 20)
                                     End Sub)
        SelectRoom(f, room)
        Return f
    End Function

    ''' <summary>Raises the tree's DragDrop, as its drop does once the nodes stand where the user left them.</summary>
    Private Shared Sub Dropped(ByVal f As frmMain)
        ' The handler is private, so it is found and invoked by reflection. It gets an empty
        ' DataObject and zero coordinates, so what the tests then assert can only come from the
        ' node order they set up before this call.
        GetType(frmMain).GetMethod("ftvwProject_DragDrop", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic) _
            .Invoke(f, {f.ftvwProject, New DragEventArgs(New DataObject(), 0, 0, 0, DragDropEffects.Move, DragDropEffects.Move)})
        ' Lets the messages queued by the handler run before the test reads the saved estimate.
        Application.DoEvents()
    End Sub

    Private Shared Sub SelectBuilding(ByVal f As frmMain, ByVal building As String)
        ' Building nodes carry the tag "name||". Single throws if no node or more than one node
        ' has that tag, so a missing or doubled building stops the test here.
        f.ftvwProject.SelectedNode = f.ftvwProject.Nodes.Cast(Of Node).Single(Function(n) n.Tag = building & "||")
        Application.DoEvents()
        ' Checking the global myBuilding confirms that the selection made the form switch to that
        ' building, not just move the highlight.
        Assert.Equal(building, myBuilding.Name)
    End Sub

    ''' <summary>Selects the listed rows of the task list by code.</summary>
    Private Shared Sub SelectTasks(ByVal f As frmMain, ParamArray ByVal codes() As String)
        For Each i As ListViewItem In f.lvwTasks.Items
            ' Every row is assigned, so rows whose code is not listed are deselected.
            ' SubItems("Code") looks the subitem up by its name.
            i.Selected = codes.Contains(i.SubItems("Code").Text)
        Next
        Application.DoEvents()
    End Sub

    Private Shared Function Task(ByVal room As clsRoom, ByVal code As String) As clsTask
        ' Single throws when the room has no task with the code, or has more than one.
        Return room.colTasks.Cast(Of clsTask).Single(Function(t) t.Code = code)
    End Function

    Private Shared Function Saved(ByVal name As String) As clsProject
        Dim p As New clsProject
        p.ProjectName = name
        ' A separate clsProject is loaded from the stored data. This shows what was written, apart
        ' from the global myProject the form is editing.
        p.Load(True, False)
        Return p
    End Function

    Private Shared Function Names(ByVal p As clsProject) As String()
        ' The names are sorted so the assertions do not depend on storage order.
        Return p.Buildings.Cast(Of clsBuilding).Select(Function(b) b.Name).OrderBy(Function(n) n).ToArray()
    End Function

    Private Shared Function RoomNames(ByVal b As clsBuilding) As String()
        ' Sorted as well. RoomMovedInTheTreeKeepsItsNewPlace reads the rooms unsorted instead,
        ' because there the order is the point.
        Return b.Rooms.Cast(Of clsRoom).Select(Function(r) r.Name).OrderBy(Function(n) n).ToArray()
    End Function

    Private Shared Function Indexes(ByVal room As clsRoom) As String()
        ' Each opening's Index string is returned sorted. This lets the shared index of a door
        ' appear the same from both rooms it joins.
        Return room.colOpenings.Cast(Of clsOpening).Select(Function(o) o.Index).OrderBy(Function(i) i).ToArray()
    End Function

    ''' <summary>Answers frmRename with the new name.</summary>
    Private Shared Function RenameTo(ByVal name As String) As Action(Of Form)
        Return Answer(Sub(d)
                          Dim r = CType(d, frmRename)
                          r.txtTo.Text = name
                          r.btnOK.PerformClick()
                      End Sub)
    End Function

    ''' <summary>Answers Yes to a question box, OK to any other message box.</summary>
    Private Shared Sub Yes(ByVal d As Form)
        ' "&" is removed because a button text may carry a mnemonic marker such as "&Yes". Setting
        ' DialogResult closes the modal box with that answer.
        d.DialogResult = If(d.Controls.OfType(Of Button).Any(Function(b) b.Text.Replace("&", "") = "Yes"), DialogResult.Yes, DialogResult.OK)
    End Sub

    Private Shared Function IsMessage(ByVal d As Form) As Boolean
        ' The type name is used to tell a message box apart from the program's own dialogs, so
        ' each answer lambda can reply to one and fill in the other.
        Return d.GetType().Name.Contains("MessageBox")
    End Function

    <Fact>
    Public Sub RepricingTakesTheCostsOfTheChosenPriceList()
        MakeEstimate("Smith")
        ' The .mdb files are opened with SqliteConnection here, so the price lists are SQLite
        ' databases. Backslashes become forward slashes in every path built from myPath.
        File.Copy(myPath.Replace("\", "/") & "/P_Craftsman.mdb", myPath.Replace("\", "/") & "/P_Other.mdb")
        Using c As New SqliteConnection("Data Source=" & myPath.Replace("\", "/") & "/P_Other.mdb")
            c.Open()
            ' Only DRY12 gets new costs in the copy. DEMHAUL keeps what it had in Craftsman, which
            ' its assertion below checks as 125.
            Using cmd As New SqliteCommand("UPDATE Codes SET MaterialCostPer = 0.8, LaborCostPer = 1.5 WHERE Code = 'DRY12'", c)
                cmd.ExecuteNonQuery()
            End Using
        End Using
        ' The collection is rebuilt after P_Other.mdb exists, so "Other" can be chosen in the
        ' dialog. Rebuilding any earlier would leave it out.
        BuildPriceListCollection()
        Dim f As frmMain = Opened("Smith", "Kitchen")
        Dim shown As Form = Nothing
        ' Any dialog other than frmEstimate is dismissed. The estimate dialog is left with Cancel
        ' after the reprice, so the saved PriceList and costs checked below can only have come
        ' from btnReprice itself.
        Answering(Answer(Sub(d)
                             Dim e = TryCast(d, frmEstimate)
                             If e Is Nothing Then Dismiss(d) : Exit Sub
                             shown = e
                             e.cboPriceList.SelectedItem = "Other"
                             e.btnReprice.PerformClick()
                             e.DialogResult = DialogResult.Cancel
                         End Sub), Sub() f.EditEstimateDetailsToolStripMenuItem.PerformClick())
        f.Dispose()
        ' Without this check, a dialog that never opened would fail only on the price list name,
        ' which is less clear.
        Assert.NotNull(shown)
        Dim p = Saved("Smith")
        Assert.Equal("Other", p.PriceList)
        Dim k As clsRoom = CType(p.Buildings(1), clsBuilding).Rooms("Kitchen")
        ' DRY12 now carries Other's 0.8 and 1.5 as its user costs.
        Assert.Equal({0.8F, 1.5F}, {Task(k, "DRY12").UserMaterialCostPer, Task(k, "DRY12").UserLaborCostPer})
        Assert.Equal(125.0F, Task(k, "DEMHAUL").UserLaborCostPer)
    End Sub

    <Fact>
    Public Sub BuildingIsRenamedDuplicatedAndDeleted()
        MakeEstimate("Smith")
        Furnish()
        Dim f As frmMain = Opened("Smith", "Kitchen")
        SelectBuilding(f, "House")
        Answering(RenameTo("Main"), Sub() f.RenameBuildingToolStripMenuItem.PerformClick())
        ' The rename is checked against the stored estimate, not the form.
        Assert.Equal({"Main"}, Names(Saved("Smith")))

        SelectBuilding(f, "Main")
        Answering(Answer(Sub(d)
                             ' Message boxes raised while duplicating are answered Yes; the dialog
                             ' itself gets the new name.
                             If IsMessage(d) Then Yes(d) : Exit Sub
                             Dim r = CType(d, frmDuplicateBuilding)
                             r.txtName.Text = "Garage"
                             r.btnOK.PerformClick()
                         End Sub), Sub() f.DuplicateThisBuildingToolStripMenuItem.PerformClick())
        Dim p = Saved("Smith")
        Assert.Equal({"Garage", "Main"}, Names(p))
        Dim garage = p.Buildings.Cast(Of clsBuilding).Single(Function(b) b.Name = "Garage")
        ' The copy takes both rooms, and the kitchen's two items, into Garage.
        Assert.Equal({"Bath", "Kitchen"}, RoomNames(garage))
        Assert.Equal(2, garage.Rooms("Kitchen").colTasks.Count)

        ' SelectBuilding looks the node up in the tree, so the global project is reloaded and the
        ' tree rebuilt from it before Garage is sought.
        myProject.Load(True, False)
        f.BuildTreeView()
        SelectBuilding(f, "Garage")
        Answering(AddressOf Yes, Sub() f.DeleteBuildingToolStripMenuItem.PerformClick())
        Assert.Equal({"Main"}, Names(Saved("Smith")))
        ' Deleting the building must also remove its rows from the Openings and Fixtures tables.
        ' COUNT(*) comes back as a Long, hence 0L.
        Assert.Equal({0L, 0L}, {Query("brinoRel.mdb", "SELECT COUNT(*) FROM Openings WHERE Building='Garage'"), Query("brinoRel.mdb", "SELECT COUNT(*) FROM Fixtures WHERE Building='Garage'")})
        f.Dispose()
    End Sub

    <Fact>
    Public Sub DimensionsCeilingAndExteriorWallsChangeTheRoom()
        MakeEstimate("Smith")
        Dim f As frmMain = Opened("Smith", "Kitchen")
        f.myTabs.SelectedIndex = 0
        f.txtLength.Text = "12"
        ' 96 is the new length 12 times the width 8, so the dimension change reached the room once
        ' OK was pressed.
        f.btnDimsOK.PerformClick()
        Assert.Equal(96.0F, myRoom.F)
        ' This is the value before the ceiling changes; the sloped ceiling must raise it.
        Dim flatWalls As Single = myRoom.W

        Answering(Answer(Sub(d)
                             Dim c = CType(d, frmCeilingType)
                             c.txtHeightTallWall.Text = "12"
                             c.btnOK.PerformClick()
                         End Sub), Sub()
                                       f.cboCeilingType.Text = "Sloped"
                                       ' Setting Text alone raises no Validated event, so
                                       ' OnValidated is raised directly. That is what opens
                                       ' frmCeilingType.
                                       Raise(f.cboCeilingType, "OnValidated", EventArgs.Empty)
                                   End Sub)
        ' The combo text "Sloped" is stored in the room as ceiling type 2.
        Assert.Equal(2, myRoom.CeilingType)
        ' The sloped ceiling is only taken into the room figures after OK is pressed again.
        f.btnDimsOK.PerformClick()
        Assert.True(myRoom.W > flatWalls, "the tall wall adds wall area")

        ' Mono's CheckedListBox keeps checks by item value, so both length walls (both "10") are ticked together.
        f.lstExteriorWalls.SetItemChecked(0, True)
        ' Selecting the row after ticking it is what moves the change into myRoom. The assertions
        ' pin only the string's first character and its last two.
        f.lstExteriorWalls.SelectedIndex = 0
        Application.DoEvents()
        Assert.StartsWith("Y", myRoom.ExteriorWalls)
        Assert.EndsWith("XX", myRoom.ExteriorWalls)

        ' A peak 2 above both 8 walls holds 9 on average, wherever the peak stands.
        Answering(Answer(Sub(d)
                             Dim c = CType(d, frmCeilingType)
                             c.txtHeightTallWall.Text = "8" : c.txtHeightToPeak.Text = "10" : c.txtShortWallToPeak.Text = "2"
                             c.btnOK.PerformClick()
                         End Sub), Sub()
                                       f.cboCeilingType.Text = "Peaked"
                                       Raise(f.cboCeilingType, "OnValidated", EventArgs.Empty)
                                   End Sub)
        f.btnDimsOK.PerformClick()
        ' 12 times 8 times 9 is 864. The length 12 set earlier still holds, and 9 is the average
        ' height the comment above derives.
        Assert.Equal(12.0F * 8 * 9, myRoom.V)
        f.Dispose()
    End Sub

    <Fact>
    Public Sub OffsetIsAddedEditedAndDeleted()
        MakeEstimate("Smith")
        Dim f As frmMain = Opened("Smith", "Kitchen")
        f.myTabs.SelectedIndex = 0
        ' Lets the dimensions tab finish switching before the floor figure is read.
        Application.DoEvents()
        Dim floor As Single = myRoom.F
        Answering(Answer(Sub(d)
                             Dim o = CType(d, frmOffset)
                             o.txtLength.Text = "4" : o.txtWidth.Text = "2" : o.txtHeight.Text = "8"
                             ' Validating the length lets the dialog take the typed sizes before
                             ' Save.
                             Raise(o.txtLength, "OnValidated", EventArgs.Empty)
                             o.btnSave.PerformClick()
                         End Sub), Sub() f.btnAddOffset.PerformClick())
        Assert.Equal("Kitchen - 1", f.lvwOffsets.Items.Cast(Of ListViewItem).Single().Text)
        ' The 4 by 2 offset adds 8 to the value, so a floor of 80 becomes 88.
        Assert.Equal(floor + 8.0F, myRoom.F)

        f.lvwOffsets.Items(0).Selected = True
        ' frmOffset disposes itself inside ShowDialog; under Mono that leaves the editor's buttons taking no PerformClick, so the click is raised.
        Answering(Answer(Sub(d)
                             Dim o = CType(d, frmOffset)
                             o.txtRoom.Text = "Closet"
                             o.btnSave.PerformClick()
                         End Sub), Sub() Raise(f.btnEditOffset, "OnClick", EventArgs.Empty))
        Dim k As clsRoom = CType(Saved("Smith").Buildings(1), clsBuilding).Rooms("Kitchen")
        ' The rename is read from the stored estimate, so editing an offset saves it.
        Assert.Equal("Closet", k.colOffsets.Cast(Of clsRoom).Single().Name)

        f.lvwOffsets.Items(0).Selected = True
        ' The confirmation is answered Yes. The value then drops back by the 8 the offset added.
        Answering(AddressOf Yes, Sub() Raise(f.btnDeleteOffset, "OnClick", EventArgs.Empty))
        Assert.Equal(0, myRoom.colOffsets.Count)
        Assert.Equal(floor, myRoom.F)
        f.Dispose()
    End Sub

    <Fact>
    Public Sub QuantityCodeIsPickedFromTheRoomCalculations()
        MakeEstimate("Smith")
        Dim f As frmMain = Opened("Smith", "Kitchen")
        Dim floor As String = Nothing
        f.txtQuantifier.Text = "2*"
        ' The caret sits after "2*", so the picked code is put in at the end, which gives "2*F".
        f.txtQuantifier.SelectionStart = 2 : f.txtQuantifier.SelectionLength = 0
        Answering(Answer(Sub(d)
                             Dim c = CType(d, frmRoomCalcs)
                             ' Rows are matched on their second column. The third column shows the
                             ' value with two decimals: 10 times 8 gives "80.00".
                             Dim row = c.lvwCalcs.Items.Cast(Of ListViewItem).Single(Function(i) i.SubItems(1).Text = "F")
                             floor = row.SubItems(2).Text
                             ' Only the row is selected and no button is pressed, so selecting a
                             ' row is enough to hand its code back to the quantity formula.
                             row.Selected = True
                         End Sub), Sub() Raise(f.picQuantifier, "OnClick", EventArgs.Empty))
        Assert.Equal("80.00", floor)
        Assert.Equal("2*F", f.txtQuantifier.Text)
        f.Dispose()
    End Sub

    <Fact>
    Public Sub RoomBuildingAndEstimateAreRenamedWithTheirDoorsFixturesAndUnsavedChanges()
        MakeEstimate("Smith")
        Furnish()
        ' A door between the kitchen and its offset, one copy in each under one index, as frmOffset adds it.
        Dim offset As clsRoom = myRoom.colOffsets(1)
        ' The value returned by the offset's AddOpening goes where other calls pass "", so both
        ' copies share one index, as the comment above says.
        myRoom.AddOpening(offset.AddOpening("", "2", "7", 3, "Kitchen", "Door"), "2", "7", 3, offset.Name, "Door")
        ' A second offset, and a door to it from the first, which frmOffset keeps in the first only.
        myRoom.colOffsets.Add(New clsRoom With {.Name = "Kitchen - 2", .Parent = "Kitchen", .Index = 2, .eLength = "3", .eWidth = "2", .eHeight = "8"}, "Kitchen - 2")
        offset.AddOpening("", "2", "7", 3, "Kitchen - 2", "Door")
        offset.MarkAsDirty() : myRoom.MarkAsDirty() : SaveAllData()
        Dim f As frmMain = Opened("Smith", "Kitchen")
        ' The unsaved stove is there to show that renaming writes pending changes. It is counted
        ' as the second fixture after the rename.
        myRoom.colFixtures.Add(myRoom.AddFixture("Stove", "2", "3", "3", 1), "Stove") : myRoom.MarkAsDirty() ' not saved
        Answering(RenameTo("Galley"), Sub() f.RenameThisRoomToolStripMenuItem.PerformClick())
        Dim b As clsBuilding = Saved("Smith").Buildings(1)
        Assert.Equal({"Bath", "Galley"}, RoomNames(b))
        Dim g As clsRoom = b.Rooms("Galley")
        Assert.Equal({2, 2}, {g.colTasks.Count, g.colFixtures.Count})
        ' Both indexes follow the room's new name, and the offset's door copy is now named for
        ' "Galley - 1".
        Assert.Equal({"Galley - 1|Galley|2", "Galley|Exterior|1"}, Indexes(g))
        ' The offset keeps its door outside, its copy of the kitchen door, and its door to the
        ' second offset. The second offset's name changed with the room, to "Galley - 2".
        Assert.Equal({"Galley - 1|Exterior|1", "Galley - 1|Galley - 2|3", "Galley - 1|Galley|2"}, Indexes(g.colOffsets("Galley - 1")))

        SelectRoom(f, "Galley")
        myRoom.colFixtures.Add(myRoom.AddFixture("Vise", "2", "3", "3", 1), "Vise") : myRoom.MarkAsDirty() ' not saved
        SelectBuilding(f, "House")
        Answering(RenameTo("Main"), Sub() f.RenameBuildingToolStripMenuItem.PerformClick())
        ' No Rooms row may keep the old building name after the rename.
        Assert.Equal(0L, Query("brinoRel.mdb", "SELECT COUNT(*) FROM Rooms WHERE Building='House'"))
        RenameProject("Smith", "Jones") ' as the estimate list's rename calls it
        b = Saved("Jones").Buildings(1)
        ' Three fixtures means the sink, the stove and the unsaved vise. So the building rename
        ' and the estimate rename both carried the vise through.
        Assert.Equal({"Main", "3"}, {b.Name, b.Rooms("Galley").colFixtures.Count.ToString()})
        f.Dispose()
    End Sub

    ''' <summary>Adds a door or, when index is given, widens that door to 3, through the room's Add or Edit button.</summary>
    Private Shared Sub Door(ByVal f As frmMain, ByVal opensTo As String, Optional ByVal index As String = Nothing)
        f.Enabled = True ' as MonoDialogs does on Application.Idle after a dialog, which the test host does not start
        For Each i As ListViewItem In f.lvwOpenings.Items
            ' VB compares a string with Nothing as if it were empty. Since every real index is
            ' non-empty, no row is selected when index is Nothing, and the Add button is used.
            i.Selected = CType(i.Tag, clsOpening).Index = index
        Next
        Answering(Answer(Sub(d)
                             Dim o = CType(d, frmOpening)
                             o.rdoDoor.Checked = True
                             o.cboOpensTo.Text = opensTo
                             ' The typed value is validated before OK so the dialog takes it. The
                             ' test later expects eWidth "3" on every door it edits.
                             If index IsNot Nothing Then o.txtLength.Text = "3" : Raise(o.txtLength, "OnValidated", EventArgs.Empty)
                             o.btnOK.PerformClick()
                         End Sub), Sub() Click(If(index Is Nothing, f.btnAddOpening, f.btnEditOpening)))
    End Sub

    <Fact>
    Public Sub RenamedRoomKeepsOneCopyOfEachDoorToAnotherRoomAndItsOwnNameRenamesNothing()
        MakeEstimate("Smith")
        Dim f As frmMain = Opened("Smith", "Kitchen")
        ' Each side adds a door to the other room from its own opening list.
        Door(f, "Bath")
        SelectRoom(f, "Bath")
        Door(f, "Kitchen")
        SelectRoom(f, "Kitchen")
        SaveAllData()
        ' This query builds one fingerprint across three tables: room names with their parent,
        ' each opening as room, opens-to and index, and each task's room.
        Dim tables As String = "SELECT group_concat(r) FROM (SELECT RoomName || ifnull(Parent, '') AS r FROM Rooms UNION ALL SELECT RoomName || OpensTo || OpeningIndex FROM Openings UNION ALL SELECT RoomName FROM Tasks)"
        Dim before As Object = Query("brinoRel.mdb", tables)
        Answering(RenameTo("Kitchen"), Sub() f.RenameThisRoomToolStripMenuItem.PerformClick())
        ' Renaming the kitchen to its own name must leave every one of those rows as it was.
        Assert.Equal(before, Query("brinoRel.mdb", tables))

        Answering(RenameTo("Galley"), Sub() f.RenameThisRoomToolStripMenuItem.PerformClick())
        Dim doors As String() = {"Bath|Galley|2", "Galley|Bath|1"}
        SelectRoom(f, "Galley")
        ' After the rename, each door to another room appears once in each room under the same
        ' index string, and both strings carry the new name.
        Assert.Equal(doors, Indexes(myRoom))
        ' Each shared door is widened from a different side. The check below then shows that each
        ' room still holds just one copy of each door, and both copies are 3 wide.
        Door(f, "Bath", doors(1))
        SelectRoom(f, "Bath")
        Door(f, "Galley", doors(0))
        SaveAllData()
        Dim b As clsBuilding = Saved("Smith").Buildings(1)
        For Each room As clsRoom In b.Rooms
            Assert.Equal(doors, Indexes(room))
            Assert.All(room.colOpenings.Cast(Of clsOpening), Sub(o) Assert.Equal("3", o.eWidth))
        Next
        f.Dispose()
    End Sub

    <Fact>
    Public Sub DeletingAFixtureKeepsTheRoomsOtherUnsavedFixture()
        MakeEstimate("Smith")
        Dim f As frmMain = Opened("Smith", "Bath")
        For Each name In {"Dresser", "Bed"}
            Answering(Answer(Sub(d)
                                 Dim x = CType(d, frmFixtures)
                                 ' Two fixtures are added and neither is saved before the delete.
                                 x.txtFixtureName.Text = name : x.txtFLength.Text = "6" : x.txtFDepth.Text = "2" : x.txtFHeight.Text = "4"
                                 x.btnOK.PerformClick()
                             End Sub), Sub() Click(f.btnAddFixture))
        Next
        f.lvwFixtures.Items.Cast(Of ListViewItem).Single(Function(i) i.Text = "Dresser").Selected = True
        Answering(AddressOf Yes, Sub() Click(f.btnDeleteFixture))
        Assert.Equal({"Bed"}, f.lvwFixtures.Items.Cast(Of ListViewItem).Select(Function(i) i.Text).ToArray())
        Dim bath As clsRoom = CType(Saved("Smith").Buildings(1), clsBuilding).Rooms("Bath")
        ' The stored bath holds only Bed, so deleting Dresser also saved the other new fixture.
        Assert.Equal("Bed", bath.colFixtures.Cast(Of clsFixture).Single().Name)
        f.Dispose()
    End Sub

    <Fact>
    Public Sub OffsetUnderAnotherRoomsOffsetNameIsRefused()
        MakeEstimate("Smith")
        Furnish()
        Dim f As frmMain = Opened("Smith", "Bath")
        Dim refused As String = Nothing
        Answering(Answer(Sub(d)
                             ' The message box title is captured before it is dismissed. The
                             ' rejected name is already used by the kitchen's offset.
                             If IsMessage(d) Then refused = d.Text : Dismiss(d) : Exit Sub
                             Dim o = CType(d, frmOffset)
                             o.txtRoom.Text = "Kitchen - 1"
                             o.btnSave.PerformClick()
                         End Sub), Sub() Click(f.btnAddOffset))
        Assert.Equal("Room names must be unique", refused)
        Dim k As clsRoom = CType(Saved("Smith").Buildings(1), clsBuilding).Rooms("Kitchen")
        ' The kitchen's existing offset still has only its one door, so the refused add left it
        ' unchanged.
        Assert.Equal(1, k.colOffsets.Cast(Of clsRoom).Single().colOpenings.Count)
        f.Dispose()
    End Sub

    <Fact>
    Public Sub RoomsAreDeletedFromTheMenuAndFromTheList()
        MakeEstimate("Smith")
        Dim f As frmMain = Opened("Smith", "Bath")
        Answering(AddressOf Yes, Sub() f.DeleteThisRoomAndAllItsItemsToolStripMenuItem.PerformClick())
        ' The menu deletes the room shown in the form, and the deletion is saved.
        Assert.Equal({"Kitchen"}, RoomNames(Saved("Smith").Buildings(1)))

        SelectRoom(f, "Kitchen")
        Answering(Answer(Sub(d)
                             Dim r = CType(d, frmDeleteRoom)
                             ' Pending messages run inside the dialog before its list is set, as
                             ' in the other answers that pick from a list.
                             Application.DoEvents()
                             ' The list picks Kitchen, the only room still left.
                             r.lstRooms.SelectedItem = "Kitchen"
                             r.btnDelete.PerformClick()
                         End Sub), Sub() f.btnDeleteRooms.PerformClick())
        Assert.Empty(RoomNames(Saved("Smith").Buildings(1)))
        f.Dispose()
    End Sub

    <Fact>
    Public Sub RoomIsDuplicatedWithItsItemsAndOpenings()
        MakeEstimate("Smith")
        Furnish()
        Dim f As frmMain = Opened("Smith", "Kitchen")
        Answering(Answer(Sub(d)
                             If IsMessage(d) Then Yes(d) : Exit Sub
                             Dim r = CType(d, frmDuplicateRoom)
                             Application.DoEvents()
                             ' Items are offered for copying by default.
                             Assert.True(r.chkTasks.Checked)
                             r.txtName.Text = "Pantry"
                             r.nCopies.Value = 2
                             r.btnOK.PerformClick()
                         End Sub), Sub() f.DuplicateThisRoomToolStripMenuItem.PerformClick())
        Dim b As clsBuilding = Saved("Smith").Buildings(1)
        ' Two copies of "Pantry" are numbered " 1" and " 2" after the given name.
        Assert.Equal({"Bath", "Kitchen", "Pantry 1", "Pantry 2"}, RoomNames(b))
        Assert.Equal(2, b.Rooms("Pantry 2").colTasks.Count)
        Assert.Equal({"Door"}, CType(b.Rooms("Pantry 2"), clsRoom).colOpenings.Cast(Of clsOpening).Select(Function(o) o.Type).ToArray())
        ' Each copy's offset is named for it; the kitchen keeps its own.
        For Each room In {"Kitchen", "Pantry 2"}
            ' The copy's offset is renamed for the copy. The kitchen's own offset keeps its name.
            Assert.Equal({room & " - 1"}, CType(b.Rooms(room), clsRoom).colOffsets.Cast(Of clsRoom).Select(Function(o) o.Name).ToArray())
        Next
        f.Dispose()
    End Sub

    <Fact>
    Public Sub RoomCopiedFromAnotherEstimateUnderATakenNameBringsWhatIsIncluded()
        MakeEstimate("Jones")
        Furnish()
        MakeEstimate("Smith", fresh:=False)
        ' Set before the estimate opens, so it is in place when the add-room dialog shows.
        myPreferences.CopyRoomShowOption = True
        Dim f As frmMain = Opened("Smith", "Kitchen")
        Dim named As Object = Nothing
        Answering(Answer(Sub(d)
                             If IsMessage(d) Then Yes(d) : Exit Sub
                             Dim a = CType(d, frmAddRoom)
                             Application.DoEvents()
                             a.chkTemplate.Checked = False ' every estimate, not the templates only
                             a.lstEstimates.SelectedItem = "Jones"
                             a.lstRooms.SelectedItem = "Kitchen"
                             a.chkOpenings.Checked = True : a.chkTasks.Checked = True : a.chkIncludeFixtures.Checked = True
                             a.btnCopy.PerformClick()
                             ' The name given to the copied room is read from the first grid cell
                             ' after Copy and before OK. It is checked once the dialog has closed.
                             named = a.dgvRooms.Rows(0).Cells(0).Value
                             a.btnOK.PerformClick()
                         End Sub), Sub() f.AddARoomToolStripMenuItem.PerformClick())
        ' Smith already has a Kitchen, so the copy gets " - 1" added. Its offset then becomes
        ' "Kitchen - 1 - 1".
        Assert.Equal("Kitchen - 1", named)
        Dim k As clsRoom = CType(Saved("Smith").Buildings(1), clsBuilding).Rooms("Kitchen - 1")
        Assert.Equal({"DEMHAUL", "DRY12"}, k.colTasks.Cast(Of clsTask).Select(Function(t) t.Code).OrderBy(Function(c) c).ToArray())
        Assert.Equal({"Door"}, k.colOpenings.Cast(Of clsOpening).Select(Function(o) o.Type).ToArray())
        Assert.Equal({"Sink"}, k.colFixtures.Cast(Of clsFixture).Select(Function(x) x.Name).ToArray())
        Assert.Equal({"Kitchen - 1 - 1"}, k.colOffsets.Cast(Of clsRoom).Select(Function(o) o.Name).ToArray())
        f.Dispose()
    End Sub

    <Fact>
    Public Sub ItemTypedBySectionCodeAndFormulaIsAdded()
        MakeEstimate("Smith")
        Dim f As frmMain = Opened("Smith", "Kitchen")
        f.txtSection.Text = "PNT"
        f.txtCode.Text = "PNTW2"
        ' Validating the code fills the description and the costs from the price list.
        Raise(f.txtCode, "OnValidated", EventArgs.Empty)
        Assert.Equal("Paint walls, 2 coats", f.txtDef.Text)
        Assert.Equal("0.28", f.txtMaterialCostPer.Text)
        f.txtQuantifier.Text = "W/2"
        Raise(f.txtQuantifier, "OnValidated", EventArgs.Empty)
        Dim walls As Single = myRoom.W
        ' The quantity field shows the formula's result with two decimals.
        Assert.Equal(Format(walls / 2, "0.00"), f.txtQty.Text)
        f.txtLaborCostPer.Text = "0.70"
        f.btnOK.PerformClick()

        Dim t = Task(myRoom, "PNTW2")
        Assert.Equal("W/2", t.Quantifier)
        ' The stored quantity is the rounded text value, not the unrounded result.
        Assert.Equal(CSng(Format(walls / 2, "0.00")), t.Qty)
        Assert.Equal(0.7F, t.UserLaborCostPer)
        ' The new item joins the two already in the kitchen.
        Assert.Equal(3, f.lvwTasks.Items.Count)
        f.Dispose()
    End Sub

    <Fact>
    Public Sub CalculatorSetsTheQuantityOfTheSelectedItems()
        MakeEstimate("Smith")
        Dim f As frmMain = Opened("Smith", "Kitchen")
        SelectTasks(f, "DRY12", "DEMHAUL")
        f.CalculatorToolStripMenuItem.PerformClick()
        ' The result field is cleared so that only the buttons pressed below build the formula.
        f.txtResult.Text = ""
        For Each b In {f.btnF, f.btnMult, f.btn2}
            b.PerformClick()
        Next
        Assert.Equal("F*2", f.txtResult.Text)
        f.btnCalcOK.PerformClick()
        For Each code In {"DRY12", "DEMHAUL"}
            Assert.Equal("F*2", Task(myRoom, code).Quantifier)
            ' F*2 gives 160 here, twice the 80 the room calculations list shows. Both selected
            ' items get the same formula.
            Assert.Equal(160.0F, Task(myRoom, code).Qty)
        Next
        f.Dispose()
    End Sub

    <Fact>
    Public Sub QuantityCodeIsAddedUsedInAFormulaAndDeleted()
        MakeEstimate("Smith")
        ' The quantity codes are loaded before the form opens, so colQCodes starts from the stored
        ' list.
        LoadQCodes()
        Dim f As frmMain = Opened("Smith", "Kitchen")
        ' The item that is current when the dialog opens is the one the new quantity code is tied
        ' to.
        f.txtSection.Text = "DRY" : f.txtCode.Text = "DRY12"
        Answering(Answer(Sub(d)
                             Dim q = CType(d, frmQCode)
                             q.txtQCode.Text = "HUNG"
                             q.btnAdd.PerformClick()
                             ' The dialog lists the code in square brackets, the form used in
                             ' formulas.
                             Assert.Equal("[HUNG]", q.lvwQCodes.Items.Cast(Of ListViewItem).Single().Text)
                             q.btnOK.PerformClick()
                         End Sub), Sub() f.btnQCode.PerformClick())
        Assert.Equal("DRY12", CType(colQCodes("[HUNG]"), clsQCode).iScopeCode)

        f.txtSection.Text = "PNT" : f.txtCode.Text = "PNTW2"
        Raise(f.txtCode, "OnValidated", EventArgs.Empty)
        f.txtQuantifier.Text = "[HUNG]*2"
        Raise(f.txtQuantifier, "OnValidated", EventArgs.Empty)
        ' [HUNG] stands for the quantity of DRY12, so 10 times 2 shows as "20.00".
        Assert.Equal(Format(Task(myRoom, "DRY12").Qty * 2, "0.00"), f.txtQty.Text)

        f.txtSection.Text = "DRY" : f.txtCode.Text = "DRY12"
        Answering(Answer(Sub(d)
                             ' The delete confirmation is answered Yes before the list is checked.
                             If IsMessage(d) Then Yes(d) : Exit Sub
                             Dim q = CType(d, frmQCode)
                             q.lvwQCodes.Items(0).Selected = True
                             q.btnDelete.PerformClick()
                             Assert.Equal(0, q.lvwQCodes.Items.Count)
                             q.btnOK.PerformClick()
                         End Sub), Sub() f.btnQCode.PerformClick())
        Assert.Equal(0, colQCodes.Count)
        f.Dispose()
    End Sub

    <Fact>
    Public Sub DeleteKeyRemovesTheSelectedItemsUndoBringsThemBackAndTheRoomMenuClearsTheRoom()
        MakeEstimate("Smith")
        Dim f As frmMain = Opened("Smith", "Kitchen")
        ' The form is placed at the origin so that the screen coordinates worked out below land on
        ' its rows.
        f.Location = Drawing.Point.Empty
        f.myTabs.SelectedIndex = 1
        Application.DoEvents()
        ' The price list, closed with Cancel, leaves no window of the program holding the focus.
        Answering(Sub(d) DirectCast(d, frmPriceList).btnCancel.PerformClick(), Sub() f.btnSearchPriceList.PerformClick())
        f.Enabled = True ' as MonoDialogs does on Application.Idle, which the test host does not start
        Application.DoEvents()
        ' A plain click on DEMHAUL (second row) focuses the list, and Delete removes the row.
        Dim r = f.lvwTasks.RectangleToScreen(f.lvwTasks.Items(1).Bounds)
        ' A real mouse click and key press are sent, then the test waits for the room to hold a
        ' single item.
        Xdotool($"mousemove {r.X + 20} {r.Y + 8} click 1 sleep 0.5 key Delete")
        Pump(Function() myRoom.colTasks.Count = 1, 5)
        Assert.Equal({"DRY12"}, myRoom.colTasks.Cast(Of clsTask).Select(Function(t) t.Code).ToArray())
        Assert.Equal(1, f.lvwTasks.Items.Count)
        ' Control+Z is raised on the form itself. It puts DEMHAUL back after DRY12 in both the
        ' room and the list.
        Raise(f, "OnKeyDown", New KeyEventArgs(Keys.Control Or Keys.Z))
        Assert.Equal({"DRY12", "DEMHAUL"}, myRoom.colTasks.Cast(Of clsTask).Select(Function(t) t.Code).ToArray())
        Assert.Equal(2, f.lvwTasks.Items.Count)

        Answering(AddressOf Yes, Sub() f.DeleteAllTasksFromTheseRoomsToolStripMenuItem.PerformClick())
        Assert.Equal(0, myRoom.colTasks.Count)
        Dim k As clsRoom = CType(Saved("Smith").Buildings(1), clsBuilding).Rooms("Kitchen")
        ' The menu clears the room and saves it, as the reloaded kitchen shows.
        Assert.Equal(0, k.colTasks.Count)
        f.Dispose()
    End Sub

    <Fact>
    Public Sub ItemsAreSortedByQuantityAndTheBuildingSummaryFoldsDuplicates()
        MakeEstimate("Smith")
        ' DRY12 now has 30 against DEMHAUL's 10, so sorting by quantity puts DEMHAUL first.
        Task(myRoom, "DRY12").Qty = 30
        myRoom.MarkAsDirty()
        SaveAllData()
        ' A building whose name only begins with "House" stays out of House's summary.
        AddBuilding("Smith", "House 2")
        InsertRoom("Smith", "House 2", 1, "Shed", New clsRoom With {.Name = "Shed", .eLength = "10", .eWidth = "8", .eHeight = "8"})
        myProject.Load(True, False)
        Dim shed As clsRoom = CType(myProject.Buildings(2), clsBuilding).Rooms("Shed")
        myTask = LoadPriceListItem(P_ConnectionString, "DEM", "DEMHAUL")
        myTask.Qty = 5
        shed.colTasks.Add(myTask, "T0")
        shed.MarkAsDirty()
        SaveAllData()
        Dim f As frmMain = Opened("Smith", "Kitchen")
        f.myTabs.SelectedIndex = 1
        ' While the list is sorted, the task group is disabled.
        f.btnSortQty.PerformClick()
        Assert.Equal({"DEMHAUL", "DRY12"}, f.lvwTasks.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems("Code").Text).ToArray())
        Assert.False(f.grpTasks.Enabled)
        ' A second click removes the sorter and brings back the stored order, so DRY12 is first
        ' again.
        f.btnSortQty.PerformClick()
        Assert.Null(f.lvwTasks.ListViewItemSorter)
        Assert.Equal("DRY12", f.lvwTasks.Items(0).SubItems("Code").Text)

        SelectTasks(f, "DRY12")
        Dim info As frmItemInfo = Nothing
        Answering(Answer(Sub(d)
                             info = TryCast(d, frmItemInfo)
                             Dismiss(d)
                         End Sub), Sub() Raise(f, "OnKeyUp", New KeyEventArgs(Keys.F12)))
        Assert.NotNull(info)
        Assert.NotEmpty(info.lblLongDescription.Text)

        ' The bath gets DRY12 too: the summary lists it twice, the folded list once.
        SelectRoom(f, "Bath")
        myTask = LoadPriceListItem(P_ConnectionString, "DRY", "DRY12")
        myTask.Index = 0 : myTask.Qty = 5
        ' Index 0 and key "T0" suit the bath, which had no items before.
        myRoom.colTasks.Add(myTask, "T0")
        myRoom.MarkAsDirty()
        SelectBuilding(f, "House")
        Assert.True(f.lvwAllTasks.Visible)
        ' Only rows with text in the third column are kept, and sorted. DEMHAUL from House 2's
        ' shed must not be among them.
        Dim codes = Function() f.lvwAllTasks.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(2).Text).Where(Function(c) c.Length > 0).OrderBy(Function(c) c).ToArray()
        Assert.Equal({"DEMHAUL", "DRY12", "DRY12"}, codes())
        ' Folding leaves each code once: the two DRY12 rows become one.
        f.btnDups.PerformClick()
        Assert.Equal({"DEMHAUL", "DRY12"}, codes())
        f.Dispose()
    End Sub

    ''' <summary>Opens the factoring dialog from the editor, sets it up, ticks the whole estimate and the code and applies.</summary>
    Private Shared Sub Factor(ByVal f As frmMain, ByVal code As String, ByVal setUp As Action(Of frmFactoring))
        Answering(Answer(Sub(d)
                             If IsMessage(d) Then Yes(d) : Exit Sub
                             Dim x = CType(d, frmFactoring)
                             Application.DoEvents()
                             setUp(x) ' first: choosing a fixed value clears the ticks
                             x.chkEntireEstimate.Checked = True
                             For i As Integer = 0 To x.lstCodes.Items.Count - 1
                                 ' Every row whose text contains the code is ticked, not only an
                                 ' exact match.
                                 If CStr(x.lstCodes.Items(i)).Contains(code) Then x.lstCodes.SetItemChecked(i, True)
                             Next
                             x.btnApply.PerformClick()
                             ' The dialog is closed after Apply, and the tests then read the
                             ' changed items.
                             x.Close()
                         End Sub), Sub() f.FactoringToolStripMenuItem.PerformClick())
    End Sub

    <Fact>
    Public Sub FactoringRaisesTheChosenItemsByAPercentage()
        MakeEstimate("Smith")
        Dim f As frmMain = Opened("Smith", "Kitchen")
        Factor(f, "DRY12", Sub(x)
                               x.rdoPercent.Checked = True
                               x.chkSame.Checked = True
                               x.nMFactor.Value = 50
                           End Sub)
        ' 0.93 and 2.025 are 1.5 times 0.62 and 1.35, the costs the Hang macro below gives DRY12.
        ' The values are compared to 3 decimal places.
        Assert.Equal(0.93F, Task(myRoom, "DRY12").UserMaterialCostPer, 3)
        Assert.Equal(2.025F, Task(myRoom, "DRY12").UserLaborCostPer, 3)
        ' DEMHAUL was not ticked, so its labor cost stays at 125.
        Assert.Equal(125.0F, Task(myRoom, "DEMHAUL").UserLaborCostPer)
        f.Dispose()
    End Sub

    <Fact>
    Public Sub FixedLaborValueReplacesTheLaborCostTheItemIsPricedAt()
        MakeEstimate("Smith")
        Dim f As frmMain = Opened("Smith", "Kitchen")
        Factor(f, "DEMHAUL", Sub(x)
                                 x.rdoFixed.Checked = True
                                 x.chkSame.Checked = False
                                 x.nMFactor.Value = 0
                                 x.nLFactor.Value = 100
                             End Sub)
        Dim t = Task(myRoom, "DEMHAUL")
        ' With the material value at 0, the material cost stays at 45 while labor becomes 100.
        Assert.Equal(45.0F, t.UserMaterialCostPer)
        Assert.Equal(100.0F, t.AdjustedLaborCostPer)
        Assert.Equal(125.0F, t.LaborCostPer) ' the price list's cost stays as it was
        f.Dispose()
    End Sub

    <Fact>
    Public Sub MacroGroupIsAddedAndAMacroRenamedAndDeleted()
        MakeEstimate("Smith")
        ' Two macros in the Walls group: Patch, to be renamed, and Hang, to be deleted.
        SaveMacro("Walls", "Patch", "", "DRY", "DRYPAT", "R", "Patch", "1", "EA", 8, 65, "", False)
        SaveMacro("Walls", "Hang", "", "DRY", "DRY12", "R", "Hang", "W", "SF", 0.62, 1.35, "", False)
        LoadMacros()
        Dim f As frmMain = Opened("Smith", "Kitchen")
        Answering(Answer(Sub(d)
                             If IsMessage(d) Then Yes(d) : Exit Sub
                             If TypeOf d IsNot frmMacros Then
                                 ' The prompt is typed into by its title: a rename prompt gets the
                                 ' new macro name, and any other prompt gets the new group's name.
                                 Type(d, If(d.Text.StartsWith("Rename"), "Small patch", "Ceilings"))
                                 Exit Sub
                             End If
                             Dim m = CType(d, frmMacros)
                             Application.DoEvents()
                             m.AddANewMacroGroupToolStripMenuItem.PerformClick()
                             m.lvwMacroGroups.Items.Cast(Of ListViewItem).Single(Function(i) i.Text = "Walls").Selected = True
                             Application.DoEvents()
                             m.lvwMacros.Items.Cast(Of ListViewItem).Single(Function(i) i.Text = "Patch").Selected = True
                             m.RenameThisMacroToolStripMenuItem.PerformClick()
                             ' Clearing the selection leaves Hang as the only row the delete acts
                             ' on.
                             m.lvwMacros.SelectedItems.Clear()
                             m.lvwMacros.Items.Cast(Of ListViewItem).Single(Function(i) i.Text = "Hang").Selected = True
                             m.DeleteMacrosToolStripMenuItem.PerformClick()
                             m.btnOK.PerformClick()
                         End Sub), Sub() f.RegularMacrosToolStripMenuItem.PerformClick())
        ' The macros are reloaded from storage, so the checks show what the dialog saved.
        LoadMacros()
        Assert.True(colMacroGroups.Contains("Ceilings"))
        ' Entries with an empty name are left out, so only named macros of Walls are compared.
        Dim walls = colMacros.Cast(Of clsMacro).Where(Function(m) m.Group = "Walls" AndAlso m.Name <> "").Select(Function(m) m.Name).ToArray()
        Assert.Equal({"Small patch"}, walls)
        f.Dispose()
    End Sub

    ''' <summary>Types a full path into a file dialog of the editor and presses its Open/Save button.</summary>
    Private Shared Sub Choose(ByVal dlg As FileDialog, ByVal file As String)
        ' Private fields of FileDialog are read by name through reflection. If a name were absent,
        ' GetField would return Nothing and GetValue would throw.
        Dim field = Function(n As String) GetType(FileDialog).GetField(n, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(dlg)
        CType(field("fileNameComboBox"), ComboBox).Text = file
        CType(field("openSaveButton"), Button).PerformClick()
    End Sub

    Private Shared Function IsDialogOf(ByVal d As Form, ByVal dlg As FileDialog) As Boolean
        ' Compares the open form with the file dialog's own private form field, by reference.
        Return d Is GetType(FileDialog).GetField("form", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(dlg)
    End Function

    <Fact>
    Public Sub QuickButtonMacrosAreExportedAndImportedBack()
        MakeEstimate("Smith")
        Dim qk As New clsMacroQuickKey
        qk.Category = "Kitchen" : qk.Group = "Walls" : qk.GroupButton = 1
        qk.QuickButtonText = "Patch" : qk.QuickButton = 3 : qk.MacroGroup = "QuickButtons" : qk.MacroName = "Kitchen~Walls~3"
        SaveMacroQuickKey(New clsMacroQuickKey, qk)
        SaveMacro("QuickButtons", "Kitchen~Walls~3", "", "DRY", "DRYPAT", "R", "Patch", "1", "EA", 8, 65, "", False)
        LoadMacros()
        LoadMacroQuickKeys()
        Dim file As String = Path.Combine(Path.GetTempPath(), "QuickButtons.ism")
        ' Any earlier file is removed, so the lines read below can only come from this export.
        IO.File.Delete(file)
        Dim f As frmMain = Opened("Smith", "Kitchen")
        Answering(Answer(Sub(d)
                             ' Three kinds of window can appear here: the export choice, the save
                             ' dialog, and anything else, which is dismissed.
                             If TypeOf d Is frmExportMacroQuickButton Then
                                 Application.DoEvents()
                                 CType(d, frmExportMacroQuickButton).btnOK.PerformClick()
                             ElseIf IsDialogOf(d, f.dlgExport) Then
                                 Choose(f.dlgExport, file)
                             Else
                                 Dismiss(d)
                             End If
                         End Sub), Sub() f.ExportQuickButtonMacrosToolStripMenuItem.PerformClick())
        f.Dispose()
        Dim lines = IO.File.ReadAllLines(file)
        ' The first line joins the quick button's fields with "^" in the order they were set:
        ' category, group, group button, text, button, macro group and macro name.
        Assert.Equal("Kitchen^Walls^1^Patch^3^QuickButtons^Kitchen~Walls~3", lines(0))
        Assert.StartsWith("QuickButtons||Kitchen~Walls~3|", lines(1))

        ' A fresh data folder leaves no quick buttons, as the count of 0 confirms, so the import
        ' must bring the button back.
        MakeEstimate("Jones")
        LoadMacroQuickKeys()
        Assert.Equal(0, colMacroQuickKeys.Count)
        f = Opened("Jones", "Kitchen")
        Answering(Answer(Sub(d)
                             If IsDialogOf(d, f.dlgImport) Then Choose(f.dlgImport, file) Else Dismiss(d)
                         End Sub), Sub() f.ImportQuickButtonMacrosToolStripMenuItem.PerformClick())
        f.Dispose()
        LoadMacroQuickKeys()
        Dim back = colMacroQuickKeys.Cast(Of clsMacroQuickKey).Single()
        Assert.Equal({"Kitchen", "Walls", "Patch", "Kitchen~Walls~3"}, {back.Category, back.Group, back.QuickButtonText, back.MacroName})
        Dim m = colMacros.Cast(Of clsMacro).Single(Function(x) x.Group = "QuickButtons" AndAlso x.Name = "Kitchen~Walls~3")
        ' The macro behind the button comes back with its code and its labor cost of 65.
        Assert.Equal({"DRYPAT", "65"}, {m.Code, CStr(m.LaborCostPer)})

        ' The same file imported again updates the button it holds: no error, still one button.
        Dim titles As New List(Of String)
        f = Opened("Jones", "Kitchen")
        Answering(Answer(Sub(d)
                             ' Every window other than the file dialog has its title recorded
                             ' before it is dismissed.
                             If IsDialogOf(d, f.dlgImport) Then Choose(f.dlgImport, file) Else titles.Add(d.Text) : Dismiss(d)
                         End Sub), Sub() f.ImportQuickButtonMacrosToolStripMenuItem.PerformClick())
        f.Dispose()
        ' A single window titled "Complete" means the second import raised no error box.
        Assert.Equal({"Complete"}, titles)
        LoadMacroQuickKeys()
        Assert.Single(colMacroQuickKeys)
    End Sub

    <Fact>
    Public Sub RoomMovedInTheTreeKeepsItsNewPlace()
        MakeEstimate("Smith")
        Dim f As frmMain = Opened("Smith", "Kitchen")
        ' As the tree's drop does: the bath node is put before the kitchen, then DragDrop is raised.
        Dim house As Node = f.ftvwProject.Nodes.Cast(Of Node).Single(Function(n) n.Tag = "House||")
        Dim bath As Node = house.Nodes.Cast(Of Node).Single(Function(n) n.Text = "Bath")
        house.Nodes.Remove(bath)
        house.Nodes.Insert(0, bath)
        Dropped(f)
        Dim b As clsBuilding = Saved("Smith").Buildings(1)
        ' Read unsorted, because the stored room order is what is being checked.
        Assert.Equal({"Bath", "Kitchen"}, b.Rooms.Cast(Of clsRoom).Select(Function(r) r.Name).ToArray())
        f.Dispose()

        ' A unit dragged into another building, with its rooms put in a new order, keeps that order there.
        AddBuilding("Smith", "Garage")
        ' "House|Flat" is a unit under House, whose tree node carries the tag "House|Flat||".
        AddBuilding("Smith", "House|Flat")
        For Each room In {"Den", "Loft"}
            InsertRoom("Smith", "House|Flat", If(room = "Den", 1, 2), room, New clsRoom With {.Name = room, .eLength = "10", .eWidth = "8", .eHeight = "8"})
        Next
        ' A new form is opened after the buildings are added, so its tree holds them.
        f = Opened("Smith", "Kitchen")
        house = f.ftvwProject.Nodes.Cast(Of Node).Single(Function(n) n.Tag = "House||")
        Dim flat As Node = house.Nodes.Cast(Of Node).Single(Function(n) n.Tag = "House|Flat||")
        house.Nodes.Remove(flat)
        Dim loft As Node = flat.Nodes.Cast(Of Node).Single(Function(n) n.Text = "Loft")
        flat.Nodes.Remove(loft)
        flat.Nodes.Insert(0, loft)
        f.ftvwProject.Nodes.Cast(Of Node).Single(Function(n) n.Tag = "Garage||").Nodes.Add(flat)
        Dropped(f)
        ' Moved under Garage, the unit is stored as "Garage|Flat".
        b = Saved("Smith").Buildings.Cast(Of clsBuilding).Single(Function(x) x.Name = "Garage|Flat")
        Assert.Equal({"Loft", "Den"}, b.Rooms.Cast(Of clsRoom).Select(Function(r) r.Name).ToArray())
        f.Dispose()
    End Sub

    <Fact>
    Public Sub RoomDraggedIntoAnotherBuildingTakesItsOffsetAndTheirOpeningsFixturesAndItems()
        MakeEstimate("Smith")
        Furnish()
        AddBuilding("Smith", "Garage")
        Dim f As frmMain = Opened("Smith", "Bath")
        Dim house As Node = f.ftvwProject.Nodes.Cast(Of Node).Single(Function(n) n.Tag = "House||")
        Dim kitchen As Node = house.Nodes.Cast(Of Node).Single(Function(n) n.Text = "Kitchen")
        house.Nodes.Remove(kitchen)
        f.ftvwProject.Nodes.Cast(Of Node).Single(Function(n) n.Tag = "Garage||").Nodes.Add(kitchen)
        Dropped(f)
        Dim k As clsRoom = Saved("Smith").Buildings.Cast(Of clsBuilding).Single(Function(b) b.Name = "Garage").Rooms("Kitchen")
        ' The counts are two items, the door, the sink, and the offset's single door, all moved
        ' together with the kitchen.
        Assert.Equal({2, 1, 1, 1}, {k.colTasks.Count, k.colOpenings.Count, k.colFixtures.Count, k.colOffsets.Cast(Of clsRoom).Single().colOpenings.Count})
        f.Dispose()
    End Sub

    <Fact>
    Public Sub ItemDraggedAboveAnotherKeepsItsNewPlace()
        MakeEstimate("Smith")
        Dim f As frmMain = Opened("Smith", "Kitchen")
        f.Location = Drawing.Point.Empty
        f.myTabs.SelectedIndex = 1
        Application.DoEvents()
        ' The mouse drags DEMHAUL (second row) onto the top of DRY12 (first row).
        Dim r = f.lvwTasks.RectangleToScreen(f.lvwTasks.Items(1).Bounds)
        ' The row is pressed and held, then dragged up to 3 pixels below the top of the first row
        ' before release.
        Xdotool($"mousemove {r.X + 20} {r.Y + 8} mousedown 1 sleep 0.3 mousemove {r.X + 20} {r.Y} sleep 0.3 mousemove {r.X + 20} {r.Y - r.Height + 3} sleep 0.3 mouseup 1")
        ' Saving through the menu writes the new order before the stored kitchen is read.
        f.SaveToolStripMenuItem.PerformClick()
        Dim k As clsRoom = CType(Saved("Smith").Buildings(1), clsBuilding).Rooms("Kitchen")
        Assert.Equal({"DEMHAUL", "DRY12"}, k.colTasks.Cast(Of clsTask).Select(Function(t) t.Code).ToArray())
        f.Dispose()
    End Sub
End Class
