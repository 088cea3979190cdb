' Builds a paginated PDF estimate with PdfSharp from the global project (buildings, rooms, tasks)
' and saves it to the configured report folder. MakePDFReport drives the run: a project details
' page, room detail pages, BuildTotals, then optional room, section and code summaries, picture
' pages and a table of contents, and finally file naming and saving. Page layout state is kept in
' form fields and shared by every drawing routine: margins are set by NewPage, PageNumber is
' advanced by Footer, and the current room and last heading position are tracked for column
' headings. Drawing helpers take the page, graphics object and x/y cursor ByRef, so NewDetailLine
' and NewSummaryLine can swap in a fresh page when the cursor nears the bottom. The table of
' contents comes last because it reads the page numbers that PrintRoom stores on each room.
Imports PdfSharp
Imports PdfSharp.Pdf
Imports PdfSharp.Drawing
Imports System.IO

Public Class frmPrint

    ''' <summary>
    ''' When True, MakePDFReport skips the zero-quantity check, room details, totals, summaries and
    ''' table of contents. Only the project page and picture pages are produced, and the file is
    ''' named from ProjectSerial rather than the project name.
    ''' </summary>
    Public PicturesOnly As Boolean = False
    ''' <summary>
    ''' Used only to name the pictures-only file, e.g. serial 4021 gives "4021_P.pdf" in the save
    ''' folder.
    ''' </summary>
    Public ProjectSerial As Long = 0
    ''' <summary>
    ''' When non-empty, ProjectDetails prints this link with its expiry date, and a full report then
    ''' leaves out the embedded picture pages.
    ''' </summary>
    Public PicturesLink As String = ""
    ''' <summary>
    ''' Printed on the project page in "MMM dd yyyy" form, next to PicturesLink.
    ''' </summary>
    Public LinkExpiry As Date

    ''' <summary>
    ''' Shared Tahoma fonts in point sizes 6, 8, 10 and 12, reused by every drawing routine so that
    ''' all pages of a report use the same fonts.
    ''' </summary>
    Dim FontItalic As New XFont("Tahoma", 10, XFontStyle.Italic)

    Dim FontSmallItalic As New XFont("Tahoma", 8, XFontStyle.Italic)

    Dim FontSmallerItalic As New XFont("Tahoma", 6, XFontStyle.Italic)

    Dim FontReg As New XFont("Tahoma", 10, XFontStyle.Regular)

    Dim FontSmallReg As New XFont("Tahoma", 8, XFontStyle.Regular)

    Dim FontLargeReg As New XFont("Tahoma", 12, XFontStyle.Regular)

    Dim FontSmallerReg As New XFont("Tahoma", 6, XFontStyle.Regular)

    Dim FontSmallUnderline As New XFont("Tahoma", 8, XFontStyle.Underline)

    Dim FontSmallBoldItalic As New XFont("Tahoma", 8, XFontStyle.BoldItalic)
    
    Dim FontUnderline As New XFont("Tahoma", 10, XFontStyle.Underline)

    Dim FontLargeBold = New XFont("Tahoma", 12, XFontStyle.Bold)

    Dim FontBold As New XFont("Tahoma", 10, XFontStyle.Bold)

    Dim FontSmallBold As New XFont("Tahoma", 8, XFontStyle.Bold)

    ''' <summary>
    ''' Captured when the form instance is created, not when a report starts, so every footer of
    ''' every report made from this form shows the same printed time.
    ''' </summary>
    Private PrintTime As DateTime = Now()

    ''' <summary>
    ''' Reset to 1 by MakePDFReport and incremented only by Footer, so it holds the number of the
    ''' page being drawn as long as each page gets exactly one Footer call. After the last page,
    ''' PageNumber - 1 is the page count used in the file name.
    ''' </summary>
    Private PageNumber As Integer = 1
    ''' <summary>
    ''' Set by PrintRoom to the displayed room name, which carries a building prefix when there are
    ''' several buildings. DetailHeadings records it so that headings are not redrawn for the same
    ''' room on the same page.
    ''' </summary>
    Private RoomName As String = ""
    ''' <summary>
    ''' Page and room at which detail column headings were last drawn; PrintRoom compares against
    ''' these to draw headings once per room per page.
    ''' </summary>
    Private ColumnHeadingsPage As Integer = 0
    Private ColumnHeadingsRoom As String = ""
    ''' <summary>
    ''' Filled by BuildTotals. Room totals are keyed "building|room", section totals by section
    ''' name, and code totals by code, or by definition for MISC tasks. SectionSummary and
    ''' CodesSummary empty their collections as they print.
    ''' </summary>
    Private colRoomTotals As New Collection
    Private colSectionTotals As New Collection
    Private colCodeTotals As New Collection

    ''' <summary>
    ''' Report-wide money totals. BuildTotals computes them and rounds them to cents; RoomSummary
    ''' sets GrandTot, which MakePDFReport later puts in the file name.
    ''' </summary>
    Private TotalClaim As Double = 0
    Private GrandTot As Double = 0
    Private TotalMatTaxable As Double = 0
    Private TotalLabTaxable As Double = 0
    Private TotalSubjectToOP As Double = 0
    Private TotalOverhead As Double = 0
    Private TotalProfit As Double = 0
    ''' <summary>
    ''' Running line item number. It continues across all rooms of one report and is reset by
    ''' MakePDFReport.
    ''' </summary>
    Private iLine As Integer = 0
    ''' <summary>
    ''' Reset by RoomDetails and accumulated by BuildTotals, so RoomDetails must run before
    ''' BuildTotals or depreciation from the previous report would be added again.
    ''' </summary>
    Private TotalDepAfterTax As Double = 0

    ''' <summary>
    ''' Parent "Rooms" bookmark created by RoomDetails; PrintRoom adds one child bookmark per room
    ''' under it.
    ''' </summary>
    Private RoomsOutline As PdfOutline

    ''' <summary>
    ''' Margins in points, recomputed by NewPage. Right and bottom are absolute coordinates, not
    ''' offsets: on a Letter portrait page (612 x 792) they are 582 and 762.
    ''' </summary>
    Private left_margin As Integer = 0
    Private right_margin As Integer = 0
    Private top_margin As Integer = 0
    Private bottom_margin As Integer = 0


    ''' <summary>
    ''' Draws a standalone sample page with shapes, a gradient box, text and a logo, and saves it to
    ''' a fixed path on drive C.
    ''' </summary>
    Private Sub TestPage()

        Dim iLeft As Integer = 0
        Dim iTop As Integer = 0
        Dim iLineTop As Integer = 50

        Dim theDoc As New PdfDocument()
        Dim thePage As PdfPage = NewPage(theDoc)
        Dim theGraphic As XGraphics = XGraphics.FromPdfPage(thePage)

        Dim frmt As New XStringFormat()
        frmt.Alignment = XStringAlignment.Far
        frmt.LineAlignment = XLineAlignment.BaseLine

        ' left_margin is 30 here, because NewPage above has just set it.
        iLeft = left_margin
        iTop += 50
        iLineTop = 200
        Dim linePen As New XPen(XColors.RoyalBlue, 2)
        theGraphic.DrawRoundedRectangle(linePen, iLeft, iTop, 100, 60, 30, 20)
        theGraphic.DrawRectangle(XBrushes.LightSteelBlue, iLeft + 130, iTop, 100, 60)
        theGraphic.DrawRoundedRectangle(XBrushes.LightSteelBlue, iLeft, iTop + 80, 100, 60, 30, 20)
        theGraphic.DrawString("iScope", FontBold, XBrushes.White, iLeft + 50, iTop + 110)

        Dim ColorStart As XColor = New XColor()
        ColorStart = XColors.LightBlue
        Dim ColorEnd As XColor = New XColor()
        ColorEnd = XColors.DarkBlue

        Dim rectShadow As XRect = New XRect(iLeft + 130, iTop + 80, 150, 60)

        Dim sz As XSize = New XSize(30, 20)

        ' The gradient runs horizontally from light blue to dark blue across the same rectangle
        ' that is filled with rounded corners below.
        Dim GradBrush As New XLinearGradientBrush(rectShadow, ColorStart, ColorEnd, XLinearGradientMode.Horizontal)

        theGraphic.DrawRoundedRectangle(GradBrush, rectShadow, sz)

        theGraphic.DrawString("contact@company.example", FontReg, XBrushes.White, iLeft + 140, iTop + 110)

        theGraphic.DrawString("www.company.example", FontUnderline, XBrushes.Black, left_margin, 250)

        iLeft = left_margin
        iTop = 300

        theGraphic.DrawRectangle(XBrushes.LightSteelBlue, iLeft, iTop, 500, 200)
        theGraphic.DrawRoundedRectangle(XBrushes.LightSlateGray, iLeft + 20, iTop + 20, 460, 160, 30, 20)

        ' Scales the logo to fit within 250 x 50 while keeping its shape. For example, 1000 x 400
        ' gives a ratio of 4, which makes it 250 x 100; a ratio of 2 then makes it 125 x 50. Any
        ' load or draw error leaves the logo out silently.
        Try

            Dim imgSource As Image = Image.FromFile("C:\Users\User\Pictures\logo.png")
            Dim w As Integer = imgSource.Width
            Dim h As Integer = imgSource.Height
            Dim ratio As Double = 0
            If w > 250 Then
                ratio = w / 250
                w = w / ratio
                h = h / ratio
            End If
            If h > 50 Then
                ratio = h / 50
                w = w / ratio
                h = h / ratio
            End If
            theGraphic.DrawImage(imgSource, iLeft + 40, iTop + 40, w, h)

        Catch

        End Try

        ' The old file is deleted first so that Save writes a fresh copy; delete errors are
        ' ignored, and a locked file would then make Save throw.
        thePage.Close()
        Try
            File.Delete("C:\iScope5\TestPrint.pdf")
        Catch ex As Exception

        End Try
        theDoc.Save("C:\iScope5\TestPrint.pdf")

    End Sub

    ''' <summary>
    ''' Appends a Letter portrait page and recomputes the margin fields from its size. Every
    ''' page-creating routine goes through here, so margins are valid before anything is drawn.
    ''' </summary>
    Public Function NewPage(ByRef document As PdfDocument) As PdfPage
        NewPage = document.AddPage
        NewPage.Size = PageSize.Letter
        NewPage.Orientation = PageOrientation.Portrait

        left_margin = 30
        ' Width.Value is in points, so 612 - 30 = 582 is stored in an Integer field.
        right_margin = NewPage.Width.Value - 30
        top_margin = 30
        bottom_margin = NewPage.Height.Value - 30

    End Function

    ''' <summary>
    ''' Builds and saves the whole report and returns the saved path. It returns an empty string
    ''' when the user cancels, no folder is available, or saving fails.
    ''' </summary>
    Public Function MakePDFReport(ByVal WarnAboutZeroTasks As Boolean) As String
        Dim mySavedPDFPath As String = ""
        If PicturesOnly = False Then


            ' Looks for the first room whose TaskWarning is set. Any exception during the scan is
            ' swallowed, leaving whatever was found so far.
            Dim bZeroTasks As Boolean = False
            Try
                For Each B As clsBuilding In myProject.Buildings
                    ' Exit For leaves only the inner room loop; the outer building loop keeps
                    ' running but does nothing once bZeroTasks is set.
                    If bZeroTasks = False Then
                        For Each R As clsRoom In B.Rooms
                            If R.TaskWarning Then
                                bZeroTasks = True
                                Exit For
                            End If
                        Next
                    End If
                Next
            Catch

            End Try
            If bZeroTasks And WarnAboutZeroTasks Then
                ' Any answer other than Yes, including No and Cancel, jumps to PDFDone, which
                ' re-enables the form and returns an empty path.
                If MsgBox("You have one or more Tasks with a zero or negative quantity" & vbCrLf & "Do you want to continue?", MsgBoxStyle.Exclamation Or MsgBoxStyle.YesNoCancel, "Warning") <> MsgBoxResult.Yes Then GoTo PDFDone
            End If
        End If

        Dim iDownStop As Integer = 10
        Dim iUnderLine As Integer = 40
        ' The form is disabled while the document is built so that its buttons cannot start a
        ' second run; PDFDone re-enables it.
        Me.Enabled = False

        Dim sFileToSave As String = ""

        Dim theDoc As New PdfDocument()

        theDoc.Info.Title = "iScope Estimate"
        PageNumber = 1
        ColumnHeadingsPage = 0
        ColumnHeadingsRoom = ""
        iLine = 0

        ' The order matters. RoomDetails resets TotalDepAfterTax and stores room page numbers,
        ' BuildTotals must finish before any summary reads the totals, and TOC, appended last,
        ' reads the stored page numbers.
        ProjectDetails(theDoc)
        If PicturesOnly = False Then
            RoomDetails(theDoc)
            BuildTotals()
            If chkIncludeCosts.Checked Then
                RoomSummary(theDoc)

                If myPreferences.ReportsShowSectionSummary Then SectionSummary(theDoc)

                If myPreferences.ReportsShowCodeSummary Then CodesSummary(theDoc)

            End If

            ' Pictures are embedded only when a non-zero picture count per page is selected, the
            ' image list has entries, and no download link is being printed instead.
            If cboPicturesPerPage.SelectedIndex > 0 And PictureCount() > 0 And PicturesLink.Length = 0 Then
                Pictures(theDoc)
            End If
        Else
            ' We are only printing pictures
            If cboPicturesPerPage.SelectedIndex > 0 And PictureCount() > 0 Then
                Pictures(theDoc)
            End If
        End If

        If PicturesOnly = False Then
            TOC(theDoc)
        End If

        Try
            Try
                ' Creating the folder is attempted first and any error is ignored; the existence
                ' check below then decides whether the folder can be used.
                Directory.CreateDirectory(myPreferences.PDFSaveFolder)
            Catch ex As Exception

            End Try
            ' We have a Save Folder. Does it exist ?
            If Directory.Exists(myPreferences.PDFSaveFolder) = False Then
                ' This folder does not exist. Fall back to the desktop
                If Directory.Exists(System.Environment.GetFolderPath(Environment.SpecialFolder.Desktop)) Then
                    ' Falls back to the Desktop and also saves it as the preferred folder, so
                    ' later reports go there until the preference is changed.
                    myPreferences.PDFSaveFolder = System.Environment.GetFolderPath(Environment.SpecialFolder.Desktop)
                    SavePreference("R7", System.Environment.GetFolderPath(Environment.SpecialFolder.Desktop), False)
                Else
                    MsgBox("The folder that is configured to save the PDF reports does not exist. Please visit the Global Preferences screen and change the PDF save folder in the 'Reports' tab", MsgBoxStyle.Exclamation, "PDF folder does not exist")
                    GoTo PDFDone
                End If
            End If

            If PicturesOnly = False Then
                ' Builds the name suffix from company settings. Example: project "Job 12", suffix
                ' "Estimate", dollar option on, GrandTot 1234.5 and 5 pages give "Job 12 -
                ' Estimate - $1,234.50 - 5 pages.pdf" under a US culture. With no company info,
                ' only the project name is used.
                Dim sPDFName As String = ""
                If Not myCompanyInfo Is Nothing Then
                    If myCompanyInfo.StreetAddressInPDF = 1 And myProject.Address.Length > 0 Then
                        sPDFName &= " - " & StripInvalidFileNameChars(myProject.Address)
                    End If
                    sPDFName &= " - " & StripInvalidFileNameChars(myCompanyInfo.PDFSuffix)
                    ' " None", with a leading space, is compared literally as the no-bill-to
                    ' choice and is kept out of the name.
                    If myCompanyInfo.BillToInPDF = 1 And myProject.BillTo.Length > 0 And myProject.BillTo <> " None" Then
                        sPDFName &= " - For " & StripInvalidFileNameChars(myProject.BillTo)
                    End If
                    If myCompanyInfo.DollarInPDF = 1 Then
                        sPDFName &= " - " & GrandTot.ToString("c")
                    End If
                    ' Footer has already incremented PageNumber past the last page, so subtracting
                    ' 1 gives the page count.
                    sPDFName &= " - " & (PageNumber - 1) & " pages"

                End If

                If sFileToSave.Length = 0 Then
                    sFileToSave = myPreferences.PDFSaveFolder & "\" & StripInvalidFileNameChars(myProject.ProjectName) & IIf(sPDFName.Length = 0, "", sPDFName) & ".pdf"
                End If
                ' The whole path, extension included, is cut to its first 260 characters.
                If sFileToSave.Length > 260 Then
                    sFileToSave = Mid(sFileToSave, 1, 260)
                End If
            Else
                ' Pictures-only reports get a fixed name built from the serial, so each run
                ' replaces the previous pictures file for that project.
                sFileToSave = myPreferences.PDFSaveFolder & "\" & ProjectSerial & "_P" & ".pdf"
            End If

            Try
                ' The old file is deleted before saving. If the PDF is open elsewhere, Save throws
                ' and the outer Catch shows the message about closing it.
                File.Delete(sFileToSave)
            Catch ex As Exception

            End Try
            theDoc.Save(sFileToSave)
            mySavedPDFPath = sFileToSave
        Catch ex As Exception
            MsgBox("iScope cannot create the PDF report file." & vbCrLf & vbCrLf & ex.Message & vbCrLf & vbCrLf & "If you have the PDF open in another window, please close it and try again", MsgBoxStyle.Exclamation, "Error")
        End Try

' Reached after a cancelled warning, a missing save folder, or normal completion. The returned
' path stays empty unless Save succeeded.
PDFDone:
        Me.Enabled = True

        Return mySavedPDFPath

    End Function

    ''' <summary>
    ''' Draws the first page: labels at the left margin and values at x = 200, reusing iLineTop as
    ''' the value column. Most rows advance iTop even when skipped, so each field keeps a fixed
    ''' vertical slot.
    ''' </summary>
    Private Sub ProjectDetails(ByRef document As PdfDocument)

        Dim iLeft As Integer = 0
        Dim iTop As Integer = 0
        Dim iLineTop As Integer = 50
        Dim S As String

        Dim ThePage As PdfPage = NewPage(document)

        Dim theGraphic As XGraphics = XGraphics.FromPdfPage(ThePage)

        Dim frmt As New XStringFormat()
        frmt.Alignment = XStringAlignment.Far
        frmt.LineAlignment = XLineAlignment.BaseLine

        ' Header draws the page top and returns the cursor just below it in iLeft and iTop.
        Header(ThePage, theGraphic, "PROJECT DETAILS", iLeft, iTop)

        iLeft = left_margin
        iTop += 15
        iLineTop = 200
        iTop += 30

        If Trim(myProject.CustomerName).Length > 0 Then
            theGraphic.DrawString(myProject.CustomerNameLabel, FontReg, Brushes.Black, iLeft, iTop)
            theGraphic.DrawString(myProject.CustomerName, FontBold, Brushes.Black, iLineTop, iTop)
        End If

        ' Example: City "Springfield", State "IL", ZIP "62701" gives "Springfield, IL 62701". An
        ' empty city gives "  IL 62701", so S always has at least two characters and the address
        ' rows below are drawn whenever this point is reached.
        S = myProject.City & IIf(Len(myProject.City) > 0, ", ", " ") & myProject.State & " " & myProject.ZIP

        iTop += 30
        If Trim(myProject.Address).Length > 0 Or S.Length > 0 Then
            theGraphic.DrawString("Primary Address", FontReg, Brushes.Black, iLeft, iTop)
            theGraphic.DrawString(myProject.Address, FontBold, Brushes.Black, iLineTop, iTop)
            iTop += 15
            theGraphic.DrawString(S, FontBold, Brushes.Black, iLineTop, iTop)
        End If

        iTop += 30

        ' The property address block appears when any one of its four parts is non-empty.
        If myProject.LossAddress.Length > 0 Or myProject.LossCity.Length > 0 Or myProject.LossState.Length > 0 Or myProject.LossZIP.Length > 0 Then
            theGraphic.DrawString("Property Address", FontReg, Brushes.Black, iLeft, iTop)
            theGraphic.DrawString(myProject.LossAddress, FontBold, Brushes.Black, iLineTop, iTop)
            iTop += 15
            S = myProject.LossCity & IIf(Len(myProject.LossCity) > 0, ", ", " ") & myProject.LossState & " " & myProject.LossZIP

            theGraphic.DrawString(S, FontBold, Brushes.Black, iLineTop, iTop)
        End If


        iTop += 30
        If myProject.InsuranceCarrier.Length > 0 Then
            theGraphic.DrawString("Insurance Carrier : ", FontReg, Brushes.Black, iLeft, iTop)
            theGraphic.DrawString(myProject.InsuranceCarrier, FontBold, Brushes.Black, iLineTop, iTop)
        End If

        iTop += 15
        If myProject.PolicyNumber.Length > 0 Then
            theGraphic.DrawString("Policy Number : ", FontReg, Brushes.Black, iLeft, iTop)
            theGraphic.DrawString(myProject.PolicyNumber, FontBold, Brushes.Black, iLineTop, iTop)
        End If
        iTop += 15

        If Trim(myProject.ClaimNumber).Length > 0 Then
            theGraphic.DrawString("Claim Number : ", FontReg, Brushes.Black, iLeft, iTop)
            theGraphic.DrawString(myProject.ClaimNumber, FontBold, Brushes.Black, iLineTop, iTop)
        End If

        iTop += 15
        If myProject.LossDate.Length > 0 Then
            theGraphic.DrawString("Date of Loss : ", FontReg, Brushes.Black, iLeft, iTop)
            theGraphic.DrawString(myProject.LossDate, FontBold, Brushes.Black, iLineTop, iTop)
        End If

        iTop += 15
        If myProject.Adjuster.Length > 0 Then
            theGraphic.DrawString("Adjuster : ", FontReg, Brushes.Black, iLeft, iTop)
            theGraphic.DrawString(myProject.Adjuster, FontBold, Brushes.Black, iLineTop, iTop)
        End If

        iTop += 15
        ' The rate is printed as stored plus a percent sign, e.g. 7.25 becomes "7.25%".
        If myProject.SalesTaxRate > 0 Then
            theGraphic.DrawString("Sales Tax Rate : ", FontReg, Brushes.Black, iLeft, iTop)
            theGraphic.DrawString(myProject.SalesTaxRate & "%", FontBold, Brushes.Black, iLineTop, iTop)
        End If

        iTop += 30
        If myProject.UserNotes.Length > 0 Then
            theGraphic.DrawString("Notes", FontUnderline, Brushes.Black, iLeft, iTop)
            iTop += 15

            ' PrintWithWordWrap advances iTop by the font size for each wrapped line, so the
            ' following content starts below the notes.
            PrintWithWordWrap(theGraphic, myProject.UserNotes, iLeft, iTop, FontReg)
            iTop += 15
        End If

        ' The link is drawn as underlined blue text only; no link annotation is added to the page.
        If PicturesLink.Length > 0 Then
            theGraphic.DrawString("Click here to download pictures (link expires " & Format(Me.LinkExpiry, "MMM dd yyyy") & ")", FontReg, Brushes.Black, iLeft, iTop)
            iTop += 15
            theGraphic.DrawString(PicturesLink, FontSmallUnderline, Brushes.Blue, iLeft, iTop)
        End If


        ' Policyholder Acceptance
        If PicturesOnly = False Then
            ' " None" is treated as no statement. The first entry in colStatements with a matching
            ' name is printed, and the loop then exits.
            If myProject.OpeningStatement.Length > 0 And myProject.OpeningStatement <> " None" Then
                theGraphic.DrawLine(Pens.LightGray, left_margin, iTop - 10, right_margin, iTop - 10)
                iTop += 15

                For Each theStatement As clsStatement In colStatements
                    If theStatement.Name = myProject.OpeningStatement Then
                        Dim PrintFont As XFont = FontSmallReg
                        ' FontSize 1 selects 10 pt and 2 selects 12 pt; any other value keeps 8
                        ' pt.
                        If theStatement.FontSize = 1 Then PrintFont = FontReg
                        If theStatement.FontSize = 2 Then PrintFont = FontLargeReg

                        ' The text is split on CRLF so each paragraph wraps on its own, and 10
                        ' points are added after each paragraph on top of the wrap's per-line
                        ' advance.
                        Dim PLines() As String = Split(theStatement.Text, vbCrLf)
                        Dim iCount As Integer
                        For iCount = 0 To UBound(PLines)
                            PrintWithWordWrap(theGraphic, PLines(iCount), iLeft, iTop, PrintFont)

                            iTop += 10
                        Next
                        ' Signature lines

                        If theStatement.PrintSignature Then
                            ' The signature block has three columns at offsets 0, 200 and 400:
                            ' printed name, signature, and a date blank.
                            iTop += 30

                            theGraphic.DrawString("_______________________________", FontSmallReg, Brushes.Black, iLeft, iTop)
                            theGraphic.DrawString("_______________________________", FontSmallReg, Brushes.Black, iLeft + 200, iTop)
                            theGraphic.DrawString("_____/______/_____", FontSmallReg, Brushes.Black, iLeft + 400, iTop)

                            iTop += 12

                            theGraphic.DrawString("Policyholder Printed Name", PrintFont, Brushes.Black, iLeft, iTop)
                            theGraphic.DrawString("Policyholder Signature", PrintFont, Brushes.Black, iLeft + 200, iTop)
                            theGraphic.DrawString("Date", PrintFont, Brushes.Black, iLeft + 400, iTop)


                        End If
                        Exit For
                    End If
                Next

            End If
        End If

        If PicturesOnly = False Then
            ' Adds a top-level bookmark to this page; pictures-only reports get none.
            Dim PageTitle As PdfOutline = document.Outlines.Add("Project Details", ThePage, True, PdfOutlineStyle.Regular, XColors.Black)
        End If

        ' Footer increments PageNumber, so it must run once before the page is closed.
        Footer(ThePage, theGraphic)
        ThePage.Close()

    End Sub
    ''' <summary>
    ''' Wraps PL to the margin width and draws each line at x, moving y down by the font size per
    ''' line. y is ByRef, so the caller's cursor ends below the text, and any error stops drawing
    ''' silently.
    ''' </summary>
    Private Sub PrintWithWordWrap(ByRef gfx As XGraphics, ByVal PL As String, ByRef x As Integer, ByRef y As Integer, ByVal UserPrintFont As XFont)

        Try


            Dim ip As Integer
            Dim SpacePosition As Integer = 0
            Dim PrevSpace As Integer = 1
            Dim PrintLines(0) As String
            Dim iLines As Integer = 0
            Dim iLast As Integer = 1

            Dim FirstLine As Integer
            Dim Size As XSize

            ' Scans 1-based character positions. At each space it measures the text from iLast up
            ' to that space, and once that text is wider than the margin width it emits a line
            ' ending at the previous space.
            For ip = 1 To PL.Length
                Select Case Asc(Mid(PL, ip, 1))
                    Case 32
                        ' Do we now have enough of a line to print ?
                        PrevSpace = SpacePosition
                        SpacePosition = ip
                        Size = gfx.MeasureString(Mid(PL, iLast, ip - iLast), UserPrintFont)

                        If Size.Width > (right_margin - left_margin) Then
                            ' When no space has been seen since iLast (a single long word), the
                            ' break is made at the current space, so that line can run past the
                            ' margin.
                            If PrevSpace < iLast Then PrevSpace = ip
                            ReDim Preserve PrintLines(iLines)
                            PrintLines(iLines) = Trim(Mid(PL, iLast, PrevSpace - iLast))
                            iLast = PrevSpace + 1
                            iLines += 1
                        End If
                    ' A line feed ends a line. Text before it is emitted, or an empty line is
                    ' emitted for a blank line; any CR left in the text is stripped later by
                    ' Replace.
                    Case 10
                        ' Check here to see if there is text between iLast and ip
                        ' If there is, then print it. If not, we are only dealing with 1 CR/LF
                        If ip > iLast Then
                            ReDim Preserve PrintLines(iLines)
                            PrintLines(iLines) = Trim(Mid(PL, iLast, ip - iLast))
                            iLast = ip + 1
                            iLines += 1
                        End If
                        ' After the first branch moves iLast past ip, this test fails, so only one
                        ' of the two branches runs for a given line feed.
                        If ip = iLast Then
                            ReDim Preserve PrintLines(iLines)
                            PrintLines(iLines) = ""
                            iLast = ip + 1
                            iLines += 1
                        End If
                End Select
            Next

            ' Whatever follows the last break becomes the final line; it is an empty string when
            ' the text ended with a break.
            ReDim Preserve PrintLines(iLines)

            PrintLines(iLines) = Trim(Mid(PL, iLast))

            For FirstLine = 0 To UBound(PrintLines)
                ' Removes CR and LF characters left over from CRLF pairs so they are not drawn.
                PrintLines(FirstLine) = Replace(PrintLines(FirstLine), Chr(10), "")
                PrintLines(FirstLine) = Replace(PrintLines(FirstLine), Chr(13), "")
                If PrintLines(FirstLine) Is Nothing Then PrintLines(FirstLine) = ""
                gfx.DrawString(PrintLines(FirstLine), UserPrintFont, Brushes.Black, x, y)
                ' y advances by the font's point size, e.g. 10 points per line for a 10 pt font; y
                ' is an Integer, so fractional sizes are rounded.
                y += UserPrintFont.Size
            Next
        Catch

        End Try

    End Sub
    ''' <summary>
    ''' Draws the task column headings. The offsets must match the cost columns in PrintRoom, and
    ''' the page and room are recorded so that PrintRoom does not repeat them.
    ''' </summary>
    Private Sub DetailHeadings(ByRef page As PdfPage, ByRef gfx As XGraphics, ByRef x As Integer, ByRef y As Integer)
        Dim frmt As New XStringFormat()
        frmt.Alignment = XStringAlignment.Far
        frmt.LineAlignment = XLineAlignment.BaseLine

        ' Moving y down 5 and drawing the rule at y - 10 puts a light separator just above the
        ' heading text.
        y += 5

        gfx.DrawLine(Pens.LightGray, left_margin, y - 10, right_margin, y - 10)

        ' With line numbers on, Qty moves right by 30 and Description moves from +65 to +95,
        ' matching the offsets used in PrintRoom.
        If myPreferences.ReportsShowLineNumbers Then
            gfx.DrawString("Item", FontSmallBoldItalic, Brushes.Black, x, y)
            gfx.DrawString("Qty", FontSmallBoldItalic, Brushes.Black, x + 30, y)
            gfx.DrawString("Description", FontSmallBoldItalic, Brushes.Black, x + 95, y)
        Else
            gfx.DrawString("Qty", FontSmallBoldItalic, Brushes.Black, x, y)
            gfx.DrawString("Description", FontSmallBoldItalic, Brushes.Black, x + 65, y)
        End If

        ' Cost headings are drawn only when costs are included. DepreciationModel 0 has unit
        ' columns plus Total; any higher model adds RCV, a depreciation percent and ACV.
        If chkIncludeCosts.Checked Then
            If myPreferences.DepreciationModel > 0 Then
                ' Only if we are using a different depreciation model than CMS
                If myPreferences.ReportsShowSingleCost = False Then
                    gfx.DrawString("Mat Unit", FontSmallBoldItalic, Brushes.Black, x + 280, y)
                    gfx.DrawString("Lab Unit", FontSmallBoldItalic, Brushes.Black, x + 335, y)

                Else
                    gfx.DrawString("Unit Cost", FontSmallBoldItalic, Brushes.Black, x + 335, y)
                End If
                gfx.DrawString("RCV", FontSmallBoldItalic, Brushes.Black, x + 423, y)
                ' Model 1 labels the column "Mat Dep %"; models above 1 label it "Dep %".
                If myPreferences.DepreciationModel > 1 Then
                    gfx.DrawString("Dep %", FontSmallBoldItalic, Brushes.Black, x + 465, y)
                Else
                    gfx.DrawString("Mat Dep %", FontSmallBoldItalic, Brushes.Black, x + 465, y)
                End If

                ' With Far alignment, right_margin is where the text ends, so right-hand values
                ' line up on the margin.
                gfx.DrawString("ACV", FontSmallBoldItalic, Brushes.Black, right_margin, y, frmt)
            Else
                ' We are using CMS depreciation
                If myPreferences.ReportsShowSingleCost = False Then
                    gfx.DrawString("Mat Unit", FontSmallBoldItalic, Brushes.Black, x + 375, y)
                    gfx.DrawString("Lab Unit", FontSmallBoldItalic, Brushes.Black, x + 450, y)

                Else
                    gfx.DrawString("Unit Cost", FontSmallBoldItalic, Brushes.Black, x + 450, y)
                End If
                gfx.DrawString("Total", FontSmallBoldItalic, Brushes.Black, right_margin, y, frmt)
            End If
        End If
        gfx.DrawLine(Pens.LightGray, left_margin, y + 5, right_margin, y + 5)
        ColumnHeadingsPage = PageNumber
        ColumnHeadingsRoom = RoomName

    End Sub

    ''' <summary>
    ''' Draws the logo, company name and info lines, project name and page title, with optional
    ''' shading. On return, x is the left margin and y is 40 points below the header.
    ''' </summary>
    Private Sub Header(ByRef page As PdfPage, ByRef gfx As XGraphics, ByVal Title As String, ByRef x As Integer, ByRef y As Integer)
        Dim frmt As New XStringFormat()
        Dim iTop As Integer
        Dim iHeight As Integer
        Dim iWidth As Integer
        Dim imageCompany As XImage

        frmt.Alignment = XStringAlignment.Far
        frmt.LineAlignment = XLineAlignment.BaseLine
        imageCompany = Nothing
        iWidth = 0
        iHeight = 0

        If Not myCompanyInfo Is Nothing Then
            Try

                ' Fits the logo into 250 x 50. Example: 600 x 300 points gives a ratio of 2.4,
                ' which makes it 250 x 125; a ratio of 2.5 then makes it 100 x 50. Load errors
                ' leave the width at 0, and the header is drawn without a logo.
                imageCompany = XImageFromFile(myCompanyInfo.ImagePath)
                iWidth = imageCompany.PointWidth
                iHeight = imageCompany.PointHeight
                Dim ratio As Double = 0
                If iWidth > 250 Then
                    ratio = iWidth / 250
                    iWidth = iWidth / ratio
                    iHeight = iHeight / ratio
                End If
                If iHeight > 50 Then
                    ratio = iHeight / 50
                    iWidth = iWidth / ratio
                    iHeight = iHeight / ratio
                End If

            Catch

            End Try
        End If

        ' These x and y values are provisional: the text column starts 20 points right of the
        ' logo, and y sits below the logo, or at top + 25 when there is no logo.
        If iWidth > 0 Then
            x = iWidth + left_margin + 20
        Else
            x = left_margin
        End If
        If iHeight > 0 Then
            y = iHeight + top_margin + 15
        Else
            y = top_margin + 25
        End If

        ' The first pass only measures the header height: top + 10 plus 10 per info line, e.g. 3
        ' lines gives 40 + 30 = 70. If company info is missing, the exception is caught and the
        ' height stays 40.
        iTop = top_margin + 10
        Dim iLine As Integer
        Try

            Dim ASplit() As String = Split(myCompanyInfo.Info, vbCrLf)

            For iLine = 0 To UBound(ASplit)
                iTop += 10
            Next

        Catch

        End Try

        ' The shaded band must also cover the logo, so the taller of the text block and the logo
        ' is used.
        If y > iTop Then iTop = y

        If myPreferences.ReportsShowHeaderFooterShading Then
            ' The shading is drawn before any text so that the logo and text are painted on top of
            ' it.
            gfx.DrawRectangle(XBrushes.LightSteelBlue, 0, 0, page.Width, iTop)
        End If

        If Not imageCompany Is Nothing Then
            Try
                gfx.DrawImage(imageCompany, left_margin, top_margin, iWidth, iHeight)
            Catch

            End Try
        End If

        Try

            ' The second pass draws the same info lines and moves y below the text block when it
            ' extends lower than the logo.
            iTop = top_margin + 10
            gfx.DrawString(myCompanyInfo.CompanyName, FontBold, Brushes.Black, x, iTop)

            Dim A() As String = Split(myCompanyInfo.Info, vbCrLf)
            Dim iLine2 As Integer
            For iLine2 = 0 To UBound(A)
                iTop += 10
                gfx.DrawString(A(iLine2), FontSmallItalic, Brushes.Black, x, iTop)
            Next
            If iTop > y Then
                y = iTop + 15
            End If


        Catch

        End Try


        ' The project name and page title are right-aligned at the top margin, independent of the
        ' logo and company text.
        gfx.DrawString(myProject.ProjectName, FontBold, Brushes.Black, right_margin, top_margin, frmt)

        gfx.DrawString(Title, FontBold, Brushes.Black, right_margin, top_margin + 15, frmt)

        ' Without shading, a rule separates the header from the body instead.
        If myPreferences.ReportsShowHeaderFooterShading = False Then
            gfx.DrawLine(Pens.Black, left_margin, y, right_margin, y)
        End If

        x = left_margin
        y += 40

        ' The logo is disposed after each header, so every page's header reloads it from file.
        If Not imageCompany Is Nothing Then imageCompany.Dispose()
        imageCompany = Nothing
    End Sub

    ''' <summary>
    ''' Draws the footer band or rule, the claim number, the print time and the page label, then
    ''' advances PageNumber. It must run exactly once per page before Close, or the numbering
    ''' drifts.
    ''' </summary>
    Private Sub Footer(ByRef page As PdfPage, ByRef gfx As XGraphics)
        Dim frmt As New XStringFormat()

        frmt.Alignment = XStringAlignment.Far
        frmt.LineAlignment = XLineAlignment.BaseLine
        ' Despite its name, xstart is a vertical position: 762 on Letter, with footer text at 742
        ' and 752.
        Dim xstart As Integer = bottom_margin

        If myPreferences.ReportsShowHeaderFooterShading = True Then
            ' The shaded rectangle starts 40 points above the bottom margin and is a full page
            ' tall, so it reaches the page's bottom edge.
            gfx.DrawRectangle(XBrushes.LightSteelBlue, 0, xstart - 40, page.Width, page.Height)
        Else
            gfx.DrawLine(Pens.Black, left_margin, xstart - 30, right_margin, xstart - 30)
        End If

        ' Bottom left footer
        gfx.DrawString(IIf(myProject.ClaimNumber.Length > 0, "Claim Number : " & myProject.ClaimNumber, ""), FontSmallItalic, Brushes.Black, left_margin, xstart - 20)

        ' bottom right footer
        gfx.DrawString("Printed " & PrintTime, FontSmallItalic, Brushes.Black, right_margin, xstart - 20, frmt)
        ' The label uses the current PageNumber before the increment below.
        gfx.DrawString(myProject.ProjectName & " - page " & PageNumber, FontSmallItalic, Brushes.Black, left_margin, xstart - 10)

        PageNumber += 1

    End Sub

    ''' <summary>
    ''' Prints every room of every building, handling each building name only once. After the first
    ''' building with rooms, each building starts on a new page; a room starts on a new page when
    ''' the cursor is past bottom - 85, and rooms are separated by a double blue rule.
    ''' </summary>
    Private Sub RoomDetails(ByRef document As PdfDocument)

        Dim iLeft As Integer = 0
        Dim iTop As Integer = 0

        Dim FirstPage As Boolean = False

        Dim DetailFormat As New XStringFormat()
        DetailFormat.Alignment = XStringAlignment.Far
        DetailFormat.LineAlignment = XLineAlignment.BaseLine

        ' BuildTotals adds to TotalDepAfterTax without clearing it, so it is cleared here, ahead
        ' of BuildTotals.
        TotalDepAfterTax = 0
        Dim Buildings As New Collection

        Dim ThePage As PdfPage = NewPage(document)

        Dim theGraphic As XGraphics = XGraphics.FromPdfPage(ThePage)

        ' The Rooms bookmark points at the first detail page; PrintRoom adds children under it.
        RoomsOutline = document.Outlines.Add("Rooms", ThePage, True, PdfOutlineStyle.Regular, XColors.Black)

        FirstPage = True

        For Each B As clsBuilding In myProject.Buildings
            ' Building names act as keys, so a second building with the same name is skipped
            ' entirely.
            If Not Buildings.Contains(B.Name) Then
                Buildings.Add(B.Name, B.Name)

                ' Buildings.Count > 1 means this is not the first distinct building, and FirstPage
                ' = False means a page already holds content, so that page is finished before this
                ' building starts.
                If myProject.Buildings.Count > 1 And Buildings.Count > 1 And B.Rooms.Count > 0 Then

                    If FirstPage = False Then
                        Footer(ThePage, theGraphic)
                        If Buildings.Count <= myProject.Buildings.Count Then
                            ThePage.Close()
                            ThePage = NewPage(document)
                            theGraphic = XGraphics.FromPdfPage(ThePage)
                        End If

                    End If
                End If
                If B.Rooms.Count > 0 Then
                    FirstPage = False
                    Header(ThePage, theGraphic, "REPORT DETAIL", iLeft, iTop)
                    Dim LastRoom As String = ""
                    ' Finds the last room's name so that no separator is drawn after it; any
                    ' earlier room with the same name also gets no separator.
                    For Each RLast As clsRoom In B.Rooms
                        ' Find the last room
                        LastRoom = RLast.Name
                    Next
                    For Each R As clsRoom In B.Rooms

                        ' 677 on Letter, a little above NewDetailLine's 687 threshold, so a room
                        ' heading does not start at the very foot of a page.
                        If iTop > bottom_margin - 85 Then
                            Footer(ThePage, theGraphic)
                            ThePage.Close()
                            ThePage = NewPage(document)
                            theGraphic = XGraphics.FromPdfPage(ThePage)

                            Header(ThePage, theGraphic, "REPORT DETAIL", iLeft, iTop)

                        End If

                        ' Page, graphics and cursor are ByRef, so page breaks made inside
                        ' PrintRoom carry back here.
                        PrintRoom(B, R, document, ThePage, theGraphic, iLeft, iTop)

                        If R.Name <> LastRoom Then
                            ' These three advances pass EndOfRoom = True, so they never break the
                            ' page. The double rule is 100 points wide and centred, e.g. from 256
                            ' to 356 on a 612-point page.
                            NewDetailLine(document, theGraphic, ThePage, RoomName, iLeft, iTop, False, True)
                            theGraphic.DrawLine(Pens.Blue, ThePage.Width.Value / 2 - 50, iTop, ThePage.Width.Value / 2 + 50, iTop)
                            theGraphic.DrawLine(Pens.Blue, ThePage.Width.Value / 2 - 50, iTop + 2, ThePage.Width.Value / 2 + 50, iTop + 2)
                            NewDetailLine(document, theGraphic, ThePage, RoomName, iLeft, iTop, False, True)
                            NewDetailLine(document, theGraphic, ThePage, RoomName, iLeft, iTop, False, True)

                        End If

                    Next

                End If
            End If

        Next
        ' Finishes the last detail page, but only if some building printed rooms.
        If FirstPage = False Then
            Footer(ThePage, theGraphic)
            ThePage.Close()
        End If

    End Sub

    ''' <summary>
    ''' Draws one room: the name and dimensions, offsets, openings, an optional area table,
    ''' headings, each task with costs and notes, and the room totals. The cursor advances through
    ''' NewDetailLine, which may replace page and gfx.
    ''' </summary>
    Private Sub PrintRoom(ByRef B As clsBuilding, ByRef R As clsRoom, ByRef document As PdfDocument, ByRef page As PdfPage, ByRef gfx As XGraphics, ByRef x As Integer, ByRef y As Integer)

        Dim frmt As New XStringFormat()

        Dim strMeasurements As String
        Dim bOpenings As Boolean

        Dim stroffsetHeight As String
        Dim strOpening As String
        Dim strOpeningMeasurement As String
        Dim strOpeningMeets As String
        Dim PrintFont As XFont
        Dim fLaborTot As Single
        Dim fMatTot As Single
        Dim fLaborDep As Single
        Dim fMatDep As Single

        frmt.Alignment = XStringAlignment.Far
        frmt.LineAlignment = XLineAlignment.BaseLine

        ' Calculate is called before any of the room's figures are read.
        R.Calculate()
        bOpenings = False

        ' With more than one building the name gets a prefix, e.g. "Garage - Loft"; this name is
        ' used for bookmarks, continuation titles and heading tracking.
        RoomName = R.Name
        If myProject.Buildings.Count > 1 Then
            RoomName = B.Name & " - " & R.Name
        End If

        ' The bookmark points at the page that is current when the room starts.
        RoomsOutline.Outlines.Add(RoomName, page, True)

        ' Stored for TOC, which prints it after all rooms are drawn.
        R.ReportPageNumber = PageNumber

        If R.colOpenings.Count > 0 Then
            bOpenings = True
        End If

        gfx.DrawString(RoomName, FontBold, Brushes.Black, x, y)


        If R.ShowMeasurementsInReport Then
            If R.decLength > 0 And R.decWidth > 0 And R.decHeight > 0 Then
                ' When the combined name is longer than 40 characters, the dimensions go on the
                ' next line so that the right-aligned text does not overlap the name. The test
                ' always includes the building name, even with a single building.
                If Len(B.Name & " - " & R.Name) > 40 Then
                    NewDetailLine(document, gfx, page, RoomName, x, y, False, False)
                End If
                ' Peaked and sloped ceilings show the tall wall height; other ceiling types print
                ' no dimensions.
                Select Case R.CeilingType
                    Case CeilingHeight.AllHeightsSame
                        strMeasurements = R.impLength & " L x " & R.impWidth & " W  x " & R.impHeight & " H"
                        gfx.DrawString(strMeasurements, FontReg, Brushes.Black, right_margin, y, frmt)
                    Case CeilingHeight.Peaked
                        strMeasurements = "Peaked Ceiling: " & R.impLength & " L x " & R.impWidth & " W  x " & R.impHeightTallWall & " H"
                        gfx.DrawString(strMeasurements, FontReg, Brushes.Black, right_margin, y, frmt)
                    Case CeilingHeight.Sloped
                        strMeasurements = "Sloped Ceiling: " & R.impLength & " L x " & R.impWidth & " W  x " & R.impHeightTallWall & " H"
                        gfx.DrawString(strMeasurements, FontReg, Brushes.Black, right_margin, y, frmt)
                End Select

            End If

        End If

        NewDetailLine(document, gfx, page, RoomName, x, y, False, False)
        ' Offset lines appear only when measurements are shown, but an offset's openings still
        ' turn on the openings section either way.
        For Each RoomOffset As clsRoom In R.colOffsets
            If R.ShowMeasurementsInReport Then
                gfx.DrawString("Offset : " & RoomOffset.Name, FontSmallReg, Brushes.Black, x, y)
                If RoomOffset.decHeight > 0 And RoomOffset.decLength > 0 And RoomOffset.decWidth > 0 Then
                    stroffsetHeight = RoomOffset.impLength & " L x " & RoomOffset.impWidth & " W  x " & RoomOffset.impHeight & " H"
                    gfx.DrawString(stroffsetHeight, FontSmallReg, Brushes.Black, x + 150, y)
                End If

                NewDetailLine(document, gfx, page, RoomName, x, y, True, False)
            End If
            If RoomOffset.colOpenings.Count > 0 Then
                bOpenings = True

            End If
        Next

        If bOpenings Then
            NewDetailLine(document, gfx, page, RoomName, x, y, False, False)
            For Each opening As clsOpening In R.colOpenings
                ' An opening with an empty Type is labelled as a missing wall.
                gfx.DrawString(IIf(opening.Type.Length = 0, "Missing Wall : ", opening.Type & " : "), FontSmallReg, Brushes.Black, x, y)
                strOpeningMeasurement = opening.impWidth & " W  x " & opening.impHeight & " H"
                If R.ShowMeasurementsInReport Then
                    gfx.DrawString(strOpeningMeasurement, FontSmallReg, Brushes.Black, x + 150, y)
                End If

                gfx.DrawString("Opens to " & opening.OpensTo, FontSmallReg, Brushes.Black, x + 275, y)

                strOpening = ""
                ' Meets codes 0 to 3 map to the phrases below; any other value prints "Meets "
                ' with nothing after it.
                Select Case opening.Meets
                    Case 0
                        strOpening = "neither floor nor ceiling"
                    Case 1
                        strOpening = "ceiling"
                    Case 2
                        strOpening = "floor"
                    Case 3
                        strOpening = "both floor and ceiling"
                End Select

                gfx.DrawString("Meets " & strOpening, FontSmallReg, Brushes.Black, x + 450, y)
                NewDetailLine(document, gfx, page, RoomName, x, y, True, False)
            Next


            ' These are the missing walls from the offsets that open to other rooms

            For Each RoomOffset As clsRoom In R.colOffsets
                For Each opening As clsOpening In RoomOffset.colOpenings
                    ' Openings from an offset into this same room are skipped, and only those
                    ' leading to other rooms are listed.
                    If opening.OpensTo = R.Name Then
                    Else

                        gfx.DrawString(IIf(opening.Type.Length = 0, "Missing Wall : ", opening.Type & " : "), FontSmallReg, Brushes.Black, x, y)
                        strOpeningMeasurement = opening.impWidth & " W  x " & opening.impHeight & " H"
                        If R.ShowMeasurementsInReport Then
                            gfx.DrawString(strOpeningMeasurement, FontSmallReg, Brushes.Black, x + 150, y)
                        End If

                        gfx.DrawString("Opens to " & opening.OpensTo, FontSmallReg, Brushes.Black, x + 275, y)

                        strOpeningMeets = ""
                        Select Case opening.Meets
                            Case 0
                                strOpeningMeets = "neither floor nor ceiling"
                            Case 1
                                strOpeningMeets = "ceiling"
                            Case 2
                                strOpeningMeets = "floor"
                            Case 3
                                strOpeningMeets = "both floor and ceiling"
                        End Select

                        gfx.DrawString("Meets " & strOpeningMeets, FontSmallReg, Brushes.Black, x + 450, y)
                        NewDetailLine(document, gfx, page, RoomName, x, y, True, False)
                    End If
                Next


            Next


        End If

      
        ' The outer test needs all five values to be positive, so every row below is drawn
        ' whenever the table appears.
        If myPreferences.ReportsShowRoomDimensions Then
            If R.ShowMeasurementsInReport Then

                ' Room Perimeters
                If (R.F > 0 And R.C > 0 And R.W > 0 And R.PF > 0 And R.PC > 0) Then
                    NewDetailLine(document, gfx, page, RoomName, x, y, False, False)
                    gfx.DrawLine(Pens.LightGray, left_margin, y - 10, right_margin, y - 10)
                    If R.F > 0 Then
                        gfx.DrawString("Square Footage of Floor", FontSmallReg, Brushes.Black, left_margin, y)
                        ' Values are right-aligned to end at left_margin + 250 = 280, e.g. F = 144
                        ' prints "144.00 ft²".
                        gfx.DrawString(Format(R.F, "#,##0.00") & " ft²", FontSmallReg, Brushes.Black, left_margin + 250, y, frmt)
                        NewDetailLine(document, gfx, page, RoomName, x, y, True, False)
                    End If
                    If R.C > 0 Then
                        gfx.DrawString("Square Footage of Ceiling", FontSmallReg, Brushes.Black, left_margin, y)
                        gfx.DrawString(Format(R.C, "#,##0.00") & " ft²", FontSmallReg, Brushes.Black, left_margin + 250, y, frmt)
                        NewDetailLine(document, gfx, page, RoomName, x, y, True, False)
                    End If
                    If R.W > 0 Then
                        gfx.DrawString("Square Footage of Walls", FontSmallReg, Brushes.Black, left_margin, y)
                        gfx.DrawString(Format(R.W, "#,##0.00") & " ft²", FontSmallReg, Brushes.Black, left_margin + 250, y, frmt)
                        NewDetailLine(document, gfx, page, RoomName, x, y, True, False)
                        gfx.DrawString("Square Footage of Walls & Ceiling", FontSmallReg, Brushes.Black, left_margin, y)
                        ' Combined rows add the figures, e.g. ceiling 144 plus walls 384 prints
                        ' "528.00 ft²".
                        gfx.DrawString(Format(R.C + R.W, "#,##0.00") & " ft²", FontSmallReg, Brushes.Black, left_margin + 250, y, frmt)
                        NewDetailLine(document, gfx, page, RoomName, x, y, True, False)
                        gfx.DrawString("Square footage of Walls, Floor & Ceiling", FontSmallReg, Brushes.Black, left_margin, y)
                        gfx.DrawString(Format(R.C + R.W + R.F, "#,##0.00") & " ft²", FontSmallReg, Brushes.Black, left_margin + 250, y, frmt)
                        NewDetailLine(document, gfx, page, RoomName, x, y, True, False)
                    End If
                    If R.PF > 0 Then
                        gfx.DrawString("Linear footage of Floor Perimeter", FontSmallReg, Brushes.Black, left_margin, y)
                        gfx.DrawString(Format(R.PF, "#,##0.00") & " ft", FontSmallReg, Brushes.Black, left_margin + 250, y, frmt)
                        NewDetailLine(document, gfx, page, RoomName, x, y, True, False)
                    End If
                    If R.PC > 0 Then
                        gfx.DrawString("Linear footage of Ceiling Perimeter", FontSmallReg, Brushes.Black, left_margin, y)
                        gfx.DrawString(Format(R.PC, "#,##0.00") & " ft", FontSmallReg, Brushes.Black, left_margin + 250, y, frmt)
                        NewDetailLine(document, gfx, page, RoomName, x, y, True, False)
                        gfx.DrawString("Linear footage of Floor & Ceiling Perimeter", FontSmallReg, Brushes.Black, left_margin, y)
                        gfx.DrawString(Format(R.PC + R.PF, "#,##0.00") & " ft", FontSmallReg, Brushes.Black, left_margin + 250, y, frmt)
                        NewDetailLine(document, gfx, page, RoomName, x, y, True, False)
                    End If
                    NewDetailLine(document, gfx, page, RoomName, x, y, True, False)
                End If
            End If
        End If

        ' Headings are drawn only when the page or room has changed since they were last drawn;
        ' NewDetailLine's continuation pages draw their own.
        If ColumnHeadingsPage <> PageNumber Or ColumnHeadingsRoom <> RoomName Then
            DetailHeadings(page, gfx, x, y)
        End If

        NewDetailLine(document, gfx, page, RoomName, x, y, False, False)

        PrintFont = FontSmallReg

        fLaborTot = 0
        fMatTot = 0
        fLaborDep = 0
        fMatDep = 0
        ' Room totals are summed in Single. The ACV values go into fMatDep and fLaborDep, which
        ' are printed as the room's ACV total below.
        For Each T As clsTask In R.colTasks
            fMatTot += T.MatRCV
            fLaborTot += T.LabRCV
            fMatDep += T.MatACV
            fLaborDep += T.LabACV
            Dim LineItemNumberOffset As Integer = 0
            Dim Offset As Integer = 65
            ' With line numbers on, the shared iLine counter continues from the previous room.
            If myPreferences.ReportsShowLineNumbers Then
                LineItemNumberOffset = 30
                Offset = 95
                iLine += 1
                gfx.DrawString(iLine, PrintFont, Brushes.Black, x, y)
            End If

            ' Example: Qty 12.5 with measure "SF" prints "12.50 SF".
            gfx.DrawString(Format(T.Qty, "#,##0.00") & " " & T.Measure, PrintFont, Brushes.Black, x + LineItemNumberOffset, y)
            ' Asks for 65 or 75 characters per line, but SplitDescription reduces this to 40 when
            ' DepreciationModel is above 0 to fit the narrower description column.
            Dim SplitDesc() As String = Split(Me.SplitDescription(T.Definition, IIf(myPreferences.ReportsShowLineNumbers, 65, 75)), "|")

            gfx.DrawString(SplitDesc(0), PrintFont, Brushes.Black, x + Offset, y)

            If chkIncludeCosts.Checked Then
                If myPreferences.DepreciationModel > 0 Then
                    ' Only if we are using something other than CMS
                    If myPreferences.ReportsShowSingleCost = False Then
                        ' Columns are right-aligned at offsets lining up under DetailHeadings,
                        ' e.g. material unit cost ends at x + 315 under the "Mat Unit" heading at
                        ' x + 280.
                        gfx.DrawString(RJ(T.AdjustedMaterialCostPer), PrintFont, Brushes.Black, x + 315, y, frmt)
                        gfx.DrawString(RJ(T.AdjustedLaborCostPer), PrintFont, Brushes.Black, x + 370, y, frmt)
                    Else
                        gfx.DrawString(RJ(T.AdjustedMaterialCostPer + T.AdjustedLaborCostPer), PrintFont, Brushes.Black, x + 370, y, frmt)
                    End If
                    gfx.DrawString(RJ(T.MatRCV + T.LabRCV), PrintFont, Brushes.Black, x + 440, y, frmt)
                    ' Dep is drawn exactly as stored, right-aligned at x + 490, without currency
                    ' or percent formatting.
                    gfx.DrawString(T.Dep, PrintFont, Brushes.Black, x + 490, y, frmt)
                    gfx.DrawString(RJ(T.MatACV + T.LabACV), PrintFont, Brushes.Black, right_margin, y, frmt)
                Else
                    ' We are using CMS depreciation
                    If myPreferences.ReportsShowSingleCost = False Then
                        gfx.DrawString(RJ(T.AdjustedMaterialCostPer), PrintFont, Brushes.Black, x + 410, y, frmt)
                        gfx.DrawString(RJ(T.AdjustedLaborCostPer), PrintFont, Brushes.Black, x + 485, y, frmt)
                    Else
                        gfx.DrawString(RJ(T.AdjustedMaterialCostPer + T.AdjustedLaborCostPer), PrintFont, Brushes.Black, x + 485, y, frmt)
                    End If
                    gfx.DrawString(RJ(T.MatRCV + T.LabRCV), PrintFont, Brushes.Black, right_margin, y, frmt)
                End If
            End If

            ' Extra description lines move down 10 points each without a page-break check; only
            ' the NewDetailLine calls that follow can break the page.
            For ip As Integer = 1 To UBound(SplitDesc)
                y = y + 10
                gfx.DrawString(SplitDesc(ip), PrintFont, Brushes.Black, x + Offset, y)
            Next

            ' Print the Notes
            If T.Notes.Length > 0 Then
                ' Internal notes print only when that checkbox is ticked, and carry an "Internal
                ' use only" prefix.
                If T.NotesInternal Then
                    If chkInternalNotes.Checked Then
                        NewDetailLine(document, gfx, page, RoomName, x, y, True, False)
                        PrintWithWordWrap(gfx, "Internal use only : " & T.Notes, x, y, FontSmallerItalic)
                    End If
                Else
                    NewDetailLine(document, gfx, page, RoomName, x, y, True, False)
                    PrintWithWordWrap(gfx, T.Notes, x, y, FontSmallerItalic)
                End If
            End If

            ' Moves to the next task line, which may open a continuation page.
            NewDetailLine(document, gfx, page, RoomName, x, y, False, False)

        Next

        gfx.DrawLine(Pens.LightGray, left_margin, y - 10, right_margin, y - 10)
    
        y += 10

        If chkIncludeCosts.Checked Then

            gfx.DrawString("Totals - " & RoomName, FontSmallBold, Brushes.Black, x, y)

            ' Model 0 shows only the RCV total at the right edge; other models put RCV under the x
            ' + 440 column and ACV at the right edge.
            If myPreferences.DepreciationModel = 0 Then
                ' CMS cost estimate
                gfx.DrawString(RJ(fMatTot + fLaborTot), PrintFont, Brushes.Black, right_margin, y, frmt)
            Else
                gfx.DrawString(RJ(fMatTot + fLaborTot), PrintFont, Brushes.Black, x + 440, y, frmt)
                gfx.DrawString(RJ(fMatDep + fLaborDep), PrintFont, Brushes.Black, right_margin, y, frmt)
            End If

            gfx.DrawLine(Pens.LightGray, left_margin, y + 5, right_margin, y + 5)

        End If

    End Sub

    ''' <summary>
    ''' Breaks text into up to five lines at spaces and joins them with "|"; text shorter than Chars
    ''' is returned unchanged.
    ''' </summary>
    Private Function SplitDescription(ByVal OriginalDescription As String, ByVal Chars As Integer) As String
        Dim Line As Integer
        ' Only the two detail-line widths are narrowed to 40; other callers' widths (80 and 130)
        ' are kept.
        If myPreferences.DepreciationModel > 0 And (Chars = 75 Or Chars = 65) Then
            Chars = 40
        End If
        SplitDescription = OriginalDescription
        If OriginalDescription.Length >= Chars Then
            Dim S(5) As String
            Dim Remainder As String
            For Line = 0 To 4
                S(Line) = ""
            Next
            Dim CurrentLine As Integer = 0
            Line = 0
            ' Default is a hard cut at Chars, used when no space exists within the first Chars
            ' characters.
            Remainder = Mid(OriginalDescription, Chars + 1)
            S(CurrentLine) = Mid(OriginalDescription, 1, Chars)
            Dim SplitLine As Integer
            ' Searches backwards for the last space within the limit, keeping it at the end of the
            ' line. Example: Chars 40 and 60 characters of text with a space at 35 give a
            ' 35-character first line and a 25-character remainder for the second line.
            For SplitLine = Chars To 1 Step -1
                If Mid(OriginalDescription, SplitLine, 1) = " " Then
                    S(CurrentLine) = Mid(OriginalDescription, 1, SplitLine)
                    Remainder = Mid(OriginalDescription, SplitLine + 1)
                    Exit For
                End If
            Next
            ' A remainder shorter than Chars fills the next line. Otherwise the search repeats,
            ' and if no space is found that line stays empty while the same remainder is tried at
            ' the next level.
            If Remainder.Length < Chars Then
                S(1) = Remainder
            Else
                For SplitLine = Chars To 1 Step -1
                    If Mid(Remainder, SplitLine, 1) = " " Then
                        S(1) = Mid(Remainder, 1, SplitLine)
                        Remainder = Mid(Remainder, SplitLine + 1)
                        Exit For
                    End If
                Next
                If Remainder.Length < Chars Then
                    S(2) = Remainder
                Else
                    For SplitLine = Chars To 1 Step -1
                        If Mid(Remainder, SplitLine, 1) = " " Then
                            S(2) = Mid(Remainder, 1, SplitLine)
                            Remainder = Mid(Remainder, SplitLine + 1)
                            Exit For
                        End If
                    Next
                    If Remainder.Length < Chars Then
                        S(3) = Remainder
                    Else
                        For SplitLine = Chars To 1 Step -1
                            If Mid(Remainder, SplitLine, 1) = " " Then
                                S(3) = Mid(Remainder, 1, SplitLine)
                                Remainder = Mid(Remainder, SplitLine + 1)
                                Exit For
                            End If
                        Next
                        ' Text still left after the fifth line is dropped.
                        If Remainder.Length < Chars Then
                            S(4) = Remainder
                        Else
                            For SplitLine = Chars To 1 Step -1
                                If Mid(Remainder, SplitLine, 1) = " " Then
                                    S(4) = Mid(Remainder, 1, SplitLine)
                                    Remainder = Mid(Remainder, SplitLine + 1)
                                    Exit For
                                End If
                            Next
                        End If
                    End If
                End If
            End If
            ' Empty lines are left out of the joined result; S(5) is never filled.
            SplitDescription = S(0)
            For Line = 1 To 4
                If S(Line).Length > 0 Then SplitDescription = SplitDescription & "|" & S(Line)
            Next
        End If

    End Function

    ''' <summary>
    ''' Formats as currency with 2 decimals, a leading zero, and negatives in parentheses, e.g.
    ''' -12.5 gives "($12.50)" under a US culture.
    ''' </summary>
    Private Function RJ(ByVal Value As Decimal) As String
        RJ = FormatCurrency(Value, 2, TriState.True, TriState.True)
    End Function

    ''' <summary>
    ''' Moves y down 10 points for a continuation line or 15 for a new line. Past bottom - 75 (687
    ''' on Letter), unless EndOfRoom is set, it closes the page and opens a new one with a header, a
    ''' "continued" title and headings; because page and gfx are ByRef, callers then draw on the new
    ''' page.
    ''' </summary>
    Private Sub NewDetailLine(ByRef document As PdfDocument, ByRef gfx As XGraphics, ByRef page As PdfPage, _
                              ByVal RoomName As String, ByRef x As Integer, ByRef y As Integer, _
                              ByVal Continuation As Boolean, ByVal EndOfRoom As Boolean)
        If Continuation Then
            y += 10
        Else
            y += 15
        End If
        If y > bottom_margin - 75 And EndOfRoom = False Then
            Footer(page, gfx)
            page.Close()
            page = NewPage(document)
            gfx = XGraphics.FromPdfPage(page)
            Header(page, gfx, "REPORT DETAIL", x, y)
            x = left_margin
            gfx.DrawString(RoomName & " - continued", FontBold, Brushes.Black, x, y)
            y += 15
            ' DetailHeadings records this page and room, so PrintRoom's own heading check does not
            ' draw them again.
            DetailHeadings(page, gfx, x, y)
            y += 15
        End If
    End Sub

    ''' <summary>
    ''' Makes two passes over all tasks. The first computes claim, taxable, overhead, profit and
    ''' depreciation totals; the second fills the room, section and code collections used by the
    ''' summary pages.
    ''' </summary>
    Private Sub BuildTotals()
        ' Simply adds up the totals in the collections so we can use those later
        colRoomTotals.Clear()
        colSectionTotals.Clear()
        colCodeTotals.Clear()
        Dim sCode As String
        Dim TheTotals As clsReportTotals
        TotalClaim = 0
        TotalMatTaxable = 0
        TotalLabTaxable = 0
        TotalOverhead = 0
        TotalProfit = 0
        TotalSubjectToOP = 0
        For Each B As clsBuilding In myProject.Buildings
            For Each R As clsRoom In B.Rooms
                R.Calculate()
                For Each T As clsTask In R.colTasks
                    ' TotalClaim sums the task ACV totals and is the base for every section and
                    ' code percentage.
                    TotalClaim += T.TotACV
                    ' Material ACV of taxable tasks is always taxable; labor ACV is taxable only
                    ' when tax applies to both.
                    If T.ApplyTax Then
                        TotalMatTaxable += T.MatACV
                        If myProject.SalesTaxApplyBoth Then
                            TotalLabTaxable += T.LabACV
                        End If
                    End If
                    Dim fMatOP As Single
                    Dim fLabOP As Single
                    Dim fOverhead As Single
                    Dim fProfit As Single
                    Dim fMatDep As Single
                    Dim fLabDep As Single

                    ' Example: MatRCV 100, LabRCV 50, tax 8% added to both gives 108 + 54 = 162
                    ' subject to O&P. Overhead 10% gives 16.2; profit 10% gives 16.2, or (162 +
                    ' 16.2) x 10% = 17.82 when cumulative.
                    If T.ApplyOP Then

                        ' We apply OverHead and Profit to the RCV/NEW costs not the Depreciated amounts

                        fMatOP = T.MatRCV
                        fLabOP = T.LabRCV

                        ' With this preference on, O&P is based on the ACV amounts instead of RCV.
                        If myPreferences.DepreciateOverheadProfit = True Then
                            fMatOP = T.MatACV

                            fLabOP = T.LabACV
                        End If
                        If T.ApplyTax And myProject.SalesTaxRate > 0 And myProject.SalesTaxPlus Then
                            fMatOP += (fMatOP * myProject.SalesTaxRate) / 100
                            If myProject.SalesTaxApplyBoth Then
                                fLabOP += (fLabOP * myProject.SalesTaxRate) / 100
                            End If
                        End If

                        TotalSubjectToOP = TotalSubjectToOP + fMatOP + fLabOP

                        Dim fAdded As Single = 0
                        If myProject.Overhead > 0 Then
                            fOverhead = ((fMatOP + fLabOP) * myProject.Overhead / 100)
                            fAdded = fOverhead

                            TotalOverhead += CDbl(fOverhead)
                        End If
                        If myProject.Profit > 0 Then
                            fProfit = ((fMatOP + fLabOP) * myProject.Profit) / 100
                            If myProject.Cumulative Then fProfit = ((fMatOP + fLabOP + fAdded) * myProject.Profit) / 100
                            TotalProfit += fProfit
                        End If
                    End If
                    ' Example: Dep 20, MatRCV 100, MatACV 80, tax 8%: material depreciation is 20
                    ' + (100 x 8 / 100 x 20 / 100) = 21.6. Labor is added the same way only when
                    ' tax applies to both.
                    If T.Dep > 0 Then
                        fLabDep = T.LabRCV - T.LabACV
                        fMatDep = T.MatRCV - T.MatACV
                        If myProject.SalesTaxRate > 0 And T.ApplyTax Then
                            TotalDepAfterTax += fMatDep + ((T.MatRCV * myProject.SalesTaxRate) / 100 * T.Dep / 100)
                            If myProject.SalesTaxApplyBoth Then
                                TotalDepAfterTax += fLabDep + ((T.LabRCV * myProject.SalesTaxRate) / 100 * T.Dep / 100)
                            Else
                                TotalDepAfterTax += fLabDep
                            End If
                        Else
                            TotalDepAfterTax += fMatDep + fLabDep
                        End If
                    End If

                Next

            Next

        Next
        ' Sums are rounded to cents once, after all tasks are added.
        TotalClaim = System.Math.Round(TotalClaim, 2)
        TotalMatTaxable = System.Math.Round(TotalMatTaxable, 2)
        TotalLabTaxable = System.Math.Round(TotalLabTaxable, 2)
        TotalOverhead = System.Math.Round(TotalOverhead, 2)
        TotalProfit = System.Math.Round(TotalProfit, 2)
        TotalSubjectToOP = System.Math.Round(TotalSubjectToOP, 2)
        TotalDepAfterTax = System.Math.Round(TotalDepAfterTax, 2)
        For Each B As clsBuilding In myProject.Buildings
            For Each R As clsRoom In B.Rooms
                R.Calculate()
                For Each t As clsTask In R.colTasks
                    TheTotals = New clsReportTotals

                    ' Build the collection of room totals
                    If colRoomTotals.Contains(B.Name & "|" & R.Name) Then
                        TheTotals = colRoomTotals(B.Name & "|" & R.Name)
                        Try

                            colRoomTotals.Remove(B.Name & "|" & R.Name)
                        Catch ex As Exception

                        End Try
                    End If
                    TheTotals.Key = B.Name & "|" & R.Name
                    TheTotals.TotalMatRCV += t.MatRCV
                    TheTotals.TotalLabRCV += t.LabRCV
                    TheTotals.TotalMatACV += t.MatACV
                    TheTotals.TotalLabACV += t.LabACV
                    Try
                        colRoomTotals.Add(TheTotals, TheTotals.Key)
                    Catch ex As Exception

                    End Try

                    ' Now build a collection of totals for every Section in the estimate

                    TheTotals = New clsReportTotals
                    If colSectionTotals.Contains(t.Section) Then
                        TheTotals = colSectionTotals(t.Section)
                        Try

                            colSectionTotals.Remove(t.Section)
                        Catch ex As Exception

                        End Try
                    End If
                    TheTotals.Key = t.Section
                    TheTotals.TotalMatRCV = System.Math.Round(TheTotals.TotalMatRCV + t.MatRCV, 2)
                    TheTotals.TotalLabRCV = System.Math.Round(TheTotals.TotalLabRCV + t.LabRCV, 2)
                    TheTotals.TotalMatACV = System.Math.Round(TheTotals.TotalMatACV + t.MatACV, 2)
                    TheTotals.TotalLabACV = System.Math.Round(TheTotals.TotalLabACV + t.LabACV, 2)
                    ' Example: section ACV 250 of a claim of 1000 gives 0.25, printed as "25.000
                    ' %". It is recomputed on every add, so the final value reflects the section's
                    ' full total.
                    If TotalClaim > 0 Then
                        TheTotals.Percentage = (TheTotals.TotalMatACV + TheTotals.TotalLabACV) / TotalClaim
                    Else
                        TheTotals.Percentage = 0
                    End If
                    Try
                        colSectionTotals.Add(TheTotals, TheTotals.Key)
                    Catch ex As Exception

                    End Try

                    ' Now Build the collection of totals for all the Codes we used for this estimate

                    TheTotals = New clsReportTotals
                    ' MISC tasks are keyed by their definition so that each one is a separate
                    ' entry, while Key stays "MISC"; CodesSummary relies on this to choose the
                    ' removal key.
                    sCode = t.Code

                    If t.Code = "MISC" Then

                        sCode = t.Definition
                    End If

                    If colCodeTotals.Contains(sCode) Then
                        TheTotals = colCodeTotals(sCode)
                        Try

                            colCodeTotals.Remove(sCode)
                        Catch ex As Exception

                        End Try
                    End If
                    ' Key holds the code, while the collection key is sCode; the two differ only
                    ' for MISC entries.
                    TheTotals.Key = t.Code
                    TheTotals.Definition = t.Definition
                    TheTotals.TotalMatRCV = System.Math.Round(TheTotals.TotalMatRCV + t.MatRCV, 2)
                    TheTotals.TotalLabRCV = System.Math.Round(TheTotals.TotalLabRCV + t.LabRCV, 2)
                    TheTotals.TotalMatACV = System.Math.Round(TheTotals.TotalMatACV + t.MatACV, 2)
                    TheTotals.TotalLabACV = System.Math.Round(TheTotals.TotalLabACV + t.LabACV, 2)
                    If TotalClaim > 0 Then
                        TheTotals.Percentage = (TheTotals.TotalMatACV + TheTotals.TotalLabACV) / TotalClaim
                    Else
                        TheTotals.Percentage = 0
                    End If
                    Try
                        colCodeTotals.Add(TheTotals, sCode)
                    Catch ex As Exception

                    End Try


                Next
            Next
        Next
    End Sub

    ''' <summary>
    ''' Draws the totals page. Model 0 lists each room's RCV, then tax, overhead, profit and the
    ''' total amount; other models show only the line item total, tax, O&amp;P, replacement cost,
    ''' depreciation and the cash value.
    ''' </summary>
    Private Sub RoomSummary(ByRef document As PdfDocument)

        Dim ThePage As PdfPage
        Dim theGraphic As XGraphics
        Dim iLeft As Integer = 0
        Dim iTop As Integer = 0
        Dim iLineTop As Integer = 50
        Dim RoomFont As New XFont("Tahoma", 10, XFontStyle.Regular)
        ' The font becomes 8 pt once a building-prefixed room name is printed, and stays that way
        ' for the rest of the page, totals included.
        RoomFont = FontReg
        Dim DetailFormat As XStringFormat
        Dim fTotalMatRCV As Double
        Dim fTotalLabRCV As Double
        Dim fTotalMatACV As Double
        Dim fTotalLabACV As Double

        ThePage = NewPage(document)

        theGraphic = XGraphics.FromPdfPage(ThePage)

        DetailFormat = New XStringFormat()
        DetailFormat.Alignment = XStringAlignment.Far
        DetailFormat.LineAlignment = XLineAlignment.BaseLine

        ' This code works on  ACV + RCV = total replacement cost
        ' Then Less DEP = Net Claim

        Dim PageTitle As PdfOutline = document.Outlines.Add("Room Summary", ThePage, True, PdfOutlineStyle.Regular, XColors.Black)

        Header(ThePage, theGraphic, "REPORT SUMMARY", iLeft, iTop)

        If myPreferences.DepreciationModel = 0 Then
            ' This report is CMS depreciation so we have the mat and labor column
            If myPreferences.ReportsShowSingleCost = False Then
                theGraphic.DrawString("Materials", FontUnderline, Brushes.Black, iLeft + 350, iTop)

                theGraphic.DrawString("Labor", FontUnderline, Brushes.Black, iLeft + 450, iTop)
            End If
            theGraphic.DrawString("Total", FontUnderline, Brushes.Black, right_margin, iTop, DetailFormat)
            NewSummaryLine(document, theGraphic, ThePage, iLeft, iTop, "REPORT SUMMARY", False)

        Else
            ' We are not on CMS Depreciation. Hence nothing printed for the room summary
        End If
  
        fTotalMatRCV = 0
        fTotalLabRCV = 0
        fTotalMatACV = 0
        fTotalLabACV = 0

        For Each B As clsBuilding In myProject.Buildings
            For Each R As clsRoom In B.Rooms
                Dim roomTotals As New clsReportTotals
                Try
                    ' Goes and finds the project totals for this room
                    roomTotals = colRoomTotals(B.Name & "|" & R.Name)
                Catch ex As Exception

                End Try
                If myPreferences.DepreciationModel = 0 Then
                    ' This report is CMS depreciation so we have the mat and labor column
                    Dim RoomName As String = R.Name
                    If myProject.Buildings.Count > 1 Then
                        RoomName = B.Name & " - " & R.Name
                        RoomFont = FontSmallReg
                    End If
                    theGraphic.DrawString(RoomName, RoomFont, Brushes.Black, iLeft, iTop)
                    If myPreferences.ReportsShowSingleCost = False Then
                        theGraphic.DrawString(RJ(roomTotals.TotalMatRCV), RoomFont, Brushes.Black, iLeft + 400, iTop, DetailFormat)
                        theGraphic.DrawString(RJ(roomTotals.TotalLabRCV), RoomFont, Brushes.Black, iLeft + 475, iTop, DetailFormat)
                    End If
                    theGraphic.DrawString(RJ(roomTotals.TotalMatRCV + roomTotals.TotalLabRCV), RoomFont, Brushes.Black, right_margin, iTop, DetailFormat)
                    NewSummaryLine(document, theGraphic, ThePage, iLeft, iTop, "REPORT SUMMARY", False)
                Else
                    ' We are looking at the level for material & Labor by room. Hence nothing here for the room summary
                End If
                ' We add to the totals
                fTotalMatRCV += roomTotals.TotalMatRCV
                fTotalLabRCV += roomTotals.TotalLabRCV
                fTotalMatACV += roomTotals.TotalMatACV
                fTotalLabACV += roomTotals.TotalLabACV

            Next

        Next

        ' Now start the summary of totals
        Dim fTaxMat As Double
        Dim fTaxLabor As Double
        Dim fTotalReplacementCost As Double
        Dim fSubTotal As Double

        If (myPreferences.DepreciationModel = 0) Then
            ' Now we can print out the total room totals
            theGraphic.DrawString("Total All Rooms", RoomFont, Brushes.Black, iLeft, iTop)
            If myPreferences.ReportsShowSingleCost = False Then
                theGraphic.DrawString(RJ(fTotalMatRCV), RoomFont, Brushes.Black, iLeft + 400, iTop, DetailFormat)
                theGraphic.DrawString(RJ(fTotalLabRCV), RoomFont, Brushes.Black, iLeft + 475, iTop, DetailFormat)
            End If
            theGraphic.DrawString(RJ(fTotalMatRCV + fTotalLabRCV), RoomFont, Brushes.Black, right_margin, iTop, DetailFormat)
            NewSummaryLine(document, theGraphic, ThePage, iLeft, iTop, "REPORT SUMMARY", False)

            ' The model 0 sub-total is the RCV sum plus tax computed on the ACV-based taxable
            ' amounts from BuildTotals.
            fTotalReplacementCost = fTotalMatRCV + fTotalLabRCV

            If (myProject.SalesTaxRate > 0) Then

                ' Tax is rounded to cents, e.g. 1234.56 x 7% = 86.4192 becomes 86.42.
                fTaxMat = System.Math.Round(TotalMatTaxable * myProject.SalesTaxRate / 100, 2)
                fTaxLabor = System.Math.Round(TotalLabTaxable * myProject.SalesTaxRate / 100, 2)

                If myProject.SalesTaxApplyBoth Then
                    theGraphic.DrawString("Sales Tax @ " & Format(myProject.SalesTaxRate, "0.00") & "% on Materials and Labor", RoomFont, Brushes.Black, iLeft, iTop)
                    If myPreferences.ReportsShowSingleCost = False Then
                        theGraphic.DrawString(RJ(fTaxMat), RoomFont, Brushes.Black, iLeft + 400, iTop, DetailFormat)
                        theGraphic.DrawString(RJ(fTaxLabor), RoomFont, Brushes.Black, iLeft + 475, iTop, DetailFormat)
                    End If
                    theGraphic.DrawString(RJ(fTaxMat + fTaxLabor), RoomFont, Brushes.Black, right_margin, iTop, DetailFormat)
                    fTotalReplacementCost += fTaxMat + fTaxLabor

                Else
                    theGraphic.DrawString("Sales Tax @ " & Format(myProject.SalesTaxRate, "0.00") & "% on Materials", RoomFont, Brushes.Black, iLeft, iTop)
                    If myPreferences.ReportsShowSingleCost = False Then
                        theGraphic.DrawString(RJ(fTaxMat), RoomFont, Brushes.Black, iLeft + 400, iTop, DetailFormat)
                    End If
                    theGraphic.DrawString(RJ(fTaxMat), RoomFont, Brushes.Black, right_margin, iTop, DetailFormat)
                    fTotalReplacementCost += fTaxMat

                End If
                theGraphic.DrawLine(Pens.Black, iLeft + 450, iTop + 5, right_margin, iTop + 5)

                NewSummaryLine(document, theGraphic, ThePage, iLeft, iTop, "REPORT SUMMARY", False)

            End If

            theGraphic.DrawString("Sub-Total", RoomFont, Brushes.Black, iLeft, iTop)
            theGraphic.DrawString(RJ(fTotalReplacementCost), RoomFont, Brushes.Black, right_margin, iTop, DetailFormat)
            NewSummaryLine(document, theGraphic, ThePage, iLeft, iTop, "REPORT SUMMARY", False)
            NewSummaryLine(document, theGraphic, ThePage, iLeft, iTop, "REPORT SUMMARY", False)
            If (myProject.Overhead > 0) Then
                ' The overhead line shows its base, TotalSubjectToOP, as formatted by RJ.
                theGraphic.DrawString("Overhead @ " & (myProject.Overhead) & "% on " & RJ(TotalSubjectToOP), RoomFont, Brushes.Black, iLeft, iTop)
                theGraphic.DrawString(RJ(TotalOverhead), RoomFont, Brushes.Black, right_margin, iTop, DetailFormat)
                NewSummaryLine(document, theGraphic, ThePage, iLeft, iTop, "REPORT SUMMARY", False)

            End If

            If (myProject.Profit > 0) Then
                theGraphic.DrawString("Profit @ " & (myProject.Profit) & "% on " & IIf(myProject.Cumulative, RJ(TotalSubjectToOP + TotalOverhead), RJ(TotalSubjectToOP)), RoomFont, Brushes.Black, iLeft, iTop)
                theGraphic.DrawString(RJ(TotalProfit), RoomFont, Brushes.Black, right_margin, iTop, DetailFormat)
                NewSummaryLine(document, theGraphic, ThePage, iLeft, iTop, "REPORT SUMMARY", False)
            End If

            NewSummaryLine(document, theGraphic, ThePage, iLeft, iTop, "REPORT SUMMARY", False)

            ' GrandTot is stored in a field because MakePDFReport can put it in the file name.
            GrandTot = fTotalReplacementCost + TotalOverhead + TotalProfit

            ' CMS has no net claim summary it just says Total Amount
            theGraphic.DrawString("Total Amount", FontBold, Brushes.Black, iLeft, iTop)
            theGraphic.DrawString(RJ(GrandTot), FontBold, Brushes.Black, right_margin, iTop, DetailFormat)
        Else
            ' Not CMS depreciation. There are no room lines so we print the line item total
            theGraphic.DrawString("Line Item Total", RoomFont, Brushes.Black, iLeft, iTop)
            theGraphic.DrawString(RJ(fTotalMatRCV + fTotalLabRCV), RoomFont, Brushes.Black, right_margin, iTop, DetailFormat)
            NewSummaryLine(document, theGraphic, ThePage, iLeft, iTop, "REPORT SUMMARY", False)

            ' In this layout the sub-total adds tax without rounding it first.
            fSubTotal = fTotalMatRCV + fTotalLabRCV

            If (myProject.SalesTaxRate > 0) Then
                If myProject.SalesTaxApplyBoth Then
                    theGraphic.DrawString("Sales Tax @ " & Format(myProject.SalesTaxRate, "0.00") & "% on " & Format(TotalMatTaxable + TotalLabTaxable, "c"), RoomFont, Brushes.Black, iLeft, iTop)
                    theGraphic.DrawString(RJ((TotalMatTaxable + TotalLabTaxable) * myProject.SalesTaxRate / 100), RoomFont, Brushes.Black, right_margin, iTop, DetailFormat)
                    fSubTotal += (TotalMatTaxable + TotalLabTaxable) * myProject.SalesTaxRate / 100
                Else
                    theGraphic.DrawString("Material Sales Tax @ " & Format(myProject.SalesTaxRate, "0.00") & "% on " & Format(TotalMatTaxable, "c"), RoomFont, Brushes.Black, iLeft, iTop)
                    theGraphic.DrawString(RJ(TotalMatTaxable * myProject.SalesTaxRate / 100), RoomFont, Brushes.Black, right_margin, iTop, DetailFormat)
                    fSubTotal += TotalMatTaxable * myProject.SalesTaxRate / 100
                End If
                theGraphic.DrawLine(Pens.Black, iLeft + 450, iTop + 5, right_margin, iTop + 5)

                NewSummaryLine(document, theGraphic, ThePage, iLeft, iTop, "REPORT SUMMARY", False)
            End If

            theGraphic.DrawString("Sub-Total", RoomFont, Brushes.Black, iLeft, iTop)
            theGraphic.DrawString(RJ(fSubTotal), RoomFont, Brushes.Black, right_margin, iTop, DetailFormat)
            NewSummaryLine(document, theGraphic, ThePage, iLeft, iTop, "REPORT SUMMARY", False)
            NewSummaryLine(document, theGraphic, ThePage, iLeft, iTop, "REPORT SUMMARY", False)
            If (myProject.Overhead > 0) Then
                theGraphic.DrawString("Overhead @ " & (myProject.Overhead) & "% on " & RJ(TotalSubjectToOP), RoomFont, Brushes.Black, iLeft, iTop)
                theGraphic.DrawString(RJ(TotalOverhead), RoomFont, Brushes.Black, right_margin, iTop, DetailFormat)
                NewSummaryLine(document, theGraphic, ThePage, iLeft, iTop, "REPORT SUMMARY", False)
            End If

            If (myProject.Profit > 0) Then
                theGraphic.DrawString("Profit @ " & (myProject.Profit) & "% on " & IIf(myProject.Cumulative, RJ(TotalSubjectToOP + TotalOverhead), RJ(TotalSubjectToOP)), RoomFont, Brushes.Black, iLeft, iTop)
                theGraphic.DrawString(RJ(TotalProfit), RoomFont, Brushes.Black, right_margin, iTop, DetailFormat)
                theGraphic.DrawLine(Pens.Black, iLeft + 450, iTop + 5, right_margin, iTop + 5)
                NewSummaryLine(document, theGraphic, ThePage, iLeft, iTop, "REPORT SUMMARY", False)
            End If

            ' Example: GrandTot 1200 less depreciation 200 gives 1000, printed as both Actual Cash
            ' Value and Net Claim.
            GrandTot = fSubTotal + TotalOverhead + TotalProfit

            theGraphic.DrawString("Replacement Cost Value", FontBold, Brushes.Black, iLeft, iTop)
            theGraphic.DrawString(RJ(GrandTot), FontBold, Brushes.Black, right_margin, iTop, DetailFormat)

            NewSummaryLine(document, theGraphic, ThePage, iLeft, iTop, "REPORT SUMMARY", False)
            theGraphic.DrawString("Less Depreciation", RoomFont, Brushes.Black, iLeft, iTop)
            theGraphic.DrawString(RJ(TotalDepAfterTax), RoomFont, Brushes.Black, right_margin, iTop, DetailFormat)
            theGraphic.DrawLine(Pens.Black, iLeft + 450, iTop + 5, right_margin, iTop + 5)

            NewSummaryLine(document, theGraphic, ThePage, iLeft, iTop, "REPORT SUMMARY", False)
            theGraphic.DrawString("Actual Cash Value", FontBold, Brushes.Black, iLeft, iTop)
            theGraphic.DrawString(RJ(GrandTot - TotalDepAfterTax), FontBold, Brushes.Black, right_margin, iTop, DetailFormat)


            NewSummaryLine(document, theGraphic, ThePage, iLeft, iTop, "REPORT SUMMARY", False)
            theGraphic.DrawString("Net Claim", FontBold, Brushes.Black, iLeft, iTop)
            theGraphic.DrawString(RJ(GrandTot - TotalDepAfterTax), FontBold, Brushes.Black, right_margin, iTop, DetailFormat)
        End If

        Footer(ThePage, theGraphic)

        ThePage.Close()

    End Sub

    ''' <summary>
    ''' Moves y down 15 points. Past bottom - 75, unless EndOfSummary is set, it starts a new page
    ''' with a "(continued)" header and the matching headings; page and gfx are replaced for the
    ''' caller.
    ''' </summary>
    Private Sub NewSummaryLine(ByRef document As PdfDocument, ByRef gfx As XGraphics, ByRef page As PdfPage, ByRef x As Integer, ByRef y As Integer, _
                               ByVal SummaryTitle As String, ByVal EndOfSummary As Boolean)
        y += 15
        If y > bottom_margin - 75 And EndOfSummary = False Then
            Footer(page, gfx)
            page.Close()
            page = NewPage(document)
            gfx = XGraphics.FromPdfPage(page)
            Header(page, gfx, SummaryTitle & " (continued)", x, y)
            x = left_margin

            ' Titles must match the strings callers pass exactly; "REPORT SUMMARY" has no case
            ' here, so its continuation pages get only the header.
            Select Case SummaryTitle
                Case "CODES SUMMARY"
                    CodeSummaryHeadings(page, gfx, x, y)
                Case "SECTION SUMMARY"
                    SectionSummaryHeadings(page, gfx, x, y)
                Case "TABLE OF CONTENTS"
                    TOCHeadings(page, gfx, x, y)
            End Select
            y += 15
        End If
    End Sub

    ''' <summary>
    ''' Prints sections from highest to lowest claim percentage by repeatedly picking the largest
    ''' entry, printing it and removing it. This empties colSectionTotals, so BuildTotals must run
    ''' again before another pass.
    ''' </summary>
    Private Sub SectionSummary(ByRef document As PdfDocument)

        Dim ThePage As PdfPage
        Dim theGraphic As XGraphics
        Dim iLeft As Integer = 0
        Dim iTop As Integer = 0
        Dim iLineTop As Integer = 50

        Dim DetailFormat As New XStringFormat()
        DetailFormat.Alignment = XStringAlignment.Far
        DetailFormat.LineAlignment = XLineAlignment.BaseLine

        ThePage = NewPage(document)

        theGraphic = XGraphics.FromPdfPage(ThePage)

        Dim PageTitle As PdfOutline = document.Outlines.Add("Section Summary", ThePage, True, PdfOutlineStyle.Regular, XColors.Black)
        Header(ThePage, theGraphic, "SECTION SUMMARY", iLeft, iTop)

        SectionSummaryHeadings(ThePage, theGraphic, iLeft, iTop)
        NewSummaryLine(document, theGraphic, ThePage, iLeft, iTop, "SECTION SUMMARY", False)

        Dim STot As clsReportTotals
        Dim TheTotals As clsReportTotals

        While colSectionTotals.Count <> 0

            ' Collection indexes start at 1.
            STot = colSectionTotals(1)

            For Each TheTotals In colSectionTotals
                ' The strict comparison means that, on a tie, the entry found earlier in the
                ' collection wins.
                If TheTotals.Percentage > STot.Percentage Then
                    STot = TheTotals

                End If
            Next
            ' A section with an empty name is not printed but is still removed, so the loop keeps
            ' shrinking.
            If STot.Key.Length > 0 Then
                theGraphic.DrawString(STot.Key, FontReg, Brushes.Black, iLeft, iTop)
                theGraphic.DrawString(Format(STot.Percentage, "0.000 %"), FontReg, Brushes.Black, iLeft + 440, iTop, DetailFormat)
                theGraphic.DrawString(RJ(STot.TotalMatACV + STot.TotalLabACV), FontReg, Brushes.Black, right_margin, iTop, DetailFormat)
                NewSummaryLine(document, theGraphic, ThePage, iLeft, iTop, "SECTION SUMMARY", False)
            End If
            Try
                colSectionTotals.Remove(STot.Key)
            Catch

            End Try
        End While
        NewSummaryLine(document, theGraphic, ThePage, iLeft, iTop, "SECTION SUMMARY", False)
        ' The claim total is printed under the Total column with no label.
        theGraphic.DrawString(RJ(TotalClaim), FontReg, Brushes.Black, right_margin, iTop, DetailFormat)

        Footer(ThePage, theGraphic)

        ThePage.Close()

    End Sub

    Private Sub SectionSummaryHeadings(ByRef page As PdfPage, ByRef gfx As XGraphics, ByRef x As Integer, ByRef y As Integer)
        Dim frmt As New XStringFormat()
        frmt.Alignment = XStringAlignment.Far
        frmt.LineAlignment = XLineAlignment.BaseLine
        gfx.DrawString("Section", FontUnderline, Brushes.Black, x, y)
        gfx.DrawString("% of Claim", FontUnderline, Brushes.Black, x + 390, y)
        gfx.DrawString("Total", FontUnderline, Brushes.Black, right_margin, y, frmt)
    End Sub
    ''' <summary>
    ''' Lists codes by descending claim percentage, wrapping definitions at 80 characters. It uses
    ''' the same pick-largest-then-remove loop as SectionSummary and consumes colCodeTotals.
    ''' </summary>
    Private Sub CodesSummary(ByRef document As PdfDocument)

        Dim ThePage As PdfPage
        Dim theGraphic As XGraphics
        Dim iLeft As Integer = 0
        Dim iTop As Integer = 0
        Dim iLineTop As Integer = 50

        Dim DetailFormat As New XStringFormat()
        DetailFormat.Alignment = XStringAlignment.Far
        DetailFormat.LineAlignment = XLineAlignment.BaseLine

        ThePage = NewPage(document)

        theGraphic = XGraphics.FromPdfPage(ThePage)

        Dim PageTitle As PdfOutline = document.Outlines.Add("Codes Summary", ThePage, True, PdfOutlineStyle.Regular, XColors.Black)
        Header(ThePage, theGraphic, "CODES SUMMARY", iLeft, iTop)

        CodeSummaryHeadings(ThePage, theGraphic, iLeft, iTop)
        NewSummaryLine(document, theGraphic, ThePage, iLeft, iTop, "CODES SUMMARY", False)

        Dim STot As clsReportTotals
        Dim TheTotals As clsReportTotals
        Dim DescriptionSplit() As String
        Dim iLine As Integer
        Dim iTimesThrough As Integer = 0
        ' Counts the entries up front; the loop exits after iTotalLines + 1 printed rows even if a
        ' removal does not shrink the collection.
        Dim iTotalLines As Integer = colCodeTotals.Count

        While colCodeTotals.Count <> 0

            STot = colCodeTotals(1)

            For Each TheTotals In colCodeTotals

                If TheTotals.Percentage > STot.Percentage Then
                    STot = TheTotals

                End If
            Next

            theGraphic.DrawString(STot.Key, FontSmallReg, Brushes.Black, iLeft, iTop)

            DescriptionSplit = Split(SplitDescription(STot.Definition, 80), "|")

            theGraphic.DrawString(DescriptionSplit(0), FontSmallReg, Brushes.Black, iLeft + 50, iTop)

            theGraphic.DrawString(Format(STot.Percentage, "0.000 %"), FontSmallReg, Brushes.Black, iLeft + 440, iTop, DetailFormat)
            theGraphic.DrawString(RJ(STot.TotalMatACV + STot.TotalLabACV), FontSmallReg, Brushes.Black, right_margin, iTop, DetailFormat)
            ' Extra definition lines move down 10 points each, under the description column.
            For iLine = 1 To UBound(DescriptionSplit)
                iTop += 10
                theGraphic.DrawString(DescriptionSplit(iLine), FontSmallReg, Brushes.Black, iLeft + 50, iTop)
            Next

            NewSummaryLine(document, theGraphic, ThePage, iLeft, iTop, "CODES SUMMARY", False)

            iTimesThrough += 1
            If iTimesThrough > iTotalLines Then Exit While

            ' MISC entries were stored under their definition, so they are removed by Definition;
            ' all others are removed by Key.
            If STot.Key = "MISC" Then
                Try

                    colCodeTotals.Remove(STot.Definition)
                Catch

                End Try
            Else
                Try

                    colCodeTotals.Remove(STot.Key)
                Catch

                End Try
            End If


        End While
        NewSummaryLine(document, theGraphic, ThePage, iLeft, iTop, "CODES SUMMARY", False)
        theGraphic.DrawString(RJ(TotalClaim), FontSmallReg, Brushes.Black, right_margin, iTop, DetailFormat)

        Footer(ThePage, theGraphic)
        ThePage.Close()

    End Sub

    Private Sub CodeSummaryHeadings(ByRef page As PdfPage, ByRef gfx As XGraphics, ByRef x As Integer, ByRef y As Integer)
        Dim frmt As New XStringFormat()
        frmt.Alignment = XStringAlignment.Far
        frmt.LineAlignment = XLineAlignment.BaseLine
        gfx.DrawString("Code", FontSmallBoldItalic, Brushes.Black, x, y)
        gfx.DrawString("% of Claim", FontSmallBoldItalic, Brushes.Black, x + 390, y)
        gfx.DrawString("Total", FontSmallBoldItalic, Brushes.Black, right_margin, y, frmt)
    End Sub

    ''' <summary>
    ''' Appends a page listing each room with the page number PrintRoom stored for it.
    ''' </summary>
    Private Sub TOC(ByRef document As PdfDocument)
        Dim ThePage As PdfPage
        Dim theGraphic As XGraphics
        Dim iLeft As Integer = 0
        Dim iTop As Integer = 0
        Dim iLineTop As Integer = 50

        Dim DetailFormat As New XStringFormat()
        DetailFormat.Alignment = XStringAlignment.Far
        DetailFormat.LineAlignment = XLineAlignment.BaseLine

        ThePage = NewPage(document)

        theGraphic = XGraphics.FromPdfPage(ThePage)

        Header(ThePage, theGraphic, "TABLE OF CONTENTS", iLeft, iTop)

        TOCHeadings(ThePage, theGraphic, iLeft, iTop)
        NewSummaryLine(document, theGraphic, ThePage, iLeft, iTop, "TABLE OF CONTENTS", False)

        ' The last room's display name is found so that the final NewSummaryLine does not open an
        ' empty continuation page.
        Dim LastRoom As String = ""
        For Each B As clsBuilding In myProject.Buildings
            For Each R As clsRoom In B.Rooms
                LastRoom = R.Name
                If myProject.Buildings.Count > 1 Then
                    LastRoom = B.Name & " - " & R.Name
                End If
            Next
        Next

        For Each B As clsBuilding In myProject.Buildings
            For Each R As clsRoom In B.Rooms
                Dim RoomName As String = R.Name
                If myProject.Buildings.Count > 1 Then
                    RoomName = B.Name & " - " & R.Name
                End If
                theGraphic.DrawString(RoomName, FontReg, Brushes.Black, iLeft, iTop)
                theGraphic.DrawString(R.ReportPageNumber, FontReg, Brushes.Black, right_margin, iTop, DetailFormat)

                ' Any room whose display name equals the last one also passes True and skips the
                ' page-break check.
                NewSummaryLine(document, theGraphic, ThePage, iLeft, iTop, "TABLE OF CONTENTS", IIf(RoomName = LastRoom, True, False))

            Next

        Next

        Footer(ThePage, theGraphic)

        ThePage.Close()

    End Sub

    Private Sub TOCHeadings(ByRef page As PdfPage, ByRef gfx As XGraphics, ByRef x As Integer, ByRef y As Integer)
        Dim frmt As New XStringFormat()
        frmt.Alignment = XStringAlignment.Far
        frmt.LineAlignment = XLineAlignment.BaseLine
        gfx.DrawString("Room", FontBold, Brushes.Black, x, y)
        gfx.DrawString("Page", FontBold, Brushes.Black, right_margin, y, frmt)
    End Sub

    ''' <summary>
    ''' Reads Images.txt in the project's "E_" folder, one "path|title|description" per line. Lines
    ''' without exactly three fields, or whose file is missing, are skipped, and the selected index
    ''' of the combo box is used as the number of pictures per page.
    ''' </summary>
    Private Sub Pictures(ByRef document As PdfDocument)

        Dim ThePage As PdfPage
        Dim theGraphic As XGraphics
        Dim iLeft As Integer = 0
        Dim iTop As Integer = 0
        Dim iLineTop As Integer = 50
        Dim iPage As Integer = 1

        ThePage = NewPage(document)
        theGraphic = XGraphics.FromPdfPage(ThePage)
        If Not PicturesOnly Then
            Dim PictureTitle As PdfOutline = document.Outlines.Add("Pictures", ThePage, True, PdfOutlineStyle.Regular, XColors.Black)
        End If

        Header(ThePage, theGraphic, "PICTURES", iLeft, iTop)

        ' Starting at 4 makes the first listed picture set up the slot sizes, as long as at most 4
        ' per page are selected.
        Dim iPictureCount As Integer = 4

        Dim iPictureWidth As Integer = 0
        Dim iPictureHeight As Integer = 0

        Dim iPictureDiff As Integer = 0

        Try

            Dim s As String = File.ReadAllText(myPath & "\E_" & myProject.ProjectName & "\Images.txt")
            Dim splits() As String = Split(s, vbCrLf)
            Dim count As Integer
            For count = 0 To UBound(splits)
                Dim rectImage As XRect
                Dim image() As String
                Dim theImage As New clsImage
                image = Split(splits(count), "|")
                If UBound(image) = 2 Then
                    If File.Exists(image(0)) Then
                        theImage.Path = image(0)
                        theImage.Title = image(1)
                        theImage.Description = image(2)
                        If iPictureCount >= cboPicturesPerPage.SelectedIndex Then
                            ' The first page was already opened with its header above; later pages
                            ' are opened here.
                            If iPage > 1 Then
                                Footer(ThePage, theGraphic)
                                ThePage.Close()
                                ThePage = NewPage(document)
                                theGraphic = XGraphics.FromPdfPage(ThePage)
                                Header(ThePage, theGraphic, "PICTURES", iLeft, iTop)
                            End If
                            iPage += 1
                            iPictureCount = 0

                            ' Slot height is the space left below the header divided by pictures
                            ' per page. Example: 792 - (110 - 50) - 100 = 632, so 2 per page gives
                            ' 316 each, and picture n is placed at iTop - 25 + 316n.
                            iPictureDiff = CInt(ThePage.Height.Value - (iTop - 50) - 100)
                            iPictureDiff = CInt(iPictureDiff / cboPicturesPerPage.SelectedIndex)

                            ' Slots are 612 - 30 = 582 points wide, starting at x = 30.
                            iPictureWidth = CInt(ThePage.Width.Value - 30)
                            iPictureHeight = CInt(ThePage.Height.Value - (iTop - 50) - 100)
                            iPictureHeight = CInt(iPictureHeight / cboPicturesPerPage.SelectedIndex)
                        End If

                        rectImage = New XRect(30, iTop - 25 + (iPictureDiff * iPictureCount), iPictureWidth, iPictureHeight)
                        DrawPicture(theGraphic, rectImage, theImage.Path, theImage.Title, theImage.Description)
                        iPictureCount += 1
                        rectImage = Nothing
                        Try
                            ' Removes a ".BW" file next to the image if one exists; errors are
                            ' ignored.
                            File.Delete(theImage.Path & ".BW")
                        Catch

                        End Try
                    End If

                End If
            Next

        Catch ex As Exception

        End Try


        ' Any error reading the list ends picture drawing quietly, and the current page is still
        ' finished with a footer.
        Footer(ThePage, theGraphic)
        ThePage.Close()

    End Sub

    ''' <summary>
    ''' Returns UBound of the CRLF split. Three lines with a trailing CRLF give 3, without one give
    ''' 2, and a single line gives 0; a missing file also gives 0. Callers only test for a value
    ''' above 0.
    ''' </summary>
    Private Function PictureCount() As Integer


        PictureCount = 0
        Try

            Dim s As String = File.ReadAllText(myPath & "\E_" & myProject.ProjectName & "\Images.txt")
            Dim splits() As String = Split(s, vbCrLf)
            PictureCount = UBound(splits)
        Catch ex As Exception

        End Try
    End Function
    ''' <summary>
    ''' Fits the image into its slot, leaving 30 points of width and 40 of height for the caption.
    ''' It scales to the width first, then to the height if the picture is too tall.
    ''' </summary>
    Private Sub DrawPicture(ByVal gfx As XGraphics, ByVal rect As XRect, ByVal sPath As String, ByVal sName As String, ByVal sDescription As String)
        Dim iPictureWidth As Integer
        Dim iPictureHeight As Integer
        Dim sSplitDescription() As String


        Dim image As XImage = XImageFromFile(sPath)
        Dim iPictureScaledHeight As Integer
        iPictureHeight = 0
        iPictureWidth = 0

        ' Shrink it down to width
        iPictureWidth = rect.Width - 30
        iPictureHeight = rect.Height - 40

        ' Example: a 582 x 316 slot gives a 552 x 276 box. A 4000 x 3000 image scales to a height
        ' of 414, which exceeds 276, so it becomes 368 x 276.
        iPictureScaledHeight = CInt((image.PixelHeight * iPictureWidth) / image.PixelWidth)
        If iPictureScaledHeight > iPictureHeight Then
            iPictureWidth = CInt((image.PixelWidth * iPictureHeight) / image.PixelHeight)
            iPictureScaledHeight = iPictureHeight
        End If

        gfx.DrawImage(image, rect.X, rect.Y, iPictureWidth, iPictureScaledHeight)
        image.Dispose()
        image = Nothing
        ' rect is a ByVal structure, so moving it into the bottom 40 points for the caption
        ' changes only this local copy.
        rect.Y = rect.Y + rect.Height - 40
        rect.Height = 40
        gfx.DrawString(sName, FontSmallBold, XBrushes.Black, rect, XStringFormats.TopLeft)
        rect.Y = rect.Y + 12
        ' Description lines are wrapped at 130 characters and drawn 12 points apart below the bold
        ' title.
        sSplitDescription = Split(Me.SplitDescription(sDescription, 130), "|")
        Dim line As Integer = 0
        For line = 0 To UBound(sSplitDescription)
            gfx.DrawString(sSplitDescription(line), FontSmallReg, XBrushes.Black, rect, XStringFormats.TopLeft)
            rect.Y = rect.Y + 12
        Next
    End Sub

    ''' <summary>
    ''' Lists each distinct section, code and definition used by the project in three columns, read
    ''' from the Tasks table through OleDb. Pages break at the page height minus 75. Open or query
    ''' errors return early.
    ''' </summary>
    Private Sub CodesList(ByRef document As PdfDocument)
        Dim ThePage As PdfPage
        Dim theGraphic As XGraphics
        Dim iLeft As Integer = 0
        Dim iTop As Integer = 0
        Dim iLineTop As Integer = 50
        ' Will do every section and every code in the project
        ThePage = NewPage(document)
        theGraphic = XGraphics.FromPdfPage(ThePage)
        Header(ThePage, theGraphic, "CODES SUMMARY", iLeft, iTop)
        Dim query As String = ""
        Using conn As New System.Data.OleDb.OleDbConnection(ConnectionString)
            Try
                conn.Open()
            Catch ex As Exception
                Exit Sub
            End Try
            Try

                ' OleDb matches "?" placeholders by position, so the parameter name added below is
                ' ignored and only its order matters.
                query = "SELECT [Section], Code, Definition FROM Tasks WHERE ProjectName=? GROUP BY [Section], Code, Definition ORDER BY [Section], Code, Definition"
                Dim command As New OleDb.OleDbCommand(query, conn)
                command.Parameters.AddWithValue("@ProjectName", myProject.ProjectName)
                Dim sdr As OleDb.OleDbDataReader = command.ExecuteReader(CommandBehavior.Default)

                While sdr.Read()
                    theGraphic.DrawString(sdr(0), FontReg, Brushes.Black, iLeft, iTop)
                    theGraphic.DrawString(sdr(1), FontReg, Brushes.Black, iLeft + 100, iTop)
                    theGraphic.DrawString(sdr(2), FontReg, Brushes.Black, iLeft + 200, iTop)

                    iTop += 15
                    If iTop > ThePage.Height.Value - 75 Then
                        Footer(ThePage, theGraphic)
                        ThePage.Close()
                        ThePage = NewPage(document)
                        theGraphic = XGraphics.FromPdfPage(ThePage)
                        iLeft = left_margin
                        ' Continuation pages get no Header; the cursor is set directly and a plain
                        ' continued title is drawn.
                        iTop = 25
                        theGraphic.DrawString("Codes Summary (continued)", FontLargeBold, Brushes.Black, iLeft, iTop)
                        iTop += 15

                    End If
                End While
                sdr.Close()
                sdr = Nothing

            Catch ex As Exception
                Exit Sub
            End Try


        End Using


        Footer(ThePage, theGraphic)
        ThePage.Close()
    End Sub

    Private Sub frmPrint_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The stored preference becomes the selected index, and that index is used directly as the
        ' number of pictures per page.
        cboPicturesPerPage.SelectedIndex = myPreferences.ReportsPicturesPerPage


    End Sub

    Private Sub frmPrint_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        chkIncludeCosts.Checked = myPreferences.ReportsShowCosts
        ' The pictures group is shown only when PictureCount is above 0, so a list with a single
        ' line and no trailing CRLF keeps it hidden.
        grpPictures.Visible = IIf(PictureCount() > 0, True, False)

    End Sub

    ''' <summary>
    ''' Offers once to save unsaved rooms, builds the full report with the zero-quantity warning,
    ''' then opens the PDF or reports where it was saved. The form closes afterwards in every case.
    ''' </summary>
    Private Sub btnPDF_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPDF.Click
        Dim sPDFSaved As String
        Dim bAsked As Boolean = False

        For Each B As clsBuilding In myProject.Buildings
            For Each R As clsRoom In B.Rooms
                If R.IsDirty Then
                    bAsked = True
                    If MsgBox("Do you want to save your changes before printing ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Save first?") = MsgBoxResult.Yes Then
                        SaveAllData()
                        ' Both answers leave the room loop, and bAsked then leaves the building
                        ' loop, so the question is asked at most once.
                        Exit For
                    Else
                        Exit For
                    End If
                End If
            Next
            If bAsked Then Exit For
        Next
        Me.PicturesOnly = False
        sPDFSaved = MakePDFReport(True)

        If sPDFSaved.Length = 0 Then
            ' Nothing was saved
        ElseIf Me.chkOpenPDF.Checked Then
            Try
                ' Starting a process with a file path opens it in the application associated with
                ' PDF files; any failure is ignored.
                System.Diagnostics.Process.Start(sPDFSaved)
            Catch ex As Exception

            End Try

        Else
            MsgBox("Your PDF has been saved at" & vbCrLf & vbCrLf & sPDFSaved & vbCrLf & vbCrLf & "To change the default save location, visit Configure > Global Preferences > Reports", MsgBoxStyle.Information, "PDF Save Complete")

        End If

        Me.Close()

    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
End Class
