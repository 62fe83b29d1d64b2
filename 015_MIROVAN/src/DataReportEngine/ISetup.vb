Imports System.Windows.Forms
Imports System.Runtime.InteropServices
Imports System.ComponentModel
Imports System.Management
Imports System.Net.NetworkInformation

Namespace DataReportEngine
''' <summary>
''' The Application Deployment and Setup Class
''' </summary>
''' <remarks></remarks>
Public Class ISetup
    Inherits ISetupBase

#Region " Documentation "
    '' We will use this SetupClass to take advantage of Installation of
    '' The Application and other set up configurations such as by offering
    '' the end user to compute the License Code generated from a hardware platform
    '' on their computer and a Software ID that is converted to a serial number
    '' of numeric digits in text by the Help Manager

    '' We should offer other information about the program, such as whether there are
    '' more than one instance of the Same program in memory
#End Region

    ''' <summary>
    ''' Shared, so it applies process-wide. It reads Disabled (0) until it is set.
    ''' </summary>
    Private Shared m_UIHelpOption As UIHelpOptions

    Public Shared Property UIHelpOption As UIHelpOptions
        Get
            Return m_UIHelpOption
        End Get
        Set(ByVal value As UIHelpOptions)
            m_UIHelpOption = value
        End Set
    End Property

    Public Shared Sub ShowLicenseInfo()
    End Sub

    Public Shared Sub ShowHardwareID()
    End Sub

    ''' <summary>
    ''' By default, only the BIOS, disk and MAC address flags are on. The CPU, baseboard and video
    ''' flags must be requested explicitly.
    ''' </summary>
    Public Shared Function GetHardwareID(Optional ByVal useCpu As Boolean = False, Optional ByVal useBios As Boolean = True, Optional ByVal useBaseBoard As Boolean = False, Optional ByVal useDisk As Boolean = True, Optional ByVal useMacAddress As Boolean = True, Optional ByVal useVideo As Boolean = False) As String
        Return Nothing
    End Function

    Public Shared Sub ShowAbout()
    End Sub

    Public Shared Function GetAppCount() As Integer
        Return 0
    End Function

    Public Shared Function HasAppInstance() As Boolean
        Return True
    End Function

    ''' <summary>
    ''' Integer-backed, so the stored values are exactly 0 and 1.
    ''' </summary>
    Public Enum UIHelpOptions As Integer
        Disabled = 0
        Enabled = 1
    End Enum

End Class
End Namespace
