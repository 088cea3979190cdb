Imports System.IO

Module modSoftwareUpdate

    ''' <summary>
    ''' Runs on a background thread at start. When the Updates folder of the FTP server holds an
    ''' iScope5.exe newer than the running program, it is downloaded (with its iScope5.pdb) into
    ''' the local Updates folder and SoftwareUpdateWaiting is set, so that closing the program
    ''' swaps it in. Any failure just means no update this time.
    ''' </summary>
    Public Sub CheckForUpdates()
        Try
            Dim LocalFolder As String = myPath & "\Updates"
            CreateFolder(LocalFolder)
            Try
                File.Delete(LocalFolder & "\_Dir")
            Catch ex As Exception
            End Try
            GetDirectoryListDetails(FTPAddress & "/Updates", LocalFolder & "\", "", "")
            If Not File.Exists(LocalFolder & "\_Dir") Then Exit Sub

            For Each line As String In File.ReadAllLines(LocalFolder & "\_Dir")
                Dim RemoteFile As clsFile = clsFile.ParseFtpListLine(line)
                If RemoteFile Is Nothing Then Continue For
                If RemoteFile.FileName <> "iScope5.exe" Then Continue For
                If RemoteFile.FileDate <= File.GetLastWriteTime(Application.ExecutablePath) Then Exit Sub

                DownloadFile("", "", FTPAddress & "/Updates", LocalFolder, "iScope5.exe")
                Try
                    DownloadFile("", "", FTPAddress & "/Updates", LocalFolder, "iScope5.pdb")
                Catch ex As Exception
                End Try
                SoftwareUpdateWaiting = True
                Exit Sub
            Next
        Catch ex As Exception
        End Try
    End Sub

End Module
