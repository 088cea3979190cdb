' Imports a 15-column comma-separated price list into the database behind a form. Choosing a file
' checks its heading line and counts its rows to size the progress bar. The import first copies
' the database to a timestamped backup and may clear the existing codes. It then parses each row,
' creates missing sections and updates each code. Form fields share the totals, counters and stop
' flag between the import loop, the progress display and the Stop button.
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.FileIO
Imports System.Data.OleDb
Imports System.IO

Public Class frmImportPriceList
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Count of data rows, excluding the heading, found by CountTotalItems; it becomes the progress
    ''' bar maximum.
    ''' </summary>
    Dim TotalItems As Int32 = 0
    ''' <summary>
    ''' Lines read so far in the import loop, heading included.
    ''' </summary>
    Dim iCount As Int32 = 0
    Dim iErrors As Int32 = 0
    ''' <summary>
    ''' Set by the Stop button; the import loop checks it after each line.
    ''' </summary>
    Dim bStop As Boolean = False

    Private Sub GetSourcePath()
        dlgChooseFile.Title = "Choose your Import Price List"
        If txtImportPath.TextLength = 0 Then
            dlgChooseFile.InitialDirectory = My.Application.Info.DirectoryPath
        Else
            dlgChooseFile.InitialDirectory = txtImportPath.Text
        End If

        ' Cancelling the file dialog disposes the whole form, so the form cannot stay open without
        ' a file.
        If dlgChooseFile.ShowDialog <> Windows.Forms.DialogResult.OK Then
            Me.Dispose()
            Exit Sub
        End If
        txtImportPath.Text = dlgChooseFile.FileName

        CountTotalItems()

    End Sub

    Private Sub CountTotalItems()
        ' Also disables the import controls while counting; they are re-enabled only when the
        ' heading matches.
        TotalItems = 0
        grpHeader.Enabled = False
        Try
            Dim sLine As String
            Dim objReader As New StreamReader(txtImportPath.Text)
            sLine = ""
            Try
                Do While Not objReader.EndOfStream
                    sLine = objReader.ReadLine
                    If TotalItems = 0 Then
                        ' The first line must equal this heading text exactly, including order and
                        ' case; otherwise counting stops and the form stays locked apart from the
                        ' Import button.
                        If Not sLine = "Section,Code,Definition,SubSection1,SubSection2,SubSection3,Measure,Process,Quantifier,MaterialCost,LaborCost,Included,CraftsmanGroup,CombineCode,IgnoreZIPCodeAdjustment" Then
                            MsgBox("File column headings are not as expected" & vbCrLf _
                            & "Expecting :" & vbCrLf _
                            & "Section,Code,Definition,SubSection1,SubSection2,SubSection3,Measure,Process,Quantifier,MaterialCost,LaborCost,Included,CraftsmanGroup,CombineCode,IgnoreZIPCodeAdjustment")
                            objReader.Close()
                            objReader = Nothing
                            btnImport.Enabled = True
                            Exit Sub
                        End If
                    End If
                    TotalItems = TotalItems + 1
                Loop
            Catch ex As Exception

            End Try

            objReader.Close()
            objReader = Nothing
            ' Drops the heading line from the count, for example a heading plus 3 rows gives 4
            ' lines and TotalItems 3.
            TotalItems = TotalItems - 1
            prgCount.Maximum = TotalItems
            DisplayProgress()
            grpHeader.Enabled = True
        Catch ex As Exception
            ' Reached when the file cannot be opened, and the form is then closed.
            MsgBox("Cannot process the file. " & ex.Message)
            Me.Close()
        End Try


    End Sub

    Private Sub btnTargetFolder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTargetFolder.Click
        GetSourcePath()
    End Sub

    Private Sub frmImportPriceList_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown

        GetSourcePath()
        rdoReplace.Checked = True
    End Sub

    Private Sub btnImport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImport.Click

        If txtImportPath.TextLength = 0 Then
            MsgBox("Choose your Import File")
            Exit Sub
        End If

        iCount = 0
        iErrors = 0

        grpHeader.Enabled = False
        bStop = False

        'back up DB
        Dim sBackUpFile As String
        Try
            ' The timestamp to the second keeps each backup name distinct, and a failed copy
            ' aborts the import before any data is changed.
            sBackUpFile = "iScope_BackUp_" & Format(Now(), "yyMMdd") & "_" & Format(Now(), "HHmmss") & ".mdb"
            File.Copy(myPath & "\" & DBName, myPath & "\" & sBackUpFile)
        Catch ex As Exception
            MsgBox("BackUp failed" & vbCrLf & ex.Message, MsgBoxStyle.Exclamation, "Error")
            grpHeader.Enabled = True
            Exit Sub
        End Try

        If rdoReplace.Checked Then 'delete the existing price list
            DeleteAllCodes()
        End If

        'read a CSV file
        Dim objFileReader As New FileIO.TextFieldParser(txtImportPath.Text)

        objFileReader.TextFieldType = FileIO.FieldType.Delimited
        objFileReader.Delimiters = New String() {","}
        objFileReader.HasFieldsEnclosedInQuotes = True
        Dim sFields() As String

        Try
        While Not objFileReader.EndOfData()
            Try
                sFields = objFileReader.ReadFields()
                ' UBound 14 means exactly 15 fields; any other count is logged as an error.
                If UBound(sFields) = 14 Then
                    If Not sFields(0) = "Code" Then 'ignore the first line
                        ' Rows whose cost or unit fields are not numeric are skipped without
                        ' counting an error, and the heading row is dropped this way too.
                        If IsNumeric(sFields(9)) And IsNumeric(sFields(10)) And IsNumeric(sFields(11)) Then
                            Dim CTX, Definition, LBUCTX, UBCTX, UBUCTX, Measure, Process, Quantifier As String
                            Dim sSection, CrewGroupUCTXTXCode, CombineCode As String
                            Dim UnitCost, LaborCost As Single
                            Dim Units As Integer
                            Dim sFields14 As Integer

                            sSection = sFields(0)
                            CTX = sFields(1)
                            Definition = sFields(2)
                            LBUCTX = sFields(3)
                            UBCTX = sFields(4)
                            UBUCTX = sFields(5)
                            Measure = sFields(6)
                            Process = sFields(7)
                            Quantifier = sFields(8)
                            UnitCost = CSng(sFields(9))
                            LaborCost = CSng(sFields(10))
                            Units = CInt(sFields(11))
                            CrewGroupUCTXTXCode = sFields(12)
                            CombineCode = sFields(13)
                            sFields14 = 0
                            ' CBool accepts text such as True or False or a number, and anything
                            ' else raises InvalidCastException, which is logged for this line.
                            If CBool(sFields(14)) Then sFields14 = 1

                            ' Creates any section that does not exist yet, using its name as both
                            ' arguments, before the code that refers to it is written.
                            If Not SectionExists(sSection) Then
                                AddNewSection(sSection, sSection)
                            End If

                            If Not UpdateCode(sSection, CTX, Definition, LBUCTX, UBCTX, UBUCTX, Measure, Process, Quantifier, UnitCost, LaborCost, CrewGroupUCTXTXCode, CombineCode, Units, False, sFields14) Then
                                lstErrors.Items.Add("Database Update for code " & sFields(1) & " failed")
                                iErrors = iErrors + 1
                            End If

                        End If

                    End If
                Else
                    lstErrors.Items.Add("Import line for code " & sFields(0) & " has more than 14 columns")
                    iErrors = iErrors + 1
                End If
            Catch ex As MalformedLineException
                lstErrors.Items.Add("Import line cannot be parsed")
                iErrors = iErrors + 1
            Catch ex As InvalidCastException
                lstErrors.Items.Add("Import line for code " & sFields(1) & " has an invalid value")
                iErrors = iErrors + 1
            End Try

            ' Counts every line, including bad and skipped ones, so the progress keeps moving.
            iCount = iCount + 1
            DisplayProgress()
            ' Stopping ends the loop after the current line, keeping the rows already written and
            ' the backup.
            If bStop Then
                Exit While
            End If
        End While
        Finally
            ' Closes the parser even if an error escapes the per-line handlers.
            objFileReader.Close()
        End Try


        grpHeader.Enabled = True
        prgCount.Value = 0
        lblProgress.Text = ""
        MsgBox("Import completed with " & iErrors & " errors")
        Me.Dispose()


    End Sub

    Private Sub DisplayProgress()
        lblProgress.Text = iCount & " of " & TotalItems & " with " & iErrors & " errors"
        ' Because iCount includes the heading, it can reach TotalItems plus 1. With TotalItems 3,
        ' iCount 4 is not assigned, so the value stays within the bar's range.
        If iCount < prgCount.Maximum Then prgCount.Value = iCount
        ' Lets the form repaint and handle the Stop click while the import loop runs on the UI
        ' thread.
        Application.DoEvents()
    End Sub

    Private Sub btnStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStop.Click

        ' Only requests a stop, which the import loop acts on after finishing its current line.
        bStop = True

    End Sub


End Class
