''' <summary>
''' Lists the current building's room names, deletes the selected rooms for the current project and
''' building, then reloads the building and closes. When myBuilding is Nothing, the list stays empty
''' and Delete just closes.
''' </summary>
Public Class frmDeleteRoom
    Private Sub DisplayExistingRooms()
        lstRooms.Items.Clear()
        If myBuilding Is Nothing Then
            Exit Sub
        End If
        For Each aRoom As clsRoom In myBuilding.Rooms
            lstRooms.Items.Add(aRoom.Name)
        Next
    End Sub

    Private Sub frmDeleteRoom_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shown
        DisplayExistingRooms()
    End Sub

    Private Sub btnDelete_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnDelete.Click
        If myBuilding Is Nothing Then
            Me.Close()
            Exit Sub
        End If
        Me.Enabled = False
        ' The selection is copied first, so deletion runs over a fixed snapshot of names.
        Dim rooms As New Collection
        For Each roomName As String In lstRooms.SelectedItems
            rooms.Add(roomName)
        Next
        ' An exception from any DeleteRoom call stops the remaining deletions but is swallowed;
        ' the reload below still runs.
        Try
            For Each aRoomName As String In rooms
                DeleteRoom(myProject.ProjectName, myBuilding.Name, aRoomName, False)
            Next
        Catch ex As Exception

        End Try
        ' The reload makes myBuilding.Rooms reflect the deletions before the list is redrawn.
        myBuilding.Load(myProject)
        DisplayExistingRooms()
        Me.Enabled = True
        Me.Close()
    End Sub
End Class
