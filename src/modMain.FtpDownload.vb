Imports System.IO
Imports System.Net

Partial Module modMain

    ''' <summary>
    ''' The program's FTP folder (empty database, updates).
    ''' </summary>
    Public FTPAddress As String = My.Settings.FTPAddress
    ''' <summary>
    ''' -1 while no price list update runs; otherwise the number of items done so far, out of
    ''' PriceListUpdateTotal.
    ''' </summary>
    Public PriceListUpdateInProgress As Integer = -1
    Public PriceListUpdateTotal As Integer = -1

    ''' <summary>
    ''' Downloads Address/FileName into Folder\FileName. An empty UserID logs on anonymously. Errors
    ''' are left to the caller.
    ''' </summary>
    Public Sub DownloadFile(ByVal UserID As String, ByVal Password As String, ByVal Address As String, ByVal Folder As String, ByVal FileName As String)
        Dim ftp As FtpWebRequest = DirectCast(WebRequest.Create(Address & "/" & FileName), FtpWebRequest)
        If UserID.Length > 0 Then ftp.Credentials = New NetworkCredential(UserID, Password)
        ftp.KeepAlive = True
        ftp.UseBinary = True
        ftp.Proxy = Nothing
        ftp.Method = WebRequestMethods.Ftp.DownloadFile

        Using response As FtpWebResponse = DirectCast(ftp.GetResponse(), FtpWebResponse)
            Using responseStream As Stream = response.GetResponseStream()
                Using fs As New FileStream(Folder & "\" & FileName, FileMode.Create)
                    responseStream.CopyTo(fs)
                End Using
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Writes the detailed listing (LIST) of the FTP folder URL to LocalDir &amp; "_Dir". On any
    ''' error no file is written; callers check that it exists.
    ''' </summary>
    Public Sub GetDirectoryListDetails(ByVal URL As String, ByVal LocalDir As String, ByVal UserID As String, ByVal Password As String)
        Try
            Dim ftp As FtpWebRequest = DirectCast(WebRequest.Create(URL), FtpWebRequest)
            If UserID.Length > 0 Then ftp.Credentials = New NetworkCredential(UserID, Password)
            ftp.Proxy = Nothing
            ftp.Method = WebRequestMethods.Ftp.ListDirectoryDetails

            Dim listing As String
            Using response As FtpWebResponse = DirectCast(ftp.GetResponse(), FtpWebResponse)
                Using reader As New StreamReader(response.GetResponseStream())
                    listing = reader.ReadToEnd()
                End Using
            End Using
            File.WriteAllText(LocalDir & "_Dir", listing)
        Catch ex As Exception
        End Try
    End Sub

End Module
