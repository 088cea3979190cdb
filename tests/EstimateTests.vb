''' <summary>An estimate with a building, a room, an opening, a fixture and priced items, saved and reopened.</summary>
Public Class EstimateTests

    ''' <summary>
    ''' Each call starts from an empty data folder, then saves the project, adds a building and
    ''' inserts a 12 by 10 by 8 kitchen. The project is reloaded after each insert so that
    ''' Buildings(1) and Rooms("Kitchen") are read back from saved data. It sets the shared
    ''' myProject, myBuilding and myRoom, which AddItem and SaveAllData then use.
    ''' </summary>
    Private Shared Function NewEstimate(ByVal name As String) As clsRoom
        DataFolder.Fresh()
        myProject = New clsProject
        myProject.ProjectName = name
        myProject.PriceList = "Craftsman"
        myProject.Save()
        AddBuilding(name, "House")
        myProject.Load(True, False)
        myBuilding = myProject.Buildings(1)
        Dim r As New clsRoom
        r.Name = "Kitchen" : r.eLength = "12" : r.eWidth = "10" : r.eHeight = "8"
        InsertRoom(name, "House", 1, "Kitchen", r)
        myProject.Load(True, False)
        myBuilding = myProject.Buildings(1)
        myRoom = myBuilding.Rooms("Kitchen")
        Return myRoom
    End Function

    Private Shared Sub AddItem(ByVal section As String, ByVal code As String)
        ' The item is loaded from the price list of the current connection and appended to the
        ' shared myRoom.
        myTask = LoadPriceListItem(P_ConnectionString, section, code)
        ' The index is the count before adding, so keys run T0, T1 and so on, and no two items
        ' share a key.
        myTask.Index = myRoom.colTasks.Count
        ' A numeric quantifier is taken as the quantity itself; any other quantifier is looked up
        ' as a dimension of the room.
        myTask.Qty = If(IsNumeric(myTask.Quantifier), CSng(myTask.Quantifier), RoomDimension(myRoom, myTask.Quantifier))
        myRoom.colTasks.Add(myTask, "T" & myTask.Index)
    End Sub

    <Fact>
    Public Sub SavedEstimateReopensWithTheSameFigures()
        Dim room = NewEstimate("Smith")
        room.AddOpening("", "3", "7", eOp.Door, "Hall", "Door")
        room.colFixtures.Add(room.AddFixture("Cabinet", "2", "3", "6", 1), "Cabinet")
        room.Calculate()
        AddItem("DRY", "DRY12")
        AddItem("DEM", "DEMHAUL")
        room.MarkAsDirty()
        ' Figures are captured before saving so they can be compared with the same room after it
        ' is read back.
        Dim walls As Single = room.W, floor As Single = room.F
        Dim total As Double = room.TotalCostAfterTaxAndProfit()
        SaveAllData()

        ' The kitchen floor is 12 by 10, which is 120, less the cabinet's 6 by 2 footprint of 12,
        ' giving 108.
        Assert.Equal(12.0F * 10.0F - 6.0F * 2.0F, floor)
        ' The gross wall area is the 44 ft perimeter times the 8 ft height, which is 352.
        Assert.True(walls < 44.0F * 8.0F, "the door and the cabinet are taken off the walls")
        Assert.True(total > 125)

        ' A new project loaded by name sees only what SaveAllData wrote, and myProject is pointed
        ' at it before recalculating.
        Dim again As New clsProject
        again.ProjectName = "Smith"
        again.Load(True, False)
        myProject = again
        Dim r2 As clsRoom = CType(again.Buildings(1), clsBuilding).Rooms("Kitchen")
        r2.Calculate()
        Assert.Equal(1, r2.colOpenings.Count)
        Assert.Equal(1, r2.colFixtures.Count)
        Assert.Equal(2, r2.colTasks.Count)
        Assert.Equal(walls, r2.W)
        Assert.Equal(floor, r2.F)
        ' The totals need to match to 2 decimal places only, which allows for rounding after the
        ' round trip.
        Assert.Equal(total, r2.TotalCostAfterTaxAndProfit(), 2)
    End Sub
End Class
