''' <summary>
''' Lets the user pick, make, copy, delete, export, import, edit and bulk-reprice the price lists,
''' each stored as its own P_&lt;name&gt;.mdb file in myPath. Choosing an entry in cboPriceList sets
''' the shared modMain.P_DBName and P_ConnectionString, and the other handlers act on whatever file
''' those name. PopulatePriceListCombo rebuilds the list from disk and reselects the active file,
''' which fires the selection handler again. Handlers that make a file refresh the combo and then
''' select the new name, so the new file becomes the active one.
''' </summary>
Public Class frmManagePriceList

    Private Sub PopulatePriceListCombo()
        cboPriceList.Items.Clear()
        ' The collection is rebuilt from the P_*.mdb files, so a list just made, copied or deleted
        ' here is shown as it now is.
        modPriceListDB.BuildPriceListCollection()
        For Each theItem As String In modPriceListDB.PriceListCollection
            cboPriceList.Items.Add(theItem)
        Next

        ' Mid from position 3 drops the "P_" prefix and Replace drops the extension, so
        ' "P_Standard.mdb" becomes "Standard" and matches an entry shown in the box; setting it
        ' raises SelectedIndexChanged, which rebuilds the shared file name and connection string.
        cboPriceList.SelectedItem = Replace(Mid(modMain.P_DBName, _
                                     3), ".mdb", "")
        ' With no lists found, every action that needs an existing file is switched off; nothing
        ' in this method switches them back on.
        If cboPriceList.Items.Count = 0 Then
            btnDelete.Enabled = False
            btnCopyPriceList.Enabled = False
            btnExport.Enabled = False
            btnImport.Enabled = False
            grpFactor.Enabled = False
        End If

    End Sub

    Private Sub cboPriceList_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboPriceList.SelectedIndexChanged
        ' This is the only place on the form where choosing a list reaches the shared state, e.g.
        ' choosing "Standard" gives "P_Standard.mdb" and a Jet connection string to
        ' myPath\P_Standard.mdb; later handlers rely on it.
        P_DBName = "P_" & cboPriceList.SelectedItem & ".mdb"
        P_ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & myPath & "\" & P_DBName & ";Persist Security Info=False"
    End Sub

    Private Sub frmManagePriceList_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        PopulatePriceListCombo()
    End Sub

    Private Sub btnNewPriceList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNewPriceList.Click
        Dim myInput As String

        ' The new list is made from a copy of the chosen file, so without a chosen list there is
        ' nothing to copy.
        If cboPriceList.SelectedIndex = -1 Then
            Exit Sub
        End If


        myInput = ""
        ' The prompt repeats until a valid name or a cancel; passing myInput back as the default
        ' keeps the rejected text so the user can edit it.
        Do
            myInput = InputBox("Enter the Name of your New Price List", _
                               "Make a New Price List", _
                               myInput)

            If Trim(myInput).Length = 0 Then
                'Empty or nothing or no string at all = the user changed his mind
                Exit Sub
            End If

            ' Names are checked in turn: no apostrophe, not already present as a file, no leading
            ' underscore.
            If myInput.Contains("'") Then
                MsgBox("A price list name cannot contain a quote character (apostrophe)", _
                       MsgBoxStyle.Exclamation, _
                       "Problem with the Price List Name")
            ElseIf modPriceListDB.PriceListExists(myInput) Then
                MsgBox("A price list with that name already exists - please choose a different name", _
                       MsgBoxStyle.Exclamation, _
                       "Copy '" & cboPriceList.SelectedItem & "' to New Price List")
            ElseIf myInput.StartsWith("_") Then
                MsgBox("A price list cannot start with the '_' character - please choose a different name", _
                       MsgBoxStyle.Exclamation, _
                       "Copy '" & cboPriceList.SelectedItem & "' to New Price List")
            Else
                Exit Do
            End If
        Loop

        Try
            ' Copying keeps the chosen database's structure; File.Copy throws if the target file
            ' already exists or the path is bad, and the user is told before anything else
            ' changes.
            System.IO.File.Copy(myPath & "\" & modMain.P_DBName, myPath & "\P_" & myInput & ".mdb")
        Catch ex As Exception
            MsgBox("The new price list could not be made" & vbNewLine & ex.Message, MsgBoxStyle.Exclamation, "Make a New Price List")
            Exit Sub
        End Try
        Try
            ' The shared name and connection string are pointed at the new file first, so the four
            ' Delete calls that follow work on the copy rather than on the list it came from.
            modMain.P_DBName = "P_" & myInput & ".mdb"

            modMain.P_ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & myPath & "\" & modMain.P_DBName & ";Persist Security Info=False"
            ' Emptying the groups, sections, codes and ZIP code factors leaves a blank list; any
            ' error here is ignored and the refresh below still runs.
            modPriceListDB.DeleteAllCraftsmanGroups()
            modPriceListDB.DeleteAllSections()
            modPriceListDB.DeleteAllCodes()
            modPriceListDB.DeleteAllZIPCodeFactors()
        Catch
        End Try

        ' Selecting the new name after the refresh makes the selection handler set P_DBName again
        ' from the box.
        PopulatePriceListCombo()
        cboPriceList.SelectedItem = myInput
    End Sub


    Private Sub btnCopyPriceList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCopyPriceList.Click
        Dim myInput As String

        If cboPriceList.SelectedIndex = -1 Then
            Exit Sub
        End If


        myInput = ""
        Do
            myInput = InputBox("Enter the Name of your New Price List", _
                               "Copy '" & cboPriceList.SelectedItem & "' to New Price List", _
                               myInput)

            If Trim(myInput).Length = 0 Then
                'Empty or nothing or no string at all = the user changed his mind
                Exit Sub
            End If

            ' Same rules as for a new list, with the underscore check before the existence check.
            If myInput.Contains("'") Then
                MsgBox("A price list name cannot contain a quote character (apostrophe)", _
                       MsgBoxStyle.Exclamation, _
                       "Problem with the Price List Name")
            ElseIf myInput.StartsWith("_") Then
                MsgBox("A price list cannot start with the '_' character - please choose a different name", _
                       MsgBoxStyle.Exclamation, _
                       "Copy '" & cboPriceList.SelectedItem & "' to New Price List")
            ElseIf modPriceListDB.PriceListExists(myInput) Then
                MsgBox("A price list with that name already exists - please choose a different name", _
                       MsgBoxStyle.Exclamation, _
                       "Copy '" & cboPriceList.SelectedItem & "' to New Price List")
            Else
                Exit Do
            End If
        Loop

        Try
            ' The copy is made from the list chosen in the box, which then chooses the copy.
            System.IO.File.Copy(myPath & "\" & modMain.P_DBName, myPath & "\P_" & myInput & ".mdb")
        Catch ex As Exception
            MsgBox("The price list could not be copied" & vbNewLine & ex.Message, MsgBoxStyle.Exclamation, "Copy '" & cboPriceList.SelectedItem & "' to New Price List")
            Exit Sub
        End Try

        ' Unlike a new list, the copy keeps all the rows of the list it came from.
        PopulatePriceListCombo()
        cboPriceList.SelectedItem = myInput
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        If cboPriceList.SelectedIndex = -1 Then
            Exit Sub
        End If

        'Don't allow the user to delete the last price list
        If cboPriceList.Items.Count = 1 Then
            ' The count check runs before the confirmation, so the user is never asked about a
            ' delete that would be refused.
            MsgBox("You must have at least one price list", _
                   MsgBoxStyle.Exclamation, _
                   "You cannot delete your only Price List")
            Exit Sub
        End If

        ' YesNoCancel is shown, but only Yes goes on; No and Cancel both leave the file alone.
        If MsgBox("Are you sure that you want to DELETE the price list called '" & cboPriceList.SelectedItem & "'?" & vbNewLine & _
                  "This action is permanent", _
                  MsgBoxStyle.Question + MsgBoxStyle.YesNoCancel, _
                  "Really DELETE?") = MsgBoxResult.Yes Then
            Try
                ' P_DBName names the list chosen in the box.
                System.IO.File.Delete(myPath & "\" & P_DBName)
            Catch ex As Exception

            End Try

            ' Clearing the selection first means the refresh's attempt to reselect the deleted
            ' name finds no match; if the delete failed, the file is still on disk and is listed
            ' again.
            cboPriceList.SelectedIndex = -1
            PopulatePriceListCombo()
            ' The first list left becomes the active one in place of the deleted file.
            cboPriceList.SelectedIndex = 0
        End If

    End Sub


    Private Sub btnExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExport.Click
        Dim f As frmExportPriceList
        If cboPriceList.SelectedIndex = -1 Then
            Exit Sub
        End If
        ' The export form is given no arguments and is shown modally, so this form waits until it
        ' closes.
        f = New frmExportPriceList()

        f.ShowDialog()
    End Sub

    Private Sub btnImport_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImport.Click
        Dim f As frmImportPriceList
        If cboPriceList.SelectedIndex = -1 Then
            Exit Sub
        End If
        ' Like export, the import form is shown modally with no arguments.
        f = New frmImportPriceList()

        f.ShowDialog()
    End Sub

    Private Sub btnEditPriceList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEditPriceList.Click
        Dim frmPriceList As frmPriceList

        ' The list form is opened as a plain editor: EditItem is set to -1 and the drop, OK, count
        ' and add-to-estimate controls are hidden.
        frmPriceList = New frmPriceList()
        frmPriceList.EditItem = -1
        frmPriceList.btnDrop.Visible = False
        frmPriceList.btnOK.Visible = False
        frmPriceList.lblCount.Visible = False
        frmPriceList.AddToEstimateToolStripMenuItem.Visible = False

        frmPriceList.ShowDialog()
    End Sub

    Private Sub btnFactor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFactor.Click
        Dim sStatusline As String
        Dim sStatusMaterial As String
        Dim nMaterialUpdateCount As Integer
        Dim nLaborUpdateCount As Integer

        ' Both percentages at zero would change nothing, so the user is not even asked.
        If (nMaterial.Value = 0) And (nLabor.Value = 0) Then
            Exit Sub
        End If

        If MsgBox("This will update ALL prices in the '" & cboPriceList.SelectedItem & "' price list" & vbNewLine & _
                   "Are you sure you want to continue?", _
                   MsgBoxStyle.Question + MsgBoxStyle.YesNoCancel, _
                   "Factor Price List") = MsgBoxResult.Yes Then
            'Continue
        Else
            Exit Sub
        End If

        ' The form is disabled while the updates run so no other button can start work on the same
        ' file.
        Me.Enabled = False 'block

        nLaborUpdateCount = 0
        nMaterialUpdateCount = 0

        If nMaterial.Value <> 0 Then
            ' Each factor routine is passed the percentage and returns how many entries it
            ' changed; a zero field skips its routine and its count stays 0.
            nMaterialUpdateCount = FactorAllMaterials(nMaterial.Value)
        End If

        If nLabor.Value <> 0 Then
            nLaborUpdateCount = FactorAllLabor(nLabor.Value)
        End If

        Me.Enabled = True 'unblock

        ' The sign picks the wording, e.g. -5 gives "decreased by 5%" and 10 gives "increased by
        ' 10%".
        sStatusMaterial = nMaterialUpdateCount & " price list entries have had Material Cost " & _
            IIf(nMaterial.Value > 0, "increased by " & nMaterial.Value & "%", "decreased by " & -nMaterial.Value & "%")
        sStatusline = nLaborUpdateCount & " price list entries have had Labor Cost " & _
            IIf(nLabor.Value > 0, "increased by " & nLabor.Value & "%", "decreased by " & -nLabor.Value & "%")

        ' A part with no updated entries is blanked, so the final message shows only the costs
        ' that actually changed.
        If nMaterialUpdateCount = 0 Then sStatusMaterial = ""
        If nLaborUpdateCount = 0 Then sStatusline = ""

        MsgBox("Update complete" & vbNewLine & sStatusMaterial & vbNewLine & sStatusline, _
               MsgBoxStyle.Information, _
               "Price List Update complete")
    End Sub

    Private Sub prgFactorProgress_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

End Class
