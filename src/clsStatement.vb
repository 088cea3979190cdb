''' <summary>
''' An opening statement printed at the head of an estimate, keyed by Name.
''' </summary>
Public Class clsStatement
    Public Name As String = ""
    Public Text As String = ""
    Public FontSize As Integer = 0
    Public PrintSignature As Boolean = False

End Class
