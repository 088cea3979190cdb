''' <summary>
''' Picks the category, group and quick button that the highlighted tasks are saved to, and the
''' button's caption. The caller fills the combos with PopulateCombo and ButtonCombo, presets them,
''' and reads them back after OK.
''' </summary>
Public Class frmAddTasksToMacroButton

    ''' <summary>
    ''' Fills the category combo from colMacroQuickKeys. Setting a category fills its groups.
    ''' </summary>
    Public Sub PopulateCombo()
        cboCategory.Items.Clear()
        For Each q As clsMacroQuickKey In colMacroQuickKeys
            If Not cboCategory.Items.Contains(q.Category) Then cboCategory.Items.Add(q.Category)
        Next
    End Sub

    ''' <summary>
    ''' One entry per quick button; index 0 is button 1.
    ''' </summary>
    Public Sub ButtonCombo()
        cboButton.Items.Clear()
        For i As Integer = 1 To 10
            cboButton.Items.Add("Button " & i)
        Next
    End Sub

    Private Sub PopulateGroups()
        cboGroup.Items.Clear()
        For Each q As clsMacroQuickKey In colMacroQuickKeys
            ' A category row without a group has a Group of Nothing and adds no entry.
            If q.Category = cboCategory.Text AndAlso Len(q.Group) > 0 Then
                If Not cboGroup.Items.Contains(q.Group) Then cboGroup.Items.Add(q.Group)
            End If
        Next
    End Sub

    Private Sub cboCategory_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboCategory.TextChanged
        ' The group the caller typed in is kept when the new list has it.
        Dim sGroup As String = cboGroup.Text
        PopulateGroups()
        cboGroup.Text = sGroup
    End Sub

    Private Sub cboButton_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboButton.SelectedIndexChanged
        ' The caption offered is the one the button already has in this group, if any.
        txtButtonText.Text = ""
        For Each q As clsMacroQuickKey In colMacroQuickKeys
            If q.Category = cboCategory.Text And q.Group = cboGroup.Text And q.QuickButton = cboButton.SelectedIndex + 1 Then
                txtButtonText.Text = q.QuickButtonText
                Exit For
            End If
        Next
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        If Trim(cboGroup.Text).Length = 0 Then
            MsgBox("Choose a button group", MsgBoxStyle.Exclamation, "Macro Quick Button")
            Exit Sub
        End If
        If cboButton.SelectedIndex < 0 Then
            MsgBox("Choose a button", MsgBoxStyle.Exclamation, "Macro Quick Button")
            Exit Sub
        End If
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub
End Class
