' Fills the price list form's controls: a combo of price list databases found on disk, a section
' filter combo, the sections list view, and the colCodes collection of rows read from the Codes
' table. Sections come from colSections and filter names from colSectionFilters. DisplaySections
' filters by the section filter combo's current selection, so filtering applies only once that
' combo has an entry beyond "All Sections" selected. BuildCodesCollection queries the database
' through P_ConnectionString, prices each row from CombinedCosts with optional project ZIP
' adjustments, and stores each row as one pipe-delimited string.
Option Explicit On

Partial Public Class frmPriceList
    Inherits System.Windows.Forms.Form

#Region "Public Routines"

    Private Sub PopulatePriceListCombo()
        'Finds (if any) *.mdb's in My_Path starting with "P_"

        cboPriceList.Items.Clear()

        ' Only the top level of myPath is searched; each name loses its first two characters and
        ' ".mdb", so "P_Main.mdb" is listed as "Main".
        Dim Dir As New IO.DirectoryInfo(myPath)
        Dim Dbs() As IO.FileInfo = Dir.GetFiles("P_*.mdb")
        Dim Db As IO.FileInfo

        For Each Db In Dbs
            cboPriceList.Items.Add(Replace(Mid(Db.Name, 3), ".mdb", ""))
        Next Db

        ' The current database name is stripped the same way, so it matches its listed entry.
        cboPriceList.SelectedItem = Replace(Mid(P_DBName, 3), ".mdb", "")

    End Sub

    Private Sub PopulateSectionFilterCombo()
        Dim sFilter As String
        cboSectionFilter.Items.Clear()
        ' "All Sections" takes index 0, so each filter from colSectionFilters sits one index above
        ' its position in that collection.
        cboSectionFilter.Items.Add("All Sections")
        For Each sFilter In colSectionFilters
            cboSectionFilter.Items.Add(sFilter)
        Next

        Try
            ' A saved index that is out of range throws, and the empty Catch leaves the combo with
            ' no selection.
            cboSectionFilter.SelectedIndex = My.Settings.SectionFilter
        Catch
        End Try

    End Sub

    Private Sub DisplaySections()
        'Adds all rows in DB to lvwSections

        Dim xSection As clsSection
        Dim iRow As Integer
        Dim iSel As Integer

        iSel = -1

        'if not passed , get section from code
        If Section.Length = 0 And Code.Length > 0 Then
            ' When only a code is given, its section is looked up so that row can be selected
            ' below.
            Section = modPriceListDB.CodeSection(Code)
        End If

        'Get it all
        iRow = 0
        lvwSections.BeginUpdate()
        lvwSections.Items.Clear()


        Dim bInclude As Boolean
        For Each xSection In colSections

            bInclude = True

            ' Index 0 ("All Sections") and -1 (nothing selected) both show every section.
            If cboSectionFilter.SelectedIndex > 0 Then
                bInclude = False
                If xSection.SectionFilter.Contains(cboSectionFilter.Text) Then
                    bInclude = True
                End If
            End If

            If bInclude Then

                ' With all codes shown, excluded sections are greyed and tagged False; otherwise
                ' only included sections are added. iRow tracks the index of the item just added,
                ' since the list was cleared first.
                If chkAllCodes.Checked Then
                    lvwSections.Items.Add(xSection.Section)
                    lvwSections.Items(iRow).Tag = True
                    lvwSections.Items(iRow).SubItems.Add(xSection.Definition)
                    ' Matching ignores case; if several sections match, the last one is selected.
                    If UCase(xSection.Section) = UCase(Section) Then iSel = iRow
                    If xSection.Included = False Then
                        lvwSections.Items(iRow).ForeColor = Color.Gray
                        lvwSections.Items(iRow).Tag = False
                    End If
                    iRow = iRow + 1
                Else
                    If xSection.Included = True Then
                        lvwSections.Items.Add(xSection.Section)
                        lvwSections.Items(iRow).Tag = True
                        lvwSections.Items(iRow).SubItems.Add(xSection.Definition)
                        If UCase(xSection.Section) = UCase(Section) Then iSel = iRow
                        iRow = iRow + 1
                    End If
                End If
            End If

        Next xSection

        If lvwSections.Items.Count = 0 Then
            ' EndUpdate must still be called on this early exit to balance BeginUpdate.
            lvwSections.EndUpdate()
            Exit Sub
        End If

        'Select the right row
        If iSel > -1 Then
            lvwSections.Items(iSel).Selected = True 'This raises the "select" event
            ' The colours give the selected row a highlight of its own.
            lvwSections.Items(iSel).ForeColor = Color.White
            lvwSections.Items(iSel).BackColor = Color.DodgerBlue
            lvwSections.Items(iSel).EnsureVisible()
        End If
        lvwSections.EndUpdate()
    End Sub

    Private Sub BuildCodesCollection(ByVal Sub1 As String, ByVal Sub2 As String, ByVal Sub3 As String)
        'Find rows matching the above criteria and puts each row into the collection: colCodes
        Dim cmd As OleDb.OleDbCommand
        Dim dr As OleDb.OleDbDataReader

        Dim iLoaded As Integer = 0
        Dim iDisplayed As Integer = 0
        Dim sSQL As String = ""
        Dim sWhereClause As String
        Dim lCount As Long = 0
        Dim bPreLoaded As Boolean = False

        ' At startup, a grid that already has rows is not reloaded.
        If bStartUp = True And dgvCodes.Rows.Count > 0 Then
            Exit Sub
        End If

        colCodes.Clear()
        btnSearch.Enabled = False
        sWhereClause = BuildWhereSQL(Sub1, Sub2, Sub3)
        sSQL = "SELECT [Section],Code,Definition,MaterialCostPer,LaborCostPer,CombineCode,Included,Measure,Process,IgnoreZIPCodeAdjustment FROM Codes " & sWhereClause

        Using cnn As New OleDb.OleDbConnection(P_ConnectionString)

            Try
                cnn.Open()
            Catch ex As Exception
                MsgBox("Unable to open database" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Database Error")
                btnSearch.Enabled = True
                ' This path leaves before the end of the method, so the button is re-enabled here;
                ' Using still closes the connection.
                Exit Sub
            End Try

            grpLoading.Visible = True
            prgLoading.Value = 0
            prgLoading.Maximum = myPreferences.MaxDisplayCodes
            bStopDisplay = False
            bPreLoaded = False

            Try
                iLoaded = 0
                cmd = New OleDb.OleDbCommand(sSQL, cnn)
                dr = cmd.ExecuteReader(CommandBehavior.Default)
                While dr.Read()
                    Dim sglCost As Single = 0
                    ' CombinedCosts returns "material|labor". With material 10, labor 5 and ZIP
                    ' adjustments of 10 and -20, the cost is 11.00 + 4.00 = 15.00; with no project
                    ' or a nonzero IgnoreZIPCodeAdjustment, it is 15.00.
                    Dim sArray() As String = Split(CombinedCosts(CStr(dr("Code"))), "|")
                    sglCost = CSng(sArray(0)) + CSng(sArray(1))
                    If Not myProject Is Nothing Then
                        If dr("IgnoreZIPCodeAdjustment") = 0 Then
                            sglCost = CSng(Math.Round(CSng(sArray(0)) + (CSng(sArray(0)) * myProject.ZIPMaterialsAdjustment / 100), 2) + System.Math.Round(CSng(sArray(1)) + (CSng(sArray(1)) * myProject.ZIPLaborAdjustment / 100), 2))
                        End If
                    End If

                    ' Field order: section, code, definition, formatted cost, measure, included,
                    ' process.
                    colCodes.Add(dr("Section") & "|" & dr("Code") & "|" & dr("Definition") & "|" & Format(sglCost, "#,##0.00") & "|" & dr("Measure") & "|" & dr("Included") & "|" & dr("Process"))
                    iLoaded = iLoaded + 1
                    lblLoading.Text = "Loading ... " & CStr(iLoaded)
                    iDisplayed = iDisplayed + 1
                    ' The user is asked only once, when the count first exceeds the limit; only
                    ' Yes stops, while No or Cancel loads the rest without asking again.
                    If iDisplayed > myPreferences.MaxDisplayCodes Then
                        If bPreLoaded = False Then
                            bPreLoaded = True
                            If MsgBox("The list of items exceeds the " & Format(myPreferences.MaxDisplayCodes, "###,##0") & " limit that you have set as a preference" & vbCrLf & "Do you want to stop here?", MsgBoxStyle.Question Or MsgBoxStyle.YesNoCancel, "Stop Search?") = MsgBoxResult.Yes Then
                                Exit While
                            End If
                        End If
                    End If

                    ' The progress value is capped at Maximum, since a larger value would throw.
                    If iDisplayed <= prgLoading.Maximum Then prgLoading.Value = iDisplayed
                    ' DoEvents lets the form repaint and lets other handlers set bStopDisplay to
                    ' end the loop.
                    Application.DoEvents()
                    If bStopDisplay Then
                        Exit While
                    End If
                End While
                dr.Close()
                dr = Nothing
            Catch ex As Exception
                ' Rows added before the error stay in colCodes.
                MsgBox("Unable to load all codes" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Database Error")
            End Try

        End Using
        btnSearch.Enabled = True
        grpLoading.Visible = False
    End Sub

#End Region

End Class
