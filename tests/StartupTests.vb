''' <summary>The program's start (frmProject_Shown) on a new machine: registration, then the estimate list; and the whole program run as its start command runs it.</summary>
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

    ''' <summary>
    ''' Runs the program as the start command does (My.Application.Run: Startup, frmProject_Shown)
    ''' while handler answers its dialogs, and act on the estimate list once it is ready. Returns when
    ''' the program has ended; a program still running after a minute ends the test process.
    ''' </summary>
    Private Shared Sub RunProgram(ByVal handler As Action(Of Form), ByVal act As Action(Of frmProject))
        DataFolder.Fresh()
        Registered()
        colSections.Clear()
        Dim watchdog As New Threading.Timer(Sub(state) Environment.Exit(1), Nothing, 60000, Threading.Timeout.Infinite)
        Dim t As New Timer With {.Interval = 200}
        AddHandler t.Tick, Sub()
                               If fpw Is Nothing OrElse fpw.Visible OrElse colSections.Count = 0 Then Exit Sub
                               t.Stop()
                               act(Application.OpenForms.OfType(Of frmProject).Single())
                           End Sub
        t.Start()
        Answering(handler, Sub() Global.iScopeWebService.My.MyProject.Application.Run(New String() {}))
        watchdog.Dispose()
    End Sub

    <Fact>
    Public Sub ClosedDialogsLeftToTheCollectorLayNoFormOutOnItsThread()
        Dim ui As Threading.Thread = Threading.Thread.CurrentThread
        Dim elsewhere As Boolean = False
        RunProgram(Sub(d)
                       If TypeOf d Is frmDBBackup Then
                           AddHandler d.Layout, Sub() elsewhere = elsewhere OrElse Threading.Thread.CurrentThread IsNot ui
                           CType(d, frmDBBackup).btnOK.PerformClick() ' "Backup completed", shown over the dialog
                       Else
                           Dismiss(d)
                       End If
                   End Sub,
                   Sub(p)
                       p.DatabaseBackUpToolStripMenuItem.PerformClick() ' the caller drops the closed dialog
                       Dim later As New Timer With {.Interval = 500}
                       AddHandler later.Tick, Sub()
                                                  later.Stop()
                                                  GC.Collect()
                                                  GC.WaitForPendingFinalizers()
                                                  p.Close()
                                              End Sub
                       later.Start()
                   End Sub)
        ' On the finalizer thread the layout's Font.GetHeight can fail, which ends the process.
        Assert.False(elsewhere, "a form was laid out on the finalizer thread")
    End Sub

    <Fact>
    Public Sub AFullRestoreEndsTheProgram()
        RunProgram(Sub(d)
                       If TypeOf d Is frmDBRestore Then
                           Dim r = CType(d, frmDBRestore)
                           r.lvwBackUps.Items(0).Selected = True
                           r.btnRestore.PerformClick()
                       ElseIf TypeOf d Is frmRestoreEstimate Then
                           CType(d, frmRestoreEstimate).btnRestore.PerformClick() ' the entire database
                       Else
                           d.DialogResult = If(d.Text = "Confirm Full Restore", DialogResult.Yes, DialogResult.OK)
                       End If
                   End Sub,
                   Sub(p)
                       Dim dir As String = myPath.Replace("\", "/")
                       File.Copy(dir & "/brinoRel.mdb", dir & "/iScope5_BackUp_010101_010101.mdb")
                       p.DatabaseRestoreToolStripMenuItem.PerformClick()
                   End Sub)
        Assert.True(bRestoreExit) ' "iScope will now close", and it has
    End Sub
End Class
