' Drives the room-detail side of the add-room form. Entering a cell in the room grid picks which
' panel is shown (openings, offsets or fixtures) and rebuilds it from the room stored in
' colNewRooms under the name in the row's first cell. Each Display routine writes the resulting
' count back into its own grid column of the current row. The panel group boxes keep the room name
' in their Text, and the add, delete and exterior-wall handlers use that text as the key into
' colNewRooms, so a room must be selected in the grid first. Standard door, window, opening and
' fixture buttons are generated from preference strings and the standard fixture list, and their
' click handlers add to the room and redisplay. Most routines end silently inside an empty Catch
' when any step throws.
Partial Public Class frmAddRoom
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs on every cell entry in the room grid. Column 7 brings up the offsets panel, column 8
    ''' the fixtures panel, and any other column the openings panel plus exterior walls. The report
    ''' flag and ceiling type are refreshed in every case.
    ''' </summary>
    Private Sub dgvRooms_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvRooms.CellEnter


        Me.dgvRooms.Focus()
        ' The panel is hidden first so a row with no room name yet shows nothing; it becomes
        ' visible only when column 0 holds a value.
        Me.grpOpenings.Visible = False

        If Not dgvRooms.Rows.Item(e.RowIndex).Cells(0).Value Is Nothing Then
            Me.grpOpenings.Visible = True
            ' The trimmed name in this caption is later copied to the other panels and used as the
            ' lookup key by the add, delete and exterior-wall handlers.
            Me.grpOpenings.Text = Trim(dgvRooms.Rows.Item(e.RowIndex).Cells(0).Value)
        End If

        Dim RoomName As String = ""
        ' Unlike the caption, this name is not trimmed. It stays empty for a blank row and is
        ' still passed to the Display routines below.
        Try
            If Not dgvRooms.Rows.Item(e.RowIndex).Cells(0).Value Is Nothing Then
                RoomName = dgvRooms.Rows.Item(e.RowIndex).Cells(0).Value
            End If
        Catch
        End Try

        Select Case e.ColumnIndex
            Case 7
                Me.grpOpenings.Visible = False
                Me.grpOffsets.Visible = True
                ' The offsets panel is laid exactly over the openings panel so the panels swap in
                ' the same spot.
                Me.grpOffsets.Top = Me.grpOpenings.Top
                Me.grpOffsets.Text = Me.grpOpenings.Text
                Me.grpOffsets.Left = Me.grpOpenings.Left
                DisplayOffsets(RoomName)
                ' Focus returns False when the name box cannot take focus, and only then are the
                ' dimension boxes cleared.
                If Not Me.txtOffsetName.Focus Then
                    Me.txtWidth.Text = ""
                    Me.txtLength.Text = ""
                    Me.txtHeight.Text = ""
                End If

                ' With an empty height box and the ApplyRoomHeightToOffsets preference on, the
                ' room height from grid column 3 is prefilled.
                If Me.txtHeight.TextLength = 0 Then
                    If myPreferences.ApplyRoomHeightToOffsets Then
                        Me.txtHeight.Text = dgvRooms.CurrentRow.Cells(3).Value
                    End If
                End If

                Try
                    Dim NewRoom As New clsRoom
                    NewRoom = colNewRooms(RoomName)
                    ' The addition runs before the string joins, so a room "Kitchen" with
                    ' HighestOffsetIndex 2 suggests "Kitchen - 3".
                    Me.txtOffsetName.Text = NewRoom.Name & " - " & NewRoom.HighestOffsetIndex + 1
                    NewRoom = Nothing
                Catch
                End Try

            Case 8
                Me.grpOpenings.Visible = False
                Me.grpOffsets.Visible = False
                Me.grpFixtures.Visible = True
                Me.grpFixtures.Top = Me.grpOpenings.Top
                Me.grpFixtures.Text = Me.grpOpenings.Text
                Me.grpFixtures.Left = Me.grpOpenings.Left

                DisplayFixtures(RoomName)
                ' Same rule as the offsets panel: fixture dimensions are cleared only if the name
                ' box cannot take focus.
                If Not Me.txtFixtureName.Focus Then
                    Me.txtFDepth.Text = ""
                    Me.txtFLength.Text = ""
                    Me.txtFHeight.Text = ""
                End If

            Case Else
                Me.grpOpenings.Visible = True
                Me.grpOffsets.Visible = False
                Me.grpFixtures.Visible = False

                DisplayOpenings(RoomName)
                DisplayExteriorWalls(RoomName)
        End Select
        Try
            DisplayReportDims(RoomName)
            DisplayCeilingType(RoomName)
        Catch
        End Try

    End Sub

    ''' <summary>
    ''' Selects the whole text of a dimension box on click or focus, so typing replaces the old
    ''' value. The sender is used late-bound.
    ''' </summary>
    Private Sub FieldHighlight(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLength.MouseDown, txtWidth.MouseDown, txtLength.GotFocus, txtHeight.GotFocus, txtWidth.GotFocus, txtHeight.MouseDown
        sender.SelectionStart = 0
        sender.SelectionLength = sender.TextLength
    End Sub

    Private Sub DisplayReportDims(ByVal RoomName As String)

        Dim i As Integer = 0

        Try
            Dim NewRoom As New clsRoom
            NewRoom = colNewRooms(RoomName)

            ' Column 5 mirrors whether this room's measurements appear in the report.
            dgvRooms.Rows.Item(dgvRooms.CurrentRow.Index).Cells(5).Value = NewRoom.ShowMeasurementsInReport

        Catch
        End Try

    End Sub
    Private Sub DisplayCeilingType(ByVal RoomName As String)

        Dim i As Integer = 0

        Try
            Dim NewRoom As New clsRoom
            NewRoom = colNewRooms(RoomName)

            ' Column 4 gets the ceiling type as text; a value outside the three cases leaves the
            ' cell as it was.
            Select Case NewRoom.CeilingType
                Case eCeilingType.Flat
                    dgvRooms.Rows.Item(dgvRooms.CurrentRow.Index).Cells(4).Value = "Flat"
                Case eCeilingType.Peaked
                    dgvRooms.Rows.Item(dgvRooms.CurrentRow.Index).Cells(4).Value = "Peaked"
                Case eCeilingType.Sloped
                    dgvRooms.Rows.Item(dgvRooms.CurrentRow.Index).Cells(4).Value = "Sloped"
            End Select

        Catch
        End Try

    End Sub

    Private Sub DisplayOpenings(ByVal RoomName As String)

        Dim i As Integer = 0

        Try
            Dim NewRoom As New clsRoom
            NewRoom = colNewRooms(RoomName)

            lvwOpenings.Items.Clear()

            ' Items are added in order, so i is always the position of the item just added. Its
            ' Tag keeps the opening's Index, which btnDeleteMW_Click passes to colOpenings.Remove.
            For Each anOpening As clsOpening In NewRoom.colOpenings
                lvwOpenings.Items.Add(anOpening.Type)
                lvwOpenings.Items(i).SubItems.Add(anOpening.eWidth & " x " & anOpening.eHeight)
                lvwOpenings.Items(i).Tag = anOpening.Index
                i += 1
            Next

            ' Column 6 shows how many openings the room has.
            dgvRooms.Rows.Item(dgvRooms.CurrentRow.Index).Cells(6).Value = NewRoom.colOpenings.Count

        Catch
        End Try

    End Sub

    Private Sub DisplayOffsets(ByVal RoomName As String)
        Dim i As Integer = 0

        Try
            Dim NewRoom As New clsRoom

            NewRoom = colNewRooms(RoomName)

            lvwOffsets.Items.Clear()

            ' Offsets are themselves clsRoom objects, listed as length x width x height with their
            ' Index in the Tag.
            For Each myOffset As clsRoom In NewRoom.colOffsets
                lvwOffsets.Items.Add(myOffset.Name)
                lvwOffsets.Items(i).SubItems.Add(myOffset.eLength & " x " & myOffset.eWidth & " x " & myOffset.eHeight)
                lvwOffsets.Items(i).Tag = myOffset.Index
                i += 1
            Next

            ' Column 7 shows the offset count.
            dgvRooms.Rows.Item(dgvRooms.CurrentRow.Index).Cells(7).Value = NewRoom.colOffsets.Count

        Catch
        End Try

    End Sub
    Private Sub DisplayFixtures(ByVal RoomName As String)
        Dim i As Integer = 0

        Try
            Dim NewRoom As New clsRoom

            NewRoom = colNewRooms(RoomName)

            lvwFixtures.Items.Clear()

            ' Fixtures get no Tag; the item text is the fixture name, which AddFixture uses as the
            ' collection key when replacing.
            For Each f As clsFixture In NewRoom.colFixtures
                lvwFixtures.Items.Add(f.Name)
                lvwFixtures.Items(i).SubItems.Add(f.eLength & " x " & f.eDepth & " x " & f.eHeight)
                lvwFixtures.Items(i).SubItems.Add(f.Walls)
                i += 1
            Next

            ' Column 8 shows the fixture count.
            dgvRooms.Rows.Item(dgvRooms.CurrentRow.Index).Cells(8).Value = NewRoom.colFixtures.Count


        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Builds one button per non-blank entry of three "|"-separated preference strings. For
    ''' example, "30 x 80|36 x 80|" gives two door buttons, and the trailing empty piece is skipped.
    ''' Each button's text is parsed again on click, so only entries containing " x " add anything.
    ''' </summary>
    Private Sub DisplayStandardDoorsAndWindows()

        pnlDoors.Controls.Clear()
        Dim DoorStrings() As String = Split(myPreferences.StandardDoors, "|")

        For i As Integer = 0 To UBound(DoorStrings)

            If Trim(DoorStrings(i)).Length > 0 Then
                Dim doorbutton As New Button
                AddHandler doorbutton.Click, AddressOf AddStandardDoor
                doorbutton.Width = 75
                ' Button height follows the delete button so the generated rows line up with it.
                doorbutton.Height = btnDeleteMW.Height
                doorbutton.Text = DoorStrings(i)
                pnlDoors.Controls.Add(doorbutton)
            End If
        Next

        pnlWindows.Controls.Clear()
        Dim WindowStrings() As String = Split(myPreferences.StandardWindows, "|")
        For i As Integer = 0 To UBound(WindowStrings)

            If Trim(WindowStrings(i)).Length > 0 Then
                Dim windowbutton As New Button
                AddHandler windowbutton.Click, AddressOf AddStandardWindow
                windowbutton.Width = 75
                windowbutton.Height = btnDeleteMW.Height
                windowbutton.Text = WindowStrings(i)
                pnlWindows.Controls.Add(windowbutton)
            End If
        Next

        pnlOpenings.Controls.Clear()
        Dim OpeningStrings() As String = Split(myPreferences.StandardOpenings, "|")
        For i As Integer = 0 To UBound(OpeningStrings)

            If Trim(OpeningStrings(i)).Length > 0 Then
                Dim openingbutton As New Button
                AddHandler openingbutton.Click, AddressOf AddStandardOpening
                openingbutton.Width = 75
                openingbutton.Height = btnDeleteMW.Height
                openingbutton.Text = OpeningStrings(i)
                pnlOpenings.Controls.Add(openingbutton)
            End If
        Next

    End Sub

    ''' <summary>
    ''' Shows only level-1 fixtures of the given group. Each button keeps its clsStandardFixture in
    ''' Tag for AddStandardFixture.
    ''' </summary>
    Private Sub DisplayStandardFixtures(ByVal GroupName As String)

        pnlStdFixtures.Controls.Clear()

        For Each f As clsStandardFixture In colStandardFixtures
            If f.GroupName = GroupName And f.Level = 1 Then
                Dim fixturebutton As New Button
                AddHandler fixturebutton.Click, AddressOf AddStandardFixture
                fixturebutton.Width = 160
                fixturebutton.Height = 35
                fixturebutton.Text = f.FixtureName & vbCrLf & "L " & f.eLength & "  x  " & "D " & f.eDepth & "  x  " & "H " & f.eHeight
                fixturebutton.Tag = f
                pnlStdFixtures.Controls.Add(fixturebutton)
            End If
        Next

    End Sub
    ''' <summary>
    ''' Splits the button text at " x ", so "36 x 80" gives width "36" and height "80". It adds an
    ''' exterior door to the room named by the openings caption, then redraws the list. Text without
    ''' " x " adds nothing.
    ''' </summary>
    Private Sub AddStandardDoor(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Click

        Try
            If sender.text.Contains(" x ") Then
                Dim widthheight() As String = Split(sender.text, " x ")
                Dim NewRoom As New clsRoom
                NewRoom = colNewRooms(Trim(grpOpenings.Text))

                NewRoom.AddOpening("", widthheight(0), widthheight(1), eOp.Door, "Exterior", "Door")
                DisplayOpenings(grpOpenings.Text)

            End If
        Catch

        End Try
    End Sub
    ''' <summary>
    ''' Same parsing as AddStandardDoor, but the opening is added as a window.
    ''' </summary>
    Private Sub AddStandardWindow(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Click

        Try
            If sender.text.Contains(" x ") Then
                Dim widthheight() As String = Split(sender.text, " x ")
                Dim NewRoom As New clsRoom
                NewRoom = colNewRooms(Trim(grpOpenings.Text))

                NewRoom.AddOpening("", widthheight(0), widthheight(1), eOp.Window, "Exterior", "Window")
                DisplayOpenings(grpOpenings.Text)

            End If
        Catch
        End Try
    End Sub
    ''' <summary>
    ''' Copies the stored standard fixture into the fixture input boxes and then clicks Add, so the
    ''' ordinary add path runs with those values. Any exception simply leaves the routine.
    ''' </summary>
    Private Sub AddStandardFixture(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Click

        Try

            Dim f As New clsStandardFixture
            f = sender.tag

            Me.txtFixtureName.Text = f.FixtureName
            Me.txtFLength.Text = f.eLength
            Me.txtFDepth.Text = f.eDepth
            Me.txtFHeight.Text = f.eHeight
            Me.nWalls.Value = f.Walls
            Me.btnAddFixture.PerformClick()
        Catch ex As Exception
            Exit Sub
        End Try

    End Sub
    ''' <summary>
    ''' A standard opening is stored as a door-type opening labelled "Missing Wall".
    ''' </summary>
    Private Sub AddStandardOpening(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Click

        Try
            If sender.text.Contains(" x ") Then
                Dim widthheight() As String = Split(sender.text, " x ")
                Dim NewRoom As New clsRoom
                NewRoom = colNewRooms(Trim(grpOpenings.Text))
                NewRoom.AddOpening("", widthheight(0), widthheight(1), eOp.Door, "Exterior", "Missing Wall")
                DisplayOpenings(grpOpenings.Text)

            End If
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Removes each selected opening from the room by the key in its Tag, the opening Index. Only
    ''' the room's collection changes inside the loop, not the list view, so walking SelectedItems
    ''' stays valid until the list is rebuilt.
    ''' </summary>
    Private Sub btnDeleteMW_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeleteMW.Click
        Dim indexes As New Collection

        Try
            'Make collection of indexes to remove
            If lvwOpenings.SelectedItems.Count > 0 Then
                For Each item As ListViewItem In lvwOpenings.SelectedItems
                    indexes.Add(item.Index)
                    Dim NewRoom As New clsRoom
                    NewRoom = colNewRooms(Trim(grpOpenings.Text))
                    NewRoom.colOpenings.Remove(item.Tag)
                Next
            End If

            'display remaining openings
            DisplayOpenings(grpOpenings.Text)
        Catch
        End Try
    End Sub

    Private Sub dgvRooms_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvRooms.CellContentClick


    End Sub

    ''' <summary>
    ''' Column 4 returns before the TextBox cast. Column 0 gets room-name suggestions from
    ''' scAutoComplete, and every other column has autocomplete switched off.
    ''' </summary>
    Private Sub dgvRooms_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles dgvRooms.EditingControlShowing

        If dgvRooms.CurrentCell.ColumnIndex = 4 Then
            Exit Sub
        ElseIf dgvRooms.CurrentCell.ColumnIndex = 0 Then
            With CType(e.Control, TextBox)
                .AutoCompleteCustomSource = scAutoComplete
                .AutoCompleteMode = AutoCompleteMode.Suggest
                .AutoCompleteSource = AutoCompleteSource.CustomSource
            End With
        Else
            With CType(e.Control, TextBox)
                .AutoCompleteMode = AutoCompleteMode.None
            End With
        End If

    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' For each non-blank name in colAddRoomsList, a name that already exists is replaced by
    ''' AssignRoomName. A grid row is added, then the first row with an empty name cell receives the
    ''' name, the default height in column 3 and the report flag in column 5.
    ''' </summary>
    Private Sub AddFromList()

        Try
            For Each NextRoom As String In colAddRoomsList
                If Trim(NextRoom).Length > 0 Then

                    If RoomExists(NextRoom, True) Then
                        NextRoom = AssignRoomName(NextRoom)
                    End If

                    ' The search starts at the top, so an earlier blank row may be filled instead
                    ' of the row just added.
                    dgvRooms.Rows.Add()
                    'find a blank row to put the room anme in.
                    For i As Integer = 0 To dgvRooms.Rows.Count - 1
                        If dgvRooms.Rows(i).Cells(0).Value Is Nothing Then
                            dgvRooms.Rows(i).Cells(0).Value = NextRoom
                            dgvRooms.Rows(i).Cells(3).Value = Me.txtDefaultHeight.Text
                            ' The report flag defaults to True and becomes False when the
                            ' upper-cased name is in colRoomsWithNoMeasurements.
                            dgvRooms.Rows(i).Cells(5).Value = True

                            If colRoomsWithNoMeasurements.Contains(UCase(NextRoom)) Then
                                dgvRooms.Rows(i).Cells(5).Value = False
                            End If
                            Exit For
                        End If
                    Next
                End If
            Next
        Catch

        End Try

    End Sub

    ''' <summary>
    ''' Deletes the offset only when exactly one is selected, using its displayed name as the key.
    ''' That matches the key AddOffset uses when adding to colOffsets.
    ''' </summary>
    Private Sub btnDeleteOffset_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDeleteOffset.Click
        'to edit, just remove and re-add
        Try
            If lvwOffsets.SelectedItems.Count = 1 Then
                Dim NewRoom As New clsRoom
                NewRoom = colNewRooms(Me.grpOpenings.Text)
                NewRoom.colOffsets.Remove(lvwOffsets.SelectedItems(0).Text)
            End If
            DisplayOffsets(Me.grpOpenings.Text)
        Catch
        End Try

    End Sub

    ''' <summary>
    ''' If the typed name matches a listed offset, that offset's dimensions are updated in place and
    ''' recalculated. Otherwise a new offset is created with the next index and the parent room's
    ''' name, and is stored keyed by its name. Either way the list is refreshed and the next name is
    ''' suggested.
    ''' </summary>
    Private Sub AddOffset()
        Try

            Dim NewRoom As New clsRoom
            NewRoom = colNewRooms(Me.grpOpenings.Text)

            myOffset = New clsRoom

            Dim AddNew As Boolean = True

            ' The match is made against the list view, which mirrors colOffsets as of the last
            ' DisplayOffsets call.
            For Each myItem As ListViewItem In Me.lvwOffsets.Items

                If myItem.SubItems(0).Text = Me.txtOffsetName.Text Then
                    AddNew = False

                    For Each myRoom As clsRoom In NewRoom.colOffsets
                        If myRoom.Name = Me.txtOffsetName.Text Then
                            myOffset = myRoom
                            myOffset.eLength = Me.txtLength.Text
                            myOffset.eWidth = Me.txtWidth.Text
                            myOffset.eHeight = Me.txtHeight.Text
                            myOffset.Calculate()
                            Exit For
                        End If
                    Next

                    Exit For
                End If
            Next

            If AddNew Then
                ' The new index is one above the highest, so with a highest index of 2 the new
                ' offset gets 3.
                myOffset.Index = NewRoom.HighestOffsetIndex + 1
                myOffset.Name = Me.txtOffsetName.Text
                myOffset.Parent = NewRoom.Name
                myOffset.eLength = Me.txtLength.Text
                myOffset.eWidth = Me.txtWidth.Text
                myOffset.eHeight = Me.txtHeight.Text
                myOffset.Calculate()

                NewRoom.colOffsets.Add(myOffset, myOffset.Name)
            End If

            DisplayOffsets(NewRoom.Name)
            Me.txtLength.Text = ""
            Me.txtWidth.Text = ""
            ' Height is not cleared, so the same height carries over to the next offset.
            Me.txtOffsetName.Text = NewRoom.Name & " - " & NewRoom.HighestOffsetIndex + 1
        Catch
        End Try
    End Sub
    ''' <summary>
    ''' Removing the selected fixture first lets re-adding under the same name replace it. With
    ''' nothing selected, a clashing name goes to the message below and the existing fixture stays.
    ''' </summary>
    Private Sub AddFixture()
        Try

            Dim NewRoom As New clsRoom
            NewRoom = colNewRooms(Me.grpFixtures.Text)

            If Me.lvwFixtures.SelectedItems.Count = 1 Then
                Dim fixturename As String = Me.lvwFixtures.SelectedItems(0).Text
                Try
                    NewRoom.colFixtures.Remove(fixturename)
                Catch
                End Try
            End If

            Dim f As New clsFixture
            f.Name = Trim(txtFixtureName.Text)
            f.eLength = txtFLength.Text
            f.eDepth = txtFDepth.Text
            f.eHeight = txtFHeight.Text
            f.Walls = nWalls.Value

            Try
                ' The fixture is keyed by its trimmed name; any failure here is reported to the
                ' user as a duplicate name.
                NewRoom.colFixtures.Add(f, f.Name)
            Catch
                MsgBox("The room already has a a fixture with this name", MsgBoxStyle.Exclamation, "Fixture names must be unique")
            End Try

            DisplayFixtures(NewRoom.Name)

            Me.txtFLength.Text = ""
            Me.txtFDepth.Text = ""
            Me.txtFHeight.Text = ""

        Catch
        End Try

    End Sub
    Private Sub ManageRoomNameSuggestionsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ManageRoomNameSuggestionsToolStripMenuItem.Click
        Dim myForm As New frmRoomNameAutoComplete
        myForm.scAutoComplete = scAutoComplete
        myForm.ShowDialog()
        ' The suggestions are rebuilt after the dialog closes, so edits made there reach the
        ' grid's autocomplete.
        BuildAutoCompleteCollection()
        myForm.Dispose()
    End Sub

    ''' <summary>
    ''' A cancelled room-list dialog adds nothing. Otherwise the listed rooms are added to the grid
    ''' and the room count is refreshed.
    ''' </summary>
    Private Sub RoomListToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RoomListToolStripMenuItem.Click
        Dim myForm As New frmRoomList

        myForm.ShowDialog()

        If myForm.Cancelled Then
            myForm.Dispose()
            Exit Sub
        End If

        AddFromList()

        myForm.Dispose()

        DisplayRoomCount(-1, 0, 0, 0, 0)

    End Sub

    ''' <summary>
    ''' Rebuilds each exterior-wall string from the checklist, one character per wall: "Y" if
    ''' checked, "X" if not. Items 0 to 3 belong to the room, and each following group of four
    ''' belongs to the next offset in colOffsets order. For a room with two offsets, items 0-3, 4-7
    ''' and 8-11 are read; checks on 0 and 5 give the room "YXXX" and the first offset "XYXX".
    ''' </summary>
    Private Sub lstExteriorWalls_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstExteriorWalls.SelectedIndexChanged

        Try

            Dim NewRoom As New clsRoom
            NewRoom = colNewRooms(Me.grpOpenings.Text)
            NewRoom.ExteriorWalls = ""

            For i As Integer = 0 To 3
                If Me.lstExteriorWalls.GetItemCheckState(i) = CheckState.Checked Then
                    NewRoom.ExteriorWalls &= "Y"
                Else
                    NewRoom.ExteriorWalls &= "X"
                End If
            Next

            Dim index As Integer = 4

            For Each myOffset As clsRoom In NewRoom.colOffsets
                myOffset.ExteriorWalls = ""

                For ThisCB As Integer = index To index + 3

                    If Me.lstExteriorWalls.GetItemCheckState(ThisCB) = CheckState.Checked Then
                        myOffset.ExteriorWalls &= "Y"
                    Else
                        myOffset.ExteriorWalls &= "X"
                    End If

                Next

                ' Moves to the next block of four checklist items for the next offset.
                index += 4

            Next

        Catch
        End Try

    End Sub
End Class
