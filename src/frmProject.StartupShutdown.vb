Imports System.IO
Imports ICSharpCode.SharpZipLib.Core
Imports ICSharpCode.SharpZipLib.Zip
Imports System.Net.Mail

Partial Public Class frmProject
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns at once while a restore is exiting, while startup is still loading or after an
    ''' application exception, so none of these paths asks for confirmation, makes backups or
    ''' installs a waiting update.
    ''' </summary>
    Private Sub frmProject_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If bRestoreExit = True Then Exit Sub
        If bLoading Then Exit Sub
        If AppException Then Exit Sub

        Try
            ' Any error from disposing the palette form is ignored so that closing can go on.
            fPalette.Dispose()
        Catch Ex As Exception
        End Try

        'Check for an update in progress
        If PriceListUpdateInProgress > -1 Then
            ' PriceListUpdateInProgress holds -1 when no price list update is running; any other
            ' value is the count done so far. Setting e.Cancel keeps the form open.
            MsgBox("Your price list is being updated" & vbCrLf & PriceListUpdateInProgress & " of " & PriceListUpdateTotal & " items have been completed" & vbCrLf & "Please wait a few minutes before closing iScope", MsgBoxStyle.Exclamation, "Update in Progress")
            e.Cancel = True
            Exit Sub
        End If

        If MsgBox("Exit iScope ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Confirm Exit") = MsgBoxResult.No Then
            e.Cancel = True
            Exit Sub
        End If

        'Cancel the statistics background worker
        Try
            ' CancelAsync only asks the worker to stop and does not wait for it, so the backup
            ' below can start while it is still winding down.
            If bgwStats.IsBusy Then bgwStats.CancelAsync()
        Catch ex As Exception
        End Try


        'Backup
        Dim f1 As New frmPleaseWait
        f1.lblMessage.Text = "Backing up your database ..."
        f1.Show()
        ' DoEvents lets the wait form paint before the blocking file copy runs on the UI thread.
        Application.DoEvents()

        Try
            ' The name carries a "yyyyMMdd_HHmmss" stamp, so the pruning loop below can read the
            ' date back from fixed positions. Deleting first clears any file with the same name,
            ' because File.Copy without overwrite fails if the target exists. Any failure is
            ' ignored and closing goes on.
            Dim DBfileName As String = "iScope5_AutoBackUp_" & Format(Now, "yyyyMMdd_HHmmss") & ".mdb"
            File.Delete(myPath & "\" & DBfileName)
            File.Copy(myPath & "\" & DBName, myPath & "\" & DBfileName)
        Catch ex As Exception
        End Try

        f1.lblMessage.Text = "Deleting old backup files ..."
        Application.DoEvents()
        'Delete the oldest DB files once there are more than 10
        Dim col As New Collection
        Dim FILE_DB As FileInfo
        Dim myDB, LastDB As FileInfo
        Dim di As New IO.DirectoryInfo(myPath)
        ' Files are keyed by full path, so each backup file appears once in the collection.
        Dim diar1() As IO.FileInfo = di.GetFiles("iScope5_AutoBackUp*.mdb")
        For Each FILE_DB In diar1
            col.Add(FILE_DB, FILE_DB.FullName)
        Next

        ' Each pass finds the oldest backup and deletes it, until at most 10 remain.
        While col.Count > 10
            LastDB = Nothing
            For Each myDB In col
                Dim dCurrent As Date = Now
                Try
                    ' The name ends in "yyyyMMdd_HHmmss.mdb", 19 characters. For length L, Mid at
                    ' L-18 reads the 4-digit year, L-14 the month and L-12 the day. Below, L-9,
                    ' L-7 and L-5 read hour, minute and second. A name that fails to parse keeps
                    ' the value Now, so it is never chosen as the oldest.
                    dCurrent = CDate(Mid(myDB.FullName, myDB.FullName.Length - 18, 4) & "." & Mid(myDB.FullName, myDB.FullName.Length - 14, 2) & "." & Mid(myDB.FullName, myDB.FullName.Length - 12, 2))
                    dCurrent = DateAdd(DateInterval.Hour, CDbl(Mid(myDB.FullName, myDB.FullName.Length - 9, 2)), dCurrent)
                    dCurrent = DateAdd(DateInterval.Minute, CDbl(Mid(myDB.FullName, myDB.FullName.Length - 7, 2)), dCurrent)
                    dCurrent = DateAdd(DateInterval.Second, CDbl(Mid(myDB.FullName, myDB.FullName.Length - 5, 2)), dCurrent)
                Catch Ex As Exception
                End Try

                ' The first file seen becomes the starting candidate, so it is compared with
                ' itself on the first pass.
                If LastDB Is Nothing Then LastDB = myDB

                Dim dLast As Date = Now
                Try
                    dLast = CDate(Mid(LastDB.FullName, LastDB.FullName.Length - 18, 4) & "." & Mid(LastDB.FullName, LastDB.FullName.Length - 14, 2) & "." & Mid(LastDB.FullName, LastDB.FullName.Length - 12, 2))
                    dLast = DateAdd(DateInterval.Hour, CDbl(Mid(LastDB.FullName, LastDB.FullName.Length - 9, 2)), dLast)
                    dLast = DateAdd(DateInterval.Minute, CDbl(Mid(LastDB.FullName, LastDB.FullName.Length - 7, 2)), dLast)
                    dLast = DateAdd(DateInterval.Second, CDbl(Mid(LastDB.FullName, LastDB.FullName.Length - 5, 2)), dLast)
                Catch Ex As Exception
                End Try

                ' A strictly earlier date replaces the candidate, so on a tie the file seen first
                ' is kept.
                If dCurrent < dLast Then LastDB = myDB
            Next

            Try
                ' If a delete or the collection removal fails, the loop stops instead of trying
                ' the same file forever.
                File.Delete(LastDB.FullName)
            Catch ex As Exception
                Exit While
            End Try
            Try
                ' The matching .zip with the same stamp is removed along with the .mdb.
                File.Delete(Replace(LastDB.FullName, ".mdb", ".zip"))
            Catch ex As Exception
                Exit While
            End Try
            Try
                col.Remove(LastDB.FullName)
            Catch ex As Exception
                Exit While
            End Try
        End While

        'Check for online backups
        If myPreferences.CloudBackup < 0 Then
            ' A CloudBackup value below zero means the user has not yet answered. The answer is
            ' stored under "B1" as -1, 0 or 1.
            Select Case MsgBox("As a licensed iScope user you have the option of automatically backing up all your estimates to the cloud each time you exit iScope" & vbCrLf & _
                               "Do you want to enable this option now? (You can change your preference at any time later in the Global Preferences screen)", _
                               vbQuestion + vbOKCancel + vbAbortRetryIgnore, "Automatic Cloud Backup")
                Case MsgBoxResult.Cancel
                    SavePreference("B1", "-1")
                Case MsgBoxResult.No
                    SavePreference("B1", "0")
                Case MsgBoxResult.Yes
                    SavePreference("B1", "1")
                    MsgBox("Your first cloud backup may take a few minutes to complete. Subsequent backups will be quicker", MsgBoxStyle.Information, "Note")
            End Select
        End If

        ' And does not short-circuit, so both parts are evaluated. Cloud backup runs only when the
        ' preference is positive and the copy is not in trial mode.
        If myPreferences.CloudBackup > 0 And mySettings.TrialMode = False Then
            f1.lblMessage.Text = "Backing up to the cloud ..."
            Application.DoEvents()
            OnlineBackup()
        End If

        myLog.WriteLog("iScope closed")
        ' The rest of the method installs a software update. It runs only when one is flagged as
        ' waiting and the new executable exists in UpdatesPath.
        If SoftwareUpdateWaiting = False Then
            f1.Hide()
            Exit Sub
        End If

        Try
            If File.Exists(UpdatesPath & "\iScope5.exe") = False Then
                f1.Hide()
                Exit Sub
            End If
        Catch ex As Exception
        End Try

        f1.Hide()

        Try
            ' Any earlier iScope.old is deleted first so that the rename below does not fail on an
            ' existing name.
            File.Delete(My.Application.Info.DirectoryPath & "\iScope.old")
        Catch ex As Exception
        End Try

        Try
            File.Delete(My.Application.Info.DirectoryPath & "\iScope5.pdb")
        Catch ex As Exception
        End Try

        Try
            ' The current executable is renamed instead of deleted, which keeps a copy to roll
            ' back to.
            My.Computer.FileSystem.RenameFile(My.Application.Info.DirectoryPath & "\iScope5.exe", "iScope.old")
        Catch ex As Exception
        End Try
        Try
            ' If moving the new executable in fails, the old one is renamed back to iScope5.exe so
            ' the program can still start next time.
            File.Move(UpdatesPath & "\iScope5.exe", My.Application.Info.DirectoryPath & "\iScope5.exe")
        Catch ex As Exception
            Try
                My.Computer.FileSystem.RenameFile(My.Application.Info.DirectoryPath & "\iScope.old", "iScope5.exe")
            Catch ex2 As Exception
            End Try
            Exit Sub
        End Try

        Try
            ' The debug symbols file is moved after the executable, and a failure here does not
            ' undo the update.
            File.Move(UpdatesPath & "\iScope5.pdb", My.Application.Info.DirectoryPath & "\iScope5.pdb")
        Catch ex As Exception
        End Try

    End Sub

    Private Sub frmProject_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' SizeControls is skipped during startup because frmProject_Shown calls it itself once
        ' loading is done.
        If bLoading Then Exit Sub
        SizeControls()
    End Sub
    Private Sub SizeControls()
        lvwProjects.Top = btnAddEstimate.Top
        ' The top and height set here are overwritten further down, once the cloud panel's height
        ' is taken into account.
        lvwProjects.Height = Me.Height - 175
        lvwProjects.Width = pnlRight.Left - lvwProjects.Left - 20

        chkDisplayColumns.Height = lvwProjects.Height - chkDisplayColumns.Top

        'Hide the columns as described in the user's preferences
        Try
            ' EstimateColWidth is a "|"-separated list in which "1" checks a column. For example
            ' "1|0|1" checks items 0 and 2 and clears item 1. If there are more entries than list
            ' items, SetItemChecked throws, and the remaining entries are skipped.
            Dim arr() As String = Split(myPreferences.EstimateColWidth, "|")
            For i As Integer = 0 To UBound(arr)
                If arr(i) = "1" Then chkDisplayColumns.SetItemChecked(i, True) Else chkDisplayColumns.SetItemChecked(i, False)
            Next
        Catch ex As Exception
        End Try
        Try
            DisplayColumns()
        Catch ex As Exception
        End Try

        pnlCloud.Top = btnAddEstimate.Top
        lvwProjects.Top = pnlCloud.Top + pnlCloud.Height
        ' The project list sits below pnlCloud, and lvwCloud takes the same place and size.
        lvwProjects.Height = Me.Height - 175 - pnlCloud.Height
        pnlCloud.Visible = True
        ' Only the call made from frmProject_Shown runs while bLoading is True, so the projects
        ' type resets to index 0 only at startup.
        If bLoading Then cboProjectsType.SelectedIndex = 0
        lvwCloud.Top = lvwProjects.Top
        lvwCloud.Width = lvwProjects.Width
        lvwCloud.Height = lvwProjects.Height

        MyIScopeCustomerNumberIDIsToolStripMenuItem.Text = "My iScope Customer Number (ID) is " & mySettings.CustomerNo
        SendTextMessageToTechSupportToolStripMenuItem.Visible = False
    End Sub

    Private Sub frmProject_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' While bLoading is True, Resize does no layout and FormClosing returns early, so
        ' disposing the form during startup skips the exit prompt and backups.
        bLoading = True

        myLog.WriteLog("Program start. iScope version " & My.Application.Info.Version.ToString)
        myLog.DeleteLogs(10)

        lblVersion.Text = My.Application.Info.Title & ". Version " & My.Application.Info.Version.ToString
        fpw = New frmPleaseWait
        fpw.lblMessage.Text = "Starting iScope..."
        fpw.Show()
        Application.DoEvents()

        ' The data folder is created before any file is copied into it.
        CreateFolder(myPath)

        'Copy working files to MyDocuments
        Try
            If File.Exists(myPath & "\_S") = False Then File.Copy("C:\iScope4\_S", myPath & "\_S")
        Catch ex As Exception
        End Try

        fpw.lblMessage.Text = "Opening databases..."
        fpw.Show()
        Application.DoEvents()

        Try
            ' A missing database is made from the empty template. The template is downloaded first
            ' if it is missing. If that fails, File.Copy throws, the error message is shown and
            ' startup continues.
            If Not File.Exists(myPath & "\" & DBName) Then    'DB doesn't exist
                If Not File.Exists(myPath & "\iScope5_Empty.mdb") Then  'Work empty wasn't copied by the upgrade tool
                    Try
                        DownloadFile("", "", FTPAddress, myPath, "iScope5_Empty.mdb")
                    Catch Ex As Exception
                    End Try
                End If
                File.Copy(myPath & "\iScope5_Empty.mdb", myPath & "\" & DBName)
            End If
        Catch Ex As Exception  'An error occured while copying iScope5_Empty.mdb
            fpw.Hide()
            MsgBox("The iScope database cannot be created. The following error has been returned." & vbCrLf & Ex.Message, MsgBoxStyle.Critical, "Database copy error")
        End Try
        ' Settings and preferences are read only after the database file is in place.
        mySettings.Load()
        LoadPreferences()

        If myPreferences.iScopeLogon > 0 Then
            fpw.Hide()
            Dim fL = New frmLogon
            ' A logon value of 1 shows the logon without the password group. Any result other than
            ' OK disposes the form and ends startup.
            If myPreferences.iScopeLogon = 1 Then fL.grpPassword.Visible = False
            If fL.ShowDialog <> Windows.Forms.DialogResult.OK Then fL.Dispose() : Me.Dispose() : Exit Sub
            fL.Dispose()
        End If

        Dim fR As frmRegister
        Dim diff As Long

        fpw.lblMessage.Text = "Checking registration..."
        Application.DoEvents()
        ' A customer number of 0 opens the registration dialog, and the loop repeats until a
        ' number is set. Otherwise an online check runs.
        Do
            fR = New frmRegister
            fR.btnCancel.Enabled = False
            If mySettings.CustomerNo = 0 Then fpw.Hide() : fR.ShowDialog() Else fR.OnlineCheck(False)

            ' diff is the number of days past expiry. For example, expiry three days ahead gives
            ' -3, which is greater than -5, so the reminder is shown.
            diff = DateDiff(DateInterval.Day, mySettings.ExpiryDate, Date.Today)
            If diff > 0 Then
                fpw.Hide()
                MsgBox("Sorry, but this trial version of iScope has expired", MsgBoxStyle.Information, "Expired")
                Dim fReg = New frmRegister : fReg.ShowDialog() : Me.Dispose()
            ElseIf diff > -5 Then
                fpw.Hide()
                MsgBox("Your iScope expires on " & Format(mySettings.ExpiryDate, "MMMM dd"), MsgBoxStyle.Information, "Reminder")
            End If
        Loop While mySettings.CustomerNo = 0

        If CheckDB() = False Then
            fpw.Hide()
            ' Only a Yes answer leads on to the restore menu action. Startup then returns without
            ' loading the rest of the data.
            If MsgBox("The database (" & DBName & ") cannot be opened" & vbCrLf & "Do you want to restore from a backup", MsgBoxStyle.Question + vbOKCancel + vbAbortRetryIgnore, "Database not found") <> MsgBoxResult.Yes Then Me.Dispose() : Exit Sub
            DatabaseRestoreToolStripMenuItem.PerformClick()
            Exit Sub
        End If

        BuildPriceListCollection()
        ModifyDatabase()  'Modifications to the database
        ' The default price list is set to "Craftsman" whatever the saved preference, which gives
        ' P_DBName "P_Craftsman.mdb" for the Jet OLEDB connection below.
        myPreferences.DefaultPriceList = "Craftsman"
        P_DBName = "P_" & myPreferences.DefaultPriceList & ".mdb"
        P_ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & myPath & "\" & P_DBName & ";Persist Security Info=False" 'The new items and installed items
        ModifyPriceDatabase(P_ConnectionString)

        CopyThisEstimateToolStripMenuItem.Enabled = myPreferences.NewProjectOfferCopy
        PrintToolStripMenuItem.Enabled = False
        SaveToPDFToolStripMenuItem.Enabled = False

        'Check for new videos
        Dim f = VideoFiles(VideoFTPAddress)
        Dim x As Integer = CheckForNewVideos(f)
        ' The new-video notice appears only when there are new videos and more than four days have
        ' passed since LastVideoDate. Saving today's date puts off the next notice.
        If x > 0 And DateDiff(DateInterval.Day, mySettings.LastVideoDate, Date.Today) > 4 Then
            fpw.Hide()
            MsgBox(x & " new Instructional Videos are available to be downloaded" & vbCrLf & "We recommend that you visit the video menu and download the most up to date copies", MsgBoxStyle.Information, "New Videos Available")
            mySettings.LastVideoDate = Date.Today
            mySettings.Save()
        End If
        ' colVideos must be loaded before VideoMenu, which builds the combo and menu entries from
        ' it.
        LoadVideoCollection()
        VideoMenu()

        My.Settings.PriceListUpdate = False

        SoftwareUpdateThread = New System.Threading.Thread(AddressOf modSoftwareUpdate.CheckForUpdates)  'Wait for new updates
        ' As a background thread, the update check does not keep the process alive after the form
        ' closes.
        SoftwareUpdateThread.IsBackground = True
        SoftwareUpdateThread.Start()

        CompactRepair(myPath & "\" & DBName)
        LoadCompanies()
        LoadOpeningStatements()

        ' TopMost keeps the form in front during loading and is cleared again once loading is
        ' done.
        TopMost = True

        'Option to upload shaired stats
        If myPreferences.ShareStats = 0 Then
            Dim x1 As MsgBoxResult = MsgBox("With this release of iScope you have the option to share estimates with other users. With this feature you can share and gain pricing on thousands of new items" & vbCrLf & _
                                            "Do you want to share estimates?", MsgBoxStyle.Information + MsgBoxStyle.OkCancel + MsgBoxStyle.AbortRetryIgnore, "Sharing Feature")
            If x1 = MsgBoxResult.Yes Then
                myPreferences.ShareStats = 2
                SavePreference("S1", myPreferences.ShareStats)
                Dim F1 = New frmPreferences : F1.UploadEstimates()
            Else
                myPreferences.ShareStats = 1
                SavePreference("S1", myPreferences.ShareStats)
            End If
        End If

        LoadProjects()
        DisplayProjects(colProjects)
        fpw.lblMessage.Text = "Loading data..."
        fpw.Show()
        Application.DoEvents()

        LoadPreferences()
        LoadSections()
        LoadProcesses()
        LoadMeasures()
        LoadQuantifiers()
        LoadMacros()
        LoadPictureMacros()
        LoadQCodes()
        LoadBillTo()
        LoadStandardFixtures()

        AdjustScreenControls()
        SizeControls()

        ' Layout is done while bLoading is still True, so SizeControls also sets the projects type
        ' index.
        bLoading = False
        TopMost = False

        Try
            fpw.Hide()
        Catch Ex As Exception
        End Try

        'Check for sharing invitations
        Dim x2 As Integer = InvitesWaiting()
        ' InvitesWaiting returns an Integer, and any non-zero value counts as True here.
        If x2 Then Dim f3 = New frmSharingInvitation : f3.ShowDialog() : f3.Dispose()
        ' With sharing declined, shared stats are deleted on every startup.
        If myPreferences.ShareStats = 1 Then DeleteAllSharedStats()

    End Sub

    Private Sub AdjustScreenControls()
        'User's Windows display resolution can impair the form screen control layout

        'Take in account the standard DPI (96) and the DPI used by the monitor.
        'Typically the monitor DPI = 120 if the user has selected the 125% resolution increase.
        PerformAutoScale()

    End Sub

    Private Sub VideoMenu()
        ' The placeholder takes index 0, which is why cboVideo_SelectedIndexChanged treats index 0
        ' as no selection. The "ID - Title" text built here is what btnPlayVideo_Click matches
        ' against.
        cboVideo.Items.Add("Choose a video")
        cboVideo.SelectedIndex = 0
        For Each pV As clsVideo In colVideos
            cboVideo.Items.Add(pV.ID & " - " & pV.Title)
            VideoToolStripMenuItem.DropDownItems.Add(pV.ID & " - " & pV.Title, VideoToolStripMenuItem.Image, AddressOf LaunchVideo)
            ' The menu item just added is the last one, and its Tag holds the video ID so
            ' LaunchVideo can find the video.
            VideoToolStripMenuItem.DropDownItems(VideoToolStripMenuItem.DropDownItems.Count - 1).Tag = pV.ID
        Next
    End Sub
    Private Sub LaunchVideo(ByVal sender As Object, ByVal e As EventArgs)
        For Each pV As clsVideo In colVideos
            ' The clicked menu item's Tag is compared with each video ID, and every match opens a
            ' frmVideo dialog that is disposed after it closes.
            If pV.ID = sender.tag Then Dim fV = New frmVideo : fV.lblVideo.Text = pV.ID & " - " & pV.Title : fV.ShowDialog() : fV.Dispose()
        Next
    End Sub

End Class
