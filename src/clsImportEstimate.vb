''' <summary>
''' An estimate found in an import file, and the name it is imported under.
''' </summary>
Public Class clsImportEstimate
    Public MDBFolder As String = ""
    Public MDBPath As String = ""
    Public OriginalEstimateName As String = ""
    Public NewEstimateName As String = ""
    Public SerialNo As Long = 0

End Class
