''' <summary>Start-up maintenance, preferences, macros, fixtures, sorting and downloads on the program's data.</summary>
Public Class DataTests
    <Fact>
    Public Sub CompactRepairLeavesTheDatabaseWhole()
        DataFolder.Fresh()
        SavePreference("G1", "Main house")
        CompactRepair(myPath & "\" & DBName)
        Assert.True(CheckDB())
        LoadPreferences()
        Assert.Equal("Main house", myPreferences.NewProjectBuildingName)
    End Sub

    <Fact>
    Public Sub MacroIsSavedAndLoaded()
        DataFolder.Fresh()
        SaveMacro("Paint", "Bedroom", "PB", "PNT", "PNTW2", "I", "Paint walls", "W", "SF", 0.3, 0.9, "two coats", False)
        LoadMacros()
        Dim m As clsMacro = colMacros.Cast(Of clsMacro).Single(Function(x) x.Name = "Bedroom")
        Assert.Equal("Paint", m.Group)
        Assert.Equal("PNTW2", m.Code)
        Assert.Contains("Paint", colMacroGroups.Cast(Of clsMacroGroup).Select(Function(g) g.Name))
    End Sub

    <Fact>
    Public Sub MacroGroupRowIsStoredOnceHoweverOftenItsMacrosAreSaved()
        DataFolder.Fresh()
        For Each name In {"Bedroom", "Hall"}
            SaveMacro("Paint", name, "", "PNT", "PNTW2", "I", "Paint walls", "W", "SF", 0.3, 0.9, "", False)
        Next
        Using c As New Mono.Data.Sqlite.SqliteConnection("Data Source=" & myPath.Replace("\", "/") & "/brinoRel.mdb")
            c.Open()
            Assert.Equal(1L, New Mono.Data.Sqlite.SqliteCommand("SELECT count(*) FROM Macros WHERE MacroGroup='Paint' AND ID=0", c).ExecuteScalar())
        End Using
        LoadMacros()
        Assert.Equal({"Bedroom", "Hall"}, colMacros.Cast(Of clsMacro).Select(Function(m) m.Name).ToArray())
    End Sub

    <Fact>
    Public Sub FixtureAddedThroughItsFormChangesTheRoom()
        DataFolder.Fresh()
        myRoom = New clsRoom
        myRoom.Name = "Bath" : myRoom.eLength = "8" : myRoom.eWidth = "5" : myRoom.eHeight = "8"
        myRoom.Calculate()
        Dim floor As Single = myRoom.F
        Dim f As New frmFixtures
        Answering(AddressOf Dismiss, Sub()
                                         f.Show()
                                         f.txtFixtureName.Text = "Tub" : f.txtFLength.Text = "5" : f.txtFDepth.Text = "2.5" : f.txtFHeight.Text = "1.5"
                                         f.nWalls.Value = 3
                                         f.btnOK.PerformClick()
                                     End Sub)
        myRoom.Calculate()
        Assert.Equal(1, myRoom.colFixtures.Count)
        Assert.Equal(floor - 12.5F, myRoom.F)
    End Sub

    <Fact>
    Public Sub ListSortsByTheClickedColumnAsNumbers()
        Dim lv As New ListView
        For Each v In {"10", "9", "100"}
            lv.Items.Add("x").SubItems.Add(v)
        Next
        Dim items As ListViewItem() = lv.Items.Cast(Of ListViewItem).ToArray()
        Array.Sort(items, New clsListViewColumnComparer(1, SortOrder.Descending))
        Assert.Equal({"100", "10", "9"}, items.Select(Function(i) i.SubItems(1).Text).ToArray())
    End Sub

    <Fact>
    Public Sub VideoIsDownloadedIntoTheVideosFolder()
        DataFolder.Fresh()
        Dim dir As String = myPath.Replace("\", "/") & "/Videos"
        Directory.CreateDirectory(dir)
        Dim f As New frmVideoDownload
        Assert.Equal("OK", f.DownloadFile(VideoFTPAddress, myPath & "\Videos\", "1 - Getting Started.mp4", 0))
        Assert.True(File.Exists(dir & "/1 - Getting Started.mp4"))
    End Sub
End Class
