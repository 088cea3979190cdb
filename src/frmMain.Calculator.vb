' Runs a floating calculator panel for editing task quantity expressions, plus quick-key buttons
' that apply saved macros and a background upload of usage statistics. Keypad, shortcut and
' roof-pitch controls insert text at the caret of txtResult, btnEquals evaluates it through
' CalculateQty, and CalcOK (OK button or Enter) writes the expression either to txtQuantifier or
' to every selected row of lvwTasks before the tasks are rebuilt, the room recalculated and
' redisplayed. SizeCalculator lays the panel out proportionally on every resize, and pnlCalc_Move
' keeps it inside myTabs. The form-level fields iCaret and cBtn are shared between the insert
' handlers and tmrButton, which briefly flashes the last pressed button. Quick-key buttons carry
' "group|name" in their Tag, written by cboMacroHotKeys_SelectedIndexChanged and read by the
' quick-key Click handler.
Imports System.Data.SqlClient
Imports Microsoft.Win32
Imports System.Threading
Imports ICSharpCode.SharpZipLib.Zip
Imports PdfSharp.Drawing
Imports PdfSharp.Pdf
Imports dalraTecDLL
Imports dalraTecDLL.iLicenseTypes

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Macro Events"

#Region "Macro Properties"

    ''' <summary>
    ''' A right press resets all ten quick-key buttons to btnMacro's colour, highlights the pressed
    ''' one, stores its number in MacroHotKey and opens mnuMacroQuickKeys at the cursor. A left
    ''' press only resets the colours.
    ''' </summary>
    Private Sub btnMacroQuickKey1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnMacroQuickKey1.MouseDown, btnMacroQuickKey2.MouseDown, btnMacroQuickKey3.MouseDown, btnMacroQuickKey4.MouseDown, btnMacroQuickKey5.MouseDown, btnMacroQuickKey6.MouseDown, btnMacroQuickKey7.MouseDown, btnMacroQuickKey8.MouseDown, btnMacroQuickKey9.MouseDown, btnMacroQuickKey10.MouseDown
        btnMacroQuickKey1.BackColor = btnMacro.BackColor
        btnMacroQuickKey2.BackColor = btnMacro.BackColor
        btnMacroQuickKey3.BackColor = btnMacro.BackColor
        btnMacroQuickKey4.BackColor = btnMacro.BackColor
        btnMacroQuickKey5.BackColor = btnMacro.BackColor
        btnMacroQuickKey6.BackColor = btnMacro.BackColor
        btnMacroQuickKey7.BackColor = btnMacro.BackColor
        btnMacroQuickKey8.BackColor = btnMacro.BackColor
        btnMacroQuickKey9.BackColor = btnMacro.BackColor
        btnMacroQuickKey10.BackColor = btnMacro.BackColor

        If e.Button = Windows.Forms.MouseButtons.Right Then
            sender.backcolor = Color.LightYellow

            ' The number is the last character of the control name, so "btnMacroQuickKey10" yields
            ' "0"; the EndsWith check on the next line turns that case into 10.
            MacroHotKey = Microsoft.VisualBasic.Right(sender.name, 1)
            If sender.name.tostring.EndsWith("10") Then MacroHotKey = 10

            mnuMacroQuickKeys.Show(Cursor.Position.X, Cursor.Position.Y)
        End If
    End Sub

    ''' <summary>
    ''' Applies the macro named in the button's Tag. An empty Tag splits into one element, so UBound
    ''' is 0 and nothing runs. Otherwise the first colMacros entry matching group, name and ID 1
    ''' triggers ApplyMacro, and Exit Try ends the search; any exception is discarded.
    ''' </summary>
    Private Sub btnMacroQuickKey1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnMacroQuickKey1.Click, btnMacroQuickKey2.Click, btnMacroQuickKey3.Click, btnMacroQuickKey4.Click, btnMacroQuickKey5.Click, btnMacroQuickKey6.Click, btnMacroQuickKey7.Click, btnMacroQuickKey8.Click, btnMacroQuickKey9.Click, btnMacroQuickKey10.Click
        Try
            Dim sTags() As String = Split(sender.tag, "|")

            If UBound(sTags) > 0 Then
                For Each aMacro As clsMacro In colMacros
                    ' The ID test is joined with And, so it is evaluated whether or not the name
                    ' matched; all three tests must hold for the macro to run.
                    If aMacro.Group = sTags(0) AndAlso aMacro.Name = sTags(1) And aMacro.ID = 1 Then
                        ApplyMacro(sTags(0), sTags(1))
                        Exit Try
                    End If
                Next
            End If
        Catch ex As Exception

        End Try
    End Sub


#End Region


#End Region

#Region "Calculator"

    ''' <summary>
    ''' Seeds the calculator with the first selected task's "Quant" text, otherwise with
    ''' txtQuantifier when EditItem is above 0, otherwise with an empty expression.
    ''' </summary>
    Private Sub CalculatorToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CalculatorToolStripMenuItem.Click
        If lvwTasks.SelectedItems.Count > 0 Then
            ShowCalculator(lvwTasks.SelectedItems(0).SubItems("Quant").Text)
        ElseIf EditItem > 0 Then
            ShowCalculator(txtQuantifier.Text)
        Else
            ShowCalculator("")
        End If
    End Sub

    ''' <summary>
    ''' Resets the form cursor to the default whenever the pointer moves over any of the
    ''' calculator's panels, buttons or the pitch combo.
    ''' </summary>
    Private Sub pnlCalcMain_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picCalcClose.MouseMove, pnlCalcMain.MouseMove, btn7.MouseMove, btn6.MouseMove, btn5.MouseMove, btn4.MouseMove, btn9.MouseMove, btn8.MouseMove, btnDec.MouseMove, btn0.MouseMove, btn3.MouseMove, btn2.MouseMove, btn1.MouseMove, btnEquals.MouseMove, btnMult.MouseMove, btnBack.MouseMove, btnDiv.MouseMove, btnCloseBracket.MouseMove, btnOpenBracket.MouseMove, btnPlus.MouseMove, btnMinus.MouseMove, pnlCalcShortCuts.MouseMove, btnW.MouseMove, btnWC.MouseMove, btnPF.MouseMove, btnC.MouseMove, btnF.MouseMove, btnPC.MouseMove, btnV.MouseMove, btnSY.MouseMove, btnRCost.MouseMove, btnRQty.MouseMove, pnlCalcOperators.MouseMove, btnM117.MouseMove, btnD2.MouseMove, btnM4.MouseMove, btnM3.MouseMove, btnM2.MouseMove, btnD4.MouseMove, btnD3.MouseMove, btnM115.MouseMove, btnM110.MouseMove, btnCodes.MouseMove, btnCalcClear.MouseMove, btnCalcOK.MouseMove, btnComma.MouseMove, cboRoofPitch.MouseMove
        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Clamps the calculator inside myTabs after every move, keeping a 33 px margin on the right.
    ''' Example: myTabs.Width 800, panel width 220, X 600 gives 600+220+33 = 853 &gt; 800, so X
    ''' becomes 547. The right-edge rule runs after the left one, so a panel wider than myTabs minus
    ''' 33 ends with a negative X.
    ''' </summary>
    Private Sub pnlCalc_Move(ByVal sender As Object, ByVal e As System.EventArgs) Handles pnlCalc.Move
        Dim newPoint As Point = pnlCalc.Location


        If newPoint.X < 0 Then
            newPoint = New Point(0, newPoint.Y)
        End If

        If newPoint.X + pnlCalc.Width + 33 > myTabs.Width Then
            newPoint = New Point(myTabs.Width - pnlCalc.Width - 33, newPoint.Y)
        End If

        If newPoint.Y < 0 Then
            newPoint = New Point(newPoint.X, 0)
        End If

        If newPoint.Y + pnlCalc.Height > myTabs.Height Then
            newPoint = New Point(newPoint.X, myTabs.Height - pnlCalc.Height)
        End If
        pnlCalc.Location = newPoint
    End Sub


    ''' <summary>
    ''' Lays out the calculator in proportion to pnlCalc's size, never below 220 x 285. The keypad
    ''' panel takes the left 41% and 39% of the height, the shortcut panel fills the rest of the
    ''' width to its right less 16 px, and the operators panel sits beneath both with 31% of the
    ''' height. Any exception stops the layout part-way and is ignored.
    ''' </summary>
    Private Sub SizeCalculator()
        'size the calculator:
        Dim cControl As Control
        Try
            ' Raising the width or height here resizes pnlCalc, which raises Resize and calls this
            ' method again while the current call is still running.
            If pnlCalc.Width < 220 Then pnlCalc.Width = 220
            If pnlCalc.Height < 285 Then pnlCalc.Height = 285
            picCalcClose.Top = 2
            picCalcClose.Left = pnlCalc.Width - picCalcClose.Width - 2
            btnCalcOK.Top = pnlCalc.Height - btnCalcOK.Height - 4
            btnCalcOK.Left = pnlCalc.Width - btnCalcOK.Width - 4
            btnCalcClear.Left = 2
            btnCalcClear.Top = btnCalcOK.Top

            txtResult.Width = pnlCalc.Width - QtyUpDown2.Width
            QtyUpDown2.Left = txtResult.Left + txtResult.Width
            QtyUpDown2.Top = picCalcClose.Height

            ' These positions are taken from the sub-panels' current sizes, which are only changed
            ' further down, so they reflect the sizes set by the previous layout pass.
            pnlCalcMain.Top = txtResult.Top + txtResult.Height
            pnlCalcMain.Left = 8

            pnlCalcShortCuts.Top = pnlCalcMain.Top
            pnlCalcShortCuts.Left = pnlCalcMain.Left + pnlCalcMain.Width

            pnlCalcOperators.Top = pnlCalcMain.Top + pnlCalcMain.Height
            pnlCalcOperators.Left = pnlCalcMain.Left

            ' Example with width 220: the keypad gets 90 (90.2 rounded on assignment), shortcuts
            ' 220 - 90 - 16 = 114, and the operators panel 90 + 114 = 204.
            pnlCalcMain.Width = pnlCalc.Width * 0.41
            pnlCalcShortCuts.Width = pnlCalc.Width - pnlCalcMain.Width - 16
            pnlCalcOperators.Width = pnlCalcMain.Width + pnlCalcShortCuts.Width

            ' Example with height 285: keypad and shortcuts get 111 (111.15) and operators 88
            ' (88.35).
            pnlCalcMain.Height = pnlCalc.Height * 0.39
            pnlCalcShortCuts.Height = pnlCalcMain.Height
            pnlCalcOperators.Height = pnlCalc.Height * 0.31


            'size the buttons on the calculator:

            For Each cControl In pnlCalcMain.Controls
                ' Every keypad control gets 22% of the panel width and 17.5% of its height; a 90 x
                ' 111 panel gives 20 x 19 buttons.
                cControl.Width = pnlCalcMain.Width * 0.22
                cControl.Height = pnlCalcMain.Height * 0.175
            Next


            ' The grid is built outward from btn7, whose own Left and Top are never set here, so
            ' its designer position anchors every row and column. Column two holds 8, 5, 2,
            ' decimal and open bracket, column three holds 9, 6, 3, comma and close bracket, and
            ' the operator column starts 6 px further right.
            btn8.Left = btn7.Left + btn7.Width
            btn5.Left = btn8.Left
            btn2.Left = btn8.Left
            btnDec.Left = btn8.Left
            btnOpenBracket.Left = btn8.Left

            btn9.Left = btn8.Left + btn8.Width
            btn6.Left = btn9.Left
            btn3.Left = btn9.Left
            btnComma.Left = btn9.Left
            btnCloseBracket.Left = btn9.Left

            btnMult.Left = btn9.Left + btn9.Width + 6
            btnDiv.Left = btnMult.Left
            btnMinus.Left = btnMult.Left
            btnPlus.Left = btnMult.Left
            btnEquals.Left = btnMult.Left

            ' Rows are stacked one button height apart: 4/5/6/÷, then 1/2/3/−, then
            ' 0/decimal/comma/+, then back/brackets/equals; btnMult keeps its designer Top as the
            ' first row.
            btn4.Top = btn7.Top + btn7.Height
            btn5.Top = btn4.Top
            btn6.Top = btn4.Top
            btnDiv.Top = btn4.Top
            btn1.Top = btn4.Top + btn4.Height
            btn2.Top = btn1.Top
            btn3.Top = btn1.Top
            btnMinus.Top = btn1.Top
            btn0.Top = btn1.Top + btn1.Height
            btnDec.Top = btn0.Top
            btnComma.Top = btn0.Top
            btnPlus.Top = btn0.Top
            btnBack.Top = btn0.Top + btn0.Height
            btnOpenBracket.Top = btnBack.Top
            btnCloseBracket.Top = btnBack.Top
            btnEquals.Top = btnBack.Top


            'short cut buttons
            For Each cControl In pnlCalcShortCuts.Controls
                ' Shortcut buttons are 30.4% by 17.8% of their panel in a three-column grid
                ' anchored at btnW's designer position.
                cControl.Width = pnlCalcShortCuts.Width * 0.304
                cControl.Height = pnlCalcShortCuts.Height * 0.178
            Next

            btnWC.Left = btnW.Left + btnW.Width
            btnC.Left = btnWC.Left + btnWC.Width
            btnPF.Top = btnW.Top + btnW.Height
            btnPC.Top = btnPF.Top
            btnF.Top = btnPF.Top
            btnPC.Left = btnWC.Left
            btnF.Left = btnC.Left
            btnSY.Top = btnPF.Top + btnPF.Height
            btnV.Top = btnSY.Top
            btnV.Left = btnPC.Left
            btnCodes.Top = btnSY.Top
            btnCodes.Left = btnC.Left

            ' btnBack.Top is relative to the keypad panel, but both panels share the same Top, so
            ' the randomize buttons line up with the keypad's bottom row.
            btnRQty.Top = btnBack.Top
            btnRCost.Top = btnRQty.Top
            btnRCost.Left = btnV.Left

            'size the operators buttons:

            For Each cControl In pnlCalcOperators.Controls
                ' Every operator button except the pitch combo gets 21.2% by 22.5%; the combo only
                ' gets a height here, and its width is then set to three button widths so it spans
                ' the three-column grid anchored at btnD2.
                If cControl.Name <> "cboRoofPitch" Then
                    cControl.Width = pnlCalcOperators.Width * 0.212
                    cControl.Height = pnlCalcOperators.Height * 0.225
                Else
                    cControl.Height = pnlCalcOperators.Height * 0.236
                End If
            Next

            cboRoofPitch.Width = 3 * btnM2.Width

            btnM2.Top = btnD2.Top + btnD2.Height
            btnM3.Top = btnM2.Top
            btnM4.Top = btnM2.Top

            btnM110.Top = btnM2.Top + btnM2.Height
            btnM115.Top = btnM110.Top
            btnM117.Top = btnM110.Top

            btnD3.Left = btnD2.Left + btnD2.Width
            btnM3.Left = btnD3.Left
            btnM115.Left = btnD3.Left

            btnD4.Left = btnD3.Left + btnD3.Width
            btnM4.Left = btnD4.Left
            btnM117.Left = btnD4.Left

            cboRoofPitch.Top = btnM117.Top + btnM117.Height
            ' Resetting to index 0 raises cboRoofPitch_SelectedIndexChanged if the index changes;
            ' index 0 inserts an empty string, so the expression text stays as it is.
            cboRoofPitch.SelectedIndex = 0

        Catch
        End Try
    End Sub

    Private Sub pnlCalc_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles pnlCalc.Resize
        'size the calculator:
        SizeCalculator()

    End Sub

    ''' <summary>
    ''' Hides the calculator and, while CalculatorShowHelp is set, shows the tip dialog once per
    ''' close; ticking its hide box saves the setting as False so the tip stops appearing.
    ''' </summary>
    Private Sub picCalcClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picCalcClose.Click
        pnlCalc.Visible = False
        If My.Settings.CalculatorShowHelp Then
            Dim frmTip As New frmCalculatorTip
            frmTip.ShowDialog()
            If frmTip.chkHide.Checked Then
                My.Settings.CalculatorShowHelp = False
                My.Settings.Save()
            End If
            frmTip.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Backspace at the caret: a selection is deleted, otherwise the character before the caret is
    ''' removed. Example: "12+3" with the caret at 3 gives Mid(1,2) = "12" plus Mid(4,3) = "3", so
    ''' "123" with the caret at 2. A caret at 0 leaves the text unchanged.
    ''' </summary>
    Private Sub btnBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBack.Click
        Try

            Dim iCaret As Integer = txtResult.SelectionStart
            If txtResult.SelectionLength > 0 Then
                txtResult.SelectedText = ""
                txtResult.SelectionStart = iCaret
            Else
                If iCaret > 0 Then
                    txtResult.Text = Mid(txtResult.Text, 1, iCaret - 1) & Mid(txtResult.Text, iCaret + 1, txtResult.TextLength - 1)
                    txtResult.SelectionStart = iCaret - 1
                End If
            End If
        Catch
        End Try

        txtResult.Focus()
    End Sub

    ''' <summary>
    ''' Replaces the expression with its upper-cased evaluation from CalculateQty against myRoom,
    ''' moves the caret to the end, resets the pitch combo and flashes this button yellow until
    ''' tmrButton ticks.
    ''' </summary>
    Private Sub btnEquals_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEquals.Click
        txtResult.Text = CalculateQty(UCase(txtResult.Text), myRoom, True)
        txtResult.SelectionStart = txtResult.Text.Length
        cboRoofPitch.SelectedIndex = 0

        cBtn = sender
        cBtn.ForeColor = Color.Yellow
        tmrButton.Enabled = True

    End Sub

    ''' <summary>
    ''' Runs once per flash: restores the flashed button's colour, disables itself and returns focus
    ''' to the expression box.
    ''' </summary>
    Private Sub tmrButton_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrButton.Tick
        cBtn.ForeColor = Color.Black
        tmrButton.Enabled = False
        txtResult.Focus()
    End Sub

    ''' <summary>
    ''' Inserts the clicked button's caption at the caret, or replaces the current selection with
    ''' it, and leaves the caret after the new text. Example: "12" with the caret at 1 and "+"
    ''' pressed gives "1+2" with the caret at 2.
    ''' </summary>
    Private Sub CalculatorButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMult.Click, btnDiv.Click, btnPlus.Click, btnMinus.Click, btn9.Click, btn8.Click, btn7.Click, btn6.Click, btn5.Click, btn4.Click, btn3.Click, btn2.Click, btn1.Click, btn0.Click, btnDec.Click, btnW.Click, btnF.Click, btnC.Click, btnPC.Click, btnPF.Click, btnSY.Click, btnWC.Click, btnV.Click, btnComma.Click, btnCloseBracket.Click, btnOpenBracket.Click, btnM110.Click, btnM117.Click, btnM115.Click, btnD2.Click, btnD3.Click, btnD4.Click, btnM2.Click, btnM3.Click, btnM4.Click
        iCaret = txtResult.SelectionStart
        If txtResult.SelectedText.Length > 0 Then
            txtResult.SelectedText = sender.text
        Else
            txtResult.Text = txtResult.Text.Insert(txtResult.SelectionStart, sender.text)
            txtResult.SelectionStart = iCaret + sender.text.length
        End If
        cBtn = sender
        cBtn.ForeColor = Color.Yellow
        tmrButton.Enabled = True
    End Sub

    ''' <summary>
    ''' Copies the spinner value into the text only when it differs by exactly one from the text's
    ''' integer value, as a single arrow click does. Example: text "5", spinner moved to 6 gives 5 -
    ''' 6 = -1, so the text becomes "6". When txtResult_TextChanged sets the spinner, the difference
    ''' is 0 and the text is left alone.
    ''' </summary>
    Private Sub QtyUpDown2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles QtyUpDown2.ValueChanged
        Try
            If IsNumeric(txtResult.Text) Then
                Dim i As Decimal

                i = CInt(txtResult.Text) - QtyUpDown2.Value
                If i = 1 OrElse i = -1 Then
                    txtResult.Text = QtyUpDown2.Value
                    txtResult.SelectionStart = txtResult.Text.Length
                End If
            End If
        Catch
        End Try
    End Sub


    ''' <summary>
    ''' Enter commits the expression through CalcOK; suppressing the key keeps it from reaching the
    ''' text box.
    ''' </summary>
    Private Sub txtResult_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtResult.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True
            CalcOK()
        End If
    End Sub

    ''' <summary>
    ''' When the text is a whole number, the spinner follows it: "7" sets 7, while "7.5" is skipped
    ''' because CInt gives 8. A value outside the spinner's range throws and is ignored.
    ''' </summary>
    Private Sub txtResult_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtResult.TextChanged
        Try
            If IsNumeric(txtResult.Text) Then
                If CInt(txtResult.Text) = CSng(txtResult.Text) Then QtyUpDown2.Value = CInt(txtResult.Text)
            End If
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Calls RandomizeQty only when a task row is selected, then marks the room dirty and
    ''' redisplays the tasks.
    ''' </summary>
    Private Sub btnRQty_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRQty.Click
        If lvwTasks.SelectedItems.Count > 0 Then
            RandomizeQty()
            myRoom.MarkAsDirty()
            DisplayTasks()
        End If
    End Sub

    Private Sub btnRCost_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRCost.Click
        If lvwTasks.SelectedItems.Count > 0 Then
            ' RandomCostOption 0 randomizes materials, 1 labor and 2 both; any other value changes
            ' no costs but still marks the room dirty and redisplays.
            Select Case myPreferences.RandomCostOption
                Case 0 'Material Only
                    RandomizeMaterials()
                Case 1 'Labor Only
                    RandomizeLabor()
                Case 2 'All
                    RandomizeMaterials()
                    RandomizeLabor()
            End Select
            myRoom.MarkAsDirty()
            DisplayTasks()
        End If
    End Sub

#Region "New Calculator"

    ''' <summary>
    ''' The pitch reset runs before committing; index 0 adds nothing to the expression.
    ''' </summary>
    Private Sub btnCalcOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalcOK.Click
        cboRoofPitch.SelectedIndex = 0
        CalcOK()
    End Sub

    ''' <summary>
    ''' Commits the calculator's expression. While an item is being edited (EditItem above -1) it
    ''' goes to txtQuantifier and is validated. With no task row selected, it only evaluates in
    ''' place through btnEquals. Otherwise it is written to every selected row.
    ''' </summary>
    Private Sub CalcOK()
        Dim sNewResult As String
        Dim sQ As String
        Dim lvi As ListViewItem


        If EditItem > -1 Then
            txtQuantifier.Text = txtResult.Text
            ValidateQuantifier()

        Else
            If lvwTasks.SelectedItems.Count = 0 Then
                btnEquals.PerformClick()
            Else
                sQ = Trim(txtResult.Text)
                ' The trimmed expression passes through ReplaceRandomNumber with myTask before any
                ' Q-code replacement.
                sQ = ReplaceRandomNumber(sQ, myTask)
                Dim bProcessed As Boolean
                Dim fTempQty As Single
                Dim strTempQuant As String

                'Replace any Qcodes if any in quantifer
                Do
                    fTempQty = 0
                    strTempQuant = txtResult.Text


                    bProcessed = ReplaceQCode(myRoom, sQ, fTempQty, strTempQuant)
                    txtResult.Text = strTempQuant
                Loop Until bProcessed = False

                ' sNewResult is evaluated from sQ, while the "Quant" column receives txtResult's
                ' text; every selected row gets the same expression and the same quantity.
                sNewResult = CalculateQty(UCase(sQ), myRoom, True)
                For Each lvi In lvwTasks.SelectedItems
                    lvi.SubItems("Quant").Text = txtResult.Text
                    lvi.SubItems("Qty").Text = sNewResult
                Next
                ' The box is cleared after the rows are written. BuildTasksCollection runs before
                ' myRoom.Calculate, then the room is marked dirty and the list redisplayed.
                txtResult.Text = ""
                BuildTasksCollection()
                myRoom.Calculate()
                myRoom.MarkAsDirty()
                DisplayTasks()
            End If
        End If
    End Sub

    Private Sub btnCalcClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        txtResult.Text = ""
        txtResult.Focus()
    End Sub

    ''' <summary>
    ''' Recalculates the room before frmRoomCalcs reads it, then shows it modally. The second column
    ''' of the chosen row replaces the current selection or is appended to the end, and the caret
    ''' moves to the end. Closing with no row chosen leaves the text unchanged; errors are ignored.
    ''' </summary>
    Private Sub btnCodes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCodes.Click
        Try
            myRoom.Calculate()
            Dim frmCodes As New frmRoomCalcs
            frmCodes.Room = myRoom
            frmCodes.ShowDialog()
            If txtResult.SelectedText.Length > 0 And frmCodes.lvwCalcs.SelectedItems.Count > 0 Then
                txtResult.SelectedText = frmCodes.lvwCalcs.SelectedItems(0).SubItems(1).Text
            ElseIf frmCodes.lvwCalcs.SelectedItems.Count > 0 Then
                txtResult.Text = txtResult.Text & frmCodes.lvwCalcs.SelectedItems(0).SubItems(1).Text
            End If
            txtResult.SelectionStart = txtResult.Text.Length
            frmCodes.Dispose()
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' One-shot timer: disables itself first, then opens the calculator with the first selected
    ''' row's "Quant" text or an empty expression.
    ''' </summary>
    Private Sub tmrCalc_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrCalc.Tick
        tmrCalc.Enabled = False

        If lvwTasks.SelectedItems.Count > 0 Then
            ShowCalculator(lvwTasks.SelectedItems(0).SubItems("Quant").Text)
        Else
            ShowCalculator("")
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Runs on the BackgroundWorker thread. Builds "customer|project|" followed by one
    ''' "Section^Code^Process^Definition^Occurs|" entry per colStats item; for example
    ''' "C1|P|S^K^Pr^D^3|" for a single stat. Nothing is sent when the plain text exceeds 8000
    ''' characters. Otherwise it is encrypted and posted over SOAP 1.2 with a 5-second timeout and
    ''' default credentials; the reply and any exception are discarded.
    ''' </summary>
    Private Sub bgwUsageData_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bgwUsageData.DoWork
        Dim sRet As String = ""
        Dim oSecurity As New iScopeDLL.Security
        Dim sUsage As String
        sUsage = mySettings.CustomerNo & "|" & myProject.ProjectName & "|"

        Dim aStats As clsStats
        For Each aStats In colStats
            sUsage &= aStats.Section & "^" & aStats.Code & "^" & aStats.Process & "^" & aStats.Definition & "^" & aStats.Occurs & "|"
        Next

        If sUsage.Length > 8000 Then
            Exit Sub
        End If

        ' The encryption key is the concatenation of WebKey, the fixed text and the security
        ' object's WebKey, in that order.
        sUsage = oSecurity.EncryptText(sUsage, WebKey & "KEY_PART_PLACEHOLDER" & oSecurity.WebKey)

        Try
            Dim x As New iScopeWebService.iScopeWebService
            x.Url = My.Settings.iScope_iScopeWebService_iScopeWebService
            x.Timeout = 5000
            x.SoapVersion = System.Web.Services.Protocols.SoapProtocolVersion.Soap12
            x.Credentials = System.Net.CredentialCache.DefaultCredentials
            sRet = x.UsageData(sUsage)
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Clear button: empties the expression and resets the pitch combo, which adds nothing at index
    ''' 0.
    ''' </summary>
    Private Sub btnCalcClear_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalcClear.Click
        txtResult.Text = ""
        cboRoofPitch.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Maps each pitch index to a fixed "*factor" text, with index 0 mapping to nothing, and
    ''' inserts it at the caret the same way the keypad does. Example: "120" with the caret at the
    ''' end and index 10 selected becomes "120*1.41".
    ''' </summary>
    Private Sub cboRoofPitch_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboRoofPitch.SelectedIndexChanged
        Dim sPitch As String = ""

        Select Case cboRoofPitch.SelectedIndex
            Case 0
            Case 1
                sPitch = "*1.01"
            Case 2
                sPitch = "*1.03"
            Case 3
                sPitch = "*1.05"
            Case 4
                sPitch = "*1.08"
            Case 5
                sPitch = "*1.12"
            Case 6
                sPitch = "*1.16"
            Case 7
                sPitch = "*1.20"
            Case 8
                sPitch = "*1.25"
            Case 9
                sPitch = "*1.30"
            Case 10
                sPitch = "*1.41"
            Case 11
                sPitch = "*1.54"
            Case 12
                sPitch = "*1.67"
            Case 13
                sPitch = "*1.80"
            Case 14
                sPitch = "*1.94"
            Case 15
                sPitch = "*2.09"
            Case 16
                sPitch = "*2.24"
        End Select

        iCaret = txtResult.SelectionStart
        If txtResult.SelectedText.Length > 0 Then
            txtResult.SelectedText = sPitch
        Else
            txtResult.Text = txtResult.Text.Insert(txtResult.SelectionStart, sPitch)
            txtResult.SelectionStart = iCaret + sPitch.Length
        End If
    End Sub

#End Region

    Private Sub lvwTasks_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwTasks.SizeChanged

    End Sub

#Region "  Quick Macro Buttons  "
    ''' <summary>
    ''' Keeps the spinner and the combo in reverse step: index = item count - value. With 5 items,
    ''' value 1 selects index 4 and value 5 selects index 0. Each handler sets the other, and the
    ''' echoed value equals the current one, so the exchange stops after one round. Out-of-range
    ''' values throw and are ignored.
    ''' </summary>
    Private Sub nMacroHotKey_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nMacroHotKey.ValueChanged
        Try
            cboMacroHotKeys.SelectedIndex = cboMacroHotKeys.Items.Count - nMacroHotKey.Value
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' A right click on the group combo opens its own context menu at the cursor.
    ''' </summary>
    Private Sub cboMacroHotKeys_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cboMacroHotKeys.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            mnuMacroQuickKeyCombo.Show(Cursor.Position.X, Cursor.Position.Y)
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the ten quick-key buttons for the chosen category and group. Every button is first
    ''' reset to "Right click to set" with an empty Tag, so buttons with no matching entry cannot be
    ''' run. Each matching entry with non-empty text then fills the button numbered by QuickButton;
    ''' numbers outside 1 to 10 are skipped, and a later entry for the same number overwrites an
    ''' earlier one.
    ''' </summary>
    Private Sub cboMacroHotKeys_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMacroHotKeys.SelectedIndexChanged
        Try
            Try
                nMacroHotKey.Value = cboMacroHotKeys.Items.Count - cboMacroHotKeys.SelectedIndex
            Catch ex As Exception

            End Try
            btnMacroQuickKey1.Text = "Right click to set"
            btnMacroQuickKey2.Text = "Right click to set"
            btnMacroQuickKey3.Text = "Right click to set"
            btnMacroQuickKey4.Text = "Right click to set"
            btnMacroQuickKey5.Text = "Right click to set"
            btnMacroQuickKey6.Text = "Right click to set"
            btnMacroQuickKey7.Text = "Right click to set"
            btnMacroQuickKey8.Text = "Right click to set"
            btnMacroQuickKey9.Text = "Right click to set"
            btnMacroQuickKey10.Text = "Right click to set"

            btnMacroQuickKey1.Tag = ""
            btnMacroQuickKey2.Tag = ""
            btnMacroQuickKey3.Tag = ""
            btnMacroQuickKey4.Tag = ""
            btnMacroQuickKey5.Tag = ""
            btnMacroQuickKey6.Tag = ""
            btnMacroQuickKey7.Tag = ""
            btnMacroQuickKey8.Tag = ""
            btnMacroQuickKey9.Tag = ""
            btnMacroQuickKey10.Tag = ""

            For Each aMacroQuickKey As clsMacroQuickKey In colMacroQuickKeys
                ' Category and group are compared with the combos' selected items, and And
                ' evaluates both tests before AndAlso checks that the button text is non-empty.
                If aMacroQuickKey.Category = cboMacroHotKeysCategory.SelectedItem And aMacroQuickKey.Group = cboMacroHotKeys.SelectedItem AndAlso aMacroQuickKey.QuickButtonText.Length > 0 Then
                    Select Case aMacroQuickKey.QuickButton
                        Case 1
                            btnMacroQuickKey1.Text = aMacroQuickKey.QuickButtonText
                            btnMacroQuickKey1.Tag = aMacroQuickKey.MacroGroup & "|" & aMacroQuickKey.MacroName
                        Case 2
                            btnMacroQuickKey2.Text = aMacroQuickKey.QuickButtonText
                            btnMacroQuickKey2.Tag = aMacroQuickKey.MacroGroup & "|" & aMacroQuickKey.MacroName
                        Case 3
                            btnMacroQuickKey3.Text = aMacroQuickKey.QuickButtonText
                            btnMacroQuickKey3.Tag = aMacroQuickKey.MacroGroup & "|" & aMacroQuickKey.MacroName
                        Case 4
                            btnMacroQuickKey4.Text = aMacroQuickKey.QuickButtonText
                            btnMacroQuickKey4.Tag = aMacroQuickKey.MacroGroup & "|" & aMacroQuickKey.MacroName
                        Case 5
                            btnMacroQuickKey5.Text = aMacroQuickKey.QuickButtonText
                            btnMacroQuickKey5.Tag = aMacroQuickKey.MacroGroup & "|" & aMacroQuickKey.MacroName
                        Case 6
                            btnMacroQuickKey6.Text = aMacroQuickKey.QuickButtonText
                            btnMacroQuickKey6.Tag = aMacroQuickKey.MacroGroup & "|" & aMacroQuickKey.MacroName
                        Case 7
                            btnMacroQuickKey7.Text = aMacroQuickKey.QuickButtonText
                            btnMacroQuickKey7.Tag = aMacroQuickKey.MacroGroup & "|" & aMacroQuickKey.MacroName
                        Case 8
                            btnMacroQuickKey8.Text = aMacroQuickKey.QuickButtonText
                            btnMacroQuickKey8.Tag = aMacroQuickKey.MacroGroup & "|" & aMacroQuickKey.MacroName
                        Case 9
                            btnMacroQuickKey9.Text = aMacroQuickKey.QuickButtonText
                            btnMacroQuickKey9.Tag = aMacroQuickKey.MacroGroup & "|" & aMacroQuickKey.MacroName
                        Case 10
                            btnMacroQuickKey10.Text = aMacroQuickKey.QuickButtonText
                            btnMacroQuickKey10.Tag = aMacroQuickKey.MacroGroup & "|" & aMacroQuickKey.MacroName
                    End Select
                End If
            Next

        Catch ex As Exception

        End Try
    End Sub
#End Region
End Class
