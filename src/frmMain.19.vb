Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Lays the side panel, the room panel, its tabs and the task list out to the window's size,
    ''' as frmProject's SizeControls does for the estimate list.
    ''' </summary>
    Private Sub SizeControls()
        Dim h As Integer = Me.ClientSize.Height - pnlSide.Top
        If h < 200 Then Exit Sub
        pnlSide.Height = h
        pnlTreeView.Height = h - pnlTreeView.Top
        pnlRoom.Height = h
        pnlRoom.Width = Me.ClientSize.Width - pnlRoom.Left
        myTabs.Width = pnlRoom.Width - myTabs.Left - 5
        myTabs.Height = pnlTotals.Top - myTabs.Top - 5
        lvwAllTasks.Width = myTabs.Width - lvwAllTasks.Left
        lvwTasks.Width = pnlTasks.ClientSize.Width - lvwTasks.Left - 5
        lvwTasks.Height = pnlHelp.Top - lvwTasks.Top - 5
    End Sub
End Class
