Imports ARMSoft.FlexibleTreeView.Nodes

''' <summary>The estimate list's own jobs (copy, rename, delete, status, search, export, backup, restore, cloud list) and the editor's timed save and usage data.</summary>
Public Class ListJobTests

    ''' <summary>A fresh, registered data folder holding the named estimates.</summary>
    Private Shared Sub Holding(ParamArray ByVal names() As String)
        ' Estimate folders (E_ followed by the estimate name) are removed after the folder is
        ' reset, so no test sees folders left by an earlier one. Backslashes in myPath become
        ' forward slashes, as in the other paths built from it here.
        DataFolder.Fresh()
        For Each d In Directory.GetDirectories(myPath.Replace("\", "/"), "E_*")
            Directory.Delete(d, True)
        Next
        ' Registration comes before any estimate is made. With no names, Holding leaves a
        ' registered folder that holds no estimates.
        Registered()
        For Each n In names
            MakeEstimate(n)
        Next
    End Sub

    ''' <summary>Starts the program (frmProject_Shown) on a fresh data folder holding the named estimates.</summary>
    Private Shared Function Started(ParamArray ByVal names() As String) As frmProject
        ' With no names the folder is left as it is, so a test can call Holding, add preferences
        ' or files, and only then start. Dismiss answers each dialog shown while starting.
        If names.Length > 0 Then Holding(names)
        Return Driving.Started(AddressOf Dismiss)
    End Function

    ''' <summary>A local estimate with a kitchen and two priced items.</summary>
    Private Shared Sub MakeEstimate(ByVal name As String)
        ' The estimate is built through the shared globals myProject, myBuilding, myRoom and
        ' myTask. It is saved before AddBuilding and InsertRoom, which take the estimate by name,
        ' and reloaded after each, so the in-memory Buildings and Rooms collections include what
        ' was just stored.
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
        ' Each pair is a price-list section and a code. The two items become DRY12 and DEMHAUL,
        ' the codes Codes returns for every estimate built here.
        For Each item In {({"DRY", "DRY12"}), ({"DEM", "DEMHAUL"})}
            myTask = LoadPriceListItem(P_ConnectionString, item(0), item(1))
            ' Index is the item count before adding, so the first item gets 0 and key T0 and the
            ' second gets 1 and key T1. Removing T1 later takes out DEMHAUL and leaves DRY12.
            myTask.Index = myRoom.colTasks.Count
            myTask.Qty = 10
            myRoom.colTasks.Add(myTask, "T" & myTask.Index)
        Next
        ' The room is marked dirty before SaveAllData, the same order the timed-save test uses
        ' after removing an item.
        myRoom.MarkAsDirty()
        SaveAllData()
    End Sub

    ''' <summary>
    ''' Every item's selection is set, not only the named ones, so earlier selections are dropped. A
    ''' name that is not listed selects nothing.
    ''' </summary>
    Private Shared Sub Choose(ByVal lv As ListView, ParamArray ByVal names() As String)
        For Each li As ListViewItem In lv.Items
            li.Selected = names.Contains(li.Text)
        Next
    End Sub

    ''' <summary>
    ''' Only the items the list is showing are returned, sorted. Asserts therefore don't depend on
    ''' display order, and they do reflect the status filters and searches.
    ''' </summary>
    Private Shared Function Listed(ByVal f As frmProject) As String()
        Return f.lvwProjects.Items.Cast(Of ListViewItem).Select(Function(i) i.Text).OrderBy(Function(s) s).ToArray()
    End Function

    ''' <summary>
    ''' A new object is loaded from storage by name, so asserts read what was written rather than
    ''' the in-memory myProject. A deleted name loads with no buildings.
    ''' </summary>
    Private Shared Function Saved(ByVal name As String) As clsProject
        Dim p As New clsProject
        p.ProjectName = name
        p.Load(True, False)
        Return p
    End Function

    ''' <summary>
    ''' Reads the Kitchen room of the first building from storage (these collections start at 1) and
    ''' returns its item codes in sorted order. A full estimate gives DEMHAUL, then DRY12.
    ''' </summary>
    Private Shared Function Codes(ByVal name As String) As String()
        Dim kitchen As clsRoom = CType(Saved(name).Buildings(1), clsBuilding).Rooms("Kitchen")
        Return kitchen.colTasks.Cast(Of clsTask).Select(Function(t) t.Code).OrderBy(Function(c) c).ToArray()
    End Function

    ''' <summary>Closes each dialog with OK and notes its title.</summary>
    Private Shared Function Noting(ByVal told As List(Of String)) As Action(Of Form)
        ' Titles are added in the order the dialogs appear, so a test can assert both which
        ' messages came and that no others did.
        Return Sub(d)
                   told.Add(d.Text)
                   Dismiss(d)
               End Sub
    End Function

    ''' <summary>Closes the estimate editor once done() holds, without waiting inside its dialogs.</summary>
    Private Shared Sub CloseWhen(ByVal f As Form, ByVal done As Func(Of Boolean))
        ' A Forms timer ticks from the message loop, so done is checked every 200 ms even while
        ' the editor has dialogs of its own open. Setting DialogResult on the first tick where
        ' done holds closes the modal editor.
        Dim t As New Timer With {.Interval = 200}
        AddHandler t.Tick, Sub()
                               If done() Then
                                   t.Stop()
                                   f.DialogResult = DialogResult.Cancel
                               End If
                           End Sub
        t.Start()
    End Sub

    <Fact>
    Public Sub EstimateIsCopiedWithItsRoomsAndItems()
        Holding("Smith")
        ' Preference G5 is saved after the folder is prepared and before the program starts.
        ' Started is then called without names so the folder is not reset again.
        SavePreference("G5", "True")
        Dim f As frmProject = Started()
        Dim edited As Boolean
        ' Copying passes through several forms. The name dialog gets the new name and the estimate
        ' details are saved. The main editor is closed by polling, only once that save has
        ' happened, instead of at once. Any other dialog is dismissed.
        Answering(Sub(d)
                      If TypeOf d Is frmAddEstimate Then
                          Dim a = CType(d, frmAddEstimate)
                          a.txtName.Text = "Smith copy"
                          a.btnOK.PerformClick()
                      ElseIf TypeOf d Is frmEstimate Then
                          CType(d, frmEstimate).btnSave.PerformClick()
                          edited = True
                      ElseIf TypeOf d Is frmMain Then
                          CloseWhen(d, Function() edited)
                      Else
                          Dismiss(d)
                      End If
                  End Sub,
                  Sub()
                      Choose(f.lvwProjects, "Smith")
                      f.CopyThisEstimateToolStripMenuItem.PerformClick()
                  End Sub)
        ' edited proves the copy's details form was reached and saved. The two code lists below
        ' show the copy took both items and the source kept them.
        Assert.True(edited)
        Assert.Equal({"Smith", "Smith copy"}, Listed(f))
        Assert.Equal({"DEMHAUL", "DRY12"}, Codes("Smith copy"))
        Assert.Equal({"DEMHAUL", "DRY12"}, Codes("Smith"))
        f.Dispose()
    End Sub

    <Fact>
    Public Sub EstimateIsRenamedWithItsItemsAndFolderButNotOntoAnotherName()
        Dim f As frmProject = Started("Smith", "Jones")
        Dim dir As String = myPath.Replace("\", "/")
        ' A folder for the estimate is made so the rename can be seen moving it to the new name at
        ' the end.
        Directory.CreateDirectory(dir & "/E_Smith")
        Dim told As New List(Of String)
        Answering(Sub(d)
                      ' Only the rename prompt is typed into; every other dialog is noted and
                      ' dismissed. The first rename, onto an existing name, must therefore produce
                      ' just the one refusal below.
                      If d.Text = "Rename Project" Then Type(d, "Jones") Else told.Add(d.Text) : Dismiss(d)
                  End Sub,
                  Sub()
                      Choose(f.lvwProjects, "Smith")
                      f.RenameThisEstimateToolStripMenuItem.PerformClick()
                  End Sub)
        Assert.Equal({"Cannot Add Estimate"}, told)
        ' A depreciation row left by a deleted estimate of the new name stops the rename of Smith's, which is said.
        told.Clear()
        Query("brinoRel.mdb", "INSERT INTO Depreciation VALUES ('E','Smith',10),('E','Smyth',5)")
        Answering(Sub(d)
                      If d.Text = "Rename Project" Then Type(d, "Smyth") Else told.Add(d.Text) : Dismiss(d)
                  End Sub,
                  Sub()
                      Choose(f.lvwProjects, "Smith")
                      f.RenameThisEstimateToolStripMenuItem.PerformClick()
                  End Sub)
        ' The Database Error is the only message. The asserts after it show that the estimate, its
        ' items and its E_ folder all took the new name anyway, while the other estimate stays.
        Assert.Equal({"Database Error"}, told)
        Assert.Equal({"Jones", "Smyth"}, Listed(f))
        Assert.Equal({"DEMHAUL", "DRY12"}, Codes("Smyth"))
        Assert.True(Directory.Exists(dir & "/E_Smyth"))
        Assert.False(Directory.Exists(dir & "/E_Smith"))
        f.Dispose()
    End Sub

    <Fact>
    Public Sub SelectedEstimatesAreDeletedOnlyAfterYes()
        Dim f As frmProject = Started("Smith", "Jones", "Brown")
        ' Answering No leaves all three listed. The second pass answers Yes to the same prompt,
        ' and both selected estimates go in a single delete.
        Answering(Sub(d) d.DialogResult = DialogResult.No,
                  Sub()
                      Choose(f.lvwProjects, "Smith", "Jones")
                      f.DeleteThisProjectToolStripMenuItem.PerformClick()
                  End Sub)
        Assert.Equal({"Brown", "Jones", "Smith"}, Listed(f))
        Answering(Sub(d) d.DialogResult = DialogResult.Yes,
                  Sub()
                      Choose(f.lvwProjects, "Smith", "Jones")
                      f.DeleteThisProjectToolStripMenuItem.PerformClick()
                  End Sub)
        Assert.Equal({"Brown"}, Listed(f))
        ' LoadProjects rereads the stored estimates into colProjects, so this checks storage and
        ' not only the list on screen.
        LoadProjects()
        Assert.Equal({"Brown"}, colProjects.Cast(Of clsProject).Select(Function(p) p.ProjectName).ToArray())
        ' Loading the deleted name gives an estimate with no buildings, which shows its rooms and
        ' items went too.
        Assert.Equal(0, Saved("Smith").Buildings.Count)
        f.Dispose()
    End Sub

    <Fact>
    Public Sub StatusIsSetFromTheMenusAndFiltersTheList()
        Dim f As frmProject = Started("Smith", "Jones", "Brown")
        Dim told As New List(Of String)
        ' All four menu actions run in one pass, and Noting records every dialog. The single title
        ' asserted below therefore shows the status changes themselves asked nothing.
        Answering(Noting(told),
                  Sub()
                      Choose(f.lvwProjects, "Smith", "Jones")
                      f.MarkThisEstimateAsCompleteToolStripMenuItem.PerformClick()
                      Choose(f.lvwProjects, "Brown")
                      f.MakeThisEstimateATemplateToolStripMenuItem.PerformClick()
                      Choose(f.lvwProjects, "Jones")
                      f.MarkThisEstimateAsInProgressToolStripMenuItem.PerformClick()
                      ' Jones is not a template, so its template status cannot be removed.
                      Choose(f.lvwProjects, "Jones")
                      f.RemoveTemplateStatusFromThisEstimateToolStripMenuItem.PerformClick()
                  End Sub)
        Assert.Equal({"Not Template Estimate(s)"}, told)
        Assert.Equal(clsProject.EstimateStatus.Complete, Saved("Smith").Status)
        Assert.Equal(clsProject.EstimateStatus.InProgress, Saved("Jones").Status)
        Assert.Equal(clsProject.EstimateStatus.Template, Saved("Brown").Status)

        ' Ticking only In Progress hides the complete and template estimates. Ticking Template as
        ' well brings the template back, so each box adds one status to the list.
        f.chkComplete.Checked = False
        f.chkTemplate.Checked = False
        f.chkInProgress.Checked = True
        Assert.Equal({"Jones"}, Listed(f))
        f.chkTemplate.Checked = True
        Assert.Equal({"Brown", "Jones"}, Listed(f))

        ' Removing template status from a template estimate sets it back to In Progress.
        Choose(f.lvwProjects, "Brown")
        f.RemoveTemplateStatusFromThisEstimateToolStripMenuItem.PerformClick()
        Assert.Equal(clsProject.EstimateStatus.InProgress, Saved("Brown").Status)
        f.Dispose()
    End Sub

    <Fact>
    Public Sub KeywordsFindEstimatesByTheirDetailsAndColumnsAreChosen()
        Dim f As frmProject = Started("Smith", "Jones", "Brown")
        ' Details are changed in storage after the program started, and LoadProjects rereads them
        ' so the search sees them.
        Dim p As clsProject = Saved("Jones")
        p.City = "Springfield" : p.Save()
        p = Saved("Brown")
        p.Adjuster = "Ann Springer" : p.Save()
        LoadProjects()
        ' The search is case-insensitive and covers details as well as names. spring matches one
        ' estimate's city and another's adjuster, and smi matches the third by name. With both
        ' boxes filled all three are found, so a second keyword widens the result. With the second
        ' box cleared only the two spring matches remain.
        f.txtKeyWord1.Text = "spring"
        f.txtKeyWord2.Text = "smi"
        f.btnSearch.PerformClick()
        Assert.Equal({"Brown", "Jones", "Smith"}, Listed(f))
        f.txtKeyWord2.Text = ""
        f.btnSearch.PerformClick()
        Assert.Equal({"Brown", "Jones"}, Listed(f))
        ' A search with no match shows No results and empties the list. Cancel search brings back
        ' every estimate.
        f.txtKeyWord1.Text = "nowhere"
        Dim told As New List(Of String)
        Answering(Noting(told), Sub() f.btnSearch.PerformClick())
        Assert.Equal({"No results"}, told)
        Assert.Empty(Listed(f))
        f.btnCancelSearch.PerformClick()
        Assert.Equal({"Brown", "Jones", "Smith"}, Listed(f))

        ' Unticking the City column hides it and is kept as preference ECW.
        f.chkDisplayColumns.SetItemChecked(2, False)
        ' Hiding sets the column's width to 0 rather than removing the column, so column indexes
        ' stay the same. The column before it keeps a nonzero width.
        f.chkDisplayColumns.SelectedIndex = 2
        Assert.Equal(0, f.lvwProjects.Columns(2).Width)
        Assert.True(f.lvwProjects.Columns(1).Width > 0)
        LoadPreferences()
        ' LoadPreferences rereads stored preferences, so this checks that the choice was saved.
        ' The string starts with a flag for each of the first three columns, separated by bars,
        ' and the third is now 0.
        Assert.Equal("1|1|0", myPreferences.EstimateColWidth.Substring(0, 5))
        f.Dispose()
    End Sub

    <Fact>
    Public Sub SelectedEstimatesAreExportedEachToAZipOfItsOwn()
        Dim f As frmProject = Started("Smith", "Jones", "Brown")
        ' The output folder is emptied first, so GetFiles sees only the zips made by this export.
        Dim outDir As String = Path.Combine(Path.GetTempPath(), "exported")
        If Directory.Exists(outDir) Then Directory.Delete(outDir, True)
        Directory.CreateDirectory(outDir)
        Dim told As New List(Of String)
        Answering(Sub(d)
                      If TypeOf d Is frmExport Then
                          CType(d, frmExport).txtBackUpPath.Text = outDir
                          CType(d, frmExport).btnBackUp.PerformClick()
                      Else
                          told.Add(d.Text)
                          Dismiss(d)
                      End If
                  End Sub,
                  Sub()
                      Choose(f.lvwProjects, "Smith", "Jones")
                      f.ExportThisProjectToolStripMenuItem.PerformClick()
                      ' Export may finish after the click returns, so the message loop is pumped
                      ' until the completion message is noted or the limit of 30 is reached.
                      Pump(Function() told.Count > 0, 30)
                  End Sub)
        Assert.Equal({"Export complete"}, told)
        ' There is one zip per selected estimate, named E_ plus the estimate name. The unselected
        ' estimate gets none.
        Assert.Equal({"E_Jones.zip", "E_Smith.zip"}, Directory.GetFiles(outDir).Select(Function(z) Path.GetFileName(z)).OrderBy(Function(z) z).ToArray())
        ' The zip holds the estimate's own database, named after it.
        Dim unzipped As String = Path.Combine(outDir, "Smith")
        ' The zip is unpacked into a folder of its own. The database inside, named after the
        ' estimate, is read back for the estimate name it stores.
        ExtractZipFile(Path.Combine(outDir, "E_Smith.zip"), "", unzipped)
        Assert.Equal("Smith", MDBEstimateName(Path.Combine(unzipped, "Smith.mdb")))
        f.Dispose()
    End Sub

    ''' <summary>The backups in the data folder, by file name.</summary>
    Private Shared Function Backups(ByVal pattern As String) As String()
        ' Only file names are returned, not paths. The pattern uses the * wildcard of
        ' Directory.GetFiles.
        Return Directory.GetFiles(myPath.Replace("\", "/"), pattern).Select(Function(b) Path.GetFileName(b)).ToArray()
    End Function

    Private Shared Sub NoBackups()
        ' The pattern matches both iScope5_BackUp_ and iScope5_AutoBackUp_ files, so manual and
        ' automatic backups both go.
        For Each old In Backups("iScope5_*BackUp*")
            File.Delete(myPath.Replace("\", "/") & "/" & old)
        Next
    End Sub

    <Fact>
    Public Sub DatabaseIsBackedUpIntoTheDataFolder()
        Dim f As frmProject = Started("Smith")
        NoBackups()
        Dim told As New List(Of String)
        Answering(Sub(d)
                      If TypeOf d Is frmDBBackup Then
                          CType(d, frmDBBackup).btnOK.PerformClick()
                      Else
                          told.Add(d.Text)
                          Dismiss(d)
                      End If
                  End Sub,
                  Sub() f.DatabaseBackUpToolStripMenuItem.PerformClick())
        ' Single requires exactly one manual backup, which the NoBackups call above allows. Its
        ' name has two groups of six digits.
        Dim copy As String = Backups("iScope5_BackUp_*.mdb").Single()
        Assert.Matches("^iScope5_BackUp_\d{6}_\d{6}\.mdb$", copy)
        ' The backup is a byte-for-byte copy of brinoRel.mdb.
        Assert.Equal(File.ReadAllBytes(myPath.Replace("\", "/") & "/brinoRel.mdb"), File.ReadAllBytes(myPath.Replace("\", "/") & "/" & copy))
        ' One message follows the backup; its title is not checked.
        Assert.Single(told)
        f.Dispose()
    End Sub

    <Fact>
    Public Sub ChosenEstimateIsRestoredFromABackupAndManualBackupsAreDeleted()
        Holding("Smith", "Jones")
        Dim dir As String = myPath.Replace("\", "/")
        NoBackups()
        ' The manual backup is taken while both estimates exist, and then one is deleted, so only
        ' the backup still holds it. The file name fits the iScope5_BackUp_ pattern that the
        ' restore list shows as Manual.
        File.Copy(dir & "/brinoRel.mdb", dir & "/iScope5_BackUp_010101_010101.mdb")
        DeleteProject("Smith", True)
        Dim f As frmProject = Started()
        Assert.Equal({"Jones"}, Listed(f))
        Dim told As New List(Of String)
        Answering(Sub(d)
                      If TypeOf d Is frmDBRestore Then
                          Dim r = CType(d, frmDBRestore)
                          ' The second column of the backup list shows the kind. With only this
                          ' file present there is one row, marked Manual.
                          Assert.Equal({"Manual"}, r.lvwBackUps.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(1).Text).ToArray())
                          r.lvwBackUps.Items(0).Selected = True
                          r.btnRestore.PerformClick()
                      ElseIf TypeOf d Is frmRestoreEstimate Then
                          Dim e = CType(d, frmRestoreEstimate)
                          ' Choosing estimates lists those stored in the backup, in order, so
                          ' index 1 is the deleted estimate; only that one is ticked.
                          e.rdoEstimates.Checked = True
                          Assert.Equal({"Jones", "Smith"}, e.lstEstimates.Items.Cast(Of String).ToArray())
                          e.lstEstimates.SetItemChecked(1, True)
                          e.btnRestore.PerformClick()
                      Else
                          told.Add(d.Text)
                          Dismiss(d)
                      End If
                  End Sub,
                  Sub() f.DatabaseRestoreToolStripMenuItem.PerformClick())
        Assert.Equal({"Restore Complete"}, told)
        ' The restored estimate comes back under its name plus _Restored, beside the estimate that
        ' was never deleted, with both its items.
        Assert.Equal({"Jones", "Smith_Restored"}, Listed(f))
        Assert.Equal({"DEMHAUL", "DRY12"}, Codes("Smith_Restored"))

        ' The safety copy taken before the restore is automatic and stays; the manual backup goes.
        Assert.Single(Backups("iScope5_AutoBackUp_*.mdb"))
        ' In the second pass, deleting with every backup selected, the automatic one included, is
        ' refused with a message. Selecting only Manual rows then brings the delete confirmation,
        ' which is answered Yes. The dialog is then closed with Cancel.
        told.Clear()
        Answering(Sub(d)
                      If TypeOf d Is frmDBRestore Then
                          Dim r = CType(d, frmDBRestore)
                          For Each i As ListViewItem In r.lvwBackUps.Items
                              i.Selected = True
                          Next
                          r.btnDelete.PerformClick()
                          For Each i As ListViewItem In r.lvwBackUps.Items
                              i.Selected = (i.SubItems(1).Text = "Manual")
                          Next
                          r.btnDelete.PerformClick()
                          r.DialogResult = DialogResult.Cancel
                      Else
                          told.Add(d.Text)
                          d.DialogResult = DialogResult.Yes
                      End If
                  End Sub,
                  Sub() f.DatabaseRestoreToolStripMenuItem.PerformClick())
        ' The two titles, in this order, show the refusal came first and the confirmation second.
        ' The automatic backup survives both deletes.
        Assert.Equal({"Choose Manual backup files only", "Confirm DELETE"}, told)
        Assert.Empty(Backups("iScope5_BackUp_*.mdb"))
        Assert.Single(Backups("iScope5_AutoBackUp_*.mdb"))
        f.Dispose()
    End Sub

    ''' <summary>Selects the house, then its kitchen, in the estimate tree; showing the room redraws its items.</summary>
    Private Shared Sub ShowKitchen(ByVal f As frmMain)
        ' For each room node the building is selected first and its events processed, then the
        ' node whose Tag is House||Kitchen. The Tag holds the building and room names joined by
        ' two bars. Selecting the room sets the global myRoom, which the final assert checks.
        For Each b As Node In f.ftvwProject.Nodes
            For Each r As Node In b.Nodes
                f.ftvwProject.SelectedNode = b
                Application.DoEvents()
                If r.Tag = "House||Kitchen" Then f.ftvwProject.SelectedNode = r
            Next
        Next
        Application.DoEvents()
        Assert.Equal("Kitchen", myRoom.Name)
    End Sub

    <Fact>
    Public Sub ItemsAreSavedOnTheTimerOnceTheUserAgrees()
        Holding("Smith")
        ' AutoBackup 15, with LastAutoBackup moved 16 minutes back further down, makes the save
        ' due, since 16 is past 15. Before that, selecting the room asks nothing and storage keeps
        ' both items.
        myPreferences.AutoBackup = 15
        Dim f As New frmMain
        ' The main editor opens on the global myProject, loaded from storage, with NewProject
        ' False. Its title becomes the estimate name once loaded, which Pump waits for.
        myProject = Saved("Smith")
        NewProject = False
        Answering(AddressOf Dismiss, Sub()
                                         f.Show()
                                         Pump(Function() f.Text = "Smith", 20)
                                     End Sub)
        ShowKitchen(f)
        ' The DEMHAUL item (key T1) is removed in memory only. Codes reads storage, so it still
        ' shows both items until the timed save runs.
        myRoom.colTasks.Remove("T1")
        myRoom.MarkAsDirty()
        ' Not yet due: nothing is asked or saved.
        Answering(AddressOf Dismiss, Sub() ShowKitchen(f))
        Assert.Equal({"DEMHAUL", "DRY12"}, Codes("Smith"))
        ' Moving LastAutoBackup 16 minutes back makes the save due on the next room selection, and
        ' the prompt is answered Yes.
        LastAutoBackup = Now.AddMinutes(-16)
        Dim told As New List(Of String)
        Answering(Sub(d)
                      told.Add(d.Text)
                      d.DialogResult = DialogResult.Yes
                  End Sub, Sub() ShowKitchen(f))
        Assert.Equal({"Auto Backup"}, told)
        ' After Yes, the estimate's AutoBackup is 2 and storage holds only DRY12.
        Assert.Equal(2, myProject.AutoBackup)
        Assert.Equal({"DRY12"}, Codes("Smith"))
        f.Dispose()
    End Sub

    ''' <summary>The usage lines the web service stand-in has received.</summary>
    Private Shared Function UsageReceived() As String()
        ' The folder comes from ISCOPE_SERVERS, or /tmp/iscope-servers when that is unset. A
        ' missing file gives an empty array, so Pump keeps waiting.
        Dim f As String = Path.Combine(If(Environment.GetEnvironmentVariable("ISCOPE_SERVERS"), "/tmp/iscope-servers"), "webservice-data", "usage.txt")
        If Not File.Exists(f) Then Return {}
        Return File.ReadAllLines(f)
    End Function

    <Fact>
    Public Sub SavingSendsTheItemUsageToTheWebService()
        ' A random suffix gives a name unique to this run, so lines left in the usage file by
        ' earlier runs cannot match.
        Dim name As String = "Usage " & Guid.NewGuid.ToString("N").Substring(0, 6)
        Holding(name)
        myProject = Saved(name)
        NewProject = False
        fMain = New frmMain
        Answering(AddressOf Dismiss, Sub()
                                         fMain.Show()
                                         Pump(Function() fMain.Text = name, 20)
                                         SaveAllData()
                                         ' Sending may lag the save, so the file is reread until a
                                         ' line with the name between bars appears.
                                         Pump(Function() UsageReceived().Any(Function(l) l.Contains("|" & name & "|")), 20)
                                     End Sub)
        Dim line As String = UsageReceived().Single(Function(l) l.Contains("|" & name & "|"))
        ' Each usage line starts with the customer number and the estimate name, each followed by
        ' a bar. Item codes appear between carets.
        Assert.StartsWith(mySettings.CustomerNo & "|" & name & "|", line)
        Assert.Contains("^DRY12^", line)
        Assert.Contains("^DEMHAUL^", line)
        fMain.Dispose()
    End Sub

    <Fact>
    Public Sub ClosingAnEstimateSharesItsItemStatistics()
        ' The random suffix keeps this run's rows apart from others in the cloud tables.
        Dim name As String = "Stats " & Guid.NewGuid.ToString("N").Substring(0, 6)
        Holding(name)
        SavePreference("S1", "2")
        Dim f As frmProject = Started()
        Answering(Sub(d)
                      If TypeOf d Is frmMain Then
                          ' The editor is closed through its Exit menu once its title shows the
                          ' estimate. A timer does this so the dialog's answer returns first;
                          ' closing is what sends the statistics.
                          Dim t As New Timer With {.Interval = 200}
                          AddHandler t.Tick, Sub()
                                                 If d.Text = name Then t.Stop() : CType(d, frmMain).ExitToolStripMenuItem1.PerformClick()
                                             End Sub
                          t.Start()
                      Else
                          Dismiss(d)
                      End If
                  End Sub,
                  Sub()
                      Choose(f.lvwProjects, name)
                      ' OnMouseDoubleClick is protected, so it is called by reflection on the
                      ' list, opening the selected estimate as a double-click would.
                      GetType(Control).GetMethod("OnMouseDoubleClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic) _
                          .Invoke(f.lvwProjects, New Object() {New MouseEventArgs(MouseButtons.Left, 2, 20, 20, 0)})
                      ' Two rows are expected, one for each item in the estimate. The loop is
                      ' pumped until they arrive or the limit of 30 is reached.
                      Pump(Function() CLng(Cloud("SELECT COUNT(*) FROM Shared_Tasks WHERE ProjectName=?", name)) = 2, 30)
                  End Sub)
        Assert.Equal(2L, CLng(Cloud("SELECT COUNT(*) FROM Shared_Tasks WHERE ProjectName=?", name)))
        ' A single row for the estimate goes to Shared_Estimates alongside its item rows.
        Assert.Equal(1L, CLng(Cloud("SELECT COUNT(*) FROM Shared_Estimates WHERE ProjectName=?", name)))

        ' Unsharing in the details and saving with no price list chosen is refused before the cloud is touched.
        myProject = New clsProject With {.ProjectName = name}
        ' The estimate is reloaded into myProject before the details form opens. ShareStats
        ' staying True on it shows the refused save changed nothing in memory either.
        myProject.Load(True, False)
        Dim e As New frmEstimate
        Answering(AddressOf Dismiss, Sub()
                                         e.Show()
                                         e.chkStats.Checked = False
                                         e.cboPriceList.SelectedIndex = -1
                                         e.btnSave.PerformClick()
                                     End Sub)
        Assert.Equal(2L, CLng(Cloud("SELECT COUNT(*) FROM Shared_Tasks WHERE ProjectName=?", name)))
        Assert.True(myProject.ShareStats)
        e.Dispose()
        f.Dispose()
    End Sub

    <Fact>
    Public Sub SharedEstimateIsRemovedFromTheCloudAndUnlocked()
        Dim name As String = "Shared " & Guid.NewGuid.ToString("N").Substring(0, 6)
        Dim group As String = "Crew " & Guid.NewGuid.ToString("N").Substring(0, 6)
        Holding(name)
        ' A share group is made with this customer as both user and manager and status 1. Two
        ' shares follow in it, with serials 11 and 12, each named after the estimate plus its
        ' serial.
        Cloud("INSERT INTO iScopeShareGroups (GroupName,UserID,ManagedBy,Status) VALUES (?,?,?,1)", group, mySettings.CustomerNo, mySettings.CustomerNo)
        For Each serial In {11, 12}
            Cloud("INSERT INTO iScopeShares (GroupName,EstimateName,SerialNo,LastUploadDate,LastUploadedBy,DownloadUsers) VALUES (?,?,?,?,?,?)",
                  group, name & " " & serial, serial, Now, mySettings.CustomerNo, CStr(mySettings.CustomerNo))
        Next
        Dim p As New clsProject
        p.ProjectName = name & " 11"
        p.Locked = True
        Dim f As frmProject = Started()
        ' Index 1 of the type box shows the cloud list. Rows are filtered by the unique name
        ' prefix, since other groups' shares may be listed too.
        f.cboProjectsType.SelectedIndex = 1
        Assert.Equal({name & " 11", name & " 12"}, f.lvwCloud.Items.Cast(Of ListViewItem).Select(Function(i) i.Text).Where(Function(t) t.StartsWith(name)).ToArray())
        Answering(Sub(d) d.DialogResult = DialogResult.Yes,
                  Sub()
                      Choose(f.lvwCloud, name & " 11")
                      f.DeleteThisEstimateFromCloudSharingToolStripMenuItem.PerformClick()
                  End Sub)
        Assert.Equal({name & " 12"}, f.lvwCloud.Items.Cast(Of ListViewItem).Select(Function(i) i.Text).Where(Function(t) t.StartsWith(name)).ToArray())
        ' The row for serial 11 is removed from the group in storage, not only from the list, and
        ' serial 12 is left.
        Assert.Equal(0L, CLng(Cloud("SELECT COUNT(*) FROM iScopeShares WHERE GroupName=? AND SerialNo=11", group)))
        Assert.False(p.Locked)
        f.Dispose()
    End Sub

    <Fact>
    Public Sub HighlightedEstimateIsSavedAsPdfFromTheList()
        Holding("Smith", "Jones")
        ' The PDF folder is emptied first and set as preference R7, so the single file found
        ' afterwards is the one written here.
        Dim pdfDir As String = Path.Combine(Path.GetTempPath(), "listpdf")
        If Directory.Exists(pdfDir) Then Directory.Delete(pdfDir, True)
        Directory.CreateDirectory(pdfDir)
        SavePreference("R7", pdfDir)
        Dim f As frmProject = Started()
        Dim told As New List(Of String)
        Answering(Sub(d)
                      If TypeOf d Is frmPrint Then
                          ' When printing from the list, the option to open the PDF is hidden.
                          Assert.False(CType(d, frmPrint).chkOpenPDF.Visible)
                          CType(d, frmPrint).btnPDF.PerformClick()
                      Else
                          told.Add(d.Text)
                          Dismiss(d)
                      End If
                  End Sub,
                  Sub()
                      Choose(f.lvwProjects, "Jones")
                      f.SaveToPDFToolStripMenuItem.PerformClick()
                  End Sub)
        Assert.Equal({"PDF Save Complete"}, told)
        Dim pdf As String = Directory.GetFiles(pdfDir).Single()
        Assert.StartsWith("Jones", Path.GetFileName(pdf))
        ' The file name starts with the selected estimate's name, and the content starts with the
        ' %PDF header.
        Assert.StartsWith("%PDF", File.ReadAllText(pdf).Substring(0, 4))
        f.Dispose()
    End Sub
End Class
