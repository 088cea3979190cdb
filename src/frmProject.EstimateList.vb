' Fills and drives the estimate browser: local estimates and cloud estimates are loaded into two
' list views, and the user can open, add, delete, search, sort, export, import or template
' estimates from there. LoadProject is the hub: it loads myProject, resolves its company and
' bill-to records, shows the main editor modally, then reloads colProjects and redraws the list
' through DisplayProjects. The shared flag bLoading blocks re-entry and makes the search and add
' handlers do nothing while the list is rebuilt. Export and import only collect their inputs into
' shared fields or colImportList here, then start bgwExport or bgwImport with a wait form showing.
Partial Public Class frmProject
    Inherits System.Windows.Forms.Form

    Private Sub DisplayProjects(ByVal colDisplay As Collection)
        Dim i As Integer

        ' The cloud connection string is fetched through a throwaway frmRegister, and any error is
        ' swallowed so the local list is still drawn.
        Try
            Dim fCR As New frmRegister
            fCR.GetCloudConnectionString()
            fCR.Dispose()
        Catch
        End Try

        ' The flag is cleared before the message box, so the notice appears once per downloaded
        ' update.
        If My.Settings.PriceListUpdate = True Then
            My.Settings.PriceListUpdate = False
            MsgBox("An updated price list has been downloaded", MsgBoxStyle.Information, "Price List Update")
        End If

        i = 0

        lvwProjects.Items.Clear()

        ' A ListView with a sorter re-sorts on every Add, which would make Items(i) point at some
        ' other row; removing the sorter keeps each new item at index i.
        lvwProjects.ListViewItemSorter = Nothing

        lvwProjects.BeginUpdate()

        ' Because the list is cleared first and i only counts rows actually added, Items(i) is
        ' always the item just added in this pass.
        For Each o In colDisplay

            ' And binds tighter than Or here, so each status is shown only when its checkbox is
            ' ticked, and Unknown status is shown no matter what the checkboxes say.
            If chkComplete.Checked = True And CType(o, clsProject).Status = clsProject.EstimateStatus.Complete _
            Or chkInProgress.Checked = True And CType(o, clsProject).Status = clsProject.EstimateStatus.InProgress _
            Or chkTemplate.Checked = True And CType(o, clsProject).Status = clsProject.EstimateStatus.Template _
            Or CType(o, clsProject).Status = clsProject.EstimateStatus.Unknown Then
                lvwProjects.Items.Add(CType(o, clsProject).ProjectName, 2)
                lvwProjects.Items(i).SubItems.Add(CType(o, clsProject).Address)
                lvwProjects.Items(i).SubItems.Add(CType(o, clsProject).City)
                lvwProjects.Items(i).SubItems.Add(CType(o, clsProject).State)

                If IsNothing(CType(o, clsProject).CreationDate) = False Then
                    ' Creation years of 2000 or earlier show a blank date cell rather than a date.
                    If CType(o, clsProject).CreationDate.Year <= 2000 Then
                        lvwProjects.Items(i).SubItems.Add("")
                    Else
                        lvwProjects.Items(i).SubItems.Add(Format(CType(o, clsProject).CreationDate, "MMM dd yyyy"))
                    End If
                End If

                Select Case CType(o, clsProject).Status
                    Case clsProject.EstimateStatus.Complete
                        lvwProjects.Items(i).SubItems.Add("Complete")
                    Case clsProject.EstimateStatus.InProgress
                        lvwProjects.Items(i).SubItems.Add("In Progress")
                    Case clsProject.EstimateStatus.Template
                        lvwProjects.Items(i).SubItems.Add("Template")
                    Case clsProject.EstimateStatus.Unknown
                        lvwProjects.Items(i).SubItems.Add("?")
                End Select
                ' Whole-dollar format with grouping, e.g. 12345.6 is shown as "$12,346".
                lvwProjects.Items(i).SubItems.Add(Format(CType(o, clsProject).TotalValue, "$###,###,0"))
                lvwProjects.Items(i).SubItems.Add(CType(o, clsProject).BillTo)

                ' The Tag holds the locked flag as a Boolean; lvwProjects_MouseDoubleClick reads
                ' it to refuse opening a locked estimate.
                If CType(o, clsProject).Locked Then
                    lvwProjects.Items(i).ForeColor = Color.Red
                    lvwProjects.Items(i).Tag = True
                Else
                    lvwProjects.Items(i).Tag = False

                End If

                ' A published date is looked up only for estimates with a positive serial number;
                ' a Nothing (default) date from EstimateIsPublished gives a blank cell, so every
                ' row still gets this column.
                If CType(o, clsProject).SerialNo > 0 Then
                    Dim dPublished As Date = EstimateIsPublished(CType(o, clsProject).SerialNo)
                    If dPublished = Nothing Then
                        lvwProjects.Items(i).SubItems.Add("")
                    Else
                        lvwProjects.Items(i).SubItems.Add(Format(dPublished.Date, "MMM dd yyyy"))
                    End If
                Else
                    lvwProjects.Items(i).SubItems.Add("")
                End If

                lvwProjects.Items(i).SubItems.Add(CType(o, clsProject).LossCity)
                lvwProjects.Items(i).SubItems.Add(CType(o, clsProject).LossState)
                lvwProjects.Items(i).SubItems.Add(CType(o, clsProject).LossDate)
                lvwProjects.Items(i).SubItems.Add(CType(o, clsProject).LossType)
                lvwProjects.Items(i).SubItems.Add(CType(o, clsProject).InsuranceCarrier)
                lvwProjects.Items(i).SubItems.Add(CType(o, clsProject).Adjuster)

                i += 1
            End If

        Next

        lvwProjects.EndUpdate()

        ' The share button belongs to the cloud list, so it is hidden whenever the local list is
        ' redrawn and shown again by DisplayCloudProjects.
        btnManageShare.Visible = False
    End Sub

    ''' <summary>
    ''' Same rebuild pattern as DisplayProjects, but every item in colDisplay is shown, with no
    ''' status filter.
    ''' </summary>
    Private Sub DisplayCloudProjects(ByVal colDisplay As Collection)
        Dim i As Integer

        i = 0

        lvwCloud.Items.Clear()

        ' Removing the sorter keeps Items(i) aligned with the item just added.
        lvwCloud.ListViewItemSorter = Nothing

        lvwCloud.BeginUpdate()

        For Each o In colDisplay
            lvwCloud.Items.Add(CType(o, clsCloudProject).ProjectName)
            ' The Tag carries the cloud serial number rather than a locked flag.
            lvwCloud.Items(i).Tag = CType(o, clsCloudProject).SerialNumber
            lvwCloud.Items(i).SubItems.Add(CType(o, clsCloudProject).GroupName)
            lvwCloud.Items(i).SubItems.Add(CType(o, clsCloudProject).LastUploadDate)
            lvwCloud.Items(i).SubItems.Add(CType(o, clsCloudProject).LastUploadedBy)
            ' With no download recorded, both download cells are blank so later columns stay in
            ' place.
            If CType(o, clsCloudProject).LastDownloadDate = Nothing Then
                lvwCloud.Items(i).SubItems.Add("")
                lvwCloud.Items(i).SubItems.Add("")
            Else
                lvwCloud.Items(i).SubItems.Add(CType(o, clsCloudProject).LastDownloadDate)
                lvwCloud.Items(i).SubItems.Add(CType(o, clsCloudProject).LastDownloadedBy)
            End If
            ' Estimates owned by another customer number are drawn in red; an Owner of zero or
            ' below is never coloured.
            If CType(o, clsCloudProject).Owner > 0 Then
                If CType(o, clsCloudProject).Owner <> mySettings.CustomerNo Then
                    lvwCloud.Items(i).ForeColor = Color.Red
                End If
            End If
            i += 1

        Next

        lvwCloud.EndUpdate()

        btnManageShare.Visible = True
    End Sub

    Public Sub LoadProject()

        ' Guards against re-entry while the project list is being rebuilt further down.
        If bLoading = True Then
            Exit Sub
        End If

        '--- Build price list for smart comboboxes
        BuildPriceListCollection()

        Try
            fpw.Hide()
        Catch ex As Exception
        End Try

        ' Nothing is loaded if the database check fails or no project has been chosen.
        If CheckDB() = False Then
            Exit Sub
        End If

        If myProject Is Nothing Then
            Exit Sub
        End If

        ' Callers only set ProjectName (or call AddProject) before this point; this Load fills in
        ' the rest of myProject.
        myProject.Load(True, True)

        If Not myProject Is Nothing Then

            Try
                fPalette.Close()
            Catch ex As Exception
            End Try

            '--- Get the company and bill to information

            myCompanyInfo = Nothing
            ' Every entry is scanned, so if several abbreviations match, the last one wins;
            ' myCompanyInfo stays Nothing when none match.
            For Each o In colCompanyInfo
                If CType(o, clsCompanyInfo).Abbrev = myProject.CompanyInfo Then
                    myCompanyInfo = CType(o, clsCompanyInfo)
                End If
            Next

            myBillTo = Nothing
            ' Bill-to is matched by name, with the same last-match-wins and Nothing-if-absent
            ' behaviour as the company lookup.
            For Each o In colBillTo
                If CType(o, clsBillTo).Name = myProject.BillTo Then
                    myBillTo = CType(o, clsBillTo)
                End If
            Next

            ' This form is hidden while the editor is open modally and shown again only after it
            ' returns.
            Hide()

            ' A new main form is made if none exists or the old one was disposed, since a disposed
            ' form cannot be shown again.
            If fMain Is Nothing Then fMain = New frmMain
            If fMain.IsDisposed Then fMain = New frmMain
            fMain.ShowDialog()

            ' When bRestoreExit is set, the method leaves at once: the form stays hidden and the
            ' list is not reloaded.
            If bRestoreExit Then Exit Sub

            Try
                ' Statistics are sent in the background only when ShareStats is 2 and the worker
                ' is idle; any error is ignored.
                If myPreferences.ShareStats = 2 AndAlso bgwStats.IsBusy = False Then
                    bgwStats.RunWorkerAsync()
                End If
            Catch
            End Try

            Show()
        End If

        ' bLoading is held True across the reload so that btnSearch_Click, btnAddEstimate_Click
        ' and LoadProject itself ignore calls until the list is redrawn.
        bLoading = True

        LoadProjects()

        DisplayProjects(colProjects)

        bLoading = False

        ' Waiting sharing invitations are offered only after the list has been refreshed.
        If InvitesWaiting() > 0 Then
            Dim fSI As New frmSharingInvitation
            fSI.ShowDialog()
            fSI.Dispose()
        End If
    End Sub

    Private Sub DeleteEstimates()

        ' At least one row must be highlighted.
        If lvwProjects.SelectedItems.Count < 1 Then
            MsgBox("Highlight the Estimate(s) you want to delete before choosing this option", MsgBoxStyle.Information, "Delete Estimate")
            Exit Sub
        End If

        ' The names are gathered one per line so the confirmation lists each estimate that will be
        ' deleted.
        Dim sEstimate As String = ""
        For Each x As ListViewItem In lvwProjects.SelectedItems
            sEstimate += x.Text & vbCrLf
        Next

        ' Only an explicit Yes deletes; No and Cancel both leave everything unchanged.
        If MsgBox("Continuing will permanently DELETE all records for the following estimates" & vbCrLf & vbCrLf _
                  & sEstimate & vbCrLf & "Are you sure you want to continue ?", MsgBoxStyle.YesNoCancel Or MsgBoxStyle.Question, "Confirm DELETE") = MsgBoxResult.Yes Then

            For Each x As ListViewItem In lvwProjects.SelectedItems
                DeleteProject(x.Text, True)
            Next

            ' After deleting, the list is reloaded and redrawn through the search button, so any
            ' keywords in the boxes are applied again; with all boxes empty it shows the full
            ' list.
            LoadProjects()
            btnSearch.PerformClick()
        End If
    End Sub

    Private Sub lvwProjects_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lvwProjects.MouseDoubleClick
        ' Only a single selection opens an estimate.
        If lvwProjects.SelectedItems.Count = 1 Then

            If lvwProjects.SelectedItems(0).Tag = True Then
                MsgBox("This Estimate has been shared and the local copy on this PC is locked", MsgBoxStyle.Exclamation, "Estimate is locked")
                Exit Sub
            End If

            ' A fresh clsProject holding just the name is enough, because LoadProject loads the
            ' rest from storage.
            myProject = New clsProject
            myProject.ProjectName = lvwProjects.SelectedItems(0).Text
            NewProject = False
            LoadProject()
        End If
    End Sub

    Private Sub AddANewProjectToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddANewProjectToolStripMenuItem.Click
        ' Starts a new estimate with an empty name and opens it in the editor through LoadProject.
        AddProject("")
        NewProject = True
        LoadProject()
    End Sub

    Private Sub DeleteThisProjectToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteThisProjectToolStripMenuItem.Click, DeleteThisEstimateToolStripMenuItem.Click
        DeleteEstimates()
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        Try
            Process.Start("mailto:contact@company.example")
        Catch
        End Try
    End Sub

    Private Sub picPayPalDonate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Exit Sub
    End Sub

    Private Sub ExportThisProjectToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportThisProjectToolStripMenuItem.Click, ExportThisEstimateToolStripMenuItem.Click

        ' Every highlighted estimate is exported.
        If lvwProjects.SelectedItems.Count = 0 Then
            MsgBox("Highlight the Estimate(s) you want to export before choosing this option", MsgBoxStyle.Information, "Export Estimate")
            Exit Sub
        End If

        ' The names are joined with "|" for the background worker, e.g. A, B and C become "A|B|C".
        EstimateNamesForExport = ""

        For Each x As ListViewItem In lvwProjects.SelectedItems
            If EstimateNamesForExport.Length = 0 Then
                EstimateNamesForExport = x.Text
            Else
                EstimateNamesForExport += "|" & x.Text
            End If
        Next

        Dim fExprt As New frmExport
        ' The export folder defaults to the desktop; anything but OK cancels without starting the
        ' worker.
        fExprt.txtBackUpPath.Text = My.Computer.FileSystem.SpecialDirectories.Desktop
        If fExprt.ShowDialog() <> DialogResult.OK Then
            fExprt.Dispose()
            Exit Sub
        End If

        ' The database path, target folder and action are passed to bgwExport through shared
        ' fields, so they must be set before RunWorkerAsync.
        ExportDBPath = myPath & "\" & DBName
        ExportPath = fExprt.txtBackUpPath.Text
        fExprt.Dispose()

        fpwExport = New frmPleaseWait
        fpwExport.Show()

        ExportAction = "Export"
        bgwExport.RunWorkerAsync()

    End Sub

    Private Sub ImportAProjectToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImportAProjectToolStripMenuItem.Click, ImportAnEstimateToolStripMenuItem.Click

        Dim fImp As New frmImport
        ' The dialog is kept alive through the loop because its file list and suffix box are read
        ' for each file, and it is disposed at the end.
        If fImp.ShowDialog <> DialogResult.OK Then
            fImp.Dispose()
            Exit Sub
        End If

        Dim sEstimateName As String = ""
        Dim sNewEstimateName As String = ""

        ' Starts the import queue empty, so only files accepted in this run reach bgwImport.
        colImportList.Clear()

        If fImp.colZIPFiles.Count > 0 Then
            For Each sFile As String In fImp.colZIPFiles
                '-- add sFile to the new Estimates collection
                Dim fZIP As New IO.FileInfo(sFile)

                ' The estimate name comes from the file name with ".zip" removed and its first two
                ' characters dropped, e.g. "E_Smith House.zip" gives "Smith House"; apostrophes
                ' are then stripped.
                sEstimateName = Mid(Replace(fZIP.Name, ".zip", ""), 3)
                If sEstimateName.Contains("'") Then
                    sEstimateName = Replace(sEstimateName, "'", "")
                End If
                ' A non-blank suffix is appended after an underscore, and one leading underscore
                ' in the suffix is dropped, so "v2" and "_v2" both give "Smith House_v2".
                If Trim(fImp.txtSuffix.Text).Length > 0 Then
                    sNewEstimateName = sEstimateName & "_" & IIf(fImp.txtSuffix.Text.StartsWith("_"), Mid(fImp.txtSuffix.Text, 2), fImp.txtSuffix.Text)
                Else
                    sNewEstimateName = sEstimateName
                End If

                ' Any answer but Yes stops the import at this file; estimates queued so far are
                ' still passed to bgwImport.
                If ProjectExists(sNewEstimateName) > -1 Then
                    If MsgBox("You already have an Estimate with this name" & vbCrLf & sNewEstimateName & vbCrLf & "Do you want to overwrite it?", MsgBoxStyle.YesNoCancel Or MsgBoxStyle.Question, "Import Estimate") <> MsgBoxResult.Yes Then
                        Exit For
                    End If
                End If

                ' Each file is extracted into a fixed temp folder that is emptied first; a delete
                ' error, such as the folder not existing, is ignored.
                Dim sHoldFolder As String = myPath & "\E_Temp"
                Try
                    IO.Directory.Delete(sHoldFolder, True)
                Catch ex As Exception
                End Try

                ExtractZipFile(sFile, "", sHoldFolder)

                '-- Find the mdb file in the temp folder
                Dim sMDBPath As String = ""
                Dim DirSelect As New IO.DirectoryInfo(sHoldFolder)
                ' Only the first .mdb file found is used.
                Dim mdbfiles() As IO.FileInfo = DirSelect.GetFiles("*.mdb")
                If mdbfiles.Length = 0 Then
                    MsgBox("Import error. No MDB file exists in import file" & vbCrLf & sFile, MsgBoxStyle.Exclamation, "Import failed")
                    Exit For
                Else
                    sMDBPath = mdbfiles(0).FullName
                End If

                ' The name stored inside the database can differ from the file-derived name, so
                ' the checks below are repeated against it.
                Dim sEstimate As String = MDBEstimateName(sMDBPath)

                '-- sEstimate should be the value stored in tblProject.ProjectName
                '-- sEstimateName should be the value derived from parsing the file name
                '-- sNewEstimateName should be what the user enters

                If sEstimate.Length = 0 Then
                    MsgBox("Import error. The ZIP file does not contain an iScope estimate" & vbCrLf & sFile, MsgBoxStyle.Exclamation, "Import failed")
                    Exit For
                End If

                ' This prompt is asked only when no suffix changed the name; with a suffix, the
                ' final name is checked below instead.
                If ProjectExists(sEstimate) > -1 Then
                    If sEstimateName = sNewEstimateName Then
                        If MsgBox("You already have an Estimate with this name" & vbCrLf & sEstimate & vbCrLf & "Do you want to overwrite it?", MsgBoxStyle.YesNoCancel Or MsgBoxStyle.Question, "Import Estimate") <> MsgBoxResult.Yes Then
                            Exit For
                        End If
                    End If
                End If

                ' The name already prompted for is kept so the same name is not asked about twice.
                Dim sPromptedName As String = sNewEstimateName
                sEstimateName = sEstimate

                ' The final name is rebuilt from the stored name, using the same suffix rule as
                ' above.
                If Trim(fImp.txtSuffix.Text).Length > 0 Then
                    sNewEstimateName = sEstimateName & "_" & IIf(fImp.txtSuffix.Text.StartsWith("_"), Mid(fImp.txtSuffix.Text, 2), fImp.txtSuffix.Text)
                Else
                    sNewEstimateName = sEstimateName
                End If

                ' A third prompt is needed only when the rebuilt name is new: it differs from the
                ' stored name and from the one already asked about, and it exists.
                If sNewEstimateName <> sEstimateName AndAlso sNewEstimateName <> sPromptedName AndAlso ProjectExists(sNewEstimateName) > -1 Then
                    If MsgBox("You already have an Estimate with this name" & vbCrLf & sNewEstimateName & vbCrLf & "Do you want to overwrite it?", MsgBoxStyle.YesNoCancel Or MsgBoxStyle.Question, "Import Estimate") <> MsgBoxResult.Yes Then
                        Exit For
                    End If
                End If

                ' The target folder must resolve to a direct child of myPath; e.g. a name "a\b"
                ' resolves to a folder inside "E_a" and is rejected.
                If Not IsEstimateFolderInBase(myPath & "\E_" & sNewEstimateName) Then
                    MsgBox("Import error. The estimate name in the import file is not valid" & vbCrLf & sFile, MsgBoxStyle.Exclamation, "Import failed")
                    Exit For
                End If

                ' Any existing folder of the same name is removed first, which is how an accepted
                ' overwrite takes effect; errors here are ignored.
                Try
                    IO.Directory.Delete(myPath & "\E_" & sNewEstimateName, True)
                Catch ex As Exception

                End Try

                Try
                    ' Moving the temp folder into place also empties the temp location for the
                    ' next file.
                    IO.Directory.Move(sHoldFolder, myPath & "\E_" & sNewEstimateName)
                Catch ex As Exception
                    MsgBox("Error in import - directory move failed" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Error")
                    Exit For
                End Try

                ' The database path is read again from the moved folder, since the temp path no
                ' longer exists.
                DirSelect = New IO.DirectoryInfo(myPath & "\E_" & sNewEstimateName)
                mdbfiles = DirSelect.GetFiles("*.mdb")
                sMDBPath = mdbfiles(0).FullName

                ' Each accepted file becomes a queue entry carrying the stored name, final name,
                ' folder and database path for bgwImport.
                Dim oImp As New clsImportEstimate
                oImp.OriginalEstimateName = sEstimateName
                oImp.NewEstimateName = sNewEstimateName
                oImp.MDBFolder = myPath & "\E_" & sNewEstimateName
                oImp.MDBPath = sMDBPath
                colImportList.Add(oImp)
            Next
        End If

        ' The worker starts only if at least one file was queued, even when a later file stopped
        ' the loop.
        If colImportList.Count > 0 Then

            fpwExport = New frmPleaseWait
            fpwExport.Show()

            ImportAction = "Import"
            bgwImport.RunWorkerAsync()

        End If

        fImp.Dispose()
    End Sub

    Private Function IsEstimateFolderInBase(ByVal sFolder As String) As Boolean
        Try
            ' Trailing separators are trimmed from both sides so "C:\Data\" and "C:\Data" compare
            ' equal; the comparison ignores case.
            Dim sBase As String = IO.Path.GetFullPath(myPath & "\").TrimEnd(IO.Path.DirectorySeparatorChar, IO.Path.AltDirectorySeparatorChar)
            Dim sParent As String = IO.Path.GetDirectoryName(IO.Path.GetFullPath(sFolder))
            ' GetDirectoryName returns Nothing for a root path, which counts as outside the base.
            If sParent Is Nothing Then Return False
            sParent = sParent.TrimEnd(IO.Path.DirectorySeparatorChar, IO.Path.AltDirectorySeparatorChar)
            Return String.Equals(sParent, sBase, StringComparison.OrdinalIgnoreCase)
        Catch
            ' Any path error, such as invalid characters, is treated as outside the base.
            Return False
        End Try
    End Function

    Private Sub btnAddEstimate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddEstimate.Click

        ' Unlike the menu item, the button does nothing while the list is being rebuilt.
        If bLoading Then
            Exit Sub
        End If

        AddProject("")
        NewProject = True
        LoadProject()
    End Sub

    Private Sub lvwProjects_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lvwProjects.ColumnClick
        Dim new_sorting_column As ColumnHeader = _
        lvwProjects.Columns(e.Column)

        ' Figure out the new sorting order.
        Dim sort_order As System.Windows.Forms.SortOrder
        ' m_SortingColumn remembers the sorted column across clicks, and its header text carries a
        ' two-character marker: "> " for ascending, "< " for descending.
        If m_SortingColumn Is Nothing Then
            ' New column. Sort ascending.
            sort_order = Windows.Forms.SortOrder.Ascending
        Else
            ' See if this is the same column.
            If new_sorting_column.Equals(m_SortingColumn) Then
                ' Same column. Switch the sort order.
                If m_SortingColumn.Text.StartsWith("> ") Then
                    ' A second click on an ascending column switches it to descending, and a click
                    ' on a descending column switches it back to ascending.
                    sort_order = Windows.Forms.SortOrder.Descending
                Else
                    sort_order = Windows.Forms.SortOrder.Ascending
                End If
            Else
                ' New column. Sort ascending.
                sort_order = Windows.Forms.SortOrder.Ascending
            End If

            ' Remove the old sort indicator.
            m_SortingColumn.Text = _
                    m_SortingColumn.Text.Substring(2)
        End If

        ' Display the new sort order.
        m_SortingColumn = new_sorting_column
        If sort_order = Windows.Forms.SortOrder.Ascending Then
            m_SortingColumn.Text = "> " & m_SortingColumn.Text
        Else
            m_SortingColumn.Text = "< " & m_SortingColumn.Text
        End If

        ' Create a comparer.
        lvwProjects.ListViewItemSorter = New _
                clsListViewColumnComparer(e.Column, sort_order)

        ' Sort.
        lvwProjects.Sort()

    End Sub

    Private Sub lvwProjects_SelectedIndexChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvwProjects.SelectedIndexChanged
        ' Print and Save to PDF are enabled only when exactly one estimate is selected.
        If lvwProjects.SelectedItems.Count = 1 Then
            PrintToolStripMenuItem.Enabled = True
            SaveToPDFToolStripMenuItem.Enabled = True
        Else
            PrintToolStripMenuItem.Enabled = False
            SaveToPDFToolStripMenuItem.Enabled = False
        End If
    End Sub

    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        If bLoading Then
            Exit Sub
        End If

        ' With all five boxes empty, the full list is shown and no search is made.
        If txtKeyWord1.TextLength = 0 And txtKeyWord2.TextLength = 0 And txtKeyWord3.TextLength = 0 _
        And txtKeyWord4.TextLength = 0 And txtKeyWord5.TextLength = 0 Then
            DisplayProjects(colProjects)
            Exit Sub
        End If

        Dim colKeywords As New Collection
        ' Keywords and fields are both upper-cased, so the match is a case-insensitive substring
        ' test.
        If txtKeyWord1.TextLength > 0 Then colKeywords.Add(UCase(txtKeyWord1.Text))
        If txtKeyWord2.TextLength > 0 Then colKeywords.Add(UCase(txtKeyWord2.Text))
        If txtKeyWord3.TextLength > 0 Then colKeywords.Add(UCase(txtKeyWord3.Text))
        If txtKeyWord4.TextLength > 0 Then colKeywords.Add(UCase(txtKeyWord4.Text))
        If txtKeyWord5.TextLength > 0 Then colKeywords.Add(UCase(txtKeyWord5.Text))

        Dim i As Integer = 0
        Dim colSearch As New Collection
        For Each o In colProjects
            For Each k As String In colKeywords

                ' A project is included if any keyword appears in any of the eleven fields;
                ' keywords are alternatives, not all required.
                If UCase(CType(o, clsProject).ProjectName).Contains(k) Or _
                   UCase(CType(o, clsProject).CustomerName).Contains(k) Or _
                   UCase(CType(o, clsProject).Address).Contains(k) Or _
                   UCase(CType(o, clsProject).City).Contains(k) Or _
                   UCase(CType(o, clsProject).State).Contains(k) Or _
                   UCase(CType(o, clsProject).ZIP).Contains(k) Or _
                   UCase(CType(o, clsProject).PolicyNumber).Contains(k) Or _
                   UCase(CType(o, clsProject).ClaimNumber).Contains(k) Or _
                   UCase(CType(o, clsProject).Adjuster).Contains(k) Or _
                   UCase(CType(o, clsProject).BillTo).Contains(k) Or _
                   UCase(CType(o, clsProject).CompanyInfo).Contains(k) Then
                    ' The collection is keyed by project name, so a project matched by several
                    ' keywords is added only once.
                    If Not colSearch.Contains(CType(o, clsProject).ProjectName) Then
                        colSearch.Add(o, CType(o, clsProject).ProjectName)
                    End If
                End If
            Next
        Next

        ' The results are drawn before the no-results message, so the empty list is already
        ' visible behind it.
        DisplayProjects(colSearch)

        If colSearch.Count = 0 Then
            MsgBox("No estimates meet your search criteria", MsgBoxStyle.Exclamation, "No results")
        End If

    End Sub

    Private Sub MakeThisEstimateATemplateToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MakeThisEstimateATemplateToolStripMenuItem.Click, MakeThisEstimateATemplateToolStripMenuItem1.Click
        ' Exactly one estimate must be selected, so the loop runs once.
        If lvwProjects.SelectedItems.Count <> 1 Then
            MsgBox("Highlight the Estimate you want to make into a template before choosing this option", MsgBoxStyle.Information, "Make a Estimate a Template")
            Exit Sub
        End If

        For Each x As ListViewItem In lvwProjects.SelectedItems
            Dim fProj As New clsProject
            fProj.ProjectName = x.Text
            ' The estimate is loaded, its status changed and saved, then the whole list is
            ' reloaded so the new status shows.
            fProj.Load(True, False)
            fProj.Status = clsProject.EstimateStatus.Template
            fProj.Save()
            fProj = Nothing
        Next

        LoadProjects()
        DisplayProjects(colProjects)
    End Sub

    Private Sub btnCancelSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelSearch.Click
        txtKeyWord1.Text = ""
        txtKeyWord2.Text = ""
        txtKeyWord3.Text = ""
        txtKeyWord4.Text = ""
        txtKeyWord5.Text = ""
        ' Clearing every box and clicking search shows the full list again.
        btnSearch.PerformClick()
    End Sub

    Private Sub RemoveTemplateStatusFromThisEstimateToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RemoveTemplateStatusFromThisEstimateToolStripMenuItem.Click, RemoveTemplateStatusFromThisEstimateToolStripMenuItem1.Click

        ' Exactly one estimate must be selected.
        If lvwProjects.SelectedItems.Count <> 1 Then
            MsgBox("Highlight the Estimate you want to work with before choosing this option", _
                   MsgBoxStyle.Information, "Remove Template status from a Estimate")
            Exit Sub
        End If

        ' The status change happens only when ValidEstimateStatus returns True for Template;
        ' otherwise a message is shown and nothing is saved.
        If ValidEstimateStatus(clsProject.EstimateStatus.Template) Then
            For Each x As ListViewItem In lvwProjects.SelectedItems
                Dim fProj As New clsProject
                fProj.ProjectName = x.Text
                fProj.Load(True, False)
                ' Removing template status sets the estimate back to In Progress, not to its
                ' earlier status.
                fProj.Status = clsProject.EstimateStatus.InProgress
                fProj.Save()
                fProj = Nothing
            Next

            LoadProjects()
            DisplayProjects(colProjects)
        Else
            MsgBox("The estimate(s) do not have Template status", MsgBoxStyle.Exclamation, "Not Template Estimate(s)")
        End If
    End Sub

End Class
