''' <summary>
''' A ready-made note for a picture.
''' </summary>
Public Class clsPictureNote
    Public NoteTitle As String = ""
    Public NoteText As String = ""

End Class
