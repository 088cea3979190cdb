Imports System.IO
Imports System.Net
Imports System.IO.Compression

''' <summary>
''' Downloads each listed video over FTP into the Videos folder under myPath, skipping any local
''' copy whose size and last-write month and day already match, and shows progress for each file and
''' for the whole set.
''' </summary>
Public Class frmVideoDownload
    ''' <summary>
    ''' Filled in the Shown handler and then walked in order by Timer1_Tick.
    ''' </summary>
    Public colFiles As Collection
    Public ftp As FtpWebRequest
    Public URI As String
    Public UserID As String
    Public Password As String
    ''' <summary>
    ''' Counts only files actually downloaded, so skipped files do not advance the "File n" label or
    ''' the final total.
    ''' </summary>
    Private iComplete As Integer = 0
    ''' <summary>
    ''' Set by the Cancel button and checked only after each file finishes.
    ''' </summary>
    Private bCancelled As Boolean = False
    ''' <summary>
    ''' Becomes true only when every file has been processed; every early exit disposes the form
    ''' while it is still false.
    ''' </summary>
    Public bComplete As Boolean = False
    Public DataPath As String
    Private TotalSize As Long = 0
    Private TotalCompleted As Long = 0

    Private Sub frmDownload_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Me.bComplete = False
        colFiles = VideoFiles(VideoFTPAddress)
        If colFiles.Count = 0 Then
            MsgBox("There are no iScope video files to be downloaded", vbInformation, "No videos available")
            Me.Dispose()
            Return
        End If
        Me.lblStatus.Text = CStr(colFiles.Count) & " videos avaialable"
        Me.lblFileStatus.Text = ""

        ' This count is replaced in the loop below by the running byte total, capped at
        ' Integer.MaxValue, so the overall bar measures bytes; for example, sizes totalling
        ' 3,000,000,000 give 2,147,483,647.
        Me.prgFiles.Maximum = colFiles.Count
        Me.prgFiles.Value = Me.iComplete
        For Each file As clsFile In colFiles
            TotalSize = TotalSize + file.Size
            prgFiles.Maximum = CInt(Math.Min(TotalSize, CLng(Integer.MaxValue)))
        Next
        ' Downloads start on the first timer tick, after the form has been shown.
        Me.Timer1.Enabled = True
    End Sub


    ''' <summary>
    ''' Returns exactly "OK" on success, otherwise a "Failed to download file" message; Timer1_Tick
    ''' tests for "OK".
    ''' </summary>
    Public Function DownloadFile(ByVal SourcePath As String, ByVal TargetPath As String, ByVal FileName As String, ByVal Size As Long) As String
        ' Allows one retry on a 550 reply: the first failure leaves 1 and jumps back, and the
        ' second leaves 0 and returns the failure.
        Dim lAttempts As Integer = 2
DoItAgain:

        DownloadFile = ""
        Try
            Me.ftp = DirectCast(System.Net.WebRequest.Create(SourcePath & "/" & FileName), System.Net.FtpWebRequest)
            ftp.Credentials = New NetworkCredential(Me.UserID, Me.Password)
            ftp.KeepAlive = True
            ftp.UseBinary = True
            ftp.Proxy = Nothing
            ftp.Method = System.Net.WebRequestMethods.Ftp.DownloadFile

            Me.lblFileStatus.Text = "Downloading " & FileName
            prgFile.Maximum = CInt(Size)
            prgFile.Value = 0
            ' Repaint and pump messages so the label updates before GetResponse blocks.
            Me.Refresh()
            Application.DoEvents()

            Using response As FtpWebResponse = DirectCast(ftp.GetResponse(), FtpWebResponse)
                Using responseStream As Stream = response.GetResponseStream()
                    Using fs As New FileStream(TargetPath & "\" & FileName, FileMode.Create)

                        Dim buffer As Byte() = New Byte(2048 - 1) {}
                        Dim readCount As Integer = 0
                        Do
                            ' Read returns 0 at the end of the stream, which ends the loop;
                            ' writing 0 bytes changes nothing.
                            readCount = responseStream.Read(buffer, 0, buffer.Length)
                            fs.Write(buffer, 0, readCount)
                            ' Clamped so Value never passes Maximum; for example, with Maximum
                            ' 5000, Value 4096 and a read of 2048, the sum 6144 is not below 5000,
                            ' so Value becomes 5000.
                            If prgFile.Value + readCount < prgFile.Maximum Then
                                prgFile.Value = prgFile.Value + readCount
                            Else
                                prgFile.Value = prgFile.Maximum
                            End If
                            ' Any exception from the overall bar is swallowed so that it cannot
                            ' end the download.
                            Try
                                If prgFiles.Value + readCount < prgFiles.Maximum Then
                                    prgFiles.Value = prgFiles.Value + readCount
                                Else
                                    prgFiles.Value = prgFiles.Maximum
                                End If
                            Catch
                            End Try
                            ' Keeps the form responsive and lets a Cancel click register during a
                            ' transfer.
                            Application.DoEvents()
                        Loop While readCount <> 0
                        responseStream.Close()
                        fs.Flush()
                        fs.Close()
                    End Using
                    responseStream.Close()
                    DownloadFile = "OK"
                End Using
                response.Close()
            End Using
        Catch ex As Exception
            ' A 550 reply is recognised only by "(550)" in the message text; other errors are
            ' returned without a retry.
            If ex.Message.Contains("(550)") Then 'file not found
                lAttempts -= 1
                If lAttempts > 0 Then
                    GoTo DoItAgain
                End If
                Return "Failed to download file " & FileName & " : " & ex.Message
            End If
            DownloadFile = "Failed to download file " & FileName & " : " & ex.Message
        End Try
    End Function

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Disabled first so that no further tick starts while this long loop pumps messages.
        Timer1.Enabled = False
        For Each vidFile As clsFile In colFiles
            Dim RemoteDir As String = VideoFTPAddress
            Try
                If Not Directory.Exists(myPath & "\Videos") Then Directory.CreateDirectory(myPath & "\Videos")
            Catch ex As Exception
            End Try
            Dim LocalDir As String = myPath & "\Videos"
            'Status
            Me.lblStatus.Text = "File " & CStr(iComplete + 1)
            Me.Refresh()
            Application.DoEvents()
            Dim bDownload As Boolean = True
            If File.Exists(myPath & "\Videos\" & vidFile.FileName) Then
                Dim fi As New System.IO.FileInfo(myPath & "\Videos\" & vidFile.FileName)
                ' Skip when the length matches, the upper-cased month abbreviation matches Month
                ' (e.g. "MAR") and the two-digit day matches Day (e.g. "07").
                If vidFile.Size = fi.Length And UCase(Format(fi.LastWriteTime, "MMM")) = vidFile.Month And Format((fi.LastWriteTime), "dd") = vidFile.Day Then
                    bDownload = False
                End If
            End If
            If bDownload Then
                Dim sStatus As String = ""
' Each failed download returns here for as long as the user chooses Retry.
TryAgain:
                sStatus = DownloadFile(RemoteDir, LocalDir, vidFile.FileName, vidFile.Size)
                If sStatus = "OK" Then
                    iComplete += 1
                    Try
                        Dim fi As New System.IO.FileInfo(LocalDir & "\" & vidFile.FileName)
                        ' Stamps the file with the listing's month and day in its current year,
                        ' e.g. "<year>.MAR.07", so the check above matches on the next run; parse
                        ' errors are ignored.
                        fi.LastWriteTime = CDate(Format(fi.LastWriteTime, "yyyy") & "." & vidFile.Month & "." & vidFile.Day)
                    Catch
                    End Try
                    ' When a name has a numeric prefix before " - ", other .mp4 files with the
                    ' same prefix are deleted; for example, "12 - New.mp4" removes "12 - Old.mp4"
                    ' but not "120 - X.mp4".
                    Dim Pieces() As String = Split(vidFile.FileName, " - ")
                    If IsNumeric(Pieces(0)) Then
                        Dim dir As New IO.DirectoryInfo(myPath & "\Videos")
                        For Each Ffile As System.IO.FileInfo In dir.GetFiles("*.mp4")
                            Dim Pieces2() As String = Split(Ffile.Name, " - ")
                            If IsNumeric(Pieces2(0)) Then
                                If Ffile.Name <> vidFile.FileName And Pieces(0) = Pieces2(0) Then
                                    File.Delete(Ffile.FullName)
                                End If
                            End If
                        Next
                    End If
                Else
                    Dim frm As New frmFTPError
                    frm.lblError.Text = sStatus
                    frm.ShowDialog()
                    ' Declining a retry ends the whole run with bComplete false.
                    If Not frm.Retry Then
                        frm.Dispose()
                        Me.Dispose()
                        Exit Sub
                    End If
                    frm.Dispose()
                    Application.DoEvents()
                    GoTo TryAgain
                End If
                Me.Refresh()
                Application.DoEvents()
            End If
            If bCancelled Then
                ' Only Yes stops; No or Cancel clears the flag, re-enables the button and
                ' continues with the next file.
                If MsgBox("Do you want to stop downloading videos?", vbQuestion + vbYesNoCancel, "Interrupt Download") = vbYes Then
                    Me.Dispose()
                    Exit Sub
                End If
                bCancelled = False
                btnCancel.Enabled = True
            End If
        Next
        MsgBox(CStr(iComplete) & " video files have been downloaded. Your local video files are now up to date", vbInformation, "Download Complete")
        Me.bComplete = True
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Returns True on success; on any error it shows a message and returns the default False.
    ''' </summary>
    Public Function DecompressFile(ByVal sourceFile As String, ByVal destinationFile As String) As Boolean
        Dim sourceStream As FileStream = Nothing
        Dim destinationStream As FileStream = Nothing
        Dim decompressionStream As GZipStream = Nothing
        Dim lenBuffer As Byte() = Nothing

        Try
            sourceStream = New FileStream(sourceFile, FileMode.Open)
            decompressionStream = New GZipStream(sourceStream, CompressionMode.Decompress, True)

            'Retrieve file length from stored value in compressed files
            '  last 4 bytes of the file
            lenBuffer = New Byte(4) {}

            ' Gzip stores the uncompressed length modulo 2^32, little-endian, in the last 4 bytes;
            ' BitConverter reads it in the machine's byte order.
            Dim streamPosition As Integer = CInt(sourceStream.Length) - 4
            sourceStream.Position = streamPosition

            sourceStream.Read(lenBuffer, 0, 4)
            ' The position is reset because GZipStream reads from sourceStream's current position.
            sourceStream.Position = 0

            Dim dataLength As Integer = BitConverter.ToInt32(lenBuffer, 0)

            ' The buffer has an upper bound of dataLength + 100, leaving slack for the reads of up
            ' to 100 bytes.
            Dim buffer As Byte() = New Byte(dataLength + 100) {}
            Dim offset As Integer = 0
            Dim totalCount As Integer = 0

            While True
                Dim bytesRead As Integer = decompressionStream.Read(buffer, offset, 100)
                If bytesRead = 0 Then
                    Exit While
                End If

                offset += bytesRead
                totalCount += bytesRead
            End While

            ' The destination is created only after decompression has finished without error.
            destinationStream = New FileStream(destinationFile, FileMode.Create)
            destinationStream.Write(buffer, 0, totalCount)
            destinationStream.Flush()
            DecompressFile = True
        Catch ex As Exception
            MsgBox("Failed to decompress file '" & sourceFile & "'. Error: " & ex.Message)
        Finally
            If sourceStream IsNot Nothing Then
                sourceStream.Close()
            End If
            If decompressionStream IsNot Nothing Then
                ' The GZipStream was opened with leaveOpen True, so sourceStream is closed
                ' separately.
                decompressionStream.Close()
            End If
            If destinationStream IsNot Nothing Then
                destinationStream.Close()
            End If
        End Try
    End Function

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' The button stays disabled until Timer1_Tick handles the request.
        btnCancel.Enabled = False
        Me.bCancelled = True
    End Sub
End Class
