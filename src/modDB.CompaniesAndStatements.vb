' Reads and writes the OleDb database behind the estimates. It deletes a project and its dependent
' rows, looks up depreciation percentages, totals a project's room costs, and loads or saves the
' company and opening-statement lists. Each routine that queries the database opens its own
' connection from ConnectionString inside a Using block, so the connection is disposed on every
' exit, and most failures are reported through MsgBox. The Load routines clear and refill the
' shared colStatements and colCompanyInfo collections. The Save routines write a single row keyed
' by a code, updating it if it exists and inserting it otherwise. Parameters are positional
' question marks, so the order of AddWithValue calls must match the order of the placeholders.
Imports System.Data.OleDb

Module modDB

    ''' <summary>
    ''' Deletes child tables first (Tasks, Openings, Fixtures, Rooms, Buildings), then Projects,
    ''' then the project's Depreciation rows, and optionally its folder. Each step has its own Try,
    ''' and a failure shows a message and exits. There is no transaction, so tables cleared before
    ''' the failure stay cleared, while later tables, the depreciation rows and the folder are left
    ''' as they were.
    ''' </summary>
    Public Sub DeleteProject(ByVal ProjectName As String, ByVal IncludeFolder As Boolean)
        Dim SQL As String = ""
        Dim Cmd As OleDbCommand

        ' One connection is opened and shared by every delete, and the Using block closes it on
        ' each Exit Sub.
        Using Cn As New OleDbConnection(ConnectionString)
            Try
                Cn.Open()
            Catch ex As Exception
                MsgBox("Unable to open database" & vbNewLine _
                       & ex.Message, MsgBoxStyle.Critical, "Database Error")
                Exit Sub
            End Try

            Try
                SQL = "DELETE FROM Tasks WHERE ProjectName=?"
                Cmd = New OleDbCommand(SQL, Cn)
                ' A Nothing project name is sent as an empty string. OleDb ignores the parameter
                ' name; only its position against the question mark matters.
                Cmd.Parameters.AddWithValue("@ProjectName", If(ProjectName, ""))
                Cmd.ExecuteNonQuery()
            Catch ex As Exception
                MsgBox("Failed to delete Project (Tasks)" & vbNewLine _
                       & ex.Message, MsgBoxStyle.Critical, "Database Error")
                Exit Sub
            End Try

            Try
                SQL = "DELETE FROM Openings WHERE ProjectName=?"
                Cmd = New OleDbCommand(SQL, Cn)
                Cmd.Parameters.AddWithValue("@ProjectName", If(ProjectName, ""))
                Cmd.ExecuteNonQuery()
            Catch ex As Exception
                MsgBox("Failed to delete Project (Openings)" & vbNewLine _
                       & ex.Message, MsgBoxStyle.Critical, "Database Error")
                Exit Sub
            End Try

            Try
                SQL = "DELETE FROM Fixtures WHERE ProjectName=?"
                Cmd = New OleDbCommand(SQL, Cn)
                Cmd.Parameters.AddWithValue("@ProjectName", If(ProjectName, ""))
                Cmd.ExecuteNonQuery()
            Catch ex As Exception
                MsgBox("Failed to delete Project (Fixtures)" & vbNewLine _
                       & ex.Message, MsgBoxStyle.Critical, "Database Error")
                Exit Sub
            End Try

            Try
                SQL = "DELETE FROM Rooms WHERE ProjectName=?"
                Cmd = New OleDbCommand(SQL, Cn)
                Cmd.Parameters.AddWithValue("@ProjectName", If(ProjectName, ""))
                Cmd.ExecuteNonQuery()
            Catch ex As Exception
                MsgBox("Failed to delete Project (Rooms)" & vbNewLine _
                       & ex.Message, MsgBoxStyle.Critical, "Database Error")
                Exit Sub
            End Try

            Try
                SQL = "DELETE FROM Buildings WHERE ProjectName=?"
                Cmd = New OleDbCommand(SQL, Cn)
                Cmd.Parameters.AddWithValue("@ProjectName", If(ProjectName, ""))
                Cmd.ExecuteNonQuery()
            Catch ex As Exception
                MsgBox("Failed to delete Project (Buildings)" & vbNewLine _
                       & ex.Message, MsgBoxStyle.Critical, "Database Error")
                Exit Sub
            End Try

            Try
                SQL = "DELETE FROM Projects WHERE ProjectName=?"
                Cmd = New OleDbCommand(SQL, Cn)
                Cmd.Parameters.AddWithValue("@ProjectName", If(ProjectName, ""))
                Cmd.ExecuteNonQuery()
            Catch ex As Exception
                MsgBox("Failed to delete Project" & vbNewLine _
                       & ex.Message, MsgBoxStyle.Critical, "Database Error")
                Exit Sub
            End Try

            Try
                ' Depreciation rows are scanned in code rather than filtered in SQL because their
                ' Data value may be the bare project name or a pipe-joined key that starts with
                ' it.
                SQL = "SELECT * FROM Depreciation"
                Cmd = New OleDbCommand(SQL, Cn)
                Dim R As OleDbDataReader = Cmd.ExecuteReader(CommandBehavior.Default)
                ' The reader stays open while each match is deleted through a second command on
                ' the same connection.
                While R.Read()
                    ' If the level is E then the data is just the estimatename
                    ' if R or C then the data is EstimateName|Bldg|Room etc
                    If Trim(R(1)) = Trim(ProjectName) Or R(1).ToString.StartsWith(ProjectName & "|") Then
                        Try
                            Dim sql2 As String = "DELETE FROM Depreciation WHERE Data=?"
                            Dim cmd2 As New OleDbCommand(sql2, Cn)
                            ' The matched row's own Data value is the delete key, so every
                            ' Depreciation row with exactly that Data is removed.
                            cmd2.Parameters.AddWithValue("@Data", R(1))
                            cmd2.ExecuteNonQuery()
                        Catch ex As Exception
                            ' just continue but possibly this should not happen
                        End Try
                    End If
                End While
                R.Close()
                R = Nothing
            Catch ex As Exception
            End Try

            ' Runs whether or not the depreciation cleanup succeeded, because that block swallows
            ' its errors. It removes the folder named E_ plus the project name under myPath.
            If IncludeFolder Then DeleteFolder(myPath & "\E_" & ProjectName)
        End Using

    End Sub
    ''' <summary>
    ''' Sums TotalCostAfterTaxAndProfit over every room of every building in the shared myProject,
    ''' after calling its LoadBuildings. Each room's Calculate is called just before its total is
    ''' added. With no buildings or rooms the result is 0.
    ''' </summary>
    Public Function ProjectTotalValue() As Double
        ProjectTotalValue = 0
        myProject.LoadBuildings()
        For Each BLDG As clsBuilding In myProject.Buildings
            For Each R As clsRoom In BLDG.Rooms
                R.Calculate()
                ProjectTotalValue += R.TotalCostAfterTaxAndProfit
            Next
        Next
    End Function
    ''' <summary>
    ''' Returns the first depreciation percentage found, checking the estimate level, then the room
    ''' level, then the trade-code level. A later level is consulted only while the result so far is
    ''' not positive, so a stored 0 falls through to the next level. Returns 0 when nothing matches
    ''' or the database cannot be opened. On a query error it returns whatever was found before the
    ''' error.
    ''' </summary>
    Public Function DepreciationPercentage(ByVal ProjectName As String, ByVal BuildingName As String, ByVal RoomName As String, ByVal Section As String, ByVal Code As String) As Integer
        Dim SQL As String = ""
        Dim Dp As Integer = 0

        Using Cn As New OleDbConnection(ConnectionString)

            Try
                Cn.Open()
            Catch ex As Exception
                Return Dp
            End Try

            ' first check estimate level
            Try
                ' The estimate-level key is the bare project name, with Nothing sent as an empty
                ' string.
                Dim S As String = ProjectName
                SQL = "SELECT DepPercentage FROM Depreciation WHERE [Level]='E'" & " AND Data=?"
                Dim Cmd As New OleDbCommand(SQL, Cn)
                Cmd.Parameters.AddWithValue("@Data", If(S, ""))
                Dim R As OleDbDataReader = Cmd.ExecuteReader(CommandBehavior.Default)
                If R.HasRows = True Then
                    ' Only the first matching row is read; any further rows with the same Level
                    ' and Data are ignored.
                    R.Read()
                    Dp = R(0)
                End If
                R.Close()
                R = Nothing
            Catch ex As Exception
                ' just in case 
                Return Dp
            End Try

            ' now try room level
            If Dp > 0 Then Return Dp

            Try
                ' The room key joins project, building and room with pipes. For example, Smith,
                ' Main and Kitchen give 'Smith|Main|Kitchen'.
                Dim S As String = ProjectName & "|" & BuildingName & "|" & RoomName
                SQL = "SELECT DepPercentage FROM Depreciation WHERE [Level]='R'" & " AND Data=?"
                Dim Cmd As New OleDbCommand(SQL, Cn)
                Cmd.Parameters.AddWithValue("@Data", S)
                Dim R As OleDbDataReader = Cmd.ExecuteReader(CommandBehavior.Default)
                If R.HasRows = True Then
                    R.Read()
                    Dp = R(0)
                End If
                R.Close()
                R = Nothing
            Catch ex As Exception
                Return Dp
            End Try

            ' now try Trade Level
            If Dp > 0 Then Return Dp

            Try
                ' The trade key uses section and code in place of building and room, for example
                ' 'Smith|Plumbing|P10'. A room key and a trade key built from identical text are
                ' told apart only by Level.
                Dim S As String = ProjectName & "|" & Section & "|" & Code
                SQL = "SELECT DepPercentage FROM Depreciation WHERE [Level]='C'" & " AND Data=?"
                Dim Cmd As New OleDbCommand(SQL, Cn)
                Cmd.Parameters.AddWithValue("@Data", S)
                Dim R As OleDbDataReader = Cmd.ExecuteReader(CommandBehavior.Default)
                If R.HasRows = True Then
                    R.Read()
                    Dp = R(0)
                End If
                R.Close()
                R = Nothing
            Catch ex As Exception
                Return Dp
            End Try

        End Using

        Return Dp

    End Function
    ''' <summary>
    ''' Rebuilds colStatements from OpeningStatements in Code order. The collection is cleared
    ''' before connecting, so after an open failure it stays empty, and after a read error it keeps
    ''' the statements added so far.
    ''' </summary>
    Public Sub LoadOpeningStatements()
        Dim SQL As String = ""
        Dim Mode As Integer = 0
        colStatements.Clear()

        Using Cn As New OleDbConnection(ConnectionString)

            Try
                Cn.Open()
            Catch ex As Exception
                MsgBox("Unable to open database" & vbNewLine _
                & ex.Message, MsgBoxStyle.Critical, "Database Error")
                Exit Sub
            End Try

            Try
                SQL = "SELECT * FROM OpeningStatements ORDER BY [Code]"
                Dim Cmd As New OleDbCommand(SQL, Cn)
                Dim R As OleDbDataReader = Cmd.ExecuteReader(CommandBehavior.Default)

                Dim Stmnt As clsStatement

                While R.Read()
                    Stmnt = New clsStatement
                    Stmnt.Name = R("Code")
                    Stmnt.Text = R("Text")
                    Stmnt.PrintSignature = R("PrintSignature")
                    ' FontSize is read under its own guard. If that read or assignment fails, the
                    ' statement keeps the FontSize clsStatement starts with, and loading continues
                    ' with the next row.
                    Try
                        Stmnt.FontSize = R("FontSize")
                    Catch
                    End Try

                    colStatements.Add(Stmnt)
                End While

                R.Close()
                R = Nothing

            Catch ex As Exception
                MsgBox("Error in LoadOpeningStatements" & vbNewLine _
                       & ex.Message, MsgBoxStyle.Critical, "Database Error")
            End Try
        End Using

    End Sub
    ''' <summary>
    ''' Rebuilds colCompanyInfo from Companies in ShortCode order. It is cleared first, so a failure
    ''' leaves it empty or partly filled.
    ''' </summary>
    Public Sub LoadCompanies()
        Dim SQL As String = ""
        Dim Mode As Integer = 0
        colCompanyInfo.Clear()

        Using Cn As New OleDbConnection(ConnectionString)

            Try
                Cn.Open()
            Catch ex As Exception
                MsgBox("Unable to open database" & vbNewLine _
                & ex.Message, MsgBoxStyle.Critical, "Database Error")
                Exit Sub
            End Try

            Try
                SQL = "SELECT * FROM Companies ORDER BY ShortCode"
                Dim Cmd As New OleDbCommand(SQL, Cn)
                Dim R As OleDbDataReader = Cmd.ExecuteReader(CommandBehavior.Default)

                Dim Info As clsCompanyInfo

                While R.Read()
                    Info = New clsCompanyInfo
                    Info.Abbrev = R("ShortCode")
                    Info.CompanyName = R("CompanyName")
                    ' Names over 50 characters are cut to 50 in memory only, with one message per
                    ' such company. This routine does not write the shorter name back to the
                    ' table.
                    If Info.CompanyName.Length > 50 Then
                        MsgBox("The Company Name for '" & Info.Abbrev & "' is more than 50 characters long and has been truncated" & vbCrLf _
                               & "Visit the Company Information screen and edit the company name", vbInformation, "Company Name")
                        Info.CompanyName = Left(Info.CompanyName, 50)
                    End If
                    Info.Info = R("InfoText")
                    Info.ImagePath = R("ImagePath")
                    ' A null PDFSuffix defaults to 'Estimate by ' plus the company name, using the
                    ' already truncated name.
                    If IsDBNull(R("PDFSuffix")) Then
                        Info.PDFSuffix = "Estimate by " & Info.CompanyName
                    Else
                        Info.PDFSuffix = R("PDFSuffix")
                    End If
                    ' Null flag columns default to 0, here and for the two flags below.
                    If IsDBNull(R("DollarInPDF")) Then
                        Info.DollarInPDF = 0
                    Else
                        Info.DollarInPDF = R("DollarInPDF")
                    End If
                    If IsDBNull(R("StreetAddressInPDF")) Then
                        Info.StreetAddressInPDF = 0
                    Else
                        Info.StreetAddressInPDF = R("StreetAddressInPDF")
                    End If
                    If IsDBNull(R("BillToInPDF")) Then
                        Info.BillToInPDF = 0
                    Else
                        Info.BillToInPDF = R("BillToInPDF")
                    End If
                    colCompanyInfo.Add(Info)
                End While

                R.Close()
                R = Nothing

            Catch ex As Exception
                MsgBox("Error in LoadCompanies" & vbNewLine _
                       & ex.Message, MsgBoxStyle.Critical, "Database Error")
            End Try
        End Using

    End Sub

    ''' <summary>
    ''' Writes one company keyed by ShortCode. A lookup on ShortCode decides between an UPDATE of
    ''' the existing row and an INSERT of a new one. Nothing strings are stored as empty strings.
    ''' The three PDF flags are passed as integers, the same columns LoadCompanies reads back.
    ''' </summary>
    Public Sub SaveCompany(ByVal ShortCode As String, ByVal CompanyName As String, ByVal Info As String, ByVal ImagePath As String, _
                           ByVal PDFSuffix As String, ByVal DollarInPDF As Integer, ByVal StreetAddressInPDF As Integer, ByVal BillToInPDF As Integer)
        Dim SQL As String = ""

        Using Cn As New OleDbConnection(ConnectionString)
            Try
                Cn.Open()
            Catch ex As Exception
                MsgBox("Unable to open database" & vbNewLine _
                       & ex.Message, MsgBoxStyle.Critical, "Database Error")
                Exit Sub
            End Try

            Try
                SQL = "SELECT ShortCode FROM Companies WHERE ShortCode=?"
                Dim Cmd As New OleDbCommand(SQL, Cn)
                Cmd.Parameters.AddWithValue("@ShortCode", If(ShortCode, ""))
                Dim R As OleDbDataReader = Cmd.ExecuteReader(CommandBehavior.Default)

                If R.HasRows = True Then

                    Try
                        ' ShortCode is the last placeholder, so its parameter must be added after
                        ' the seven SET values.
                        SQL = "UPDATE Companies SET CompanyName=?" _
                                                 & ",InfoText=?" _
                                                 & ",ImagePath=?" _
                                                 & ",PDFSuffix=?" _
                                                 & ",DollarInPDF=?" _
                                                 & ",StreetAddressInPDF=?" _
                                                 & ",BillToInPDF=?" _
                                                 & " WHERE ShortCode=?"
                        Cmd = New OleDbCommand(SQL, Cn)
                        Cmd.Parameters.AddWithValue("@CompanyName", If(CompanyName, ""))
                        Cmd.Parameters.AddWithValue("@InfoText", If(Info, ""))
                        Cmd.Parameters.AddWithValue("@ImagePath", If(ImagePath, ""))
                        Cmd.Parameters.AddWithValue("@PDFSuffix", If(PDFSuffix, ""))
                        Cmd.Parameters.AddWithValue("@DollarInPDF", DollarInPDF)
                        Cmd.Parameters.AddWithValue("@StreetAddressInPDF", StreetAddressInPDF)
                        Cmd.Parameters.AddWithValue("@BillToInPDF", BillToInPDF)
                        Cmd.Parameters.AddWithValue("@ShortCode", If(ShortCode, ""))
                        Cmd.ExecuteNonQuery()
                    Catch ex As Exception
                        MsgBox("Failed to Update Company" & vbNewLine _
                       & ex.Message, MsgBoxStyle.Critical, "Database Error")
                        Exit Sub
                    End Try

                Else

                    Try
                        SQL = "INSERT INTO Companies (ShortCode,CompanyName,InfoText,ImagePath,PDFSuffix,DollarInPDF,StreetAddressInPDF,BillToInPDF) " _
                                              & "VALUES (?,?,?,?,?,?,?,?)"
                        Cmd = New OleDbCommand(SQL, Cn)
                        ' The INSERT lists ShortCode first, so here its parameter leads, unlike in
                        ' the UPDATE above.
                        Cmd.Parameters.AddWithValue("@ShortCode", If(ShortCode, ""))
                        Cmd.Parameters.AddWithValue("@CompanyName", If(CompanyName, ""))
                        Cmd.Parameters.AddWithValue("@InfoText", If(Info, ""))
                        Cmd.Parameters.AddWithValue("@ImagePath", If(ImagePath, ""))
                        Cmd.Parameters.AddWithValue("@PDFSuffix", If(PDFSuffix, ""))
                        Cmd.Parameters.AddWithValue("@DollarInPDF", DollarInPDF)
                        Cmd.Parameters.AddWithValue("@StreetAddressInPDF", StreetAddressInPDF)
                        Cmd.Parameters.AddWithValue("@BillToInPDF", BillToInPDF)
                        Cmd.ExecuteNonQuery()
                    Catch ex As Exception
                        MsgBox("Failed to Add Company" & vbNewLine _
                               & ex.Message, MsgBoxStyle.Critical, "Database Error")
                        Exit Sub
                    End Try
                End If

                R.Close()
                R = Nothing

            Catch ex As Exception
                MsgBox("Error in SaveCompany" & vbNewLine _
                       & ex.Message, MsgBoxStyle.Critical, "Database Error")
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Uses the same lookup-then-update-or-insert pattern as SaveCompany, keyed by Code.
    ''' PrintSignature and FontSize are stored as given, and LoadOpeningStatements reads them back.
    ''' </summary>
    Public Sub SaveOpeningStatement(ByVal Code As String, ByVal Text As String, ByVal PrintSignature As Boolean, ByVal FontSize As Integer)
        Dim SQL As String = ""

        Using Cn As New OleDbConnection(ConnectionString)
            Try
                Cn.Open()
            Catch ex As Exception
                MsgBox("Unable to open database" & vbNewLine _
                       & ex.Message, MsgBoxStyle.Critical, "Database Error")
                Exit Sub
            End Try

            Try
                ' Square brackets make the Access SQL read Code and Text as column names.
                SQL = "SELECT [Code] FROM OpeningStatements WHERE [Code]=?"
                Dim Cmd As New OleDbCommand(SQL, Cn)
                Cmd.Parameters.AddWithValue("@Code", If(Code, ""))
                Dim R As OleDbDataReader = Cmd.ExecuteReader(CommandBehavior.Default)

                If R.HasRows = True Then

                    Try
                        SQL = "UPDATE OpeningStatements SET [Text]=?" _
                                                 & ",PrintSignature=?" _
                                                 & ",FontSize=?" _
                                                 & " WHERE [Code]=?"
                        Cmd = New OleDbCommand(SQL, Cn)
                        Cmd.Parameters.AddWithValue("@Text", If(Text, ""))
                        Cmd.Parameters.AddWithValue("@PrintSignature", PrintSignature)
                        Cmd.Parameters.AddWithValue("@FontSize", FontSize)
                        ' Code fills the WHERE placeholder, so it is added after the three SET
                        ' values.
                        Cmd.Parameters.AddWithValue("@Code", If(Code, ""))
                        Cmd.ExecuteNonQuery()
                    Catch ex As Exception
                        MsgBox("Failed to Update Opening Statement" & vbNewLine _
                       & ex.Message, MsgBoxStyle.Critical, "Database Error")
                        Exit Sub
                    End Try

                Else

                    Try
                        SQL = "INSERT INTO OpeningStatements ([Code],[Text],PrintSignature,FontSize) " _
                                              & "VALUES (?,?,?,?)"
                        Cmd = New OleDbCommand(SQL, Cn)
                        Cmd.Parameters.AddWithValue("@Code", If(Code, ""))
                        Cmd.Parameters.AddWithValue("@Text", If(Text, ""))
                        Cmd.Parameters.AddWithValue("@PrintSignature", PrintSignature)
                        Cmd.Parameters.AddWithValue("@FontSize", FontSize)
                        Cmd.ExecuteNonQuery()
                    Catch ex As Exception
                        MsgBox("Failed to Add Opening Statement" & vbNewLine _
                               & ex.Message, MsgBoxStyle.Critical, "Database Error")
                        Exit Sub
                    End Try
                End If

                R.Close()
                R = Nothing

            Catch ex As Exception
                MsgBox("Error in SaveOpeningStatement" & vbNewLine _
                       & ex.Message, MsgBoxStyle.Critical, "Database Error")
            End Try
        End Using
    End Sub

End Module
