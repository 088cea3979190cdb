''' <summary>
''' A leading phrase of a price list definition (e.g. "Remove &amp; Reinstall") and the process
''' code it stands for.
''' </summary>
Public Class clsStrippedProcess
    Public StrippedVerb As String = ""
    Public ProcessCode As String = ""

End Class
