''' <summary>
''' A form whose only coded behavior is closing itself when OK is clicked.
''' </summary>
Public Class frmCalculatorTip

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Me.Close()
    End Sub
End Class
