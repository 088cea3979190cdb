' Loads, saves and locks one estimate, held as a row of the Projects table plus its rows in the
' Buildings table, reached through the shared ConnectionString. Load copies the row into the
' public fields and fills defaults for blank or unreadable columns. It then points the shared
' P_DBName and P_ConnectionString at the estimate's price list, falling back to the default list
' when that file cannot be opened. LoadBuildings, and LoadUnits for property type 3, rebuild the
' Buildings collection. Save updates or inserts the row, then calls Load(False, False) to re-read
' it. Locked keeps estimate names in a "|"-separated "_L" file under myPath.
Option Strict Off
Option Explicit On
Imports System.Data.OleDb

Public Class clsProject
    Inherits SaveableObject

    ''' <summary>
    ''' ProjectName is the key for the Projects and Buildings rows, the entry written to the "_L"
    ''' lock file and the suffix of the "E_" folder that Load creates.
    ''' </summary>
    Public ProjectName As String = ""
    Public CustomerName As String = ""
    Public CustomerNameLabel As String = ""
    Public Address As String = ""
    Public City As String = ""
    Public State As String = ""
    Public ZIP As String = ""
    ''' <summary>
    ''' Set by Load to the text before the first underscore of ProjectName, so "Smith_2" shows as
    ''' "Smith".
    ''' </summary>
    Public DisplayProjectName As String = ""
    Public LossAddress As String = ""
    Public LossCity As String = ""
    Public LossState As String = ""
    Public LossZIP As String = ""
    Public LossType As String = ""
    ''' <summary>
    ''' Held without the "P_" prefix and ".mdb" suffix; the price database file is "P_" &amp;
    ''' PriceList &amp; ".mdb" in myPath.
    ''' </summary>
    Public PriceList As String = ""
    ''' <summary>
    ''' Both adjustments come from LossZIP through MaterialCostFactor and LaborCostFactor each time
    ''' Load runs, not from the ZIP field, and Save never writes them.
    ''' </summary>
    Public ZIPMaterialsAdjustment As Integer = 0
    Public ZIPLaborAdjustment As Integer = 0
    Public PolicyNumber As String = ""
    Public ClaimNumber As String = ""
    Public Adjuster As String = ""
    Public LossDate As String = ""
    Public InsuranceCarrier As String = ""
    Public CompanyInfo As String = ""
    Public BillTo As String = ""
    ''' <summary>
    ''' A leading-space " None" is the placeholder Load puts in OpeningStatement, CompanyInfo and
    ''' BillTo when the stored text is blank.
    ''' </summary>
    Public OpeningStatement As String = " None"
    Public CreationDate As Date = Date.Today
    Public SalesTaxRate As Single = 0.0!
    Public Overhead As Integer = 0
    Public Profit As Integer = 0
    Public Cumulative As Boolean = True
    Public SalesTaxPlus As Boolean = True
    Public SalesTaxApplyBoth As Boolean = True
    Public UserNotes As String = ""
    Public PropertyType As Integer = 0
    ''' <summary>
    ''' Keyed by building name. For property type 3, units whose names start with "BuildingName|"
    ''' sit in this same flat collection, each right after its building.
    ''' </summary>
    Public Buildings As New Collection
    ''' <summary>
    ''' Saved to and read from the Template column as the enum's integer value.
    ''' </summary>
    Public Status As EstimateStatus = EstimateStatus.InProgress
    Public TotalValue As Single = 0.0!
    Public SerialNo As Long = 0
    Public CreatedWithiScopeVersion As [String] = ""
    ''' <summary>
    ''' Stored inverted in the StatsShare column: True is written as 0 and False as -1.
    ''' </summary>
    Public ShareStats As Boolean = True   ' boolean
    Public AutoBackup As Integer = 0


    ''' <summary>
    ''' Stored as integers in the Template column; no member has the value 1.
    ''' </summary>
    Public Enum EstimateStatus
        Template = -1
        Unknown = 0
        InProgress = 2
        Complete = 3
    End Enum

    ''' <summary>
    ''' A new instance counts as loaded, although nothing has been read from the database yet.
    ''' </summary>
    Public Sub New()
        IsLoaded = True
    End Sub

    ''' <summary>
    ''' Reports True when the base flag is set or any building is dirty. The setter only changes the
    ''' base flag, so clearing it leaves the buildings' own flags as they are.
    ''' </summary>
    Public Overrides Property IsDirty As Boolean
        Get
            Dim dirtyBuilding As Boolean
            For Each o As clsBuilding In Buildings
                ' The loop stops at the first dirty building, since one is enough for the result.
                If o.IsDirty = True Then dirtyBuilding = True : Exit For
            Next

            Return MyBase.IsDirty OrElse dirtyBuilding
        End Get
        Protected Set(ByVal value As Boolean)
            MyBase.IsDirty = value
        End Set
    End Property

    ' Return true if the estimate name is in the _L file
    Public Property Locked As Boolean
        Get
            ' A missing "_L" file means no estimate is locked.
            If Not System.IO.File.Exists(myPath & "\_L") Then Return False

            ' Read all the saves searches
            Dim allLocks As String = System.IO.File.ReadAllText(myPath & "\_L")

            ' Names are compared whole against each entry, so the empty entry left by a leading
            ' "|" never matches a real name.
            Dim locks() As String = Split(allLocks, "|")
            For i As Integer = 0 To UBound(locks)
                If ProjectName = locks(i) Then Return True
            Next
            Return False
        End Get
        Set(ByVal value As Boolean)
            ' If the file is not found, create a new one
            If Not System.IO.File.Exists(myPath & "\_L") Then System.IO.File.WriteAllText(myPath & "\_L", IIf(value, ProjectName, "")) : Return

            ' Read all the saves searches
            Dim allLocks As String = System.IO.File.ReadAllText(myPath & "\_L")

            ' Quick search
            If allLocks.Contains(ProjectName) Then
                ' Removing "|Name" first handles entries after the first; the bare Replace then
                ' covers a name at the start. Example: "A|B" unlocking B gives "A"; unlocking A
                ' gives "|B", which the getter still reads correctly.
                If value = False Then
                    allLocks = Replace(allLocks, "|" & ProjectName, "")
                    allLocks = Replace(allLocks, ProjectName, "")
                    System.IO.File.WriteAllText(myPath & "\_L", allLocks)
                End If
            Else
                ' Locking appends with a separator, so an empty file becomes "|C" after locking C.
                If value = True Then
                    allLocks &= "|" & ProjectName
                    System.IO.File.WriteAllText(myPath & "\_L", allLocks)
                End If
            End If
        End Set
    End Property

    ''' <summary>
    ''' IncludeBuildings False refreshes only the project fields, as Save does.
    ''' DisplayPriceDatabaseWarning only controls the message box shown when the price list cannot
    ''' be opened; the fallback to the default list happens either way.
    ''' </summary>
    Public Sub Load(ByVal IncludeBuildings As Boolean, ByVal DisplayPriceDatabaseWarning As Boolean)
        Dim oCmd As OleDbCommand
        Dim sSQL As String = ""
        Try
            ' Any error creating the estimate's "E_" folder is ignored, and loading goes on.
            System.IO.Directory.CreateDirectory(myPath & "\E_" & ProjectName)
        Catch ex As Exception

        End Try
        Using oConn As New OleDb.OleDbConnection(ConnectionString)
            Try
                oConn.Open()
            Catch ex As Exception
                MsgBox("Unable to open database" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Database Error")
                ' On a failed connection the fields keep their previous values and no buildings
                ' are loaded.
                Exit Sub
            End Try
            Try
                ' Select the data for this project
                sSQL = "SELECT * FROM Projects WHERE ProjectName=?"
                oCmd = New OleDbCommand(sSQL, oConn)
                AddTextParameter(oCmd, "@ProjectName", ProjectName)
                Dim oRead As OleDbDataReader
                oRead = oCmd.ExecuteReader(CommandBehavior.Default)
                ' Execute only for the first record
                While oRead.Read
                    Dim pn() As String = Split(ProjectName, "_")
                    DisplayProjectName = pn(0)
                    ' Columns read without their own Try must exist and be non-null. Otherwise the
                    ' conversion throws into the outer Catch, which drops every later assignment
                    ' in the row; buildings are still loaded if requested.
                    CustomerName = oRead.Item("CustomerName")
                    Try
                        CustomerNameLabel = oRead.Item("CustomerNameLabel")
                    Catch
                        CustomerNameLabel = "Customer Name"
                    End Try
                    Address = oRead.Item("Address")
                    City = oRead.Item("City")
                    State = oRead.Item("State")
                    ZIP = oRead.Item("ZIP")
                    LossAddress = oRead.Item("LossAddress")
                    LossCity = oRead.Item("LossCity")
                    LossState = oRead.Item("LossState")
                    LossZIP = oRead.Item("LossZIP")
                    PolicyNumber = oRead.Item("PolicyNumber")
                    ClaimNumber = oRead.Item("ClaimNumber")
                    Adjuster = oRead.Item("Adjuster")
                    Try
                        InsuranceCarrier = oRead.Item("InsuranceCarrier")
                    Catch
                    End Try
                    CompanyInfo = oRead.Item("CompanyInfo")
                    ' Whitespace-only text counts as blank and becomes " None".
                    If Trim(CompanyInfo).Length = 0 Then CompanyInfo = " None"
                    OpeningStatement = oRead.Item("OpeningStatement")
                    If Trim(OpeningStatement).Length = 0 Then OpeningStatement = " None"

                    Try
                        BillTo = oRead.Item("BillTo")
                        If Trim(BillTo).Length = 0 Then BillTo = " None"
                    Catch ex As Exception
                    End Try
                    ' Repeats the blank check for the case where reading BillTo threw, so the
                    ' field still gets the placeholder.
                    If Trim(BillTo).Length = 0 Then BillTo = " None"
                    Try
                        LossDate = oRead.Item("LossDate")
                    Catch ex As Exception
                        LossDate = ""
                    End Try
                    Try
                        ' When the column cannot be read, CreationDate is set to Nothing, the
                        ' default Date value, not today.
                        CreationDate = oRead.Item("CreateDate")
                    Catch ex As Exception
                        CreationDate = Nothing
                    End Try
                    Try
                        SalesTaxRate = oRead.Item("SalesTaxRate")
                    Catch ex As Exception
                        SalesTaxRate = 0
                    End Try
                    Try
                        Overhead = oRead.Item("Overhead")
                    Catch ex As Exception
                        Overhead = 0
                    End Try
                    Try
                        Profit = oRead.Item("Profit")
                    Catch ex As Exception
                        Profit = 0
                    End Try
                    Try
                        ' The three flags fall back to False here, although their field
                        ' initializers are True.
                        Cumulative = oRead.Item("Cumulative")
                    Catch ex As Exception
                        Cumulative = False
                    End Try
                    Try
                        SalesTaxPlus = oRead.Item("SalesTaxPlus")
                    Catch ex As Exception
                        SalesTaxPlus = False
                    End Try
                    Try
                        SalesTaxApplyBoth = oRead.Item("SalesTaxApplyBoth")
                    Catch ex As Exception
                        SalesTaxApplyBoth = False
                    End Try
                    Try
                        UserNotes = oRead.Item("UserNotes")
                    Catch ex As Exception
                        UserNotes = ""
                    End Try
                    Try
                        LossType = oRead.Item("LossType")
                    Catch ex As Exception
                    End Try
                    Try
                        PropertyType = oRead.Item("PropertyType")
                    Catch ex As Exception
                        ' An unreadable property type falls back to the user's default from
                        ' myPreferences.
                        PropertyType = myPreferences.DefaultPropertyType
                    End Try
                    Try
                        PriceList = oRead.Item("PriceList")
                        ' "P_" is stripped so the name matches the form Save writes. A blank name
                        ' is rebuilt from the current P_DBName: Mid drops the first two characters
                        ' and Replace drops ".mdb", so "P_Standard.mdb" gives "Standard".
                        PriceList = Replace(PriceList, "P_", "")
                        If Trim(PriceList).Length = 0 Then
                            PriceList = Replace(Mid(P_DBName, 3), ".mdb", "")
                        End If
                    Catch ex As Exception
                        PriceList = Replace(Mid(P_DBName, 3), ".mdb", "")
                    End Try

                    ' These shared values switch the whole program to this estimate's price
                    ' database, not just this object.
                    P_DBName = "P_" & PriceList & ".mdb"
                    P_ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & myPath & "\" & P_DBName & ";Persist Security Info=False"

                    ' Try to open the PriceDB, if it fails, revert to the standard PriceDB
                    Using PriceDB_Connection As New OleDb.OleDbConnection(P_ConnectionString)
                        Try
                            PriceDB_Connection.Open()
                        Catch ex As Exception
                            If DisplayPriceDatabaseWarning = True Then MsgBox("iScope cannot open the price list database called '" & P_DBName & "' which is used in estimate '" & ProjectName & "'" & vbCrLf & "This estimate will temporarily use the standard price list", MsgBoxStyle.Exclamation, "Pricing Database not found")
                            ' Only the shared database settings fall back to the default list.
                            ' PriceList keeps the stored name, so a later Save writes the original
                            ' name back.
                            P_DBName = "P_" & myPreferences.DefaultPriceList & ".mdb"
                            P_ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & myPath & "\" & P_DBName & ";Persist Security Info=False"
                        End Try
                    End Using

                    ' Recomputed from LossZIP on every load, after the price database has been
                    ' chosen.
                    ZIPMaterialsAdjustment = MaterialCostFactor(LossZIP)
                    ZIPLaborAdjustment = LaborCostFactor(LossZIP)

                    Try
                        ' An unreadable Template column leaves Status at its previous value.
                        Status = oRead.Item("Template")
                    Catch ex As Exception
                    End Try
                    ' A null TotalValue is computed while myProject is set to this instance, then
                    ' written back by UpdateTotalValue so later loads read the stored number.
                    If IsDBNull(oRead.Item("TotalValue")) Then
                        myProject = Me
                        TotalValue = ProjectTotalValue()
                        UpdateTotalValue()
                    Else
                        Try
                            TotalValue = oRead.Item("TotalValue")
                        Catch ex As Exception
                        End Try
                    End If

                    ' SerialNo and the version text are only overwritten when their columns hold a
                    ' value.
                    If Not IsDBNull(oRead.Item("SerialNo")) Then SerialNo = oRead.Item("SerialNo")
                    If Not IsDBNull(oRead.Item("iScopeVersion")) Then CreatedWithiScopeVersion = oRead.Item("iScopeVersion")


                    ' With a null StatsShare column, ShareStats is set True only when the
                    ' preference value is 2; otherwise it is left unchanged.
                    If IsDBNull(oRead.Item("StatsShare")) Then
                        ' just afirming my choice when I first ran this version of iScope
                        If myPreferences.ShareStats = 2 Then myProject.ShareStats = True
                    Else
                        ' Reverses Save's encoding: 0 means sharing is on, and any other value
                        ' means off.
                        myProject.ShareStats = IIf(oRead.Item("StatsShare") = 0, True, False)
                    End If

                End While
                ' Close the DBRead object
                oRead.Close()
                oRead = Nothing
            Catch ex As Exception

            End Try

            ' Load the Buildings
            If IncludeBuildings = True Then LoadBuildings()
        End Using
    End Sub

    ''' <summary>
    ''' Rebuilds Buildings from the Buildings table in Sequence order. Property type 2 takes every
    ''' row, including names with "|". Other types skip those names, and type 3 then adds each
    ''' building's units through LoadUnits. Example rows "Main", "Main|U1", "Garage": type 2 gives
    ''' all three, type 1 gives Main and Garage, type 3 gives Main, Main|U1, Garage.
    ''' </summary>
    Public Sub LoadBuildings()

        Dim oCmd As OleDbCommand
        Dim sSQL As String = ""

        ' First tries to clear the Buildings
        Try
            ' The collection is emptied first, so buildings from an earlier load never remain,
            ' even when the database cannot be opened.
            Buildings.Clear()
        Catch ex As Exception
        End Try

        ' Open the database
        Using oConn As New OleDb.OleDbConnection(ConnectionString)
            Try
                oConn.Open()
            Catch ex As Exception
                MsgBox("Unable to open database" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Database Error")
                Exit Sub
            End Try

            Try

                ' Load the buildings
                If PropertyType = 2 Then
                    sSQL = "SELECT Building,[Sequence] FROM Buildings WHERE ProjectName=? ORDER BY Sequence"
                Else
                    sSQL = "SELECT Building,[Sequence] FROM Buildings WHERE ProjectName=? AND Building NOT LIKE '%|%' ORDER BY Sequence"
                End If


                oCmd = New OleDbCommand(sSQL, oConn)
                oCmd.Parameters.AddWithValue("@ProjectName", ProjectName)
                Dim oRead As OleDbDataReader
                oRead = oCmd.ExecuteReader(CommandBehavior.Default)
                Do While oRead.Read()

                    ' Create the building
                    Dim o As New clsBuilding

                    ' Name must be set before Add, because it is the collection key; a duplicate
                    ' name throws, and the outer Catch stops loading the remaining rows.
                    o.Name = oRead("Building")
                    o.Sequence = oRead("Sequence")

                    ' Add the building
                    Buildings.Add(o, o.Name)

                    ' Load the building
                    o.Load(Me)

                    If PropertyType = 3 Then
                        ' LoadUnits opens its own connection while this reader is still open on
                        ' the first one.
                        LoadUnits(o.Name)
                    End If
                Loop
                'Close the Read
                oRead.Close()
                oRead = Nothing


            Catch ex As Exception
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Adds to Buildings every row whose name starts with BuildingName followed by "|", in Sequence
    ''' order, each loaded through clsBuilding.Load like a building. Errors after the connection
    ''' opens are swallowed, keeping whatever units were added before the failure.
    ''' </summary>
    Private Sub LoadUnits(BuildingName As String)

        Dim oCmd As OleDbCommand
        Dim sSQL As String = ""

        ' Open the database
        Using oConn As New OleDb.OleDbConnection(ConnectionString)
            Try
                oConn.Open()
            Catch ex As Exception
                MsgBox("Unable to open database" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Database Error")
                Exit Sub
            End Try

            Try

                ' Load the units of the building
                sSQL = "SELECT Building,[Sequence] FROM Buildings WHERE ProjectName=? AND Building LIKE ? ORDER BY Sequence"
                oCmd = New OleDbCommand(sSQL, oConn)
                oCmd.Parameters.AddWithValue("@ProjectName", ProjectName)
                ' The "%" wildcard after the "|" matches any unit suffix, so "Main" finds
                ' "Main|U1" and "Main|U2" but not "Main" itself.
                oCmd.Parameters.AddWithValue("@Building", BuildingName & "|%")
                Dim oRead As OleDbDataReader
                oRead = oCmd.ExecuteReader(CommandBehavior.Default)
                Do While oRead.Read()

                    ' Create the building
                    Dim o As New clsBuilding

                    o.Name = oRead("Building")
                    o.Sequence = oRead("Sequence")

                    ' Add the building
                    Buildings.Add(o, o.Name)

                    ' Load the building
                    o.Load(Me)

                Loop
                'Close the Read
                oRead.Close()
                oRead = Nothing


            Catch ex As Exception
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Writes every project field except TotalValue to the Projects row, using UPDATE when a row
    ''' with this ProjectName exists and INSERT otherwise. It then reloads the fields without
    ''' buildings or warnings. Buildings are not saved here.
    ''' </summary>
    Public Sub Save()

        ' Prepare the values
        Dim sSQL As String = ""
        Dim oCmd As OleDbCommand
        ' PriceList is normalized the same way Load does, so the stored name never carries the
        ' "P_" prefix.
        PriceList = Replace(PriceList, "P_", "")

        If Trim(PriceList).Length = 0 Then PriceList = Replace(Mid(P_DBName, 3), ".mdb", "")
        ' Nothing makes AddLossDateParameter send a database null. Non-blank text must convert
        ' with CDate, or the command throws and the failure message is shown.
        If Trim(LossDate).Length = 0 Then LossDate = Nothing

        Using oConn As New OleDb.OleDbConnection(ConnectionString)

            Try
                oConn.Open()
            Catch ex As Exception
                MsgBox("Unable to open database" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Database Error")
                Exit Sub
            End Try

            Try

                sSQL = "SELECT ProjectName FROM Projects WHERE ProjectName=?"
                oCmd = New OleDbCommand(sSQL, oConn)
                AddTextParameter(oCmd, "@ProjectName", ProjectName)
                Dim oRead As OleDbDataReader
                oRead = oCmd.ExecuteReader(CommandBehavior.Default)

                ' The existence check decides between UPDATE and INSERT; the reader stays open
                ' until after that command has run.
                If oRead.HasRows Then
                    ' Since the record already exists, update instead
                    Try
                        ' OleDb fills "?" markers by position and ignores parameter names, so the
                        ' AddTextParameter calls below must stay in the same order as the markers.
                        ' Numbers, flags, the date and Status are written straight into the SQL
                        ' text.
                        sSQL = "UPDATE Projects SET CustomerName=?," & _
                            "CustomerNameLabel=?," & _
                            "Address=?," & _
                            "City=?," & _
                            "State=?," & _
                            "ZIP=?," & _
                            "LossAddress=?," & _
                            "LossCity=?," & _
                            "LossState=?," & _
                            "LossZIP=?," & _
                            "LossType=?," & _
                            "PolicyNumber=?," & _
                            "ClaimNumber=?," & _
                            "Adjuster=?," & _
                            "InsuranceCarrier=?," & _
                            "CompanyInfo=?," & _
                            "OpeningStatement=?," & _
                            "LossDate=?," & _
                            "CreateDate=#" & CreationDate & "#," & _
                            "SalesTaxRate='" & SalesTaxRate & "'," & _
                            "Overhead=" & Overhead & "," & _
                            "Profit=" & Profit & "," & _
                            "Cumulative=" & IIf(Cumulative = True, 1, 0) & "," & _
                            "SalesTaxPlus=" & IIf(SalesTaxPlus = True, 1, 0) & "," & _
                            "SalesTaxApplyBoth=" & IIf(SalesTaxApplyBoth = True, 1, 0) & "," & _
                            "UserNotes=?," & _
                            "PropertyType=" & PropertyType & "," & _
                            "PriceList=?," & _
                            "BillTo=?," & _
                            "SerialNo=" & SerialNo & "," & _
                            "iScopeVersion=?," & _
                            "StatsShare=" & IIf(ShareStats = True, 0, -1) & "," & _
                            "Template=" & Status & " " & _
                            "WHERE ProjectName=?"
                        ' Twenty-three markers are filled below, with ProjectName added last for
                        ' the WHERE clause.
                        oCmd = New OleDbCommand(sSQL, oConn)
                        AddTextParameter(oCmd, "@CustomerName", CustomerName)
                        AddTextParameter(oCmd, "@CustomerNameLabel", CustomerNameLabel)
                        AddTextParameter(oCmd, "@Address", Address)
                        AddTextParameter(oCmd, "@City", City)
                        AddTextParameter(oCmd, "@State", State)
                        AddTextParameter(oCmd, "@ZIP", ZIP)
                        AddTextParameter(oCmd, "@LossAddress", LossAddress)
                        AddTextParameter(oCmd, "@LossCity", LossCity)
                        AddTextParameter(oCmd, "@LossState", LossState)
                        AddTextParameter(oCmd, "@LossZIP", LossZIP)
                        AddTextParameter(oCmd, "@LossType", LossType)
                        AddTextParameter(oCmd, "@PolicyNumber", PolicyNumber)
                        AddTextParameter(oCmd, "@ClaimNumber", ClaimNumber)
                        AddTextParameter(oCmd, "@Adjuster", Adjuster)
                        AddTextParameter(oCmd, "@InsuranceCarrier", InsuranceCarrier)
                        AddTextParameter(oCmd, "@CompanyInfo", CompanyInfo)
                        AddTextParameter(oCmd, "@OpeningStatement", OpeningStatement)
                        ' LossDate is the eighteenth marker, right after OpeningStatement,
                        ' matching its place in the SET list.
                        AddLossDateParameter(oCmd)
                        AddTextParameter(oCmd, "@UserNotes", UserNotes)
                        AddTextParameter(oCmd, "@PriceList", PriceList)
                        AddTextParameter(oCmd, "@BillTo", BillTo)
                        AddTextParameter(oCmd, "@iScopeVersion", CreatedWithiScopeVersion)
                        AddTextParameter(oCmd, "@ProjectName", ProjectName)
                        oCmd.ExecuteNonQuery()

                    Catch ex As Exception
                        ' A failed update returns at once, so the reload at the end of Save does
                        ' not run.
                        MsgBox("Failed to update Estimate record" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Database Error")
                        Exit Sub
                    End Try
                Else
                    ' Inserting a Project in the Database
                    Try
                        ' The first nineteen markers cover ProjectName through LossDate.
                        ' UserNotes, PriceList, BillTo and iScopeVersion take the four later
                        ' markers. Boolean flags are stored as 1 or 0, while StatsShare uses 0 or
                        ' -1.
                        sSQL = "INSERT INTO Projects (ProjectName,CustomerName,CustomerNameLabel,Address,City,State,ZIP,LossAddress,LossCity,LossState,LossZIP,LossType,PolicyNumber,ClaimNumber,Adjuster,InsuranceCarrier,CompanyInfo,OpeningStatement,LossDate,CreateDate,SalesTaxRate,OverHead,Profit,Cumulative,SalesTaxPlus,SalesTaxApplyBoth,UserNotes,PropertyType,PriceList,BillTo,SerialNo,iScopeVersion,StatsShare,Template) VALUES (" _
                            & "?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?," _
                            & "?,#" _
                            & CreationDate & "#,'" _
                            & SalesTaxRate & "'," _
                            & Overhead & "," _
                            & Profit & "," _
                            & IIf(Cumulative = True, 1, 0) & "," _
                            & IIf(SalesTaxPlus = True, 1, 0) & "," _
                            & IIf(SalesTaxApplyBoth = True, 1, 0) & ",?," _
                            & PropertyType & ",?,?," _
                            & SerialNo & ",?," _
                            & IIf(ShareStats = True, 0, -1) & "," _
                            & Status & ")"

                        oCmd = New OleDbCommand(sSQL, oConn)
                        ' ProjectName comes first here because it is the first column in the
                        ' INSERT list.
                        AddTextParameter(oCmd, "@ProjectName", ProjectName)
                        AddTextParameter(oCmd, "@CustomerName", CustomerName)
                        AddTextParameter(oCmd, "@CustomerNameLabel", CustomerNameLabel)
                        AddTextParameter(oCmd, "@Address", Address)
                        AddTextParameter(oCmd, "@City", City)
                        AddTextParameter(oCmd, "@State", State)
                        AddTextParameter(oCmd, "@ZIP", ZIP)
                        AddTextParameter(oCmd, "@LossAddress", LossAddress)
                        AddTextParameter(oCmd, "@LossCity", LossCity)
                        AddTextParameter(oCmd, "@LossState", LossState)
                        AddTextParameter(oCmd, "@LossZIP", LossZIP)
                        AddTextParameter(oCmd, "@LossType", LossType)
                        AddTextParameter(oCmd, "@PolicyNumber", PolicyNumber)
                        AddTextParameter(oCmd, "@ClaimNumber", ClaimNumber)
                        AddTextParameter(oCmd, "@Adjuster", Adjuster)
                        AddTextParameter(oCmd, "@InsuranceCarrier", InsuranceCarrier)
                        AddTextParameter(oCmd, "@CompanyInfo", CompanyInfo)
                        AddTextParameter(oCmd, "@OpeningStatement", OpeningStatement)
                        AddLossDateParameter(oCmd)
                        AddTextParameter(oCmd, "@UserNotes", UserNotes)
                        AddTextParameter(oCmd, "@PriceList", PriceList)
                        AddTextParameter(oCmd, "@BillTo", BillTo)
                        AddTextParameter(oCmd, "@iScopeVersion", CreatedWithiScopeVersion)

                        oCmd.ExecuteNonQuery()
                    Catch ex As Exception
                        MsgBox("Failed to insert Estimate record" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Database Error")
                        Exit Sub
                    End Try
                End If
                ' Close the DBRead object
                oRead.Close()
                oRead = Nothing

            Catch ex As Exception

            End Try
        End Using
        ' Re-reads the saved row so DisplayProjectName, the " None" placeholders and the shared
        ' price database settings match what was stored. If TotalValue is still null, this reload
        ' also computes and stores it.
        Load(False, False)
    End Sub

    ''' <summary>
    ''' Nothing becomes an empty string, so text columns get "" rather than a database null.
    ''' </summary>
    Private Shared Sub AddTextParameter(ByVal oCmd As OleDbCommand, ByVal name As String, ByVal value As String)
        oCmd.Parameters.AddWithValue(name, If(value, ""))
    End Sub

    Private Sub AddLossDateParameter(ByVal oCmd As OleDbCommand)
        ' Nothing is sent as DBNull. Other text goes through CDate, which uses the current
        ' culture, and text that cannot convert throws inside the caller's Try.
        oCmd.Parameters.Add("@LossDate", OleDbType.Date).Value = If(LossDate Is Nothing, CObj(DBNull.Value), CObj(CDate(LossDate)))
    End Sub


    ''' <summary>
    ''' Writes only the TotalValue column of this project's row, placing the number directly into
    ''' the SQL text. Load calls it when the stored total is null; a failure shows a message and
    ''' changes nothing else.
    ''' </summary>
    Public Sub UpdateTotalValue()

        Dim oCmd As OleDbCommand
        Dim sSQL As String = ""

        ' Open the database
        Using oConn As New OleDb.OleDbConnection(ConnectionString)
            Try
                oConn.Open()
            Catch ex As Exception
                MsgBox("Unable to open database" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Database Error")
                Exit Sub
            End Try

            Try
                ' Updating a Project in the Database
                sSQL = "UPDATE Projects " & _
                       "SET TotalValue=" & TotalValue & " WHERE ProjectName=?"

                oCmd = New OleDbCommand(sSQL, oConn)
                oCmd.Parameters.AddWithValue("@ProjectName", ProjectName)
                oCmd.ExecuteNonQuery()

            Catch ex As Exception
                MsgBox("Failed to update Estimate record" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Database Error")
                Exit Sub
            End Try
        End Using
    End Sub

End Class
