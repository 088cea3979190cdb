''' <summary>
''' Checks a share dialog's lists before accepting it: OK succeeds only when at least one estimate
''' is listed and a user is selected. Cancel closes the form.
''' </summary>
Public Class frmShareWith

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        'If estimate listed and, at least, one user selected...
        If lstEstimates.Items.Count = 0 Then
            MsgBox("No estimate listed. Cancel and retry the sharing", MsgBoxStyle.Exclamation, "Please retry")
            Exit Sub
        End If
        If lvwShareWith.SelectedItems.Count = 0 Then
            MsgBox("You need to choose at least one person to share with", MsgBoxStyle.Exclamation, "No sharing users chosen")
            Exit Sub
        End If
        ' Setting DialogResult closes a modal form and returns OK to the caller.
        DialogResult = DialogResult.OK
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub
End Class
