' Reads and writes the Tasks and CodeStats tables through OleDb, with each routine opening its own
' connection from ConnectionString inside a Using block so it is disposed on every exit path. Text
' arguments have single quotes doubled and are then built straight into SQL strings. Tasks rows
' are keyed by ProjectName, Building, RoomName and TaskID, and a LogicalDelete flag supports a
' room-level sweep. UpdateTasksToUnused flags every task in a room, SaveTask clears the flag on
' each task it rewrites, and DeleteLogicalDeletes then removes whatever is still flagged. Most
' failures show a MsgBox and leave the routine early, but DeleteCodeStats and DeleteDuplicateTasks
' ignore errors silently.
Option Strict Off
Option Explicit On

Imports System.Data.OleDb
Imports Microsoft

Partial Module modDB
    ''' <summary>
    ''' Inserts or updates one task row, choosing between them by whether a row with the same
    ''' project, building, room and TaskID already exists.
    ''' </summary>
    Public Sub SaveTask(ByVal ProjectName As String, ByVal Building As String, ByVal RoomName As String, ByVal TaskID As Integer, ByVal Section As String, ByVal Code As String, _
                        ByVal Process As String, ByVal Definition As String, ByVal Quantifier As String, ByVal RandomNumberCalc As String, ByVal Qty As Single, ByVal Measure As String, _
                        ByVal MaterialCostPer As Single, ByVal LaborCostPer As Single, ByVal UserMaterialCostPer As Single, ByVal UserLaborCostPer As Single, _
                        ByVal Dep As Integer, ByVal Notes As String, ByVal NotesInternal As Boolean, ByVal ApplyTax As Boolean, ByVal ApplyOP As Boolean, ByVal StatsShare As Boolean)

        Dim sql As String
        sql = ""
        ' Doubling each single quote lets the value sit inside a quoted SQL literal, so "Kid's
        ' Room" becomes "Kid''s Room" and is stored as "Kid's Room".
        Code = Replace(Code, "'", "''")
        Definition = Replace(Definition, "'", "''")
        Quantifier = Replace(Quantifier, "'", "''")
        RandomNumberCalc = Replace(RandomNumberCalc, "'", "''")
        Notes = Replace(Notes, "'", "''")
        RoomName = Replace(RoomName, "'", "''")
        Building = Replace(Building, "'", "''")
        ProjectName = Replace(ProjectName, "'", "''")
        Section = Replace(Section, "'", "''")
        Process = Replace(Process, "'", "''")
        Measure = Replace(Measure, "'", "''")
        Dim Cost As Single
        ' Rounds each per-unit cost to two decimals by formatting and parsing back in the same
        ' culture; for example, 3.456 is formatted as "3.46" and parsed back to 3.46.
        MaterialCostPer = CSng(Format(MaterialCostPer, "0.00"))
        UserMaterialCostPer = CSng(Format(UserMaterialCostPer, "0.00"))
        LaborCostPer = CSng(Format(LaborCostPer, "0.00"))
        UserLaborCostPer = CSng(Format(UserLaborCostPer, "0.00"))
        Cost = Qty * (UserMaterialCostPer + UserLaborCostPer)

        Using con As New OleDbConnection(ConnectionString)
            Try
                ' If the connection cannot be opened, the user is told and nothing is written.
                con.Open()
            Catch ex As System.Exception
                MsgBox("Unable to open database" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Database Error")
                Exit Sub
            End Try

            Try
                ' TaskID is numeric, so it is appended without quotes; the other key parts are
                ' quoted strings.
                sql = "SELECT TaskID FROM Tasks WHERE ProjectName='" & ProjectName & "' AND Building='" & Building & "' AND RoomName='" & RoomName & "' AND TaskID=" & TaskID
                Dim cmd As New OleDbCommand(sql, con)
                Dim rdr As OleDbDataReader = cmd.ExecuteReader()
                ' Any row at all means the task exists and is updated in place; an empty result
                ' leads to an insert.
                If rdr.HasRows Then
                    Try
                        ' Numbers are formatted with the invariant culture so the decimal
                        ' separator is always a period, so 2.5 is written as "2.5" even where the
                        ' locale would produce "2,5". Booleans become 1 or 0, except that
                        ' StatsShare is written as 0 when True and 1 when False. Setting
                        ' LogicalDelete=0 un-flags a task that UpdateTasksToUnused marked earlier,
                        ' which keeps it from being removed by DeleteLogicalDeletes.
                        sql = "UPDATE Tasks SET [Section]='" & Section & "',Code='" & Code & "',[Process]='" & Process & "',Definition='" & Definition & "',Quantifier='" & Quantifier & "'," & _
                            "RandomNumberCalc='" & RandomNumberCalc & "',Qty=" & Qty.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",Measure='" & Measure & "',UserMaterialCostPer=" & UserMaterialCostPer.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",UserLaborCostPer=" & UserLaborCostPer.ToString(System.Globalization.CultureInfo.InvariantCulture) & "," & _
                            "MaterialCostPer=" & MaterialCostPer.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",LaborCostPer=" & LaborCostPer.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",DepPercentage=" & Dep & "," & _
                            "Notes='" & Notes & "',NotesInternal=" & IIf(NotesInternal = True, 1, 0) & ",ApplyTax=" & IIf(ApplyTax = True, 1, 0) & ",ApplyOP=" & IIf(ApplyOP = True, 1, 0) & ",StatsShare=" & IIf(StatsShare = True, 0, 1) & ",LogicalDelete=0 " & _
                            "WHERE ProjectName='" & ProjectName & "' AND Building='" & Building & "' AND RoomName='" & RoomName & "' " & _
                            "AND TaskID=" & TaskID
                        cmd = New OleDbCommand(sql, con)
                        cmd.ExecuteNonQuery()
                    Catch ex As System.Exception
                        MsgBox("Failed to Update Task" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Database Error")
                        ' Leaving here still disposes the connection through the Using block.
                        Exit Sub
                    End Try
                Else
                    'New Task - Insert
                    Try
                        ' The column order in VALUES must match the column list exactly, because
                        ' values are placed by position. Numbers use the same invariant formatting
                        ' as the update, and StatsShare is stored with the same inverted 0/1
                        ' mapping.
                        sql = "INSERT INTO [Tasks] (ProjectName,Building,RoomName,TaskID,[Section],Code,[Process],Definition,[Quantifier],RandomNumberCalc,Qty,[Measure],MaterialCostPer,LaborCostPer,UserMaterialCostPer,UserLaborCostPer,DepPercentage,Notes,NotesInternal,ApplyTax,ApplyOP,StatsShare) " & _
                                "VALUES ('" & ProjectName & "','" & Building & "','" & RoomName & "'," & TaskID & ",'" & Section & "','" & Code & "'," & _
                                "'" & Process & "','" & Definition & "','" & Quantifier & "','" & RandomNumberCalc & "'," & Qty.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",'" & Measure & "'," & MaterialCostPer.ToString(System.Globalization.CultureInfo.InvariantCulture) & "," & LaborCostPer.ToString(System.Globalization.CultureInfo.InvariantCulture) & "," & UserMaterialCostPer.ToString(System.Globalization.CultureInfo.InvariantCulture) & "," & UserLaborCostPer.ToString(System.Globalization.CultureInfo.InvariantCulture) & "," & Dep & ",'" & _
                                Notes & "'," & IIf(NotesInternal = True, 1, 0) & "," & IIf(ApplyTax = True, 1, 0) & "," & IIf(ApplyOP = True, 1, 0) & "," & IIf(StatsShare = True, 0, 1) & ")"
                        cmd = New OleDbCommand(sql, con)
                        cmd.ExecuteNonQuery()
                    Catch ex As System.Exception
                        MsgBox("Failed to Add Task" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Database Error")
                        Exit Sub
                    End Try
                End If   'Update or Insert
                ' The reader is closed only after the update or insert has run on the same
                ' connection.
                rdr.Close()
                rdr = Nothing
            Catch ex As System.Exception
                ' Catches failures from the existence query itself; failures in the update or
                ' insert are reported by their own handlers above.
                MsgBox("Error in SaveTask" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Database Error")
                Exit Sub
            End Try
        End Using   'Connection
    End Sub

    ''' <summary>
    ''' Permanently deletes one room's tasks that are still flagged LogicalDelete=1. A task
    ''' un-flagged by SaveTask or DeleteDuplicateTasks survives.
    ''' </summary>
    Public Sub DeleteLogicalDeletes(ByVal ProjectName As String, ByVal Building As String, ByVal Room As String)
        Dim sql As String
        sql = ""
        ' Quotes are doubled so these names can be embedded in the SQL literal below.
        ProjectName = Replace(ProjectName, "'", "''")
        Building = Replace(Building, "'", "''")
        Room = Replace(Room, "'", "''")
        Using con As New OleDbConnection(ConnectionString)
            Try
                con.Open()
            Catch ex As System.Exception
                MsgBox("Unable to open database" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Database Error")
                Exit Sub
            End Try

            Try
                ' The room is matched through the RoomName column, using the value passed in as
                ' Room.
                sql = "DELETE FROM Tasks WHERE ProjectName='" & ProjectName & "' AND Building='" & Building & "' AND RoomName='" & Room & "' AND LogicalDelete=1"
                Dim cmd As New OleDbCommand(sql, con)
                ' A room with no flagged rows simply deletes nothing; no error is raised.
                cmd.ExecuteNonQuery()
            Catch ex As System.Exception
                MsgBox("Error in DeleteLogicalDeletes" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Database Error")
                Exit Sub
            End Try
        End Using   'Connection
    End Sub

    'mark a room's non-logically-deleted records as Logically Deleted
    Public Sub UpdateTasksToUnused(ByVal ProjectName As String, ByVal Building As String, ByVal Room As String)
        ' Applies to every task in the room whatever its current flag, so calling it twice has the
        ' same effect as calling it once.
        Dim sql As String
        sql = ""
        ProjectName = Replace(ProjectName, "'", "''")
        Building = Replace(Building, "'", "''")
        Room = Replace(Room, "'", "''")

        Using con As New OleDbConnection(ConnectionString)
            Try
                con.Open()
            Catch ex As System.Exception
                MsgBox("Unable to open database" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Database Error")
                Exit Sub
            End Try

            Try
                ' No LogicalDelete condition is applied, so rows that are already flagged are
                ' rewritten with the same value.
                sql = "UPDATE Tasks SET LogicalDelete=1 WHERE ProjectName='" & ProjectName & "' AND Building='" & Building & "' AND RoomName='" & Room & "'"
                Dim cmd As New OleDbCommand(sql, con)
                cmd.ExecuteNonQuery()
            Catch ex As System.Exception
                MsgBox("Error in UpdateTasksToUnused" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Database Error")
                Exit Sub
            End Try
        End Using   'Connection
    End Sub

    ''' <summary>
    ''' Returns True when any task in the whole project matches all of the given Section, Code,
    ''' Process, Definition, Quantifier, Measure and Cost values. Building and room are not part of
    ''' the match.
    ''' </summary>
    Public Function CodeAlreadyUsed(ByVal ProjectName As String, ByVal Section As String, ByVal Code As String, ByVal Process As String, ByVal Definition As String, ByVal Quantifier As String, ByVal Measure As String, ByVal Cost As Single) As Boolean
        Dim sql As String
        Dim TempCol As Collection
        sql = ""
        TempCol = New Collection
        ' Each text filter is quote-escaped before it is placed in the WHERE clause below.
        ProjectName = Replace(ProjectName, "'", "''")
        Section = Replace(Section, "'", "''")
        Code = Replace(Code, "'", "''")
        Process = Replace(Process, "'", "''")
        Definition = Replace(Definition, "'", "''")
        Quantifier = Replace(Quantifier, "'", "''")
        Measure = Replace(Measure, "'", "''")

        Using con As New OleDbConnection(ConnectionString)
            Try
                con.Open()
            Catch ex As System.Exception
                MsgBox("Unable to open database" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Database Error")
                Exit Function
            End Try

            Try
                ' Cost is appended as a bare number with its default string conversion, so the
                ' match relies on the stored Cost equalling that text exactly.
                sql = "SELECT TaskID FROM Tasks WHERE ProjectName='" & ProjectName & "' AND [Section]='" & Section & "' AND Code='" & Code & "' AND [Process]='" & Process & "' AND Definition='" & Definition & "' AND Quantifier='" & Quantifier & "' AND Measure='" & Measure & "' AND Cost=" & Cost
                Dim cmd As New OleDbCommand(sql, con)
                Dim rdr As OleDbDataReader = cmd.ExecuteReader()
                ' The result depends only on whether at least one row matched; no row data is
                ' read.
                CodeAlreadyUsed = rdr.HasRows
                rdr.Close()
                rdr = Nothing
            Catch ex As System.Exception
                MsgBox("Error in CodeAlreadyUsed" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Database Error")
                ' On any failure the function leaves without assigning a result, so it returns the
                ' Boolean default, False.
                Exit Function
            End Try
        End Using   'Connection
    End Function

    ''' <summary>
    ''' Removes CodeStats rows for one project and room. Rooms are matched by name only, with no
    ''' building filter.
    ''' </summary>
    Public Sub DeleteCodeStats(ByVal ProjectName As String, ByVal Room As String)
        Dim sql As String
        sql = ""
        ProjectName = Replace(ProjectName, "'", "''")
        Room = Replace(Room, "'", "''")
        Using con As New OleDbConnection(ConnectionString)
            Try
                con.Open()
            Catch ex As System.Exception
                MsgBox("Unable to open database" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Database Error")
                Exit Sub
            End Try

            Try
                ' In this table the room column is named Room, not RoomName as in Tasks.
                sql = "DELETE FROM CodeStats WHERE ProjectName='" & ProjectName & "' AND Room='" & Room & "'"
                Dim cmd As New OleDbCommand(sql, con)
                ' Errors here are swallowed without any message, so a failed delete goes unnoticed
                ' by the caller.
                cmd.ExecuteNonQuery()
            Catch ex As System.Exception
            End Try
        End Using   'Connection
    End Sub

    ''' <summary>
    ''' Scans one room's tasks for rows that share the comparison fields, flags matches as
    ''' LogicalDelete=1, and returns the total number of rows its updates affected. It returns 0 if
    ''' nothing matched or the connection failed.
    ''' </summary>
    Public Function DeleteDuplicateTasks(ByVal ProjectName As String, ByVal Building As String, ByVal RoomName As String) As Long
        Dim sql As String
        Dim RecordsAffected As Long
        RecordsAffected = 0
        DeleteDuplicateTasks = 0
        sql = ""
        RoomName = Replace(RoomName, "'", "''")
        ProjectName = Replace(ProjectName, "'", "''")
        Building = Replace(Building, "'", "''")

        Using con As New OleDbConnection(ConnectionString)
            Try
                con.Open()
            Catch ex As System.Exception
                MsgBox("Unable to open database" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Database Error")
                Exit Function
            End Try

            Try
                ' Clearing every flag in the room first means the scan below starts from a state
                ' where no task counts as already flagged. Flags left by earlier runs or by
                ' UpdateTasksToUnused are therefore recalculated from scratch.
                sql = "UPDATE Tasks SET LogicalDelete=0 WHERE ProjectName='" & ProjectName & "' AND Building='" & Building & "' AND RoomName='" & RoomName & "'"
                Dim cmd As New OleDbCommand(sql, con)
                cmd.ExecuteNonQuery()
            Catch ex As System.Exception
            End Try

            '    Section, Code, Process, Quantifier, Measure, and Cost
            Try
                ' Visiting rows in TaskID order makes the outer pass walk from the lowest TaskID
                ' upward.
                sql = "SELECT * FROM Tasks WHERE ProjectName='" & ProjectName & "' AND Building='" & Building & "' AND RoomName='" & RoomName & "' ORDER BY TaskID"
                Dim cmd As New OleDbCommand(sql, con)
                Dim rdr As OleDbDataReader = cmd.ExecuteReader()
                While rdr.Read()
                    '    and then find any others with the same values for these fields
                    Try
                        ' Definition is not part of this comparison, unlike CodeAlreadyUsed.
                        ' Values taken from the current row are quote-escaped again because they
                        ' come back from the database unescaped. The condition TaskID<> excludes
                        ' the row itself, and LogicalDelete=0 skips rows already flagged in this
                        ' pass.
                        sql = "SELECT TaskID FROM Tasks WHERE ProjectName='" & ProjectName & "' AND Building='" & Building & "' AND RoomName='" & RoomName & "' " & _
                              "AND [Section]='" & Replace(rdr.Item("Section").ToString(), "'", "''") & "' AND Code='" & Replace(rdr.Item("Code").ToString(), "'", "''") & "' " & _
                              "AND [Process]='" & Replace(rdr.Item("Process").ToString(), "'", "''") & "' AND Quantifier='" & Replace(rdr.Item("Quantifier").ToString(), "'", "''") & "' " & _
                              "AND Measure='" & Replace(rdr.Item("Measure").ToString(), "'", "''") & "' AND Cost=" & rdr.Item("Cost") & " AND TaskID<>" & rdr.Item("TaskID") & " AND LogicalDelete=0"
                        cmd = New OleDbCommand(sql, con)
                        Dim rdr1 As OleDbDataReader = cmd.ExecuteReader()
                        While rdr1.Read()
                            '    and update them to LogicalDelete=1
                            Try
                                sql = "UPDATE Tasks SET LogicalDelete=1 WHERE ProjectName='" & ProjectName & "' AND Building='" & Building & "' AND RoomName='" & RoomName & "' " & _
                                      "AND TaskID=" & rdr.Item("TaskID")
                                cmd = New OleDbCommand(sql, con)
                                ' Each successful update adds its affected-row count to the return
                                ' value. Because failures inside these loops are swallowed, the
                                ' total counts only the updates that succeeded.
                                RecordsAffected = cmd.ExecuteNonQuery
                                DeleteDuplicateTasks = DeleteDuplicateTasks + RecordsAffected
                            Catch ex As System.Exception
                            End Try
                        End While
                        rdr1.Close()
                        rdr1 = Nothing
                    Catch ex As System.Exception
                    End Try
                End While
                ' Closing the outer reader ends the scan; the connection is disposed when the
                ' Using block ends.
                rdr.Close()
                rdr = Nothing
            Catch ex As System.Exception
            End Try
        End Using   'Connection
    End Function

    ''' <summary>
    ''' Deletes every CodeStats row for all projects and rooms. It takes no filter, unlike
    ''' DeleteCodeStats.
    ''' </summary>
    Public Sub ResetStats()
        Dim sql As String
        sql = ""
        Using con As New OleDbConnection(ConnectionString)
            Try
                con.Open()
            Catch ex As System.Exception
                MsgBox("Unable to open database" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Database Error")
                Exit Sub
            End Try

            Try
                sql = "DELETE FROM CodeStats"
                Dim cmd As New OleDbCommand(sql, con)
                ' Running it on an empty table deletes nothing and does not raise an error.
                cmd.ExecuteNonQuery()
            Catch ex As System.Exception
                MsgBox("Error in ResetStats" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Database Error")
                Exit Sub
            End Try
        End Using   'Connection
    End Sub
End Module
