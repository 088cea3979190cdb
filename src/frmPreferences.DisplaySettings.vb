' Fills the preferences form from the shared myPreferences and mySettings objects and from the
' Users and Measures tables, and writes some edits back as the user makes them. DisplayPreferences
' copies each stored value into its control, loads user IDs and units of measure over OleDb, and
' rebuilds lists from pipe-separated strings. The General and Rooms handlers either push a single
' control value straight into myPreferences or, for door and window sizes, pass the typed text
' through clsOpening and show its results. Door list edits stay in the list box and are not
' written to myPreferences here.
Imports System.Data.OleDb

Partial Public Class frmPreferences
    Inherits System.Windows.Forms.Form

    Private Sub DisplayPreferences()
        ' show user Preferences
        Dim strSQL As String
        Dim myCmd As OleDbCommand

        ' Runs before any control is filled, so every myPreferences value read below is read after
        ' this call.
        LoadPreferences()

        txtNewProjectBuilding.Text = myPreferences.NewProjectBuildingName
        ' A non-empty building name only ever checks the box; nothing here clears it when the name
        ' is empty.
        If txtNewProjectBuilding.TextLength > 0 Then chkAutoBuilding.Checked = True
        chkOfferCopy.Checked = myPreferences.NewProjectOfferCopy
        chkShowCopyRooms.Checked = myPreferences.CopyRoomShowOption
        chkOpenings.Checked = myPreferences.CopyRoomIncludeOpenings
        chkTasks.Checked = myPreferences.CopyRoomIncludeTasks
        chkSearchShowDuplicates.Checked = myPreferences.SearchShowDuplicates
        txtUsagePercent.Value = myPreferences.UsagePercent
        txtRecentDays.Value = myPreferences.RecentDays
        txtDisplayLimit.Value = myPreferences.MaxDisplayCodes
        chkConvertEstimateToCustomer.Checked = myPreferences.ConvertEstimateNameToCustomerName

        ' In trial mode the cloud backup box is disabled and forced off whatever CloudBackup
        ' holds; otherwise it is checked only when CloudBackup equals 1.
        If mySettings.TrialMode Then
            chkAutoBackup.Enabled = False
            chkAutoBackup.Checked = False
        Else
            chkAutoBackup.Checked = False
            If myPreferences.CloudBackup = 1 Then chkAutoBackup.Checked = True
        End If
        nBackup.Value = myPreferences.AutoBackup
        ' The backup box mirrors the interval: 0 leaves it unchecked, and any other value checks
        ' it.
        If nBackup.Value = 0 Then chkBackup.Checked = False Else chkBackup.Checked = True

        txtHeight.Text = myPreferences.RoomHeightDefault
        chkSubRoomHeight.Checked = myPreferences.ApplyRoomHeightToOffsets
        ' The control shows the reciprocal of the stored rate, for example 0.25 per linear foot
        ' displays as 4. The > 0 guard skips the division when the rate is zero, which leaves the
        ' control's current value in place.
        If myPreferences.SPOCPerLinearFoot > 0 Then nSPOC.Value = 1 / myPreferences.SPOCPerLinearFoot

        lstRooms.Items.Clear()
        For Each r As String In colRoomsWithNoMeasurements
            lstRooms.Items.Add(r)
        Next

        ' Only 2 selects the two-tier option; every other stored value falls back to three tiers.
        If myPreferences.DefaultPropertyType = 2 Then rdo2Tier.Checked = True Else rdo3Tier.Checked = True

        Select Case myPreferences.iScopeLogon
            Case 0 : rdoNoLogon.Checked = True
            Case 1 : rdoLogonUserName.Checked = True
            Case 2 : rdoFullLogon.Checked = True
        End Select

        ' Users
        lvwUsers.Items.Clear()
        Using myConn As New OleDbConnection(ConnectionString)
            Try 'to open database connection
                myConn.Open()

            Catch ex As Exception
                ' A failed connection ends the whole method here, so the door, window, measure,
                ' email, financial, report and column controls below are left unfilled.
                MsgBox("Unable to open database" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Database Error")
                Exit Sub
            End Try
            Try
                strSQL = "SELECT UserID FROM Users ORDER BY UserID"
                myCmd = New OleDbCommand(strSQL, myConn)
                Dim myReader As OleDbDataReader = myCmd.ExecuteReader(CommandBehavior.Default)
                While myReader.Read
                    ' Null user IDs are skipped rather than added as empty rows.
                    If IsDBNull(myReader.Item(0)) = False Then
                        lvwUsers.Items.Add(myReader.Item(0))
                    End If
                End While
                myReader.Close()
                myReader = Nothing
            Catch ex As Exception
                MsgBox("Error in DisplayUsers" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Database Error")
                Exit Sub
            End Try
        End Using
        Dim i As Integer

        lstDoors.Items.Clear()
        ' Door sizes are stored as one pipe-separated string; blank or whitespace-only pieces,
        ' such as the one after a trailing pipe, are not listed.
        Dim doorValues() As String = Split(myPreferences.StandardDoors, "|")
        For i = 0 To UBound(doorValues)
            If Trim(doorValues(i)).Length > 0 Then lstDoors.Items.Add(doorValues(i))
        Next

        lstWindows.Items.Clear()
        Dim windowValues() As String = Split(myPreferences.StandardWindows, "|")
        For i = 0 To UBound(windowValues)
            If Trim(windowValues(i)).Length > 0 Then lstWindows.Items.Add(windowValues(i))
        Next

        lstOther.Items.Clear()
        Dim otherValues() As String = Split(myPreferences.StandardOpenings, "|")
        For i = 0 To UBound(otherValues)
            If Trim(otherValues(i)).Length > 0 Then lstOther.Items.Add(otherValues(i))
        Next
        cboCompanyInfo.SelectedItem = myPreferences.NewProjectCompanyInfo
        cboOpeningStatement.SelectedItem = myPreferences.NewProjectOpeningStatement
        cboBillTo.SelectedItem = myPreferences.NewProjectBillTo

        ' Measures
        Dim myUOM As Integer
        lstUOM.Items.Clear()
        Using myUOMConn As New OleDbConnection(ConnectionString)
            Try 'to open database connection
                myUOMConn.Open()
            Catch ex As Exception
                ' Unlike the Users block, a failed Measures connection exits without a message,
                ' again skipping everything below.
                Exit Sub
            End Try
            Try
                strSQL = "SELECT * FROM Measures ORDER BY Code"
                myCmd = New OleDbCommand(strSQL, myUOMConn)
                Dim myReader As OleDbDataReader = myCmd.ExecuteReader(CommandBehavior.Default)
                While myReader.Read
                    ' Each entry is built as "[Code] Description" so that the saved codes below
                    ' can be matched by searching for the bracketed code.
                    lstUOM.Items.Add("[" & myReader.Item("Code") & "] " & myReader.Item("Description"))
                End While
                myReader.Close()
                myReader = Nothing
            Catch ex As Exception
                MsgBox("Error in LoadMeasures" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Database Error")
                Exit Sub
            End Try
        End Using
        ' Clears every check before applying the saved list, so only codes present in UOMList end
        ' up checked.
        For myUOM = 0 To lstUOM.Items.Count - 1
            lstUOM.SetItemChecked(myUOM, False)
        Next
        'check saved values
        Dim uomValues() As String = Split(myPreferences.UOMList, "|")
        Dim i1 As Integer = 0
        ' For each saved code, upper-cased, the inner loop walks the list keeping i1 as the
        ' current index and checks the first item containing "[CODE]". For example, a saved "sf"
        ' matches "[SF] Square Feet", and Exit For stops the scan at that item. A code with no
        ' match checks nothing.
        For i = 0 To UBound(uomValues)
            i1 = 0
            For Each x As String In lstUOM.Items
                Try
                    If x.Contains("[" & UCase(uomValues(i)) & "]") Then
                        lstUOM.SetItemChecked(i1, True)
                        Exit For
                    End If
                    i1 += 1
                Catch ex As Exception
                End Try
            Next
        Next

        cboMacroGroups.Items.Clear()
        ' "None" is always the first choice, ahead of the group names from colMacroGroups.
        cboMacroGroups.Items.Add("None")
        For Each aGrp As clsMacroGroup In colMacroGroups
            cboMacroGroups.Items.Add(aGrp.Name)
        Next
        cboMacroGroups.SelectedItem = myPreferences.DefaultMacroGroup

        ' Only 5 selects five buttons; any other stored value selects ten.
        If myPreferences.NumberOfQuickKeyButtons = 5 Then rdo5.Checked = True Else rdo10.Checked = True

        ' Email
        txtSMTPHost.Text = myPreferences.EmailSMTPHost
        nSMTPPort.Value = myPreferences.EmailSMTPPort
        chkSSL.Checked = myPreferences.EmailSSL
        txtSMTPEmailAddress.Text = myPreferences.EmailSMTPUserID
        txtSMTPEmailPassword.Text = myPreferences.EmailSMTPPassword
        txtEmail1.Text = myPreferences.Email1
        txtEmail2.Text = myPreferences.Email2
        txtEmail3.Text = myPreferences.Email3
        If myPreferences.EmailUseWebMail = True Then rdoWeb.Checked = True Else rdoClient.Checked = True
        chkUseiScopeAccount.Checked = myPreferences.EmailUseiScopeAccount

        ' Financial
        txtOverhead.Value = myPreferences.DefaultOverhead
        txtProfit.Value = myPreferences.DefaultProfit
        chkCumulative.Checked = myPreferences.DefaultCumulative
        chkSalesTaxPlus.Checked = myPreferences.DefaultSalesTaxPlus
        txtSalesTax.Text = myPreferences.DefaultSalesTax
        chkDepOverheadProfit.Checked = myPreferences.DepreciateOverheadProfit
        cboPriceList.SelectedItem = myPreferences.DefaultPriceList
        Select Case myPreferences.DepreciationModel
            ' Model 0 unchecks the overhead-and-profit box even though the line above may have
            ' checked it, so this Select must run after that assignment.
            Case 0 : rdoDepNone.Checked = True : chkDepOverheadProfit.Checked = False
            Case 1 : rdoDepMaterialOnly.Checked = True
            Case 2 : rdoDepBoth.Checked = True
        End Select
        chkSalesTaxApplyBoth.Checked = myPreferences.DefaultSalesTaxApplyBoth
        ' DateDiff is negative only while today is earlier than AllowRandomPricing, so the random
        ' pricing group is shown only before that date.
        If DateDiff(DateInterval.Day, mySettings.AllowRandomPricing, System.DateTime.Today) < 0 Then
            grpRandomPricing.Visible = True
        Else
            grpRandomPricing.Visible = False
        End If
        nRandomMaterialMin.Value = myPreferences.RandomMaterialsMin
        nRandomMaterialMax.Value = myPreferences.RandomMaterialsMax
        nRandomLaborMin.Value = myPreferences.RandomLaborMin
        nRandomLaborMax.Value = myPreferences.RandomLaborMax
        nRandomQtyMin.Value = myPreferences.RandomQtyMin
        nRandomQtyMax.Value = myPreferences.RandomQtyMax
        Select Case myPreferences.RandomCostOption
            Case 0 : rdoRandomMaterial.Checked = True
            Case 1 : rdoRandomLabor.Checked = True
            Case 2 : rdoRandomBoth.Checked = True
        End Select

        ' Reports
        chkSingleCost.Checked = Not myPreferences.ReportsShowSingleCost
        chkReportShowCosts.Checked = myPreferences.ReportsShowCosts
        chkSectionSummary.Checked = myPreferences.ReportsShowSectionSummary
        chkCodeSummary.Checked = myPreferences.ReportsShowCodeSummary
        chkPrintLineNumbers.Checked = myPreferences.ReportsShowLineNumbers
        chkMeasurements.Checked = myPreferences.ReportsShowRoomDimensions
        ' The stored value is used as a list index, so it must lie within the combo box's item
        ' range.
        cboPicturesPerPage.SelectedIndex = myPreferences.ReportsPicturesPerPage
        txtPDFFolder.Text = myPreferences.PDFSaveFolder

        ' Pictures
        rdoShrink.Checked = IIf(myPreferences.AutoShrinkPicturesKB > 0, True, False)
        ' When shrinking is off (0), the slider still gets 50 so it has a usable starting value if
        ' the user turns shrinking on.
        tbarShrink.Value = IIf(myPreferences.AutoShrinkPicturesKB > 0, myPreferences.AutoShrinkPicturesKB, 50)
        lblShrink.Text = "Shrink files to less than " & tbarShrink.Value & " KB"
        If myPreferences.AutoShrinkPicturesKB = 0 Then rdoNoShrink.Checked = True Else rdoShrink.Checked = True

        ' Show Columns
        lstColumns.Items.Clear()
        ' Each column is listed as checked when its width in colTaskWidths is greater than zero,
        ' so a zero width means hidden.
        lstColumns.Items.Add("Sec", colTaskWidths("Sec") > 0)
        lstColumns.Items.Add("Code", colTaskWidths("Code") > 0)
        lstColumns.Items.Add("Pr", colTaskWidths("Pr") > 0)
        lstColumns.Items.Add("Quant", colTaskWidths("Quant") > 0)
        lstColumns.Items.Add("Qty", colTaskWidths("Qty") > 0)
        lstColumns.Items.Add("UOM", colTaskWidths("UOM") > 0)
        lstColumns.Items.Add("Desc", colTaskWidths("Desc") > 0)
        lstColumns.Items.Add("MatUnit", colTaskWidths("MatUnit") > 0)
        lstColumns.Items.Add("LabUnit", colTaskWidths("LabUnit") > 0)
        lstColumns.Items.Add("MatRCV", colTaskWidths("MatRCV") > 0)
        lstColumns.Items.Add("LabRCV", colTaskWidths("LabRCV") > 0)
        lstColumns.Items.Add("TotRCV", colTaskWidths("TotRCV") > 0)
        lstColumns.Items.Add("Notes", colTaskWidths("Notes") > 0)
        lstColumns.Items.Add("Dp", colTaskWidths("Dp") > 0)
        lstColumns.Items.Add("MatACV", colTaskWidths("MatACV") > 0)
        lstColumns.Items.Add("LabACV", colTaskWidths("LabACV") > 0)
        lstColumns.Items.Add("TotACV", colTaskWidths("TotACV") > 0)

        ' A ShareStats of 1 reads as sharing OFF; any other value reads as ON.
        lblSharingStatus.Text = "Data Sharing is " & IIf(myPreferences.ShareStats = 1, "OFF", "ON")

        lstCustomerNameLabels.Items.Clear()
        Dim myArray() As String = Split(myPreferences.CustomerNameOptions, "|")
        For i = 0 To UBound(myArray)
            ' Unlike the opening lists, blank pieces here are added as empty rows.
            lstCustomerNameLabels.Items.Add(myArray(i))
        Next
    End Sub

    Private Sub btnReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReset.Click
        Dim response As MsgBoxResult
        ' Or-ing OkCancel (1) with AbortRetryIgnore (2) gives style value 3, the Yes/No/Cancel
        ' button set. That is why the result is compared with Yes, and statistics are reset only
        ' on Yes.
        response = MsgBox("Reset all code statistics to zero ?", Microsoft.VisualBasic.MsgBoxStyle.OkCancel Or Microsoft.VisualBasic.MsgBoxStyle.AbortRetryIgnore Or Microsoft.VisualBasic.MsgBoxStyle.Question, "Reset Statistics")
        If response = MsgBoxResult.Yes Then
            ResetStats()
        End If
    End Sub

#Region "General Tab"
    Private Sub txtUsagePercent_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtUsagePercent.ValueChanged
        ' Each value change is written to myPreferences at once. Filling the control in
        ' DisplayPreferences raises this too and stores the value just read.
        myPreferences.UsagePercent = txtUsagePercent.Value
    End Sub

    Private Sub txtRecentDays_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRecentDays.ValueChanged
        myPreferences.RecentDays = txtRecentDays.Value
    End Sub
#End Region

#Region "Rooms Tab"
    ' Height
    Private Sub txtHeight_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtHeight.TextChanged
        ' Text that fails ValidChars is left in the box as typed and nothing is stored.
        If ValidChars(txtHeight.Text) = False Then Exit Sub

        ' Empty text keeps the previous default, and the next line puts that value back into the
        ' box.
        If Len(txtHeight.Text) > 0 Then
            myPreferences.RoomHeightDefault = txtHeight.Text
        End If
        ' Writing the stored value back shows the form the property holds. If it differs from what
        ' was typed, the assignment raises TextChanged once more, and that pass stops once the
        ' text matches.
        txtHeight.Text = myPreferences.RoomHeightDefault
    End Sub

    ' Doors
    Private Sub txtDoorLength_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDoorLength.TextChanged, txtDoorHeight.TextChanged
        ' Both boxes share this handler, and both must pass ValidChars before any calculation.
        If ValidChars(txtDoorLength.Text) = False Then Exit Sub
        If ValidChars(txtDoorHeight.Text) = False Then Exit Sub

        ' A fresh clsOpening gets only the non-empty sides; Calculate then supplies the values
        ' written back to both boxes and the two labels.
        Dim calc As New clsOpening
        If Len(txtDoorLength.Text) > 0 Then
            calc.eWidth = txtDoorLength.Text
        End If
        If Len(txtDoorHeight.Text) > 0 Then
            calc.eHeight = txtDoorHeight.Text
        End If
        calc.Calculate()
        ' Writing back can raise TextChanged again for either box; that pass repeats the
        ' calculation on the new text.
        txtDoorLength.Text = calc.eWidth
        txtDoorHeight.Text = calc.eHeight
        lblDoorLength.Text = calc.impWidth
        lblDoorHeight.Text = calc.impHeight
    End Sub

    Private Sub btnAddDoor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddDoor.Click
        If ValidChars(txtDoorLength.Text) = False Then Exit Sub
        If ValidChars(txtDoorHeight.Text) = False Then Exit Sub

        ' Sizes are stored as "width x height", and an identical string already in the list is not
        ' added twice.
        If lstDoors.Items.Contains(txtDoorLength.Text & " x " & txtDoorHeight.Text) = False Then
            lstDoors.Items.Add(txtDoorLength.Text & " x " & txtDoorHeight.Text)
        End If
    End Sub

    Private Sub btnDoorDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDoorDelete.Click
        ' The selected items are copied first because removing from Items while enumerating
        ' SelectedItems would change the collection being enumerated.
        Dim col As New Collection
        For Each s As String In lstDoors.SelectedItems
            col.Add(s)
        Next
        For Each s As String In col
            lstDoors.Items.Remove(s)
        Next
    End Sub

    ' Windows
    Private Sub txtWindowLength_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtWindowLength.TextChanged, txtWindowHeight.TextChanged
        ' Works like the door handler: both window boxes must pass ValidChars, and clsOpening then
        ' rewrites the boxes and fills the two labels.
        If ValidChars(txtWindowLength.Text) = False Then Exit Sub
        If ValidChars(txtWindowHeight.Text) = False Then Exit Sub

        Dim calc As New clsOpening
        If Len(txtWindowLength.Text) > 0 Then
            calc.eWidth = txtWindowLength.Text
        End If
        If Len(txtWindowHeight.Text) > 0 Then
            calc.eHeight = txtWindowHeight.Text
        End If
        calc.Calculate()
        txtWindowLength.Text = calc.eWidth
        txtWindowHeight.Text = calc.eHeight
        lblWindowLength.Text = calc.impWidth
        lblWindowHeight.Text = calc.impHeight
    End Sub

#End Region

End Class
