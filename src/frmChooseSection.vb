Public Class frmChooseSection

    Private Sub frmChooseSection_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The sections are those of the current price list, as loaded into colSections.
        cboSection.Items.Clear()
        For Each t As clsSection In colSections
            cboSection.Items.Add(t.Section)
        Next
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' With nothing picked, OK leaves the dialog open.
        If cboSection.SelectedIndex < 0 Then Exit Sub
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub
End Class
