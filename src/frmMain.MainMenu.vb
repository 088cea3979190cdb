' Runs the main window's lifecycle and menu commands. On close it offers to save when the
' save-warning item is showing or the project reports dirty, then stores the calculator panel
' position and stops the usage worker. On load, and again after preferences change, SetMenus sets
' menu visibility from the project type, preferences, settings and publication status.
' ValidateQuantifier turns the quantifier text into a quantity and material and labor costs for
' the shared myRoom and myTask. The two save items form a saved/unsaved indicator that every save
' path resets together, and most other commands open a modal dialog and then rebuild the tree,
' task list or totals.
Option Strict Off
Option Explicit On

Imports System.Web.Services.Protocols
Imports iScopec
Imports ARMSoft.FlexibleTreeView
Imports ARMSoft.FlexibleTreeView.Nodes

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    Private Sub frmMain_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim Dirty As Boolean
        ' myProject can be Nothing here, and AndAlso keeps IsDirty from being read in that case.
        Dirty = myProject IsNot Nothing AndAlso myProject.IsDirty

        ' Prompts when either the warning item is visible or the project is dirty. Otherwise, if a
        ' project is open, the else branch writes the current estimate total into it before
        ' closing.
        If SaveWarningToolStripMenuItem.Visible OrElse Dirty Then
            Select Case MsgBox("Do you want to save your changes?", MsgBoxStyle.Question Or MsgBoxStyle.YesNoCancel, "Save before Exit?")
                Case MsgBoxResult.Cancel
                    ' Setting Cancel keeps the form open. The position save below still runs,
                    ' but the worker is left running.
                    e.Cancel = True
                Case MsgBoxResult.No
                    ' Choosing No only resets the indicator without saving, so the close goes
                    ' ahead and unsaved changes are discarded.
                    SaveCompleteToolStripMenuItem.Visible = True
                    SaveWarningToolStripMenuItem.Visible = False
                Case MsgBoxResult.Yes
                    SaveAllData()

                    SaveCompleteToolStripMenuItem.Visible = True
                    SaveWarningToolStripMenuItem.Visible = False
            End Select
        ElseIf myProject IsNot Nothing Then
            ' The total is narrowed to Single for the project, and UpdateTotalValue then pushes it
            ' on; this runs only when there was nothing to save.
            myProject.TotalValue = CSng(TotalEstimatePlus)
            myProject.UpdateTotalValue()
        End If

        ' The calculator position is saved on every close attempt, including one the user
        ' cancelled.
        My.Settings.CalculatorPosition = pnlCalc.Location
        My.Settings.Save()
        Try
            ' The worker is asked to stop only when the close is really going ahead; any exception
            ' from the request is swallowed so closing continues.
            If Not e.Cancel AndAlso bgwUsageData.IsBusy Then bgwUsageData.CancelAsync()
        Catch
        End Try

    End Sub

    Private Sub picQuantifier_Click_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles picQuantifier.Click
        ' Recalculates the room first so the calculations dialog lists current values.
        myRoom.Calculate()
        Dim frmA As New frmRoomCalcs
        frmA.Room = myRoom
        frmA.ShowDialog()
        ' Only a single selected row is used, and the value comes from its second column. With no
        ' text selected it is appended: "2*" plus a chosen "120.00" gives "2*120.00"; with a
        ' selection, only the selected text is replaced.
        If frmA.lvwCalcs.SelectedItems.Count = 1 Then
            ' sender.name is resolved late-bound (Option Strict Off), and only the quantifier
            ' picture matches a case, so any other sender does nothing.
            Select Case sender.name
                Case "picQuantifier"
                    If txtQuantifier.SelectedText.Length > 0 Then
                        txtQuantifier.SelectedText = frmA.lvwCalcs.SelectedItems(0).SubItems(1).Text
                    Else
                        txtQuantifier.Text = txtQuantifier.Text & frmA.lvwCalcs.SelectedItems(0).SubItems(1).Text
                    End If
            End Select
        End If
        frmA.Dispose()
    End Sub

    Private Sub mnuBuilding_Opened(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuBuilding.Opened
        ' For property type 2 the unit entry and its separator are hidden and the wording always
        ' says Building. For other types the wording depends on tree depth: a level 0 node is a
        ' building, which can take units, and a deeper node is a unit. This branch needs a
        ' selected node.
        If myProject.PropertyType = 2 Then
            AddAUnitToolStripMenuItem.Visible = False
            ToolStripSeparator5.Visible = False
            RenameBuildingToolStripMenuItem.Text = "Rename this Building"
            DeleteBuildingToolStripMenuItem.Text = "Delete this Building"
            DuplicateThisBuildingToolStripMenuItem.Text = "Duplicate this Building"
        Else
            If ftvwProject.SelectedNode.Level = 0 Then
                AddAUnitToolStripMenuItem.Visible = True
                ToolStripSeparator5.Visible = True
                RenameBuildingToolStripMenuItem.Text = "Rename this Building"
                DeleteBuildingToolStripMenuItem.Text = "Delete this Building"
                DuplicateThisBuildingToolStripMenuItem.Text = "Duplicate this Building"
            Else
                AddAUnitToolStripMenuItem.Visible = False
                ToolStripSeparator5.Visible = False
                RenameBuildingToolStripMenuItem.Text = "Rename this Unit"
                DeleteBuildingToolStripMenuItem.Text = "Delete this Unit"
                DuplicateThisBuildingToolStripMenuItem.Text = "Duplicate this Unit"
            End If
        End If
    End Sub

    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Hides the second child control of the quantity up/down.
        QtyUpDown.Controls(1).Hide()
        SetMenus()
        SaveCompleteToolStripMenuItem.Visible = True
        SaveWarningToolStripMenuItem.Visible = False
        ' Any failure setting up the panel mover is ignored so the form still loads.
        Try
            Dim Move As New MoveControl(pnlCalc)
            Move.AllowMoving = True
        Catch
        End Try
    End Sub
    Private Sub SetMenus()
        MyIScopeCustomerNumberIDIsToolStripMenuItem.Text = "My iScope Customer Number (ID) is " & mySettings.CustomerNo

        SendTextMessageToTechSupportToolStripMenuItem.Visible = False
        AddUnitToolStripMenuItem.Visible = False
        ' An exception while reading the property type is swallowed, which leaves Add Unit hidden.
        Try
            If myProject.PropertyType = 3 Then
                AddUnitToolStripMenuItem.Visible = True
            End If
        Catch ex As Exception
        End Try

        ' The depreciation menu appears only when a depreciation model above zero is set in
        ' preferences.
        If myPreferences.DepreciationModel > 0 Then
            DepreciationToolStripMenuItem.Visible = True
        Else
            DepreciationToolStripMenuItem.Visible = False
        End If


        ' DateDiff gives today minus AllowRandomPricing in days, so a negative result means that
        ' date is still ahead. If it is tomorrow the result is -1 and both random-adjustment items
        ' show; on or after that day they are hidden.
        If DateDiff(DateInterval.Day, mySettings.AllowRandomPricing, Date.Today) < 0 Then
            ApplyARandomPriceAdjustmentToolStripMenuItem.Visible = True
            ApplyARandomQuantityAdjustmentToolStripMenuItem.Visible = True
        Else
            ApplyARandomPriceAdjustmentToolStripMenuItem.Visible = False
            ApplyARandomQuantityAdjustmentToolStripMenuItem.Visible = False
        End If

        PublishThisEstimateToolStripMenuItem.Visible = True
        ' Publication is checked only for an estimate with a serial number above zero.
        If myProject.SerialNo > 0 Then
            Dim WebLink As Date = EstimateIsPublished(myProject.SerialNo)
            ' Comparing a Date with Nothing compares it with the default Date value, which is the
            ' "not published" result here; any other date shows the delete and copy-link items.
            If WebLink = Nothing Then
                DeletePublishedCopyOfThisEstimatedeletesAllWebLinksToolStripMenuItem.Visible = False
                CopyPublishedWebLinkAddressToClipboardToolStripMenuItem.Visible = False
            Else
                DeletePublishedCopyOfThisEstimatedeletesAllWebLinksToolStripMenuItem.Visible = True
                CopyPublishedWebLinkAddressToClipboardToolStripMenuItem.Visible = True
            End If
        Else
            DeletePublishedCopyOfThisEstimatedeletesAllWebLinksToolStripMenuItem.Visible = False
            CopyPublishedWebLinkAddressToClipboardToolStripMenuItem.Visible = False
        End If


    End Sub

    Private Sub txtQuantifier_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtQuantifier.Validated
        ValidateQuantifier()
    End Sub
    ''' <summary>
    ''' Plain numbers are handled first; text that is not numeric skips straight to expansion and
    ''' calculation.
    ''' </summary>
    Private Sub ValidateQuantifier()
        Dim Qty As Single

        Try
            If IsNumeric(txtQuantifier.Text) Then
                ' Numeric text containing a comma is rewritten through ToDecimal with the "0.00"
                ' format, which has no group separator.
                If txtQuantifier.Text.Contains(",") Then txtQuantifier.Text = Format(ToDecimal(txtQuantifier.Text), "0.00")
                If CSng(txtQuantifier.Text) > 0 Then
                    ' A positive number is also pushed into the up/down; if that assignment
                    ' throws, the catch swallows it and processing continues below.
                    QtyUpDown.Value = CDec(txtQuantifier.Text)
                Else
                    ' Zero or a negative number clears the box, zeroes the quantity and both
                    ' costs, and exits.
                    txtQuantifier.Text = ""
                    txtQty.Text = Format(0, "0.00")
                    txtMaterialCost.Text = Format(0, "0.00")
                    txtLaborCost.Text = Format(0, "0.00")
                    Exit Sub
                End If
            End If
        Catch
        End Try
        ' The background is reset to white once the text is accepted for calculation.
        txtQuantifier.BackColor = Color.White
        Dim Quantifier As String = Trim(txtQuantifier.Text)
        ' Random-number markers are replaced first. The loop has an empty body and repeats while
        ' ReplaceQCode returns True, so it ends only through changes the call itself makes.
        Quantifier = ReplaceRandomNumber(Quantifier, myTask)
        Do While ReplaceQCode(myRoom, Quantifier, 0, txtQuantifier.Text)
        Loop
        ' The expression is upper-cased before CalculateQty evaluates it against the room.
        Qty = CalculateQty(UCase(Quantifier), myRoom, True)
        txtQty.Text = Format(Qty, "0.00")
        Try
            ' Each cost is quantity times its per-unit rate, for example 12.50 × 3.20 = 40.00. If
            ' a rate is not numeric, the exception is swallowed and that cost box keeps its old
            ' text.
            txtMaterialCost.Text = Format(CSng(txtQty.Text) * CSng(txtMaterialCostPer.Text), "0.00")
        Catch
        End Try
        Try
            txtLaborCost.Text = Format(CSng(txtQty.Text) * CSng(txtLaborCostPer.Text), "0.00")
        Catch
        End Try
    End Sub
    Private Sub ExitToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem1.Click
        Me.Close()
    End Sub
    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        Dim frmA As New frmAbout
        frmA.ShowDialog()
    End Sub

    Private Sub GlobalPreferencesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GlobalPreferencesToolStripMenuItem.Click
        Dim frmPref As New frmPreferences
        frmPref.ShowDialog()
        frmPref.Dispose()
        ' After preferences close, the screen is refreshed in this order: menus, combos, totals,
        ' reselecting the room, then control sizes.
        SetMenus()
        LoadCombos()
        UpdateTotals()
        FocusMyRoom()
        SizeControls()

    End Sub
    ''' <summary>
    ''' Walks three tree levels: top nodes, their children, then their grandchildren. It selects the
    ''' first node whose Tag equals myRoom.NodeTag and leaves at once, so the quick-key step below
    ''' runs only when no node matched or the walk threw.
    ''' </summary>
    Private Sub FocusMyRoom()
        If myRoom Is Nothing Then Exit Sub
        Try
            For Each ftvNode As Node In ftvwProject.Nodes
                For Each Building As Node In ftvNode.Nodes
                    If Building.Tag = myRoom.NodeTag Then
                        ftvwProject.SelectedNode = Building
                        Exit Sub
                    End If
                    For Each Room As Node In Building.Nodes
                        If Room.Tag = myRoom.NodeTag Then
                            ftvwProject.SelectedNode = Room
                            Exit Sub
                        End If

                    Next
                Next
            Next
        Catch ex As Exception
        End Try

        ' QuickKeyButtonRooms is "name|category" pairs joined by "~". Every pair whose name equals
        ' the room's name sets the category, so the last match wins:
        ' "Kitchen|Cabinets~Bath|Plumbing" with room Bath selects "Plumbing".
        Dim quickKeyRooms() As String = Split(myPreferences.QuickKeyButtonRooms, "~")
        For i As Integer = 0 To UBound(quickKeyRooms)
            Dim thisRoom() As String = Split(quickKeyRooms(i), "|")
            If thisRoom(0) = myRoom.Name Then
                cboMacroHotKeysCategory.SelectedItem = thisRoom(1)
            End If
        Next
    End Sub

    Private Sub SaveToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveToolStripMenuItem.Click
        SaveAllData()
        SaveCompleteToolStripMenuItem.Visible = True
        SaveWarningToolStripMenuItem.Visible = False
    End Sub


    Private Sub EditEstimateDetailsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditEstimateDetailsToolStripMenuItem.Click
        ' Asks once for each dirty room in every building. Yes saves everything and carries on, No
        ' keeps going without saving, and Cancel leaves before the property editor opens.
        For Each aBuilding As clsBuilding In myProject.Buildings
            For Each aRoom As clsRoom In aBuilding.Rooms
                If aRoom.IsDirty Then
                    Select Case MsgBox("Do you want to save your changes before editing property details? If you choose NO then any changes will be lost", MsgBoxStyle.YesNoCancel Or MsgBoxStyle.Question, "Save Data?")
                        Case MsgBoxResult.Yes
                            SaveAllData()
                            SaveCompleteToolStripMenuItem.Visible = True
                            SaveWarningToolStripMenuItem.Visible = False
                        Case MsgBoxResult.No
                        Case Else
                            Exit Sub
                    End Select
                End If
            Next
        Next
        EditProperty()
        ' After editing, the project is reloaded and the tree rebuilt so the new details show.
        myProject.Load(True, False)
        BuildTreeView()
    End Sub

    Private Sub SaveCompleteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveCompleteToolStripMenuItem.Click
        ' Same as the warning item's handler: save, refresh totals, then reset the indicator.
        SaveAllData()
        UpdateTotals()
        SaveCompleteToolStripMenuItem.Visible = True
        SaveWarningToolStripMenuItem.Visible = False
    End Sub

    Private Sub SaveWarningToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveWarningToolStripMenuItem.Click
        SaveAllData()
        UpdateTotals()
        SaveCompleteToolStripMenuItem.Visible = True
        SaveWarningToolStripMenuItem.Visible = False
    End Sub

    Private Sub SaveAndExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveAndExitToolStripMenuItem.Click
        ' Saves and resets the indicator before exiting through the Exit item. FormClosing then
        ' finds the warning hidden and prompts only if the project still reports dirty.
        SaveAllData()
        SaveCompleteToolStripMenuItem.Visible = True
        SaveWarningToolStripMenuItem.Visible = False
        ExitToolStripMenuItem1.PerformClick()
    End Sub

    Private Sub EmailThisEstimateToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EmailThisEstimateToolStripMenuItem.Click
        Dim frmA As New frmEmail
        frmA.ShowDialog()
    End Sub

    Private Sub ImportCraftsmanPriceListToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImportCraftsmanPriceListToolStripMenuItem.Click
        Dim frmE As New frmImportCraftsman
        frmE.ShowDialog()
    End Sub

    Private Sub DepreciationToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DepreciationToolStripMenuItem.Click
        Dim frmA As New frmDepreciation
        frmA.ShowDialog()
    End Sub

    Private Sub EditIndividualItemsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditIndividualItemsToolStripMenuItem.Click
        Dim frm As New frmManagePriceList
        frm.ShowDialog()


    End Sub


    Private Sub RegisterThisSoftwareToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UpdateTrialToolStripMenuItem.Click
        Dim frm As New frmActivate
        frm.ShowDialog()
    End Sub

    Private Sub RegisterIScopeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RegisterIScopeToolStripMenuItem.Click
        Dim frmA As New frmRegister
        frmA.ShowDialog()
    End Sub

    Private Sub SuggestionBoxToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SuggestionBoxToolStripMenuItem.Click
        Dim frmA As New frmSuggestion
        frmA.ShowDialog()
    End Sub

    Private Sub VideoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VideoToolStripMenuItem.Click

    End Sub
    ''' <summary>
    ''' Adds one drop-down entry per video, all sharing LaunchVideo. The video ID goes into the Tag
    ''' of the entry just added, which is the last one in the list.
    ''' </summary>
    Private Sub VideoMenu()
        For Each aVideo As clsVideo In colVideos
            VideoToolStripMenuItem.DropDownItems.Add(aVideo.ID & " - " & aVideo.Title, VideoToolStripMenuItem.Image, AddressOf LaunchVideo)
            VideoToolStripMenuItem.DropDownItems(VideoToolStripMenuItem.DropDownItems.Count - 1).Tag = aVideo.ID
        Next
    End Sub
    Private Sub LaunchVideo(ByVal sender As Object, ByVal e As System.EventArgs)
        For Each aVideo As clsVideo In colVideos
            ' Matches the clicked entry's Tag against each video ID (late-bound) and opens a modal
            ' player for each match, disposing it afterwards.
            If aVideo.ID = sender.tag Then
                Dim FrmV As New frmVideo
                FrmV.lblVideo.Text = aVideo.ID & " - " & aVideo.Title
                FrmV.ShowDialog()
                FrmV.Dispose()
            End If
        Next
    End Sub

    Private Sub ManageMacrosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ManageMacrosToolStripMenuItem.Click
    End Sub

    Private Sub AddPicturesToThisEstimateToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddPicturesToThisEstimateToolStripMenuItem.Click
        Dim FrmP As New frmPictures
        FrmP.ShowDialog()
    End Sub

    Private Sub AddUnitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddUnitToolStripMenuItem.Click
        NewUnit()
    End Sub

    Private Sub FactoringToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FactoringToolStripMenuItem.Click
        Dim FrmF As New frmFactoring
        FrmF.ShowDialog()
        ' The tree is rebuilt after factoring, because the dialog may have changed what it shows.
        BuildTreeView()
    End Sub

    Private Sub DuplicateThisRoomToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DuplicateThisRoomToolStripMenuItem.Click
        Dim FrmD As New frmDuplicateRoom
        FrmD.ShowDialog()
        BuildTreeView()
    End Sub

    Private Sub mnuRoom_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles mnuRoom.Opening
        ' Copying all tasks is enabled only when the current room has tasks.
        If myRoom.colTasks.Count = 0 Then
            CopyAllTasksFromThisRoomIntoOtherRoomsToolStripMenuItem.Enabled = False
        Else
            CopyAllTasksFromThisRoomIntoOtherRoomsToolStripMenuItem.Enabled = True
        End If
        ' With several nodes selected, the rooms may differ, so both Show and Hide are offered.
        ' With one room, only the choice that would change its current setting is enabled.
        If ftvwProject.SelectedNodesCount > 1 Then
            ShowMeasurementsInTheReportToolStripMenuItem.Enabled = True
            HideMeasurementsInTheReportToolStripMenuItem.Enabled = True
        Else
            If myRoom.ShowMeasurementsInReport = True Then
                ShowMeasurementsInTheReportToolStripMenuItem.Enabled = False
                HideMeasurementsInTheReportToolStripMenuItem.Enabled = True
            Else
                ShowMeasurementsInTheReportToolStripMenuItem.Enabled = True
                HideMeasurementsInTheReportToolStripMenuItem.Enabled = False
            End If
        End If
    End Sub

    Private Sub DuplicateThisBuildingToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DuplicateThisBuildingToolStripMenuItem.Click
        Dim FrmD As New frmDuplicateBuilding
        FrmD.ShowDialog()
        BuildTreeView()
    End Sub

    Private Sub chkSelectAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSelectAll.CheckedChanged
        ' Checking selects every task. Unchecking clears the selection only when every item is
        ' selected, so a partial manual selection survives.
        If chkSelectAll.Checked Then ' select all tasks
            For Each i As ListViewItem In lvwTasks.Items
                i.Selected = chkSelectAll.Checked
            Next
        Else 'deselect all
            If lvwTasks.Items.Count = lvwTasks.SelectedItems.Count Then
                For Each i As ListViewItem In lvwTasks.Items
                    i.Selected = chkSelectAll.Checked
                Next
            End If
        End If
        lvwTasks.Focus()
    End Sub

    Private Sub txtMaterialCostPer_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMaterialCostPer.TextChanged

    End Sub

    Private Sub txtDef_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDef.KeyPress
        ' Character code 1 is what Ctrl+A produces. The text is selected in full and the key
        ' marked handled so the box does no more with it.
        If e.KeyChar = Convert.ToChar(1) Then
            CType(sender, TextBox).SelectAll()
            e.Handled = True
        End If
    End Sub
    Private Sub txtDef_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDef.TextChanged
        ' Any non-blank definition fills an empty section and code with MISC and relabels the
        ' button to search. A blank definition clears both boxes and relabels it to show the list.
        If Trim(txtDef.Text).Length > 0 Then
            btnSearchPriceList.Text = "Search Price List"
            If txtSection.Text = "" Then txtSection.Text = "MISC"
            If txtCode.Text = "" Then txtCode.Text = "MISC"
        Else
            btnSearchPriceList.Text = "Show Price List"
            txtSection.Text = ""
            txtCode.Text = ""
        End If
    End Sub

    Private Sub txtNotes_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNotes.KeyPress
        If e.KeyChar = Convert.ToChar(1) Then
            CType(sender, TextBox).SelectAll()
            e.Handled = True
        End If
    End Sub

    Private Sub txtNotes_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNotes.TextChanged

    End Sub

    Private Sub AddMISCItemToThePriceListToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddMISCItemToThePriceListToolStripMenuItem.Click

        ' Needs exactly one selected task. Its fields are read by sub-item key, and if a unit cost
        ' is not numeric, CSng throws and the catch means no dialog opens.
        If lvwTasks.SelectedItems.Count <> 1 Then Exit Sub
        Try
            AddMISCToPriceList(lvwTasks.SelectedItems(0).SubItems("Sec").Text, _
                                lvwTasks.SelectedItems(0).SubItems("Desc").Text, _
                                lvwTasks.SelectedItems(0).SubItems("UOM").Text, _
                                lvwTasks.SelectedItems(0).SubItems("Pr").Text, _
                                lvwTasks.SelectedItems(0).SubItems("Quant").Text, _
                               CSng(lvwTasks.SelectedItems(0).SubItems("MatUnit").Text), _
                                CSng(lvwTasks.SelectedItems(0).SubItems("LabUnit").Text))
        Catch
        End Try
    End Sub
    ''' <summary>
    ''' Prefills a new-code dialog from one task's values and shows it modally; the result only
    ''' decides when the dialog is disposed, and both paths dispose it.
    ''' </summary>
    Private Sub AddMISCToPriceList(ByVal Section As String, ByVal Description As String, ByVal UOM As String, ByVal Process As String, ByVal Quantifier As String, ByVal MaterialCost As Single, ByVal LaborCost As Single)
        Dim AddForm As New frmAddCode
        AddForm.Add = True
        AddForm.CombineCode = ""
        ' The section text is set before PopulateSections runs, and the suggested code is also
        ' kept in the code box's Tag.
        AddForm.cboSection.Text = Section
        AddForm.PopulateSections()
        AddForm.PopulatePriceListCombo()
        AddForm.cboPriceList.Enabled = True
        AddForm.txtCode.Text = SuggestACode()
        AddForm.txtCode.Tag = AddForm.txtCode.Text
        AddForm.txtCode.Enabled = True
        Try
            ' SubSections is split on "|" into three sub-section names. If there are fewer than
            ' three parts, an index error stops the assignments, so boxes already set keep their
            ' values and the rest stay as they were.
            Dim Subsected() As String = Split(SubSections(AddForm.txtCode.Text), "|")
            AddForm.cboSub1.Text = Subsected(0)
            AddForm.cboSub2.Text = Subsected(1)
            AddForm.cboSub3.Text = Subsected(2)
        Catch
        End Try
        Try
            AddForm.txtDefinition.Text = Description
            AddForm.PopulateSubSection1()
            ' The unit and process codes are turned into their descriptions by a first-match
            ' search in colUnits and colActions; a code with no match leaves that field unset.
            For Each aUnit As clsUOM In colUnits
                If aUnit.Code = UOM Then
                    AddForm.Measure = aUnit.Description
                    Exit For
                End If
            Next
            For Each anAction As clsProcess In colActions
                If anAction.Code = Process Then
                    AddForm.Process = anAction.Description
                    Exit For
                End If
            Next
            AddForm.Quantifier = Quantifier
        Catch
        End Try
        AddForm.dgvCosts.Rows.Add()
        AddForm.dgvCosts.Rows(0).Cells(0).Value = ""
        ' Costs are formatted with the "c" currency format of the current culture, and the row is
        ' tagged with the new code.
        AddForm.dgvCosts.Rows(0).Cells(1).Value = Format(MaterialCost, "c")
        AddForm.dgvCosts.Rows(0).Cells(2).Value = Format(LaborCost, "c")
        AddForm.dgvCosts.Rows(0).Tag = AddForm.txtCode.Text
        If AddForm.ShowDialog = Windows.Forms.DialogResult.Cancel Then
            AddForm.Dispose()
            Exit Sub
        End If
        AddForm.Dispose()

    End Sub

    Private Sub CopyAllTasksFromThisRoomIntoOtherRoomsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyAllTasksFromThisRoomIntoOtherRoomsToolStripMenuItem.Click
        ' Every task is selected so BuildSelectedTasksCollection picks them all up. They are
        ' deselected after the copy dialog closes, then totals are refreshed because other rooms
        ' may have changed.
        For Each aTask As ListViewItem In lvwTasks.Items
            aTask.Selected = True
        Next
        BuildSelectedTasksCollection()
        Dim FrmCP As New frmCopyTasks
        FrmCP.ShowDialog()
        For Each aTask As ListViewItem In lvwTasks.Items
            aTask.Selected = False
        Next
        UpdateTotals()

    End Sub

    Private Sub btnQCode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnQCode.Click
        Dim aBuilding As clsBuilding
        Dim aRoom As clsRoom
        ' A section and a code are both required; Or evaluates both lengths, which does no harm
        ' here.
        If txtSection.TextLength = 0 Or txtCode.TextLength = 0 Then Exit Sub

        Dim NewQCode As New frmQCode
        NewQCode.iScopeCode = txtCode.Text
        ' The dialog starts with the current code wrapped in square brackets as its Q-code text.
        NewQCode.txtQCode.Text = "[" & txtCode.Text & "]"
        NewQCode.lblCode.Text = "iScope Code : " & txtCode.Text
        NewQCode.lblDefinintion.Text = txtDef.Text
        NewQCode.lblUOM.Text = "Unit of Measure : " & ExtractCode(cboMeasure.Text)

        NewQCode.ShowDialog()
        ' If the dialog deleted any codes, every room in every building is recalculated before the
        ' task list is redrawn.
        If NewQCode.CodesDeleted Then
            For Each aBuilding In myProject.Buildings
                For Each aRoom In aBuilding.Rooms
                    aRoom.Calculate()
                Next
            Next
        End If
        NewQCode.Dispose()
        DisplayTasks()

    End Sub

    Private Sub ftvwProject_ColumnSortOrderChanged(pTreeview As ARMSoft.FlexibleTreeView.FlexibleTreeView, pArgs As ARMSoft.FlexibleTreeView.ColumnSortOrderChangedEventArgs) Handles ftvwProject.ColumnSortOrderChanged

    End Sub

    Private Sub ftvwProject_DragDrop(sender As Object, e As DragEventArgs) Handles ftvwProject.DragDrop
        ' The new node order is saved after each drop onto the project tree.
        SaveTreeViewSequence()
    End Sub
End Class
