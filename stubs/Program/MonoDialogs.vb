' Mono compatibility for the program's dialogs, compiled with the program (no outside part stands
' here). Under Mono's Windows Forms a form shown with ShowDialog that ends by Dispose() or Hide(), as
' many of the program's dialogs do, leaves the forms that the dialog disabled disabled. The modal
' form now on top is enabled again, or every form once no modal form is open any more.
' Mono's finalizer disposes a closed dialog that nobody disposed (message boxes too); that lays out
' its owner on the finalizer thread, where Font.GetHeight can fail and end the process. Once a modal
' dialog has closed, its owner is cleared on the program's thread and the finalizer leaves it alone.
' Application.Exit ends only the innermost message loop under Mono; the loops of the dialogs around
' it wait for ever on their disposed forms, so the process stays. Once the main form is gone, each
' loop still running is ended, as Windows ends them all.
Namespace My
    Partial Friend Class MyApplication
        Private Shared ReadOnly OpenDialogs As New List(Of Form)

        Private Sub MonoDialogs_Startup(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.ApplicationServices.StartupEventArgs) Handles Me.Startup
            AddHandler System.Windows.Forms.Application.Idle, AddressOf EnableFormsAfterDialogs
            AddHandler System.Windows.Forms.Application.Idle, AddressOf ReleaseClosedDialogs
            AddHandler System.Windows.Forms.Application.Idle, AddressOf EndLoopsAfterExit
        End Sub

        Private Shared Sub EnableFormsAfterDialogs(ByVal sender As Object, ByVal e As EventArgs)
            Dim forms As List(Of Form) = System.Windows.Forms.Application.OpenForms.Cast(Of Form)().Where(Function(f) f.Visible).ToList()
            Dim top As Form = forms.LastOrDefault(Function(f) f.Modal)
            For Each f As Form In If(top Is Nothing, forms, New List(Of Form) From {top})
                If Not f.Enabled Then f.Enabled = True
            Next
        End Sub

        Private Shared Sub ReleaseClosedDialogs(ByVal sender As Object, ByVal e As EventArgs)
            For Each f As Form In System.Windows.Forms.Application.OpenForms
                If f.Modal AndAlso Not OpenDialogs.Contains(f) Then OpenDialogs.Add(f)
            Next
            For Each f As Form In OpenDialogs.Where(Function(d) Not d.Modal).ToList()
                f.Owner = Nothing
                GC.SuppressFinalize(f)
                OpenDialogs.Remove(f)
            Next
        End Sub

        Private Shared Sub EndLoopsAfterExit(ByVal sender As Object, ByVal e As EventArgs)
            If My.Application.MainForm Is Nothing OrElse Not My.Application.MainForm.IsDisposed Then Exit Sub
            ' Mono posts the quit message to the loop's own form, which is gone; with no form it goes
            ' where the loop receives it.
            Dim flags As Reflection.BindingFlags = Reflection.BindingFlags.Static Or Reflection.BindingFlags.Instance Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.NonPublic
            Dim thread As Object = GetType(System.Windows.Forms.Application).GetNestedType("MWFThread", flags).GetProperty("Current", flags).GetValue(Nothing)
            Dim context As ApplicationContext = thread.GetType().GetProperty("Context", flags).GetValue(thread)
            Dim loopForm As Form = context.MainForm
            context.MainForm = Nothing
            System.Windows.Forms.Application.ExitThread()
            context.MainForm = loopForm
        End Sub
    End Class
End Namespace
