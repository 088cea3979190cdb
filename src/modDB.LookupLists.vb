' Moves lookup lists and preferences between an OleDb database and module-level collections. Each
' routine opens its own connection from ConnectionString inside a Using block and runs one SQL
' string built by concatenation, with single quotes doubled. Load routines first clear their
' collection and then fill it from a table: colUnits, colStandardFixtures, colQCodes, colBillTo,
' colProjects and colActions. colQuantifiers is the exception, filled from fixed entries without
' the database. Most failures show a MsgBox and end the routine, while MeasureDescription returns
' empty text silently. LoadMeasures needs myPreferences.UOMList set before it runs, and
' SaveStandardFixtures writes back whatever colStandardFixtures currently holds.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports FB_Claim.clsFBClaim
Imports iScopeDLL.iSclsClaim
Imports iScopeDLL.clsU_O_M

Partial Module modDB
    ''' <summary>
    ''' Stores one preference row as an upsert. It first selects by ID, then runs an UPDATE when a
    ''' row exists or an INSERT when none does. Every row with a matching ID gets the UPDATE,
    ''' because the WHERE clause is the same one used for the check.
    ''' </summary>
    Public Sub SavePreference(ByVal ID As String, ByVal PrefData As String, Optional ByVal Memo As Boolean = False)
        Dim dbCmd As OleDb.OleDbCommand
        Dim sSQL As String = ""


        ' Doubling single quotes keeps a value with an apostrophe inside its quoted SQL literal,
        ' for example it's becomes it''s. The doubled form is used only in the SQL text, because
        ' the parameters are passed ByVal.
        PrefData = Replace(PrefData, "'", "''")
        ID = Replace(ID, "'", "''")

        Using cn As New OleDb.OleDbConnection(ConnectionString)
            Try
                cn.Open()
            Catch ex As Exception
                MsgBox("Unable to open database" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Database Error")
                ' Exiting inside the Using block still disposes the connection.
                Exit Sub
            End Try

            Try
                sSQL = "SELECT ID FROM Preferences WHERE ID='" & ID & "'"
                dbCmd = New OleDb.OleDbCommand(sSQL, cn)
                Dim rst As OleDb.OleDbDataReader = dbCmd.ExecuteReader(CommandBehavior.Default)
                ' HasRows tells whether a matching row exists without calling Read, so no row data
                ' is fetched for the check.
                If rst.HasRows Then
                    'update
                    Try
                        ' Memo chooses the column for this update and the insert below. With Memo the
                        ' insert also writes an empty PrefData, as the load reads the memo only where
                        ' PrefData is not null.
                        If Memo Then
                            sSQL = "UPDATE Preferences SET PrefDataMemo='" & PrefData & "' WHERE ID='" & ID & "'"
                        Else
                            sSQL = "UPDATE Preferences SET PrefData='" & PrefData & "' WHERE ID='" & ID & "'"
                        End If
                        dbCmd = New OleDb.OleDbCommand(sSQL, cn)
                        dbCmd.ExecuteNonQuery()
                    Catch ex As Exception
                        MsgBox("Error in SavePreference" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Database Error")
                        Exit Sub
                    End Try
                Else
                    'insert
                    Try
                        If Memo Then
                            sSQL = "INSERT INTO Preferences (ID,PrefData,PrefDataMemo) VALUES ('" & ID & "','','" & PrefData & "')"
                        Else
                            sSQL = "INSERT INTO Preferences (ID,PrefData) VALUES ('" & ID & "','" & PrefData & "')"
                        End If
                        dbCmd = New OleDb.OleDbCommand(sSQL, cn)
                        dbCmd.ExecuteNonQuery()
                    Catch ex As Exception
                        MsgBox("Error in SavePreference" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Database Error")
                        Exit Sub
                    End Try
                End If

                ' This is reached only when the select and the write both succeed. Any error from
                ' the select itself is reported by the Catch below.
                rst.Close()
                rst = Nothing
            Catch ex As Exception
                MsgBox("Error in SavePreference" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Database Error")
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Fills colQuantifiers from a fixed list rather than the database. Each entry is keyed by its
    ''' code, and its value holds that code before the bar and the description after it, so a lookup
    ''' by code returns both parts.
    ''' </summary>
    Public Sub LoadQuantifiers()
        colQuantifiers.Clear()

        ' VB Collection.Add throws on a key that is already present. Any such error would silently
        ' stop the adding at that entry, leaving the earlier entries in place.
        Try
            colQuantifiers.Add("W|Square footage of Walls", "W")
            colQuantifiers.Add("WA|Square footage of all Walls", "WA")
            colQuantifiers.Add("C|Square footage of Ceiling", "C")
            colQuantifiers.Add("CA|Square footage of all Ceilings", "CA")
            colQuantifiers.Add("WC|Square footage of Walls and Ceiling", "WC")
            colQuantifiers.Add("WCA|Square footage of all Walls and Ceilings", "WCA")
            colQuantifiers.Add("F|Square footage of Floor", "F")
            colQuantifiers.Add("FA|Square footage of all Floors", "FA")
            colQuantifiers.Add("EW|Square footage of Exterior Walls", "EW")
            colQuantifiers.Add("EWL|Linear footage of Exterior Walls", "EWL")
            colQuantifiers.Add("SY|Floor Area in square yards", "SY")
            colQuantifiers.Add("PF|Linear footage of Floor Perimeter", "PF")
            colQuantifiers.Add("PFA|Linear footage of all Floor Perimeters", "PFA")
            colQuantifiers.Add("PC|Linear footage of Ceiling Perimeter", "PC")
            colQuantifiers.Add("PCA|Linear footage of all Ceiling Perimeters", "PCA")
            colQuantifiers.Add("V|Volume of Room", "V")
            colQuantifiers.Add("SFLW|Square footage of Long Wall", "SFLW")
            colQuantifiers.Add("SFSW|Square footage of Short Wall", "SFSW")
            colQuantifiers.Add("LFLW|Linear footage of Long Wall", "LFLW")
            colQuantifiers.Add("LFSW|Linear footage of Short Wall", "LFSW")
            colQuantifiers.Add("NW|Number of Windows", "NW")
            colQuantifiers.Add("LFWW|Total Window Widths", "LFWW")
            colQuantifiers.Add("SFW|Square Footage of Windows", "SFW")
            colQuantifiers.Add("LFWT|Length of Window Perimeter Trim", "LFWT")
            colQuantifiers.Add("ND|Number of Doors", "ND")
            colQuantifiers.Add("LFDT|Length of Door Perimeter Trim", "LFDT")
            colQuantifiers.Add("LFCM|Length of Cove Moulding", "LFCM")
            colQuantifiers.Add("SPOC|Number of Switch Plate & Outlet Covers", "SPOC")
        Catch
        End Try

    End Sub

    ''' <summary>
    ''' Returns the Description of the Measures row whose Code matches. The result is empty text
    ''' when the connection fails, when no row matches, or when the read throws. If several rows
    ''' match, the loop keeps the last one read.
    ''' </summary>
    Public Function MeasureDescription(ByVal Measure As String) As String
        Dim sSQL As String = ""
        Dim sDesc As String = ""

        Using cn As New OleDb.OleDbConnection(ConnectionString)
            Try
                cn.Open()
            Catch
                Return sDesc
            End Try

            Try
                sSQL = "SELECT Description FROM Measures WHERE Code='" & Replace(Measure, "'", "''") & "'"
                Dim dbCmd As OleDb.OleDbCommand = New OleDb.OleDbCommand(sSQL, cn)
                Dim rst As OleDb.OleDbDataReader = dbCmd.ExecuteReader(CommandBehavior.Default)
                While rst.Read
                    ' A null Description cannot be assigned to the String under late binding, so
                    ' it throws into the empty Catch. sDesc then keeps whatever it held before
                    ' that row.
                    sDesc = rst(0)
                End While
                rst.Close()
                rst = Nothing
            Catch
            End Try
        End Using

        Return sDesc
    End Function

    ''' <summary>
    ''' Loads into colUnits only the measures whose Code appears in the bar-separated
    ''' myPreferences.UOMList. For example, UOMList "SF|LF" keeps the SF and LF rows of Measures and
    ''' skips all others. Results follow the ORDER BY Code, not the order of UOMList.
    ''' </summary>
    Public Sub LoadMeasures()
        colUnits.Clear()
        Dim c As clsUOM
        Dim UOMs() As String = Split(myPreferences.UOMList, "|")
        Dim sSQL As String = ""

        Using cn As New OleDb.OleDbConnection(ConnectionString)
            Try
                cn.Open()
            Catch ex As Exception
                MsgBox("Unable to open database" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Database Error")
                Exit Sub
            End Try

            Try
                sSQL = "SELECT * FROM Measures ORDER BY Code"
                Dim dbCmd As OleDb.OleDbCommand = New OleDb.OleDbCommand(sSQL, cn)
                Dim rst As OleDb.OleDbDataReader = dbCmd.ExecuteReader(CommandBehavior.Default)
                While rst.Read
                    ' Every row is compared against every list entry. The same code listed twice
                    ' would make the second Add throw on a duplicate key, which the outer Catch
                    ' reports before it ends the load.
                    For i As Integer = 0 To UBound(UOMs)
                        If UOMs(i) = rst("Code") Then
                            c = New clsUOM
                            c.Code = rst("Code")
                            c.Description = rst("Description")
                            ' Keyed by code, so callers can fetch a unit directly by its code.
                            colUnits.Add(c, c.Code)
                        End If
                    Next
                End While

                rst.Close()
                rst = Nothing
            Catch ex As Exception
                MsgBox("Error in LoadMeasures" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Database Error")
                Exit Sub
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Loads colStandardFixtures as an unkeyed list in GroupName, then FixtureName, order. Rows
    ''' with Level 0 become group entries that carry only GroupName and Walls. All other rows become
    ''' fixture entries that also carry FixtureName and the three dimensions.
    ''' </summary>
    Public Sub LoadStandardFixtures()
        colStandardFixtures.Clear()
        Dim c As clsStandardFixture
        Dim sSQL As String = ""


        Using cn As New OleDb.OleDbConnection(ConnectionString)
            Try
                cn.Open()
            Catch ex As Exception
                MsgBox("Unable to open database" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Database Error")
                Exit Sub
            End Try

            Try
                sSQL = "SELECT * FROM StandardFixtures ORDER BY GroupName,FixtureName"
                Dim dbCmd As OleDb.OleDbCommand = New OleDb.OleDbCommand(sSQL, cn)
                Dim rst As OleDb.OleDbDataReader = dbCmd.ExecuteReader(CommandBehavior.Default)
                While rst.Read
                    c = New clsStandardFixture
                    c.GroupName = rst("GroupName")
                    ' Any nonzero Level is stored as 1, so the collection only ever holds levels 0
                    ' and 1.
                    If rst("Level") = 0 Then
                        c.GroupName = rst("GroupName")
                        c.Walls = rst("Walls")
                        c.Level = 0
                        colStandardFixtures.Add(c)
                    Else
                        ' Fixture rows also keep GroupName from the assignment above, which ties
                        ' each fixture to its group by name.
                        c.Level = 1
                        c.FixtureName = rst("FixtureName")
                        c.eLength = rst("eLength")
                        c.eDepth = rst("eDepth")
                        c.eHeight = rst("eHeight")
                        c.Walls = rst("Walls")
                        colStandardFixtures.Add(c)
                    End If
                End While

                rst.Close()
                rst = Nothing
            Catch ex As Exception
                MsgBox("Error in LoadStandardFixtures" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Database Error")
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Rewrites the StandardFixtures table from colStandardFixtures. Entries marked Deleted are
    ''' left out of the table. They stay in the collection until LoadStandardFixtures runs again,
    ''' because this routine never removes them.
    ''' </summary>
    Public Sub SaveStandardFixtures()
        Dim sSQL As String = ""
        Dim cf As clsStandardFixture
        Dim dbCmd As OleDb.OleDbCommand

        Using cn As New OleDb.OleDbConnection(ConnectionString)
            Try
                cn.Open()
            Catch ex As Exception
                MsgBox("Unable to open database" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Database Error")
                Exit Sub
            End Try

            Try
                ' The table is fully rewritten from colStandardFixtures. If this delete fails, a
                ' message is shown and nothing is written.
                sSQL = "DELETE FROM StandardFixtures"
                dbCmd = New OleDb.OleDbCommand(sSQL, cn)
                dbCmd.ExecuteNonQuery()

            Catch ex As Exception
                MsgBox("Error in SaveStandardFixtures" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Database Error")
                Exit Sub
            End Try

            ' No transaction wraps the rewrite. A failed insert shows a message and the rest are
            ' still saved.
            For Each cf In colStandardFixtures
                ' Items are inserted in collection order. Reading them back depends only on the
                ' ORDER BY in LoadStandardFixtures, not on the order written here.
                If cf.Deleted = False Then
                    Try
                        ' Walls and Level go in unquoted as numbers, while FixtureName and the
                        ' three dimensions go in as quoted text after quote doubling. The brackets
                        ' make Level read as a column name.
                        sSQL = "INSERT INTO StandardFixtures (GroupName,Walls,[Level],FixtureName,eLength,eDepth,eHeight)" &
                               " VALUES ('" & Replace(cf.GroupName, "'", "''") & "'," & cf.Walls & "," & cf.Level & ",'" & Replace(cf.FixtureName, "'", "''") & "','" & Replace(cf.eLength, "'", "''") & "','" & Replace(cf.eDepth, "'", "''") & "','" & Replace(cf.eHeight, "'", "''") & "')"
                        dbCmd = New OleDb.OleDbCommand(sSQL, cn)
                        dbCmd.ExecuteNonQuery()
                    Catch ex As Exception
                        MsgBox("Error in SaveStandardFixtures" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Database Error")
                    End Try
                End If
            Next
        End Using
    End Sub

    ''' <summary>
    ''' Loads colQCodes with each QCode upper-cased and used as the key. VB Collection keys ignore
    ''' case, so two rows that differ only by case, or repeat a code, make Add throw. The Catch then
    ''' reports the error and the rest of the rows are not loaded.
    ''' </summary>
    Public Sub LoadQCodes()
        colQCodes.Clear()
        Dim c As clsQCode
        Dim sSQL As String = ""


        Using cn As New OleDb.OleDbConnection(ConnectionString)
            Try
                cn.Open()
            Catch ex As Exception
                MsgBox("Unable to open database" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Database Error")
                Exit Sub
            End Try

            Try
                sSQL = "SELECT * FROM QCodes ORDER BY QCode"
                Dim dbCmd As OleDb.OleDbCommand = New OleDb.OleDbCommand(sSQL, cn)
                Dim rst As OleDb.OleDbDataReader = dbCmd.ExecuteReader(CommandBehavior.Default)
                While rst.Read
                    c = New clsQCode
                    ' The upper-casing applies only to the loaded copy. The stored text stays as
                    ' it was written by AddQCode.
                    c.QCode = UCase(rst("QCode"))
                    c.iScopeCode = rst("iScopeCode")
                    colQCodes.Add(c, c.QCode)
                End While

                rst.Close()
                rst = Nothing
            Catch ex As Exception
                MsgBox("Error in LoadQCodes" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Database Error")
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Loads colBillTo keyed by BillToName, in name order. A null BillToName, or a name repeated
    ''' ignoring case, throws into the Catch and stops the load at that row.
    ''' </summary>
    Public Sub LoadBillTo()
        colBillTo.Clear()
        Dim c As clsBillTo
        Dim sSQL As String = ""

        Using cn As New OleDb.OleDbConnection(ConnectionString)
            Try
                cn.Open()
            Catch ex As Exception
                MsgBox("Unable to open database" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Database Error")
                Exit Sub
            End Try

            Try
                sSQL = "SELECT * FROM BillTo ORDER BY BillToName"
                Dim dbCmd As OleDb.OleDbCommand = New OleDb.OleDbCommand(sSQL, cn)
                Dim rst As OleDb.OleDbDataReader = dbCmd.ExecuteReader(CommandBehavior.Default)
                While rst.Read
                    c = New clsBillTo
                    ' Each field is assigned from the row. A null optional column is read as an
                    ' empty string.
                    c.Name = rst("BillToName")
                    c.Address = rst("Address") & ""
                    c.City = rst("City") & ""
                    c.State = rst("State") & ""
                    c.ZIP = rst("ZIP") & ""
                    c.BusinessPhone = rst("BusinessPhone") & ""
                    c.CellPhone = rst("CellPhone") & ""
                    colBillTo.Add(c, c.Name)
                End While

                rst.Close()
                rst = Nothing
            Catch ex As Exception
                MsgBox("Error in LoadBillTo" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Database Error")
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Shows the wait form, then loads every project named in Projects into colProjects. Each
    ''' project is fully loaded through its own Load call. fpw is created only once and reused on
    ''' later calls.
    ''' </summary>
    Public Sub LoadProjects()
        If fpw Is Nothing Then
            fpw = New frmPleaseWait
        End If

        fpw.lblMessage.Text = "Loading estimates..."
        fpw.Show()
        ' DoEvents lets the newly shown form and its label paint before the work starts.
        Application.DoEvents()
        ' Holds the calling thread for one second after the form appears, so every call takes at
        ' least that long.
        System.Threading.Thread.Sleep(1000)

        Dim p As clsProject
        Dim sSQL As String = ""
        Dim counter As Integer = 0

        colProjects.Clear()

        Using cn As New OleDb.OleDbConnection(ConnectionString)
            Try
                cn.Open()
            Catch ex As Exception
                fpw.Hide()
                MsgBox("Unable to open database" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Database Error")
                Exit Sub
            End Try

            Try
                sSQL = "SELECT ProjectName FROM Projects ORDER BY ProjectName"
                Dim dbCmd As OleDb.OleDbCommand = New OleDb.OleDbCommand(sSQL, cn)
                Dim rst As OleDb.OleDbDataReader = dbCmd.ExecuteReader(CommandBehavior.Default)
                While rst.Read
                    ' The label is updated, and DoEvents run, once per project, so the message
                    ' names the project being loaded.
                    fpw.lblMessage.Text = "Loading estimates... " & rst("ProjectName")
                    Application.DoEvents()

                    p = New clsProject
                    p.ProjectName = rst("ProjectName")
                    ' Each project loads while this reader is still open. Total time grows with
                    ' the number of projects and the cost of each Load call.
                    p.Load(False, False)
                    colProjects.Add(p)
                End While

                rst.Close()
                rst = Nothing
            Catch ex As Exception
                fpw.Hide()
                MsgBox("Error in LoadProjects" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Database Error")
            End Try
        End Using

        ' Reached after both success and a caught read error, so the form is hidden in every case
        ' that does not exit early. An open failure hides it before exiting.
        fpw.Hide()
    End Sub

    ''' <summary>
    ''' Fills colActions from Processes keyed by Code, in Code order. Only Code and Description are
    ''' copied. Other columns returned by SELECT *, such as the Excluded flag set by
    ''' UpdateProcessCode, are not kept.
    ''' </summary>
    Public Sub LoadProcesses()
        colActions.Clear()

        Dim c As clsProcess
        Dim sSQL As String = ""

        Using cn As New OleDb.OleDbConnection(ConnectionString)
            Try
                cn.Open()
            Catch ex As Exception
                MsgBox("Unable to open database" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Database Error")
                Exit Sub
            End Try

            Try
                sSQL = "SELECT * FROM Processes ORDER BY Code"
                Dim dbCmd As OleDb.OleDbCommand = New OleDb.OleDbCommand(sSQL, cn)
                Dim rst As OleDb.OleDbDataReader = dbCmd.ExecuteReader(CommandBehavior.Default)
                While rst.Read
                    c = New clsProcess
                    c.Code = rst("Code")
                    c.Description = rst("Description")
                    colActions.Add(c, c.Code)
                End While

                rst.Close()
                rst = Nothing
            Catch ex As Exception
                MsgBox("Error in LoadProcesses" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Database Error")
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Sets the Excluded flag of one Processes row by Code. colActions is not changed, so a caller
    ''' that needs the flag must read it from the table.
    ''' </summary>
    Public Sub UpdateProcessCode(ByVal Code As String, ByVal Excluded As Boolean)
        Dim dbCmd As OleDb.OleDbCommand
        Dim sSQL As String = ""

        Using cn As New OleDb.OleDbConnection(ConnectionString)
            Try
                cn.Open()
            Catch ex As Exception
                MsgBox("Unable to open database" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Database Error")
                Exit Sub
            End Try

            Try
                ' Excluded is written into the SQL as the text True or False.
                sSQL = "UPDATE Processes SET Excluded=" & Excluded & " WHERE Code='" & Replace(Code, "'", "''") & "'"
                dbCmd = New OleDb.OleDbCommand(sSQL, cn)
                dbCmd.ExecuteNonQuery()
            Catch ex As Exception
                MsgBox("Error in UpdateProcessCode" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Database Error")
            End Try
        End Using

    End Sub

    ''' <summary>
    ''' Inserts a QCodes row without naming columns, so the values fill the table's columns in their
    ''' defined order. colQCodes is not updated, so LoadQCodes must run again for the new code to
    ''' appear there. A duplicate code will also break that next load.
    ''' </summary>
    Public Sub AddQCode(ByVal QCode As String, ByVal iScopeCode As String)
        Dim dbCmd As OleDb.OleDbCommand
        Dim sSQL As String = ""

        Using cn As New OleDb.OleDbConnection(ConnectionString)
            Try
                cn.Open()
            Catch ex As Exception
                MsgBox("Unable to open database" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Database Error")
                Exit Sub
            End Try

            Try
                sSQL = "INSERT INTO QCodes VALUES('" & Replace(QCode, "'", "''") & "','" & Replace(iScopeCode, "'", "''") & "')"
                dbCmd = New OleDb.OleDbCommand(sSQL, cn)
                dbCmd.ExecuteNonQuery()
            Catch ex As Exception
                MsgBox("Error in AddQCode" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Database Error")
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Removes every QCodes row whose stored text matches. A code taken from colQCodes is the
    ''' upper-cased form, so it matches a stored row only if the database compares it as equal.
    ''' </summary>
    Public Sub DeleteQCode(ByVal QCode As String)
        Dim dbCmd As OleDb.OleDbCommand
        Dim sSQL As String = ""

        Using cn As New OleDb.OleDbConnection(ConnectionString)
            Try
                cn.Open()
            Catch ex As Exception
                MsgBox("Unable to open database" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Database Error")
                Exit Sub
            End Try

            Try
                ' Rows are matched on the QCode text as passed.
                sSQL = "DELETE FROM QCodes WHERE QCode='" & Replace(QCode, "'", "''") & "'"
                dbCmd = New OleDb.OleDbCommand(sSQL, cn)
                dbCmd.ExecuteNonQuery()
            Catch ex As Exception
                MsgBox("Error in DeleteQCode" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Database Error")
            End Try
        End Using
    End Sub


End Module
