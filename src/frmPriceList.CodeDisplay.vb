' Builds the code picker on the price list form. BuildTreeView reads distinct Sub1/Sub2/Sub3 paths
' for the current Section from the Codes table into a three-level tree. It sizes a floating panel
' beside the chosen section in lvwSections, then reselects a node. DisplayCodes walks the
' pipe-delimited entries of the form-level colCodes, reshapes each with StripProcess and hands the
' fields to AddDataGridViewRow. That method merges entries with the same definition into one grid
' row whose process cell becomes a dropdown. The event handlers hide the form instead of closing
' it, limit typing to the keyword boxes, map shortcut keys to buttons and lay out the panels on
' resize.
Imports System.Data.OleDb

Partial Public Class frmPriceList
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds the tree from scratch and clears the grid, so any earlier code list is gone even if
    ''' the database cannot be opened.
    ''' </summary>
    Private Sub BuildTreeView()
        tvwCodes.Nodes.Clear()
        dgvCodes.Rows.Clear()
        btnAddCode.Enabled = False

        Using cnn As OleDbConnection = New OleDbConnection(P_ConnectionString)
            Try
                cnn.Open()
            Catch ex As Exception
                ' Search is re-enabled before leaving, so the user can retry; the tree and grid
                ' stay empty.
                MsgBox("Unable to open database" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Database Error")
                btnSearch.Enabled = True
                Exit Sub
            End Try

            ' This local collection hides the form-level colCodes. Its keys are "Sub1",
            ' "Sub1|Sub2" and "Sub1|Sub2|Sub3", which stop a path from getting a second node, and
            ' its count sizes the panel.
            Dim colCodes As New Collection
            Try
                ' OleDb binds ? parameters by position, so the name passed to AddWithValue does
                ' not matter. When chkAllCodes is unchecked, only rows with Included=1 are read.
                Dim sSQL As String = "SELECT DISTINCT Sub1,Sub2,Sub3 FROM Codes WHERE [Section]=?" & IIf(chkAllCodes.Checked, "", " AND Included=1") & " ORDER BY Sub1,Sub2,Sub3"

                Dim cmd As New OleDbCommand(sSQL, cnn)
                cmd.Parameters.AddWithValue("?", If(Section, ""))
                Dim rs As OleDbDataReader = cmd.ExecuteReader(CommandBehavior.Default)

                Dim Sub1, Sub2, Sub3 As String

                While rs.Read()
                    Sub1 = ""
                    ' A null Sub1 becomes a single space so it still has a Collection key and a
                    ' root node to hang children under.
                    If IsDBNull(rs.Item(0)) Then
                        Sub1 = " "
                    Else
                        Sub1 = CStr(rs.Item(0))
                    End If
                    If Not colCodes.Contains(Sub1) Then
                        tvwCodes.Nodes.Add(Sub1, Sub1)
                        colCodes.Add(Sub1, Sub1)
                    End If

                    Sub2 = ""
                    If Not IsDBNull(rs.Item(1)) Then
                        Sub2 = CStr(rs.Item(1))
                        ' A whitespace-only Sub2 gets no node, but it is kept in Sub2 for the Sub3
                        ' step below.
                        If Trim(Sub2).Length > 0 Then
                            If Not colCodes.Contains(Sub1 & "|" & Sub2) Then
                                tvwCodes.Nodes.Item(Sub1).Nodes.Add(Sub2, Sub2)
                                colCodes.Add(Sub1 & "|" & Sub2, Sub1 & "|" & Sub2)
                            End If
                        End If
                    End If

                    Sub3 = ""
                    If Not IsDBNull(rs.Item(2)) Then
                        Sub3 = CStr(rs.Item(2))
                        If Trim(Sub3).Length > 0 Then
                            ' A Sub3 under a blank Sub2 needs a parent, so a "?" level is made.
                            ' The collection add runs before the node add, so when "?" already
                            ' exists for this Sub1 the duplicate-key error skips the node add and
                            ' the empty Catch swallows it.
                            If Not colCodes.Contains(Sub1 & "|" & Sub2 & "|" & Sub3) Then
                                Try
                                    If Trim(Sub2).Length = 0 Then
                                        Sub2 = "?"
                                        colCodes.Add(Sub1 & "|" & Sub2, Sub1 & "|" & Sub2)
                                        tvwCodes.Nodes.Item(Sub1).Nodes.Add(Sub2, Sub2)
                                    End If
                                Catch
                                End Try
                                tvwCodes.Nodes.Item(Sub1).Nodes.Item(Sub2).Nodes.Add(Sub3, Sub3)
                                colCodes.Add(Sub1 & "|" & Sub2 & "|" & Sub3, Sub1 & "|" & Sub2 & "|" & Sub3)
                            End If
                        End If
                    End If
                End While
                rs.Close()
                rs = Nothing

                ' The panel is hidden while it is resized and moved, and it stays hidden when the
                ' query returned no rows.
                pnlTreeView.Visible = False
                If tvwCodes.Nodes.Count > 0 Then
                    lblTreeViewHeader.Text = Section
                    ' The height is 20 px per collected key, with a minimum of 200. For example, 7
                    ' keys give 140, which is raised to 200, while 15 keys give 300.
                    pnlTreeView.Height = colCodes.Count * 20
                    If pnlTreeView.Height < 200 Then pnlTreeView.Height = 200
                    pnlTreeView.Visible = True
                    ' The panel sits over the second column of lvwSections and is aligned with the
                    ' selected section. It is then pulled up to stay above the list's bottom edge
                    ' and down to stay below its top edge.
                    pnlTreeView.Left = lvwSections.Left + lvwSections.Columns(0).Width
                    pnlTreeView.Width = lvwSections.Columns(1).Width
                    If lvwSections.SelectedItems.Count > 0 Then pnlTreeView.Top = lvwSections.SelectedItems(0).Bounds.Y
                    If pnlTreeView.Top + pnlTreeView.Height > lvwSections.Top + lvwSections.Height Then pnlTreeView.Top = lvwSections.Top + lvwSections.Height - pnlTreeView.Height
                    If pnlTreeView.Top < lvwSections.Top Then pnlTreeView.Top = lvwSections.Top
                    ' A panel taller than the list is cut to the list's exact height and top.
                    If pnlTreeView.Height > lvwSections.Height Then
                        pnlTreeView.Top = lvwSections.Top
                        pnlTreeView.Height = lvwSections.Height
                    End If
                    ' The tree leaves 25 px at the top of the panel for the header label and the
                    ' close picture.
                    tvwCodes.Height = pnlTreeView.Height - 25
                    picClose.Left = pnlTreeView.Width - picClose.Width - 5
                    picClose.Top = 0
                End If

            Catch ex As Exception
                MsgBox("Unable to build the code list" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Database Error")
            End Try

        End Using

        ' EditItem > -1 means an existing code is being edited, so the node on that code's stored
        ' sub-section path is selected.
        If EditItem > -1 Then
            Try
                With tvwCodes
                    ' SubSections returns "Sub1|Sub2|Sub3". An empty part stops the walk at the
                    ' level above, so "Pipes|Copper|" selects the Copper node. A path with fewer
                    ' parts makes an index fail, and the empty Catch then leaves no selection.
                    Dim vSubSection() As String = Split(SubSections(Me.Code), "|")
                    For Each n1 As TreeNode In .Nodes
                        If n1.Text = vSubSection(0) Then
                            If vSubSection(1).Length = 0 Then
                                .SelectedNode = n1
                            Else
                                For Each n2 As TreeNode In n1.Nodes
                                    If n2.Text = vSubSection(1) Then
                                        If vSubSection(2).Length = 0 Then
                                            .SelectedNode = n2
                                        Else
                                            For Each n3 As TreeNode In n2.Nodes
                                                If n3.Text = vSubSection(2) Then
                                                    .SelectedNode = n3
                                                End If
                                            Next
                                        End If
                                    End If
                                Next
                            End If
                        End If
                    Next
                End With

            Catch

            End Try
        Else
            ' Otherwise the previously selected node is found again by its text plus its immediate
            ' parent's text, since the old node objects were cleared with the tree.
            Try
                Dim cParent As String = ""
                ' Parent is read before the Nothing test, so a Nothing mySelectedNode ends in the
                ' empty Catch with nothing selected.
                If mySelectedNode.Parent IsNot Nothing Then cParent = mySelectedNode.Parent.Text
                If mySelectedNode IsNot Nothing Then
                    With tvwCodes
                        For Each BaseNode As TreeNode In .Nodes
                            If BaseNode.Text = mySelectedNode.Text And mySelectedNode.Parent Is Nothing Then
                                .SelectedNode = BaseNode
                                Exit For
                            End If
                            ' The Exit For at this level only leaves the inner loop, so the outer
                            ' loops keep running and a later match can replace the selection.
                            For Each myNode As TreeNode In BaseNode.Nodes
                                If myNode.Text = mySelectedNode.Text And cParent = BaseNode.Text Then
                                    .SelectedNode = myNode
                                    Exit For
                                End If
                                For Each myNode1 As TreeNode In myNode.Nodes
                                    If myNode1.Text = mySelectedNode.Text And cParent = myNode.Text Then
                                        .SelectedNode = myNode1
                                    End If
                                Next
                            Next
                        Next
                    End With
                End If
            Catch

            End Try
        End If
    End Sub

    ''' <summary>
    ''' The input needs at least seven pipe fields: section, code, definition, cost, measure,
    ''' included flag and process code. The default output inserts an empty process field after the
    ''' definition, giving eight fields.
    ''' </summary>
    Private Function StripProcess(ByVal ItemDescription As String) As String
        StripProcess = Split(ItemDescription, "|")(0) & "|" & Split(ItemDescription, "|")(1) & "|" & Split(ItemDescription, "|")(2) & "||" & Split(ItemDescription, "|")(3) & "|" & Split(ItemDescription, "|")(4) & "|" & Split(ItemDescription, "|")(5) & "|" & Split(ItemDescription, "|")(6)

        Try
            ' The first verb in colProcessVerbs that the definition starts with, compared
            ' case-insensitively, wins. The verb is moved into the process field and the original
            ' process code is replaced by the verb's ProcessCode. For example, "S|C1|Cut
            ' timber|12.5|m|1|7" with verb "Cut" becomes "S|C1|Timber|Cut|12.5|m|1|" followed by
            ' that ProcessCode.
            For Each myProcessVerb As clsStrippedProcess In colProcessVerbs
                If UCase$(Split(ItemDescription, "|")(2)).StartsWith(UCase$(myProcessVerb.StrippedVerb)) Then
                    StripProcess = Split(ItemDescription, "|")(0) & "|" & Split(ItemDescription, "|")(1) & "|" & Caps(Mid$(Split(ItemDescription, "|")(2), myProcessVerb.StrippedVerb.Length + 1)) & "|" & myProcessVerb.StrippedVerb & "|" & Split(ItemDescription, "|")(3) & "|" & Split(ItemDescription, "|")(4) & "|" & Split(ItemDescription, "|")(5) & "|" & myProcessVerb.ProcessCode
                    Exit For
                End If
            Next
        Catch ex As Exception
        End Try
    End Function

    ''' <summary>
    ''' Trims the text and upper-cases its first character, so " timber" becomes "Timber". Only the
    ''' untrimmed length is tested, which still works for all-space input because Mid$ of an empty
    ''' string returns "".
    ''' </summary>
    Private Function Caps(ByVal Description As String) As String
        Caps = Description
        If Description.Length > 0 Then
            Caps = UCase$(Mid$(Trim$(Description), 1, 1)) & Mid$(Trim$(Description), 2)
        End If
    End Function

    Private Sub DisplayCodes(ByVal Sub1 As String, ByVal Sub2 As String, ByVal Sub3 As String)
        Dim myCount As Integer = 0

        ' The collection is only filled when it is empty. The "?" placeholder from BuildTreeView
        ' is turned back into "" so the query looks for the real blank sub-section.
        If colCodes.Count = 0 Then
            If Sub2 = "?" Then Sub2 = ""
            BuildCodesCollection(Sub1, Sub2, Sub3)
        End If

        dgvCodes.Rows.Clear()

        For Each vItem As String In colCodes
            ' After StripProcess the fields are 0 section, 1 code, 2 definition, 3 process, 4
            ' cost, 5 measure, 6 included flag and 7 process code.
            vItem = StripProcess(vItem)

            Dim vCodeInfo() As String = Split(vItem, "|")
            Dim Hidden As Boolean = False
            ' An included flag of 0 marks the code as hidden. AddDataGridViewRow then drops it
            ' unless all codes are shown, and greys it if they are.
            If vCodeInfo(6) = 0 Then Hidden = True
            AddDataGridViewRow(vCodeInfo(0), vCodeInfo(1), vCodeInfo(2), vCodeInfo(3), CSng(vCodeInfo(4)), vCodeInfo(5), Hidden, vCodeInfo(7))
            ' bStopDisplay lets the loop end early, leaving a partial grid that is still sorted
            ' below.
            If Me.bStopDisplay = True Then Exit For
        Next


        ' The grid is sorted by the definition column after all merging is done, so the merge loop
        ' sees rows in insertion order.
        dgvCodes.Sort(dgvCodes.Columns(2), System.ComponentModel.ListSortDirection.Ascending)

        ' When editing, the row whose Tag holds the edited code is reselected. Otherwise any
        ' selection is cleared.
        If Section.Length > 0 And Code.Length > 0 And EditItem > -1 Then
            For Each dRow As DataGridViewRow In dgvCodes.Rows
                If dRow.Tag = Me.Code Then
                    dRow.Selected = True
                End If
            Next
        Else
            For Each dRow As DataGridViewRow In dgvCodes.Rows
                dRow.Selected = False
            Next
        End If

        btnSearch.Enabled = True

    End Sub

    ''' <summary>
    ''' Rows are keyed by definition, compared case-insensitively. The first code with a given
    ''' definition creates a plain row with a read-only process. Each later code with the same
    ''' definition turns that cell into a dropdown, adds its process and appends its code to the
    ''' cell Tag, for example "C1|C2|C3".
    ''' </summary>
    Private Sub AddDataGridViewRow(ByVal dSection As String, ByVal dCode As String, ByVal Definition As String, ByVal Process As String, ByVal Cost As Single, ByVal Measure As String, ByVal Hidden As Boolean, ByVal ProcessCode As String)
        If chkAllCodes.Checked = False And Hidden = True Then Exit Sub
        Dim dbHidden As Boolean = True
        Dim AddCombo As DataGridViewComboBoxCell
        Dim AddRow As Boolean = True

        ' An empty process means no verb was stripped from the definition. The text is then looked
        ' up in colActions by ProcessCode, and the last match wins. dbHidden, stored in the
        ' definition cell's Tag, records which source was used.
        If Process.Length = 0 Then
            dbHidden = False
            For Each myProcess As clsProcess In colActions
                If ProcessCode = myProcess.Code Then
                    Process = myProcess.Description
                End If
            Next
        End If

        Dim dgvRowStyle As New DataGridViewCellStyle
        dgvRowStyle.ForeColor = Color.Gray


        For Each dgr As DataGridViewRow In dgvCodes.Rows
            If UCase(dgr.Cells(2).Value) = UCase$(Definition) Then
                Try
                    ' The cast only fails while the cell is still the text cell created below. The
                    ' Catch swaps in a dropdown that keeps the old process text and seeds the cell
                    ' Tag with the row's code.
                    AddCombo = DirectCast(dgr.Cells(3), DataGridViewComboBoxCell)

                Catch ex As Exception
                    Dim myCbo As String = CStr(dgr.Cells(3).Value)
                    dgr.Cells(3) = New DataGridViewComboBoxCell
                    If dgr.Cells.Count > dgvCodes.ColumnCount Then dgr.Cells.RemoveAt(4) ' Mono inserts the new cell; drop the replaced one
                    AddCombo = DirectCast(dgr.Cells(3), DataGridViewComboBoxCell)
                    AddCombo.Items.Add(myCbo)
                    FinalcboProcess = myCbo

                    dgr.Cells(3).Tag = dgr.Tag
                End Try


                AddCombo.Items.Add(Process)
                dgr.Cells(3).Tag = dgr.Cells(3).Tag & "|" & dCode
                AddRow = False
                dgr.Cells(3).ReadOnly = False
                ' When editing, cost, measure, row Tag and the chosen process follow only the
                ' edited code. Otherwise the most recently merged code overwrites them.
                If EditItem > -1 Then
                    If UCase$(dCode) = UCase$(Code) Then
                        FinalcboProcess = Process
                        dgr.Cells(4).Value = Format(Cost, "c")
                        ' The measure comes from CodeMeasure, not from the Measure argument used
                        ' for new rows.
                        dgr.Cells(5).Value = CodeMeasure(dCode, False)
                        dgr.Tag = dCode
                    End If
                Else
                    FinalcboProcess = Process
                    dgr.Cells(4).Value = Format(Cost, "c")
                    dgr.Cells(5).Value = CodeMeasure(dCode, False)
                    dgr.Tag = dCode
                End If
                ' FinalcboProcess is a form field. When an edit does not match this code, the
                ' dropdown keeps a value set by an earlier call.
                AddCombo.Value = FinalcboProcess
                dgr.Cells(2).Tag = dbHidden
            End If
        Next

        If AddRow = True Then
            dgvCodes.Rows.Add()
            ' Cell 0 is replaced by a text cell before the row is filled in.
            dgvCodes.Rows(dgvCodes.Rows.Count - 1).Cells(0) = New DataGridViewTextBoxCell
            If dgvCodes.Rows(dgvCodes.Rows.Count - 1).Cells.Count > dgvCodes.ColumnCount Then dgvCodes.Rows(dgvCodes.Rows.Count - 1).Cells.RemoveAt(1) ' as above
            dgvCodes.Rows(dgvCodes.Rows.Count - 1).Cells(1).Value = dSection
            dgvCodes.Rows(dgvCodes.Rows.Count - 1).Tag = dCode
            dgvCodes.Rows(dgvCodes.Rows.Count - 1).Cells(2).Value = Definition
            dgvCodes.Rows(dgvCodes.Rows.Count - 1).Cells(2).Tag = dbHidden
            dgvCodes.Rows(dgvCodes.Rows.Count - 1).Cells(3) = New DataGridViewTextBoxCell
            If dgvCodes.Rows(dgvCodes.Rows.Count - 1).Cells.Count > dgvCodes.ColumnCount Then dgvCodes.Rows(dgvCodes.Rows.Count - 1).Cells.RemoveAt(4) ' as above
            dgvCodes.Rows(dgvCodes.Rows.Count - 1).Cells(3).Value = Process
            dgvCodes.Rows(dgvCodes.Rows.Count - 1).Cells(3).ReadOnly = True
            dgvCodes.Rows(dgvCodes.Rows.Count - 1).Cells(4).Value = Format(Cost, "c")
            dgvCodes.Rows(dgvCodes.Rows.Count - 1).Cells(5).Value = Measure

            ' Hidden codes only reach this point when all codes are shown, and they are drawn in
            ' grey.
            If Hidden = True Then
                dgvCodes.Rows(dgvCodes.Rows.Count - 1).DefaultCellStyle = dgvRowStyle
            End If

        End If
    End Sub

#Region " Events "
    Private Sub frmPriceList_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Closing is cancelled and the form is hidden instead, so the same instance and its loaded
        ' state can be shown again.
        e.Cancel = True
        Me.Hide()
    End Sub

    Private Sub frmPriceList_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Key handling is suppressed unless one of the five keyword boxes has focus, which keeps
        ' typing out of the grid and lists.
        If txtKeywords1.Focused = True Or txtKeywords2.Focused = True Or txtKeywords3.Focused = True Or txtKeywords4.Focused = True Or txtKeywords5.Focused = True Then

        Else
            e.SuppressKeyPress = True
        End If
    End Sub

    Private Sub frmPriceList_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If txtKeywords1.Focused = True Or txtKeywords2.Focused = True Or txtKeywords3.Focused = True Or txtKeywords4.Focused = True Or txtKeywords5.Focused = True Then

        Else
            e.Handled = True
        End If
    End Sub

    Private Sub frmPriceList_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        If txtKeywords1.Focused = True Or txtKeywords2.Focused = True Or txtKeywords3.Focused = True Or txtKeywords4.Focused = True Or txtKeywords5.Focused = True Then

        Else
            e.SuppressKeyPress = True
        End If

        ' The shortcut keys below still act when KeyDown suppressed the key, since they run in
        ' KeyUp.
        If e.KeyCode = Keys.Enter Then
            If dgvCodes.SelectedRows.Count > 0 Then
                btnOK.PerformClick()
            Else
                btnSearch.PerformClick()
            End If
        End If

        ' F12 shows the stored long description of the single selected code. If there is none, it
        ' shows the definition with "&" doubled so the label prints it literally instead of as a
        ' mnemonic.
        If e.KeyCode = Keys.F12 And dgvCodes.SelectedRows.Count = 1 Then
            Dim vLongDescription As String = LongDescription(CStr(dgvCodes.SelectedRows(0).Tag))
            If vLongDescription.Length = 0 Then
                vLongDescription = Replace(CStr(dgvCodes.SelectedRows(0).Cells(2).Value), "&", "&&")
            End If
            Dim myItemInfo As New frmItemInfo
            myItemInfo.lblLongDescription.Text = vLongDescription
            myItemInfo.KeyWords = CStr(dgvCodes.SelectedRows(0).Cells(2).Value)
            myItemInfo.ShowDialog()
            ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here.
            myItemInfo.Dispose()
        End If

        If e.KeyCode = Keys.Insert And dgvCodes.SelectedRows.Count > 0 Then
            btnDrop.PerformClick()
        End If

        If e.KeyCode = Keys.A And e.Modifiers = Keys.Control And dgvCodes.Rows.Count > 0 Then
            For Each dgr As DataGridViewRow In dgvCodes.Rows
                dgr.Selected = True
            Next
        End If
    End Sub

    Private Sub frmPriceList_Move(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Move
        ' The top edge is kept at least 100 px above the screen bottom, so the title bar cannot be
        ' dragged out of reach.
        If Me.Location.Y > My.Computer.Screen.Bounds.Size.Height - 100 Then Me.Location = New Point(Me.Location.X, My.Computer.Screen.Bounds.Size.Height - 100)
    End Sub

    Private Sub frmPriceList_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Any resize snaps the form back to maximized, and everything below is laid out from that
        ' size.
        Me.WindowState = FormWindowState.Maximized
        pnlMain.Width = Me.Width - pnlSearch.Width
        pnlMain.Left = pnlSearch.Width + 5


        pnlMain.Height = pnlSearch.Height
        ' The section list is 125 px shorter than the main panel, leaving room for grpSection
        ' placed directly under it.
        lvwSections.Height = pnlMain.Height - 125
        lvwSections.Width = CInt(pnlMain.Width * 30 / 100)
        cboPriceList.Width = lvwSections.Width - 75
        grpSection.Top = lvwSections.Top + lvwSections.Height
        grpSection.Width = lvwSections.Width
        dgvCodes.Height = lvwSections.Height
        dgvCodes.Left = lvwSections.Width + 10
        dgvCodes.Width = pnlMain.Width - lvwSections.Width - 30
        pnlButtons.Left = dgvCodes.Left

        lvwSections.Columns(0).Width = CInt(lvwSections.Width * 30 / 100)
        lvwSections.Columns(1).Width = lvwSections.Width - lvwSections.Columns(0).Width - 20

        ' The code, cost and measure columns each take 20% of the grid, capped at 85, 60 and 60
        ' px. The rest, less column 0 and 50 px, is split 75/25 between definition and process.
        ' For a 1000 px grid with a 40 px column 0, that is 705 px, giving 529 and 176.
        dgvCodes.Columns(1).Width = CInt(dgvCodes.Width * 20 / 100)
        If dgvCodes.Columns(1).Width > 85 Then dgvCodes.Columns(1).Width = 85
        dgvCodes.Columns(4).Width = CInt(dgvCodes.Width * 20 / 100)
        If dgvCodes.Columns(4).Width > 60 Then dgvCodes.Columns(4).Width = 60
        dgvCodes.Columns(5).Width = CInt(dgvCodes.Width * 20 / 100)
        If dgvCodes.Columns(5).Width > 60 Then dgvCodes.Columns(5).Width = 60
        Dim myUnfilled As Integer
        myUnfilled = dgvCodes.Width - dgvCodes.Columns(0).Width - dgvCodes.Columns(1).Width - dgvCodes.Columns(4).Width - dgvCodes.Columns(5).Width - 50
        dgvCodes.Columns(2).Width = CInt(myUnfilled * 75 / 100)
        dgvCodes.Columns(3).Width = CInt(myUnfilled * 25 / 100)

        ' The loading box is centred on the form and brought to the front so it covers the panels
        ' while data loads.
        grpLoading.Left = CInt(Me.Width / 2 - grpLoading.Width / 2)
        grpLoading.Top = CInt(Me.Height / 2 - grpLoading.Height / 2)
        grpLoading.BringToFront()

        ' The section filter dropdown overlays the header of the list's first column, 2 px below
        ' the list's top.
        cboSectionFilter.Left = lvwSections.Left
        cboSectionFilter.Top = lvwSections.Top + 2
        cboSectionFilter.Width = lvwSections.Columns(0).Width
    End Sub

#End Region

End Class
