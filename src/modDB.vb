' Compacts an Access database file in place and checks that the configured database connection
' opens. CompactRepair moves the file into a fixed temp folder, then compacts that copy back to
' the original path. If compaction fails, it moves the copy back to the original path.
Imports System.Data.OleDb
Imports System.IO
Imports iScopeDLL.iScopeTables

Partial Module modDB

    Public Sub CompactRepair(ByVal Path As String)

        Dim FI As New FileInfo(Path.Replace(".mdb", ".ldb"))

        ' A matching .ldb lock file means the database is open, so nothing is moved or compacted.
        If FI.Exists Then Exit Sub

        Try
            My.Computer.FileSystem.DeleteDirectory("C:\iScopeTemp", FileIO.DeleteDirectoryOption.DeleteAllContents)
        Catch ex As Exception

        End Try

        Try
            My.Computer.FileSystem.CreateDirectory("C:\iScopeTemp")
            ' Moving the file out frees the original path so compaction can write its output
            ' there.
            Rename(Path, "C:\iScopeTemp\tmpiScope.mdb")
        Catch ex As Exception

        End Try

        Try
            Dim engine As New JRO.JetEngine
            engine.CompactDatabase("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & "C:\iScopeTemp\tmpiScope.mdb", "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Path & ";Jet OLEDB:Engine Type=5")

        Catch ex As Exception
            ' Put the original back in place; the temp folder is kept for this run.
            Try
                If File.Exists("C:\iScopeTemp\tmpiScope.mdb") Then
                    ' Removes any partial compaction output so the original can be renamed back
                    ' onto Path.
                    If File.Exists(Path) Then File.Delete(Path)
                    Rename("C:\iScopeTemp\tmpiScope.mdb", Path)
                End If
            Catch
            End Try
            Exit Sub
        End Try

        Try
            My.Computer.FileSystem.DeleteDirectory("C:\iScopeTemp", FileIO.DeleteDirectoryOption.DeleteAllContents)
        Catch ex As Exception

        End Try

    End Sub
    ''<summary>open and close db connection to check if it exists</summary>
    Public Function CheckDB() As Boolean

        Using OleCon1 As New OleDbConnection(ConnectionString)

            Try

                OleCon1.Open()
                ' If Open throws, the function keeps its default False; Using closes the
                ' connection either way.
                CheckDB = True
            Catch ex As Exception

                MsgBox("Unable to open database" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Database Error")
            End Try

        End Using

    End Function


End Module
