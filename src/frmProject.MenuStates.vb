' Keeps the project form's menu items enabled, disabled and worded to match what is selected in
' the project list and the cloud list, and handles the video picker, the status filter checkboxes
' and the two status-marking commands. AdjustMenus sets every item from the selection count first.
' Later blocks then only switch items off, or narrow them for a single selection, so the order of
' its blocks matters. The status commands load each selected project by its row text, change its
' status and save it. They then call LoadProjects and DisplayProjects, while the filter checkboxes
' only call DisplayProjects on the colProjects collection.
Partial Public Class frmProject
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Works in passes. The first pass enables items purely from selection counts and fixes
    ''' singular or plural captions. Two passes then switch most editing items off when a selected
    ''' project row has a Tag of True. The cloud items are reset and cleared for red rows, and the
    ''' published-estimate items are finally recomputed for a single selection. Moving a block
    ''' earlier would let a later count-based assignment switch an item back on.
    ''' </summary>
    Private Sub AdjustMenus()
        ' Adjusts whether each project-based menu item is enabled or disabled, depending on certain criteria (whether or not they applied to the functions selected)
        CopyThisEstimateToolStripMenuItem1.Enabled = IIf(lvwProjects.SelectedItems.Count = 1, True, False)
        RenameThisEstimateToolStripMenuItem1.Enabled = IIf(lvwProjects.SelectedItems.Count = 1, True, False)

        CopyThisEstimateToolStripMenuItem.Enabled = IIf(lvwProjects.SelectedItems.Count = 1, True, False)
        RenameThisEstimateToolStripMenuItem.Enabled = IIf(lvwProjects.SelectedItems.Count = 1, True, False)

        DeleteThisEstimateToolStripMenuItem.Enabled = IIf(lvwProjects.SelectedItems.Count > 0, True, False)
        ' The caption is rewritten in place rather than rebuilt. With 3 rows selected, "Delete
        ' this Estimate" becomes "Delete these Estimates". With 1 row it flips back, and running
        ' it twice changes nothing more because the phrase being replaced is already gone. Replace
        ' is case-sensitive here, so a caption without the exact phrase keeps its text.
        DeleteThisEstimateToolStripMenuItem.Text = IIf(lvwProjects.SelectedItems.Count > 1, Replace(DeleteThisEstimateToolStripMenuItem.Text, "this Estimate", "these Estimates"), Replace(DeleteThisEstimateToolStripMenuItem.Text, "these Estimates", "this Estimate"))

        DeleteThisProjectToolStripMenuItem.Enabled = IIf(lvwProjects.SelectedItems.Count > 0, True, False)
        ' The project item is matched on the same "this Estimate" and "these Estimates" phrases as
        ' the estimate items, so its caption only changes if it contains one of them.
        DeleteThisProjectToolStripMenuItem.Text = IIf(lvwProjects.SelectedItems.Count > 1, Replace(DeleteThisProjectToolStripMenuItem.Text, "this Estimate", "these Estimates"), Replace(DeleteThisProjectToolStripMenuItem.Text, "these Estimates", "this Estimate"))

        ExportThisEstimateToolStripMenuItem.Enabled = IIf(lvwProjects.SelectedItems.Count > 0, True, False)
        ExportThisEstimateToolStripMenuItem.Text = IIf(lvwProjects.SelectedItems.Count > 1, Replace(ExportThisEstimateToolStripMenuItem.Text, "this Estimate", "these Estimates"), Replace(ExportThisEstimateToolStripMenuItem.Text, "these Estimates", "this Estimate"))

        ExportThisProjectToolStripMenuItem.Enabled = IIf(lvwProjects.SelectedItems.Count > 0, True, False)
        ExportThisProjectToolStripMenuItem.Text = IIf(lvwProjects.SelectedItems.Count > 1, Replace(ExportThisProjectToolStripMenuItem.Text, "this Estimate", "these Estimates"), Replace(ExportThisProjectToolStripMenuItem.Text, "these Estimates", "this Estimate"))

        MakeThisEstimateATemplateToolStripMenuItem.Enabled = IIf(lvwProjects.SelectedItems.Count > 0, True, False)
        MakeThisEstimateATemplateToolStripMenuItem.Text = IIf(lvwProjects.SelectedItems.Count > 1, Replace(MakeThisEstimateATemplateToolStripMenuItem.Text, "this Estimate", "these Estimates"), Replace(MakeThisEstimateATemplateToolStripMenuItem.Text, "these Estimates", "this Estimate"))
        MakeThisEstimateATemplateToolStripMenuItem1.Enabled = IIf(lvwProjects.SelectedItems.Count > 0, True, False)
        MakeThisEstimateATemplateToolStripMenuItem1.Text = IIf(lvwProjects.SelectedItems.Count > 1, Replace(MakeThisEstimateATemplateToolStripMenuItem1.Text, "this Estimate", "these Estimates"), Replace(MakeThisEstimateATemplateToolStripMenuItem1.Text, "these Estimates", "this Estimate"))

        RemoveTemplateStatusFromThisEstimateToolStripMenuItem.Enabled = IIf(lvwProjects.SelectedItems.Count > 0, True, False)
        RemoveTemplateStatusFromThisEstimateToolStripMenuItem.Text = IIf(lvwProjects.SelectedItems.Count > 1, Replace(RemoveTemplateStatusFromThisEstimateToolStripMenuItem.Text, "this Estimate", "these Estimates"), Replace(RemoveTemplateStatusFromThisEstimateToolStripMenuItem.Text, "these Estimates", "this Estimate"))
        RemoveTemplateStatusFromThisEstimateToolStripMenuItem1.Enabled = IIf(lvwProjects.SelectedItems.Count > 0, True, False)
        RemoveTemplateStatusFromThisEstimateToolStripMenuItem1.Text = IIf(lvwProjects.SelectedItems.Count > 1, Replace(RemoveTemplateStatusFromThisEstimateToolStripMenuItem1.Text, "this Estimate", "these Estimates"), Replace(RemoveTemplateStatusFromThisEstimateToolStripMenuItem1.Text, "these Estimates", "this Estimate"))

        MarkThisEstimateAsCompleteToolStripMenuItem.Enabled = IIf(lvwProjects.SelectedItems.Count > 0, True, False)
        MarkThisEstimateAsCompleteToolStripMenuItem.Text = IIf(lvwProjects.SelectedItems.Count > 1, Replace(MarkThisEstimateAsCompleteToolStripMenuItem.Text, "this Estimate", "these Estimates"), Replace(MarkThisEstimateAsCompleteToolStripMenuItem.Text, "these Estimates", "this Estimate"))
        MarkThisEstimateAsCompleteToolStripMenuItem1.Enabled = IIf(lvwProjects.SelectedItems.Count > 0, True, False)
        MarkThisEstimateAsCompleteToolStripMenuItem1.Text = IIf(lvwProjects.SelectedItems.Count > 1, Replace(MarkThisEstimateAsCompleteToolStripMenuItem1.Text, "this Estimate", "these Estimates"), Replace(MarkThisEstimateAsCompleteToolStripMenuItem1.Text, "these Estimates", "this Estimate"))

        MarkThisEstimateAsInProgressToolStripMenuItem.Enabled = IIf(lvwProjects.SelectedItems.Count > 0, True, False)
        MarkThisEstimateAsInProgressToolStripMenuItem.Text = IIf(lvwProjects.SelectedItems.Count > 1, Replace(MarkThisEstimateAsInProgressToolStripMenuItem.Text, "this Estimate", "these Estimates"), Replace(MarkThisEstimateAsInProgressToolStripMenuItem.Text, "these Estimates", "this Estimate"))
        MarkThisEstimateAsInProgressToolStripMenuItem1.Enabled = IIf(lvwProjects.SelectedItems.Count > 0, True, False)
        MarkThisEstimateAsInProgressToolStripMenuItem1.Text = IIf(lvwProjects.SelectedItems.Count > 1, Replace(MarkThisEstimateAsInProgressToolStripMenuItem1.Text, "this Estimate", "these Estimates"), Replace(MarkThisEstimateAsInProgressToolStripMenuItem1.Text, "these Estimates", "this Estimate"))

        UploadThisEstimateToTheCloudToolStripMenuItem.Enabled = IIf(lvwProjects.SelectedItems.Count > 0, True, False)
        UploadThisEstimateToTheCloudToolStripMenuItem1.Enabled = IIf(lvwProjects.SelectedItems.Count > 0, True, False)
        UploadThisEstimateToTheCloudToolStripMenuItem.Text = IIf(lvwProjects.SelectedItems.Count > 1, Replace(UploadThisEstimateToTheCloudToolStripMenuItem.Text, "this Estimate", "these Estimates"), Replace(UploadThisEstimateToTheCloudToolStripMenuItem.Text, "these Estimates", "this Estimate"))
        UploadThisEstimateToTheCloudToolStripMenuItem1.Text = IIf(lvwProjects.SelectedItems.Count > 1, Replace(UploadThisEstimateToTheCloudToolStripMenuItem1.Text, "this Estimate", "these Estimates"), Replace(UploadThisEstimateToTheCloudToolStripMenuItem1.Text, "these Estimates", "this Estimate"))

        ' Both upload items are made visible on every call, whatever is selected; only their
        ' Enabled state depends on the selection.
        UploadThisEstimateToTheCloudToolStripMenuItem.Visible = True
        UploadThisEstimateToTheCloudToolStripMenuItem1.Visible = True

        ' The download and cloud-delete items follow the cloud list's own selection, not the
        ' project list. They are set again further down before red rows are checked.
        DownloadACopyOfThisEstimateToolStripMenuItem.Enabled = IIf(lvwCloud.SelectedItems.Count > 0, True, False)
        DownloadACopyOfThisEstimateToolStripMenuItem.Text = IIf(lvwCloud.SelectedItems.Count > 1, Replace(DownloadACopyOfThisEstimateToolStripMenuItem.Text, "this Estimate", "these Estimates"), Replace(DownloadACopyOfThisEstimateToolStripMenuItem.Text, "these Estimates", "this Estimate"))

        DeleteThisEstimateFromCloudSharingToolStripMenuItem.Enabled = IIf(lvwCloud.SelectedItems.Count > 0, True, False)

        ' At this point the publish-related items are enabled for any non-empty selection. With
        ' one row selected, the block at the end of the method recomputes the Delete Published and
        ' Copy Address items from that row.
        PublishThisEstimateToolStripMenuItem.Enabled = IIf(lvwProjects.SelectedItems.Count > 0, True, False)
        PublishThisEstimateToolStripMenuItem1.Enabled = IIf(lvwProjects.SelectedItems.Count > 0, True, False)
        DeletePublishedEstimateToolStripMenuItem.Enabled = IIf(lvwProjects.SelectedItems.Count > 0, True, False)
        DeletePublishedEstimateToolStripMenuItem1.Enabled = IIf(lvwProjects.SelectedItems.Count > 0, True, False)
        CopyPublishedWebAddressToolStripMenuItem.Enabled = IIf(lvwProjects.SelectedItems.Count > 0, True, False)
        CopyPublishedWebAddressToolStripMenuItem1.Enabled = IIf(lvwProjects.SelectedItems.Count > 0, True, False)

        ' A single selected row whose Tag is True disables rename, upload, status, template,
        ' export and all publish items. Copy and Delete stay as the counts set them.
        If lvwProjects.SelectedItems.Count = 1 Then
            If lvwProjects.SelectedItems(0).Tag = True Then
                RenameThisEstimateToolStripMenuItem.Enabled = False
                RenameThisEstimateToolStripMenuItem1.Enabled = False
                UploadThisEstimateToTheCloudToolStripMenuItem.Enabled = False
                UploadThisEstimateToTheCloudToolStripMenuItem1.Enabled = False
                MarkThisEstimateAsInProgressToolStripMenuItem.Enabled = False
                MarkThisEstimateAsInProgressToolStripMenuItem1.Enabled = False
                MarkThisEstimateAsCompleteToolStripMenuItem.Enabled = False
                MarkThisEstimateAsCompleteToolStripMenuItem1.Enabled = False
                RemoveTemplateStatusFromThisEstimateToolStripMenuItem.Enabled = False
                RemoveTemplateStatusFromThisEstimateToolStripMenuItem1.Enabled = False
                MakeThisEstimateATemplateToolStripMenuItem.Enabled = False
                MakeThisEstimateATemplateToolStripMenuItem1.Enabled = False
                ExportThisEstimateToolStripMenuItem.Enabled = False
                ExportThisProjectToolStripMenuItem.Enabled = False
                PublishThisEstimateToolStripMenuItem.Enabled = False
                PublishThisEstimateToolStripMenuItem1.Enabled = False
                DeletePublishedEstimateToolStripMenuItem.Enabled = False
                DeletePublishedEstimateToolStripMenuItem1.Enabled = False
                CopyPublishedWebAddressToolStripMenuItem.Enabled = False
                CopyPublishedWebAddressToolStripMenuItem1.Enabled = False
            End If
        End If

        ' With several rows, one row with a Tag of True is enough to disable the group. Unlike the
        ' single-row case, this list leaves the Publish, Delete Published and Copy Address items
        ' as the counts set them. Rename is already off here because the count is not 1.
        If lvwProjects.SelectedItems.Count > 1 Then
            For Each li As ListViewItem In lvwProjects.SelectedItems
                If li.Tag = True Then
                    RenameThisEstimateToolStripMenuItem.Enabled = False
                    RenameThisEstimateToolStripMenuItem1.Enabled = False
                    UploadThisEstimateToTheCloudToolStripMenuItem.Enabled = False
                    UploadThisEstimateToTheCloudToolStripMenuItem1.Enabled = False
                    MarkThisEstimateAsInProgressToolStripMenuItem.Enabled = False
                    MarkThisEstimateAsInProgressToolStripMenuItem1.Enabled = False
                    MarkThisEstimateAsCompleteToolStripMenuItem.Enabled = False
                    MarkThisEstimateAsCompleteToolStripMenuItem1.Enabled = False
                    RemoveTemplateStatusFromThisEstimateToolStripMenuItem.Enabled = False
                    RemoveTemplateStatusFromThisEstimateToolStripMenuItem1.Enabled = False
                    MakeThisEstimateATemplateToolStripMenuItem.Enabled = False
                    MakeThisEstimateATemplateToolStripMenuItem1.Enabled = False
                    ExportThisEstimateToolStripMenuItem.Enabled = False
                    ExportThisProjectToolStripMenuItem.Enabled = False
                End If
            Next
        End If

        ' Both cloud items are switched on here when at least one cloud row is selected, then any
        ' selected cloud row drawn in red turns them off again.
        DownloadACopyOfThisEstimateToolStripMenuItem.Enabled = IIf(lvwCloud.SelectedItems.Count > 0, True, False)
        DeleteThisEstimateFromCloudSharingToolStripMenuItem.Enabled = IIf(lvwCloud.SelectedItems.Count > 0, True, False)
        For Each li As ListViewItem In lvwCloud.SelectedItems
            If li.ForeColor = Drawing.Color.Red Then
                DownloadACopyOfThisEstimateToolStripMenuItem.Enabled = False
                DeleteThisEstimateFromCloudSharingToolStripMenuItem.Enabled = False
            End If
        Next

        ' Delete Published and Copy Published Web Address start off here and turn back on only for
        ' one selected row with non-empty text in sub-item 8 (Published) and a Tag of False. If the row
        ' has fewer than nine sub-items, the empty Catch leaves them off. With several rows selected
        ' they keep the state set earlier in this method.
        If lvwProjects.SelectedItems.Count = 1 Then
            DeletePublishedEstimateToolStripMenuItem.Enabled = False
            DeletePublishedEstimateToolStripMenuItem1.Enabled = False
            CopyPublishedWebAddressToolStripMenuItem.Enabled = False
            CopyPublishedWebAddressToolStripMenuItem1.Enabled = False
            Try
                ' And, not AndAlso, is used, so both sides are evaluated; an out-of-range
                ' SubItems(8) throws before the Tag test and lands in the empty Catch.
                If lvwProjects.SelectedItems(0).SubItems(8).Text <> "" And lvwProjects.SelectedItems(0).Tag = False Then
                    DeletePublishedEstimateToolStripMenuItem.Enabled = True
                    DeletePublishedEstimateToolStripMenuItem1.Enabled = True
                    CopyPublishedWebAddressToolStripMenuItem.Enabled = True
                    CopyPublishedWebAddressToolStripMenuItem1.Enabled = True
                End If
            Catch
            End Try
        End If
    End Sub

    Private Sub cboVideo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboVideo.SelectedIndexChanged
        ' Index 0 and -1 (nothing selected) both disable Play. For example, picking the first
        ' entry leaves the button off and picking the second enables it, so the first entry is
        ' never playable.
        If cboVideo.SelectedIndex < 1 Then
            btnPlayVideo.Enabled = False
        Else
            btnPlayVideo.Enabled = True
        End If
    End Sub

    Private Sub btnPlayVideo_Click(sender As Object, e As EventArgs) Handles btnPlayVideo.Click
        ' The selected combo text is matched by rebuilding "ID - Title" for each video in
        ' colVideos. If no video matches, nothing opens. If several match, each one opens a modal
        ' frmVideo in turn, and each form is disposed once its dialog closes.
        For Each v As clsVideo In colVideos
            If v.ID & " - " & v.Title = cboVideo.SelectedItem Then
                Dim frm As New frmVideo
                ' The label is given the same "ID - Title" text that was matched, and the form is
                ' shown modally, so the loop waits here until the user closes it.
                frm.lblVideo.Text = v.ID & " - " & v.Title
                frm.ShowDialog()
                frm.Dispose()
            End If
        Next
    End Sub

    Private Sub chkComplete_CheckedChanged(sender As Object, e As EventArgs) Handles chkComplete.CheckedChanged
        ' Ticking or clearing the filter only redraws from the colProjects already held; nothing
        ' is loaded from storage here.
        DisplayProjects(colProjects)
    End Sub

    Private Sub chkInProgress_CheckedChanged(sender As Object, e As EventArgs) Handles chkInProgress.CheckedChanged
        DisplayProjects(colProjects)
    End Sub

    Private Sub MarkThisEstimateAsCompleteToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MarkThisEstimateAsCompleteToolStripMenuItem.Click, MarkThisEstimateAsCompleteToolStripMenuItem1.Click
        ' An empty selection shows a prompt and returns before anything is loaded or saved.
        If lvwProjects.SelectedItems.Count = 0 Then
            MsgBox("Highlight the Estimate(s) you want to work with before choosing this option", MsgBoxStyle.Information, "Mark Estimates Complete")
            Exit Sub
        End If
        Dim oProject As clsProject
        ' Each selected row is handled independently with a fresh clsProject. Its name comes from
        ' the row text, so two rows with the same text load and save the same project twice.
        For Each li As ListViewItem In lvwProjects.SelectedItems
            oProject = New clsProject
            oProject.ProjectName = li.Text
            oProject.Load(True, False)
            oProject.Status = clsProject.EstimateStatus.Complete
            oProject.Save()
            oProject = Nothing
        Next
        ' LoadProjects runs before DisplayProjects so the redraw works from whatever colProjects
        ' holds after the saves. The selection and the menu states then follow the redrawn list.
        LoadProjects()
        DisplayProjects(colProjects)
    End Sub

    Private Sub MarkThisEstimateAsInProgressToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MarkThisEstimateAsInProgressToolStripMenuItem.Click, MarkThisEstimateAsInProgressToolStripMenuItem1.Click
        ' Mirrors the Complete handler, differing only in the prompt title and the status written.
        If lvwProjects.SelectedItems.Count = 0 Then
            MsgBox("Highlight the Estimate(s) you want to work with before choosing this option", MsgBoxStyle.Information, "Mark Estimates In Progress")
            Exit Sub
        End If
        Dim oProject As clsProject
        For Each li As ListViewItem In lvwProjects.SelectedItems
            oProject = New clsProject
            oProject.ProjectName = li.Text
            oProject.Load(True, False)
            ' Each selected project is set to InProgress and saved one at a time; after the loop
            ' the list is reloaded and redrawn as in the Complete handler.
            oProject.Status = clsProject.EstimateStatus.InProgress
            oProject.Save()
            oProject = Nothing
        Next
        LoadProjects()
        DisplayProjects(colProjects)
    End Sub

    Private Sub chkTemplate_CheckedChanged(sender As Object, e As EventArgs) Handles chkTemplate.CheckedChanged
        ' The template filter redraws from colProjects in the same way as the Complete and In
        ' Progress checkboxes.
        DisplayProjects(colProjects)
    End Sub
End Class
