' Edits the estimate details held in the shared myProject object. When the form is shown, it fills
' the lookup combos from module collections and preferences, then copies the project fields into
' the controls. Save checks the tax rate and the price list, writes the controls back to
' myProject, points the global price-list connection at the chosen list, saves, stores the
' loss-type list in preferences and disposes the form. While chkAddressSame is checked, the
' loss-address fields mirror the mailing address. Changes to the ZIP or the price list refresh the
' material and labor cost-factor labels. Re-price moves task unit costs from the project's saved
' list to the newly chosen one.
Imports System.Data.OleDb
Imports iScopeDLL
Public Class frmEstimate
    ''' <summary>
    ''' Last material (m) and labor (l) cost factors computed by DisplayZIPAdjustment, as whole
    ''' percentages.
    ''' </summary>
    Private m As Integer = 0, l As Integer = 0

    ''' <summary>
    ''' Expects the combos to be populated first, so that the SelectedItem assignments below find
    ''' matching items.
    ''' </summary>
    Private Sub DisplayDetails()

        ' Any exception is swallowed, so a failure part way through leaves the later controls at
        ' their designer values.
        Try
            PopulateCustomerNameLabelCombo()
            lblProperty.Text = myProject.ProjectName
            txtName.Text = myProject.CustomerName
            txtAddress.Text = myProject.Address
            txtCity.Text = myProject.City
            cboState.Text = myProject.State
            txtZIP.Text = myProject.ZIP
            txtLossAddress.Text = myProject.LossAddress
            txtLossCity.Text = myProject.LossCity
            cboLossState.Text = myProject.LossState
            txtLossZIP.Text = myProject.LossZIP
            cboLossType.Text = myProject.LossType
            txtAdjuster.Text = myProject.Adjuster
            txtPolicyNumber.Text = myProject.PolicyNumber
            txtClaimNumber.Text = myProject.ClaimNumber
            txtInsuranceCarrier.Text = myProject.InsuranceCarrier
            ' Shown with two decimals, e.g. 7.5 displays as "7.50".
            txtSalesTaxRate.Text = Format(myProject.SalesTaxRate, "0.00")
            ' The empty string that Save stores for an unchecked date fails IsDate, so the picker
            ' is unchecked instead of assigned.
            If IsDate(myProject.LossDate) Then
                dtLossDate.Value = myProject.LossDate
            Else
                dtLossDate.Checked = False
            End If
            ' The preference default is written into myProject itself, so the project changes even
            ' if the form is then closed without saving.
            If myProject.CompanyInfo.Length = 0 Then myProject.CompanyInfo = myPreferences.NewProjectCompanyInfo
            cboCompany.Text = myProject.CompanyInfo
            cboOpeningStatement.Text = myProject.OpeningStatement

            'default price list
            If modPriceListDB.PriceListCollection.Contains(myProject.PriceList) Then
                ' A list that no longer exists leaves no selection, which Save and RePriceEstimate
                ' both reject.
                cboPriceList.SelectedItem = myProject.PriceList
            Else
                cboPriceList.SelectedIndex = -1
            End If

            cboBillTo.SelectedItem = myProject.BillTo

            ' Checking the box fires chkAddressSame_CheckedChanged, which copies the address and
            ' disables the loss group; when any field differs the box keeps its designer state.
            If myProject.LossAddress = myProject.Address And
                myProject.LossCity = myProject.City And
                myProject.LossState = myProject.State And
                    myProject.LossZIP = myProject.ZIP Then
                chkAddressSame.Checked = True
            End If

            ' A Nothing string compares equal to an empty one in VB, so a project without address
            ' data would pass the test above; this clears that match.
            If myProject.Address Is Nothing Then chkAddressSame.Checked = False

            txtOverhead.Value = myProject.Overhead
            txtProfit.Value = myProject.Profit
            chkCumulative.Checked = myProject.Cumulative
            chkSalesTaxPlus.Checked = myProject.SalesTaxPlus
            chkSalesTaxApplyBoth.Checked = myProject.SalesTaxApplyBoth
            txtUserNotes.Text = myProject.UserNotes
            ' Only 3 selects three-tier; any other stored value shows as two-tier.
            If myProject.PropertyType = 3 Then
                rdo3Tier.Checked = True
            Else
                rdo2Tier.Checked = True
            End If

            DisplayZIPAdjustment()

            ' The preference value 2 shows the checkbox, but the project flag is loaded whatever
            ' its visibility.
            If myPreferences.ShareStats = 2 Then
                chkStats.Visible = True
            Else
                chkStats.Visible = False
            End If
            chkStats.Checked = myProject.ShareStats

        Catch ex As Exception
        End Try


    End Sub

    Private Sub frmEstimate_Move(sender As Object, e As System.EventArgs) Handles Me.Move
        Dim pt As Point = Me.Location
        ' Keeps the top edge at least 100 pixels above the primary screen's bottom, e.g. a screen
        ' 1080 high caps Y at 980.
        If pt.Y > My.Computer.Screen.Bounds.Size.Height - 100 Then Me.Location = New Point(pt.X, My.Computer.Screen.Bounds.Size.Height - 100)
    End Sub

    Private Sub frmProperty_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown
        ' Combos are filled before DisplayDetails so the project's stored values can be selected
        ' in them.
        PopulatePriceListCombo()
        PopulateCompanyInfo()
        PopulateOpeningStatements()
        PopulateBillTo()
        PopulateTypeOfLoss()
        ' Stops a loss date later than today being picked.
        dtLossDate.MaxDate = Date.Today
        DisplayDetails()
    End Sub

    Private Sub PopulateTypeOfLoss()
        cboLossType.Items.Clear()

        Dim s() As String
        ' Preferences hold the list pipe-joined; an empty preference still yields one empty item.
        s = Split(myPreferences.TypeOfLoss, "|")
        For ind As Integer = 0 To UBound(s)
            cboLossType.Items.Add(s(ind))
        Next

        Try
            ' Removing before inserting keeps a saved copy from appearing twice, so "None" ends up
            ' first and the prompt last.
            cboLossType.Items.Remove("None")
        Catch ex As Exception

        End Try
        cboLossType.Items.Insert(0, "None")

        Try
            cboLossType.Items.Remove("Overtype to add new entry...")
        Catch ex As Exception

        End Try
        cboLossType.Items.Insert(cboLossType.Items.Count, "Overtype to add new entry...")

    End Sub

    Private Sub PopulatePriceListCombo()
        'Populates the Price List combo
        Dim s As String
        cboPriceList.Items.Clear()
        For Each s In modPriceListDB.PriceListCollection
            cboPriceList.Items.Add(s)
        Next
    End Sub


    ''' <summary>
    ''' Reloads the companies itself, so callers need not call modDB.LoadCompanies first.
    ''' </summary>
    Private Sub PopulateCompanyInfo()
        Dim C As clsCompanyInfo

        modDB.LoadCompanies()

        cboCompany.Items.Clear()
        ' The leading space in " None" is part of the item text that Save stores.
        cboCompany.Items.Add(" None")
        For Each C In colCompanyInfo
            cboCompany.Items.Add(C.Abbrev)
        Next
        ' Setting SelectedItem fires cboCompany_SelectedIndexChanged; DisplayDetails later
        ' overrides the text with the project's stored company.
        If myCompanyInfo IsNot Nothing Then
            cboCompany.SelectedItem = myCompanyInfo.Abbrev
        Else
            cboCompany.SelectedItem = " None"
        End If


    End Sub

    Private Sub PopulateOpeningStatements()
        Dim S As clsStatement

        modDB.LoadOpeningStatements()

        cboOpeningStatement.Items.Clear()
        cboOpeningStatement.Items.Add(" None")
        For Each S In colStatements
            cboOpeningStatement.Items.Add(S.Name)
        Next
        ' Reapplies the project's statement because clearing the items also clears the combo text.
        cboOpeningStatement.Text = myProject.OpeningStatement

    End Sub

    Private Sub PopulateBillTo()
        Dim B As clsBillTo

        modDB.LoadBillTo()

        cboBillTo.Items.Clear()
        cboBillTo.Items.Add(" None")
        For Each B In colBillTo
            cboBillTo.Items.Add(B.Name)
        Next
        ' Follows the same pattern as PopulateCompanyInfo, but for bill-to clients and the global
        ' myBillTo.
        If myBillTo IsNot Nothing Then
            cboBillTo.SelectedItem = myBillTo.Name
        Else
            cboBillTo.SelectedItem = " None"
        End If


    End Sub

    Private Sub btnSave_Click(sender As Object, e As System.EventArgs) Handles btnSave.Click
        Dim S As String, ind As Integer

        ' Strips percent signs so "7.5%" is accepted as 7.5 before the numeric check.
        txtSalesTaxRate.Text = Replace(txtSalesTaxRate.Text, "%", "")
        If Not IsNumeric(txtSalesTaxRate.Text) Then
            MsgBox("Please enter the Sales Tax Rate as numbers only", vbOKOnly Or vbExclamation, "Sales Tax Rate")
            Exit Sub
        End If

        'Default Price List
        If cboPriceList.SelectedIndex = -1 Then
            MsgBox("Choose a Price List for this Estimate", vbOKOnly + vbExclamation, "Missing Price List")
            Exit Sub
        End If

        myProject.CustomerName = txtName.Text
        myProject.CustomerNameLabel = cboReportCustomerName.Text
        myProject.Address = txtAddress.Text
        myProject.City = txtCity.Text
        myProject.State = cboState.Text
        myProject.ZIP = txtZIP.Text

        ' With the box checked the loss fields are taken from the mailing fields, not from the
        ' loss text boxes.
        If chkAddressSame.Checked Then
            myProject.LossAddress = myProject.Address
            myProject.LossCity = myProject.City
            myProject.LossState = myProject.State
            myProject.LossZIP = myProject.ZIP
        Else
            myProject.LossAddress = txtLossAddress.Text
            myProject.LossCity = txtLossCity.Text
            myProject.LossState = cboLossState.Text
            myProject.LossZIP = txtLossZIP.Text
        End If
        myProject.LossType = cboLossType.Text
        myProject.PolicyNumber = txtPolicyNumber.Text
        myProject.ClaimNumber = txtClaimNumber.Text
        ' An unchecked picker is stored as an empty string, which DisplayDetails reads back as no
        ' date.
        If dtLossDate.Checked Then
            myProject.LossDate = dtLossDate.Value.Date
        Else
            myProject.LossDate = ""
        End If
        myProject.Adjuster = txtAdjuster.Text
        myProject.InsuranceCarrier = txtInsuranceCarrier.Text

        myProject.CompanyInfo = cboCompany.Text

        myProject.OpeningStatement = cboOpeningStatement.Text

        myProject.BillTo = cboBillTo.Text

        myProject.SalesTaxRate = txtSalesTaxRate.Text
        myProject.Overhead = txtOverhead.Value
        myProject.Profit = txtProfit.Value
        myProject.Cumulative = chkCumulative.Checked
        myProject.SalesTaxPlus = chkSalesTaxPlus.Checked
        myProject.SalesTaxApplyBoth = chkSalesTaxApplyBoth.Checked
        myProject.UserNotes = txtUserNotes.Text

        If rdo2Tier.Checked Then
            myProject.PropertyType = 2
        Else
            myProject.PropertyType = 3
        End If

        'If they have uncheked  Share This Estimate then delete from the Cloud
        If chkStats.Checked = False And myProject.ShareStats = True Then
            modCloud.DeleteSharedStats(myProject.ProjectName)
        End If
        myProject.ShareStats = chkStats.Checked

        Try
            myProject.PriceList = cboPriceList.SelectedItem

            ' Re-targets the global price-list database, e.g. selecting "Standard" gives
            ' P_Standard.mdb under myPath.
            P_DBName = "P_" & cboPriceList.SelectedItem & ".mdb"
            P_ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & myPath & "\" & P_DBName & ";Persist Security Info=False"
        Catch
        End Try

        ' The project is saved before the loss-type preference, so a preference failure happens
        ' after the estimate is already written.
        myProject.Save()

        'LossType
        S = ""
        For ind = 0 To cboLossType.Items.Count - 1
            If Trim(cboLossType.Items(ind)).Length > 0 Then
                If S.Length = 0 Then
                    S = cboLossType.Items(ind)
                Else
                    S &= "|" & cboLossType.Items(ind)
                End If
            End If
        Next
        If cboLossType.Items.Contains(cboLossType.Text) = False AndAlso Trim(cboLossType.Text).Length > 0 Then
            If S.Length = 0 Then
                S = cboLossType.Text
            Else
                S &= "|" & cboLossType.Text
            End If
        End If
        myPreferences.TypeOfLoss = S
        Call modDB.SavePreference("LossType", S, False) 'write to db

        ' Closes the form with no DialogResult; callers see only the updated myProject.
        Me.Dispose()

    End Sub

    Private Sub txtClaimNumber_TextChanged(sender As Object, e As System.EventArgs) Handles txtClaimNumber.TextChanged
        ' The loss date is only offered once a claim number has been entered.
        If Len(txtClaimNumber.Text) > 0 Then
            lblDate.Visible = True
            dtLossDate.Visible = True
        Else
            lblDate.Visible = False
            dtLossDate.Visible = False
        End If
    End Sub


    Private Sub btnCompanyInfo_Click(sender As System.Object, e As System.EventArgs) Handles btnCompanyInfo.Click
        Dim F As New frmCompanyInfo
        F.ShowDialog()
        F.Dispose()
        ' PopulateCompanyInfo reloads from the database, so companies added or renamed in the
        ' dialog appear.
        PopulateCompanyInfo() 'Populates the Combo
    End Sub

    Private Sub cboCompany_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles cboCompany.SelectedIndexChanged
        Dim C As clsCompanyInfo
        ' A linear search in which the last matching abbreviation wins; " None" matches nothing,
        ' so myCompanyInfo keeps its previous value.
        If cboCompany.SelectedIndex > -1 Then
            For Each C In colCompanyInfo
                If C.Abbrev = cboCompany.SelectedItem Then
                    myCompanyInfo = C
                End If
            Next
        End If
    End Sub


    Private Sub chkAddressSame_CheckedChanged(sender As Object, e As System.EventArgs) Handles chkAddressSame.CheckedChanged
        ' Unchecking re-enables the loss group but keeps the copied values for editing.
        If chkAddressSame.Checked Then
            txtLossAddress.Text = txtAddress.Text
            txtLossCity.Text = txtCity.Text
            cboLossState.Text = cboState.Text
            txtLossZIP.Text = txtZIP.Text
            grpLossAddress.Enabled = False
        Else
            grpLossAddress.Enabled = True
        End If
        DisplayZIPAdjustment()
    End Sub
    Private Sub PopulateCustomerNameLabelCombo()
        'Populate
        Dim s() As String, ind As Integer
        cboReportCustomerName.Items.Clear()
        s = Split(myPreferences.CustomerNameOptions, "|")
        For ind = 0 To UBound(s)
            ' Empty segments, such as those from a trailing pipe, are skipped.
            If s(ind).Length > 0 Then
                cboReportCustomerName.Items.Add(s(ind))
            End If
        Next

        cboReportCustomerName.Text = myProject.CustomerNameLabel
        ' When the project has no label, "Customer Name" is appended but index 0 is selected,
        ' which is the first configured option when any exist.
        If cboReportCustomerName.Text = "" Then
            cboReportCustomerName.Items.Add("Customer Name")
            cboReportCustomerName.SelectedIndex = 0
        End If
    End Sub

    ''' <summary>
    ''' Factors come from modPriceListDB for the loss ZIP, e.g. a material factor of 3 gives
    ''' "Materials Costs adjusted UP by 3%".
    ''' </summary>
    Private Sub DisplayZIPAdjustment()
        'If prices are automatically adjusted for ZIP code location then note in Estimate Details

        m = modPriceListDB.MaterialCostFactor(txtLossZIP.Text)
        Select Case m
            Case Is < 0
                lblMaterialCostFactor.Text = "Materials Costs adjusted DOWN by " & m & "%"
            Case 0
                lblMaterialCostFactor.Text = "Materials Costs not adjusted"
            Case Is > 0
                lblMaterialCostFactor.Text = "Materials Costs adjusted UP by " & m & "%"
        End Select

        l = modPriceListDB.LaborCostFactor(txtLossZIP.Text)
        Select Case l
            Case Is < 0
                lblLaborCostFactor.Text = "Labor Costs adjusted DOWN by " & l & "%"
            Case 0
                lblLaborCostFactor.Text = "Labor Costs not adjusted"
            Case Is > 0
                lblLaborCostFactor.Text = "Labor Costs adjusted UP by " & l & "%"
        End Select

    End Sub

    Private Sub txtLossZIP_Validated(sender As Object, e As System.EventArgs) Handles txtLossZIP.Validated

        ' Runs on Validated rather than TextChanged so the lookup happens once per edit, not per
        ' keystroke.
        DisplayZIPAdjustment()

    End Sub

    Private Sub txtZIP_TextChanged(sender As Object, e As System.EventArgs) Handles txtZIP.TextChanged

    End Sub

    Private Sub txtZIP_Validated(sender As Object, e As System.EventArgs) Handles txtZIP.Validated

        ' The ZIP is mirrored only in same-address mode, and the factors are refreshed because
        ' they depend on the loss ZIP.
        If chkAddressSame.Checked Then
            txtLossZIP.Text = txtZIP.Text

            DisplayZIPAdjustment()
        End If

    End Sub

    Private Sub txtAddress_TextChanged(sender As Object, e As System.EventArgs) Handles txtAddress.TextChanged

    End Sub

    Private Sub txtAddress_Validated(sender As Object, e As System.EventArgs) Handles txtAddress.Validated
        If chkAddressSame.Checked Then txtLossAddress.Text = txtAddress.Text
    End Sub

    Private Sub txtCity_TextChanged(sender As Object, e As System.EventArgs) Handles txtCity.TextChanged

    End Sub

    Private Sub txtCity_Validated(sender As Object, e As System.EventArgs) Handles txtCity.Validated
        If chkAddressSame.Checked Then txtLossCity.Text = txtCity.Text
    End Sub

    Private Sub cboState_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles cboState.SelectedIndexChanged
        ' Mirrors only on selection change, so a state typed into the combo is copied by Save, not
        ' here.
        If chkAddressSame.Checked Then cboLossState.SelectedItem = cboState.SelectedItem
    End Sub

    Private Sub cboPriceList_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles cboPriceList.SelectedIndexChanged
        'When default price list is changed then update the P_ConnectionString and re-do the Rate Factors and Taxes
        Try
            ' Also fires when DisplayDetails selects the project's list, so P_ConnectionString
            ' follows the combo before Save. RePriceEstimate relies on this to reach the new list.
            P_DBName = "P_" & cboPriceList.SelectedItem & ".mdb"
            P_ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & myPath & "\" & P_DBName & ";Persist Security Info=False"
            DisplayZIPAdjustment()
        Catch
        End Try

    End Sub

    Private Sub PictureBox1_Click(sender As System.Object, e As System.EventArgs)

    End Sub

    Private Sub btnOpeningStatement_Click(sender As System.Object, e As System.EventArgs) Handles btnOpeningStatement.Click
        Dim F As New frmOpeningStatements
        ' The statements are reloaded after the dialog, and PopulateOpeningStatements reapplies
        ' the project's saved statement, so an unsaved combo choice is replaced.
        F.ShowDialog()
        modDB.LoadOpeningStatements()
        PopulateOpeningStatements()
    End Sub

    Private Sub cboBillTo_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles cboBillTo.SelectedIndexChanged
        Dim B As clsBillTo
        If cboBillTo.SelectedIndex > -1 Then
            For Each B In colBillTo
                If B.Name = cboBillTo.SelectedItem Then
                    myBillTo = B
                End If
            Next
        End If
    End Sub

    Private Sub btnBillTo_Click(sender As System.Object, e As System.EventArgs) Handles btnBillTo.Click
        Dim F As New frmBillToClients
        ' Reloads and repopulates so that clients edited in the dialog appear in the combo.
        F.ShowDialog()
        modDB.LoadBillTo()
        PopulateBillTo()
    End Sub

    Private Sub btnNALossDate_Click(sender As System.Object, e As System.EventArgs)
        dtLossDate.Value = Nothing
    End Sub

    Private Sub chkStats_CheckedChanged(sender As Object, e As System.EventArgs) Handles chkStats.CheckedChanged

    End Sub

    Private Sub cboLossType_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles cboLossType.SelectedIndexChanged

    End Sub

    Private Sub cboLossType_TextUpdate(sender As Object, e As System.EventArgs) Handles cboLossType.TextUpdate

    End Sub

    Private Sub btnRemove_Click(sender As System.Object, e As System.EventArgs) Handles btnRemove.Click
        ' Removes the entry only from this combo; the removal becomes permanent when Save writes
        ' the item list to preferences.
        If MsgBox("Delete '" & cboLossType.Text & "' as an option from all Loss Type lists?", vbYesNoCancel + vbQuestion, "Permanently Delete?") = vbYes Then
            cboLossType.Items.Remove(cboLossType.Text)
        End If
    End Sub

    Private Sub btnReprice_Click(sender As System.Object, e As System.EventArgs) Handles btnReprice.Click

        RePriceEstimate()
    End Sub

    ''' <summary>
    ''' Compares the project's saved price list (strConnection) with the newly chosen one
    ''' (P_ConnectionString). A task is updated only when its costs equal its user costs, its costs
    ''' equal the old list's rounded costs and all four costs are positive. For example, a task at
    ''' 12.50/30.00 whose old list also gives 12.50/30.00 and whose new list gives 13.10/31.25 is
    ''' moved to the new costs; one with a user material cost of 14.00 is skipped.
    ''' </summary>
    Private Sub RePriceEstimate()
        Dim intRepriced As Integer
        Dim strConnection As String
        Dim B As clsBuilding
        Dim R As clsRoom
        Dim sngLabor As Single
        Dim sngMaterial As Single
        Dim sngCEL As Single
        Dim sngCEM As Single
        Dim T As clsTask

        'Default Price List
        If cboPriceList.SelectedIndex = -1 Then
            MsgBox("Choose a Price List for this Estimate", vbOKOnly + vbExclamation, "Missing Price List")
            Exit Sub
        End If

        If MsgBox("You are about to re-price this estimate using the " & cboPriceList.Text & " price list" & vbCrLf & "This may take a few minutes", vbOKCancel + vbInformation, "Re-Price Estimate") = vbCancel Then Exit Sub

        Me.Cursor = Cursors.WaitCursor

        'Line items that have been manually priced will be skipped
        strConnection = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & myPath & "\P_" & myProject.PriceList & ".mdb;Persist Security Info=False"

        intRepriced = 0
        For Each B In myProject.Buildings
            For Each R In B.Rooms
                For Each T In R.colTasks

                    'Code may not exist in other Price Lists or codes may have different costs
                    'Get the latest Costs
                    sngCEM = Math.Round(modPriceListDB.CodeMaterialCost(strConnection, T.Code), 2) ' Material cost per unit
                    sngCEL = Math.Round(modPriceListDB.CodeLaborCost(strConnection, T.Code), 2) ' Labor cost per unit

                    sngMaterial = Math.Round(modPriceListDB.CodeMaterialCost(P_ConnectionString, T.Code), 2) ' Material cost per unit
                    sngLabor = Math.Round(modPriceListDB.CodeLaborCost(P_ConnectionString, T.Code), 2) ' Labor cost per unit



                    'Re-price only if not manually priced
                    If T.MaterialCostPer = T.UserMaterialCostPer And T.LaborCostPer = T.UserLaborCostPer Then
                        If T.MaterialCostPer = sngCEM And T.LaborCostPer = sngCEL Then
                            ' A zero cost from either list leaves the task unchanged.
                            If sngCEM > 0 And sngCEL > 0 And sngMaterial > 0 And sngLabor > 0 Then
                                'Reprice
                                modDB.UpdateTaskCosts(myProject.ProjectName, B.Name, R.Name, T.Index, sngMaterial, sngLabor)
                                intRepriced += 1
                            End If
                        End If
                    End If
                Next
            Next
        Next

        Me.Cursor = Cursors.Default

        ' Saving and then reloading makes myProject reflect the costs that UpdateTaskCosts wrote.
        modDB.SaveAllData()
        myProject.Load(True, False)

        MsgBox("Your estimate has been re-priced and saved - " & intRepriced & " line items have been re-priced", vbOKOnly + vbInformation, "Complete")


        Try
            ' Once the project adopts the new list, a later re-price compares against this list
            ' rather than the old one.
            myProject.PriceList = cboPriceList.SelectedItem

            P_DBName = "P_" & cboPriceList.SelectedItem & ".mdb"
            P_ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & myPath & "\" & P_DBName & ";Persist Security Info=False"
        Catch
        End Try

        myProject.Save()

        ' Refreshes the controls from the reloaded project.
        DisplayDetails()


    End Sub

End Class
