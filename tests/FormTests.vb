Imports Mono.Data.Sqlite
Imports ARMSoft.FlexibleTreeView.Nodes

''' <summary>The program's forms written this session, each opened from its caller and doing its job there.</summary>
Public Class FormTests

    ''' <summary>A saved estimate with a kitchen holding two priced items and an empty bathroom.</summary>
    Private Shared Sub MakeEstimate(ByVal name As String)
        ' There is no data reset here, so two calls in one test leave two saved estimates side by
        ' side, as the search tests need.
        myProject = New clsProject
        myProject.ProjectName = name
        myProject.PriceList = "Craftsman"
        myProject.Save()
        AddBuilding(name, "House")
        myProject.Load(True, False)
        myBuilding = myProject.Buildings(1)
        ' Both rooms are 10 by 8 by 8; only the kitchen receives items below.
        For Each room In {"Kitchen", "Bath"}
            Dim r As New clsRoom
            r.Name = room : r.eLength = "10" : r.eWidth = "8" : r.eHeight = "8"
            InsertRoom(name, "House", 1, room, r)
        Next
        ' The project is reloaded so the inserted rooms can be reached through Buildings(1).Rooms.
        myProject.Load(True, False)
        myBuilding = myProject.Buildings(1)
        myRoom = myBuilding.Rooms("Kitchen")
        For Each item In {({"DRY", "DRY12"}), ({"DEM", "DEMHAUL"})}
            myTask = LoadPriceListItem(P_ConnectionString, item(0), item(1))
            myTask.Index = myRoom.colTasks.Count
            ' The quantity is fixed at 10 rather than derived from the room, so both items are
            ' priced the same way in every estimate.
            myTask.Qty = 10
            myRoom.colTasks.Add(myTask, "T" & myTask.Index)
        Next
        ' The room is marked dirty so that SaveAllData writes its new items.
        myRoom.MarkAsDirty()
        SaveAllData()
    End Sub

    ''' <summary>Opens the estimate in frmMain as frmProject.LoadProject does.</summary>
    Private Shared Function Opened(ByVal name As String) As frmMain
        ' The estimate is loaded into the shared myProject, and NewProject is cleared so frmMain
        ' treats it as an existing estimate.
        myProject = New clsProject
        myProject.ProjectName = name
        myProject.Load(True, True)
        NewProject = False
        Dim f As New frmMain
        ' Any dialog raised while the form shows is dismissed, and the helper waits, with 20 as
        ' its limit, until the form title becomes the estimate name.
        Answering(AddressOf Dismiss, Sub()
                                         f.Show()
                                         Pump(Function() f.Text = name, 20)
                                     End Sub)
        Return f
    End Function

    Private Shared Function Saved(ByVal name As String) As clsProject
        ' A separate project is read from storage, so the assertions check saved data and leave
        ' myProject untouched.
        Dim p As New clsProject
        p.ProjectName = name
        p.Load(True, False)
        Return p
    End Function

    <Fact>
    Public Sub NewEstimateOpensItsDetailsAndSavesThemWithANewBillToClient()
        DataFolder.Fresh()
        myProject = New clsProject
        myProject.ProjectName = "Smith"
        myProject.PriceList = "Craftsman"
        myProject.Save()
        myProject.Load(True, True)
        ' With NewProject set, showing frmMain brings up frmEstimate, which the handler below
        ' fills in and saves.
        NewProject = True
        Dim f As New frmMain
        Dim closed As Boolean = False, none As String() = Nothing
        ' One handler serves every dialog: the estimate form, the bill-to manager it opens, and a
        ' plain dismissal for anything else.
        Answering(Sub(d)
                      If TypeOf d Is frmEstimate Then
                          Dim e = CType(d, frmEstimate)
                          e.txtName.Text = "John Smith" : e.txtAddress.Text = "1 Main St"
                          ' The company and bill-to managers are opened from the estimate form,
                          ' and the combo texts are read only after both have closed.
                          e.btnCompanyInfo.PerformClick()
                          e.btnBillTo.PerformClick()
                          none = {e.cboCompany.Text, e.cboBillTo.Text}
                          e.cboBillTo.SelectedItem = "Acme Insurance"
                          e.btnSave.PerformClick()
                          ' The flag is set only after Save is clicked, so the Pump below waits,
                          ' with 30 as its limit, until the estimate form has been handled.
                          closed = True
                      ElseIf TypeOf d Is frmBillToClients Then
                          Dim b = CType(d, frmBillToClients)
                          ' Index 0 is the entry used for adding a new client, as in the next
                          ' test, so Save creates "Acme Insurance".
                          b.cboBillTo.SelectedIndex = 0
                          b.txtName.Text = "Acme Insurance" : b.txtCity.Text = "Boston"
                          b.btnSave.PerformClick()
                          b.btnClose.PerformClick()
                      Else
                          Dismiss(d)
                      End If
                  End Sub,
                  Sub()
                      f.Show()
                      Pump(Function() closed, 30)
                  End Sub)
        Assert.True(closed)
        Assert.Equal({" None", " None"}, none) ' no company or client chosen yet, after managing them
        Dim p As clsProject = Saved("Smith")
        Assert.Equal("John Smith", p.CustomerName)
        Assert.Equal("1 Main St", p.Address)
        Assert.Equal("Acme Insurance", p.BillTo)
        ' The client's city is checked in the global colBillTo, keyed by client name.
        Assert.Equal("Boston", CType(colBillTo("Acme Insurance"), clsBillTo).City)
        f.Dispose()
    End Sub

    <Fact>
    Public Sub BillToClientIsEditedUnderItsNameAndANameIsNotAddedTwice()
        DataFolder.Fresh()
        Dim b As New frmBillToClients
        ' Dialogs titled "Confirm DELETE" are answered Yes, and all others OK.
        Answering(Sub(d) d.DialogResult = If(d.Text = "Confirm DELETE", DialogResult.Yes, DialogResult.OK),
                  Sub()
                      b.Show()
                      ' DoEvents lets the form's load events run before the combo is used.
                      Application.DoEvents()
                      b.cboBillTo.SelectedIndex = 0
                      b.txtName.Text = "Acme" : b.txtCity.Text = "Boston"
                      b.btnSave.PerformClick()
                      ' Choosing an existing client locks its name, so the edit to Salem is saved
                      ' under "Acme".
                      b.cboBillTo.SelectedItem = "Acme"
                      Assert.False(b.txtName.Enabled)
                      b.txtCity.Text = "Salem"
                      b.btnSave.PerformClick()
                      ' Entering "Acme" again as a new client must not add a second record, and
                      ' the count of 1 below checks this.
                      b.cboBillTo.SelectedIndex = 0
                      b.txtName.Text = "Acme"
                      b.btnSave.PerformClick()
                  End Sub)
        ' The clients are reloaded from storage so the assertions see what was saved, not what the
        ' form holds.
        LoadBillTo()
        Assert.Equal(1, colBillTo.Count)
        Assert.Equal("Salem", CType(colBillTo("Acme"), clsBillTo).City)
        Answering(Sub(d) d.DialogResult = DialogResult.Yes,
                  Sub()
                      b.cboBillTo.SelectedItem = "Acme"
                      b.btnDelete.PerformClick()
                  End Sub)
        LoadBillTo()
        Assert.Equal(0, colBillTo.Count)
        ' After deletion the combo keeps a single entry, the one at index 0 used for adding.
        Assert.Equal(1, b.cboBillTo.Items.Count)
        b.Dispose()
    End Sub

    <Fact>
    Public Sub QuickButtonGetsTheHighlightedItemsAndAppliesThem()
        DataFolder.Fresh()
        MakeEstimate("Smith")
        Dim f As frmMain = Opened("Smith")
        ' Both kitchen items are selected so the quick-button dialog receives them.
        SelectRoom(f, "Kitchen")
        Assert.Equal(2, f.lvwTasks.Items.Count)
        For Each i As ListViewItem In f.lvwTasks.Items
            i.Selected = True
        Next
        Dim asked As Boolean = False
        Answering(Sub(d)
                      If TypeOf d Is frmAddTasksToMacroButton Then
                          Dim q = CType(d, frmAddTasksToMacroButton)
                          q.cboCategory.Text = "Rooms" : q.cboGroup.Text = "Kitchen"
                          ' Index 2 is button 3, which is why the saved macro is named
                          ' "Rooms~Kitchen~3" and the quick key has QuickButton 3.
                          q.cboButton.SelectedIndex = 2
                          q.txtButtonText.Text = "Patch"
                          q.btnOK.PerformClick()
                          asked = True
                      Else
                          Dismiss(d)
                      End If
                  End Sub,
                  Sub()
                      f.AddToMacroQuickButtonToolStripMenuItem.PerformClick()
                  End Sub)
        Assert.True(asked)
        ' Quick-button macros are stored under the group "QuickButtons", named
        ' Category~Group~Button.
        Dim rows = colMacros.Cast(Of clsMacro).Where(Function(m) m.Group = "QuickButtons" AndAlso m.Name = "Rooms~Kitchen~3").ToList()
        Assert.Equal({"DEMHAUL", "DRY12"}, rows.Select(Function(m) m.Code).OrderBy(Function(c) c).ToArray())
        Dim qk = colMacroQuickKeys.Cast(Of clsMacroQuickKey).Single(Function(k) k.Category = "Rooms" AndAlso k.Group = "Kitchen" AndAlso k.QuickButton = 3)
        Assert.Equal("Patch", qk.QuickButtonText)

        ' The button of that group, in another room, adds the same items.
        SelectRoom(f, "Bath")
        f.cboMacroHotKeysCategory.SelectedItem = "Rooms"
        f.cboMacroHotKeys.SelectedItem = "Kitchen"
        Assert.Equal("Patch", f.btnMacroQuickKey3.Text)
        Answering(AddressOf Dismiss, Sub() f.btnMacroQuickKey3.PerformClick())
        ' SelectRoom made the bath the current myRoom, so its items are checked here.
        Assert.Equal({"DEMHAUL", "DRY12"}, myRoom.colTasks.Cast(Of clsTask).Select(Function(t) t.Code).OrderBy(Function(c) c).ToArray())
        f.Dispose()
    End Sub

    <Fact>
    Public Sub PreviousEstimatesAreSearchedAndTheirItemsPasted()
        DataFolder.Fresh()
        MakeEstimate("Jones")
        MakeEstimate("Smith")
        Dim f As frmMain = Opened("Smith")
        SelectRoom(f, "Bath")
        ' -1 marks that the search never ran, which a count of 0 could not show.
        Dim found As Integer = -1
        Answering(Sub(d)
                      If TypeOf d Is frmMyEstimates Then
                          Dim m = CType(d, frmMyEstimates)
                          m.txtKeywords1.Text = "drywall ready"
                          m.btnSearch.PerformClick()
                          found = m.lvwResults.Items.Count
                          ' The first result is added to the cart, and OK pastes the cart into the
                          ' selected bath.
                          m.lvwResults.Items(0).Selected = True
                          m.btnAddToCart.PerformClick()
                          m.btnOK.PerformClick()
                      Else
                          Dismiss(d)
                      End If
                  End Sub,
                  Sub() f.btnShowPrevEstimates.PerformClick())
        ' The same item in two estimates is listed once.
        Assert.Equal(1, found)
        Dim t As clsTask = myRoom.colTasks.Cast(Of clsTask).Single()
        Assert.Equal("DRY12", t.Code)
        Assert.Equal("DRY", t.Section)
        Assert.Equal("RR", t.Process)
        ' Both the price-list and the user material cost come across as 0.62.
        Assert.Equal({0.62F, 0.62F}, {t.MaterialCostPer, t.UserMaterialCostPer})
        Assert.Equal("Bath", myRoom.Name)
        f.Dispose()
    End Sub

    <Fact>
    Public Sub SearchListsEveryCopyWhenDuplicatesAreWantedAndCorrectsThem()
        DataFolder.Fresh()
        MakeEstimate("Jones")
        MakeEstimate("Smith")
        ' The preference is global, so the Finally block restores it even when an assertion in the
        ' dialog fails.
        myPreferences.SearchShowDuplicates = True
        Dim m As New frmMyEstimates
        Try
            Answering(AddressOf Dismiss, Sub()
                                             m.Show()
                                             m.txtKeywords1.Text = "DRY12"
                                             m.btnSearch.PerformClick()
                                             ' With duplicates shown, DRY12 from Jones and from
                                             ' Smith is listed twice.
                                             Assert.Equal(2, m.lvwResults.Items.Count)
                                             m.lvwResults.Items(0).Selected = True
                                             m.lvwResults.Items(1).Selected = True
                                             ' Both rows are selected, so one update writes 0.75
                                             ' into each estimate.
                                             m.txtMaterial.Text = "0.75"
                                             m.btnUpdate.PerformClick()
                                         End Sub)
        Finally
            myPreferences.SearchShowDuplicates = False
        End Try
        ' The form flags that the open estimate's items must be refreshed after the update.
        Assert.True(m.RefreshTasks)
        For Each name In {"Jones", "Smith"}
            Dim k As clsRoom = CType(Saved(name).Buildings(1), clsBuilding).Rooms("Kitchen")
            Assert.Equal(0.75F, k.colTasks.Cast(Of clsTask).Single(Function(x) x.Code = "DRY12").UserMaterialCostPer)
        Next
        m.Dispose()
    End Sub

    <Fact>
    Public Sub PaletteListsTheShownItemsOfASection()
        DataFolder.Fresh()
        ' The price-list file is opened directly with SQLite, with backslashes turned into slashes
        ' for the path.
        Using cn As New SqliteConnection("Data Source=" & myPath.Replace("\", "/") & "/P_Craftsman.mdb")
            cn.Open()
            ' Marking DRYKD as not included should keep it out of the palette's DRY list.
            Using cmd As New SqliteCommand("UPDATE Codes SET Included=0 WHERE Code='DRYKD'", cn)
                cmd.ExecuteNonQuery()
            End Using
        End Using
        MakeEstimate("Smith")
        Dim f As frmMain = Opened("Smith")
        f.PriceListPaletteToolStripMenuItem.PerformClick()
        ' The palette fills its sections asynchronously from the form's point of view, so the test
        ' waits, with 10 as its limit, for the combo to have items.
        Pump(Function() fPalette.cboSection.Items.Count > 0, 10)
        fPalette.cboSection.SelectedItem = "DRY"
        Dim codes = fPalette.lvwItems.Items.Cast(Of ListViewItem).Select(Function(i) i.Text).ToArray()
        ' The shown DRY codes come in this order, without DRYKD.
        Assert.Equal({"DRY12", "DRY58", "DRYC12", "DRYMIN", "DRYPAT"}, codes)
        ' Column 3 of the first row is DRY12's material cost, the same 0.62 seen when it is
        ' pasted.
        Assert.Equal("0.62", fPalette.lvwItems.Items(0).SubItems(3).Text)
        fPalette.Dispose()
        f.Dispose()
    End Sub

    <Fact>
    Public Sub EstimateIsImportedFromItsZipUnderANewName()
        DataFolder.Fresh()
        MakeEstimate("Smith")
        ' The export writes the estimate into an E_Smith folder under myPath, which is then
        ' zipped.
        ExportDatabase("Smith", myPath & "\" & DBName)
        Dim zip As String = Path.Combine(Path.GetTempPath(), "E_Smith.zip")
        ' Any zip left from an earlier run is removed, and File.Delete does nothing when the file
        ' is absent.
        File.Delete(zip)
        ' FastZip packs the folder's files without recursing into subfolders and with no file
        ' filter.
        Call New ICSharpCode.SharpZipLib.Zip.FastZip().CreateZip(zip, myPath.Replace("\", "/") & "/E_Smith", False, Nothing)
        Dim f As New frmProject
        Dim titles As New List(Of String)
        Answering(Sub(d)
                      ' Every dialog title is recorded, so the wait below can end as soon as the
                      ' "Import complete" message appears.
                      titles.Add(d.Text)
                      If TypeOf d Is frmImport Then
                          Dim i = CType(d, frmImport)
                          i.colZIPFiles.Add(zip)
                          ' The suffix is appended to the estimate name, so the import lands as
                          ' Smith_copy beside the original.
                          i.txtSuffix.Text = "_copy"
                          i.btnOK.PerformClick()
                      Else
                          Dismiss(d)
                      End If
                  End Sub,
                  Sub()
                      f.ImportAnEstimateToolStripMenuItem.PerformClick()
                      Pump(Function() titles.Contains("Import complete"), 30)
                  End Sub)
        Assert.Contains("Import complete", titles)
        ' ProjectExists gives -1 for an unknown name.
        Assert.True(ProjectExists("Smith_copy") > -1)
        Dim k As clsRoom = CType(Saved("Smith_copy").Buildings(1), clsBuilding).Rooms("Kitchen")
        Assert.Equal(2, k.colTasks.Count)
        f.Dispose()
    End Sub

    <Fact>
    Public Sub ImportWithoutAFileChosenKeepsTheDialogOpen()
        ' No file is added to colZIPFiles, so OK has nothing to import.
        Dim i As New frmImport
        Dim said As String = ""
        Answering(Sub(d)
                      said = d.Text
                      Dismiss(d)
                  End Sub,
                  Sub()
                      i.Show()
                      i.btnOK.PerformClick()
                  End Sub)
        ' The one message shown carries the dialog's own title.
        Assert.Equal("Import Estimate", said)
        ' DialogResult stays None, so the dialog does not close.
        Assert.Equal(DialogResult.None, i.DialogResult)
        i.Dispose()
    End Sub

    <Fact>
    Public Sub SharingUploadSendsTheItemsOfEverySavedEstimate()
        DataFolder.Fresh()
        Registered()
        ' A random suffix keeps this run's shared rows apart from those of any earlier upload to
        ' the same store.
        MakeEstimate("Upload " & Guid.NewGuid.ToString("N").Substring(0, 6))
        Dim name As String = myProject.ProjectName
        ' As the first start does when sharing is switched on (frmProject_Shown).
        Dim F1 = New frmPreferences : F1.UploadEstimates()
        ' The progress bar is hidden again once the upload has finished.
        Assert.False(F1.prgUpload.Visible)
        Using cn As New SqliteConnection(modCloud.SQLConnectionString)
            cn.Open()
            ' The positional "?" parameter is filled with the estimate name, and the two kitchen
            ' items are expected.
            Using cmd As New SqliteCommand("SELECT COUNT(*) FROM Shared_Tasks WHERE ProjectName=?", cn)
                cmd.Parameters.AddWithValue(Nothing, name)
                Assert.Equal(2L, CLng(cmd.ExecuteScalar()))
            End Using
        End Using
        F1.Dispose()
    End Sub
End Class
