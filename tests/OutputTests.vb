''' <summary>Reports, e-mail and downloads: the PDF report, the e-mailed estimate, videos and the template.</summary>
Public Class OutputTests
    ''' <summary>
    ''' Builds a new project with one building and one 10 x 10 x 8 room, saves it and reloads it. It
    ''' sends PDF output to the temp folder and has the print form make the report. The returned
    ''' path is set inside the lambda, so it is filled only once Answering has run the report.
    ''' picturesPerPage is an index into the pictures-per-page box, so the default 0 picks its first
    ''' entry.
    ''' </summary>
    Private Shared Function PdfOfSmallEstimate(Optional ByVal picturesPerPage As Integer = 0) As String
        DataFolder.Fresh()
        myProject = New clsProject
        myProject.ProjectName = "Report"
        myProject.PriceList = "Craftsman"
        myProject.Save()
        AddBuilding("Report", "House")
        Dim r As New clsRoom
        r.Name = "Den" : r.eLength = "10" : r.eWidth = "10" : r.eHeight = "8"
        InsertRoom("Report", "House", 1, "Den", r)
        ' The room was written to the project's store by InsertRoom, so the project is loaded
        ' again to bring it into myProject before printing.
        myProject.Load(True, False)
        myPreferences.PDFSaveFolder = Path.GetTempPath()
        Dim f As New frmPrint
        f.cboPicturesPerPage.SelectedIndex = picturesPerPage
        Dim pdf As String = ""
        ' Every dialog the report raises is dismissed, so none can block the test while the PDF is
        ' made.
        Answering(AddressOf Dismiss, Sub() pdf = f.MakePDFReport(False))
        Return pdf
    End Function

    <Fact>
    Public Sub ReportIsWrittenAsPdf()
        Dim pdf As String = PdfOfSmallEstimate()
        Assert.True(File.Exists(pdf), pdf)
        ' A PDF file starts with the four bytes "%PDF", so only the first four characters are
        ' checked.
        Assert.StartsWith("%PDF", File.ReadAllText(pdf).Substring(0, 4))

        ' Internal notes print with their label when asked for; the item keeps its own notes.
        Dim t As clsTask = LoadPriceListItem(P_ConnectionString, "DRY", "DRY12")
        t.Qty = 1 : t.Notes = "Check joists" : t.NotesInternal = True
        ' The task goes straight into the in-memory room under key "T0"; the second report is made
        ' from myProject without a reload, so it prints this task.
        CType(CType(myProject.Buildings(1), clsBuilding).Rooms("Den"), clsRoom).colTasks.Add(t, "T0")
        Dim f As New frmPrint
        f.chkInternalNotes.Checked = True
        Answering(AddressOf Dismiss, Sub() pdf = f.MakePDFReport(False))
        Assert.True(File.Exists(pdf), pdf)
        Assert.Equal("Check joists", t.Notes)
    End Sub

    <Fact>
    Public Sub ReportHoldsAPalettePictureAndThePictureAfterIt()
        ' The estimate's pictures: a JPEG, a palette (indexed) PNG and a JPEG.
        Dim dir As String = myPath.Replace("\", "/") & "/E_Report/"
        Directory.CreateDirectory(dir)
        Dim list As String = ""
        For Each name In {"a.jpg", "b.png", "c.jpg"}
            Dim png As Boolean = name.EndsWith("png")
            ' Only the PNG is made with an 8-bit indexed (palette) pixel format; the two JPEGs are
            ' 32-bit ARGB.
            Using b As New Drawing.Bitmap(200, 150, If(png, Drawing.Imaging.PixelFormat.Format8bppIndexed, Drawing.Imaging.PixelFormat.Format32bppArgb))
                b.Save(dir & name, If(png, Drawing.Imaging.ImageFormat.Png, Drawing.Imaging.ImageFormat.Jpeg))
            End Using
            ' Images.txt holds one line per picture: the path with backslashes, a pipe, the name
            ' and a trailing pipe, ending in CRLF.
            list &= myPath & "\E_Report\" & name & "|" & name & "|" & vbCrLf
        Next
        File.WriteAllText(dir & "Images.txt", list)
        ' Index 1 picks the second entry in the pictures-per-page box.
        Dim pdf As String = PdfOfSmallEstimate(1)
        ' Each picture placed in the PDF adds one image object, so a count of three means the
        ' palette PNG and the JPEG after it were both written.
        Assert.Equal(3, Text.RegularExpressions.Regex.Matches(File.ReadAllText(pdf), "/Subtype/Image").Count)
    End Sub

    <Fact>
    Public Sub CompanyLogoWithoutAResolutionIsDrawnAt96Dpi()
        ' A 48 x 24 pixel JPEG as System.Drawing writes it, with no resolution (JFIF units 0).
        Dim logo As String = Path.Combine(Path.GetTempPath(), "logo.jpg")
        Using b As New Drawing.Bitmap(48, 24)
            ' A Bitmap made with only a size is 32-bit ARGB; saving it as JPEG leaves no
            ' resolution in the file.
            b.Save(logo, Drawing.Imaging.ImageFormat.Jpeg)
        End Using
        myCompanyInfo = New clsCompanyInfo With {.ImagePath = logo}
        Dim pdf As String = PdfOfSmallEstimate()
        ' Cleared so that later tests print without this logo.
        myCompanyInfo = Nothing
        ' The page draws it 36 x 18 points, 48 x 24 pixels at 96 dpi, as GDI+ sizes it.
        Dim page = PdfSharp.Pdf.IO.PdfReader.Open(pdf, PdfSharp.Pdf.IO.PdfDocumentOpenMode.Import).Pages(0)
        ' The image is drawn with the matrix "w 0 0 h": 48 px x 72/96 = 36 pt and 24 px x 72/96 =
        ' 18 pt. CreateSingleContent joins the page's content streams, and UnfilteredValue gives
        ' them uncompressed.
        Assert.Contains("36 0 0 18 ", Text.Encoding.ASCII.GetString(page.Contents.CreateSingleContent().Stream.UnfilteredValue))
    End Sub

    <Fact>
    Public Sub EmailedEstimateArrivesWithItsPdf()
        Dim pdf As String = PdfOfSmallEstimate()
        myPreferences.EmailSMTPHost = "127.0.0.1"
        myPreferences.EmailSMTPPort = 587
        myPreferences.EmailSMTPUserID = "estimator@example.com"
        myPreferences.EmailUseiScopeAccount = False
        ' The mail folder may not exist before the first mail, so the count then starts at 0.
        Dim before As Integer = If(Directory.Exists(MailDir), Directory.GetFiles(MailDir).Length, 0)
        Answering(AddressOf Dismiss, Sub() SendEmail("owner@example.com", "", "", pdf))
        ' The mail just sent is taken to be the file written last.
        Dim newest = Directory.GetFiles(MailDir).OrderBy(Function(x) File.GetLastWriteTime(x)).Last()
        Assert.Equal(before + 1, Directory.GetFiles(MailDir).Length)
        Dim text As String = File.ReadAllText(newest)
        Assert.Contains("owner@example.com", text)
        Assert.Contains(Path.GetFileName(pdf), text)
    End Sub

    <Fact>
    Public Sub VideosAreListedFromTheFtpServer()
        DataFolder.Fresh()
        ' VideoFiles returns a VB Collection, which is 1-based, so files(1) is the first entry.
        Dim files As Collection = VideoFiles(VideoFTPAddress)
        Assert.Equal(1, files.Count)
        Assert.Equal("1 - Getting Started.mp4", CType(files(1), clsFile).FileName)
    End Sub

    <Fact>
    Public Sub TemplateDatabaseIsDownloadedAgain()
        DataFolder.Fresh()
        Dim dir As String = myPath.Replace("\", "/")
        ' The template is deleted first so that the size check can only pass on a file that was
        ' downloaded again; a size over 10000 bytes rules out an empty or stub file.
        File.Delete(dir & "/iScope5_Empty.mdb")
        DownloadFile("", "", FTPAddress, myPath, "iScope5_Empty.mdb")
        Assert.True(New FileInfo(dir & "/iScope5_Empty.mdb").Length > 10000)
    End Sub
End Class
