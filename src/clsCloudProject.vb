''' <summary>
''' An estimate uploaded to the cloud. Owner is the user who has it downloaded, 0 when nobody.
''' </summary>
Public Class clsCloudProject
    Public GroupName As String = ""
    Public ProjectName As String = ""
    Public SerialNumber As Long = 0
    Public LastUploadDate As Date
    Public LastUploadedBy As String = ""
    Public LastDownloadDate As Date
    Public LastDownloadedBy As String = ""
    Public Owner As Integer = 0

End Class
