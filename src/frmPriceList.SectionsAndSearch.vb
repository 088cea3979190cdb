' Lets the user browse price-list sections, search their codes by up to five keywords, and collect
' chosen codes into colItems. The Shown handler seeds the process-verb table, fills the combos and
' sets up the section state. The search button then lists sections, fills colCodes through
' BuildCodesCollection and shows them with DisplayCodes. BuildWhereSQL turns the section,
' sub-section, keyword and show-all settings into a WHERE/ORDER BY clause. Shared flags connect
' the handlers: bStartUp and bSearching mute change events that the code fires itself, and
' bStopDisplay lets the Stop button cut a search short.
Imports System.ComponentModel
Imports System.Collections.Generic

Partial Public Class frmPriceList
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs each time the form is shown. A PriceListUpdateInProgress of -1 means no update is
    ''' running; any other value is the count done so far and only triggers a warning, so the form
    ''' still opens.
    ''' </summary>
    Private Sub frmPriceList_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        If PriceListUpdateInProgress > -1 Then
            MsgBox("Your Craftsman price list is being updated right now" & vbCrLf & _
                   PriceListUpdateInProgress & " of " & PriceListUpdateTotal & " items have been completed" & vbCrLf & _
                   "You can continue, but some data may not be available", MsgBoxStyle.Exclamation, "Price List Update in progress")
        End If

        pnlTreeView.Visible = False

        'populate initial data
        Call modPriceListDB.LoadSections()

        ' Builds the table that pairs each wording of a process with its short code. Both the "&"
        ' and "and" spellings map to the same code (RS or RR). Phrases that contain "Remove" or
        ' "Replace" are added before the bare words, so a scan in insertion order meets the longer
        ' wording first.
        Dim procVerb As clsStrippedProcess

        'build the stripped process verb collection
        procVerb = New clsStrippedProcess
        procVerb.StrippedVerb = "Added Cost for"
        procVerb.ProcessCode = "ADD"
        colProcessVerbs.Add(procVerb)
        procVerb = New clsStrippedProcess
        procVerb.StrippedVerb = "Remove & Reinstall"
        procVerb.ProcessCode = "RS"
        colProcessVerbs.Add(procVerb)
        procVerb = New clsStrippedProcess
        procVerb.StrippedVerb = "Remove and Reinstall"
        procVerb.ProcessCode = "RS"
        colProcessVerbs.Add(procVerb)
        procVerb = New clsStrippedProcess
        procVerb.StrippedVerb = "Remove and Replace"
        procVerb.ProcessCode = "RR"
        colProcessVerbs.Add(procVerb)
        procVerb = New clsStrippedProcess
        procVerb.StrippedVerb = "Remove & Replace"
        procVerb.ProcessCode = "RR"
        colProcessVerbs.Add(procVerb)
        procVerb = New clsStrippedProcess
        procVerb.StrippedVerb = "Replace"
        procVerb.ProcessCode = "REP"
        colProcessVerbs.Add(procVerb)
        procVerb = New clsStrippedProcess
        procVerb.StrippedVerb = "Remove"
        procVerb.ProcessCode = "REM"
        colProcessVerbs.Add(procVerb)
        procVerb = New clsStrippedProcess
        procVerb.StrippedVerb = "Minimum Charge for"
        procVerb.ProcessCode = "MC"
        colProcessVerbs.Add(procVerb)

        Call PopulatePriceListCombo()

        Call PopulateSectionFilterCombo()

        'load initial data
        lblSection.Text = Section

        ' With no current Section there is nothing to restrict a search to, so the single-section
        ' option is switched off; otherwise it starts checked and the tree is prepared.
        If lblSection.Text.Length = 0 Then
            chkThisSectionOnly.Enabled = False
            chkThisSectionOnly.Checked = False
        Else
            chkThisSectionOnly.Enabled = True
            chkThisSectionOnly.Checked = True
            'pre-load the treeview data
            Call BuildTreeView()
        End If

        bStartUp = True
        bStartUp = False

        grpLoading.Visible = False

        ' Picks start empty on every showing of the form, so codes chosen earlier are not carried
        ' into the next use.
        colItems.Clear()

        btnAddCode.Enabled = False

        ' Only the first keyword box decides whether a search runs on its own, so text placed
        ' there before showing gives immediate results.
        If txtKeywords1.TextLength > 0 Then btnSearch.PerformClick()

    End Sub


    Private Sub lvwSections_ColumnWidthChanged(sender As Object, e As ColumnWidthChangedEventArgs) Handles lvwSections.ColumnWidthChanged
        ' Keeps the section filter combo exactly as wide as the first column it sits above.
        cboSectionFilter.Width = lvwSections.Columns(0).Width
    End Sub

    Private Sub lvwSections_MouseClick(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles lvwSections.MouseClick
        'hide the section treeview - don't need it here
        pnlTreeView.Visible = False
        ' A right-click on a selection opens the section menu, with wording matched to one or many
        ' sections; any other click rebuilds the tree instead.
        If lvwSections.SelectedItems.Count > 0 And e.Button = Windows.Forms.MouseButtons.Right Then
            If lvwSections.SelectedItems.Count = 1 Then
                HideTheseSectionsInFutureSearchesToolStripMenuItem.Text = "Hide this Section and all its codes in future searches"
                ShowTheseSectionsInFutureSearchesToolStripMenuItem.Text = "Show this Section and all its codes in future searches"
            Else
                HideTheseSectionsInFutureSearchesToolStripMenuItem.Text = "Hide these Sections and all their codes in future searches"
                ShowTheseSectionsInFutureSearchesToolStripMenuItem.Text = "Show these Sections and all their codes in future searches"
            End If
            mnuSections.Show(Cursor.Position.X, Cursor.Position.Y)
        Else
            'reload data if user displays the tree now
            Call BuildTreeView()
        End If
    End Sub

    ''' <summary>
    ''' Repaints the list by hand: selected rows are white on blue, and unselected rows whose Tag is
    ''' False are gray. Picking exactly one section makes it the current Section and resets the
    ''' search boxes.
    ''' </summary>
    Private Sub lvwSections_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lvwSections.SelectedIndexChanged
        ' btnSearch sets bSearching while DisplaySections refills this list, so the selection
        ' changes it causes do not reset Section or the keywords mid-search.
        If bSearching Then Exit Sub

        Dim itm As ListViewItem

        For Each itm In lvwSections.Items
            If itm.Selected Then
                itm.ForeColor = Color.White
                itm.BackColor = Color.DodgerBlue
            Else
                If itm.Tag = False Then
                    itm.ForeColor = Color.Gray
                Else
                    itm.ForeColor = lvwSections.ForeColor
                End If
                itm.BackColor = lvwSections.BackColor
            End If
        Next

        Select Case lvwSections.SelectedItems.Count
            Case 1

                dgvCodes.Visible = True
                dgvCodes.Rows.Clear()

                ' Ampersands in the description are doubled because a Label reads a single "&" as
                ' a mnemonic marker; "Doors & Windows" becomes "Doors && Windows" and shows one
                ' "&".
                Section = lvwSections.SelectedItems(0).Text
                lblSection.Text = Section & vbCrLf & Replace(lvwSections.SelectedItems(0).SubItems(1).Text, "&", "&&")
                chkThisSectionOnly.Text = "'" & Section & "' section only"
                chkThisSectionOnly.Enabled = True
                ' bStartUp is raised around the Checked change so
                ' chkThisSectionOnly_CheckedChanged exits early instead of showing the tree panel
                ' and starting a search.
                bStartUp = True
                chkThisSectionOnly.Checked = True
                bStartUp = False

                ' A newly chosen section starts with empty keyword boxes, so its first listing is
                ' not narrowed by the old words.
                txtKeywords1.Text = ""
                txtKeywords2.Text = ""
                txtKeywords3.Text = ""
                txtKeywords4.Text = ""
                txtKeywords5.Text = ""

            Case 0
                btnAddCode.Enabled = False
        End Select

    End Sub

    Private Sub btnSearch_Click(sender As Object, e As EventArgs) Handles btnSearch.Click
        ' Exits when there are no keywords and the search is not limited to one section, since the
        ' clause would then be just Included=1 and match every included code.
        If txtKeywords1.TextLength = 0 And txtKeywords2.TextLength = 0 And txtKeywords3.TextLength = 0 And txtKeywords4.TextLength = 0 And txtKeywords5.TextLength = 0 And Not chkThisSectionOnly.Checked Then Exit Sub

        Cursor = Cursors.WaitCursor
        Application.DoEvents()

        ' Raised before DisplaySections so the section list's SelectedIndexChanged handler ignores
        ' the selection churn.
        bSearching = True    'to disable sections view changes fired automatically on keyword search

        pnlTreeView.Visible = False

        DisplaySections()

        ' Empty sub-section arguments mean no Sub1/Sub2/Sub3 restriction is applied for a plain
        ' search.
        Call BuildCodesCollection("", "", "")

        'bStopDisplay is set to true if user clicks stop button.  If user clicks stop then display the codes
        'collected before cancelation
        If Not bStopDisplay Then Call DisplayCodes("", "", "")


        bSearching = False

        Cursor = Cursors.Arrow
        Application.DoEvents()

        ' When a single-section search finds nothing, the user is offered a wider search.
        ' Unchecking the box runs chkThisSectionOnly_CheckedChanged, which repeats the search
        ' across all sections if any keyword is set.
        If dgvCodes.Rows.Count = 0 Then
            If chkThisSectionOnly.Checked And Section.Length > 0 Then
                If MsgBox("No matching items found in the '" & Section & "' section" & vbCrLf & _
                          "Do you want to do the same search in all sections?", MsgBoxStyle.OkCancel Or MsgBoxStyle.AbortRetryIgnore Or MsgBoxStyle.Question, "Search found no results") = vbYes Then
                    chkThisSectionOnly.Checked = False
                End If
            Else
                MsgBox("No items found that match your search criteria", MsgBoxStyle.Information, "No search results")
            End If
        End If

    End Sub


    ''' <summary>
    ''' Builds the clause that follows a SELECT. For example, Section "Roof" with section-only
    ''' checked, keyword 1 "shingle", keyword 3 "3 tab", and Sub1 "Flashing" with no Sub2 gives:
    ''' WHERE [Section]='Roof' AND (Definition LIKE '%shingle%' AND Definition LIKE '%3 tab%') AND
    ''' Included=1 AND Sub1='Flashing' AND (Sub2='' OR Sub2 IS NULL) AND (Sub3='' OR Sub3 IS NULL)
    ''' ORDER BY [Section],Process,Code.
    ''' </summary>
    Private Function BuildWhereSQL(Sub1 As String, Sub2 As String, Sub3 As String) As String
        Dim Where As String = ""
        Dim SectionFilter As String
        Dim i As Integer
        Dim SectionSql As String

        i = 0

        ' Single quotes are doubled so values stay inside their SQL string literals; "O'Neil"
        ' becomes "O''Neil".
        Sub1 = Replace(Sub1, "'", "''")
        Sub2 = Replace(Sub2, "'", "''")
        Sub3 = Replace(Sub3, "'", "''")

        ' Nothing values become empty strings here, so the Length tests below do not fail on them.
        If Sub1 Is Nothing Then Sub1 = ""
        If Sub2 Is Nothing Then Sub2 = ""
        If Sub3 Is Nothing Then Sub3 = ""

        SectionSql = Replace(Section, "'", "''")

        SectionFilter = ""
        If Sub1.Length > 0 Then
            ' Sub1 "?" and a blank Sub1 both select codes that have no first-level sub-section.
            If Sub1 = "?" Then
                'Unassigned
                SectionFilter = " AND (Sub1='' OR Sub1 IS NULL) "
            Else
                If Trim(Sub1).Length = 0 Then
                    SectionFilter = " AND (Sub1='' OR Sub1 IS NULL) "
                Else
                    SectionFilter = " AND Sub1='" & Sub1 & "' "
                End If
                ' Each lower level is matched only when the level above is given, and a level left
                ' empty must be empty or NULL in the table. Choosing Sub1 alone therefore shows
                ' codes that sit directly under Sub1, not those deeper in its Sub2 branches.
                If Sub2.Length > 0 Then
                    SectionFilter = SectionFilter & "AND Sub2='" & Sub2 & "' "
                    If Sub3.Length > 0 Then
                        SectionFilter = SectionFilter & "AND Sub3='" & Sub3 & "' "
                    Else
                        SectionFilter = SectionFilter & "AND (Sub3='' OR Sub3 IS NULL) "
                    End If
                Else
                    SectionFilter = SectionFilter & "AND (Sub2='' OR Sub2 IS NULL) AND (Sub3='' OR Sub3 IS NULL) "
                End If
            End If
        End If

        If txtKeywords1.TextLength > 0 Or txtKeywords2.TextLength > 0 Or txtKeywords3.TextLength > 0 Or txtKeywords4.TextLength > 0 Or txtKeywords5.TextLength > 0 Then
            'keyword search mode
            Dim Keywords() As String

            ' Keyword 1 always goes into the clause. If its box is empty, LIKE '%%' matches any
            ' non-null Definition and adds no narrowing.
            Keywords = New String() {Replace(txtKeywords1.Text, "'", "''"), Replace(txtKeywords2.Text, "'", "''"), Replace(txtKeywords3.Text, "'", "''"), Replace(txtKeywords4.Text, "'", "''"), Replace(txtKeywords5.Text, "'", "''")}
            If chkThisSectionOnly.Checked Then
                Where = " WHERE [Section]='" & SectionSql & "' AND (Definition LIKE '%" & Keywords(0) & "%'"
            Else
                Where = " WHERE (Definition LIKE '%" & Keywords(0) & "%'"
            End If
            ' Keywords 2 to 5 are added only when they are not blank after trimming. All terms are
            ' joined with AND, so a definition must contain every word, in any order.
            For i = 1 To 4
                If Trim(Keywords(i)).Length > 0 Then
                    Where = Where & " AND Definition LIKE '%" & Keywords(i) & "%'"
                End If
            Next
            Where = Where & ") AND Included=1 " & SectionFilter & " ORDER BY [Section],Process,Code"
        Else
            If chkThisSectionOnly.Checked Then

                Where = " WHERE [Section]='" & SectionSql & "' AND Included=1 " & SectionFilter & " ORDER BY [Section],Process,Code"
            Else
                Where = " WHERE Included=1 " & SectionFilter & " ORDER BY [Section],Process,Code"
            End If
        End If

        ' With the all-codes option checked, the Included=1 term is taken out by text replacement
        ' on the forms the clause is built in above, so excluded codes can match too.
        If chkAllCodes.Checked Then
            Where = Replace(Where, "WHERE Included=1 AND ", "WHERE ")
            Where = Replace(Where, "WHERE Included=1 ", "WHERE ")
            Where = Replace(Where, "AND Included=1 ", " ")
        End If

        Return Where

    End Function

    ''' <summary>
    ''' Copies each selected grid row into colItems and clears Cancelled so the caller sees a
    ''' confirmed selection. The key joins the connection string, the code in cell 1 and the row
    ''' Tag, so one code from two price lists stays as two entries.
    ''' </summary>
    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        'add the selected items to the items collection

        'First check if a single item is being edited (exists colItems with count > 0 and EditItem > -1) then
        'don't allow selection of more than one Code

        If EditItem > -1 And dgvCodes.SelectedRows.Count > 1 Then
            MsgBox("You are editing a single line item. You cannot select multiple price list items", MsgBoxStyle.Exclamation, "Editing Mode")
            Exit Sub
        End If

        Dim qtyitem As String
        Dim itm As DataGridViewRow

        Cancelled = False

        Try

            For Each itm In dgvCodes.SelectedRows

                qtyitem = P_ConnectionString & "|" & itm.Cells(1).Value & "|" & itm.Tag       'named colItems

                ' The Contains test and the ignored Add exception together keep a code that was
                ' already picked from being added a second time.
                If Not colItems.Contains(qtyitem) Then

                    Try
                        colItems.Add(qtyitem, qtyitem)
                    Catch ex As Exception
                        'object already in collection (don't care)
                    End Try


                End If

            Next

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Shared by the four frequency filters. CheckedChanged fires for the button being cleared and
    ''' for the one being set, so testing sender.checked gives one search per click.
    ''' </summary>
    Private Sub RadioButtons(sender As Object, e As EventArgs) Handles rdoFrequent.CheckedChanged, rdoRecent.CheckedChanged, rdoAllUsed.CheckedChanged, rdoAll.CheckedChanged
        If bStartUp Then Exit Sub
        'searches will refresh whenever a filter is clicked
        If sender.checked Then btnSearch.PerformClick()
    End Sub

    ''' <summary>
    ''' The tree panel is shown only while searching within one section. If any keyword is present,
    ''' the search is rerun at once with the new scope.
    ''' </summary>
    Private Sub chkThisSectionOnly_CheckedChanged(sender As Object, e As EventArgs) Handles chkThisSectionOnly.CheckedChanged
        If bStartUp Then Exit Sub
        pnlTreeView.Visible = chkThisSectionOnly.Checked
        If Section.Length > 0 Then
            chkThisSectionOnly.Text = "Search '" & Section & "' section only"
        Else
            chkThisSectionOnly.Text = "Search ALL sections"
        End If
        'give us search results automatically
        If txtKeywords1.TextLength > 0 Or txtKeywords2.TextLength > 0 Or txtKeywords3.TextLength > 0 Or txtKeywords4.TextLength > 0 Or txtKeywords5.TextLength > 0 Then btnSearch.PerformClick()
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        ' Hides instead of closing, so the form instance and its colItems and Cancelled values
        ' stay alive for the caller.
        Me.Hide()
    End Sub

    ''' <summary>
    ''' Sets the flag that btnSearch reads after BuildCodesCollection; when it is set, the grid
    ''' update through DisplayCodes is skipped.
    ''' </summary>
    Private Sub btnStop_Click(sender As Object, e As EventArgs) Handles btnStop.Click
        'stop displaying codes at current position and stop filling the colCodes collection
        bStopDisplay = True
    End Sub

    ''' <summary>
    ''' Same pattern as the section list: the code menu opens only for a right-click on a selection,
    ''' with singular or plural wording and the current Section in the move option.
    ''' </summary>
    Private Sub dgvCodes_MouseClick(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles dgvCodes.MouseClick
        'display right-click options only if we've selected something
        If dgvCodes.SelectedRows.Count > 0 And e.Button = Windows.Forms.MouseButtons.Right Then
            If dgvCodes.SelectedRows.Count = 1 Then
                HideTheseCodesMenuItem.Text = "Hide this Code in future searches"
                ShowTheseCodesMenuItem.Text = "Show this Code in future searches"
                MoveTheseCodesIntoANewSubsectionToolStripMenuItem.Text = "Change sub-sections for this Code"
                MoveTheseCodesToANewSectionToolStripMenuItem.Text = "Move this code from '" & Section & "' to another section"
            Else
                HideTheseCodesMenuItem.Text = "Hide these Codes in future searches"
                ShowTheseCodesMenuItem.Text = "Show these Codes in future searches"
                MoveTheseCodesIntoANewSubsectionToolStripMenuItem.Text = "Change sub-sections for these Codes"
                MoveTheseCodesToANewSectionToolStripMenuItem.Text = "Move these Codes from '" & Section & "' to another section"
            End If
            mnuCodes.Show(Cursor.Position.X, Cursor.Position.Y)
        End If
    End Sub

    ''' <summary>
    ''' HideSection is called with 0 for hide here and 1 for show in the matching handler. The
    ''' sections are then reloaded and redisplayed so the gray marking reflects the change.
    ''' </summary>
    Private Sub HideTheseSectionsInFutureSearchesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles HideTheseSectionsInFutureSearchesToolStripMenuItem.Click
        Dim lvi As ListViewItem

        For Each lvi In lvwSections.SelectedItems
            HideSection(lvi.Text, 0)
        Next

        'reload the dictionaries
        Call LoadSections()

        DisplaySections()

    End Sub

    Private Sub ShowTheseSectionsInFutureSearchesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ShowTheseSectionsInFutureSearchesToolStripMenuItem.Click
        Dim lvi As ListViewItem

        For Each lvi In lvwSections.SelectedItems
            HideSection(lvi.Text, 1)
        Next

        'reload the dictionaries
        Call LoadSections()

        DisplaySections()
    End Sub

    ''' <summary>
    ''' The section list is always refreshed, while the tree and codes are rebuilt only when the
    ''' tree panel is visible. The depth of the selected tree node sets the arguments: level 0
    ''' passes Sub1 only, level 1 passes Sub1 and Sub2, and level 2 passes all three, read from the
    ''' node's ancestors.
    ''' </summary>
    Private Sub chkAllCodes_CheckedChanged(sender As Object, e As EventArgs) Handles chkAllCodes.CheckedChanged

        DisplaySections()

        If Not pnlTreeView.Visible Then Exit Sub

        ' Errors are swallowed here; with no node selected yet, reading SelectedNode.Level throws
        ' and nothing is redisplayed.
        Try

            'rebuild the treeview
            Call BuildTreeView()

            'rebuild the codes list to display any hidden but needed codes
            Select Case tvwCodes.SelectedNode.Level
                Case 0
                    colCodes.Clear()
                    DisplayCodes(tvwCodes.SelectedNode.Text, "", "")
                    btnAddCode.Enabled = True
                Case 1
                    colCodes.Clear()
                    DisplayCodes(tvwCodes.SelectedNode.Parent.Text, tvwCodes.SelectedNode.Text, "")
                    btnAddCode.Enabled = True
                Case 2
                    colCodes.Clear()
                    DisplayCodes(tvwCodes.SelectedNode.Parent.Parent.Text, tvwCodes.SelectedNode.Parent.Text, tvwCodes.SelectedNode.Text)
                    btnAddCode.Enabled = True
            End Select


        Catch
            'error in the initialization stage
        End Try


    End Sub

    ''' <summary>
    ''' Marks each selected code hidden (0) through its row Tag, then reruns the search so the grid
    ''' drops or updates those rows.
    ''' </summary>
    Private Sub HideTheseCodesMenuItem_Click(sender As Object, e As EventArgs) Handles HideTheseCodesMenuItem.Click
        Dim itm As DataGridViewRow

        For Each itm In dgvCodes.SelectedRows
            HideCode(itm.Tag, 0)
        Next


        btnSearch.PerformClick()

    End Sub

    ''' <summary>
    ''' The same as hiding but passes 1, and the search is rerun so the grid shows the new state.
    ''' </summary>
    Private Sub ShowTheseCodesMenuItem_Click(sender As Object, e As EventArgs) Handles ShowTheseCodesMenuItem.Click
        Dim itm As DataGridViewRow

        For Each itm In dgvCodes.SelectedRows
            HideCode(itm.Tag, 1)
        Next


        btnSearch.PerformClick()

    End Sub

    ''' <summary>
    ''' Adds the selection to colItems under the same duplicate rules as btnOK. It then updates the
    ''' running count and clears the grid selection, so the form stays open for more picks.
    ''' </summary>
    Private Sub btnDrop_Click(sender As Object, e As EventArgs) Handles btnDrop.Click

        If EditItem > -1 And dgvCodes.SelectedRows.Count > 1 Then
            MsgBox("You are editing a single line item. You cannot select multiple price list items", MsgBoxStyle.Exclamation, "Editing Mode")
            Exit Sub
        End If

        Dim qtyitem As String
        Dim itm As DataGridViewRow
        Dim qtyitem1 As DataGridViewRow

        Try
            For Each itm In dgvCodes.SelectedRows

                qtyitem = P_ConnectionString & "|" & itm.Cells(1).Value & "|" & itm.Tag       'named colItems

                'PriceList|Code|Key is used as the key so that a code selected twice is not duplicated
                If Not colItems.Contains(qtyitem) Then
                    Try
                        colItems.Add(qtyitem, qtyitem)
                    Catch ex As Exception
                        'object already in collection (don't care)
                    End Try
                End If
            Next

        Catch ex As Exception
            'error message
        End Try

        ' Shows the total number of distinct picks so far, not just those added by this click.
        lblCount.Text = CStr(colItems.Count) & " items"


        'Reset selection for next class of codes
        For Each qtyitem1 In dgvCodes.SelectedRows
            qtyitem1.Selected = False
        Next
    End Sub

    Private Sub AddToEstimateToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AddToEstimateToolStripMenuItem.Click
        ' The context-menu entry reuses btnDrop, so its edit-mode guard and duplicate handling
        ' apply here too.
        btnDrop.PerformClick()
    End Sub


    ''' <summary>
    ''' Clears the keywords and the grid but leaves Section and the section-only option as they are.
    ''' </summary>
    Private Sub btnClearSearch_Click(sender As Object, e As EventArgs) Handles btnClearSearch.Click
        txtKeywords1.Text = ""
        txtKeywords2.Text = ""
        txtKeywords3.Text = ""
        txtKeywords4.Text = ""
        txtKeywords5.Text = ""
        dgvCodes.Rows.Clear()
    End Sub

    ''' <summary>
    ''' Switching price lists points the form at another database file: an item "Standard" gives
    ''' P_Standard.mdb in myPath, opened through the Jet OLE DB provider. ModifyPriceDatabase runs
    ''' on every change. Sections reload only after startup, because the Shown handler loads them
    ''' itself.
    ''' </summary>
    Private Sub cboPriceList_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboPriceList.SelectedIndexChanged

        P_DBName = "P_" & cboPriceList.SelectedItem & ".mdb"
        P_ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & myPath & "\" & P_DBName & ";Persist Security Info=False"

        Call ModifyPriceDatabase(P_ConnectionString)

        'Load and populate the Sections list in cboSectionsFilter
        If Not bStartUp Then
            Call LoadSections()
            Call PopulateSectionFilterCombo()
        End If


    End Sub

    ''' <summary>
    ''' Only reachable with exactly one section selected, since mnuSections_Opening hides this entry
    ''' otherwise. The old name goes into the Tag so the dialog keeps both old and new names.
    ''' </summary>
    Private Sub RenameThisSectionToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RenameThisSectionToolStripMenuItem.Click
        'rename the selected section
        Dim frm As New frmAddSection

        frm.Add = False
        frm.txtSection.Text = lvwSections.SelectedItems(0).Text
        frm.txtSection.Tag = lvwSections.SelectedItems(0).Text
        frm.txtDescription.Text = lvwSections.SelectedItems(0).SubItems(1).Text
        frm.ShowDialog()

        'reload any section changes
        Call LoadSections()
        Call DisplaySections()

    End Sub

    ''' <summary>
    ''' A Nothing Tag together with Add=True tells the dialog there is no old name. Anything other
    ''' than OK leaves the lists untouched.
    ''' </summary>
    Private Sub btnAddSection_Click(sender As Object, e As EventArgs) Handles btnAddSection.Click
        Dim frm As New frmAddSection

        'add a new section
        frm.Add = True
        frm.txtSection.Text = ""
        frm.txtSection.Tag = Nothing
        frm.txtDescription.Text = ""
        If frm.ShowDialog() <> DialogResult.OK Then Exit Sub

        MsgBox("Your new Section is empty and has no Codes. To show it in the Sections list, please check the 'Show All Codes' option", _
               MsgBoxStyle.Information, _
               "New Section Added")

        'refresh the price list
        Call LoadSections()
        Call DisplaySections()


    End Sub

    ''' <summary>
    ''' Rename, delete and add-code act on a single section, so they and their separators appear
    ''' only when exactly one section is selected.
    ''' </summary>
    Private Sub mnuSections_Opening(sender As Object, e As CancelEventArgs) Handles mnuSections.Opening
        'configure the menu options
        Dim bShow As Boolean

        bShow = False

        If lvwSections.SelectedItems.Count = 1 Then bShow = True

        RenameThisSectionToolStripMenuItem.Visible = bShow
        DeleteThisSectionToolStripMenuItem.Visible = bShow
        AddANewCodeToThisSectionToolStripMenuItem.Visible = bShow
        ToolStripSeparator2.Visible = bShow
        ToolStripSeparator3.Visible = bShow

    End Sub

    ''' <summary>
    ''' Only a Yes answer continues; No and Cancel both leave the section in place.
    ''' </summary>
    Private Sub DeleteThisSectionToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DeleteThisSectionToolStripMenuItem.Click
        'check for permission 
        If Not MsgBox("Are you sure you want to DELETE this Section and all its Codes?" & vbCrLf & "This action is permanent", _
                  MsgBoxStyle.YesNoCancel Or MsgBoxStyle.Question, _
                  "Delete Section?") = MsgBoxResult.Yes Then Exit Sub

        'delete the section
        DeleteSection(lvwSections.SelectedItems(0).Text)

        Call LoadSections()
        Call DisplaySections()


    End Sub

    ''' <summary>
    ''' Edit and copy appear only for a single row, and copy also requires that the code is not
    ''' already combined. Combine needs exactly two rows, neither of them combined. Show appears
    ''' only when at least one selected code is hidden.
    ''' </summary>
    Private Sub mnuCodes_Opening(sender As Object, e As CancelEventArgs) Handles mnuCodes.Opening
        Dim bShow As Boolean
        Dim i As Integer

        bShow = False

        If dgvCodes.SelectedRows.Count = 1 Then bShow = True

        ToolStripSeparator5.Visible = bShow

        EditThisCodeToolStripMenuItem.Visible = bShow

        'Copy this code should also not be available if:
        '1) the selected code is already a combined code
        '2) there is more than one code selected
        If bShow And Not CodeIsCombined(Section, dgvCodes.SelectedRows(0).Tag) Then
            CopyThisCodeToMakeANewOneToolStripMenuItem.Visible = True
        Else
            CopyThisCodeToMakeANewOneToolStripMenuItem.Visible = False
        End If

        CombineTheseTwoCodesIntoOneToolStripMenuItem.Visible = False
        ' AndAlso makes sure both rows exist before their Tags are read at indexes 0 and 1.
        If dgvCodes.SelectedRows.Count = 2 _
            AndAlso (Not CodeIsCombined(Section, dgvCodes.SelectedRows(0).Tag) _
            And Not CodeIsCombined(Section, dgvCodes.SelectedRows(1).Tag)) Then
            CombineTheseTwoCodesIntoOneToolStripMenuItem.Visible = True
        End If

        AddToEstimateToolStripMenuItem.Text = IIf(bShow, "Add this Code to your Estimate", "Add these Codes to your Estimate")
        HideTheseCodesMenuItem.Text = IIf(bShow, "Hide this Code in future Searches", "Hide these Codes in future Searches")
        ShowTheseCodesMenuItem.Text = IIf(bShow, "Show this Code in future Searches", "Show these Codes in future Searches")
        DeleteThisCodeToolStripMenuItem.Text = IIf(bShow, "Delete this Code", "Delete these Codes")
        MoveTheseCodesIntoANewSubsectionToolStripMenuItem.Text = IIf(bShow, "Move this Code into a new sub-section", "Move these Codes into a new sub-section")

        'determine how many hidden codes there are, and decide whether or not to present
        'a 'Show them in future searches' option to the menu options
        i = 0
        For Each dgvr As DataGridViewRow In dgvCodes.SelectedRows
            If CodeIsHidden(Section, dgvr.Tag) Then
                i += 1
            End If
        Next

        If i > 0 Then
            ShowTheseCodesMenuItem.Visible = True
        Else
            ShowTheseCodesMenuItem.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Reuses the add-code button's handler, so the menu and the button behave the same way.
    ''' </summary>
    Private Sub AddANewCodeToThisSectionToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AddANewCodeToThisSectionToolStripMenuItem.Click
        btnAddCode.PerformClick()
    End Sub
End Class
