Public Class frmFTPError
    ''' <summary>
    ''' True when the user chose to try the download again.
    ''' </summary>
    Public Retry As Boolean = False

    Private Sub btnRetry_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRetry.Click
        Retry = True
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Retry = False
        Me.Close()
    End Sub
End Class
