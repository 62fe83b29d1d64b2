Imports MIROVAN
Namespace Global.Startup
Friend Class frmSplashScreen
    Private oSender As Object
    Private bFading As Boolean

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' The splash shows the program's name, version and copyright, stays for tmrUnload's
    ''' interval, then fades out (tmrFade) and closes.
    ''' </summary>
    Private Sub frmSplashScreen_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        With My.Application.Info
            lblProductName.Text = .ProductName
            lblVersion.Text = "Version " & .Version.ToString()
            lblCopyright.Text = .Copyright
        End With
        tmrUnload.Enabled = True
    End Sub

    Private Sub tmrUnload_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles tmrUnload.Elapsed
        ' Turning this timer off first makes the hand-over to fading happen only once.
        tmrUnload.Enabled = False
        bFading = True
        tmrFade.Enabled = True
    End Sub

    Private Sub tmrFade_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles tmrFade.Elapsed
        ' Starting from full opacity, ten steps of 0.1 bring it to the 0.05 threshold, so the form
        ' closes after about ten ticks.
        Me.Opacity -= 0.1
        If Me.Opacity <= 0.05 Then
            tmrFade.Enabled = False
            Me.Close()
        End If
    End Sub
End Class
End Namespace
