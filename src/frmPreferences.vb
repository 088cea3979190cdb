<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frmPreferences
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Dim at class level makes this a Private field. It starts False on every new instance of the
    ''' form, so a reopened window does not keep the value from the last one.
    ''' </summary>
    Dim bCancelled As Boolean

End Class
