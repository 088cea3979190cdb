Partial Public Class frmPreferences
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Lists the standard fixture groups (the level 0 rows of colStandardFixtures) with the
    ''' number of their sides against a wall.
    ''' </summary>
    Public Sub DisplayFixtureGroups()
        Dim I As Integer = 0
        lvwFixtureGroups.Items.Clear()
        For Each sf As clsStandardFixture In colStandardFixtures
            If sf.Level = 0 Then
                lvwFixtureGroups.Items.Add(sf.GroupName)
                lvwFixtureGroups.Items(I).SubItems.Add(CStr(sf.Walls))
                I += 1
            End If
        Next
    End Sub

    ''' <summary>
    ''' Uploads the shared statistics of every saved estimate. The cloud connection is fetched
    ''' first; without it nothing is sent.
    ''' </summary>
    Public Sub UploadEstimates()
        Dim fR As New frmRegister
        Dim s As String = fR.GetCloudConnectionString()
        fR.Dispose()
        If s <> "OK" Then Exit Sub

        Dim colNames As New Collection
        Using cn As New OleDb.OleDbConnection(ConnectionString)
            Try
                cn.Open()
            Catch ex As Exception
                Exit Sub
            End Try
            Try
                Dim dbCmd As New OleDb.OleDbCommand("SELECT ProjectName FROM Projects ORDER BY ProjectName", cn)
                Dim rst As OleDb.OleDbDataReader = dbCmd.ExecuteReader(CommandBehavior.Default)
                While rst.Read
                    colNames.Add(rst("ProjectName").ToString)
                End While
                rst.Close()
            Catch ex As Exception
            End Try
        End Using

        ' The progress, the estimate's name and Cancel show while it runs; Cancel sets bCancelled.
        prgUpload.Maximum = Math.Max(colNames.Count, 1)
        prgUpload.Value = 0
        prgUpload.Visible = True
        Label62.Visible = True
        btnCancel.Visible = True
        ' UpdateEstimateSharedData reads the estimate's tasks itself and needs only its name.
        For Each sName As String In colNames
            Label62.Text = sName
            Application.DoEvents()
            If bCancelled Then Exit For
            Dim p As New clsProject
            p.ProjectName = sName
            modCloud.UpdateEstimateSharedData(p)
            prgUpload.Value += 1
        Next
        prgUpload.Visible = False
        Label62.Visible = False
        btnCancel.Visible = False
    End Sub
End Class
