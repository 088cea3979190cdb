''' <summary>
''' Borderless, taskbar-free splash that hides itself after three seconds.
''' </summary>
Public Class frmSplash

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Text = "" 'no need to label it
        ShowInTaskbar = False
        MaximizeBox = False
        MinimizeBox = False
        ControlBox = False
        FormBorderStyle = Windows.Forms.FormBorderStyle.None
        TopMost = True

        '----------------------------------------------------------------
        '5_0_5_8 Handle aspect ratios of  screens
        '----------------------------------------------------------------
        With picLogo
            ' Zoom keeps the graphic's aspect ratio whatever shape the Resize handler gives the
            ' form.
            .SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        End With

        '----------------------------------------------------------------
        '5_0_8_9 Change the time the splash screen is displayed
        '        to 3.0 seconds.
        '----------------------------------------------------------------
        With tmrHide
            .Interval = 3000
            .Start()
        End With

    End Sub

    Private Sub tmrHide_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrHide.Tick
        ' Stopping first makes the tick fire only once; Hide keeps the form alive rather than
        ' disposing it.
        tmrHide.Stop()
        Me.Hide()
    End Sub

    Private Sub frmSplash_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Any resize snaps the form to the middle of the primary screen at half its size, e.g.
        ' 1920x1080 gives 960x540 at (480, 270).
        Me.SetBounds(System.Windows.Forms.Screen.PrimaryScreen.Bounds.Width \ 4, _
                        System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height \ 4, _
                        System.Windows.Forms.Screen.PrimaryScreen.Bounds.Width \ 2, _
                        System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height \ 2, _
                        BoundsSpecified.All)
    End Sub
End Class
