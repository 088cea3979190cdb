' Stands in for JRO (Microsoft Jet and Replication Objects, a COM library): JetEngine's
' CompactDatabase, here compacting a SQLite file (see SqliteHandOn.vb) into a new one.

Namespace Global.JRO

    Public Class JetEngine

        ''' <summary>
        ''' Writes a compacted copy of the database named by source's Data Source to the file named by
        ''' destination's, which must not exist yet (as with Jet).
        ''' </summary>
        Public Sub CompactDatabase(ByVal source As String, ByVal destination As String)
            Dim target As String = Global.SqliteHandOn.HandOnConnection.DataSourceOf(destination).Replace("\"c, "/"c)
            If IO.File.Exists(target) Then Throw New IO.IOException("Database already exists: " & target)
            Using connection As New Global.System.Data.OleDb.OleDbConnection(source)
                connection.Open()
                Using vacuum As New Mono.Data.Sqlite.SqliteCommand("VACUUM INTO ?", connection.Sqlite)
                    vacuum.Parameters.Add(New Mono.Data.Sqlite.SqliteParameter() With {.Value = target})
                    vacuum.ExecuteNonQuery()
                End Using
            End Using
        End Sub

    End Class

End Namespace
