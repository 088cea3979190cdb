''' <summary>
''' Adds, edits and deletes the bill-to clients kept in colBillTo. The name is the key, so editing
''' changes the other details of a client; a new name adds a new client.
''' </summary>
Public Class frmBillToClients

    ''' <summary>
    ''' The list is rebuilt each time the form is shown, so it reflects the clients as they stand in
    ''' the database.
    ''' </summary>
    Private Sub frmBillToClients_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        PopulateCombo()
    End Sub

    ''' <summary>
    ''' Item 0 is always "Add New", followed by the clients in colBillTo.
    ''' </summary>
    Private Sub PopulateCombo()
        ' colBillTo is reloaded first, so the combo lists what the last save or delete left.
        modDB.LoadBillTo()
        ' The details stay hidden until an entry is picked; the selection handler shows them
        ' again.
        grpBillTo.Visible = False
        cboBillTo.Items.Clear()
        cboBillTo.Items.Add("Add New")
        For Each B As clsBillTo In colBillTo
            cboBillTo.Items.Add(B.Name)
        Next
    End Sub

    Private Sub cboBillTo_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboBillTo.SelectedIndexChanged
        ' An emptied or unselected combo has index -1, with no entry to show.
        If cboBillTo.SelectedIndex = -1 Then Exit Sub

        txtName.Text = ""
        txtAddress.Text = ""
        txtCity.Text = ""
        txtState.Text = ""
        txtZIP.Text = ""
        txtBusinessPhone.Text = ""
        txtCellPhone.Text = ""

        ' "Add New" starts from blank fields with an editable name, and there is nothing to
        ' delete.
        If cboBillTo.SelectedIndex = 0 Then
            txtName.Enabled = True
            btnDelete.Visible = False
        Else
            For Each B As clsBillTo In colBillTo
                ' When no client matches, the fields stay blank.
                If B.Name = cboBillTo.SelectedItem Then
                    txtName.Text = B.Name
                    txtAddress.Text = B.Address
                    txtCity.Text = B.City
                    txtState.Text = B.State
                    txtZIP.Text = B.ZIP
                    txtBusinessPhone.Text = B.BusinessPhone
                    txtCellPhone.Text = B.CellPhone
                    Exit For
                End If
            Next
            ' SaveBillTo finds the row by name, so an existing client keeps its name.
            txtName.Enabled = False
            btnDelete.Visible = True
        End If
        grpBillTo.Visible = True
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        If Trim(txtName.Text).Length = 0 Then
            MsgBox("A client must have a name", MsgBoxStyle.Exclamation, "Missing Name")
            Exit Sub
        End If
        ' Only a new client is checked. The trimmed name is compared exactly and case-sensitively
        ' against every item, so "Add New" itself is refused too.
        If cboBillTo.SelectedIndex = 0 And cboBillTo.Items.Contains(Trim(txtName.Text)) Then
            MsgBox("A client with that name already exists", MsgBoxStyle.Exclamation, "Name conflict")
            Exit Sub
        End If

        Dim BT As New clsBillTo
        BT.Name = Trim(txtName.Text)
        BT.Address = txtAddress.Text
        BT.City = txtCity.Text
        BT.State = txtState.Text
        BT.ZIP = txtZIP.Text
        BT.BusinessPhone = txtBusinessPhone.Text
        BT.CellPhone = txtCellPhone.Text
        modDB.SaveBillTo(BT)

        ' Reselecting the saved name runs the selection handler, which shows the saved details
        ' with the name locked.
        PopulateCombo()
        cboBillTo.SelectedItem = BT.Name
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        ' Index 0 ("Add New") and -1 (nothing chosen) have no client to delete.
        If cboBillTo.SelectedIndex < 1 Then Exit Sub
        If MsgBox("Are you sure you want to delete " & cboBillTo.Text, MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Confirm DELETE") <> MsgBoxResult.Yes Then Exit Sub
        modDB.DeleteBillTo(cboBillTo.Text)
        ' Nothing is selected after the reload, so the details stay hidden.
        PopulateCombo()
    End Sub
End Class
