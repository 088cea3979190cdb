''' <summary>
''' Plain holder pairing a sharing user's numeric ID and name with a group name.
''' </summary>
Public Class clsSharingUser
    Public ID As Integer
    Public GroupName As String = ""
    Public Name As String = ""

End Class
