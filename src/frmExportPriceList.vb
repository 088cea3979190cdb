' Exports every row of the Codes table to a CSV file the user picks, showing progress while it
' writes. When the form is shown it asks for the target path and counts the rows to size the
' progress bar. If that dialog is cancelled, the form closes itself. The export button replaces
' any existing file, writes a header line, then appends one line per row, ordered by section,
' sequence and code. TotalItems and iCount are shared by the count, the export loop and
' DisplayProgress.
Imports VB = Microsoft.VisualBasic
Public Class frmExportPriceList
    ''' <summary>
    ''' Row count from CountTotalItems. It sets the progress bar maximum and appears in the progress
    ''' label, and it stays at its previous value, initially 0, if counting fails.
    ''' </summary>
    Dim TotalItems As Integer = 0
    ''' <summary>
    ''' Rows processed so far. It is reset to 0 in the Shown handler and incremented once per
    ''' exported row.
    ''' </summary>
    Dim iCount As Integer = 0

    Private Sub GetTargetPath()
        dlgTargetFile.Title = "Where do you want to save your Exported file?"
        If txtExportPath.TextLength = 0 Then
            dlgTargetFile.InitialDirectory = My.Application.Info.DirectoryPath
        Else
            dlgTargetFile.InitialDirectory = txtExportPath.Text
        End If
        ' Cancelling disposes the whole form, not just the dialog, whether called from Shown or
        ' from the folder button. Callers must check IsDisposed.
        If dlgTargetFile.ShowDialog <> Windows.Forms.DialogResult.OK Then
            Me.Dispose()
            Exit Sub
        End If
        ' The text box is the only place the export reads its target path from.
        txtExportPath.Text = dlgTargetFile.FileName

    End Sub

    Private Sub CountTotalItems()
        Dim SQLcmd As OleDb.OleDbCommand
        Dim SQLstring As String = ""
        Using Cn As New OleDb.OleDbConnection(P_ConnectionString)
            Try
                Cn.Open()
            Catch ex As Exception
                MsgBox("Unable to open database" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Database Error")
                Exit Sub
            End Try
            Try
                SQLstring = "SELECT Count(*) FROM Codes"
                SQLcmd = New OleDb.OleDbCommand(SQLstring, Cn)
                Dim SQLreader As OleDb.OleDbDataReader = SQLcmd.ExecuteReader(CommandBehavior.Default)
                SQLreader.Read()
                ' COUNT(*) always returns one row, so a single Read suffices. The value is
                ' implicitly converted to Integer.
                TotalItems = SQLreader.Item(0)
                SQLreader.Close()
                SQLreader = Nothing
            Catch ex As Exception
                MsgBox("Error in CountTotalItems" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Database Error")
                Exit Sub
            End Try

        End Using



    End Sub
    Private Sub frmExportPriceList_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown

        GetTargetPath()
        ' GetTargetPath disposes the form on cancel, so continuing would touch disposed controls.
        If Me.IsDisposed Then Exit Sub
        CountTotalItems()
        iCount = 0
        prgCount.Value = 0
        prgCount.Maximum = TotalItems

    End Sub

    Private Sub frmExportPriceList_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub btnTargetFolder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTargetFolder.Click
        GetTargetPath()
    End Sub

    Private Sub DisplayProgress()
        lblProgress.Text = iCount & " of " & TotalItems
        ' With TotalItems = 10, rows 1 to 9 move the bar and the 10th is skipped. This keeps Value
        ' from exceeding Maximum when the table grew after counting.
        If iCount < prgCount.Maximum Then prgCount.Value = iCount
        ' Lets the label and bar repaint during the synchronous export loop. The form is disabled
        ' meanwhile, so the pumped messages cannot start a second export.
        Application.DoEvents()
    End Sub

    Private Sub btnExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExport.Click
        If txtExportPath.TextLength = 0 Then
            MsgBox("Choose the folder where you want to create your export file")
            Exit Sub
        End If
        ' Every exit path below re-enables the form before leaving.
        Me.Enabled = False
        Try
            ' All later writes append, so the old file must be removed first. File.Delete does not
            ' throw when the file is absent.
            IO.File.Delete(txtExportPath.Text)
        Catch ex As Exception
            MsgBox("Failed to initialise the export file" & vbCrLf & ex.Message, MsgBoxStyle.Exclamation, "Error")
            Me.Enabled = True
            Exit Sub
        End Try

        ' The header names differ from some column names; for example, MaterialCost is filled from
        ' MaterialCostPer.
        Dim sString As String = "Section,Code,Definition,SubSection1,SubSection2,SubSection3,Measure,Process,Quantifier,MaterialCost,LaborCost,Included,CraftsmanGroup,CombineCode,IgnoreZIPCodeAdjustment" & vbCrLf
        Try
            IO.File.AppendAllText(txtExportPath.Text, sString)
        Catch ex As Exception
            MsgBox("Failed to write export file. " & ex.Message)
            Me.Enabled = True
            Exit Sub
        End Try
        Dim SQLcmd As OleDb.OleDbCommand
        Dim SQLstring As String = ""
        Using Cn As New OleDb.OleDbConnection(P_ConnectionString)
            Try
                Cn.Open()
            Catch ex As Exception
                MsgBox("Unable to open database" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Database Error")
                Me.Enabled = True
                Exit Sub
            End Try
            Try
                SQLstring = "SELECT * FROM Codes ORDER BY [Section],Seq,Code"
                SQLcmd = New OleDb.OleDbCommand(SQLstring, Cn)
                Dim SQLreader As OleDb.OleDbDataReader = SQLcmd.ExecuteReader(CommandBehavior.Default)
                While SQLreader.Read
                    sString = ""
                    sString = SQLreader("Section") & ","
                    sString &= SQLreader("Code") & ","
                    Dim sTextString As String = SQLreader("Definition").ToString
                    ' Removing line breaks keeps each record on one CSV line. CrLf is removed
                    ' before lone Lf and Cr, so each pair is removed entirely.
                    If sTextString.Contains(vbCrLf) Or sTextString.Contains(vbLf) Or sTextString.Contains(vbCr) Then
                        sTextString = Replace(sTextString, vbCrLf, "")
                        sTextString = Replace(sTextString, vbLf, "")
                        sTextString = Replace(sTextString, vbCr, "")
                    End If
                    Dim S1 As String = SQLreader("Sub1").ToString
                    If S1.Contains(vbCrLf) Or S1.Contains(vbLf) Or S1.Contains(vbCr) Then
                        S1 = Replace(S1, vbCrLf, "")
                        S1 = Replace(S1, vbLf, "")
                        S1 = Replace(S1, vbCr, "")
                    End If
                    Dim S2 As String = SQLreader("Sub2").ToString
                    If S2.Contains(vbCrLf) Or S2.Contains(vbLf) Or S2.Contains(vbCr) Then
                        S2 = Replace(S2, vbCrLf, "")
                        S2 = Replace(S2, vbLf, "")
                        S2 = Replace(S2, vbCr, "")
                    End If
                    Dim S3 As String = SQLreader("sub3").ToString
                    If S3.Contains(vbCrLf) Or S3.Contains(vbLf) Or S3.Contains(vbCr) Then
                        S3 = Replace(S3, vbCrLf, "")
                        S3 = Replace(S3, vbLf, "")
                        S3 = Replace(S3, vbCr, "")
                    End If
                    ' Text fields are wrapped in quotes with embedded quotes doubled, so 2" pipe
                    ' becomes "2"" pipe". The remaining fields are written unquoted.
                    sString &= """" & Replace(sTextString, """", """""") & ""","
                    sString &= """" & Replace(S1, """", """""") & ""","
                    sString &= """" & Replace(S2, """", """""") & ""","
                    sString &= """" & Replace(S3, """", """""") & ""","
                    sString &= SQLreader("Measure") & ","
                    sString &= SQLreader("Process") & ","
                    sString &= SQLreader("Quantifier") & ","
                    sString &= SQLreader("MaterialCostPer") & ","
                    sString &= SQLreader("LaborCostPer") & ","
                    sString &= SQLreader("Included") & ","
                    sString &= SQLreader("CraftsmanGroup") & ","
                    sString &= SQLreader("CombineCode") & ","
                    sString &= SQLreader("IgnoreZIPCodeAdjustment")

                    sString &= vbCrLf
                    Try
                        ' A failed write for one row only shows a message. The loop continues and
                        ' the row still counts toward progress.
                        IO.File.AppendAllText(txtExportPath.Text, sString)
                    Catch ex As Exception
                        MsgBox("Failed to write export file. " & ex.Message)
                    End Try
                    iCount += 1
                    DisplayProgress()
                End While
                SQLreader.Close()
                SQLreader = Nothing
            Catch ex As Exception
                MsgBox("Error in Price List Export" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Database Error")
                Me.Enabled = True
                Exit Sub
            End Try
        End Using

        ' On success the progress display is cleared and the form closes itself.
        Me.Enabled = True
        prgCount.Value = 0
        lblProgress.Text = ""
        MsgBox("Export completed")
        Me.Dispose()

    End Sub

End Class
