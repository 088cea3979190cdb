''' <summary>
''' Non-modal wait notice. Callers show it, set lblMessage as the work goes on and hide or dispose
''' it when done.
''' </summary>
Public Class frmPleaseWait

End Class
