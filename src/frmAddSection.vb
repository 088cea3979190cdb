''' <summary>
''' Dialog that either adds a section or renames an existing one, chosen by the public Add flag the
''' caller sets. In edit mode, txtSection.Tag must hold the section's current name. The name is
''' trimmed and must be non-empty. The duplicate check compares case-insensitively against that
''' original, so keeping the same name passes. On success, DialogResult becomes OK, which closes the
''' modal dialog.
''' </summary>
Public Class frmAddSection
    Public Add As Boolean

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        If Trim(txtSection.Text).Length = 0 Then
            MsgBox("A Section must have a name", MsgBoxStyle.Exclamation, "Missing Name")
            Exit Sub
        End If

        If SectionExists(Trim(txtSection.Text)) And Add = True Then
            MsgBox("A Section with that name already exists", MsgBoxStyle.Exclamation, "Name conflict")
            Exit Sub
        End If


        If SectionExists(Trim(txtSection.Text)) And Add = False And UCase(txtSection.Tag) <> UCase(Trim(txtSection.Text)) Then
            MsgBox("A Section with that name already exists", MsgBoxStyle.Exclamation, "Name conflict")
            Exit Sub
        End If

        If Add = True Then
            AddNewSection(Trim(txtSection.Text), txtDescription.Text)
        Else
            UpdateSection(txtSection.Tag, Trim(txtSection.Text), txtDescription.Text)
        End If


        Me.DialogResult = Windows.Forms.DialogResult.OK

    End Sub

    Private Sub frmAddSection_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown

    End Sub
End Class
