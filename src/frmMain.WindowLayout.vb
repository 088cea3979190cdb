Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Lays the side panel, the room panel, its tabs and the task list out to the window's size,
    ''' as frmProject's SizeControls does for the estimate list. The building summary list takes
    ''' the place of the tabs, which are hidden while a building is selected; the help strip stays
    ''' at the bottom of the task page, under the task list.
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
        lvwAllTasks.Location = myTabs.Location
        lvwAllTasks.Size = myTabs.Size
        lvwTasks.Width = pnlTasks.ClientSize.Width - lvwTasks.Left - 5
        pnlHelp.Top = pnlTasks.ClientSize.Height - pnlHelp.Height
        lvwTasks.Height = pnlHelp.Top - lvwTasks.Top - 5
        SetTaskColumns()
    End Sub

    ''' <summary>
    ''' The task list's columns, named as DisplayTasks names the sub-items and with the widths kept
    ''' in colTaskWidths. Without depreciation the Dp and ACV columns are left out and the totals
    ''' are "Mat Ttl", "Lab Ttl" and "Total", whose widths are kept under the RCV names. Tax and OP
    ''' are sized by ClearTaskFields. The columns are rebuilt only when the model changed.
    ''' </summary>
    Private Sub SetTaskColumns()
        Dim names As New List(Of String) From {"Tax", "OP", "Sec", "Code", "Pr", "Quant", "Qty", "UOM", "Desc", "MatUnit", "LabUnit"}
        If myPreferences.DepreciationModel > 0 Then
            names.AddRange({"Dp", "MatRCV", "LabRCV", "MatACV", "LabACV", "TotACV", "TotRCV"})
        Else
            names.AddRange({"Mat Ttl", "Lab Ttl", "Total"})
        End If
        names.Add("Notes")
        If lvwTasks.Columns.Count = names.Count AndAlso lvwTasks.Columns.ContainsKey(names(11)) Then Exit Sub

        lvwTasks.Columns.Clear()
        For Each n As String In names
            Dim key As String = n
            Select Case n
                Case "Mat Ttl" : key = "MatRCV"
                Case "Lab Ttl" : key = "LabRCV"
                Case "Total" : key = "TotRCV"
            End Select
            Dim col As ColumnHeader = lvwTasks.Columns.Add(n, n, If(colTaskWidths.Contains(key), CInt(colTaskWidths(key)), 30))
            Select Case n
                Case "Tax", "OP", "Sec", "Code", "Pr", "Quant", "UOM", "Desc", "Notes"
                Case Else : col.TextAlign = HorizontalAlignment.Right
            End Select
        Next
    End Sub
End Class
