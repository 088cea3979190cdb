' Stores two kinds of user macros in an OLE DB database through the shared ConnectionString, and
' rebuilds the module-level collections colPictureNoteMacros, colMacros and colMacroGroups from
' it. Picture note macros are saved wholesale: the PictureNotes table is emptied and refilled from
' the collection, then loaded back by grouping rows on MacroName. Regular macros live in the
' Macros table as one row per code item, keyed by MacroGroup, MacroName and a 1-based ID. A row
' with ID 0 and name "_" marks that a group exists, and a macro's shortcut is kept on its ID 1
' row. SaveMacro appends items and DeleteMacroItem renumbers them, while MoveMacro and CopyMacro
' replay a macro's rows through SaveMacro into another group; each public method opens its own
' connection and either reports errors by message box or ignores them.
Partial Friend Module modDB
    ''' <summary>
    ''' Rewrites the whole PictureNotes table from colPictureNoteMacros, one row per note carrying
    ''' its macro's name, so the table matches memory only after a full run.
    ''' </summary>
    Public Sub SavePictureMacros()
        'save all picture note macros to database

        Dim strSQL As String = ""

        'open the db connection
        Using cn As New OleDb.OleDbConnection(ConnectionString)
            ' A failed open shows the error and returns before anything is deleted, so the saved
            ' notes stay as they were.
            Try
                cn.Open()
            Catch ex As Exception
                MsgBox("Unable to open database" & vbNewLine & ex.Message, MsgBoxStyle.Critical, "Database Error")
                Exit Sub
            End Try

            'first clear existing saved macros from DB
            Try
                ' Removing every row first makes the inserts below a replacement rather than a
                ' merge; an error here is swallowed and the inserts still run, adding to whatever
                ' rows remain.
                strSQL = "DELETE FROM PictureNotes"
                Dim cmd As OleDb.OleDbCommand
                cmd = New OleDb.OleDbCommand(strSQL, cn)
                cmd.ExecuteNonQuery()
            Catch exp As Exception
            End Try

            'now that existing pic macros are deleted, add the fresh ones to the DB
            For Each pnm As clsPictureNoteMacro In colPictureNoteMacros
                For Each pn As clsPictureNote In pnm.colNotes
                    Try
                        ' The VALUES list names no columns, so the three values must follow the
                        ' table's column order: macro name, note title, note text.
                        strSQL = "INSERT INTO PictureNotes VALUES(?,?,?)"
                        Dim cmd As OleDb.OleDbCommand
                        cmd = New OleDb.OleDbCommand(strSQL, cn)
                        ' OleDb binds ? placeholders by position, so the parameter names are only
                        ' labels and the Add order must follow the placeholders; Nothing
                        ' properties are stored as empty strings.
                        cmd.Parameters.AddWithValue("@MacroName", If(pnm.MacroName, ""))
                        cmd.Parameters.AddWithValue("@NoteTitle", If(pn.NoteTitle, ""))
                        cmd.Parameters.AddWithValue("@NoteText", If(pn.NoteText, ""))
                        cmd.ExecuteNonQuery()
                    Catch ex As Exception
                        ' Stops at the first failed insert; the delete has already run, so the
                        ' table then holds only the notes inserted before the failure.
                        MsgBox("Error in SavePictureMacros" & vbNewLine & ex.Message & vbNewLine & strSQL, MsgBoxStyle.Critical, "Database Error")
                        Exit Sub
                    End Try
                Next
            Next
        End Using
    End Sub
    ''' <summary>
    ''' Rebuilds colPictureNoteMacros from PictureNotes, turning each run of rows that share a
    ''' MacroName into one clsPictureNoteMacro whose notes are those rows.
    ''' </summary>
    Public Sub LoadPictureMacros()
        'loads all picture note macros from database into arraylist

        Dim drd As OleDb.OleDbDataReader
        Dim cmd As OleDb.OleDbCommand
        Dim curMacro As String = ""
        Dim curpnm As New clsPictureNoteMacro
        Dim curpn As New clsPictureNote
        Dim strSQL As String = ""

        ' Clearing first means an open or read failure leaves the collection empty or partly
        ' filled rather than holding the previous macros.
        colPictureNoteMacros.Clear()

        'open the db connection
        Using cn As New OleDb.OleDbConnection(ConnectionString)
            Try
                cn.Open()
            Catch ex As Exception
                MsgBox("Unable to open database" & vbNewLine & ex.Message, MsgBoxStyle.Critical, "Database Error")
                Exit Sub
            End Try

            Try
                ' Ordering by MacroName puts all notes of a macro next to each other, which the
                ' change-of-name test below relies on to collect them into one macro.
                strSQL = "SELECT * FROM PictureNotes ORDER BY MacroName"
                cmd = New OleDb.OleDbCommand(strSQL, cn)
                drd = cmd.ExecuteReader(CommandBehavior.Default)
                While drd.Read
                    ' A name different from the previous row starts a new macro. Example: rows
                    ' (A,t1),(A,t2),(B,t3) give macro A with two notes and macro B with one;
                    ' curMacro starts empty, so the first row starts a macro unless its own name
                    ' is empty.
                    If drd!MacroName <> curMacro Then
                        'new macro, save off old notes
                        If curMacro.Length > 0 Then
                            colPictureNoteMacros.Add(curpnm)
                        End If
                        curpnm = New clsPictureNoteMacro
                        curpnm.MacroName = drd!MacroName
                        curMacro = drd!MacroName
                    End If
                    curpn = New clsPictureNote
                    curpn.NoteTitle = drd!NoteTitle
                    curpn.NoteText = drd!NoteText
                    'now add this note to the current macro
                    curpnm.colNotes.Add(curpn)
                End While
                'leaving loop, save off last macro
                If curMacro.Length > 0 Then
                    colPictureNoteMacros.Add(curpnm)
                End If
                drd.Close()
                drd = Nothing
            Catch ex As Exception
                MsgBox("Error in LoadPictureMacros" & vbNewLine & ex.Message, MsgBoxStyle.Critical, "Database Error")
                Exit Sub
            End Try
        End Using
    End Sub
    ''' <summary>
    ''' Rebuilds colMacros and colMacroGroups from the Macros table, creating a group for every
    ''' distinct MacroGroup and a macro item for every row with a positive ID.
    ''' </summary>
    Public Sub LoadMacros()
        'load macros from db into globals

        Dim drd As OleDb.OleDbDataReader
        Dim cmd As OleDb.OleDbCommand
        Dim curGroup As New clsMacroGroup
        Dim curMacro As clsMacro
        Dim strSQL As String = ""

        colMacros.Clear()
        colMacroGroups.Clear()

        'open the db connection
        Using cn As New OleDb.OleDbConnection(ConnectionString)
            Try
                cn.Open()
            Catch ex As Exception
                MsgBox("Unable to open database" & vbNewLine & ex.Message, MsgBoxStyle.Critical, "Database Error")
                Exit Sub
            End Try

            Try
                ' Ordering keeps each group's rows together and each macro's items in ID order, so
                ' colMacros is filled in the same sequence the editing methods number the items.
                strSQL = "SELECT * FROM Macros ORDER BY MacroGroup,MacroName,ID"
                cmd = New OleDb.OleDbCommand(strSQL, cn)
                drd = cmd.ExecuteReader(CommandBehavior.Default)
                While drd.Read
                    ' colMacroGroups is keyed by group name (see the Add below), so the first row
                    ' of each group creates it and that row's Shortcut becomes the group shortcut.
                    If Not colMacroGroups.Contains(drd!MacroGroup) Then
                        'new group
                        curGroup = New clsMacroGroup
                        curGroup.Name = drd!MacroGroup
                        If Not IsDBNull(drd!Shortcut) Then
                            curGroup.Shortcut = drd!Shortcut
                        End If
                        ' The key must be a string, hence CStr; it is this key that the Contains
                        ' test above looks up.
                        colMacroGroups.Add(curGroup, CStr(drd!MacroGroup))
                    End If
                    'add macro if not an empty macro group
                    If drd!ID > 0 Then
                        curMacro = New clsMacro
                        curMacro.Group = drd!MacroGroup
                        curMacro.Name = drd!MacroName
                        curMacro.ID = drd!ID
                        curMacro.Section = drd!Section
                        curMacro.Code = drd!Code
                        curMacro.Process = drd!Process
                        curMacro.Definition = drd!Definition
                        curMacro.Quantifier = drd!Quantifier
                        curMacro.Measure = drd!Measure
                        curMacro.MaterialCostPer = drd!MaterialCostPer
                        curMacro.LaborCostPer = drd!LaborCostPer
                        ' SaveMacro and UpdateMacro write a macro's shortcut on its ID 1 row, so
                        ' later items normally read NULL here and get an empty string.
                        If IsDBNull(drd!Shortcut) Then
                            curMacro.Shortcut = ""
                        Else
                            curMacro.Shortcut = drd!Shortcut
                        End If

                        curMacro.NotesInternal = False
                        If IsDBNull(drd!Notes) Then
                            curMacro.Notes = ""
                        Else
                            curMacro.Notes = drd!Notes
                        End If
                        If Not IsDBNull(drd!NotesInternal) Then
                            ' SaveMacro stores NotesInternal as 1 or 0; NULL or any value other
                            ' than 1 leaves the flag False.
                            If drd!NotesInternal = 1 Then
                                curMacro.NotesInternal = True
                            End If
                        End If

                        colMacros.Add(curMacro)
                    End If
                End While
                drd.Close()
                drd = Nothing
            Catch ex As Exception
                MsgBox("Error in LoadMacros" & vbNewLine & ex.Message, MsgBoxStyle.Critical, "Database Error")
                Exit Sub
            End Try
        End Using

        ' Default is added only when the read finished without finding any group; an open or read
        ' error returns earlier and leaves both collections empty.
        If colMacroGroups.Count = 0 Then
            'add empty group
            curGroup = New clsMacroGroup
            curGroup.Name = "Default"
            curGroup.Shortcut = ""
            colMacroGroups.Add(curGroup, "Default")
        End If

    End Sub
    ''' <summary>
    ''' Appends one code item to a macro, first writing a placeholder row for its group. Calling it
    ''' with an empty MacroName only records the group.
    ''' </summary>
    Public Sub SaveMacro(ByVal MacroGroup As String, ByVal MacroName As String, ByVal Shortcut As String, ByVal Section As String, _
                         ByVal Code As String, ByVal Process As String, ByVal Definition As String, ByVal Quantifier As String, ByVal Measure As String, _
                         ByVal MaterialCostPer As Single, ByVal LaborCostPer As Single, ByVal Notes As String, ByVal NotesInternal As Boolean)
        'add a new macro to the [Macros] table

        Dim cmd As OleDb.OleDbCommand
        Dim strSQL As String = ""
        Dim curID As Integer = 0

        ' Each ^ in the notes becomes a line break before storage.
        Notes = Replace(Notes, "^", vbNewLine)

        'open the db connection
        Using cn As New OleDb.OleDbConnection(ConnectionString)
            Try
                cn.Open()
            Catch ex As Exception
                MsgBox("Unable to open database" & vbNewLine & ex.Message, MsgBoxStyle.Critical, "Database Error")
                Exit Sub
            End Try

            'must first add the group if it doesnt exist
            'do this by inserting a macro with name="_". These empty macros are filtered when loaded
            Try
                ' This placeholder insert runs on every call without checking for an existing one;
                ' a failure is ignored so the item insert still proceeds.
                strSQL = "INSERT INTO [Macros] (MacroGroup,MacroName,ID) VALUES (?,'_',0)"
                cmd = New OleDb.OleDbCommand(strSQL, cn)
                cmd.Parameters.AddWithValue("@MacroGroup", If(MacroGroup, ""))
                cmd.ExecuteNonQuery()
            Catch exp As Exception
            End Try

            ' In VB a Nothing string also equals "", so both cases stop here after the group row.
            If MacroName = "" Then
                Exit Sub
            End If

            'get next available ID
            Try
                ' The highest existing ID for this macro goes into curID, which stays 0 when there
                ' are no rows or the read fails. Example: items 1, 2 and 3 exist, so curID is 3
                ' and the new item gets ID 4.
                strSQL = "SELECT TOP 1 ID FROM Macros WHERE MacroGroup=? AND MacroName=? ORDER BY ID DESC"
                cmd = New OleDb.OleDbCommand(strSQL, cn)
                cmd.Parameters.AddWithValue("@MacroGroup", If(MacroGroup, ""))
                cmd.Parameters.AddWithValue("@MacroName", If(MacroName, ""))
                Dim drd As OleDb.OleDbDataReader
                drd = cmd.ExecuteReader(CommandBehavior.Default)
                While drd.Read
                    curID = drd(0)
                End While
                drd.Close()
                drd = Nothing
            Catch ex As Exception
            End Try

            Try
                ' Shortcut is not part of this insert; it is written separately and only onto the
                ' macro's first item.
                strSQL = "INSERT INTO [Macros] (MacroGroup,MacroName,ID,[Section],Code,[Process],Definition,Quantifier,[Measure],MaterialCostPer,LaborCostPer,Notes,NotesInternal) VALUES (?,?,?,?,?,?,?,?,?,?,?,?,?)"

                cmd = New OleDb.OleDbCommand(strSQL, cn)
                cmd.Parameters.AddWithValue("@MacroGroup", If(MacroGroup, ""))
                cmd.Parameters.AddWithValue("@MacroName", If(MacroName, ""))
                cmd.Parameters.AddWithValue("@ID", curID + 1)
                cmd.Parameters.AddWithValue("@Section", If(Section, ""))
                cmd.Parameters.AddWithValue("@Code", If(Code, ""))
                cmd.Parameters.AddWithValue("@Process", If(Process, ""))
                cmd.Parameters.AddWithValue("@Definition", If(Definition, ""))
                cmd.Parameters.AddWithValue("@Quantifier", If(Quantifier, ""))
                cmd.Parameters.AddWithValue("@Measure", If(Measure, ""))
                cmd.Parameters.AddWithValue("@MaterialCostPer", MaterialCostPer)
                cmd.Parameters.AddWithValue("@LaborCostPer", LaborCostPer)
                cmd.Parameters.AddWithValue("@Notes", If(Notes, ""))
                ' Stored as the integer 1 or 0, the form LoadMacros tests for.
                cmd.Parameters.AddWithValue("@NotesInternal", IIf(NotesInternal = True, 1, 0))
                cmd.ExecuteNonQuery()
            Catch ex As Exception
                MsgBox("Failed to Add Macro" & vbNewLine & ex.Message, MsgBoxStyle.Critical, "Database Error")
                Exit Sub
            End Try

            ' curID 0 means the row just inserted has ID 1, the row LoadMacros and UpdateMacro
            ' treat as holding the macro shortcut; for later items the Shortcut argument is not
            ' stored.
            If curID = 0 Then
                'adding first macro, must update shortcut
                Try
                    strSQL = "UPDATE [Macros] SET Shortcut=? WHERE MacroGroup=? AND MacroName=? AND ID=1"
                    cmd = New OleDb.OleDbCommand(strSQL, cn)
                    cmd.Parameters.AddWithValue("@Shortcut", If(Shortcut, ""))
                    cmd.Parameters.AddWithValue("@MacroGroup", If(MacroGroup, ""))
                    cmd.Parameters.AddWithValue("@MacroName", If(MacroName, ""))
                    cmd.ExecuteNonQuery()
                Catch ex As Exception
                    MsgBox("Failed to Add Macro" & vbNewLine & ex.Message, MsgBoxStyle.Critical, "Database Error")
                    Exit Sub
                End Try
            End If
        End Using
    End Sub
    ''' <summary>
    ''' Sets the group's shortcut when MacroName is empty, otherwise the macro's; the bound
    ''' parameters must match the chosen query's placeholders, which is why MacroName is added only
    ''' in the second case.
    ''' </summary>
    Public Sub UpdateMacro(ByVal MacroGroup As String, ByVal MacroName As String, ByVal ShortCut As String)

        Dim cmd As OleDb.OleDbCommand
        Dim strSQL As String = ""

        'open the db connection
        Using cn As New OleDb.OleDbConnection(ConnectionString)
            Try
                cn.Open()
            Catch ex As Exception
                MsgBox("Unable to open database" & vbNewLine & ex.Message, MsgBoxStyle.Critical, "Database Error")
                Exit Sub
            End Try

            Try
                ' A Nothing MacroName throws here, inside the Try, and is reported as a failed
                ' update. Group shortcuts go onto the group's ID 0 placeholder rows, all of them
                ' if the group has several.
                If MacroName.Length = 0 Then
                    'update the group shortcut
                    strSQL = "UPDATE [Macros] SET Shortcut=? WHERE MacroGroup=? AND ID=0"
                Else
                    'its a macro update
                    strSQL = "UPDATE [Macros] SET Shortcut=? WHERE MacroGroup=? AND MacroName=? AND ID=1"
                End If
                cmd = New OleDb.OleDbCommand(strSQL, cn)
                cmd.Parameters.AddWithValue("@Shortcut", If(ShortCut, ""))
                cmd.Parameters.AddWithValue("@MacroGroup", If(MacroGroup, ""))
                If MacroName.Length > 0 Then
                    cmd.Parameters.AddWithValue("@MacroName", MacroName)
                End If
                cmd.ExecuteNonQuery()
            Catch ex As Exception
                MsgBox("Failed to Update Macro" & vbNewLine & ex.Message, MsgBoxStyle.Critical, "Database Error")
                Exit Sub
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Replays every item of the macro into TargetGroup through SaveMacro, then deletes the source
    ''' rows. Items are appended after any items of a same-named macro already in the target,
    ''' because SaveMacro numbers from the target's highest ID.
    ''' </summary>
    Public Sub MoveMacro(ByVal MacroGroup As String, ByVal MacroName As String, ByVal TargetGroup As String)
        'move the macro to a new group

        Dim cmd As OleDb.OleDbCommand
        Dim strSQL As String = ""
        Dim drd As OleDb.OleDbDataReader
        Dim curShortcut As String

        'open the db connection
        Using cn As New OleDb.OleDbConnection(ConnectionString)
            Try
                cn.Open()
            Catch ex As Exception
                MsgBox("Unable to open database" & vbNewLine & ex.Message, MsgBoxStyle.Critical, "Database Error")
                Exit Sub
            End Try

            ' A read or copy error is reported and stops the move before the source macro is
            ' deleted.
            Try
                'get macro code items and save to targetgroup
                strSQL = "SELECT * FROM Macros WHERE MacroGroup=? AND MacroName=? ORDER BY ID"
                cmd = New OleDb.OleDbCommand(strSQL, cn)
                cmd.Parameters.AddWithValue("@MacroGroup", If(MacroGroup, ""))
                cmd.Parameters.AddWithValue("@MacroName", If(MacroName, ""))
                drd = cmd.ExecuteReader(CommandBehavior.Default)
                ' Rows come in ID order, so when the target has no macro of that name the first
                ' SaveMacro call creates its ID 1 and stores the shortcut there; the shortcut
                ' passed with later rows is not stored. Each SaveMacro call opens its own
                ' connection while this reader stays open.
                While drd.Read
                    curShortcut = ""
                    If Not IsDBNull(drd!Shortcut) Then
                        curShortcut = drd!Shortcut
                    End If
                    SaveMacro(TargetGroup, MacroName, curShortcut, _
                           drd!Section, drd!Code, drd!Process, drd!Definition, drd!Quantifier, drd!Measure, _
                           drd!MaterialCostPer, drd!LaborCostPer, drd!Notes, drd!NotesInternal)
                End While
                drd.Close()
                drd = Nothing
            Catch ex As Exception
                MsgBox("Error in MoveMacro" & vbNewLine & ex.Message, MsgBoxStyle.Critical, "Database Error")
                Exit Sub
            End Try

            'delete from orig group incase this is a move
            DeleteMacro(MacroGroup, MacroName)

        End Using
    End Sub

    ''' <summary>
    ''' Same replay as MoveMacro but the source rows stay; after the source's ID 1 row is copied,
    ''' UpdateMacro also writes that row's shortcut onto the target's ID 1 row.
    ''' </summary>
    Public Sub CopyMacro(ByVal MacroGroup As String, ByVal MacroName As String, ByVal TargetGroup As String)
        'copy the macro to a new group

        Dim cmd As OleDb.OleDbCommand
        Dim strSQL As String = ""
        Dim drd As OleDb.OleDbDataReader

        'open the db connection
        Using cn As New OleDb.OleDbConnection(ConnectionString)
            Try
                cn.Open()
            Catch ex As Exception
                MsgBox("Unable to open database" & vbNewLine & ex.Message, MsgBoxStyle.Critical, "Database Error")
                Exit Sub
            End Try

            Try

                'get macro code items and save to targetgroup
                strSQL = "SELECT * FROM Macros WHERE MacroGroup=? AND MacroName=? ORDER BY ID"
                cmd = New OleDb.OleDbCommand(strSQL, cn)
                cmd.Parameters.AddWithValue("@MacroGroup", If(MacroGroup, ""))
                cmd.Parameters.AddWithValue("@MacroName", If(MacroName, ""))
                drd = cmd.ExecuteReader(CommandBehavior.Default)
                While drd.Read
                    SaveMacro(TargetGroup, MacroName, IIf(IsDBNull(drd!shortcut), "", drd!shortcut), _
                           drd!Section, drd!Code, drd!Process, drd!Definition, drd!Quantifier, drd!Measure, _
                           drd!MaterialCostPer, drd!LaborCostPer, drd!Notes, drd!NotesInternal)
                    ' If the target already had a macro of that name, this replaces the shortcut
                    ' on its existing ID 1 row with the source's, which SaveMacro alone would not
                    ' do.
                    If drd!ID = 1 Then
                        UpdateMacro(TargetGroup, MacroName, drd!Shortcut)
                    End If
                End While
                drd.Close()
                drd = Nothing
            Catch ex As Exception
                MsgBox("Error in CopyMacro" & vbNewLine & ex.Message, MsgBoxStyle.Critical, "Database Error")
            End Try
        End Using
    End Sub
    ''' <summary>
    ''' Removes one item and closes the gap in the numbering. Example: items 1 to 4, deleting 2
    ''' removes that row and renumbers 3 and 4 to 2 and 3. Every failure, including opening the
    ''' connection, is silent.
    ''' </summary>
    Public Sub DeleteMacroItem(ByVal MacroGroup As String, ByVal MacroName As String, ByVal ID As Integer, ByVal Shortcut As String)
        'delete a single code from the macro. If this is the 1st id then the shortcut must be saved to the 2nd code

        Dim cmd As OleDb.OleDbCommand
        Dim strSQL As String = ""

        'open the db connection
        Using cn As New OleDb.OleDbConnection(ConnectionString)
            Try
                cn.Open()
            Catch ex As Exception
                Exit Sub
            End Try

            ' Item 2 gets the shortcut before the delete because the renumbering below turns it
            ' into the new item 1, the row that holds the macro shortcut.
            If ID = 1 Then
                'save shortcut
                Try
                    strSQL = "UPDATE Macros SET Shortcut=? WHERE MacroGroup=? AND MacroName=? AND ID=2"
                    cmd = New OleDb.OleDbCommand(strSQL, cn)
                    cmd.Parameters.AddWithValue("@Shortcut", If(Shortcut, ""))
                    cmd.Parameters.AddWithValue("@MacroGroup", If(MacroGroup, ""))
                    cmd.Parameters.AddWithValue("@MacroName", If(MacroName, ""))
                    cmd.ExecuteNonQuery()
                Catch ex As Exception
                End Try
            End If

            'delete item from db
            Try
                ' ID is an Integer, so appending it yields only a number in the SQL text; group
                ' and name are still bound as positional parameters.
                strSQL = "DELETE FROM Macros WHERE MacroGroup=? AND MacroName=? AND ID=" & ID
                cmd = New OleDb.OleDbCommand(strSQL, cn)
                cmd.Parameters.AddWithValue("@MacroGroup", If(MacroGroup, ""))
                cmd.Parameters.AddWithValue("@MacroName", If(MacroName, ""))
                cmd.ExecuteNonQuery()
            Catch ex As Exception
            End Try

            'now resort the db
            Try
                ' Runs after the delete; each later item moves down by one, keeping IDs contiguous
                ' from 1 as SaveMacro's highest-plus-one numbering expects.
                strSQL = "UPDATE Macros SET ID=(ID - 1) WHERE MacroGroup=? AND MacroName=? AND ID>" & ID
                cmd = New OleDb.OleDbCommand(strSQL, cn)
                cmd.Parameters.AddWithValue("@MacroGroup", If(MacroGroup, ""))
                cmd.Parameters.AddWithValue("@MacroName", If(MacroName, ""))
                cmd.ExecuteNonQuery()
            Catch ex As Exception
            End Try

        End Using
    End Sub

    ''' <summary>
    ''' Deletes every item of the macro in one statement. The group's "_" placeholder rows have a
    ''' different MacroName, so the group survives and still loads when empty; failures are silent.
    ''' </summary>
    Public Sub DeleteMacro(ByVal MacroGroup As String, ByVal MacroName As String)
        'delete a macro from the db

        Dim cmd As OleDb.OleDbCommand
        Dim strSQL As String = ""

        'open the db connection
        Using cn As New OleDb.OleDbConnection(ConnectionString)
            Try
                cn.Open()
            Catch ex As Exception
                Exit Sub
            End Try

            Try
                strSQL = "DELETE FROM Macros WHERE MacroGroup=? AND MacroName=?"
                cmd = New OleDb.OleDbCommand(strSQL, cn)
                cmd.Parameters.AddWithValue("@MacroGroup", If(MacroGroup, ""))
                cmd.Parameters.AddWithValue("@MacroName", If(MacroName, ""))
                cmd.ExecuteNonQuery()
            Catch ex As Exception
            End Try
        End Using
    End Sub

End Module
