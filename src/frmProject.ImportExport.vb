' Exports, uploads, downloads and imports estimates for the project form. Export and upload share
' one BackgroundWorker. A menu handler sets EstimateNamesForExport, ExportAction and the paths.
' DoWork then exports each estimate's database and zips its E_ folder into the Exports folder,
' recording each archive in colExportFiles. RunWorkerCompleted either moves those archives to
' ExportPath or uploads them to the chosen sharing partners. Download fetches and extracts cloud
' archives on the UI thread, queuing clsImportEstimate items in colImportList for a second worker
' that imports them. ExportAction and ImportAction must be set before RunWorkerAsync, because the
' progress and completion handlers branch on them.
Imports System.IO
Imports System.ComponentModel

Partial Public Class frmProject
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs on the worker thread and makes one ZIP per pipe-separated estimate name. For each
    ''' estimate it exports the database, totals the bytes in the estimate's E_ folder and
    ''' compresses that folder into Exports. Only archives that received data without an exception
    ''' are added to colExportFiles.
    ''' </summary>
    Private Sub bgwExport_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bgwExport.DoWork
        'Called by UploadThisEstimateToTheCloudToolStripMenuItem_Click
        'Called by ExportSelectedEstimateToToolStripMenuItem_Click
        'Export DB
        Dim r As Integer
        Dim EstimateName As String
        Dim TotalProgress As Long
        Dim CurrentProgress As Long
        Dim strFiles() As String
        Dim colFiles As Collection
        Dim strFile As String
        Dim FileDetails As FileInfo
        Dim buffer(4096) As Byte
        Dim readBytes As Integer
        Dim zipCount As Integer
        Dim ZipFileStream As ICSharpCode.SharpZipLib.Zip.ZipOutputStream
        Dim FqName As String
        Dim FName As String
        Dim ZipEntry As ICSharpCode.SharpZipLib.Zip.ZipEntry
        Dim FileStream As FileStream
        Dim Count As Integer
        Dim ex As Exception
        Dim p As String
        Dim Project As clsProject
        Dim CompanyInfo As clsCompanyInfo

        ' Cleared first so the completion handler sees only this run's archives; ProgressChanged
        ' also uses its count plus one as the number of the estimate being zipped.
        colExportFiles.Clear()

        'Make sure that the Exports folder exists
        EstimateName = ""
        Try
            System.IO.Directory.CreateDirectory(myPath & "\Exports")
        Catch ex
            'Do nothing - it must already exist
        End Try

        bgwExport.ReportProgress(0)
        ' The name list is split again on each pass; "A|B" gives an upper bound of 1, so two
        ' estimates are processed.
        For r = 0 To UBound(Split(EstimateNamesForExport, "|"))
            EstimateName = Split(EstimateNamesForExport, "|")(r)
            '100109 - Get PDF suffix
            p = ""
            ' The PDF suffix comes from the company info whose Abbrev matches the project's
            ' CompanyInfo; if several match, the last one wins, and p stays empty when none do.
            For Each Project In colProjects
                If Project.ProjectName = EstimateName Then
                    For Each CompanyInfo In colCompanyInfo
                        If CompanyInfo.Abbrev = Project.CompanyInfo Then p = " - " & StripInvalidFileNameChars(CompanyInfo.PDFSuffix)
                    Next
                End If
            Next
            ' For estimate "Job1" with suffix "ACME", Export gives myPath\Exports\E_Job1 -
            ' ACME.zip, while Upload always omits the suffix, giving myPath\Exports\E_Job1.zip.
            Select Case ExportAction
                Case "Export"
                    ZIPFileName = myPath & "\Exports\E_" & EstimateName & IIf(p.Length = 0, "", p) & ".zip"
                Case "Upload"
                    ZIPFileName = myPath & "\Exports\E_" & EstimateName & ".zip"
            End Select
            ' Only the first 260 characters of the full path are kept.
            If ZIPFileName.Length > 260 Then
                ZIPFileName = Mid(ZIPFileName, 1, 260)
            End If
            Try
                ' A leftover archive from an earlier run is removed; if the delete fails the error
                ' is ignored and File.Create below will overwrite it.
                If File.Exists(ZIPFileName) Then File.Delete(ZIPFileName)
            Catch
            End Try

            'MDB
            '100109 - Export to Exports directory so that in the event of a failure, the user can see what is happening
            ExportDatabase(EstimateName, ExportDBPath)

            'Count the total files so that the progress bar is meaningful
            CurrentProgress = 0
            TotalProgress = 0
            ' Only files directly inside the estimate's E_ folder are collected, and their
            ' combined size is the denominator for the percentage.
            strFiles = IO.Directory.GetFiles(myPath & "\E_" & EstimateName)
            colFiles = New Collection
            For Each strFile In strFiles
                'Add the files to the ZIP collection
                colFiles.Add(strFile)
                FileDetails = New FileInfo(strFile)
                TotalProgress = TotalProgress + FileDetails.Length
            Next

            'ZIP up the files
            CurrentProgress = 0
            Try
                ZipFileStream = New ICSharpCode.SharpZipLib.Zip.ZipOutputStream(File.Create(ZIPFileName))
                ' Level 9 is SharpZipLib's highest compression setting.
                ZipFileStream.SetLevel(9)
                ' A VB array bound of 4096 gives 4097 bytes, so each read moves at most 4097
                ' bytes.
                buffer = New Byte(4096) {}
                zipCount = 1
                For Each FqName In colFiles
                    FName = Path.GetFileName(FqName)
                    ' Entries carry only the file name, so the archive is flat, and each is
                    ' stamped with the current time rather than the file's own time.
                    ZipEntry = New ICSharpCode.SharpZipLib.Zip.ZipEntry(FName)
                    ZipEntry.DateTime = DateTime.Now
                    ZipFileStream.PutNextEntry(ZipEntry)
                    FileStream = File.OpenRead(FqName)
                    Count = 0
                    Count = FileStream.Read(buffer, 0, buffer.Length)
                    ' Progress is cumulative across the whole estimate: with 10000 total bytes,
                    ' after the first 4097-byte chunk CInt(4097 / 10000 * 100) reports 41.
                    Do While Count > 0
                        ZipFileStream.Write(buffer, 0, Count)
                        CurrentProgress = CurrentProgress + Count
                        Count = FileStream.Read(buffer, 0, buffer.Length)
                        bgwExport.ReportProgress(CInt((CurrentProgress / TotalProgress) * 100))
                    Loop
                    FileStream.Close()
                Next
                ' Finish writes the ZIP central directory; without it the archive cannot be
                ' opened.
                ZipFileStream.Finish()
                ZipFileStream.Close()
            Catch ex
                ' Each close has its own Try so a failing stream close cannot escape the handler
                ' and stop later estimates.
                Try
                    If FileStream IsNot Nothing Then FileStream.Close()
                Catch
                End Try
                Try
                    If ZipFileStream IsNot Nothing Then ZipFileStream.Close()
                Catch
                End Try
                ' Reports 100 so the display reaches its end state; in Upload mode this hides the
                ' wait form.
                bgwExport.ReportProgress(100)
                MsgBox("Failed to ZIP up the estimate. Error: " & ex.Message, MsgBoxStyle.Critical, "ZIP Error")
                ' Resetting to zero keeps the failed archive out of colExportFiles.
                CurrentProgress = 0
            End Try
            ' An estimate whose files are all empty writes no bytes and is therefore not listed
            ' either.
            If CurrentProgress > 0 Then colExportFiles.Add(ZIPFileName)

        Next
    End Sub

    ''' <summary>
    ''' Runs on the UI thread for each ReportProgress call and rewrites the wait form's label,
    ''' numbering the current estimate as the count of finished archives plus one.
    ''' </summary>
    Private Sub bgwExport_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles bgwExport.ProgressChanged
        Select Case ExportAction
            Case "Export"
                If e.ProgressPercentage = 0 Then
                    fpwExport.lblMessage.Text = "Exporting estimates "
                Else
                    fpwExport.lblMessage.Text = "Exporting estimate " & colExportFiles.Count + 1 & " ... " & e.ProgressPercentage & "%"
                End If
                System.Windows.Forms.Application.DoEvents()
            Case "Upload"
                Select Case e.ProgressPercentage
                    Case 0
                        fpwExport.lblMessage.Text = "Preparing estimates for Upload "
                    Case 100
                        ' In Upload mode a value of 100 is reached when an estimate's last bytes
                        ' are written or when zipping fails, and it hides the wait form.
                        fpwExport.Hide()
                    Case Else
                        fpwExport.lblMessage.Text = "Preparing estimate " & colExportFiles.Count + 1 & " ... " & e.ProgressPercentage & "%"
                End Select
                System.Windows.Forms.Application.DoEvents()
        End Select
    End Sub
    ''' <summary>
    ''' Runs on the UI thread after DoWork ends and finishes the chosen action using the archives
    ''' listed in colExportFiles.
    ''' </summary>
    Private Sub bgwExport_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bgwExport.RunWorkerCompleted
        Dim s As String
        Dim fi As FileInfo
        Dim ex As Exception
        Dim colShare As Collection
        Dim frmShare As frmShareWith
        Dim frmReg As frmRegister
        Dim r As String
        Dim UserEstimate As String
        Dim SharingUser As clsSharingUser
        Dim li As ListViewItem
        Dim aa As String
        Dim Name As String
        Dim i As Integer
        Dim Serial As Long
        Dim sqq As String
        Dim CloudProject As clsProject
        Dim MoveFailures As Integer

        Select Case ExportAction
            Case "Export"
                fpwExport.Dispose()
                'Copy the exported files to the chosen directory
                If ExportPath.Length > 0 Then
                    For Each s In colExportFiles
                        fi = New FileInfo(s)
                        Try
                            ' Archives already in ExportPath are left in place; otherwise any file
                            ' of the same name there is deleted first so File.Move does not fail
                            ' on an existing target.
                            If fi.FullName <> ExportPath & "\" & fi.Name Then
                                File.Delete(ExportPath & "\" & fi.Name)
                                File.Move(s, ExportPath & "\" & fi.Name)
                            End If
                        Catch ex
                            MoveFailures = MoveFailures + 1
                            MsgBox("Failed to copy '" & fi.Name & "' to the export folder. Error: " & ex.Message, MsgBoxStyle.Critical, "Export Error")
                        End Try
                    Next
                End If
                ' The success count is archives made minus moves that failed; for example, 3
                ' archives with 1 failed move reports 2.
                If colExportFiles.Count - MoveFailures > 0 Then
                    MsgBox(colExportFiles.Count - MoveFailures & " estimate(s) have been successfully exported", MsgBoxStyle.Information, "Export complete")
                Else
                    MsgBox("No estimates have been exported", MsgBoxStyle.Exclamation, "Export failed")
                End If
            Case "Upload"
                ' Nothing was zipped, so there is nothing to upload.
                If colExportFiles.Count = 0 Then
                    fpwExport.Dispose()
                    Exit Sub
                End If
                'Upload the file to the cloud
                'Register the work station with the cloud as a backup
                frmReg = New frmRegister
                ' Any reply other than "OK" is treated as an error message and shown to the user.
                r = frmReg.GetCloudConnectionString
                frmReg.Dispose()
                If r <> "OK" Then
                    fpwExport.Dispose()
                    MsgBox(r)
                    Exit Sub
                End If
                'Add the estimates to the cloud storage
                colShare = ShareWith()
                ' Uploading needs at least one sharing partner; with none the process stops here.
                If colShare.Count = 0 Then
                    fpwExport.Dispose()
                    MsgBox("You or your group manager have not set up any sharing partners", MsgBoxStyle.Critical, "No Sharing Partners")
                    Exit Sub
                End If
                'Reset the progress form so that it can be seen
                fpwExport.Hide()
                'Get the user to select who the file(s) should go to
                frmShare = New frmShareWith
                ' The dialog's wording is made plural when more than one estimate is being shared.
                If colExportFiles.Count > 1 Then
                    frmShare.lblShare.Text = Replace(frmShare.lblShare.Text, "this Estimate", "these Estimates")
                    frmShare.lblShare1.Text = Replace(frmShare.lblShare1.Text, "this Estimate", "these Estimates")
                End If
                frmShare.lstEstimates.Items.Clear()
                For Each UserEstimate In colExportFiles
                    ' The estimate name is recovered by removing the Exports\E_ prefix and the
                    ' .zip extension from the archive path.
                    UserEstimate = Replace(UserEstimate, myPath & "\Exports\E_", "")
                    UserEstimate = Replace(UserEstimate, ".zip", "")
                    frmShare.lstEstimates.Items.Add(UserEstimate)
                Next UserEstimate
                frmShare.lvwShareWith.Items.Clear()
                ' Each partner row shows group name, name and ID, and the Tag holds the ID used to
                ' build the removal key below.
                For Each SharingUser In colShare
                    frmShare.lvwShareWith.Items.Add(SharingUser.GroupName)
                    frmShare.lvwShareWith.Items(frmShare.lvwShareWith.Items.Count - 1).SubItems.Add(SharingUser.Name)
                    frmShare.lvwShareWith.Items(frmShare.lvwShareWith.Items.Count - 1).SubItems.Add(SharingUser.ID)
                    frmShare.lvwShareWith.Items(frmShare.lvwShareWith.Items.Count - 1).Tag = SharingUser.ID
                Next SharingUser
                If frmShare.ShowDialog <> DialogResult.OK Then
                    frmShare.Dispose()
                    fpwExport.Dispose()
                    Exit Sub
                End If
                'Reshow the progress form 
                fpwExport.Show()
                ' Unticked partners are removed by their key, the group name and the ID held in
                ' their Tag. If a removal fails it is ignored and that partner is still shared with.
                For Each li In frmShare.lvwShareWith.Items
                    If li.Selected = False Then
                        'Remove this guy from the collection
                        Try
                            colShare.Remove(li.Text & "|" & li.Tag)
                        Catch ex
                        End Try
                    End If
                Next li
                frmShare.Dispose()

                For Each UserEstimate In colExportFiles
                    'Amend the estimate name to take away the E_ at the start
                    Name = Replace(UserEstimate, myPath & "\Exports\E_", "")

                    Name = Replace(Name, ".zip", "")
                    '110409 - Get/store the serial number 
                    Serial = ProjectSerialNo(Name)
                    If Serial = 0 Then
                        Serial = EstimateSerialNumber()
                        UpdateProjectSerialNo(Name, Serial)
                    End If

                    i = 0
                    aa = ""
                    sqq = ""
                    ' Consecutive partners with the same group name are merged into one upload.
                    ' For partners (G1,A), (G1,B), (G2,C), G1 is sent with "customer|A|B" when C
                    ' is reached, then G2 with "customer|C" after the loop. The inner For Each
                    ' advances i once per partner, so the Do loop makes a single pass. The same
                    ' group appearing in non-adjacent entries is uploaded more than once.
                    Do While i < colShare.Count
                        aa = ""
                        sqq = ""
                        'Collate the list of people that the estimate is to be shared with
                        For Each SharingUser In colShare
                            If aa <> SharingUser.GroupName Then
                                'If we already have something in aa then flush it out to the cloud
                                If aa.Length > 0 Then
                                    ' Ampersands are doubled because a WinForms label would
                                    ' otherwise treat a single & as a mnemonic marker.
                                    fpwExport.lblMessage.Text = "Uploading '" & Replace(Name, "&", "&&") & "'"
                                    Application.DoEvents()
                                    'MUST put in shareWith as the last argument
                                    r = UploadEstimate(Name, Serial, UserEstimate, aa, sqq)
                                    ' A failed upload disposes the wait form and abandons the
                                    ' remaining groups and estimates.
                                    If r <> "OK" Then
                                        fpwExport.Dispose()
                                        MsgBox(r, MsgBoxStyle.Critical, "Cloud storage error")
                                        Exit Sub
                                    End If
                                End If
                                aa = SharingUser.GroupName
                                sqq = mySettings.CustomerNo & "|" & SharingUser.ID
                                i = i + 1
                            Else
                                'On to the next user name in the list (ie the next person who the project must be shared with)
                                sqq = sqq & "|" & SharingUser.ID
                                i = i + 1
                            End If
                        Next
                    Loop
                    'Upload the last file that was read in from the Loop
                    If aa.Length > 0 Then
                        fpwExport.lblMessage.Text = "Uploading '" & Replace(Name, "&", "&&") & "'"
                        Application.DoEvents()
                        'MUST put in shareWith as the last argument
                        r = UploadEstimate(Name, Serial, UserEstimate, aa, sqq)
                        If r <> "OK" Then
                            fpwExport.Dispose()
                            MsgBox(r, MsgBoxStyle.Critical, "Cloud storage error")
                            Exit Sub
                        End If
                        'Add the name of the cloud project to the collection
                        Try
                            CloudProject = New clsProject
                            CloudProject.ProjectName = Name
                            CloudProject.Locked = True
                            CloudProject = Nothing
                        Catch ex
                        End Try
                    End If
                Next UserEstimate
                fpwExport.Dispose()
                DisplayProjects(colProjects) 'Update the screen if this estimate has not been exported to the Cloud before
        End Select
    End Sub

    ''' <summary>
    ''' Runs on the worker thread, importing each queued estimate's database under its new name and
    ''' adding it to colImportFiles.
    ''' </summary>
    Private Sub bgwImport_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bgwImport.DoWork
        'Called by DownloadACopyOfThisEstimateToolStripMenuItem_Click
        Dim q As Integer
        Dim f As clsImportEstimate

        colImportFiles.Clear()

        'Do the actual import here
        bgwImport.ReportProgress(0)
        For Each f In colImportList
            q = RowsToImport(f.MDBPath)
            '100131 - New
            ImportDatabase(f.MDBPath, f.OriginalEstimateName, f.NewEstimateName)
            colImportFiles.Add(f)
            ' Progress is the share of queued items done; 1 of 3 gives 33.
            bgwImport.ReportProgress(colImportFiles.Count / colImportList.Count * 100)
        Next f
    End Sub
    ''' <summary>
    ''' Both import modes show the same label, numbering the current estimate as the count imported
    ''' so far plus one.
    ''' </summary>
    Private Sub bgwImport_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles bgwImport.ProgressChanged
        Select Case ImportAction
            Case "Import"
                If e.ProgressPercentage = 0 Then
                    fpwExport.lblMessage.Text = "Importing estimates "
                Else
                    fpwExport.lblMessage.Text = "Importing estimate " & colImportFiles.Count + 1 & " of " & colImportList.Count
                End If
                System.Windows.Forms.Application.DoEvents()
            Case "Download"
                If e.ProgressPercentage = 0 Then
                    fpwExport.lblMessage.Text = "Importing estimates "
                Else
                    fpwExport.lblMessage.Text = "Importing estimate " & colImportFiles.Count + 1 & " of " & colImportList.Count
                End If
                System.Windows.Forms.Application.DoEvents()
        End Select
    End Sub

    ''' <summary>
    ''' Disposes the wait form, reports the outcome, and then reloads either the local list (Import)
    ''' or the cloud list (Download).
    ''' </summary>
    Private Sub bgwImport_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bgwImport.RunWorkerCompleted
        Dim f As clsImportEstimate
        Dim Project As clsProject

        'Need to update the list of projects on the screen depending on what the user did
        fpwExport.Dispose()
        Select Case ImportAction
            Case "Import"
                If colImportFiles.Count > 0 Then
                    MsgBox(colImportFiles.Count & " estimate(s) have been successfully imported", MsgBoxStyle.Information, "Import complete")
                Else
                    MsgBox("No estimates have been imported", MsgBoxStyle.Exclamation, "Import failed")
                End If
                LoadProjects()
                DisplayProjects(colProjects)
            Case "Download"
                If colImportFiles.Count > 0 Then
                    'Update the Project Serial Numbers 
                    Try
                        ' Stores each downloaded estimate's cloud serial number under its possibly
                        ' renamed local name; an exception stops the remaining updates, but the
                        ' success message is still shown.
                        For Each f In colImportFiles
                            Project = New clsProject
                            Project.ProjectName = f.NewEstimateName
                            Project.Locked = False 'Making it editable always
                            UpdateProjectSerialNo(Project.ProjectName, f.SerialNo)
                            Project = Nothing
                        Next f
                    Catch
                    End Try
                    MsgBox(colImportFiles.Count & " estimate(s) have been successfully downloaded", MsgBoxStyle.Information, "Download complete")
                Else
                    MsgBox("No estimates have been downloaded", MsgBoxStyle.Exclamation, "Download failed")
                End If
                LoadCloudProjects()
                DisplayCloudProjects(colCloudProjects)
        End Select
    End Sub

    ''' <summary>
    ''' Index 0 shows local estimates and index 1 shows cloud estimates, toggling the controls and
    ''' menus that apply to each; changes made while bLoading is set are ignored.
    ''' </summary>
    Private Sub cboProjectsType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboProjectsType.SelectedIndexChanged
        'Called By btnProjects_Click
        'Called By btnPDF_Click
        If bLoading = True Then Exit Sub
        Select Case cboProjectsType.SelectedIndex
            Case 0
                lvwProjects.Visible = True
                lvwCloud.Visible = False
                LoadProjects()
                DisplayProjects(colProjects)
                btnAddEstimate.Enabled = True
                grpSearch.Visible = True
                chkComplete.Visible = True
                chkInProgress.Visible = True
                chkTemplate.Visible = True
                EstimateToolStripMenuItem.Enabled = True
                PrintToolStripMenuItem.Enabled = True
                SaveToPDFToolStripMenuItem.Enabled = True
                lblColumns.Visible = True
                chkDisplayColumns.Visible = True
            Case 1
                lvwProjects.Visible = False
                lvwCloud.Visible = True
                lblColumns.Visible = False
                chkDisplayColumns.Visible = False
                LoadCloudProjects()
                DisplayCloudProjects(colCloudProjects)
                btnAddEstimate.Enabled = False
                grpSearch.Visible = False
                chkComplete.Visible = False
                chkInProgress.Visible = False
                chkTemplate.Visible = False
                EstimateToolStripMenuItem.Enabled = False
                PrintToolStripMenuItem.Enabled = False
                SaveToPDFToolStripMenuItem.Enabled = False
        End Select
    End Sub

    ''' <summary>
    ''' Collects the selected local estimates as a pipe-separated list, shows the wait form, and
    ''' starts the export worker in Upload mode.
    ''' </summary>
    Private Sub UploadThisEstimateToTheCloudToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UploadThisEstimateToTheCloudToolStripMenuItem.Click, UploadThisEstimateToTheCloudToolStripMenuItem1.Click
        If bLoading = True Then Exit Sub
        Dim li As ListViewItem

        EstimateNamesForExport = ""
        'Export to the data folder and then zip up the files and MOVE them to the specified location
        'First get the selected Estimates
        For Each li In lvwProjects.SelectedItems
            If EstimateNamesForExport.Length = 0 Then
                EstimateNamesForExport = li.Text
            Else
                EstimateNamesForExport = EstimateNamesForExport & "|" & li.Text
            End If
        Next
        ' These fields are read by the worker and the completion handler, so they must be set
        ' before RunWorkerAsync.
        ExportDBPath = myPath & "\" & DBName
        ExportPath = myPath & "\Exports"
        fpwExport = New frmPleaseWait
        fpwExport.Show()
        'zip up the selected files and save in the Export directory
        ExportAction = "Upload"
        bgwExport.RunWorkerAsync()
    End Sub

    ''' <summary>
    ''' Works out a clash-free local name for each selected cloud estimate, then downloads, extracts
    ''' and checks each one. Valid estimates are queued for the import worker. Any failure aborts
    ''' the whole batch before the import starts.
    ''' </summary>
    Private Sub DownloadACopyOfThisEstimateToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DownloadACopyOfThisEstimateToolStripMenuItem.Click
        Dim li As ListViewItem
        Dim sn As String
        Dim sp As Long
        Dim s() As System.IO.FileInfo
        Dim EstimateName As String
        Dim src As String
        Dim dest As String
        Dim imp As clsImportEstimate
        Dim q As String
        Dim ZipPath As String

        'Rename the estimates before downloading them if they clash with any estimates already on the PC
        For Each li In lvwCloud.SelectedItems
            sn = ""
            ' The item's Tag holds the cloud serial number; if a local estimate already has that
            ' serial, its local name is reused.
            If li.Tag > 0 Then
                sn = ProjectName(li.Tag)
            End If
            If sn.Length = 0 Then
                'Check against all project names only if the serial number does not exist on the PC
                sp = ProjectExists(li.Text)
                ' ProjectExists returns a negative value when the name is free. If "Kitchen" with
                ' serial 42 already exists locally, the download is saved as "Kitchen - 42", and
                ' the chosen name is kept in SubItems(0).Tag.
                If sp < 0 Then
                    'This name does not exist
                    li.SubItems(0).Tag = li.Text
                Else
                    'This project name already exists
                    'Normal conflict - the names are different so rename it
                    li.SubItems(0).Tag = li.Text & " - " & li.Tag
                    MsgBox("You already have an estimate on your PC called '" & li.Text & "' so we will create a new estimate named '" & li.Text & " - " & li.Tag & "'. You can rename it after the download.", MsgBoxStyle.Information, "Name conflict")
                End If
            Else
                'We already know the estimate name - put it in the Tag
                li.SubItems(0).Tag = sn
            End If
        Next

        'Now that we are confident that we can save these projects move into Download mode

        fpwExport = New frmPleaseWait
        fpwExport.Show()

        ' Emptied so the import worker processes only this batch.
        colImportList.Clear()
        For Each li In lvwCloud.SelectedItems
            'Download the estimate from the cloud
            src = myPath & "\E_" & li.Text
            ZipPath = myPath & "\Exports\E_" & li.Text & ".zip"
            ' Rejects names that would place the extraction folder or archive anywhere other than
            ' directly inside myPath and its Exports folder, for example names containing path
            ' separators.
            If Not IsDirectChildOf(src, myPath) OrElse Not IsDirectChildOf(ZipPath, myPath & "\Exports") Then
                fpwExport.Dispose()
                MsgBox("Download error. The estimate name '" & li.Text & "' cannot be used as a file name on this PC", MsgBoxStyle.Exclamation, "Download failed")
                Exit Sub
            End If
            fpwExport.lblMessage.Text = "Downloading '" & Replace(li.Text, "&", "&&") & "'"
            Application.DoEvents()
            ' The second column's text identifies the estimate to the cloud service, alongside its
            ' display name.
            q = DownloadEstimate(li.SubItems(1).Text, li.Text)
            If q <> "OK" Then
                fpwExport.Dispose()
                MsgBox(q, MsgBoxStyle.Exclamation, "Download Failed")
                Exit Sub
            End If
            UpdateDownloadDetails(li.SubItems(1).Text, li.Text)
            fpwExport.lblMessage.Text = "Extracting '" & Replace(li.Text, "&", "&&") & "'"
            Application.DoEvents()
            ' The archive is extracted into the estimate's E_ folder, where the database is then
            ' looked for.
            ExtractZipFile(ZipPath, "", src)
            dest = ""
            Dim Folder As DirectoryInfo = New DirectoryInfo(src)
            ' Only the first .mdb file found is used.
            s = Folder.GetFiles("*.mdb")
            If s.Length = 0 Then
                fpwExport.Dispose()
                MsgBox("Download error. No MDB file exists in the downloaded zip file" & vbCrLf & ZipPath, MsgBoxStyle.Exclamation, "Download failed")
                Exit Sub
            End If
            dest = s(0).FullName
            ' The estimate name stored inside the database must match the listed name; otherwise
            ' the download is rejected.
            EstimateName = MDBEstimateName(dest)
            If EstimateName.Length = 0 Then
                fpwExport.Dispose()
                MsgBox("Download error. The downloaded ZIP file does not contain an iScope estimate" & vbCrLf & ZipPath, MsgBoxStyle.Exclamation, "Download failed")
                Exit Sub
            End If
            If EstimateName <> li.Text Then
                fpwExport.Dispose()
                MsgBox("Download error. The name of the downloaded ZIP file does not match the name of the estimate that it contains" & vbCrLf & ZipPath, MsgBoxStyle.Exclamation, "Download failed")
                Exit Sub

            End If

            ' Records the source database, its folder, the original and target names and the
            ' serial number, for the import worker and the completion handler.
            imp = New clsImportEstimate
            imp.OriginalEstimateName = li.Text
            imp.NewEstimateName = li.SubItems(0).Tag
            imp.MDBFolder = src
            imp.MDBPath = dest
            imp.SerialNo = li.Tag
            colImportList.Add(imp)
        Next
        ' The import worker is started only if something was queued; otherwise the wait form is
        ' closed here.
        If colImportList.Count > 0 Then
            ImportAction = "Download"
            bgwImport.RunWorkerAsync()
        Else
            fpwExport.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' True only when candidate's parent folder, after full-path resolution, equals baseFolder
    ''' ignoring case. With base C:\Data, "C:\Data\E_Job" passes, but "C:\Data\E_A\..\..\x" resolves
    ''' to C:\x, whose parent C:\ fails. Any path error gives False.
    ''' </summary>
    Private Function IsDirectChildOf(ByVal candidate As String, ByVal baseFolder As String) As Boolean
        Try
            ' Appending "\." and trimming separators normalizes the base, so "C:\Data" and
            ' "C:\Data\" compare the same.
            Dim fullBase As String = Path.GetFullPath(baseFolder & "\.").TrimEnd(Path.DirectorySeparatorChar, Path.AltDirectorySeparatorChar)
            Dim parent As String = Path.GetDirectoryName(Path.GetFullPath(candidate))
            ' A root path has no parent, so it is never a child.
            If parent Is Nothing Then Return False
            Return String.Equals(parent.TrimEnd(Path.DirectorySeparatorChar, Path.AltDirectorySeparatorChar), fullBase, StringComparison.OrdinalIgnoreCase)
        Catch
            Return False
        End Try
    End Function

End Class
