' Shared application state and helper routines used across the program. Module-level fields hold
' the global collections, the current project, building and room objects, database connection
' strings and data paths, and other code reads and replaces them. The helpers convert
' feet-and-inches text and evaluate quantity formulas against room quantifiers and task
' quantities. They also send estimates by SMTP or a mailto link, manage folders and zip archives,
' and compare a remote video listing with the local Videos folder. CalculateQty relies on
' ToDecimal and RoomDimension, and SendEmail reads the flag that SendWebMail sets, so SendWebMail
' must run first. Many helpers catch their own exceptions and return a default value instead of
' raising.
Imports System.Net
Imports System.Net.Mail
Imports System.Runtime.InteropServices
Imports System.Drawing.Printing
Imports System.IO
Imports ICSharpCode.SharpZipLib.Zip
Imports ICSharpCode.SharpZipLib.Core

Module modMain

#Region "Global Variables"
    ''' <summary>
    ''' The data root is the drive of the application folder plus brinoRel: an application in
    ''' D:\Apps\Est gives D:\brinoRel. UpdatesPath and both connection strings below are built from
    ''' it when the module loads.
    ''' </summary>
    Public myPath As String = Left(My.Application.Info.DirectoryPath, 2) & "\brinoRel"
    Public VideoFTPAddress As String = My.Settings.VideoFTPAddress
    Public mySettings As New clsSettings
    Public fMain As frmMain
    Public fPalette As frmPriceListPalette
    Public bRestoreExit As Boolean = False
    Public myLog As New clsLog
    Public myPreferences As New clsPreferences
    Public WebKey As String = "YOUR_WEB_KEY"
    Public colCompanyInfo As New Collection
    Public myCompanyInfo As clsCompanyInfo
    Public myBillTo As clsBillTo
    Public colStatements As New Collection
    Public colProjects As New Collection
    Public colCloudProjects As New Collection
    Public myProject As clsProject
    ''' <summary>
    ''' Fixed array of ten project slots, indexes 0 to 9.
    ''' </summary>
    Public Project(9) As clsProject
    Public myBuilding As clsBuilding
    Public myRoom As clsRoom
    Public myOffset As clsRoom
    Public NewProject As Boolean
    Public LastAutoBackup As Date
    Public colCopyTasks As New Collection
    Public colSections As New Collection
    Public colSectionFilters As New Collection
    Public colActions As New Collection
    Public colUnits As New Collection
    Public colVideos As New Collection
    Public colBillTo As New Collection
    Public colQuantifiers As New Collection
    Public colMacros As New Collection
    Public colMacroGroups As New Collection
    Public myTask As clsTask
    Public colRoomsWithNoMeasurements As New Collection
    Public colTaskWidths As New Collection
    Public colPictureNoteMacros As New Collection
    Public colQCodes As New Collection
    Public AppException As Boolean = False
    Public TotalEstimate As Double = 0
    Public TotalEstimatePlus As Double = 0
    Public SoftwareUpdateWaiting As Boolean = False
    Public UpdatesPath As String = myPath & "\Updates\"
    Public colStats As New Collection
    Public colMacroQuickKeys As New Collection
    Public colStandardFixtures As New Collection
    Public DBName As String = "brinoRel.mdb"
    Public P_DBName As String = "P_Craftsman.mdb"
    ''' <summary>
    ''' Jet OLEDB connection to the main database file in the data root; P_ConnectionString below
    ''' points at the second database file in the same folder.
    ''' </summary>
    Public ConnectionString As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & myPath & "\" & DBName & ";Persist Security Info=False"
    Public P_ConnectionString As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & myPath & "\" & P_DBName & ";Persist Security Info=False"
    Public fpw As frmPleaseWait
    Public colAddRoomsList As New Collection
    ''' <summary>
    ''' Win32 calls used only by ScreenFontSize to read the pixel density of the desktop device
    ''' context.
    ''' </summary>
    Private Declare Function GetDesktopWindow Lib "user32" () As Integer
    Private Declare Function GetDC Lib "user32" (ByVal hwnd As Integer) As Integer
    Private Declare Function GetDeviceCaps Lib "gdi32" (ByVal hdc As IntPtr, ByVal nIndex As Integer) As Integer
    Private Declare Function ReleaseDC Lib "user32" (ByVal hwnd As Integer, ByVal hdc As IntPtr) As Integer
    Private Const LOGPIXELSY As Int32 = 90 '  Logical pixels/inch in Y
    Private Const LOGPIXELSX As Int32 = 88 '  Logical pixels/inch in X
#End Region
    ''' <summary>
    ''' Returns the primary screen's full bounds as text in the form width X height, for example
    ''' 1920 X 1080.
    ''' </summary>
    Public Function ScreenResolution() As String
        Dim X As Integer = System.Windows.Forms.Screen.PrimaryScreen.Bounds.Width
        Dim Y As Integer = System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height
        Return CStr(X) & " X " & CStr(Y)
    End Function
    ''' <summary>
    ''' Result of the last SendWebMail call. SendWebMail reports success only through this field,
    ''' and SendEmail reads it right after calling that sub.
    ''' </summary>
    Private WebMailSent As Boolean = False
    ''' <summary>
    ''' Picks the delivery route from preferences. A configured SMTP host means a direct send;
    ''' otherwise the default mail handler is opened with a mailto link. Returns False when either
    ''' route fails.
    ''' </summary>
    Public Function SendEmail(ToAddress As String, CC1 As String, CC2 As String, PDFFile As String) As Boolean
        If myPreferences.EmailSMTPHost.Length > 0 Then
            SendWebMail(ToAddress, CC1, CC2, PDFFile)
            Return WebMailSent
        Else
            Try
                ' The mailto link carries only the recipient and copy fields, so PDFFile is not
                ' attached on this route. CC2 is appended after a comma only when it is not empty,
                ' giving To?cc=CC1,CC2 or To?cc=CC1.
                Dim str As String = "mailto:" & ToAddress & "?" & "cc=" & CC1 & IIf(CC2.Length > 0, "," & CC2, "")
                Process.Start(str)
                Return True
            Catch
                ' After the message box the function falls through and returns the default False.
                MsgBox("dalraTec is unable to automatically launch your email client software" & vbCrLf & "For Technical Support please send an email to support@estimating-help.example", MsgBoxStyle.Exclamation, "Tech Support Email")
            End Try
        End If
    End Function
    ''' <summary>
    ''' Sends the estimate over SMTP using settings from preferences, which server-supplied details
    ''' may replace. Success is recorded in WebMailSent instead of being returned, and any failure
    ''' is shown in a message box and leaves the flag False.
    ''' </summary>
    Public Sub SendWebMail(ToAddress As String, CC1 As String, CC2 As String, PDFFile As String)
        Dim mySMTPHost As String = myPreferences.EmailSMTPHost
        Dim mySMTPPort As Integer = myPreferences.EmailSMTPPort
        Dim mySSL As Boolean = myPreferences.EmailSSL
        Dim mySMTPUserID As String = myPreferences.EmailSMTPUserID
        Dim mySMTPPassword As String = myPreferences.EmailSMTPPassword
        ' Reset first so that an early exit or an exception cannot leave a True from an earlier
        ' send.
        WebMailSent = False
        If myPreferences.EmailUseiScopeAccount Then
            ' EmailDetails must return five pipe-separated fields in the order host, port, SSL
            ' flag, user ID and password. An empty result means no server connection and stops
            ' before any mail is built.
            Dim sDetails As String = EmailDetails()
            If sDetails.Length = 0 Then
                MsgBox("dalraTec cannot access the server right now. Emails are unavailable.", MsgBoxStyle.Information, "No Server Connection")
                Exit Sub
            End If
            Dim sa As String() = Split(sDetails, "|")
            mySMTPHost = sa(0)
            ' Port and SSL values are converted implicitly from their text, for example 587 and
            ' True.
            mySMTPPort = sa(1)
            mySSL = sa(2)
            mySMTPUserID = sa(3)
            mySMTPPassword = sa(4)
        End If
        Try
            Using mail As New MailMessage()
            Dim netCredential As New NetworkCredential(mySMTPUserID, mySMTPPassword)

            ' Set the addresses
            mail.[To].Add(ToAddress)
            mail.Subject = "dalraTec Estimate"
            ' The SMTP user ID doubles as the sender address, so it must be a valid address or the
            ' MailAddress constructor throws and the catch reports it.
            mail.From = New MailAddress(mySMTPUserID)

            ' Set the content
            mail.IsBodyHtml = True
            mail.Body = "Please find attached an dalraTec estimate"
            ' An empty PDFFile sends the message with no attachment.
            If PDFFile.Length > 0 Then
                Dim attach As New Attachment(PDFFile)
                mail.Attachments.Add(attach)
            End If
            ' Copy addresses are added only when they contain an @, so empty CC fields are skipped
            ' without error.
            If CC1.Contains("@") Then mail.CC.Add(CC1)
            If CC2.Contains("@") Then mail.CC.Add(CC2)

            ' Send the message
            Using smtp As New SmtpClient(mySMTPHost)
            smtp.UseDefaultCredentials = False
            smtp.EnableSsl = mySSL
            smtp.Credentials = netCredential
            smtp.Port = mySMTPPort
            smtp.Send(mail)
            ' Set only after Send returns without an exception.
            WebMailSent = True
            End Using
            End Using

        Catch ex As Exception
            MsgBox("Failed to send web mail. " & ex.Message, MsgBoxStyle.Critical, "Mail Error")
        End Try
    End Sub
    ''' <summary>
    ''' Evaluates a quantity formula for a room. Feet-and-inches numbers become decimal feet, a bare
    ''' building code becomes the building total, and quantifier codes become the room's
    ''' measurements before the expression is computed. Any evaluation failure returns 0.
    ''' </summary>
    Public Function CalculateQty(InputString As String, Room As clsRoom, Dialog As Boolean) As Single
        'InputString contains 
        'QCODE[WA] = Wall Area
        'QCODE[PCA] = Perimeter Cavity Area
        'QCODE[PFA] = Perimeter Floor Area
        'QCODE[CA] = ceiling Area
        'QCODE[FA] = Floor Area
        'QCODE[WCA] = Wall Ceiling Area
        If InputString.Contains("%") Then
            ' With Dialog off, a % sign is not rejected here and the expression is passed on to
            ' Compute.
            If Dialog Then
                MsgBox("The calculator does not support the % sign", MsgBoxStyle.Exclamation, "% not available")
                Return 0
            End If
        End If
        Dim dTable As DataTable
        Dim dValue As Single = 0
        Dim x As Integer = -1
        ' Each pass rewrites the first comma-bearing number as decimal feet, until no comma
        ' remains. For 10,6*2 the digits 10 before the comma and 6 after it form 10,6; ToDecimal
        ' gives 10.5, and the text becomes 10.50*2.
        Do
            x = InStr(InputString, ",")
            If x = 0 Then Exit Do
            Dim sNumber As String = ""
            Dim sFormatted As String = ""
            Dim i As Integer = 0
            If x > 1 Then
                For i = x - 1 To 1 Step -1
                    If IsNumeric(Mid(InputString, i, 1)) Then
                        sNumber = Mid(InputString, i, 1) & sNumber
                    Else
                        Exit For
                    End If
                Next
            End If
            ' The comma stays inside sNumber, and the formatted value has none, so each
            ' replacement removes exactly one comma and the loop ends.
            sNumber = sNumber & ","
            If x < Len(InputString) Then
                For i = x + 1 To Len(InputString)
                    If IsNumeric(Mid(InputString, i, 1)) Then
                        sNumber = sNumber & Mid(InputString, i, 1)
                    Else
                        Exit For
                    End If
                Next
            End If
            If sNumber.Length > 0 Then
                sFormatted = Format(ToDecimal(sNumber), "0.00")
                InputString = Replace(InputString, sNumber, sFormatted, 1, 1)
            Else
                InputString = Replace(InputString, ",", "", 1, 1)
            End If
        Loop
        ' Codes are keyed by 10 minus their length, so the sorted list puts longer codes first: a
        ' three-letter code gets 7| and a two-letter code gets 8|. Replacing the longest codes
        ' first keeps a short code from matching inside a longer one.
        Dim dictQuant As New SortedList
        For Each element As String In colQuantifiers
            Dim sa() As String = Split(element, "|")
            dictQuant.Add(CStr(10 - sa(0).Length) & "|" & sa(0), sa(0))
        Next
        ' An expression that is exactly one of these building codes takes the building-wide total
        ' from myBuilding instead of a room value; anything else goes through quantifier
        ' replacement.
        Select Case InputString
            Case "WA"
                InputString = CStr(myBuilding.WA)
            Case "PCA"
                InputString = CStr(myBuilding.PCA)
            Case "PFA"
                InputString = CStr(myBuilding.PFA)
            Case "CA"
                InputString = CStr(myBuilding.CA)
            Case "FA"
                InputString = CStr(myBuilding.FA)
            Case "WCA"
                InputString = CStr(myBuilding.WCA)
            Case Else
                For Each entry As DictionaryEntry In dictQuant
                    If UCase(InputString).Contains(UCase(entry.Value)) Then
                        ' The expression is upper-cased, and each code found is replaced by the
                        ' room's value from RoomDimension, which is -1 when the lookup fails.
                        InputString = Replace(UCase(InputString), entry.Value, CStr(RoomDimension(Room, entry.Value)))
                    End If
                Next
        End Select
        dTable = New DataTable
        Try
            ' DataTable.Compute evaluates the arithmetic expression. An invalid expression, or a
            ' result that cannot convert to Single, is swallowed and 0 is returned.
            dValue = dTable.Compute(InputString, Nothing)
        Catch ex As Exception
        End Try
        Return dValue
    End Function
    ''' <summary>
    ''' Looks up the quantifier entry by key in colQuantifiers, takes its first pipe field and asks
    ''' the room for that quantifier. Returns -1 if the key is missing or the room call fails.
    ''' </summary>
    Public Function RoomDimension(ByVal Room As clsRoom, ByVal Code As String) As Single
        Dim retValue As Single = -1
        Try
            Dim sa() As String = Split(colQuantifiers(Code), "|")
            retValue = Room.Quantifier(sa(0))
        Catch
        End Try
        Return retValue
    End Function
    ''' <summary>
    ''' Replaces a single token of the form [R,low,high] with a number from low to high inclusive
    ''' and remembers it in the task, so later calls with the same token give the same number. For
    ''' [R,5,10]*2 the result could be 7*2, and Task.RandomNumberCalc becomes [R,5,10]|7. The input
    ''' comes back unchanged when there is not exactly one [R, when the token is malformed, or when
    ''' any conversion fails.
    ''' </summary>
    Public Function ReplaceRandomNumber(InputString As String, Task As clsTask) As String
        ReplaceRandomNumber = InputString
        If InstanceCount(InputString, "[R") <> 1 Then Exit Function
        Try
            If InputString.Contains("[") And InputString.Contains("]") Then
                Dim iStart As Integer = InStr(InputString, "[")
                Dim iEnd As Integer = InStr(InputString, "]")
                ' Only the first [ and the first ] are used; a ] that comes before the [ ends the
                ' function.
                If iStart >= iEnd Then Exit Function
                Dim sText As String = Mid(InputString, iStart, iEnd - iStart + 1)
                Dim strArray() As String = Split(sText, ",")
                ' Exactly three comma parts are required. The opening bracket is stripped from the
                ' first part and the closing bracket from the last.
                If UBound(strArray) <> 2 Then Exit Function
                strArray(0) = Mid(strArray(0), 2)
                strArray(2) = Mid(strArray(2), 1, strArray(2).Length - 1)
                If UCase(strArray(0)) <> "R" Then Exit Function
                Dim iLow As Integer = strArray(1)
                Dim iHigh As Integer = strArray(2)
                Dim iRandom As Integer
                Dim sTestArray() As String
                iRandom = GetRandomNumber(iLow, iHigh)
                sTestArray = Split(Task.RandomNumberCalc, "|")
                ' When the stored calculation has the same token text, its stored number is used
                ' instead of the new draw; a different token overwrites the stored pair.
                If sTestArray(0) = sText Then
                    'Use Old Number
                    ReplaceRandomNumber = Replace(InputString, sText, sTestArray(1))
                    Exit Function
                End If
                Task.RandomNumberCalc = sText & "|" & iRandom
                ReplaceRandomNumber = Replace(InputString, sText, iRandom)
            End If
        Catch
        End Try
    End Function
    ''' <summary>
    ''' Seeded once from the current tick count, reduced below Integer.MaxValue so the seed fits an
    ''' Integer.
    ''' </summary>
    Private objRandom As New System.Random(CInt(CSng(System.DateTime.Now.Ticks Mod Integer.MaxValue)))
    Public Function GetRandomNumber(Optional ByVal Low As Integer = 1,
                 Optional ByVal High As Integer = 100) As Integer
        ' Random.Next excludes its upper bound, so High + 1 lets High itself be returned: Low 1
        ' and High 100 yield 1 to 100.
        Return objRandom.Next(Low, High + 1)
    End Function
    ''' <summary>
    ''' Counts occurrences by splitting on the search text: a string with two matches splits into
    ''' three parts, so UBound is 2. An empty search text returns 0.
    ''' </summary>
    Public Function InstanceCount(StringToSearch As String, StringToFind As String) As Long
        If Len(StringToFind) <> 0 Then
            InstanceCount = UBound(Split(StringToSearch, StringToFind))
        End If
    End Function
    ''' <summary>
    ''' Returns the desktop's horizontal logical pixels per inch, read from its device context,
    ''' which is released before returning.
    ''' </summary>
    Public Function ScreenFontSize() As Long
        Dim hdc As Integer
        Dim hwnd As Integer
        Dim lngLogicalX As Int64
        hwnd = GetDesktopWindow()
        hdc = GetDC(hwnd)
        lngLogicalX = GetDeviceCaps(hdc, LOGPIXELSX)
        ReleaseDC(hwnd, hdc)
        Return lngLogicalX
    End Function
    ''' <summary>
    ''' Returns False if the text contains any of the nine characters \ / ? : * " &lt; &gt; |, and
    ''' True otherwise.
    ''' </summary>
    Public Function ValidFileNameCharacters(ByVal Text As String) As Boolean
        If Text.Contains("\") Or Text.Contains("/") Or Text.Contains("?") Or
            Text.Contains(":") Or Text.Contains("*") Or Text.Contains("""") Or
            Text.Contains("<") Or Text.Contains(">") Or Text.Contains("|") Then
            Return False
        End If
        Return True
    End Function
    ''' <summary>
    ''' Removes every occurrence of the same nine characters that ValidFileNameCharacters rejects,
    ''' so its output passes that check.
    ''' </summary>
    Public Function StripInvalidFileNameChars(ByVal Text As String) As String
        If Text.Contains("\") Then Text = Replace(Text, "\", "")
        If Text.Contains("/") Then Text = Replace(Text, "/", "")
        If Text.Contains("?") Then Text = Replace(Text, "?", "")
        If Text.Contains(":") Then Text = Replace(Text, ":", "")
        If Text.Contains("*") Then Text = Replace(Text, "*", "")
        If Text.Contains("""") Then Text = Replace(Text, """", "")
        If Text.Contains(">") Then Text = Replace(Text, ">", "")
        If Text.Contains("<") Then Text = Replace(Text, "<", "")
        If Text.Contains("|") Then Text = Replace(Text, "|", "")
        Return Text
    End Function
    ''' <summary>
    ''' Returns False when the folder does not exist or the path cannot be examined.
    ''' </summary>
    Public Function FolderExists(FolderPath As String) As Boolean
        Try
            Dim dirInfo As System.IO.DirectoryInfo = New DirectoryInfo(FolderPath)
            Return dirInfo.Exists
        Catch ex As Exception
        End Try
    End Function
    ''' <summary>
    ''' Returns True only when it creates the folder. An existing folder or any error gives the
    ''' default False, so the result does not tell whether the folder exists afterwards.
    ''' </summary>
    Public Function CreateFolder(FolderPath As String) As Boolean
        Try
            Dim dirInfo As System.IO.DirectoryInfo = New DirectoryInfo(FolderPath)
            If Not dirInfo.Exists Then
                dirInfo.Create()
                Return True
            End If
        Catch ex As Exception
        End Try
    End Function
    ''' <summary>
    ''' Moves the folder to the new path and returns True; a missing source folder or a failed move
    ''' returns False.
    ''' </summary>
    Public Function RenameFolder(OldFolderPath As String, NewFolderPath As String) As Boolean
        Try
            Dim dirInfo As System.IO.DirectoryInfo = New DirectoryInfo(OldFolderPath)
            If dirInfo.Exists Then
                dirInfo.MoveTo(NewFolderPath)
                Return True
            End If
        Catch ex As Exception
        End Try
    End Function
    ''' <summary>
    ''' Empties and removes a folder. It deletes the files in each subfolder and in that subfolder's
    ''' own subfolders, then those folders, then the top-level files and the folder itself. Returns
    ''' True only after the final delete succeeds.
    ''' </summary>
    Public Function DeleteFolder(FolderPath As String) As Boolean
        Try
            Dim dirInfo As New DirectoryInfo(FolderPath)
            If dirInfo.Exists Then
                'Delete all the files in all subfolders
                For Each subfolder As System.IO.DirectoryInfo In dirInfo.GetDirectories
                    For Each subfile As System.IO.FileInfo In subfolder.GetFiles
                        subfile.Delete()
                    Next
                    For Each subdir As System.IO.DirectoryInfo In subfolder.GetDirectories
                        For Each file As System.IO.FileInfo In subdir.GetFiles
                            file.Delete()
                        Next
                        subdir.Delete()
                    Next
                    subfolder.Delete()
                Next
                'Delete all files in main folder
                For Each mainfile As System.IO.FileInfo In dirInfo.GetFiles
                    ' A top-level file that cannot be deleted is skipped here, but the folder
                    ' delete below then throws because the folder is not empty, and the function
                    ' returns False.
                    Try
                        mainfile.Delete()
                    Catch ex As Exception
                    End Try
                Next
                'Delete the folder itself
                dirInfo.Delete()
                Return True
            End If
        Catch ex As Exception
        End Try
    End Function
    ''' <summary>
    ''' Copies the top-level files and each direct subfolder's files into TargetFolder, creating the
    ''' folders it needs; only the first level of subfolders is copied. CopyTo does not overwrite,
    ''' so a file already present in the target raises and the function returns False.
    ''' </summary>
    Public Function CopyFolder(SourceFolder As String, TargetFolder As String) As Boolean
        Try
            Dim dirInfo As New DirectoryInfo(SourceFolder)
            If dirInfo.Exists Then
                Try
                    CreateFolder(TargetFolder)
                Catch ex As Exception
                End Try
                'Copy all the files in all subfolders
                For Each subfolder As System.IO.DirectoryInfo In dirInfo.GetDirectories
                    CreateFolder(TargetFolder & "\" & subfolder.Name)
                    For Each subfile As System.IO.FileInfo In subfolder.GetFiles
                        subfile.CopyTo(TargetFolder & "\" & subfolder.Name & "\" & subfile.Name)
                    Next
                Next
                'Copy all files in main folder
                For Each mainfile As System.IO.FileInfo In dirInfo.GetFiles
                    mainfile.CopyTo(TargetFolder & "\" & mainfile.Name)
                Next
                Return True
            End If
        Catch ex As Exception
        End Try
    End Function
    ''' <summary>
    ''' Converts feet,inches text to decimal feet rounded to two places: 12,6 gives 12.5 and 5,4
    ''' gives 5.33. Text without a comma is taken as feet only. Unconvertible text gives 0, or the
    ''' feet already parsed when only the inches fail.
    ''' </summary>
    Public Function ToDecimal(ByVal FeetAndInches As String) As Single
        Dim sngDecimal As Single = 0
        Dim intInches As Integer = 0
        Try
            Dim i As Integer = InStr(FeetAndInches, ",")
            If i > 0 Then
                sngDecimal = Mid(FeetAndInches, 1, i - 1)
                intInches = Mid(FeetAndInches, i + 1, Len(FeetAndInches) - i)
            Else
                sngDecimal = FeetAndInches
                intInches = "0"
            End If
            sngDecimal = sngDecimal + (intInches / 12)
        Catch
        End Try
        Return Math.Round(sngDecimal, 2)
    End Function
    ''' <summary>
    ''' Converts decimal feet back to feet,inches text. The inch value is rounded when it is stored
    ''' in an Integer, and 12 inches roll over into the next foot: 12.5 gives 12,6 and 5.99 gives
    ''' 6,0.
    ''' </summary>
    Public Function ToComma(ByVal sngDecimal As Single) As String
        Dim intFeet As Integer = 0
        Dim intInches As Integer = 0
        Dim sngFraction As Integer = 0
        intFeet = Int(sngDecimal)
        intInches = (sngDecimal - intFeet) * 12
        If intInches = 12 Then intFeet = intFeet + 1 : intInches = 0
        Return CStr(intFeet) & "," & CStr(intInches)
    End Function
    ''' <summary>
    ''' Same conversion as ToComma but with a foot mark and a space as the separator, so 12.5 gives
    ''' 12' 6.
    ''' </summary>
    Public Function ToImperial(ByVal sngDecimal As Single) As String
        Dim intFeet As Integer = 0
        Dim intInches As Integer = 0
        Dim sngFraction As Integer = 0
        intFeet = Int(sngDecimal)
        intInches = (sngDecimal - intFeet) * 12
        If intInches = 12 Then intFeet = intFeet + 1 : intInches = 0
        Return CStr(intFeet) & "' " & CStr(intInches)
    End Function
    ''' <summary>
    ''' Accepts only digits with at most one separator, either one period or one comma but not both:
    ''' 12,6 and 12.5 pass, while 1.2,3 and 1,2,3 fail. An empty string passes and Nothing fails.
    ''' </summary>
    Public Function ValidChars(Input As String) As Boolean
        Dim i As Integer = 0
        Dim iPeriod As Integer = 0
        Dim iComma As Integer = 0
        If Input Is Nothing Then Return False
        If Len(Input) = 0 Then Return True
        For i = 1 To Len(Input)
            Select Case Mid(Input, i, 1)
                Case "0"
                Case "1"
                Case "2"
                Case "3"
                Case "4"
                Case "5"
                Case "6"
                Case "7"
                Case "8"
                Case "9"
                Case "."
                    iPeriod = iPeriod + 1
                Case ","
                    iComma = iComma + 1
                Case Else
                    Return False
            End Select
        Next
        If iPeriod > 0 And iComma > 0 Then Return False
        If iPeriod > 1 Then Return False
        If iComma > 1 Then Return False
        Return True
    End Function
    ''' <summary>
    ''' Returns the clipboard text, or an empty string when the clipboard holds no text or cannot be
    ''' read.
    ''' </summary>
    Public Function GetClipboardText() As String
        Dim sText As String = ""
        Try
            Dim obj As IDataObject = Clipboard.GetDataObject()
            With obj
                If .GetDataPresent(DataFormats.Text) Then
                    sText = .GetData(DataFormats.Text)
                Else
                    sText = ""
                End If
            End With
        Catch
        End Try
        Return sText
    End Function
    ''' <summary>
    ''' Completes the typed text with the first list item that starts with it and selects the added
    ''' part, so the next keystroke replaces the suggestion. Typing Pa with an item Paint shows
    ''' Paint with int selected from position 2. Navigation and deletion keys return early so the
    ''' text can be edited without being refilled.
    ''' </summary>
    Public Sub AutoCompleteCombo_KeyUp(cbo As System.Windows.Forms.ComboBox, ByVal e As System.Windows.Forms.KeyEventArgs)
        Select Case e.KeyCode
            Case Keys.Back, Keys.Left, Keys.Right, Keys.Up, Keys.Delete, Keys.Down
                Return
            Case Else
                Dim str1 As String = cbo.Text
                Dim index As Integer = cbo.FindString(str1)
                If (index >= 0) Then

                    Dim obj1 As Object = cbo.Items.Item(index)
                    Dim text1 As String = cbo.GetItemText(obj1)
                    ' FindString ignores case, so only the remainder comes from the item and the
                    ' typed part keeps its own casing.
                    Dim str2 As String = text1.Substring(str1.Length)
                    cbo.Text = (str1 + str2)
                    cbo.SelectionStart = str1.Length
                    cbo.SelectionLength = str2.Length
                End If
        End Select
    End Sub
    ''' <summary>
    ''' On leaving, selects the item that exactly matches the text, or sets SelectedIndex to -1 when
    ''' none does.
    ''' </summary>
    Public Sub AutoCompleteCombo_Leave(ByVal cbo As System.Windows.Forms.ComboBox)
        Dim index As Integer = cbo.FindStringExact(cbo.Text)
        cbo.SelectedIndex = index
    End Sub
    ''' <summary>
    ''' Resolves the first bracketed code in CalcString through colQCodes to a scope code, then to
    ''' the quantity of the room task with that code. On a task match, CalcString gets the quantity
    ''' substituted and NewQuantifier gets the original text; with no matching task, both become
    ''' IfNotFoundQty, and True is returned in either case. With no bracketed code, or an unknown
    ''' one, the result is False; an unknown code also copies CalcString into NewQuantifier
    ''' unchanged.
    ''' </summary>
    Public Function ReplaceQCode(Room As clsRoom, ByRef CalcString As String, ByRef IfNotFoundQty As Single, ByRef NewQuantifier As String) As Boolean
        ReplaceQCode = False
        If CalcString.Contains("[") And CalcString.Contains("]") Then
            Dim sOriginal As String = CalcString
            Dim iStart As Integer = InStr(CalcString, "[")
            Dim iEnd As Integer = InStr(CalcString, "]")
            If iStart >= iEnd Then Exit Function
            Dim sQCode As String = Mid(CalcString, iStart, iEnd - iStart + 1)
            Dim sScopeCode As String = ""
            ' The code is matched with its brackets included and without regard to case, and the
            ' first match wins.
            For Each qc As clsQCode In colQCodes
                If UCase(qc.QCode) = UCase(sQCode) Then
                    sScopeCode = qc.iScopeCode
                    Exit For
                End If
            Next
            If sScopeCode.Length = 0 Then
                NewQuantifier = CalcString
                Exit Function
            End If
            Try
                'Find the QCODE in the Tasks collection
                For Each tsk As clsTask In Room.colTasks
                    If UCase(tsk.Code) = UCase(sScopeCode) Then
                        CalcString = Replace(CalcString, sQCode, tsk.Qty)
                        NewQuantifier = sOriginal
                        Return True
                    End If
                Next
            Catch
            End Try
            ' Reached when no task has the scope code or the task loop throws. The whole
            ' expression, not just the bracketed code, is replaced by the fallback quantity.
            CalcString = CStr(IfNotFoundQty)
            NewQuantifier = CStr(IfNotFoundQty)
            Return True
        End If
    End Function
    ''' <summary>
    ''' Reverse lookup from a unit description to its code in colUnits. The first exact,
    ''' case-sensitive match wins, and an unknown description returns an empty string.
    ''' </summary>
    Public Function MeasureFromDescription(Description As String) As String
        Dim sAction As String = ""
        For Each u As clsUOM In colUnits
            If u.Description = Description Then
                sAction = u.Code
                Exit For
            End If
        Next
        Return sAction
    End Function
    ''' <summary>
    ''' Same reverse lookup over colActions, from a process description to its code.
    ''' </summary>
    Public Function ProcessFromDescription(Description As String) As String
        Dim sAction As String = ""
        For Each proc As clsProcess In colActions
            If proc.Description = Description Then
                sAction = proc.Code
                Exit For
            End If
        Next
        Return sAction
    End Function
    ''' <summary>
    ''' Writes every file in listOfFiles into a new zip at sTargetPath at the highest compression
    ''' level. Each entry is named by the file name only, so folder structure is flattened. Returns
    ''' False on any exception and True otherwise.
    ''' </summary>
    Public Function CreateZipArchive(sTargetPath As String, listOfFiles As Collection) As Boolean
        Try
            ' Create a ZipOutputStream to write files to
            Using zipOutput As New ZipOutputStream(System.IO.File.Create(sTargetPath))
            ' Set the compression level
            zipOutput.SetLevel(9)
            ' Create a 4K buffer to work with
            Dim buffer() As Byte = New Byte(4096) {}
            ' Iterate through the array of files, adding each to the zip file
            Dim x As Integer = 1
            ' Each entry is stamped with the current time, not with the file's own modification
            ' time.
            For Each element As String In listOfFiles
                Dim sFileName As String = IO.Path.GetFileName(element)
                ' Create a ZipEntry for the file
                Dim entry As New ZipEntry(sFileName)
                ' Set the Date/Time the file was last modified
                entry.DateTime = DateTime.Now
                ' Add the entry to the zip file
                zipOutput.PutNextEntry(entry)
                ' Open the file to be added
                Using fs As System.IO.FileStream = System.IO.File.OpenRead(element)
                ' Create a temporary variable for reading the file contents
                Dim sourceBytes As Int32 = 0
                ' Read the contents of the file into the zip
                sourceBytes = fs.Read(buffer, 0, buffer.Length)
                ' Make sure we are reading something
                While sourceBytes > 0

                    ' Copies the file in buffer-sized chunks until Read returns 0 at the end of
                    ' the file.
                    zipOutput.Write(buffer, 0, sourceBytes)
                    sourceBytes = fs.Read(buffer, 0, buffer.Length)

                End While
                ' Close the current file
                fs.Close()
                End Using
            Next
            ' Finish the zip file
            zipOutput.Finish()
            ' Close the zip output stream
            zipOutput.Close()
            End Using
        Catch
            Return False
        End Try
        Return True
    End Function
    ''' <summary>
    ''' Extracts every file entry of the archive into outFolder, recreating its subfolders, and
    ''' applies the password when one is given. Entries whose path would resolve outside outFolder
    ''' are skipped. Errors propagate to the caller after the archive is closed.
    ''' </summary>
    Public Sub ExtractZipFile(ByVal archiveFilenameIn As String, ByVal password As String, ByVal outFolder As String)
        Dim zf As ZipFile = Nothing
        Try
            Dim fs As FileStream = File.OpenRead(archiveFilenameIn)
            zf = New ZipFile(fs)
            If Not String.IsNullOrEmpty(password) Then
                zf.Password = password
            End If

            For Each zipEntry As ZipEntry In zf
                If Not zipEntry.IsFile Then
                    Continue For           ' Ignore directories
                End If
                Dim entryFileName As [String] = zipEntry.Name
                ' Optionally match entrynames against a selection list here 
                ' to skip as desired.
                ' The unpacked length is available in the zipEntry.Size property.

                ' Manipulate the output filename here as desired.
                Dim fullZipToPath As String = Path.Combine(outFolder, entryFileName)
                ' Path.Combine returns an absolute entry name as it stands, and .. segments can
                ' climb out of the folder; IsPathInsideFolder drops such entries without a
                ' message.
                If Not IsPathInsideFolder(outFolder, fullZipToPath) Then
                    Continue For
                End If

                ' 4K is optimum
                Dim buffer As Byte() = New Byte(4095) {}
                Dim zipStream As Stream = zf.GetInputStream(zipEntry)

                Dim directoryName As String = Path.GetDirectoryName(fullZipToPath)
                ' Entry folders are created as needed, so nested entries extract even when the
                ' archive holds no separate folder entries.
                If directoryName.Length > 0 Then
                    Directory.CreateDirectory(directoryName)
                End If

                ' Unzip file in buffered chunks. This is just as fast as unpacking to a buffer the full size
                ' of the file, but does not waste memory.
                ' The "using" will close the stream even if an exception occurs.
                Using streamWriter As Stream = File.Create(fullZipToPath)
                    StreamUtils.Copy(zipStream, streamWriter, buffer)
                End Using
            Next
        Catch
            ' Rethrows the original exception; the Finally below still closes the archive.
            Throw
        Finally
            If zf IsNot Nothing Then
                zf.IsStreamOwner = True ' Makes close also shut the underlying stream
                zf.Close()              ' Ensure we release resources
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Compares full paths with a separator forced onto the end of the base, so C:\out accepts
    ''' C:\out\a.txt but not C:\output\a.txt. An empty base means the current directory, and the
    ''' comparison ignores case.
    ''' </summary>
    Private Function IsPathInsideFolder(baseFolder As String, targetPath As String) As Boolean
        Dim sBase As String = System.IO.Path.GetFullPath(If(String.IsNullOrEmpty(baseFolder), ".", baseFolder))
        If Not sBase.EndsWith(System.IO.Path.DirectorySeparatorChar.ToString()) Then
            sBase &= System.IO.Path.DirectorySeparatorChar
        End If
        Dim sTarget As String = System.IO.Path.GetFullPath(targetPath)
        Return sTarget.StartsWith(sBase, StringComparison.OrdinalIgnoreCase)
    End Function
    ''' <summary>
    ''' Recursively adds the files of path and all its subfolders to a zip stream that the caller
    ''' owns and must finish. Entry names are the full file paths minus their first folderOffset
    ''' characters, cleaned by ZipEntry.CleanName: with an offset of 8, C:\data\proj\a.txt becomes
    ''' proj/a.txt. Stops at the first error, shows a message and returns False.
    ''' </summary>
    Public Function CompressFolder(path As String, zipStream As ZipOutputStream, folderOffset As Integer) As Boolean
        CompressFolder = False
        Try
            Dim files As String() = Directory.GetFiles(path)

            For Each filename As String In files
                Dim fi As FileInfo = New FileInfo(filename)
                Dim entryName As String = filename.Substring(folderOffset)
                ' Makes the name in zip based on the folder
                entryName = ZipEntry.CleanName(entryName)
                ' Removes drive from name and fixes slash direction
                Dim newEntry As New ZipEntry(entryName)
                ' Keeps each file's own modification time, unlike CreateZipArchive.
                newEntry.DateTime = fi.LastWriteTime
                ' Note the zip format stores 2 second granularity
                newEntry.Size = fi.Length
                zipStream.PutNextEntry(newEntry)
                ' Zip the file in buffered chunks
                ' the "using" will close the stream even if an exception occurs
                Dim buffer As Byte() = New Byte(4095) {}
                Using streamReader As FileStream = File.OpenRead(filename)
                    StreamUtils.Copy(streamReader, zipStream, buffer)
                End Using
                zipStream.CloseEntry()
            Next
            Dim folders As String() = Directory.GetDirectories(path)
            For Each folder As String In folders
                ' A failed subfolder ends the loop and passes the default False up the recursion
                ' without a second message.
                If Not CompressFolder(folder, zipStream, folderOffset) Then Exit Function
            Next
        Catch ex As Exception
            MsgBox("Error encountered during ZIP Compression. " & ex.Message)
            Exit Function
        End Try
        Return True
    End Function
    ''' <summary>
    ''' Last serial handed out in this session; EstimateSerialNumber never returns a value at or
    ''' below it.
    ''' </summary>
    Private LastSerial As Long = 0
    ''' <summary>
    ''' Builds a numeric serial from the customer number, a year-and-day code and the seconds since
    ''' midnight. With customer number 42, a year ending in 5, day 37 and 3600 seconds, the code is
    ''' 5037 and the text is 42503703600. If that is not greater than the previous serial, the
    ''' previous serial plus one is used, so two calls in the same second still differ.
    ''' </summary>
    Public Function EstimateSerialNumber() As Long
        Dim dblOut As Long
        Dim sOut As String
        Dim CheckSum As Integer
        sOut = mySettings.CustomerNo
        CheckSum = CInt(Right(DatePart(DateInterval.Year, Date.Today), 1) * 1000 + Format(DatePart(DateInterval.DayOfYear, Date.Today), "000"))
        ' Seconds since midnight are at most 86399, so five digits always suffice.
        sOut = sOut & CStr(CheckSum) & Format(DateDiff(DateInterval.Second, Date.Today, Now), "00000")
        dblOut = CLng(sOut)
        If dblOut <= LastSerial Then dblOut = LastSerial + 1
        LastSerial = dblOut
        Return dblOut
    End Function
    ''' <summary>
    ''' Sorts a Collection in place by a named property, read late-bound through CallByName. Each
    ''' pass finds the smallest value from position m onward, or the largest when descending, and
    ''' moves that item to position m by removing it and re-adding it before index m. With a key
    ''' property name, the moved item is re-added under the key read from that property; without
    ''' one, it goes back with no key.
    ''' </summary>
    Public Sub SortCollection(ByVal col As Collection, ByVal psSortPropertyName As String, ByVal pbAscending As Boolean, Optional psKeyPropertyName As String = "")
        Dim x As Object
        Dim y As Object
        Dim sKey As String
        Dim vTemp As Object
        Dim i, j, m As Integer
        Dim bIsGreater As Boolean
        Dim bUseKey As Boolean

        bUseKey = (psKeyPropertyName <> "")

        For m = 1 To col.Count - 1

            vTemp = col(m)
            y = CallByName(vTemp, psSortPropertyName, CallType.Get)
            j = m
            For i = m + 1 To col.Count
                vTemp = col(i)
                x = CallByName(vTemp, psSortPropertyName, CallType.Get)
                If pbAscending Then
                    ' The strict comparison means an equal value never replaces the current
                    ' choice, so the first of several equal items is taken.
                    bIsGreater = (x < y)
                Else
                    bIsGreater = (x > y)
                End If
                If bIsGreater Then
                    y = x
                    j = i
                End If

                'just to avoid accidentally holding a reference
                'after we are done with this loop...
                vTemp = Nothing
            Next i
            If j <> m Then
                vTemp = col(j)
                ' Item j lies after m, so removing it leaves position m unchanged and the re-add
                ' before m lands in the right place.
                col.Remove(j)
                If bUseKey Then
                    sKey = CallByName(vTemp, psKeyPropertyName, CallType.Get)
                    col.Add(vTemp, sKey, m)
                Else
                    col.Add(vTemp, , m)
                End If
                vTemp = Nothing
            End If
            vTemp = Nothing
        Next m
    End Sub
    ''' <summary>
    ''' Fetches the remote directory listing for the given address and parses it into clsFile
    ''' objects; the parameter hides the module-level VideoFTPAddress here. The old _Dir file is
    ''' deleted first, and if no _Dir exists after GetDirectoryListDetails runs, the collection
    ''' comes back empty. Lines that clsFile.ParseFtpListLine cannot parse are skipped.
    ''' </summary>
    Public Function VideoFiles(VideoFTPAddress) As Collection
        VideoFiles = New Collection
        Try
            System.IO.File.Delete(myPath & "\_Dir")
        Catch ex As Exception
        End Try
        Call GetDirectoryListDetails(VideoFTPAddress, myPath & "\", "", "")
        If Not System.IO.File.Exists(myPath & "\_Dir") Then
            Exit Function
        End If

        Dim sReader As System.IO.StreamReader = Nothing
        Try
            sReader = New System.IO.StreamReader(myPath & "\_Dir")

            While sReader.EndOfStream = False
                Dim line As String = sReader.ReadLine()
                Dim FileDetails As clsFile = clsFile.ParseFtpListLine(line)
                If FileDetails IsNot Nothing Then
                    VideoFiles.Add(FileDetails)
                End If
            End While

            sReader.Close()
            sReader = Nothing
        Catch ex As Exception
            ' A read error shows a message and returns the files parsed so far.
            MsgBox("Error parsing _Dir " & ex.Message, MsgBoxStyle.Critical, "FTP Error")
            sReader = Nothing
        End Try
    End Function
    ''' <summary>
    ''' Counts remote videos that need downloading. A file missing from the local Videos folder
    ''' counts, as does one whose local size differs or whose last-write month or day differs from
    ''' the listing date; the year and time of day are not compared. A listing with one missing file
    ''' and one of matching size but dated a day later gives 2.
    ''' </summary>
    Public Function CheckForNewVideos(colFiles As Collection) As Integer
        CheckForNewVideos = 0
        Try
            ' Folder creation is attempted first and a failure is ignored; every listed file then
            ' counts as missing.
            If Not System.IO.Directory.Exists(myPath & "\Videos") Then System.IO.Directory.CreateDirectory(myPath & "\Videos")
        Catch ex As Exception
        End Try
        Dim sVideoFolder As String = myPath & "\Videos"
        For Each f As clsFile In colFiles
            If System.IO.File.Exists(myPath & "\Videos\" & f.FileName) Then
                Dim fileSystemFileInfo As FileInfo = New FileInfo(myPath & "\Videos\" & f.FileName)
                If fileSystemFileInfo.Length = f.Size And
                            fileSystemFileInfo.LastWriteTime.Month = f.FileDate.Month And
                            fileSystemFileInfo.LastWriteTime.Day = f.FileDate.Day Then
                    'do nothing
                Else
                    CheckForNewVideos += 1
                End If
            Else
                CheckForNewVideos += 1
            End If
        Next
    End Function
End Module
