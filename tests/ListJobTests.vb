Imports Mono.Data.Sqlite

''' <summary>The estimate list's own jobs (copy, rename, delete, status, search, export, backup, restore, cloud list) and the editor's timed save and usage data.</summary>
Public Class ListJobTests

    ''' <summary>A fresh, registered data folder holding the named estimates.</summary>
    Private Shared Sub Holding(ParamArray ByVal names() As String)
        DataFolder.Fresh()
        For Each d In Directory.GetDirectories(myPath.Replace("\", "/"), "E_*")
            Directory.Delete(d, True)
        Next
        Registered()
        For Each n In names
            MakeEstimate(n)
        Next
    End Sub

    ''' <summary>Starts the program (frmProject_Shown) on a fresh data folder holding the named estimates.</summary>
    Private Shared Function Started(ParamArray ByVal names() As String) As frmProject
        If names.Length > 0 Then Holding(names)
        Dim f As New frmProject
        colSections.Clear()
        Answering(AddressOf Dismiss, Sub()
                                         f.Show()
                                         Pump(Function() fpw IsNot Nothing AndAlso Not fpw.Visible AndAlso colSections.Count > 0)
                                     End Sub)
        Return f
    End Function

    ''' <summary>A local estimate with a kitchen and two priced items.</summary>
    Private Shared Sub MakeEstimate(ByVal name As String)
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
        For Each item In {({"DRY", "DRY12"}), ({"DEM", "DEMHAUL"})}
            myTask = LoadPriceListItem(P_ConnectionString, item(0), item(1))
            myTask.Index = myRoom.colTasks.Count
            myTask.Qty = 10
            myRoom.colTasks.Add(myTask, "T" & myTask.Index)
        Next
        myRoom.MarkAsDirty()
        SaveAllData()
    End Sub

    Private Shared Sub Choose(ByVal lv As ListView, ParamArray ByVal names() As String)
        For Each li As ListViewItem In lv.Items
            li.Selected = names.Contains(li.Text)
        Next
    End Sub

    Private Shared Function Listed(ByVal f As frmProject) As String()
        Return f.lvwProjects.Items.Cast(Of ListViewItem).Select(Function(i) i.Text).OrderBy(Function(s) s).ToArray()
    End Function

    Private Shared Function Saved(ByVal name As String) As clsProject
        Dim p As New clsProject
        p.ProjectName = name
        p.Load(True, False)
        Return p
    End Function

    Private Shared Function Codes(ByVal name As String) As String()
        Dim kitchen As clsRoom = CType(Saved(name).Buildings(1), clsBuilding).Rooms("Kitchen")
        Return kitchen.colTasks.Cast(Of clsTask).Select(Function(t) t.Code).OrderBy(Function(c) c).ToArray()
    End Function

    ''' <summary>Types into a VB InputBox and presses its OK button.</summary>
    Private Shared Sub Type(ByVal d As Form, ByVal text As String)
        Dim all As New List(Of Control)
        Dim stack As New Stack(Of Control)(d.Controls.Cast(Of Control))
        Do While stack.Count > 0
            Dim c = stack.Pop()
            all.Add(c)
            For Each k As Control In c.Controls
                stack.Push(k)
            Next
        Loop
        all.OfType(Of TextBox).First().Text = text
        CType(d.AcceptButton, Button).PerformClick()
    End Sub

    ''' <summary>Closes each dialog with OK and notes its title.</summary>
    Private Shared Function Noting(ByVal told As List(Of String)) As Action(Of Form)
        Return Sub(d)
                   told.Add(d.Text)
                   Dismiss(d)
               End Sub
    End Function

    ''' <summary>Closes the estimate editor once done() holds, without waiting inside its dialogs.</summary>
    Private Shared Sub CloseWhen(ByVal f As Form, ByVal done As Func(Of Boolean))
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
        SavePreference("G5", "True")
        Dim f As frmProject = Started()
        Dim edited As Boolean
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
        Directory.CreateDirectory(dir & "/E_Smith")
        Dim told As New List(Of String)
        Answering(Sub(d)
                      If d.Text = "Rename Project" Then Type(d, "Jones") Else told.Add(d.Text) : Dismiss(d)
                  End Sub,
                  Sub()
                      Choose(f.lvwProjects, "Smith")
                      f.RenameThisEstimateToolStripMenuItem.PerformClick()
                  End Sub)
        Assert.Equal({"Cannot Add Estimate"}, told)
        Answering(Sub(d) Type(d, "Smyth"),
                  Sub()
                      Choose(f.lvwProjects, "Smith")
                      f.RenameThisEstimateToolStripMenuItem.PerformClick()
                  End Sub)
        Assert.Equal({"Jones", "Smyth"}, Listed(f))
        Assert.Equal({"DEMHAUL", "DRY12"}, Codes("Smyth"))
        Assert.True(Directory.Exists(dir & "/E_Smyth"))
        Assert.False(Directory.Exists(dir & "/E_Smith"))
        f.Dispose()
    End Sub

    <Fact>
    Public Sub SelectedEstimatesAreDeletedOnlyAfterYes()
        Dim f As frmProject = Started("Smith", "Jones", "Brown")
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
        LoadProjects()
        Assert.Equal({"Brown"}, colProjects.Cast(Of clsProject).Select(Function(p) p.ProjectName).ToArray())
        Assert.Equal(0, Saved("Smith").Buildings.Count)
        f.Dispose()
    End Sub

    <Fact>
    Public Sub StatusIsSetFromTheMenusAndFiltersTheList()
        Dim f As frmProject = Started("Smith", "Jones", "Brown")
        Dim told As New List(Of String)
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

        f.chkComplete.Checked = False
        f.chkTemplate.Checked = False
        f.chkInProgress.Checked = True
        Assert.Equal({"Jones"}, Listed(f))
        f.chkTemplate.Checked = True
        Assert.Equal({"Brown", "Jones"}, Listed(f))

        Choose(f.lvwProjects, "Brown")
        f.RemoveTemplateStatusFromThisEstimateToolStripMenuItem.PerformClick()
        Assert.Equal(clsProject.EstimateStatus.InProgress, Saved("Brown").Status)
        f.Dispose()
    End Sub

    <Fact>
    Public Sub KeywordsFindEstimatesByTheirDetailsAndColumnsAreChosen()
        Dim f As frmProject = Started("Smith", "Jones", "Brown")
        Dim p As clsProject = Saved("Jones")
        p.City = "Springfield" : p.Save()
        p = Saved("Brown")
        p.Adjuster = "Ann Springer" : p.Save()
        LoadProjects()
        f.txtKeyWord1.Text = "spring"
        f.txtKeyWord2.Text = "smi"
        f.btnSearch.PerformClick()
        Assert.Equal({"Brown", "Jones", "Smith"}, Listed(f))
        f.txtKeyWord2.Text = ""
        f.btnSearch.PerformClick()
        Assert.Equal({"Brown", "Jones"}, Listed(f))
        f.txtKeyWord1.Text = "nowhere"
        Dim told As New List(Of String)
        Answering(Noting(told), Sub() f.btnSearch.PerformClick())
        Assert.Equal({"No results"}, told)
        Assert.Empty(Listed(f))
        f.btnCancelSearch.PerformClick()
        Assert.Equal({"Brown", "Jones", "Smith"}, Listed(f))

        ' Unticking the City column hides it and is kept as preference ECW.
        f.chkDisplayColumns.SetItemChecked(2, False)
        f.chkDisplayColumns.SelectedIndex = 2
        Assert.Equal(0, f.lvwProjects.Columns(2).Width)
        Assert.True(f.lvwProjects.Columns(1).Width > 0)
        LoadPreferences()
        Assert.Equal("1|1|0", myPreferences.EstimateColWidth.Substring(0, 5))
        f.Dispose()
    End Sub
End Class
