' Mono compatibility for closing the estimate editor, compiled with the program (no outside part
' stands here). Mono's Form.WmClose validates every control of a closing form (ValidateChildren),
' where Windows validates only the control that has the focus. frmMain's Validated handlers
' (cboCeilingType, the room sizes, the task fields) act on the room shown, so under Mono closing
' ran them all, even with no room shown: frmCeilingType opened, and the room was recalculated from
' empty boxes. frmMain now validates on closing as on Windows.
Partial Public Class frmMain

    Public Overrides Function ValidateChildren() As Boolean
        Dim c As Control = ActiveControl
        Do While TypeOf c Is ContainerControl AndAlso CType(c, ContainerControl).ActiveControl IsNot Nothing
            c = CType(c, ContainerControl).ActiveControl
        Loop
        ' A hidden control has no focus on Windows.
        If c Is Nothing OrElse Not c.Visible OrElse Not c.CausesValidation Then Return True
        Dim flags As Reflection.BindingFlags = Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic
        Dim e As New System.ComponentModel.CancelEventArgs
        GetType(Control).GetMethod("OnValidating", flags).Invoke(c, New Object() {e})
        If e.Cancel Then Return False
        GetType(Control).GetMethod("OnValidated", flags).Invoke(c, New Object() {EventArgs.Empty})
        Return True
    End Function
End Class
