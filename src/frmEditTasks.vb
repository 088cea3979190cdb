''' <summary>
''' Lets the user edit a task's quantifier and its per-unit material and labor costs, and shows the
''' resulting quantity and cost totals. A calculator panel of buttons, a roof-pitch list and a
''' room-codes dialog build an expression in txtResult. CalcOK copies that expression into
''' txtQuantifier, and ValidateQuantifier turns it into txtQty and both totals using myRoom and
''' myTask. A plain positive number also drives QtyUpDown, whose change handler writes the value
''' back into the quantifier. Most conversion errors are swallowed, leaving earlier values in place.
''' </summary>
Public Class frmEditTasks
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    ''' <summary>
    ''' Per-unit cost boxes holding non-numeric text are emptied before the dialog closes with OK,
    ''' so the caller sees either a number or an empty string; empty boxes are left as they are.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        If txtMaterialCostPer.TextLength > 0 Then
            If Not IsNumeric(txtMaterialCostPer.Text) Then
                txtMaterialCostPer.Text = ""
            End If
        End If
        If txtLaborCostPer.TextLength > 0 Then
            If Not IsNumeric(txtLaborCostPer.Text) Then
                txtLaborCostPer.Text = ""
            End If
        End If
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub txtQuantifier_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtQuantifier.Validated
        ValidateQuantifier()
    End Sub
    ''' <summary>
    ''' Only a plain number enters the first block; any other text, such as an expression, falls
    ''' straight through to the substitutions and CalculateQty. For "3", QtyUpDown becomes 3, its
    ''' change handler writes 3 back into the quantifier, and the code below computes the totals.
    ''' The empty Catch means a failed conversion also falls through.
    ''' </summary>
    Private Sub ValidateQuantifier()
        Try
            If IsNumeric(txtQuantifier.Text) Then
                ' Text containing a comma is reformatted through ToDecimal to two decimals before
                ' CSng reads it.
                If txtQuantifier.Text.Contains(",") Then
                    txtQuantifier.Text = Format(ToDecimal(txtQuantifier.Text), "0.00")
                End If
                ' A zero or negative plain number clears the quantifier, zeroes txtQty and both
                ' totals, and exits.
                If CSng(txtQuantifier.Text) > 0 Then
                    QtyUpDown.Value = CDec(txtQuantifier.Text)
                Else
                    txtQuantifier.Text = ""
                    txtQty.Text = Format(0, "0.00")
                    txtMaterialCost.Text = Format(0, "0.00")
                    txtLaborCost.Text = Format(0, "0.00")
                    Exit Sub
                End If
            End If
        Catch
        End Try
        txtQuantifier.BackColor = Color.White

        Dim sQuantifier As String = Trim(txtQuantifier.Text)
        'Check for random number
        sQuantifier = ReplaceRandomNumber(sQuantifier, myTask)
        '********************************************
        'Check for QCODES
        Dim sRC As Boolean
        ' ReplaceQCode is called again for as long as it returns True, one pass per substitution,
        ' until it reports none left.
        Do
            sRC = ReplaceQCode(myRoom, sQuantifier, 0, txtQuantifier.Text)
        Loop While sRC
        '********************************************
        Dim LineQty As Single = 0
        LineQty = CalculateQty(UCase(sQuantifier), myRoom, True)
        txtQty.Text = Format(LineQty, "0.00")
        Try
            ' Each total is quantity times per-unit cost, e.g. 2.50 × 4 gives 10.00; if either box
            ' is empty or not a number, CSng throws and the old total stays.
            txtMaterialCost.Text = Format(CSng(txtQty.Text) * CSng(txtMaterialCostPer.Text), "0.00")
        Catch
        End Try
        Try
            txtLaborCost.Text = Format(CSng(txtQty.Text) * CSng(txtLaborCostPer.Text), "0.00")
        Catch
        End Try

    End Sub

    Private Sub txtMaterialCostPer_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMaterialCostPer.TextChanged
    End Sub
    ''' <summary>
    ''' The material total is recomputed only after the per-unit box is validated on leaving it,
    ''' while the labor total below is recomputed on every text change.
    ''' </summary>
    Private Sub txtMaterialCostPer_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMaterialCostPer.Validated
        If IsNumeric(txtMaterialCostPer.Text) Then
            Try
                txtMaterialCost.Text = Format(CSng(txtMaterialCostPer.Text) * CSng(txtQty.Text), "0.00")
            Catch
            End Try
        End If
    End Sub
    Private Sub txtLaborCostPer_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLaborCostPer.TextChanged
        If IsNumeric(txtLaborCostPer.Text) Then
            Try
                txtLaborCost.Text = Format(CSng(txtLaborCostPer.Text) * CSng(txtQty.Text), "0.00")
            Catch
            End Try
        End If
    End Sub

    ''' <summary>
    ''' One handler serves every calculator key: the key's caption is inserted at the caret or
    ''' replaces the selected text, and the caret is moved just past it. sender is used late-bound,
    ''' so its Text is read without a cast.
    ''' </summary>
    Private Sub CalculatorButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn9.Click, btn8.Click, btn7.Click, btn6.Click, btn5.Click, btn4.Click, btn3.Click, btn2.Click, btn1.Click, btn0.Click, btnW.Click, btnWC.Click, btnV.Click, btnSY.Click, btnPF.Click, btnPC.Click, btnOpenBracket.Click, btnM2.Click, btnM4.Click, btnM115.Click, btnM117.Click, btnM110.Click, btnF.Click, btnD2.Click, btnDec.Click, btnComma.Click, btnCloseBracket.Click, btnPlus.Click, btnMinus.Click, btnDiv.Click, btnD4.Click, btnM3.Click, btnD3.Click, btnC.Click, btnMult.Click
        iCaret = Me.txtResult.SelectionStart
        If txtResult.SelectedText.Length > 0 Then
            txtResult.SelectedText = sender.text
        Else
            Me.txtResult.Text = txtResult.Text.Insert(txtResult.SelectionStart, sender.text)
            Me.txtResult.SelectionStart = iCaret + sender.text.length
        End If
        ' The pressed button stays yellow until the next tmrButton tick turns it black and returns
        ' focus to txtResult.
        cBtn = sender
        cBtn.ForeColor = Color.Yellow
        tmrButton.Enabled = True

    End Sub
    Private cBtn As Windows.Forms.Button
    Private Sub tmrButton_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrButton.Tick
        cBtn.ForeColor = Color.Black
        tmrButton.Enabled = False
        Me.txtResult.Focus()
    End Sub
    Private iCaret As Integer = 0
    ''' <summary>
    ''' Setting index 0 raises the pitch handler only if the index actually changes, and index 0
    ''' inserts an empty string, so the cleared text stays empty.
    ''' </summary>
    Private Sub btnCalcClear_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalcClear.Click
        Me.txtResult.Text = ""
        Me.cboRoofPitch.SelectedIndex = 0
    End Sub

    Private Sub cboRoofPitch_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboRoofPitch.SelectedIndexChanged
        Dim RoofPitch As String = ""
        ' Each index from 1 to 16 maps to a multiplier written as text, inserted into the
        ' expression the same way a calculator key is; index 0 or any other index inserts nothing.
        Select Case Me.cboRoofPitch.SelectedIndex
            Case 1
                RoofPitch = "*1.01"
            Case 2
                RoofPitch = "*1.03"
            Case 3
                RoofPitch = "*1.05"
            Case 4
                RoofPitch = "*1.08"
            Case 5
                RoofPitch = "*1.12"
            Case 6
                RoofPitch = "*1.16"
            Case 7
                RoofPitch = "*1.20"
            Case 8
                RoofPitch = "*1.25"
            Case 9
                RoofPitch = "*1.30"
            Case 10
                RoofPitch = "*1.41"
            Case 11
                RoofPitch = "*1.54"
            Case 12
                RoofPitch = "*1.67"
            Case 13
                RoofPitch = "*1.80"
            Case 14
                RoofPitch = "*1.94"
            Case 15
                RoofPitch = "*2.09"
            Case 16
                RoofPitch = "*2.24"
        End Select

        iCaret = Me.txtResult.SelectionStart
        If txtResult.SelectedText.Length > 0 Then
            txtResult.SelectedText = RoofPitch
        Else
            Me.txtResult.Text = txtResult.Text.Insert(txtResult.SelectionStart, RoofPitch)
            Me.txtResult.SelectionStart = iCaret + RoofPitch.Length
        End If
    End Sub

    ''' <summary>
    ''' The pitch list is reset first, so choosing the same entry again later still raises
    ''' SelectedIndexChanged.
    ''' </summary>
    Private Sub btnCalcOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalcOK.Click
        Me.cboRoofPitch.SelectedIndex = 0
        CalcOK()
    End Sub
    Private Sub CalcOK()
        txtQuantifier.Text = Me.txtResult.Text
        ValidateQuantifier()
    End Sub
    ''' <summary>
    ''' Runs whatever quantifier the box already holds when the form appears, so quantity and totals
    ''' match it before any edit.
    ''' </summary>
    Private Sub frmEditTasks_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Me.cboRoofPitch.SelectedIndex = 0
        ValidateQuantifier()
    End Sub

    ''' <summary>
    ''' The spinner value is written into the quantifier only when it is a plain number or blank, so
    ''' an expression typed there is not overwritten.
    ''' </summary>
    Private Sub QtyUpDown_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles QtyUpDown.ValueChanged
        If IsNumeric(txtQuantifier.Text) Then
            txtQuantifier.Text = QtyUpDown.Value
        End If
        If Trim(txtQuantifier.Text).Length = 0 Then
            txtQuantifier.Text = QtyUpDown.Value
        End If
    End Sub

    ''' <summary>
    ''' Recalculates the room, lets the user pick a row in frmRoomCalcs, and puts that row's second
    ''' column into txtResult, replacing any selection or else appending; the caret then moves to
    ''' the end. Any exception, including one from Calculate, is ignored.
    ''' </summary>
    Private Sub btnCodes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCodes.Click
        Try
            myRoom.Calculate()
            Dim f As New frmRoomCalcs
            f.Room = myRoom
            f.ShowDialog()
            If Me.txtResult.SelectedText.Length > 0 And f.lvwCalcs.SelectedItems.Count > 0 Then
                Me.txtResult.SelectedText = f.lvwCalcs.SelectedItems(0).SubItems(1).Text
            ElseIf f.lvwCalcs.SelectedItems.Count > 0 Then
                Me.txtResult.Text = Me.txtResult.Text & f.lvwCalcs.SelectedItems(0).SubItems(1).Text
            End If
            Me.txtResult.SelectionStart = Me.txtResult.Text.Length
            f.Dispose()
        Catch
        End Try
    End Sub
End Class
