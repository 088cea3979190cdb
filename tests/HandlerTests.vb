Imports ARMSoft.FlexibleTreeView.Nodes
Imports Mono.Data.Sqlite

''' <summary>
''' The handlers joined this session, driven in the estimate editor and the preferences dialog:
''' the task list's right-click menu, custom openings, buildings, units and rooms from the menus,
''' and the buttons of the preferences dialog.
''' </summary>
Public Class HandlerTests

    ''' <summary>A saved estimate with 10% overhead, 5% profit and 8% tax; the kitchen holds two priced items, the bath none.</summary>
    Private Shared Sub MakeEstimate(ByVal name As String, Optional ByVal extra As clsTask = Nothing, Optional ByVal tiers As Integer = 2)
        ' Every estimate starts from a fresh data folder, so the counts asserted later (two
        ' kitchen items, none in the bath) do not mix with data from earlier tests.
        DataFolder.Fresh()
        myProject = New clsProject
        myProject.ProjectName = name
        myProject.PriceList = "Craftsman"
        myProject.Overhead = 10 : myProject.Profit = 5 : myProject.SalesTaxRate = 8
        ' tiers ends up in PropertyType. Only the building-and-unit test passes 3; every other
        ' caller keeps the default of 2.
        myProject.PropertyType = tiers
        ' The project is saved first and reloaded after AddBuilding. The building is added to the
        ' stored estimate by name, and it only appears in myProject.Buildings after Load.
        myProject.Save()
        AddBuilding(name, "House")
        myProject.Load(True, False)
        myBuilding = myProject.Buildings(1)
        For Each room In {"Kitchen", "Bath"}
            Dim r As New clsRoom
            ' Both rooms get 10 by 8 by 8 sizes, given as strings because that is the type of the
            ' eLength, eWidth and eHeight fields.
            r.Name = room : r.eLength = "10" : r.eWidth = "8" : r.eHeight = "8"
            InsertRoom(name, "House", 1, room, r)
        Next
        ' This second reload is needed because InsertRoom writes to the stored estimate by name.
        ' The kitchen and bath are only reachable through myBuilding.Rooms after it.
        myProject.Load(True, False)
        myBuilding = myProject.Buildings(1)
        myRoom = myBuilding.Rooms("Kitchen")
        ' Each pair is a section and a code looked up in the price list. The kitchen ends with
        ' DRY12 and DEMHAUL, each with quantity 10.
        For Each item In {({"DRY", "DRY12"}), ({"DEM", "DEMHAUL"})}
            myTask = LoadPriceListItem(P_ConnectionString, item(0), item(1))
            ' Index is the room's count before adding, which gives the keys T0 and T1; an extra
            ' task then becomes T2.
            myTask.Index = myRoom.colTasks.Count
            myTask.Qty = 10
            myRoom.colTasks.Add(myTask, "T" & myTask.Index)
        Next
        If extra IsNot Nothing Then
            extra.Index = myRoom.colTasks.Count
            myRoom.colTasks.Add(extra, "T" & extra.Index)
        End If
        myRoom.MarkAsDirty()
        SaveAllData()
    End Sub

    ''' <summary>Opens the estimate in frmMain as frmProject.LoadProject does and shows a room.</summary>
    Private Shared Function Opened(ByVal name As String, ByVal room As String) As frmMain
        ' A new clsProject is loaded by name, so the form sees what MakeEstimate saved rather than
        ' the objects still in memory.
        myProject = New clsProject
        myProject.ProjectName = name
        myProject.Load(True, True)
        ' NewProject is cleared, as for an existing estimate, before frmMain is built.
        NewProject = False
        Dim f As New frmMain
        ' Dialogs raised while the form shows are dismissed. Pump then waits, with the limit of 20
        ' it is given, until the window title equals the estimate name.
        Answering(AddressOf Dismiss, Sub()
                                         f.Show()
                                         Pump(Function() f.Text = name, 20)
                                     End Sub)
        SelectRoom(f, room)
        Return f
    End Function

    ''' <summary>Selects the listed rows of the task list by code and right-clicks the list.</summary>
    Private Shared Sub RightClick(ByVal f As frmMain, ParamArray ByVal codes() As String)
        ' Every row is set, not only the listed ones, so rows selected earlier are cleared. With
        ' no codes, the right-click happens with nothing selected, which the paste test relies on.
        For Each i As ListViewItem In f.lvwTasks.Items
            i.Selected = codes.Contains(i.SubItems("Code").Text)
        Next
        ' OnMouseUp is protected on Control, so it is called by reflection. A right-button release
        ' at 20,20 runs the list's own handler, after which mnuTasks is asserted visible.
        GetType(Control).GetMethod("OnMouseUp", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic) _
            .Invoke(f.lvwTasks, New Object() {New MouseEventArgs(MouseButtons.Right, 1, 20, 20, 0)})
        ' DoEvents lets the menu finish opening before the caller checks or closes it.
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' The codes are sorted so comparisons ignore the order of items in the room. Duplicates are
    ''' kept, so a duplicated item shows up twice.
    ''' </summary>
    Private Shared Function Codes(ByVal room As clsRoom) As String()
        Return room.colTasks.Cast(Of clsTask).Select(Function(t) t.Code).OrderBy(Function(c) c).ToArray()
    End Function

    <Fact>
    Public Sub RightClickShowsTheTaskMenuWhoseEditAndDeleteActOnTheSelection()
        MakeEstimate("Smith")
        ' With an empty copy buffer, Paste must be disabled, as asserted below.
        colCopyTasks.Clear() ' nothing copied yet, as after a start
        ' Depreciation model 1 is set before the form opens; this is the setting under which the
        ' depreciation item is asserted visible.
        myPreferences.DepreciationModel = 1
        Dim f As frmMain = Opened("Smith", "Kitchen")
        Assert.Equal(2, f.lvwTasks.Items.Count)
        RightClick(f, "DRY12")
        Assert.True(f.mnuTasks.Visible)
        Assert.True(f.EditTaskToolStripMenuItem.Enabled)
        Assert.True(f.ApplyDepreciationToolStripMenuItem.Visible)
        Assert.True(f.ExcludeTheseItemsFromOverheadAndProfitToolStripMenuItem.Visible)
        Assert.False(f.PasteTasksToolStripMenuItem.Enabled)
        Assert.False(f.AddMISCItemToThePriceListToolStripMenuItem.Enabled)
        ' The menu is closed before its items are clicked. The selection made by the right-click
        ' stays, and it is what Edit and Delete act on.
        f.mnuTasks.Close()

        ' Edit loads the selected item into the editor fields: code DRY12 in section DRY.
        f.EditTaskToolStripMenuItem.PerformClick()
        Assert.Equal("DRY12", f.txtCode.Text)
        Assert.Equal("DRY", f.txtSection.Text)

        RightClick(f, "DEMHAUL")
        f.mnuTasks.Close()
        f.DeleteThisTaskToolStripMenuItem.PerformClick()
        ' myRoom follows the room the form shows, so this checks the model itself and not only the
        ' list.
        Assert.Equal({"DRY12"}, Codes(myRoom))
        ' Ctrl+Z undoes the menu's delete as it undoes the Delete key's.
        Answering(AddressOf Dismiss, Sub() Raise(f, "OnKeyDown", New KeyEventArgs(Keys.Control Or Keys.Z)))
        ' Both items are back, compared in sorted order.
        Assert.Equal({"DEMHAUL", "DRY12"}, Codes(myRoom))
        f.Dispose()
    End Sub

    <Fact>
    Public Sub CopiedItemsArePastedIntoAnotherRoomAndDuplicated()
        MakeEstimate("Smith")
        Dim f As frmMain = Opened("Smith", "Kitchen")
        RightClick(f, "DRY12", "DEMHAUL")
        f.mnuTasks.Close()
        ' The copy dialog offers other rooms; closing it keeps the copied items for Paste.
        Dim seen As Form = Nothing
        ' Hiding the dialog instead of pressing OK copies into no room, yet the items stay copied;
        ' the enabled Paste in the bath proves this.
        Answering(Answer(Sub(d)
                      seen = d
                      d.Hide()
                  End Sub), Sub() f.CopyTasksToAnotherRoomOrEstimateToolStripMenuItem.PerformClick())
        Assert.IsType(Of frmCopyTasks)(seen)

        SelectRoom(f, "Bath")
        ' Called with no codes: the bath is empty, so nothing is selected, and Paste is still
        ' enabled from the kitchen copy.
        RightClick(f)
        Assert.True(f.PasteTasksToolStripMenuItem.Enabled)
        f.mnuTasks.Close()
        f.PasteTasksToolStripMenuItem.PerformClick()
        Assert.Equal({"DEMHAUL", "DRY12"}, Codes(myRoom))

        RightClick(f, "DRY12")
        f.mnuTasks.Close()
        ' Duplicate adds a second DRY12 beside the original, so the bath now holds three items in
        ' both the model and the list.
        f.DuplicateTasksToolStripMenuItem.PerformClick()
        Assert.Equal({"DEMHAUL", "DRY12", "DRY12"}, Codes(myRoom))
        Assert.Equal(3, f.lvwTasks.Items.Count)

        ' Copied into two rooms at once, each room gets items of its own, and all are saved.
        Dim den As New clsRoom With {.Name = "Den", .eLength = "10", .eWidth = "8", .eHeight = "8"}
        ' Den is inserted as the third room of the stored estimate, and the form is reopened so
        ' that it knows the new room.
        InsertRoom("Smith", "House", 3, "Den", den)
        SaveAllData()
        f.Dispose()
        f = Opened("Smith", "Kitchen")
        RightClick(f, "DRY12", "DEMHAUL")
        f.mnuTasks.Close()
        Answering(Answer(Sub(d)
                             Dim c = CType(d, frmCopyTasks)
                             ' Two rooms are picked in one pass of the dialog before OK is
                             ' pressed.
                             c.lstRooms.SelectedItems.Add("Bath")
                             c.lstRooms.SelectedItems.Add("Den")
                             c.btnOK.PerformClick()
                         End Sub), Sub() f.CopyTasksToAnotherRoomOrEstimateToolStripMenuItem.PerformClick())
        SaveAllData()
        ' The bath's three earlier items plus the two copied now make 5 rows. Den was empty, so it
        ' gets only the 2 copied items.
        Assert.Equal(5L, Query("brinoRel.mdb", "SELECT COUNT(*) FROM Tasks WHERE RoomName='Bath'"))
        Assert.Equal(2L, Query("brinoRel.mdb", "SELECT COUNT(*) FROM Tasks WHERE RoomName='Den'"))
        f.Dispose()
    End Sub

    <Fact>
    Public Sub DepreciationOverheadAndTaxAreSetOnTheSelectedItemsOnly()
        MakeEstimate("Smith")
        myPreferences.DepreciationModel = 1
        Dim f As frmMain = Opened("Smith", "Kitchen")
        ' These lambdas look the item up on each call, so every assertion sees the task currently
        ' in the room.
        Dim dry = Function() myRoom.colTasks.Cast(Of clsTask).Single(Function(t) t.Code = "DRY12")
        Dim dem = Function() myRoom.colTasks.Cast(Of clsTask).Single(Function(t) t.Code = "DEMHAUL")
        RightClick(f, "DRY12")
        f.mnuTasks.Close()
        ' The prompt is answered with 25. Only the selected DRY12 gets depreciation 25, while
        ' DEMHAUL keeps 0.
        Answering(Answer(Sub(d) Type(d, "25")), Sub() f.ApplyDepreciationToolStripMenuItem.PerformClick())
        Assert.Equal(25, dry().Dep)
        Assert.Equal(0, dem().Dep)

        ' Each menu command needs its own right-click, because the menu is closed after every one.
        RightClick(f, "DRY12")
        f.mnuTasks.Close()
        f.ExcludeTheseItemsFromOverheadAndProfitToolStripMenuItem.PerformClick()
        RightClick(f, "DRY12")
        f.mnuTasks.Close()
        f.ExcludeSalesTaxFromTheseItemsToolStripMenuItem.PerformClick()
        ' Both exclusions apply to DRY12 only; DEMHAUL keeps its overhead, profit and tax.
        Assert.False(dry().ApplyOP)
        Assert.False(dry().ApplyTax)
        Assert.True(dem().ApplyOP)
        Assert.True(dem().ApplyTax)

        RightClick(f, "DRY12")
        f.mnuTasks.Close()
        ' The opposite commands switch DRY12 back, undoing the two exclusions.
        f.ApplySalesTaxToTheseItemsToolStripMenuItem.PerformClick()
        RightClick(f, "DRY12")
        f.mnuTasks.Close()
        f.IncludeTheseItemsInOverheadAndProfitToolStripMenuItem.PerformClick()
        Assert.True(dry().ApplyOP)
        Assert.True(dry().ApplyTax)
        f.Dispose()
    End Sub

    <Fact>
    Public Sub MiscItemIsAddedToThePriceListUnderASuggestedCode()
        Dim misc As New clsTask
        ' A MISC item with a user material cost of 40, a labour cost of 160, process REM and
        ' measure LS. It becomes the third kitchen task.
        misc.Section = "MISC" : misc.Code = "MISC" : misc.Definition = "Haul away old shed" : misc.Process = "REM"
        misc.Measure = "LS" : misc.Quantifier = "1" : misc.Qty = 1 : misc.UserMaterialCostPer = 40 : misc.UserLaborCostPer = 160
        Answering(AddressOf Dismiss, Sub() MakeEstimate("Smith", misc)) ' answers the question on MISC items of older estimates
        Dim f As frmMain = Opened("Smith", "Kitchen")
        RightClick(f, "MISC")
        ' Adding to the price list is enabled for the MISC row, unlike for the priced items in the
        ' first test.
        Assert.True(f.AddMISCItemToThePriceListToolStripMenuItem.Enabled)
        f.mnuTasks.Close()
        Dim code As String = Nothing
        Answering(Answer(Sub(d)
                             ' Dialogs other than frmAddCode are dismissed. For frmAddCode, the
                             ' suggested code is read before Update saves the item.
                             Dim a = TryCast(d, frmAddCode)
                             If a Is Nothing Then Dismiss(d) : Exit Sub
                             code = a.txtCode.Text
                             a.btnUpdate.PerformClick()
                         End Sub), Sub() f.AddMISCItemToThePriceListToolStripMenuItem.PerformClick())
        f.Dispose()
        Dim added As clsTask = LoadPriceListItem(P_ConnectionString, "MISC", code)
        ' The suggested code is U followed by five digits. The process word is put in front of the
        ' definition: REM with "Haul away old shed" gives "Remove haul away old shed". The user
        ' costs 40 and 160 become the item's material and labour costs.
        Assert.Matches("^U\d{5}$", code)
        Assert.Equal("Remove haul away old shed", added.Definition)
        Assert.Equal({"LS", "REM", "40", "160"}, {added.Measure, added.Process, CStr(added.MaterialCostPer), CStr(added.LaborCostPer)})
    End Sub

    <Fact>
    Public Sub SelectedItemsAreSavedAsAMacro()
        MakeEstimate("Smith")
        ' A macro saved in group Walls gives the macro tree a node whose Tag starts with "Walls|",
        ' which the dialog handler below looks for.
        SaveMacro("Walls", "Patch", "", "DRY", "DRYPAT", "R", "Patch", "1", "EA", 5, 10, "", False)
        LoadMacros()
        Dim f As frmMain = Opened("Smith", "Kitchen")
        RightClick(f, "DRY12", "DEMHAUL")
        f.mnuTasks.Close()
        Answering(Answer(Sub(d)
                      Dim m = TryCast(d, frmAddMacro)
                      If m Is Nothing Then Dismiss(d) : Exit Sub
                      m.txtMacroName.Text = "Redo kitchen"
                      ' Colouring the Walls node blue is how the handler picks the group. The
                      ' query below then finds both items saved under Walls with the new name.
                      m.tvwMacros.Nodes.Cast(Of TreeNode).First(Function(n) CStr(n.Tag).StartsWith("Walls|")).BackColor = Drawing.Color.Blue
                      m.btnOK.PerformClick()
                  End Sub), Sub() f.SaveAsMacroToolStripMenuItem.PerformClick())
        ' There is one macro record per selected item, matched by group and name.
        Dim saved = colMacros.Cast(Of clsMacro).Where(Function(m) m.Group = "Walls" AndAlso m.Name = "Redo kitchen").ToList()
        Assert.Equal({"DEMHAUL", "DRY12"}, saved.Select(Function(m) m.Code).OrderBy(Function(c) c).ToArray())
        f.Dispose()
    End Sub

    <Fact>
    Public Sub AllOccurrencesOfTheSelectedItemAreSearched()
        MakeEstimate("Smith")
        Dim f As frmMain = Opened("Smith", "Kitchen")
        RightClick(f, "DRY12")
        Assert.True(f.ShowAllOccurrencesOfThisItemInThisEstimateToolStripMenuItem.Enabled)
        f.mnuTasks.Close()
        Dim keywords As String = Nothing, found As Integer = -1
        ' The search form opens with keywords already filled in. The handler reads them, runs the
        ' search, counts the results and closes the form.
        Answering(Answer(Sub(d)
                      Dim m = TryCast(d, frmMyEstimates)
                      If m Is Nothing Then Dismiss(d) : Exit Sub
                      keywords = m.txtKeywords1.Text
                      m.btnSearch.PerformClick()
                      found = m.lvwResults.Items.Count
                      Dismiss(m)
                  End Sub), Sub() f.ShowAllOccurrencesOfThisItemInThisEstimateToolStripMenuItem.PerformClick())
        ' colTasks is indexed from one, so item 1 is DRY12, the first task added. The search finds
        ' one result because DRY12 occurs once in the estimate.
        Assert.Equal(CType(myRoom.colTasks(1), clsTask).Definition, keywords)
        Assert.Equal(1, found)
        f.Dispose()
    End Sub

    <Fact>
    Public Sub CustomOpeningIsAddedToTheRoomAndMirroredInTheRoomItOpensTo()
        MakeEstimate("Smith")
        Dim f As frmMain = Opened("Smith", "Kitchen")
        ' Tab 0 is selected and messages are pumped before the Add Opening button is clicked.
        f.myTabs.SelectedIndex = 0
        Application.DoEvents()
        ' Bath is captured before the click so that its openings can be checked after the
        ' kitchen's door is added.
        Dim bath As clsRoom = myBuilding.Rooms("Bath")
        Answering(Answer(Sub(d)
                      Dim o = CType(d, frmOpening)
                      Application.DoEvents()
                      o.rdoDoor.Checked = True
                      o.cboOpensTo.Text = "Bath"
                      o.btnOK.PerformClick()
                  End Sub), Sub() Click(f.btnAddOpening))
        ' Single fails unless each room holds exactly one opening. The bath's opening points back
        ' to Kitchen and shares the kitchen opening's Index.
        Dim k As clsOpening = myRoom.colOpenings.Cast(Of clsOpening).Single()
        Assert.Equal("Door", k.Type)
        Assert.Equal("Bath", k.OpensTo)
        Dim b As clsOpening = bath.colOpenings.Cast(Of clsOpening).Single()
        Assert.Equal("Kitchen", b.OpensTo)
        Assert.Equal(k.Index, b.Index)
        Assert.Equal(1, f.lvwOpenings.Items.Count)

        f.Dispose()
    End Sub

    <Fact>
    Public Sub BuildingUnitAndRoomAreAddedFromTheMenus()
        ' Built with PropertyType 3, the only test that does so, before a building and a unit are
        ' added.
        MakeEstimate("Smith", tiers:=3)
        Dim f As frmMain = Opened("Smith", "Kitchen")
        Answering(Answer(Sub(d) Type(d, "Garage")), Sub() f.AddBuildingToolStripMenuItem.PerformClick())
        Assert.Equal("Garage", f.ftvwProject.SelectedNode.Text)
        Answering(Answer(Sub(d) Type(d, "Loft")), Sub() f.AddAUnitToolStripMenuItem.PerformClick())
        ' The unit added while Garage is selected appears among the buildings as "Garage|Loft",
        ' next to "Garage" itself.
        Dim names = myProject.Buildings.Cast(Of clsBuilding).Select(Function(x) x.Name).ToArray()
        Assert.Contains("Garage", names)
        Assert.Contains("Garage|Loft", names)

        ' Rooms ticked in the Room List come into the grid with their sizes shown in the report (Report dims.), the ceiling left as it is.
        Dim asked As Form = Nothing, cells As Object() = Nothing
        Answering(Answer(Sub(d)
                             ' One handler serves two dialogs. The Room List, opened from inside
                             ' Add Room, is answered by ticking and selecting its first room; the
                             ' Add Room dialog itself is recorded and then hidden.
                             If TypeOf d Is frmRoomList Then
                                 Dim l = CType(d, frmRoomList)
                                 l.lstRooms1.SetItemChecked(0, True)
                                 l.lstRooms1.SelectedIndex = 0
                                 l.btnOK.PerformClick()
                                 Exit Sub
                             End If
                             asked = d
                             Dim a = CType(d, frmAddRoom)
                             a.RoomListToolStripMenuItem.PerformClick()
                             ' Cells 4 and 5 of the first row are read once the room list has
                             ' returned: the first is left empty and the second is True.
                             cells = {a.dgvRooms.Rows(0).Cells(4).Value, a.dgvRooms.Rows(0).Cells(5).Value}
                             d.Hide()
                         End Sub), Sub() f.AddARoomToolStripMenuItem.PerformClick())
        Assert.IsType(Of frmAddRoom)(asked)
        Assert.Equal({Nothing, True}, cells)
        f.Dispose()
    End Sub

    ''' <summary>Opens the preferences dialog as the menu does; Shown loads the saved values.</summary>
    Private Shared Function Preferences() As frmPreferences
        ' Shown as a modeless form so the test can drive it. DoEvents runs the pending events
        ' before the form is returned.
        Dim p As New frmPreferences
        p.Show()
        Application.DoEvents()
        Return p
    End Function

    <Fact>
    Public Sub PreferencesShowTheSavedOpeningsAndKeepTheOnesAddedOrRemoved()
        DataFolder.Fresh()
        ' O2 holds the windows and O3 the other openings, each entry ending with "|".
        SavePreference("O2", "3 x 4|", False)
        SavePreference("O3", "6 x 7|", False)
        LoadPreferences()
        Dim p = Preferences()
        Assert.Equal({"3 x 4"}, p.lstWindows.Items.Cast(Of String).ToArray())
        Assert.Equal({"6 x 7"}, p.lstOther.Items.Cast(Of String).ToArray())
        p.txtWindowLength.Text = "2" : p.txtWindowHeight.Text = "5"
        ' Two clicks with the same 2 by 5 size still leave a single entry, as the saved "2 x 5|"
        ' shows.
        Click(p.btnAddWindow)
        Click(p.btnAddWindow)
        p.lstWindows.SelectedItem = "3 x 4"
        ' Deleting the selected 3 x 4 leaves only the new window.
        Click(p.btnDeleteWindow)
        p.txtOtherLength.Text = "8" : p.txtOtherHeight.Text = "8"
        Click(p.btnAddOther)
        ' Dialogs raised after Save are dismissed. Reloading the preferences checks what was
        ' written, not what the form's lists show.
        Answering(AddressOf Dismiss, Sub() Click(p.btnSave))
        LoadPreferences()
        Assert.Equal("2 x 5|", myPreferences.StandardWindows)
        Assert.Equal("6 x 7|8 x 8|", myPreferences.StandardOpenings)
    End Sub

    <Fact>
    Public Sub FixtureGroupsAndFixturesAreAddedEditedAndDeleted()
        DataFolder.Fresh()
        Dim p = Preferences()
        Click(p.btnAddGroup)
        p.txtGroupName.Text = "Laundry" : p.nFixtureWalls.Value = 2
        ' The group is saved with 2 walls.
        Click(p.btnOKAddGroup)
        ' The fixtures below are added while Laundry is selected.
        p.lvwFixtureGroups.Items.Cast(Of ListViewItem).Single(Function(i) i.Text = "Laundry").Selected = True
        Click(p.btnAddFixture)
        p.txtFixtureName.Text = "Washer" : p.txtFixtureLength.Text = "3" : p.txtFixtureDepth.Text = "3" : p.txtFixtureHeight.Text = "4"
        Click(p.btnOKAddFixture)
        Click(p.btnAddFixture)
        p.txtFixtureName.Text = "Sink" : p.txtFixtureLength.Text = "2" : p.txtFixtureDepth.Text = "2" : p.txtFixtureHeight.Text = "3"
        Click(p.btnOKAddFixture)
        Assert.Equal(2, p.lvwFixtures.Items.Count)
        p.lvwFixtures.Items.Cast(Of ListViewItem).Single(Function(i) i.Text = "Washer").Selected = True
        ' Editing reuses the fixture fields and the same OK button as adding; only the length
        ' changes, to 2.5.
        Click(p.btnEditFixture)
        p.txtFixtureLength.Text = "2.5"
        Click(p.btnOKAddFixture)
        p.lvwFixtures.Items.Cast(Of ListViewItem).Single(Function(i) i.Text = "Sink").Selected = True
        Click(p.btnDeleteFixture)
        Answering(AddressOf Dismiss, Sub() Click(p.btnSave))

        ' Groups are stored as Level 0 records and fixtures as Level 1. Washer carries the group's
        ' 2 walls and the edited length, and a single Level 1 record shows that Sink is gone.
        LoadStandardFixtures()
        Dim laundry = colStandardFixtures.Cast(Of clsStandardFixture).Where(Function(s) s.GroupName = "Laundry").ToList()
        Assert.Equal(2, laundry.Single(Function(s) s.Level = 0).Walls)
        Dim washer = laundry.Single(Function(s) s.Level = 1)
        Assert.Equal("Washer", washer.FixtureName)
        Assert.Equal("2.5", washer.eLength)
        Assert.Equal(2, washer.Walls)
    End Sub

    <Fact>
    Public Sub RoomsWithoutMeasurementsAndThePdfFolderAreSaved()
        DataFolder.Fresh()
        Dim p = Preferences()
        ' The name prompt is answered with Closet.
        Answering(Answer(Sub(d) Type(d, "Closet")), Sub() Click(p.btnAddNoMeasurementRoom))
        Assert.Contains("Closet", p.lstRooms.Items.Cast(Of String))
        Dim folder As String = p.txtPDFFolder.Text
        Dim asked As Form = Nothing
        ' Cancelling the folder dialog must leave the folder text unchanged.
        Answering(Answer(Sub(d)
                      asked = d
                      d.DialogResult = DialogResult.Cancel
                  End Sub), Sub() Click(p.btnEditPDFLocation))
        Assert.NotNull(asked)
        Assert.Equal(folder, p.txtPDFFolder.Text)
        ' The folder is then typed in directly and saved.
        p.txtPDFFolder.Text = "/tmp/pdfs"
        Answering(AddressOf Dismiss, Sub() Click(p.btnSave))
        LoadPreferences()
        Assert.Contains("Closet", colRoomsWithNoMeasurements.Cast(Of String))
        Assert.Equal("/tmp/pdfs", myPreferences.PDFSaveFolder)
    End Sub

    <Fact>
    Public Sub LetterheadButtonsOpenTheirDialogs()
        DataFolder.Fresh()
        Dim p = Preferences()
        ' Each button is paired with the dialog type it is expected to open.
        For Each pair In {Tuple.Create(p.btnCompanyInfo, GetType(frmCompanyInfo)),
                          Tuple.Create(p.btnBillTo, GetType(frmBillToClients)),
                          Tuple.Create(p.btnOpeningStatement, GetType(frmOpeningStatements))}
            Dim asked As Form = Nothing
            Answering(Answer(Sub(d)
                          ' Only the first dialog raised by a click is recorded, and each one is
                          ' hidden.
                          If asked Is Nothing Then asked = d
                          d.Hide()
                      End Sub), Sub() Click(pair.Item1))
            Assert.IsType(pair.Item2, asked)
            ' The program re-enables the form on Application.Idle (MonoDialogs), which the test host does not start.
            p.Enabled = True
        Next
        p.Dispose()
    End Sub

    <Fact>
    Public Sub ButtonGroupsAreSavedPerRoomAndShownAgain()
        MakeEstimate("Smith")
        ' Two quick-key records, one per category, supply the categories that are listed as button
        ' groups.
        For Each category In {"Fire", "Water"}
            Dim qk As New clsMacroQuickKey With {.Category = category, .Group = "Floors", .GroupButton = 1, .QuickButton = 1,
                                                 .QuickButtonText = "Pad", .MacroGroup = "Paint", .MacroName = "Bedroom"}
            SaveMacroQuickKey(qk, qk)
        Next
        Dim p = Preferences()
        ' The room names come from the estimate made above, and both lists are in sorted order.
        Assert.Equal({"Bath", "Kitchen"}, p.cboRoom.Items.Cast(Of String).ToArray())
        Assert.Equal({"Fire", "Water"}, p.lstButtonGroups.Items.Cast(Of String).ToArray())
        Dim room As String = "Kitchen", other As String = "Bath", group As String = "Water"
        p.cboRoom.SelectedItem = room
        ' Index 1 is Water, and its check is saved for Kitchen only.
        p.lstButtonGroups.SetItemChecked(1, True)
        Click(p.btnSaveButtonGroups)
        p.cboRoom.SelectedItem = other
        ' Switching to Bath shows no checks, and switching back to Kitchen shows Water again, so
        ' the checks are held per room.
        Assert.Empty(p.lstButtonGroups.CheckedItems)
        p.cboRoom.SelectedItem = room
        Assert.Equal({group}, p.lstButtonGroups.CheckedItems.Cast(Of String).ToArray())
        p.Dispose()
        LoadPreferences()
        ' The setting is stored as the room and the group joined by "|": "Kitchen|Water".
        Assert.Equal(room & "|" & group, myPreferences.QuickKeyButtonRooms)
    End Sub

    <Fact>
    Public Sub UploadButtonSharesTheSavedEstimates()
        ' A random six-character suffix makes the project name different on each run, so the count
        ' below covers only this estimate's items.
        MakeEstimate("Upload " & Guid.NewGuid.ToString("N").Substring(0, 6))
        Registered()
        Dim name As String = myProject.ProjectName
        Dim p = Preferences()
        Answering(AddressOf Dismiss, Sub() Click(p.btnUpload))
        Using cn As New SqliteConnection(modCloud.SQLConnectionString)
            cn.Open()
            ' The "?" is a positional parameter, bound to the project name without a parameter
            ' name.
            Using cmd As New SqliteCommand("SELECT COUNT(*) FROM Shared_Tasks WHERE ProjectName=?", cn)
                cmd.Parameters.AddWithValue(Nothing, name)
                ' Two shared rows, one for each of the kitchen's two items; the bath has none.
                Assert.Equal(2L, CLng(cmd.ExecuteScalar()))
            End Using
        End Using
        p.Dispose()
    End Sub
End Class
