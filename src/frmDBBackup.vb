''' <summary>
''' Copies the database file DBName from myPath into a folder the user picks, under a timestamped
''' name. The folder defaults to myPath when the form is shown, and lblPath is refreshed after each
''' folder change.
''' </summary>
Public Class frmDBBackup

    Private Sub btnFolder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFolder.Click
        If dlgFolder.ShowDialog <> Windows.Forms.DialogResult.OK Then Exit Sub
        Me.DisplayBackUpPath()
    End Sub

    Private Sub DisplayBackUpPath()
        lblPath.Text = "Backup will be saved in folder " & dlgFolder.SelectedPath
    End Sub

    Private Sub frmDBBackup_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        dlgFolder.SelectedPath = myPath
        Me.DisplayBackUpPath()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        Dim backUpName As String
        Try
            ' The yyMMdd date and HHmmss time give a new name each second.
            backUpName = "iScope5_BackUp_" & Format(Now(), "yyMMdd") & "_" & Format(Now(), "HHmmss") & ".mdb"

            ' File.Copy does not overwrite, so a second backup to the same folder within the same
            ' second throws and is reported below.
            System.IO.File.Copy(myPath & "\" & DBName, dlgFolder.SelectedPath & "\" & backUpName)
        Catch ex As Exception
            MsgBox("BackUp failed" & vbCrLf & ex.Message, MsgBoxStyle.Exclamation, "Error")
            Exit Sub
        End Try
        MsgBox("Backup completed")
        ' On failure this line is skipped and the form stays open for another try.
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub
End Class
