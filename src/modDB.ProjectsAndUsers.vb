Imports System.Data.OleDb
Imports iScopeDLL.iscopedll.clsOpenSaveData

Partial Module modDB
    ''' <summary>
    ''' Each MacroQK row is expanded into five QuickKeys rows, one per button. Each source row has
    ''' its own Try, so a malformed row shows a message and the loop goes on to the next row.
    ''' </summary>
    Private Sub MoveQuickKeyData()
        'This routine moves the quick key data from the MacroQK table to the QuickKeys table
        Dim SQL As String = ""
        Dim cmdOLD As OleDbCommand = Nothing
        Dim cmdNew As OleDbCommand = Nothing

        Using ncon As New OleDbConnection(ConnectionString)
            Try
                ncon.Open()
            Catch ex As Exception
                Exit Sub
            End Try
            Try
                SQL = "SELECT * FROM MacroQK"  'SQL statement to get all Macro quick key button assignments
                cmdOLD = New OleDbCommand(SQL, ncon)
                Dim om As OleDbDataReader = cmdOLD.ExecuteReader(CommandBehavior.Default)
                Do While om.Read
                    Try
                        'Category is a string consisting of "BUTTON CATEGORY (shown on Quick Key button)|Button Group"
                        Dim CatArray() As String = Split(om("Category"), "|")
                        ' Macros is split on "||". Entries 0 to 4 are the button captions, and
                        ' entries 5 to 9 are the "MacroGroup|MacroName" targets for the same
                        ' buttons. For Macro = 2, the caption is Macros(2), the target is
                        ' Macros(7), and the button number is 3.
                        Dim Macros() As String = Split(om("Macros"), "||")
                        For Macro As Integer = 0 To 4
                            ' A row with fewer than ten pieces throws here. The buttons already
                            ' inserted for that row stay in QuickKeys.
                            Dim mx() As String = Split(Macros(Macro + 5), "|")
                            'Insert the reocrd into the database
                            SQL = "INSERT INTO QuickKeys" &
                    " ([Category],[Group],GroupButton,QuickButtonText,QuickButtonNumber,MacroGroup,MacroName) VALUES (?,?,?,?,?,?,?)"
                            ' The "?" names mean nothing to OleDb, which binds parameters by
                            ' position. The seven Add calls below must follow the order of the
                            ' column list.
                            cmdNew = New OleDbCommand(SQL, ncon)
                            cmdNew.Parameters.AddWithValue("?", CatArray(0))
                            cmdNew.Parameters.AddWithValue("?", CatArray(1))
                            cmdNew.Parameters.AddWithValue("?", om("CatButton"))
                            cmdNew.Parameters.AddWithValue("?", Macros(Macro))
                            ' The loop index is zero-based, but QuickButtonNumber is stored as 1
                            ' to 5.
                            cmdNew.Parameters.AddWithValue("?", Macro + 1)
                            cmdNew.Parameters.AddWithValue("?", mx(0))
                            cmdNew.Parameters.AddWithValue("?", mx(1))
                            cmdNew.ExecuteNonQuery()
                        Next
                    Catch ex As Exception
                        MsgBox("Unable to move a quick key record" & vbCrLf & ex.Message, MsgBoxStyle.Exclamation, "Database Error")
                    End Try
                Loop
                om.Close()
                om = Nothing
            Catch ex As Exception
                MsgBox("Unable to move quick key data" & vbCrLf & ex.Message, MsgBoxStyle.Exclamation, "Database Error")
            End Try
        End Using
    End Sub
    ''' <summary>
    ''' Returns the column value with each single quote doubled, so "it's" becomes "it''s". The
    ''' result is a String whenever the read succeeds. DefaultValue is returned when either step
    ''' throws, for example on an unknown column or a DBNull value that Replace cannot take.
    ''' </summary>
    Private Function OldData(ByVal dr As OleDbDataReader, ByVal Column As String, ByVal DefaultValue As Object) As Object
        'This function returns a string from a data reader, replacing ' with ''
        'If the returned value canot be trapped, the default value is returned
        Try
            OldData = dr(Column)
            OldData = Replace(OldData, "'", "''")
        Catch
            OldData = DefaultValue
        End Try
    End Function

    ''' <summary>
    ''' Warns about zero-priced tasks and may update the project's version stamp. It then saves
    ''' every room and builds a fresh usage tally in colStats. Finally it starts the usage
    ''' background worker, saves the project and its total, and clears the ten Project slots.
    ''' </summary>
    Public Sub SaveAllData()
        'Saves all data
        Dim TasksZero As Boolean = False
        ' This pass only detects problem rooms. Exit For leaves the room loop, and the TasksZero
        ' check skips the rooms of the remaining buildings. Any error here is ignored and counts
        ' as no warning.
        Try
            For Each Bld As clsBuilding In myProject.Buildings
                If Not TasksZero Then
                    For Each Rm As clsRoom In Bld.Rooms
                        If Rm.TaskWarning Then
                            'One or more room has tasks where quantity or pricing is zero
                            TasksZero = True
                            Exit For
                        End If
                    Next
                End If
            Next
        Catch
        End Try
        'Display the error message if necessary
        If TasksZero Then
            ' The message only warns. The save below runs either way.
            MsgBox("You have one or more Tasks where either the Quantity or the Pricing is zero or negative" & vbCrLf &
                  "The room(s) with these Tasks are highlighted with a yellow warning and the task itself is colored red",
                  MsgBoxStyle.Exclamation, "Save Data Warning")
        End If

        ' An empty CreatedWithiScopeVersion marks a project with no recorded creating version. The
        ' question is asked at most once per save, at the first MISC task found. Yes stamps the
        ' running application's version, so later saves skip this block. No leaves the value
        ' empty, and the question comes back on the next save.
        If myProject.CreatedWithiScopeVersion = "" Then
            'If project was created before version 5.2.0.4, check to see if there are any MISC tasks.
            '   If so, ask the user if he wants to remove ZipCode adjustment from MISC
            Dim Result As MsgBoxResult
            Dim MiscFound As Boolean = False
            For Each Bld As clsBuilding In myProject.Buildings
                For Each Room As clsRoom In Bld.Rooms
                    For Each Tsk As clsTask In Room.colTasks
                        If Tsk.Code = "MISC" Then
                            Result = MsgBox("This is an estimate created with a previous version of iScope" & vbCrLf &
                                            "In this new version the pricing on MISC items is no longer subject to ZIP code adjustment" &
                                            vbCrLf & vbCrLf & "Do you want to remove ZIP code adjustment for MISC items in this estimate " &
                                            "(this may change the total price of this estimate)?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "MISC items and ZIP code adjustment")
                            If Result = MsgBoxResult.Yes Then
                                myProject.CreatedWithiScopeVersion = My.Application.Info.Version.ToString
                            End If
                            MiscFound = True
                            Exit For
                        End If
                    Next
                    ' Exit For above leaves only the task loop. MiscFound carries the stop out
                    ' through the room loop and then the building loop.
                    If MiscFound Then Exit For
                Next
                If MiscFound Then Exit For
            Next
        End If
        'Saving all Tasks and Scope
        If fpw Is Nothing Then
            ' The wait form is created only once and reused by later saves.
            fpw = New frmPleaseWait
        End If
        fpw.lblMessage.Text = "Saving data..."
        fpw.Show()
        ' DoEvents lets the wait form paint before the long save, which blocks the UI thread.
        Application.DoEvents()
        ' colStats is rebuilt on every save, so the counts reflect only the current project.
        colStats.Clear()
        Try
            For Each Bld As clsBuilding In myProject.Buildings
                For Each Rm As clsRoom In Bld.Rooms
                    ' Each room is saved under its building's name and only then marked as saved.
                    ' A failed Save throws before MarkAsSaved runs.
                    Rm.Save(Bld.Name, True)
                    Rm.MarkAsSaved()
                    ' A tally error skips the rest of this room's tasks but not the save of the
                    ' following rooms.
                    Try
                        For Each Tsk As clsTask In Rm.colTasks
                            Dim Stat As New clsStats
                            ' The key joins Section, Code, Process and Definition with "|". Two
                            ' tasks that match on all four fields give one entry with Occurs = 2.
                            ' The clsStats created just above is discarded when the key already
                            ' exists.
                            If colStats.Contains(Tsk.Section & "|" & Tsk.Code & "|" & Tsk.Process & "|" & Tsk.Definition) Then
                                'Already exists in the collection
                                Stat = colStats.Item(Tsk.Section & "|" & Tsk.Code & "|" & Tsk.Process & "|" & Tsk.Definition)
                                Stat.Occurs += 1
                            Else
                                Stat.Section = Tsk.Section
                                Stat.Code = Tsk.Code
                                Stat.Process = Tsk.Process
                                Stat.Definition = Tsk.Definition
                                Stat.Occurs = 1
                                colStats.Add(Stat, Tsk.Section & "|" & Tsk.Code & "|" & Tsk.Process & "|" & Tsk.Definition)
                            End If
                        Next
                    Catch

                    End Try
                Next
            Next
            If colStats.Count > 0 Then
                Try
                    ' RunWorkerAsync throws while the worker is still busy from an earlier call.
                    ' The exception is swallowed so the save continues.
                    fMain.bgwUsageData.RunWorkerAsync()
                Catch

                End Try
            End If
            'Save current project data
            myProject.Save()
            ' TotalValue is set after myProject.Save and is then written by UpdateTotalValue.
            myProject.TotalValue = TotalEstimatePlus
            myProject.UpdateTotalValue()
        Catch ex As Exception
            ' An error from a room save or the project save skips all later rooms and the total
            ' update. The wait form is still hidden below.
            MsgBox("Unable to save all data" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Save Data Error")
        End Try
        fpw.Hide()
        ' Every slot from 0 to 9 is set to Nothing after each save, whether or not the save
        ' succeeded.
        For i = 0 To 9
            If Project(i) IsNot Nothing Then
                Project(i) = Nothing
            End If
        Next
    End Sub

    ''' <summary>
    ''' ShowDialog is modal, so this returns only after the form closes. Any copying depends on how
    ''' frmAddEstimate uses CopyFrom.
    ''' </summary>
    Public Sub AddProject(CopyFrom As String)
        Dim fae As New frmAddEstimate
        fae.CopyFrom = CopyFrom
        fae.ShowDialog()
    End Sub

    ''' <summary>
    ''' Returns 0 when ProjectName is unused. Otherwise it returns one more than the highest numeric
    ''' "_n" suffix on that name, and at least 1. For "Job" with rows "Job", "Job_1", "Job_3" and
    ''' "Jobs_2", the remainders are "", "_1", "_3" and "s_2". Only "_1" and "_3" qualify, so the
    ''' result is 4.
    ''' </summary>
    Public Function NextProjectSuffix(ProjectName As String) As Integer
        'Add a "_1", "_2", etc to an existing project name to create a new project name.  Used when
        '   copying an existing project (Estimate)
        Dim sql As String = ""
        Dim cmd As OleDbCommand = Nothing
        ' ProjectExists also returns -1 when it cannot open the database, so that case is treated
        ' as an unused name.
        If ProjectExists(ProjectName) = -1 Then
            'Project name doesn't exist,  Return as is
            Return 0
        End If
        Using ncon As New OleDbConnection(ConnectionString)
            Try
                ncon.Open()
            Catch ex As Exception
                MsgBox("Unable to open database" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Database Error")
                ' The function's default Integer value is 0, so an open failure also returns 0.
                Exit Function
            End Try
            Try
                sql = "SELECT ProjectName FROM Projects WHERE " &
                  "ProjectName LIKE ?"
                cmd = New OleDbCommand(sql, ncon)
                ' The trailing % makes LIKE return every name that starts with ProjectName. The
                ' loop below filters them.
                cmd.Parameters.AddWithValue("?", ProjectName & "%")
                Dim om As OleDbDataReader = cmd.ExecuteReader(CommandBehavior.Default)
                NextProjectSuffix = 1
                Do While om.Read
                    Dim RtnArray() As String = Split(Mid(om(0), Len(ProjectName) + 1), "_")
                    Dim SuffixNo As Integer
                    ' The remainder must split into exactly two parts, with an empty first part
                    ' and an integer second part. "_2_a" or "copy_2" are therefore ignored.
                    If UBound(RtnArray) = 1 AndAlso RtnArray(0) = "" AndAlso Integer.TryParse(RtnArray(1), SuffixNo) Then
                        NextProjectSuffix = Math.Max(NextProjectSuffix, SuffixNo + 1)
                    End If
                Loop
                om.Close()
                om = Nothing
            Catch ex As Exception
                MsgBox("Error in NextProjectSuffix" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Database Error")
                Exit Function
            End Try
        End Using
    End Function

    ''' <summary>
    ''' Returns -1 when no row matches, and also when the database cannot be opened or the query
    ''' fails. It returns 0 when the matching row has a null SerialNo, and otherwise the SerialNo.
    ''' If several rows share the name, the last row read wins.
    ''' </summary>
    Public Function ProjectExists(ProjectName As String) As Long
        'This function determines of a project name exists in the database
        Dim sql As String = ""
        Dim cmd As OleDbCommand = Nothing
        ProjectExists = -1
        Using ncon As New OleDbConnection(ConnectionString)
            Try
                ncon.Open()
            Catch ex As Exception
                MsgBox("Unable to open database" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Database Error")
                Exit Function
            End Try
            Try
                sql = "SELECT SerialNo FROM Projects WHERE ProjectName=?"
                cmd = New OleDbCommand(sql, ncon)
                cmd.Parameters.AddWithValue("?", If(ProjectName, ""))
                Dim om As OleDbDataReader = cmd.ExecuteReader(CommandBehavior.Default)
                Do While om.Read
                    If Not IsDBNull(om(0)) Then
                        'Project exists, get sata
                        ProjectExists = om(0)
                    Else
                        'No data
                        ProjectExists = 0
                    End If
                Loop
                om.Close()
                om = Nothing
            Catch ex As Exception
                MsgBox("Error in ProjectExists" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Database Error")
                Exit Function
            End Try
        End Using
    End Function
    ''' <summary>
    ''' Returns -1, VB's True as a number, when a matching non-null UserID is found. It returns 0
    ''' when there is no match and after any error.
    ''' </summary>
    Public Function UserExists(ByVal UserID As String) As Long
        'This function determines of a user ID exists in the database
        Dim sql As String = ""
        Dim cmd As OleDbCommand = Nothing
        UserExists = 0
        Using ncon As New OleDbConnection(ConnectionString)
            Try
                ncon.Open()
            Catch ex As Exception
                MsgBox("Unable to open database" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Database Error")
                Exit Function
            End Try
            Try
                sql = "SELECT UserID FROM Users WHERE UserID=?"
                cmd = New OleDbCommand(sql, ncon)
                cmd.Parameters.AddWithValue("?", If(UserID, ""))
                Dim om As OleDbDataReader = cmd.ExecuteReader(CommandBehavior.Default)
                Do While om.Read
                    If Not IsDBNull(om(0)) Then
                        'User exists
                        UserExists = -1
                    Else
                        'No data
                        UserExists = 0
                    End If
                Loop
                om.Close()
                om = Nothing
            Catch ex As Exception
                MsgBox("Error in UserExists" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Database Error")
            End Try
        End Using
    End Function
    ''' <summary>
    ''' Returns "" when no row matches or when any error occurs. If several rows share the serial
    ''' number, the last name read wins.
    ''' </summary>
    Public Function ProjectName(ByVal SerialNo As Long) As String
        'This function returns the project name for a given serial number
        Dim sql As String = ""
        Dim cmd As OleDbCommand = Nothing
        ProjectName = ""
        Using ncon As New OleDbConnection(ConnectionString)
            Try
                ncon.Open()
            Catch ex As Exception
                MsgBox("Unable to open database" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Database Error")
                Exit Function
            End Try
            Try
                ' SerialNo is a Long, so the concatenation inserts only digits and an optional
                ' minus sign into the SQL.
                sql = "SELECT ProjectName FROM Projects WHERE SerialNo=" & SerialNo
                cmd = New OleDbCommand(sql, ncon)
                Dim om As OleDbDataReader = cmd.ExecuteReader(CommandBehavior.Default)
                Do While om.Read
                    If Not IsDBNull(om(0)) Then
                        'Project exists, get sata
                        ProjectName = om(0)
                    End If
                Loop
                om.Close()
                om = Nothing
            Catch ex As Exception
                MsgBox("Error in ProjectName" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Database Error")
            End Try
        End Using
    End Function
    ''' <summary>
    ''' Every row with the given ProjectName gets the new serial number. No matching row gives no
    ''' change and no message.
    ''' </summary>
    Public Sub UpdateProjectSerialNo(ByVal ProjectName As String, ByVal SerialNo As Long)
        Dim sql As String = ""
        Dim cmd As OleDbCommand = Nothing
        Using ncon As New OleDbConnection(ConnectionString)
            Try
                ncon.Open()
            Catch ex As Exception
                MsgBox("Unable to open database" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Database Error")
                Exit Sub
            End Try
            Try
                sql = "UPDATE Projects SET SerialNo=" & SerialNo & " WHERE ProjectName=?"
                cmd = New OleDbCommand(sql, ncon)
                cmd.Parameters.AddWithValue("?", If(ProjectName, ""))
                cmd.ExecuteNonQuery()
            Catch ex As Exception
                MsgBox("Failed to update Estimate serial number" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Database Error")
            End Try
        End Using
    End Sub
    Public Sub UpdateUserPassword(ByVal UserID As String, ByVal NewPassword As String)
        Dim sql As String = ""
        Dim cmd As OleDbCommand = Nothing
        Using ncon As New OleDbConnection(ConnectionString)
            Try
                ncon.Open()
            Catch ex As Exception
                MsgBox("Unable to open database" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Database Error")
                Exit Sub
            End Try
            Try
                ' The password placeholder comes first, so NewPassword must be added before
                ' UserID.
                sql = "UPDATE Users SET [Password] = ? WHERE UserID=?"
                cmd = New OleDbCommand(sql, ncon)
                cmd.Parameters.AddWithValue("?", If(NewPassword, ""))
                cmd.Parameters.AddWithValue("?", If(UserID, ""))
                cmd.ExecuteNonQuery()
            Catch ex As Exception
                MsgBox("Failed to update user password" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Database Error")
            End Try
        End Using
    End Sub
    ''' <summary>
    ''' Only UserID is written, and the other columns take the table's defaults. A null Password is
    ''' later read back by UserPassword as "".
    ''' </summary>
    Public Sub AddUser(ByVal UserID As String)
        Dim sql As String = ""
        Dim cmd As OleDbCommand = Nothing
        Using ncon As New OleDbConnection(ConnectionString)
            Try
                ncon.Open()
            Catch ex As Exception
                MsgBox("Unable to open database" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Database Error")
                Exit Sub
            End Try
            Try
                sql = "INSERT INTO Users (UserID) VALUES(?)"
                cmd = New OleDbCommand(sql, ncon)
                cmd.Parameters.AddWithValue("?", If(UserID, ""))
                cmd.ExecuteNonQuery()
            Catch ex As Exception
                MsgBox("Failed to insert new user" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Database Error")
            End Try
        End Using
    End Sub
    ''' <summary>
    ''' Returns "Not found" when no row matches and when the database cannot be opened or the query
    ''' fails. No message is shown. It returns "" for a null password and otherwise the stored
    ''' value.
    ''' </summary>
    Public Function UserPassword(ByVal UserID As String) As String
        Dim sql As String = ""
        Dim cmd As OleDbCommand = Nothing
        UserPassword = "Not found"
        sql = ""
        Using ncon As New OleDbConnection(ConnectionString)
            Try
                ncon.Open()
            Catch
                Exit Function
            End Try
            Try
                sql = "SELECT [Password] FROM Users WHERE UserID=?"
                cmd = New OleDbCommand(sql, ncon)
                cmd.Parameters.AddWithValue("?", If(UserID, ""))
                Dim om As OleDbDataReader = cmd.ExecuteReader(CommandBehavior.Default)
                Do While om.Read
                    If IsDBNull(om(0)) Then
                        UserPassword = ""
                    Else
                        UserPassword = om(0)
                    End If
                Loop
                om.Close()
                om = Nothing
            Catch

            End Try
        End Using
    End Function

    ''' <summary>
    ''' Removes every Users row with this ID. An unknown ID deletes nothing and shows no message.
    ''' </summary>
    Public Sub DeleteUser(ByVal UserID As String)
        Dim sql As String = ""
        Dim cmd As OleDbCommand = Nothing
        Using ncon As New OleDbConnection(ConnectionString)
            Try
                ncon.Open()
            Catch ex As Exception
                MsgBox("Unable to open database" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Database Error")
                Exit Sub
            End Try
            Try
                sql = "DELETE FROM Users WHERE UserID=?"
                cmd = New OleDbCommand(sql, ncon)
                cmd.Parameters.AddWithValue("?", If(UserID, ""))
                cmd.ExecuteNonQuery()
            Catch ex As Exception
                MsgBox("Failed to delete user name" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Database Error")
            End Try
        End Using
    End Sub
    ''' <summary>
    ''' Returns 0 when there is no match, when SerialNo is null, and after any error, all without a
    ''' message. ProjectExists instead uses -1 for the not-found case.
    ''' </summary>
    Public Function ProjectSerialNo(ByVal ProjectName As String) As Long
        'Returns the serial number for the given project
        Dim cmd As OleDbCommand = Nothing
        ProjectSerialNo = 0
        Dim sql As String = ""
        Using ncon As New OleDbConnection(ConnectionString)
            Try
                ncon.Open()
            Catch ex As Exception
                Exit Function
            End Try
            Try
                sql = "SELECT SerialNo FROM Projects WHERE ProjectName=?"
                cmd = New OleDbCommand(sql, ncon)
                cmd.Parameters.AddWithValue("?", If(ProjectName, ""))
                Dim om As OleDbDataReader = cmd.ExecuteReader(CommandBehavior.Default)
                Do While om.Read
                    If Not IsDBNull(om(0)) Then
                        ProjectSerialNo = om(0)
                    End If
                Loop
                om.Close()
                om = Nothing
            Catch ex As Exception
            End Try
        End Using
    End Function
End Module
