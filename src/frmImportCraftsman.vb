' Lets the user pick a Jet database file, checks that it opens and can be queried, then hands its
' cost groups, cost items with prices and ZIP code factors to InsertCraftsmanGroup,
' UpdateCraftsmanCode and UpdateZIPCodeFactor. The browse handler builds ImportConnectionString
' from a placeholder template, and every later handler that reads the chosen file depends on that
' string having been set first. The import runs two passes over one connection. After each row it
' pumps the message loop so the cancel button can set bCancel, which both loops poll. Other
' buttons rebuild group assignments, either from the chosen file or from codes in the main
' database, and write a CSV of costs whose ids CodeUnique accepts.
Imports System.Data.OleDb
Imports System.IO
Public Class frmImportCraftsman
    Private CPath As String = ""
    ''' <summary>
    ''' Template for the Jet OLE DB provider; btnBrowse_Click replaces the XXX placeholder with the
    ''' chosen file path to build the working connection string.
    ''' </summary>
    Private CConnectionString As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=XXX;Persist Security Info=False"
    ''' <summary>
    ''' Filled only by btnBrowse_Click; the import, group reset, CSV export and GetUOM all open
    ''' connections from it, so a file must be chosen first.
    ''' </summary>
    Private ImportConnectionString As String = ""

    ''' <summary>
    ''' Set by btnCancel_Click and checked after each row in both import loops; cleared when a run
    ''' starts so an earlier cancel does not stop the next one.
    ''' </summary>
    Private bCancel As Boolean = False
    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse.Click
        dlgCraftsman.Title = "Choose a Craftsman Database file"
        If dlgCraftsman.ShowDialog <> Windows.Forms.DialogResult.OK Then Exit Sub
        ' The whole file path is substituted as typed, so the Data Source part of the string is
        ' exactly the dialog's FileName.
        ImportConnectionString = Replace(CConnectionString, "XXX", dlgCraftsman.FileName)
        Dim SQL As String = ""

        'Check the database is OK and has rows in the CostGroups table
        Using ImportConnection As New OleDb.OleDbConnection(ImportConnectionString)
            Try
                ImportConnection.Open()
            Catch ex As Exception
                MsgBox("Unable to open Craftsman database" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Database Error")
                grpImport.Visible = False
                Exit Sub
            End Try
            Try
                SQL = "SELECT TOP 1 * FROM CostGroups"
                Dim command As OleDbCommand = New OleDbCommand(SQL, ImportConnection)
                Dim reader As OleDbDataReader = command.ExecuteReader(CommandBehavior.Default)
                Dim FoundRow As Boolean = reader.HasRows
                reader.Close()
                reader = Nothing
            Catch ex As Exception
                MsgBox("This is not a valid Craftsman database" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Database Error")
                grpImport.Visible = False
                Exit Sub
            End Try
        End Using
        ' Reached only when both checks succeed; either failure above hides the group again, so
        ' the import controls reflect the last chosen file.
        grpImport.Visible = True
    End Sub

    Private Sub frmImportCraftsman_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        ' Hidden on first display so nothing can be imported or reset until a file has passed the
        ' browse checks.
        grpImport.Visible = False
    End Sub


    ''' <summary>
    ''' Runs the import in two parts: every cost joined to its group, in group then cost order, then
    ''' every ZIP code factor row. Each part counts its rows first to size the progress bar. An
    ''' error or a cancel re-enables the buttons and leaves early, and the Using block still closes
    ''' the connection. Rows handed over before that point stay handed over.
    ''' </summary>
    Private Sub btnImport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImport.Click
        Dim SQL As String = ""
        Dim rec As Int32 = 0
        Dim recs As Int32 = 0
        Dim i As Integer
        Dim ii As Integer
        Dim ts As Single
        Dim sLabel As String
        Dim iRemain As Integer
        Dim iTimeRem As Integer
        Dim iMinutes As Integer
        Dim dStartTime As Date

        dStartTime = Now()
        ' Browse and import are disabled so the connection string cannot change mid-run; every
        ' early exit below turns them back on.
        btnImport.Enabled = False
        btnBrowse.Enabled = False
        btnCancel.Enabled = True
        bCancel = False

        Using ImportConnection As New OleDb.OleDbConnection(ImportConnectionString)
            Try
                ImportConnection.Open()
            Catch ex As Exception
                MsgBox("Unable to open Craftsman database" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Database Error")
                btnImport.Enabled = True
                btnBrowse.Enabled = True
                Exit Sub
            End Try
            Dim dr As OleDbDataReader
            Try
                SQL = "SELECT Count(*) FROM Costs C INNER JOIN CostGroups CG ON C.CostGroupID=CG.CostGroupID"
                Dim command As OleDbCommand = New OleDbCommand(SQL, ImportConnection)
                dr = command.ExecuteReader(CommandBehavior.Default)
                If dr.HasRows Then
                    dr.Read()
                    ' If the count query returns no row, recs stays 0 and the progress bar maximum
                    ' becomes 0.
                    recs = dr(0)
                End If
                dr.Close()
                dr = Nothing
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical, "Database Error")
                btnImport.Enabled = True
                btnBrowse.Enabled = True
                Exit Sub
            End Try

            prgImport.Maximum = recs
            ' The clock restarts after counting so the time estimate covers only row processing.
            dStartTime = Now()

            Try
                SQL = "SELECT CG.CostGroupID,CG.Title,C.CostID,C.Title,CG.LongDescription,C.MaterialCostID,C.MaterialPrice,C.NewLaborPrice,C.ExistingLaborPrice,C.RemoveLaborPrice FROM Costs C INNER JOIN CostGroups CG ON C.CostGroupID=CG.CostGroupID ORDER BY C.CostGroupID, C.CostID"
                Dim command As OleDbCommand = New OleDbCommand(SQL, ImportConnection)
                dr = command.ExecuteReader(CommandBehavior.Default)
                While dr.Read()
                    ' Called once per cost row, so a group's id, title and long description are
                    ' passed again for every item in that group, not once per group.
                    InsertCraftsmanGroup(dr(0), dr(1), dr("LongDescription"))

                    Dim sTitle As String = ""
                    ' If the item title already contains the group title, ignoring case, the item
                    ' title stands alone; otherwise the group title is prefixed. Group "Doors"
                    ' with item "Interior doors" gives "Interior doors", and with "Hinge" gives
                    ' "Doors Hinge". If either title is null, sTitle stays empty.
                    If Not IsDBNull(dr(1)) And Not IsDBNull(dr(3)) Then
                        If UCase(dr(3).ToString).Contains(UCase(dr(1).ToString)) Then
                            sTitle = dr(3)
                        Else
                            sTitle = dr(1) & " " & dr(3)
                        End If
                    End If

                    ' Later matches overwrite earlier ones, so the last matching word wins.
                    ' "REMOVE AND REPLACE DOOR" first sets "-" and then "&". The leading space
                    ' keeps "REINSTALL" from matching the INSTALL test. When the group title was
                    ' null, sTitle is empty and only the material rule below can set a type.
                    Dim sType As String = ""
                    If Not IsDBNull(dr(3)) Then
                        Dim sTitleU = UCase(sTitle)
                        If sTitleU.Contains(" REMOVE") Or sTitleU.StartsWith("REMOVE") Then sType = "-"
                        If sTitleU.Contains(" REPLACE") Or sTitleU.StartsWith("REPLACE") Then sType = "&"
                        If sTitleU.Contains(" REINSTALL") Or sTitleU.StartsWith("REINSTALL") Then sType = "R"
                        If sTitleU.Contains(" INSTALL") Or sTitleU.StartsWith("INSTALL") Then sType = "I"
                        ' Overrides any word match: when all three labor prices are null or zero
                        ' and the material price is above zero, the item is typed "M".
                        If (IsDBNull(dr("NewLaborPrice")) OrElse dr("NewLaborPrice") = 0) AndAlso (IsDBNull(dr("ExistingLaborPrice")) OrElse dr("ExistingLaborPrice") = 0) AndAlso (IsDBNull(dr("RemoveLaborPrice")) OrElse dr("RemoveLaborPrice") = 0) AndAlso (Not IsDBNull(dr("MaterialPrice")) AndAlso dr("MaterialPrice") > 0) Then
                            sType = "M"
                        End If
                    End If

                    Dim sUOM As String = ""
                    ' With no MaterialCostID the unit stays empty; otherwise GetUOM makes its own
                    ' lookup for this row.
                    If Not IsDBNull(dr("MaterialCostID")) Then
                        sUOM = GetUOM(dr("MaterialCostID"))
                    End If

                    Dim mp As Single = 0
                    If Not IsDBNull(dr("MaterialPrice")) Then
                        mp = dr("MaterialPrice")
                    End If

                    ' Labor is the sum of new, existing and remove labor, with nulls counted as
                    ' zero, so 10, 5 and null give 15.
                    Dim lp As Single = 0
                    If Not IsDBNull(dr("NewLaborPrice")) Then
                        lp = dr("NewLaborPrice")
                    End If
                    If Not IsDBNull(dr("ExistingLaborPrice")) Then
                        lp += dr("ExistingLaborPrice")
                    End If
                    If Not IsDBNull(dr("RemoveLaborPrice")) Then
                        lp += dr("RemoveLaborPrice")
                    End If
                    ' The title, unit or type can be empty strings here when they could not be
                    ' derived; "1" is always passed in the sixth position.
                    UpdateCraftsmanCode(dr(0), dr(2), sTitle, sUOM, sType, "1", mp, lp)

                    rec += 1
                    ' Throughput is rows done divided by whole seconds elapsed. With 200 rows in
                    ' 10 seconds the rate is 20 per second, so 800 rows left gives 40 seconds.
                    ' With 4800 rows left the result is 240 seconds, which becomes 4 minutes with
                    ' 0 seconds left over.
                    iRemain = DateDiff(DateInterval.Second, dStartTime, Now)
                    ts = rec / iRemain
                    iTimeRem = (recs - rec) / ts
                    iMinutes = Int(iTimeRem / 60)
                    If iMinutes > 0 Then iTimeRem = iTimeRem - (iMinutes * 60)
                    ' The text is rebuilt only on every 100th row, so it changes at most once per
                    ' hundred rows. Before row 100, sLabel has no value and the second line of the
                    ' label is blank.
                    If rec Mod 100 = 0 Then
                        sLabel = "Time remaining approx. " & IIf(iMinutes > 0, iMinutes & " minutes", iTimeRem & " seconds")
                    End If
                    lblImport.Text = "PART 1 of 2. Importing Codes and Pricing. " & rec.ToString & " of " & recs.ToString & vbCrLf & sLabel
                    prgImport.Value = rec
                    ' Processes pending UI messages so the progress display repaints and a click
                    ' on cancel can set bCancel before the check below.
                    Application.DoEvents()
                    If bCancel Then
                        btnImport.Enabled = True
                        btnBrowse.Enabled = True
                        lblImport.Text = ""
                        prgImport.Value = 0
                        Exit Sub
                    End If
                End While
                dr.Close()
                dr = Nothing
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical, "Database Error")
                btnImport.Enabled = True
                btnBrowse.Enabled = True
                Exit Sub
            End Try

            Try
                ' Any failure here is ignored, and recs then keeps the total from part one for the
                ' progress bar and estimate.
                SQL = "SELECT Count(*) FROM ZipCodeModificationFactors"
                Dim command As OleDbCommand = New OleDbCommand(SQL, ImportConnection)
                dr = command.ExecuteReader(CommandBehavior.Default)
                If dr.HasRows Then
                    dr.Read()
                    recs = dr(0)
                End If
                dr.Close()
                dr = Nothing
            Catch ex As Exception
            End Try
            prgImport.Maximum = recs
            ' The counter and clock restart so the second part's progress and estimate start from
            ' zero.
            rec = 0
            dStartTime = Now()

            Try
                SQL = "SELECT * FROM ZipCodeModificationFactors"
                Dim command As OleDbCommand = New OleDbCommand(SQL, ImportConnection)
                dr = command.ExecuteReader(CommandBehavior.Default)
                While dr.Read()
                    ' Columns are read by name from a SELECT *, so the table needs ZipCode,
                    ' MaterialsFactor and LaborFactor, and any other columns are ignored.
                    UpdateZIPCodeFactor(dr("ZipCode"), dr("MaterialsFactor"), dr("LaborFactor"))
                    rec += 1
                    ' Same estimate as part one, using i for elapsed seconds and ii for seconds
                    ' remaining.
                    i = DateDiff(DateInterval.Second, dStartTime, Now)
                    ts = rec / i
                    ii = (recs - rec) / ts
                    iMinutes = Int(ii / 60)
                    If iMinutes > 0 Then ii = ii - (iMinutes * 60)
                    If rec Mod 100 = 0 Then
                        sLabel = "Time Remaining approx. " & IIf(iMinutes > 0, iMinutes & " minutes ", ii & " seconds")
                    End If

                    lblImport.Text = "PART 2 of 2. Importing ZIP Code factors. " & rec.ToString & " of " & recs.ToString & vbCrLf & sLabel
                    prgImport.Value = rec
                    Application.DoEvents()
                    If bCancel Then
                        btnImport.Enabled = True
                        btnBrowse.Enabled = True
                        lblImport.Text = ""
                        prgImport.Value = 0
                        Exit Sub
                    End If
                End While
                dr.Close()
                dr = Nothing
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical, "Database Error")
                btnImport.Enabled = True
                btnBrowse.Enabled = True
                Exit Sub
            End Try
        End Using

        btnImport.Enabled = True
        btnBrowse.Enabled = True
        lblImport.Text = ""
        MsgBox("Craftsman Import completed")
        ' The form closes only after the success message; early exits above leave it open.
        Me.Close()
    End Sub

    ''' <summary>
    ''' Opens its own connection per call while the caller's reader stays open on another, then
    ''' reads UnitOfMeasureID for the given MaterialCostID. It returns an empty string when the file
    ''' cannot be opened, no row matches, the id is not in the table below, or any error occurs.
    ''' </summary>
    Private Function GetUOM(ByVal MaterialCostID As Long) As String
        Dim sUOM As String = ""
        Dim SQL As String = ""
        Using ImportConnection As New OleDb.OleDbConnection(ImportConnectionString)
            Try
                ImportConnection.Open()
            Catch
                Return sUOM
            End Try

            Dim dr As OleDbDataReader
            Try
                SQL = "SELECT UnitOfMeasureID FROM MaterialCosts WHERE MaterialCostID=" & MaterialCostID
                Dim command As OleDbCommand = New OleDbCommand(SQL, ImportConnection)
                dr = command.ExecuteReader(CommandBehavior.Default)
                If dr.HasRows Then
                    dr.Read()
                    ' Only the listed ids give a code. Some codes differ only by letter case ("LF"
                    ' and "lf", "TN" and "tn"), so anything comparing results must be
                    ' case-sensitive.
                    Select Case dr(0)
                        Case 2 : sUOM = "EA"
                        Case 3 : sUOM = "TN"
                        Case 9 : sUOM = "SF"
                        Case 10 : sUOM = "LF"
                        Case 13 : sUOM = "SQ"
                        Case 15 : sUOM = "LB"
                        Case 16 : sUOM = "SY"
                        Case 21 : sUOM = "CY"
                        Case 28 : sUOM = "GL"
                        Case 37 : sUOM = "CF"
                        Case 40 : sUOM = "BX"
                        Case 48 : sUOM = "WK"
                        Case 49 : sUOM = "%"
                        Case 51 : sUOM = "BF"
                        Case 56 : sUOM = "lf"
                        Case 57 : sUOM = "ci"
                        Case 59 : sUOM = "tn"
                        Case 62 : sUOM = "si"
                        Case 63 : sUOM = "st"
                    End Select
                End If
                dr.Close()
                dr = Nothing
            Catch ex As Exception
            End Try
        End Using
        Return sUOM
    End Function

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        bCancel = True
    End Sub

    ''' <summary>
    ''' Re-sends each cost's group from the chosen file to UpdateCraftsmanGroup without rewriting
    ''' codes or prices. It reuses the import's button, count and progress setup, but the loop does
    ''' not update progress or poll bCancel.
    ''' </summary>
    Private Sub btnResetGroups_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnResetGroups.Click
        Dim SQL As String = ""
        Dim rec As Int32 = 0
        Dim recs As Int32 = 0
        Dim i As Integer
        Dim ii As Integer
        Dim ts As Single
        Dim sLabel As String
        Dim iRemain As Integer
        Dim iTimeRem As Integer
        Dim iMinutes As Integer
        Dim dStartTime As Date

        dStartTime = Now()
        btnImport.Enabled = False
        btnBrowse.Enabled = False
        btnCancel.Enabled = True
        bCancel = False

        Using ImportConnection As New OleDb.OleDbConnection(ImportConnectionString)
            Try
                ImportConnection.Open()
            Catch ex As Exception
                MsgBox("Unable to open Craftsman database" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Database Error")
                btnImport.Enabled = True
                btnBrowse.Enabled = True
                Exit Sub
            End Try
            Dim dr As OleDbDataReader
            Try
                SQL = "SELECT Count(*) FROM Costs C INNER JOIN CostGroups CG ON C.CostGroupID=CG.CostGroupID"
                Dim command As OleDbCommand = New OleDbCommand(SQL, ImportConnection)
                dr = command.ExecuteReader(CommandBehavior.Default)
                If dr.HasRows Then
                    dr.Read()
                    recs = dr(0)
                End If
                dr.Close()
                dr = Nothing
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical, "Database Error")
                btnImport.Enabled = True
                btnBrowse.Enabled = True
                Exit Sub
            End Try

            prgImport.Maximum = recs
            dStartTime = Now()

            Dim sLongDesc As String = ""
            Try
                ' CostID is selected twice; only the first two columns, CostID and CostGroupID,
                ' are passed on.
                SQL = "SELECT CostID,CostGroupID,CostID FROM Costs ORDER BY CostID"
                Dim command As OleDbCommand = New OleDbCommand(SQL, ImportConnection)
                dr = command.ExecuteReader(CommandBehavior.Default)
                While dr.Read()
                    UpdateCraftsmanGroup(dr(0), dr(1))
                End While
                dr.Close()
                dr = Nothing
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical, "Database Error")
                btnImport.Enabled = True
                btnBrowse.Enabled = True
                Exit Sub
            End Try
        End Using
        btnImport.Enabled = True
        btnBrowse.Enabled = True
        lblImport.Text = ""
        MsgBox("Craftsman Group reset completed")
        Me.Close()
    End Sub

    ''' <summary>
    ''' Works on the main database through modMain.ConnectionString, not the chosen file, and
    ''' reassigns groups for every code longer than six characters.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim SQL As String = ""
        Using iScopeConnection As New OleDb.OleDbConnection(modMain.ConnectionString)
            Try
                iScopeConnection.Open()
            Catch ex As Exception
                MsgBox("Unable to open iScope5 database" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Database Error")
                btnImport.Enabled = True
                btnBrowse.Enabled = True
                Exit Sub
            End Try

            Try
                SQL = "SELECT Code FROM Codes WHERE LEN(Code) > 6 ORDER BY Code"
                Dim command As OleDbCommand = New OleDbCommand(SQL, iScopeConnection)
                Dim reader As OleDbDataReader = command.ExecuteReader(CommandBehavior.Default)
                While (reader.Read())
                    ' The group is looked up from the first six characters of the code, so
                    ' "ABCDEF12" is looked up as "ABCDEF" and then stored against the full code.
                    Dim S As String = CraftsmanGroup(Mid(reader(0).ToString, 1, 6))
                    UpdateCraftsmanGroup(reader(0), S)
                End While
                reader.Close()
                reader = Nothing
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical, "Database Error")
                Exit Sub
            End Try

        End Using
        MsgBox("Craftsman Group reset completed")
        Me.Close()
    End Sub


    ''' <summary>
    ''' Writes DeletedItems.csv under myPath, with one line for each cost whose id CodeUnique
    ''' accepts. Each line holds the id and a title built from the group and item titles.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim SQL As String = ""
        Dim rec As Int32 = 0

        Try
            ' The file is appended to line by line below, so it is deleted first to start empty; a
            ' failure here, such as a missing file, is ignored.
            File.Delete(myPath & "\DeletedItems.csv")
        Catch ex As Exception

        End Try
        Using ImportConnection As New OleDb.OleDbConnection(ImportConnectionString)
            Try
                ImportConnection.Open()
            Catch ex As Exception
                MsgBox("Unable to open Craftsman database" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Database Error")
                Exit Sub
            End Try
            Try
                ' A left join keeps costs that have no matching group; for those, reader(1) is
                ' null and the line carries only the item title.
                SQL = "SELECT C.CostID,CG.Title,C.Title FROM Costs C LEFT OUTER JOIN CostGroups CG ON C.CostGroupID=CG.CostGroupID ORDER BY C.CostID"
                Dim command As OleDbCommand = New OleDbCommand(SQL, ImportConnection)
                Dim reader As OleDbDataReader = command.ExecuteReader(CommandBehavior.Default)
                While reader.Read()
                    If Not IsDBNull(reader(0)) Then
                        If CodeUnique(reader(0)) Then
                            Dim S As String = ""
                            If IsDBNull(reader(1)) Then
                                ' Commas inside titles become spaces so each line has exactly two
                                ' comma-separated fields, for example "105,Doors Hinge".
                                S = reader(0) & "," & Replace(reader(2).ToString, ",", " ") & vbCrLf
                            Else
                                S = reader(0) & "," & Replace(reader(1).ToString, ",", " ") & " " & Replace(reader(2).ToString, ",", " ") & vbCrLf
                            End If
                            File.AppendAllText(myPath & "\DeletedItems.csv", S)
                        End If
                        rec += 1
                        ' The counter on the button counts every row with a non-null id, including
                        ' those CodeUnique rejects, and DoEvents lets the new text repaint.
                        Button2.Text = rec
                        Application.DoEvents()
                    End If
                End While
                reader.Close()
                reader = Nothing
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical, "Database Error")
                Exit Sub
            End Try
        End Using
    End Sub

End Class
