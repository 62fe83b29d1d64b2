' Exposes shared entry points for license, hardware ID and about displays, each of which creates a
' fresh ISetup and passes it to the matching shared method of ISetupBase. The remaining queries
' return fixed values and read no system state.
Imports System

Namespace DataReportDesigner
Public Class ISetup
    Inherits ISetupBase

    Public Enum UIHelpOptions
        Disabled
        Enabled
    End Enum

    ''' <summary>
    ''' Defaults to Disabled, the enum's zero value, until assigned.
    ''' </summary>
    Public Shared Property UIHelpOption As UIHelpOptions

    Public Shared Sub ShowLicenseInfo()
        ISetupBase.ShowLicenseInfo(New ISetup())
    End Sub

    Public Shared Sub ShowHardwareID()
        ISetupBase.ShowHardwareID(New ISetup())
    End Sub

    Public Shared Function GetHardwareID(Optional ByVal aIncludeHardDriveSerial As Boolean = False,
                                         Optional ByVal aIncludeCPUID As Boolean = True,
                                         Optional ByVal aIncludeMotherboardID As Boolean = False,
                                         Optional ByVal aIncludeMacAddress As Boolean = True,
                                         Optional ByVal aIncludePrintkey As Boolean = True,
                                         Optional ByVal aIncludePlatformID As Boolean = False) As String
        ' Returns Nothing whatever combination of flags is passed.
        Return Nothing
    End Function

    Public Shared Sub ShowAbout()
        ISetupBase.ShowAbout(New ISetup())
    End Sub

    Public Shared Function GetAppCount() As Integer
        Return 0
    End Function

    Public Shared Function HasAppInstance() As Boolean
        Return True
    End Function
End Class
End Namespace
