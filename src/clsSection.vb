''' <summary>
''' Plain holder for one section's definition, inclusion flag (on by default) and filter text.
''' </summary>
Public Class clsSection
    Public Section As String
    Public Definition As String = ""
    Public Included As Boolean = True
    Public SectionFilter As String = ""

End Class
