''' <summary>
''' The text column control of the estimate tree; DataFieldName names the clsFTV property shown.
''' </summary>
Public Class clsFTVTextBox
    Inherits ARMSoft.FlexibleTreeView.NodeControls.NodeTextBox

    Public Sub New()
        MyBase.New()
    End Sub

End Class
