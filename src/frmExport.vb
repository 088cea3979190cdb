''' <summary>
''' Dialog for choosing where export files are saved. When shown, it creates an Exports folder under
''' myPath, ignoring any error, and strips invalid filename characters from EstimateName. It also
''' pre-fills the path from the saved ExportPath setting, falling back to the desktop. Browse
''' replaces the path from a folder picker. The export button rejects an empty path, saves the path
''' for next time and sets DialogResult to OK, which closes a modally shown form.
''' </summary>
Public Class frmExport

    Public EstimateName As String = ""
    Public ZIPFileName As String = ""
    Public ExportDBName As String = ""

    Private Sub ChooseLocation()
        dlgFolder.Description = "Where do you want to save your Export File(s)"
        Dim bAns As DialogResult = dlgFolder.ShowDialog
        If bAns = Windows.Forms.DialogResult.OK Then
            txtBackUpPath.Text = dlgFolder.SelectedPath
        Else
            Exit Sub
        End If
    End Sub

    Private Sub btnBrowse_Click(sender As System.Object, e As System.EventArgs) Handles btnBrowse.Click
        ChooseLocation()
    End Sub

    Private Sub btnBackUp_Click(sender As System.Object, e As System.EventArgs) Handles btnBackUp.Click
        If txtBackUpPath.Text = "" Then
            MsgBox("You need to select a location for your Export file(s)", MsgBoxStyle.Information, "Export Estimate")
            Exit Sub
        End If

        btnBackUp.Enabled = False
        My.Settings.ExportPath = txtBackUpPath.Text
        My.Settings.Save()

        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub frmExport_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown
        Try
            IO.Directory.CreateDirectory(modMain.myPath & "\Exports")
        Catch ex As Exception

        End Try

        EstimateName = StripInvalidFileNameChars(EstimateName)

        If My.Settings.ExportPath.Length = 0 Then
            txtBackUpPath.Text = My.Computer.FileSystem.SpecialDirectories.Desktop
        Else
            txtBackUpPath.Text = My.Settings.ExportPath
        End If

    End Sub
End Class
