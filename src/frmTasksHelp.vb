' Help window whose only action is closing itself through its button.
Option Strict On
Option Explicit On

Public Class frmTasksHelp

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
End Class
