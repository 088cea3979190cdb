Imports System.Globalization

''' <summary>
''' A file of an FTP directory listing (LIST), as a unix "ls -l" line gives it.
''' </summary>
Public Class clsFile
    Public FileName As String = ""
    Public Size As Long = 0
    ''' <summary>
    ''' Upper case, e.g. "JAN", as Format(date, "MMM") gives it in upper case.
    ''' </summary>
    Public Month As String = ""
    ''' <summary>
    ''' Two digits, e.g. "05", as Format(date, "dd") gives it.
    ''' </summary>
    Public Day As String = ""
    Public FileDate As Date

    ''' <summary>
    ''' Parses e.g. "-rw-r--r--   1 owner group   123456 Jan 05 12:34 Intro - Rooms.mp4". The
    ''' time of day stands for a date within the last year, the year for an older one. Returns
    ''' Nothing for directories, the "total" line and lines of another form.
    ''' </summary>
    Public Shared Function ParseFtpListLine(ByVal line As String) As clsFile
        Dim fields() As String = line.Split(New Char() {" "c}, 9, StringSplitOptions.RemoveEmptyEntries)
        If fields.Length < 9 Then Return Nothing
        If fields(0).StartsWith("d") Then Return Nothing

        Dim f As New clsFile
        Try
            f.Size = CLng(fields(4))
            Dim monthNumber As Integer = DateTime.ParseExact(fields(5), "MMM", CultureInfo.InvariantCulture).Month
            Dim dayNumber As Integer = CInt(fields(6))
            f.Month = UCase(fields(5))
            f.Day = Format(dayNumber, "00")
            If fields(7).Contains(":") Then
                Dim hm() As String = Split(fields(7), ":")
                f.FileDate = New Date(Date.Today.Year, monthNumber, dayNumber, CInt(hm(0)), CInt(hm(1)), 0)
                If f.FileDate > Now.AddDays(1) Then f.FileDate = f.FileDate.AddYears(-1)
            Else
                f.FileDate = New Date(CInt(fields(7)), monthNumber, dayNumber)
            End If
            f.FileName = fields(8)
        Catch
            Return Nothing
        End Try
        Return f
    End Function

End Class
