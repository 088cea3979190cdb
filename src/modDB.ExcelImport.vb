' Writes macros to a pipe-delimited export file and edits the Macros table and other tables over
' OLE DB, using SQL text built from the arguments. Each database method opens its own connection
' from ConnectionString inside a Using block and runs its statements on it. RenameMacro,
' DeleteMacroGroup and RenameMacroGroup report most failures in a message box. InsertRow instead
' returns the error text. InsertRow checks the table and column names against the provider's
' schema, then updates the row that matches one or two key columns, or inserts a new row if none
' matches.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.IO

Partial Module modDB

    ''' <summary>
    ''' Appends one line per call, with fixed fields in order separated by "|". In Definition, Notes
    ''' and NotesInternal, CRLF becomes "^" and "|" becomes a space, so each macro stays on one line
    ''' with a stable field count. The other fields are written as they are.
    ''' </summary>
    Public Sub AddMacroToExport(ExportPath As String, M As clsMacro)
        Dim sShortcut As String = ""
        Dim g As New clsMacroGroup
        Dim sSQL As String = ""
        Try
            ' colMacroGroups is indexed by group name. If the lookup throws (for example, an
            ' unknown group), the exception is swallowed and the group shortcut field is written
            ' empty.
            g = colMacroGroups(M.Group)
            sShortcut = g.Shortcut
        Catch ex As Exception

        End Try

        Dim sNotes As String = Replace(M.Notes, vbCrLf, "^")
        sSQL = M.Group & "|" & sShortcut & "|" & M.Name & "|" & M.ID & "|" & M.Section & "|" & M.Code & "|" & M.Process & "|" & Replace(Replace(M.Definition, vbCrLf, "^"), "|", " ") & "|" & M.Quantifier & "|" & M.Measure & "|" & M.MaterialCostPer & "|" & M.LaborCostPer & "|" & Replace(sNotes, "|", " ") & "|" & Replace(Replace(M.NotesInternal, vbCrLf, "^"), "|", " ") & "|" & M.Shortcut
        Try
            ' A failed append shows a message.
            IO.File.AppendAllText(ExportPath, sSQL & vbCrLf)
        Catch ex As Exception
            ' The caller gets no result either way; a failure only shows this message.
            MsgBox("Failed to export macro" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Export Error")
        End Try
    End Sub
    Public Sub RenameMacro(ByVal MacroGroup As String, ByVal MacroName As String, ByVal NewName As String)
        'Assume new macro passes conditions since it's checked immediately before method is called

        Dim sSQL As String = ""

        ' Doubling single quotes lets a value such as O'Neil sit inside a quoted SQL literal as
        ' 'O''Neil'.
        MacroGroup = Replace(MacroGroup, "'", "''")
        NewName = Replace(NewName, "'", "''")
        MacroName = Replace(MacroName, "'", "''")
        Using cn As New OleDbConnection(ConnectionString)
            Try
                cn.Open()
            Catch ex As Exception
                ' Unlike the other methods, a failed open here exits without any message.
                Exit Sub
            End Try
            Try
                sSQL = "UPDATE Macros SET MacroName='" & NewName & "' WHERE MacroGroup='" & MacroGroup & "' AND MacroName='" & MacroName & "'"
                Dim cmd As New OleDbCommand(sSQL, cn)
                ' Only rows matching both group and name change; if none match, nothing happens
                ' and no message is shown.
                cmd.ExecuteNonQuery()
            Catch ex As Exception
                MsgBox("Failed to rename Macro" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Database Error")
            End Try

        End Using

    End Sub
    Public Sub DeleteMacroGroup(ByVal MacroGroup As String)
        Dim sSQL As String = ""

        MacroGroup = Replace(MacroGroup, "'", "''")
        Using cn As New OleDbConnection(ConnectionString)
            Try
                cn.Open()
            Catch ex As Exception
                MsgBox("Unable to open database" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Database Error")
                Exit Sub
            End Try
            Try
                ' Removes every macro row in the group at once.
                sSQL = "DELETE FROM Macros WHERE MacroGroup='" & MacroGroup & "'"
                Dim cmd As New OleDbCommand(sSQL, cn)
                cmd.ExecuteNonQuery()
            Catch ex As Exception
                MsgBox("Failed to delete MacroGroup" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Database Error")
            End Try
        End Using


    End Sub
    Public Sub RenameMacroGroup(ByVal MacroGroup As String, ByVal NewName As String)
        Dim sSQL As String = ""

        NewName = Replace(NewName, "'", "''")
        MacroGroup = Replace(MacroGroup, "'", "''")
        Using cn As New OleDbConnection(ConnectionString)
            Try
                cn.Open()
            Catch ex As Exception
                MsgBox("Unable to open database" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Database Error")
                Exit Sub
            End Try
            Try
                ' Renames the group on every macro row in it. If NewName is already a group name,
                ' the two groups' rows end up sharing it.
                sSQL = "UPDATE Macros SET MacroGroup='" & NewName & "' WHERE MacroGroup='" & MacroGroup & "'"
                Dim cmd As New OleDbCommand(sSQL, cn)
                cmd.ExecuteNonQuery()
            Catch ex As Exception
                MsgBox("Failed to rename MacroGroup" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Database Error")
            End Try
        End Using
    End Sub
    Public Function InsertRow(ByVal TableName As String, ByVal KeyCol1 As Integer, ByVal KeyCol2 As Integer, ByVal colData As Collection) As String
        'KeyCol2 is optional. Pass -1 to skip
        Dim sRet As String = ""
        Dim sWhere As String = ""
        Dim sSQL As String = ""
        Dim update As String = ""

        Using cn As New OleDbConnection(ConnectionString)
            Try
                cn.Open()
            Catch ex As Exception
                MsgBox("Unable to open database" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Database Error")
                Return sRet
            End Try
            Try
                Dim rdr As OleDbDataReader
                Dim sCol As clsImportData
                Dim sWhereKey1 As String = ""
                ' The restriction array is catalog, schema, table, column. It limits the schema
                ' rows to this table's columns.
                Dim schemaCols As DataTable = cn.GetOleDbSchemaTable(OleDbSchemaGuid.Columns, New Object() {Nothing, Nothing, TableName, Nothing})
                Dim tableColumns As New System.Collections.Generic.HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
                If schemaCols IsNot Nothing Then
                    For Each r As DataRow In schemaCols.Rows
                        tableColumns.Add(CStr(r("COLUMN_NAME")))
                    Next
                End If
                ' A table with no columns in the schema is treated as missing.
                If tableColumns.Count = 0 Then
                    Return "Table not found: " & TableName
                End If
                ' Every name is checked before any SQL runs. The first unknown column ends the
                ' call with no change made.
                For Each sCol In colData
                    If Not tableColumns.Contains(CStr(sCol.ColumnName)) Then
                        Return "Column not found in " & TableName & ": " & sCol.ColumnName
                    End If
                Next

                Dim colKey As New clsImportData
                colKey = colData(KeyCol1)

                sWhereKey1 = " WHERE [" & colKey.ColumnName & "]='" & Replace(colKey.ColumnData, "'", "''") & "'"
                If KeyCol2 > 0 Then
                    Dim colKey2 As New clsImportData
                    colKey2 = colData(KeyCol2)
                    sWhereKey1 &= " AND [" & colKey2.ColumnName & "]='" & Replace(colKey2.ColumnData, "'", "''") & "'"
                End If

                sWhere = "SELECT * FROM " & TableName & sWhereKey1
                Dim cmd0 As New OleDbCommand(sWhere, cn)
                rdr = cmd0.ExecuteReader(CommandBehavior.Default)
                ' The reader stays open while the UPDATE or INSERT runs on the same connection. It
                ' is closed only after the write.
                If rdr.HasRows Then
                    'Row exists
                    Try
                        update = " SET "
                        For Each sCol In colData
                            ' update starts as " SET ", which is 5 characters. A longer string
                            ' means an assignment is already there and a comma is needed. Example:
                            ' " SET [A]='1'" then ",[B]='2'".
                            If update.Length > 5 Then
                                update &= ",[" & sCol.ColumnName & "]='" & Replace(sCol.ColumnData, "'", "''") & "'"
                            Else
                                update &= "[" & sCol.ColumnName & "]='" & Replace(sCol.ColumnData, "'", "''") & "'"
                            End If
                        Next
                        ' Every column in colData is assigned, key columns included. Their values
                        ' equal the WHERE values, so they stay the same.
                        sSQL = "UPDATE " & TableName & update & " " & sWhereKey1
                        Dim cmd2 As New OleDbCommand(sSQL, cn)
                        cmd2.ExecuteNonQuery()
                    Catch ex As Exception
                        sRet = ex.Message
                    End Try
                Else
                    Try
                        Dim cols As String = " ("
                        For Each sCol In colData
                            If cols.Length > 2 Then
                                cols &= ",[" & sCol.ColumnName & "]"
                            Else
                                cols &= "[" & sCol.ColumnName & "]"
                            End If
                        Next
                        cols &= ") "

                        Dim values As String = "VALUES ("
                        For Each sCol In colData
                            If values.Length > 8 Then
                                values &= ",'" & Replace(sCol.ColumnData, "'", "''") & "'"
                            Else
                                values &= "'" & Replace(sCol.ColumnData, "'", "''") & "'"
                            End If
                        Next
                        values &= ")"

                        ' Example: with Code=7 and Name=O'Neil, this gives INSERT INTO T
                        ' ([Code],[Name]) VALUES ('7','O''Neil').
                        sSQL = "INSERT INTO " & TableName & cols & values
                        Dim cmd2 As New OleDbCommand(sSQL, cn)
                        cmd2.ExecuteNonQuery()
                    Catch ex As Exception
                        sRet = ex.Message
                    End Try
                End If
                rdr.Close()
                rdr = Nothing
            Catch ex As Exception
                sRet = ex.Message

            End Try
        End Using

        ' An empty string means the update or insert succeeded.
        Return sRet
    End Function

End Module
