Namespace Global.MIROVAN.EnhControls

    ''' <summary>
    ''' The quality bar of the system status window: a progress bar.
    ''' </summary>
    Public Class ProgressBarColor
        Inherits System.Windows.Forms.ProgressBar

    End Class

End Namespace
