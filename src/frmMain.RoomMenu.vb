' When the room menu opens, enables its paste-tasks item only if colCopyTasks holds copied tasks.
Partial Class frmMain
    Inherits System.Windows.Forms.Form

    Private Sub mnuRoom_Opened(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRoom.Opened
        ' Rechecked on every opening, so the item tracks copies made since the menu last showed.
        If colCopyTasks.Count > 0 Then
            PasteTasksIntoThisRoomToolStripMenuItem.Enabled = True
        Else
            PasteTasksIntoThisRoomToolStripMenuItem.Enabled = False
        End If
    End Sub
End Class
