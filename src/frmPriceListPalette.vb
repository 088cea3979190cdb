''' <summary>
''' Floating window for looking up the items of the current price list (P_ConnectionString) by
''' section. One palette is kept in fPalette and reused.
''' </summary>
Public Class frmPriceListPalette

    Private Sub frmPriceListPalette_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        PopulateSections()
    End Sub

    Private Sub PopulateSections()
        cboSection.Items.Clear()
        lvwItems.Items.Clear()
        ' colSections holds the sections of the current price list, as LoadSections read them.
        For Each s As clsSection In colSections
            cboSection.Items.Add(s.Section)
        Next
    End Sub

    ''' <summary>
    ''' Lists the shown (Included) codes of the chosen section.
    ''' </summary>
    Private Sub cboSection_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboSection.SelectedIndexChanged
        Dim I As Integer = 0
        lvwItems.Items.Clear()
        If cboSection.SelectedIndex < 0 Then Exit Sub
        Using conn As New OleDb.OleDbConnection(P_ConnectionString)
            Try
                conn.Open()
            Catch ex As Exception
                MsgBox("Unable to open database" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Database Error")
                Exit Sub
            End Try
            Try
                Dim cmd As New OleDb.OleDbCommand("SELECT [Code],[Definition],[Measure],[MaterialCostPer],[LaborCostPer] FROM [Codes] WHERE [Section]=? AND Included=1 ORDER BY [Code]", conn)
                cmd.Parameters.AddWithValue("@Section", cboSection.Text)
                Dim rdr As OleDb.OleDbDataReader = cmd.ExecuteReader(CommandBehavior.Default)
                lvwItems.BeginUpdate()
                While rdr.Read()
                    lvwItems.Items.Add(rdr.Item("Code").ToString)
                    lvwItems.Items(I).SubItems.Add(rdr.Item("Definition").ToString)
                    lvwItems.Items(I).SubItems.Add(rdr.Item("Measure").ToString)
                    lvwItems.Items(I).SubItems.Add(Format(Val(rdr.Item("MaterialCostPer").ToString), "###,##0.00"))
                    lvwItems.Items(I).SubItems.Add(Format(Val(rdr.Item("LaborCostPer").ToString), "###,##0.00"))
                    I += 1
                End While
                lvwItems.EndUpdate()
                rdr.Close()
            Catch ex As Exception
                lvwItems.EndUpdate()
            End Try
        End Using
    End Sub
End Class
