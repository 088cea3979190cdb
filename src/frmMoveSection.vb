''' <summary>
''' Offers every section in colSections except FromSection, and on OK assigns each code in colCodes
''' to the chosen section through UpdateCodeSection, then closes.
''' </summary>
Public Class frmMoveSection
    Public FromSection As String = ""
    Public colCodes As New Collection

    Private Sub PopulateSections()
        cboSections.Items.Clear()
        For Each t As clsSection In colSections
            If t.Section = FromSection Then Continue For
            cboSections.Items.Add(t.Section)
        Next
    End Sub

    ''' <summary>
    ''' The list is built when the form is shown, so callers must set FromSection before showing it.
    ''' </summary>
    Private Sub frmMoveSection_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        Call PopulateSections()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' With no section chosen, OK does nothing and the form stays open.
        If cboSections.SelectedIndex < 0 Then Exit Sub
        For Each t As String In colCodes
            Call UpdateCodeSection(cboSections.Text, t)
        Next
        Me.Close()
    End Sub
End Class
