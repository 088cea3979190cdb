Imports System.IO

''' <summary>
''' A form that reads one worksheet of a chosen spreadsheet through OLE DB and passes its rows,
''' mapped according to Table, to the database one at a time. A sample pass previews the first row
''' before the full pass runs, and the full pass shows progress and checks a cancel flag.
''' </summary>
Public Class frmExcelImport
    ''' <summary>
    ''' Table selects the column mapping in Import. Only "Codes" and "Sections" produce data. Any
    ''' other value leaves colData empty, so nothing is inserted, although rows are still counted.
    ''' The value is shown in lblTable when the form appears.
    ''' </summary>
    Public Table As String
    ''' <summary>
    ''' Set by RowCount after a file is chosen and used as the progress maximum and in the "n of
    ''' MaxRows" label; it stays 0 until then. RowCount counts every data row, but the import loops
    ''' skip rows whose first cell is empty. With 10 data rows and 2 blank keys, the label therefore
    ''' ends at "8 of 10".
    ''' </summary>
    Private MaxRows As Long = 0

    ''' <summary>
    ''' The sheet name found by GetSheetName, placed in brackets in every query. It is empty when
    ''' the lookup fails.
    ''' </summary>
    Private WorkSheet As String = ""

    Private Sub btnChooseFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChooseFile.Click
        ' Cancelling the dialog keeps WorkSheet and MaxRows from the previous choice.
        If (dlgExcel.ShowDialog() <> DialogResult.OK) Then Exit Sub

        ' EndsWith here ignores case, so ".xls" and ".xlsx" extensions are accepted in any
        ' case. ".xlsx" does not end with ".xls", so both checks are needed.
        If dlgExcel.FileName.EndsWith(".xls", System.StringComparison.OrdinalIgnoreCase) = True Or dlgExcel.FileName.EndsWith(".xlsx", System.StringComparison.OrdinalIgnoreCase) = True Then

        Else
            MsgBox("Selected file is not Excel (does not end with '.xlsx' or '.xls')")
            Exit Sub

        End If

        ' WorkSheet must be set before RowCount runs, because RowCount's query reads the field.
        ' With an empty name the count query fails, RowCount shows an error and MaxRows becomes 0.
        WorkSheet = GetSheetName(dlgExcel.FileName)
        MaxRows = RowCount(dlgExcel.FileName)

    End Sub

    ''' <summary>
    ''' The parameter has no type, so it is Object and the EndsWith call below is bound at run time.
    ''' The result is the first table name the provider reports, or an empty string when the file
    ''' cannot be opened or reports no tables.
    ''' </summary>
    Private Function GetSheetName(ByVal ExcelPath) As String
        'Below is for 2007
        Dim strConString As String = _
            "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & _
            ExcelPath & _
            ";Extended Properties=""Excel 12.0;HDR=YES"""

        ' Code have been changed for Excel 2003 and 2007

        Dim strConString2003 As String = _
                "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" _
                & ExcelPath & _
                ";Extended Properties=""Excel 8.0;HDR=Yes;IMEX=1"""

        Dim TableName As String = ""

        Dim ConnectionString As String = ""

        ' This EndsWith is case-sensitive, unlike the check in btnChooseFile. A file named
        ' "Data.XLSX" therefore gets the Jet string, and so does any file ending in ".xls".
        If ExcelPath.EndsWith(".xlsx") = True Then
            ConnectionString = strConString
        Else
            ConnectionString = strConString2003
        End If

        ' Using disposes the connection on every return path, including the returns inside the Try
        ' blocks.
        Using excelconn As New OleDb.OleDbConnection(ConnectionString)
            Try
                excelconn.Open()
            Catch ex As Exception
                MsgBox("Unable to open Excel sheet" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Import Error")
                ' Returns the empty name after the message, so the caller goes on to RowCount with
                ' an empty WorkSheet.
                Return TableName
            End Try

            Try
                Dim dt As New DataTable
                ' The schema table lists the tables the provider exposes, and only the first row's
                ' TABLE_NAME is used. If the list is empty, Rows(0) throws and the Catch returns
                ' the empty name without any message.
                dt = excelconn.GetOleDbSchemaTable(OleDb.OleDbSchemaGuid.Tables, Nothing)
                TableName = dt.Rows(0)("TABLE_NAME")
                Return TableName
            Catch ex As Exception
                Return TableName
            End Try

        End Using

    End Function

    ''' <summary>
    ''' HDR=YES makes the provider treat the first sheet row as column headers, so the count covers
    ''' data rows only.
    ''' </summary>
    Private Function RowCount(ByVal ExcelPath As String) As Long
        Dim strConString As String = _
            "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & _
            ExcelPath & _
            ";Extended Properties=""Excel 12.0;HDR=YES"""

        ' Code have been changed for Excel 2003 and 2007

        Dim strConString2003 As String = _
                "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" _
                & ExcelPath & _
                ";Extended Properties=""Excel 8.0;HDR=Yes;IMEX=1"""

        Dim Rows As Long = 0

        Dim ConnectionString As String = ""

        If ExcelPath.EndsWith(".xlsx") = True Then
            ConnectionString = strConString
        Else
            ConnectionString = strConString2003
        End If

        Using excelconn As New OleDb.OleDbConnection(ConnectionString)
            Try
                excelconn.Open()
            Catch ex As Exception
                MsgBox("Unable to open Excel sheet" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Load Price List Error")
                ' Exit Function returns the default value of Long, so a failed open gives 0.
                Exit Function
            End Try

            Try


                Dim Sql As String = "select count(*) from [" & WorkSheet & "]"
                Dim excelLnk As New OleDb.OleDbCommand(Sql, excelconn)

                Dim dr As OleDb.OleDbDataReader = _
                    excelLnk.ExecuteReader(CommandBehavior.Default)

                ' count(*) yields one row with one column, so the loop assigns that single value.
                While dr.Read
                    Rows = dr(0)
                End While
                dr.Close()
                dr = Nothing

            Catch ex As Exception
                MsgBox("Unable to read Excel sheet" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Import Codes Error")
                Exit Function
            End Try

        End Using

        Return Rows

    End Function

    ''' <summary>
    ''' The Handles clause ties this to the form's Shown event whatever the method is called. The
    ''' progress group stays hidden until the user confirms the sample.
    ''' </summary>
    Private Sub frmImportCodes_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        lblTable.Text = Table
        grpImport.Visible = False
    End Sub

    ''' <summary>
    ''' Set by btnCancel and polled after each row. The click can only be handled during a loop
    ''' because DoEvents pumps messages between rows.
    ''' </summary>
    Private bCancelImport As Boolean

    ''' <summary>
    ''' A 1-based Collection that is rebuilt for each row, so it holds only the most recently mapped
    ''' row. After the sample pass it holds the first row whose first cell is not empty.
    ''' </summary>
    Private colData As New Collection

    ''' <summary>
    ''' Runs two passes over the same sheet: a sample pass that fills colData for the preview, then,
    ''' after confirmation, the full pass that inserts rows.
    ''' </summary>
    Private Sub OKtoImport()
        ' The sample pass's result is not checked. If the file cannot be opened, colData keeps
        ' whatever it held before and the preview shows that.
        Import(dlgExcel.FileName, True)
        Dim sMsg As String = "Here is example data from the first row of the spreadsheet" & vbCrLf & vbCrLf
        Dim cImportData As clsImportData
        For Each cImportData In colData
            sMsg = sMsg & cImportData.ColumnName & " : " & cImportData.ColumnData & vbCrLf
        Next

        If (MsgBox(sMsg & vbCrLf & "OK to continue?", MsgBoxStyle.Question _
                   Or MsgBoxStyle.AbortRetryIgnore Or MsgBoxStyle.OkCancel, "Please confirm") _
         <> MsgBoxResult.Yes) Then
            Exit Sub
        End If


        grpImport.Visible = True
        ' Cleared before the full pass so that a cancel from an earlier run does not stop this
        ' one.
        bCancelImport = False

        prgProgress.Maximum = MaxRows


        If Import(dlgExcel.FileName, False) = True Then
            MsgBox("Import completed")
            ' Reached only when Import returns True. A cancel or a read error leaves the form open
            ' with any row errors still listed.
            Me.Dispose()
        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        bCancelImport = True
    End Sub

    ''' <summary>
    ''' With Sample True, maps the first row whose key cell is not empty and returns True without
    ''' inserting anything. With Sample False, inserts each such row and lists rejected rows in
    ''' lstErrors. Returns False on an open failure, a read exception or a cancel. Rows rejected by
    ''' InsertRow do not change the result.
    ''' </summary>
    Private Function Import(ByVal ExcelPath As String, ByVal Sample As Boolean) As Boolean
        Dim strConString, strConString2003 As String
        Dim Rows As Long = 0
        Import = False
        strConString = _
            "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & _
            ExcelPath & _
            ";Extended Properties=""Excel 12.0;HDR=YES"""

        ' Code have been changed for Excel 2003 and 2007
        strConString2003 = _
                "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" _
                & ExcelPath & _
                ";Extended Properties=""Excel 8.0;HDR=Yes;IMEX=1"""

        Dim ConnectionString As String = ""

        If ExcelPath.EndsWith(".xlsx") = True Then
            ConnectionString = strConString
        Else
            ConnectionString = strConString2003
        End If

        ' The error list is cleared at the start of both the sample pass and the full pass.
        lstErrors.Items.Clear()
        Dim ImportedOK As Boolean = True

        Using excelconn As New OleDb.OleDbConnection(ConnectionString)
            Try
                excelconn.Open()
            Catch ex As Exception
                MsgBox("Unable to open Excel sheet" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Import Codes List Error")
                Return False
            End Try
            Dim Sql As String = "select * from [" & WorkSheet & "]"

            Try
                Dim excelLnk As New OleDb.OleDbCommand(Sql, excelconn)

                Dim dr As OleDb.OleDbDataReader = _
                    excelLnk.ExecuteReader(CommandBehavior.Default)


                While dr.Read

                    ' Rows whose first cell is null are skipped entirely: they are not mapped, not
                    ' inserted and not counted in progress.
                    If IsDBNull(dr(0)) = False Then
                        Dim LCEDMax As Integer = 0
                        Dim ElementMax As Integer = 0

                        colData.Clear()

                        Select Case Table
                            Case "Codes"
                                Dim cImportData As New clsImportData
                                ' Each FieldCount check adds an entry only if the sheet has that
                                ' column. A three-column sheet gives Section and Code from column
                                ' 0, Definition from column 1 and Measure from column 2, with no
                                ' Process or Quantifier entries.
                                If dr.FieldCount > 0 Then
                                    cImportData.ColumnName = "Section"

                                    If IsDBNull(dr(0)) = True Then
                                        cImportData.ColumnData = " "
                                    Else
                                        ' The first Codes column holds section and code together.
                                        ' The first three characters are the section and the rest
                                        ' is the code, so "ABC123" gives "ABC" and "123". A value
                                        ' of exactly three characters gives an empty code. A
                                        ' shorter value also gives an empty code.
                                        cImportData.ColumnData = Mid(dr(0), 1, 3)
                                    End If

                                    colData.Add(cImportData)
                                    cImportData = New clsImportData
                                    cImportData.ColumnName = "Code"
                                    If IsDBNull(dr(0)) = True Then
                                        cImportData.ColumnData = " "
                                    Else
                                        ' This keeps everything after the third character, or
                                        ' nothing when there is no fourth character.
                                        cImportData.ColumnData = Mid(dr(0), 4)
                                    End If

                                    colData.Add(cImportData)

                                End If
                                If dr.FieldCount > 1 Then
                                    cImportData = New clsImportData
                                    cImportData.ColumnName = "Definition"

                                    ' An empty cell becomes a single space rather than an empty
                                    ' string. The same holds for every mapped column below.
                                    If IsDBNull(dr(1)) = True Then
                                        cImportData.ColumnData = " "
                                    Else
                                        cImportData.ColumnData = dr(1)
                                    End If
                                    colData.Add(cImportData)
                                End If

                                If dr.FieldCount > 2 Then
                                    cImportData = New clsImportData
                                    cImportData.ColumnName = "Measure"

                                    If IsDBNull(dr(2)) = True Then
                                        cImportData.ColumnData = " "
                                    Else
                                        cImportData.ColumnData = dr(2)
                                    End If
                                    colData.Add(cImportData)


                                End If
                                If dr.FieldCount > 3 Then
                                    cImportData = New clsImportData
                                    cImportData.ColumnName = "Process"

                                    If IsDBNull(dr(3)) = True Then
                                        cImportData.ColumnData = " "
                                    Else
                                        cImportData.ColumnData = dr(3)
                                    End If
                                    colData.Add(cImportData)
                                End If

                                If dr.FieldCount > 4 Then
                                    cImportData = New clsImportData
                                    cImportData.ColumnName = "Quantifier"

                                    If IsDBNull(dr(4)) = True Then
                                        cImportData.ColumnData = " "
                                    Else
                                        cImportData.ColumnData = dr(4)
                                    End If
                                    colData.Add(cImportData)
                                End If
                            ' Unlike Codes, the whole first cell is used as the section, with no
                            ' split.
                            Case "Sections"
                                Dim cImportData As New clsImportData
                                If dr.FieldCount > 0 Then
                                    cImportData.ColumnName = "Section"

                                    If IsDBNull(dr(0)) = True Then
                                        cImportData.ColumnData = " "
                                    Else
                                        cImportData.ColumnData = dr(0)
                                    End If
                                    colData.Add(cImportData)

                                End If

                                If dr.FieldCount > 1 Then
                                    cImportData = New clsImportData
                                    cImportData.ColumnName = "Definition"

                                    If IsDBNull(dr(1)) = True Then
                                        cImportData.ColumnData = " "
                                    Else
                                        cImportData.ColumnData = dr(1)
                                    End If
                                    colData.Add(cImportData)
                                End If


                        End Select

                        ' The sample pass stops here, after mapping its first row and before any
                        ' insert.
                        If Sample = True Then
                            Return ImportedOK
                        End If

                        Select Case Table
                            Case "Codes"
                                ' A non-empty returned message marks a rejected row. Items 1 and 2
                                ' are Section and Code because they are added first, so joining
                                ' them rebuilds the original key: "ABC" and "123" list as "ABC123
                                ' " followed by the message.
                                Dim Msg As String = modDB.InsertRow(Table, 1, 2, colData)
                                If Msg.Length > 0 Then
                                    Dim cimport As clsImportData = colData(1)
                                    Dim cimportdata2 As clsImportData = colData(2)
                                    lstErrors.Items.Add(cimport.ColumnData & cimportdata2.ColumnData & " " & Msg)
                                End If
                            Case "Sections"
                                ' Sections rows are keyed by item 1 alone, the whole first cell.
                                Dim Msg As String = modDB.InsertRow(Table, 1, 0, colData)
                                If Msg.Length > 0 Then
                                    Dim cimport As clsImportData = colData(1)
                                    lstErrors.Items.Add(cimport.ColumnData & " " & Msg)
                                End If
                        End Select

                        ' Counts the rows handed to InsertRow, whether or not they were accepted.
                        ' The count drives both the label and the progress bar.
                        Rows = Rows + 1
                        lblProgress.Text = "Loading  " & Rows & " of " & MaxRows
                        prgProgress.Value = Rows
                        ' Refresh repaints the label and progress bar. DoEvents lets a Cancel
                        ' click run between rows.
                        Me.Refresh()
                        My.Application.DoEvents()

                        ' A cancel takes effect only after the current row has been inserted. Rows
                        ' already inserted remain.
                        If bCancelImport = True Then
                            ImportedOK = False
                            Exit While
                        End If
                    End If
                End While

                dr.Close()
                dr = Nothing

                ' Normal completion returns True unless the loop was cancelled.
                Return ImportedOK

            Catch ex As Exception
                ' A read or conversion error ends the pass here. Rows inserted before the error
                ' remain, and the function returns False through the final Return.
                ImportedOK = False
                MsgBox("Error loading Excel file " & ex.Message)
            End Try


        End Using

        Return ImportedOK
    End Function

    Private Sub RadioButton2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Uses the file currently in the dialog and the WorkSheet found when it was chosen.
        ImportNewCategories(dlgExcel.FileName)
    End Sub

    ''' <summary>
    ''' Adds or updates each section row without a sample pass or colData. It looks up the first
    ''' cell's section definition and adds a new section when the lookup gives an empty string,
    ''' otherwise updates the existing one. It shares the progress display and cancel flag with
    ''' Import.
    ''' </summary>
    Private Function ImportNewCategories(ByVal ExcelPath As String) As Boolean
        Dim strConString, strConString2003 As String
        Dim Rows As Long = 0
        ImportNewCategories = False
        strConString = _
            "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & _
            ExcelPath & _
            ";Extended Properties=""Excel 12.0;HDR=YES"""

        ' Code have been changed for Excel 2003 and 2007
        strConString2003 = _
                "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" _
                & ExcelPath & _
                ";Extended Properties=""Excel 8.0;HDR=Yes;IMEX=1"""

        Dim ConnectionString As String = ""

        If ExcelPath.EndsWith(".xlsx") = True Then
            ConnectionString = strConString
        Else
            ConnectionString = strConString2003
        End If

        lstErrors.Items.Clear()
        Dim ImportedOK As Boolean = True

        Using excelconn As New OleDb.OleDbConnection(ConnectionString)
            Try
                excelconn.Open()
            Catch ex As Exception
                MsgBox("Unable to open Excel sheet" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Import Codes List Error")
                Return False
            End Try
            Dim Sql As String = "select * from [" & WorkSheet & "]"

            Try
                Dim excelLnk As New OleDb.OleDbCommand(Sql, excelconn)

                Dim dr As OleDb.OleDbDataReader = _
                    excelLnk.ExecuteReader(CommandBehavior.Default)


                While dr.Read

                    If IsDBNull(dr(0)) = False Then
                        Dim LCEDMax As Integer = 0
                        Dim ElementMax As Integer = 0

                        ' A zero-length definition is taken to mean the section does not exist
                        ' yet.
                        Dim SectionDefinition As String = modPriceListDB.SectionDefinition(dr(0))
                        If SectionDefinition.Length = 0 Then
                            modPriceListDB.AddNewSection(dr(1), dr(2))
                        Else
                            modPriceListDB.UpdateSection(dr(0), dr(1), dr(2))
                        End If


                        ' Progress advances once per row with a non-empty key, as in Import, so
                        ' MaxRows can again exceed the final count.
                        Rows = Rows + 1
                        lblProgress.Text = "Loading  " & Rows & " of " & MaxRows
                        prgProgress.Value = Rows
                        Me.Refresh()
                        My.Application.DoEvents()

                        ' As in Import, the row just processed is kept and the function returns
                        ' False.
                        If bCancelImport = True Then
                            ImportedOK = False
                            Exit While
                        End If
                    End If
                End While

                dr.Close()
                dr = Nothing

                Return ImportedOK

            Catch ex As Exception
                ImportedOK = False
                MsgBox("Error loading Excel file " & ex.Message)
            End Try


        End Using

        Return ImportedOK
    End Function
End Class
