''' <summary>
''' The program's log (global myLog): one file a day in the data folder, Log_yyyyMMdd.txt.
''' </summary>
Public Class clsLog

    ''' <summary>
    ''' Appends a line stamped with the date and time. A log that cannot be written is skipped.
    ''' </summary>
    Public Sub WriteLog(ByVal Text As String)
        Try
            System.IO.File.AppendAllText(myPath & "\Log_" & Format(Date.Today, "yyyyMMdd") & ".txt", Format(Now, "yyyy-MM-dd HH:mm:ss") & " " & Text & vbCrLf)
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Deletes the log files last written more than Days days ago.
    ''' </summary>
    Public Sub DeleteLogs(ByVal Days As Integer)
        Try
            For Each LogFile As String In System.IO.Directory.GetFiles(myPath, "Log_*.txt")
                If DateDiff(DateInterval.Day, System.IO.File.GetLastWriteTime(LogFile), Now) > Days Then
                    Try
                        System.IO.File.Delete(LogFile)
                    Catch
                    End Try
                End If
            Next
        Catch
        End Try
    End Sub

End Class
