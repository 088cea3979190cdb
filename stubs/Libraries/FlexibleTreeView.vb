' Stands in for ARMSoft.FlexibleTreeView, an outside multi-column tree control (not available):
' a tree of nodes drawn in columns by node controls bound by name to the nodes' properties, with
' single and multiple selection, expanding and collapsing, and moving nodes by drag and drop.
Imports System.Collections.ObjectModel
Imports System.Drawing.Drawing2D
Imports System.Reflection
Imports ARMSoft.FlexibleTreeView.Column
Imports ARMSoft.FlexibleTreeView.NodeControls
Imports ARMSoft.FlexibleTreeView.Nodes
Imports ARMSoft.FlexibleTreeView.Themes

Namespace ARMSoft.FlexibleTreeView

    Public Enum eNodeSelectionMode
        [Single]
        Multiple
    End Enum

    ''' <summary>Selected nodes are always highlighted across the whole row.</summary>
    Public Enum eNodeHighlightMode
        WholeRow
    End Enum

    Public Enum eHoverStyle
        HoverText
    End Enum

    ''' <summary>Nodes are not expanded by hovering over them during a drag.</summary>
    Public Enum eDragAutoExpandMode
        DoNothing
    End Enum

    Public Class MouseActionArgs
        Inherits EventArgs

        Public ReadOnly Property Button As MouseButtons
        Public ReadOnly Property Location As Point

        Public Sub New(ByVal button As MouseButtons, ByVal location As Point)
            Me.Button = button
            Me.Location = location
        End Sub
    End Class

    Public Class SelectionChangedEventArgs
        Inherits EventArgs
    End Class

    Public Class ColumnSortOrderChangedEventArgs
        Inherits EventArgs
    End Class

    Public Class TreeOptions
        Public ReadOnly Property Selection As New TreeSelectionOptions
    End Class

    Public Class TreeSelectionOptions
        ''' <summary>Selected nodes are not highlighted while the tree has no focus.</summary>
        Public Property HideSelection As Boolean = True
        Public Property ValidateNodeSelection As Boolean
        Public Property HighlightMode As eNodeHighlightMode = eNodeHighlightMode.WholeRow
        Public Property HoverStyle As eHoverStyle = eHoverStyle.HoverText
        Public Property SelectionMode As eNodeSelectionMode = eNodeSelectionMode.Single
    End Class

    Public Class TreeDragDropOptions
        Public Property AllowDrag As Boolean
        Public Property AllowDrop As Boolean
        Public Property AutoCollapse As Boolean
        Public Property AutoExpandMode As eDragAutoExpandMode = eDragAutoExpandMode.DoNothing
    End Class

    ''' <summary>
    ''' Where dragged nodes would land. RealTargetNode is the node under the mouse (Nothing over
    ''' empty space); TargetNode is where they go (below the last row: the last top-level node).
    ''' Position is 0 to drop onto TargetNode, -1 before it and 1 after it.
    ''' </summary>
    Public Class TreeDragDropState
        Public Property TargetNode As Node
        Public Property RealTargetNode As Node
        Public Property Position As Integer
    End Class

    Public Class TreeColors
        Public ReadOnly Property Text As New TreeColorSet
    End Class

    Public Class TreeColorSet
        ''' <summary>Background of the node area while the tree is enabled and has the focus.</summary>
        Public Property EnabledFocused As Color = SystemColors.Window
    End Class

    ''' <summary>Selected rows are filled with the gradient; the focused row also gets the border.</summary>
    Public Class TreeFocusedNodeStyle
        Public Property BackgroundEnabledColor As New ColorGradient(SystemColors.Highlight)
        Public Property BorderEnabledColor As Color = SystemColors.Highlight
    End Class

    Public Class FlexibleTreeView
        Inherits Control

        Public Shadows Event MouseDown(ByVal sender As FlexibleTreeView, ByVal e As MouseActionArgs)
        Public Event SelectionChanged(ByVal sender As FlexibleTreeView, ByVal e As SelectionChangedEventArgs)
        ''' <summary>Raised when the user clicks the header of a Sortable column.</summary>
        Public Event ColumnSortOrderChanged(ByVal sender As FlexibleTreeView, ByVal e As ColumnSortOrderChangedEventArgs)

        Public ReadOnly Property Nodes As NodeCollection
        Public ReadOnly Property Columns As New List(Of TreeColumn)
        Public ReadOnly Property NodeControls As New List(Of NodeControl)
        Public ReadOnly Property Options As New TreeOptions
        Public ReadOnly Property DragDropOptions As New TreeDragDropOptions
        Public ReadOnly Property DragDropState As New TreeDragDropState
        Public ReadOnly Property Colors As New TreeColors
        Public ReadOnly Property FocusedNodeStyle As New TreeFocusedNodeStyle
        Public Property NodeIndent As Integer = 16
        Public Property PreferredNodeHeight As Integer = 18

        ' Width of the expand/collapse box in front of each node.
        Private Const GlyphWidth As Integer = 12

        Private ReadOnly selection As New List(Of Node)
        Private m_FocusedNode As Node
        Private anchorNode As Node
        Private updateCount As Integer
        Private ReadOnly vsb As New VScrollBar
        Private mouseDownNode As Node
        Private mouseDownPoint As Point
        Private pendingSingleSelect As Boolean
        Private dragging As Boolean
        Private dropAllowed As Boolean

        ' What a drag of this tree carries: the nodes being moved.
        Private Class NodeDragData
            Public Tree As FlexibleTreeView
            Public Nodes As List(Of Node)
        End Class

        Public Sub New()
            Nodes = New NodeCollection(Me, Nothing)
            SetStyle(ControlStyles.OptimizedDoubleBuffer Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.UserPaint Or ControlStyles.ResizeRedraw Or ControlStyles.Selectable, True)
            BackColor = SystemColors.Window
            AllowDrop = True
            vsb.Dock = DockStyle.Right
            vsb.Visible = False
            AddHandler vsb.ValueChanged, Sub(s, e) Invalidate()
            Controls.Add(vsb)
        End Sub

#Region " Selection "

        ''' <summary>The focused node if it is selected, else the first selected node. Setting it selects only that node.</summary>
        Public Property SelectedNode As Node
            Get
                If m_FocusedNode IsNot Nothing AndAlso selection.Contains(m_FocusedNode) Then Return m_FocusedNode
                If selection.Count > 0 Then Return selection(0)
                Return Nothing
            End Get
            Set(ByVal value As Node)
                If value Is Nothing And selection.Count = 0 Then Return
                If selection.Count = 1 AndAlso selection(0) Is value Then Return
                selection.Clear()
                If value IsNot Nothing Then
                    selection.Add(value)
                    anchorNode = value
                    FocusNode(value)
                End If
                NodesChanged()
                RaiseEvent SelectionChanged(Me, New SelectionChangedEventArgs)
            End Set
        End Property

        ''' <summary>The selected nodes in the order they were selected.</summary>
        Public ReadOnly Property SelectedNodesList As List(Of Node)
            Get
                Return New List(Of Node)(selection)
            End Get
        End Property

        Public ReadOnly Property SelectedNodes As List(Of Node)
            Get
                Return SelectedNodesList
            End Get
        End Property

        Public ReadOnly Property SelectedNodesCount As Integer
            Get
                Return selection.Count
            End Get
        End Property

        Public ReadOnly Property FocusedNode As Node
            Get
                Return m_FocusedNode
            End Get
        End Property

        Friend Function IsNodeSelected(ByVal n As Node) As Boolean
            Return selection.Contains(n)
        End Function

        Friend Sub DeselectNode(ByVal n As Node)
            If selection.Remove(n) Then
                NodesChanged()
                RaiseEvent SelectionChanged(Me, New SelectionChangedEventArgs)
            End If
        End Sub

        Friend Sub FocusNode(ByVal n As Node)
            m_FocusedNode = n
            EnsureVisible(n)
            NodesChanged()
        End Sub

        ' Shift+click: every visible row from the anchor to the clicked node.
        Private Sub SelectRange(ByVal fromNode As Node, ByVal toNode As Node)
            Dim rows As List(Of Node) = VisibleRows()
            Dim a As Integer = rows.IndexOf(fromNode)
            Dim b As Integer = rows.IndexOf(toNode)
            If a < 0 Then a = b
            selection.Clear()
            For i As Integer = Math.Min(a, b) To Math.Max(a, b)
                selection.Add(rows(i))
            Next
            ' The anchor stays first, as the node the range was selected from.
            selection.Remove(rows(a))
            selection.Insert(0, rows(a))
            m_FocusedNode = toNode
            NodesChanged()
            RaiseEvent SelectionChanged(Me, New SelectionChangedEventArgs)
        End Sub

#End Region

#Region " Layout "

        Public Sub BeginUpdate()
            updateCount += 1
        End Sub

        Public Sub EndUpdate()
            If updateCount > 0 Then updateCount -= 1
            NodesChanged()
        End Sub

        ' Called on every change of nodes, expansion or selection. Nodes no longer in the tree
        ' leave the selection.
        Friend Sub NodesChanged()
            selection.RemoveAll(Function(n) n.TreeView IsNot Me)
            If m_FocusedNode IsNot Nothing AndAlso m_FocusedNode.TreeView IsNot Me Then m_FocusedNode = Nothing
            If anchorNode IsNot Nothing AndAlso anchorNode.TreeView IsNot Me Then anchorNode = Nothing
            If updateCount = 0 Then
                UpdateScrollBar()
                Invalidate()
            End If
        End Sub

        Private Function VisibleRows() As List(Of Node)
            Dim rows As New List(Of Node)
            AddRows(Nodes, rows)
            Return rows
        End Function

        Private Shared Sub AddRows(ByVal list As NodeCollection, ByVal rows As List(Of Node))
            For Each n As Node In list
                rows.Add(n)
                If n.Expanded Then AddRows(n.Nodes, rows)
            Next
        End Sub

        Private ReadOnly Property HeaderHeight As Integer
            Get
                Return If(Columns.Count > 0, PreferredNodeHeight, 0)
            End Get
        End Property

        Private ReadOnly Property TopRow As Integer
            Get
                Return If(vsb.Visible, vsb.Value, 0)
            End Get
        End Property

        Private ReadOnly Property RowsInView As Integer
            Get
                Return Math.Max(1, (ClientSize.Height - HeaderHeight) \ PreferredNodeHeight)
            End Get
        End Property

        Private Sub UpdateScrollBar()
            Dim count As Integer = VisibleRows().Count
            If count > RowsInView Then
                vsb.Maximum = count - 1
                vsb.LargeChange = RowsInView
                If vsb.Value > count - RowsInView Then vsb.Value = count - RowsInView
                vsb.Visible = True
            Else
                vsb.Value = 0
                vsb.Visible = False
            End If
        End Sub

        ' Scrolls so that the node's row shows, expanding its parents first.
        Private Sub EnsureVisible(ByVal n As Node)
            Dim p As Node = n.Parent
            Do While p IsNot Nothing
                p.SetExpanded(True)
                p = p.Parent
            Loop
            UpdateScrollBar()
            If Not vsb.Visible Then Return
            Dim i As Integer = VisibleRows().IndexOf(n)
            If i < vsb.Value Then
                vsb.Value = i
            ElseIf i >= vsb.Value + RowsInView Then
                vsb.Value = i - RowsInView + 1
            End If
        End Sub

        ' Column 0 takes the width the other columns leave free.
        Private Function ColumnBounds() As List(Of Rectangle)
            Dim width As Integer = ClientSize.Width - If(vsb.Visible, vsb.Width, 0)
            Dim result As New List(Of Rectangle)
            If Columns.Count = 0 Then
                result.Add(New Rectangle(0, 0, width, 0))
                Return result
            End If
            Dim others As Integer = 0
            For i As Integer = 1 To Columns.Count - 1
                others += Columns(i).Width
            Next
            Dim x As Integer = 0
            For i As Integer = 0 To Columns.Count - 1
                Dim w As Integer = If(i = 0, Math.Max(Columns(0).Width, width - others), Columns(i).Width)
                result.Add(New Rectangle(x, 0, w, HeaderHeight))
                x += w
            Next
            Return result
        End Function

        Private Function ColumnIndexOf(ByVal nc As NodeControl) As Integer
            For i As Integer = 0 To Columns.Count - 1
                If Columns(i).Id = nc.ColumnId Then Return i
            Next
            Return If(Columns.Count = 0, 0, Math.Min(nc.ColumnId, Columns.Count - 1))
        End Function

        Public Function GetNodeAt(ByVal pt As Point) As Node
            If pt.Y < HeaderHeight Then Return Nothing
            Dim rows As List(Of Node) = VisibleRows()
            Dim i As Integer = (pt.Y - HeaderHeight) \ PreferredNodeHeight + TopRow
            If i >= 0 And i < rows.Count Then Return rows(i)
            Return Nothing
        End Function

        Private Function RowTop(ByVal n As Node) As Integer
            Return HeaderHeight + (VisibleRows().IndexOf(n) - TopRow) * PreferredNodeHeight
        End Function

        Private Function GlyphLeft(ByVal n As Node) As Integer
            Return n.Level * NodeIndent
        End Function

        Protected Overrides Sub OnResize(ByVal e As EventArgs)
            MyBase.OnResize(e)
            UpdateScrollBar()
        End Sub

#End Region

#Region " Painting "

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            Dim g As Graphics = e.Graphics
            g.Clear(If(Enabled And Focused, Colors.Text.EnabledFocused, BackColor))
            Dim cols As List(Of Rectangle) = ColumnBounds()

            For i As Integer = 0 To Columns.Count - 1
                Dim r As Rectangle = cols(i)
                g.FillRectangle(SystemBrushes.Control, r)
                g.DrawRectangle(SystemPens.ControlDark, r.X, r.Y, r.Width - 1, r.Height - 1)
                Dim textLeft As Integer = r.X + 2
                If Columns(i).Image IsNot Nothing Then
                    g.DrawImage(Columns(i).Image, r.X + 2, r.Y + 1, r.Height - 2, r.Height - 2)
                    textLeft += r.Height
                End If
                TextRenderer.DrawText(g, Columns(i).Text, Font, New Rectangle(textLeft, r.Y, r.Right - textLeft - 2, r.Height), ForeColor, AlignFlags(Columns(i).TextAlign))
            Next

            Dim rows As List(Of Node) = VisibleRows()
            Dim rowWidth As Integer = cols(cols.Count - 1).Right
            Dim showSelection As Boolean = Focused Or Not Options.Selection.HideSelection
            For i As Integer = TopRow To rows.Count - 1
                Dim y As Integer = HeaderHeight + (i - TopRow) * PreferredNodeHeight
                If y > ClientSize.Height Then Exit For
                Dim n As Node = rows(i)
                Dim rowRect As New Rectangle(0, y, rowWidth, PreferredNodeHeight)
                If showSelection And selection.Contains(n) Then
                    Using br As Brush = FocusedNodeStyle.BackgroundEnabledColor.CreateBrush(rowRect)
                        g.FillRectangle(br, rowRect)
                    End Using
                End If
                If n Is m_FocusedNode And Focused Then
                    Using pen As New Pen(FocusedNodeStyle.BorderEnabledColor)
                        g.DrawRectangle(pen, rowRect.X, rowRect.Y, rowRect.Width - 1, rowRect.Height - 1)
                    End Using
                End If

                Dim glyphX As Integer = cols(0).X + GlyphLeft(n)
                If n.Nodes.Count > 0 Then
                    Dim box As New Rectangle(glyphX + 1, y + (PreferredNodeHeight - 9) \ 2, 8, 8)
                    g.FillRectangle(SystemBrushes.Window, box)
                    g.DrawRectangle(SystemPens.ControlDark, box)
                    g.DrawLine(SystemPens.ControlText, box.X + 2, box.Y + 4, box.Right - 2, box.Y + 4)
                    If Not n.Expanded Then g.DrawLine(SystemPens.ControlText, box.X + 4, box.Y + 2, box.X + 4, box.Bottom - 2)
                End If

                Dim textColor As Color = If(Enabled, ForeColor, SystemColors.GrayText)
                For c As Integer = 0 To cols.Count - 1
                    Dim cell As Rectangle
                    If c = 0 Then
                        Dim left As Integer = glyphX + GlyphWidth + 2
                        cell = New Rectangle(left, y, Math.Max(0, cols(0).Right - left), PreferredNodeHeight)
                    Else
                        cell = New Rectangle(cols(c).X + 2, y, Math.Max(0, cols(c).Width - 4), PreferredNodeHeight)
                    End If
                    For Each nc As NodeControl In NodeControls
                        If ColumnIndexOf(nc) = c Then
                            Dim used As Integer = nc.Draw(g, n, cell, Font, textColor)
                            cell = New Rectangle(cell.X + used, cell.Y, Math.Max(0, cell.Width - used), cell.Height)
                        End If
                    Next
                Next
            Next

            ' Where dragged nodes would land: a frame round the target, or a line before or after it.
            If dragging And dropAllowed And DragDropState.TargetNode IsNot Nothing Then
                Dim y As Integer = RowTop(DragDropState.TargetNode)
                Using pen As New Pen(SystemColors.HotTrack, 2)
                    Select Case DragDropState.Position
                        Case 0 : g.DrawRectangle(pen, 1, y + 1, rowWidth - 2, PreferredNodeHeight - 2)
                        Case -1 : g.DrawLine(pen, 0, y, rowWidth, y)
                        Case Else : g.DrawLine(pen, 0, y + PreferredNodeHeight, rowWidth, y + PreferredNodeHeight)
                    End Select
                End Using
            End If
        End Sub

        Friend Shared Function AlignFlags(ByVal align As ContentAlignment) As TextFormatFlags
            Dim flags As TextFormatFlags = TextFormatFlags.VerticalCenter Or TextFormatFlags.SingleLine Or TextFormatFlags.EndEllipsis Or TextFormatFlags.NoPrefix
            Select Case align
                Case ContentAlignment.TopRight, ContentAlignment.MiddleRight, ContentAlignment.BottomRight
                    flags = flags Or TextFormatFlags.Right
                Case ContentAlignment.TopCenter, ContentAlignment.MiddleCenter, ContentAlignment.BottomCenter
                    flags = flags Or TextFormatFlags.HorizontalCenter
            End Select
            Return flags
        End Function

        Protected Overrides Sub OnGotFocus(ByVal e As EventArgs)
            MyBase.OnGotFocus(e)
            Invalidate()
        End Sub

        Protected Overrides Sub OnLostFocus(ByVal e As EventArgs)
            MyBase.OnLostFocus(e)
            Invalidate()
        End Sub

#End Region

#Region " Mouse "

        Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
            Focus()
            pendingSingleSelect = False
            mouseDownNode = Nothing
            Dim n As Node = GetNodeAt(e.Location)

            If e.Y < HeaderHeight And e.Button = MouseButtons.Left Then
                Dim cols As List(Of Rectangle) = ColumnBounds()
                For i As Integer = 0 To Columns.Count - 1
                    If cols(i).Contains(e.Location) And Columns(i).Sortable Then
                        RaiseEvent ColumnSortOrderChanged(Me, New ColumnSortOrderChangedEventArgs)
                    End If
                Next
            ElseIf n IsNot Nothing And e.Button = MouseButtons.Left Then
                Dim glyphX As Integer = ColumnBounds()(0).X + GlyphLeft(n)
                Dim multiple As Boolean = Options.Selection.SelectionMode = eNodeSelectionMode.Multiple
                If n.Nodes.Count > 0 And e.X >= glyphX And e.X < glyphX + GlyphWidth Then
                    n.Expanded = Not n.Expanded
                ElseIf multiple And (ModifierKeys And Keys.Control) = Keys.Control Then
                    If selection.Contains(n) Then
                        n.Deselect()
                    Else
                        selection.Add(n)
                        anchorNode = n
                        FocusNode(n)
                        RaiseEvent SelectionChanged(Me, New SelectionChangedEventArgs)
                    End If
                ElseIf multiple And (ModifierKeys And Keys.Shift) = Keys.Shift And anchorNode IsNot Nothing Then
                    SelectRange(anchorNode, n)
                Else
                    mouseDownNode = n
                    mouseDownPoint = e.Location
                    If selection.Contains(n) And selection.Count > 1 Then
                        ' Decided on MouseUp, so that the whole selection can be dragged.
                        pendingSingleSelect = True
                    Else
                        SelectedNode = n
                    End If
                End If
            End If

            MyBase.OnMouseDown(e)
            RaiseEvent MouseDown(Me, New MouseActionArgs(e.Button, e.Location))
        End Sub

        Protected Overrides Sub OnMouseMove(ByVal e As MouseEventArgs)
            MyBase.OnMouseMove(e)
            If mouseDownNode Is Nothing Or e.Button <> MouseButtons.Left Or Not DragDropOptions.AllowDrag Then Return
            If Math.Abs(e.X - mouseDownPoint.X) <= SystemInformation.DragSize.Width \ 2 And Math.Abs(e.Y - mouseDownPoint.Y) <= SystemInformation.DragSize.Height \ 2 Then Return
            pendingSingleSelect = False
            mouseDownNode = Nothing
            If selection.Count = 0 Then Return

            Dim data As New NodeDragData With {.Tree = Me, .Nodes = SelectedNodesList}
            dragging = True
            Try
                DoDragDrop(data, DragDropEffects.Move)
            Finally
                dragging = False
                dropAllowed = False
                DragDropState.TargetNode = Nothing
                DragDropState.RealTargetNode = Nothing
                Invalidate()
            End Try
        End Sub

        Protected Overrides Sub OnMouseUp(ByVal e As MouseEventArgs)
            If pendingSingleSelect AndAlso GetNodeAt(e.Location) Is mouseDownNode Then
                SelectedNode = mouseDownNode
            End If
            pendingSingleSelect = False
            mouseDownNode = Nothing
            MyBase.OnMouseUp(e)
        End Sub

        Protected Overrides Sub OnMouseDoubleClick(ByVal e As MouseEventArgs)
            MyBase.OnMouseDoubleClick(e)
            Dim n As Node = GetNodeAt(e.Location)
            If n IsNot Nothing AndAlso n.Nodes.Count > 0 AndAlso e.X >= ColumnBounds()(0).X + GlyphLeft(n) + GlyphWidth Then
                n.Expanded = Not n.Expanded
            End If
        End Sub

        Protected Overrides Sub OnMouseWheel(ByVal e As MouseEventArgs)
            MyBase.OnMouseWheel(e)
            If vsb.Visible Then
                vsb.Value = Math.Max(0, Math.Min(vsb.Maximum - vsb.LargeChange + 1, vsb.Value - e.Delta \ 40))
            End If
        End Sub

#End Region

#Region " Drag and drop "

        ' Works out DragDropState for the mouse position and offers Move; the DragOver handlers
        ' may then refuse it by changing e.Effect.
        Protected Overrides Sub OnDragOver(ByVal e As DragEventArgs)
            dropAllowed = False
            Dim data As NodeDragData = TryCast(e.Data.GetData(GetType(NodeDragData)), NodeDragData)
            If data Is Nothing OrElse data.Tree IsNot Me OrElse Not DragDropOptions.AllowDrop Then
                e.Effect = DragDropEffects.None
                Return
            End If

            Dim pt As Point = PointToClient(New Point(e.X, e.Y))
            If vsb.Visible Then
                If pt.Y < HeaderHeight + PreferredNodeHeight \ 2 And vsb.Value > 0 Then
                    vsb.Value -= 1
                ElseIf pt.Y > ClientSize.Height - PreferredNodeHeight \ 2 And vsb.Value < vsb.Maximum - vsb.LargeChange + 1 Then
                    vsb.Value += 1
                End If
            End If

            Dim real As Node = GetNodeAt(pt)
            Dim target As Node = real
            Dim position As Integer = 0
            If real Is Nothing Then
                target = If(Nodes.Count > 0, Nodes(Nodes.Count - 1), Nothing)
                position = 1
            Else
                Dim y As Integer = (pt.Y - HeaderHeight) Mod PreferredNodeHeight
                If y < PreferredNodeHeight \ 4 Then
                    position = -1
                ElseIf y >= PreferredNodeHeight - PreferredNodeHeight \ 4 Then
                    position = 1
                End If
            End If
            DragDropState.RealTargetNode = real
            DragDropState.TargetNode = target
            DragDropState.Position = position

            ' A node can't be dropped on or beside itself or into its own branch.
            Dim intoItself As Boolean = target Is Nothing
            For Each d As Node In data.Nodes
                Dim p As Node = target
                Do While p IsNot Nothing And Not intoItself
                    If p Is d Then intoItself = True
                    p = p.Parent
                Loop
            Next
            If intoItself Then
                e.Effect = DragDropEffects.None
            Else
                e.Effect = DragDropEffects.Move
                MyBase.OnDragOver(e)
                dropAllowed = (e.Effect And DragDropEffects.Move) = DragDropEffects.Move
            End If
            Invalidate()
        End Sub

        Protected Overrides Sub OnDragLeave(ByVal e As EventArgs)
            dropAllowed = False
            Invalidate()
            MyBase.OnDragLeave(e)
        End Sub

        ' Moves the dragged nodes to DragDropState's place, then raises DragDrop.
        Protected Overrides Sub OnDragDrop(ByVal e As DragEventArgs)
            Dim data As NodeDragData = TryCast(e.Data.GetData(GetType(NodeDragData)), NodeDragData)
            If data Is Nothing OrElse data.Tree IsNot Me OrElse Not dropAllowed Then Return
            dropAllowed = False

            Dim target As Node = DragDropState.TargetNode
            Dim position As Integer = DragDropState.Position
            Dim focused As Node = m_FocusedNode
            BeginUpdate()
            For Each d As Node In data.Nodes
                d.Owner.Remove(d)
                If position = 0 Then
                    target.Nodes.Add(d)
                Else
                    Dim list As NodeCollection = target.Owner
                    list.Insert(list.IndexOf(target) + If(position > 0, 1, 0), d)
                    ' The next node goes after this one, so the dragged nodes keep their order.
                    If position > 0 Then target = d
                End If
            Next
            If position = 0 Then target.SetExpanded(True)
            selection.Clear()
            selection.AddRange(data.Nodes)
            m_FocusedNode = focused
            EndUpdate()

            MyBase.OnDragDrop(e)
        End Sub

#End Region

    End Class

End Namespace

Namespace ARMSoft.FlexibleTreeView.Nodes

    ''' <summary>A node of the tree; its Nodes are its children.</summary>
    Public Class Node

        Public Property Text As String = ""
        Public Property Tag As String = ""
        Public ReadOnly Property Nodes As NodeCollection

        Private m_Expanded As Boolean

        Friend Property Parent As Node
        Friend Property Owner As NodeCollection

        Public Sub New()
            Nodes = New NodeCollection(Nothing, Me)
        End Sub

        Public Sub New(ByVal text As String)
            Me.New()
            Me.Text = text
        End Sub

        ''' <summary>The tree the node is in, Nothing while it is in none.</summary>
        Friend ReadOnly Property TreeView As FlexibleTreeView
            Get
                Dim n As Node = Me
                Do While n.Parent IsNot Nothing
                    n = n.Parent
                Loop
                Return If(n.Owner Is Nothing, Nothing, n.Owner.Tree)
            End Get
        End Property

        ''' <summary>0 for a top-level node, 1 for its children, and so on.</summary>
        Public ReadOnly Property Level As Integer
            Get
                Dim l As Integer = 0
                Dim p As Node = Parent
                Do While p IsNot Nothing
                    l += 1
                    p = p.Parent
                Loop
                Return l
            End Get
        End Property

        Public Property Expanded As Boolean
            Get
                Return m_Expanded
            End Get
            Set(ByVal value As Boolean)
                SetExpanded(value)
                If TreeView IsNot Nothing Then TreeView.NodesChanged()
            End Set
        End Property

        Friend Sub SetExpanded(ByVal value As Boolean)
            m_Expanded = value
        End Sub

        Public ReadOnly Property IsSelected As Boolean
            Get
                Return TreeView IsNot Nothing AndAlso TreeView.IsNodeSelected(Me)
            End Get
        End Property

        ''' <summary>Adds the node to a FlexibleTreeView (as a top-level node) or to a parent Node.</summary>
        Public Sub AttachTo(ByVal target As Object)
            If Owner IsNot Nothing Then Owner.Remove(Me)
            If TypeOf target Is FlexibleTreeView Then
                CType(target, FlexibleTreeView).Nodes.Add(Me)
            Else
                CType(target, Node).Nodes.Add(Me)
            End If
        End Sub

        ''' <summary>Expands the node; with Recursive also every node below it.</summary>
        Public Sub ExpandChildren(ByVal Recursive As Boolean)
            SetExpanded(True)
            If Recursive Then
                For Each child As Node In Nodes
                    child.ExpandChildren(True)
                Next
            End If
            If TreeView IsNot Nothing Then TreeView.NodesChanged()
        End Sub

        ''' <summary>Makes this the tree's focused node, without changing the selection.</summary>
        Public Sub Focus()
            If TreeView IsNot Nothing Then TreeView.FocusNode(Me)
        End Sub

        Public Sub Deselect()
            If TreeView IsNot Nothing Then TreeView.DeselectNode(Me)
        End Sub

    End Class

    ''' <summary>The child nodes of a node, or the top-level nodes of a tree.</summary>
    Public Class NodeCollection
        Inherits Collection(Of Node)

        Private ReadOnly m_Tree As FlexibleTreeView
        Private ReadOnly m_Parent As Node

        Friend Sub New(ByVal tree As FlexibleTreeView, ByVal parent As Node)
            m_Tree = tree
            m_Parent = parent
        End Sub

        Friend ReadOnly Property Tree As FlexibleTreeView
            Get
                Return If(m_Tree, If(m_Parent Is Nothing, Nothing, m_Parent.TreeView))
            End Get
        End Property

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As Node)
            MyBase.InsertItem(index, item)
            item.Parent = m_Parent
            item.Owner = Me
            Changed()
        End Sub

        Protected Overrides Sub RemoveItem(ByVal index As Integer)
            Dim item As Node = Me(index)
            MyBase.RemoveItem(index)
            item.Parent = Nothing
            item.Owner = Nothing
            Changed()
        End Sub

        Protected Overrides Sub ClearItems()
            For Each item As Node In Me
                item.Parent = Nothing
                item.Owner = Nothing
            Next
            MyBase.ClearItems()
            Changed()
        End Sub

        Protected Overrides Sub SetItem(ByVal index As Integer, ByVal item As Node)
            RemoveItem(index)
            InsertItem(index, item)
        End Sub

        Private Sub Changed()
            If Tree IsNot Nothing Then Tree.NodesChanged()
        End Sub

    End Class

End Namespace

Namespace ARMSoft.FlexibleTreeView.Column

    Public Class TreeColumn
        Public Property Id As Integer
        Public Property Name As String = ""
        Public Property Text As String = ""
        Public Property Image As Image
        Public Property Width As Integer = 100
        Public Property Sortable As Boolean
        Public Property TextAlign As ContentAlignment = ContentAlignment.MiddleLeft
    End Class

End Namespace

Namespace ARMSoft.FlexibleTreeView.NodeControls

    ''' <summary>
    ''' Draws one value of each node in column ColumnId: the node's property (or field) named by
    ''' DataFieldName, read by reflection so that classes inheriting Node can add their own.
    ''' </summary>
    Public MustInherit Class NodeControl
        Public Property ColumnId As Integer
        Public Property ContentAlign As ContentAlignment = ContentAlignment.MiddleLeft
        Public Property DataFieldName As String = ""
        ''' <summary>Takes all the width the column has left, instead of the value's own width.</summary>
        Public Property FillFreeSpace As Boolean

        ''' <summary>Adds the control to the tree; it replaces one of its kind already there for the same column and field.</summary>
        Public Sub AttachTo(ByVal tree As FlexibleTreeView)
            tree.NodeControls.RemoveAll(Function(c) c.GetType() Is Me.GetType() AndAlso c.ColumnId = ColumnId AndAlso c.DataFieldName = DataFieldName)
            tree.NodeControls.Add(Me)
            tree.Invalidate()
        End Sub

        Protected Function GetValue(ByVal n As Node) As Object
            Dim t As Type = n.GetType()
            Dim flags As BindingFlags = BindingFlags.Public Or BindingFlags.Instance Or BindingFlags.IgnoreCase Or BindingFlags.DeclaredOnly
            Do While t IsNot Nothing
                Dim p As PropertyInfo = t.GetProperty(DataFieldName, flags)
                If p IsNot Nothing Then Return p.GetValue(n, Nothing)
                Dim f As FieldInfo = t.GetField(DataFieldName, flags)
                If f IsNot Nothing Then Return f.GetValue(n)
                t = t.BaseType
            Loop
            Return Nothing
        End Function

        ''' <summary>Draws the node's value at the left of bounds and returns the width used.</summary>
        Friend MustOverride Function Draw(ByVal g As Graphics, ByVal n As Node, ByVal bounds As Rectangle, ByVal font As Font, ByVal foreColor As Color) As Integer
    End Class

    Public Class NodeImage
        Inherits NodeControl

        Public Sub New()
            DataFieldName = "Image"
        End Sub

        Friend Overrides Function Draw(ByVal g As Graphics, ByVal n As Node, ByVal bounds As Rectangle, ByVal font As Font, ByVal foreColor As Color) As Integer
            Dim img As Image = TryCast(GetValue(n), Image)
            If img Is Nothing Then Return 0
            Dim size As Integer = Math.Min(16, bounds.Height - 2)
            g.DrawImage(img, bounds.X, bounds.Y + (bounds.Height - size) \ 2, size, size)
            Return size + 3
        End Function
    End Class

    Public Class NodeTextBox
        Inherits NodeControl

        Public Sub New()
            DataFieldName = "Text"
        End Sub

        Friend Overrides Function Draw(ByVal g As Graphics, ByVal n As Node, ByVal bounds As Rectangle, ByVal font As Font, ByVal foreColor As Color) As Integer
            Dim text As String = Convert.ToString(GetValue(n))
            Dim width As Integer = bounds.Width
            If Not FillFreeSpace Then width = Math.Min(width, TextRenderer.MeasureText(text, font).Width + 4)
            TextRenderer.DrawText(g, text, font, New Rectangle(bounds.X, bounds.Y, width, bounds.Height), foreColor, FlexibleTreeView.AlignFlags(ContentAlign))
            Return width
        End Function
    End Class

End Namespace

Namespace ARMSoft.FlexibleTreeView.Themes

    ''' <summary>A fill that fades from a light tint at the top to the colour at the bottom.</summary>
    Public Class ColorGradient
        Private ReadOnly m_Color As Color

        Public Sub New(ByVal color As Color)
            m_Color = color
        End Sub

        Friend Function CreateBrush(ByVal bounds As Rectangle) As Brush
            If bounds.Height <= 0 Or bounds.Width <= 0 Then Return New SolidBrush(m_Color)
            Return New LinearGradientBrush(bounds, ControlPaint.LightLight(m_Color), m_Color, LinearGradientMode.Vertical)
        End Function
    End Class

End Namespace
