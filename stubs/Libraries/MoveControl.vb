' Stands in for iScopec.MoveControl, the maker's control library (not available): lets the
' user drag a panel around its form with the mouse.

Namespace iScopec

    Public Class MoveControl

        Private WithEvents pnl As Panel
        Private dragStart As Point
        Private dragging As Boolean

        ''' <summary>When True, the panel follows the mouse while the left button is held on it.</summary>
        Public Property AllowMoving As Boolean

        Public Sub New(ByVal panel As Panel)
            pnl = panel
        End Sub

        Private Sub pnl_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles pnl.MouseDown
            If AllowMoving And e.Button = MouseButtons.Left Then
                dragging = True
                dragStart = e.Location
            End If
        End Sub

        Private Sub pnl_MouseMove(ByVal sender As Object, ByVal e As MouseEventArgs) Handles pnl.MouseMove
            If dragging Then
                pnl.Location = New Point(pnl.Left + e.X - dragStart.X, pnl.Top + e.Y - dragStart.Y)
            End If
        End Sub

        Private Sub pnl_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles pnl.MouseUp
            dragging = False
        End Sub

    End Class

End Namespace
