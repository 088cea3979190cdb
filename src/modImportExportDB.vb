''' <summary>
''' Moves one estimate between Access databases through Jet OLE DB. ExportDatabase copies the
''' database at MDBPath into a folder named E_ plus the estimate under myPath. It then strips that
''' copy down to a single project's rows, drops four tables, copies the company image beside it and
''' hands the file to CompactRepair. RowsToImport and MDBEstimateName inspect such a file: one
''' totals the rows in five tables and the other reads its project name. ImportDatabase copies the
''' file's rows into the database named by ConnectionString under a possibly new name, merges lookup
''' rows not yet present, restores the company image and rewrites the folder's Images.txt. Many
''' steps catch and discard their own exceptions, so a failure there skips only that step and the
''' call carries on.
''' </summary>
Module modImportExportDB
    ''' <summary>
    ''' EstimateName picks the project to keep and also names the output, myPath\E_Name\Name.mdb,
    ''' while MDBPath is only read by the file copy. The steps run in order: folder, copy, table
    ''' drops, row deletes, image copy, compaction. Every step after the copy works on the copy
    ''' alone.
    ''' </summary>
    Public Sub ExportDatabase(ByVal EstimateName As String, ByVal MDBPath As String)
        Dim dbConnectionString As String

        ' CreateDirectory does nothing when the folder already exists. Any other failure is
        ' ignored here and then shows up as the copy below failing.
        Try
            System.IO.Directory.CreateDirectory(myPath & "\E_" & EstimateName)
        Catch ex1 As Exception

        End Try

        Try
            ' The overwrite flag True lets a repeat export of the same estimate replace the
            ' earlier file. This is the only failure in the method reported to the user, and it
            ' ends the export before anything else runs.
            System.IO.File.Copy(MDBPath, myPath & "\E_" & EstimateName & "\" & EstimateName & ".mdb", True)
        Catch ew9 As Exception
            MsgBox("iScope failed to copy the database" & vbNewLine & ew9.Message, MsgBoxStyle.Critical, "Error")
            Exit Sub
        End Try
        ' From here on every query targets the copy and never MDBPath, so the drops and deletes
        ' below leave the source database as it was.
        dbConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & myPath & "\E_" & EstimateName & "\" & EstimateName & ".mdb;Persist Security Info=False"
        Dim DBSql As String = ""

        ' This first connection only drops tables. If it cannot open, the method ends silently and
        ' leaves the full, untrimmed copy in place without compaction.
        Using myConnection As New OleDb.OleDbConnection(dbConnectionString)
            Try
                myConnection.Open()
            Catch ewe As Exception
                Exit Sub
            End Try
            ' Each DROP has its own Try, so a table missing from the source does not stop the
            ' remaining drops. RoomList, Macros, Preferences and MacroQK are left out of the
            ' exported file entirely.
            Try
                DBSql = "DROP TABLE [RoomList];"
                Dim myCommand As New OleDb.OleDbCommand(DBSql, myConnection)
                myCommand.ExecuteNonQuery()
            Catch ew3 As Exception

            End Try
            Try
                DBSql = "DROP TABLE [Macros];"
                Dim myCommand As New OleDb.OleDbCommand(DBSql, myConnection)
                myCommand.ExecuteNonQuery()
            Catch ew4 As Exception

            End Try
            Try
                DBSql = "DROP TABLE [Preferences];"
                Dim myCommand As New OleDb.OleDbCommand(DBSql, myConnection)
                myCommand.ExecuteNonQuery()
            Catch ex11 As Exception

            End Try
            Try
                DBSql = "DROP TABLE [MacroQK];"
                Dim myCommand As New OleDb.OleDbCommand(DBSql, myConnection)
                myCommand.ExecuteNonQuery()
            Catch ew6 As Exception
            End Try
        End Using
        ' The second connection trims rows and reads the company image. A failure to open it also
        ' exits quietly, which skips CompactRepair as well.
        Using myConnection As New OleDb.OleDbConnection(dbConnectionString)
            Try
                myConnection.Open()
            Catch ewe As Exception
                Exit Sub
            End Try
            Try
                ' Each DELETE keeps only rows whose ProjectName equals EstimateName, with
                ' apostrophes doubled, so O'Neil becomes the literal 'O''Neil'. Under SQL rules a
                ' NULL ProjectName never satisfies <>, so such rows are kept too. Tables outside
                ' these six, such as Companies, keep all their rows in the copy, which is where
                ' ImportDatabase later finds lookup rows.
                DBSql = "DELETE * FROM Projects WHERE ProjectName <> '" & Replace(EstimateName, "'", "''") & "'"
                Dim myCommand As New OleDb.OleDbCommand(DBSql, myConnection)
                myCommand.ExecuteNonQuery()
            Catch ewa As Exception

            End Try
            Try
                DBSql = "DELETE * FROM Buildings WHERE ProjectName <> '" & Replace(EstimateName, "'", "''") & "'"
                Dim myCommand As New OleDb.OleDbCommand(DBSql, myConnection)
                myCommand.ExecuteNonQuery()
            Catch ewb As Exception

            End Try
            Try
                DBSql = "DELETE * FROM Rooms WHERE ProjectName <> '" & Replace(EstimateName, "'", "''") & "'"
                Dim myCommand As New OleDb.OleDbCommand(DBSql, myConnection)
                myCommand.ExecuteNonQuery()
            Catch exc As Exception

            End Try
            Try
                DBSql = "DELETE * FROM Openings WHERE ProjectName <> '" & Replace(EstimateName, "'", "''") & "'"
                Dim myCommand As New OleDb.OleDbCommand(DBSql, myConnection)
                myCommand.ExecuteNonQuery()
            Catch exd As Exception

            End Try
            Try
                DBSql = "DELETE * FROM Fixtures WHERE ProjectName <> '" & Replace(EstimateName, "'", "''") & "'"
                Dim myCommand As New OleDb.OleDbCommand(DBSql, myConnection)
                myCommand.ExecuteNonQuery()
            Catch exe As Exception

            End Try

            Try
                ' Tasks is the sixth and last table trimmed by project name. Each delete has its
                ' own Try, so a missing table skips only its own trim.
                DBSql = "DELETE * FROM Tasks WHERE ProjectName <> '" & Replace(EstimateName, "'", "''") & "'"
                Dim myCommand As New OleDb.OleDbCommand(DBSql, myConnection)
                myCommand.ExecuteNonQuery()
            Catch exf As Exception

            End Try

            Try
                ' Finds the image path of the company that the kept project points at, through
                ' Projects.CompanyInfo and Companies.ShortCode. Only the first row is read. When
                ' nothing matches, Item(0) throws, the outer Catch swallows it and the export
                ' still goes on to CompactRepair.
                DBSql = "SELECT ImagePath FROM Companies WHERE ShortCode IN (SELECT CompanyInfo FROM Projects WHERE ProjectName = '" & Replace(EstimateName, "'", "''") & "')"
                Dim myCommand As New OleDb.OleDbCommand(DBSql, myConnection)
                Dim MDBReader As OleDb.OleDbDataReader = myCommand.ExecuteReader(CommandBehavior.Default)
                MDBReader.Read()

                If IsDBNull(MDBReader.Item(0)) Then
                Else
                    Try
                        ' The destination is the export folder plus whatever remains of the image
                        ' path after the C:\iScope5\Pictures prefix is removed. For
                        ' C:\iScope5\Pictures\logo.png that gives myPath\E_Name\logo.png. Copy
                        ' does not overwrite, so an existing file there throws and is left as it
                        ' was.
                        System.IO.File.Copy(MDBReader.Item(0), myPath & "\E_" & EstimateName & Replace(MDBReader.Item(0).ToString, "C:\iScope5\Pictures", ""))
                    Catch exx As Exception

                    End Try
                End If
                MDBReader.Close()
                MDBReader = Nothing
            Catch exf As Exception

            End Try
        End Using
        ' This runs after both connections are disposed, so the copy is closed when CompactRepair
        ' receives it.
        CompactRepair(myPath & "\E_" & EstimateName & "\" & EstimateName & ".mdb")
    End Sub

    ''' <summary>
    ''' Totals Count(*) over Projects, Buildings, Rooms, Openings and Tasks in the file at MDBPath;
    ''' Fixtures is not counted. For 1 project, 2 buildings, 12 rooms, 30 openings and 45 tasks it
    ''' returns 90. It returns 0 when the file cannot be opened.
    ''' </summary>
    Public Function RowsToImport(ByVal MDBPath As String) As Integer
        Dim dbConnectionString As String

        dbConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & MDBPath & ";Persist Security Info=False"
        Dim DBSql As String = ""
        Dim rowcount As Integer
        Using myConnection As New OleDb.OleDbConnection(dbConnectionString)
            Try
                myConnection.Open()
            Catch ewe As Exception
                ' GoTo leaves the Using block, which still disposes the connection, and returns
                ' the zero that rowcount starts with.
                GoTo ExitFunction
            End Try

            Try
                ' This first count assigns rather than adds, so it must stay first. Each count has
                ' its own Try, so a table that fails to be counted adds nothing to the total.
                DBSql = "SELECT Count(*) FROM Projects"
                Dim myCommand As New OleDb.OleDbCommand(DBSql, myConnection)
                Dim MDBReader As OleDb.OleDbDataReader = myCommand.ExecuteReader(CommandBehavior.Default)
                While MDBReader.Read()
                    rowcount = MDBReader.Item(0)
                End While
                MDBReader.Close()
                MDBReader = Nothing
            Catch ewa As Exception

            End Try

            Try
                DBSql = "SELECT Count(*) FROM Buildings"
                Dim myCommand As New OleDb.OleDbCommand(DBSql, myConnection)
                Dim MDBReader As OleDb.OleDbDataReader = myCommand.ExecuteReader(CommandBehavior.Default)
                While MDBReader.Read()
                    ' MDBReader.Item(0) is an Object, so this addition is late-bound and compiles
                    ' only with Option Strict off.
                    rowcount = rowcount + MDBReader.Item(0)
                End While
                MDBReader.Close()
                MDBReader = Nothing
            Catch ewab As Exception

            End Try

            Try
                DBSql = "SELECT Count(*) FROM Rooms"
                Dim myCommand As New OleDb.OleDbCommand(DBSql, myConnection)
                Dim MDBReader As OleDb.OleDbDataReader = myCommand.ExecuteReader(CommandBehavior.Default)
                While MDBReader.Read()
                    rowcount = rowcount + MDBReader.Item(0)
                End While
                MDBReader.Close()
                MDBReader = Nothing
            Catch ewac As Exception

            End Try

            Try
                DBSql = "SELECT Count(*) FROM Openings"
                Dim myCommand As New OleDb.OleDbCommand(DBSql, myConnection)
                Dim MDBReader As OleDb.OleDbDataReader = myCommand.ExecuteReader(CommandBehavior.Default)
                While MDBReader.Read()
                    rowcount = rowcount + MDBReader.Item(0)
                End While
                MDBReader.Close()
                MDBReader = Nothing
            Catch ewad As Exception

            End Try
            Try
                DBSql = "SELECT Count(*) FROM Tasks"
                Dim myCommand As New OleDb.OleDbCommand(DBSql, myConnection)
                Dim MDBReader As OleDb.OleDbDataReader = myCommand.ExecuteReader(CommandBehavior.Default)
                While MDBReader.Read()
                    rowcount = rowcount + MDBReader.Item(0)
                End While
                MDBReader.Close()
                MDBReader = Nothing
            Catch ewaf As Exception

            End Try
        End Using
ExitFunction:
        ' rowcount is already an Integer, so CInt changes nothing. The label is reached both after
        ' a failed open and after all the counts.
        Return CInt(rowcount)
    End Function

    ''' <summary>
    ''' Returns the ProjectName of the last row read from Projects in the file at MDBPath. It
    ''' returns an empty string when the file cannot be opened or Projects has no rows.
    ''' </summary>
    Public Function MDBEstimateName(ByVal MDBPath As String) As String
        Dim dbConnectionString As String
        Dim sEstimateName As String = ""
        dbConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & MDBPath & ";Persist Security Info=False"
        Dim DBSql As String = ""

        Using myConnection As New OleDb.OleDbConnection(dbConnectionString)
            Try
                myConnection.Open()
            Catch ewe As Exception
                GoTo ExitFunction
            End Try

            Try
                DBSql = "SELECT ProjectName FROM Projects"
                Dim myCommand As New OleDb.OleDbCommand(DBSql, myConnection)
                Dim MDBReader As OleDb.OleDbDataReader = myCommand.ExecuteReader(CommandBehavior.Default)
                While MDBReader.Read()
                    ' A null ProjectName cannot be assigned to a String, so the assignment throws
                    ' and the Catch keeps whatever name was read before it.
                    sEstimateName = MDBReader.Item(0)
                End While
                MDBReader.Close()
                MDBReader = Nothing
            Catch ewa As Exception

            End Try
        End Using
ExitFunction:
        Return sEstimateName
    End Function

    ''' <summary>
    ''' Copies an estimate from the file at MDBPath into the database named by ConnectionString. The
    ''' six project tables are copied row by row, with OrigEstimateName in a row's first column
    ''' swapped for NewEstimateName. Lookup tables are merged by key. EstimateDirectory, myPath\E_
    ''' plus the new name, is where the company image and Images.txt are looked for. Reads use one
    ''' connection to the file, while each written row opens its own short connection to the target.
    ''' </summary>
    Public Sub ImportDatabase(ByVal MDBPath As String, ByVal OrigEstimateName As String, ByVal NewEstimateName As String)
        Dim dbConnectionString As String
        Dim EstimateDirectory As String
        EstimateDirectory = myPath & "\E_" & NewEstimateName

        dbConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & MDBPath & ";Persist Security Info=False"
        Dim DBSql As String = ""

        Using myConnection As New OleDb.OleDbConnection(dbConnectionString)
            Try
                ' If the file cannot be opened, nothing is deleted or imported, because the
                ' DeleteProject call below has not run yet.
                myConnection.Open()
            Catch ewe As Exception
                Exit Sub
            End Try

            'Delete the project if it currently exists so information can be overwritten
            DeleteProject(NewEstimateName, False)

            ' Stripping runs after DeleteProject, so that call receives the name exactly as passed
            ' in. Every row inserted below carries the name without apostrophes, so the later
            ' doubling of apostrophes in NewEstimateName finds none to double.
            If NewEstimateName.Contains("'") Then
                NewEstimateName = Replace(NewEstimateName, "'", "")
            End If

            '*** PROJECTS ***
            Try
                ' Each project table follows one pattern: read every source row, build an INSERT
                ' that names all of its columns in brackets, and write it to the target. The
                ' tables run in a fixed order: Projects, Buildings, Rooms, Openings, Fixtures,
                ' Tasks.
                DBSql = "SELECT * FROM Projects"
                Dim myCommand As New OleDb.OleDbCommand(DBSql, myConnection)
                Dim MDBReader As OleDb.OleDbDataReader = myCommand.ExecuteReader(CommandBehavior.Default)
                While MDBReader.Read()
                    ' A new connection to the target is opened for each row and disposed at End
                    ' Using. Failing to open it ends the whole import with no message, and rows
                    ' already inserted stay in place.
                    Using myConnectionNew As New OleDb.OleDbConnection(ConnectionString)
                        Try
                            myConnectionNew.Open()
                        Catch exww As Exception
                            Exit Sub
                        End Try
                        Dim sqlins As String = "", ColCnt As Integer, ColVal As String = "", ColList As String = ""
                        Dim myCommandIns As OleDb.OleDbCommand
                        For ColCnt = 0 To MDBReader.FieldCount - 1
                            ' QuoteIdentifier throws for a column name containing a bracket. That
                            ' throw is outside the inner Try, so this section's outer Catch
                            ' swallows it and the rest of the table is skipped, while later tables
                            ' are still imported.
                            ColList &= QuoteIdentifier(MDBReader.GetName(ColCnt)) & ","
                            If IsDBNull(MDBReader.Item(ColCnt)) Then
                                ColVal &= "NULL,"
                            Else
                                ' Every non-null value is written as a quoted literal. Values
                                ' whose text is exactly False or True become '0' and '-1', Jet's
                                ' Yes/No numbers, in any column, including a text column holding
                                ' those words. Any other value has its apostrophes doubled.
                                Select Case MDBReader.Item(ColCnt).ToString
                                    Case "False"
                                        ColVal &= "'0',"
                                    Case "True"
                                        ColVal &= "'-1',"
                                    Case Else
                                        ColVal &= "'" & Replace(MDBReader.Item(ColCnt), "'", "''") & "',"
                                End Select
                            End If
                        Next
                        ' Mid drops the trailing comma the loop leaves behind, so 'a','b', becomes
                        ' 'a','b'. ColList is trimmed the same way.
                        ColVal = Mid(ColVal, 1, ColVal.Length - 1)
                        ColList = Mid(ColList, 1, ColList.Length - 1)
                        ' The project is renamed only when the first column holds OrigEstimateName
                        ' and another column follows it. With Orig Smith and New Jones,
                        ' 'Smith','Main St',NULL becomes 'Jones','Main St',NULL. The count
                        ' argument 1 leaves a later column that also reads Smith unchanged.
                        If ColVal.StartsWith("'" & Replace(OrigEstimateName, "'", "''") & "',") Then
                            ColVal = Replace(ColVal, "'" & Replace(OrigEstimateName, "'", "''") & "',", "'" & Replace(NewEstimateName, "'", "''") & "',", , 1)
                        End If

                        Try
                            ' A failed insert, such as a duplicate key, shows the statement and
                            ' the error and then ends the whole import. Rows already written stay,
                            ' and later tables are not imported.
                            sqlins = "INSERT INTO Projects (" & ColList & ") VALUES (" & ColVal & ")"
                            myCommandIns = New OleDb.OleDbCommand(sqlins, myConnectionNew)
                            myCommandIns.ExecuteNonQuery()
                        Catch befff As Exception
                            MsgBox("Failed SQL" & vbNewLine & sqlins & vbNewLine & befff.Message, MsgBoxStyle.Critical, "Error")
                            Exit Sub
                        End Try
                    End Using
                End While
                MDBReader.Close()
                MDBReader = Nothing
            Catch exwwb As Exception

            End Try

            '*** BUILDINGS ***
            Try
                ' This uses the same row copy as Projects. The rename again applies only if the
                ' project name is the first column of Buildings.
                DBSql = "SELECT * FROM Buildings"
                Dim myCommand As New OleDb.OleDbCommand(DBSql, myConnection)
                Dim MDBReader As OleDb.OleDbDataReader = myCommand.ExecuteReader(CommandBehavior.Default)
                While MDBReader.Read()
                    Using myConnectionnew As New OleDb.OleDbConnection(ConnectionString)
                        Try
                            myConnectionnew.Open()
                        Catch exww As Exception
                            Exit Sub
                        End Try
                        Dim sqlins As String = "", ColCnt As Integer, ColVal As String = "", ColList As String = ""
                        Dim myCommandIns As OleDb.OleDbCommand
                        For ColCnt = 0 To MDBReader.FieldCount - 1
                            ColList &= QuoteIdentifier(MDBReader.GetName(ColCnt)) & ","
                            If IsDBNull(MDBReader.Item(ColCnt)) Then
                                ColVal &= "NULL,"
                            Else
                                Select Case MDBReader.Item(ColCnt).ToString
                                    Case "False"
                                        ColVal &= "'0',"
                                    Case "True"
                                        ColVal &= "'-1',"
                                    Case Else
                                        ColVal &= "'" & Replace(MDBReader.Item(ColCnt), "'", "''") & "',"
                                End Select
                            End If
                        Next
                        ColVal = Mid(ColVal, 1, ColVal.Length - 1)
                        ColList = Mid(ColList, 1, ColList.Length - 1)
                        If ColVal.StartsWith("'" & Replace(OrigEstimateName, "'", "''") & "',") Then
                            ColVal = Replace(ColVal, "'" & Replace(OrigEstimateName, "'", "''") & "',", "'" & Replace(NewEstimateName, "'", "''") & "',", , 1)
                        End If

                        Try
                            sqlins = "INSERT INTO Buildings (" & ColList & ") VALUES (" & ColVal & ")"
                            myCommandIns = New OleDb.OleDbCommand(sqlins, myConnectionnew)
                            myCommandIns.ExecuteNonQuery()
                        Catch exx As Exception
                            MsgBox("Failed SQL" & vbNewLine & sqlins & vbNewLine & exx.Message, MsgBoxStyle.Critical, "Error")
                            Exit Sub
                        End Try
                    End Using
                End While
                MDBReader.Close()
                MDBReader = Nothing
            Catch exwab As Exception

            End Try


            '*** ROOMS ***
            Try
                ' Rooms is copied the same way, and a failed insert here also stops Openings,
                ' Fixtures, Tasks and every lookup merge after it.
                DBSql = "SELECT * FROM Rooms"
                Dim myCommand As New OleDb.OleDbCommand(DBSql, myConnection)
                Dim MDBReader As OleDb.OleDbDataReader = myCommand.ExecuteReader(CommandBehavior.Default)
                While MDBReader.Read()
                    Using myConnectionnew As New OleDb.OleDbConnection(ConnectionString)
                        Try
                            myConnectionnew.Open()
                        Catch exww As Exception
                            Exit Sub
                        End Try
                        Dim sqlins As String = "", ColCnt As Integer, ColVal As String = "", ColList As String = ""
                        Dim myCommandIns As OleDb.OleDbCommand
                        For ColCnt = 0 To MDBReader.FieldCount - 1
                            ColList &= QuoteIdentifier(MDBReader.GetName(ColCnt)) & ","
                            If IsDBNull(MDBReader.Item(ColCnt)) Then
                                ColVal &= "NULL,"
                            Else
                                Select Case MDBReader.Item(ColCnt).ToString
                                    Case "False"
                                        ColVal &= "'0',"
                                    Case "True"
                                        ColVal &= "'-1',"
                                    Case Else
                                        ColVal &= "'" & Replace(MDBReader.Item(ColCnt), "'", "''") & "',"
                                End Select
                            End If
                        Next
                        ColVal = Mid(ColVal, 1, ColVal.Length - 1)
                        ColList = Mid(ColList, 1, ColList.Length - 1)
                        If ColVal.StartsWith("'" & Replace(OrigEstimateName, "'", "''") & "',") Then
                            ColVal = Replace(ColVal, "'" & Replace(OrigEstimateName, "'", "''") & "',", "'" & Replace(NewEstimateName, "'", "''") & "',", , 1)
                        End If

                        Try
                            sqlins = "INSERT INTO Rooms (" & ColList & ") VALUES (" & ColVal & ")"
                            myCommandIns = New OleDb.OleDbCommand(sqlins, myConnectionnew)
                            myCommandIns.ExecuteNonQuery()
                        Catch exx As Exception
                            MsgBox("Failed SQL" & vbNewLine & sqlins & vbNewLine & exx.Message, MsgBoxStyle.Critical, "Error")
                            Exit Sub
                        End Try
                    End Using
                End While
                MDBReader.Close()
                MDBReader = Nothing
            Catch exwac As Exception

            End Try

            '*** OPENINGS ***
            Try
                ' Openings is copied with the same pattern and the same first-column rename rule.
                DBSql = "SELECT * FROM Openings"
                Dim myCommand As New OleDb.OleDbCommand(DBSql, myConnection)
                Dim MDBReader As OleDb.OleDbDataReader = myCommand.ExecuteReader(CommandBehavior.Default)
                While MDBReader.Read()
                    Using myConnectionnew As New OleDb.OleDbConnection(ConnectionString)
                        Try
                            myConnectionnew.Open()
                        Catch exww As Exception
                            Exit Sub
                        End Try
                        Dim sqlins As String = "", ColCnt As Integer, ColVal As String = "", ColList As String = ""
                        Dim myCommandIns As OleDb.OleDbCommand
                        For ColCnt = 0 To MDBReader.FieldCount - 1
                            ColList &= QuoteIdentifier(MDBReader.GetName(ColCnt)) & ","
                            If IsDBNull(MDBReader.Item(ColCnt)) Then
                                ColVal &= "NULL,"
                            Else
                                Select Case MDBReader.Item(ColCnt).ToString
                                    Case "False"
                                        ColVal &= "'0',"
                                    Case "True"
                                        ColVal &= "'-1',"
                                    Case Else
                                        ColVal &= "'" & Replace(MDBReader.Item(ColCnt), "'", "''") & "',"
                                End Select
                            End If
                        Next
                        ColVal = Mid(ColVal, 1, ColVal.Length - 1)
                        ColList = Mid(ColList, 1, ColList.Length - 1)
                        If ColVal.StartsWith("'" & Replace(OrigEstimateName, "'", "''") & "',") Then
                            ColVal = Replace(ColVal, "'" & Replace(OrigEstimateName, "'", "''") & "',", "'" & Replace(NewEstimateName, "'", "''") & "',", , 1)
                        End If

                        Try
                            sqlins = "INSERT INTO Openings (" & ColList & ") VALUES (" & ColVal & ")"
                            myCommandIns = New OleDb.OleDbCommand(sqlins, myConnectionnew)
                            myCommandIns.ExecuteNonQuery()
                        Catch exx As Exception
                            MsgBox("Failed SQL" & vbNewLine & sqlins & vbNewLine & exx.Message, MsgBoxStyle.Critical, "Error")
                            Exit Sub
                        End Try
                    End Using
                End While
                MDBReader.Close()
                MDBReader = Nothing
            Catch exwad As Exception

            End Try

            '*** FIXTURES ***
            Try
                ' Fixtures is copied even though RowsToImport does not count it.
                DBSql = "SELECT * FROM Fixtures"
                Dim myCommand As New OleDb.OleDbCommand(DBSql, myConnection)
                Dim MDBReader As OleDb.OleDbDataReader = myCommand.ExecuteReader(CommandBehavior.Default)
                While MDBReader.Read()
                    Using myConnectionnew As New OleDb.OleDbConnection(ConnectionString)
                        Try
                            myConnectionnew.Open()
                        Catch exww As Exception
                            Exit Sub
                        End Try
                        Dim sqlins As String = "", ColCnt As Integer, ColVal As String = "", ColList As String = ""
                        Dim myCommandIns As OleDb.OleDbCommand
                        For ColCnt = 0 To MDBReader.FieldCount - 1
                            ColList &= QuoteIdentifier(MDBReader.GetName(ColCnt)) & ","
                            If IsDBNull(MDBReader.Item(ColCnt)) Then
                                ColVal &= "NULL,"
                            Else
                                Select Case MDBReader.Item(ColCnt).ToString
                                    Case "False"
                                        ColVal &= "'0',"
                                    Case "True"
                                        ColVal &= "'-1',"
                                    Case Else
                                        ColVal &= "'" & Replace(MDBReader.Item(ColCnt), "'", "''") & "',"
                                End Select
                            End If
                        Next
                        ColVal = Mid(ColVal, 1, ColVal.Length - 1)
                        ColList = Mid(ColList, 1, ColList.Length - 1)
                        If ColVal.StartsWith("'" & Replace(OrigEstimateName, "'", "''") & "',") Then
                            ColVal = Replace(ColVal, "'" & Replace(OrigEstimateName, "'", "''") & "',", "'" & Replace(NewEstimateName, "'", "''") & "',", , 1)
                        End If

                        Try
                            sqlins = "INSERT INTO Fixtures (" & ColList & ") VALUES (" & ColVal & ")"
                            myCommandIns = New OleDb.OleDbCommand(sqlins, myConnectionnew)
                            myCommandIns.ExecuteNonQuery()
                        Catch exx As Exception
                            MsgBox("Failed SQL" & vbNewLine & sqlins & vbNewLine & exx.Message, MsgBoxStyle.Critical, "Error")
                            Exit Sub
                        End Try
                    End Using
                End While
                MDBReader.Close()
                MDBReader = Nothing
            Catch exwaf As Exception

            End Try

            '*** TASKS ***
            Try
                ' Tasks is the last table copied row by row; everything after it merges instead of
                ' copying.
                DBSql = "SELECT * FROM Tasks"
                Dim myCommand As New OleDb.OleDbCommand(DBSql, myConnection)
                Dim MDBReader As OleDb.OleDbDataReader = myCommand.ExecuteReader(CommandBehavior.Default)
                While MDBReader.Read()
                    Using myConnectionnew As New OleDb.OleDbConnection(ConnectionString)
                        Try
                            myConnectionnew.Open()
                        Catch exww As Exception
                            Exit Sub
                        End Try
                        Dim sqlins As String = "", ColCnt As Integer, ColVal As String = "", ColList As String = ""
                        Dim myCommandIns As OleDb.OleDbCommand
                        For ColCnt = 0 To MDBReader.FieldCount - 1
                            ColList &= QuoteIdentifier(MDBReader.GetName(ColCnt)) & ","
                            If IsDBNull(MDBReader.Item(ColCnt)) Then
                                ColVal &= "NULL,"
                            Else
                                Select Case MDBReader.Item(ColCnt).ToString
                                    Case "False"
                                        ColVal &= "'0',"
                                    Case "True"
                                        ColVal &= "'-1',"
                                    Case Else
                                        ColVal &= "'" & Replace(MDBReader.Item(ColCnt), "'", "''") & "',"
                                End Select
                            End If
                        Next
                        ColVal = Mid(ColVal, 1, ColVal.Length - 1)
                        ColList = Mid(ColList, 1, ColList.Length - 1)
                        If ColVal.StartsWith("'" & Replace(OrigEstimateName, "'", "''") & "',") Then
                            ColVal = Replace(ColVal, "'" & Replace(OrigEstimateName, "'", "''") & "',", "'" & Replace(NewEstimateName, "'", "''") & "',", , 1)
                        End If

                        Try
                            sqlins = "INSERT INTO Tasks (" & ColList & ") VALUES (" & ColVal & ")"
                            myCommandIns = New OleDb.OleDbCommand(sqlins, myConnectionnew)
                            myCommandIns.ExecuteNonQuery()
                        Catch exx As Exception
                            MsgBox("Failed SQL" & vbNewLine & sqlins & vbNewLine & exx.Message, MsgBoxStyle.Critical, "Error")
                            Exit Sub
                        End Try
                    End Using
                End While
                MDBReader.Close()
                MDBReader = Nothing
            Catch exwaf As Exception

            End Try

            '*** PROCESS LIST ***
            Try
                ' From here on, lookup tables are merged: a source row is inserted only when no
                ' target row has the same key. Existing target rows are never changed, so the
                ' target's version wins on a clash.
                DBSql = "SELECT * FROM Processes"
                Dim myCommand As New OleDb.OleDbCommand(DBSql, myConnection)
                Dim MDBReader As OleDb.OleDbDataReader = myCommand.ExecuteReader(CommandBehavior.Default)
                While MDBReader.Read()

                    Using myConnectionNew As New OleDb.OleDbConnection(ConnectionString)
                        Try
                            myConnectionNew.Open()
                        Catch exww As Exception
                            Exit Sub
                        End Try
                        Dim SQLCheck As String, MyCommandCheck As OleDb.OleDbCommand, MDBReaderCheck As OleDb.OleDbDataReader
                        ' The existence check uses a concatenated literal with apostrophes
                        ' doubled, while the insert uses positional ? parameters. OleDb binds
                        ' those by order, so the @p names are only labels.
                        SQLCheck = "SELECT * FROM Processes WHERE Code='" & Replace(MDBReader.Item("Code").ToString, "'", "''") & "'"
                        MyCommandCheck = New OleDb.OleDbCommand(SQLCheck, myConnectionNew)
                        MDBReaderCheck = MyCommandCheck.ExecuteReader(CommandBehavior.Default)
                        If Not MDBReaderCheck.HasRows Then
                            Try
                                ' The INSERT has no column list, so it succeeds only if the target
                                ' Processes table has three columns in the source's order. A
                                ' failure is swallowed and that row is skipped.
                                SQLCheck = "INSERT INTO Processes VALUES (?, ?, ?)"
                                MyCommandCheck = New OleDb.OleDbCommand(SQLCheck, myConnectionNew)
                                MyCommandCheck.Parameters.AddWithValue("@p1", MDBReader.Item(0).ToString)
                                MyCommandCheck.Parameters.AddWithValue("@p2", MDBReader.Item(1).ToString)
                                MyCommandCheck.Parameters.AddWithValue("@p3", MDBReader.Item(2))
                                MyCommandCheck.ExecuteNonQuery()
                            Catch exx As Exception
                            End Try
                        End If
                    End Using
                End While
                MDBReader.Close()
                MDBReader = Nothing
            Catch exwaf As Exception

            End Try

            '*** MEASURES ***
            Try
                DBSql = "SELECT * FROM Measures"
                Dim myCommand As New OleDb.OleDbCommand(DBSql, myConnection)
                Dim MDBReader As OleDb.OleDbDataReader = myCommand.ExecuteReader(CommandBehavior.Default)
                While MDBReader.Read()

                    Using myConnectionNew As New OleDb.OleDbConnection(ConnectionString)
                        Try
                            myConnectionNew.Open()
                        Catch exww As Exception
                            Exit Sub
                        End Try
                        Dim SQLCheck As String, MyCommandCheck As OleDb.OleDbCommand, MDBReaderCheck As OleDb.OleDbDataReader
                        ' Measures is checked by Code like Processes. Its two values are inserted
                        ' as quoted text rather than parameters, so a null value arrives as an
                        ' empty string.
                        SQLCheck = "SELECT * FROM Measures WHERE Code='" & Replace(MDBReader.Item("Code").ToString, "'", "''") & "'"
                        MyCommandCheck = New OleDb.OleDbCommand(SQLCheck, myConnectionNew)
                        MDBReaderCheck = MyCommandCheck.ExecuteReader(CommandBehavior.Default)
                        If Not MDBReaderCheck.HasRows Then
                            Try
                                SQLCheck = "INSERT INTO Measures VALUES ('" & Replace(MDBReader.Item(0).ToString, "'", "''") & "','" & Replace(MDBReader.Item(1).ToString, "'", "''") & "')"
                                MyCommandCheck = New OleDb.OleDbCommand(SQLCheck, myConnectionNew)
                                MyCommandCheck.ExecuteNonQuery()
                            Catch exx As Exception
                            End Try
                        End If
                    End Using
                End While
                MDBReader.Close()
                MDBReader = Nothing
            Catch exwaf As Exception

            End Try

            '*** COMPANIES ***
            Try
                ' The join limits companies to those a project in the file refers to. When several
                ' projects share a company, its row comes back more than once, and after the first
                ' insert the existence check makes the repeats no-ops.
                DBSql = "SELECT C.* FROM Projects P INNER JOIN Companies C ON P.CompanyInfo=C.ShortCode"
                Dim myCommand As New OleDb.OleDbCommand(DBSql, myConnection)
                Dim MDBReader As OleDb.OleDbDataReader = myCommand.ExecuteReader(CommandBehavior.Default)
                While MDBReader.Read()
                    Using myConnectionNew As New OleDb.OleDbConnection(ConnectionString)
                        Try
                            myConnectionNew.Open()
                        Catch exww As Exception
                            Exit Sub
                        End Try
                        Dim SQLCheck As String, MyCommandCheck As OleDb.OleDbCommand, MDBReaderCheck As OleDb.OleDbDataReader
                        ' Column 0 of C.* is used as the ShortCode key and column 3 as a file path
                        ' below, so both depend on the Companies column order.
                        SQLCheck = "SELECT * FROM Companies WHERE ShortCode='" & Replace(MDBReader.Item(0).ToString, "'", "''") & "'"
                        MyCommandCheck = New OleDb.OleDbCommand(SQLCheck, myConnectionNew)
                        MDBReaderCheck = MyCommandCheck.ExecuteReader(CommandBehavior.Default)
                        If Not MDBReaderCheck.HasRows Then
                            Try
                                SQLCheck = "INSERT INTO Companies VALUES (?, ?, ?, ?, ?, ?)"
                                MyCommandCheck = New OleDb.OleDbCommand(SQLCheck, myConnectionNew)
                                MyCommandCheck.Parameters.AddWithValue("@p1", MDBReader.Item(0).ToString)
                                MyCommandCheck.Parameters.AddWithValue("@p2", MDBReader.Item(1).ToString)
                                MyCommandCheck.Parameters.AddWithValue("@p3", MDBReader.Item(2).ToString)
                                MyCommandCheck.Parameters.AddWithValue("@p4", MDBReader.Item(3).ToString)
                                MyCommandCheck.Parameters.AddWithValue("@p5", MDBReader.Item(4).ToString)
                                MyCommandCheck.Parameters.AddWithValue("@p6", MDBReader.Item(5))
                                MyCommandCheck.ExecuteNonQuery()
                            Catch exx As Exception
                            End Try
                        End If
                        ' This runs whether or not the company row was new, so an existing company
                        ' still gets its image copied back. The image is looked for in
                        ' EstimateDirectory by its bare file name.
                        If Not IsDBNull(MDBReader.Item(3)) Then
                            Try
                                Dim CompanyInfo As New System.IO.FileInfo(CStr(MDBReader.Item(3)))
                                ' Only into the Pictures folder (the program's, or the C:\iScope5 one that the export strips).
                                If CompanyInfo.DirectoryName.Equals(System.IO.Path.GetFullPath(myPath & "\Pictures"), StringComparison.OrdinalIgnoreCase) OrElse CompanyInfo.DirectoryName.Equals(System.IO.Path.GetFullPath("C:\iScope5\Pictures"), StringComparison.OrdinalIgnoreCase) Then
                                    ' Copy does not overwrite, so an image already at the stored
                                    ' path throws and is left alone. A file missing from
                                    ' EstimateDirectory is skipped the same way.
                                    System.IO.File.Copy(EstimateDirectory & "\" & CompanyInfo.Name, CompanyInfo.FullName)
                                End If
                            Catch ex As Exception

                            End Try
                        End If
                    End Using
                End While
                MDBReader.Close()
                MDBReader = Nothing
            Catch exwaf As Exception

            End Try

            '*** OPENING STATEMENTS ***
            Try
                ' Brings over only the opening statements that a project in the file refers to
                ' through Projects.OpeningStatement. Each is inserted when its Code is absent from
                ' the target.
                DBSql = "SELECT O.* FROM Projects P INNER JOIN OpeningStatements O ON P.OpeningStatement=O.Code"
                Dim myCommand As New OleDb.OleDbCommand(DBSql, myConnection)
                Dim MDBReader As OleDb.OleDbDataReader = myCommand.ExecuteReader(CommandBehavior.Default)
                While MDBReader.Read()
                    Using myConnectionNew As New OleDb.OleDbConnection(ConnectionString)
                        Try
                            myConnectionNew.Open()
                        Catch exww As Exception
                            Exit Sub
                        End Try
                        Dim SQLCheck As String, MyCommandCheck As OleDb.OleDbCommand, MDBReaderCheck As OleDb.OleDbDataReader
                        SQLCheck = "SELECT * FROM OpeningStatements WHERE Code='" & Replace(MDBReader.Item(0).ToString, "'", "''") & "'"
                        MyCommandCheck = New OleDb.OleDbCommand(SQLCheck, myConnectionNew)
                        MDBReaderCheck = MyCommandCheck.ExecuteReader(CommandBehavior.Default)
                        If Not MDBReaderCheck.HasRows Then
                            Try
                                ' The four positional parameters rely on the target table having
                                ' four columns in the source's order.
                                SQLCheck = "INSERT INTO OpeningStatements VALUES (?, ?, ?, ?)"
                                MyCommandCheck = New OleDb.OleDbCommand(SQLCheck, myConnectionNew)
                                MyCommandCheck.Parameters.AddWithValue("@p1", MDBReader.Item(0).ToString)
                                MyCommandCheck.Parameters.AddWithValue("@p2", MDBReader.Item(1).ToString)
                                MyCommandCheck.Parameters.AddWithValue("@p3", MDBReader.Item(2))
                                MyCommandCheck.Parameters.AddWithValue("@p4", MDBReader.Item(3))
                                MyCommandCheck.ExecuteNonQuery()
                            Catch exx As Exception

                            End Try
                        End If
                    End Using
                End While
                MDBReader.Close()
                MDBReader = Nothing
            Catch exwaf As Exception

            End Try

            '*** BILLTO ***
            Dim BillTo As String = ""
            Try
                ' With several Projects rows, the last BillTo read wins. A null BillTo makes CStr
                ' throw, leaving BillTo empty, so the lookup below then searches for an empty
                ' name.
                DBSql = "SELECT BillTo FROM Projects"
                Dim myCommand As New OleDb.OleDbCommand(DBSql, myConnection)
                Dim MDBReader As OleDb.OleDbDataReader = myCommand.ExecuteReader(CommandBehavior.Default)
                While MDBReader.Read()
                    BillTo = CStr(MDBReader.Item(0))
                End While
                MDBReader.Close()
                MDBReader = Nothing
            Catch exwaf As Exception

            End Try
            Try
                ' The bill-to rows are read from the file, not the target. Each is inserted unless
                ' the target already has a row whose BillToName equals its first column.
                DBSql = "SELECT * FROM BillTo WHERE BillToName='" & Replace(BillTo, "'", "''") & "'"
                Dim myCommand As New OleDb.OleDbCommand(DBSql, myConnection)
                Dim MDBReader As OleDb.OleDbDataReader = myCommand.ExecuteReader(CommandBehavior.Default)
                While MDBReader.Read()

                    Using myConnectionNew As New OleDb.OleDbConnection(ConnectionString)
                        Try
                            myConnectionNew.Open()
                        Catch exww As Exception
                            Exit Sub
                        End Try
                        Dim SQLCheck As String, MyCommandCheck As OleDb.OleDbCommand, MDBReaderCheck As OleDb.OleDbDataReader
                        SQLCheck = "SELECT * FROM BillTo WHERE BillToName='" & Replace(MDBReader.Item(0).ToString, "'", "''") & "'"
                        MyCommandCheck = New OleDb.OleDbCommand(SQLCheck, myConnectionNew)
                        MDBReaderCheck = MyCommandCheck.ExecuteReader(CommandBehavior.Default)
                        If Not MDBReaderCheck.HasRows Then
                            Try
                                ' All seven values go in as quoted text, so nulls become empty
                                ' strings, and the target table must have exactly seven columns.
                                SQLCheck = "INSERT INTO BillTo VALUES ('" & Replace(MDBReader.Item(0).ToString, "'", "''") & "','" & Replace(MDBReader.Item(1).ToString, "'", "''") & "','" & Replace(MDBReader.Item(2).ToString, "'", "''") & "','" & Replace(MDBReader.Item(3).ToString, "'", "''") & "','" & Replace(MDBReader.Item(4).ToString, "'", "''") & "','" & Replace(MDBReader.Item(5).ToString, "'", "''") & "','" & Replace(MDBReader.Item(6).ToString, "'", "''") & "')"
                                MyCommandCheck = New OleDb.OleDbCommand(SQLCheck, myConnectionNew)
                                MyCommandCheck.ExecuteNonQuery()
                            Catch exx As Exception

                            End Try
                        End If
                    End Using
                End While
                MDBReader.Close()
                MDBReader = Nothing
            Catch exwaf As Exception
                ' Unlike the other lookup merges, a failure here is shown to the user, and the
                ' import still goes on to Depreciation.
                MsgBox(exwaf.Message)

            End Try

            '*** DEPRECIATION ***
            Try
                ' A row belongs to the estimate when its second column equals OrigEstimateName
                ' after trimming, or begins with OrigEstimateName followed by a pipe. Each such
                ' row replaces any target row with the same Data value and is inserted again with
                ' the name changed.
                DBSql = "SELECT * FROM Depreciation"
                Dim myCommand As New OleDb.OleDbCommand(DBSql, myConnection)
                Dim MDBReader As OleDb.OleDbDataReader = myCommand.ExecuteReader(CommandBehavior.Default)
                While MDBReader.Read()
                    ' Trim on a null second column throws, and the outer Catch then skips every
                    ' remaining depreciation row. Or evaluates both sides, so StartsWith runs even
                    ' when the first test is true.
                    If Trim(MDBReader.Item(1)) = Trim(OrigEstimateName) Or MDBReader.Item(1).ToString.StartsWith(OrigEstimateName & "|") Then
                        Using myConnectionNew As New OleDb.OleDbConnection(ConnectionString)
                            Try
                                myConnectionNew.Open()
                            Catch exww As Exception
                                Exit Sub
                            End Try
                            Try
                                ' The delete matches the unrenamed source value, so it removes a
                                ' target row that still carries OrigEstimateName in Data.
                                Dim SQLDel As String = "DELETE FROM Depreciation WHERE Data='" & Replace(MDBReader.Item(1).ToString, "'", "''") & "'"
                                Dim MyCommandDel As New OleDb.OleDbCommand(SQLDel, myConnectionNew)
                                MyCommandDel.ExecuteNonQuery()
                            Catch ex As Exception

                            End Try
                            Try
                                Dim SQLIns As String = "INSERT INTO Depreciation VALUES (?, ?, ?)"
                                Dim MyCommandIns As New OleDb.OleDbCommand(SQLIns, myConnectionNew)
                                MyCommandIns.Parameters.AddWithValue("@p1", MDBReader.Item(0).ToString)
                                ' Replace changes every occurrence, not only the leading one. With
                                ' Orig Smith and New Jones, Smith|Roof becomes Jones|Roof, and
                                ' Smith appearing later in the value changes there as well.
                                MyCommandIns.Parameters.AddWithValue("@p2", Replace(MDBReader.Item(1), OrigEstimateName, NewEstimateName))
                                MyCommandIns.Parameters.AddWithValue("@p3", MDBReader.Item(2))
                                MyCommandIns.ExecuteNonQuery()

                            Catch ex As Exception

                            End Try
                        End Using
                    End If
                End While
                MDBReader.Close()
                MDBReader = Nothing
            Catch exwaf As Exception
            End Try
        End Using

        'Rename the pictures

        Try
            ' Images.txt holds one image per line as pipe-separated fields, the first a path, and
            ' only the first three fields are kept. Each line is rewritten to point at the same
            ' file name inside EstimateDirectory, so C:\Old\pic1.jpg|x|y becomes
            ' myPath\E_New\pic1.jpg|x|y.
            Dim sr As New System.IO.StreamReader(EstimateDirectory & "\Images.txt")
            While sr.EndOfStream = False
                Dim sLine As String = sr.ReadLine
                Dim ImageInfo() As String = Split(sLine, "|")

                ' FileInfo is used only to take the file name; the old path does not have to
                ' exist.
                Dim img As New System.IO.FileInfo(ImageInfo(0))

                ' Rewritten lines collect in Temp.txt, which replaces Images.txt only after the
                ' whole file is read. A line with fewer than three fields throws, and Images.txt
                ' is then left unchanged.
                System.IO.File.AppendAllText(EstimateDirectory & "\Temp.txt", EstimateDirectory & "\" & img.Name & "|" & ImageInfo(1) & "|" & ImageInfo(2) & vbNewLine)

            End While
            sr.Close()
            sr = Nothing
            ' The original is deleted first because Rename fails when the new name already exists.
            System.IO.File.Delete(EstimateDirectory & "\Images.txt")
            Rename(EstimateDirectory & "\Temp.txt", EstimateDirectory & "\Images.txt")
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Wraps a column name in square brackets so names with spaces or reserved words work in the
    ''' INSERT column list. A name that already contains a bracket cannot be wrapped this way and
    ''' throws ArgumentException instead.
    ''' </summary>
    Private Function QuoteIdentifier(ByVal Name As String) As String
        If Name.IndexOfAny(New Char() {"["c, "]"c}) >= 0 Then
            Throw New ArgumentException("Invalid column name: " & Name)
        End If
        Return "[" & Name & "]"
    End Function
End Module
