Imports System.Data.OleDb
Imports ICSharpCode.SharpZipLib.Checksums
Imports System.Data.SqlClient
Imports ICSharpCode.SharpZipLib.Zip
Imports System.IO
''' <summary>
''' Connects the desktop application to a SQL Server database so estimates can be shared within
''' groups, PDFs and images published, zipped local backups stored and restored, and task statistics
''' pooled across customers. It also looks up user names, email and SMS settings, and training
''' videos. Each SQL Server method opens and disposes its own connection from SQLConnectionString,
''' so that string must be usable before any of them runs. Most methods catch their own exceptions
''' and return a fallback value (False, 0, "Not known", Nothing, an empty collection or a message
''' string). Dates are written and compared through CloudDate. Uploads and downloads stamp the times
''' that LoadCloudProjects reads to decide who currently holds an estimate, and OnlineBackup chains
''' an existence check, zipping, upload and pruning in that order.
''' </summary>
Module modCloud

    ''' <summary>
    ''' Shared by every SQL Server method in this module; none of them takes a connection string of
    ''' its own. While it is empty or wrong, each Open fails and the calling method falls back to
    ''' its default result, or to a message for the methods that report one.
    ''' </summary>
    Public SQLConnectionString As String = ""

    ''' <summary>A date as the cloud tables store it and compare it, in one form whatever the culture.</summary>
    Private Function CloudDate(ByVal Value As Date) As String
        ' The invariant culture keeps the digits and separators the same on every machine, and the
        ' fixed-width, 24-hour fields make text order match time order. The expiry check relies on
        ' this when it compares ExpiryDate with a string. Nine seconds past two in the afternoon
        ' is always written 14:00:09, never with an AM/PM marker.
        Return Value.ToString("yyyy-MM-dd HH:mm:ss", Globalization.CultureInfo.InvariantCulture)
    End Function

    ''' <summary>
    ''' Returns True only if Open succeeds; the Using block closes the test connection straight
    ''' away, so nothing stays open for later calls.
    ''' </summary>
    Public Function CloudSQLOK() As Boolean

        CloudSQLOK = False
        Using SQLConnection As New SqlConnection(SQLConnectionString)
            Try
                SQLConnection.Open()
                CloudSQLOK = True
            Catch ex As Exception
            End Try
        End Using

    End Function

    ''' <summary>
    ''' Sends a request to the web service address held in the application settings and returns True
    ''' only if a response arrives without an exception. UpdateEstimateSharedData uses it as a gate
    ''' before any statistics are sent.
    ''' </summary>
    Public Function ServerAvailable() As Boolean

        Dim myWebRequest As System.Net.WebRequest
        Dim myWebResponse As System.Net.WebResponse
        Dim MyUri As New Uri(My.Settings.iScope_iScopeWebService_iScopeWebService)

        ServerAvailable = False

        myWebRequest = System.Net.WebRequest.Create(MyUri)

        Try
            ' For HTTP requests, GetResponse throws a WebException both when the server cannot be
            ' reached and when it answers with an error status. Reaching the following lines
            ' therefore means a successful answer, and any exception leaves the result False.
            myWebResponse = myWebRequest.GetResponse()
            myWebResponse.Close()
            myWebRequest = Nothing
            myWebResponse.Close()
            myWebResponse = Nothing
            ServerAvailable = True
        Catch ex As Exception

        End Try
    End Function

    ''' <summary>
    ''' Rebuilds colCloudProjects with the shared estimates this customer may download, showing a
    ''' wait form while it works. Every exit path hides the form. Errors are shown in a message box,
    ''' not returned.
    ''' </summary>
    Public Sub LoadCloudProjects()
        Dim fpw As New frmPleaseWait
        fpw.lblMessage.Text = "Loading estimates from the cloud..."

        fpw.Show()
        ' DoEvents lets the wait form paint before the blocking work starts, and the pause keeps
        ' it on screen for at least a second even when loading is fast.
        Application.DoEvents()
        Threading.Thread.Sleep(1000)

        ' The list is emptied before the credentials are checked, so any failed load leaves
        ' callers with an empty list rather than stale entries.
        colCloudProjects.Clear()

        Dim frm As New frmRegister
        Dim s As String = frm.GetCloudConnectionString
        frm.Dispose()

        ' GetCloudConnectionString answers "OK" on success; any other text is treated as the error
        ' to show, and the load stops before touching the database.
        If s <> "OK" Then
            fpw.Hide()
            MsgBox(s)
            Exit Sub
        End If

        Using SQLConnection As New SqlConnection(SQLConnectionString)
            Try
                SQLConnection.Open()
            Catch ex As Exception
                fpw.Hide()
                MsgBox("Failed to open Cloud database. Error: " & ex.Message, MsgBoxStyle.Exclamation, "Cloud Database error")
                Exit Sub
            End Try
            Dim arr() As String
            Dim i As Integer
            Dim CloudProject As clsCloudProject
            Try
                ' Selects only estimates in groups where this customer has a row in the
                ' share-groups table, sorted by name. The DownloadUsers check below then narrows
                ' this to the estimates shared with the customer personally.
                Dim SQL As String = "SELECT GroupName,EstimateName,LastUploadDate,LastUploadedBy,LastDownloadDate,LastDownloadedBy,DownloadUsers,SerialNo FROM iScopeShares WHERE GroupName IN (SELECT GroupName FROM iScopeShareGroups WHERE UserID=" & mySettings.CustomerNo & ") ORDER BY EstimateName"
                Dim Command As SqlCommand = New SqlCommand(SQL, SQLConnection)
                Dim DBReader As SqlDataReader = Command.ExecuteReader(CommandBehavior.Default)

                While DBReader.Read()
                    ' DownloadUsers holds customer numbers separated by "|". Each entry equal to
                    ' this customer adds one project, so a value like "12|7|30" adds the project
                    ' for customer 7 and for no one else.
                    arr = Split(DBReader(6), "|")
                    For i = 0 To UBound(arr)
                        If arr(i) = mySettings.CustomerNo Then
                            CloudProject = New clsCloudProject
                            CloudProject.GroupName = DBReader(0)
                            CloudProject.ProjectName = DBReader(1)
                            CloudProject.LastUploadDate = CDate(DBReader(2))
                            CloudProject.LastUploadedBy = UserName(CInt(DBReader(3)))
                            ' A missing download date becomes Nothing, which is Date.MinValue, so
                            ' any real upload date compares as later in the ownership check below.
                            If IsDBNull(DBReader(4)) = False Then CloudProject.LastDownloadDate = CDate(DBReader(4)) Else CloudProject.LastDownloadDate = Nothing
                            If IsDBNull(DBReader(5)) = False Then
                                CloudProject.Owner = CInt(DBReader(5))
                                CloudProject.LastDownloadedBy = UserName(CInt(DBReader(5)))
                                ' An upload after the last download means the previous downloader
                                ' no longer holds the current copy, so ownership is cleared. For
                                ' example, a download at 09:00 followed by an upload at 10:00
                                ' gives Owner 0 and blank download fields. A download at 11:00
                                ' keeps Owner as that user.
                                If CloudProject.LastUploadDate > CloudProject.LastDownloadDate Then
                                    CloudProject.Owner = 0
                                    CloudProject.LastDownloadedBy = ""
                                    CloudProject.LastDownloadDate = Nothing
                                End If
                            Else
                                CloudProject.Owner = 0
                                CloudProject.LastDownloadedBy = ""
                            End If
                            ' Column 7 is the serial number, which with group and name identifies
                            ' the row in upload and delete calls.
                            CloudProject.SerialNumber = CLng(DBReader(7))
                            colCloudProjects.Add(CloudProject)
                        End If
                    Next
                End While
                ' Any read or conversion error, such as a null upload date or a non-numeric
                ' uploader, abandons the whole load. Projects already added stay in
                ' colCloudProjects.
                DBReader.Close()
                DBReader = Nothing
            Catch ex As Exception
                fpw.Hide()
                MsgBox("Failed to access Cloud database. Error: " & ex.Message, MsgBoxStyle.Exclamation, "Cloud Database error")
                Exit Sub
            End Try
        End Using
        fpw.Hide()
    End Sub

    ''' <summary>
    ''' Stores a zipped estimate in the shares table, keyed by group, name and serial, and returns
    ''' "OK" or a message describing the first failure. The file is read fully into memory first, so
    ''' a read failure is reported before any connection is opened.
    ''' </summary>
    Public Function UploadEstimate(EstimateName As String, Serial As Long, ZIPFile As String, ShareGroup As String, ShareUsers As String) As String
        Dim Result As String = "OK"
        ' Doubling single quotes lets these values sit inside the quoted SQL literals below;
        ' O'Brien becomes O''Brien, which SQL Server reads back as O'Brien.
        ShareGroup = Replace(ShareGroup, "'", "''")
        EstimateName = Replace(EstimateName, "'", "''")
        Dim SQL As String = ""
        Dim Command As SqlCommand
        Dim ZIPContents As Byte()
        Dim oFile As System.IO.FileStream = Nothing
        'Translate the ZIP file into an array of bytes

        ZIPContents = Nothing
        oFile = Nothing
        Try
            oFile = New System.IO.FileStream(ZIPFile, FileMode.Open, FileAccess.Read)
            ' ReDim takes the upper bound, so Length - 1 gives an array of exactly Length bytes. A
            ' 0-byte file gives an empty array. A file too large for Int32 fails in
            ' Convert.ToInt32 and returns the read-error message.
            ReDim ZIPContents(oFile.Length - 1)
            oFile.Read(ZIPContents, 0, Convert.ToInt32(oFile.Length))
            oFile.Close()
        Catch ex As Exception
            Result = "iScope failed to read the binary contents of the exported ZIP file. Error: " & ex.Message
            Return Result
        End Try

        Using SQLConnection As New SqlConnection(SQLConnectionString)
            Try
                SQLConnection.Open()
            Catch ex As Exception
                Result = "Failed to open Cloud database. Error: " & ex.Message
                Return Result
            End Try
            Dim Inserting As Boolean = False
            Dim DBReader As SqlDataReader

            Try
                ' A matching row sends the later step down the UPDATE branch; no row, or a failed
                ' check, leaves the flag False and sends it down the INSERT branch.
                SQL = "SELECT GroupName FROM iScopeShares WHERE GroupName='" & ShareGroup & "' AND EstimateName='" & EstimateName & "' AND SerialNo=" & Serial
                Command = New SqlCommand(SQL, SQLConnection)
                DBReader = Command.ExecuteReader(CommandBehavior.Default)
                Inserting = DBReader.HasRows
                DBReader.Close()
                DBReader = Nothing
            Catch ex As Exception
            End Try

            Try
                If Inserting = True Then
                    ' The upload stamps the local current time and this customer as uploader.
                    ' LoadCloudProjects compares this time with the last download to decide
                    ' whether anyone still holds the estimate. DownloadUsers and the zip bytes go
                    ' in as parameters; the other values are built into the text.
                    SQL = "UPDATE iScopeShares SET LastUploadDate='" & CloudDate(Now) & "',LastUploadedBy=" & mySettings.CustomerNo & ",DownloadUsers=@DownloadUsers,Zipfile=@BinaryContents WHERE GroupName='" & ShareGroup & "' AND EstimateName='" & EstimateName & "' AND SerialNo=" & Serial
                    Command = New SqlCommand(SQL, SQLConnection)
                    Command.Parameters.AddWithValue("@DownloadUsers", If(ShareUsers, ""))
                    ' AddWithValue first gives the parameter the enum as its value; the next two
                    ' lines set it to input and replace the value with the zip bytes, so the bytes
                    ' are what SQL Server receives.
                    Command.Parameters.AddWithValue("@BinaryContents", SqlDbType.VarBinary)
                    Command.Parameters("@BinaryContents").Direction = ParameterDirection.Input
                    Command.Parameters("@BinaryContents").Value = ZIPContents
                    Command.ExecuteNonQuery()
                Else
                    ' New rows get no download date or downloader, which LoadCloudProjects reads
                    ' as not held by anyone.
                    SQL = "INSERT INTO iScopeShares (GroupName,EstimateName,SerialNo,LastUploadDate,LastUploadedBy,DownloadUsers,ZIPfile) VALUES ('" & ShareGroup & "','" & EstimateName & "'," & Serial & ",'" & CloudDate(Now) & "'," & mySettings.CustomerNo & ",@DownloadUsers,@BinaryContents)"
                    Command = New SqlCommand(SQL, SQLConnection)
                    'Now do the upload:
                    Command = New SqlCommand(SQL, SQLConnection)
                    Command.Parameters.AddWithValue("@DownloadUsers", If(ShareUsers, ""))
                    Command.Parameters.AddWithValue("@BinaryContents", SqlDbType.VarBinary)
                    Command.Parameters("@BinaryContents").Direction = ParameterDirection.Input
                    Command.Parameters("@BinaryContents").Value = ZIPContents
                    Command.ExecuteNonQuery()
                End If
            Catch ex As Exception
                ' The SQL text is added to the message to help diagnose the failure. It holds only
                ' the doubled-quote values and numbers, not the zip bytes.
                Result = "Failed to add Estimate to cloud storage " & ex.Message & " SQL=" & SQL
                Return Result
            End Try
        End Using

        Return Result

    End Function

    ''' <summary>
    ''' Writes the stored zip for a group and estimate name to Exports\E_&lt;name&gt;.zip under
    ''' myPath, and returns "OK" or an error message. It does not stamp the download;
    ''' UpdateDownloadDetails does that separately.
    ''' </summary>
    Public Function DownloadEstimate(GroupName As String, EstimateName As String) As String
        Dim Result As String = "OK"
        GroupName = Replace(GroupName, "'", "''")
        EstimateName = Replace(EstimateName, "'", "''")
        Dim SQL As String = ""
        Dim Command As SqlCommand


        Using SQLConnection As New SqlConnection(SQLConnectionString)
            Try
                SQLConnection.Open()
            Catch ex As Exception
                Result = "Failed to open Cloud database. Error: " & ex.Message
                Return Result
            End Try
            Dim Inserting As Boolean = False
            Dim DBReader As SqlDataReader

            Try
                ' Creating the folder is best effort. If it fails, the FileStream below throws,
                ' and that failure is returned as the download error.
                If IO.Directory.Exists(myPath & "\Exports") = False Then IO.Directory.CreateDirectory(myPath & "\Exports")
            Catch ex As Exception

            End Try
            Try
                ' Both paths are normalised with GetFullPath, and the folder ends with a separator
                ' so that a sibling folder such as "Exports2" cannot pass the prefix test. A name
                ' like "..\..\x" resolves outside Exports and is refused before any query runs.
                Dim ExportFolder As String = Path.GetFullPath(myPath & "\Exports").TrimEnd(Path.DirectorySeparatorChar) & Path.DirectorySeparatorChar
                ' Quotes were doubled for SQL at the top of the method; this undoes that so the
                ' file name uses the estimate's real apostrophes.
                Dim ExportFile As String = Path.GetFullPath(myPath & "\Exports\" & "E_" & Replace(EstimateName, "''", "'") & ".zip")
                If Not ExportFile.StartsWith(ExportFolder, StringComparison.OrdinalIgnoreCase) Then
                    Result = "Failed to download Estimate from cloud storage: the estimate name is not a valid file name"
                    Return Result
                End If
                ' No serial is in the filter, so every row with this group and name is read. Each
                ' one recreates the same file, and the last row read is the one left on disk.
                SQL = "SELECT ZipFile FROM iScopeShares WHERE GroupName='" & GroupName & "' AND EstimateName='" & EstimateName & "'"
                Command = New SqlCommand(SQL, SQLConnection)
                DBReader = Command.ExecuteReader(CommandBehavior.Default)
                Dim fs As FileStream
                Dim binaryData As Byte()
                While DBReader.Read()
                    If IsDBNull(DBReader("ZipFile")) = False Then
                        ' FileMode.Create overwrites any earlier export of the same estimate.
                        fs = New FileStream(ExportFile, FileMode.Create)
                        binaryData = DBReader("ZipFile")
                        fs.Write(binaryData, 0, binaryData.Length)
                        fs.Close()
                        fs = Nothing
                    End If
                End While
                DBReader.Close()
                DBReader = Nothing
                ' "OK" is returned even when no row matched or the stored zip was null; in that
                ' case no file is written.
                Result = "OK"
            Catch ex As Exception
                Result = "Failed to download Estimate from cloud storage " & ex.Message & " SQL=" & SQL
            End Try
        End Using

        Return Result

    End Function

    ''' <summary>
    ''' Returns the other accepted members of every group in which this customer is an accepted
    ''' member. Each item is a clsSharingUser keyed "GroupName|UserID". A connection or query
    ''' failure gives an empty collection.
    ''' </summary>
    Public Function ShareWith() As Collection

        ShareWith = New Collection
        Dim SQL As String

        Using SQLConnection As New SqlConnection(SQLConnectionString)
            Try
                SQLConnection.Open()
            Catch ex As Exception
                Exit Function
            End Try
            Dim ShareUser As clsSharingUser
            Try
                ' Status=1 is required on both sides, so pending invitations neither show others
                ' nor are shown, and UserID<> drops this customer from the result.
                SQL = "SELECT * FROM iScopeShareGroups WHERE Status=1 AND UserID<>" & mySettings.CustomerNo & " AND GroupName IN (SELECT GroupName FROM iScopeShareGroups WHERE Status=1 AND UserID=" & mySettings.CustomerNo & ")"

                Dim Command As SqlCommand = New SqlCommand(SQL, SQLConnection)
                Dim DBReader As SqlDataReader = Command.ExecuteReader(CommandBehavior.Default)

                While DBReader.Read()
                    ShareUser = New clsSharingUser
                    ShareUser.ID = CInt(DBReader("UserID"))
                    ShareUser.GroupName = DBReader("GroupName")
                    ShareUser.Name = UserName(ShareUser.ID)
                    Try
                        ' Collection.Add throws on a duplicate key; the catch skips such repeats,
                        ' so each user appears at most once per group.
                        ShareWith.Add(ShareUser, ShareUser.GroupName & "|" & ShareUser.ID)
                    Catch ex As Exception

                    End Try
                End While
                DBReader.Close()
                DBReader = Nothing
            Catch ex As Exception

            End Try
        End Using

    End Function

    ''' <summary>
    ''' Returns "First Last" for a customer ID from the customers table, or "Not known" if the
    ''' connection fails, no row matches or the value cannot become a String. Each call opens its
    ''' own connection, so loops that call it once per row reconnect each time.
    ''' </summary>
    Public Function UserName(ID As Integer) As String

        UserName = "Not known"
        Using SQLConnection As New SqlConnection(SQLConnectionString)
            Try
                SQLConnection.Open()
            Catch ex As Exception
                Exit Function
            End Try
            Dim SQL As String
            Dim Command As SqlCommand
            Try
                ' RTRIM strips trailing padding from each part before the space is added. With SQL
                ' Server's default null handling, a null in either part makes the whole value
                ' null, the assignment then fails, and the result stays "Not known".
                SQL = "SELECT RTRIM(FirstName) + ' ' + RTRIM(LastName) FROM iScopeCustomers WHERE ID=" & ID
                Command = New SqlCommand(SQL, SQLConnection)
                Dim DBReader As SqlDataReader = Command.ExecuteReader(CommandBehavior.Default)
                ' With no matching row, Read returns False and reading column 0 throws; the catch
                ' keeps the default.
                DBReader.Read()
                UserName = DBReader(0)
                DBReader.Close()
                DBReader = Nothing
            Catch ex As Exception

            End Try
        End Using
    End Function

    ''' <summary>
    ''' The company name for an ID; both a null column and an empty string leave the "Not known"
    ''' default.
    ''' </summary>
    Public Function UserCompanyName(ID As Integer) As String

        UserCompanyName = "Not known"
        Using SQLConnection As New SqlConnection(SQLConnectionString)
            Try
                SQLConnection.Open()
            Catch ex As Exception
                Exit Function
            End Try
            Dim SQL As String
            Dim Command As SqlCommand
            Try
                SQL = "SELECT CompanyName FROM iScopeCustomers WHERE ID=" & ID
                Command = New SqlCommand(SQL, SQLConnection)
                Dim DBReader As SqlDataReader = Command.ExecuteReader(CommandBehavior.Default)
                DBReader.Read()
                If IsDBNull(DBReader(0)) = False AndAlso Len(DBReader(0).ToString()) > 0 Then
                    UserCompanyName = DBReader(0)
                End If
                DBReader.Close()
                DBReader = Nothing
            Catch ex As Exception

            End Try
        End Using
    End Function

    ''' <summary>
    ''' Counts this group's rows with any non-null Status, so both pending (0) and accepted (1)
    ''' memberships, as used elsewhere in this module, are included. It returns 0 on any failure.
    ''' </summary>
    Public Function UserCount(GroupName As String) As Integer
        UserCount = 0
        Using SQLConnection As New SqlConnection(SQLConnectionString)
            Try
                SQLConnection.Open()
            Catch ex As Exception
                Exit Function
            End Try
            Dim SQL As String
            Dim Command As SqlCommand
            Try
                SQL = "SELECT Count(*) FROM iScopeShareGroups WHERE Status IS NOT NULL AND GroupName='" & Replace(GroupName, "'", "''") & "'"
                Command = New SqlCommand(SQL, SQLConnection)
                Dim DBReader As SqlDataReader = Command.ExecuteReader(CommandBehavior.Default)
                DBReader.Read()
                UserCount = DBReader(0)
                DBReader.Close()
                DBReader = Nothing
            Catch ex As Exception

            End Try
        End Using
    End Function

    ''' <summary>
    ''' Returns ManagedBy from the first row found for the group name, or 0 when there is no row or
    ''' the query fails.
    ''' </summary>
    Public Function GroupManager(GroupName As String) As Integer
        GroupManager = 0
        Using SQLConnection As New SqlConnection(SQLConnectionString)
            Try
                SQLConnection.Open()
            Catch ex As Exception
                Exit Function
            End Try
            Dim SQL As String
            Dim Command As SqlCommand
            Try
                SQL = "SELECT ManagedBy FROM iScopeShareGroups WHERE GroupName='" & Replace(GroupName, "'", "''") & "'"
                Command = New SqlCommand(SQL, SQLConnection)
                Dim DBReader As SqlDataReader = Command.ExecuteReader(CommandBehavior.Default)
                DBReader.Read()
                GroupManager = DBReader(0)
                DBReader.Close()
                DBReader = Nothing
            Catch ex As Exception

            End Try
        End Using
    End Function

    ''' <summary>
    ''' True only for a group of this name managed by the given user; a group with the same name
    ''' under another manager does not count.
    ''' </summary>
    Public Function GroupNameExists(GroupName As String, ManagedBy As Integer) As Boolean
        GroupNameExists = False
        Using SQLConnection As New SqlConnection(SQLConnectionString)
            Try
                SQLConnection.Open()
            Catch ex As Exception
                Exit Function
            End Try
            Dim SQL As String
            Dim Command As SqlCommand
            Try
                SQL = "SELECT * FROM iScopeShareGroups WHERE GroupName='" & Replace(GroupName, "'", "''") & "' AND ManagedBy=" & ManagedBy
                Command = New SqlCommand(SQL, SQLConnection)
                Dim DBReader As SqlDataReader = Command.ExecuteReader(CommandBehavior.Default)
                If DBReader.HasRows = True Then GroupNameExists = True
                DBReader.Close()
                DBReader = Nothing
            Catch ex As Exception

            End Try
        End Using
    End Function

    ''' <summary>
    ''' Stamps the download time and this customer on every row with this group and name; no serial
    ''' is in the filter. LoadCloudProjects treats that user as holding the estimate until a later
    ''' upload. Failures are silently ignored.
    ''' </summary>
    Public Sub UpdateDownloadDetails(GroupName As String, EstimateName As String)
        GroupName = Replace(GroupName, "'", "''")
        EstimateName = Replace(EstimateName, "'", "''")
        Dim SQL As String = ""
        Dim Command As SqlCommand

        Using SQLConnection As New SqlConnection(SQLConnectionString)
            Try
                SQLConnection.Open()
            Catch ex As Exception
                Exit Sub
            End Try

            Try
                SQL = "UPDATE iScopeShares SET LastDownloadDate='" & CloudDate(Now) & "',LastDownloadedBy=" & mySettings.CustomerNo & " WHERE GroupName='" & GroupName & "' AND EstimateName='" & EstimateName & "'"
                Command = New SqlCommand(SQL, SQLConnection)
                Command.ExecuteNonQuery()
            Catch ex As Exception

            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Removes the one share row that matches group, name and serial; a failure to connect or
    ''' delete is ignored, and no result is returned.
    ''' </summary>
    Public Sub DeleteSharedEstimate(GroupName As String, EstimateName As String, Serial As Long)

        GroupName = Replace(GroupName, "'", "''")
        EstimateName = Replace(EstimateName, "'", "''")
        Dim SQL As String = ""
        Dim Command As SqlCommand

        Using SQLConnection As New SqlConnection(SQLConnectionString)
            Try
                SQLConnection.Open()
            Catch ex As Exception
                Exit Sub
            End Try

            Try
                SQL = "DELETE FROM iScopeShares WHERE GroupName='" & GroupName & "' AND EstimateName='" & EstimateName & "' AND SerialNo=" & Serial
                Command = New SqlCommand(SQL, SQLConnection)
                Command.ExecuteNonQuery()
            Catch ex As Exception

            End Try
        End Using

    End Sub

    ''' <summary>
    ''' Publishes an estimate's PDF and/or images file under the project serial as ID, and returns
    ''' "OK" or a message. An empty path skips that file, and both files are read fully into memory
    ''' before the database is opened.
    ''' </summary>
    Public Function PublishEstimate(Serial As Long, PDFFile As String, Password As String, ImagesFile As String) As String
        Dim Result As String = "OK"
        Dim SQL As String = ""
        Dim Command As SqlCommand
        Dim PDFBinaryContents As Byte()
        Dim Imagesbinarycontents As Byte()
        Dim oFile As System.IO.FileStream
        'Translate the PDF file into an array of bytes
        PDFBinaryContents = Nothing
        ' An empty path means no PDF in this publish; PDFBinaryContents stays Nothing and no PDF
        ' statement runs below.
        If PDFFile.Length > 0 Then
            oFile = Nothing
            Try
                oFile = New System.IO.FileStream(PDFFile, FileMode.Open, FileAccess.Read)
                ReDim PDFBinaryContents(oFile.Length - 1)
                oFile.Read(PDFBinaryContents, 0, Convert.ToInt32(oFile.Length))
                oFile.Close()
            Catch ex As Exception
                Result = "iScope failed to read the binary contents of the PDF file. Error: " & ex.Message
                Return Result
            End Try
        End If

        'Translate the IMages file into an array of bytes
        Imagesbinarycontents = Nothing
        If ImagesFile.Length > 0 Then
            oFile = Nothing
            Try
                oFile = New System.IO.FileStream(ImagesFile, FileMode.Open, FileAccess.Read)
                ReDim Imagesbinarycontents(oFile.Length - 1)
                oFile.Read(Imagesbinarycontents, 0, Convert.ToInt32(oFile.Length))
                oFile.Close()
            Catch ex As Exception
                Result = "iScope failed to read the binary contents of the images file. Error: " & ex.Message
                Return Result
            End Try
        End If

        Using SQLConnection As New SqlConnection(SQLConnectionString)
            Try
                SQLConnection.Open()
            Catch ex As Exception
                Result = "Failed to open Cloud database. Error: " & ex.Message
                Return Result
            End Try
            Dim Publishinserting As Boolean = False
            Dim DBReader As SqlDataReader

            Try
                SQL = "SELECT ID FROM iScopePublished WHERE ID=" & Serial
                Command = New SqlCommand(SQL, SQLConnection)
                DBReader = Command.ExecuteReader(CommandBehavior.Default)
                ' An existing row for this serial sends the publish down the UPDATE branch; no
                ' row, or a failed check, leaves the flag False and sends it down the INSERT
                ' branch.
                Publishinserting = DBReader.HasRows
                DBReader.Close()
                DBReader = Nothing
            Catch ex As Exception
            End Try

            Try
                If Publishinserting = True Then
                    ' Updates replace the PDF and refresh PublishDate only; the password and
                    ' expiry set when the row was inserted stay as they were.
                    If PDFFile.Length > 0 Then
                        SQL = "UPDATE iScopePublished SET PublishDate='" & CloudDate(Now) & "',PDFFile=@PDFContents WHERE ID=" & Serial
                        'Now do the upload:
                        Command = New SqlCommand(SQL, SQLConnection)
                        Command.Parameters.AddWithValue("@PDFContents", SqlDbType.VarBinary)
                        Command.Parameters("@PDFContents").Direction = ParameterDirection.Input
                        Command.Parameters("@PDFContents").Value = PDFBinaryContents
                        Command.ExecuteNonQuery()
                    End If
                    ' The images update is a separate statement, so PublishDate is set again and
                    ' ends at the time of the last statement run.
                    If ImagesFile.Length > 0 Then
                        SQL = "UPDATE iScopePublished SET PublishDate='" & CloudDate(Now) & "',Imagesfile=@PictureContents WHERE ID=" & Serial
                        'Now do the upload:
                        Command = New SqlCommand(SQL, SQLConnection)
                        Command.Parameters.AddWithValue("@PictureContents", SqlDbType.VarBinary)
                        Command.Parameters("@PictureContents").Direction = ParameterDirection.Input
                        Command.Parameters("@PictureContents").Value = Imagesbinarycontents
                        Command.ExecuteNonQuery()
                    End If
                Else
                    If PDFFile.Length > 0 Then
                        ' A new publication expires one year after now, which
                        ' DeleteExpiredPublishedEstimates later enforces. The password goes in as
                        ' a parameter, with Nothing sent as an empty string.
                        SQL = "INSERT INTO iScopePublished (ID,PublishDate,ExpiryDate,Password,PDFFile) VALUES (" & Serial & ",'" & CloudDate(Now) & "','" & CloudDate(DateAdd(DateInterval.Year, 1, Now)) & "',@Password,@PDFContents)"
                        'Now do the upload:
                        Command = New SqlCommand(SQL, SQLConnection)
                        Command.Parameters.AddWithValue("@Password", If(Password, ""))
                        Command.Parameters.AddWithValue("@PDFContents", SqlDbType.VarBinary)
                        Command.Parameters("@PDFContents").Direction = ParameterDirection.Input
                        Command.Parameters("@PDFContents").Value = PDFBinaryContents
                        Command.ExecuteNonQuery()
                    End If
                    ' When both paths are given, this branch runs two INSERT statements for the
                    ' same ID, one carrying the PDF and one carrying the images.
                    If ImagesFile.Length > 0 Then
                        SQL = "INSERT INTO iScopePublished (ID,PublishDate,ExpiryDate,Password,Imagesfile) VALUES (" & Serial & ",'" & CloudDate(Now) & "','" & CloudDate(DateAdd(DateInterval.Year, 1, Now)) & "',@Password,@PictureContents)"
                        'Now do the upload:
                        Command = New SqlCommand(SQL, SQLConnection)
                        Command.Parameters.AddWithValue("@Password", If(Password, ""))
                        Command.Parameters.AddWithValue("@PictureContents", SqlDbType.VarBinary)
                        Command.Parameters("@PictureContents").Direction = ParameterDirection.Input
                        Command.Parameters("@PictureContents").Value = Imagesbinarycontents
                        Command.ExecuteNonQuery()
                    End If
                End If
            Catch ex As Exception
                Result = "Failed to publish Estimate " & ex.Message & " SQL=" & SQL
                Return Result
            End Try
        End Using

        Return Result

    End Function

    ''' <summary>
    ''' Returns the publish date for a serial, or Nothing (Date.MinValue) when there is no row or
    ''' any step fails. A failed Open is not reported; the query then throws, and the catch keeps
    ''' Nothing.
    ''' </summary>
    Public Function EstimateIsPublished(ProjectSerial As Long) As Date
        Dim SQL As String = ""
        Dim Command As SqlCommand
        EstimateIsPublished = Nothing
        Using SQLConnection As New SqlConnection(SQLConnectionString)
            Try
                SQLConnection.Open()
            Catch ex As Exception
            End Try
            Try
                SQL = "SELECT PublishDate FROM iScopePublished WHERE ID=" & ProjectSerial
                Command = New SqlCommand(SQL, SQLConnection)
                Dim DBReader As SqlDataReader = Command.ExecuteReader(CommandBehavior.Default)
                If DBReader.HasRows = True Then
                    DBReader.Read()
                    EstimateIsPublished = DBReader(0)
                End If
                DBReader.Close()
                DBReader = Nothing
            Catch ex As Exception

            End Try
        End Using
    End Function

    ''' <summary>
    ''' Returns True once the DELETE runs, whether or not a row existed. Connection and delete
    ''' failures are shown in message boxes and return False.
    ''' </summary>
    Public Function DeletePublishedEstimate(ProjectSerial As Long) As Boolean
        Dim SQL As String = ""
        Dim Command As SqlCommand
        DeletePublishedEstimate = False
        Using SQLConnection As New SqlConnection(SQLConnectionString)
            Try
                SQLConnection.Open()
            Catch ex As Exception
                MsgBox("Failed to open server database. Error " & ex.Message, MsgBoxStyle.Critical, "Database error")
                Exit Function
            End Try
            Try
                SQL = "DELETE FROM iScopePublished WHERE ID=" & ProjectSerial
                Command = New SqlCommand(SQL, SQLConnection)
                Command.ExecuteNonQuery()
                DeletePublishedEstimate = True
            Catch ex As Exception
                MsgBox("Attempt to delete published estimate failed with error " & ex.Message, MsgBoxStyle.Critical, "Database error")
            End Try
        End Using
    End Function

    Public Sub DeleteExpiredPublishedEstimates()
        Dim SQL As String = ""
        Dim Command As SqlCommand
        Using SQLConnection As New SqlConnection(SQLConnectionString)
            Try
                SQLConnection.Open()
            Catch ex As Exception
                Exit Sub
            End Try
            Try
                ' Today is midnight, so a publication expiring at any time before today is
                ' removed, and one expiring later today stays. The fixed CloudDate format keeps
                ' this comparison consistent.
                SQL = "DELETE FROM iScopePublished WHERE ExpiryDate<'" & CloudDate(Date.Today) & "'"
                Command = New SqlCommand(SQL, SQLConnection)
                Command.ExecuteNonQuery()
            Catch ex2 As Exception
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Returns the first email account row for this product as "host|port|ssl|user|password", or ""
    ''' when none exists or a step fails. Callers split on "|", so a "|" inside any value would
    ''' shift the fields.
    ''' </summary>
    Public Function EmailDetails() As String
        EmailDetails = ""
        Using SQLConnection As New SqlConnection(SQLConnectionString)
            Try
                SQLConnection.Open()
            Catch ex As Exception
                Exit Function
            End Try
            Dim SQL As String
            Dim Command As SqlCommand

            Try
                SQL = "SELECT * FROM EmailAccounts WHERE Product='iScope'"
                Command = New SqlCommand(SQL, SQLConnection)
                Dim DBReader As SqlDataReader = Command.ExecuteReader(CommandBehavior.Default)
                If DBReader.HasRows = True Then
                    DBReader.Read()
                    EmailDetails = DBReader("SMTPHost") & "|" & DBReader("SMTPPort") & "|" & DBReader("RequireSSL") & "|" & DBReader("SMTPUser") & "|" & DBReader("SMTPPassword")
                End If
                DBReader.Close()
                DBReader = Nothing
            Catch ex As Exception

            End Try
        End Using
    End Function

    ''' <summary>
    ''' Rebuilds colVideos from the server's Videos table, then merges in .mp4 files from the local
    ''' Videos folder, and finally sorts by ID. Server failures are silent, so the local files can
    ''' still fill the list.
    ''' </summary>
    Public Sub LoadVideoCollection()
        colVideos.Clear()
        Using SQLConnection As New SqlConnection(SQLConnectionString)
            Try
                SQLConnection.Open()
            Catch ex As Exception
                Exit Sub
            End Try
            Dim SQL As String
            Dim Command As SqlCommand

            Try
                SQL = "SELECT * FROM Videos ORDER BY ID"
                Command = New SqlCommand(SQL, SQLConnection)
                Dim DBReader As SqlDataReader = Command.ExecuteReader(CommandBehavior.Default)
                While DBReader.Read()
                    Dim V As New clsVideo
                    V.ID = DBReader("ID")
                    If IsDBNull(DBReader("Title")) = False Then V.Title = DBReader("Title")
                    If IsDBNull(DBReader("OnlineLink")) = False Then V.OnlineLink = DBReader("OnlineLink")
                    ' The ID also becomes the collection key, which the local merge below uses to
                    ' match files to server entries.
                    colVideos.Add(V, V.ID)
                End While
                DBReader.Close()
                DBReader = Nothing
            Catch ex As Exception

            End Try
        End Using

        'Add in any local ones the user has created:
        Try
            ' A missing Videos folder makes GetFiles throw, which the catch absorbs, so only
            ' server videos remain.
            Dim di As New IO.DirectoryInfo(myPath & "\Videos")
            Dim a() As String
            Dim V As clsVideo
            For Each aFile As IO.FileInfo In di.GetFiles("*.mp4")
                ' Local files are expected to be named "<number> - <title>.mp4"; "12 -
                ' Framing.mp4" gives ID "12" and title "Framing". Any exception inside this loop,
                ' such as a numeric name with no " - ", ends the scan of the remaining files.
                a = Split(aFile.Name, " - ")
                If IsNumeric(a(0)) Then
                    V = New clsVideo
                    ' A new ID adds a local-only video; an ID already loaded from the server keeps
                    ' its server title and only gains the local path.
                    If colVideos.Contains(a(0)) = False Then
                        V.ID = a(0)
                        V.Title = Replace(a(1), ".mp4", "")
                        V.LocalPath = aFile.FullName
                        colVideos.Add(V, V.ID)
                    Else
                        V = colVideos(a(0))
                        V.LocalPath = aFile.FullName
                    End If
                End If
            Next
        Catch ex As Exception

        End Try
        ' Sorting runs after both sources are merged, so local-only videos end up in ID order with
        ' the rest.
        SortCollection(colVideos, "ID", True, "")
    End Sub

    ''' <summary>
    ''' Returns flags for pending invitations: 1 for a waiting group invitation, 2 for a waiting
    ''' data-sharing invitation, so 3 means both and 0 means none or failure.
    ''' </summary>
    Public Function InvitesWaiting() As Integer
        InvitesWaiting = 0
        Using SQLConnection As New SqlConnection(SQLConnectionString)
            Try
                SQLConnection.Open()
            Catch ex As Exception
                Exit Function
            End Try
            Dim SQL As String
            Dim Command As SqlCommand

            Try
                SQL = "SELECT * FROM iScopeShareGroups WHERE Status=0 AND UserID=" & mySettings.CustomerNo
                Command = New SqlCommand(SQL, SQLConnection)
                Dim DBReader As SqlDataReader = Command.ExecuteReader(CommandBehavior.Default)
                ' Status 0 on this customer's own row marks a group invitation not yet accepted.
                If DBReader.HasRows = True Then InvitesWaiting = 1
                DBReader.Close()
                DBReader = Nothing
            Catch ex As Exception

            End Try
            Try
                SQL = "SELECT * FROM Shared_With WHERE UserID=" & mySettings.CustomerNo & " AND InviteStatus=0"
                Command = New SqlCommand(SQL, SQLConnection)
                Dim DBReader As SqlDataReader = Command.ExecuteReader(CommandBehavior.Default)
                ' InviteStatus 0 is the value AddSharingUser writes for a new invitation.
                If DBReader.HasRows = True Then InvitesWaiting = InvitesWaiting + 2
                DBReader.Close()
                DBReader = Nothing
            Catch ex As Exception

            End Try
        End Using
    End Function

    ''' <summary>
    ''' Finds or creates the Shared_Estimates row for an owner, project name and street address,
    ''' updates its location fields, and returns its EstimateID. It returns 0 if the connection
    ''' fails or neither lookup nor insert yields an ID.
    ''' </summary>
    Public Function InsertStatsShareEstimate(OwnerID As Integer, ProjectName As String, StreetAddress As String, LossCity As String, LossState As String, LossZIP As String) As Integer
        Dim SQL As String
        Dim Command As SqlCommand
        InsertStatsShareEstimate = 0
        Using SQLConnection As New SqlConnection(SQLConnectionString)
            Try
                SQLConnection.Open()
            Catch ex As Exception
                Exit Function
            End Try
            Try
                ' The owner, project name and street address together identify the row; the same
                ' name at a different address gives a separate estimate.
                SQL = "SELECT EstimateID FROM Shared_Estimates WHERE OwnerID=" & OwnerID & " AND ProjectName=@ProjectName AND StreetAddress=@StreetAddress"
                Command = New SqlCommand(SQL, SQLConnection)
                Command.Parameters.AddWithValue("@ProjectName", If(ProjectName, ""))
                Command.Parameters.AddWithValue("@StreetAddress", If(StreetAddress, ""))
                Dim DBReader As SqlDataReader = Command.ExecuteReader(CommandBehavior.Default)
                If DBReader.HasRows = True Then
                    DBReader.Read()
                    InsertStatsShareEstimate = DBReader(0)
                End If
                DBReader.Close()
                DBReader = Nothing
            Catch ex As Exception
            End Try
            ' 0 means no row was found, or the lookup failed; in both cases a new row is inserted.
            If InsertStatsShareEstimate = 0 Then
                Try
                    ' No column list is given, so the values must follow the table's column order
                    ' after the identity column. The trailing SELECT @@IDENTITY returns the new
                    ' row's ID in the same batch, and the reader picks it up as the result.
                    SQL = "INSERT INTO Shared_Estimates VALUES(" & OwnerID & ",@LossCity,@LossState,@LossZIP,@ProjectName,@StreetAddress) SELECT @@IDENTITY"
                    Command = New SqlCommand(SQL, SQLConnection)
                    Command.Parameters.AddWithValue("@LossCity", If(LossCity, ""))
                    Command.Parameters.AddWithValue("@LossState", If(LossState, ""))
                    Command.Parameters.AddWithValue("@LossZIP", If(LossZIP, ""))
                    Command.Parameters.AddWithValue("@ProjectName", If(ProjectName, ""))
                    Command.Parameters.AddWithValue("@StreetAddress", If(StreetAddress, ""))
                    Dim DBReader As SqlDataReader = Command.ExecuteReader(CommandBehavior.Default)
                    While DBReader.Read()
                        InsertStatsShareEstimate = DBReader(0)
                    End While
                    DBReader.Close()
                    DBReader = Nothing
                Catch ex As Exception
                End Try
            Else
                Try
                    ' The existing row is rewritten with the current location values and keeps its
                    ' ID.
                    SQL = "UPDATE Shared_Estimates SET OwnerID=" & OwnerID & ",LossCity=@LossCity,LossState=@LossState,LossZIP=@LossZIP,ProjectName=@ProjectName,StreetAddress=@StreetAddress WHERE EstimateID=" & InsertStatsShareEstimate
                    Command = New SqlCommand(SQL, SQLConnection)
                    Command.Parameters.AddWithValue("@LossCity", If(LossCity, ""))
                    Command.Parameters.AddWithValue("@LossState", If(LossState, ""))
                    Command.Parameters.AddWithValue("@LossZIP", If(LossZIP, ""))
                    Command.Parameters.AddWithValue("@ProjectName", If(ProjectName, ""))
                    Command.Parameters.AddWithValue("@StreetAddress", If(StreetAddress, ""))
                    Command.ExecuteNonQuery()
                Catch ex As Exception
                End Try
            End If
        End Using
    End Function

    ''' <summary>
    ''' Inserts or updates one task row in Shared_Tasks, keyed by estimate ID, project name,
    ''' building, room and task ID. All failures are silent.
    ''' </summary>
    Public Sub InsertStatsShareTask(EstimateID As Integer, ProjectName As String, Building As String, RoomName As String, TaskID As Integer, StreetAddress As String, Section As String, Code As String, Process As String, Definition As String, Quantifier As String, Qty As Single, Measure As String, MaterialCostPer As Single, _
                                    LaborCostPer As Single, UserMaterialCostPer As Single, UserLaborCostPer As Single, DepPercentage As Integer, ApplyTax As String, ApplyOP As String)
        Dim SQL As String
        Dim Command As SqlCommand

        Using SQLConnection As New SqlConnection(SQLConnectionString)
            Try
                SQLConnection.Open()
            Catch ex As Exception
                Exit Sub
            End Try
            Dim Inserting As Boolean = False
            Try
                ' A found row sets Inserting, which sends the task down the UPDATE branch; no row,
                ' or a failed check, sends it down the INSERT branch.
                SQL = "SELECT EstimateID FROM Shared_Tasks WHERE EstimateID=" & EstimateID & " AND ProjectName=@ProjectName AND Building=@Building AND RoomName=@RoomName AND TaskID=" & TaskID
                Command = New SqlCommand(SQL, SQLConnection)
                Command.Parameters.AddWithValue("@ProjectName", If(ProjectName, ""))
                Command.Parameters.AddWithValue("@Building", If(Building, ""))
                Command.Parameters.AddWithValue("@RoomName", If(RoomName, ""))
                Dim DBReader As SqlDataReader = Command.ExecuteReader(CommandBehavior.Default)
                If DBReader.HasRows = True Then Inserting = True
                DBReader.Close()
                DBReader = Nothing
            Catch ex As Exception
            End Try
            If Inserting = True Then
                Try
                    ' Numbers go into the SQL text with the invariant culture so the decimal point
                    ' is always ".". In a culture that writes 2,5, a Qty of 2.5 would otherwise
                    ' split into two values in the statement.
                    SQL = "UPDATE Shared_Tasks SET Section=@Section,Code=@Code,Process=@Process,Definition=@Definition,Quantifier=@Quantifier,Qty=" & Qty.ToString(System.Globalization.CultureInfo.InvariantCulture) & _
                                       ",Measure=@Measure,MaterialCostPer=" & MaterialCostPer.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",LaborCostPer=" & LaborCostPer.ToString(System.Globalization.CultureInfo.InvariantCulture) & _
                                       "," & "UserMaterialCostPer=" & UserMaterialCostPer.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",UserLaborCostPer=" & UserLaborCostPer.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",DepPercentage='" & DepPercentage & "',ApplyTax=@ApplyTax,ApplyOP=@ApplyOP WHERE EstimateID=" & EstimateID & " AND ProjectName=@ProjectName AND Building=@Building AND RoomName=@RoomName AND TaskID=" & TaskID
                    Command = New SqlCommand(SQL, SQLConnection)
                    Command.Parameters.AddWithValue("@Section", If(Section, ""))
                    Command.Parameters.AddWithValue("@Code", If(Code, ""))
                    Command.Parameters.AddWithValue("@Process", If(Process, ""))
                    Command.Parameters.AddWithValue("@Definition", If(Definition, ""))
                    Command.Parameters.AddWithValue("@Quantifier", If(Quantifier, ""))
                    Command.Parameters.AddWithValue("@Measure", If(Measure, ""))
                    Command.Parameters.AddWithValue("@ApplyTax", If(ApplyTax, ""))
                    Command.Parameters.AddWithValue("@ApplyOP", If(ApplyOP, ""))
                    Command.Parameters.AddWithValue("@ProjectName", If(ProjectName, ""))
                    Command.Parameters.AddWithValue("@Building", If(Building, ""))
                    Command.Parameters.AddWithValue("@RoomName", If(RoomName, ""))
                    Command.ExecuteNonQuery()
                Catch ex As Exception
                End Try
            Else
                Try
                    ' A new task row carries every field in one statement; text fields are
                    ' parameters, with Nothing sent as an empty string.
                    SQL = "INSERT INTO Shared_Tasks (EstimateID,ProjectName,Building,RoomName,TaskID,Section,Code,Process,Definition,Quantifier,Qty,Measure,MaterialCostPer,LaborCostPer,UserMaterialCostPer,UserLaborCostPer,DepPercentage,ApplyTax,ApplyOP) VALUES(" & EstimateID & ",@ProjectName,@Building,@RoomName," & TaskID & ",@Section,@Code,@Process,@Definition,@Quantifier," & Qty.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",@Measure," & MaterialCostPer.ToString(System.Globalization.CultureInfo.InvariantCulture) & "," & LaborCostPer.ToString(System.Globalization.CultureInfo.InvariantCulture) & "," & UserMaterialCostPer.ToString(System.Globalization.CultureInfo.InvariantCulture) & "," & UserLaborCostPer.ToString(System.Globalization.CultureInfo.InvariantCulture) & "," & DepPercentage & ",@ApplyTax,@ApplyOP)"
                    Command = New SqlCommand(SQL, SQLConnection)
                    Command.Parameters.AddWithValue("@ProjectName", If(ProjectName, ""))
                    Command.Parameters.AddWithValue("@Building", If(Building, ""))
                    Command.Parameters.AddWithValue("@RoomName", If(RoomName, ""))
                    Command.Parameters.AddWithValue("@Section", If(Section, ""))
                    Command.Parameters.AddWithValue("@Code", If(Code, ""))
                    Command.Parameters.AddWithValue("@Process", If(Process, ""))
                    Command.Parameters.AddWithValue("@Definition", If(Definition, ""))
                    Command.Parameters.AddWithValue("@Quantifier", If(Quantifier, ""))
                    Command.Parameters.AddWithValue("@Measure", If(Measure, ""))
                    Command.Parameters.AddWithValue("@ApplyTax", If(ApplyTax, ""))
                    Command.Parameters.AddWithValue("@ApplyOP", If(ApplyOP, ""))
                    Command.ExecuteNonQuery()
                Catch ex As Exception
                End Try
            End If
        End Using
    End Sub

    ''' <summary>
    ''' Deletes this customer's shared task rows for one project. The Shared_Estimates row itself is
    ''' kept. If no estimate is found, EstimateID stays 0 and the delete targets rows with
    ''' EstimateID 0 for that name.
    ''' </summary>
    Public Sub DeleteSharedStats(ProjectName)
        Dim SQL As String
        Dim Command As SqlCommand
        Dim EstimateID As Integer = 0
        Using SQLConnection As New SqlConnection(SQLConnectionString)
            Try
                SQLConnection.Open()
            Catch ex As Exception
                Exit Sub
            End Try
            Try
                SQL = "SELECT EstimateID FROM Shared_Estimates WHERE OwnerID=" & mySettings.CustomerNo & " AND ProjectName=@ProjectName"
                Command = New SqlCommand(SQL, SQLConnection)
                Command.Parameters.AddWithValue("@ProjectName", If(ProjectName, ""))
                Dim DBReader As SqlDataReader = Command.ExecuteReader(CommandBehavior.Default)
                If DBReader.HasRows = True Then
                    DBReader.Read()
                    EstimateID = DBReader(0)
                End If
                DBReader.Close()
                DBReader = Nothing
            Catch ex As Exception
            End Try
            Try
                ' ProjectName is in the filter as well as the ID, matching the way
                ' InsertStatsShareTask keys its rows.
                SQL = "DELETE FROM Shared_Tasks WHERE EstimateID=" & EstimateID & " AND ProjectName=@ProjectName"
                Command = New SqlCommand(SQL, SQLConnection)
                Command.Parameters.AddWithValue("@ProjectName", If(ProjectName, ""))
                Command.ExecuteNonQuery()
            Catch ex As Exception
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Removes all of this customer's shared statistics in three steps. Task rows go first, because
    ''' the first delete finds them through this customer's Shared_Estimates rows, which must still
    ''' exist at that point.
    ''' </summary>
    Public Sub DeleteAllSharedStats()
        Dim SQL As String
        Dim Command As SqlCommand
        Dim EstimateID As Integer = 0
        Using SQLConnection As New SqlConnection(SQLConnectionString)
            Try
                SQLConnection.Open()
            Catch ex As Exception
                Exit Sub
            End Try
            Try
                SQL = "DELETE FROM Shared_Tasks WHERE EstimateID IN (SELECT EstimateID FROM Shared_Estimates WHERE OwnerID=" & mySettings.CustomerNo & ")"
                Command = New SqlCommand(SQL, SQLConnection)
                Command.ExecuteNonQuery()
            Catch ex As Exception
            End Try
            Try
                ' Also clears task rows whose estimate no longer exists in Shared_Estimates,
                ' whoever owned them.
                SQL = "DELETE FROM Shared_Tasks WHERE EstimateID NOT IN (SELECT EstimateID FROM Shared_Estimates)"
                Command = New SqlCommand(SQL, SQLConnection)
                Command.ExecuteNonQuery()
            Catch ex As Exception
            End Try
            Try
                ' Estimates go last, once the subquery above no longer needs them.
                SQL = "DELETE FROM Shared_Estimates WHERE OwnerID=" & mySettings.CustomerNo
                Command = New SqlCommand(SQL, SQLConnection)
                Command.ExecuteNonQuery()
            Catch ex As Exception
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Returns the SMS address from Config, taking the last row read if there are several. On a
    ''' connection or query failure it shows a message and returns "".
    ''' </summary>
    Public Function GetSMSAddress() As String
        Dim SQL As String
        GetSMSAddress = ""
        Using SQLConnection As New SqlConnection(SQLConnectionString)
            Try
                SQLConnection.Open()
            Catch ex As Exception
                MsgBox("Text Messaging is not available right now - iScope is unable to connect to the cloud server" & vbCrLf & "Error : " & ex.Message, MsgBoxStyle.Critical, "Cannot Send Text Message")
                Exit Function
            End Try
            Try
                SQL = "SELECT SMSAddress FROM Config"
                Dim Command As SqlCommand = New SqlCommand(SQL, SQLConnection)
                Dim DBReader As SqlDataReader = Command.ExecuteReader(CommandBehavior.Default)
                While DBReader.Read()
                    GetSMSAddress = DBReader(0)
                End While
                DBReader.Close()
                DBReader = Nothing
            Catch ex As Exception
                MsgBox("Text Messaging is not available right now - iScope is unable to connect to the cloud server" & vbCrLf & "Error : " & ex.Message, MsgBoxStyle.Critical, "Cannot Send Text Message")
            End Try
        End Using
    End Function

    ''' <summary>
    ''' Same pattern as GetSMSAddress, for the support email address in Config.
    ''' </summary>
    Public Function GetSupportEmail() As String
        Dim SQL As String
        GetSupportEmail = ""
        Using SQLConnection As New SqlConnection(SQLConnectionString)
            Try
                SQLConnection.Open()
            Catch ex As Exception
                MsgBox("Email is not available right now - iScope is unable to connect to the cloud server" & vbCrLf & "Error : " & ex.Message, MsgBoxStyle.Critical, "Cannot Send Email")
                Exit Function
            End Try
            Try
                SQL = "SELECT SupportEmail FROM Config"
                Dim Command As SqlCommand = New SqlCommand(SQL, SQLConnection)
                Dim DBReader As SqlDataReader = Command.ExecuteReader(CommandBehavior.Default)
                While DBReader.Read()
                    GetSupportEmail = DBReader(0)
                End While
                DBReader.Close()
                DBReader = Nothing
            Catch ex As Exception
                MsgBox("Email is not available right now - iScope is unable to connect to the cloud server" & vbCrLf & "Error : " & ex.Message, MsgBoxStyle.Critical, "Cannot Send Email")
            End Try
        End Using
    End Function

    ''' <summary>
    ''' Sends one project's statistics from the local database, through OleDb and ConnectionString,
    ''' to the shared tables. The project row is sent once, then each task row with StatsShare 0.
    ''' </summary>
    Public Sub UpdateEstimateSharedData(Project As clsProject)
        ' Leaves without touching either database when the web service does not answer.
        If ServerAvailable() = False Then Exit Sub
        Dim SQL As String = ""
        Dim Command As OleDbCommand
        Using SQLConnection As New OleDbConnection(ConnectionString)
            Try
                SQLConnection.Open()
            Catch ex As Exception
                Exit Sub
            End Try
            Dim Updatehourlyrates As Boolean = False
            Dim SharedEstimateID As Integer = 0
            Try
                ' The OleDb ? placeholder is positional, so the parameter's name is ignored.
                ' P.StatsShare=0 means a project excluded from sharing returns no rows and nothing
                ' is sent.
                SQL = "SELECT P.LossCity,P.LossState,P.LossZIP,P.ProjectName,P.Address,P.StatsShare,T.* FROM Projects P INNER JOIN Tasks T ON P.ProjectName=T.ProjectName WHERE P.ProjectName=? AND P.StatsShare=0"
                Command = New OleDbCommand(SQL, SQLConnection)
                Command.Parameters.AddWithValue("@ProjectName", If(Project.ProjectName, ""))
                Dim DBReader As OleDbDataReader = Command.ExecuteReader(CommandBehavior.Default)
                While DBReader.Read()
                    ' Every joined row repeats the project columns, so the estimate is created or
                    ' updated only for the first row, and its ID is reused for every task.
                    If Updatehourlyrates = False Then
                        ' Columns 0 to 4 are city, state, ZIP, project name and address; they are
                        ' passed in the order the method expects: project name, address, city,
                        ' state, ZIP.
                        SharedEstimateID = InsertStatsShareEstimate(mySettings.CustomerNo, DBReader(3), DBReader(4), DBReader(0), DBReader(1), DBReader(2))
                        Updatehourlyrates = True
                    End If
                    ' The task's own StatsShare is read by its qualified name because the
                    ' project's column with the same name is also selected. A task flagged
                    ' non-zero is left out.
                    If DBReader("T.StatsShare") = 0 Then
                        InsertStatsShareTask(SharedEstimateID, DBReader(3), DBReader("Building"), DBReader("RoomName"), DBReader("TaskID"), DBReader(4), DBReader("Section"), DBReader("Code"), DBReader("Process"), DBReader("Definition"), DBReader("Quantifier"), DBReader("Qty"), DBReader("Measure"), DBReader("MaterialCostPer"), DBReader("LaborCostPer"), DBReader("UserMaterialCostPer"), DBReader("UserLaborCostPer"), DBReader("DepPercentage"), DBReader("ApplyTax"), DBReader("ApplyOP"))
                    End If
                End While
                DBReader.Close()
                DBReader = Nothing
            Catch ex As Exception

            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Uploads every local auto-backup database file (iScope5_AutoBackUp*.mdb in myPath) that is
    ''' not yet stored in the backups table, showing progress on the wait form.
    ''' </summary>
    Public Sub OnlineBackup()
        Dim FilesToGo As IO.FileInfo()
        Dim di As New IO.DirectoryInfo(myPath)
        FilesToGo = di.GetFiles("iScope5_AutoBackUp*.mdb")
        Dim FilesToBackup As New Collection
        For Each aFile As IO.FileInfo In FilesToGo
            FilesToBackup.Add(aFile, aFile.FullName)
        Next
        Dim Estimatecount As Integer = 0
        For Each F As IO.FileInfo In FilesToBackup
            ' The count shown is the number of files already handled, so the first file shows "0
            ' of 3".
            fpw.lblMessage.Text = "Backing up to the cloud... " & Estimatecount & " of " & FilesToBackup.Count
            Application.DoEvents()
            ' The check matches on the time parsed from the file name, so a file already uploaded
            ' is neither zipped nor sent again.
            If BackupExistsInSQL(F) = False Then
                Dim C As New Collection
                C.Add(F.FullName)
                'Zip the file up:
                If CreateZipArchive(Replace(F.FullName, ".mdb", ".zip"), C) = True Then
                    ' The zip is written beside the .mdb with the same name, and AddBackupToSQL
                    ' reads it from that same derived path.
                    If IO.File.Exists(Replace(F.FullName, ".mdb", ".zip")) Then
                        ' Pruning runs only after a successful upload, keeping the 10 newest
                        ' backups for this customer.
                        If AddBackupToSQL(F) = True Then
                            'Now delete any backups older than the latest 10:
                            DeleteOldBackups()
                        End If
                    End If
                End If
            End If
            Estimatecount = Estimatecount + 1
        Next
    End Sub

    ''' <summary>
    ''' True if a backup row exists for this customer at the time encoded in the file name. Any
    ''' failure returns False, which makes OnlineBackup try the upload.
    ''' </summary>
    Private Function BackupExistsInSQL(F As IO.FileInfo) As Boolean
        BackupExistsInSQL = False
        Using SQLConnection As New SqlConnection(SQLConnectionString)
            Try
                SQLConnection.Open()
            Catch ex As Exception
                Exit Function
            End Try
            Dim BackupTime As DateTime = Now
            Try
                ' The name is read from the end: after the year, month and day digits comes one
                ' separator character, then two digits each for hour, minute and second, then
                ' ".mdb". If parsing fails, BackupTime keeps whatever was set before the failure,
                ' the current time at first.
                BackupTime = CDate(Mid(F.FullName, F.FullName.Length - 18, 4) & "." & Mid(F.FullName, F.FullName.Length - 14, 2) & "." & Mid(F.FullName, F.FullName.Length - 12, 2))
                BackupTime = DateAdd(DateInterval.Hour, CDbl(Mid(F.FullName, F.FullName.Length - 9, 2)), BackupTime)
                BackupTime = DateAdd(DateInterval.Minute, CDbl(Mid(F.FullName, F.FullName.Length - 7, 2)), BackupTime)
                BackupTime = DateAdd(DateInterval.Second, CDbl(Mid(F.FullName, F.FullName.Length - 5, 2)), BackupTime)
            Catch ex As Exception

            End Try
            Dim SQL As String
            Dim Command As SqlCommand
            Try
                ' CloudDate gives the same text as AddBackupToSQL stores, so the times match
                ' exactly, down to the second.
                SQL = "SELECT UserID FROM iScopeBackups WHERE UserID=" & mySettings.CustomerNo & " AND BackupTime='" & CloudDate(BackupTime) & "'"
                Command = New SqlCommand(SQL, SQLConnection)
                Dim DBReader As SqlDataReader = Command.ExecuteReader(CommandBehavior.Default)
                BackupExistsInSQL = DBReader.HasRows
                DBReader.Close()
                DBReader = Nothing
            Catch ex As Exception

            End Try
        End Using
    End Function

    ''' <summary>
    ''' Reads the zip created by OnlineBackup and inserts it with the time parsed from the file
    ''' name. It returns True only when the INSERT succeeds.
    ''' </summary>
    Private Function AddBackupToSQL(F As IO.FileInfo) As Boolean
        AddBackupToSQL = False
        Dim ZIPContents As Byte() = Nothing
        Dim oFile As System.IO.FileStream = Nothing
        Try
            oFile = New System.IO.FileStream(Replace(F.FullName, ".mdb", ".zip"), FileMode.Open, FileAccess.Read)
            ReDim ZIPContents(oFile.Length - 1)
            oFile.Read(ZIPContents, 0, Convert.ToInt32(oFile.Length))
            oFile.Close()
        Catch ex As Exception
            Exit Function
        End Try
        Dim BackupTime As DateTime = Now
        Try
            ' This parse must stay identical to the one in BackupExistsInSQL, or stored backups
            ' would never be found and would be uploaded again.
            BackupTime = CDate(Mid(F.FullName, F.FullName.Length - 18, 4) & "." & Mid(F.FullName, F.FullName.Length - 14, 2) & "." & Mid(F.FullName, F.FullName.Length - 12, 2))
            BackupTime = DateAdd(DateInterval.Hour, CDbl(Mid(F.FullName, F.FullName.Length - 9, 2)), BackupTime)
            BackupTime = DateAdd(DateInterval.Minute, CDbl(Mid(F.FullName, F.FullName.Length - 7, 2)), BackupTime)
            BackupTime = DateAdd(DateInterval.Second, CDbl(Mid(F.FullName, F.FullName.Length - 5, 2)), BackupTime)
        Catch ex As Exception

        End Try
        Dim SQL As String
        Using SQLConnection As New SqlConnection(SQLConnectionString)
            Try
                SQLConnection.Open()
            Catch ex As Exception
                Exit Function
            End Try
            Try
                ' The zip bytes go in as a binary parameter; the customer number and formatted
                ' time are built into the SQL text.
                SQL = "INSERT INTO iScopeBackUps (UserID,BackupTime,ZIPFile) VALUES (" & mySettings.CustomerNo & ",'" & CloudDate(BackupTime) & "',@BinaryContents)"
                'Now do the upload:
                Dim Command As SqlCommand = New SqlCommand(SQL, SQLConnection)
                Command.Parameters.AddWithValue("@BinaryContents", SqlDbType.VarBinary)
                Command.Parameters("@BinaryContents").Direction = ParameterDirection.Input
                Command.Parameters("@BinaryContents").Value = ZIPContents
                Command.ExecuteNonQuery()
                AddBackupToSQL = True
            Catch ex As Exception

            End Try
        End Using
    End Function

    Private Sub DeleteOldBackups()
        Dim SQL As String
        Dim Command As SqlCommand
        Using SQLConnection As New SqlConnection(SQLConnectionString)
            Try
                SQLConnection.Open()
            Catch ex As Exception
                Exit Sub
            End Try
            Try
                ' Keeps this customer's 10 newest backup times and deletes every other row for the
                ' customer. Rows that share a time with one of the 10 are kept too.
                SQL = "DELETE FROM iScopeBackups WHERE UserID=" & mySettings.CustomerNo & " AND BackupTime NOT IN (SELECT TOP 10 BackupTime FROM iScopeBackups WHERE UserID=" & mySettings.CustomerNo & " ORDER BY BackupTime DESC)"
                Command = New SqlCommand(SQL, SQLConnection)
                Command.ExecuteNonQuery()
            Catch ex As Exception

            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Returns this customer's backup times, newest first, as the raw database values. The
    ''' collection is empty on any failure.
    ''' </summary>
    Public Function LoadCloudBackups() As Collection
        LoadCloudBackups = New Collection
        Dim SQL As String
        Dim Command As SqlCommand
        Using SQLConnection As New SqlConnection(SQLConnectionString)
            Try
                SQLConnection.Open()
            Catch ex As Exception
                Exit Function
            End Try
            Try
                SQL = "SELECT BackUpTime FROM iScopeBackups WHERE UserID=" & mySettings.CustomerNo & " ORDER BY BackUpTime DESC"
                Command = New SqlCommand(SQL, SQLConnection)
                Dim DBReader As SqlDataReader = Command.ExecuteReader(CommandBehavior.Default)
                While DBReader.Read()
                    LoadCloudBackups.Add(DBReader(0))
                End While
                DBReader.Close()
                DBReader = Nothing
            Catch ex As Exception

            End Try
        End Using
    End Function

    ''' <summary>
    ''' Writes the backup stored at BackUpTime to ZIPFileName and returns True only if a non-null
    ''' zip was written.
    ''' </summary>
    Public Function GetCloudBackup(ZIPFileName As String, BackUpTime As DateTime) As Boolean
        GetCloudBackup = False
        Dim SQL As String = ""
        Dim Command As SqlCommand

        Using SQLConnection As New SqlConnection(SQLConnectionString)
            Try
                SQLConnection.Open()
            Catch ex As Exception
            End Try

            Try
                ' The old file is removed first, so a failed download leaves no stale zip that
                ' could be mistaken for the requested one.
                IO.File.Delete(ZIPFileName)
            Catch ex As Exception

            End Try
            Try
                ' The time is formatted with CloudDate, as when it was stored, so the value from
                ' LoadCloudBackups finds its row.
                SQL = "SELECT ZipFile FROM iScopeBackUps WHERE UserID=" & mySettings.CustomerNo & " AND BackupTime='" & CloudDate(BackUpTime) & "'"
                Command = New SqlCommand(SQL, SQLConnection)
                Dim DBReader As SqlDataReader = Command.ExecuteReader(CommandBehavior.Default)
                Dim fs As FileStream
                Dim binaryData As Byte()
                While DBReader.Read()
                    If IsDBNull(DBReader("ZipFile")) = False Then
                        fs = New FileStream(ZIPFileName, FileMode.Create)
                        binaryData = DBReader("ZipFile")
                        fs.Write(binaryData, 0, binaryData.Length)
                        fs.Close()
                        fs = Nothing
                        GetCloudBackup = True
                    End If
                End While
                DBReader.Close()
                DBReader = Nothing
            Catch ex As Exception

            End Try

        End Using
    End Function

    ''' <summary>
    ''' True when this customer owns at least one Shared_Estimates row. False when there are none or
    ''' any step fails.
    ''' </summary>
    Public Function UserIsSharingData() As Boolean
        UserIsSharingData = False
        Dim SQL As String
        SQL = ""
        Dim Command As SqlCommand
        Using SQLConnection As New SqlConnection(SQLConnectionString)
            Try
                SQLConnection.Open()
            Catch ex As Exception
            End Try
            Try
                SQL = "SELECT Count(*) FROM Shared_Estimates WHERE OwnerID=" & mySettings.CustomerNo
                Command = New SqlCommand(SQL, SQLConnection)
                Dim DBReader As SqlDataReader = Command.ExecuteReader(CommandBehavior.Default)
                While DBReader.Read()
                    If IsDBNull(DBReader(0)) = False Then
                        If DBReader(0) > 0 Then UserIsSharingData = True
                    End If
                End While
                DBReader.Close()
                DBReader = Nothing
            Catch ex As Exception

            End Try
        End Using
    End Function

    Public Sub AddSharingUser(UserID As Integer)
        Dim SQL As String = ""
        Dim Command As SqlCommand
        Using SQLConnection As New SqlConnection(SQLConnectionString)
            Try
                SQLConnection.Open()
            Catch ex As Exception
            End Try
            Try
                ' No column list is given, so the values fill the table's columns in order: owner,
                ' invited user and an InviteStatus of 0, which InvitesWaiting counts as waiting.
                SQL = "INSERT INTO Shared_With VALUES(" & mySettings.CustomerNo & "," & UserID & ",0)"
                Command = New SqlCommand(SQL, SQLConnection)
                Command.ExecuteNonQuery()
            Catch ex As Exception
            End Try
        End Using
    End Sub

    Public Sub RemoveSharingUser(UserID As Integer)
        Dim SQL As String = ""
        Dim Command As SqlCommand
        Using SQLConnection As New SqlConnection(SQLConnectionString)
            Try
                SQLConnection.Open()
            Catch ex As Exception
            End Try
            Try
                ' Removes only this owner's link to the given user; other owners sharing with that
                ' user are untouched.
                SQL = "DELETE FROM Shared_With WHERE OwnerID=" & mySettings.CustomerNo & " AND UserID=" & UserID
                Command = New SqlCommand(SQL, SQLConnection)
                Command.ExecuteNonQuery()
            Catch ex As Exception
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Removes this customer's shared estimates, sharing links and shared task rows, in that order.
    ''' It stops at the first failing step, shows the error and returns False, leaving the later
    ''' steps undone.
    ''' </summary>
    Public Function StopSharing() As Boolean
        Dim SQL As String = ""
        Dim Command As SqlCommand
        Using SQLConnection As New SqlConnection(SQLConnectionString)
            Try
                SQLConnection.Open()
            Catch ex As Exception
            End Try
            Try
                SQL = "DELETE FROM Shared_Estimates WHERE OwnerID=" & mySettings.CustomerNo
                Command = New SqlCommand(SQL, SQLConnection)
                Command.ExecuteNonQuery()
            Catch ex As Exception
                ' The message box is shown before returning, so the caller only needs to check the
                ' result.
                MsgBox("Failed in StopSharing with error " & ex.Message)
                Return (False)
            End Try
            Try
                SQL = "DELETE FROM Shared_With WHERE OwnerID=" & mySettings.CustomerNo
                Command = New SqlCommand(SQL, SQLConnection)
                Command.ExecuteNonQuery()
            Catch ex As Exception
                MsgBox("Failed in StopSharing with error " & ex.Message)
                Return (False)
            End Try
            Try
                SQL = "DELETE FROM Shared_Tasks WHERE EstimateID NOT IN (SELECT EstimateID FROM Shared_Estimates WHERE OwnerID=" & mySettings.CustomerNo & ")"
                Command = New SqlCommand(SQL, SQLConnection)
                Command.ExecuteNonQuery()
            Catch ex As Exception
                MsgBox("Failed in StopSharing with error " & ex.Message)
                Return (False)
            End Try
            Return (True)
        End Using
    End Function
End Module
