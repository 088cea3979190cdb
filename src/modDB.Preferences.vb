' Builds the application's preference state from the Preferences table of the database reached
' through ConnectionString. LoadPreferences first replaces myPreferences with a fresh
' clsPreferences and refills colTaskWidths with built-in column widths. That way both shared
' objects hold values even if the database cannot be read. It then reads the table row by row,
' keyed by each row's ID text, and copies the PrefData value (or, for two IDs, the PrefDataMemo
' value) into the matching property or collection entry. A failure after the connection opens
' shows a message box and ends the load, so rows not yet read keep their defaults.
Imports System.Data.OleDb
Imports iScopeDLL
Imports System.Xml

Module modDB

    ''' <summary>
    ''' Run this before any code reads myPreferences or colTaskWidths, because it replaces the
    ''' preferences object outright. Calling it again discards changes held only in the old object.
    ''' Errors go to the user through message boxes rather than being thrown to the caller.
    ''' </summary>
    Public Sub LoadPreferences()

        'load preferences into data object
        myPreferences = New clsPreferences

        'set default widths for task columns
        colTaskWidths.Clear()
        ' When the table has no row for a column, the column keeps its seeded width. For example,
        ' with no TWDesc row the Desc column stays at 200.
        If Not colTaskWidths.Contains("Sec") Then colTaskWidths.Add(30, "Sec")
        If Not colTaskWidths.Contains("Code") Then colTaskWidths.Add(50, "Code")
        If Not colTaskWidths.Contains("Pr") Then colTaskWidths.Add(25, "Pr")
        If Not colTaskWidths.Contains("Quant") Then colTaskWidths.Add(35, "Quant")
        If Not colTaskWidths.Contains("Qty") Then colTaskWidths.Add(30, "Qty")
        If Not colTaskWidths.Contains("UOM") Then colTaskWidths.Add(30, "UOM")
        If Not colTaskWidths.Contains("Desc") Then colTaskWidths.Add(200, "Desc")
        If Not colTaskWidths.Contains("MatUnit") Then colTaskWidths.Add(70, "MatUnit")
        If Not colTaskWidths.Contains("LabUnit") Then colTaskWidths.Add(70, "LabUnit")
        If Not colTaskWidths.Contains("Dp") Then colTaskWidths.Add(30, "Dp")
        If Not colTaskWidths.Contains("MatRCV") Then colTaskWidths.Add(70, "MatRCV")
        If Not colTaskWidths.Contains("LabRCV") Then colTaskWidths.Add(70, "LabRCV")
        If Not colTaskWidths.Contains("MatACV") Then colTaskWidths.Add(70, "MatACV")
        If Not colTaskWidths.Contains("LabACV") Then colTaskWidths.Add(70, "LabACV")
        If Not colTaskWidths.Contains("TotACV") Then colTaskWidths.Add(75, "TotACV")
        If Not colTaskWidths.Contains("TotRCV") Then colTaskWidths.Add(75, "TotRCV")
        If Not colTaskWidths.Contains("Notes") Then colTaskWidths.Add(100, "Notes")

        'open connection to preferences db
        Dim sSQl As String = ""
        ' The Using block disposes the connection on every way out, including the Exit Sub
        ' statements inside it.
        Using DBConnection As New System.Data.OleDb.OleDbConnection(ConnectionString)
            Try
                ' If the open fails, the user is told and the method returns with only the
                ' defaults set above in place.
                DBConnection.Open()
            Catch ex As Exception
                MsgBox("Unable to open database" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Database Error")
                Exit Sub
            End Try
            Try

                'Reading preferences table into preferences object
                sSQl = "SELECT * FROM Preferences ORDER BY ID"
                Dim Reader As OleDbCommand = New OleDbCommand(sSQl, DBConnection)
                Dim myDBReader As OleDbDataReader
                myDBReader = Reader.ExecuteReader(CommandBehavior.Default)
                While myDBReader.Read
                    ' A row whose PrefData is null is skipped completely, including the
                    ' PrefDataMemo check further down. Its target property keeps whatever the new
                    ' clsPreferences gave it.
                    If IsDBNull(myDBReader.Item("PrefData")) Then

                    Else
                        ' Each ID selects one destination, and IDs not listed here are ignored.
                        ' Values are assigned from Object with implicit conversion. A value that
                        ' cannot convert to the property's type throws, and the outer handler then
                        ' stops the load at that row.
                        Select Case myDBReader.Item("ID")
                            Case "G1" : myPreferences.NewProjectBuildingName = myDBReader.Item("PrefData")
                            Case "G3" : myPreferences.CopyRoomIncludeOpenings = myDBReader.Item("PrefData")
                            Case "G4" : myPreferences.CopyRoomIncludeTasks = myDBReader.Item("PrefData")
                            Case "G5" : myPreferences.NewProjectOfferCopy = myDBReader.Item("PrefData")
                            Case "G6" : myPreferences.RoomHeightDefault = myDBReader.Item("PrefData")
                                ' Both an unset and a zero-length value fall back to the height
                                ' text 8,0, so reading a G6 row never leaves the height empty.
                                If myPreferences.RoomHeightDefault Is Nothing Then myPreferences.RoomHeightDefault = "8,0"
                                If myPreferences.RoomHeightDefault.Length = 0 Then myPreferences.RoomHeightDefault = "8,0"
                            Case "G7" : myPreferences.ApplyRoomHeightToOffsets = myDBReader.Item("PrefData")
                            Case "G8"
                                myPreferences.NewProjectCompanyInfo = myDBReader.Item("PrefData")
                                ' A blank or whitespace-only value becomes " None", keeping its
                                ' leading space. G11 and G12 below follow the same rule.
                                If Trim(myPreferences.NewProjectCompanyInfo).Length = 0 Then myPreferences.NewProjectCompanyInfo = " None"
                            Case "G9" : myPreferences.SPOCPerLinearFoot = myDBReader.Item("PrefData")
                            Case "G10" : myPreferences.DefaultPropertyType = myDBReader.Item("PrefData")
                            Case "G11"
                                myPreferences.NewProjectOpeningStatement = myDBReader.Item("PrefData")
                                If Trim(myPreferences.NewProjectOpeningStatement).Length = 0 Then myPreferences.NewProjectOpeningStatement = " None"
                            Case "G12"
                                myPreferences.NewProjectBillTo = myDBReader.Item("PrefData")
                                If Trim(myPreferences.NewProjectBillTo).Length = 0 Then myPreferences.NewProjectBillTo = " None"
                            Case "G13"
                                ' The list is rebuilt from scratch each time a G13 row is read,
                                ' not merged with earlier entries.
                                colRoomsWithNoMeasurements.Clear()
                                If myDBReader.Item("PrefData").ToString.Length > 0 Then
                                    ' Entries are separated by a pipe. For example,
                                    ' "Closet|Hall|closet" splits into three pieces.
                                    Dim tmp() As String = Split(myDBReader.Item("PrefData"), "|")
                                    For i As Integer = 0 To UBound(tmp)
                                        ' Each entry is stored under its upper-case text as key,
                                        ' so matching is case-insensitive. In the example the
                                        ' third piece also has key CLOSET, so Add throws on the
                                        ' duplicate key. The empty Catch swallows that error, and
                                        ' the first spelling is the one kept.
                                        Try : colRoomsWithNoMeasurements.Add(tmp(i), UCase(tmp(i)))
                                        Catch : End Try
                                    Next
                                End If
                            Case "G15" : myPreferences.ConvertEstimateNameToCustomerName = myDBReader.Item("PrefData")
                            Case "G16" : myPreferences.CopyRoomShowOption = myDBReader.Item("PrefData")
                            Case "G17" : myPreferences.SearchShowDuplicates = myDBReader.Item("PrefData")
                            Case "G18" : myPreferences.DefaultQKCategory = myDBReader.Item("PrefData")
                            Case "G19" : myPreferences.ItemsInPalette = myDBReader.Item("PrefData")
                            Case "G20" : myPreferences.iScopeLogon = myDBReader.Item("PrefData")
                            Case "S1" : myPreferences.ShareStats = myDBReader.Item("PrefData")
                            Case "T1" : myPreferences.UsagePercent = myDBReader.Item("PrefData")
                            Case "T2" : myPreferences.RecentDays = myDBReader.Item("PrefData")
                            Case "F2" : myPreferences.MaxDisplayCodes = myDBReader.Item("PrefData")
                            Case "F3" ': 'no longer needed but kept to support existing dbs
                            Case "O1" : myPreferences.StandardDoors = myDBReader.Item("PrefData")
                            Case "O2" : myPreferences.StandardWindows = myDBReader.Item("PrefData")
                            Case "O3" : myPreferences.StandardOpenings = myDBReader.Item("PrefData")
                            Case "U1" : myPreferences.UOMList = myDBReader.Item("PrefData")

                                'MACROS
                            Case "M1" : myPreferences.DefaultMacroGroup = myDBReader.Item("PrefData")
                            Case "M2" : myPreferences.NumberOfQuickKeyButtons = myDBReader.Item("PrefData")

                                'EMAIL
                            Case "E1" : myPreferences.EmailSMTPHost = myDBReader.Item("PrefData")
                            Case "E2" : myPreferences.EmailSMTPPort = myDBReader.Item("PrefData")
                            Case "E3" : myPreferences.EmailSSL = myDBReader.Item("PrefData")
                            Case "E4" : myPreferences.EmailSMTPUserID = myDBReader.Item("PrefData")
                            Case "E5"
                                ' The stored E5 value goes through DecryptText of the Security
                                ' class from iScopeDLL, and only the result is kept on the
                                ' preferences object.
                                Dim mySecurity As New iScopeDLL.Security
                                myPreferences.EmailSMTPPassword = mySecurity.DecryptText(myDBReader.Item("PrefData"), "")
                                mySecurity = Nothing
                            Case "E6" : myPreferences.Email1 = myDBReader.Item("PrefData")
                            Case "E7" : myPreferences.Email2 = myDBReader.Item("PrefData")
                            Case "E8" : myPreferences.Email3 = myDBReader.Item("PrefData")
                            Case "E9" : myPreferences.EmailUseWebMail = myDBReader.Item("PrefData")
                            Case "E10" : myPreferences.EmailUseiScopeAccount = myDBReader.Item("PrefData")
                            Case "ECW" : myPreferences.EstimateColWidth = myDBReader.Item("PrefData")

                                'FINANCIALS
                            Case "FIN1" : myPreferences.DefaultOverhead = myDBReader.Item("PrefData")
                            Case "FIN2" : myPreferences.DefaultProfit = myDBReader.Item("PrefData")
                            Case "FIN3" : myPreferences.DefaultCumulative = myDBReader.Item("PrefData")
                            Case "FIN4" : myPreferences.DefaultSalesTaxPlus = myDBReader.Item("PrefData")
                            Case "FIN5"
                                ' FIN5 and P1 are copied only when IsNumeric accepts them. A
                                ' non-numeric entry leaves the property at its prior value instead
                                ' of throwing and ending the load.
                                If IsNumeric(myDBReader.Item("PrefData")) Then
                                    myPreferences.DefaultSalesTax = myDBReader.Item("PrefData")
                                End If
                            Case "FIN6" : myPreferences.DepreciationModel = myDBReader.Item("PrefData")
                            Case "FIN7" : myPreferences.DepreciateOverheadProfit = myDBReader.Item("PrefData")
                            Case "FIN8" : myPreferences.DefaultSalesTaxApplyBoth = myDBReader.Item("PrefData")
                            Case "FIN9" : myPreferences.DefaultPriceList = myDBReader.Item("PrefData")
                            Case "FIN10" : myPreferences.RandomMaterialsMin = myDBReader.Item("PrefData")
                            Case "FIN11" : myPreferences.RandomMaterialsMax = myDBReader.Item("PrefData")
                            Case "FIN12" : myPreferences.RandomLaborMin = myDBReader.Item("PrefData")
                            Case "FIN13" : myPreferences.RandomLaborMax = myDBReader.Item("PrefData")
                            Case "FIN14" : myPreferences.RandomQtyMin = myDBReader.Item("PrefData")
                            Case "FIN15" : myPreferences.RandomQtyMax = myDBReader.Item("PrefData")
                            Case "FIN16" : myPreferences.RandomCostOption = myDBReader.Item("PrefData")

                                'TYPE OF LOSS
                            Case "LossType" : myPreferences.TypeOfLoss = myDBReader.Item("PrefData")

                                'REPORTS
                            Case "R1" : myPreferences.ReportsShowSingleCost = myDBReader.Item("PrefData")
                            Case "R2" : myPreferences.ReportsShowSectionSummary = myDBReader.Item("PrefData")
                            Case "R3" : myPreferences.ReportsShowCodeSummary = myDBReader.Item("PrefData")
                            Case "R4" : myPreferences.ReportsShowLineNumbers = myDBReader.Item("PrefData")
                            Case "R5" : myPreferences.ReportsPicturesPerPage = myDBReader.Item("PrefData")
                            Case "R6" : myPreferences.ReportsShowRoomDimensions = myDBReader.Item("PrefData")
                            Case "R7" : myPreferences.PDFSaveFolder = myDBReader.Item("PrefData")
                            Case "R8" : myPreferences.ReportsShowCosts = myDBReader.Item("PrefData")

                                'BACKUP
                            Case "B1" : myPreferences.CloudBackup = myDBReader.Item("PrefData")
                            Case "B2" : myPreferences.AutoBackup = myDBReader.Item("PrefData")

                                'Photos
                            Case "P1"
                                If IsNumeric(myDBReader.Item("PrefData")) Then
                                    myPreferences.AutoShrinkPicturesKB = myDBReader.Item("PrefData")
                                End If

                                'TASK COLUMN WIDTHS
                            Case "TWSec"
                                ' A Collection item cannot be replaced under an existing key, so
                                ' the seeded width is removed and the stored width is added back
                                ' under the same key. The re-added entry moves to the end of the
                                ' collection, which matters only to code that walks it by
                                ' position.
                                colTaskWidths.Remove("Sec")
                                colTaskWidths.Add(myDBReader.Item("PrefData"), "Sec")
                            Case "TWCode"
                                colTaskWidths.Remove("Code")
                                colTaskWidths.Add(myDBReader.Item("PrefData"), "Code")
                            Case "TWPr"
                                colTaskWidths.Remove("Pr")
                                colTaskWidths.Add(myDBReader.Item("PrefData"), "Pr")
                            Case "TWQuant"
                                colTaskWidths.Remove("Quant")
                                colTaskWidths.Add(myDBReader.Item("PrefData"), "Quant")
                            Case "TWQty"
                                colTaskWidths.Remove("Qty")
                                colTaskWidths.Add(myDBReader.Item("PrefData"), "Qty")
                            Case "TWUOM"
                                colTaskWidths.Remove("UOM")
                                colTaskWidths.Add(myDBReader.Item("PrefData"), "UOM")
                            Case "TWDesc"
                                colTaskWidths.Remove("Desc")
                                colTaskWidths.Add(myDBReader.Item("PrefData"), "Desc")
                            Case "TWMatUnit"
                                colTaskWidths.Remove("MatUnit")
                                colTaskWidths.Add(myDBReader.Item("PrefData"), "MatUnit")
                            Case "TWLabUnit"
                                colTaskWidths.Remove("LabUnit")
                                colTaskWidths.Add(myDBReader.Item("PrefData"), "LabUnit")
                            Case "TWDp"
                                colTaskWidths.Remove("Dp")
                                colTaskWidths.Add(myDBReader.Item("PrefData"), "Dp")
                            Case "TWMatRCV"
                                colTaskWidths.Remove("MatRCV")
                                colTaskWidths.Add(myDBReader.Item("PrefData"), "MatRCV")
                            Case "TWLabRCV"
                                colTaskWidths.Remove("LabRCV")
                                colTaskWidths.Add(myDBReader.Item("PrefData"), "LabRCV")
                            Case "TWMatACV"
                                colTaskWidths.Remove("MatACV")
                                colTaskWidths.Add(myDBReader.Item("PrefData"), "MatACV")
                            Case "TWLabACV"
                                colTaskWidths.Remove("LabACV")
                                colTaskWidths.Add(myDBReader.Item("PrefData"), "LabACV")
                            Case "TWTotACV"
                                colTaskWidths.Remove("TotACV")
                                colTaskWidths.Add(myDBReader.Item("PrefData"), "TotACV")
                            Case "TWTotRCV"
                                colTaskWidths.Remove("TotRCV")
                                colTaskWidths.Add(myDBReader.Item("PrefData"), "TotRCV")
                            ' Unlike the other width rows, the Notes width is read from a row
                            ' whose ID is plain Notes rather than TWNotes.
                            Case "Notes"
                                colTaskWidths.Remove("Notes")
                                colTaskWidths.Add(myDBReader.Item("PrefData"), "Notes")
                        End Select

                        'there were a couple of fields added later that had PrefDataMemo for larger stuff
                        'Only load when coming from preference forms where these are shown to be added to the main preferences object, then UserPreferences (json xml) is saved
                        '   as these are normally loaded from the xml
                        Try
                            ' This check runs for every row that passed the PrefData null test,
                            ' not only for M3 and R9. The Select below ignores all other IDs, and
                            ' M3 and R9 themselves need a non-null PrefData to get this far.
                            If IsDBNull(myDBReader.Item("PrefDataMemo")) Then

                            Else

                                Select Case myDBReader.Item("ID")
                                    Case "M3" : myPreferences.QuickKeyButtonRooms = myDBReader.Item("PrefDataMemo")
                                    Case "R9" : myPreferences.CustomerNameOptions = myDBReader.Item("PrefDataMemo")
                                End Select

                            End If
                        Catch ex As System.IndexOutOfRangeException
                            ' Reading a column the table lacks throws IndexOutOfRangeException. It
                            ' is logged and the row loop continues, so databases without
                            ' PrefDataMemo still load. They write one log line for each row that
                            ' reaches this check.
                            myLog.WriteLog("PrefDataMemo field not found...continuing")
                        End Try

                    End If

                End While

                ' The reader is closed before the normal return. The connection itself is released
                ' when the Using block ends.
                myDBReader.Close()
                myDBReader = Nothing

                Exit Sub
            Catch ex As Exception
                ' Any other exception ends the load here, including a failed conversion or a
                ' failed Remove. Properties set from earlier rows keep their values, and later
                ' rows are never read.
                MsgBox("Error in LoadPreferences" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Database Error")
                Exit Sub
            End Try
        End Using

    End Sub

End Module
