Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Puts fresh copies of the shipped databases into the program's data folder (myPath), as the
''' start command does, and answers the program's dialogs while a test waits on them.
''' </summary>
Public Module DataFolder
    Private bReady As Boolean

    Public ReadOnly Property RepoRoot As String
        Get
            Dim d As String = AppDomain.CurrentDomain.BaseDirectory
            Do Until File.Exists(Path.Combine(d, "data", "iScope5_Empty.mdb"))
                d = Path.GetDirectoryName(d.TrimEnd("/"c))
            Loop
            Return d
        End Get
    End Property

    ''' <summary>The data folder with a fresh main database and price list, loaded as at start-up.</summary>
    Public Sub Fresh()
        Dim dir As String = myPath.Replace("\", "/")
        Directory.CreateDirectory(dir)
        For Each f As String In Directory.GetFiles(dir, "*.mdb*")
            File.Delete(f)
        Next
        File.Copy(Path.Combine(RepoRoot, "data", "iScope5_Empty.mdb"), dir & "/brinoRel.mdb")
        File.Copy(Path.Combine(RepoRoot, "data", "P_Craftsman.mdb"), dir & "/P_Craftsman.mdb")
        P_DBName = "P_Craftsman.mdb"
        P_ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & myPath & "\" & P_DBName & ";Persist Security Info=False"
        LoadPreferences()
        BuildPriceListCollection()
        ModifyDatabase()
        ModifyPriceDatabase(P_ConnectionString)
        LoadPreferences()
        LoadSections()
        LoadProcesses()
        LoadMeasures()
        LoadQuantifiers()
        LoadMacros()
        LoadCompanies()
        LoadOpeningStatements()
        LoadBillTo()
        LoadProjects()
        bReady = True
    End Sub

    ''' <summary>
    ''' Runs act while handler answers each form the program opens modally (message boxes
    ''' included): handler gets the form and closes it.
    ''' </summary>
    Public Sub Answering(ByVal handler As Action(Of Form), ByVal act As Action)
        Dim seen As New HashSet(Of Form)
        Dim t As New Timer With {.Interval = 200}
        AddHandler t.Tick, Sub()
                               seen.RemoveWhere(Function(f) Not f.Modal) ' a closed dialog is left to the collector
                               For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                   If f.Modal AndAlso f.Visible AndAlso seen.Add(f) Then f.BeginInvoke(handler, f)
                               Next
                           End Sub
        t.Start()
        Try
            act()
        Finally
            t.Stop()
            t.Dispose()
        End Try
    End Sub

    ''' <summary>Lets the program's events run until done() or the time is up.</summary>
    Public Sub Pump(ByVal done As Func(Of Boolean), Optional ByVal seconds As Integer = 60)
        Dim until As Date = Now.AddSeconds(seconds)
        Do Until done() OrElse Now > until
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
    End Sub

    ''' <summary>The folder where the local mail server keeps what it receives.</summary>
    Public ReadOnly Property MailDir As String
        Get
            Return Path.Combine(If(Environment.GetEnvironmentVariable("ISCOPE_SERVERS"), "/tmp/iscope-servers"), "maildir", "new")
        End Get
    End Property

    ''' <summary>Registers this machine with the web service stand-in and opens the cloud database.</summary>
    Public Sub Registered()
        If mySettings.CustomerNo = 0 Then
            mySettings.FirstName = "Ann" : mySettings.LastName = "Lee" : mySettings.Email = "ann@example.com"
            Dim r As New frmRegister
            Answering(AddressOf Dismiss, Sub()
                                             r.Show()
                                             r.btnRegister.PerformClick()
                                         End Sub)
            r.Dispose()
        End If
        Assert.Equal("OK", New frmRegister().GetCloudConnectionString())
    End Sub

    ''' <summary>Closes a form with OK (a message box's first button).</summary>
    Public Sub Dismiss(ByVal f As Form)
        f.DialogResult = DialogResult.OK
    End Sub
End Module
