''' <summary>
''' Searches the line items of my saved estimates (the local Tasks table). Found items can be
''' corrected or deleted in their estimates, and collected in lvwCart for pasting into the room.
''' With SingleItemSearch set, it lists every occurrence in this estimate of the item whose
''' description is in txtKeywords1.
''' </summary>
Public Class frmMyEstimates
    ''' <summary>
    ''' Set before showing: True lists the occurrences of one item in myProject.
    ''' </summary>
    Public SingleItemSearch As Boolean = False
    ''' <summary>
    ''' True once a saved task was changed or deleted, so the caller reloads the estimate.
    ''' </summary>
    Public RefreshTasks As Boolean = False
    ''' <summary>
    ''' The task behind each result row, which btnAddToCart puts into the cart row's Tag.
    ''' </summary>
    Private Found As New Dictionary(Of ListViewItem, clsTask)

    Private Sub frmMyEstimates_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        If SingleItemSearch Then
            ' The caller does not read the cart in this mode.
            Me.Text = "All occurrences of this item in " & myProject.ProjectName
            lblCart.Visible = False
            lvwCart.Visible = False
            btnAddToCart.Visible = False
            btnRemoveFromCart.Visible = False
            btnOK.Visible = False
            Search()
        End If
    End Sub

    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        Search()
    End Sub

    Private Sub Search()
        Dim SQL As String
        Dim Words() As String = Split(Trim(txtKeywords1.Text), " ")
        Dim colSeen As New Collection
        Dim I As Integer = 0

        lvwResults.Items.Clear()
        Found.Clear()
        If Trim(txtKeywords1.Text).Length = 0 Then Exit Sub

        Using cn As New OleDb.OleDbConnection(ConnectionString)
            Try
                cn.Open()
            Catch ex As Exception
                MsgBox("Unable to open database" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Database Error")
                Exit Sub
            End Try

            Try
                SQL = "SELECT ProjectName,Building,RoomName,TaskID,Section,Code,Process,Definition,Quantifier,MaterialCostPer,LaborCostPer,UserMaterialCostPer,UserLaborCostPer,Measure FROM Tasks WHERE "
                Dim colValues As New Collection
                If SingleItemSearch Then
                    SQL &= "Definition=? AND ProjectName=?"
                    colValues.Add(txtKeywords1.Text)
                    colValues.Add(myProject.ProjectName)
                Else
                    ' Every word must appear in the description or the code.
                    Dim sWhere As String = ""
                    For Each w As String In Words
                        If w.Length = 0 Then Continue For
                        If sWhere.Length > 0 Then sWhere &= " AND "
                        sWhere &= "(Definition LIKE ? OR Code LIKE ?)"
                        colValues.Add("%" & w & "%")
                        colValues.Add("%" & w & "%")
                    Next
                    SQL &= sWhere
                End If
                SQL &= " ORDER BY ProjectName,Building,RoomName,TaskID"

                ' The values are bound in the order of the ? markers.
                Dim cmd As New OleDb.OleDbCommand(SQL, cn)
                For Each v As String In colValues
                    cmd.Parameters.AddWithValue("@Value", v)
                Next

                Dim rdr As OleDb.OleDbDataReader = cmd.ExecuteReader(CommandBehavior.Default)
                lvwResults.BeginUpdate()
                While rdr.Read()
                    Dim sMat As String = Format(Val(rdr("UserMaterialCostPer").ToString), "0.00")
                    Dim sLab As String = Format(Val(rdr("UserLaborCostPer").ToString), "0.00")

                    ' Without the duplicates preference, an item already listed with the same
                    ' code, description and costs is shown once.
                    If Not SingleItemSearch And Not myPreferences.SearchShowDuplicates Then
                        Dim sKey As String = UCase(rdr("Code").ToString & "|" & rdr("Definition").ToString & "|" & sMat & "|" & sLab)
                        If colSeen.Contains(sKey) Then Continue While
                        colSeen.Add(sKey, sKey)
                    End If

                    ' Columns 3 to 9 are the ones the caller rebuilds a task from.
                    Found(lvwResults.Items.Add(rdr("ProjectName").ToString)) = New clsTask With {.Section = rdr("Section").ToString, .Code = rdr("Code").ToString, _
                        .Process = rdr("Process").ToString, .Definition = rdr("Definition").ToString, .Quantifier = rdr("Quantifier").ToString, _
                        .Measure = rdr("Measure").ToString, .MaterialCostPer = Val(rdr("MaterialCostPer").ToString), .LaborCostPer = Val(rdr("LaborCostPer").ToString), _
                        .UserMaterialCostPer = CSng(sMat), .UserLaborCostPer = CSng(sLab)}
                    lvwResults.Items(I).SubItems.Add(rdr("Building").ToString)
                    lvwResults.Items(I).SubItems.Add(rdr("RoomName").ToString)
                    lvwResults.Items(I).SubItems.Add(rdr("Section").ToString)
                    lvwResults.Items(I).SubItems.Add(rdr("Code").ToString)
                    lvwResults.Items(I).SubItems.Add(rdr("Definition").ToString)
                    lvwResults.Items(I).SubItems.Add(rdr("Quantifier").ToString)
                    lvwResults.Items(I).SubItems.Add(sMat)
                    lvwResults.Items(I).SubItems.Add(sLab)
                    lvwResults.Items(I).SubItems.Add(rdr("Measure").ToString)
                    lvwResults.Items(I).Tag = rdr("TaskID")
                    I += 1
                End While
                lvwResults.EndUpdate()
                rdr.Close()
            Catch ex As Exception
                lvwResults.EndUpdate()
                MsgBox("Search failed" & vbCrLf & ex.Message, MsgBoxStyle.Exclamation, "Search my Estimates")
            End Try
        End Using
        lblFound.Text = lvwResults.Items.Count & " items found"
    End Sub

    Private Sub lvwResults_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwResults.SelectedIndexChanged
        If lvwResults.SelectedItems.Count <> 1 Then Exit Sub
        txtDefinition.Text = lvwResults.SelectedItems(0).SubItems(5).Text
        txtQuantifier.Text = lvwResults.SelectedItems(0).SubItems(6).Text
        txtMaterial.Text = lvwResults.SelectedItems(0).SubItems(7).Text
        txtLabor.Text = lvwResults.SelectedItems(0).SubItems(8).Text
    End Sub

    ''' <summary>
    ''' Writes the description, quantifier and costs to every selected item in its estimate.
    ''' </summary>
    Private Sub btnUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdate.Click
        If lvwResults.SelectedItems.Count = 0 Then Exit Sub
        If Not IsNumeric(txtMaterial.Text) Or Not IsNumeric(txtLabor.Text) Then
            MsgBox("Please enter the costs as numbers only", MsgBoxStyle.Exclamation, "Update Items")
            Exit Sub
        End If
        For Each lvi As ListViewItem In lvwResults.SelectedItems
            UpdateTask(lvi.SubItems(0).Text, lvi.SubItems(1).Text, lvi.SubItems(2).Text, lvi.Tag, txtDefinition.Text, txtQuantifier.Text, CSng(txtMaterial.Text), CSng(txtLabor.Text))
        Next
        RefreshTasks = True
        Search()
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        If lvwResults.SelectedItems.Count = 0 Then Exit Sub
        If MsgBox("Are you sure you want to delete " & IIf(lvwResults.SelectedItems.Count = 1, "this item", "these items") & " from " & IIf(SingleItemSearch, "this estimate", "your estimates"), MsgBoxStyle.Question + MsgBoxStyle.YesNoCancel, "Confirm DELETE") <> MsgBoxResult.Yes Then Exit Sub
        For Each lvi As ListViewItem In lvwResults.SelectedItems
            DeleteTask(lvi.SubItems(0).Text, lvi.SubItems(1).Text, lvi.SubItems(2).Text, lvi.Tag)
        Next
        RefreshTasks = True
        Search()
    End Sub

    ''' <summary>
    ''' Cart rows copy the result columns and carry the found task in their Tag, which the caller
    ''' pastes.
    ''' </summary>
    Private Sub btnAddToCart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddToCart.Click
        For Each lvi As ListViewItem In lvwResults.SelectedItems
            Dim NewItem As ListViewItem = CType(lvi.Clone, ListViewItem)
            NewItem.Tag = Found(lvi)
            lvwCart.Items.Add(NewItem)
        Next
    End Sub

    Private Sub btnRemoveFromCart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemoveFromCart.Click
        For Each lvi As ListViewItem In lvwCart.SelectedItems
            lvwCart.Items.Remove(lvi)
        Next
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        If lvwCart.Items.Count = 0 Then
            MsgBox("Add the items to paste to the cart first", MsgBoxStyle.Exclamation, "Search my Estimates")
            Exit Sub
        End If
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub
End Class
