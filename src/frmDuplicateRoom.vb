''' <summary>
''' Duplicates the current room (modMain.myRoom) one or more times within the same building. When
''' the form is shown, it labels the room and lets the user copy tasks only if the room has any. The
''' name box and copy count drive a preview of the names that will be generated. On OK, it asks
''' before reusing existing room names, saves all data, and copies the room through modDB once per
''' copy. It then reloads the project and closes.
''' </summary>
Public Class frmDuplicateRoom

    Private Sub frmDuplicateRoom_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        Me.grpProgress.Visible = False
        Me.lblRoom.Text = "Duplicate Room : " & modMain.myRoom.Name
        ' The checkbox state is later passed to CopyRoom, where it decides whether the room's
        ' tasks are copied.
        If (modMain.myRoom.colTasks.Count = 0) Then
            Me.chkTasks.Enabled = False
        Else
            Me.chkTasks.Enabled = True
            Me.chkTasks.Checked = True
        End If
    End Sub

    '-----------------------------------------------------------------
    Private Sub txtName_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtName.TextChanged
    End Sub

    '-----------------------------------------------------------------
    ' Show how the duplicate rooms will be named
    Private Sub txtName_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtName.Validated, nCopies.ValueChanged
        ' This runs both when the name box is validated and when the copy count changes, so the
        ' preview stays current. For example, "Office" with 3 copies previews "Office 1", "Office
        ' 2", ...
        If (Me.nCopies.Value > 1) Then
            Me.lblDupNames.Text = "Your rooms will be named '" & Me.txtName.Text & " 1', '" & Me.txtName.Text & " 2', ..."
        Else
            Me.lblDupNames.Text = ""
        End If
    End Sub
    '-----------------------------------------------------------------
    ' Duplicate the Room
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim myRoomNew As clsRoom
        If (Trim(Me.txtName.Text).Length = 0) Then
            MsgBox("Please enter a name for your duplicate rooms", MsgBoxStyle.Exclamation, "Missing Room Name")
            Exit Sub
        End If
        ' With one copy, the room is compared against the plain name. With several copies, each
        ' room is compared against every numbered name. The first conflict the user accepts ends
        ' all checking.
        For Each myRoomNew In modMain.myBuilding.Rooms
            If (Me.nCopies.Value = 1) Then
                If (myRoomNew.Name = Trim(Me.txtName.Text)) Then
                    Dim res As MsgBoxResult = MsgBox("You already have a Room with this new name" & vbCrLf & "Do you want to overwrite it?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Room Name Conflict")
                    If (res = MsgBoxResult.No) Then
                        Exit Sub
                    End If
                    Exit For
                End If
            Else
                For i As Decimal = 1 To (Me.nCopies.Value)
                    If (myRoomNew.Name = Trim(Me.txtName.Text) & " " & CType(i, String)) Then
                        Dim res As MsgBoxResult = MsgBox("You already have Rooms with this new name" & vbCrLf & "Do you want to overwrite any rooms that already exist?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Room Name Conflict")
                        If (res = MsgBoxResult.No) Then
                            Exit Sub
                        End If
                        GoTo NamesChecked
                    End If
                Next
            End If
        Next
NamesChecked:
        modDB.SaveAllData()
        ' The form is disabled while copying so the user cannot start a second duplication.
        Me.Enabled = False
        Me.grpProgress.Visible = True
        Me.prgDuplicate.Maximum = CType(Me.nCopies.Value, Integer)
        Dim myRoomName As String = ""
        ' For example, "Office" with 3 copies creates "Office 1", "Office 2" and "Office 3". A
        ' single copy keeps the plain name "Office".
        For i As Decimal = 1 To (Me.nCopies.Value)
            Me.lblDuplicate.Text = "Duplicating " & CType(i, String) & " of " & CType(Me.nCopies.Value, String)
            Me.prgDuplicate.Value = CType(i, Integer)
            If (Me.nCopies.Value > 1) Then
                myRoomName = Trim(Me.txtName.Text) & " " & CType(i, String)
            Else
                myRoomName = Trim(Me.txtName.Text)
            End If
            ' The highest index is re-read on each pass, so every copy gets the next free room
            ' index after the one just created.
            Dim roomIndex As Integer = modDB.HighestRoomIndex(modMain.myProject.ProjectName, modMain.myBuilding.Name) + 1
            modDB.CopyRoom(modMain.myProject.ProjectName, modMain.myBuilding.Name, modMain.myRoom.Name, modMain.myProject.ProjectName, modMain.myBuilding.Name, roomIndex, myRoomName, True, Me.chkTasks.Checked, True, True, Nothing)
            ' This lets the progress bar and label repaint between copies.
            Application.DoEvents()
        Next
        Me.grpProgress.Visible = False
        Me.Enabled = True
        MsgBox("Your room has been duplicated", MsgBoxStyle.Information + vbOKOnly, "Done")
        ' The project is reloaded so the in-memory data includes the rooms just written by modDB.
        modMain.myProject.Load(True, False)
        Me.Close()
    End Sub
End Class
