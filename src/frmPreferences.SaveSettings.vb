' Checks and saves the preferences dialog, and fills its lists and combos when the dialog is
' shown. btnSave_Click validates the inputs and writes each setting through SavePreference under a
' short key. It then calls the fixture, preference and measure loaders, syncs task column widths
' with colTaskWidths, and closes the form. frmPreferences_Shown first fills the company, opening
' statement, bill-to, price list, room and button-group controls from shared collections and the
' database, and only then calls DisplayPreferences.
Imports System.Math

Partial Public Class frmPreferences
    Inherits System.Windows.Forms.Form

#Region "Form Events"
    ''' <summary>
    ''' Validation runs before anything is written, so a failed min/max or numeric check leaves
    ''' every stored preference unchanged. Each early exit re-enables the form and restores the
    ''' cursor before returning.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSave.Click

        Dim i, nDepColumn As Integer
        Dim sName As String
        Dim oSecurity As iScopeDLL.Security


        ' The form stays disabled for the whole save so no control can change while values are
        ' read; every exit path below undoes this.
        Me.Enabled = False
        Me.Cursor = Cursors.WaitCursor

        ' Auto-building without a building name is switched off, so G1 is stored as an empty
        ' string below.
        If chkAutoBuilding.Checked And txtNewProjectBuilding.TextLength = 0 Then
            chkAutoBuilding.Checked = False
        End If

        'This is a check for version update from iScope 4 to 5 where there were no users set
        If lvwUsers.Items.Count = 0 Then
            ' With no users, any logon option falls back to no logon and iScopeLogon becomes 0,
            ' which is saved as G20. The message does not stop the save.
            If rdoNoLogon.Checked = False Then
                MsgBox("You need at least one user added to the system in the 'Logon' tab to configure one of the iScope logon options", MsgBoxStyle.Exclamation, "No User Exists")
                rdoNoLogon.Checked = True
                myPreferences.iScopeLogon = 0
            End If
        End If


        ' Equal min and max pass; any pair with min above max aborts. The check runs only while
        ' the group is visible.
        If grpRandomPricing.Visible = True Then
            If Me.nRandomMaterialMin.Value > Me.nRandomMaterialMax.Value Or _
                Me.nRandomLaborMin.Value > Me.nRandomLaborMax.Value Or _
                Me.nRandomQtyMin.Value > Me.nRandomQtyMax.Value _
            Then
                MsgBox("Random Pricing max values must be greater then min values", MsgBoxStyle.Exclamation, "Data Error")
                Me.Enabled = True
                Me.Cursor = Cursors.Arrow
                Exit Sub
            End If
        End If

        ' This guard lets CInt for T1 and T2 run without throwing. IsNumeric accepts decimals,
        ' which CInt rounds to even, so "2.5" is stored as 2.
        If Not IsNumeric(txtUsagePercent.Text) Or Not IsNumeric(txtRecentDays.Text) Then
            MsgBox("Usage percent and recent days must be numeric values", MsgBoxStyle.Exclamation, "Data Error")
            Me.Enabled = True
            Me.Cursor = Cursors.Arrow
            Exit Sub
        End If

        If chkAutoBuilding.Checked = True Then
            SavePreference("G1", txtNewProjectBuilding.Text, False)
        Else
            SavePreference("G1", "", False)
        End If
        SavePreference("G3", chkOpenings.Checked, False)
        SavePreference("G4", chkTasks.Checked, False)
        SavePreference("G5", chkOfferCopy.Checked, False)
        SavePreference("G6", txtHeight.Text, False)
        SavePreference("G7", chkSubRoomHeight.Checked, False)
        SavePreference("G8", cboCompanyInfo.SelectedItem, False)
        ' Stores the reciprocal of the spinner value, so 4 is saved as 0.25.
        SavePreference("G9", 1 / nSPOC.Value, False)
        ' 2 when two-tier is selected, otherwise 3.
        SavePreference("G10", IIf(rdo2Tier.Checked = True, 2, 3), False)
        SavePreference("G11", cboOpeningStatement.SelectedItem, False)
        SavePreference("G12", cboBillTo.SelectedItem, False)

        ' Rooms are joined with "|" and the trailing separator is cut: Kitchen and Bath become
        ' "Kitchen|Bath". An empty list stores "".
        sName = ""
        For Each s As String In Me.lstRooms.Items
            sName = sName & s & "|"
        Next
        If sName.Length > 0 Then
            SavePreference("G13", Mid(sName, 1, sName.Length - 1), False)
        Else
            SavePreference("G13", "", False)
        End If
        SavePreference("G15", chkConvertEstimateToCustomer.Checked, False)
        SavePreference("G16", chkShowCopyRooms.Checked, False)
        SavePreference("G17", chkSearchShowDuplicates.Checked, False)
        SavePreference("G20", myPreferences.iScopeLogon, False)
        SavePreference("T1", CInt(txtUsagePercent.Text), False)
        SavePreference("T2", CInt(txtRecentDays.Text), False)
        SavePreference("F2", txtDisplayLimit.Value, False)
        ' Stored inverted: a checked single-cost box saves False.
        SavePreference("R1", Not chkSingleCost.Checked, False)
        SavePreference("R2", chkSectionSummary.Checked, False)
        SavePreference("R3", chkCodeSummary.Checked, False)
        SavePreference("R4", chkPrintLineNumbers.Checked, False)
        SavePreference("R5", cboPicturesPerPage.SelectedIndex, False)
        SavePreference("R6", chkMeasurements.Checked, False)
        SavePreference("R7", txtPDFFolder.Text, False)
        SavePreference("R8", chkReportShowCosts.Checked, False)
        ' CustomerNameOptions is rebuilt on the shared preferences object, so the in-memory value
        ' changes as well as the stored R9. R9 is the one call here that passes True as the last
        ' argument.
        myPreferences.CustomerNameOptions = ""
        For Each s As String In Me.lstCustomerNameLabels.Items
            If myPreferences.CustomerNameOptions.Length = 0 Then
                myPreferences.CustomerNameOptions = s
            Else
                myPreferences.CustomerNameOptions = myPreferences.CustomerNameOptions & "|" & s
            End If
        Next
        SavePreference("R9", myPreferences.CustomerNameOptions, True)
        SavePreference("B1", IIf(chkAutoBackup.Checked = True, "1", "0"), False)
        SavePreference("B2", nBackup.Value, False)
        SavePreference("S1", myPreferences.ShareStats, False)

        'Options
        sName = ""
        ' Unlike G13, O1 to O3 keep a trailing "|": A and B become "A|B|". Both branches append
        ' the same text.
        For Each s As String In Me.lstDoors.Items
            If sName.Length = 0 Then
                sName = s & "|"
            Else
                sName = sName & s & "|"
            End If
        Next
        SavePreference("O1", sName, False)

        sName = ""
        For Each s As String In Me.lstWindows.Items
            If sName.Length = 0 Then
                sName = s & "|"
            Else
                sName = sName & s & "|"
            End If
        Next
        SavePreference("O2", sName, False)

        sName = ""
        For Each s As String In Me.lstOther.Items
            If sName.Length = 0 Then
                sName = s & "|"
            Else
                sName = sName & s & "|"
            End If
        Next
        SavePreference("O3", sName, False)

        'UOM
        Dim sUOM() As String
        sName = ""
        ' Only checked units are saved. Each item is split at "]" and Mid drops the first
        ' character of the first part, so "[SF] Square feet" gives "SF" and U1 ends with "|".
        For Each s As String In lstUOM.CheckedItems
            sUOM = Split(s, "]")
            sUOM(0) = Mid(sUOM(0), 2, sUOM(0).Length - 1)
            sName = sName & sUOM(0) & "|"
        Next

        SavePreference("U1", sName, False)

        SavePreference("M1", cboMacroGroups.SelectedItem, False)
        SavePreference("M2", IIf(rdo5.Checked = True, 5, 10), False)

        SavePreference("E1", txtSMTPHost.Text, False)
        SavePreference("E2", nSMTPPort.Value, False)
        SavePreference("E3", chkSSL.Checked, False)
        SavePreference("E4", txtSMTPEmailAddress.Text, False)
        ' The password is passed through EncryptText, and the returned text is what E5 stores.
        oSecurity = New iScopeDLL.Security
        SavePreference("E5", oSecurity.EncryptText(txtSMTPEmailPassword.Text, ""), False)
        oSecurity = Nothing
        SavePreference("E6", txtEmail1.Text, False)
        SavePreference("E7", txtEmail2.Text, False)
        SavePreference("E8", txtEmail3.Text, False)
        SavePreference("E9", IIf(rdoWeb.Checked = True, True, False), False)
        SavePreference("E10", chkUseiScopeAccount.Checked, False)

        SavePreference("FIN1", txtOverhead.Value, False)
        SavePreference("FIN2", txtProfit.Value, False)
        SavePreference("FIN3", chkCumulative.Checked, False)
        SavePreference("FIN4", chkSalesTaxPlus.Checked, False)
        SavePreference("FIN5", txtSalesTax.Text, False)
        ' FIN6 is 0, 1 or 2. If no option is checked, nDepColumn keeps its default 0.
        If rdoDepNone.Checked = True Then
            nDepColumn = 0
        End If
        If rdoDepMaterialOnly.Checked = True Then
            nDepColumn = 1
        End If
        If rdoDepBoth.Checked = True Then
            nDepColumn = 2
        End If
        SavePreference("FIN6", nDepColumn, False)
        SavePreference("FIN7", chkDepOverheadProfit.Checked, False)
        SavePreference("FIN8", chkSalesTaxApplyBoth.Checked, False)
        SavePreference("FIN9", cboPriceList.SelectedItem, False)
        SavePreference("FIN10", nRandomMaterialMin.Value, False)
        SavePreference("FIN11", nRandomMaterialMax.Value, False)
        SavePreference("FIN12", nRandomLaborMin.Value, False)
        SavePreference("FIN13", nRandomLaborMax.Value, False)
        SavePreference("FIN14", nRandomQtyMin.Value, False)
        SavePreference("FIN15", nRandomQtyMax.Value, False)
        ' FIN16 is written only when one of the three options is checked; otherwise no FIN16 value
        ' is saved in this pass.
        If rdoRandomBoth.Checked = True Then
            SavePreference("FIN16", 2, False)
        End If
        If rdoRandomLabor.Checked = True Then
            SavePreference("FIN16", 1, False)
        End If
        If rdoRandomMaterial.Checked = True Then
            SavePreference("FIN16", 0, False)
        End If
        'Porch fixture
        SavePreference("P1", IIf(rdoShrink.Checked = True, tbarShrink.Value, 0), False)

        ' These run after every SavePreference call above and before the column loop, which reads
        ' colTaskWidths.
        SaveStandardFixtures()
        LoadStandardFixtures()
        LoadPreferences()
        LoadMeasures()

        'Columns
        Dim nTaskColWidth As Integer
        ' A checked column whose width is 0 gets 50, and an unchecked column with a width above 0
        ' gets 0. Checked columns that already have a width keep it. The collection entry is
        ' replaced by removing and re-adding it under the same key, and any error from that is
        ' ignored.
        For i = 0 To lstColumns.Items.Count - 1
            If lstColumns.GetItemChecked(i) = True Then
                If colTaskWidths.Item(lstColumns.Items(i)) = 0 Then
                    'Set the preference to show the column
                    nTaskColWidth = 50
                    SavePreference("TW" & lstColumns.Items(i), nTaskColWidth, False)
                    'Save in the collection to use when creating new rows
                    Try
                        colTaskWidths.Remove(lstColumns.Items(i))
                        colTaskWidths.Add(50, lstColumns.Items(i))
                    Catch ex As Exception

                    End Try
                End If
            Else
                If colTaskWidths(lstColumns.Items(i)) > 0 Then
                    ' Set the preference to hide the column
                    SavePreference("TW" & lstColumns.Items(i), 0, False)
                    'Save in the collection to use when creating new rows
                    Try
                        colTaskWidths.Remove(lstColumns.Items(i))
                        colTaskWidths.Add(0, lstColumns.Items(i))
                    Catch ex As Exception

                    End Try
                End If
            End If
        Next

        Me.Enabled = True
        Me.Cursor = Cursors.Arrow
        ' Reached only when validation passed; early exits leave the dialog open for correction.
        Me.Close()

    End Sub


    ''' <summary>
    ''' The combos are filled before DisplayPreferences runs. Tab index 2 is removed on every show,
    ''' and the upload progress controls start hidden.
    ''' </summary>
    Private Sub frmPreferences_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown

        DisplayCompanyInfo()
        Me.rdoAll.Checked = True
        PopulatePriceListCombo()
        PopulateOpeningStatements()
        PopulateBillTo()
        DisplayButtonGroupRooms()
        DisplayPreferences()
        Me.myTabs.TabPages.RemoveAt(2)
        LoadStandardFixtures()
        DisplayFixtureGroups()

        Me.nFixtureWalls.Value = 3
        prgUpload.Visible = False
        Label62.Visible = False
        btnCancel.Visible = False

    End Sub

    ''' <summary>
    ''' Clears the combo first so repeated calls do not duplicate price lists.
    ''' </summary>
    Private Sub PopulatePriceListCombo()

        Dim sList As String
        Me.cboPriceList.Items.Clear()
        For Each sList In PriceListCollection
            Me.cboPriceList.Items.Add(sList)
        Next

    End Sub

    ''' <summary>
    ''' Both queries run on one connection. Rooms are made distinct in SQL, while button-group
    ''' categories are deduplicated in code with Contains, keeping the sorted order. If the open
    ''' fails, cboRoom is already cleared but lstButtonGroups is not. A failure while reading keeps
    ''' whatever items were added.
    ''' </summary>
    Private Sub DisplayButtonGroupRooms()

        Dim cmd As OleDb.OleDbCommand
        Dim myReader As OleDb.OleDbDataReader


        Dim sSQL As String = ""

        cboRoom.Items.Clear()

        Dim sConn As String = ConnectionString

        ' Using disposes the connection on every exit, including both Exit Sub statements inside
        ' it.
        Using cn As New OleDb.OleDbConnection(sConn)
            Try
                cn.Open()
            Catch ex As Exception
                MsgBox("Unable to open database" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Database Error")
                Exit Sub
            End Try
            Try

                ' Fills cboRoom in name order, one entry per distinct room name.
                sSQL = "SELECT DISTINCT RoomName FROM Rooms ORDER BY RoomName"
                cmd = New OleDb.OleDbCommand(sSQL, cn)
                myReader = cmd.ExecuteReader(CommandBehavior.Default)
                With myReader
                    Do While .Read
                        cboRoom.Items.Add(.Item(0))
                    Loop
                    .Close()
                End With
                myReader = Nothing

                lstButtonGroups.Items.Clear()
                ' This query can return a category many times, hence the Contains check before
                ' each add.
                sSQL = "SELECT [Category] FROM QuickKeys ORDER BY [Category]"
                cmd = New OleDb.OleDbCommand(sSQL, cn)
                myReader = cmd.ExecuteReader(CommandBehavior.Default)
                With myReader
                    Do While .Read
                        If lstButtonGroups.Items.Contains(.Item(0)) = False Then
                            lstButtonGroups.Items.Add(.Item(0))
                        End If

                    Loop
                    .Close()
                End With
                myReader = Nothing

                Exit Sub

            Catch ex As Exception
                MsgBox("Error in DisplayButtonGroupRooms" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Database Error")
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' LoadCompanies is called before colCompanyInfo is read. " None", with a leading space, is
    ''' always the first item, followed by each company abbreviation. The stored
    ''' NewProjectCompanyInfo is then selected.
    ''' </summary>
    Private Sub DisplayCompanyInfo()

        LoadCompanies()

        cboCompanyInfo.Items.Clear()
        cboCompanyInfo.Items.Add(" None")
        Dim companyInfo As clsCompanyInfo
        For Each companyInfo In colCompanyInfo
            Me.cboCompanyInfo.Items.Add(companyInfo.Abbrev)
        Next
        ' The saved abbreviation is matched against the items just added, so the list must be
        ' filled first.
        Me.cboCompanyInfo.SelectedItem = myPreferences.NewProjectCompanyInfo

    End Sub

    ''' <summary>
    ''' Follows the same pattern as DisplayCompanyInfo: load, clear, add " None", add each statement
    ''' name, then select the stored NewProjectOpeningStatement.
    ''' </summary>
    Private Sub PopulateOpeningStatements()

        LoadOpeningStatements()

        Me.cboOpeningStatement.Items.Clear()
        Me.cboOpeningStatement.Items.Add(" None")
        Dim statement As clsStatement
        For Each statement In colStatements
            Me.cboOpeningStatement.Items.Add(statement.Name)
        Next
        Me.cboOpeningStatement.SelectedItem = myPreferences.NewProjectOpeningStatement

    End Sub

    ''' <summary>
    ''' Follows the same pattern, using colBillTo names and NewProjectBillTo for the selection.
    ''' </summary>
    Private Sub PopulateBillTo()

        LoadBillTo()

        Me.cboBillTo.Items.Clear()
        Me.cboBillTo.Items.Add(" None")
        Dim billTo As clsBillTo
        For Each billTo In colBillTo
            Me.cboBillTo.Items.Add(billTo.Name)
        Next
        Me.cboBillTo.SelectedItem = myPreferences.NewProjectBillTo

    End Sub

#End Region

End Class
