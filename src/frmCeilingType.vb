''' <summary>
''' Dialog that reads four measurements from text boxes into public Single fields, which the code
''' showing it can read after it closes. Each box is parsed in two places with identical logic: in
''' its own Validated handler when it loses focus, and again, all four together, in ValidateEntries
''' when OK is clicked. Text that passes ValidChars goes to ToDecimal if it contains a comma;
''' otherwise it is converted directly if IsNumeric accepts it. Text that fails ValidChars resets
''' both the field and the box to zero. Each result is shown, through ToImperial, in the matching
''' lblMeasure label.
''' </summary>
Public Class frmCeilingType

    Public CeilingType As Integer = 0
    ''' <summary>
    ''' Holds the short wall height despite its general name. Like the three fields below, it stays
    ''' 0 until ValidateEntries or a Validated handler writes it.
    ''' </summary>
    Public decHeight As Single = 0
    Public decHeightTallWall As Single = 0
    Public decHeightToPeak As Single = 0
    Public decShortWallToPeak As Single = 0

    ''' <summary>
    ''' ValidateEntries runs before DialogResult is set so all four fields are re-read from the
    ''' boxes, whether or not each box's Validated event has fired. Setting DialogResult then closes
    ''' a form shown with ShowDialog.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ValidateEntries()
        Me.DialogResult = Windows.Forms.DialogResult.OK

    End Sub

    ''' <summary>
    ''' Parsing never cancels the dialog or reports a problem. Bad text is turned into zero, so OK
    ''' always completes.
    ''' </summary>
    Sub ValidateEntries()
        If ValidChars(Me.txtHeightShortWall.Text) = True Then
            If Me.txtHeightShortWall.Text.Contains(",") Then
                ' For example, "2,5" contains a comma, so its conversion goes to ToDecimal instead
                ' of the direct conversion below.
                decHeight = ToDecimal(Me.txtHeightShortWall.Text)
            ElseIf IsNumeric(Me.txtHeightShortWall.Text) Then
                ' Assigning the String to a Single relies on implicit conversion, so "8" becomes
                ' 8. If text passes ValidChars but has no comma and fails IsNumeric, neither
                ' branch runs: decHeight keeps its earlier value, and the label below shows that
                ' value.
                decHeight = Me.txtHeightShortWall.Text
            End If
            Me.lblMeasure1.Text = ToImperial(decHeight)
        Else
            ' The box, its label and decHeight are all reset to zero here.
            decHeight = 0
            Me.txtHeightShortWall.Text = "0"
            Me.lblMeasure1.Text = ToImperial(0)
        End If
        ' The tall wall block has the same shape; only the box, field and label differ.
        If ValidChars(Me.txtHeightTallWall.Text) = True Then
            If Me.txtHeightTallWall.Text.Contains(",") Then
                decHeightTallWall = ToDecimal(Me.txtHeightTallWall.Text)
            ElseIf IsNumeric(Me.txtHeightTallWall.Text) Then
                decHeightTallWall = Me.txtHeightTallWall.Text
            End If
            Me.lblMeasure2.Text = ToImperial(decHeightTallWall)
        Else
            decHeightTallWall = 0
            Me.txtHeightTallWall.Text = "0"
            Me.lblMeasure2.Text = ToImperial(0)
        End If
        If ValidChars(Me.txtHeightToPeak.Text) = True Then
            If Me.txtHeightToPeak.Text.Contains(",") Then
                decHeightToPeak = ToDecimal(Me.txtHeightToPeak.Text)
            ElseIf IsNumeric(Me.txtHeightToPeak.Text) Then
                decHeightToPeak = Me.txtHeightToPeak.Text
            End If
            Me.lblMeasure3.Text = ToImperial(decHeightToPeak)
        Else
            decHeightToPeak = 0
            Me.txtHeightToPeak.Text = "0"
            Me.lblMeasure3.Text = ToImperial(0)
        End If
        If ValidChars(Me.txtShortWallToPeak.Text) = True Then
            If Me.txtShortWallToPeak.Text.Contains(",") Then
                decShortWallToPeak = ToDecimal(Me.txtShortWallToPeak.Text)
            ElseIf IsNumeric(Me.txtShortWallToPeak.Text) Then
                decShortWallToPeak = Me.txtShortWallToPeak.Text
            End If
            Me.lblMeasure4.Text = ToImperial(decShortWallToPeak)
        Else
            decShortWallToPeak = 0
            Me.txtShortWallToPeak.Text = "0"
            Me.lblMeasure4.Text = ToImperial(0)
        End If
    End Sub



    ''' <summary>
    ''' The fields keep whatever the Validated handlers last parsed, so a caller has to check
    ''' DialogResult before using them.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub


    Private Sub txtHeightShortWall_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtHeightShortWall.TextChanged

    End Sub

    ''' <summary>
    ''' Fires after the box loses focus and passes validation, so lblMeasure1 updates while the user
    ''' is still editing. It must stay in step with the short wall block in ValidateEntries.
    ''' </summary>
    Private Sub txtHeightShortWall_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtHeightShortWall.Validated
        If ValidChars(Me.txtHeightShortWall.Text) = True Then
            If Me.txtHeightShortWall.Text.Contains(",") Then
                decHeight = ToDecimal(Me.txtHeightShortWall.Text)
            ElseIf IsNumeric(Me.txtHeightShortWall.Text) Then
                decHeight = Me.txtHeightShortWall.Text
            End If
            Me.lblMeasure1.Text = ToImperial(decHeight)
        Else
            decHeight = 0
            ' Writing "0" back into the box raises its TextChanged event, whose handler is empty.
            Me.txtHeightShortWall.Text = "0"
            Me.lblMeasure1.Text = ToImperial(0)
        End If
    End Sub

    Private Sub txtHeightTallWall_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtHeightTallWall.TextChanged

    End Sub

    ''' <summary>
    ''' Same parsing as the short wall handler, feeding decHeightTallWall and lblMeasure2.
    ''' </summary>
    Private Sub txtHeightTallWall_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtHeightTallWall.Validated
        If ValidChars(Me.txtHeightTallWall.Text) = True Then
            If Me.txtHeightTallWall.Text.Contains(",") Then
                decHeightTallWall = ToDecimal(Me.txtHeightTallWall.Text)
            ElseIf IsNumeric(Me.txtHeightTallWall.Text) Then
                decHeightTallWall = Me.txtHeightTallWall.Text
            End If
            Me.lblMeasure2.Text = ToImperial(decHeightTallWall)
        Else
            decHeightTallWall = 0
            Me.txtHeightTallWall.Text = "0"
            Me.lblMeasure2.Text = ToImperial(0)
        End If
    End Sub

    Private Sub txtHeightToPeak_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtHeightToPeak.TextChanged

    End Sub

    ''' <summary>
    ''' Same parsing, feeding decHeightToPeak and lblMeasure3.
    ''' </summary>
    Private Sub txtHeightToPeak_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtHeightToPeak.Validated
        If ValidChars(Me.txtHeightToPeak.Text) = True Then
            If Me.txtHeightToPeak.Text.Contains(",") Then
                decHeightToPeak = ToDecimal(Me.txtHeightToPeak.Text)
            ElseIf IsNumeric(Me.txtHeightToPeak.Text) Then
                decHeightToPeak = Me.txtHeightToPeak.Text
            End If
            Me.lblMeasure3.Text = ToImperial(decHeightToPeak)
        Else
            decHeightToPeak = 0
            Me.txtHeightToPeak.Text = "0"
            Me.lblMeasure3.Text = ToImperial(0)
        End If
    End Sub

    Private Sub txtShortWallToPeak_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtShortWallToPeak.TextChanged

    End Sub

    ''' <summary>
    ''' Same parsing, feeding decShortWallToPeak and lblMeasure4. Any change to the parsing rules
    ''' has to be made here, in the other three handlers, and in ValidateEntries.
    ''' </summary>
    Private Sub txtShortWallToPeak_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtShortWallToPeak.Validated
        If ValidChars(Me.txtShortWallToPeak.Text) = True Then
            If Me.txtShortWallToPeak.Text.Contains(",") Then
                decShortWallToPeak = ToDecimal(Me.txtShortWallToPeak.Text)
            ElseIf IsNumeric(Me.txtShortWallToPeak.Text) Then
                decShortWallToPeak = Me.txtShortWallToPeak.Text
            End If
            Me.lblMeasure4.Text = ToImperial(decShortWallToPeak)
        Else
            decShortWallToPeak = 0
            Me.txtShortWallToPeak.Text = "0"
            Me.lblMeasure4.Text = ToImperial(0)
        End If
    End Sub
End Class
