' Stands in for gListviewControl.gListView, an outside list view control (not available): a
' ListView that draws its own rows (optionally in two alternating colours) and shows a text
' cursor while items are dragged.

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

        ' The list's own handler (ItemDrag) fills in the text and calls MakeCursor.
        Protected Overrides Sub OnItemDrag(ByVal e As ItemDragEventArgs)
            If gCursorVisible Then
                gCurrCursor = New gCursor.gCursor
                If MatchFont Then gCurrCursor.gFont = Font
            End If
            MyBase.OnItemDrag(e)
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
            MyBase.OnDrawSubItem(e)
        End Sub

    End Class

End Namespace
