''' <summary>
''' A client estimates are billed to (BillTo table), keyed by Name.
''' </summary>
Public Class clsBillTo
    Public Name As String = ""
    Public Address As String = ""
    Public City As String = ""
    Public State As String = ""
    Public ZIP As String = ""
    Public BusinessPhone As String = ""
    Public CellPhone As String = ""

End Class
