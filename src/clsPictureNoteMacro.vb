''' <summary>
''' A named set of picture notes (clsPictureNote).
''' </summary>
Public Class clsPictureNoteMacro
    Public MacroName As String = ""
    Public colNotes As New Collection

End Class
