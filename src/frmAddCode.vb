' Edits or adds one price-list code: the user picks a section and a chain of sub-sections, a unit
' of measure, a process and a quantifier, enters a definition, and the code is saved through
' UpdateCode. The caller sets the public fields before showing the form, because Shown and
' btnUpdate_Click read them. Changing the section text reloads the Sub1 list. Choosing a Sub1
' reloads Sub2, and choosing a Sub2 reloads Sub3, each by a parameterised query on the Codes
' table. DisplayCombinedCodes fills the cost grid, and each row's Tag holds the code that the save
' step writes costs against.
Imports System.Data.OleDb
Imports System.Windows.Forms.DataGridViewCell
Imports System.IO

Public Class frmAddCode
    ''' <summary>
    ''' True when creating a new code. Only then do txtCode_Validated and btnUpdate_Click check for
    ''' an existing code in the same section.
    ''' </summary>
    Public Add As Boolean = False
    ''' <summary>
    ''' Pipe-separated list of component codes. An empty string marks a standalone code. It decides
    ''' the grid layout, which save branch runs and whether the ZIP checkbox is enabled, and
    ''' CellEndEdit can clear it.
    ''' </summary>
    Public CombineCode As String = ""
    ''' <summary>
    ''' Measure, Process and Quantifier are applied as the starting combo texts in Shown; Process is
    ''' also the prefix restored by btnUpdate_Click.
    ''' </summary>
    Public Measure As String = ""
    Public Process As String = ""
    Public Quantifier As String = ""
    ''' <summary>
    ''' When true, btnUpdate_Click puts Process back in front of the definition unless the user
    ''' already typed it there.
    ''' </summary>
    Public bStrippedProcess As Boolean = False

    ''' <summary>
    ''' Lists every P_*.mdb file in myPath with the "P_" prefix and ".mdb" removed, so
    ''' "P_Standard.mdb" shows as "Standard". It then selects the current database, whose name is
    ''' trimmed the same way.
    ''' </summary>
    Public Sub PopulatePriceListCombo()
        cboPriceList.Items.Clear()

        Dim dirInfo As New DirectoryInfo(myPath)
        Dim f As FileInfo

        For Each f In dirInfo.GetFiles("P_*.mdb")
            cboPriceList.Items.Add(Replace(Mid(f.Name, 3), ".mdb", ""))
        Next

        cboPriceList.SelectedItem = Replace(Mid(P_DBName, 3), ".mdb", "")
    End Sub

    ''' <summary>
    ''' Fills the section list from the shared colSections collection.
    ''' </summary>
    Public Sub PopulateSections()
        cboSection.Items.Clear()

        Dim section As clsSection
        For Each section In colSections
            cboSection.Items.Add(section.Section)
        Next
    End Sub

    ''' <summary>
    ''' Loads the distinct, non-blank Sub1 values for the typed section. If the connection fails, a
    ''' message is shown and the method returns early, so the "Misc" default is skipped.
    ''' </summary>
    Public Sub PopulateSubSection1()
        Dim cmd As OleDbCommand
        Dim strSQL As String
        Dim reader As OleDbDataReader

        cboSub1.Items.Clear()

        Using con As New OleDbConnection(P_ConnectionString)
            Try
                con.Open()
            Catch ex As Exception
                MsgBox("Unable to open database" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Database Error")
                Exit Sub
            End Try

            Try
                ' OleDb placeholders are positional, so parameters must be added in the same order
                ' as the question marks.
                strSQL = "SELECT DISTINCT Sub1 FROM Codes WHERE [Section]=? ORDER BY Sub1"

                cmd = New OleDbCommand(strSQL, con)
                cmd.Parameters.AddWithValue("@Section", cboSection.Text)
                reader = cmd.ExecuteReader(CommandBehavior.Default)
                While (reader.Read())
                    ' NULL and whitespace-only sub-sections are skipped so the list holds only
                    ' usable choices.
                    If IsDBNull(reader.Item(0)) = False AndAlso Trim(reader.Item(0).ToString).Length > 0 Then
                        cboSub1.Items.Add(reader.Item(0))
                    End If
                End While

                ' empty the data reader and close it
                reader.Close()
                reader = Nothing
            Catch
            End Try
        End Using

        ' A section with no sub-sections gets "Misc" as its default text. btnUpdate_Click only
        ' requires a sub-section when this list has items.
        If cboSub1.Items.Count = 0 Then cboSub1.Text = "Misc"
    End Sub

    ''' <summary>
    ''' Fills the measure, process and quantifier lists from the shared collections, then applies
    ''' the preset texts passed in through the public fields.
    ''' </summary>
    Private Sub frmAddCode_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Dim unit As clsUOM
        Dim proc As clsProcess
        Dim tmpStr As String
        Dim strArray As String()

        lblQDesc.Text = ""

        txtDefinition.Focus()

        cboMeasure.Items.Clear()
        For Each unit In colUnits
            cboMeasure.Items.Add(unit.Description)
        Next
        cboMeasure.Text = Measure

        cboProcess.Items.Clear()
        For Each proc In colActions
            cboProcess.Items.Add(proc.Description)
        Next
        cboProcess.Text = Process

        cboQuantifier.Items.Clear()
        For Each tmpStr In colQuantifiers
            ' Each quantifier entry is split on "|": part 0 is the name listed here, and part 1 is
            ' the description shown by cboQuantifier_TextChanged.
            strArray = Split(tmpStr, "|")
            cboQuantifier.Items.Add(strArray(0))
        Next
        cboQuantifier.Text = Quantifier

        ' disable the zipcode adjustment checkbox if we are creating or editing a combination
        If CombineCode.Length > 0 Then chkZIPCodeAdjustment.Enabled = False
    End Sub

    ''' <summary>
    ''' Shows the description of the first quantifier whose name matches the typed text, ignoring
    ''' case. The label stays blank when nothing matches.
    ''' </summary>
    Private Sub cboQuantifier_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboQuantifier.TextChanged
        Dim tmpStr As String
        Dim strArray As String()

        lblQDesc.Text = ""
        For Each tmpStr In colQuantifiers
            strArray = Split(tmpStr, "|")
            If UCase(cboQuantifier.Text) = UCase(strArray(0)) Then
                lblQDesc.Text = strArray(1)
                Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' For a standalone code, adds one row with a blank name, the currency-formatted costs of
    ''' OriginalCode and txtCode.Text as its Tag, so txtCode must be filled first. For a combination
    ''' such as "A|B", adds one row per component, showing "code - definition" and that component's
    ''' costs. Rows are addressed by index, so the grid must start empty.
    ''' </summary>
    Public Sub DisplayCombinedCodes(ByVal OriginalCode As String)
        Dim ind As Integer
        Dim items As Integer
        Dim strCodes() As String

        If CombineCode.Length = 0 Then
            dgvCosts.Rows.Add()
            dgvCosts.Rows(0).Cells(0).Value = ""
            dgvCosts.Rows(0).Cells(1).Value = Format(CodeMaterialCost(P_ConnectionString, OriginalCode), "c")
            dgvCosts.Rows(0).Cells(2).Value = Format(CodeLaborCost(P_ConnectionString, OriginalCode), "c")
            dgvCosts.Rows(0).Tag = txtCode.Text
        Else
            ' display any items which are included in this combination
            strCodes = Split(CombineCode, "|")

            items = 0

            For ind = items To UBound(strCodes)
                dgvCosts.Rows.Add()
                dgvCosts.Rows(ind).Cells(0).Value = strCodes(ind) & " - " & CodeDefinition(strCodes(ind))
                dgvCosts.Rows(ind).Cells(1).Value = Format(CodeMaterialCost(P_ConnectionString, strCodes(ind)), "c")
                dgvCosts.Rows(ind).Cells(2).Value = Format(CodeLaborCost(P_ConnectionString, strCodes(ind)), "c")
                dgvCosts.Rows(ind).Tag = strCodes(ind)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Only warns about a duplicate and does not stop focus moving; btnUpdate_Click repeats the
    ''' check and refuses to save.
    ''' </summary>
    Private Sub txtCode_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCode.Validated
        If Add And CodeExists(cboSection.Text, txtCode.Text) Then
            ' ensure the code does not already exist
            MsgBox("This code already exists. Please choose a different code", MsgBoxStyle.Exclamation, "Code already exists")
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Runs its checks in order and exits at the first failure without setting DialogResult, so the
    ''' form stays open. First it checks or creates the section, then the required fields, then it
    ''' converts descriptions to codes, checks for a duplicate, builds the definition and writes the
    ''' record.
    ''' </summary>
    Private Sub btnUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdate.Click
        Dim MeasureCode As String
        Dim ProcessCode As String
        Dim Definition As String
        Dim row As DataGridViewRow

        ' check if section exists
        If Not SectionExists(Trim(cboSection.Text)) Then
            ' Declining to create the section abandons the save.
            If MsgBox("This Section does not exist. Do you want to create it?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "New Section?") = MsgBoxResult.No Then Exit Sub
            AddNewSection(cboSection.Text, "")
            ' A newly created section has no codes yet, so this reload normally leaves Sub1 empty
            ' with "Misc" as its text.
            PopulateSubSection1()
        End If

        ' check all required fields are present before proceeding
        If Trim(txtCode.Text).Length = 0 Then
            MsgBox("You need to enter a code", MsgBoxStyle.Exclamation, "Code missing")
            Exit Sub
        End If
        If Trim(txtDefinition.Text).Length = 0 Then
            MsgBox("You need to enter a definition", MsgBoxStyle.Exclamation, "Definition missing")
            Exit Sub
        End If
        If cboMeasure.SelectedIndex < 0 Then
            MsgBox("You need to enter a Unit of Measure", MsgBoxStyle.Exclamation, "Data missing")
            Exit Sub
        End If
        If cboProcess.SelectedIndex < 0 Then
            MsgBox("You need to enter a Process", MsgBoxStyle.Exclamation, "Data missing")
            Exit Sub
        End If
        If cboQuantifier.Text.Length = 0 Then
            MsgBox("You need to enter a Quantifier", MsgBoxStyle.Exclamation, "Data missing")
            Exit Sub
        End If
        ' A sub-section is required only when the section already has some to choose from.
        If cboSub1.Items.Count > 0 And Trim(cboSub1.Text).Length = 0 Then
            MsgBox("You need to choose a sub-section for this code", MsgBoxStyle.Exclamation, "Data missing")
            Exit Sub
        End If

        ' The combos show descriptions, but the record stores the matching measure and process
        ' codes.
        MeasureCode = MeasureFromDescription(cboMeasure.SelectedItem)
        ProcessCode = ProcessFromDescription(cboProcess.SelectedItem)

        If Add AndAlso CodeExists(cboSection.Text, txtCode.Text) Then
            ' ensure the code does not already exist
            MsgBox("This code already exists. Please choose a different code", MsgBoxStyle.Exclamation, "Code already exists")
            Exit Sub
        End If

        Definition = txtDefinition.Text

        ' add the process to the definition if it was stripped out and has not been recreated
        If bStrippedProcess AndAlso Not UCase(txtDefinition.Text).StartsWith(UCase(Process)) Then
            Definition = Process & " " & Definition
        End If

        ' A standalone code takes its material and labour costs straight from the cells of grid
        ' row 0.
        If CombineCode.Length = 0 Then
            UpdateCode(cboSection.Text, _
                       txtCode.Text, _
                       Definition, _
                       cboSub1.Text, _
                       cboSub2.Text, _
                       cboSub3.Text, _
                       MeasureCode, _
                       ProcessCode, _
                       cboQuantifier.Text, _
                       dgvCosts.Rows(0).Cells(1).Value, _
                       dgvCosts.Rows(0).Cells(2).Value, _
                       "", _
                       CombineCode, _
                       1, _
                       False, _
                       IIf(chkZIPCodeAdjustment.Checked, 1, 0))
        Else
            ' Update the Codes table
            UpdateCode(cboSection.Text, _
                       txtCode.Text, _
                       Definition, _
                       cboSub1.Text, _
                       cboSub2.Text, _
                       cboSub3.Text, _
                       MeasureCode, _
                       ProcessCode, _
                       cboQuantifier.Text, _
                       0, _
                       0, _
                       "", _
                       CombineCode, _
                       1, _
                       False, _
                       IIf(chkZIPCodeAdjustment.Checked, 1, 0))

            ' Update the CodePricing table (if it's a combined code)
            For Each row In dgvCosts.Rows
                ' "Update" this item in the pricing table
                UpdateCodePricing(row.Tag, _
                                  row.Cells(1).Value, _
                                  row.Cells(2).Value)
            Next
        End If

        ' Setting DialogResult closes the modal form and reports a successful save to the caller.
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    ''' <summary>
    ''' Replaces an empty or non-numeric cell with 0. When the grid has more than one row, it
    ''' compares the edited row's costs with the stored costs for its Tag. If they differ and the
    ''' user does not answer Yes, the stored costs are restored.
    ''' </summary>
    Private Sub dgvCosts_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvCosts.CellEndEdit
        Dim ans As MsgBoxResult

        If dgvCosts.CurrentCell.Value Is Nothing Then dgvCosts.CurrentCell.Value = 0
        If Not IsNumeric(dgvCosts.CurrentCell.Value) Then dgvCosts.CurrentCell.Value = 0

        ' A single row means a standalone code, which can be edited freely without a warning.
        If dgvCosts.RowCount > 1 Then
            ' we are in a combination, and the user has edited the original price so warn them
            If dgvCosts.CurrentRow.Cells(1).Value <> CodeMaterialCost(P_ConnectionString, dgvCosts.CurrentRow.Tag) _
            Or dgvCosts.CurrentRow.Cells(2).Value <> CodeLaborCost(P_ConnectionString, dgvCosts.CurrentRow.Tag) Then
                ans = MsgBox("This price list item is a combination of one or more other items in the price list" & vbCrLf _
                             & "Directly editing the costs of this item (as opposed to editing its sub-items) will remove the association between the items." & vbCrLf _
                             & "Continuing means that the costs for this item will have to be maintained individually in future." & vbCrLf & vbCrLf _
                             & "OK to continue?", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNoCancel, "Combination Item")
                ' if not then restore the original amount
                If ans <> MsgBoxResult.Yes Then
                    ' Covers both No and Cancel, putting back the currency-formatted stored costs.
                    dgvCosts.CurrentRow.Cells(1).Value = Format(CodeMaterialCost(P_ConnectionString, dgvCosts.CurrentRow.Tag), "c")
                    dgvCosts.CurrentRow.Cells(2).Value = Format(CodeLaborCost(P_ConnectionString, dgvCosts.CurrentRow.Tag), "c")
                Else
                    ' the user wants to continue so simply remove
                    ' the reference to the "summed" code from this record
                    CombineCode = ""
                    ' if only two lines are displayed remove the combined line
                    If dgvCosts.Rows.Count = 2 Then dgvCosts.Rows.Remove(dgvCosts.Rows(1))
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Clears both deeper lists so no stale Sub2 or Sub3 choices remain, then loads the distinct
    ''' Sub2 values for the current section and Sub1. Sub3 is filled only when a Sub2 is chosen.
    ''' </summary>
    Private Sub cboSub1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboSub1.SelectedIndexChanged
        Dim cmd As OleDbCommand
        Dim strSQL As String
        Dim reader As OleDbDataReader

        cboSub2.Items.Clear()
        cboSub3.Items.Clear()

        Using con As New OleDbConnection(P_ConnectionString)
            Try
                con.Open()
            Catch ex As Exception
                MsgBox("Unable to open database" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Database Error")
                Exit Sub
            End Try

            Try
                ' The parameters are added in placeholder order: Section first, then Sub1.
                strSQL = "SELECT DISTINCT Sub2 FROM Codes WHERE [Section]=? AND Sub1=? ORDER BY Sub2"

                cmd = New OleDbCommand(strSQL, con)
                cmd.Parameters.AddWithValue("@Section", cboSection.Text)
                cmd.Parameters.AddWithValue("@Sub1", cboSub1.Text)
                reader = cmd.ExecuteReader(CommandBehavior.Default)
                While (reader.Read())
                    If IsDBNull(reader.Item(0)) = False AndAlso Trim(reader.Item(0).ToString).Length > 0 Then
                        cboSub2.Items.Add(reader.Item(0))
                    End If
                End While

                ' empty the data reader and close it
                reader.Close()
                reader = Nothing
            Catch
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Sub-section loading is driven by cboSection_TextChanged, which also fires while typing, so
    ''' this handler has nothing to do.
    ''' </summary>
    Private Sub cboSection_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboSection.SelectedIndexChanged
    End Sub

    ''' <summary>
    ''' Runs a database query on every text change, including each keystroke in the section box.
    ''' </summary>
    Private Sub cboSection_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboSection.TextChanged
        PopulateSubSection1()
    End Sub

    ''' <summary>
    ''' Loads the distinct Sub3 values matching all three current selections, after clearing the old
    ''' list.
    ''' </summary>
    Private Sub cboSub2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboSub2.SelectedIndexChanged
        Dim cmd As OleDbCommand
        Dim strSQL As String
        Dim reader As OleDbDataReader

        cboSub3.Items.Clear()

        Using con As New OleDbConnection(P_ConnectionString)
            Try
                con.Open()
            Catch ex As Exception
                MsgBox("Unable to open database" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Database Error")
                Exit Sub
            End Try

            Try
                ' The three parameters below must stay in Section, Sub1, Sub2 order to match the
                ' placeholders.
                strSQL = "SELECT DISTINCT Sub3 FROM Codes WHERE [Section]=? AND Sub1=? AND Sub2=? ORDER BY Sub3"

                cmd = New OleDbCommand(strSQL, con)
                cmd.Parameters.AddWithValue("@Section", cboSection.Text)
                cmd.Parameters.AddWithValue("@Sub1", cboSub1.Text)
                cmd.Parameters.AddWithValue("@Sub2", cboSub2.Text)
                reader = cmd.ExecuteReader(CommandBehavior.Default)
                While (reader.Read())
                    If IsDBNull(reader.Item(0)) = False AndAlso Trim(reader.Item(0).ToString).Length > 0 Then
                        cboSub3.Items.Add(reader.Item(0))
                    End If
                End While

                ' empty the data reader and close it
                reader.Close()
                reader = Nothing
            Catch
            End Try
        End Using
    End Sub
End Class
