' Keeps rooms and projects in step between the in-memory objects and the OleDb database, using SQL
' built from strings with single quotes doubled, plus a few statements with parameters. InsertRoom
' adds or updates one Rooms row. CopyRoom calls it to create the new room's row, reloads myProject
' to get the new room's object, fills that object from a source room found in colProjects, and
' saves it. RenameProject renames a project table by table, rewrites matching Depreciation rows
' and renames the project folder. MoveRoom and UpdateRoomSequence change the Building or Sequence
' column. Each method opens its own connection, and a failed step never undoes the steps before
' it.
Option Strict Off
Option Explicit On

Imports System.Data.OleDb

Partial Module modDB


    ''' <summary>
    ''' Adds or updates the Rooms row keyed by ProjectName, Building and RoomName. The key and
    ''' Sequence come from the parameters and every other column comes from R; R's own Name is never
    ''' read here.
    ''' </summary>
    Public Sub InsertRoom(ByVal ProjectName As String, ByVal Building As String, ByVal Sequence As Long, ByVal RoomName As String, ByVal R As clsRoom)
        Dim sSQL As String = ""
        Dim Command As OleDbCommand
        Dim dr As OleDbDataReader

        ' The three key values are escaped once here because they go into both the SELECT and the
        ' later statement, while R's text fields are escaped where they are used. For example,
        ' "Bob's Den" becomes "Bob''s Den".
        ProjectName = Replace(ProjectName, "'", "''")
        Building = Replace(Building, "'", "''")
        RoomName = Replace(RoomName, "'", "''")
        ' This sets Parent on the caller's object itself, so R keeps the empty string afterwards,
        ' and a room with no parent is stored as ''.
        If R.Parent Is Nothing Then R.Parent = ""

        Using OleDbConnection1 As New OleDbConnection(ConnectionString)

            Try
                OleDbConnection1.Open()
            Catch ex As Exception
                ' If the database can't be opened, the user is told and nothing is written.
                MsgBox("Unable to open database" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Database Error")
                Exit Sub
            End Try

            Try
                ' The existence check needs all three key values to match, so a room with the same
                ' name in another building or project leads to an insert.
                sSQL = "SELECT RoomName FROM Rooms WHERE ProjectName='" & ProjectName & "' AND Building='" & Building & "' AND RoomName='" & RoomName & "'"
                Command = New OleDbCommand(sSQL, OleDbConnection1)
                dr = Command.ExecuteReader(CommandBehavior.Default)
                ' Any matching row means update; no rows means insert, so calling this twice with
                ' the same key never adds a second row.
                If dr.HasRows = True Then
                    Try
                        sSQL = "UPDATE Rooms SET " & "Sequence=" & Sequence & ","
                        ' Dimensions are written as quoted text, in whatever string form R holds
                        ' them, after quotes are doubled. CeilingType goes in unquoted, so it must
                        ' convert to a number.
                        sSQL = sSQL & "eLength='" & Replace(R.eLength, "'", "''") & "'," & "eWidth='" & Replace(R.eWidth, "'", "''") & "'," & "eHeight='" & Replace(R.eHeight, "'", "''") & "'," & "CeilingType=" & CStr(R.CeilingType) & ","
                        sSQL = sSQL & "eHeightTallWall='" & Replace(R.eHeightTallWall, "'", "''") & "'," & "eHeightToPeak='" & Replace(R.eHeightToPeak, "'", "''") & "'," & "eShortWallToPeak='" & Replace(R.eShortWallToPeak, "'", "''") & "',"
                        sSQL = sSQL & "ExteriorWalls='" & Replace(R.ExteriorWalls, "'", "''") & "',"
                        ' The Boolean is stored as 1 or 0 rather than as True or False.
                        sSQL = sSQL & "ShowMeasurements=" & IIf(R.ShowMeasurementsInReport = True, 1, 0) & ","
                        sSQL = sSQL & "Parent='" & Replace(R.Parent, "'", "''") & "' "
                        ' The WHERE clause repeats the SELECT's key, so the update touches exactly
                        ' the rows that the check found.
                        sSQL = sSQL & "WHERE ProjectName='" & ProjectName & "' AND Building='" & Building & "' AND RoomName='" & RoomName & "'"
                        Command = New OleDbCommand(sSQL, OleDbConnection1)
                        Command.ExecuteNonQuery()
                    Catch ex As Exception
                        MsgBox("Failed to update Room" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Database Error")
                        Exit Sub
                    End Try
                Else
                    Try
                        ' The VALUES list below must follow this column order. Here Parent comes
                        ' before ExteriorWalls, which is the reverse of the UPDATE.
                        sSQL = "INSERT INTO Rooms (ProjectName,Building,Sequence,RoomName,eLength,eWidth,eHeight,CeilingType,eHeightTallWall,eHeightToPeak,eShortWallToPeak,Parent,ExteriorWalls,ShowMeasurements)"
                        sSQL = sSQL & " VALUES ('" & ProjectName & "','" & Building & "'," & CStr(Sequence) & ",'" & RoomName & "'," & "'" & Replace(R.eLength, "'", "''") & "','" & Replace(R.eWidth, "'", "''") & "','" & Replace(R.eHeight, "'", "''") & "'," & R.CeilingType & ",'" & Replace(R.eHeightTallWall, "'", "''") & "','" & Replace(R.eHeightToPeak, "'", "''") & "','" & Replace(R.eShortWallToPeak, "'", "''") & "','" & Replace(R.Parent, "'", "''") & "','" & Replace(R.ExteriorWalls, "'", "''") & "'," & IIf(R.ShowMeasurementsInReport = True, 1, 0) & ")"
                        Command = New OleDbCommand(sSQL, OleDbConnection1)
                        Command.ExecuteNonQuery()
                    Catch ex As Exception
                        MsgBox("Failed to Add new Room" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Database Error")
                        Exit Sub
                    End Try
                End If
            Catch ex As Exception
                ' This outer handler catches failures of the existence SELECT itself.
                MsgBox("Failed to INSERTRoom" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Database Error")
                Exit Sub
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Renames a project in Projects, Buildings, Rooms, Openings, Tasks and Fixtures, in that
    ''' order, then in Depreciation and on disk. If any of the first six updates fails, the method
    ''' stops: tables already done keep the new name and the folder is not renamed.
    ''' </summary>
    Public Sub RenameProject(ByVal OldName As String, ByVal NewName As String)
        Dim sSQL As String
        Dim Command As OleDbCommand
        Dim dr As OleDbDataReader

        sSQL = ""

        ' Only NewName is escaped up front. OldName is escaped at each use because the raw value
        ' is still needed for the Depreciation match below. The fixtures' parameters and the
        ' folder take the names as they come.
        Dim Values() As String = {NewName, OldName}
        ' Values keeps the raw names in the order NewName, OldName; Values(0) is still unescaped
        ' after this line.
        NewName = Replace(NewName, "'", "''")

        Using OleDbConnection1 As New OleDbConnection(ConnectionString)

            'open database
            Try
                OleDbConnection1.Open()
            Catch ex As Exception
                MsgBox("Unable to open database" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Database Error")
                Exit Sub
            End Try

            'project
            Try
                sSQL = "UPDATE Projects SET ProjectName='" & NewName & "' " & "WHERE ProjectName='" & Replace(OldName, "'", "''") & "'"
                Command = New OleDbCommand(sSQL, OleDbConnection1)
                Command.ExecuteNonQuery()
            Catch ex As Exception
                MsgBox("Failed to rename estimate - Projects table" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Database Error")
                Exit Sub
            End Try

            'buildings
            Try
                sSQL = "UPDATE Buildings SET ProjectName='" & NewName & "' " & "WHERE ProjectName='" & Replace(OldName, "'", "''") & "'"
                Command = New OleDbCommand(sSQL, OleDbConnection1)
                Command.ExecuteNonQuery()
            Catch ex As Exception
                MsgBox("Failed to rename project - Buildings table" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Database Error")
                Exit Sub
            End Try

            'room
            Try
                sSQL = "UPDATE Rooms SET ProjectName='" & NewName & "' " & "WHERE ProjectName='" & Replace(OldName, "'", "''") & "'"
                Command = New OleDbCommand(sSQL, OleDbConnection1)
                Command.ExecuteNonQuery()
            Catch ex As Exception
                MsgBox("Failed to rename project - Rooms table" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Database Error")
                Exit Sub
            End Try

            'openings
            Try
                sSQL = "UPDATE Openings SET ProjectName='" & NewName & "' " & "WHERE ProjectName='" & Replace(OldName, "'", "''") & "'"
                Command = New OleDbCommand(sSQL, OleDbConnection1)
                Command.ExecuteNonQuery()
            Catch ex As Exception
                MsgBox("Failed to rename project - Openings table" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Database Error")
                Exit Sub
            End Try

            'tasks
            Try
                sSQL = "UPDATE Tasks SET ProjectName='" & NewName & "' " & "WHERE ProjectName='" & Replace(OldName, "'", "''") & "'"
                Command = New OleDbCommand(sSQL, OleDbConnection1)
                Command.ExecuteNonQuery()
            Catch ex As Exception
                MsgBox("Failed to rename estimate - Tasks table" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Database Error")
                Exit Sub
            End Try

            'fixtures
            Try
                ' OleDb binds "?" placeholders by position and ignores the "@Value" names, so the
                ' SET value must be added first and the WHERE value second.
                Command = New OleDbCommand("UPDATE Fixtures SET ProjectName=? WHERE ProjectName=?", OleDbConnection1)
                For Each Value As String In Values
                    Command.Parameters.AddWithValue("@Value", Value)
                Next
                Command.ExecuteNonQuery()
            Catch ex As Exception
                MsgBox("Failed to rename estimate - Fixtures table" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Database Error")
                Exit Sub
            End Try

            'depreciation
            Try
                ' Depreciation rows are matched in code, not in SQL. Column 1 must equal the old
                ' name once trimmed, or start with OldName & "|". With OldName "Smith",
                ' "Smith|Roof" matches but "Smithson|Roof" does not.
                sSQL = "SELECT * FROM Depreciation"
                Command = New OleDbCommand(sSQL, OleDbConnection1)
                dr = Command.ExecuteReader(CommandBehavior.Default)
                Do While dr.Read = True
                    If Trim(dr.Item(1)) = Trim(OldName) Or dr.Item(1).ToString.StartsWith(OldName & "|") Then
                        ' The changes go through a second connection, opened once for each
                        ' matching row, while the reader keeps reading on the first connection.
                        Using OleDbConnection2 As New OleDbConnection(ConnectionString)
                            Try
                                OleDbConnection2.Open()
                            Catch ex As Exception
                                ' Leaving here skips the remaining rows and the folder rename, and
                                ' shows no message.
                                Exit Sub
                            End Try
                            Try
                                ' The row is replaced by a delete and an insert. The delete
                                ' matches the whole Data text, so every row with that exact Data
                                ' value goes, and a failed delete is ignored.
                                sSQL = "DELETE FROM Depreciation WHERE Data='" & Replace(dr.Item(1).ToString, "'", "''") & "'"
                                Command = New OleDbCommand(sSQL, OleDbConnection2)
                                Command.ExecuteNonQuery()
                            Catch
                            End Try
                            Try
                                ' The new row keeps columns 0 and 2, and every occurrence of the
                                ' escaped old name in Data is replaced by NewName. With "Smith"
                                ' renamed to "Jones", "Smith|Smith Barn" becomes "Jones|Jones
                                ' Barn". The INSERT has no column list, so its values follow the
                                ' table's column order, and column 2 goes in unquoted.
                                sSQL = "INSERT INTO Depreciation VALUES ('" & Replace(dr.Item(0).ToString, "'", "''") & "','" & Replace(Replace(dr.Item(1).ToString, "'", "''"), Replace(OldName, "'", "''"), NewName) & "'," & dr.Item(2) & ")"
                                Command = New OleDbCommand(sSQL, OleDbConnection2)
                                Command.ExecuteNonQuery()
                            Catch ex As Exception
                                MsgBox("Failed to rename estimate - Depreciation table" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Database Error")
                            End Try
                        End Using
                    End If
                Loop
                ' The reader is closed only after the loop ends; an exception inside the loop
                ' jumps to the silent handler without reaching this line.
                dr.Close()
                dr = Nothing
            Catch ex As Exception
            End Try

            'rename folder
            RenameFolder(myPath & "\E_" & OldName, myPath & "\E_" & Values(0))

        End Using
    End Sub

    ''' <summary>
    ''' Builds room RoomName from a source room found by name in colProjects. Openings, tasks,
    ''' fixtures and dimensions are copied only when their flags are set, but the source room's
    ''' offsets are always copied. The new room is found through myProject, not through ProjectName,
    ''' so myProject must be the target project.
    ''' </summary>
    Public Sub CopyRoom(ByVal SourceProjectName As String, ByVal SourceBuildingName As String, ByVal SourceRoomName As String, ByVal ProjectName As String, ByVal Building As String, ByVal Sequence As Long, ByVal RoomName As String, ByVal IncludeOpenings As Boolean, ByVal IncludeTasks As Boolean, ByVal IncludeFixtures As Boolean, ByVal IncludeDims As Boolean, Optional ByVal SourceRoom As clsRoom = Nothing)
        'BUG 1550: Normally, we would have added an IncludeMaterials property. However, given the major overhaul we're about to do to the way tasks are saved, we have decided to save the materials with the tasks. When we do the overhaul, the materials will be saved with the tasks in PSMaterials.
        Dim R As clsRoom
        Dim NewRoom As clsRoom
        Dim lProject As clsProject
        Dim e As clsBuilding 'building enumerator
        Dim ee As clsRoom 'room enumerator
        Dim eee As clsRoom
        Dim ff As clsBuilding
        Dim O2A, O3A As clsOpening 'old opening, new opening
        Dim OF1 As clsRoom 'old offset
        Dim NF As clsRoom 'new offset
        Dim OFS2A As clsOpening 'offset's openings
        Dim NFS As clsOpening 'new offset's openings

        'overhauled in v3.0 to copy offsets and openings as well as the room

        R = New clsRoom
        NewRoom = New clsRoom
        ' If no project matches SourceProjectName, lProject stays this fresh object and R stays
        ' the empty room created above.
        lProject = New clsProject

        ' Every project with the matching name is loaded, and the last one wins; the rooms
        ' searched are the ones loaded here.
        For Each tmpProject As clsProject In colProjects
            If tmpProject.ProjectName = SourceProjectName Then
                lProject = tmpProject
                lProject.Load(True, False)
            End If
        Next tmpProject
        ' The last room with a matching name in the matching building becomes R.
        For Each e In lProject.Buildings
            If e.Name = SourceBuildingName Then
                For Each ee In e.Rooms
                    If ee.Name = SourceRoomName Then
                        R = ee
                    End If
                Next ee
            End If
        Next e

        'IMPORTANT: Does not set the room type, but this is always done externally and is never known until extrenal act, so set it there
        If IncludeDims = False Then
            ' This clears the dimensions on the room object held in colProjects. A SourceRoom
            ' passed in keeps its dimensions.
            R.eLength = 0
            ' Only length and width, in both their e and dec forms, are cleared. Heights, ceiling
            ' data and the offsets' dimensions are kept.
            R.eWidth = 0
            R.decLength = 0
            R.decWidth = 0
        End If

        ' A room passed in (the Add a Room grid's row) gives the new room's own row; the source
        ' room gives the openings, offsets, tasks and fixtures that are included.
        If SourceRoom Is Nothing Then
            'room not passed in, so load if from DB
            SourceRoom = R
        End If

        ' The new row is written from SourceRoom's fields. If a row with the target key already
        ' exists, InsertRoom updates it instead of adding a second one.
        InsertRoom(ProjectName, Building, Sequence, RoomName, SourceRoom)
        ' The reload makes the new row appear as a room object. If it isn't found, NewRoom stays
        ' the empty clsRoom created above.
        myProject.Load(True, False)
        For Each ff In myProject.Buildings
            If ff.Name = Building Then
                For Each eee In ff.Rooms
                    If eee.Name = RoomName Then
                        NewRoom = eee
                    End If
                Next eee
            End If
        Next ff

        ' Openings always come from R, the room found by name, even when SourceRoom was passed in.
        If IncludeOpenings Then
            'openings
            For Each O2A In R.colOpenings
                ' Only height, width, Meets, Type and OpensTo are carried over before Calculate is
                ' run on the new opening.
                O3A = New clsOpening
                O3A.eHeight = O2A.eHeight
                O3A.eWidth = O2A.eWidth
                O3A.Meets = O2A.Meets
                O3A.Type = O2A.Type
                ' The check ignores case, but Replace is case-sensitive. With R "Kitchen" and
                ' NewRoom "Den", "Kitchen - 1" becomes "Den - 1", while "KITCHEN - 1" passes the
                ' check and keeps its text. Any other target, including another room, becomes
                ' "Exterior".
                If UCase(O2A.OpensTo).StartsWith(UCase(R.Name)) Then
                    O3A.OpensTo = Replace(O2A.OpensTo, R.Name, NewRoom.Name)
                Else 'to exterior
                    O3A.OpensTo = "Exterior"
                End If
                O3A.Calculate()
                NewRoom.colOpenings.Add(O3A)
            Next
        End If

        'offsets
        For Each OF1 In R.colOffsets
            NF = New clsRoom
            ' The index is read before this offset is added, so it comes from the offsets already
            ' in NewRoom.colOffsets at this point.
            NF.Index = NewRoom.HighestOffsetIndex + 1
            ' The offset is named for the new room, as its openings are: "Kitchen - 1" becomes
            ' "Den - 1"; under another name, a name without the room's name gets the program's
            ' own "Den - 2".
            If UCase(OF1.Name).StartsWith(UCase(R.Name)) Then
                NF.Name = NewRoom.Name & Mid(OF1.Name, Len(R.Name) + 1)
            ElseIf NewRoom.Name <> R.Name Then
                NF.Name = NewRoom.Name & " - " & NF.Index
            Else
                ' The name is reused only when the room keeps its name and the offset's name
                ' doesn't start with it.
                NF.Name = OF1.Name
            End If
            ' Parent ties the offset to the new room; MoveRoom later finds offsets by this column.
            NF.Parent = NewRoom.Name

            ' Offset dimensions are copied even when IncludeDims is False.
            NF.eHeight = OF1.eHeight : NF.eLength = OF1.eLength : NF.eWidth = OF1.eWidth
            NF.eHeightTallWall = OF1.eHeightTallWall : NF.eHeightToPeak = OF1.eHeightToPeak
            NF.eShortWallToPeak = OF1.eShortWallToPeak : NF.ExteriorWalls = OF1.ExteriorWalls

            'openings
            If IncludeOpenings Then
                For Each OFS2A In OF1.colOpenings
                    NFS = New clsOpening
                    NFS.eHeight = OFS2A.eHeight
                    NFS.eWidth = OFS2A.eWidth
                    NFS.Meets = OFS2A.Meets
                    NFS.Type = OFS2A.Type
                    ' Openings of an offset are retargeted against the parent room's name R.Name,
                    ' not the offset's own name.
                    If UCase(OFS2A.OpensTo).StartsWith(UCase(R.Name)) Then
                        NFS.OpensTo = Replace(OFS2A.OpensTo, R.Name, NewRoom.Name)
                    Else 'to exterior
                        NFS.OpensTo = "Exterior"
                    End If
                    NFS.Calculate()
                    NF.colOpenings.Add(NFS)
                Next
            End If

            NF.Calculate()
            ' The offset is marked dirty so that it is written when NewRoom is saved; it is added
            ' to the collection under its name.
            NF.MarkAsDirty()
            NewRoom.colOffsets.Add(NF, NF.Name)
        Next

        'tasks
        If IncludeTasks Then
            ' R's task collection replaces whatever NewRoom held, including any starter tasks.
            NewRoom.colTasks = R.colTasks 'replaces any starter tasks
        Else
            ' Without IncludeTasks, the new room ends with no tasks, not even starter ones.
            NewRoom.colTasks.Clear()
        End If

        If IncludeFixtures Then
            NewRoom.colFixtures = R.colFixtures
        Else
            NewRoom.colFixtures.Clear()
        End If


        'added v3.0 to ensure that wall areas are calculated
        NewRoom.Calculate()
        NewRoom.MarkAsDirty()
        ' Calculate runs before Save so that the saved room has its wall areas; IncludeTasks tells
        ' Save whether to write tasks.
        NewRoom.Save(Building, IncludeTasks)

        R = Nothing
        NewRoom = Nothing


    End Sub

    'v2.1.0.1 added /////////////////////////////////////////
    'moves a room, its offsets, openings, fixtures and tasks from one building to another
    Public Sub MoveRoom(ByVal ProjectName As String, ByVal RoomName As String, ByVal FromBuilding As String, ByVal ToBuilding As String)
        Dim sSQL As String
        Dim Command As OleDbCommand

        'update rooms
        sSQL = ""
        ' The values of the statements with parameters, in their order, before quotes are doubled.
        Dim Values() As String = {ToBuilding, ProjectName, FromBuilding, RoomName}
        ' Quotes are doubled once here for the other four statements.
        RoomName = Replace(RoomName, "'", "''")
        ProjectName = Replace(ProjectName, "'", "''")
        FromBuilding = Replace(FromBuilding, "'", "''")
        ToBuilding = Replace(ToBuilding, "'", "''")

        Using OleDbConnection1 As New OleDbConnection(ConnectionString)

            'open database
            Try
                ' If the connection can't be opened, each statement below fails silently, nothing
                ' moves, and the caller is not told.
                OleDbConnection1.Open()
            Catch ex As Exception
            End Try

            'parent room
            Try
                ' The room's row moves first; its offsets still carry FromBuilding until the
                ' offset step below.
                sSQL = "UPDATE Rooms SET Building='" & ToBuilding & "' WHERE ProjectName='" & ProjectName & "' AND Building='" & FromBuilding & "' AND RoomName='" & RoomName & "'"
                Command = New OleDbCommand(sSQL, OleDbConnection1)
                Command.ExecuteNonQuery()
            Catch ex As Exception
            End Try

            'openings of the offsets, before they move, and fixtures of the room
            For Each sSQL In {"UPDATE Openings SET Building=? WHERE ProjectName=? AND Building=? AND RoomName IN (SELECT RoomName FROM Rooms WHERE Parent=? AND ProjectName=Openings.ProjectName AND Building=Openings.Building)",
                              "UPDATE Fixtures SET Building=? WHERE ProjectName=? AND Building=? AND RoomName=?"}
                Try
                    Command = New OleDbCommand(sSQL, OleDbConnection1)
                    For Each Value As String In Values
                        Command.Parameters.AddWithValue("@Value", Value)
                    Next
                    Command.ExecuteNonQuery()
                Catch ex As Exception
                End Try
            Next

            'offset
            Try
                ' Offsets are found by Parent, which CopyRoom sets to the parent room's name.
                sSQL = "UPDATE Rooms SET Building='" & ToBuilding & "' WHERE ProjectName='" & ProjectName & "' AND Building='" & FromBuilding & "' AND Parent='" & RoomName & "'"
                Command = New OleDbCommand(sSQL, OleDbConnection1)
                Command.ExecuteNonQuery()
            Catch ex As Exception
            End Try

            'openings
            Try
                ' Tasks are matched by this room's name only.
                sSQL = "UPDATE Openings SET Building='" & ToBuilding & "' WHERE ProjectName='" & ProjectName & "' AND Building='" & FromBuilding & "' AND RoomName='" & RoomName & "'"
                ' Only rows whose RoomName is the room itself move here; the offsets' openings
                ' were moved above.
                Command = New OleDbCommand(sSQL, OleDbConnection1)
                Command.ExecuteNonQuery()
            Catch ex As Exception
            End Try

            'tasks
            Try
                ' Only task rows keyed by the room's own name move; a row keyed by an offset's
                ' name matches nothing here.
                sSQL = "UPDATE Tasks SET Building='" & ToBuilding & "' WHERE ProjectName='" & ProjectName & "' AND Building='" & FromBuilding & "' AND RoomName='" & RoomName & "'"
                Command = New OleDbCommand(sSQL, OleDbConnection1)
                Command.ExecuteNonQuery()
            Catch ex As Exception
            End Try

        End Using
    End Sub

    ''' <summary>
    ''' Sets Sequence for one room only and leaves other rooms' numbers unchanged, so the caller
    ''' must keep the order consistent. A failed open or update is ignored.
    ''' </summary>
    Public Sub UpdateRoomSequence(ByVal ProjectName As String, ByVal Building As String, ByVal RoomName As String, ByVal Sequence As Long)
        Dim sSQL As String = ""
        Dim Command As OleDbCommand

        RoomName = Replace(RoomName, "'", "''")
        ProjectName = Replace(ProjectName, "'", "''")
        Building = Replace(Building, "'", "''")

        Using OleDbConnection1 As New OleDbConnection(ConnectionString)
            Try
                OleDbConnection1.Open()
            Catch ex As Exception
            End Try

            Try
                ' Sequence is a Long placed into the SQL unquoted, so it needs no escaping; only
                ' the key strings were escaped above.
                sSQL = "UPDATE Rooms SET Sequence=" & Sequence & " WHERE ProjectName='" & ProjectName & "' AND Building='" & Building & "' AND RoomName='" & RoomName & "'"
                Command = New OleDbCommand(sSQL, OleDbConnection1)
                Command.ExecuteNonQuery()
            Catch ex As Exception
            End Try
        End Using
    End Sub


End Module
