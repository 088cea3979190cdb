''' <summary>
''' Lets the user choose which macro quick-button groups to export. When the form is shown,
''' DisplayButtonGroups fills the checked list with each distinct group label from
''' colMacroQuickKeys, and then the select-all box checks every entry. OK sets DialogResult to OK
''' only when at least one group is checked. Resizing keeps the list and the buttons stacked.
''' </summary>
Public Class frmExportMacroQuickButton

    Private Sub chkAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAll.CheckedChanged
        Dim i As Integer

        For i = 0 To lstButtonGroups.Items.Count - 1
            lstButtonGroups.SetItemChecked(i, chkAll.Checked)
        Next i
    End Sub
    Private Sub DisplayButtonGroups()
        Dim objMacroButton As clsMacroQuickKey
        Dim blnExists As Boolean
        Dim strGroup As String
        Dim lngItemIndex As Integer

        lstButtonGroups.Items.Clear()

        For Each objMacroButton In colMacroQuickKeys
            blnExists = False
            ' The label is "Category - Group" when Category is non-empty, otherwise just Group.
            ' For example, Category "Edit" and Group "Copy" give "Edit - Copy".
            strGroup = IIf(objMacroButton.Category.Length > 0, objMacroButton.Category & " - " & objMacroButton.Group, objMacroButton.Group)

            ' This linear scan keeps each label unique and in first-seen order.
            For lngItemIndex = 0 To lstButtonGroups.Items.Count - 1
                If lstButtonGroups.Items(lngItemIndex) = strGroup Then
                    blnExists = True
                End If
            Next lngItemIndex

            If Not blnExists Then
                lstButtonGroups.Items.Add(strGroup)
            End If
        Next objMacroButton

    End Sub

    Private Sub frmExportMacroQuickButton_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' The list takes the form height minus 150, and the buttons sit 20 below it.
        lstButtonGroups.Height = Me.Height - 150
        btnOK.Top = lstButtonGroups.Top + lstButtonGroups.Height + 20
        btnCancel.Top = btnOK.Top
    End Sub

    Private Sub frmExportMacroQuickButton_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        DisplayButtonGroups()

        ' This must follow DisplayButtonGroups so the CheckedChanged handler has items to check.
        ' The handler runs only if the value actually changes.
        chkAll.Checked = True
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        If lstButtonGroups.CheckedItems.Count = 0 Then
            MsgBox("You need to choose at least one group to be exported")
            Exit Sub
        End If
        ' Setting DialogResult closes a modal form. This line is skipped when nothing is checked,
        ' so the form stays open.
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub
End Class
