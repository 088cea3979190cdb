' Renames and deletes rooms, fixtures and tasks of one project building in an OLE DB database,
' mostly by building SQL text with single quotes doubled in each value. RenameRoom finds the rooms
' whose name is the given name or that name followed by a " - " suffix, and hands each one to
' RenameRoomDetail. RenameRoomDetail rewrites that name in the Rooms, Tasks, Fixtures and Openings
' tables and then rebuilds the pipe-separated OpeningIndex of the openings involved. DeleteRoom
' removes a room's openings, fixtures and row, plus its child rooms and tasks unless it is a
' subroom. Each method opens its own connection and no transaction is used, so a step that fails
' leaves earlier statements applied.
Imports System.Data.OleDb

Module modDB

  ''' <summary>
  ''' Renames a room together with its suffixed variants. For example, with RoomName "223" and
  ''' NewName "332", the room "223 - A" becomes "332 - A". A room named "2234" also passes the LIKE
  ''' filter but is skipped, because its first part is "2234".
  ''' </summary>
  Public Sub RenameRoom(ByVal ProjectName As String, ByVal Building As String, ByVal RoomName As String, ByVal NewName As String)

    Dim cmd As OleDbCommand
    Dim myReader As OleDbDataReader
    Dim strSQL As String = ""
    Dim strTemp() As String

    ' Each RenameRoomDetail call opens a second connection of its own, while this reader stays
    ' open on this one.
    Using myConn As New OleDbConnection(ConnectionString)

      Try
        myConn.Open()
      Catch ex As Exception
        MsgBox("Unable to open database" & vbCrLf & ex.Message, MsgBoxStyle.OkOnly Or MsgBoxStyle.Critical, "Database Error")
        Exit Sub
      End Try

      Try
        ' The trailing % makes LIKE a prefix match, so the loop below has to drop names that only
        ' begin with RoomName.
        strSQL = "SELECT RoomName FROM Rooms WHERE ProjectName='" & Replace(ProjectName, "'", "''") & "' AND Building='" & Replace(Building, "'", "''") & "' AND RoomName LIKE '" & Replace(RoomName, "'", "''") & "%'"
        cmd = New OleDbCommand(strSQL, myConn)
        myReader = cmd.ExecuteReader(CommandBehavior.Default)
        While myReader.Read()
          'make sure we only rename exact matches
          strTemp = Split(myReader.Item(0), " - ")
          ' Only the text before the first " - " is compared. When a name has several " - " parts,
          ' the new name keeps only the second part.
          If strTemp(0) = RoomName Then
            ' UBound 0 means the name had no " - " at all, so it is exactly RoomName.
            If UBound(strTemp) = 0 Then
              RenameRoomDetail(ProjectName, Building, myReader.Item("RoomName"), NewName)
            Else
              ' The old suffix is carried over. For example, "223 - B" becomes NewName & " - B".
              RenameRoomDetail(ProjectName, Building, myReader.Item("RoomName"), NewName & " - " & strTemp(1))
            End If
          ElseIf myReader.Item(0) = RoomName Then
            ' This is reached when RoomName itself contains " - " and the row matches it in full,
            ' as with "223 - A" when asked for "223 - A".
            RenameRoomDetail(ProjectName, Building, myReader.Item("RoomName"), NewName)
          End If

        End While
        myReader.Close()
        myReader = Nothing
      Catch ex As Exception
        ' A failure while reading or renaming ends the loop here with no message. Rooms renamed
        ' before the failure stay renamed.
        Exit Sub
      End Try

    End Using

  End Sub

  ''' <summary>
  ''' Renames one exact room name in every table, then rewrites the opening indexes that contain it.
  ''' The order of the steps matters: Openings.OpensTo and RoomName must already hold NewName before
  ''' the final query selects rows by NewName.
  ''' </summary>
  Public Sub RenameRoomDetail(ByVal ProjectName As String, ByVal Building As String, ByVal RoomName As String, ByVal NewName As String)

    Dim cmd As OleDbCommand
    Dim cmdUpdate As OleDbCommand
    Dim myReader As OleDbDataReader
    Dim strSQL As String = ""
    Dim strNewOpening As String
    Dim strOpening() As String
    Dim strOpening1() As String
    Dim strOpening2() As String

    ' The escaping is done once here, so the SQL below uses these values directly. Escaping them
    ' again would double the quotes. The fixtures' parameters take the values as they come.
    Dim Values() As String = {NewName, ProjectName, Building, RoomName}
    ' ProjectName and Building are escaped in place after Values is filled, so the parameterised
    ' Fixtures update still gets the raw text.
    Building = Replace(Building, "'", "''")
    ProjectName = Replace(ProjectName, "'", "''")

    Using myConn As New OleDbConnection(ConnectionString)

      Try
        myConn.Open()
      Catch ex As Exception
        MsgBox("Unable to open database" & vbCrLf & ex.Message, MsgBoxStyle.OkOnly Or MsgBoxStyle.Critical, "Database Error")
        Exit Sub
      End Try

      Try
        ' An update that matches no rows is not an error, so a room that is missing from a table
        ' is simply skipped.
        strSQL = "UPDATE Rooms SET RoomName='" & Replace(NewName, "'", "''") & "' WHERE ProjectName='" & ProjectName & "' AND Building='" & Building & "' AND RoomName='" & Replace(RoomName, "'", "''") & "'"
        cmd = New OleDbCommand(strSQL, myConn)
        cmd.ExecuteNonQuery()
      Catch ex As Exception
        MsgBox("Failed to rename Room - Rooms table" & vbCrLf & ex.Message, MsgBoxStyle.OkOnly Or MsgBoxStyle.Critical, "Database Error")
        Exit Sub
      End Try

      Try
        ' Child rooms point to their parent by name, so without this step they would lose their
        ' parent.
        strSQL = "UPDATE Rooms SET Parent='" & Replace(NewName, "'", "''") & "' WHERE ProjectName='" & ProjectName & "' AND Building='" & Building & "' AND Parent='" & Replace(RoomName, "'", "''") & "'"
        cmd = New OleDbCommand(strSQL, myConn)
        cmd.ExecuteNonQuery()
      Catch ex As Exception
        MsgBox("Failed to rename Room - Rooms parent" & vbCrLf & ex.Message, MsgBoxStyle.OkOnly Or MsgBoxStyle.Critical, "Database Error")
        Exit Sub
      End Try

      Try
        strSQL = "UPDATE Tasks SET RoomName='" & Replace(NewName, "'", "''") & "' WHERE ProjectName='" & ProjectName & "' AND Building='" & Building & "' AND RoomName='" & Replace(RoomName, "'", "''") & "'"

        cmd = New OleDbCommand(strSQL, myConn)
        cmd.ExecuteNonQuery()
      Catch ex As Exception
        MsgBox("Failed to rename Room - Tasks table" & vbCrLf & ex.Message, MsgBoxStyle.OkOnly Or MsgBoxStyle.Critical, "Database Error")
        Exit Sub
      End Try

      Try
        ' OLE DB parameters are positional and their names are ignored, so the order of Values
        ' must follow the four ? marks: new name, project, building, old name.
        cmd = New OleDbCommand("UPDATE Fixtures SET RoomName=? WHERE ProjectName=? AND Building=? AND RoomName=?", myConn)
        For Each Value As String In Values
          cmd.Parameters.AddWithValue("@Value", Value)
        Next
        cmd.ExecuteNonQuery()
      Catch ex As Exception
        MsgBox("Failed to rename Room - Fixtures table" & vbCrLf & ex.Message, MsgBoxStyle.OkOnly Or MsgBoxStyle.Critical, "Database Error")
        Exit Sub
      End Try

      Try
        strSQL = "UPDATE Openings SET OpensTo='" & Replace(NewName, "'", "''") & "' WHERE ProjectName='" & ProjectName & "' AND Building='" & Building & "' AND OpensTo='" & Replace(RoomName, "'", "''") & "'"
        cmd = New OleDbCommand(strSQL, myConn)
        cmd.ExecuteNonQuery()
      Catch ex As Exception
        MsgBox("Failed to rename Room - Openings table" & vbCrLf & ex.Message, MsgBoxStyle.OkOnly Or MsgBoxStyle.Critical, "Database Error")
        Exit Sub
      End Try

      Try
        strSQL = "UPDATE Openings SET RoomName='" & Replace(NewName, "'", "''") & "' WHERE ProjectName='" & ProjectName & "' AND Building='" & Building & "' AND RoomName='" & Replace(RoomName, "'", "''") & "'"
        cmd = New OleDbCommand(strSQL, myConn)
        cmd.ExecuteNonQuery()
      Catch ex As Exception
        MsgBox("Failed to rename Room - Openings table" & vbCrLf & ex.Message, MsgBoxStyle.OkOnly Or MsgBoxStyle.Critical, "Database Error")
        Exit Sub
      End Try

      ' The short names are the part before the first " - ", or "" when the name has no " - ". For
      ' example, "332 - A" gives "332" and "332" gives "".
      Dim ShortNewName As String = ""
      Dim strTemp() As String
      strTemp = Split(NewName, " - ")
      If UBound(strTemp) > 0 Then
        ShortNewName = strTemp(0)
      End If
      Dim ShortRoomName As String = ""
      Dim strTemp2() As String
      strTemp2 = Split(RoomName, " - ")
      If UBound(strTemp2) > 0 Then
        ShortRoomName = strTemp2(0)
      End If

      'update opening index
      Try
        'good god this will be complicated
        'change the RoomName (example South Exposure 1st Floor - 223 - A to South Exposure 332 - A)
        'make sure the opening index gets changed too
        'the rows of other rooms whose door leads into this room (OpensTo, renamed above) share the index
        strSQL = "SELECT * FROM Openings WHERE ProjectName='" & ProjectName & "' AND Building='" & Building & "' AND (RoomName LIKE '" & Replace(NewName, "'", "''") & "%' OR OpensTo=?)"
        ' Only the OpensTo comparison is a parameter. The LIKE text is inlined, so it picks up
        ' this room and any room whose name starts with NewName.
        cmd = New OleDbCommand(strSQL, myConn)
        ' The single ? receives the raw NewName, so a name with a quote needs no doubling here.
        cmd.Parameters.AddWithValue("@NewName", NewName)
        myReader = cmd.ExecuteReader(CommandBehavior.Default)


        While myReader.Read()

          'First ID
          strOpening = Split(myReader.Item("OpeningIndex"), "|")
          ' Split on "|" expects at least three parts. An index with fewer parts throws, and the
          ' outer Catch ends the method with no message.
          strNewOpening = ""
          ' Worked example with RoomName "223" and NewName "332": "223|Hall|1" gives "332|Hall|1",
          ' and "223 - A|Hall|1" falls to the Else branch and gives "332 - A|Hall|1".
          If strOpening(0) = RoomName Then
            strNewOpening = NewName & "|"
          ElseIf strOpening(0) = ShortNewName Then
            strNewOpening = ShortNewName & "|"
          Else
            'RoomName may not be an exact match underneath
            strOpening1 = Split(strOpening(0), " - ")
            ' The suffix is kept only when the first part before " - " is exactly the old name.
            If strOpening1(0) = RoomName And UBound(strOpening1) > 0 Then
              strNewOpening = NewName & " - " & strOpening1(1) & "|"
            Else
              strNewOpening = strOpening(0) & "|"
            End If
          End If

          'Second ID
          If strOpening(1) = RoomName Then
            strNewOpening = strNewOpening & NewName & "|"
          ElseIf strOpening(1) = ShortNewName Then
            strNewOpening = strNewOpening & ShortNewName & "|"
          Else

            strOpening2 = Split(strOpening(1), " - ")
            If strOpening2(0) = RoomName And UBound(strOpening2) > 0 Then
              strNewOpening = strNewOpening & NewName & " - " & strOpening2(1) & "|"
            ElseIf strOpening(1) = ShortRoomName Then
              strNewOpening = strNewOpening & ShortNewName & "|"
            Else
              strNewOpening = strNewOpening & strOpening(1) & "|"
            End If

          End If

          ' The third part of the index is always kept as it was, as is a first or second part naming neither room.
          strNewOpening = strNewOpening & strOpening(2)

          Try
            Dim strRoom As String = myReader.Item("RoomName")
            Dim strOldIndex As String = myReader.Item("OpeningIndex")
            ' The row is found by its room and its old index, so each row read is rewritten once
            ' even when several openings belong to the same room.
            strSQL = "UPDATE Openings SET OpeningIndex='" & Replace(strNewOpening, "'", "''") & "' WHERE ProjectName='" & ProjectName & "' AND Building='" & Building & "' AND RoomName='" & Replace(strRoom, "'", "''") & "' AND OpeningIndex='" & Replace(strOldIndex, "'", "''") & "'"
            cmdUpdate = New OleDbCommand(strSQL, myConn)
            cmdUpdate.ExecuteNonQuery()
          Catch ex As Exception
            MsgBox("Failed to rename Room - Opening" & vbCrLf & ex.Message, MsgBoxStyle.OkOnly Or MsgBoxStyle.Critical, "Database Error")
            Exit Sub
          End Try

        End While
        myReader.Close()
        myReader = Nothing
      Catch ex As Exception
        ' Errors in the query or the reading end the method silently. The earlier table updates
        ' stay in place.
        Exit Sub
      End Try

    End Using

  End Sub

  ''' <summary>
  ''' Deletes one fixture row matched by project, building, room and fixture name. If nothing
  ''' matches, nothing changes and no message is shown.
  ''' </summary>
  Public Sub DeleteFixture(ProjectName As String, ByVal Building As String, ByVal RoomName As String, ByVal FixtureName As String)

    Dim cmd As OleDbCommand
    Dim strSQL As String = ""

    Using myConn As New OleDbConnection(ConnectionString)

      Try
        myConn.Open()
      Catch ex As Exception
        MsgBox("Unable to open database" & vbCrLf & ex.Message, MsgBoxStyle.OkOnly Or MsgBoxStyle.Critical, "Database Error")
        Exit Sub
      End Try

      Try
        ' Every value is quote-escaped inline, since unlike DeleteRoom this method leaves its
        ' parameters unescaped on entry.
        strSQL = "DELETE FROM Fixtures WHERE ProjectName='" & Replace(ProjectName, "'", "''") & "' AND Building='" & Replace(Building, "'", "''") & "' AND RoomName='" & Replace(RoomName, "'", "''") & "' and FixtureName='" & Replace(FixtureName, "'", "''") & "'"
        cmd = New OleDbCommand(strSQL, myConn)
        cmd.ExecuteNonQuery()
      Catch ex As Exception
        MsgBox("Failed to delete Fixture" & vbCrLf & ex.Message, MsgBoxStyle.OkOnly Or MsgBoxStyle.Critical, "Database Error")
        Exit Sub
      End Try

    End Using

  End Sub


  ''' <summary>
  ''' Removes a room by exact name. Openings are removed first, found by scanning every index of the
  ''' building, then fixtures and the room row. Unless SubRoom is True, child rooms and tasks are
  ''' removed as well.
  ''' </summary>
  Public Sub DeleteRoom(ByVal ProjectName As String, ByVal Building As String, ByVal RoomName As String, ByVal SubRoom As Boolean)

    'Deletes a room
    'Deletes fixtures in that room
    'Deletes subrooms and tasks in that room if SubRoom = False

    Dim intAffected As Long

    Dim cmd As OleDbCommand
    Dim myReader As OleDbDataReader
    Dim strSQL As String = ""
    Dim colOpening As Collection
    Dim strOpening As String
    Dim strTemp() As String

    ' The log gets the raw names, because escaping happens only after this line.
    myLog.WriteLog("Deleting Room " & RoomName & " from estimate " & ProjectName)

    ' These two values are escaped once here and used unchanged in every statement below. RoomName
    ' stays raw, since it is also compared with indexes read back from the table.
    ProjectName = Replace(ProjectName, "'", "''")
    Building = Replace(Building, "'", "''")

    Using myConn As New OleDbConnection(ConnectionString)

      Try
        myConn.Open()
      Catch ex As Exception
        MsgBox("Unable to open database" & vbCrLf & ex.Message, MsgBoxStyle.OkOnly Or MsgBoxStyle.Critical, "Database Error")
        Exit Sub
      End Try

      colOpening = New Collection

      ' The indexes are collected first and the reader is closed before any delete runs. A failure
      ' here is ignored, and deletion goes on with whatever was collected.
      Try
        strSQL = "SELECT OpeningIndex FROM Openings WHERE ProjectName='" & ProjectName & "' AND Building='" & Building & "'"
        cmd = New OleDbCommand(strSQL, myConn)
        myReader = cmd.ExecuteReader(CommandBehavior.Default)
        While myReader.Read()
          strTemp = Split(myReader.Item(0), "|")
          ' The third part of the index is not checked, and suffixed names such as "223 - A" do
          ' not match "223".
          If strTemp(0) = RoomName Or strTemp(1) = RoomName Then
            colOpening.Add(myReader.Item(0))
          End If
        End While
        myReader.Close()
        myReader = Nothing
      Catch ex As Exception

      End Try

      For Each strOpening In colOpening
        Try
          ' Deleting by OpeningIndex alone removes every row that shares the index, such as the
          ' matching row held by the room on the other side.
          strSQL = "DELETE FROM Openings WHERE ProjectName='" & ProjectName & "' AND Building='" & Building & "' AND OpeningIndex='" & Replace(strOpening, "'", "''") & "'"
          cmd = New OleDbCommand(strSQL, myConn)
          cmd.ExecuteNonQuery()
        Catch ex As Exception
          MsgBox("Failed to delete Room" & vbCrLf & ex.Message, MsgBoxStyle.OkOnly Or MsgBoxStyle.Critical, "Database Error")
          Exit Sub
        End Try
      Next

      Try
        ' Fixtures go before the room row. A failure here stops the method with the room still
        ' present.
        strSQL = "DELETE FROM Fixtures WHERE ProjectName='" & ProjectName & "' AND Building='" & Building & "' AND RoomName='" & Replace(RoomName, "'", "''") & "'"
        cmd = New OleDbCommand(strSQL, myConn)
        cmd.ExecuteNonQuery()
      Catch ex As Exception
        MsgBox("Failed to delete Fixtures" & vbCrLf & ex.Message, MsgBoxStyle.OkOnly Or MsgBoxStyle.Critical, "Database Error")
        Exit Sub
      End Try

      Try
        strSQL = "DELETE FROM Rooms WHERE ProjectName='" & ProjectName & "' AND Building='" & Building & "' AND RoomName='" & Replace(RoomName, "'", "''") & "'"
        cmd = New OleDbCommand(strSQL, myConn)
        cmd.ExecuteNonQuery()
      Catch ex As Exception
        MsgBox("Failed to delete Room" & vbCrLf & ex.Message, MsgBoxStyle.OkOnly Or MsgBoxStyle.Critical, "Database Error")
        Exit Sub
      End Try

      ' A subroom's own children and tasks are kept.
      If SubRoom Then Exit Sub

      Try
        ' Only direct children are removed. Rows that name those children as their Parent are not
        ' touched here.
        strSQL = "DELETE FROM Rooms WHERE ProjectName='" & ProjectName & "' AND Building='" & Building & "' AND Parent='" & Replace(RoomName, "'", "''") & "'"
        cmd = New OleDbCommand(strSQL, myConn)
        cmd.ExecuteNonQuery()
      Catch ex As Exception
        MsgBox("Failed to delete Room" & vbCrLf & ex.Message, MsgBoxStyle.OkOnly Or MsgBoxStyle.Critical, "Database Error")
        Exit Sub
      End Try

      intAffected = 0
      Try
        ' ExecuteNonQuery returns the number of deleted rows, which is logged. When no task
        ' matches, 0 is logged.
        strSQL = "DELETE FROM Tasks WHERE ProjectName='" & ProjectName & "' AND Building='" & Building & "' AND RoomName='" & Replace(RoomName, "'", "''") & "'"
        cmd = New OleDbCommand(strSQL, myConn)
        intAffected = cmd.ExecuteNonQuery()
        myLog.WriteLog(intAffected & " Tasks deleted from " & RoomName)
      Catch ex As Exception
        MsgBox("Failed to delete Room" & vbCrLf & ex.Message, MsgBoxStyle.OkOnly Or MsgBoxStyle.Critical, "Database Error")
        Exit Sub
      End Try

    End Using

  End Sub

  ''' <summary>
  ''' Deletes a single task from a room, matched by its numeric TaskID.
  ''' </summary>
  Public Sub DeleteTask(ByVal ProjectName As String, ByVal Building As String, ByVal RoomName As String, ByVal TaskID As Integer)

    Dim cmd As OleDbCommand
    Dim strSQL As String = ""

    Using myConn As New OleDbConnection(ConnectionString)

      Try
        myConn.Open()
      Catch ex As Exception
        MsgBox("Unable to open database" & vbCrLf & ex.Message, MsgBoxStyle.OkOnly Or MsgBoxStyle.Critical, "Database Error")
        Exit Sub
      End Try

      Try
        ' TaskID is an Integer, so it is appended without quotes and needs no escaping.
        strSQL = "DELETE FROM Tasks WHERE ProjectName='" & Replace(ProjectName, "'", "''") & "' AND Building='" & Replace(Building, "'", "''") & "' AND RoomName='" & Replace(RoomName, "'", "''") & "' AND TaskID=" & TaskID
        cmd = New OleDbCommand(strSQL, myConn)
        cmd.ExecuteNonQuery()
      Catch ex As Exception
        MsgBox("Failed to delete Task from Room: " & RoomName & vbCrLf & ex.Message, MsgBoxStyle.OkOnly Or MsgBoxStyle.Critical, "Database Error")
        Exit Sub
      End Try

    End Using

  End Sub

End Module
