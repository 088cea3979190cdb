' Stands in for gListviewControl.gListView, an outside list view control (not available): a
' ListView that draws its own rows (optionally in two alternating colours), shows a text
' cursor while items are dragged and, with AllowDrop, moves items dropped on their own list
' to the drop bar.

Namespace gListviewControl

    Public Class gListView
        Inherits ListView

        Public Enum eAutoScroll
            All
            AutoScrollDown
            Both
            Vertical
        End Enum

        Public Shadows Property AutoScroll As eAutoScroll = eAutoScroll.Vertical
        Public Property ColorRowA As Color = Color.White
        Public Property ColorRowB As Color = Color.Beige
        Public Property DropBarColor As Color = Color.Red
        ''' <summary>The drag cursor uses the list's font.</summary>
        Public Property MatchFont As Boolean = True
        ''' <summary>Show gCurrCursor while items of this list are dragged.</summary>
        Public Property gCursorVisible As Boolean = True
        ''' <summary>The drag cursor; made for each item drag when gCursorVisible is on.</summary>
        Public Property gCurrCursor As gCursor.gCursor

        Private m_ColorRows As Boolean

        ''' <summary>Rows are painted ColorRowA and ColorRowB in turn.</summary>
        Public Property ColorRows As Boolean
            Get
                Return m_ColorRows
            End Get
            Set(ByVal value As Boolean)
                m_ColorRows = value
                Invalidate()
            End Set
        End Property

        Public Sub New()
            DoubleBuffered = True
        End Sub

        ' A click focuses the list, as the native list view does on Windows. Mono's list view only makes
        ' it the form's active control, which gives no focus while no window of the program has the
        ' focus, as after a dialog has closed with no window manager to activate the form again.
        Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
            If Not Focused Then Focus()
            MyBase.OnMouseDown(e)
        End Sub

        ' The list's own handler (ItemDrag) fills in the text and calls MakeCursor; its DoDragDrop
        ' returns after the drop.
        Protected Overrides Sub OnItemDrag(ByVal e As ItemDragEventArgs)
            If gCursorVisible Then
                gCurrCursor = New gCursor.gCursor
                If MatchFont Then gCurrCursor.gFont = Font
            End If
            dragging = True
            MyBase.OnItemDrag(e)
            dragging = False
        End Sub

        ''' <summary>True while items of this list are dragged.</summary>
        Private dragging As Boolean
        ''' <summary>Where the dragged items would go, -1 when no drop bar is drawn.</summary>
        Private dropIndex As Integer = -1

        ''' <summary>The row under the point, or the one after it in its lower half; the end below the rows.</summary>
        Private Function DropIndexAt(ByVal e As DragEventArgs) As Integer
            Dim p As Point = PointToClient(New Point(e.X, e.Y))
            Dim item As ListViewItem = GetItemAt(p.X, p.Y)
            If item Is Nothing Then Return Items.Count
            Return item.Index + If(p.Y > item.Bounds.Top + item.Bounds.Height \ 2, 1, 0)
        End Function

        Protected Overrides Sub OnDragEnter(ByVal e As DragEventArgs)
            MyBase.OnDragEnter(e)
            If dragging Then e.Effect = DragDropEffects.Move
        End Sub

        ''' <summary>Items of this list dragged over it show the drop bar in DropBarColor where they would go.</summary>
        Protected Overrides Sub OnDragOver(ByVal e As DragEventArgs)
            MyBase.OnDragOver(e)
            If Not dragging Then Return
            e.Effect = DragDropEffects.Move
            Dim i As Integer = DropIndexAt(e)
            If i = dropIndex Then Return
            dropIndex = i
            Invalidate(True)
        End Sub

        Protected Overrides Sub OnDragLeave(ByVal e As EventArgs)
            MyBase.OnDragLeave(e)
            dropIndex = -1
            Invalidate(True)
        End Sub

        ''' <summary>Items of this list dropped on it move, in their order, to the drop bar.</summary>
        Protected Overrides Sub OnDragDrop(ByVal e As DragEventArgs)
            MyBase.OnDragDrop(e)
            dropIndex = -1
            Invalidate(True)
            If Not dragging Then Return
            Dim i As Integer = DropIndexAt(e)
            Dim moved() As ListViewItem = SelectedItems.Cast(Of ListViewItem).ToArray()
            For Each item As ListViewItem In moved
                If item.Index < i Then i -= 1
                Items.Remove(item)
            Next
            For Each item As ListViewItem In moved
                Items.Insert(i, item)
                i += 1
            Next
        End Sub

        Protected Overrides Sub OnGiveFeedback(ByVal e As GiveFeedbackEventArgs)
            MyBase.OnGiveFeedback(e)
            If gCursorVisible AndAlso gCurrCursor IsNot Nothing AndAlso gCurrCursor.Cursor IsNot Nothing Then
                e.UseDefaultCursors = False
                System.Windows.Forms.Cursor.Current = gCurrCursor.Cursor
            End If
        End Sub

        Protected Overrides Sub OnDrawColumnHeader(ByVal e As DrawListViewColumnHeaderEventArgs)
            e.DrawDefault = True
            MyBase.OnDrawColumnHeader(e)
        End Sub

        Protected Overrides Sub OnDrawItem(ByVal e As DrawListViewItemEventArgs)
            If View = View.Details Then
                ' The cells are drawn one by one in OnDrawSubItem.
                e.DrawDefault = False
            Else
                e.DrawDefault = True
            End If
            MyBase.OnDrawItem(e)
        End Sub

        Protected Overrides Sub OnDrawSubItem(ByVal e As DrawListViewSubItemEventArgs)
            Dim item As ListViewItem = e.Item
            Dim useItemStyle As Boolean = item.UseItemStyleForSubItems Or e.ColumnIndex = 0
            Dim back As Color = If(useItemStyle, item.BackColor, e.SubItem.BackColor)
            Dim fore As Color = If(useItemStyle, item.ForeColor, e.SubItem.ForeColor)
            Dim fnt As Font = If(useItemStyle, item.Font, e.SubItem.Font)
            If m_ColorRows And back = BackColor Then
                back = If(e.ItemIndex Mod 2 = 0, ColorRowA, ColorRowB)
            End If
            If item.Selected And (Focused Or Not HideSelection) And (FullRowSelect Or e.ColumnIndex = 0) Then
                back = If(Focused, SystemColors.Highlight, SystemColors.ControlDark)
                fore = SystemColors.HighlightText
            End If
            Dim bounds As Rectangle = e.Bounds
            Using br As New SolidBrush(back)
                e.Graphics.FillRectangle(br, bounds)
            End Using

            If e.ColumnIndex = 0 And SmallImageList IsNot Nothing Then
                Dim img As Image = Nothing
                If item.ImageIndex >= 0 And item.ImageIndex < SmallImageList.Images.Count Then
                    img = SmallImageList.Images(item.ImageIndex)
                ElseIf item.ImageKey <> "" AndAlso SmallImageList.Images.ContainsKey(item.ImageKey) Then
                    img = SmallImageList.Images(item.ImageKey)
                End If
                If img IsNot Nothing Then
                    e.Graphics.DrawImage(img, bounds.X + 2, bounds.Y + (bounds.Height - SmallImageList.ImageSize.Height) \ 2, SmallImageList.ImageSize.Width, SmallImageList.ImageSize.Height)
                End If
                bounds = New Rectangle(bounds.X + SmallImageList.ImageSize.Width + 4, bounds.Y, Math.Max(0, bounds.Width - SmallImageList.ImageSize.Width - 4), bounds.Height)
            End If

            Dim flags As TextFormatFlags = TextFormatFlags.VerticalCenter Or TextFormatFlags.EndEllipsis Or TextFormatFlags.NoPrefix Or TextFormatFlags.SingleLine
            Select Case e.Header.TextAlign
                Case HorizontalAlignment.Right : flags = flags Or TextFormatFlags.Right
                Case HorizontalAlignment.Center : flags = flags Or TextFormatFlags.HorizontalCenter
            End Select
            TextRenderer.DrawText(e.Graphics, e.SubItem.Text, fnt, bounds, fore, flags)
            ' The drop bar: over the row the dragged items would go before, or under the last row.
            If e.ItemIndex = dropIndex Or e.ItemIndex = dropIndex - 1 And dropIndex = Items.Count Then
                Dim y As Integer = If(e.ItemIndex = dropIndex, e.Bounds.Top + 1, e.Bounds.Bottom - 1)
                Using bar As New Pen(DropBarColor, 2)
                    e.Graphics.DrawLine(bar, e.Bounds.Left, y, e.Bounds.Right, y)
                End Using
            End If
            MyBase.OnDrawSubItem(e)
        End Sub

    End Class

End Namespace
