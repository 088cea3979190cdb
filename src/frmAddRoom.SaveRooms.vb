' Saves the rooms listed in the room grid to the database for the current building, then adds
' their offsets and fixtures, reloads the project and selects a room in the main tree. btnOK_Click
' walks the grid rows and looks up each name in colNewRooms. It either replaces or inserts the
' room, or copies it from the source named in the row Tag as project.building.room. RoomExists
' matches names case-insensitively against the building's rooms and their offsets, and can also
' check the pending rooms. DisplayRooms fills lstRooms from one chosen estimate, while the Move
' and Resize handlers keep the form on screen and lay out its groups and panels.
Partial Class frmAddRoom
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Compares names through UCase, so "Kitchen" matches "KITCHEN". It searches each room of
    ''' myBuilding and each offset inside it, and searches colNewRooms the same way only when
    ''' CheckNewRooms is True.
    ''' </summary>
    Private Function RoomExists(ByVal RoomName As String, ByVal CheckNewRooms As Boolean) As Boolean

        For Each oRoom As clsRoom In myBuilding.Rooms
            If UCase(oRoom.Name) = UCase(RoomName) Then
                Return True
            End If
            For Each oOffset As clsRoom In oRoom.colOffsets
                If UCase(oOffset.Name) = UCase(RoomName) Then
                    Return True
                End If
            Next
        Next

        ' Exit Function returns the default value, so a name not found among the building's rooms
        ' gives False here.
        If Not CheckNewRooms Then Exit Function

        For Each oRoom As clsRoom In colNewRooms
            If UCase(oRoom.Name) = UCase(RoomName) Then
                Return True
            End If
            For Each oOffset As clsRoom In oRoom.colOffsets
                If UCase(oOffset.Name) = UCase(RoomName) Then
                    Return True
                End If
            Next
        Next
    End Function
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' Disabling the button stops a second click from starting another save while this one
        ' runs.
        btnOK.Enabled = False
        Cursor = Cursors.WaitCursor
        Dim sRoomName As String = ""
        Try
            ' RoomIndex starts at the building's highest stored index. Each new room takes
            ' RoomIndex + 1 and the counter then advances, so a highest index of 7 gives new rooms
            ' 8, 9 and so on.
            Dim RoomIndex As Integer = modDB.HighestRoomIndex(myProject.ProjectName, myBuilding.Name)
            For Each dgvr As DataGridViewRow In dgvRooms.Rows
                ' Skips the blank entry row the grid keeps at its bottom.
                If dgvr.IsNewRow Then Continue For
                sRoomName = Trim(dgvr.Cells(0).Value)
                If Trim(sRoomName).Length > 0 Then
                    Dim oRoom As New clsRoom
                    ' Item throws when the name is not a key in colNewRooms. The empty Catch then
                    ' leaves oRoom as the fresh clsRoom created above.
                    Try
                        oRoom = colNewRooms.Item(sRoomName)
                    Catch
                    End Try
                    If Not oRoom Is Nothing Then
                        ' A Tag of Nothing or "ExistingRoom" marks a row not copied from another
                        ' estimate. Any other Tag is split below as project.building.room.
                        If dgvr.Tag Is Nothing Or dgvr.Tag = "ExistingRoom" Then
                            'the room is an existing room. May be the source or destination room.
                            If RoomExists(sRoomName, False) = True Then

                                'Delete the room since it's going to be replaced.
                                DeleteOpenings(myProject.ProjectName, myBuilding.Name, sRoomName)
                                ' The stored openings, offsets and fixtures are removed before the
                                ' room is re-inserted under its own Index, so its saved contents
                                ' come only from oRoom.
                                DeleteOffsets(myProject.ProjectName, myBuilding.Name, sRoomName)
                                DeleteFixtures(myProject.ProjectName, myBuilding.Name, sRoomName)

                                InsertRoom(myProject.ProjectName, myBuilding.Name, oRoom.Index, sRoomName, oRoom)
                                ' Cancels the increment after this branch, because a replaced room
                                ' keeps its old index instead of using a new one.
                                RoomIndex = RoomIndex - 1
                            Else
                                'Save the room (insert new index) - this is a new room in this bldg
                                InsertRoom(myProject.ProjectName, myBuilding.Name, RoomIndex + 1, sRoomName, oRoom)
                            End If
                            'Save openings if any
                            Try
                                ' An exception while saving openings stops the remaining openings
                                ' of this room only; the loop over rows continues.
                                For Each oD As clsOpening In oRoom.colOpenings
                                    SaveOpening(myProject.ProjectName, myBuilding.Name, sRoomName, "", oD.eWidth, oD.eHeight, oD.Meets, oD.OpensTo, oD.Type)
                                Next
                            Catch
                            End Try
                        Else
                            'This is a copied room. It may be a brand new room (due to number change by user) or an existing room with changed openings, offsets or fixtures
                            Dim sSourceProject As String = ""
                            Dim sSourceBuilding As String = ""
                            Dim sSourceRoom As String = ""
                            ' A Tag with fewer than three dot-separated parts makes the indexing
                            ' throw. That exits to the outer Catch and skips all remaining rows.
                            Dim vSplit() As String = Split(dgvr.Tag, ".")
                            sSourceProject = vSplit(0)
                            sSourceBuilding = vSplit(1)
                            sSourceRoom = vSplit(2)

                            'Copy the room (DB) and the content to the new room to be added... minus openings & offsets because they will be added below
                            CopyRoom(sSourceProject, sSourceBuilding, sSourceRoom, myProject.ProjectName, myBuilding.Name, RoomIndex + 1, sRoomName, chkOpenings.Checked, chkTasks.Checked, chkIncludeFixtures.Checked, True, oRoom)
                            'Save to DB the openings anyway
                            Try
                                ' CopyRoom is passed chkOpenings.Checked. Openings are written
                                ' here from oRoom only when that box is clear.
                                If Not chkOpenings.Checked Then
                                    For Each oD As clsOpening In oRoom.colOpenings
                                        SaveOpening(myProject.ProjectName, myBuilding.Name, sRoomName, "", oD.eWidth, oD.eHeight, oD.Meets, oD.OpensTo, oD.Type)
                                    Next
                                End If
                            Catch
                            End Try

                        End If
                        RoomIndex = RoomIndex + 1
                        ' Lets the form repaint and respond between rooms while a long list is
                        ' saved.
                        Application.DoEvents()
                    End If
                End If
            Next
        Catch ex As Exception
            ' sRoomName still holds the row being processed, so the message names where saving
            ' stopped. Execution then continues with offsets and fixtures.
            Cursor = Cursors.Arrow
            MsgBox("Sorry but iScope failed to add all your rooms. Stopped at '" & sRoomName & "'" & vbNewLine & ex.Message, MsgBoxStyle.Critical, "Error")
        End Try

        'Now to deal with the offsets and fixtures!
        myBuilding.Load(myProject)
        ' myBuilding has just been reloaded from the database. Each pending room is found by name
        ' in it, and its offsets and fixtures are added to that loaded room. A name missing from
        ' the building makes Item throw, and the outer empty Catch skips that room without a
        ' message.
        For Each oRoom As clsRoom In colNewRooms
            Try
                myRoom = myBuilding.Rooms.Item(oRoom.Name)
                For Each oOinfo As clsRoom In oRoom.colOffsets
                    Try
                        ' The collection is keyed by Name, so a duplicate offset name throws. Only
                        ' that offset is reported, and the loop goes on to the next.
                        myRoom.colOffsets.Add(oOinfo, oOinfo.Name)
                        myRoom.Calculate()
                        myRoom.MarkAsDirty()
                        ' Saving after each added item keeps earlier items stored if a later one
                        ' fails.
                        myRoom.Save(myBuilding.Name, True)
                    Catch ex As Exception
                        Cursor = Cursors.Arrow
                        MsgBox("Sorry but iScope failed to add all your offsets" & vbNewLine & ex.Message, MsgBoxStyle.Critical, "Error")
                    End Try
                Next
                ' Fixtures follow the same add, recalculate, mark and save cycle as offsets, one
                ' save per fixture.
                For Each oFix As clsFixture In oRoom.colFixtures
                    Try
                        myRoom.colFixtures.Add(oFix, oFix.Name)
                        myRoom.Calculate()
                        myRoom.MarkAsDirty()
                        myRoom.Save(myBuilding.Name, True)
                    Catch ex As Exception
                        Cursor = Cursors.Arrow
                        MsgBox("Sorry but iScope failed to add all your fixtures" & vbNewLine & ex.Message, MsgBoxStyle.Critical, "Error")
                    End Try
                Next
            Catch ex As Exception
            End Try
        Next

        Cursor = Cursors.Arrow
        btnOK.Enabled = True
        Try
            ' The project is reloaded and the tree rebuilt so the new rooms appear. The loops then
            ' look at two node levels for a Tag of building||room or building|room. On a match
            ' they select that node and expand its parent. sRoomName holds the last grid row
            ' processed, so that room is the one selected.
            myProject.Load(True, False)
            fMain.BuildTreeView()
            For Each n As ARMSoft.FlexibleTreeView.Nodes.Node In fMain.ftvwProject.Nodes
                For Each n1 As ARMSoft.FlexibleTreeView.Nodes.Node In n.Nodes
                    If n1.Tag = myBuilding.Name & "||" & sRoomName Then
                        fMain.ftvwProject.SelectedNode = n1
                        n.Expanded = True
                    End If
                    For Each n2 As ARMSoft.FlexibleTreeView.Nodes.Node In n1.Nodes
                        If n2.Tag = myBuilding.Name & "|" & sRoomName Then
                            fMain.ftvwProject.SelectedNode = n2
                            n1.Expanded = True
                        End If
                    Next
                Next
            Next
        Catch
        End Try
        ' The form closes even when saving reported errors.
        Me.Close()
    End Sub
    Private Sub DisplayRooms()
        ' Rooms are listed only when exactly one estimate is selected.
        If lstEstimates.SelectedItems.Count <> 1 Then Exit Sub
        Dim oProject As New clsProject
        oProject.ProjectName = lstEstimates.SelectedItems(0)
        oProject.Load(True, False)
        lstRooms.Items.Clear()
        For Each oBuilding As clsBuilding In oProject.Buildings
            For Each oRoom As clsRoom In oBuilding.Rooms
                ' When the project has more than one building, entries are prefixed with the
                ' building name so rooms with the same name stay distinct.
                If oProject.Buildings.Count > 1 Then
                    lstRooms.Items.Add(oBuilding.Name & "." & oRoom.Name)
                Else
                    lstRooms.Items.Add(oRoom.Name)
                End If
            Next
        Next
    End Sub
    Private Sub frmAddRoom_Move(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Move
        ' Keeps the top edge at least 100 pixels above the bottom of the screen. For example, a
        ' screen 1080 high clamps Y to 980 so the title bar stays reachable.
        If Me.Location.Y > My.Computer.Screen.Bounds.Size.Height - 100 Then
            Me.Location = New Point(Me.Location.X, My.Computer.Screen.Bounds.Size.Height - 100)
        End If
    End Sub

    Private Sub frmAddRoom_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        'Estimation tool changes all these. However, if copy room is not enabled then the are scaled differently.
        If grpCopyRoom.Visible = True Then
            ' The copy group takes a quarter of the form height and the grid gets the rest. For a
            ' form 800 high: group 200, lists 100, grid 525. Assigning the Double result to Height
            ' rounds to an Integer.
            grpCopyRoom.Height = Me.Height / 4
            grpCopyRoom.Width = Me.Width - 50
            lstEstimates.Height = grpCopyRoom.Height - 100
            lstRooms.Height = lstEstimates.Height
            dgvRooms.Height = Me.Height - grpCopyRoom.Height - 75
        Else
            dgvRooms.Height = Me.Height - 90
        End If


        'Estimation only
        grpOpenings.Height = dgvRooms.Height - 40
        grpExistingRooms.Height = dgvRooms.Height + 15
        lstExistingRooms.Height = grpExistingRooms.Height - 50

        'All
        grpOpenings.Width = Me.Width - grpOpenings.Left - 50
        ' Wider than 500 pixels, the door, window and opening panels sit side by side at full
        ' group height. Otherwise they stack vertically, each a quarter of the group height plus
        ' 10.
        If grpOpenings.Width > 500 Then
            pnlWindows.Left = pnlDoors.Left + pnlDoors.Width + 10
            pnlWindows.Top = pnlDoors.Top
            pnlOpenings.Left = pnlWindows.Left + pnlWindows.Width + 10
            pnlOpenings.Top = pnlDoors.Top
            pnlDoors.Height = grpOpenings.Height - 50
            pnlWindows.Height = pnlDoors.Height
            pnlOpenings.Height = pnlDoors.Height
        Else
            pnlDoors.Height = (grpOpenings.Height / 4) + 10
            pnlWindows.Height = pnlDoors.Height
            pnlOpenings.Height = pnlDoors.Height
            pnlWindows.Left = pnlDoors.Left
            pnlWindows.Top = pnlDoors.Top + pnlDoors.Height + 20
            pnlOpenings.Left = pnlDoors.Left
            pnlOpenings.Top = pnlWindows.Top + pnlWindows.Height + 20
        End If
        ' Offsets and fixtures groups copy the openings group size, so they must be set after
        ' grpOpenings is sized.
        grpOffsets.Height = grpOpenings.Height
        grpOffsets.Width = grpOpenings.Width
        grpFixtures.Height = grpOpenings.Height
        grpFixtures.Width = grpOpenings.Width

        ' Labels sit 16 pixels above their panels, so this must follow the panel placement above.
        lblWindows.Top = pnlWindows.Top - 16
        lblWindows.Left = pnlWindows.Left
        lblOpenings.Top = pnlOpenings.Top - 16
        lblOpenings.Left = pnlOpenings.Left

        lvwOpenings.Height = grpOpenings.Height / 2
        ' Each delete button sits 6 pixels below its list, so the list height must be set first.
        btnDeleteMW.Top = lvwOpenings.Top + lvwOpenings.Height + 6

        lvwOffsets.Top = lvwOpenings.Top + 10
        lvwOffsets.Height = grpOffsets.Height / 2
        btnDeleteOffset.Top = lvwOffsets.Top + lvwOffsets.Height + 6
        ' The dimensions panel hangs off the delete button position, giving a chain of list,
        ' button, panel.
        pnlDims.Top = btnDeleteOffset.Top + 30

        lvwFixtures.Top = lvwOpenings.Top
        lvwFixtures.Height = grpFixtures.Height / 2
        btnDeleteFixture.Top = lvwFixtures.Top + lvwFixtures.Height + 6
        ' The same chain of list, button and panel is used for fixtures.
        pnlDimsF.Top = btnDeleteFixture.Top + 30
        grpStandardFixtures.Height = grpFixtures.Height - 50
        pnlStdFixtures.Height = lvwFixtures.Height

        lblExteriorWalls.Top = pnlDims.Top
        lblExteriorWalls.Left = pnlDims.Left
        ' The exterior walls list is placed relative to pnlDims, so it moves whenever the offsets
        ' list is resized.
        lstExteriorWalls.Top = pnlDims.Top + 20
        lstExteriorWalls.Left = pnlDims.Left
        lstExteriorWalls.Height = 125
        ' Keeps the Cancel button 20 pixels from the form's right edge at any width.
        btnCancel.Left = (Me.Width - btnCancel.Width) - 20
    End Sub

End Class
