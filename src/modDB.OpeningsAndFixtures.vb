' Data-access routines for an OLE DB database that update task rows, save a room's openings and
' fixtures, and delete openings, fixtures, child room rows or a whole table. Each routine opens
' its own connection inside a Using block, so the connection is disposed on every exit path,
' including the early Exit Sub or Exit Function after a failed open. Rows are matched on project
' name, building and room name, and text values pass through SqlText before binding. Parameters
' use positional ? markers, so the order of the AddWithValue calls must follow the marker order in
' each statement; the @ names play no part in matching. Failures are shown in a message box or
' swallowed rather than thrown, so callers only learn of them through the return values of
' HighestRoomIndex and DeleteAll.
Imports System.Data.OleDb
Partial Module modDB
	''' <summary>
	''' Turns Nothing into an empty string and returns any other string unchanged, so text columns
	''' and WHERE criteria receive "" instead of Nothing.
	''' </summary>
	Private Function SqlText(ByVal Value As String) As String
		Return If(Value, "")
	End Function
	''' <summary>
	''' Always rewrites Definition, but changes Quantifier and the two user cost columns only when a
	''' value is supplied; otherwise the stored values stay as they are.
	''' </summary>
	Public Sub UpdateTask(ByVal ProjectName As String, ByVal Building As String, ByVal RoomName As String, ByVal TaskID As Integer, ByVal Definition As String, ByVal Quantifier As String, ByVal UserMaterialCostPer As Single, ByVal UserLaborCostPer As Single)
		Dim C As OleDbCommand
		Dim sSQL As String = ""

		Using DBX As New OleDbConnection(ConnectionString)
			Try
				DBX.Open()
			Catch ex As Exception
				MsgBox("Unable to open database" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Database Error")
				Exit Sub
			End Try

			Try
				sSQL = "UPDATE Tasks SET Definition=?"
				' The same three conditions appear again when parameters are added, and the two
				' sets must agree or the marker count will not match the parameter count. An empty
				' Quantifier, or a cost of zero or less, leaves that column out.
				If Quantifier.Length > 0 Then sSQL = sSQL & ", Quantifier=?"
				If UserMaterialCostPer > 0 Then sSQL = sSQL & ", UserMaterialCostPer=?"
				If UserLaborCostPer > 0 Then sSQL = sSQL & ", UserLaborCostPer=? "
				' Example: Quantifier "", material cost 0 and labor cost 12.5 give "UPDATE Tasks
				' SET Definition=?, UserLaborCostPer=?  WHERE ..." with six parameters:
				' Definition, 12.5, then the four key values.
				sSQL = sSQL & " WHERE ProjectName=? AND Building=? AND RoomName=? AND TaskID=?"

				C = New OleDbCommand(sSQL, DBX)
				' The values are added in the same order as the SET list, then the WHERE keys,
				' because OLE DB binds by position.
				C.Parameters.AddWithValue("@Definition", SqlText(Definition))
				If Quantifier.Length > 0 Then C.Parameters.AddWithValue("@Quantifier", Quantifier)
				If UserMaterialCostPer > 0 Then C.Parameters.AddWithValue("@UserMaterialCostPer", UserMaterialCostPer)
				If UserLaborCostPer > 0 Then C.Parameters.AddWithValue("@UserLaborCostPer", UserLaborCostPer)
				C.Parameters.AddWithValue("@ProjectName", SqlText(ProjectName))
				C.Parameters.AddWithValue("@Building", SqlText(Building))
				C.Parameters.AddWithValue("@RoomName", SqlText(RoomName))
				C.Parameters.AddWithValue("@TaskID", TaskID)
				C.ExecuteNonQuery()
			Catch exc As Exception
				MsgBox("Failed to Update Task " & TaskID & " for Room: " & RoomName & vbCrLf & exc.Message, MsgBoxStyle.Critical, "Database Error")
			End Try

		End Using
	End Sub
	''' <summary>
	''' Sets both the base cost columns and the user cost columns to the same two values, so any
	''' earlier user values are replaced. The third and fourth parameters reuse MaterialCostPer and
	''' LaborCostPer to fill the user columns.
	''' </summary>
	Public Sub UpdateTaskCosts(ByVal ProjectName As String, ByVal Building As String, ByVal RoomName As String, ByVal TaskID As Integer, ByVal MaterialCostPer As Single, ByVal LaborCostPer As Single)
		Dim C As OleDbCommand
		Dim sSQL As String = ""

		Using DBX As New OleDbConnection(ConnectionString)
			Try
				DBX.Open()
			Catch ex As Exception
				MsgBox("Unable to open database" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Database Error")
				Exit Sub
			End Try

			Try
				sSQL = "UPDATE Tasks SET MaterialCostPer=?,LaborCostPer=?,UserMaterialCostPer=?,UserLaborCostPer=?"
				sSQL = sSQL & " WHERE ProjectName=? AND Building=? AND RoomName=? AND TaskID=?"

				C = New OleDbCommand(sSQL, DBX)
				C.Parameters.AddWithValue("@MaterialCostPer", MaterialCostPer)
				C.Parameters.AddWithValue("@LaborCostPer", LaborCostPer)
				C.Parameters.AddWithValue("@UserMaterialCostPer", MaterialCostPer)
				C.Parameters.AddWithValue("@UserLaborCostPer", LaborCostPer)
				C.Parameters.AddWithValue("@ProjectName", SqlText(ProjectName))
				C.Parameters.AddWithValue("@Building", SqlText(Building))
				C.Parameters.AddWithValue("@RoomName", SqlText(RoomName))
				C.Parameters.AddWithValue("@TaskID", TaskID)
				C.ExecuteNonQuery()
			Catch exc As Exception
				MsgBox("Failed to Update Task " & TaskID & " for Room: " & RoomName & vbCrLf & exc.Message, MsgBoxStyle.Critical, "Database Error")
			End Try

		End Using
	End Sub
	''' <summary>
	''' Returns the largest Sequence among Rooms rows for the project and building. It returns 0
	''' when there are no matching rooms, when the query fails, or when the database cannot be
	''' opened.
	''' </summary>
	Public Function HighestRoomIndex(ByVal ProjectName As String, ByVal Building As String) As Integer
		Dim C As OleDbCommand
		Dim sSQL As String = ""

		Using DBX As New OleDbConnection(ConnectionString)
			Try
				DBX.Open()
			Catch ex As Exception
				MsgBox("Unable to open database" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Database Error")
				Exit Function
			End Try

			Try
				sSQL = "SELECT TOP 1 Sequence FROM Rooms WHERE ProjectName=? AND Building=? ORDER BY Sequence DESC"

				C = New OleDbCommand(sSQL, DBX)
				C.Parameters.AddWithValue("@ProjectName", SqlText(ProjectName))
				C.Parameters.AddWithValue("@Building", SqlText(Building))

				Dim rs As OleDbDataReader
				rs = C.ExecuteReader(CommandBehavior.Default)

				' With no matching row, Read returns False and rs.Item(0) throws. The empty Catch
				' then leaves the function result at its default of 0.
				rs.Read()
				HighestRoomIndex = CInt(rs.Item(0))

				rs.Close() : rs = Nothing
			Catch
				'no rooms?
			End Try
		End Using
	End Function
	''' <summary>
	''' Updates the opening if a row with this key already exists in the room, and inserts it
	''' otherwise. A blank OpeningIndex is first replaced by a generated one.
	''' </summary>
	Public Sub SaveOpening(ByVal ProjectName As String, ByVal Building As String, ByVal RoomName As String, ByVal OpeningIndex As String, ByVal Width As String, ByVal Height As String, ByVal Type As Integer, ByVal OpensTo As String, ByVal Category As String)
		Dim C As OleDbCommand
		Dim sSQL As String = ""

		Using DBX As New OleDbConnection(ConnectionString)
			Try
				DBX.Open()
			Catch ex As Exception
				MsgBox("Unable to open database" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Database Error")
				Exit Sub
			End Try

			' The generated index is made from the room name, the OpensTo value and one more than
			' the room's current opening count. If the count query fails, the blank index is saved
			' as it stands.
			If Trim(OpeningIndex).Length = 0 Then 'Make a unique ID
				Try
					sSQL = "SELECT Count(*) FROM Openings WHERE ProjectName=? AND Building=? AND RoomName=?"
					C = New OleDbCommand(sSQL, DBX)
					C.Parameters.AddWithValue("@ProjectName", SqlText(ProjectName))
					C.Parameters.AddWithValue("@Building", SqlText(Building))
					C.Parameters.AddWithValue("@RoomName", SqlText(RoomName))

					Dim rs As OleDbDataReader
					rs = C.ExecuteReader(CommandBehavior.Default)
					rs.Read()
					' Example: room "Kitchen", OpensTo "Hall" and two existing openings give
					' "Kitchen|Hall|3". The number comes from a count, not the highest number
					' already used.
					OpeningIndex = RoomName & "|" & OpensTo & "|" & (CInt(rs.Item(0)) + 1)
					rs.Close() : rs = Nothing
				Catch : End Try
			End If

			Try
				' Looks up the key only to decide between UPDATE and INSERT; the value it reads is
				' never used.
				sSQL = "SELECT OpeningIndex FROM Openings WHERE ProjectName=? AND Building=? AND RoomName=? AND OpeningIndex=?"
				C = New OleDbCommand(sSQL, DBX)
				C.Parameters.AddWithValue("@ProjectName", SqlText(ProjectName))
				C.Parameters.AddWithValue("@Building", SqlText(Building))
				C.Parameters.AddWithValue("@RoomName", SqlText(RoomName))
				C.Parameters.AddWithValue("@OpeningIndex", SqlText(OpeningIndex))

				Dim rs As OleDbDataReader
				rs = C.ExecuteReader(CommandBehavior.Default)

				If rs.HasRows Then
					Try
						' The SET values come before the four WHERE keys, and the parameters are
						' added in that same order.
						sSQL = "UPDATE Openings SET Width=?,Height=?,Type=?,OpensTo=?,Category=? WHERE ProjectName=? AND Building=? AND RoomName=? AND OpeningIndex=?"

						C = New OleDbCommand(sSQL, DBX)
						C.Parameters.AddWithValue("@Width", SqlText(Width))
						C.Parameters.AddWithValue("@Height", SqlText(Height))
						C.Parameters.AddWithValue("@Type", Type)
						C.Parameters.AddWithValue("@OpensTo", SqlText(OpensTo))
						C.Parameters.AddWithValue("@Category", SqlText(Category))
						C.Parameters.AddWithValue("@ProjectName", SqlText(ProjectName))
						C.Parameters.AddWithValue("@Building", SqlText(Building))
						C.Parameters.AddWithValue("@RoomName", SqlText(RoomName))
						C.Parameters.AddWithValue("@OpeningIndex", SqlText(OpeningIndex))
						C.ExecuteNonQuery()
					Catch ex As Exception
						MsgBox("Failed to Update Opening" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Database Error")
						Exit Sub
					End Try
				Else
					Try
						' The parameter order matches the column list, which differs from the
						' order used by the UPDATE above.
						sSQL = "INSERT INTO Openings (ProjectName,Building,RoomName,OpeningIndex,Width,Height,Type,OpensTo,Category) VALUES (?,?,?,?,?,?,?,?,?)"
						C = New OleDbCommand(sSQL, DBX)
						C.Parameters.AddWithValue("@ProjectName", SqlText(ProjectName))
						C.Parameters.AddWithValue("@Building", SqlText(Building))
						C.Parameters.AddWithValue("@RoomName", SqlText(RoomName))
						C.Parameters.AddWithValue("@OpeningIndex", SqlText(OpeningIndex))
						C.Parameters.AddWithValue("@Width", SqlText(Width))
						C.Parameters.AddWithValue("@Height", SqlText(Height))
						C.Parameters.AddWithValue("@Type", Type)
						C.Parameters.AddWithValue("@OpensTo", SqlText(OpensTo))
						C.Parameters.AddWithValue("@Category", SqlText(Category))
						C.ExecuteNonQuery()
					Catch ex As Exception
						MsgBox("Failed to Add Opening" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Database Error")
						Exit Sub
					End Try
				End If

				rs.Close() : rs = Nothing
			Catch ex As Exception
				MsgBox("Error in SaveOpening" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Database Error")
			End Try

		End Using

	End Sub
	''' <summary>
	''' Always inserts a new fixture row and never updates one. Sequence is one more than the room's
	''' highest existing Sequence.
	''' </summary>
	Public Sub SaveFixture(ByVal ProjectName As String, ByVal Building As String, ByVal RoomName As String, ByVal FixtureName As String, ByVal Length As String, ByVal Depth As String, ByVal Height As String, ByVal Walls As Integer)
		Dim C As OleDbCommand
		Dim sSQL As String = ""
		' Used as the Sequence of the first fixture when the room has none, because the lookup
		' below then throws before Seq is reassigned.
		Dim Seq As Integer = 1

		Using DBX As New OleDbConnection(ConnectionString)
			Try
				DBX.Open()
			Catch ex As Exception
				MsgBox("Unable to open database" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Database Error")
				Exit Sub
			End Try

			Try
				sSQL = "SELECT TOP 1 Sequence FROM Fixtures WHERE ProjectName=? AND Building=? AND RoomName=? ORDER BY Sequence DESC"
				C = New OleDbCommand(sSQL, DBX)
				C.Parameters.AddWithValue("@ProjectName", SqlText(ProjectName))
				C.Parameters.AddWithValue("@Building", SqlText(Building))
				C.Parameters.AddWithValue("@RoomName", SqlText(RoomName))

				Dim rs As OleDbDataReader
				rs = C.ExecuteReader(CommandBehavior.Default)

				rs.Read()
				' Example: if the room's highest fixture Sequence is 4, the new fixture gets 5.
				' With no fixtures, Read returns False, Item throws, and Seq stays 1.
				Seq = CInt(rs.Item(0)) + 1
				rs.Close() : rs = Nothing
			Catch ex As Exception
				'no existing fixtures...
			End Try

			Try
				sSQL = "INSERT INTO Fixtures (ProjectName,Building,RoomName,FixtureName,Sequence,Length,Depth,Height,Walls) VALUES " _
				& "(?,?,?,?,?,?,?,?,?)"
				C = New OleDbCommand(sSQL, DBX)
				C.Parameters.AddWithValue("@ProjectName", SqlText(ProjectName))
				C.Parameters.AddWithValue("@Building", SqlText(Building))
				C.Parameters.AddWithValue("@RoomName", SqlText(RoomName))
				C.Parameters.AddWithValue("@FixtureName", SqlText(FixtureName))
				C.Parameters.AddWithValue("@Sequence", Seq)
				C.Parameters.AddWithValue("@Length", SqlText(Length))
				C.Parameters.AddWithValue("@Depth", SqlText(Depth))
				C.Parameters.AddWithValue("@Height", SqlText(Height))
				C.Parameters.AddWithValue("@Walls", Walls)
				C.ExecuteNonQuery()
			Catch ex As Exception
				MsgBox("Failed to Add Fixture" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Database Error")
				Exit Sub
			End Try

		End Using

	End Sub
	''' <summary>
	''' Removes every opening in the given room in a single statement; a room with no openings is
	''' not an error.
	''' </summary>
	Public Sub DeleteOpenings(ByVal ProjectName As String, ByVal Building As String, ByVal RoomName As String)
		Dim C As OleDbCommand
		Dim sSQL As String = ""

		Using DBX As New OleDbConnection(ConnectionString)
			Try
				DBX.Open()
			Catch ex As Exception
				MsgBox("Unable to open database" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Database Error")
				Exit Sub
			End Try

			Try
				sSQL = "DELETE FROM Openings WHERE ProjectName=? AND Building=? AND RoomName=?"
				C = New OleDbCommand(sSQL, DBX)
				C.Parameters.AddWithValue("@ProjectName", SqlText(ProjectName))
				C.Parameters.AddWithValue("@Building", SqlText(Building))
				C.Parameters.AddWithValue("@RoomName", SqlText(RoomName))
				C.ExecuteNonQuery()
			Catch ex As Exception
				MsgBox("Error in DeleteOpenings" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Database Error")
			End Try


		End Using
	End Sub
	''' <summary>
	''' Offsets are stored as Rooms rows whose Parent column holds the room name. This deletes all
	''' of them but leaves the parent room row itself.
	''' </summary>
	Public Sub DeleteOffsets(ByVal ProjectName As String, ByVal Building As String, ByVal RoomName As String)
		Dim C As OleDbCommand
		Dim sSQL As String = ""

		Using DBX As New OleDbConnection(ConnectionString)
			Try
				DBX.Open()
			Catch ex As Exception
				MsgBox("Unable to open database" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Database Error")
				Exit Sub
			End Try

			Try
				sSQL = "DELETE FROM Rooms WHERE ProjectName=? AND Building=? AND Parent=?"
				C = New OleDbCommand(sSQL, DBX)
				C.Parameters.AddWithValue("@ProjectName", SqlText(ProjectName))
				C.Parameters.AddWithValue("@Building", SqlText(Building))
				C.Parameters.AddWithValue("@Parent", SqlText(RoomName))
				C.ExecuteNonQuery()
			Catch ex As Exception
				MsgBox("Error in DeleteOffsets" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Database Error")
			End Try

		End Using
	End Sub
	''' <summary>
	''' Removes every fixture row in the room, so the next SaveFixture for that room starts again at
	''' Sequence 1.
	''' </summary>
	Public Sub DeleteFixtures(ByVal ProjectName As String, ByVal Building As String, ByVal RoomName As String)
		Dim C As OleDbCommand
		Dim sSQL As String = ""

		Using DBX As New OleDbConnection(ConnectionString)
			Try
				DBX.Open()
			Catch ex As Exception
				MsgBox("Unable to open database" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Database Error")
				Exit Sub
			End Try

			Try
				sSQL = "DELETE FROM Fixtures WHERE ProjectName=? AND Building=? AND RoomName=?"
				C = New OleDbCommand(sSQL, DBX)
				C.Parameters.AddWithValue("@ProjectName", SqlText(ProjectName))
				C.Parameters.AddWithValue("@Building", SqlText(Building))
				C.Parameters.AddWithValue("@RoomName", SqlText(RoomName))
				C.ExecuteNonQuery()
			Catch ex As Exception
				MsgBox("Error in DeleteFixtures" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Database Error")
			End Try

		End Using
	End Sub
	''' <summary>
	''' Empties the named table and reports how many rows were removed. It shows no message box:
	''' both an open failure and a failed delete return "".
	''' </summary>
	Public Function DeleteAll(ByVal Table As String) As String
		Dim C As OleDbCommand
		Dim sSQL As String = ""

		DeleteAll = ""

		Using DBX As New OleDbConnection(ConnectionString)
			Try
				DBX.Open()
			Catch ex As Exception
				Exit Function
			End Try

			Try
				' The table name is joined into the SQL text because an OLE DB parameter can only
				' hold a value, not an identifier.
				sSQL = "DELETE FROM " & Table

				C = New OleDbCommand(sSQL, DBX)
				Dim RowsAffected As Long = C.ExecuteNonQuery()
				' ExecuteNonQuery returns the affected row count, giving for example "12 existing
				' rows deleted".
				DeleteAll = RowsAffected & " existing rows deleted"
			Catch ex As Exception
				Exit Function
			End Try
		End Using
	End Function
	''' <summary>
	''' Runs the same statement as DeleteOffsets, removing every Rooms row whose Parent equals
	''' ParentRoom within the project and building.
	''' </summary>
	Public Sub DeleteAllOffsets(ByVal ProjectName As String, ByVal Building As String, ByVal ParentRoom As String)
		Dim C As OleDbCommand
		Dim sSQL As String = ""

		Using DBX As New OleDbConnection(ConnectionString)
			Try
				DBX.Open()
			Catch ex As Exception
				MsgBox("Unable to open database" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Database Error")
				Exit Sub
			End Try

			Try
				sSQL = "DELETE FROM Rooms WHERE ProjectName=? AND Building=? AND Parent=?"
				C = New OleDbCommand(sSQL, DBX)
				C.Parameters.AddWithValue("@ProjectName", SqlText(ProjectName))
				C.Parameters.AddWithValue("@Building", SqlText(Building))
				C.Parameters.AddWithValue("@Parent", SqlText(ParentRoom))
				C.ExecuteNonQuery()
			Catch ex As Exception
				MsgBox("Error in DeleteAllOffsets" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Database Error")
			End Try

		End Using
	End Sub
	''' <summary>
	''' Runs the same statement as DeleteFixtures and differs only in its parameter name and error
	''' message text.
	''' </summary>
	Public Sub DeleteAllFixtures(ByVal ProjectName As String, ByVal Building As String, ByVal Room As String)
		Dim C As OleDbCommand
		Dim sSQL As String = ""

		Using DBX As New OleDbConnection(ConnectionString)
			Try
				DBX.Open()
			Catch ex As Exception
				MsgBox("Unable to open database" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Database Error")
				Exit Sub
			End Try

			Try
				sSQL = "DELETE FROM Fixtures WHERE ProjectName=? AND Building=? AND RoomName=?"
				C = New OleDbCommand(sSQL, DBX)
				C.Parameters.AddWithValue("@ProjectName", SqlText(ProjectName))
				C.Parameters.AddWithValue("@Building", SqlText(Building))
				C.Parameters.AddWithValue("@RoomName", SqlText(Room))
				C.ExecuteNonQuery()
			Catch ex As Exception
				MsgBox("Error in DeleteAllFixtures" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Database Error")
			End Try

		End Using
	End Sub
End Module
