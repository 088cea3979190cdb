''' <summary>
''' A node of the estimate tree (frmMain.ftvwProject): a building or a room. The tree shows Image
''' and Text in the first column and Total in the second, bound by name.
''' </summary>
Public Class clsFTV
    Inherits ARMSoft.FlexibleTreeView.Nodes.Node

    Public Property Image As Image
    Public Property Total As String = ""

    Public Sub New(ByVal text As String, ByVal image As Image)
        MyBase.New()
        Me.Text = text
        Me.Image = image
    End Sub

End Class
