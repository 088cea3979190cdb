''' <summary>
''' A group of macros.
''' </summary>
Public Class clsMacroGroup
    Public Name As String = ""
    Public Shortcut As String = ""

End Class
