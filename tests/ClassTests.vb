''' <summary>
''' Preferences, macros, quick buttons, picture notes, pictures, the log, the update check and the
''' money rules of a line item, through the program's own forms and modules.
''' </summary>
Public Class ClassTests

    Private Shared Function NewEstimate(ByVal name As String) As clsRoom
        DataFolder.Fresh()
        myProject = New clsProject
        myProject.ProjectName = name
        myProject.PriceList = "Craftsman"
        myProject.Save()
        AddBuilding(name, "House")
        Dim r As New clsRoom
        r.Name = "Bedroom" : r.eLength = "12" : r.eWidth = "10" : r.eHeight = "8"
        InsertRoom(name, "House", 1, "Bedroom", r)
        myProject.Load(True, False)
        myBuilding = myProject.Buildings(1)
        myRoom = myBuilding.Rooms("Bedroom")
        myRoom.Calculate()
        Return myRoom
    End Function

    <Fact>
    Public Sub PreferencesSavedInTheDialogShowAgain()
        DataFolder.Fresh()
        Dim f As New frmPreferences
        Answering(AddressOf Dismiss, Sub()
                                         f.Show()
                                         f.txtOverhead.Value = 12
                                         f.txtProfit.Value = 7
                                         f.chkSalesTaxPlus.Checked = True
                                         f.rdoDepBoth.Checked = True
                                         f.chkAutoBuilding.Checked = True
                                         f.txtNewProjectBuilding.Text = "Barn"
                                         f.lstCustomerNameLabels.Items.Add("Insured")
                                         f.btnSave.PerformClick()
                                     End Sub)
        LoadPreferences()
        Assert.Equal(12D, myPreferences.DefaultOverhead)
        Assert.Equal(7D, myPreferences.DefaultProfit)
        Assert.True(myPreferences.DefaultSalesTaxPlus)
        Assert.Equal(2, myPreferences.DepreciationModel)
        Assert.Equal("Barn", myPreferences.NewProjectBuildingName)
        Assert.EndsWith("Insured", myPreferences.CustomerNameOptions)

        Dim again As New frmPreferences
        again.Show()
        Pump(Function() again.txtOverhead.Value = 12, 5)
        Assert.Equal(12D, again.txtOverhead.Value)
        Assert.True(again.rdoDepBoth.Checked)
        Assert.Equal("Barn", again.txtNewProjectBuilding.Text)
        again.Dispose()
    End Sub

    <Fact>
    Public Sub MacroDroppedIntoARoomAddsItsItems()
        Dim room = NewEstimate("Macro")
        SaveMacro("Paint", "Bedroom", "PB", "PNT", "PNTW2", "I", "Paint walls", "W", "SF", 0.3, 0.9, "two coats", False)
        LoadMacros()
        NewProject = False
        fMain = New frmMain
        fMain.Show()
        Pump(Function() myRoom IsNot Nothing AndAlso myRoom.Name = "Bedroom", 10)
        Answering(Sub(d As Form)
                      Dim am = TryCast(d, frmApplyMacro)
                      If am Is Nothing Then Dismiss(d) : Exit Sub
                      am.tvwMacros.Nodes.Cast(Of TreeNode).First(Function(n) CStr(n.Tag).StartsWith("Paint|")).Checked = True
                      am.btnOK.PerformClick()
                  End Sub, Sub() fMain.btnMacro.PerformClick())
        Dim t As clsTask = myRoom.colTasks.Cast(Of clsTask).Single()
        Assert.Equal("PNTW2", t.Code)
        Assert.Equal(myRoom.W, t.Qty)
        Assert.Equal(CSng(Math.Round(myRoom.W * 0.3F, 2)), t.MatRCV)
        Assert.True(myRoom.IsDirty)
        fMain.Dispose()
    End Sub

    <Fact>
    Public Sub QuickButtonIsSavedAndLoaded()
        DataFolder.Fresh()
        Dim qk As New clsMacroQuickKey With {.Category = "Water", .Group = "Floors", .GroupButton = 1, .QuickButton = 3,
                                             .QuickButtonText = "Pad", .MacroGroup = "Paint", .MacroName = "Bedroom"}
        SaveMacroQuickKey(qk, qk)
        LoadMacroQuickKeys()
        Dim back As clsMacroQuickKey = colMacroQuickKeys.Cast(Of clsMacroQuickKey).Single(Function(k) k.Category = "Water")
        Assert.Equal(3, back.QuickButton)
        Assert.Equal("Pad", back.QuickButtonText)
        Assert.Equal("Bedroom", back.MacroName)
    End Sub

    <Fact>
    Public Sub PictureNoteMadeInItsFormIsKept()
        DataFolder.Fresh()
        LoadPictureMacros()
        Dim f As New frmPictureMacros
        f.Show()
        f.txtMasterMacro.Text = "Roof"
        f.btnAddMaster.PerformClick()
        f.TreeView1.SelectedNode = f.TreeView1.Nodes(0)
        f.TabControl2.SelectedTab = f.TabPage4
        f.txtNoteName.Text = "Hail"
        f.txtNoteText.Text = "Hail damage to shingles"
        f.btnAddNote.PerformClick()
        f.Close()
        LoadPictureMacros()
        Dim m As clsPictureNoteMacro = colPictureNoteMacros.Cast(Of clsPictureNoteMacro).Single()
        Assert.Equal("Roof", m.MacroName)
        Dim n As clsPictureNote = m.colNotes.Cast(Of clsPictureNote).Single()
        Assert.Equal("Hail", n.NoteTitle)
        Assert.Equal("Hail damage to shingles", n.NoteText)
    End Sub

    <Fact>
    Public Sub PictureAddedToAnEstimateIsListed()
        NewEstimate("Pics")
        myPreferences.AutoShrinkPicturesKB = 0
        Dim folder As String = Path.Combine(Path.GetTempPath(), "c5pics")
        Directory.CreateDirectory(folder)
        Using b As New Drawing.Bitmap(40, 30)
            b.Save(Path.Combine(folder, "Ceiling stain.jpg"), Drawing.Imaging.ImageFormat.Jpeg)
        End Using
        Dim f As New frmPictures
        f.Show()
        f.dlgFiles.SelectedPath = folder
        Answering(AddressOf Dismiss, Sub() f.btnAdd.PerformClick())
        f.Dispose()
        Directory.Delete(folder, True)
        Dim list As String = File.ReadAllText(myPath.Replace("\", "/") & "/E_Pics/Images.txt")
        Assert.Contains("E_Pics\Ceiling stain.jpg|Ceiling stain|", list)
        Assert.True(File.Exists(myPath.Replace("\", "/") & "/E_Pics/Ceiling stain.jpg"))
    End Sub

    <Fact>
    Public Sub LogIsWrittenAndOldLogsAreDeleted()
        Dim dir As String = myPath.Replace("\", "/")
        Directory.CreateDirectory(dir)
        Dim old As String = dir & "/Log_20000101.txt"
        File.WriteAllText(old, "old")
        File.SetLastWriteTime(old, Now.AddDays(-11))
        myLog.WriteLog("Program start")
        myLog.DeleteLogs(10)
        Assert.False(File.Exists(old))
        Assert.Contains("Program start", File.ReadAllText(dir & "/Log_" & Format(Date.Today, "yyyyMMdd") & ".txt"))
    End Sub

    <Fact>
    Public Sub NewerBuildOnTheServerIsFetchedAndTakesThePlaceOfTheProgramOnExit()
        DataFolder.Fresh()
        Registered()
        Dim updates As String = Path.Combine(RepoRoot, "stubs", "ftp", "iScope", "Updates", "iScope5.exe")
        Dim local As String = myPath.Replace("\", "/") & "/Updates/iScope5.exe"
        Dim program As String = GetType(frmProject).Assembly.Location
        Dim old As String = Path.Combine(Path.GetDirectoryName(program), "iScope.old")
        ' The new build and its symbols: copies of the program's, so the tests that follow still run.
        File.Copy(program, updates, True)
        File.Copy(Path.ChangeExtension(program, "pdb"), Path.ChangeExtension(updates, "pdb"), True)
        Try
            If File.Exists(local) Then File.Delete(local)
            SoftwareUpdateWaiting = False
            CheckForUpdates()
            Assert.True(SoftwareUpdateWaiting)
            Dim f As frmProject = Started(AddressOf Dismiss)
            Answering(Sub(d) d.DialogResult = If(d.Text = "Confirm Exit", DialogResult.Yes, DialogResult.Cancel), Sub() f.Close())
            ' The running program was set aside and the fetched build moved into its place.
            Assert.True(File.Exists(old))
            Assert.False(File.Exists(local))
            Assert.True(File.Exists(program))
        Finally
            File.Delete(updates)
            File.Delete(Path.ChangeExtension(updates, "pdb"))
            SoftwareUpdateWaiting = False
            If File.Exists(old) Then File.Copy(old, program, True) : File.Delete(old)
        End Try
    End Sub

    <Fact>
    Public Sub FtpListingLinesAreRead()
        ' As pyftpdlib lists a file of this year (time of day) and an older one (year).
        Dim recent As Date = Now.AddDays(-3)
        Dim line As String = "-rw-r--r--   1 root     root        12345 " & Format(recent, "MMM dd HH:mm") & " 1 - Getting  Started.mp4"
        Dim f As clsFile = clsFile.ParseFtpListLine(line)
        Assert.Equal("1 - Getting  Started.mp4", f.FileName)
        Assert.Equal(12345L, f.Size)
        Assert.Equal(New Date(recent.Year, recent.Month, recent.Day, recent.Hour, recent.Minute, 0), f.FileDate)
        Assert.Equal(UCase(Format(recent, "MMM")), f.Month)

        Dim older As clsFile = clsFile.ParseFtpListLine("-rw-r--r--   1 1000     1000          10 Mar 05  2019 iScope5.exe")
        Assert.Equal(New Date(2019, 3, 5), older.FileDate)
        Assert.Equal("05", older.Day)

        ' A time of day later than now belongs to last year.
        Dim ahead As Date = Now.AddDays(2)
        Dim lastYear As clsFile = clsFile.ParseFtpListLine("-rw-r--r--   1 root     root          10 " & Format(ahead, "MMM dd HH:mm") & " a.mp4")
        Assert.Equal(ahead.Year - 1, lastYear.FileDate.Year)

        Assert.Null(clsFile.ParseFtpListLine("drwxr-xr-x   2 root     root        4096 Mar 05 10:00 Intro"))
    End Sub

    <Fact>
    Public Sub LossZIPFactorRaisesListPricesButNotHandPrices()
        NewEstimate("Zip")
        myProject.LossZIP = "10001"
        myProject.Save()
        myProject.Load(True, False)
        Assert.Equal(8, myProject.ZIPMaterialsAdjustment)
        Assert.Equal(32, myProject.ZIPLaborAdjustment)

        Dim t As clsTask = LoadPriceListItem(P_ConnectionString, "DRY", "DRY12")
        t.Qty = 10
        Assert.Equal(CSng(Math.Round(t.MaterialCostPer * 1.08, 2)), t.AdjustedMaterialCostPer)
        Assert.Equal(CSng(Math.Round(t.LaborCostPer * 1.32, 2)), t.AdjustedLaborCostPer)
        Assert.Equal(CSng(Math.Round(10 * t.AdjustedMaterialCostPer, 2)), t.MatRCV)

        t.UserMaterialCostPer = 5
        Assert.Equal(5.0F, t.AdjustedMaterialCostPer)
        t.IgnoreZIPCodeAdjustment = True
        Assert.Equal(t.LaborCostPer, t.AdjustedLaborCostPer)
    End Sub

    <Fact>
    Public Sub DepreciationFollowsTheModel()
        myProject = Nothing
        Dim t As New clsTask With {.Qty = 2, .MaterialCostPer = 10, .UserMaterialCostPer = 10, .LaborCostPer = 20, .UserLaborCostPer = 20, .Dep = 25}
        myPreferences.DepreciationModel = 0
        Assert.Equal(60.0, t.TotACV)
        myPreferences.DepreciationModel = 1
        Assert.Equal(15.0, t.MatACV)
        Assert.Equal(40.0, t.LabACV)
        myPreferences.DepreciationModel = 2
        Assert.Equal(45.0, t.TotACV)
        Assert.Equal(60.0F, t.TotRCV)
        LoadPreferences()
    End Sub
End Class
