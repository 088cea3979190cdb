Imports FB_Claim
Imports System.Security.Cryptography
Imports System.IO
Imports System.Text
Module modFaceBook
    ''' <summary>
    ''' One client is shared by the whole module, so the token and permissions set in FaceBookPost
    ''' are what PostMessage uses when it posts.
    ''' </summary>
    Dim objFB = New Facebook("YOUR_FACEBOOK_APP_ID") ' API Key
    '' ''         Error Codes
    ''0 No ERRORS
    ''1 No INTERNET CONNECTION.
    ''2 Failed to POST to Facebook After Successful Login

    Function FaceBookPost() As Integer

        ' Starts at 1 so that any path leaving the loop without setting it reports code 1; only a
        ' successful post sets 0.
        Dim ReturnCode As Integer = 1 ' return code

        ' Each pass tries the stored token first, then asks for permission; the loop repeats only
        ' when a Catch branch deletes the token file and falls through, so the next pass starts
        ' without a stored token.
        Do

            Dim Posted As Boolean = False
            Try
                objFB.token = GetTokenFromFile()                  ' Load the token from file
                ' Setting the insight link is optional; any failure is swallowed so it never stops
                ' the post.
                Try
                    objFB.InsightLink = "http://www.stats-host.example/FBInsight/addinsight.aspx"
                Catch
                End Try
                ' First attempt: post with the token loaded from file, skipping the permission
                ' request when that token still works.
                If objFB.canPostOnWall Then
                    Posted = PostMessage(objFB.username & " is using iScope Insurance Repair and Construction Estimating Software" & vbCrLf & "Find other Free Insurance CyreNex at http://www.freeapps.example")
                    If Posted Then
                        ReturnCode = 0 ' no error
                        Exit Do
                    End If
                End If

                If Not Posted Then
                    ' Only a failed or refused permission request yields code 2; a grant that
                    ' still cannot post, or whose post fails, reaches Exit Do below with code 1.
                    If objFB.GetFBPermission Then
                        If objFB.CanPostOnWall Then
                            ' The token is saved before posting, so a later run can reuse it even
                            ' if this post fails.
                            WriteTokenToFile(objFB.Token)                 ' Save the token
                            Posted = PostMessage(objFB.username & " is using iScope Insurance Repair and Construction Estimating Software" & vbCrLf & "Find other Free Insurance CyreNex at http://www.freeapps.example")
                            If Posted Then

                                ReturnCode = 0 ' no error
                                Exit Do
                            End If
                        End If
                    Else
                        ReturnCode = 2
                        Exit Do
                    End If
                End If
                ' Reached when neither attempt posted; leaves with ReturnCode still 1.
                Exit Do
            Catch ex As Exception
                ' Errors are told apart by the start of their message text, so a differently
                ' worded message falls through to the prompt below.
                If ex.Message.StartsWith("The remote name could not be resolved") Then
                    ReturnCode = 1
                    Exit Do
                ElseIf ex.Message.StartsWith("Error validating access token") Then
                    ' With no Exit Do here, the loop runs again without the stored token.
                    DeleteTokenFile()
                Else
                    ' Yes deletes the token and retries, No returns 1, Cancel returns 2, and any
                    ' other result leaves with code 1.
                    Select Case MsgBox("Facebook login has returned the following error:" & vbCrLf & ex.Message & vbCrLf & _
                                "" & vbCrLf & _
                                   "Do you want to retry the login?", _
                                    MsgBoxStyle.Question Or MsgBoxStyle.YesNoCancel Or MsgBoxStyle.Critical, "Facebook Login Error")
                        Case MsgBoxResult.No
                            ReturnCode = 1
                            Exit Do
                        Case MsgBoxResult.Cancel
                            ReturnCode = 2
                            Exit Do
                        Case MsgBoxResult.Yes
                            DeleteTokenFile()
                        Case Else
                            Exit Do
                    End Select
                End If
            End Try
        Loop

        ' 0 means posted; 1 means not posted, no connection or no retry; 2 means permission denied
        ' or cancelled.
        Return ReturnCode

    End Function

    ''' <summary>
    ''' Returns True only when PostOnWall finishes without throwing; any exception is swallowed and
    ''' reported as False, which sends FaceBookPost to its permission path.
    ''' </summary>
    Private Function PostMessage(ByVal Message As String) As Boolean
        Dim RetVal As Boolean = False

        Try
            objFB.PostOnWall("http://www.product-home.example", "Free Insurance Loss and Construction Estimating Software - Craftsman Costs - Over 10,000 items incl.", Message, "Click here to Learn More About iScope", "", "http://www.freeapps.example/img/set_1.jpg")
            RetVal = True
        Catch ex As Exception
        End Try
        Return RetVal
    End Function
    ''' <summary>
    ''' Any failure, including a missing tkn.tmp, is caught and yields an empty string.
    ''' </summary>
    Private Function GetTokenFromFile() As String
        Dim retString As String = ""

        Try
            Dim TknString As String
            Dim StoredString As String = File.ReadAllText(myPath & "\tkn.tmp")
            Try
                ' The expected file format is Base64 text of DPAPI-protected UTF-16 bytes, bound
                ' to the current Windows user.
                TknString = Encoding.Unicode.GetString(ProtectedData.Unprotect(Convert.FromBase64String(StoredString), Nothing, DataProtectionScope.CurrentUser))
            Catch cex As CryptographicException
                ' A CryptographicException sends the text to the TripleDES format instead; once
                ' decrypted it is rewritten in the DPAPI format, so later reads take the first
                ' branch.
                TknString = DecryptText(StoredString, "")
                WriteTokenToFile(TknString)
            End Try
            retString = TknString
        Catch ex As Exception

        End Try
        Return retString
    End Function
    ''' <summary>
    ''' Mirrors the first branch of GetTokenFromFile: UTF-16 bytes, DPAPI protection for the current
    ''' user, then Base64. Write errors are swallowed, so the token simply goes unsaved.
    ''' </summary>
    Private Sub WriteTokenToFile(ByVal Token As String)
        Try
            Token = Convert.ToBase64String(ProtectedData.Protect(Encoding.Unicode.GetBytes(Token), Nothing, DataProtectionScope.CurrentUser))
            File.WriteAllText(myPath & "\tkn.tmp", Token)
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Not wrapped in Try: File.Delete does nothing when the file is absent, but other I/O errors
    ''' reach the caller.
    ''' </summary>
    Public Sub DeleteTokenFile()
        File.Delete(myPath & "\tkn.tmp")
    End Sub


    ''' <summary>
    ''' Turns UTF-16 text into Base64 TripleDES ciphertext; DecryptText derives its key and IV the
    ''' same way, so it reverses this only when given the same key.
    ''' </summary>
    Private Function EncryptText(ByVal text As String, ByVal key As String) As String
        Try
            Dim des As New TripleDESCryptoServiceProvider
            Dim clearTextBytes As Byte()

            Dim Encoder As New UnicodeEncoding
            clearTextBytes = Encoder.GetBytes(text)

            Dim ms As New MemoryStream
            ' replace with the application's salt
            Dim rgbIV() As Byte = {&H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0, _
               &H0, &H0, &H0, &H0}
            Dim mRfc2898 As New Rfc2898DeriveBytes(key, rgbIV)
            ' The PBKDF2 output is consumed in sequence: the first 24 bytes become the key and the
            ' next 8 the IV, so both functions must keep this call order.
            des.Key = mRfc2898.GetBytes(24)
            des.IV = mRfc2898.GetBytes(8)

            Dim cs As New CryptoStream(ms, des.CreateEncryptor, _
                  System.Security.Cryptography.CryptoStreamMode.Write)
            cs.Write(clearTextBytes, 0, clearTextBytes.Length)
            ' Writes the final padded block; without it, the last partial block would be missing
            ' from ms.
            cs.FlushFinalBlock()

            Return Convert.ToBase64String(ms.ToArray)
        Catch ex As Exception
            Throw
        End Try
    End Function
    Private Function DecryptText(ByVal text As String, ByVal key As String) As String
        Try
            Dim des As New TripleDESCryptoServiceProvider
            Dim encryptedBytes As Byte()
            Dim Encoder As New UnicodeEncoding
            ' Input that is not Base64 throws here; the Throw below passes it on, and
            ' GetTokenFromFile turns it into an empty result.
            encryptedBytes = Convert.FromBase64String(text)
            Dim ms As New MemoryStream
            Dim ems As New MemoryStream(encryptedBytes)
            ' replace with the application's salt
            Dim rgbIV() As Byte = {&H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0, _
               &H0, &H0, &H0, &H0}
            Dim mRfc2898 As New Rfc2898DeriveBytes(key, rgbIV)
            des.Key = mRfc2898.GetBytes(24)
            des.IV = mRfc2898.GetBytes(8)
            Dim CS As New CryptoStream(ems, des.CreateDecryptor, _
              System.Security.Cryptography.CryptoStreamMode.Read)
            Dim sw As New StreamWriter(ms)
            Dim sr As New StreamReader(CS)
            sw.Write(sr.ReadToEnd)
            sw.Flush()
            CS.Clear()
            des.Clear()
            Return Encoder.GetString(ms.ToArray)
        Catch ex As Exception
            Throw
        End Try
    End Function


End Module
