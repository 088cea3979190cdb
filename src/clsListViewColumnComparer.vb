''' <summary>
''' Sorts ListView items on one column (ListViewItemSorter): numbers by value when both texts are
''' numbers, dates as dates when both are dates, otherwise text. Descending reverses the order.
''' </summary>
Public Class clsListViewColumnComparer
    Implements System.Collections.IComparer

    Private m_Column As Integer
    Private m_Order As SortOrder

    Public Sub New(ByVal column As Integer, ByVal order As SortOrder)
        m_Column = column
        m_Order = order
    End Sub

    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements System.Collections.IComparer.Compare
        Dim textX As String = ColumnText(CType(x, ListViewItem))
        Dim textY As String = ColumnText(CType(y, ListViewItem))
        Dim result As Integer
        Dim numX, numY As Double
        Dim dateX, dateY As Date

        If Double.TryParse(textX, Globalization.NumberStyles.Any, Globalization.CultureInfo.CurrentCulture, numX) AndAlso _
           Double.TryParse(textY, Globalization.NumberStyles.Any, Globalization.CultureInfo.CurrentCulture, numY) Then
            result = numX.CompareTo(numY)
        ElseIf Date.TryParse(textX, dateX) AndAlso Date.TryParse(textY, dateY) Then
            result = dateX.CompareTo(dateY)
        Else
            result = String.Compare(textX, textY, StringComparison.CurrentCultureIgnoreCase)
        End If

        If m_Order = SortOrder.Descending Then result = -result
        Return result
    End Function

    ''' <summary>
    ''' An item with fewer sub-items than the column sorts as empty text.
    ''' </summary>
    Private Function ColumnText(ByVal item As ListViewItem) As String
        If m_Column < item.SubItems.Count Then Return item.SubItems(m_Column).Text
        Return ""
    End Function

End Class
