' Reads and edits the price-list databases, which are Access .mdb files opened through the Jet OLE
' DB provider. Most methods open a connection on the shared P_ConnectionString, run one SQL
' statement or a short sequence against the Codes, Sections, CraftsmanGroups, ZIPCodeFactors or
' _Version tables, and close the connection when they finish. Text values are spliced into the SQL
' after each single quote is doubled, and numbers are formatted with the invariant culture. Errors
' are mostly swallowed, and the caller then gets a default value. LoadPriceListItem and
' DefaultQuantifier point P_ConnectionString at another database for the length of the call, so
' helpers such as CombinedCosts read from that same file, and they put the old value back on every
' exit path.
Imports System.Data.OleDb
Imports System.IO

Module modPriceListDB
    ''' <summary>
    ''' Holds the names of the price lists found in myPath, each stored with the same string as its
    ''' key. BuildPriceListCollection fills it, and it starts empty until that runs.
    ''' </summary>
    Public PriceListCollection As New Collection
    ''' <summary>
    ''' Rebuilds PriceListCollection from the P_*.mdb files in myPath. Because Collection keys
    ''' ignore case and Windows file names are unique ignoring case, no key is added twice.
    ''' </summary>
    Public Sub BuildPriceListCollection()
        ' Clearing first lets this be called again after files are added or removed without
        ' leaving stale names behind.
        PriceListCollection.Clear()

        Dim di As New IO.DirectoryInfo(myPath)
        ' Only files whose names begin with "P_" and end in ".mdb" count as price lists.
        Dim aryFi As IO.FileInfo() = di.GetFiles("P_*.mdb")
        For Each Fi In aryFi
            ' Mid from position 3 drops the "P_" prefix and Replace drops ".mdb", so
            ' "P_Standard.mdb" becomes "Standard", which is used both as the value and as the key.
            PriceListCollection.Add _
                      (Replace(Mid(Fi.Name, 3), ".mdb", ""), Replace(Mid(Fi.Name, 3), ".mdb", ""))
        Next
    End Sub

    ''' <summary>
    ''' Raises every code's total cost by Percentage percent in the database file MDB inside myPath.
    ''' The increase is split between material and labor in proportion to their current shares, so
    ''' the ratio of material to labor stays the same.
    ''' </summary>
    Public Sub PriceListUpdate(ByVal MDB As String, ByVal Percentage As Single)
        ' MDB is a file name relative to myPath, such as "P_Standard.mdb", and not a full path.
        Dim myConnectionString As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & myPath & "\" & MDB & ";Persist Security Info=False"

        Dim S As String = ""
        Dim cmd As OleDbCommand = Nothing

        Dim US As String = ""
        Dim ucmd As OleDbCommand = Nothing

        ' These values are recomputed for each row the reader returns, and each row then gets its
        ' own UPDATE.
        Dim TotalCost As Single = 0
        Dim Increase As Single = 0
        Dim MaterialIncrease As Single = 0
        Dim LaborIncrease As Single = 0

        Using conn As New OleDbConnection(myConnectionString)
            Try
                conn.Open()
            Catch ex As Exception
                ' If the file cannot be opened, nothing is changed and no message is shown.
                Exit Sub
            End Try

            Try
                S = "SELECT * FROM [Codes]"
                cmd = New OleDbCommand(S, conn)
                Dim rdr As OleDbDataReader = cmd.ExecuteReader(CommandBehavior.Default)
                While rdr.Read
                    ' The total is the base for both the percentage and the share each part gets.
                    TotalCost = rdr.Item("MaterialCostPer") + rdr.Item("LaborCostPer")
                    ' Example: material 60, labor 40 and Percentage 10 give TotalCost 100 and
                    ' Increase 10, so material gets 10*60/100 = 6 and labor gets 10*40/100 = 4,
                    ' ending at 66 and 44.
                    Increase = TotalCost * Percentage / 100
                    MaterialIncrease = (Increase * rdr.Item("MaterialCostPer")) / TotalCost
                    LaborIncrease = (Increase * rdr.Item("LaborCostPer")) / TotalCost
                    ' Rows whose costs add up to zero get no UPDATE.
                    If TotalCost > 0 Then
                        Try
                            ' The increments are added to the stored columns inside the SQL, and
                            ' the row is matched by Code, with any quote in the code doubled.
                            US = "UPDATE [Codes] SET MaterialCostPer=(MaterialCostPer + " & MaterialIncrease & "), " & _
                                 "LaborCostPer=(LaborCostPer + " & LaborIncrease & ") WHERE [Code]='" & Replace(rdr.Item("Code").ToString, "'", "''") & "'"
                            ucmd = New OleDbCommand(US, conn)
                            ucmd.ExecuteNonQuery()
                        Catch ue As Exception
                            ' A failed row is reported and the loop goes on to the next code, so
                            ' other rows can still be updated.
                            MsgBox("Update failed " & ue.Message)
                        End Try
                    End If
                End While
                rdr.Close()
                rdr = Nothing
            Catch ex As Exception
                ' Any failure while reading ends the pass. Rows already updated keep their new
                ' prices.
                MsgBox("Error in PriceListUpdate" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Database Error")
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Adds the IgnoreZIPCodeAdjustment bit column to the Codes table of the database named by the
    ''' connection string. Other code here reads that column, so an older file needs this run
    ''' against it first.
    ''' </summary>
    Public Sub ModifyPriceDatabase(ByVal PriceListConnectionString As String)
        Dim S As String = ""
        Dim cmd As OleDbCommand = Nothing

        Using conn As New OleDbConnection(PriceListConnectionString)
            Try
                conn.Open()
            Catch ex As Exception
                Exit Sub
            End Try

            Try
                S = "ALTER Table [Codes] ADD COLUMN [IgnoreZIPCodeAdjustment] bit"
                cmd = New OleDbCommand(S, conn)
                ' Any failure is ignored, such as the column already existing, so calling this on
                ' a database that already has the column leaves it unchanged.
                cmd.ExecuteNonQuery()
            Catch ex As Exception
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Proposes the next free user code of the form "U" plus five digits, based on the highest code
    ''' in P_ConnectionString that begins with "U".
    ''' </summary>
    Public Function SuggestACode() As String
        Dim S As String = ""
        Dim cmd As OleDbCommand = Nothing
        ' Returned unchanged when the database cannot be opened, when no U code exists, or when
        ' the step below fails.
        Dim Code As String = "U00001"

        Using conn As New OleDbConnection(P_ConnectionString)
            Try
                conn.Open()
            Catch ex As Exception
                Return Code
            End Try

            Try
                ' Descending text order puts the highest fixed-width code first, so TOP 1 reads
                ' only that row.
                S = "SELECT TOP 1 [Code] FROM [Codes] WHERE [Code] LIKE 'U%' ORDER BY [Code] DESC"
                cmd = New OleDbCommand(S, conn)
                Dim rdr As OleDbDataReader = cmd.ExecuteReader(CommandBehavior.Default)
                If rdr.HasRows Then
                    rdr.Read()
                    ' Example: the highest code "U00041" gives Mid "00041", CInt 41, plus 1 gives
                    ' 42, and Format gives "U00042". If the digits do not convert, the exception
                    ' is swallowed and "U00001" is returned.
                    Code = "U" & Format(CInt(Mid(rdr(0), 2)) + 1, "00000")
                End If
                rdr.Close()
                rdr = Nothing
            Catch ex As Exception
            End Try
        End Using
        Return Code
    End Function

    ''' <summary>
    ''' Renames a section and changes its definition in Sections, then moves every code that carried
    ''' the old name to the new one, so codes stay attached to their section.
    ''' </summary>
    Public Sub UpdateSection(ByVal OldSection As String, ByVal NewSection As String, ByVal NewDefinition As String)
        Dim S As String = ""
        Dim cmd As OleDbCommand = Nothing

        'Single string for SQL
        NewDefinition = Replace(NewDefinition, "'", "''")
        ' The values are escaped once here, so the SQL strings below concatenate them directly
        ' without a second Replace.
        NewSection = Replace(NewSection, "'", "''")
        OldSection = Replace(OldSection, "'", "''")

        Using conn As New OleDbConnection(P_ConnectionString)
            Try
                conn.Open()
            Catch ex As Exception
                Exit Sub
            End Try
            'First update Sections table
            Try
                ' Sections is updated first. All three values were already escaped above.
                S = "UPDATE [Sections] SET [Section]='" & NewSection & "',SectionDefinition='" & _
                    NewDefinition & "' WHERE [Section]='" & OldSection & "'"
                cmd = New OleDbCommand(S, conn)
                cmd.ExecuteNonQuery()
            Catch ex As Exception
                ' If the Sections update fails, the Codes table is left untouched, so codes are
                ' not moved to a section name that was never written.
                Exit Sub
            End Try
            'Second update Codes table
            Try
                ' Codes that still carry OldSection move to NewSection. A failure here is
                ' swallowed, and Sections then already shows the new name.
                S = "UPDATE Codes SET [Section]='" & NewSection & "' WHERE [Section]='" & OldSection & "'"
                cmd = New OleDbCommand(S, conn)
                cmd.ExecuteNonQuery()
            Catch ex As Exception
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Stores the filter text for one section in Sections. LoadSections splits this text on "|".
    ''' </summary>
    Public Sub UpdateSectionFilter(ByVal Section As String, ByVal SectionFilter As String)
        Dim S As String = ""
        Dim cmd As OleDbCommand = Nothing

        Using conn As New OleDbConnection(P_ConnectionString)
            Try
                conn.Open()
            Catch ex As Exception
                Exit Sub
            End Try
            Try
                ' Both values have their quotes doubled inline. An unknown section updates no row.
                S = "UPDATE [Sections] SET [SectionFilter]='" & Replace(SectionFilter, "'", "''") & "' WHERE [Section]='" & Replace(Section, "'", "''") & "'"
                cmd = New OleDbCommand(S, conn)
                cmd.ExecuteNonQuery()
            Catch ex As Exception
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Fills colSections with a clsSection for each row of Sections, in section-name order. It also
    ''' fills colSectionFilters with every distinct non-empty filter word found across all sections.
    ''' </summary>
    Public Sub LoadSections()
        Dim S As String = ""
        Dim cmd As OleDbCommand
        Dim tSection As clsSection

        ' Both collections are cleared before the connection opens, so a failure to open leaves
        ' them empty rather than stale.
        colSections.Clear()
        colSectionFilters.Clear()

        Using conn As New OleDbConnection(P_ConnectionString)
            Try
                conn.Open()
            Catch ex As Exception
                MsgBox("Unable to open database" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Database Error")
                Exit Sub
            End Try
            Try
                S = "SELECT [Section],[SectionFilter],[SectionDefinition] FROM [Sections] ORDER BY [Section]"
                cmd = New OleDbCommand(S, conn)
                Dim rdr As OleDbDataReader = cmd.ExecuteReader(CommandBehavior.Default)
                While rdr.Read()
                    tSection = New clsSection
                    tSection.Section = rdr.Item(0)
                    ' DBNull columns leave the clsSection's own defaults in place.
                    If IsDBNull(rdr(1)) = False Then tSection.SectionFilter = rdr.Item(1)
                    If IsDBNull(rdr(2)) = False Then tSection.Definition = rdr.Item(2)
                    ' SectionIncluded opens a second connection for each section read, so this
                    ' costs one extra query per row.
                    tSection.Included = SectionIncluded(tSection.Section)

                    ' The section name is the collection key, so a later lookup by name finds this
                    ' object. A key already present throws, and the outer handler then ends the
                    ' load.
                    colSections.Add(tSection, rdr.Item(0))

                    If IsDBNull(rdr(1)) = False Then
                        'Added to the filter collections section
                        Dim SF() As String = Split(rdr(1).ToString, "|")
                        Dim i As Integer
                        For i = LBound(SF) To UBound(SF)
                            If SF(i).Length > 0 Then
                                Try
                                    ' The filter text is also its own key, so the second "Wood"
                                    ' throws on Add. The empty Catch drops that duplicate and
                                    ' keeps loading.
                                    colSectionFilters.Add(SF(i), SF(i))
                                Catch
                                End Try
                            End If
                        Next
                    End If
                End While
                rdr.Close()
                rdr = Nothing
            Catch ex As Exception
                ' Sections added before the failure stay in colSections, and the rest are missing.
                MsgBox("Error in LoadSections" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Database Error")
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Returns True when at least one code in the given section has Included=1, that is, when the
    ''' section has a visible code. It returns False when the database cannot be opened or the query
    ''' fails.
    ''' </summary>
    Public Function SectionIncluded(ByVal Section As String) As Boolean
        Dim S As String = ""
        Dim cmd As OleDbCommand
        Dim Included As Boolean = False

        Using conn As New OleDbConnection(P_ConnectionString)
            Try
                conn.Open()
            Catch ex As Exception
                Exit Function
            End Try
            Try
                S = "SELECT Included FROM [Codes] WHERE [Section]='" & Replace(Section, "'", "''") & "' AND Included=1"
                cmd = New OleDbCommand(S, conn)
                Dim rdr As OleDbDataReader = cmd.ExecuteReader(CommandBehavior.Default)
                ' Only whether a row exists matters, so no row is read.
                Included = rdr.HasRows
                rdr.Close()
                rdr = Nothing
            Catch ex As Exception
            End Try
        End Using
        Return Included
    End Function

    ''' <summary>
    ''' Returns the Definition of the given code, or "" when the code is absent or the query fails.
    ''' </summary>
    Public Function CodeDefinition(ByVal Code As String) As String
        Dim S As String = ""
        Dim cmd As OleDbCommand
        CodeDefinition = ""

        Using conn As New OleDbConnection(P_ConnectionString)
            Try
                conn.Open()
            Catch ex As Exception
                Exit Function
            End Try
            Try
                S = "SELECT Definition FROM [Codes] WHERE [Code]='" & Replace(Code, "'", "''") & "'"
                cmd = New OleDbCommand(S, conn)
                Dim rdr As OleDbDataReader = cmd.ExecuteReader(CommandBehavior.Default)
                ' Only the value from the last matching row is kept if a code appears in several
                ' sections.
                While rdr.Read()
                    CodeDefinition = rdr.Item(0)
                End While
                rdr.Close()
                rdr = Nothing
            Catch ex As Exception
            End Try
        End Using
        Return CodeDefinition
    End Function

    ''' <summary>
    ''' Returns the section a code belongs to, or "" when not found. As in CodeDefinition, the last
    ''' matching row wins.
    ''' </summary>
    Public Function CodeSection(ByVal Code As String) As String
        Dim S As String = ""
        Dim cmd As OleDbCommand
        CodeSection = ""

        Using conn As New OleDbConnection(P_ConnectionString)
            Try
                conn.Open()
            Catch ex As Exception
                Exit Function
            End Try
            Try
                S = "SELECT [Section] FROM [Codes] WHERE [Code]='" & Replace(Code, "'", "''") & "'"
                cmd = New OleDbCommand(S, conn)
                Dim rdr As OleDbDataReader = cmd.ExecuteReader(CommandBehavior.Default)
                While rdr.Read()
                    CodeSection = rdr.Item(0)
                End While
                rdr.Close()
                rdr = Nothing
            Catch ex As Exception
            End Try
        End Using
        Return CodeSection
    End Function

    ''' <summary>
    ''' Returns the Quantifier of the code in the given section, matching both columns, or "" when
    ''' there is no such row or on any error.
    ''' </summary>
    Public Function CodeQuantifier(ByVal Section As String, ByVal Code As String) As String
        Dim S As String = ""
        Dim cmd As OleDbCommand
        CodeQuantifier = ""

        Using conn As New OleDbConnection(P_ConnectionString)
            Try
                conn.Open()
            Catch
                Exit Function
            End Try
            Try
                S = "SELECT Quantifier FROM [Codes] WHERE [Section]='" & Replace(Section, "'", "''") & "' AND [Code]='" & Replace(Code, "'", "''") & "'"
                cmd = New OleDbCommand(S, conn)
                Dim rdr As OleDbDataReader = cmd.ExecuteReader(CommandBehavior.Default)
                While rdr.Read()
                    CodeQuantifier = rdr.Item(0)
                End While
                rdr.Close()
                rdr = Nothing
            Catch
            End Try
        End Using
        Return CodeQuantifier
    End Function

    ''' <summary>
    ''' Returns the code's Measure, either as the stored short value or, when ShowLongDescription is
    ''' True, as the text MeasureDescription gives for it.
    ''' </summary>
    Public Function CodeMeasure(ByVal Code As String, ByVal ShowLongDescription As Boolean) As String
        Dim S As String = ""
        Dim cmd As OleDbCommand
        CodeMeasure = ""

        Using conn As New OleDbConnection(P_ConnectionString)
            Try
                conn.Open()
            Catch ex As Exception
                Exit Function
            End Try
            Try
                S = "SELECT Measure FROM [Codes] WHERE [Code]='" & Replace(Code, "'", "''") & "'"
                cmd = New OleDbCommand(S, conn)
                Dim rdr As OleDbDataReader = cmd.ExecuteReader(CommandBehavior.Default)
                While rdr.Read()
                    CodeMeasure = rdr.Item(0)
                    If ShowLongDescription = True Then
                        ' The raw value is passed to MeasureDescription, and the long text
                        ' replaces the short one set just above.
                        CodeMeasure = MeasureDescription(rdr.Item(0))
                    End If
                End While
                rdr.Close()
                rdr = Nothing
            Catch ex As Exception
            End Try
        End Using
        Return CodeMeasure
    End Function

    ''' <summary>
    ''' Reports whether the code's IgnoreZIPCodeAdjustment flag is set. It returns False when the
    ''' code is absent, the column is missing, or any error occurs.
    ''' </summary>
    Public Function CodeIgnoreZIPCode(ByVal Code As String) As Boolean
        Dim S As String = ""
        Dim cmd As OleDbCommand
        CodeIgnoreZIPCode = False

        Using conn As New OleDbConnection(P_ConnectionString)
            Try
                conn.Open()
            Catch ex As Exception
                Exit Function
            End Try
            Try
                S = "SELECT IgnoreZIPCodeAdjustment FROM [Codes] WHERE [Code]='" & Replace(Code, "'", "''") & "'"
                cmd = New OleDbCommand(S, conn)
                Dim rdr As OleDbDataReader = cmd.ExecuteReader(CommandBehavior.Default)
                While rdr.Read()
                    ' Any non-zero value counts as set, so both -1 (the Jet value for a true bit)
                    ' and 1 give True. A DBNull value throws, and the swallowed error leaves the
                    ' result False.
                    If rdr.Item(0) <> 0 Then CodeIgnoreZIPCode = True
                End While
                rdr.Close()
                rdr = Nothing
            Catch
            End Try
        End Using
        Return CodeIgnoreZIPCode
    End Function

    ''' <summary>
    ''' Returns the code's MaterialCostPer from the database named by ConnectionString rather than
    ''' P_ConnectionString, so it can read a price list other than the current one. It returns 0
    ''' when not found.
    ''' </summary>
    Public Function CodeMaterialCost(ByVal ConnectionString As String, ByVal Code As String) As Single
        Dim S As String = ""
        Dim cmd As OleDbCommand
        CodeMaterialCost = 0

        Using conn As New OleDbConnection(ConnectionString)
            Try
                conn.Open()
            Catch ex As Exception
                Exit Function
            End Try
            Try
                S = "SELECT MaterialCostPer FROM [Codes] WHERE [Code]='" & Replace(Code, "'", "''") & "'"
                cmd = New OleDbCommand(S, conn)
                Dim rdr As OleDbDataReader = cmd.ExecuteReader(CommandBehavior.Default)
                While rdr.Read()
                    CodeMaterialCost = rdr.Item(0)
                End While
                rdr.Close()
                rdr = Nothing
            Catch ex As Exception
            End Try
        End Using
        Return CodeMaterialCost
    End Function

    ''' <summary>
    ''' Labor counterpart of CodeMaterialCost. It reads LaborCostPer from the database named by
    ''' ConnectionString and returns 0 when not found or on error.
    ''' </summary>
    Public Function CodeLaborCost(ByVal ConnectionString As String, ByVal Code As String) As Single
        Dim S As String = ""
        Dim cmd As OleDbCommand
        CodeLaborCost = 0

        Using conn As New OleDbConnection(ConnectionString)
            Try
                conn.Open()
            Catch ex As Exception
                Exit Function
            End Try
            Try
                S = "SELECT LaborCostPer FROM [Codes] WHERE [Code]='" & Replace(Code, "'", "''") & "'"
                cmd = New OleDbCommand(S, conn)
                Dim rdr As OleDbDataReader = cmd.ExecuteReader(CommandBehavior.Default)
                While rdr.Read()
                    CodeLaborCost = rdr.Item(0)
                End While
                rdr.Close()
                rdr = Nothing
            Catch ex As Exception
            End Try
        End Using
        Return CodeLaborCost
    End Function

    ''' <summary>
    ''' Returns the code's Process value. When ShowLongDescription is True, it returns the
    ''' Description of the matching clsProcess in colActions instead.
    ''' </summary>
    Public Function CodeProcess(ByVal Code As String, ByVal ShowLongDescription As Boolean) As String
        Dim S As String = ""
        Dim cmd As OleDbCommand
        CodeProcess = ""

        Using conn As New OleDbConnection(P_ConnectionString)
            Try
                conn.Open()
            Catch ex As Exception
                Exit Function
            End Try
            Try
                S = "SELECT Process FROM [Codes] WHERE [Code]='" & Replace(Code, "'", "''") & "'"
                cmd = New OleDbCommand(S, conn)
                Dim rdr As OleDbDataReader = cmd.ExecuteReader(CommandBehavior.Default)
                While rdr.Read()
                    CodeProcess = rdr.Item(0)
                    If ShowLongDescription = True Then
                        'Find the process in the process collection
                        For Each Proc As clsProcess In colActions
                            If Proc.Code = CodeProcess Then
                                CodeProcess = Proc.Description
                                Exit For
                            End If
                        Next
                    End If
                End While
                rdr.Close()
                rdr = Nothing
            Catch ex As Exception
            End Try
        End Using
        Return CodeProcess
    End Function

    ''' <summary>
    ''' Returns True when Sections holds a row with exactly this name, and False on any error.
    ''' </summary>
    Public Function SectionExists(ByVal Section As String) As Boolean
        Dim S As String = ""
        Dim cmd As OleDbCommand
        SectionExists = False

        Using conn As New OleDbConnection(P_ConnectionString)
            Try
                conn.Open()
            Catch ex As Exception
                Exit Function
            End Try
            Try
                S = "SELECT [Section] FROM [Sections] WHERE [Section]='" & Replace(Section, "'", "''") & "'"
                cmd = New OleDbCommand(S, conn)
                Dim rdr As OleDbDataReader = cmd.ExecuteReader(CommandBehavior.Default)
                SectionExists = rdr.HasRows
                rdr.Close()
                rdr = Nothing
            Catch ex As Exception
            End Try
        End Using
        Return SectionExists
    End Function

    ''' <summary>
    ''' Sets Included on every code in a section at once. Passing 0 hides them and 1 shows them,
    ''' matching what SectionIncluded and CodeIsHidden test.
    ''' </summary>
    Public Sub HideSection(ByVal Section As String, ByVal Included As Integer)
        Dim S As String = ""
        Dim cmd As OleDbCommand

        Using conn As New OleDbConnection(P_ConnectionString)
            Try
                conn.Open()
            Catch ex As Exception
                Exit Sub
            End Try
            Try
                'Included=0 is hidden
                'Included=1 is not hidden
                S = "Update Codes SET Included=" & CStr(Included) & " WHERE [Section]='" & Replace(Section, "'", "''") & "'"
                ' Included is written as the integer passed in, with no check of its range.
                cmd = New OleDbCommand(S, conn)
                cmd.ExecuteNonQuery()
            Catch ex As Exception
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Same as HideSection but for one code, matched by Code alone and so across all sections.
    ''' </summary>
    Public Sub HideCode(ByVal Code As String, ByVal Included As Integer)
        Dim S As String = ""
        Dim cmd As OleDbCommand

        Using conn As New OleDbConnection(P_ConnectionString)
            Try
                conn.Open()
            Catch ex As Exception
                Exit Sub
            End Try
            Try
                'Included=0 is hidden
                'Included=1 is not hidden
                S = "Update Codes SET Included=" & CStr(Included) & " WHERE Code='" & Replace(Code, "'", "''") & "'"
                cmd = New OleDbCommand(S, conn)
                cmd.ExecuteNonQuery()
            Catch ex As Exception
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Returns the CraftsmanGroup of the code in the given section, or "" when there is no row or
    ''' on error.
    ''' </summary>
    Public Function CodeCraftsmanGroup(ByVal Section As String, ByVal Code As String) As String
        Dim S As String = ""
        Dim cmd As OleDbCommand
        CodeCraftsmanGroup = ""

        Using conn As New OleDbConnection(P_ConnectionString)
            Try
                conn.Open()
            Catch
                Exit Function
            End Try
            Try
                S = "SELECT CraftsmanGroup FROM [Codes] WHERE [Section]='" & Replace(Section, "'", "''") & "' AND [Code]='" & Replace(Code, "'", "''") & "'"
                cmd = New OleDbCommand(S, conn)
                Dim rdr As OleDbDataReader = cmd.ExecuteReader(CommandBehavior.Default)
                While rdr.Read()
                    CodeCraftsmanGroup = rdr.Item(0)
                End While
                rdr.Close()
                rdr = Nothing
            Catch
            End Try
        End Using
        Return CodeCraftsmanGroup
    End Function

    ''' <summary>
    ''' Returns the SectionDefinition of a section, or "" when the section is absent or on error.
    ''' </summary>
    Public Function SectionDefinition(ByVal Section As String) As String
        Dim S As String = ""
        Dim cmd As OleDbCommand
        SectionDefinition = ""

        Using conn As New OleDbConnection(P_ConnectionString)
            Try
                conn.Open()
            Catch ex As Exception
                Exit Function
            End Try
            Try
                S = "SELECT SectionDefinition FROM [Sections] WHERE [Section]='" & Replace(Section, "'", "''") & "'"
                cmd = New OleDbCommand(S, conn)
                Dim rdr As OleDbDataReader = cmd.ExecuteReader(CommandBehavior.Default)
                While rdr.Read()
                    SectionDefinition = rdr.Item(0)
                End While
                rdr.Close()
                rdr = Nothing
            Catch ex As Exception
            End Try
        End Using
        Return SectionDefinition
    End Function

    ''' <summary>
    ''' Inserts a new row into Sections. It does not check whether the name exists, and a failed
    ''' insert is silently ignored, so calling SectionExists first is up to the caller.
    ''' </summary>
    Public Sub AddNewSection(ByVal Section As String, ByVal Definition As String)
        Dim S As String = ""
        Dim cmd As OleDbCommand
        'Single quotes messes up the SQL
        Section = Replace(Section, "'", "''")
        Definition = Replace(Definition, "'", "''")

        Using conn As New OleDbConnection(P_ConnectionString)
            Try
                conn.Open()
            Catch ex As Exception
                Exit Sub
            End Try
            Try
                ' Section and Definition were escaped above. SectionFilter is left to the table's
                ' default.
                S = "INSERT INTO [Sections] ([Section],SectionDefinition) VALUES ('" & Section & "','" & Definition & "')"
                cmd = New OleDbCommand(S, conn)
                cmd.ExecuteNonQuery()
            Catch ex As Exception
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Moves every code of CraftsmanSection into TargetGroupCode and makes them all visible by
    ''' setting Included=1.
    ''' </summary>
    Public Sub MoveToNewGroup(ByVal CraftsmanSection As String, ByVal TargetGroupCode As String)
        Dim S As String = ""
        Dim cmd As OleDbCommand
        Using conn As New OleDbConnection(P_ConnectionString)
            Try
                conn.Open()
            Catch ex As Exception
                Exit Sub
            End Try
            Try
                S = "UPDATE Codes SET [Section]='" & Replace(TargetGroupCode, "'", "''") & "', Included=1 " & _
                    "WHERE [Section]='" & Replace(CraftsmanSection, "'", "''") & "'"
                cmd = New OleDbCommand(S, conn)
                cmd.ExecuteNonQuery()
            Catch ex As Exception
            End Try
        End Using
    End Sub


    ''' <summary>
    ''' Removes a section together with all of its codes.
    ''' </summary>
    Public Sub DeleteSection(ByVal Section As String)
        Dim S As String = ""
        Dim cmd As OleDbCommand

        Using conn As New OleDbConnection(P_ConnectionString)
            Try
                conn.Open()
            Catch ex As Exception
                Exit Sub
            End Try
            Try
                ' Codes go first, so a section row is never removed while its codes remain.
                S = "DELETE FROM [Codes] WHERE [Section]='" & Replace(Section, "'", "''") & "'"
                cmd = New OleDbCommand(S, conn)
                cmd.ExecuteNonQuery()
            Catch ex As Exception
                ' If the codes cannot be deleted, the Sections row is kept as well.
                Exit Sub
            End Try
            Try
                S = "DELETE FROM [Sections] WHERE [Section]='" & Replace(Section, "'", "''") & "'"
                cmd = New OleDbCommand(S, conn)
                cmd.ExecuteNonQuery()
            Catch ex As Exception
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Writes one price-list code. It updates the row when CodeExists finds the section and code
    ''' together, and otherwise inserts a new row. It returns True only when the SQL ran without
    ''' error.
    ''' </summary>
    Public Function UpdateCode(ByVal Section As String, ByVal Code As String, ByVal Definition As String, _
                               ByVal Sub1 As String, ByVal Sub2 As String, ByVal Sub3 As String, _
                               ByVal Measure As String, ByVal Process As String, Quantifier As String, _
                               ByVal MaterialCostPer As Single, ByVal LaborCostPer As Single, _
                               ByVal CraftsmanGroup As String, ByVal CombineCode As String, _
                               ByVal Included As Integer, ByVal StripLeadingTrailingDoubleQuotes As Boolean, _
                               ByVal IgnoreZIPCodeAdjustment As Integer) As Boolean
        Dim S As String = ""
        Dim cmd As OleDbCommand
        Dim Success As Boolean = False

        ' A blank or whitespace-only code is rejected before any database work.
        If Trim(Code).Length = 0 Then Return False
        'Need to do the replacing for inserts and updates
        Definition = Replace(Definition, "'", "''")
        ' Single quotes are doubled before the double-quote handling below. That handling never
        ' touches single quotes, so the escaping stays intact.
        Sub1 = Replace(Sub1, "'", "''")
        Sub2 = Replace(Sub2, "'", "''")
        Sub3 = Replace(Sub3, "'", "''")

            ' This trims one leading and one trailing double quote from each text field, as a
            ' quoted CSV value would have.
            If StripLeadingTrailingDoubleQuotes Then
                'Is there a leading "
                If Definition.StartsWith("""") Then Definition = Mid(Definition, 2)
                If Sub1.StartsWith("""") Then Sub1 = Mid(Sub1, 2)
                If Sub2.StartsWith("""") Then Sub2 = Mid(Sub2, 2)
                If Sub3.StartsWith("""") Then Sub3 = Mid(Sub3, 2)
                'Is there a trailing "
                If Definition.EndsWith("""") Then Definition = Mid(Definition, 1, Len(Definition) - 1)
                If Sub1.EndsWith("""") Then Sub1 = Mid(Sub1, 1, Len(Sub1) - 1)
                If Sub2.EndsWith("""") Then Sub2 = Mid(Sub2, 1, Len(Sub2) - 1)
                If Sub3.EndsWith("""") Then Sub3 = Mid(Sub3, 1, Len(Sub3) - 1)
            End If

            ' Doubled double quotes collapse to one. For example, the input "6"" pipe", once the
            ' outer quotes are stripped, becomes 6" pipe.
            Definition = Replace(Definition, """""", """")
            Sub1 = Replace(Sub1, """""", """")
            Sub2 = Replace(Sub2, """""", """")
            Sub3 = Replace(Sub3, """""", """")
            '*** Another thing ... if a Code is repeated in the price list we will simply replace the original price list item with new specs.
            Process = UCase(Process)
            ' Process, Measure and Quantifier are stored in upper case. LoadPriceListItem's Select
            ' Case on Process compares against upper-case values.
            Measure = UCase(Measure)
            Quantifier = UCase(Quantifier)

            Using conn As New OleDbConnection(P_ConnectionString)
                Try
                    conn.Open()
                Catch ex As Exception
                    MsgBox("Unable to open database" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Database Error")
                    Exit Function
                End Try

                ' CodeExists opens its own connection and matches on Section and Code together.
                If CodeExists(Section, Code) Then
                    'Perform an Update
                    Try
                        ' The WHERE matches on Code alone and also rewrites Section, so a row
                        ' found by section and code is updated under that code. CraftsmanGroup is
                        ' not changed on update. Costs use the invariant culture so the decimal
                        ' point is always a period in the SQL.
                        S = "UPDATE Codes SET [Section]='" & Replace(Section, "'", "''") & "',Definition='" & Definition & "',Sub1='" & Sub1 & "',Sub2='" & Sub2 & "'," & _
                                "Sub3='" & Sub3 & "',Included=" & Included & ",Measure='" & Replace(Measure, "'", "''") & "',Process='" & Replace(Process, "'", "''") & "'," & _
                                "Quantifier='" & Replace(Quantifier, "'", "''") & "',MaterialCostPer=" & MaterialCostPer.ToString(System.Globalization.CultureInfo.InvariantCulture) & "," & _
                                      "LaborCostPer=" & LaborCostPer.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",CombineCode='" & Replace(CombineCode, "'", "''") & "',IgnoreZIPCodeAdjustment=" & _
                                      IgnoreZIPCodeAdjustment & " WHERE Code='" & Replace(Code, "'", "''") & "'"
                        cmd = New OleDbCommand(S, conn)
                        cmd.ExecuteNonQuery()
                        Success = True
                    Catch ex As Exception
                        Success = False
                    End Try
                Else
                    'Perform an insert - Should never happen because iScope5 creates a new code if an existing code has different specs.
                    Try
                        ' The insert also sets CraftsmanGroup, and Seq gets 99999, the same value
                        ' ResetAllCodeSequence uses for unsequenced codes.
                        S = "INSERT INTO Codes ([Section],Code,Definition,Sub1,Sub2,Sub3,Measure,Process,Quantifier,MaterialCostPer,LaborCostPer," & _
                            "CraftsmanGroup,CombineCode,Included,Seq,IgnoreZIPCodeAdjustment) VALUES('" & _
                            Replace(Section, "'", "''") & "','" & Replace(Code, "'", "''") & "','" & Definition & "','" & Sub1 & "','" & Sub2 & "','" & Sub3 & "','" & _
                            Replace(Measure, "'", "''") & "','" & Replace(Process, "'", "''") & "','" & _
                                Replace(Quantifier, "'", "''") & "'," & MaterialCostPer.ToString(System.Globalization.CultureInfo.InvariantCulture) & "," & LaborCostPer.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",'" & Replace(CraftsmanGroup, "'", "''") & "','" & Replace(CombineCode, "'", "''") & "'," & _
                                Included & ",99999," & IgnoreZIPCodeAdjustment & ")"
                        cmd = New OleDbCommand(S, conn)
                        cmd.ExecuteNonQuery()
                        Success = True
                    Catch ex As Exception
                        Success = False
                    End Try
                End If
            End Using
        Return Success
    End Function

    ''' <summary>
    ''' Moves one code to another section, matched by Code alone. It returns False for a blank code
    ''' or a failed update.
    ''' </summary>
    Public Function UpdateCodeSection(ByVal Section As String, ByVal Code As String) As Boolean
        Dim S As String = ""
        Dim cmd As OleDbCommand
        Dim Success As Boolean = False

        If Trim(Code).Length = 0 Then Return False

        Using conn As New OleDbConnection(P_ConnectionString)
            Try
                conn.Open()
            Catch ex As Exception
                MsgBox("Unable to open database" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Database Error")
                Exit Function
            End Try
            Try
                S = "UPDATE Codes SET [Section]='" & Replace(Section, "'", "''") & "' WHERE [Code]='" & Replace(Code, "'", "''") & "'"
                cmd = New OleDbCommand(S, conn)
                cmd.ExecuteNonQuery()
                Success = True
            Catch ex As Exception
                Success = False
            End Try
        End Using
        Return Success
    End Function

    ''' <summary>
    ''' Overwrites both unit costs of one code. It returns False for a blank code, a connection
    ''' failure or a failed update.
    ''' </summary>
    Public Function UpdateCodePricing(ByVal Code As String, ByVal MaterialCost As Single, ByVal LaborCost As Single) As Boolean
        Dim S As String = ""
        Dim cmd As OleDbCommand
        Dim Success As Boolean = False

        ' Exit Function leaves the Boolean result at its default, False.
        If Trim(Code).Length = 0 Then Exit Function

        Using conn As New OleDbConnection(P_ConnectionString)
            Try
                conn.Open()
            Catch ex As Exception
                MsgBox("Unable to open database" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Database Error")
                Exit Function
            End Try
            Try
                ' The invariant culture keeps the decimal separator a period whatever the
                ' machine's locale is.
                S = "UPDATE Codes SET MaterialCostPer=" & MaterialCost.ToString(System.Globalization.CultureInfo.InvariantCulture) & _
                ",LaborCostPer=" & LaborCost.ToString(System.Globalization.CultureInfo.InvariantCulture) & " WHERE [Code]='" & _
                Replace(Code, "'", "''") & "'"
                cmd = New OleDbCommand(S, conn)
                cmd.ExecuteNonQuery()
                Success = True
            Catch ex As Exception
                Success = False
            End Try
        End Using
        Return Success
    End Function

    ''' <summary>
    ''' Raises every code's material cost by MaterialPercentage percent in one UPDATE. It returns
    ''' the number of rows changed, or 0 when the statement fails.
    ''' </summary>
    Public Function FactorAllMaterials(ByVal MaterialPercentage As Single) As Integer
        Dim S As String = ""
        Dim cmd As OleDbCommand
        Dim Updated As Integer

        Using conn As New OleDbConnection(P_ConnectionString)
            Try
                conn.Open()
            Catch ex As Exception
                MsgBox("Unable to open database" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Database Error")
                Exit Function
            End Try
            Try
                ' Example: 10 turns 50 into 50 + 50*10/100 = 55. A negative percentage lowers the
                ' costs the same way.
                S = "UPDATE Codes SET MaterialCostPer=MaterialCostPer + (MaterialCostPer * " & MaterialPercentage.ToString(System.Globalization.CultureInfo.InvariantCulture) & " / 100)"
                cmd = New OleDbCommand(S, conn)
                Updated = cmd.ExecuteNonQuery
            Catch ex As Exception
            End Try
        End Using
        Return Updated
    End Function

    ''' <summary>
    ''' Labor counterpart of FactorAllMaterials. It scales every LaborCostPer by LaborPercentage
    ''' percent and returns the affected row count, or 0 on failure.
    ''' </summary>
    Public Function FactorAllLabor(ByVal LaborPercentage As Single) As Integer
        Dim S As String = ""
        Dim cmd As OleDbCommand
        Dim Updated As Integer

        Using conn As New OleDbConnection(P_ConnectionString)
            Try
                conn.Open()
            Catch ex As Exception
                MsgBox("Unable to open database" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Database Error")
                Exit Function
            End Try
            Try
                S = "UPDATE Codes SET LaborCostPer=LaborCostPer + (LaborCostPer * " & LaborPercentage.ToString(System.Globalization.CultureInfo.InvariantCulture) & " / 100)"
                cmd = New OleDbCommand(S, conn)
                Updated = cmd.ExecuteNonQuery
            Catch ex As Exception
            End Try
        End Using
        Return Updated
    End Function

    ''' <summary>
    ''' Records the price list's update level and effective date in the _Version table. Input that
    ''' is not numeric or not a date is ignored.
    ''' </summary>
    Public Sub UpdatePriceListVersion(ByVal Version As String, ByVal Effective As String)
        Dim S As String = ""
        Dim cmd As OleDbCommand
        Dim VersionInt As Integer
        Dim EffectiveDate As Date

        ' Both checks run before any conversion, so CInt and CDate below get only convertible
        ' text.
        If Not IsNumeric(Version) Then Exit Sub
        If Not IsDate(Effective) Then Exit Sub
        VersionInt = CInt(Version)
        EffectiveDate = CDate(Effective)
        Using conn As New OleDbConnection(P_ConnectionString)
            Try
                conn.Open()
            Catch ex As Exception
                Exit Sub
            End Try
            Try
                ' The UPDATE has no WHERE, so every row of _Version gets these values. The date is
                ' written as a Jet #MM/dd/yyyy HH:mm:ss# literal with the invariant culture, so
                ' its layout does not depend on locale.
                S = "UPDATE [_Version] SET UpdateLevel=" & VersionInt & ",Dated=#" & EffectiveDate.ToString("MM/dd/yyyy HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "#"
                cmd = New OleDbCommand(S, conn)
                cmd.ExecuteNonQuery()
            Catch ex As Exception
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Puts every code in a section back to Seq 99999 before a new order is saved with
    ''' SaveCodeSequence. Any code not given a new number keeps that value.
    ''' </summary>
    Public Sub ResetAllCodeSequence(ByVal Section As String)
        Dim S As String = ""
        Dim cmd As OleDbCommand

        Using conn As New OleDbConnection(P_ConnectionString)
            Try
                conn.Open()
            Catch ex As Exception
                Exit Sub
            End Try
            Try
                S = "UPDATE Codes SET Seq=99999 WHERE [Section]='" & Replace(Section, "'", "''") & "'"
                cmd = New OleDbCommand(S, conn)
                cmd.ExecuteNonQuery()
            Catch ex As Exception
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Stores the display sequence for one code, matched by Code across all sections. Blank codes
    ''' are ignored.
    ''' </summary>
    Public Sub SaveCodeSequence(ByVal Code As String, ByVal Seq As Integer)
        Dim S As String = ""
        Dim cmd As OleDbCommand

        If Trim(Code).Length = 0 Then Exit Sub
        Using conn As New OleDbConnection(P_ConnectionString)
            Try
                conn.Open()
            Catch ex As Exception
                Exit Sub
            End Try
            Try
                S = "UPDATE Codes SET Seq=" & Seq & " WHERE Code='" & Replace(Code, "'", "''") & "'"
                cmd = New OleDbCommand(S, conn)
                cmd.ExecuteNonQuery()
            Catch ex As Exception
            End Try
        End Using

    End Sub

    ''' <summary>
    ''' Writes a code coming from a craftsman group. If the code already exists in any section, it
    ''' updates only the group and costs. Otherwise it inserts a new row whose Section is the group
    ''' name.
    ''' </summary>
    Public Sub UpdateCraftsmanCode(ByVal CraftsmanGroup As String, ByVal Code As String, ByVal Definition As String, _
                               ByVal Measure As String, ByVal Process As String, Quantifier As String, _
                               ByVal MaterialCostPer As Single, ByVal LaborCostPer As Single)
        Dim S As String = ""
        Dim cmd As OleDbCommand

        If Trim(Code).Length = 0 Then Exit Sub
        'Need to do the replacing for inserts and updates
        Definition = Replace(Definition, "'", "''")

        Using conn As New OleDbConnection(P_ConnectionString)
            Try
                conn.Open()
            Catch ex As Exception
                MsgBox("Unable to open database" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Database Error")
                Exit Sub
            End Try

            ' CodeUnique is False when the code is already in Codes, so False leads to the update
            ' branch.
            If CodeUnique(Code) = False Then
                'Perform an Update
                Try
                    S = "UPDATE Codes SET CraftsmanGroup='" & Replace(CraftsmanGroup, "'", "''") & "',MaterialCostPer=" & MaterialCostPer.ToString(System.Globalization.CultureInfo.InvariantCulture) & "," & _
                          "LaborCostPer=" & LaborCostPer.ToString(System.Globalization.CultureInfo.InvariantCulture) & " WHERE Code='" & Replace(Code, "'", "''") & "'"
                    cmd = New OleDbCommand(S, conn)
                    cmd.ExecuteNonQuery()
                Catch ex As Exception
                End Try

            Else
                'Perform an insert
                Try
                    ' CraftsmanGroup is written twice, once as Section and once as CraftsmanGroup,
                    ' so the new code sits in a section named after its group.
                    S = "INSERT INTO Codes ([Section],Code,Definition,Measure,Process,Quantifier,MaterialCostPer,LaborCostPer," & _
                        "CraftsmanGroup) VALUES('" & Replace(CraftsmanGroup, "'", "''") & "','" & Replace(Code, "'", "''") & "','" & Definition & "','" & _
                            Replace(Measure, "'", "''") & "','" & Replace(Process, "'", "''") & "','" & _
                            Replace(Quantifier, "'", "''") & "'," & MaterialCostPer.ToString(System.Globalization.CultureInfo.InvariantCulture) & "," & LaborCostPer.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",'" & Replace(CraftsmanGroup, "'", "''") & "')"
                    cmd = New OleDbCommand(S, conn)
                    cmd.ExecuteNonQuery()
                Catch ex As Exception
                End Try

            End If
        End Using

    End Sub

    ''' <summary>
    ''' Returns the CraftsmanGroup stored for a code, or "" when not found. The last matching row
    ''' wins.
    ''' </summary>
    Public Function CraftsmanGroup(ByVal Code As String) As String
        Dim S As String = ""
        Dim cmd As OleDbCommand
        CraftsmanGroup = ""

        Using conn As New OleDbConnection(P_ConnectionString)
            Try
                conn.Open()
            Catch ex As Exception
                Exit Function
            End Try
            Try
                S = "SELECT CraftsmanGroup FROM [Codes] WHERE [Code]='" & Replace(Code, "'", "''") & "'"
                cmd = New OleDbCommand(S, conn)
                Dim rdr As OleDbDataReader = cmd.ExecuteReader(CommandBehavior.Default)
                While rdr.Read()
                    CraftsmanGroup = rdr.Item(0)
                End While
                rdr.Close()
                rdr = Nothing
            Catch ex As Exception
            End Try
        End Using
        Return CraftsmanGroup
    End Function

    ''' <summary>
    ''' Sets the craftsman group of every row with this code. For codes longer than six characters,
    ''' it also changes a Process of "&amp;" to "RR".
    ''' </summary>
    Public Sub UpdateCraftsmanGroup(ByVal Code As String, ByVal CraftsmanGroup As String)
        Dim S As String = ""
        Dim cmd As OleDbCommand

        Using conn As New OleDbConnection(P_ConnectionString)
            Try
                conn.Open()
            Catch ex As Exception
                MsgBox("Unable to open database" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Database Error")
                Exit Sub
            End Try

            Try
                S = "UPDATE [Codes] SET CraftsmanGroup='" & Replace(CraftsmanGroup, "'", "''") & "' WHERE [Code]='" & Replace(Code, "'", "''") & "'"
                cmd = New OleDbCommand(S, conn)
                cmd.ExecuteNonQuery()
            Catch
            End Try
            'When the user specifies an RR we change the & code to RR unless we are at the craftsman code
            If Code.Length > 6 Then
                ' The WHERE also requires Process='&', so codes with any other process keep
                ' theirs.
                Try
                    S = "UPDATE [Codes] SET Process='RR' WHERE Process='&' AND [Code]='" & Replace(Code, "'", "''") & "'"
                    cmd = New OleDbCommand(S, conn)
                    cmd.ExecuteNonQuery()
                Catch ex As Exception

                End Try
            End If
        End Using
    End Sub

    ''' <summary>
    ''' Replaces the material and labor factors for one ZIP code. It deletes any rows for that ZIP
    ''' and then inserts one, so it leaves a single row even when earlier duplicates existed.
    ''' </summary>
    Public Sub UpdateZIPCodeFactor(ByVal ZIPCode As String, ByVal MaterialsFactor As Integer, ByVal LaborFactor As Integer)
        Dim S As String = ""
        Dim cmd As OleDbCommand

        Using conn As New OleDbConnection(P_ConnectionString)
            Try
                conn.Open()
            Catch ex As Exception
                MsgBox("Unable to open database" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Database Error")
                Exit Sub
            End Try

            'Ignore Errors

            Try
                S = "DELETE FROM ZIPCodeFactors WHERE Zip='" & Replace(ZIPCode, "'", "''") & "'"
                cmd = New OleDbCommand(S, conn)
                cmd.ExecuteNonQuery()
            Catch

            End Try

            Try
                ' If this insert fails after the delete succeeded, the ZIP code is left with no
                ' factors at all.
                S = "INSERT INTO ZIPCodeFactors (ZIP,MaterialFactor,LaborFactor) VALUES('" & Replace(ZIPCode, "'", "''") & "'," & MaterialsFactor & "," & LaborFactor & ")"
                cmd = New OleDbCommand(S, conn)
                cmd.ExecuteNonQuery()
            Catch

            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Returns the MaterialFactor stored for a ZIP code, or 0 when the ZIP is unknown or the
    ''' database cannot be opened. Query errors are shown and also return 0.
    ''' </summary>
    Public Function MaterialCostFactor(ByVal ZIPCode As String) As Integer
        Dim S As String = ""
        Dim cmd As OleDbCommand
        Dim MaterialCostMultiplier As Integer = 0

        Using conn As New OleDbConnection(P_ConnectionString)
            Try
                conn.Open()
            Catch ex As Exception
                Exit Function
            End Try
            Try
                S = "SELECT MaterialFactor FROM ZIPCodeFactors WHERE ZIP='" & Replace(ZIPCode, "'", "''") & "'"
                cmd = New OleDbCommand(S, conn)
                Dim rdr As OleDbDataReader = cmd.ExecuteReader(CommandBehavior.Default)
                While rdr.Read()
                    MaterialCostMultiplier = rdr.Item(0)
                End While
                rdr.Close()
                rdr = Nothing
            Catch ex As Exception
                MsgBox("Error in MaterialCostFactor" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Database Error")
            End Try
        End Using
        Return MaterialCostMultiplier
    End Function

    ''' <summary>
    ''' Adds up the material and labor costs of all codes listed in the given code's CombineCode. It
    ''' returns them as "material|labor". Without a CombineCode, it returns the code's own costs in
    ''' the same form.
    ''' </summary>
    Public Function CombinedCosts(ByVal Code As String) As String
        Dim S As String = ""
        Dim cmd As OleDbCommand
        'Get the 3-code combo and add up the costs
        Dim CL As String = ""
        ' Returned as is when the database cannot be opened or the first query fails.
        Dim Combined As String = "0|0"

        Using conn As New OleDbConnection(P_ConnectionString)
            Try
                conn.Open()
            Catch ex As Exception
                Return Combined
            End Try
            Try
                S = "SELECT CombineCode FROM Codes WHERE [Code]='" & Replace(Code, "'", "''") & "'"
                cmd = New OleDbCommand(S, conn)
                Dim rdr As OleDbDataReader = cmd.ExecuteReader(CommandBehavior.Default)
                While rdr.Read()
                    If IsDBNull(rdr.Item(0)) = False Then
                        If rdr(0).ToString.Length > 0 Then
                            'Fill CL with all the codes
                            Dim i As Integer
                            Dim Comp() As String = Split(rdr(0).ToString, "|")
                            For i = LBound(Comp) To UBound(Comp)
                                ' Example: CombineCode "100|100a|100b" builds CL as 'the three
                                ' codes quoted and comma-separated', that is '100','100a','100b',
                                ' ready for the IN list. The trailing comma is removed next.
                                CL += "'" & Replace(Comp(i), "'", "''") & "',"
                            Next
                            If CL.EndsWith(",") Then CL = Mid(CL, 1, CL.Length - 1)
                        End If
                    End If
                    ' A code with no CombineCode sums over itself only. If the code has no row at
                    ' all, CL stays empty, the IN () query fails, and the result stays "0|0".
                    If CL.Length = 0 Then CL = "'" & Replace(Code, "'", "''") & "'"
                End While
                rdr.Close()
                rdr = Nothing
            Catch ex As Exception
                Return Combined
            End Try

            'Sum up the costs for all the codes in CL
            Try
                ' One aggregate row comes back. Codes in the list that are missing from the table
                ' just add nothing.
                S = "SELECT SUM(MaterialCostPer), SUM(LaborCostPer) FROM Codes WHERE [Code] IN (" & CL & ")"
                cmd = New OleDbCommand(S, conn)
                Dim rdr As OleDbDataReader = cmd.ExecuteReader(CommandBehavior.Default)
                'this better return one row!
                While rdr.Read()
                    ' When no listed code exists, SUM gives DBNull, which ToString turns into "",
                    ' so the result is "|". LoadPriceListItem checks each part with IsNumeric for
                    ' this reason.
                    Combined = rdr(0).ToString & "|" & rdr(1).ToString
                End While
                rdr.Close()
                rdr = Nothing
            Catch ex As Exception
            End Try
        End Using
        Return Combined

    End Function

    ''' <summary>
    ''' Returns the three subsection names of a code joined by "|". Each name is followed by a pipe,
    ''' and a missing or empty name leaves only its pipe.
    ''' </summary>
    Public Function SubSections(ByVal Code As String) As String
        Dim S As String = ""
        Dim cmd As OleDbCommand
        ' Returned when no row matches or the database cannot be opened. It has two pipes, while a
        ' found row always yields three.
        Dim Sub123 As String = "||"


        Using conn As New OleDbConnection(P_ConnectionString)
            Try
                conn.Open()
            Catch ex As Exception
                Return Sub123
            End Try
            Try
                S = "SELECT Sub1,Sub2,Sub3 FROM Codes WHERE Code='" & Replace(Code, "'", "''") & "'"
                cmd = New OleDbCommand(S, conn)
                Dim rdr As OleDbDataReader = cmd.ExecuteReader(CommandBehavior.Default)
                While rdr.Read()
                    ' Example: Sub1 "Walls", Sub2 DBNull and Sub3 "Paint" give "Walls||Paint|".
                    If IsDBNull(rdr(0)) Then
                        Sub123 = "|"
                    Else
                        If rdr(0).ToString.Length > 0 Then
                            Sub123 = rdr(0) & "|"
                        Else
                            Sub123 = "|"
                        End If
                    End If

                    If IsDBNull(rdr(1)) Then
                        Sub123 &= "|"
                    Else
                        If rdr(1).ToString.Length > 0 Then
                            Sub123 &= rdr(1) & "|"
                        Else
                            Sub123 &= "|"
                        End If
                    End If

                    If IsDBNull(rdr(2)) Then
                        Sub123 &= "|"
                    Else
                        If rdr(2).ToString.Length > 0 Then
                            Sub123 &= rdr(2) & "|"
                        Else
                            Sub123 &= "|"
                        End If
                    End If
                End While
                rdr.Close()
                rdr = Nothing
            Catch ex As Exception
            End Try
        End Using
        Return Sub123
    End Function

    ''' <summary>
    ''' Returns the raw CombineCode text of the code in the given section, or "" when it is absent,
    ''' empty or on error.
    ''' </summary>
    Public Function CombinedCode(ByVal Section As String, ByVal Code As String) As String
        Dim S As String = ""
        Dim cmd As OleDbCommand
        Dim CodeCombined As String = ""


        Using conn As New OleDbConnection(P_ConnectionString)
            Try
                conn.Open()
            Catch
                Return CodeCombined
            End Try
            Try
                S = "SELECT CombineCode FROM Codes WHERE [Section]='" & Replace(Section, "'", "''") & "' AND Code='" & Replace(Code, "'", "''") & "'"
                cmd = New OleDbCommand(S, conn)
                Dim rdr As OleDbDataReader = cmd.ExecuteReader(CommandBehavior.Default)
                While rdr.Read()
                    If IsDBNull(rdr.Item(0)) = False Then
                        If rdr(0).ToString.Length > 0 Then
                            CodeCombined = rdr(0)
                        End If
                    End If
                End While
                rdr.Close()
                rdr = Nothing
            Catch
            End Try
        End Using

        Return CodeCombined
    End Function

    ''' <summary>
    ''' True when the code in the given section has a non-empty CombineCode. It reads the same
    ''' column as CombinedCode but reports only whether a value is present.
    ''' </summary>
    Public Function CodeIsCombined(ByVal Section As String, ByVal Code As String) As Boolean
        Dim S As String = ""
        Dim cmd As OleDbCommand
        Dim IsCombined As Boolean = False

        Using conn As New OleDbConnection(P_ConnectionString)
            Try
                conn.Open()
            Catch
                Exit Function
            End Try
            Try
                S = "SELECT CombineCode FROM Codes WHERE [Section]='" & Replace(Section, "'", "''") & "' AND Code='" & Replace(Code, "'", "''") & "'"
                cmd = New OleDbCommand(S, conn)
                Dim rdr As OleDbDataReader = cmd.ExecuteReader(CommandBehavior.Default)
                While rdr.Read()
                    If IsDBNull(rdr.Item(0)) = False Then
                        If rdr(0).ToString.Length > 0 Then
                            IsCombined = True
                        End If
                    End If

                End While
                rdr.Close()
                rdr = Nothing
            Catch
            End Try
        End Using

        Return IsCombined
    End Function

    ''' <summary>
    ''' True only when the code's Included value is 0. A DBNull value, a missing row or an error all
    ''' count as not hidden.
    ''' </summary>
    Public Function CodeIsHidden(ByVal Section As String, ByVal Code As String) As Boolean
        Dim S As String = ""
        Dim cmd As OleDbCommand
        Dim IsHidden As Boolean = False

        Using conn As New OleDbConnection(P_ConnectionString)
            Try
                conn.Open()
            Catch
                Exit Function
            End Try
            Try
                S = "SELECT Included FROM Codes WHERE [Section]='" & Replace(Section, "'", "''") & "' AND Code='" & Replace(Code, "'", "''") & "'"
                cmd = New OleDbCommand(S, conn)
                Dim rdr As OleDbDataReader = cmd.ExecuteReader(CommandBehavior.Default)
                While rdr.Read()
                    If IsDBNull(rdr.Item(0)) = False Then
                        If rdr(0) = 0 Then
                            IsHidden = True
                        End If
                    End If
                End While
                rdr.Close()
                rdr = Nothing
            Catch
            End Try
        End Using

        Return IsHidden
    End Function

    ''' <summary>
    ''' Labor counterpart of MaterialCostFactor. It returns the stored LaborFactor for the ZIP code,
    ''' or 0 when there is none.
    ''' </summary>
    Public Function LaborCostFactor(ByVal ZIPCode As String) As Integer
        Dim S As String = ""
        Dim cmd As OleDbCommand
        Dim LaborCostMultiplier As Integer = 0

        Using conn As New OleDbConnection(P_ConnectionString)
            Try
                conn.Open()
            Catch ex As Exception
                Exit Function
            End Try
            Try
                S = "SELECT LaborFactor FROM ZIPCodeFactors WHERE ZIP='" & Replace(ZIPCode, "'", "''") & "'"
                cmd = New OleDbCommand(S, conn)
                Dim rdr As OleDbDataReader = cmd.ExecuteReader(CommandBehavior.Default)
                While rdr.Read()
                    LaborCostMultiplier = rdr.Item(0)
                End While
                rdr.Close()
                rdr = Nothing
            Catch ex As Exception
                MsgBox("Error in LaborCostFactor" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Database Error")
            End Try
        End Using
        Return LaborCostMultiplier
    End Function

    ''' <summary>
    ''' Removes one code from one section. A code with the same name in another section is kept.
    ''' </summary>
    Public Sub DeleteCode(ByVal Section As String, ByVal Code As String)
        Dim S As String = ""
        Dim cmd As OleDbCommand

        Using conn As New OleDbConnection(P_ConnectionString)
            Try
                conn.Open()
            Catch ex As Exception
                MsgBox("Unable to open database" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Database Error")
                Exit Sub
            End Try

            Try
                S = "DELETE FROM Codes WHERE [Section]='" & Replace(Section, "'", "''") & "' AND Code='" & Replace(Code, "'", "''") & "'"
                cmd = New OleDbCommand(S, conn)
                cmd.ExecuteNonQuery()
            Catch
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Returns the number of rows in Codes, or 0 when the count cannot be read.
    ''' </summary>
    Public Function CodeCount() As Integer
        Dim S As String = ""
        Dim cmd As OleDbCommand
        Dim HowMany As Integer = 0

        Using conn As New OleDbConnection(P_ConnectionString)
            Try
                conn.Open()
            Catch ex As Exception
                MsgBox("Unable to open database" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Database Error")
                Exit Function
            End Try
            Try
                S = "SELECT Count(*) FROM Codes"
                cmd = New OleDbCommand(S, conn)
                Dim rdr As OleDbDataReader = cmd.ExecuteReader(CommandBehavior.Default)
                rdr.Read()
                HowMany = rdr.Item(0)
                rdr.Close()
                rdr = Nothing
            Catch ex As Exception
            End Try
        End Using

        Return HowMany
    End Function

    ''' <summary>
    ''' True when a row with both this section and this code exists. When the database cannot be
    ''' opened, it shows a message and returns False.
    ''' </summary>
    Public Function CodeExists(ByVal Section As String, ByVal Code As String) As Boolean
        Dim S As String = ""
        Dim cmd As OleDbCommand
        Dim bCodeExists As Boolean = False

        Using conn As New OleDbConnection(P_ConnectionString)
            Try
                conn.Open()
            Catch ex As Exception
                MsgBox("Unable to open database" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Database Error")
                Exit Function
            End Try
            Try
                S = "SELECT Code FROM Codes WHERE [Section]='" & Replace(Section, "'", "''") & "' AND Code='" & Replace(Code, "'", "''") & "'"
                cmd = New OleDbCommand(S, conn)
                Dim rdr As OleDbDataReader = cmd.ExecuteReader(CommandBehavior.Default)
                bCodeExists = rdr.HasRows
                rdr.Close()
                rdr = Nothing
            Catch ex As Exception
            End Try
        End Using
        Return bCodeExists
    End Function

    ''' <summary>
    ''' True when no row in any section has this code. If the database cannot be opened or the query
    ''' fails, it also returns True, so callers such as UpdateCraftsmanCode then take their insert
    ''' path.
    ''' </summary>
    Public Function CodeUnique(ByVal Code As String) As Boolean
        Dim S As String = ""
        Dim cmd As OleDbCommand
        Dim bCodeUnique As Boolean = True

        'Check for code in Codes table
        Using conn As New OleDbConnection(P_ConnectionString)
            Try
                conn.Open()
            Catch ex As Exception
                MsgBox("Unable to open database" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Database Error")
                Return bCodeUnique
            End Try
            Try
                S = "SELECT Code FROM Codes WHERE Code='" & Replace(Code, "'", "''") & "'"
                cmd = New OleDbCommand(S, conn)
                Dim rdr As OleDbDataReader = cmd.ExecuteReader(CommandBehavior.Default)
                ' The result is the inverse of HasRows: finding a row means the code is not
                ' unique.
                bCodeUnique = rdr.HasRows = False
                rdr.Close()
                rdr = Nothing
            Catch ex As Exception
            End Try
        End Using
        Return bCodeUnique
    End Function


    ''' <summary>
    ''' Empties the Codes table and reports a failure to the user rather than swallowing it.
    ''' </summary>
    Public Sub DeleteAllCodes()
        Dim S As String = ""
        Dim cmd As OleDbCommand

        Using conn As New OleDbConnection(P_ConnectionString)
            Try
                conn.Open()
            Catch ex As Exception
                MsgBox("Unable to open database" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Database Error")
                Exit Sub
            End Try
            Try
                S = "DELETE FROM Codes"
                cmd = New OleDbCommand(S, conn)
                cmd.ExecuteNonQuery()
            Catch ex As Exception
                MsgBox("Error in DeleteAllCodes" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Database Error")
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Empties the Sections table. Codes are not touched, so any codes left keep their section
    ''' names.
    ''' </summary>
    Public Sub DeleteAllSections()
        Dim S As String = ""
        Dim cmd As OleDbCommand

        Using conn As New OleDbConnection(P_ConnectionString)
            Try
                conn.Open()
            Catch ex As Exception
                MsgBox("Unable to open database" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Database Error")
                Exit Sub
            End Try
            Try
                S = "DELETE FROM [Sections]"
                cmd = New OleDbCommand(S, conn)
                cmd.ExecuteNonQuery()
            Catch ex As Exception
                MsgBox("Error in DeleteAllSections" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Database Error")
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Empties the CraftsmanGroups table. LongDescription then finds no group text for any code.
    ''' </summary>
    Public Sub DeleteAllCraftsmanGroups()
        Dim S As String = ""
        Dim cmd As OleDbCommand

        Using conn As New OleDbConnection(P_ConnectionString)
            Try
                conn.Open()
            Catch ex As Exception
                MsgBox("Unable to open database" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Database Error")
                Exit Sub
            End Try
            Try
                S = "DELETE FROM [CraftsmanGroups]"
                cmd = New OleDbCommand(S, conn)
                cmd.ExecuteNonQuery()
            Catch ex As Exception
                MsgBox("Error in DeleteAllCraftsmanGroups" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Database Error")

            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Empties the ZIP factor table, after which MaterialCostFactor and LaborCostFactor return 0
    ''' for every ZIP.
    ''' </summary>
    Public Sub DeleteAllZIPCodeFactors()
        Dim S As String = ""
        Dim cmd As OleDbCommand

        Using conn As New OleDbConnection(P_ConnectionString)
            Try
                conn.Open()
            Catch ex As Exception
                MsgBox("Unable to open database" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Database Error")
                Exit Sub
            End Try
            Try
                S = "DELETE FROM ZipCodeFactors"
                cmd = New OleDbCommand(S, conn)
                cmd.ExecuteNonQuery()
            Catch ex As Exception
                MsgBox("Error in DeleteAllZIPCodeFactors" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Database Error")
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Compares Name with the price-list names built the same way as in BuildPriceListCollection,
    ''' without case, as Windows file names and that collection's keys are.
    ''' </summary>
    Public Function PriceListExists(ByVal Name As String) As Boolean
        Dim PricingExists As Boolean = False
        Dim di As New IO.DirectoryInfo(myPath)
        Dim aryFi As IO.FileInfo() = di.GetFiles("P_*.mdb")
        Dim PricingName As String
        For Each Fi In aryFi
            PricingName = Replace(Mid(Fi.Name, 3), ".mdb", "")
            If UCase(Name) = UCase(PricingName) Then
                Return True
            End If
        Next

        ' Reached only when no file name matches, including when myPath holds no P_*.mdb files, so
        ' the result is False.
        Return PricingExists
    End Function

    ''' <summary>
    ''' Builds the long description of a code from the CraftsmanGroups table. For a combined code,
    ''' the group text of the first listed code comes first, followed by a blank line and the second
    ''' code's long description.
    ''' </summary>
    Public Function LongDescription(ByVal Code As String) As String

        Dim S As String = ""
        Dim cmd As OleDbCommand
        Dim CraftsmanGroup, GroupCode As String
        Dim Group2 As String

        CraftsmanGroup = ""
        ' Without a CombineCode, the code itself is looked up in the group join.
        GroupCode = Code
        Group2 = ""
        'Check for hidden code
        Using conn As New OleDbConnection(P_ConnectionString)
            Try
                conn.Open()
            Catch
                Return CraftsmanGroup
            End Try
            Try
                S = "SELECT CombineCode FROM Codes WHERE [Code]='" & Replace(Code, "'", "''") & "'"
                cmd = New OleDbCommand(S, conn)
                Dim rdr As OleDbDataReader = cmd.ExecuteReader(CommandBehavior.Default)
                If rdr.HasRows Then
                    rdr.Read()
                    If IsDBNull(rdr(0)) = False Then
                        If Trim(rdr(0)).Length > 0 Then
                            ' Example: CombineCode "200|200a" sets GroupCode to "200" and Group2
                            ' to "200a". Only the first two parts are used.
                            Dim S2() As String = Split(rdr(0), "|")
                            GroupCode = S2(0)
                            Group2 = S2(1)
                        End If
                    End If
                End If


                rdr.Close()
                rdr = Nothing
            Catch
            End Try
        End Using
        'Look for a Craftsman Group code take the last one we find if we find one
        Using conn As New OleDbConnection(P_ConnectionString)
            Try
                conn.Open()
            Catch
                Return CraftsmanGroup
            End Try
            Try
                ' The join finds the craftsman group assigned to GroupCode and reads that group's
                ' texts.
                S = "SELECT CG.Definition,CG.LongDescription FROM Codes C INNER JOIN [CraftsmanGroups] CG ON " & _
                    "C.CraftsmanGroup=CG.[CraftsmanGroup] WHERE C.[Code]='" & Replace(GroupCode, "'", "''") & "'"
                cmd = New OleDbCommand(S, conn)
                Dim rdr As OleDbDataReader = cmd.ExecuteReader(CommandBehavior.Default)
                If rdr.HasRows Then
                    rdr.Read()
                    ' Definition is the fallback, and a non-blank LongDescription replaces it.
                    CraftsmanGroup = rdr("Definition")
                    If IsDBNull(rdr("LongDescription")) = False Then
                        If Trim(rdr("LongDescription")).Length > 0 Then
                            CraftsmanGroup = rdr("LongDescription")
                        End If
                    End If
                End If
                rdr.Close()
                rdr = Nothing
            Catch
            End Try

            If Group2.Length > 0 Then
                Try
                    S = "SELECT CG.Definition,CG.LongDescription FROM Codes C INNER JOIN [CraftsmanGroups] CG ON " & _
                        "C.CraftsmanGroup=CG.[CraftsmanGroup] WHERE C.[Code]='" & Replace(Group2, "'", "''") & "'"
                    cmd = New OleDbCommand(S, conn)
                    Dim rdr As OleDbDataReader = cmd.ExecuteReader(CommandBehavior.Default)
                    If rdr.HasRows Then
                        rdr.Read()
                        If IsDBNull(rdr("LongDescription")) = False Then
                            If Trim(rdr("LongDescription")).Length > 0 Then
                                ' Only the second code's long description is appended, never its
                                ' short Definition.
                                CraftsmanGroup = CraftsmanGroup & vbCrLf & vbCrLf & rdr("LongDescription")
                                'Last one wins
                            End If
                        End If
                    End If
                    rdr.Close()
                    rdr = Nothing
                Catch
                End Try
            End If
        End Using


        Return CraftsmanGroup

    End Function

    ''' <summary>
    ''' Loads one code from the database in pConn into a new clsTask. It expands the definition into
    ''' a long form based on the process code, and uses summed costs when the code is combined. It
    ''' returns a task with empty fields when nothing matches.
    ''' </summary>
    Public Function LoadPriceListItem(ByVal pConn As String, ByVal Section As String, ByVal Code As String) As clsTask
        Dim S As String = ""
        Dim cmd As OleDbCommand
        Dim CodeProcess As New clsTask
        Dim OldConnString As String

        ' P_ConnectionString is swapped so that CombinedCosts, called below, reads from the same
        ' database as this method. Every return path sets it back to OldConnString.
        OldConnString = P_ConnectionString

        P_ConnectionString = pConn
        Using conn As New OleDbConnection(P_ConnectionString)
            Try
                conn.Open()
            Catch ex As Exception
                MsgBox("Unable to open database" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Database Error")
                P_ConnectionString = OldConnString
                Return CodeProcess
            End Try
            Try
                ' Clearing these first means a missing row still returns a task with empty text
                ' and zero costs.
                CodeProcess.Section = ""
                CodeProcess.Code = ""
                CodeProcess.Definition = ""
                CodeProcess.Measure = ""
                CodeProcess.Process = ""
                CodeProcess.Quantifier = ""
                CodeProcess.MaterialCostPer = 0
                CodeProcess.LaborCostPer = 0
                S = "SELECT * FROM Codes WHERE [Section]='" & Replace(Section, "'", "''") & "' AND Code='" & Replace(Code, "'", "''") & "'"
                cmd = New OleDbCommand(S, conn)
                Dim rdr As OleDbDataReader = cmd.ExecuteReader(CommandBehavior.Default)
                If rdr.HasRows Then
                    rdr.Read()
                    CodeProcess.Section = Section
                    CodeProcess.Code = Code
                    ' Process is read before Definition is reworded, because the Select Case below
                    ' depends on it.
                    If IsDBNull(rdr("Process")) = False Then CodeProcess.Process = rdr.Item("Process")
                    If IsDBNull(rdr("Definition")) = False Then CodeProcess.Definition = rdr.Item("Definition")
                    'Take care of long forms
                    Select Case CodeProcess.Process
                        ' Example: Process "RR" and Definition "Door slab" become "Remove &
                        ' replace door slab". A definition that already starts with the phrase, in
                        ' any case, is left unchanged. Process matching is case-sensitive, which
                        ' is why UpdateCode stores it in upper case.
                        Case "ADD"
                            If UCase(CodeProcess.Definition).StartsWith("ADDED ") = False Then
                                CodeProcess.Definition = "Added cost for " & LCase(Mid(CodeProcess.Definition, 1, 1)) & Mid(CodeProcess.Definition, 2)
                            End If
                        Case "MC"
                            If UCase(CodeProcess.Definition).StartsWith("MINIMUM ") = False Then
                                CodeProcess.Definition = "Minimum charge for " & LCase(Mid(CodeProcess.Definition, 1, 1)) & Mid(CodeProcess.Definition, 2)
                            End If
                        Case "RS"
                            If UCase(CodeProcess.Definition).StartsWith("REMOVE & REINSTALL ") = False Then
                                CodeProcess.Definition = "Remove & reinstall " & LCase(Mid(CodeProcess.Definition, 1, 1)) & Mid(CodeProcess.Definition, 2)
                            End If
                        Case "RR"
                            If UCase(CodeProcess.Definition).StartsWith("REMOVE & REPLACE ") = False Then
                                CodeProcess.Definition = "Remove & replace " & LCase(Mid(CodeProcess.Definition, 1, 1)) & Mid(CodeProcess.Definition, 2)
                            End If
                        Case "REP"
                            If UCase(CodeProcess.Definition).StartsWith("REPLACE ") = False Then
                                CodeProcess.Definition = "Replace " & LCase(Mid(CodeProcess.Definition, 1, 1)) & Mid(CodeProcess.Definition, 2)
                            End If
                        Case "REM"
                            If UCase(CodeProcess.Definition).StartsWith("REMOVE ") = False Then
                                CodeProcess.Definition = "Remove " & LCase(Mid(CodeProcess.Definition, 1, 1)) & Mid(CodeProcess.Definition, 2)
                            End If
                    End Select

                    If IsDBNull(rdr("Measure")) = False Then CodeProcess.Measure = rdr.Item("Measure")
                    If IsDBNull(rdr("Quantifier")) = False Then CodeProcess.Quantifier = rdr.Item("Quantifier")
                    If IsDBNull(rdr("MaterialCostPer")) = False Then CodeProcess.MaterialCostPer = rdr.Item("MaterialCostPer")
                    If IsDBNull(rdr("LaborCostPer")) = False Then CodeProcess.LaborCostPer = rdr.Item("LaborCostPer")
                    ' A non-blank CombineCode replaces the row's own costs with the totals from
                    ' CombinedCosts. A part that is not numeric, such as the empty parts of "|",
                    ' keeps the row's value.
                    If IsDBNull(rdr("CombineCode")) = False Then
                        If Trim(rdr("CombineCode").ToString).Length > 0 Then
                            Dim S2 As String = CombinedCosts(CodeProcess.Code)
                            Dim S3() As String = Split(S2, "|")
                            If IsNumeric(S3(0)) Then CodeProcess.MaterialCostPer = CSng(S3(0))
                            If IsNumeric(S3(1)) Then CodeProcess.LaborCostPer = CSng(S3(1))
                        End If
                    End If

                    ' User costs that are still zero take the list costs, so the user sees the
                    ' list price until they enter their own.
                    If CodeProcess.UserMaterialCostPer = 0 Then CodeProcess.UserMaterialCostPer = CodeProcess.MaterialCostPer
                    If CodeProcess.UserLaborCostPer = 0 Then CodeProcess.UserLaborCostPer = CodeProcess.LaborCostPer
                    ' The code "MISC" always skips ZIP adjustment, whatever its column says.
                    If CodeProcess.Code = "MISC" Then CodeProcess.IgnoreZIPCodeAdjustment = True
                    ' This inner Try keeps a database without the IgnoreZIPCodeAdjustment column
                    ' from failing the whole load. Reading a missing column throws, and the flag
                    ' is then left as it was.
                    Try
                        If IsDBNull(rdr("IgnoreZIPCodeAdjustment")) = False Then
                            If rdr("IgnoreZIPCodeAdjustment") <> 0 Then
                                CodeProcess.IgnoreZIPCodeAdjustment = True
                            End If
                        End If
                    Catch
                    End Try
                End If
                rdr.Close()
                rdr = Nothing
            Catch ex As Exception
                MsgBox("Error in LoadPriceListItem" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Database Error")
                P_ConnectionString = OldConnString
                Return CodeProcess

            End Try
        End Using
        ' The normal path restores the connection string as well, so the swap never outlasts the
        ' call.
        P_ConnectionString = OldConnString
        Return CodeProcess

    End Function


    ''' <summary>
    ''' Returns the Quantifier for a section and code in the database given by pConn. It falls back
    ''' to "1" when there is no row, the value is DBNull, or any error occurs. P_ConnectionString is
    ''' restored on each path.
    ''' </summary>
    Public Function DefaultQuantifier(ByVal pConn As String, ByVal Section As String, ByVal Code As String) As String
        Dim S As String = ""
        Dim cmd As OleDbCommand
        Dim DefaultQ As String
        Dim OldConnString As String

        DefaultQ = "1"

        OldConnString = P_ConnectionString
        P_ConnectionString = pConn
        Using conn As New OleDbConnection(P_ConnectionString)
            Try
                conn.Open()
            Catch ex As Exception
                P_ConnectionString = OldConnString
                Return DefaultQ
            End Try
            Try
                S = "SELECT * FROM Codes WHERE [Section]='" & Replace(Section, "'", "''") & "' AND Code='" & Replace(Code, "'", "''") & "'"
                cmd = New OleDbCommand(S, conn)
                Dim rdr As OleDbDataReader = cmd.ExecuteReader(CommandBehavior.Default)
                If rdr.HasRows Then
                    rdr.Read()
                    If IsDBNull(rdr("Quantifier")) = False Then DefaultQ = rdr.Item("Quantifier")
                End If
                rdr.Close()
                rdr = Nothing
            Catch ex As Exception
                P_ConnectionString = OldConnString
                Return DefaultQ
            End Try
        End Using
        P_ConnectionString = OldConnString
        Return DefaultQ

    End Function

    Public Function NextCombineCode(ByVal Section As String, ByVal Code As String) As String
        Dim S As String = ""
        Dim cmd As OleDbCommand
        NextCombineCode = ""

        'Strip trailing alpha characters if present
        If IsNumeric(Microsoft.VisualBasic.Right(Code, 1)) = False Then
            ' One trailing letter is dropped only when the rest is numeric. For example, "1234b"
            ' becomes "1234", while "12ab" is left as it is and rejected below.
            If IsNumeric(Microsoft.VisualBasic.Left(Code, Code.Length - 1)) Then
                Code = Microsoft.VisualBasic.Left(Code, Code.Length - 1)
            End If
        End If

        ' Codes that are not numeric at this point get "" as the result.
        If IsNumeric(Code) = False Then Exit Function

        Using conn As New OleDbConnection(P_ConnectionString)
            Try
                conn.Open()
            Catch ex As Exception
                Exit Function
            End Try
            Try

                ' The highest code in the section that starts with the numeric stem is fetched, so
                ' its last character shows which letter has already been used.
                S = "SELECT TOP 1 Code FROM Codes WHERE Code LIKE '" & Replace(Code, "'", "''") & "%' AND [Section]='" & Replace(Section, "'", "''") & "' ORDER BY Code DESC"
                cmd = New OleDbCommand(S, conn)
                Dim rdr As OleDbDataReader = cmd.ExecuteReader(CommandBehavior.Default)
                Dim tc As String
                While rdr.Read()
                    tc = Microsoft.VisualBasic.Right(rdr.Item(0).ToString, 1)
                    If IsNumeric(tc) Then
                        NextCombineCode = Code & "a"
                    Else
                        ' Example: with stem "1234", a highest match of "1234" gives "1234a", and
                        ' "1234c" gives "1234d". When nothing matches, the result stays "".
                        NextCombineCode = Code & Microsoft.VisualBasic.Chr(Asc(tc) + 1)
                    End If
                End While
                rdr.Close()
                rdr = Nothing
            Catch ex As Exception
            End Try
        End Using
        Return NextCombineCode
    End Function

    ''' <summary>
    ''' Inserts or updates a craftsman group's Definition and LongDescription. It checks first
    ''' whether a row with this group name exists.
    ''' </summary>
    Public Sub InsertCraftsmanGroup(ByVal Group As String, ByVal Definition As String, ByVal LongDescription As String)
        Dim S As String = ""
        Dim US As String = ""
        Dim cmd As OleDbCommand
        Dim ucmd As OleDbCommand

        'Single quotes messes up the SQL
        Definition = Replace(Definition, "'", "''")
        LongDescription = Replace(LongDescription, "'", "''")

        Using conn As New OleDbConnection(P_ConnectionString)
            Try
                conn.Open()
            Catch ex As Exception
                MsgBox("Unable to open database" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Database Error")
                Exit Sub
            End Try
            Try
                S = "SELECT * FROM [CraftsmanGroups] WHERE [CraftsmanGroup]='" & Replace(Group, "'", "''") & "'"
                cmd = New OleDbCommand(S, conn)
                Dim rdr As OleDbDataReader = cmd.ExecuteReader(CommandBehavior.Default)
                If rdr.HasRows = True Then
                    'Update
                    Try
                        US = "UPDATE [CraftsmanGroups] SET Definition='" & Definition & "',LongDescription='" & LongDescription & "' " & _
                             "WHERE [CraftsmanGroup]='" & Replace(Group, "'", "''") & "'"
                        ucmd = New OleDbCommand(US, conn)
                        ucmd.ExecuteNonQuery()
                    Catch ex As Exception

                    End Try
                Else
                    'Insert
                    Try
                        ' The INSERT has no column list, so it depends on the table's columns
                        ' being group, definition and long description, in that order.
                        US = "INSERT INTO [CraftsmanGroups] VALUES ('" & Replace(Group, "'", "''") & "','" & Definition & "','" & LongDescription & "')"
                        ucmd = New OleDbCommand(US, conn)
                        ucmd.ExecuteNonQuery()
                    Catch ex As Exception

                    End Try
                End If
                rdr.Close()
                rdr = Nothing
            Catch ex As Exception
                MsgBox("Error in InsertSection" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Database Error")
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Renames a subsection path for all codes in a section. How many levels are matched depends on
    ''' which new names are non-blank: Sub1 only, Sub1 and Sub2, or all three.
    ''' </summary>
    Public Sub RenameSubSection(ByVal Section As String, ByVal OldSub1 As String, ByVal OldSub2 As String, ByVal OldSub3 As String, _
                                ByVal NewSub1 As String, ByVal NewSub2 As String, ByVal NewSub3 As String)
        Dim S As String = ""
        Dim cmd As OleDbCommand

        'Single quotes messes up the SQL
        OldSub1 = Replace(OldSub1, "'", "''")
        OldSub2 = Replace(OldSub2, "'", "''")
        OldSub3 = Replace(OldSub3, "'", "''")
        NewSub1 = Replace(NewSub1, "'", "''")
        NewSub2 = Replace(NewSub2, "'", "''")
        NewSub3 = Replace(NewSub3, "'", "''")

        Using conn As New OleDbConnection(P_ConnectionString)
            Try
                conn.Open()
            Catch ex As Exception
                MsgBox("Unable to open database" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Database Error")
                Exit Sub
            End Try
            Try
                ' Example: with NewSub2 and NewSub3 blank, only Sub1 is matched and renamed. A
                ' non-blank NewSub3 selects the three-level statement, even if NewSub2 is blank.
                S = "UPDATE [Codes] SET Sub1='" & NewSub1 & "' WHERE [Section]='" & Replace(Section, "'", "''") & "' AND Sub1='" & OldSub1 & "'"
                If Trim(NewSub2).Length > 0 Then
                    S = "UPDATE [Codes] SET Sub1='" & NewSub1 & "',Sub2='" & NewSub2 & "' WHERE [Section]='" & Replace(Section, "'", "''") & "' AND Sub1='" & OldSub1 & "' AND Sub2='" & OldSub2 & "'"
                End If
                If Trim(NewSub3).Length > 0 Then
                    S = "UPDATE [Codes] SET Sub1='" & NewSub1 & "',Sub2='" & NewSub2 & "',Sub3='" & NewSub3 & "' WHERE [Section]='" & Replace(Section, "'", "''") & "' AND Sub1='" & OldSub1 & "' AND Sub2='" & OldSub2 & "' AND Sub3='" & OldSub3 & "'"
                End If
                cmd = New OleDbCommand(S, conn)
                cmd.ExecuteNonQuery()
            Catch ex As Exception
                ' The failing SQL text is shown with the error so the user can see which statement
                ' failed.
                MsgBox("Sub-Section update failed" & vbCrLf & ex.Message & vbCrLf & S, MsgBoxStyle.Exclamation, "Error")
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Sets all three subsection names of one code, matched by Code across every section. Passing
    ''' "" for a level clears it.
    ''' </summary>
    Public Sub MoveSubSection(ByVal Code As String, ByVal OldSub1 As String, ByVal OldSub2 As String, ByVal OldSub3 As String, _
                            ByVal NewSub1 As String, ByVal NewSub2 As String, ByVal NewSub3 As String)
        Dim S As String = ""
        Dim cmd As OleDbCommand

        'Single quotes messes up the SQL
        NewSub1 = Replace(NewSub1, "'", "''")
        NewSub2 = Replace(NewSub2, "'", "''")
        NewSub3 = Replace(NewSub3, "'", "''")

        Using conn As New OleDbConnection(P_ConnectionString)
            Try
                conn.Open()
            Catch ex As Exception
                MsgBox("Unable to open database" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Database Error")
                Exit Sub
            End Try
            Try
                S = "UPDATE [Codes] SET Sub1='" & NewSub1 & "',Sub2='" & NewSub2 & "',Sub3='" & NewSub3 & "' WHERE [Code]='" & Replace(Code, "'", "''") & "'"
                cmd = New OleDbCommand(S, conn)
                cmd.ExecuteNonQuery()
            Catch ex As Exception
                MsgBox("Sub-Section move failed" & vbCrLf & ex.Message & vbCrLf & S, MsgBoxStyle.Exclamation, "Error")
            End Try
        End Using
    End Sub

End Module
