' Manages a grid of rooms to be added to the estimate. Each named row in dgvRooms is mirrored by a
' clsRoom in colNewRooms, keyed by its name, and scAutoComplete offers stored room names that are
' not yet in use. Showing the form loads preferences, the estimate and room lists and the
' suggestions. Cell edits, copies of selected rooms and row deletions then end in
' DisplayRoomCount, which syncs colNewRooms with the rows, drops suggestions already in use and
' updates the OK caption. A name cell's Tag holds the last name accepted for it, which lets an
' edit tell a rename from a clash, and AssignRoomName supplies " - N" suffixes to keep names
' distinct.
Partial Public Class frmAddRoom
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills the checked list with the room's four walls, then four walls for each offset, each
    ''' checked unless its character in ExteriorWalls is "X". Any error, such as a name missing from
    ''' colNewRooms, is swallowed and leaves the list as far as it got.
    ''' </summary>
    Private Sub DisplayExteriorWalls(RoomName As String)
        Try
            Dim R As New clsRoom
            R = colNewRooms(RoomName)
            lstExteriorWalls.Items.Clear()
            ' Characters 1 and 2 flag the two length walls, and 3 and 4 the two width walls, so
            ' "X--X" leaves the first and fourth items unchecked. A string shorter than four
            ' characters gives an empty Mid, so its missing walls come out checked.
            If Mid(R.ExteriorWalls, 1, 1) = "X" Then
                lstExteriorWalls.Items.Add(R.eLength, False)
            Else
                lstExteriorWalls.Items.Add(R.eLength, True)
            End If
            If Mid(R.ExteriorWalls, 2, 1) = "X" Then
                lstExteriorWalls.Items.Add(R.eLength, False)
            Else
                lstExteriorWalls.Items.Add(R.eLength, True)
            End If
            If Mid(R.ExteriorWalls, 3, 1) = "X" Then
                lstExteriorWalls.Items.Add(R.eWidth, False)
            Else
                lstExteriorWalls.Items.Add(R.eWidth, True)
            End If
            If Mid(R.ExteriorWalls, 4, 1) = "X" Then
                lstExteriorWalls.Items.Add(R.eWidth, False)
            Else
                lstExteriorWalls.Items.Add(R.eWidth, True)
            End If
            ' Offset walls carry the offset's name in brackets so they can be told apart from main
            ' walls of equal size.
            For Each O As clsRoom In R.colOffsets
                If Mid(O.ExteriorWalls, 1, 1) = "X" Then
                    lstExteriorWalls.Items.Add(O.eLength & " (" & O.Name & ")", False)
                Else
                    lstExteriorWalls.Items.Add(O.eLength & " (" & O.Name & ")", True)
                End If
                If Mid(O.ExteriorWalls, 2, 1) = "X" Then
                    lstExteriorWalls.Items.Add(O.eLength & " (" & O.Name & ")", False)
                Else
                    lstExteriorWalls.Items.Add(O.eLength & " (" & O.Name & ")", True)
                End If
                If Mid(O.ExteriorWalls, 3, 1) = "X" Then
                    lstExteriorWalls.Items.Add(O.eWidth & " (" & O.Name & ")", False)
                Else
                    lstExteriorWalls.Items.Add(O.eWidth & " (" & O.Name & ")", True)
                End If
                If Mid(O.ExteriorWalls, 4, 1) = "X" Then
                    lstExteriorWalls.Items.Add(O.eWidth & " (" & O.Name & ")", False)
                Else
                    lstExteriorWalls.Items.Add(O.eWidth & " (" & O.Name & ")", True)
                End If
            Next
        Catch ex As Exception

        End Try
    End Sub


    Private Sub frmAddRoom_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown

        WindowState = FormWindowState.Maximized
        grpCopyRoom.Visible = myPreferences.CopyRoomShowOption
        ' If this changes the box's state, chkTemplate_CheckedChanged fills the estimates list
        ' with templates only.
        chkTemplate.Checked = True
        chkOpenings.Checked = myPreferences.CopyRoomIncludeOpenings
        chkTasks.Checked = myPreferences.CopyRoomIncludeTasks

        DisplayStandardDoorsAndWindows()
        DisplayExistingRooms()
        ' Runs after the room lists are filled; it skips any name already held in colNewRooms.
        BuildAutoCompleteCollection()

        txtDefaultHeight.Text = myPreferences.RoomHeightDefault
        cboFixturesGroup.Items.Clear()
        ' Only level 0 standard fixtures supply group names, and the first group is selected when
        ' there is one.
        For Each SF As clsStandardFixture In colStandardFixtures
            If SF.Level = 0 Then cboFixturesGroup.Items.Add(SF.GroupName)
        Next
        If cboFixturesGroup.Items.Count > 0 Then cboFixturesGroup.SelectedIndex = 0
    End Sub

    Private Sub DisplayExistingRooms()
        lstExistingRooms.Items.Clear()
        For Each R As clsRoom In myBuilding.Rooms
            lstExistingRooms.Items.Add(R.Name)
        Next
    End Sub

    ''' <summary>
    ''' Refills scAutoComplete from room names stored in the database. If the connection cannot
    ''' open, it returns with the list empty; a failing query keeps whatever was read so far.
    ''' </summary>
    Private Sub BuildAutoCompleteCollection()
        scAutoComplete.Clear()
        'Also get rooms previously recorded, but not in the current building of this estimate
        Dim PreviouslyRecordedRooms As OleDb.OleDbCommand
        Dim sqlPreviouslyRecordedRooms As String = ""
        Using sqlConnect As New OleDb.OleDbConnection(ConnectionString)
            Try
                sqlConnect.Open()
            Catch ex As Exception
                Exit Sub
            End Try

            Dim DataReader As OleDb.OleDbDataReader
            Try
                ' Keeps names longer than one character that allow suggestion and have an empty
                ' Parent, drops names already used in this project's current building, and groups
                ' so each name appears once, in order.
                sqlPreviouslyRecordedRooms = "SELECT RoomName FROM Rooms WHERE LEN(RoomName) > 1 AND DisableAutoSuggest=False AND LEN(Parent)=0 AND RoomName " &
                    "NOT IN (SELECT RoomName FROM Rooms WHERE ProjectName=? AND Building=?) " &
                    "GROUP BY RoomName ORDER BY RoomName"
                PreviouslyRecordedRooms = New OleDb.OleDbCommand(sqlPreviouslyRecordedRooms, sqlConnect)
                ' OleDb matches ? placeholders by position, so these two parameters must be added
                ' in this order; a Nothing name is sent as an empty string.
                PreviouslyRecordedRooms.Parameters.AddWithValue("@ProjectName", If(myProject.ProjectName, ""))
                PreviouslyRecordedRooms.Parameters.AddWithValue("@Building", If(myBuilding.Name, ""))
                DataReader = PreviouslyRecordedRooms.ExecuteReader(CommandBehavior.Default)
                Do While DataReader.Read()
                    ' Names already held in colNewRooms are not suggested.
                    If Not colNewRooms.Contains(CStr(DataReader(0))) Then
                        scAutoComplete.Add(CStr(DataReader(0)))
                    End If
                Loop
                DataReader.Close()
                DataReader = Nothing
            Catch ex As Exception

            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Lists every estimate, or only templates while chkTemplate is checked, and selects the first
    ''' one when the list is not empty. A changed selection refreshes the room list through
    ''' lstEstimates_SelectedIndexChanged.
    ''' </summary>
    Private Sub DisplayEstimates()
        Try
            lstEstimates.Items.Clear()
            For Each P As clsProject In colProjects
                If chkTemplate.Checked Then
                    If P.Status = clsProject.EstimateStatus.Template Then lstEstimates.Items.Add(P.ProjectName)
                Else
                    lstEstimates.Items.Add(P.ProjectName)
                End If
            Next

            If lstEstimates.Items.Count > 0 Then lstEstimates.SelectedIndex = 0
        Catch ex As Exception

        End Try
    End Sub

    Private Sub lstEstimates_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles lstEstimates.SelectedIndexChanged
        DisplayRooms()
    End Sub

    Private Sub chkTemplate_CheckedChanged(sender As Object, e As System.EventArgs) Handles chkTemplate.CheckedChanged
        DisplayEstimates()
    End Sub

    ''' <summary>
    ''' Columns are 0 name, 1 length, 2 width, 3 height, 4 ceiling type and 5 show measurements.
    ''' Apart from a refused rename, each edit ends with DisplayRoomCount so that colNewRooms
    ''' follows the grid.
    ''' </summary>
    Private Sub dgvRooms_CellEndEdit(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvRooms.CellEndEdit

        Dim NewName As String

        ' Editing any column other than height fills an empty height cell with the default height.
        If Not e.ColumnIndex = 3 And dgvRooms.Rows(e.RowIndex).Cells(3).Value = "" Then
            dgvRooms.Rows(e.RowIndex).Cells(3).Value = txtDefaultHeight.Text
        End If

        If e.ColumnIndex = 0 Then
            ' A row tagged "ExistingRoom" keeps its name: the cell's Tag, the last accepted name,
            ' is written back and the handler stops.
            If dgvRooms.Rows(e.RowIndex).Tag = "ExistingRoom" Then
                MsgBox("You cannot rename an existing room in this screen. Instead, use the right click menu in the main rooms list", MsgBoxStyle.Information, "No Rename")
                dgvRooms.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = dgvRooms.Rows(e.RowIndex).Cells(e.ColumnIndex).Tag
                Exit Sub
            End If
            Try
                ' Runs only when the name differs from the last accepted one.
                If dgvRooms.Rows(e.RowIndex).Cells(e.ColumnIndex).Value <> dgvRooms.Rows(e.RowIndex).Cells(e.ColumnIndex).Tag Then
                    If dgvRooms.Rows(e.RowIndex).Cells(e.ColumnIndex).Tag Is Nothing Then dgvRooms.Rows(e.RowIndex).Cells(e.ColumnIndex).Tag = ""
                    Dim R As New clsRoom
                    ' A room already keyed under the old name is taken out of colNewRooms so it
                    ' can be re-keyed under the new name with its measurements kept; otherwise the
                    ' fresh room is used.
                    If colNewRooms.Contains(dgvRooms.Rows(e.RowIndex).Cells(e.ColumnIndex).Tag) Then
                        R = colNewRooms(dgvRooms.Rows(e.RowIndex).Cells(e.ColumnIndex).Tag)
                        Try
                            colNewRooms.Remove(Trim(dgvRooms.Rows(e.RowIndex).Cells(e.ColumnIndex).Tag))
                        Catch ex As Exception

                        End Try
                    End If

                    R.Name = dgvRooms.Rows(e.RowIndex).Cells(e.ColumnIndex).Value
                    NewName = Trim(dgvRooms.Rows(e.RowIndex).Cells(e.ColumnIndex).Value)
                    ' A blank name keeps the room out of colNewRooms and clears both the cell and
                    ' its Tag.
                    If NewName.Length > 0 Then
                        ' When RoomExists reports a clash, the name gets a numbered suffix, so
                        ' "Kitchen" becomes "Kitchen - 1" or the next free number.
                        If RoomExists(NewName, True) Then
                            MsgBox("You already have a Room named '" & NewName & "' in this estimate", MsgBoxStyle.Exclamation, "Room names must be unique")
                            NewName = AssignRoomName(NewName)
                            R.Name = NewName
                        End If
                        Try
                            ' Collection.Add throws on a duplicate key; that error is ignored, and
                            ' the room then stays out of the collection.
                            colNewRooms.Add(R, NewName)
                        Catch ex As Exception

                        End Try
                    End If
                    dgvRooms.Rows(e.RowIndex).Cells(e.ColumnIndex).Tag = NewName
                    dgvRooms.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = NewName
                    ' The show-measurements box starts checked and is cleared when the upper-cased
                    ' name is in colRoomsWithNoMeasurements.
                    dgvRooms.Rows(e.RowIndex).Cells(5).Value = True
                    If colRoomsWithNoMeasurements.Contains(UCase(NewName)) Then dgvRooms.Rows(e.RowIndex).Cells(5).Value = False
                End If
            Catch ex As Exception

            End Try
        End If

        If e.ColumnIndex > 0 And e.ColumnIndex < 4 Then
            ' Apostrophes become commas and double quotes are dropped, so 12'6" is stored as 12,6.
            dgvRooms.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = Replace(dgvRooms.Rows(e.RowIndex).Cells(e.ColumnIndex).Value, "'", ",")
            dgvRooms.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = Replace(dgvRooms.Rows(e.RowIndex).Cells(e.ColumnIndex).Value, ControlChars.Quote, "")
        End If

        ' Choosing a ceiling type opens frmCeilingType, set up for that type with the row's room
        ' values. A name not found in colNewRooms leaves the blank room created here.
        If e.ColumnIndex = 4 Then
            Dim fCeilingType As New frmCeilingType()
            Dim R As New clsRoom()
            Try
                R = colNewRooms(dgvRooms.Rows(e.RowIndex).Cells(0).Value)
            Catch ex As Exception

            End Try

            ' Flat shows only the height. Peaked adds the tall wall, height to peak and short wall
            ' to peak. Sloped adds only the tall wall. Any other value leaves the dialog as
            ' designed.
            Select Case dgvRooms.Rows(e.RowIndex).Cells(e.ColumnIndex).Value
                Case "Flat"
                    fCeilingType.CeilingType = eCeilingType.Flat
                    fCeilingType.txtHeightTallWall.Visible = False
                    fCeilingType.lblHeightTallWall.Visible = False
                    fCeilingType.lblMeasure2.Visible = False
                    fCeilingType.txtHeightShortWall.Text = R.eHeight
                    fCeilingType.txtHeightToPeak.Visible = False
                    fCeilingType.lblHeightToPeak.Visible = False
                    fCeilingType.lblMeasure3.Visible = False
                    fCeilingType.txtShortWallToPeak.Visible = False
                    fCeilingType.lblShortWallToPeak.Visible = False
                    fCeilingType.lblMeasure4.Visible = False
                    fCeilingType.picSloped.Visible = False
                    fCeilingType.picPeaked.Visible = False
                    fCeilingType.picFlat.Visible = True
                    fCeilingType.picFlat.Size = New System.Drawing.Size(300, 150)
                    fCeilingType.picFlat.Top = fCeilingType.picSloped.Top
                    fCeilingType.picFlat.Left = fCeilingType.picSloped.Left
                Case "Peaked"
                    fCeilingType.CeilingType = eCeilingType.Peaked
                    fCeilingType.txtHeightTallWall.Visible = True
                    fCeilingType.lblHeightTallWall.Visible = True
                    fCeilingType.lblMeasure2.Visible = True
                    fCeilingType.txtHeightShortWall.Text = R.eHeight
                    fCeilingType.txtHeightTallWall.Text = R.eHeightTallWall
                    fCeilingType.txtHeightToPeak.Text = R.eHeightToPeak
                    fCeilingType.txtShortWallToPeak.Text = R.eShortWallToPeak
                    fCeilingType.txtHeightToPeak.Visible = True
                    fCeilingType.lblHeightToPeak.Visible = True
                    fCeilingType.lblMeasure3.Visible = True
                    fCeilingType.txtShortWallToPeak.Visible = True
                    fCeilingType.lblShortWallToPeak.Visible = True
                    fCeilingType.lblMeasure4.Visible = True
                    fCeilingType.picSloped.Visible = False
                    fCeilingType.picFlat.Visible = False
                    fCeilingType.picPeaked.Visible = True
                    fCeilingType.picPeaked.Size = New System.Drawing.Size(300, 150)
                    fCeilingType.picPeaked.Top = fCeilingType.picSloped.Top
                    fCeilingType.picPeaked.Left = fCeilingType.picSloped.Left
                Case "Sloped"
                    fCeilingType.CeilingType = eCeilingType.Sloped
                    fCeilingType.txtHeightTallWall.Visible = True
                    fCeilingType.lblHeightTallWall.Visible = True
                    fCeilingType.lblMeasure2.Visible = True
                    fCeilingType.txtHeightShortWall.Text = R.eHeight
                    fCeilingType.txtHeightTallWall.Text = R.eHeightTallWall
                    fCeilingType.txtHeightToPeak.Visible = False
                    fCeilingType.lblHeightToPeak.Visible = False
                    fCeilingType.lblMeasure3.Visible = False
                    fCeilingType.txtShortWallToPeak.Visible = False
                    fCeilingType.lblShortWallToPeak.Visible = False
                    fCeilingType.lblMeasure4.Visible = False
                    fCeilingType.picSloped.Visible = True
                    fCeilingType.picSloped.Size = New System.Drawing.Size(300, 150)
                    fCeilingType.picPeaked.Visible = False
                    fCeilingType.picFlat.Visible = False
            End Select
            fCeilingType.ValidateEntries()
            ' A flat ceiling needs no dialog and applies the validated height at once; the other
            ' types apply their values only when the dialog closes with OK.
            If fCeilingType.CeilingType = eCeilingType.Flat Then
                DisplayRoomCount(0, fCeilingType.decHeight, 0, 0, 0)
                fCeilingType.Dispose()

            ElseIf fCeilingType.ShowDialog <> Windows.Forms.DialogResult.OK Then
                fCeilingType.Dispose()
            Else
                DisplayRoomCount(fCeilingType.CeilingType, fCeilingType.decHeight, fCeilingType.decHeightTallWall, fCeilingType.decHeightToPeak, fCeilingType.decShortWallToPeak)
                fCeilingType.Dispose()
            End If
        End If
        ' Also runs after a ceiling update, so edits in every column reach colNewRooms.
        DisplayRoomCount()
    End Sub

    ''' <summary>
    ''' Syncs colNewRooms with the grid in two passes. The optional arguments carry ceiling data
    ''' from the dialog, and the default -1 changes no ceiling.
    ''' </summary>
    Private Sub DisplayRoomCount(Optional CeilingType As Integer = -1, Optional Height As Single = 0, Optional HeightTallWall As Single = 0, Optional HeightToPeak As Single = 0, Optional DistanceShortWall As Single = 0)
        ' An empty grid leaves colNewRooms and the button caption unchanged.
        If dgvRooms.RowCount < 1 Then Exit Sub
        Try
            For Each dgvR As DataGridViewRow In dgvRooms.Rows
                If Not dgvR.Cells(0).Value Is Nothing Then
                    Dim R As New clsRoom()
                    R.Name = Trim(dgvR.Cells(0).Value)
                    If R.Name.Length > 0 Then
                        ' A name already keyed in colNewRooms that differs from this row's Tag is
                        ' treated as a clash. A new room with a suffixed name is made instead of
                        ' sharing the stored one.
                        If colNewRooms.Contains(R.Name) Then
                            R = colNewRooms(R.Name)
                            If Trim(dgvR.Cells(0).Value) <> dgvR.Cells(0).Tag Then
                                R = New clsRoom()
                                R.Name = AssignRoomName(Trim(dgvR.Cells(0).Value))
                            End If
                        End If

                        ' Cell and Tag are aligned so the next edit compares against this name.
                        dgvR.Cells(0).Value = R.Name
                        dgvR.Cells(0).Tag = R.Name
                        ' Measurements are copied as strings into eLength, eWidth and eHeight; an
                        ' empty cell leaves its field as it was.
                        If dgvR.Cells(1).Value IsNot Nothing Then R.eLength = CStr(dgvR.Cells(1).Value)
                        If dgvR.Cells(2).Value IsNot Nothing Then R.eWidth = CStr(dgvR.Cells(2).Value)
                        If dgvR.Cells(3).Value IsNot Nothing Then R.eHeight = CStr(dgvR.Cells(3).Value)

                        ' CeilingType -1 (the default) leaves ceiling data alone. Any other value
                        ' is written to the room of the grid's current row.
                        If CeilingType >= 0 AndAlso dgvR Is dgvRooms.CurrentRow Then
                            R.CeilingType = CeilingType
                            R.decHeight = Height
                            R.eHeight = Height
                            dgvR.Cells(3).Value = R.eHeight
                            ' Case 1 stores all three extra measurements. Case 2 stores the tall
                            ' wall and zeroes the peak values. Any other type, such as the 0 sent
                            ' for a flat ceiling, stores only the height.
                            Select Case R.CeilingType
                                Case 1
                                    R.decHeightTallWall = HeightTallWall
                                    R.decHeightToPeak = HeightToPeak
                                    R.decShortWallToPeak = DistanceShortWall
                                    R.eHeightTallWall = HeightTallWall
                                    R.eHeightToPeak = HeightToPeak
                                    R.eShortWallToPeak = DistanceShortWall
                                Case 2
                                    R.decHeightTallWall = HeightTallWall
                                    R.eHeightTallWall = HeightTallWall
                                    R.decHeightToPeak = 0
                                    R.decShortWallToPeak = 0
                            End Select
                        End If
                        R.ShowMeasurementsInReport = dgvR.Cells(5).Value
                        Try
                            ' For a room already in colNewRooms this Add throws and is ignored.
                            ' The changes above were made on the stored object itself, so they
                            ' still take effect.
                            colNewRooms.Add(R, R.Name)
                        Catch ex As Exception

                        End Try
                    End If
                End If
            Next
        Catch ex As Exception

        End Try

        Try
            ' Second pass: a room with no row of the same trimmed name, compared without case, is
            ' removed and its name goes back into the suggestions.
            For Each R As clsRoom In colNewRooms
                Dim Found As Boolean = False
                For Each dgvR As DataGridViewRow In dgvRooms.Rows
                    If UCase(R.Name) = UCase(Trim(dgvR.Cells(0).Value)) Then
                        Found = True
                        Exit For
                    End If
                Next
                If Found = False Then
                    Try
                        colNewRooms.Remove(R.Name)
                        Try
                            scAutoComplete.Add(R.Name)
                        Catch ex As Exception

                        End Try
                    Catch ex As Exception

                    End Try
                Else
                    ' For a room still in the grid, every suggestion whose part before " - "
                    ' matches its name is removed, so "Bedroom" removes both "Bedroom" and
                    ' "Bedroom - 2". Matches are gathered first so that scAutoComplete is not
                    ' changed while it is enumerated.
                    Dim colFound As New Collection
                    For Each S As String In scAutoComplete
                        Dim RoomNames = Split(S, " - ")
                        If UCase(R.Name) = UCase(RoomNames(0)) Then colFound.Add(S)
                    Next
                    For Each S As String In colFound
                        Try
                            scAutoComplete.Remove(S)

                        Catch ex As Exception

                        End Try
                    Next
                End If
            Next
        Catch ex As Exception

        End Try

        ' One room reads "Add this room to the Estimate"; three read "Add these 3 rooms to the
        ' Estimate".
        btnOK.Text = "Add " & IIf(colNewRooms.Count = 1, "this room", "these " & colNewRooms.Count & " rooms") & " to the Estimate"

    End Sub

    ''' <summary>
    ''' Returns the base name plus " - N" for the first N that RoomExists does not report, starting
    ''' after any number the name already carries. "Bedroom" tries "Bedroom - 1" first, while
    ''' "Bedroom - 2" starts at "Bedroom - 3". Text after a second " - " is dropped.
    ''' </summary>
    Private Function AssignRoomName(ConflictingName As String) As String
        Dim NewNumber As Integer = 1
        Dim NewName As String
        Dim RoomNames = Split(ConflictingName, " - ")
        If UBound(RoomNames) > 0 Then
            If IsNumeric(RoomNames(1)) Then NewNumber = CDbl(RoomNames(1)) + 1
        End If
        NewName = ConflictingName
        ' The search stops at 1000 and returns the last name tried even if it is taken. A start
        ' above 1000 skips the loop and returns the conflicting name unchanged.
        For I As Integer = NewNumber To 1000
            NewName = RoomNames(0) & " - " & I
            If Not RoomExists(NewName, True) Then
                Return NewName
            End If
        Next

        Return NewName
    End Function

    ''' <summary>
    ''' Copies the rooms selected from the chosen estimate into empty grid rows, with zero length
    ''' and width and the default height.
    ''' </summary>
    Private Sub btnCopy_Click(sender As System.Object, e As System.EventArgs) Handles btnCopy.Click
        If lstRooms.SelectedItems.Count = 0 Then Exit Sub
        ' Adds one blank row per selected room; each room then fills the first row with an empty
        ' name, which may be an earlier blank row.
        dgvRooms.Rows.Add(lstRooms.SelectedItems.Count)
        Dim strBuilding As String = ""
        Dim P As New clsProject
        P.ProjectName = lstEstimates.SelectedItems(0)
        P.Load(True, False)
        ' With a single building, its name is the default. An item written "Building.Room" sets
        ' the building for itself and for later items that have no dot.
        If P.Buildings.Count = 1 Then
            For Each B As clsBuilding In P.Buildings
                strBuilding = B.Name
            Next
        End If
        For Each dgvRoomName As String In lstRooms.SelectedItems
            If dgvRoomName.Contains(".") Then
                Dim RoomNameArr() As String = Split(dgvRoomName, ".")
                strBuilding = RoomNameArr(0)
                dgvRoomName = RoomNameArr(1)
            End If
            ' The Tag names the room in the source estimate; a clashing name changes the cell only.
            Dim SourceRoomName As String = dgvRoomName
            For I As Integer = 0 To dgvRooms.Rows.Count - 1

                If RoomExists(dgvRoomName, True) Then
                    dgvRoomName = AssignRoomName(dgvRoomName)
                End If

                If dgvRooms.Rows(I).Cells(0).Value Is Nothing Then
                    ' The row Tag joins estimate, building and original room name with dots, while
                    ' the cell may hold a renamed copy.
                    dgvRooms.Rows(I).Tag = lstEstimates.SelectedItems(0) & "." & strBuilding & "." & SourceRoomName
                    dgvRooms.Rows(I).Cells(0).Value = dgvRoomName
                    dgvRooms.Rows(I).Cells(1).Value = 0
                    dgvRooms.Rows(I).Cells(2).Value = 0
                    dgvRooms.Rows(I).Cells(3).Value = txtDefaultHeight.Text
                    Exit For
                End If
            Next

        Next


        ' Registers the copied rows in colNewRooms and updates the suggestions and the caption.
        DisplayRoomCount()

    End Sub

    ''' <summary>
    ''' Removes the deleted row's room by trimmed name, ignoring a blank or unknown name, then
    ''' resyncs through DisplayRoomCount.
    ''' </summary>
    Private Sub dgvRooms_UserDeletedRow(sender As Object, e As System.Windows.Forms.DataGridViewRowEventArgs) Handles dgvRooms.UserDeletedRow
        Try
            colNewRooms.Remove(Trim(e.Row.Cells(0).Value))
        Catch ex As Exception

        End Try
        DisplayRoomCount()
    End Sub


End Class
