' Lets the user pick which room names stay available for auto-suggest. On Shown, it loads distinct
' room names from the Rooms table into colRooms and lists them, checking those already in
' scAutoComplete. A name is loaded only if it is longer than one character, still suggestible, has
' an empty Parent and is not used in the current project and building. Apply drops the checked
' names from colRooms and sets DisableAutoSuggest on every Rooms row matching each remaining name.
' Apply therefore relies on colRooms having been filled at Shown.
Imports System.Data.OleDb

Public Class frmRoomNameAutoComplete
    Public scAutoComplete As New AutoCompleteStringCollection
    Private colRooms As New Collection

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub frmRoomNameAutoComplete_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        prgApply.Visible = False
        BuildRoomsCollection()
        DisplayRoomList()
    End Sub
    Private Sub DisplayRoomList()
        lstRoomNames.Items.Clear()
        Dim sRoom As String
        For Each sRoom In colRooms
            lstRoomNames.Items.Add(sRoom, IIf(scAutoComplete.Contains(sRoom), True, False))
        Next
    End Sub
    Private Sub BuildRoomsCollection()
        Dim sSQL As String = ""
        Using objConnection As New OleDbConnection(ConnectionString)
            Try
                objConnection.Open()
            Catch ex As Exception
                MsgBox("Could not open the database: " & ex.Message, MsgBoxStyle.Critical, Me.Text)
                Exit Sub
            End Try
            Try
                ' OleDb binds ? placeholders by position, so the two parameters below must stay in
                ' this order. The names given to them are not used for binding.
                sSQL = "SELECT RoomName FROM Rooms WHERE LEN(RoomName) > 1 AND DisableAutoSuggest=False AND LEN(Parent)=0 AND RoomName NOT IN (SELECT RoomName FROM Rooms WHERE ProjectName=? AND Building=?) GROUP BY RoomName ORDER BY RoomName"
                Dim objCommand As New OleDbCommand(sSQL, objConnection)
                ' A null project or building name is sent as an empty string.
                objCommand.Parameters.AddWithValue("@ProjectName", If(myProject.ProjectName, ""))
                objCommand.Parameters.AddWithValue("@Building", If(myBuilding.Name, ""))
                Dim objReader As OleDbDataReader = objCommand.ExecuteReader(CommandBehavior.Default)
                Do While objReader.Read
                    Try
                        ' The room name is also the key. A duplicate key throws, and the error is
                        ' ignored.
                        colRooms.Add(objReader.Item(0), objReader.Item(0))
                    Catch
                    End Try
                Loop
                objReader.Close()
                objReader = Nothing
            Catch ex As Exception
                ' After a failed load, Apply is disabled.
                btnApply.Enabled = False
                MsgBox("Could not load the room list: " & ex.Message, MsgBoxStyle.Critical, Me.Text)
            End Try
        End Using
    End Sub
    Private Sub btnApply_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnApply.Click
        ' Keeps the user from clicking while updates run and DoEvents pumps messages.
        Me.Enabled = False
        Dim sSQL As String = ""
        Using objConnection As New OleDbConnection(ConnectionString)
            Try
                objConnection.Open()
            Catch ex As Exception
                Me.Enabled = True
                MsgBox("Could not open the database: " & ex.Message, MsgBoxStyle.Critical, Me.Text)
                Exit Sub
            End Try
            For Each s As String In lstRoomNames.CheckedItems
                Try
                    ' Checked rooms are kept. Removing a key that is not present throws and is
                    ' ignored.
                    colRooms.Remove(s)
                Catch ex As Exception
                End Try
            Next
            prgApply.Visible = True
            ' For example, 5 loaded rooms with 2 checked gives 3 updates and a Maximum of 3.
            prgApply.Maximum = colRooms.Count
            prgApply.Value = 0
            Dim bFailed As Boolean = False
            For Each s As String In colRooms
                Try
                    sSQL = "UPDATE Rooms SET DisableAutoSuggest = True WHERE RoomName=?"
                    Dim objUpdateCommand As New OleDbCommand(sSQL, objConnection)
                    objUpdateCommand.Parameters.AddWithValue("@RoomName", s)
                    objUpdateCommand.ExecuteNonQuery()
                Catch ex As Exception
                    ' A failed update does not stop the loop, so the other rooms are still
                    ' processed.
                    bFailed = True
                End Try
                If prgApply.Value < prgApply.Maximum Then prgApply.Value += 1
                Application.DoEvents()
            Next
            If bFailed Then MsgBox("Some rooms could not be updated.", MsgBoxStyle.Exclamation, Me.Text)
        End Using
        Me.Close()
    End Sub
End Class
