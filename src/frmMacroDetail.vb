''' <summary>
''' Edits the rows of one macro, chosen by the MacroGroup and MacroName fields that the caller sets
''' before showing the form. When the form is shown, it fills the list view from the matching
''' entries in colMacros. Add appends items picked in a price-list dialog, and Delete removes
''' selected rows from the list only. Nothing is stored until OK, which deletes the stored macro,
''' saves every list row back in list order, reloads macros and closes; Cancel closes without
''' saving.
''' </summary>
Public Class frmMacroDetail
    Public MacroGroup As String
    Public MacroName As String
    Public ShortCut As String
    ''' <summary>
    ''' Set to the list view each time a drag starts in gListView_DragHelper.
    ''' </summary>
    Private Source As System.Windows.Forms.Control

    ''' <summary>
    ''' Clears the list first so repeated calls never duplicate rows. i counts only matching macros,
    ''' so it always indexes the row just added.
    ''' </summary>
    Private Sub DisplayMacro()
        Dim i As Integer = 0
        Dim macro As clsMacro

        lvwDetail.Items.Clear()
        For Each macro In colMacros
            ' Both group and name must match; a name shared across groups is not shown.
            If macro.Name = MacroName And macro.Group = MacroGroup Then
                lvwDetail.Items.Add(macro.Section)
                lvwDetail.Items(i).SubItems.Add(macro.Code)
                lvwDetail.Items(i).SubItems.Add(macro.Definition)
                lvwDetail.Items(i).SubItems.Add(macro.Process)
                lvwDetail.Items(i).SubItems.Add(macro.Quantifier)
                lvwDetail.Items(i).SubItems.Add(macro.Measure)
                ' Costs show two decimals, e.g. 3.5 becomes "3.50"; OK saves this formatted text.
                lvwDetail.Items(i).SubItems.Add(Format(macro.MaterialCostPer, "0.00")) ' material
                lvwDetail.Items(i).SubItems.Add(Format(macro.LaborCostPer, "0.00")) ' labor

                ' The tag keeps the macro's ID for this row; rows added by Add get no tag.
                lvwDetail.Items(i).Tag = macro.ID
                i = i + 1
            End If

        Next
    End Sub

    Private Sub frmMacroDetail_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Keeps the list view 145 pixels shorter than the form, leaving room for the other
        ' controls.
        lvwDetail.Height = Me.Height - 145


    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        Dim lvi As ListViewItem
        Dim strMsg As String

        If lvwDetail.SelectedItems.Count = 0 Then Exit Sub

        strMsg = "this item"
        If lvwDetail.SelectedItems.Count > 1 Then strMsg = "these items"
        ' Only Yes continues; both No and Cancel leave the list unchanged.
        If MsgBox("Are you sure you want to delete " & strMsg & " from the macro?", MsgBoxStyle.YesNoCancel Or MsgBoxStyle.Question, _
        "Confirm DELETE") <> MsgBoxResult.Yes Then
            Exit Sub
        End If

        ' Rows leave only the list view; the stored macro changes only when OK is pressed.
        For Each lvi In lvwDetail.SelectedItems
            lvwDetail.Items.Remove(lvi)

        Next
    End Sub

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        Dim strParts() As String
        Dim itm As String

        ' Topmost is lifted so the price-list dialog can appear above this form, and it is
        ' restored after the dialog is disposed.
        Me.TopMost = False
        Dim frmCI As New frmPriceList
        frmCI.Section = ""
        frmCI.Code = ""
        frmCI.EditItem = -1
        frmCI.ShowDialog()

        If frmCI.Cancelled = False Then
            Try
                For Each itm In frmCI.colItems
                    ' Each returned entry is "|"-separated; part 0 and the upper-cased parts 1 and
                    ' 2 are passed to LoadPriceListItem.
                    strParts = Split(itm, "|")
                    myTask = LoadPriceListItem(strParts(0), UCase(strParts(1)), UCase(strParts(2)))

                    lvwDetail.Items.Add(myTask.Section)
                    ' Count - 1 addresses the row appended just above.
                    lvwDetail.Items.Item(lvwDetail.Items.Count - 1).SubItems.Add(myTask.Code)
                    lvwDetail.Items.Item(lvwDetail.Items.Count - 1).SubItems.Add(myTask.Definition)
                    lvwDetail.Items.Item(lvwDetail.Items.Count - 1).SubItems.Add(myTask.Process)
                    lvwDetail.Items.Item(lvwDetail.Items.Count - 1).SubItems.Add(myTask.Quantifier)
                    lvwDetail.Items.Item(lvwDetail.Items.Count - 1).SubItems.Add(myTask.Measure)
                    lvwDetail.Items.Item(lvwDetail.Items.Count - 1).SubItems.Add(Format(myTask.MaterialCostPer, "0.00")) ' material
                    lvwDetail.Items.Item(lvwDetail.Items.Count - 1).SubItems.Add(Format(myTask.LaborCostPer, "0.00")) ' labor

                Next
            Catch ex As Exception

            End Try
        End If
        frmCI.Dispose()
        Me.TopMost = True
    End Sub

    Private Sub frmMacroDetail_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        DisplayMacro()
        ' Doubling & makes the label show a literal ampersand instead of treating it as a mnemonic
        ' marker.
        lblMacroGroup.Text = Replace(MacroGroup, "&", "&&")
        lblMacroName.Text = Replace(MacroName, "&", "&&")
        lblShortCut.Text = ShortCut

    End Sub

    Private Sub lvwDetail_ItemDrag(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemDragEventArgs) Handles lvwDetail.ItemDrag
        ' Dragging works only while the edit panel is visible.
        If Not pnlEdit.Visible Then Exit Sub

        Dim glvw As gListviewControl.gListView = CType(sender, gListviewControl.gListView)

        gListView_DragHelper(glvw)

    End Sub
    ''' <summary>
    ''' Joins the selected row texts with line breaks for the custom drag cursor. It passes one item
    ''' when a single row is selected and the whole selection otherwise. DoDragDrop returns once the
    ''' drop ends, and then the list is refreshed.
    ''' </summary>
    Public Sub gListView_DragHelper(ByVal glist As gListviewControl.gListView, _
    Optional ByVal allowedEffect As DragDropEffects = DragDropEffects.Copy Or _
    DragDropEffects.Move)

        Dim col As New ArrayList
        Dim dsp As ListViewItem

        For Each dsp In glist.SelectedItems
            col.Add(dsp.Text)
        Next

        If Not glist.gCurrCursor Is Nothing Then
            glist.gCurrCursor.gText = Join(col.ToArray, vbCrLf)
            glist.gCurrCursor.MakeCursor(True)
        End If

        Source = glist
        With glist
            If col.Count = 1 Then
                .DoDragDrop(.SelectedItems(0), allowedEffect)
            Else
                'drags multiple items at once, using different
                'syntax
                .DoDragDrop(.SelectedItems, allowedEffect)
            End If

            .Refresh()
        End With
    End Sub

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim lvi As ListViewItem

        ' Deleting first and then saving every row replaces the stored macro with the list's
        ' current contents and order.
        DeleteMacro(MacroGroup, MacroName)

        For Each lvi In lvwDetail.Items
            ' Column 3 is passed before column 2; all other columns go in display order, with
            ' empty text and False last.
            SaveMacro(MacroGroup,
                      MacroName,
                      ShortCut,
                      lvi.SubItems(0).Text,
                      lvi.SubItems(1).Text,
                      lvi.SubItems(3).Text,
                      lvi.SubItems(2).Text,
                      lvi.SubItems(4).Text,
                      lvi.SubItems(5).Text,
                      lvi.SubItems(6).Text,
                      lvi.SubItems(7).Text,
                      "",
                      False)

        Next
        LoadMacros()
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub
End Class
