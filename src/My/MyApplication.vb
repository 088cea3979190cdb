Imports iScopeDLL

Namespace My
    ' The following events are available for MyApplication:
    ' Startup: Raised when the application starts, before the startup form is created.
    ' Shutdown: Raised after all application forms are closed.  This event is not raised if the application terminates abnormally.
    ' UnhandledException:  Raised if the application encounters an unhandled exception.
    ' StartupNextInstance: Raised when launching a single-instance application and the application is already active. 
    ' NetworkAvailabilityChanged: Raised when the network connection is connected or disconnected.
    Partial Friend Class MyApplication

        Private Sub MyApplication_Startup(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.ApplicationServices.StartupEventArgs) Handles Me.Startup
            Dim f As New frmSplash
            ' Keeps the splash above frmProject, which is created after Startup.
            f.TopMost = True
            f.Show()
        End Sub

        Private Sub MyApplication_StartupNextInstance(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.ApplicationServices.StartupNextInstanceEventArgs) Handles Me.StartupNextInstance
            ' A second launch brings the running copy forward instead of opening another.
            e.BringToForeground = True
        End Sub

        Protected Overrides Function OnInitialize(ByVal commandLineArgs As System.Collections.ObjectModel.ReadOnlyCollection(Of String)) As Boolean

            Return MyBase.OnInitialize(commandLineArgs)
        End Function

        Private Sub MyApplication_UnhandledException(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.ApplicationServices.UnhandledExceptionEventArgs) Handles Me.UnhandledException


            ' Any error raised while reporting is swallowed, so this handler never throws again.
            Try
                ' Only this exact message text takes the token path; other wording shows the error
                ' dialog.
                If e.Exception.Message.Contains("Error validating access token") Then
                    modFaceBook.DeleteTokenFile()
                    MsgBox("Your Facebook login passord has been changed recently. Please restart iScope so that we can record your changed Facebook login", MsgBoxStyle.Information, "Facebook Password")
                Else
                    Dim f As New frmException
                    f.txtMessage.Text = e.Exception.Message
                    f.txtDetail.Text = e.Exception.ToString()
                    f.ShowDialog()
                    modMain.AppException = True
                End If
                ' Both branches end the application, so the token branch tells the user to restart
                ' instead of continuing.
                e.ExitApplication = True
            Catch : End Try


        End Sub
    End Class


End Namespace
