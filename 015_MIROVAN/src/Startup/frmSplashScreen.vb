Imports MIROVAN
Namespace Global.Startup
''' <summary>
''' A borderless, centered splash form with no icon or taskbar entry.
''' </summary>
Friend Class frmSplashScreen
    Private oSender As Object
    Private bFading As Boolean

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' The splash stays for tmrUnload's interval, then fades out (tmrFade) and closes.
    ''' </summary>
    Private Sub frmSplashScreen_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        tmrUnload.Enabled = True
    End Sub

    Private Sub tmrUnload_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles tmrUnload.Tick
        tmrUnload.Enabled = False
        bFading = True
        tmrFade.Enabled = True
    End Sub

    Private Sub tmrFade_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles tmrFade.Tick
        Me.Opacity -= 0.1
        If Me.Opacity <= 0.05 Then
            tmrFade.Enabled = False
            Me.Close()
        End If
    End Sub
End Class
End Namespace
