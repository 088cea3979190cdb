''' <summary>
''' Lets the user pick a three-level subsection for the codes listed in lvwCodes, filling each combo
''' with the distinct values found in the Codes table. Each combo is filtered by the section shown
''' in lblSection and by the text of the combos above it. Choosing or leaving cboSub1 refills
''' cboSub2, and cboSub2 in turn refills cboSub3. The caller sets OldSub1 to OldSub3 before showing
''' the form, and Shown copies them into the combos. Update then passes those old values and the new
''' combo text to MoveSubSection for every listed code.
''' </summary>
Public Class frmSubSection
    Public OldSub1 As String = ""
    Public OldSub2 As String = ""
    Public OldSub3 As String = ""
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Clears cboSub1 before connecting, so if the connection fails the list is left empty. Any
    ''' query error is swallowed, which keeps whatever items were added up to that point.
    ''' </summary>
    Sub PopulateCombo1()
        Dim cmdSelectSection As OleDb.OleDbCommand
        Dim strSelectSection As String = ""

        cboSub1.Items.Clear()

        ' The Using block closes the connection on every exit, including the early Exit Sub.
        Using conSel As New OleDb.OleDbConnection(P_ConnectionString)
            Try
                conSel.Open()
            Catch ex As Exception
                Exit Sub
            End Try

            strSelectSection = "SELECT DISTINCT Sub1 FROM Codes WHERE [Section]=? " & _
                                        "ORDER BY Sub1"

            Try
                cmdSelectSection = New OleDb.OleDbCommand(strSelectSection, _
                                                            conSel)
                ' OleDb binds "?" placeholders by position, so the AddWithValue calls must stay in
                ' the same order as the placeholders in the SQL.
                cmdSelectSection.Parameters.AddWithValue("?", lblSection.Text)

                With cmdSelectSection.ExecuteReader(CommandBehavior.Default)
                    While .Read
                        ' The null check must come first, because reading length on a DBNull value
                        ' would throw. Blank strings are also left out of the list.
                        If Not IsDBNull(.Item(0)) Then
                            If .Item(0).length > 0 Then
                                cboSub1.Items.Add(.Item(0))
                            End If
                        End If
                    End While
                    .Close()
                End With

            Catch ex As Exception

            End Try
        End Using
    End Sub
    ''' <summary>
    ''' Filters by cboSub1.Text rather than the selected item, so a value the user typed also
    ''' narrows the list.
    ''' </summary>
    Sub PopulateCombo2()
        Dim cmdSelectSection As OleDb.OleDbCommand
        Dim strSelectSection As String = ""

        cboSub2.Items.Clear()

        Using conSel As New OleDb.OleDbConnection(P_ConnectionString)
            Try
                conSel.Open()
            Catch ex As Exception
                Exit Sub
            End Try

            strSelectSection = "SELECT DISTINCT Sub2 FROM Codes WHERE [Section]=? " & _
                                        "AND Sub1=? " & _
                                        "ORDER BY Sub2"

            Try
                cmdSelectSection = New OleDb.OleDbCommand(strSelectSection, _
                                                            conSel)
                cmdSelectSection.Parameters.AddWithValue("?", lblSection.Text)
                cmdSelectSection.Parameters.AddWithValue("?", cboSub1.Text)

                With cmdSelectSection.ExecuteReader(CommandBehavior.Default)
                    While .Read
                        If Not IsDBNull(.Item(0)) Then
                            If .Item(0).length > 0 Then
                                cboSub2.Items.Add(.Item(0))
                            End If
                        End If
                    End While
                    .Close()
                End With

            Catch ex As Exception

            End Try
        End Using
    End Sub
    Sub PopulateCombo3()
        Dim cmdSelectSection As OleDb.OleDbCommand
        Dim strSelectSection As String = ""

        cboSub3.Items.Clear()

        Using conSel As New OleDb.OleDbConnection(P_ConnectionString)
            Try
                conSel.Open()
            Catch ex As Exception
                Exit Sub
            End Try

            ' For example, with section "A", Sub1 "X" and Sub2 "Y", this lists every distinct Sub3
            ' stored under A/X/Y.
            strSelectSection = "SELECT DISTINCT Sub3 FROM Codes WHERE [Section]=? " & _
                                        "AND Sub1=? " & _
                                        "AND Sub2=? " & _
                                        "ORDER BY Sub3"

            Try
                cmdSelectSection = New OleDb.OleDbCommand(strSelectSection, _
                                                            conSel)
                cmdSelectSection.Parameters.AddWithValue("?", lblSection.Text)
                cmdSelectSection.Parameters.AddWithValue("?", cboSub1.Text)
                cmdSelectSection.Parameters.AddWithValue("?", cboSub2.Text)

                With cmdSelectSection.ExecuteReader(CommandBehavior.Default)
                    While .Read
                        If Not IsDBNull(.Item(0)) Then
                            If .Item(0).length > 0 Then
                                cboSub3.Items.Add(.Item(0))
                            End If
                        End If
                    End While
                    .Close()
                End With

            Catch ex As Exception

            End Try
        End Using
    End Sub
    ''' <summary>
    ''' Runs when the form is first shown, so the Old values must be set before Show is called.
    ''' </summary>
    Private Sub frmSubSection_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        cboSub1.Text = OldSub1
        cboSub2.Text = OldSub2
        cboSub3.Text = OldSub3
    End Sub
    ''' <summary>
    ''' Both this handler and Validated refresh the next level, so picking from the list and typing
    ''' a value then leaving the box both update cboSub2.
    ''' </summary>
    Private Sub cboSub1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboSub1.SelectedIndexChanged
        Call PopulateCombo2()
    End Sub
    Private Sub cboSub1_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboSub1.Validated
        Call PopulateCombo2()
    End Sub
    Private Sub cboSub2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboSub2.SelectedIndexChanged
        Call PopulateCombo3()
    End Sub
    Private Sub cboSub2_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboSub2.Validated
        Call PopulateCombo3()
    End Sub
    ''' <summary>
    ''' An empty Sub1 returns without closing the form, while an empty Sub2 or Sub3 is allowed. Each
    ''' item's Tag is passed to MoveSubSection as the code to move.
    ''' </summary>
    Private Sub btnUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdate.Click
        If cboSub1.Text.Length = 0 Then Exit Sub

        For Each lvitm As ListViewItem In lvwCodes.Items
            MoveSubSection(lvitm.Tag, OldSub1, OldSub2, OldSub3, _
                           cboSub1.Text, cboSub2.Text, cboSub3.Text)
        Next

        Me.Close()
    End Sub
End Class
