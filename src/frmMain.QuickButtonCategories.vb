' Handles a set of the main form's menu and button events: macro quick buttons organised as
' category, group and ten numbered buttons, importing them from a text file, publishing options
' for the current estimate, fixtures in the current room, and support shortcuts. Quick-button
' state lives in colMacroQuickKeys. The handlers that change it call SaveMacroQuickKey,
' DeleteMacroQuickKey or RenameMacroQuickKeyCategory and then DisplayMacroQuickKeys to redraw. The
' current category and group come from the two combo boxes and the button number from MacroHotKey,
' so those must be set before the button-level menu items run. Fixture handlers work on myRoom and
' refresh the screen through DisplayResults.
Imports System.IO
Imports System.Drawing.Imaging
Imports System.ComponentModel
Imports System
Imports System.Windows.Forms
Imports ARMSoft.FlexibleTreeView.Nodes

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region " Macro Quick Buttons"

    ''' <summary>
    ''' Imports quick buttons and macros from the text file chosen in dlgImport, one record per
    ''' line. A line containing "^" is read as a quick-button record. Every line, including those,
    ''' is also split on "|", and only lines with exactly 15 fields are treated as macro records, so
    ''' a "^" line with no "|" adds a button and nothing else. Macros and buttons are reloaded after
    ''' the Try on both success and a caught error, but the earlier-layout exit returns before that
    ''' reload.
    ''' </summary>
    Private Sub ImportQuickButtonMacrosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImportQuickButtonMacrosToolStripMenuItem.Click
        If dlgImport.ShowDialog <> Windows.Forms.DialogResult.OK Then Exit Sub

        ' The form is disabled with a wait cursor for the whole import, and each exit path below
        ' restores Enabled and the arrow cursor.
        Me.Enabled = False
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

        Dim sr As StreamReader = Nothing
        Try
            sr = New StreamReader(dlgImport.FileName)
            Do While sr.EndOfStream = False
                Dim Str As String = sr.ReadLine

                If Str.Contains("^") Then
                    Dim words() As String
                    words = Split(Str, "^")
                    ' Fewer than seven "^" fields means the file uses an older layout. The whole
                    ' import stops here, and rows saved from earlier lines are kept.
                    If UBound(words) < 6 Then
                        MsgBox("This export file is from an earlier version of dalraTec and cannot be imported into this version", MsgBoxStyle.Exclamation, "Cannot import")
                        sr.Close()
                        sr = Nothing
                        Me.Enabled = True
                        Me.Cursor = System.Windows.Forms.Cursors.Arrow
                        Exit Sub
                    End If
                    ' The imported button is its own old key, so an existing button is updated and
                    ' a new one inserted, as the macro lines below replace theirs.
                    Dim QKeyShortcut As New clsMacroQuickKey
                    Dim QKeyDelete As New clsMacroQuickKey

                    ' Fields map in order. For "Kitchen^Cabinets^3^Sink^2^Plumbing^Faucet" the
                    ' category is Kitchen, the group Cabinets, the group button 3, the label Sink,
                    ' the button 2, the macro group Plumbing and the macro Faucet. Fields past the
                    ' seventh are ignored, and a non-numeric third or fifth field makes CType
                    ' throw, which ends the import in the Catch.
                    QKeyShortcut.Category = words(0)
                    QKeyShortcut.Group = words(1)
                    QKeyShortcut.GroupButton = CType(words(2), Integer)
                    QKeyShortcut.QuickButtonText = words(3)
                    QKeyShortcut.QuickButton = CType(words(4), Integer)
                    QKeyShortcut.MacroGroup = words(5)
                    QKeyShortcut.MacroName = words(6)
                    SaveMacroQuickKey(QKeyShortcut, QKeyShortcut)
                End If

                Dim words1() As String
                words1 = Split(Str, "|")

                ' UBound 14 means exactly 15 fields, and any other count skips the line without an
                ' error.
                If UBound(words1) <> 14 Then GoTo NextLine

                ' When field 3 converts to 1, the existing macro named by fields 0 and 2 is
                ' deleted before it is saved again.
                If words1(3) = 1 Then
                    DeleteMacro(words1(0), words1(2))
                End If

                ' The fields are passed to SaveMacro in the order 0, 2 and 14, then 4 to 9, then
                ' 10 and 11 converted to Single, then 12, then 13 converted to Boolean. Fields 1
                ' and 3 are not passed. A failed conversion throws and ends the import at this
                ' line.
                SaveMacro(words1(0), words1(2), words1(14), words1(4), words1(5), words1(6), words1(7), words1(8), words1(9), CType(words1(10), Single), CType(words1(11), Single), words1(12), CType(words1(13), Boolean))

                ' Field 1 is blanked when any loaded macro group already has it as its Shortcut,
                ' so only a shortcut no group uses reaches UpdateMacro.
                For Each m As clsMacroGroup In colMacroGroups
                    If m.Shortcut = words1(1) Then words1(1) = ""
                Next

                If words1(1).Length > 0 Then
                    UpdateMacro(words1(0), "", words1(1))
                End If

NextLine:
            Loop
            sr.Close()
            sr = Nothing

            Me.Enabled = True
            Me.Cursor = System.Windows.Forms.Cursors.Arrow

            MsgBox("Quick Buttons successfully imported", MsgBoxStyle.Information, "Complete")
        Catch er As Exception
            ' Records saved from lines before the failure stay saved. The reader is closed and the
            ' form re-enabled before the error text is shown.
            If sr IsNot Nothing Then sr.Close()
            Me.Enabled = True
            Me.Cursor = System.Windows.Forms.Cursors.Arrow
            MsgBox("Failed in Quick Button Import with error " & er.Message)
        End Try
        ' This reload runs after a successful import and after a caught error alike.
        LoadMacros()
        DisplayMacroQuickKeys()

    End Sub

    ''' <summary>
    ''' Import and export follow the enabled state of pnlQuickButtons, and export is also disabled
    ''' while no quick buttons exist.
    ''' </summary>
    Private Sub ManageMacrosToolStripMenuItem_DropDownOpening(ByVal sender As Object, ByVal e As System.EventArgs) Handles ManageMacrosToolStripMenuItem.DropDownOpening
        Me.ExportQuickButtonMacrosToolStripMenuItem.Enabled = Me.pnlQuickButtons.Enabled
        Me.ImportQuickButtonMacrosToolStripMenuItem.Enabled = Me.pnlQuickButtons.Enabled
        If colMacroQuickKeys.Count = 0 Then
            Me.ExportQuickButtonMacrosToolStripMenuItem.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Clears the quick button numbered MacroHotKey in the selected category and group. The stored
    ''' record is deleted first, and then the matching button gets the placeholder text and an empty
    ''' Tag. A MacroHotKey outside 1 to 10 still deletes the record but returns without redrawing.
    ''' </summary>
    Private Sub ClearThisButtonToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ClearThisButtonToolStripMenuItem.Click
        ' The group name is captured before the redraw and selected again afterwards, so the user
        ' stays on the same group.
        Dim gName As String = Me.cboMacroHotKeys.Text
        DeleteMacroQuickKey(cboMacroHotKeysCategory.SelectedItem, cboMacroHotKeys.SelectedItem, MacroHotKey)
        Select Case MacroHotKey
            Case 1
                btnMacroQuickKey1.Text = "Right click to set"
                btnMacroQuickKey1.Tag = ""

            Case 2
                btnMacroQuickKey2.Text = "Right click to set"
                btnMacroQuickKey2.Tag = ""

            Case 3
                btnMacroQuickKey3.Text = "Right click to set"
                btnMacroQuickKey3.Tag = ""

            Case 4
                btnMacroQuickKey4.Text = "Right click to set"
                btnMacroQuickKey4.Tag = ""

            Case 5
                btnMacroQuickKey5.Text = "Right click to set"
                btnMacroQuickKey5.Tag = ""

            Case 6
                btnMacroQuickKey6.Text = "Right click to set"
                btnMacroQuickKey6.Tag = ""

            Case 7
                btnMacroQuickKey7.Text = "Right click to set"
                btnMacroQuickKey7.Tag = ""

            Case 8
                btnMacroQuickKey8.Text = "Right click to set"
                btnMacroQuickKey8.Tag = ""

            Case 9
                btnMacroQuickKey9.Text = "Right click to set"
                btnMacroQuickKey9.Tag = ""

            Case 10
                btnMacroQuickKey10.Text = "Right click to set"
                btnMacroQuickKey10.Tag = ""

            Case Else
                Exit Sub
        End Select

        DisplayMacroQuickKeys()
        Me.cboMacroHotKeys.SelectedItem = gName

    End Sub

    ''' <summary>
    ''' A right click on the category combo opens its context menu at the pointer position.
    ''' </summary>
    Private Sub cboMacroHotKeysCategory_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cboMacroHotKeysCategory.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            Me.mnuMacroQuickKeyCategoryCombo.Show(Cursor.Position.X, Cursor.Position.Y)
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the group list for the chosen category. All ten group buttons are first reset to
    ''' the placeholder. Each group is then listed once, in collection order, and the first record
    ''' seen for a group decides which group button shows its name. A GroupButton outside 1 to 10
    ''' lists the group without labelling any button.
    ''' </summary>
    Private Sub cboMacroHotKeysCategory_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMacroHotKeysCategory.SelectedIndexChanged
        Try
            Me.cboMacroHotKeys.Items.Clear()
            Me.btnMacroQuickKeyGroup1.Text = "Right click to set"
            Me.btnMacroQuickKeyGroup2.Text = "Right click to set"
            Me.btnMacroQuickKeyGroup3.Text = "Right click to set"
            Me.btnMacroQuickKeyGroup4.Text = "Right click to set"
            Me.btnMacroQuickKeyGroup5.Text = "Right click to set"
            Me.btnMacroQuickKeyGroup6.Text = "Right click to set"
            Me.btnMacroQuickKeyGroup7.Text = "Right click to set"
            Me.btnMacroQuickKeyGroup8.Text = "Right click to set"
            Me.btnMacroQuickKeyGroup9.Text = "Right click to set"
            Me.btnMacroQuickKeyGroup10.Text = "Right click to set"

            cboMacroHotKeys.Items.Clear()

            For Each q As clsMacroQuickKey In colMacroQuickKeys
                If q.Category = cboMacroHotKeysCategory.Text Then
                    If cboMacroHotKeys.Items.Contains(q.Group) = False Then
                        cboMacroHotKeys.Items.Add(q.Group)
                        Select Case q.GroupButton
                            Case 1
                                Me.btnMacroQuickKeyGroup1.Text = q.Group
                            Case 2
                                Me.btnMacroQuickKeyGroup2.Text = q.Group
                            Case 3
                                Me.btnMacroQuickKeyGroup3.Text = q.Group
                            Case 4
                                Me.btnMacroQuickKeyGroup4.Text = q.Group
                            Case 5
                                Me.btnMacroQuickKeyGroup5.Text = q.Group
                            Case 6
                                Me.btnMacroQuickKeyGroup6.Text = q.Group
                            Case 7
                                Me.btnMacroQuickKeyGroup7.Text = q.Group
                            Case 8
                                Me.btnMacroQuickKeyGroup8.Text = q.Group
                            Case 9
                                Me.btnMacroQuickKeyGroup9.Text = q.Group
                            Case 10
                                Me.btnMacroQuickKeyGroup10.Text = q.Group
                        End Select
                    End If
                End If
            Next

            ' With no groups in the category, setting index 0 throws and the empty Catch skips the
            ' remaining steps, so the maximum of nMacroHotKey and the saved preference keep their
            ' old values. With groups Cabinets and Counters, the maximum becomes 2.
            cboMacroHotKeys.SelectedIndex = 0
            nMacroHotKey.Maximum = cboMacroHotKeys.Items.Count

            ' The selected category index becomes the default and is persisted under the
            ' preference key "G18".
            myPreferences.DefaultQKCategory = cboMacroHotKeysCategory.SelectedIndex
            SavePreference("G18", myPreferences.DefaultQKCategory, False)
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Deletes the selected category after a Yes answer. For each quick-button record in the
    ''' category, the ten macros named from its category and group are removed. The category's
    ''' quick-key records are then deleted with an empty group and button 0, and the buttons are
    ''' redrawn.
    ''' </summary>
    Private Sub DeleteQuickButtonCategory_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteQuickButtonCategory.Click
        If MsgBox("Continuing will DELETE this Macro Quick Button category plus all its groups and buttons" & vbCrLf & "Do you want to continue?", MsgBoxStyle.Question + MsgBoxStyle.YesNoCancel, "Confirm DELETE") <> MsgBoxResult.Yes Then Exit Sub
        For Each QKey As clsMacroQuickKey In colMacroQuickKeys
            If QKey.Category = cboMacroHotKeysCategory.Text Then
                ' Removes the macros stored under "QuickButtons" for buttons 1 to 10. For category
                ' "Kitchen" and group "Cabinets" the names are "Kitchen~Cabinets~1" through
                ' "Kitchen~Cabinets~10". With an empty category they are "~Cabinets~1" and so on.
                For i As Integer = 1 To 10
                    Dim S As String = QKey.Category & "~" & QKey.Group & "~" & CStr(i)
                    DeleteMacro("QuickButtons", S)
                Next
                DeleteMacroQuickKey(QKey.Category, "", 0)
            End If
        Next
        DisplayMacroQuickKeys()
    End Sub

    ''' <summary>
    ''' Prepares the group combo's context menu. Blank group text disables rename, move, copy and
    ''' delete and returns before the submenus are rebuilt. Otherwise the move and copy submenus are
    ''' cleared and refilled with every non-blank category other than the current one, each item
    ''' wired to MoveQKGroup or CopyQKGroup. Clearing first keeps repeat openings from stacking
    ''' items and handlers. Only the move item is disabled when no other category exists.
    ''' </summary>
    Private Sub mnuMacroQuickKeyCombo_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles mnuMacroQuickKeyCombo.Opening

        If Trim(cboMacroHotKeys.Text).Length = 0 Then
            Me.RenameCategoryToolStripMenuItem.Enabled = False
            Me.MoveThisButtonGroupToToolStripMenuItem.Enabled = False
            Me.CopyThisButtonGroupToCategoryToolStripMenuItem.Enabled = False
            Me.DeleteGroupToolStripMenuItem.Enabled = False
            Exit Sub
        Else
            Me.RenameCategoryToolStripMenuItem.Enabled = True
            Me.MoveThisButtonGroupToToolStripMenuItem.Enabled = True
            Me.CopyThisButtonGroupToCategoryToolStripMenuItem.Enabled = True
            Me.DeleteGroupToolStripMenuItem.Enabled = True
        End If

        Me.MoveThisButtonGroupToToolStripMenuItem.DropDownItems.Clear()
        Me.CopyThisButtonGroupToCategoryToolStripMenuItem.DropDownItems.Clear()
        For Each s As String In cboMacroHotKeysCategory.Items
            If (s <> cboMacroHotKeysCategory.Text) And (Trim(s).Length > 0) Then
                Me.MoveThisButtonGroupToToolStripMenuItem.DropDownItems.Add(s)
                AddHandler Me.MoveThisButtonGroupToToolStripMenuItem.DropDownItems(Me.MoveThisButtonGroupToToolStripMenuItem.DropDownItems.Count - 1).Click, AddressOf MoveQKGroup
                Me.CopyThisButtonGroupToCategoryToolStripMenuItem.DropDownItems.Add(s)
                AddHandler Me.CopyThisButtonGroupToCategoryToolStripMenuItem.DropDownItems(Me.CopyThisButtonGroupToCategoryToolStripMenuItem.DropDownItems.Count - 1).Click, AddressOf CopyQKGroup
            End If
        Next
        If Me.MoveThisButtonGroupToToolStripMenuItem.DropDownItems.Count = 0 Then
            Me.MoveThisButtonGroupToToolStripMenuItem.Enabled = False
        Else
            Me.MoveThisButtonGroupToToolStripMenuItem.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Creates a category by saving a record that has only Category set, against an empty old
    ''' record. A blank or cancelled name returns without any change, and errors are ignored.
    ''' </summary>
    Private Sub AddQuickButtonCategory_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddQuickButtonCategory.Click
        Try
            Dim cName As String = InputBox("Enter a name for your new Category", "Add Macro Quick Button Category")
            If Trim(cName).Length = 0 Then Exit Sub
            Dim Old As New clsMacroQuickKey
            Dim q As New clsMacroQuickKey
            q.Category = cName
            SaveMacroQuickKey(Old, q)
            DisplayMacroQuickKeys()
        Catch
        End Try
    End Sub

    Private Sub mnuMacroQuickKeyGroups_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles mnuMacroQuickKeyGroups.Opening

    End Sub

    ''' <summary>
    ''' Renames the selected category to the entered text and redraws. It then sets the combo text
    ''' to the new name so that the category stays selected. Blank input returns without change, and
    ''' errors are ignored.
    ''' </summary>
    Private Sub RenameQuickButtonCategory_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RenameQuickButtonCategory.Click
        Try
            Dim cName As String = InputBox("Enter the new name for your Category", "Rename Macro Quick Button Category")
            If Trim(cName).Length = 0 Then Exit Sub
            RenameMacroQuickKeyCategory(cboMacroHotKeysCategory.SelectedItem, cName)
            DisplayMacroQuickKeys()
            cboMacroHotKeysCategory.Text = cName
        Catch
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' The publishing dialog runs modally and is disposed when it closes.
    ''' </summary>
    Private Sub PublishThisEstimateToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PublishThisEstimateToolStripMenuItem.Click
        Dim f As New frmPublish
        f.ShowDialog()
        f.Dispose()
    End Sub

    ''' <summary>
    ''' The copied address is a fixed base with myProject.SerialNo appended. Clipboard errors are
    ''' ignored without a message.
    ''' </summary>
    Private Sub CopyPublishedWebLinkAddressToClipboardToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyPublishedWebLinkAddressToClipboardToolStripMenuItem.Click
        Try
            Clipboard.SetText(("http://www.publish-server.example/Download.aspx?ID=" & myProject.SerialNo))
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Deletes the published copy only after four checks pass in order: the connection-string call
    ''' returns "OK", CloudSQLOK is True, EstimateIsPublished finds the serial number, and the user
    ''' answers Yes. Each failed check shows its own message and stops. The deleted message appears
    ''' only when DeletePublishedEstimate returns True.
    ''' </summary>
    Private Sub DeletePublishedCopyOfThisEstimatedeletesAllWebLinksToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeletePublishedCopyOfThisEstimatedeletesAllWebLinksToolStripMenuItem.Click
        Dim f As New frmRegister
        Dim s As String = f.GetCloudConnectionString
        f.Dispose()
        If s <> "OK" Then
            MsgBox("Deleting a published estimate requires that you have an internet connection" & vbCrLf & "dalraTec cannot connect to the internet service right now", MsgBoxStyle.Exclamation, "Cannot connect to internet service")
            Exit Sub
        End If

        If CloudSQLOK() = False Then
            MsgBox("Deleting a published estimate requires that you have an internet connection" & vbCrLf & "dalraTec cannot connect to the internet database right now", MsgBoxStyle.Exclamation, "Cannot open cloud database")
            Exit Sub
        End If

        If EstimateIsPublished(myProject.SerialNo) = Nothing Then
            MsgBox("There is no published copy of this estimate", MsgBoxStyle.Exclamation, "Estimate not yet published")
            Exit Sub
        End If

        If MsgBox("Are you sure you want to delete the published copy of this estimate?", MsgBoxStyle.Question + MsgBoxStyle.YesNoCancel, "Confirm DELETE") <> MsgBoxResult.Yes Then Exit Sub

        If DeletePublishedEstimate(myProject.SerialNo) Then
            MsgBox("The published copy of this estimate has been deleted", MsgBoxStyle.Information, "Deleted")
        End If

    End Sub

    Private Sub txtQuantifier_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtQuantifier.TextChanged

    End Sub

    ''' <summary>
    ''' Each tick swaps btnSortQty between red and the back color of btnShowPrevEstimates, so the
    ''' button flashes while the timer runs.
    ''' </summary>
    Private Sub tmrQtySort_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrQtySort.Tick
        If btnSortQty.BackColor = Color.Red Then
            btnSortQty.BackColor = btnShowPrevEstimates.BackColor
        Else
            btnSortQty.BackColor = Color.Red
        End If
    End Sub

#Region " Fixtures "

    ''' <summary>
    ''' Nothing happens with no selection. The confirmation says "this fixture" or "these fixtures"
    ''' depending on the selected count.
    ''' </summary>
    Private Sub btnDeleteFixture_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeleteFixture.Click
        If lvwFixtures.SelectedItems.Count = 0 Then Exit Sub
        If MsgBox("Are you sure you want to delete " & IIf(lvwFixtures.SelectedItems.Count = 1, "this fixture", "these fixtures"), MsgBoxStyle.Question + MsgBoxStyle.YesNoCancel, "Confirm DELETE") = MsgBoxResult.Yes Then
            ' Data is saved first, so the reload below keeps the room's other changes. Fixtures are
            ' deleted by the name shown in the list.
            modDB.SaveAllData()
            ' The save-status items switch to show the save just made: the complete item is shown
            ' and the warning item is hidden.
            SaveCompleteToolStripMenuItem.Visible = True
            SaveWarningToolStripMenuItem.Visible = False
            For Each lvi As ListViewItem In lvwFixtures.SelectedItems
                DeleteFixture(myProject.ProjectName, myBuilding.Name, myRoom.Name, lvi.Text)
            Next
            ' The room is reloaded from storage so its in-memory fixtures match the deletions,
            ' then it is recalculated and displayed.
            myRoom.Load(myProject.ProjectName, myBuilding.Name)
            myRoom.Calculate()
            DisplayResults()
        End If
    End Sub

    ''' <summary>
    ''' DisplayResults runs after the dialog closes, whatever the user did in it.
    ''' </summary>
    Private Sub btnAddFixture_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddFixture.Click
        Dim f As New frmFixtures
        f.ShowDialog()
        f.Dispose()
        DisplayResults()
    End Sub

    ''' <summary>
    ''' Editing needs exactly one selected fixture. The fixture is found by a name equal to the list
    ''' text, and if none matches, the dialog opens with no fixture assigned.
    ''' </summary>
    Private Sub btnEditFixture_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEditFixture.Click
        If lvwFixtures.SelectedItems.Count <> 1 Then Exit Sub
        Dim f As New frmFixtures
        For Each ff As clsFixture In myRoom.colFixtures
            If ff.Name = lvwFixtures.SelectedItems(0).Text Then
                f.Fixture = ff
                Exit For
            End If
        Next
        f.ShowDialog()
        f.Dispose()
        DisplayResults()
    End Sub

    ''' <summary>
    ''' Fills pnlStdFixtures with one 175 by 35 button for each level-1 standard fixture in the
    ''' group, and other levels are not shown. The Tag holds the fixture for AddStandardFixture. A
    ''' fixture Sink sized 24, 22 and 36 shows "Sink" over "L 24  x  D 22  x  H 36".
    ''' </summary>
    Private Sub DisplayStandardFixtures(ByVal GroupName As String)
        Me.pnlStdFixtures.Controls.Clear()
        For Each sf As clsStandardFixture In colStandardFixtures
            If (sf.GroupName = GroupName) And (sf.Level = 1) Then
                Dim btn As New Button
                AddHandler btn.Click, AddressOf AddStandardFixture
                btn.Width = 175
                btn.Height = 35
                btn.Text = sf.FixtureName & vbCrLf & "L " & CStr(sf.eLength) & "  x  D " & CStr(sf.eDepth) & "  x  H " & CStr(sf.eHeight)
                btn.Tag = sf
                Me.pnlStdFixtures.Controls.Add(btn)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Adds a copy of the clicked standard fixture to myRoom. A name already used in the room shows
    ''' a message and stops. The copy takes the dimensions and walls, is calculated, and is added
    ''' keyed by name. The room is then recalculated and marked dirty so the change counts as
    ''' unsaved. Any exception is swallowed, so nothing is added and no message appears.
    ''' </summary>
    Private Sub AddStandardFixture(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Click
        Try
            Dim sf As New clsStandardFixture
            ' The instance created above is replaced by the sender's Tag. A Tag of another type
            ' fails here, and an empty Tag fails at the first use of sf, and both are caught
            ' below.
            sf = CType(sender.tag, clsStandardFixture)
            For Each f As clsFixture In myRoom.colFixtures
                If f.Name = sf.FixtureName Then
                    MsgBox("Sorry you already have a fixture with this name", MsgBoxStyle.Exclamation, "Fixture Names must be Unique")
                    Exit Sub
                End If
            Next
            Dim newfixture As New clsFixture
            newfixture.eLength = sf.eLength
            newfixture.eDepth = sf.eDepth
            newfixture.eHeight = sf.eHeight
            newfixture.Name = sf.FixtureName
            newfixture.Walls = sf.Walls
            newfixture.Calculate()
            myRoom.colFixtures.Add(newfixture, newfixture.Name)
            myRoom.Calculate()
            myRoom.MarkAsDirty()
            DisplayResults()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub cboFixturesGroup_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboFixturesGroup.SelectedIndexChanged
        DisplayStandardFixtures(Me.cboFixturesGroup.Text)
    End Sub

#End Region

    ''' <summary>
    ''' While EditItem is anything other than -1, the code search starts with empty text, and
    ''' otherwise it starts from the text in txtDef.
    ''' </summary>
    Private Sub btnSearchPriceList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearchPriceList.Click
        If EditItem <> -1 Then
            SelectCodes("")
        Else
            SelectCodes(txtDef.Text)
        End If
    End Sub

    ''' <summary>
    ''' Relabels button MacroHotKey in the selected category and group. Every matching record gets
    ''' the new label and is saved over its old values, and then the visible button is updated and
    ''' everything redrawn. Blank input returns at once. A number outside 1 to 10 returns after
    ''' saving but before the redraw.
    ''' </summary>
    Private Sub RenameThisButtonToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RenameThisButtonToolStripMenuItem.Click
        Dim sName As String = InputBox("Enter the new text for this button", "")
        If Trim(sName).Length = 0 Then Exit Sub
        ' The group is remembered so that it can be selected again after DisplayMacroQuickKeys
        ' redraws.
        Dim gName As String = Me.cboMacroHotKeys.Text
        For Each q As clsMacroQuickKey In colMacroQuickKeys
            If (q.Category = cboMacroHotKeysCategory.SelectedItem) And (q.Group = cboMacroHotKeys.SelectedItem) And (q.QuickButton = MacroHotKey) Then
                Dim Newq As New clsMacroQuickKey
                Newq = q
                Newq.QuickButtonText = sName
                SaveMacroQuickKey(q, Newq)
            End If
        Next

        Select Case MacroHotKey
            Case 1
                btnMacroQuickKey1.Text = sName

            Case 2
                btnMacroQuickKey2.Text = sName

            Case 3
                btnMacroQuickKey3.Text = sName

            Case 4
                btnMacroQuickKey4.Text = sName

            Case 5
                btnMacroQuickKey5.Text = sName

            Case 6
                btnMacroQuickKey6.Text = sName

            Case 7
                btnMacroQuickKey7.Text = sName

            Case 8
                btnMacroQuickKey8.Text = sName

            Case 9
                btnMacroQuickKey9.Text = sName

            Case 10
                btnMacroQuickKey10.Text = sName

            Case Else
                Exit Sub
        End Select

        DisplayMacroQuickKeys()
        Me.cboMacroHotKeys.SelectedItem = gName
    End Sub

    ''' <summary>
    ''' Opens the default mail program through a mailto address. If the launch throws, a message
    ''' gives the address to write to instead.
    ''' </summary>
    Private Sub EmailTechSupportToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EmailTechSupportToolStripMenuItem.Click
        Try
            System.Diagnostics.Process.Start("mailto:support@estimating-support.example")
        Catch
            MsgBox("dalraTec is unable to automatically launch your email software" & vbCrLf & "For Technical Support please send an email to support@estimating-support.example", MsgBoxStyle.Exclamation, "Tech Support Email")
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Starts the remote-support executable from the myPath folder, and any launch error is shown
    ''' with its message text.
    ''' </summary>
    Private Sub StartRemoteSupportTeamViewerToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StartRemoteSupportTeamViewerToolStripMenuItem.Click
        Try
            System.Diagnostics.Process.Start(myPath & "\TeamViewerQS_en.exe")
        Catch er As Exception
            MsgBox("dalraTec is unable to launch Team Viewer Remote Control software" & vbCrLf & "Error : " & er.Message, MsgBoxStyle.Exclamation, "Remote Support")
        End Try
    End Sub

    Private Sub frmMain_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.VisibleChanged
    End Sub

    Private Sub SendTextMessageToTechSupportToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SendTextMessageToTechSupportToolStripMenuItem.Click
        Dim f As New frmTextMessage
        f.ShowDialog()
        f.Dispose()
    End Sub

    ''' <summary>
    ''' Keeps a single palette window. It is created again when it was never created or has been
    ''' disposed. A minimized window is restored, and otherwise Show is called.
    ''' </summary>
    Private Sub PriceListPaletteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PriceListPaletteToolStripMenuItem.Click
        If fPalette Is Nothing Then fPalette = New frmPriceListPalette
        If fPalette.IsDisposed Then fPalette = New frmPriceListPalette
        If fPalette.WindowState = FormWindowState.Minimized Then
            fPalette.WindowState = FormWindowState.Normal
        Else
            fPalette.Show()
        End If

    End Sub

    Private Sub txtLaborCostPer_TextChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLaborCostPer.TextChanged

    End Sub

    ''' <summary>
    ''' Opens the estimate search for the selected task's item, using the ninth column (SubItems(8))
    ''' as the keyword. A task row must be selected, or SelectedItems(0) throws.
    ''' </summary>
    Private Sub ShowAllOccurrencesOfThisItemInThisEstimateToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowAllOccurrencesOfThisItemInThisEstimateToolStripMenuItem.Click
        ' The root node and the selected node are captured before the dialog so they can be
        ' selected again after a reload.
        Dim wasNode As Node = ftvwProject.Nodes(0)
        Dim wasSelectedNode As Node = ftvwProject.SelectedNode
        Dim f As New frmMyEstimates
        f.txtKeywords1.Text = lvwTasks.SelectedItems(0).SubItems(8).Text
        f.SingleItemSearch = True
        ' ShareStats is 1 only while the dialog is open and is set to 2 afterwards.
        myPreferences.ShareStats = 1
        f.ShowDialog()
        myPreferences.ShareStats = 2
        ' The project is reloaded only when the dialog sets RefreshTasks. The root node is
        ' selected first and then the earlier selection.
        If f.RefreshTasks Then
            myProject.Load(True, False)
            ftvwProject.SelectedNode = wasNode
            ftvwProject.SelectedNode = wasSelectedNode
        End If
        f.Dispose()
    End Sub


End Class
