' Menu and context-menu handlers for the estimate list, each acting on the rows selected in
' lvwProjects, which are matched to loaded projects by comparing the row's Text with ProjectName.
' Most handlers only show a modal dialog, while rename and restore change stored data and then
' call LoadProjects before DisplayProjects so the list is rebuilt from refreshed data. Add and
' copy both call AddProject, set NewProject and then LoadProject, in that order. Print and PDF
' export set the form-level myProject and myCompanyInfo before showing frmPrint, and menu openings
' call AdjustMenus.
Imports System.Xml, System.Data.OleDb
Imports gListviewControl
Imports System.ComponentModel
Imports System.Drawing.Drawing2D
Imports System.IO
Imports PdfSharp
Imports PdfSharp.Pdf
Imports PdfSharp.Drawing
Imports PdfSharp.Fonts

Partial Public Class frmProject
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns False as soon as any selected row names a project whose Status differs from the
    ''' given one. It returns True when nothing is selected or no name matches. Example: two
    ''' selected estimates, one with a different status, gives False.
    ''' </summary>
    Private Function ValidEstimateStatus(ByVal Status As clsProject.EstimateStatus) As Boolean
        For Each myProject As clsProject In colProjects
            'Do any of the selected items have this status?
            For Each I As ListViewItem In lvwProjects.SelectedItems
                ' Matching is by display text, so every project in colProjects with that name is
                ' checked.
                If I.Text = myProject.ProjectName Then
                    If myProject.Status <> Status Then
                        Return False
                    End If
                End If
            Next
        Next
        Return True
    End Function

    Private Sub RenameThisEstimateToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RenameThisEstimateToolStripMenuItem.Click, RenameThisEstimateToolStripMenuItem1.Click
        Dim strName As String
        Dim msgResult As Integer

        ' Renaming needs exactly one selected row; zero or several only show a message.
        If lvwProjects.SelectedItems.Count <> 1 Then
            msgResult = MsgBox("Highlight the Estimate you want to rename before choosing this option", MsgBoxStyle.Information, "Rename a Estimate")
        Else
            strName = InputBox("Enter the new Estimate name", "Rename Project")
            ' InputBox returns an empty string on Cancel, so cancelling is reported the same way
            ' as a blank name.
            If Trim(strName).Length = 0 Then
                msgResult = MsgBox("Your new estimate must have a name", MsgBoxStyle.Information, "Name is missing")
            Else
                ' Apostrophes are stripped before the duplicate and character checks, so "Bob's
                ' Deck" is checked and stored as "Bobs Deck".
                If strName.Contains("'") Then
                    strName = Replace(strName, "'", "")
                End If
                ' A result above -1 means the trimmed name matches an existing estimate.
                If ProjectExists(Trim(strName)) > -1 Then
                    msgResult = MsgBox("An estimate with this name already exists", MsgBoxStyle.Exclamation, "Cannot Add Estimate")
                ElseIf Not ValidFileNameCharacters(strName) Then
                    msgResult = MsgBox("Your chosen name contains a character that is not valid for a file name" & vbCrLf & "Please do not use \ / ? : * "" < > or |", MsgBoxStyle.Exclamation, "Invalid character")
                Else
                    ' The old name comes from the selected row. The collection is reloaded before
                    ' redisplay so the list shows the new name.
                    RenameProject(lvwProjects.SelectedItems(0).Text, Trim(strName))
                    LoadProjects()
                    DisplayProjects(colProjects)
                End If
            End If
        End If
    End Sub

    Private Sub CopyThisEstimateToANewToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyThisEstimateToolStripMenuItem.Click, CopyThisEstimateToolStripMenuItem1.Click
        Dim msgResult As Integer

        ' Copying likewise needs exactly one selected row.
        If lvwProjects.SelectedItems.Count <> 1 Then
            msgResult = MsgBox("Highlight the Estimate you want to copy before choosing this option", MsgBoxStyle.Information, "Copy a Estimate")
        Else
            ' The selected estimate's name is passed to AddProject, where adding a blank estimate
            ' passes an empty string.
            AddProject(lvwProjects.SelectedItems(0).Text)
            ' NewProject is set before LoadProject runs.
            NewProject = True
            LoadProject()
        End If
    End Sub

    Private Sub ExitToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem1.Click
        Me.Close()
    End Sub

    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        Dim myAbout As New frmAbout
        myAbout.ShowDialog()
    End Sub

    Private Sub GlobalPreferencesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GlobalPreferencesToolStripMenuItem.Click
        Dim myPreferences As New frmPreferences
        myPreferences.ShowDialog()
    End Sub

    Private Sub ImportCraftsmanPriceListToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImportCraftsmanPriceListToolStripMenuItem.Click
        Dim myImportPriceListForm As New frmImportCraftsman
        myImportPriceListForm.ShowDialog()
    End Sub

    Private Sub EditIndividualItemsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditIndividualItemsToolStripMenuItem.Click
        Dim myManagePriceListForm As New frmManagePriceList
        myManagePriceListForm.ShowDialog()
    End Sub

    Private Sub DatabaseBackUpToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DatabaseBackUpToolStripMenuItem.Click
        Dim BackUp As New frmDBBackup
        If BackUp.ShowDialog <> Windows.Forms.DialogResult.OK Then
            Exit Sub
        End If
    End Sub

    Private Sub DatabaseRestoreToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DatabaseRestoreToolStripMenuItem.Click
        Dim Restore As New frmDBRestore
        Restore.ShowDialog()
        ' The restore dialog is disposed before the list is rebuilt, since a restore can change
        ' which estimates exist.
        Restore.Dispose()
        'Update the display
        LoadProjects()
        DisplayProjects(colProjects)
    End Sub

    Private Sub RegisterThisSoftwareToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UpdateTrialToolStripMenuItem.Click
        Dim myActivate As New frmActivate
        myActivate.ShowDialog()
    End Sub

    Private Sub RegisterIScopeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RegisterIScopeToolStripMenuItem.Click
        Dim Reg As New frmRegister
        Reg.ShowDialog()
    End Sub

    Private Sub SuggestionBoxToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SuggestionBoxToolStripMenuItem.Click
        Dim Suggest As New frmSuggestion
        Suggest.ShowDialog()
    End Sub

    Private Sub VideoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VideoToolStripMenuItem.Click
    End Sub

    Private Sub ManageMacrosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ManageMacrosToolStripMenuItem.Click
        Dim frm As New frmMacros
        frm.ShowDialog()
    End Sub

    Private Sub AddNewEstimateToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddNewEstimateToolStripMenuItem.Click
        ' Same sequence as copying, but with an empty source name.
        AddProject("")
        NewProject = True
        LoadProject()
    End Sub

    Private Sub AddPicturesToThisEstimateToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim myPictureForm As New frmPictures
        myPictureForm.ShowDialog()
    End Sub

    Private Sub PrintToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintToolStripMenuItem.Click
        Dim myPrintForm As frmPrint

        ' Nothing happens unless exactly one estimate is selected.
        If lvwProjects.SelectedItems.Count = 1 Then
            ' A fresh clsProject is created and loaded by name, replacing whatever myProject held
            ' before.
            myProject = New clsProject
            myProject.ProjectName = lvwProjects.SelectedItems(0).Text
            myProject.Load(True, False)
            ' Reset first so a company from an earlier estimate cannot carry over. If no Abbrev
            ' matches it stays Nothing, and if several match the last one wins.
            myCompanyInfo = Nothing
            For Each mycomp As clsCompanyInfo In colCompanyInfo
                If mycomp.Abbrev = myProject.CompanyInfo Then
                    myCompanyInfo = mycomp
                End If
            Next
            myPrintForm = New frmPrint
            myPrintForm.ShowDialog()
            myPrintForm.Dispose()
        End If
    End Sub

    Private Sub SaveToPDFToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveToPDFToolStripMenuItem.Click
        Dim myPrintForm As frmPrint

        ' Same selection, loading and company lookup as printing, followed by relabelling the
        ' shared print dialog.
        If lvwProjects.SelectedItems.Count = 1 Then
            myProject = New clsProject
            myProject.ProjectName = lvwProjects.SelectedItems(0).Text
            myProject.Load(True, False)
            myCompanyInfo = Nothing
            For Each mycomp As clsCompanyInfo In colCompanyInfo
                If mycomp.Abbrev = myProject.CompanyInfo Then
                    myCompanyInfo = mycomp
                End If
            Next
            myPrintForm = New frmPrint
            myPrintForm.Text = "Save Estimate as PDF"
            myPrintForm.btnPDF.Text = "Save as PDF"
            ' The open-after-save option is hidden and also unchecked, so a value left checked in
            ' the designer cannot apply.
            myPrintForm.chkOpenPDF.Visible = False
            myPrintForm.chkOpenPDF.Checked = False
            myPrintForm.ShowDialog()
            myPrintForm.Dispose()
        End If
    End Sub

    Private Sub EstimateToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles EstimateToolStripMenuItem.Click
        ' Menu items are adjusted each time the menu is clicked open, so their state follows the
        ' current selection.
        AdjustMenus()
    End Sub

    Private Sub mnuProject_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles mnuProject.Opening, mnuCloud.Opening
        ' The project and cloud context menus share this handler, so both are adjusted by the same
        ' rules before they appear.
        AdjustMenus()
    End Sub

End Class
