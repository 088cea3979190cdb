''' <summary>
''' A unit of measure (e.g. SF, Square feet).
''' </summary>
Public Class clsUOM
    Public Code As String = ""
    Public Description As String = ""

End Class
