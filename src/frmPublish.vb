' Publishes the current project's estimate to a cloud service as a downloadable PDF, optionally
' uploading the project's pictures first as a separate PDF or ZIP. The upload handler checks the
' cloud connection, makes sure the project has a serial number, and uploads any pictures first. It
' then builds the estimate PDF with the pictures link and expiry passed in, and uploads it. The
' Shown handler decides from the project's image list whether picture options are offered at all.
Imports ICSharpCode.SharpZipLib.Zip
Imports System.IO
Imports System.Data.OleDb

Public Class frmPublish
    ''' <summary>
    ''' Serial under which every upload for this project is filed; zero means none has been assigned
    ''' yet.
    ''' </summary>
    Dim ProjectSerial As Long = 0


    ''' <summary>
    ''' Each failure path restores the cursor and both buttons before exiting, because they were
    ''' disabled and set to wait before the uploads started.
    ''' </summary>
    Private Sub btnPublish_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPublish.Click
        Dim PDFFilename As String
        Dim PhotoLink As String
        Dim ZFilename As String
        Dim Answer As String

        Dim Register As New frmRegister
        Answer = Register.GetCloudConnectionString

        Register.Dispose()
        If Answer <> "OK" Then
            MsgBox("Publishing your estimate requires that you have an internet connection" & vbCrLf &
                  "iScope cannot connect to the internet service right now", MsgBoxStyle.Exclamation, "Cannot connect to internet service")
            Exit Sub
        End If
        If Not CloudSQLOK() Then
            MsgBox("Publishing your estimate requires that you have an internet connection" & vbCrLf &
                  "iScope cannot connect to the internet database right now", MsgBoxStyle.Exclamation, "Cannot open cloud database")
            Exit Sub
        End If

        btnClose.Enabled = False
        btnPublish.Enabled = False
        Cursor = Cursors.WaitCursor
        modCloud.DeleteExpiredPublishedEstimates()

        ' A stored serial is reused so republishing keeps the same download ID; only when the
        ' lookup returns 0 is a new one issued and saved against the project name.
        ProjectSerial = ProjectSerialNo(myProject.ProjectName)
        If ProjectSerial = 0 Then
            ProjectSerial = EstimateSerialNumber()
            UpdateProjectSerialNo(myProject.ProjectName, ProjectSerial)
        End If
        PhotoLink = ""
        PDFFilename = ""
        Answer = ""
        ' The group is only visible when the image list has at least one line break, so the
        ' separate-upload options are ignored for projects without pictures.
        If grpPictures.Visible And (rdoPicturesSeparatePDF.Checked Or rdoPicturesSeparateZIP.Checked) Then                 'Try to upload the pictures if any
            If rdoPicturesSeparatePDF.Checked Then
                lblUploading.Text = "Preparing pictures PDF"
                lblUploading.Visible = True
                ' DoEvents lets the status label repaint, since the work below runs on the UI
                ' thread.
                My.Application.DoEvents()
                Dim Pics As New frmPrint
                Pics.PicturesOnly = True
                Pics.ProjectSerial = ProjectSerial
                Pics.cboPicturesPerPage.SelectedIndex = cboPicturesPerPage.SelectedIndex
                PDFFilename = Pics.MakePDFReport(False)
                Pics.Dispose()
                lblUploading.Text = "Publishing pictures PDF"
                My.Application.DoEvents()
                ' PublishEstimate takes three file slots; picture uploads fill the fourth argument
                ' and leave the first two strings empty, while the estimate itself later goes in
                ' the second.
                Answer = modCloud.PublishEstimate(ProjectSerial, "", "", PDFFilename)
                If Answer = "OK" Then
                    ' The "_P" suffix marks the pictures PDF and the "_Z" suffix below marks the
                    ' ZIP, so both can sit under the same serial as the estimate.
                    PhotoLink = "http://www.estimateserver.example/iScopeDownload.aspx?ID=" & ProjectSerial & "_P"
                Else
                    lblUploading.Visible = False
                    Cursor = Cursors.Default
                    btnClose.Enabled = True
                    btnPublish.Enabled = True
                    MsgBox(Answer, MsgBoxStyle.Critical, "Publish Failed")
                    Exit Sub
                End If
            Else
                lblUploading.Text = "Zipping up pictures"
                lblUploading.Visible = True
                My.Application.DoEvents()
                ZFilename = myPreferences.PDFSaveFolder & "\" & StripInvalidFileNameChars(myProject.ProjectName) & "_P.zip"
                Dim filenames As New Collection
                Dim Filename As String
                Dim i As Integer

                ' Each line of Images.txt is split on "|"; only lines with exactly three fields
                ' count, the first field is taken as the picture path, and paths whose file no
                ' longer exists are skipped.
                Dim Report = File.ReadAllText(myPath & "\E_" & myProject.ProjectName & "\Images.txt")          'Get all the pictures
                Dim Lines As String() = Split(Report, vbCrLf)
                For i = 0 To UBound(Lines)
                    Dim Pairs As String() = Split(Lines(i), "|")
                    If UBound(Pairs) = 2 Then                                               'Valid record
                        If File.Exists(Pairs(0)) Then filenames.Add(Pairs(0))
                    End If
                Next

                Try
                    'Ziplevel is set to 9, which is maximum compression.
                    Using Zipper As New ZipOutputStream(File.Create(ZFilename))
                    Zipper.SetLevel(9)

                    Dim Buffer(4096) As Byte
                    Dim FileCount As Integer = 1

                    Dim entryName As String
                    Dim ZFile As ZipEntry
                    Dim ReadFile As System.IO.FileStream
                    Dim SizeRead As Integer
                    ' Entries keep only the file name, so pictures from different folders that
                    ' share a name are not distinguished inside the archive.
                    For Each Filename In filenames
                        entryName = Path.GetFileName(Filename)      ' Removes drive and file path
                        ZFile = New ZipEntry(entryName)
                        ZFile.DateTime = DateTime.Now
                        Zipper.PutNextEntry(ZFile)
                        ReadFile = File.OpenRead(Filename)
                        Using ReadFile
                        SizeRead = 0
                        ' Using a fixed size buffer here makes no noticeable difference for output
                        ' but keeps a lid on memory usage.
                        SizeRead = ReadFile.Read(Buffer, 0, Buffer.Length)
                        ' Copies in buffer-sized chunks until Read returns 0 at end of file.
                        Do While SizeRead > 0
                            Zipper.Write(Buffer, 0, SizeRead)
                            SizeRead = ReadFile.Read(Buffer, 0, Buffer.Length)
                        Loop
                        ReadFile.Close()
                        End Using
                    Next
                    Zipper.Finish()
                    Zipper.Close()
                    End Using
                Catch ex As Exception
                    lblUploading.Visible = False
                    Cursor = Cursors.Default
                    btnClose.Enabled = True
                    btnPublish.Enabled = True
                    MsgBox("Failed to ZIP up the pictures. Error: " & ex.Message, MsgBoxStyle.Critical, "ZIP Error")
                    Exit Sub
                End Try
                lblUploading.Text = "Publishing pictures ZIP"
                My.Application.DoEvents()
                Answer = modCloud.PublishEstimate(ProjectSerial, "", "", ZFilename)
                If Answer = "OK" Then
                    PhotoLink = "http://www.estimateserver.example/iScopeDownload.aspx?ID=" & ProjectSerial & "_Z"
                Else
                    lblUploading.Visible = False
                    Cursor = Cursors.Default
                    btnClose.Enabled = True
                    btnPublish.Enabled = True
                    MsgBox(Answer, MsgBoxStyle.Critical, "Publish Failed")
                    Exit Sub
                End If
            End If
        End If
        lblUploading.Text = "Preparing estimate PDF"
        lblUploading.Visible = True
        My.Application.DoEvents()
        Dim MainReport As New frmPrint
        MainReport.cboPicturesPerPage.SelectedIndex = cboPicturesPerPage.SelectedIndex
        MainReport.PicturesOnly = False
        MainReport.PicturesLink = PhotoLink
        ' The expiry printed in the report is one year from today, matching the 12 months stated
        ' in the completion message; it is only set when a pictures link exists.
        If PhotoLink.Length > 0 Then MainReport.LinkExpiry = DateAdd(DateInterval.Year, 1, Date.Today)
        MainReport.ProjectSerial = ProjectSerial
        PDFFilename = MainReport.MakePDFReport(False)
        MainReport.Dispose()
        lblUploading.Text = "Publishing estimate PDF"
        My.Application.DoEvents()

        ' Runs whether or not pictures were uploaded; if it fails after a successful pictures
        ' upload, that upload is not undone.
        Answer = modCloud.PublishEstimate(ProjectSerial, PDFFilename, "", "")                             'Now publish the estimate PDF
        If Answer <> "OK" Then
            lblUploading.Visible = False
            Cursor = Cursors.Default
            btnClose.Enabled = True
            btnPublish.Enabled = True
            MsgBox(Answer, MsgBoxStyle.Critical, "Publish Failed")
            Exit Sub
        End If

        lblUploading.Visible = False
        Cursor = Cursors.Default
        btnClose.Enabled = True
        btnPublish.Enabled = True
        If MsgBox("Your estimate has been successfully published" & vbCrLf &
                  "The download web link will expire 12 months from today" & vbCrLf &
                  "Do you want to copy the download web link to the clipboard so that you can paste it into an email?",
                  MsgBoxStyle.Information Or MsgBoxStyle.YesNo, "Complete") = MsgBoxResult.Yes Then
            Try
                ' The copied link has no suffix, so it points at the estimate rather than the
                ' pictures file; clipboard errors are swallowed since publishing already
                ' succeeded.
                Clipboard.SetText("http://www.estimateserver.example/iScopeDownload.aspx?ID=" & ProjectSerial)
            Catch
            End Try
        End If

    End Sub

    Private Sub frmPublish_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        ' Picture options are offered only when PictureCount finds at least one line break in the
        ' image list.
        grpPictures.Visible = IIf(PictureCount() > 0, True, False)
        lblUploading.Visible = False
        cboPicturesPerPage.SelectedIndex = myPreferences.ReportsPicturesPerPage
        rdoPicturesMainEstimate.Checked = True
        ' Doubling "&" stops the label treating it as a mnemonic marker, so a name like "A & B"
        ' shows literally.
        lblEstimate.Text = Replace(myProject.ProjectName, "&", "&&")
    End Sub

    ''' <summary>
    ''' Returns the upper bound of the split lines, i.e. the number of CRLF breaks: three lines each
    ''' ending in CRLF split into four elements, giving 3. A single line without a trailing break
    ''' gives 0, and a missing or unreadable file also yields 0.
    ''' </summary>
    Private Function PictureCount() As Integer
        PictureCount = 0
        Try
            Dim Report = File.ReadAllText(myPath & "\E_" & myProject.ProjectName & "\Images.txt")
            Dim Lines As String() = Split(Report, vbCrLf)
            PictureCount = UBound(Lines)
        Catch ex As Exception
        End Try
    End Function

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Close()
    End Sub

    Private Sub rdoPicturesSeparateZIP_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoPicturesSeparateZIP.CheckedChanged
        ' Pictures-per-page only applies to PDF layouts, so the combo and its label are hidden
        ' while the ZIP option is selected.
        cboPicturesPerPage.Visible = Not rdoPicturesSeparateZIP.Checked
        lblPicsPerPage.Visible = cboPicturesPerPage.Visible
    End Sub
End Class
