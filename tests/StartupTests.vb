''' <summary>The program's start (frmProject_Shown) on a new machine: registration, then the estimate list.</summary>
Public Class StartupTests
    <Fact>
    Public Sub FirstStartRegistersAndReachesTheEstimateListInTrialMode()
        DataFolder.Fresh()
        Dim dir As String = myPath.Replace("\", "/")
        File.Delete(dir & "/brinoRel.mdb")
        File.Copy(Path.Combine(RepoRoot, "data", "iScope5_Empty.mdb"), dir & "/iScope5_Empty.mdb", True)
        File.Delete(dir & "/_S")
        mySettings = New clsSettings
        Dim opened As New List(Of String)
        Dim f As New frmProject
        Answering(Sub(d)
                      opened.Add(d.GetType().Name)
                      If TypeOf d Is frmRegister Then
                          Dim r = CType(d, frmRegister)
                          r.txtFirstName.Text = "Bob" : r.txtLastName.Text = "Stone" : r.txtEmail.Text = "bob@example.com"
                          r.btnRegister.PerformClick()
                      Else
                          Dismiss(d)
                      End If
                  End Sub,
                  Sub()
                      f.Show()
                      Pump(Function() fpw IsNot Nothing AndAlso Not fpw.Visible AndAlso colSections.Count > 0)
                  End Sub)
        Assert.Contains("frmRegister", opened)
        Assert.True(mySettings.CustomerNo > 0)
        Assert.True(mySettings.TrialMode)
        Assert.True(mySettings.ExpiryDate > Today.AddDays(29))
        Assert.True(File.Exists(dir & "/brinoRel.mdb"), "the first run copies the template")
        Assert.True(f.Visible)
        f.Dispose()
    End Sub
End Class
