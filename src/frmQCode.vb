''' <summary>
''' Lets the user add and delete bracketed codes tied to the scope code in iScopeCode, and shows
''' them in a list view. Each add or delete changes the stored codes, then calls LoadQCodes to
''' refill colQCodes and DisplayQCodes to rebuild the list from it. The public CodesDeleted flag is
''' set once any selected code has been deleted, so code outside the form can read it after closing.
''' </summary>
Public Class frmQCode
    Public iScopeCode As String = ""
    Public CodesDeleted As Boolean = False

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click

        ' Any brackets the user typed are stripped and the text is wrapped once, so "ABC" and
        ' "[ABC]" both become "[ABC]".
        txtQCode.Text = Replace(txtQCode.Text, "[", "")
        txtQCode.Text = Replace(txtQCode.Text, "]", "")
        txtQCode.Text = "[" & txtQCode.Text
        txtQCode.Text = txtQCode.Text & "]"

        ' Empty input becomes "[]", length 2, so this catches a missing code.
        If txtQCode.TextLength < 3 Then

            MsgBox("You need to enter a code", MsgBoxStyle.Exclamation, "Code is missing")
            Exit Sub

        End If

        If colQCodes.Contains(txtQCode.Text) Then

            MsgBox("You have already used this code. All codes must be unique.", MsgBoxStyle.Exclamation, "Code already used")
            Exit Sub

        End If

        AddQCode(txtQCode.Text, iScopeCode)
        LoadQCodes()
        DisplayQCodes()

    End Sub

    Private Sub DisplayQCodes()
        lvwQCodes.Items.Clear()

        For Each col As clsQCode In colQCodes

            lvwQCodes.Items.Add(col.QCode)
            ' The sub-items are the scope code, its definition and its measure, in that column
            ' order.
            lvwQCodes.Items(lvwQCodes.Items.Count - 1).SubItems.Add(col.iScopeCode)
            lvwQCodes.Items(lvwQCodes.Items.Count - 1).SubItems.Add(CodeDefinition(col.iScopeCode))
            lvwQCodes.Items(lvwQCodes.Items.Count - 1).SubItems.Add(CodeMeasure(col.iScopeCode, False))

        Next

    End Sub

    Private Sub frmQCode_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        DisplayQCodes()
        btnDelete.Enabled = False
    End Sub

    Private Sub lvwQCodes_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwQCodes.SelectedIndexChanged
        If lvwQCodes.SelectedItems.Count > 0 Then

            btnDelete.Enabled = True

        Else

            btnDelete.Enabled = False

        End If
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click

        Dim li As ListViewItem

        ' The style flags combine as 2 Or 1 = 3, which gives Yes, No and Cancel buttons, and only
        ' Yes goes on.
        If MsgBox("Are you sure you want to DELETE these codes?", MsgBoxStyle.AbortRetryIgnore Or MsgBoxStyle.OkCancel Or MsgBoxStyle.Question, "Confirm DELETE") <> MsgBoxResult.Yes Then Exit Sub

        For Each li In lvwQCodes.SelectedItems
            ' Each item's text is the bracketed code, which is used as the key to delete.
            DeleteQCode(li.Text)
            CodesDeleted = True
        Next

        LoadQCodes()
        DisplayQCodes()


    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Me.Close()
    End Sub
End Class
