Public Class frmImport
    ''' <summary>
    ''' Full paths of the estimate zip files chosen for import.
    ''' </summary>
    Public colZIPFiles As New Collection

    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse.Click
        If dlgOpen.ShowDialog <> Windows.Forms.DialogResult.OK Then Exit Sub

        ' A new choice replaces the earlier one.
        colZIPFiles.Clear()
        lstFiles.Items.Clear()
        For Each sFile As String In dlgOpen.FileNames
            colZIPFiles.Add(sFile)
            lstFiles.Items.Add(IO.Path.GetFileName(sFile))
        Next
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        If colZIPFiles.Count = 0 Then
            MsgBox("Choose the estimate files to import", MsgBoxStyle.Exclamation, "Import Estimate")
            Exit Sub
        End If
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub
End Class
