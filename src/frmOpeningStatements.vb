''' <summary>
''' Lets the user pick, edit, save or delete a named opening statement with its text, signature flag
''' and font size. PopulateOpeningStatements runs LoadOpeningStatements, then lists the names from
''' colStatements. Picking a name copies that statement into the controls. Saving stores the
''' controls' values and closes the form, while deleting reloads the list.
''' </summary>
Public Class frmOpeningStatements
    Dim PlainFont, BoldFont As Font

    Private Sub PopulateOpeningStatements()
        LoadOpeningStatements()
        cboOpeningStatements.Items.Clear()
        cboOpeningStatements.Items.Add(" None")
        For Each oStatement As clsStatement In colStatements
            cboOpeningStatements.Items.Add(oStatement.Name)
        Next
        ' Clearing both boxes leaves nothing selected after every refresh, including after a
        ' delete.
        txtStatement.Text = ""
        cboOpeningStatements.Text = ""
    End Sub

    Private Sub frmOpeningStatements_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        PopulateOpeningStatements()
        PlainFont = txtStatement.Font
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        ' An empty name or text cancels the save with no message.
        If cboOpeningStatements.Text.Length = 0 Or txtStatement.TextLength = 0 Then Exit Sub
        ' Small is the default 0. For example, checking rdoLarge gives 2.
        Dim intFontSize As Integer = 0
        If rdoMedium.Checked Then intFontSize = 1
        If rdoLarge.Checked Then intFontSize = 2
        SaveOpeningStatement(cboOpeningStatements.Text, txtStatement.Text, chkPolicyHolderSignature.Checked, intFontSize)
        Me.Close()
    End Sub

    Private Sub cboOpeningStatements_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboOpeningStatements.SelectedIndexChanged
        ' The first exact name match wins. " None" or a name that matches nothing leaves the
        ' controls unchanged.
        For Each oStatement As clsStatement In colStatements
            If oStatement.Name = cboOpeningStatements.Text Then
                txtStatement.Text = oStatement.Text
                chkPolicyHolderSignature.Checked = oStatement.PrintSignature
                ' A FontSize outside 0 to 2 leaves the radio buttons as they were.
                Select Case oStatement.FontSize
                    Case 0
                        rdoSmall.Checked = True
                    Case 1
                        rdoMedium.Checked = True
                    Case 2
                        rdoLarge.Checked = True
                End Select
                Exit For
            End If
        Next
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        ' Only Yes deletes. No and Cancel do nothing.
        If MsgBox("Are you sure you want to DELETE this Opening Statement?", vbQuestion Or vbYesNoCancel, "Confirm DELETE") = vbYes Then
            DeleteOpeningStatement(cboOpeningStatements.Text)
            PopulateOpeningStatements()
        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click

    End Sub

    Private Sub chkPolicyHolderSignature_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkPolicyHolderSignature.CheckedChanged

    End Sub
End Class
