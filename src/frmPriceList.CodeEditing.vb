' Runs the code-editing actions of the price list form. Menu and button handlers open the
' frmAddCode, frmSubSection or frmMoveSection dialog, filled from the selected dgvCodes rows and
' the selected tvwCodes node. Each row's Tag holds its code key, and a node's level (0 to 2) gives
' the depth of its sub-section path. After a dialog closes, the add, edit, copy, combine and
' delete handlers empty colCodes and call DisplayCodes with that node path, while the handlers
' that rename or move sub-sections call BuildTreeView instead. The file also colours the selected
' tree node and lets a grid combo cell switch a row between combined codes.
Imports System.Math
Imports System.ComponentModel
Imports VB = Microsoft.VisualBasic
Imports VBA = Microsoft.VisualBasic.Strings
Imports System.Drawing.Drawing2D
Imports System.Drawing.Text

Partial Public Class frmPriceList
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Opens frmAddCode in edit mode (Add = False), loaded from the first selected row, with
    ''' section, price list and code locked. Cancel returns at once. Any other result reloads the
    ''' grid for the selected tree node.
    ''' </summary>
    Private Sub EditThisCodeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditThisCodeToolStripMenuItem.Click
        Dim frm As New frmAddCode
        Dim subSectionParts() As String

        With frm
            .Add = False
            .cboSection.Text = Section
            .cboSection.Enabled = False
            .cboPriceList.Text = cboPriceList.Text
            .cboPriceList.Enabled = False
            .txtCode.Text = dgvCodes.SelectedRows(0).Tag
            .txtCode.Tag = dgvCodes.SelectedRows(0).Tag
            .txtCode.Enabled = False
            Try
                ' SubSections gives a "|"-joined path, so "Interior|Walls|Paint" fills the three
                ' combos. With fewer than three parts the index error is swallowed by the empty
                ' Catch, which leaves the later combos unset but keeps the ones already assigned.
                subSectionParts = Split(SubSections(dgvCodes.SelectedRows(0).Tag), "|")
                .cboSub1.Text = subSectionParts(0)
                .cboSub2.Text = subSectionParts(1)
                .cboSub3.Text = subSectionParts(2)
            Catch

            End Try
            ' In edit mode the combine list is looked up with CombinedCode, not taken from the
            ' selected rows.
            .CombineCode = CombinedCode(Section, .txtCode.Text)
            .txtDefinition.Text = dgvCodes.SelectedRows(0).Cells(2).Value
            ' The definition cell's Tag is passed through as the stripped-process flag.
            .bStrippedProcess = dgvCodes.SelectedRows(0).Cells(2).Tag
            ' PopulateSubSection1 has to fill cboSub1's items before SelectedItem is set on the
            ' next line, so the node's text can be matched against them.
            .PopulateSubSection1()
            .cboSub1.SelectedItem = tvwCodes.SelectedNode.Text
            .Measure = CodeMeasure(.txtCode.Text, True)
            .chkZIPCodeAdjustment.Checked = CodeIgnoreZIPCode(.txtCode.Text)
            .Process = CodeProcess(.txtCode.Text, True)
            .Quantifier = CodeQuantifier(Section, .txtCode.Text)
            .DisplayCombinedCodes(.txtCode.Text)

            If .ShowDialog = Windows.Forms.DialogResult.Cancel Then
                Exit Sub
            End If
        End With

        ' Reload for the selected node's path: level 0 passes its own text as the first
        ' sub-section, level 1 passes parent then node, and level 2 passes grandparent, parent,
        ' node. Nodes deeper than level 2 leave the grid as it is.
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
    End Sub

    ''' <summary>
    ''' Deletes every selected code in the current Section after confirmation. IIf gives "this
    ''' code?" for one selected row and "these codes?" for two or more. Only Yes deletes; No and
    ''' Cancel do nothing.
    ''' </summary>
    Private Sub DeleteThisCodeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteThisCodeToolStripMenuItem.Click
        Dim row As DataGridViewRow

        If MsgBox("Are you sure you want to DELETE " & IIf(dgvCodes.SelectedRows.Count = 1, "this code?", "these codes?") & vbNewLine & "This action is permanent", MsgBoxStyle.Question Or MsgBoxStyle.YesNoCancel, "Confirm DELETE") = MsgBoxResult.Yes Then
            For Each row In dgvCodes.SelectedRows
                ' Each row is deleted by its Tag, the code key, and the grid is reloaded only
                ' once, after the whole loop.
                DeleteCode(Section, row.Tag)
            Next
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
        End If
    End Sub

    ''' <summary>
    ''' Creates a new code from the selected one. The suggested code stays editable, but measure,
    ''' ZIP flag, process, quantifier and combined-code display are read from the source row's Tag,
    ''' not from the new code. The empty CombineCode means the new code is not a combination.
    ''' </summary>
    Private Sub CopyThisCodeToMakeANewOneToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyThisCodeToMakeANewOneToolStripMenuItem.Click
        Dim frm As New frmAddCode
        Dim subSectionParts() As String

        With frm
            .Add = True
            .CombineCode = ""
            .cboSection.Text = Section
            .cboSection.Enabled = False
            .cboPriceList.Text = cboPriceList.Text
            .cboPriceList.Enabled = False
            .txtCode.Text = SuggestACode()
            .txtCode.Tag = .txtCode.Text
            .txtCode.Enabled = True
            Try
                subSectionParts = Split(SubSections(dgvCodes.SelectedRows(0).Tag), "|")
                .cboSub1.Text = subSectionParts(0)
                .cboSub2.Text = subSectionParts(1)
                .cboSub3.Text = subSectionParts(2)
            Catch

            End Try
            .txtDefinition.Text = dgvCodes.SelectedRows(0).Cells(2).Value
            .PopulateSubSection1()
            .Measure = CodeMeasure(dgvCodes.SelectedRows(0).Tag, True)
            .chkZIPCodeAdjustment.Checked = CodeIgnoreZIPCode(dgvCodes.SelectedRows(0).Tag)
            .Process = CodeProcess(dgvCodes.SelectedRows(0).Tag, True)
            .Quantifier = CodeQuantifier(Section, dgvCodes.SelectedRows(0).Tag)
            .DisplayCombinedCodes(dgvCodes.SelectedRows(0).Tag)
            If .ShowDialog = Windows.Forms.DialogResult.Cancel Then
                Exit Sub
            End If
        End With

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
    End Sub

    ''' <summary>
    ''' Builds a new combined code from the first two selected rows, joining their Tags with "|"
    ''' (for example "A1" and "B2" give "A1|B2"). At least two rows must be selected, or
    ''' SelectedRows(1) is out of range. The suggested code is locked, and the other attributes come
    ''' from the first selected row only.
    ''' </summary>
    Private Sub CombineTheseTwoCodesIntoOneToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CombineTheseTwoCodesIntoOneToolStripMenuItem.Click
        Dim frm As New frmAddCode
        Dim subSectionParts() As String

        With frm
            .Add = True
            .CombineCode = dgvCodes.SelectedRows(0).Tag & "|" & dgvCodes.SelectedRows(1).Tag
            .cboSection.Text = Section
            .cboSection.Enabled = False
            .cboPriceList.Text = cboPriceList.Text
            .cboPriceList.Enabled = False
            .txtCode.Text = SuggestACode()
            .txtCode.Tag = .txtCode.Text
            .txtCode.Enabled = False
            Try
                subSectionParts = Split(SubSections(dgvCodes.SelectedRows(0).Tag), "|")
                .cboSub1.Text = subSectionParts(0)
                .cboSub2.Text = subSectionParts(1)
                .cboSub3.Text = subSectionParts(2)
            Catch

            End Try
            .txtDefinition.Text = dgvCodes.SelectedRows(0).Cells(2).Value
            .PopulateSubSection1()
            .Measure = CodeMeasure(dgvCodes.SelectedRows(0).Tag, True)
            .chkZIPCodeAdjustment.Checked = CodeIgnoreZIPCode(dgvCodes.SelectedRows(0).Tag)
            .Process = CodeProcess(dgvCodes.SelectedRows(0).Tag, True)
            .Quantifier = CodeQuantifier(Section, dgvCodes.SelectedRows(0).Tag)
            .DisplayCombinedCodes(dgvCodes.SelectedRows(0).Tag)
            If .ShowDialog = Windows.Forms.DialogResult.Cancel Then
                Exit Sub
            End If
        End With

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
    End Sub

    ''' <summary>
    ''' Adds a blank code: definition, measure and process empty, ZIP adjustment off, quantifier
    ''' "1". The sub-section combos are preselected from the tree node's path.
    ''' </summary>
    Private Sub btnAddCode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddCode.Click
        Dim frm As New frmAddCode

        With frm
            .Add = True
            .CombineCode = ""
            .cboSection.Text = Section
            .cboSection.Enabled = False
            .cboPriceList.Text = cboPriceList.Text
            .cboPriceList.Enabled = False
            .txtCode.Text = SuggestACode()
            .txtCode.Tag = .txtCode.Text
            .txtCode.Enabled = True
            .txtDefinition.Text = ""
            .PopulateSubSection1()

            ' A level 1 node sets only sub-sections 1 and 2 (parent and node), and the third combo
            ' is left unselected.
            Select Case tvwCodes.SelectedNode.Level
                Case 0
                    .cboSub1.SelectedItem = tvwCodes.SelectedNode.Text
                Case 1
                    .cboSub1.SelectedItem = tvwCodes.SelectedNode.Parent.Text
                    .cboSub2.SelectedItem = tvwCodes.SelectedNode.Text
                Case 2
                    .cboSub1.SelectedItem = tvwCodes.SelectedNode.Parent.Parent.Text
                    .cboSub2.SelectedItem = tvwCodes.SelectedNode.Parent.Text
                    .cboSub3.SelectedItem = tvwCodes.SelectedNode.Text
            End Select
            .Measure = ""
            .chkZIPCodeAdjustment.Checked = False
            .Process = ""
            .Quantifier = "1"
            ' Shows the combined-code display for the newly suggested code, which has no stored
            ' attributes yet.
            .DisplayCombinedCodes(.txtCode.Text)
            If .ShowDialog = Windows.Forms.DialogResult.Cancel Then
                Exit Sub
            End If
        End With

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
    End Sub

    ''' <summary>
    ''' Clears the five keyword boxes, reloads the grid for the new node's path, then expands the
    ''' node and recolours the tree.
    ''' </summary>
    Private Sub tvwCodes_AfterSelect(sender As Object, e As TreeViewEventArgs) Handles tvwCodes.AfterSelect
        Dim topNode As TreeNode, childNode As TreeNode, grandchildNode As TreeNode

        txtKeywords1.Text = ""
        txtKeywords2.Text = ""
        txtKeywords3.Text = ""
        txtKeywords4.Text = ""
        txtKeywords5.Text = ""

        Select Case e.Node.Level
            Case 0
                colCodes.Clear()
                ' A top-level node whose text is blank after trimming is listed under "?": text "
                ' " trims to length 0, so DisplayCodes("?", "", "") is called.
                If Trim(e.Node.Text).Length = 0 Then
                    DisplayCodes("?", "", "")
                Else
                    DisplayCodes(e.Node.Text, "", "")
                End If
                btnAddCode.Enabled = True
            Case 1
                colCodes.Clear()
                DisplayCodes(e.Node.Parent.Text, e.Node.Text, "")
                btnAddCode.Enabled = True
            Case 2
                colCodes.Clear()
                DisplayCodes(e.Node.Parent.Parent.Text, e.Node.Parent.Text, e.Node.Text)
                btnAddCode.Enabled = True
        End Select

        e.Node.Expand()
        ' Walks three levels of nodes: the selected one turns white on DodgerBlue and is stored in
        ' mySelectedNode, and every other node gets the tree's own colours. Nodes below the third
        ' level are not visited.
        For Each topNode In tvwCodes.Nodes
            If topNode.IsSelected Then
                topNode.ForeColor = Color.White
                topNode.BackColor = Color.DodgerBlue
                mySelectedNode = topNode
            Else
                topNode.ForeColor = tvwCodes.ForeColor
                topNode.BackColor = tvwCodes.BackColor
            End If
            For Each childNode In topNode.Nodes
                If childNode.IsSelected Then
                    childNode.ForeColor = Color.White
                    childNode.BackColor = Color.DodgerBlue
                    mySelectedNode = childNode
                Else
                    childNode.ForeColor = tvwCodes.ForeColor
                    childNode.BackColor = tvwCodes.BackColor
                End If
                For Each grandchildNode In childNode.Nodes
                    If grandchildNode.IsSelected Then
                        grandchildNode.ForeColor = Color.White
                        grandchildNode.BackColor = Color.DodgerBlue
                        mySelectedNode = grandchildNode
                    Else
                        grandchildNode.ForeColor = tvwCodes.ForeColor
                        grandchildNode.BackColor = tvwCodes.BackColor
                    End If
                Next
            Next
        Next
    End Sub

    ''' <summary>
    ''' Cancels the menu when no node is selected, so the rename handler, which reads SelectedNode,
    ''' cannot be reached from this menu. Otherwise the caption names the node.
    ''' </summary>
    Private Sub mnuSubSections_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles mnuSubSections.Opening
        If tvwCodes.SelectedNode Is Nothing Then
            e.Cancel = True
            Exit Sub
        End If

        RenameThisSubsectionToolStripMenuItem.Text = "Rename sub-section '" & tvwCodes.SelectedNode.Text & "'"
    End Sub

    ''' <summary>
    ''' Renames the selected sub-section. Blank or whitespace-only input aborts. Old path and new
    ''' path are built side by side, differing only at the node's level.
    ''' </summary>
    Private Sub RenameThisSubsectionToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RenameThisSubsectionToolStripMenuItem.Click
        Dim newName As String = "", oldFirst As String = "", newSecond As String = "", newThird As String = ""
        Dim secondsub As String = ""
        Dim firstsub As String = ""
        Dim thirdsub As String = ""

        newName = InputBox("What do you want to rename this sub-section to?")
        If Trim(newName).Length = 0 Then
            Exit Sub
        End If
        ' For a level 1 node "Walls" under "Interior" renamed "Ceilings", the old path is
        ' ("Interior", "Walls", "") and the new one ("Interior", "Ceilings", ""). At level 0 both
        ' lower parts stay "" on both sides.
        Select Case tvwCodes.SelectedNode.Level
            Case 0
                oldFirst = tvwCodes.SelectedNode.Text
                firstsub = newName
            Case 1
                oldFirst = tvwCodes.SelectedNode.Parent.Text
                secondsub = tvwCodes.SelectedNode.Text
                firstsub = oldFirst
                newSecond = newName
            Case 2
                oldFirst = tvwCodes.SelectedNode.Parent.Parent.Text
                secondsub = tvwCodes.SelectedNode.Parent.Text
                thirdsub = tvwCodes.SelectedNode.Text
                firstsub = oldFirst
                newSecond = secondsub
                newThird = newName
        End Select
        ' Arguments are Section, then the old three parts, then the new three, and the tree is
        ' rebuilt afterwards so the new name appears.
        RenameSubSection(Section, oldFirst, secondsub, thirdsub, firstsub, newSecond, newThird)
        BuildTreeView()
    End Sub

    ''' <summary>
    ''' Lists the selected codes in frmSubSection's list view, each item's Tag set to its code key,
    ''' and hands over the first row's current sub-section path. The tree is rebuilt whatever the
    ''' dialog returns.
    ''' </summary>
    Private Sub MoveTheseCodesIntoANewSubsectionToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MoveTheseCodesIntoANewSubsectionToolStripMenuItem.Click
        Dim frm As New frmSubSection, row As DataGridViewRow
        Dim oldSubs() As String, codes() As String
        frm.lblSection.Text = Section
        For Each row In dgvCodes.SelectedRows
            ' A row whose cell 3 has a Tag stands for several codes; with Tag "A|B" the loop adds
            ' two items, one per code.
            If row.Cells(3).Tag Is Nothing Then
                frm.lvwCodes.Items.Add(CodeDefinition(row.Tag))
                frm.lvwCodes.Items(frm.lvwCodes.Items.Count - 1).Tag = row.Tag
            Else
                codes = Split(row.Cells(3).Tag, "|")
                Dim i%

                For i = 0 To UBound(codes)
                    frm.lvwCodes.Items.Add(CodeDefinition(codes(i)))
                    frm.lvwCodes.Items(frm.lvwCodes.Items.Count - 1).Tag = codes(i)
                Next
            End If
        Next
        frm.PopulateCombo1()
        ' Here there is no Try, so the first row's sub-section string must split into at least
        ' three parts.
        oldSubs = Split(SubSections(dgvCodes.SelectedRows(0).Tag), "|")
        frm.OldSub1 = oldSubs(0)
        frm.OldSub2 = oldSubs(1)
        frm.OldSub3 = oldSubs(2)

        frm.ShowDialog()
        frm.Dispose()
        BuildTreeView()
    End Sub

    ''' <summary>
    ''' Handling the event stops the grid's default error dialog for cell values it cannot display
    ''' or commit.
    ''' </summary>
    Private Sub dgvCodes_DataError(ByVal sender As System.Object, _
                    ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles dgvCodes.DataError
        e.Cancel = True
    End Sub

    ''' <summary>
    ''' The grid reuses its editing combo box, so the handler is removed before being added. This
    ''' keeps exactly one subscription, and one handler call per change.
    ''' </summary>
    Private Sub dgvCodes_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles dgvCodes.EditingControlShowing
        Try
            Dim cb As ComboBox = TryCast(e.Control, ComboBox)
            If cb IsNot Nothing Then
                RemoveHandler cb.SelectedIndexChanged, AddressOf Me.ComboBox_SelectedIndexChanged
                AddHandler cb.SelectedIndexChanged, AddressOf Me.ComboBox_SelectedIndexChanged
            End If
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' The current cell's Tag holds the row's codes joined by "|", in the same order as the combo
    ''' items, so SelectedIndex picks the code. The row's text, cost and measure are then updated,
    ''' and its Tag becomes that code so later menu actions act on it.
    ''' </summary>
    Private Sub ComboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs)
        Try
            Dim cb As ComboBox = sender
            Dim sRows() As String = Split(dgvCodes.CurrentCell.Tag, "|")
            Dim cost As Single = 0
            ' CombinedCosts returns two "|" parts that are summed: "10.50|4.25" gives 14.75, and
            ' "c" formats it as currency for the current culture.
            Dim sCosts() As String = Split(CombinedCosts(sRows(cb.SelectedIndex)), "|")

            cost = CSng(sCosts(0)) + CSng(sCosts(1))
            dgvCodes.CurrentRow.Cells(3).Value = cb.Text
            dgvCodes.CurrentRow.Cells(4).Value = Format(cost, "c")
            dgvCodes.CurrentRow.Cells(5).Value = CodeMeasure(sRows(cb.SelectedIndex), False)
            ' Any error, such as SelectedIndex -1 making sRows(-1) fail before any cell is
            ' written, is swallowed.
            dgvCodes.CurrentRow.Tag = sRows(cb.SelectedIndex)
        Catch

        End Try
    End Sub

    ''' <summary>
    ''' Hides the tree view panel.
    ''' </summary>
    Private Sub picClose_Click(sender As Object, e As EventArgs) Handles picClose.Click
        pnlTreeView.Visible = False
    End Sub

    ''' <summary>
    ''' Does nothing on an empty grid. Otherwise it empties frmMoveSection's code collection, fills
    ''' it with the selected rows' Tags and the source Section, and rebuilds the tree once the
    ''' dialog closes.
    ''' </summary>
    Private Sub MoveTheseCodesToANewSectionToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MoveTheseCodesToANewSectionToolStripMenuItem.Click
        If dgvCodes.RowCount = 0 Then Exit Sub
        Dim frm As New frmMoveSection
        Dim row As DataGridViewRow

        frm.FromSection = Section
        frm.colCodes.Clear()
        For Each row In dgvCodes.SelectedRows
            frm.colCodes.Add(row.Tag)
        Next
        frm.ShowDialog()
        frm.Dispose()
        BuildTreeView()
    End Sub

    ''' <summary>
    ''' Re-lists the sections for the new filter and stores the chosen index in My.Settings.
    ''' </summary>
    Private Sub cboSectionFilter_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboSectionFilter.SelectedIndexChanged
        DisplaySections()
        My.Settings.SectionFilter = cboSectionFilter.SelectedIndex
    End Sub

    ''' <summary>
    ''' After the groups dialog, both the sections and the filter combo are reloaded so group
    ''' changes show up.
    ''' </summary>
    Private Sub PlaceSectionsIntoGroupsInteriorExteriorEtcToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PlaceSectionsIntoGroupsInteriorExteriorEtcToolStripMenuItem.Click
        Dim frm As New frmSectionGroups

        frm.ShowDialog()
        frm.Dispose()
        LoadSections()
        PopulateSectionFilterCombo()
    End Sub

    ''' <summary>
    ''' With the tree focused, Ctrl+A selects every grid row. The modifier check is exact, so
    ''' Ctrl+Shift+A does not match. SuppressKeyPress is set for every key released here.
    ''' </summary>
    Private Sub tvwCodes_KeyUp(sender As Object, e As KeyEventArgs) Handles tvwCodes.KeyUp
        Dim row As DataGridViewRow

        e.SuppressKeyPress = True
        If e.KeyCode = Keys.A And e.Modifiers = Keys.Control And dgvCodes.Rows.Count > 0 Then
            For Each row In dgvCodes.Rows
                row.Selected = True
            Next
        End If
    End Sub

    Private Sub txtKeywords1_TextChanged(sender As Object, e As EventArgs) Handles txtKeywords1.TextChanged

    End Sub
End Class
