Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Opens the details of the current estimate (myProject). frmEstimate saves them itself and
    ''' may change the sales tax, overhead and profit, so the totals are worked out again.
    ''' </summary>
    Public Sub EditProperty()
        Dim f As New frmEstimate
        f.ShowDialog()
        f.Dispose()
        UpdateTotals()
    End Sub
End Class
