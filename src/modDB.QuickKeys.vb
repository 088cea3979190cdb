' Loads, saves, renames, moves, copies and deletes quick-key rows in the QuickKeys table through
' OLE DB, and mirrors the table into colMacroQuickKeys on load. A row is keyed by Category, Group
' and QuickButtonNumber. Rows with a zero-length or null Group stand for a category with no
' groups, and rows with button number 0 and blank macro fields stand for a group with no buttons.
' Each routine opens its own connection, reports failures in a message box and returns nothing to
' the caller; ButtonCount is the only one that returns a value, and DeleteMacroQuickKey calls it
' to choose between removing a row and blanking it.
Option Strict Off
Option Explicit On

Imports System.Data.OleDb

Partial Module modDB
    ''' <summary>
    ''' Rebuilds colMacroQuickKeys from every QuickKeys row, one clsMacroQuickKey per row that
    ''' converts without error.
    ''' </summary>
    Public Sub LoadMacroQuickKeys()

        Dim cmdDB As OleDbCommand
        Dim rsData As OleDbDataReader
        Dim strSQL As String = ""
        ' Cleared before the connection opens, so a failed open leaves the collection empty rather
        ' than holding the previous contents.
        colMacroQuickKeys.Clear()

        Using cn As New OleDbConnection(ConnectionString)
            Try
                cn.Open()
            Catch ex As Exception
                MsgBox("Unable to open database" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Database Error")
                Exit Sub
            End Try
            Try

                ' Sorting by Category and then Group keeps each group's rows next to each other
                ' and each category's groups together in the collection.
                strSQL = "SELECT * FROM QuickKeys ORDER BY [Category],[Group]"


                cmdDB = New OleDbCommand(strSQL, cn)
                rsData = cmdDB.ExecuteReader(CommandBehavior.Default)
                Do While rsData.Read

                    ' A per-row Try with an empty Catch means a row whose fields fail to convert
                    ' is skipped quietly, because the Add below is never reached, and the loop
                    ' carries on with the next row.
                    Try
                        Dim myMacroQuickKey As New clsMacroQuickKey

                        myMacroQuickKey.Category = rsData("Category")
                        ' A row with a null Group keeps only its Category, so it is loaded as a
                        ' category entry with no group or button data.
                        If Not IsDBNull(rsData("Group")) Then
                            myMacroQuickKey.Group = rsData("Group")
                            myMacroQuickKey.GroupButton = rsData("GroupButton")
                            myMacroQuickKey.QuickButton = rsData("QuickButtonNumber")
                            myMacroQuickKey.QuickButtonText = rsData("QuickButtonText")
                            myMacroQuickKey.MacroGroup = rsData("MacroGroup")
                            myMacroQuickKey.MacroName = rsData("MacroName")


                        End If


                        ' Added only after every assignment has succeeded, so the collection never
                        ' holds a half-filled key from a failed row.
                        colMacroQuickKeys.Add(myMacroQuickKey)
                    Catch
                    End Try
                Loop

                rsData.Close()
                rsData = Nothing
            Catch ex As Exception
                MsgBox("Error in LoadMacroQuickKeys" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Database Error")
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Writes NewQK over the row found by OldQK's Category, Group and QuickButton, or inserts NewQK
    ''' as a new row when no such row exists. Null strings on either object are sent as empty
    ''' strings.
    ''' </summary>
    Public Sub SaveMacroQuickKey(ByVal OldQK As clsMacroQuickKey, ByVal NewQK As clsMacroQuickKey)
        Dim cmdDB As OleDbCommand
        Dim rsData As OleDbDataReader
        Dim strSQL As String = ""

        Using cn As New OleDbConnection(ConnectionString)
            Try
                cn.Open()
            Catch ex As Exception
                MsgBox("Unable to open database" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Database Error")
                Exit Sub
            End Try
            Try
                ' The button number is concatenated into the text while the two strings are bound,
                ' so for Category "A", Group "G" and QuickButton 3 the WHERE clause ends in
                ' QuickButtonNumber=3.
                strSQL = "SELECT * FROM QuickKeys WHERE [Category]=? AND [Group]=? AND QuickButtonNumber=" & OldQK.QuickButton
                cmdDB = New OleDbCommand(strSQL, cn)
                cmdDB.Parameters.AddWithValue("@OldCategory", If(OldQK.Category, ""))
                cmdDB.Parameters.AddWithValue("@OldGroup", If(OldQK.Group, ""))
                rsData = cmdDB.ExecuteReader(CommandBehavior.Default)
                ' HasRows alone decides between UPDATE and INSERT. The matching rows themselves
                ' are never read.
                If rsData.HasRows Then
                    Try
                        ' OLE DB binds ? markers by position, not by the @ names. The five SET
                        ' strings must therefore be added first and the two old-key strings last,
                        ' in the order the markers appear.
                        strSQL = "UPDATE QuickKeys SET [Category]=?,[Group]=?,GroupButton=" & NewQK.GroupButton & ",QuickButtonText=?,QuickButtonNumber=" & NewQK.QuickButton & ",MacroGroup=?,MacroName=? WHERE [Category]=? AND [Group]=? AND QuickButtonNumber=" & OldQK.QuickButton
                        cmdDB = New OleDbCommand(strSQL, cn)
                        cmdDB.Parameters.AddWithValue("@Category", If(NewQK.Category, ""))
                        cmdDB.Parameters.AddWithValue("@Group", If(NewQK.Group, ""))
                        cmdDB.Parameters.AddWithValue("@QuickButtonText", If(NewQK.QuickButtonText, ""))
                        cmdDB.Parameters.AddWithValue("@MacroGroup", If(NewQK.MacroGroup, ""))
                        cmdDB.Parameters.AddWithValue("@MacroName", If(NewQK.MacroName, ""))
                        cmdDB.Parameters.AddWithValue("@OldCategory", If(OldQK.Category, ""))
                        cmdDB.Parameters.AddWithValue("@OldGroup", If(OldQK.Group, ""))
                        cmdDB.ExecuteNonQuery()
                    Catch ex As Exception
                        MsgBox("Error in SaveMacroQuickKey" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Database Error")
                        Exit Sub
                    End Try
                Else
                    Try
                        ' Values are given without column names, so their order must follow the
                        ' table's columns: Category, Group, GroupButton, QuickButtonText,
                        ' QuickButtonNumber, MacroGroup, MacroName.
                        strSQL = "INSERT INTO QuickKeys VALUES (?,?," & NewQK.GroupButton & ",?," & NewQK.QuickButton & ",?,?)"
                        cmdDB = New OleDbCommand(strSQL, cn)
                        cmdDB.Parameters.AddWithValue("@Category", If(NewQK.Category, ""))
                        cmdDB.Parameters.AddWithValue("@Group", If(NewQK.Group, ""))
                        cmdDB.Parameters.AddWithValue("@QuickButtonText", If(NewQK.QuickButtonText, ""))
                        cmdDB.Parameters.AddWithValue("@MacroGroup", If(NewQK.MacroGroup, ""))
                        cmdDB.Parameters.AddWithValue("@MacroName", If(NewQK.MacroName, ""))
                        cmdDB.ExecuteNonQuery()
                    Catch ex As Exception
                        MsgBox("Error in SaveMacroQuickKey" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Database Error")
                        Exit Sub
                    End Try
                End If


                rsData.Close()
                rsData = Nothing
            Catch ex As Exception
                MsgBox("Error in SaveMacroQuickKey" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Database Error")
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Renames a category on every row that carries it, including its blank-group rows.
    ''' </summary>
    Public Sub RenameMacroQuickKeyCategory(ByVal OldCategory As String, ByVal NewCategory As String)
        Dim cmdDB As OleDbCommand
        Dim strSQL As String = ""

        Using cn As New OleDbConnection(ConnectionString)
            Try
                cn.Open()
            Catch ex As Exception
                MsgBox("Unable to open database" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Database Error")
                Exit Sub
            End Try
            Try
                ' The new name is bound first because the SET marker comes before the WHERE
                ' marker.
                strSQL = "UPDATE QuickKeys SET [Category]=? WHERE [Category]=?"
                cmdDB = New OleDbCommand(strSQL, cn)
                cmdDB.Parameters.AddWithValue("@NewCategory", If(NewCategory, ""))
                cmdDB.Parameters.AddWithValue("@OldCategory", If(OldCategory, ""))
                cmdDB.ExecuteNonQuery()
            Catch ex As Exception
                MsgBox("Error in RenameMacroQuickKeyCategory" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Database Error")
            End Try
        End Using

    End Sub

    ''' <summary>
    ''' Renames a group only inside the given category, so a group with the same name in another
    ''' category is left alone.
    ''' </summary>
    Public Sub RenameMacroQuickKeyGroup(ByVal Category As String, ByVal OldGroup As String, ByVal NewGroup As String)
        Dim cmdDB As OleDbCommand
        Dim strSQL As String = ""

        Using cn As New OleDbConnection(ConnectionString)
            Try
                cn.Open()
            Catch ex As Exception
                MsgBox("Unable to open database" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Database Error")
                Exit Sub
            End Try
            Try
                strSQL = "UPDATE QuickKeys SET [Group]=? WHERE [Category]=? AND [Group]=?"
                cmdDB = New OleDbCommand(strSQL, cn)
                cmdDB.Parameters.AddWithValue("@NewGroup", If(NewGroup, ""))
                cmdDB.Parameters.AddWithValue("@Category", If(Category, ""))
                cmdDB.Parameters.AddWithValue("@OldGroup", If(OldGroup, ""))
                cmdDB.ExecuteNonQuery()
            Catch ex As Exception
                MsgBox("Error in RenameMacroQuickKeyGroup" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Database Error")
            End Try
        End Using
    End Sub
    ''' <summary>
    ''' Picks one of three scopes from the arguments: a positive ButtonNumber targets one button,
    ''' otherwise a non-empty Group targets the whole group, otherwise the whole category is
    ''' removed.
    ''' </summary>
    Public Sub DeleteMacroQuickKey(ByVal Category As String, ByVal Group As String, ByVal ButtonNumber As Integer)
        Dim cmdDB As OleDbCommand
        Dim strSQL As String = ""

        Using cn As New OleDbConnection(ConnectionString)
            Try
                cn.Open()
            Catch ex As Exception
                MsgBox("Unable to open database" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Database Error")
                Exit Sub
            End Try
            Try
                Try
                    If ButtonNumber > 0 Then
                        ' ButtonCount opens its own connection and counts every row of the group,
                        ' placeholder rows included. If "G" has 3 rows, deleting button 2 removes
                        ' that row. If it has 1 row, the UPDATE below keeps the row so the group
                        ' still exists.
                        If ButtonCount(Category, Group) > 1 Then
                            strSQL = "DELETE FROM QuickKeys WHERE [Category]=? AND [Group]=? AND QuickButtonNumber=" & ButtonNumber
                        Else
                            ' It is only reached when the group has at most one row, and the
                            ' button-number filter keeps it to that button's row.
                            strSQL = "UPDATE QuickKeys SET QuickButtonText='', QuickButtonNumber=0, MacroGroup='',MacroName='' WHERE [Category]=? AND [Group]=? AND QuickButtonNumber=" & ButtonNumber
                        End If
                    ElseIf Len(Group) > 0 Then
                        ' Reached with ButtonNumber of 0 or less and a non-empty Group, and
                        ' removes every row of that group, placeholder included.
                        strSQL = "DELETE FROM QuickKeys WHERE [Category]=? AND [Group]=?"
                    Else
                        ' With no button and an empty or Nothing Group, because Len of Nothing is
                        ' 0, every row in the category is removed.
                        strSQL = "DELETE FROM QuickKeys WHERE [Category]=?"
                    End If

                    cmdDB = New OleDbCommand(strSQL, cn)
                    cmdDB.Parameters.AddWithValue("@Category", If(Category, ""))
                    ' The second parameter is added only for the statements that contain a second
                    ' marker, so the number of parameters always matches the SQL chosen above.
                    If ButtonNumber > 0 OrElse Len(Group) > 0 Then cmdDB.Parameters.AddWithValue("@Group", If(Group, ""))
                    cmdDB.ExecuteNonQuery()

                Catch ex As Exception
                    MsgBox("Error in DeleteMacroQuickKey" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Database Error")
                    Exit Sub

                End Try
            Catch ex As Exception

            End Try
        End Using

    End Sub

    ''' <summary>
    ''' Returns the number of rows with this Category and Group, or 0 if the connection or query
    ''' fails. No return type is declared, so callers receive an Object.
    ''' </summary>
    Public Function ButtonCount(ByVal Category As String, ByVal Group As String)
        Dim cmdDB As OleDbCommand
        Dim rsData As OleDbDataReader
        Dim strSQL As String = ""
        ButtonCount = 0
        Using cn As New OleDbConnection(ConnectionString)
            Try
                cn.Open()
            Catch ex As Exception
                MsgBox("Unable to open database" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Database Error")
                Exit Function
            End Try

            Try

                ' An aggregate query without GROUP BY always yields exactly one row, so HasRows is
                ' true and 0 comes back when nothing matches.
                strSQL = "SELECT Count(*) FROM QuickKeys WHERE [Category]=? AND [Group]=?"

                cmdDB = New OleDbCommand(strSQL, cn)
                cmdDB.Parameters.AddWithValue("@Category", If(Category, ""))
                cmdDB.Parameters.AddWithValue("@Group", If(Group, ""))
                rsData = cmdDB.ExecuteReader(CommandBehavior.Default)
                If rsData.HasRows Then
                    rsData.Read()
                    ButtonCount = rsData(0)
                End If

                rsData.Close()
                rsData = Nothing
            Catch ex As Exception
                MsgBox("Error in ButtonCount" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Database Error")
            End Try
        End Using

    End Function

    ''' <summary>
    ''' Removes a category's placeholder rows, meaning the rows whose Group has zero length, while
    ''' leaving its real groups untouched.
    ''' </summary>
    Public Sub DeleteBlankQuickKeyCategory(ByVal Category As String)
        Dim cmdDB As OleDbCommand
        Dim strSQL As String = ""

        Using cn As New OleDbConnection(ConnectionString)
            Try
                cn.Open()
            Catch ex As Exception
                MsgBox("Unable to open database" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Database Error")
                Exit Sub
            End Try
            Try
                Try
                    strSQL = "DELETE FROM QuickKeys WHERE [Category]=? AND LEN([Group])=0"
                    cmdDB = New OleDbCommand(strSQL, cn)
                    cmdDB.Parameters.AddWithValue("@Category", If(Category, ""))
                    cmdDB.ExecuteNonQuery()
                Catch ex As Exception
                    MsgBox("Error in DeleteBlankQuickKeyCategory" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Database Error")
                    Exit Sub

                End Try
            Catch ex As Exception

            End Try
        End Using

    End Sub
    ''' <summary>
    ''' Moves a group to another category by relabelling all of its rows. The parameters are bound
    ''' in marker order: the target category first, then the source category and the group.
    ''' </summary>
    Public Sub MoveQuickKeyGroup(ByVal Group As String, ByVal Fromcategory As String, ByVal ToCategory As String)
        Dim cmdDB As OleDbCommand
        Dim strSQL As String = ""

        Using cn As New OleDbConnection(ConnectionString)
            Try
                cn.Open()
            Catch ex As Exception
                MsgBox("Unable to open database" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Database Error")
                Exit Sub
            End Try
            Try
                Try
                    strSQL = "UPDATE QuickKeys SET [Category]=? WHERE [Category]=? AND [Group]=?"

                    cmdDB = New OleDbCommand(strSQL, cn)
                    cmdDB.Parameters.AddWithValue("@ToCategory", If(ToCategory, ""))
                    cmdDB.Parameters.AddWithValue("@FromCategory", If(Fromcategory, ""))
                    cmdDB.Parameters.AddWithValue("@Group", If(Group, ""))
                    cmdDB.ExecuteNonQuery()
                Catch ex As Exception
                    MsgBox("Error in MoveQuickKeyGroup" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Database Error")
                    Exit Sub

                End Try
            Catch ex As Exception

            End Try
        End Using

    End Sub


    ''' <summary>
    ''' Duplicates every row of a group from one category into another, keeping group name, button
    ''' text, button number and macro fields. The source rows are not changed.
    ''' </summary>
    Public Sub CopyQuickKeyGroup(ByVal Group As String, ByVal Fromcategory As String, ByVal ToCategory As String)
        Dim cmdDB As OleDbCommand
        Dim cmdDB2 As OleDbCommand
        Dim rsData As OleDbDataReader
        Dim strSQL As String = ""

        Using cn As New OleDbConnection(ConnectionString)
            Try
                cn.Open()
            Catch ex As Exception
                MsgBox("Unable to open database" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Database Error")
                Exit Sub
            End Try
            Try
                strSQL = "SELECT * FROM QuickKeys WHERE [Category]=? AND [Group]=?"

                cmdDB = New OleDbCommand(strSQL, cn)
                cmdDB.Parameters.AddWithValue("@FromCategory", If(Fromcategory, ""))
                cmdDB.Parameters.AddWithValue("@Group", If(Group, ""))
                rsData = cmdDB.ExecuteReader(CommandBehavior.Default)
                ' Each copy is inserted on the same connection while this reader is still open.
                ' Nothing wraps the loop in a transaction, so rows copied before a failure stay in
                ' the table.
                Do While rsData.Read

                    Try
                        ' The third value, GroupButton, is always 0 for copies. The other six
                        ' markers follow the table's column order, matching the parameters added
                        ' below.
                        strSQL = "INSERT INTO QuickKeys VALUES (?,?,0,?,?,?,?)"
                        cmdDB2 = New OleDbCommand(strSQL, cn)
                        cmdDB2.Parameters.AddWithValue("@Category", If(ToCategory, ""))
                        ' CStr turns each field into a string before binding. A field that cannot
                        ' be converted raises an error here, which shows the message and ends the
                        ' copy at that row.
                        cmdDB2.Parameters.AddWithValue("@Group", CStr(rsData("Group")))
                        cmdDB2.Parameters.AddWithValue("@QuickButtonText", CStr(rsData("QuickButtonText")))
                        cmdDB2.Parameters.AddWithValue("@QuickButtonNumber", rsData("QuickButtonNumber"))
                        cmdDB2.Parameters.AddWithValue("@MacroGroup", CStr(rsData("MacroGroup")))
                        cmdDB2.Parameters.AddWithValue("@MacroName", CStr(rsData("MacroName")))
                        cmdDB2.ExecuteNonQuery()

                    Catch ex As Exception
                        MsgBox("Error in CopyQuickKeyGroup" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Database Error")
                        Exit Sub
                    End Try

                Loop

                rsData.Close()
                rsData = Nothing
            Catch ex As Exception
                MsgBox("Error in CopyQuickKeyGroup" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Database Error")

            End Try
        End Using

    End Sub
    ''' <summary>
    ''' Deletes the rows of one group whose MacroGroup has zero length. This includes the blanked
    ''' row that DeleteMacroQuickKey leaves when it clears a group's last button.
    ''' </summary>
    Public Sub DeleteBlankQuickKeyGroup(ByVal Category As String, ByVal Group As String)
        Dim cmdDB As OleDbCommand
        Dim strSQL As String = ""

        Using cn As New OleDbConnection(ConnectionString)
            Try
                cn.Open()
            Catch ex As Exception
                MsgBox("Unable to open database" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Database Error")
                Exit Sub
            End Try
            Try
                Try
                    strSQL = "DELETE FROM QuickKeys WHERE [Category]=? AND [Group]=? AND LEN(MacroGroup)=0"
                    cmdDB = New OleDbCommand(strSQL, cn)
                    cmdDB.Parameters.AddWithValue("@Category", If(Category, ""))
                    cmdDB.Parameters.AddWithValue("@Group", If(Group, ""))
                    cmdDB.ExecuteNonQuery()
                Catch ex As Exception
                    MsgBox("Error in DeleteBlankQuickKeyGroup" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Database Error")
                    Exit Sub

                End Try
            Catch ex As Exception

            End Try
        End Using

    End Sub

End Module
