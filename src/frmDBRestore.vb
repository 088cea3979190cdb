''' <summary>
''' Lists database backups, either local files in myPath or cloud backups, and lets the user restore
''' one through frmRestoreEstimate or delete manual local files. DisplayBackUps fills colFiles as a
''' work list, then drains it to add rows newest first, with each row's Tag holding the full file
''' path. Cloud rows instead hold the backup Date in Tag, so btnRestore_Click reads Tag according to
''' which radio button is checked. For a cloud row it downloads and unzips the backup into myPath
''' before opening the dialog.
''' </summary>
Public Class frmDBRestore
    ''' <summary>
    ''' Keyed by full path, so DisplayBackUps can remove the file it just listed by key.
    ''' </summary>
    Dim colFiles As New Collection

    Private Sub frmDBRestore_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        If mySettings.TrialMode Then
            rdoOnline.Enabled = False
        End If
        ' DisplayBackUps is also called directly because setting Checked raises CheckedChanged
        ' only when the value changes.
        rdoLocal.Checked = True
        DisplayBackUps()
    End Sub

    Private Sub DisplayBackUps()
        ' lists all the iScope DB files in the program folder that match iScope5*.mdb
        lvwBackUps.Items.Clear()
        ' Emptied first because Collection.Add throws on a duplicate full-path key.
        colFiles.Clear()

        ' get files
        Dim di As New IO.DirectoryInfo(myPath)
        Dim FIA As IO.FileInfo() = di.GetFiles("iScope5*.mdb")

        ' keep only the files whose name contains BACKUP
        For Each fi As IO.FileInfo In FIA
            ' UCase makes the match case-insensitive, so a name containing "AutoBackUp" also
            ' counts as a backup.
            If UCase(fi.Name).Contains("BACKUP") Then
                colFiles.Add(fi, fi.FullName)
            End If
        Next

        If colFiles.Count = 0 Then
            Exit Sub
        End If

        ' Works as a selection sort: each pass finds the newest remaining file, adds its row and
        ' removes it, so n files take n passes. Because the comparison is strictly greater, files
        ' with equal times keep the order in which they were found.
        Do
            ' find the next MOST RECENT file in the collection and add it to the listview
            Dim fiMostRecent As IO.FileInfo = Nothing
            For Each fi As IO.FileInfo In colFiles
                If fiMostRecent Is Nothing Then
                    fiMostRecent = fi
                End If
                If fi.LastWriteTime > fiMostRecent.LastWriteTime Then
                    fiMostRecent = fi
                End If
            Next

            ' add it
            lvwBackUps.Items.Add(Format(fiMostRecent.LastWriteTime, "MMM dd yyyy hh:mm tt"))

            If UCase(fiMostRecent.Name).Contains("AUTOBACKUP") Then
                lvwBackUps.Items(lvwBackUps.Items.Count - 1).SubItems.Add("Automatic (on program exit)")
            Else
                lvwBackUps.Items(lvwBackUps.Items.Count - 1).SubItems.Add("Manual")
            End If
            ' Bytes become whole kilobytes, for example 1,536,000 / 1024 = 1,500 shown as "1,500
            ' kb".
            lvwBackUps.Items(lvwBackUps.Items.Count - 1).SubItems.Add(Format(fiMostRecent.Length / 1024, "###,##0") & " kb")

            lvwBackUps.Items(lvwBackUps.Items.Count - 1).Tag = fiMostRecent.FullName

            ' remove it from the collection
            Try
                ' Removing the chosen file is what lets the loop end. If Remove failed silently,
                ' the same file would be picked again on the next pass.
                colFiles.Remove(fiMostRecent.FullName)
            Catch ex As Exception
            End Try

            ' repeat until the collection is empty
        Loop Until colFiles.Count = 0

    End Sub

    Private Sub DisplayOnlineBackUps()
        ' lists all the Cloud backups
        lvwBackUps.Items.Clear()
        If CloudSQLOK() = False Then
            MsgBox("iScope cannot connect to the cloud server right now", MsgBoxStyle.Exclamation, "Offline")
            Exit Sub
        End If

        ' get available backup dates and times
        Dim col As Collection = LoadCloudBackups()

        Try
            For Each BackupDate As Date In col
                lvwBackUps.Items.Add(Format(BackupDate, "MMM dd yyyy hh:mm tt"))
                lvwBackUps.Items(lvwBackUps.Items.Count - 1).SubItems.Add("Cloud")
                ' Tag is a Date here, not a path. btnRestore_Click converts it with CDate when
                ' rdoOnline is checked.
                lvwBackUps.Items(lvwBackUps.Items.Count - 1).Tag = BackupDate
            Next
        Catch
        End Try
    End Sub

    Private Sub btnRestore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRestore.Click
        ' exactly one backup must be selected
        If lvwBackUps.SelectedItems.Count <> 1 Then
            Exit Sub
        End If

        Dim fiRestore As IO.FileInfo = Nothing

        If rdoOnline.Checked Then
            ' load selected backup into iScope working directory and extract zip
            Try
                ' The zip name is built from the backup's date and 24-hour time, as
                ' yyyyMMdd_HHmmss, under myPath.
                Dim sFile As String = myPath & "\iScope5_AutoBackUp_" & Format(CDate(lvwBackUps.SelectedItems(0).Tag), "yyyyMMdd") & "_" & Format(CDate(lvwBackUps.SelectedItems(0).Tag), "HHmmss") & ".zip"
                Call GetCloudBackup(sFile, CDate(lvwBackUps.SelectedItems(0).Tag))
                ExtractZipFile(sFile, "", myPath)
                ' Expects the extracted database to share the zip's base name. Replace swaps every
                ' ".zip" in the path, not just the extension.
                fiRestore = New IO.FileInfo(Replace(sFile, ".zip", ".mdb"))
            Catch ex As Exception
                MsgBox("iScope could not load the cloud backup: " & ex.Message, MsgBoxStyle.Exclamation, "Restore")
                fiRestore = Nothing
            End Try
        Else
            ' get selected backup
            Try
                fiRestore = New IO.FileInfo(CStr(lvwBackUps.SelectedItems(0).Tag))
            Catch
                Exit Sub
            End Try
        End If

        ' Still Nothing when the cloud download or extraction failed; the error has already
        ' been shown.
        If fiRestore Is Nothing Then
            Exit Sub
        End If

        ' offer restore replace option
        Dim dlg As New frmRestoreEstimate
        dlg.lblDatabase.Text = "Restore from database backup dated " & Format(fiRestore.LastWriteTime, "MMM dd yyyy hh:mm tt")
        ' Only the file name, without its folder, goes to the dialog.
        dlg.BackUpFile = fiRestore.Name
        ' On Cancel this form stays open so another backup can be chosen.
        If dlg.ShowDialog = Windows.Forms.DialogResult.Cancel Then Exit Sub
        Me.Close()

    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        If lvwBackUps.SelectedItems.Count = 0 Then
            Exit Sub
        End If

        ' Validate: only delete manual backup files
        For Each lvi As ListViewItem In lvwBackUps.SelectedItems
            ' SubItems(1) is the type column. A single Automatic or Cloud row in the selection
            ' blocks the whole delete.
            If lvi.SubItems(1).Text <> "Manual" Then
                MsgBox("You can only delete Manual backup files. Automatic backups are managed by iScope", MsgBoxStyle.Exclamation, "Choose Manual backup files only")
                Exit Sub
            End If
        Next

        ' Confirm
        If MsgBox("Are you sure you want to delete " & IIf(lvwBackUps.SelectedItems.Count = 1, "this backup file", "these " & lvwBackUps.SelectedItems.Count & " backup files"), MsgBoxStyle.Question Or MsgBoxStyle.YesNoCancel, "Confirm DELETE") <> MsgBoxResult.Yes Then
            Exit Sub
        End If

        ' DELETE
        For Each lvi As ListViewItem In lvwBackUps.SelectedItems
            Try
                ' Errors are ignored for each file, and the refresh below shows whichever files
                ' remain.
                IO.File.Delete(CStr(lvi.Tag))
            Catch ex As Exception
            End Try
        Next

        DisplayBackUps()
    End Sub

    ''' <summary>
    ''' Only rdoLocal is handled, so unchecking it when rdoOnline is chosen switches the list to
    ''' cloud backups.
    ''' </summary>
    Private Sub rdoLocal_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdoLocal.CheckedChanged
        If rdoLocal.Checked Then
            DisplayBackUps()
        Else
            DisplayOnlineBackUps()
        End If
    End Sub
End Class
