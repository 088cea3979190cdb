' Handles the main form's lifecycle and keyboard shortcuts, and fills the task-entry combos. On
' Shown, the form lays out its controls, builds the project tree, loads the combos, and can add a
' first building for a new project. It then selects the first project, building and room nodes.
' Keystrokes are routed to buttons or to the copy, cut, paste and delete helpers for the task list
' or the tree. ApplyMacro turns matching macros into tasks on the shared myRoom, so a room must be
' current before it runs.
Imports ARMSoft.FlexibleTreeView
Imports ARMSoft.FlexibleTreeView.Nodes


Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Form Events - this part"
    ''' <summary>
    ''' Hides the save menu items, drops the current room and building references, and disposes the
    ''' palette; any exception from Dispose is swallowed.
    ''' </summary>
    Private Sub frmMain_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        'cleanup
        SaveCompleteToolStripMenuItem.Visible = False
        SaveAndExitToolStripMenuItem.Visible = False
        SaveWarningToolStripMenuItem.Visible = False
        myRoom = Nothing
        myBuilding = Nothing
        Try
            fPalette.Dispose()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Every macro whose name and group both match adds one task, so several macros sharing a name
    ''' within a group add several tasks; the task list is redrawn once at the end.
    ''' </summary>
    Private Sub ApplyMacro(ByVal MacroGroup As String, ByVal MacroName As String)
        Dim myMacro As clsMacro, myTask As clsTask, myQty As String

        EditItem = -1
        BuildTasksCollection()
        For Each myMacro In colMacros
            If myMacro.Name = MacroName And myMacro.Group = MacroGroup Then
                myTask = New clsTask
                ' The index is the room's task count before adding, and it also forms the
                ' collection key; a room holding 3 tasks gives the new task Index 3 and key "T3".
                myTask.Index = myRoom.colTasks.Count
                myTask.Section = myMacro.Section
                myTask.Code = myMacro.Code
                myTask.Process = myMacro.Process
                myTask.Definition = myMacro.Definition
                myTask.Quantifier = myMacro.Quantifier
                myQty = myTask.Quantifier


                ' The quantifier is resolved on a copy, so myTask.Quantifier keeps the original
                ' text. Random numbers are substituted first, then ReplaceQCode is called until it
                ' returns False, and only the fully substituted text is passed to CalculateQty.
                myQty = ReplaceRandomNumber(myQty, myTask)

                Do While ReplaceQCode(myRoom, myQty, 0, myTask.Quantifier)

                Loop

                myTask.Qty = CalculateQty(myQty, myRoom, False)
                ' The user-editable costs start equal to the macro's material and labor costs.
                myTask.MaterialCostPer = myMacro.MaterialCostPer
                myTask.UserMaterialCostPer = myMacro.MaterialCostPer
                myTask.LaborCostPer = myMacro.LaborCostPer
                myTask.UserLaborCostPer = myMacro.LaborCostPer
                myTask.Measure = myMacro.Measure
                ' Depreciation is looked up only when a depreciation model is set above 0;
                ' otherwise Dep keeps its default.
                If myPreferences.DepreciationModel > 0 Then
                    myTask.Dep = DepreciationPercentage(myProject.ProjectName, myBuilding.Name, myRoom.Name, myTask.Section, myTask.Code)
                End If
                myTask.Notes = myMacro.Notes
                myTask.NotesInternal = myMacro.NotesInternal
                myRoom.colTasks.Add(myTask, "T" & myTask.Index)
                myRoom.MarkAsDirty()
            End If
        Next
        DisplayTasks()
    End Sub
    Private Sub frmMain_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' While a sort is active, F2 or Escape on the tasks tab clicks the sort button, and every
        ' other shortcut is ignored.
        If lvwTasks.ListViewItemSorter IsNot Nothing Then
            If (e.KeyCode = Keys.F2 Or e.KeyCode = Keys.Escape) And TabPage2.Visible Then
                btnSortQty.PerformClick()
            End If
            Exit Sub
        End If

        ' VB's And does not short-circuit, so every And condition in each If below is evaluated. The
        ' room-cut test reads ftvwProject.SelectedNode.Level only when a node is selected, and any
        ' exception ends the handler in the empty Catch.
        Try
            If e.KeyCode = Keys.F1 And TabPage2.Visible Then
                btnMacro.PerformClick()
            End If
            If e.KeyCode = Keys.F2 And TabPage2.Visible Then
                btnSortQty.PerformClick()
            End If
            If e.KeyCode = Keys.F3 And TabPage2.Visible Then
                ShowPreviousEstimates()
            End If

            If e.Control And e.KeyCode = Keys.C And lvwTasks.Focused Then 'copy
                BuildSelectedTasksCollection()
            End If

            If e.Control And e.KeyCode = Keys.X And lvwTasks.Focused Then 'cut
                ' Cut stores the current project in Project(0) before DeleteTasks runs, as Delete
                ' does below; copy does not.
                Project(0) = myProject
                BuildSelectedTasksCollection()
                DeleteTasks()
            End If

            If e.KeyCode = Keys.Delete And lvwTasks.Focused And lvwTasks.SelectedItems.Count > 0 Then
                Project(0) = myProject
                DeleteTasks()
            End If

            'cut
            If e.Control And e.KeyCode = Keys.X And ftvwProject.Focused AndAlso ftvwProject.SelectedNode IsNot Nothing AndAlso ftvwProject.SelectedNode.Level = 1 Then
                ' This runs only when the selected tree node is at level 1.
                DeleteMyRoom()
            End If

            If e.Control And e.KeyCode = Keys.V And lvwTasks.Focused And colCopyTasks.Count > 0 Then 'paste
                PasteTasks(myRoom)
            End If
            ' These loop variables shadow the form-level myBuilding and myRoom, so pasting into
            ' tree nodes leaves the current room unchanged. A tag matches "Building|Room" or
            ' "Building||Room"; for building "A" and room "Kitchen", that is "A|Kitchen" or
            ' "A||Kitchen". A room matched by several selected nodes is pasted into once per node.
            If e.Control And e.KeyCode = Keys.V And ftvwProject.Focused And colCopyTasks.Count > 0 Then 'paste
                For Each myNode As Node In ftvwProject.SelectedNodes
                    For Each myBuilding As clsBuilding In myProject.Buildings
                        For Each myRoom As clsRoom In myBuilding.Rooms
                            If myBuilding.Name & "|" & myRoom.Name = myNode.Tag Or myBuilding.Name & "||" & myRoom.Name = myNode.Tag Then
                                PasteTasks(myRoom)
                            End If
                        Next
                    Next
                Next
            End If


            If e.Control And e.KeyCode = Keys.A And lvwTasks.Focused Then 'select all tasks
                For Each lvItem As ListViewItem In lvwTasks.Items
                    lvItem.Selected = True
                Next
            End If
            ' Ctrl+M and Ctrl+Z act whatever control has focus and whichever tab is shown.
            If e.Control And e.KeyCode = Keys.M Then
                btnMacro.PerformClick()
                Exit Sub
            End If
            If e.Control And e.KeyCode = Keys.Z Then
                Undo()
            End If


        Catch
        End Try

    End Sub

    Private Sub frmMain_Resize(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Resize
        ' SizeControls is skipped while the form is minimized; restoring the window raises Resize
        ' again.
        If Me.WindowState = FormWindowState.Minimized Then Exit Sub
        SizeControls()
    End Sub
    Private Sub frmMain_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shown
        Me.Text = myProject.ProjectName
        pnlCalc.Location = My.Settings.CalculatorPosition
        pnlCalc.Visible = True
        ' The next automatic backup falls AutoBackup minutes after the form is shown; a value of
        ' 10 sets it ten minutes ahead.
        LastAutoBackup = DateAdd(DateInterval.Minute, myPreferences.AutoBackup, Now)
        btnDups.Tag = 0

        myTabs.Visible = False
        lvwAllTasks.Visible = False
        pnlQuickButtons.Visible = False
        DisplayMacroQuickKeys()
        SizeControls()

        BuildTreeView()
        LoadCombos()

        SaveCompleteToolStripMenuItem.Visible = True
        SaveAndExitToolStripMenuItem.Visible = True

        ' For a new project, the property editor opens first. If a default building name is set,
        ' the building is added, the project is reloaded and the tree is rebuilt. A failure there
        ' is swallowed and leaves the tree built above.
        If NewProject Then
            EditProperty()
            If myPreferences.NewProjectBuildingName.Length > 0 Then
                Try
                    AddBuilding(myProject.ProjectName, myPreferences.NewProjectBuildingName)
                    myProject.Load(True, False)
                    BuildTreeView()
                Catch
                End Try
            End If
        End If

        Try
            ' The selection moves down one level at a time, so it ends on the first room, or on
            ' the deepest level that exists. An empty tree throws at Nodes(0), and the empty Catch
            ' absorbs it.
            Dim oProject As Node = ftvwProject.Nodes(0)
            ftvwProject.SelectedNode = oProject
            If oProject.Nodes.Count > 0 Then
                oProject.ExpandChildren(True)
                Dim oBuilding As Node = oProject.Nodes(0)
                ftvwProject.SelectedNode = oBuilding
                If oBuilding.Nodes.Count > 0 Then
                    oBuilding.ExpandChildren(True)
                    ftvwProject.SelectedNode = oBuilding.Nodes(0)
                End If
            End If
        Catch ex As Exception
        End Try

        picQuantifier.Image = My.Resources.navigate_close

        VideoMenu()

        'turn on controls disabled by default
        pnlQuickButtons.Enabled = True
        btnShowPrevEstimates.Enabled = True
    End Sub
    ''' <summary>
    ''' Rebuilds the distinct category list while keeping the previous index. When nothing was
    ''' selected, the preferred default category is used; an index out of range throws and is
    ''' swallowed.
    ''' </summary>
    Private Sub DisplayMacroQuickKeys()
        Dim myQK As clsMacroQuickKey, mySelected As Integer
        LoadMacroQuickKeys()
        mySelected = cboMacroHotKeysCategory.SelectedIndex
        cboMacroHotKeysCategory.Items.Clear()
        For Each myQK In colMacroQuickKeys
            If Not cboMacroHotKeysCategory.Items.Contains(myQK.Category) Then
                cboMacroHotKeysCategory.Items.Add(myQK.Category)
            End If
        Next
        Try
            If mySelected < 0 And cboMacroHotKeysCategory.Items.Count > 0 Then mySelected = myPreferences.DefaultQKCategory
            cboMacroHotKeysCategory.SelectedIndex = mySelected
        Catch
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' Each entry reads "[code] description", so code "R" with description "Remove" shows as "[R]
    ''' Remove". The combo order follows the collection order.
    ''' </summary>
    Public Sub LoadCombos()
        Dim oProcess As clsProcess, oUnits As clsUOM

        cboProcess.Items.Clear()
        For Each oProcess In colActions
            cboProcess.Items.Add("[" & oProcess.Code & "] " & oProcess.Description)
        Next

        cboMeasure.Items.Clear()
        For Each oUnits In colUnits
            cboMeasure.Items.Add("[" & oUnits.Code & "] " & oUnits.Description)
        Next
    End Sub

End Class
