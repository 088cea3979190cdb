''' <summary>
''' Holds customer, licence and pricing settings and persists them as one encrypted, pipe-delimited
''' text file named _S under myPath. Load decrypts the file and maps fields by position, then always
''' calls Save, so every load rewrites the file stamped with the current PCID. Save must write
''' fields in the order Load reads them.
''' </summary>
Public Class clsSettings
    Public CustomerNo As Integer = 0
    Public Email As String = ""
    ''' <summary>
    ''' Defaults to 30 days after the object is created, e.g. created on the 1st, it expires on the
    ''' 31st; Load uses the same rule when field 2 is not a date.
    ''' </summary>
    Public ExpiryDate As Date = DateAdd(DateInterval.Day, 30, Now)
    Public TrialMode As Boolean = True
    Public PCID As String = ""
    Public FirstName As String = ""
    Public LastName As String = ""
    Public Company As String = ""
    Public Address1 As String = "", Address2 As String = "", Address3 As String = "", Address4 As String = ""
    Public AllowRandomPricing As Date
    Public LastVideoDate As Date
    Public LicenseAnnual As Single = 777
    Public LicenseQuarterly As Single = 195
    Public LicenseMonthly As Single = 85
    Public LicenseDiscounted As Single = 277
    Public CurrentUser As String = ""

    Public Sub Load()
        Dim sec As iScopeDLL.Security = New iScopeDLL.Security
        If System.IO.File.Exists(myPath & "\_S") = True Then
            Try
                Dim s As String = System.IO.File.ReadAllText(myPath & "\_S")
                s = sec.DecryptText(s, "")
                Dim data() As String = Split(s, "|")
                ' Fields 0 to 11 are required; a short or malformed record throws into the outer
                ' Catch, keeping values already read and defaults for the rest.
                CustomerNo = data(0)
                Email = data(1)
                If IsDate(data(2)) = True Then
                    ExpiryDate = data(2)
                Else
                    ExpiryDate = DateAdd(DateInterval.Day, 30, Now)
                End If
                TrialMode = data(3)

                PCID = data(4)
                FirstName = data(5)
                LastName = data(6)
                Company = data(7)
                Address1 = data(8)
                Address2 = data(9)
                Address3 = data(10)
                Address4 = data(11)
                ' A record saved on a different machine loses its customer number, email and paid
                ' status, and expires today; name and address are kept.
                If PCID <> sec.PCID Then
                    CustomerNo = 0
                    Email = ""
                    ExpiryDate = Date.Today
                    TrialMode = True
                    PCID = sec.PCID
                    AllowRandomPricing = DateAdd(DateInterval.Day, -1, Date.Today)
                End If


                ' Each optional trailing field has its own Try, so a shorter record or a bad value
                ' skips only that field.
                Try
                    AllowRandomPricing = data(13)
                Catch
                End Try

                Try
                    If IsNumeric(data(15)) Then LicenseAnnual = data(15)
                Catch ex As Exception
                End Try
                Try
                    If IsNumeric(data(16)) Then LicenseQuarterly = data(16)
                Catch ex As Exception
                End Try
                Try
                    If IsNumeric(data(17)) Then LicenseMonthly = data(17)
                Catch ex As Exception
                End Try
                Try
                    If IsDate(data(18)) Then LastVideoDate = data(18)
                Catch ex As Exception
                End Try
                Try
                    CurrentUser = data(19)
                Catch ex As Exception
                End Try
            Catch
            End Try
        End If
        Save()
        sec = Nothing
    End Sub

    Public Sub Save()
        Dim sec As iScopeDLL.Security = New iScopeDLL.Security
        ' Always replaced with this machine's PCID, which the next Load compares against.
        PCID = sec.PCID
        Try
            ' Fields 12 and 14 are written empty, keeping AllowRandomPricing at index 13 and the
            ' prices at 15 to 17 where Load reads them.
            Dim s As String = CustomerNo & "|" & Email & "|" & Format(ExpiryDate, "yyyy.MM.dd") & "|" & TrialMode & "|" & PCID & "|" & FirstName & "|" & LastName & "|" & Company & "|" & Address1 & "|" & Address2 & "|" & Address3 & "|" & Address4 & "||" & Format(AllowRandomPricing, "yyyy.MM.dd") & "||" & LicenseAnnual & "|" & LicenseQuarterly & "|" & LicenseMonthly & "|" & LastVideoDate & "|" & CurrentUser
            s = sec.EncryptText(s, "")
            System.IO.File.WriteAllText(myPath & "\_S", s)
        Catch
        End Try
        sec = Nothing
    End Sub


End Class
