' Shared entry points for setup-related dialogs and machine identification, built on ISetupBase;
' ShowHardwareID hands a new ISetup instance to the base routine, while ShowAbout delegates to it
' directly.
Namespace DataAssetDesigner
    Public Class ISetup
        Inherits ISetupBase
        Public Enum UIHelpOptions
            Disabled
            Enabled
        End Enum

        ''' <summary>
        ''' Shared, so a single setting applies to every caller in the process.
        ''' </summary>
        Public Shared Property UIHelpOption As UIHelpOptions
        Public Shared Sub ShowLicenseInfo()

        End Sub

        Public Shared Sub ShowHardwareID()
            ISetupBase.ShowHardwareID(New ISetup())
        End Sub

        ''' <summary>
        ''' By default only useMobo, useMac and useHD are True.
        ''' </summary>
        Public Shared Function GetHardwareID(Optional ByVal useCpu As Boolean = False, Optional ByVal useMobo As Boolean = True, Optional ByVal useVolume As Boolean = False, Optional ByVal useMac As Boolean = True, Optional ByVal useHD As Boolean = True, Optional ByVal useHBA As Boolean = False) As String

        End Function

        ''' <summary>
        ''' The About box of the program that runs.
        ''' </summary>
        Public Shared Sub ShowAbout()
            ISetupBase.ShowAbout()
        End Sub

        Public Shared Function GetAppCount() As Integer

        End Function

        Public Shared Function HasAppInstance() As Boolean

        End Function
    End Class
End Namespace
