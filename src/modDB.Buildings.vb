' Writes bill-to, opening statement, company and building records to the database through OLE DB.
' Each routine opens its own connection from ConnectionString inside a Using block, runs
' parameterized commands, and on any failure shows a message box and returns, so callers get no
' error signal back. Building names can carry a level after a pipe, as in "Tower|2", and the
' rename and delete routines act on the bare name together with all of its pipe-suffixed levels
' across the Buildings, Rooms, Openings, Tasks and Fixtures tables. AddBuilding checks the
' projects loaded in colProjects before it hands off to InsertBuilding, which places the new
' building after the project's highest Sequence.
Option Strict Off
Option Explicit On
Imports System.Data.OleDb

Partial Module modDB


    ''' <summary>
    ''' Upserts one bill-to row keyed by BillToName. A SELECT on the name decides between UPDATE and
    ''' INSERT, and any field that is Nothing is stored as an empty string.
    ''' </summary>
    Public Sub SaveBillTo(ByVal BT As clsBillTo)
        Dim SQL As String = ""
        Dim cmd As OleDbCommand
        Dim ContactReader As OleDbDataReader

        Dim cn As New OleDbConnection(modMain.ConnectionString)
        Using cn
            Try
                cn.Open()
            Catch ex As Exception
                MsgBox("Unable to open database" & vbNewLine & ex.Message, MsgBoxStyle.Critical, "Database Error")
                Exit Sub
            End Try


            Try
                'SQL 
                SQL = "SELECT BillToName FROM BillTo" & _
                      " WHERE BillToName=?"

                cmd = New OleDbCommand(SQL, cn)
                ' OLE DB binds ? placeholders by position, not by name, so the "@" names here are
                ' only labels. The order in which parameters are added must match the order of the
                ' ? marks in the SQL.
                cmd.Parameters.AddWithValue("@BillToName", If(BT.Name, ""))
                ContactReader = cmd.ExecuteReader(System.Data.CommandBehavior.Default)
                ' HasRows is true if one or more rows share the name. The UPDATE's WHERE clause
                ' then rewrites every one of those rows.
                If ContactReader.HasRows = True Then
                    'Update existing
                    Try
                        SQL = "UPDATE BillTo " & _
                           "SET Address=?," & _
                           "City=?," & _
                           "State=?," & _
                           "ZIP=?," & _
                           "BusinessPhone=?," & _
                           "CellPhone=?" & _
                           " WHERE BillToName=?"

                        cmd = New OleDbCommand(SQL, cn)
                        cmd.Parameters.AddWithValue("@Address", If(BT.Address, ""))
                        cmd.Parameters.AddWithValue("@City", If(BT.City, ""))
                        cmd.Parameters.AddWithValue("@State", If(BT.State, ""))
                        cmd.Parameters.AddWithValue("@ZIP", If(BT.ZIP, ""))
                        cmd.Parameters.AddWithValue("@BusinessPhone", If(BT.BusinessPhone, ""))
                        cmd.Parameters.AddWithValue("@CellPhone", If(BT.CellPhone, ""))
                        ' The name is added last because its placeholder sits in the WHERE clause,
                        ' after the six SET placeholders.
                        cmd.Parameters.AddWithValue("@BillToName", If(BT.Name, ""))
                        cmd.ExecuteNonQuery()

                    Catch ex As Exception
                        MsgBox("Failed to Update BillTo" & vbNewLine & ex.Message, MsgBoxStyle.Critical, "Database Error")
                        ' Exit Sub leaves the Using block, which disposes the connection even
                        ' though the reader was not closed on this path.
                        Exit Sub
                    End Try
                Else
                    'Insert new
                    Try
                        SQL = "INSERT INTO BillTo (BillToName,Address,City,State,ZIP,BusinessPhone,CellPhone)" & _
                              " VALUES (?,?,?,?,?,?,?)"
                        cmd = New OleDbCommand(SQL, cn)
                        ' The column list puts BillToName first, so here the name is bound first,
                        ' unlike the UPDATE.
                        cmd.Parameters.AddWithValue("@BillToName", If(BT.Name, ""))
                        cmd.Parameters.AddWithValue("@Address", If(BT.Address, ""))
                        cmd.Parameters.AddWithValue("@City", If(BT.City, ""))
                        cmd.Parameters.AddWithValue("@State", If(BT.State, ""))
                        cmd.Parameters.AddWithValue("@ZIP", If(BT.ZIP, ""))
                        cmd.Parameters.AddWithValue("@BusinessPhone", If(BT.BusinessPhone, ""))
                        cmd.Parameters.AddWithValue("@CellPhone", If(BT.CellPhone, ""))
                        cmd.ExecuteNonQuery()
                    Catch ex As Exception
                        MsgBox("Failed to Add BillTo" & vbNewLine & ex.Message, MsgBoxStyle.Critical, "Database Error")
                        Exit Sub
                    End Try
                End If
                ' The reader from the existence check is closed only after the UPDATE or INSERT
                ' has run.
                ContactReader.Close()
                ContactReader = Nothing

            Catch ex As Exception
                MsgBox("Error in SaveCompany" & vbNewLine & ex.Message, MsgBoxStyle.Critical, "Database Error")
                Exit Sub
            End Try

        End Using

    End Sub


    ''' <summary>
    ''' Deletes every OpeningStatements row whose Code equals the argument. Code is bracketed in the
    ''' SQL. A Nothing argument is sent as an empty string, so it matches rows whose Code is the
    ''' empty string.
    ''' </summary>
    Public Sub DeleteOpeningStatement(ByVal Code As String)
        Dim SQL As String = ""
        Dim cmd As OleDbCommand

        Dim cn As New OleDbConnection(ConnectionString)
        Using cn
            Try
                cn.Open()
            Catch ex As Exception
                MsgBox("Unable to open database" & vbNewLine & ex.Message, MsgBoxStyle.Critical, "Database Error")
                Exit Sub
            End Try
            Try
                SQL = "DELETE FROM OpeningStatements WHERE [Code]=?"

                cmd = New OleDbCommand(SQL, cn)
                cmd.Parameters.AddWithValue("@Code", If(Code, ""))
                cmd.ExecuteNonQuery()

            Catch ex As Exception
                MsgBox("Failed to delete Opening Statement" & vbNewLine & ex.Message, MsgBoxStyle.Critical, "Database Error")
                Exit Sub
            End Try

        End Using
    End Sub

    ''' <summary>
    ''' Deletes every Companies row with the given ShortCode. No other table is touched here.
    ''' </summary>
    Public Sub DeleteCompany(ByVal ShortCode As String)
        Dim SQL As String = ""
        Dim cmd As OleDbCommand

        Dim cn As New OleDbConnection(ConnectionString)
        Using cn
            Try
                cn.Open()
            Catch ex As Exception
                MsgBox("Unable to open database" & vbNewLine & ex.Message, MsgBoxStyle.Critical, "Database Error")
                Exit Sub
            End Try
            Try
                SQL = "DELETE FROM Companies WHERE ShortCode=?"

                cmd = New OleDbCommand(SQL, cn)
                cmd.Parameters.AddWithValue("@ShortCode", If(ShortCode, ""))
                cmd.ExecuteNonQuery()

            Catch ex As Exception
                MsgBox("Failed to delete Company" & vbNewLine & ex.Message, MsgBoxStyle.Critical, "Database Error")
                Exit Sub
            End Try

        End Using
    End Sub

    ''' <summary>
    ''' Deletes bill-to rows by exact name. Nothing is sent as an empty string.
    ''' </summary>
    Public Sub DeleteBillTo(ByVal BillToName As String)
        Dim SQL As String = ""
        Dim cmd As OleDbCommand

        Dim cn As New OleDbConnection(ConnectionString)
        Using cn
            Try
                cn.Open()
            Catch ex As Exception
                MsgBox("Unable to open database" & vbNewLine & ex.Message, MsgBoxStyle.Critical, "Database Error")
                Exit Sub
            End Try
            Try
                SQL = "DELETE FROM BillTo WHERE BillToName=?"

                cmd = New OleDbCommand(SQL, cn)
                cmd.Parameters.AddWithValue("@BillToName", If(BillToName, ""))
                cmd.ExecuteNonQuery()

            Catch ex As Exception
                MsgBox("Failed to delete BillTo" & vbNewLine & ex.Message, MsgBoxStyle.Critical, "Database Error")
                Exit Sub
            End Try

        End Using
    End Sub

    ''' <summary>
    ''' Returns without writing if a loaded project with this exact name already holds a building of
    ''' the same name. Otherwise it inserts the building. If no project in colProjects matches, the
    ''' insert still happens.
    ''' </summary>
    Public Sub AddBuilding(ByVal ProjectName As String, ByVal Building As String)
        Dim p As clsProject
        Dim b As clsBuilding

        'Check if Building exists. If so, exit
        For Each p In colProjects
            If p.ProjectName = ProjectName Then
                ' Load runs before the check so that p.Buildings reflects the project's current
                ' buildings.
                p.Load(True, False)

                For Each b In p.Buildings
                    If b.Name = Building Then Exit Sub
                Next

            End If
        Next

        'Insert new Building
        Call InsertBuilding(ProjectName, Building)

    End Sub

    ''' <summary>
    ''' Sets Sequence on the row whose Building equals the given name exactly. Rows for that
    ''' building's levels ("Name|Level") are left unchanged.
    ''' </summary>
    Public Sub UpdateBuilding(ByVal ProjectName As String, ByVal Building As String, ByVal Sequence As Integer)
        Dim SQL As String = ""
        Dim cmd As OleDbCommand

        'Update
        Dim cn As New OleDbConnection(ConnectionString)
        Using cn
            Try
                cn.Open()
            Catch ex As Exception
                MsgBox("Unable to open database" & vbNewLine & ex.Message, MsgBoxStyle.Critical, "Database Error")
                Exit Sub
            End Try
            Try
                ' Sequence is an Integer, so concatenating it puts only digits into the SQL text.
                SQL = "UPDATE Buildings SET Sequence=" & Sequence & _
                     " WHERE ProjectName=? AND Building=?"

                cmd = New OleDbCommand(SQL, cn)
                cmd.Parameters.AddWithValue("@ProjectName", If(ProjectName, ""))
                cmd.Parameters.AddWithValue("@Building", If(Building, ""))
                cmd.ExecuteNonQuery()

            Catch ex As Exception
                MsgBox("Failed to resequence building " & vbNewLine & ex.Message, MsgBoxStyle.Critical, "Database Error")
                Exit Sub
            End Try

        End Using
    End Sub

    ''' <summary>
    ''' Renames a building across five tables. If OldName contains a pipe, only that exact level row
    ''' is renamed, and NewName replaces the whole value. Otherwise the bare building and each of
    ''' its levels are renamed, and each level keeps its suffix.
    ''' </summary>
    Public Sub RenameBuilding(ByVal ProjectName As String, ByVal OldName As String, ByVal NewName As String)
        Dim SQL As String = ""
        Dim cmd As OleDbCommand

        Dim JustLevel As Boolean = False
        If OldName.Contains("|") Then JustLevel = True

        Dim cn As New OleDbConnection(ConnectionString)
        Using cn
            Try
                cn.Open()
            Catch ex As Exception
                MsgBox("Unable to open database" & vbNewLine & ex.Message, MsgBoxStyle.Critical, "Database Error")
                Exit Sub
            End Try

            ' The exact old names are gathered first, so the reader is closed before the UPDATE
            ' commands run on the same connection.
            Dim colBuildings As New Collection

            If JustLevel Then
                colBuildings.Add(OldName)
            Else
                Try
                    SQL = "SELECT Building FROM Buildings WHERE ProjectName=? AND Building LIKE ?"

                    cmd = New OleDbCommand(SQL, cn)
                    cmd.Parameters.AddWithValue("@ProjectName", If(ProjectName, ""))
                    ' LIKE "Old%" also returns names that merely start with OldName, such as "AB"
                    ' when OldName is "A". The checks below filter those out.
                    cmd.Parameters.AddWithValue("@Building", OldName & "%")
                    Dim BuildingReader As OleDbDataReader = cmd.ExecuteReader(System.Data.CommandBehavior.Default)
                    Dim B() As String
                    Do While BuildingReader.Read
                        B = Split(BuildingReader.Item(0), "|")
                        ' Together these two lines keep any row whose text before the first pipe
                        ' equals OldName. For OldName "A", they keep "A" and "A|1" but drop "AB"
                        ' and "AB|1".
                        If UBound(B) = 0 And B(0) = OldName Then colBuildings.Add(BuildingReader(0))
                        If UBound(B) > 0 And B(0) = OldName Then colBuildings.Add(BuildingReader(0))
                    Loop
                    BuildingReader.Close()
                    BuildingReader = Nothing

                Catch ex As Exception
                    MsgBox("Error in RenameBuilding" & vbNewLine & ex.Message, MsgBoxStyle.Critical, "Database Error")
                    Exit Sub
                End Try
            End If

            For Each OldB As String In colBuildings
                ' For example, renaming "A" to "B" turns "A" into "B" and "A|1" into "B|1". Only
                ' the segment after the first pipe, up to any second pipe, is carried over.
                Dim NewB As String = NewName
                If JustLevel = False Then
                    Dim U() As String = Split(OldB, "|")
                    If UBound(U) > 0 Then NewB = NewB & "|" & U(1)
                End If

                'Rename in the Buildings, Rooms, Openings, Tasks and Fixtures tables
                For Each Table As String In {"Buildings", "Rooms", "Openings", "Tasks", "Fixtures"}
                    Try
                        ' The table name comes from the fixed list above, so only values are
                        ' parameterized. A failure on any table ends the whole rename, and tables
                        ' already processed keep the new name.
                        SQL = "UPDATE " & Table & " SET Building=?" & _
                             " WHERE ProjectName=? AND Building=?"

                        cmd = New OleDbCommand(SQL, cn)
                        cmd.Parameters.AddWithValue("@NewBuilding", If(NewB, ""))
                        cmd.Parameters.AddWithValue("@ProjectName", If(ProjectName, ""))
                        cmd.Parameters.AddWithValue("@OldBuilding", If(OldB, ""))
                        cmd.ExecuteNonQuery()

                    Catch ex As Exception
                        MsgBox("Failed to rename building - " & Table & " table" & vbNewLine & ex.Message, MsgBoxStyle.Critical, "Database Error")
                        Exit Sub
                    End Try
                Next

            Next

        End Using
    End Sub

    ''' <summary>
    ''' Appends a building to the project with Sequence one past the project's current highest. A
    ''' project with no buildings gets Sequence 1.
    ''' </summary>
    Public Sub InsertBuilding(ByVal ProjectName As String, ByVal Building As String)
        Dim SQL As String = ""
        Dim cmd As OleDbCommand
        Dim NewSequence As Integer = 1

        Dim cn As New OleDbConnection(ConnectionString)
        Using cn
            Try
                cn.Open()
            Catch ex As Exception
                MsgBox("Unable to open database" & vbNewLine & ex.Message, MsgBoxStyle.Critical, "Database Error")
                Exit Sub
            End Try

            'Get current max sequence number
            Dim BuildingReader As OleDbDataReader
            Try
                ' TOP 1 with ORDER BY Sequence DESC returns the highest value. For existing
                ' sequences 1, 2 and 5, it reads 5, so the new building gets 6.
                SQL = "SELECT TOP 1 Sequence FROM Buildings WHERE ProjectName=? ORDER BY Sequence DESC"
                cmd = New OleDbCommand(SQL, cn)
                cmd.Parameters.AddWithValue("@ProjectName", If(ProjectName, ""))
                BuildingReader = cmd.ExecuteReader(System.Data.CommandBehavior.Default)
                ' HasRows is false when the project has no Buildings rows, and NewSequence then
                ' stays at 1.
                If BuildingReader.HasRows = True Then
                    BuildingReader.Read()
                    ' Item returns an Object. With Option Strict Off, it is added to 1 through
                    ' late binding.
                    NewSequence = BuildingReader.Item(0) + 1
                End If

                ' The empty Catch below swallows any lookup error, so the insert still runs with
                ' NewSequence at 1.
                BuildingReader.Close()
                BuildingReader = Nothing
            Catch
            End Try

            'Do the insert
            Try
                ' NewSequence is an Integer placed into the SQL as a literal. Project and building
                ' names go in as parameters.
                SQL = "INSERT INTO Buildings (ProjectName,Building,Sequence) VALUES (?,?," & NewSequence & ")"
                cmd = New OleDbCommand(SQL, cn)
                cmd.Parameters.AddWithValue("@ProjectName", If(ProjectName, ""))
                cmd.Parameters.AddWithValue("@Building", If(Building, ""))
                cmd.ExecuteNonQuery()

            Catch ex As Exception
                MsgBox("Failed to insert Building" & vbNewLine & ex.Message, MsgBoxStyle.Critical, "Database Error")
                Exit Sub
            End Try

        End Using

    End Sub

    ''' <summary>
    ''' Deletes the building, its levels, and their rooms, tasks, openings and fixtures in that
    ''' order. Each step exits on error without undoing earlier deletes.
    ''' </summary>
    Public Sub DeleteBuilding(ByVal ProjectName As String, ByVal Building As String)
        Dim SQL As String = ""
        Dim cmd As OleDbCommand

        'Delete
        Dim cn As New OleDbConnection(ConnectionString)
        Using cn
            Try
                cn.Open()
            Catch ex As Exception
                MsgBox("Unable to open database" & vbNewLine & ex.Message, MsgBoxStyle.Critical, "Database Error")
                Exit Sub
            End Try
            ' The building and its levels go first, then their rooms and the rooms' items, openings
            ' and fixtures.
            For Each Table As String In {"Buildings", "Rooms", "Tasks", "Openings", "Fixtures"}
                Try
                    ' LIKE "Name|%" matches the building's levels and "=" matches the bare name,
                    ' so deleting "A" removes "A" and "A|2" but not "AB".
                    SQL = "DELETE FROM " & Table & " WHERE ProjectName=? AND (Building LIKE ? OR Building=?)"

                    cmd = New OleDbCommand(SQL, cn)
                    cmd.Parameters.AddWithValue("@ProjectName", If(ProjectName, ""))
                    ' If Building is Nothing, concatenation yields "|%" here, while the equality
                    ' parameter below becomes an empty string.
                    cmd.Parameters.AddWithValue("@BuildingLevels", Building & "|%")
                    cmd.Parameters.AddWithValue("@Building", If(Building, ""))
                    cmd.ExecuteNonQuery()


                Catch ex As Exception
                    MsgBox("Failed to delete Building" & vbNewLine & ex.Message, MsgBoxStyle.Critical, "Database Error")
                    Exit Sub
                End Try
            Next


        End Using
    End Sub

End Module
