' Handles menu and button actions on the project form for cloud-shared and published estimates,
' support tools, the price-list palette and the estimate list's visible columns. Several handlers
' share the form-level myProject. Each builds a clsProject from the selected row's text, calls
' Load(True, False) and then acts on its SerialNo or name, so the first column's text must
' identify a stored estimate. Column visibility is stored in myPreferences.EstimateColWidth as a
' pipe-joined string of "1"/"0" flags. chkDisplayColumns_SelectedIndexChanged writes and saves
' that string, and DisplayColumns reads it back into check boxes and column widths. The cloud
' list's sort state lives in m_SortingColumn and in a two-character prefix on that column's header
' text.
Partial Public Class frmProject
	Inherits System.Windows.Forms.Form

	Private Sub DeleteThisEstimateFromCloudSharingToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteThisEstimateFromCloudSharingToolStripMenuItem.Click
		' With nothing selected there is nothing to delete; the confirmation below words itself
		' singular or plural from the selection count.
		If Me.lvwCloud.SelectedItems.Count = 0 Then Exit Sub
		If MsgBox(("Are you sure you want to delete " & IIf(Me.lvwCloud.SelectedItems.Count > 1, "these estimates ", "this estimate ") & " from cloud storage?" & vbCrLf & "Local copies are unaffected by this action"), vbQuestion + vbYesNoCancel, "Confirm Delete") <> vbYes Then Exit Sub
		' Each selected row supplies its second sub-item, its text and its Tag to
		' DeleteSharedEstimate; CLng throws if a Tag is not numeric.
		For Each lvItm As ListViewItem In Me.lvwCloud.SelectedItems
			DeleteSharedEstimate(lvItm.SubItems(1).Text, lvItm.Text, CLng(lvItm.Tag))
			Try
				Dim tmpProj As New clsProject
				tmpProj.ProjectName = lvItm.Text
				tmpProj.Locked = False
				tmpProj = Nothing
			Catch
			End Try
		Next lvItm
		' The list is reloaded and redrawn only once after the whole loop, so deleted rows
		' disappear together.
		LoadCloudProjects()
		DisplayCloudProjects(colCloudProjects)
	End Sub

	Private Sub PublishThisEstimateToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PublishThisEstimateToolStripMenuItem1.Click, PublishThisEstimateToolStripMenuItem.Click
		' Publishing works on exactly one selected estimate; zero or several selections do
		' nothing.
		If Me.lvwProjects.SelectedItems.Count <> 1 Then Exit Sub
		myProject = New clsProject
		myProject.ProjectName = Me.lvwProjects.SelectedItems(0).Text
		myProject.Load(True, False)
		' Cleared first so that an estimate whose CompanyInfo matches no Abbrev leaves Nothing
		' rather than a previous estimate's match; if Abbrev values repeat, the last match wins.
		myCompanyInfo = Nothing     'check for link to company footer/header
		For Each c As clsCompanyInfo In colCompanyInfo
			If c.Abbrev = myProject.CompanyInfo Then myCompanyInfo = c
		Next
		Dim fPublish As New frmPublish
		fPublish.ShowDialog()
		fPublish.Dispose()
	End Sub

	Private Sub DeletePublishedEstimateToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeletePublishedEstimateToolStripMenuItem1.Click, DeletePublishedEstimateToolStripMenuItem.Click
		If Me.lvwProjects.SelectedItems.Count <> 1 Then Exit Sub
		' Both checks must pass before the estimate is loaded: GetCloudConnectionString must
		' return exactly "OK", then CloudSQLOK must be True; either failure shows a message and
		' stops.
		Dim F As New frmRegister 'need companyID to publish to cloud
		Dim ret As String = F.GetCloudConnectionString()
		F.Dispose()
		If ret <> "OK" Then
			MsgBox("Deleting a published estimate requires that you have an internet connection" & vbCrLf & "dalraTec cannot connect to the internet service right now", MsgBoxStyle.Exclamation, "Cannot connect to internet service")
			Exit Sub
		End If
		If CloudSQLOK() = False Then
			MsgBox("Deleting a published estimate requires that you have an internet connection" & vbCrLf & "dalraTec cannot connect to the internet database right now", MsgBoxStyle.Exclamation, "Cannot open cloud database")
			Exit Sub
		End If
		myProject = New clsProject
		myProject.ProjectName = Me.lvwProjects.SelectedItems(0).Text
		myProject.Load(True, False)
		' A result equal to Nothing is taken to mean that no published copy exists for this
		' SerialNo.
		If EstimateIsPublished(myProject.SerialNo) = Nothing Then
			MsgBox("There is no published copy of this estimate", MsgBoxStyle.Exclamation, "Estimate not yet published")
			Exit Sub
		End If
		If MsgBox("Are you sure you want to delete the published copy of this estimate?", vbQuestion + vbYesNoCancel, "Confirm DELETE") <> vbYes Then Exit Sub 'already published
		If DeletePublishedEstimate(myProject.SerialNo) Then
			MsgBox("The published copy of this estimate has been deleted", MsgBoxStyle.Information, "Deleted")
			Try
				' On success the row's published sub-item is cleared; the Try keeps a row with
				' fewer sub-items from raising.
				Me.lvwProjects.SelectedItems(0).SubItems(8).Text = ""
			Catch ex As Exception
			End Try
		End If
	End Sub

	Private Sub CopyPublishedWebAddressToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyPublishedWebAddressToolStripMenuItem1.Click, CopyPublishedWebAddressToolStripMenuItem.Click
		If Me.lvwProjects.SelectedItems.Count <> 1 Then Exit Sub
		myProject = New clsProject
		myProject.ProjectName = Me.lvwProjects.SelectedItems(0).Text
		myProject.Load(True, False)
		Try
			' The link is built by appending the loaded estimate's SerialNo as the ID value;
			' clipboard failures are ignored.
			Clipboard.SetText("http://www.estimate-publishing.example/EstimateDownload.aspx?ID=" & myProject.SerialNo)
		Catch ex As Exception
		End Try
	End Sub

	Private Sub lvwCloud_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lvwCloud.ColumnClick
		' Get the new sorting column.
		Dim new_sorting_column As ColumnHeader = lvwCloud.Columns(e.Column)

		' Figure out the new sorting order.
		Dim sort_order As System.Windows.Forms.SortOrder
		' Ascending is the default for the first click and for any change of column.
		sort_order = SortOrder.Ascending
		If Not m_SortingColumn Is Nothing Then  ' See if this is the same column.
			If new_sorting_column.Equals(m_SortingColumn) Then ' Same column. Switch the sort order.
				' Header prefixes record the current order: "> " means ascending and "< " means
				' descending, so each repeat click flips it. Example: clicking "Name" three times
				' gives "> Name", "< Name", "> Name".
				If (m_SortingColumn.Text.StartsWith("> ")) Then ' Was previously sorted = "> " then switch
					sort_order = SortOrder.Descending
				Else 'Was previously sorted = "< " then set to ascending
					sort_order = SortOrder.Ascending
				End If
			Else
				sort_order = SortOrder.Ascending ' New column. Sort ascending.
			End If
			' Strips the old prefix before the new one is added. This relies on m_SortingColumn
			' always carrying a prefix, which holds because it is assigned only here and is
			' prefixed right after.
			m_SortingColumn.Text = m_SortingColumn.Text.Substring(2) 'remove previous sorting
		End If

		m_SortingColumn = new_sorting_column

		If (sort_order = SortOrder.Ascending) Then ' Display the new sort order.
			m_SortingColumn.Text = "> " & m_SortingColumn.Text
		Else
			m_SortingColumn.Text = "< " & m_SortingColumn.Text
		End If

		' Create a comparer.
		lvwCloud.ListViewItemSorter = New clsListViewColumnComparer(e.Column, sort_order)

		' Sort.
		lvwCloud.Sort()
	End Sub

	Private Sub btnManageShare_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnManageShare.Click
		Dim fSharing As New frmManageSharing
		fSharing.ShowDialog()
		fSharing.Dispose()
	End Sub

	Private Sub EmailTechSupportToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EmailTechSupportToolStripMenuItem.Click
		Try
			' A mailto launch goes to the system's default mail handler; any failure falls back to
			' a message giving the address.
			System.Diagnostics.Process.Start("mailto:support@estimating-help.example")
		Catch
			MsgBox("dalraTec is unable to automatically launch your email software" & vbCrLf & "For Technical Support please send an email to support@estimating-help.example", MsgBoxStyle.Exclamation, "Tech Support Email")
		End Try
	End Sub

	Private Sub StartRemoteSupportTeamViewerToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StartRemoteSupportTeamViewerToolStripMenuItem.Click
		Try
			' The support executable is expected in the myPath folder; a missing file or launch
			' error is reported with the exception's message.
			System.Diagnostics.Process.Start(myPath & "\TeamViewerQS_en.exe")
		Catch ex As Exception
			MsgBox("dalraTec is unable to launch Team Viewer Remote Control software" & vbCrLf & "Error : " & ex.Message, MsgBoxStyle.Exclamation, "Remote Support")
		End Try
	End Sub

	Private Sub SendTextMessageToTechSupportToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SendTextMessageToTechSupportToolStripMenuItem.Click
		Dim F As New frmTextMessage
		F.ShowDialog()
		F.Dispose()
	End Sub

	Private Sub PriceListPaletteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PriceListPaletteToolStripMenuItem.Click
		' One palette is kept in fPalette and reused; a new one is built only when none exists or
		' the last one was closed and disposed.
		If fPalette Is Nothing Then fPalette = New frmPriceListPalette
		If fPalette.IsDisposed = True Then fPalette = New frmPriceListPalette
		' A minimized palette is restored rather than shown again; otherwise Show displays it as a
		' modeless window.
		If fPalette.WindowState = FormWindowState.Minimized Then
			fPalette.WindowState = FormWindowState.Normal
		Else
			fPalette.Show()
		End If

	End Sub

	Private Sub bgwUpload_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bgwUpload.DoWork

	End Sub

	Private Sub DownloadInstructionalVideosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DownloadInstructionalVideosToolStripMenuItem.Click
		' Only an explicit Yes continues; No and Cancel both abort.
		If MsgBox("The dalraTec video collection consists of a number of large files. The download may take a while." & vbCrLf & "OK to continue?", MsgBoxStyle.YesNoCancel + vbQuestion, "Continue with download") <> MsgBoxResult.Yes Then Exit Sub
		Dim F As New frmVideoDownload
		F.ShowDialog()
		F.Dispose()
	End Sub

	Private Sub bgwStats_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bgwStats.DoWork
		' Runs on a background thread, so it takes one reference to the shared myProject and
		' uses that same estimate for both calls.
		Dim statsProject As clsProject = myProject
		' The project's shared stats are deleted before UpdateEstimateSharedData writes the
		' estimate's data again.
		DeleteSharedStats(statsProject.ProjectName)
		UpdateEstimateSharedData(statsProject)
	End Sub

	Private Sub chkDisplayColumns_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkDisplayColumns.SelectedIndexChanged
		' The flag string is rebuilt from scratch on every change, one entry per item in list
		' order. Example: checked, unchecked, checked gives "1|0|1".
		myPreferences.EstimateColWidth = ""
		Dim UseCol As String = ""
		For i As Integer = 0 To chkDisplayColumns.Items.Count - 1
			If chkDisplayColumns.GetItemChecked(i) = True Then
				If UseCol.Length = 0 Then
					UseCol = "1"
				Else
					UseCol &= "|" & "1"
				End If
			Else
				If UseCol.Length = 0 Then
					UseCol = "0"
				Else
					UseCol &= "|" & "0"
				End If
			End If
		Next i
		myPreferences.EstimateColWidth = UseCol
		' After saving under "ECW", DisplayColumns reapplies the string so the check boxes and
		' column widths match what was stored.
		SavePreference("ECW", myPreferences.EstimateColWidth, False)
		Call DisplayColumns()
	End Sub

	Private Sub DisplayColumns()
		'	0		1		2	3	4	5			6		7			8		9			10			11			12		13
		'NAME	COMPANY	DATE	W	V	USER	BUDGET	ESTIMATE	ACTUAL	CONTACT	ADDRESS	CITY STATE	PHONE	PUBLISHED

		Dim width As Integer
		Dim Col() As String
		' Entry i of the split string sets the check of item i; this loop is outside the Try, so a
		' string with more entries than the list has items throws here.
		Col = Split(myPreferences.EstimateColWidth, "|")
		For i As Integer = 0 To UBound(Col)
			If Col(i) = "1" Then
				chkDisplayColumns.SetItemChecked(i, True)
			Else
				chkDisplayColumns.SetItemChecked(i, False)
			End If
		Next i
		'resize all columns to fit the current width of the listview
		If chkDisplayColumns.CheckedItems.Count > 0 Then
			' Checked columns share the list view's width evenly. Example: a width of 1000 with 4
			' checked gives 250 each. With none checked, width stays 0 and every column is hidden.
			width = CInt(Me.lvwProjects.Width / chkDisplayColumns.CheckedItems.Count)
		End If
		' Every colWidth slot gets the same share; the loop below then zeroes the unchecked
		' columns.
		For i As Integer = 0 To UBound(colWidth)
			colWidth(i) = width
		Next i
		' An exception stops this loop partway, so later columns keep their previous widths.
		Try
			For i As Integer = 0 To UBound(colWidth)
				If chkDisplayColumns.GetItemChecked(i) = True Then
					Me.lvwProjects.Columns(i).Width = colWidth(i)
				Else
					Me.lvwProjects.Columns(i).Width = 0
				End If
			Next i
		Catch	'can happen while loading
		End Try
	End Sub

	Private Sub btnContactManager_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnContactManager.Click
		Dim arg As String = ""
		If Me.lvwProjects.SelectedItems.Count = 1 Then
			' The argument has the form "name|user". Spaces in the estimate name become "~" so it
			' passes as one token, and without a single selection the name part is empty.
			arg = Replace(Me.lvwProjects.SelectedItems(0).Text, " ", "~") & "|"
		Else
			arg = "|"
		End If
		' The user name is passed only when dalraTecLogon is above zero.
		arg &= IIf(myPreferences.iScopeLogon > 0, mySettings.CurrentUser, "") ' pass logon user


		Try
			' Launch errors, such as a missing executable, are ignored with no message.
			System.Diagnostics.Process.Start(myPath & "\dalraTecContacts.exe", arg)
		Catch ex As Exception
			'do nothing
		End Try

	End Sub

End Class
