''' <summary>
''' An instructional video: its local copy, or its online link.
''' </summary>
Public Class clsVideo
    Public ID As String = ""
    Public Title As String = ""
    Public LocalPath As String = ""
    Public OnlineLink As String = ""

End Class
