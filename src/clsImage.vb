''' <summary>
''' A picture of an estimate, as listed in its Images.txt.
''' </summary>
Public Class clsImage
    Public Path As String = ""
    Public Title As String = ""
    Public Description As String = ""
    Public Sequence As Integer = 0

End Class
