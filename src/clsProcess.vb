''' <summary>
''' A process of the price list (e.g. RR, Remove &amp; replace).
''' </summary>
Public Class clsProcess
    Public Code As String = ""
    Public Description As String = ""

End Class
