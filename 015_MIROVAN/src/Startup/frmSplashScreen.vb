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
End Class
End Namespace
