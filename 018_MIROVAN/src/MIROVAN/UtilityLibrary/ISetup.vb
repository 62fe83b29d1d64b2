Imports System.Runtime.InteropServices
Imports System.ComponentModel


Namespace MIROVAN.UtilityLibrary
''' <summary>
''' Provides an Interface for Setup and Configuration of the License Control Class and the Setup Form
''' </summary>
''' <remarks>
''' 2.1a: Changed UI Options
''' 2.1b: Removed legacy options for System Title and used one option. Other options set using Intellisense.
''' 2.1c: Added <see cref="GetHardwareID">NET Framework Version</see> option to Hardware IDs.</remarks>
<LicenseProvider(GetType(LicensingTypes.LicenseKeyProvider))> Public Class ISetup : Inherits ISetupBase
    ''' <summary>
    ''' One shared value for the whole application domain. It starts as Disabled (0) until set.
    ''' </summary>
    Private Shared helpOptionSetting As UIHelpOptions

    Shared Sub New()
        ' Runs once before first use. A failed licence check makes every later use of ISetup
        ' throw.
        LicenseManager.Validate(GetType(ISetup))
    End Sub

    ''' <summary>
    ''' Enables or Disables the Setup Form
    ''' </summary>
    Public Shared Property UIHelpOption() As UIHelpOptions
        Get
            UIHelpOption = helpOptionSetting
        End Get
        Set(ByVal value As UIHelpOptions)
            helpOptionSetting = value
        End Set
    End Property

    ''' <summary>
    ''' Displays the License Information
    ''' </summary>
    Public Shared Sub ShowLicenseInfo()

    End Sub

    ''' <summary>
    ''' Displays Hardware ID for this System
    ''' </summary>
    Public Shared Sub ShowHardwareID()
        ' Hardware ID display goes through the licence information display.
        ShowLicenseInfo()
    End Sub

    ''' <summary>
    ''' Tests and Returns the Hardware ID
    ''' </summary>
    ''' <remarks>"Returns the Hardware ID as a String Result. Also can be used to test the Hardware ID by passing flags on components in the System."</remarks>
    Public Shared Function GetHardwareID(Optional ByVal GUID As Boolean = False, Optional ByVal MacAddress As Boolean = True, Optional ByVal CPUName As Boolean = False, Optional ByVal OSName As Boolean = True, Optional ByVal DigitalIDType As Boolean = True, Optional ByVal NetFrame As Boolean = False) As String

    End Function

    ''' <summary>
    ''' Shows the Setup Form
    ''' </summary>
    Public Shared Sub ShowAbout()

    End Sub

    ''' <summary>
    ''' Returns the number of Running Instances of the Target Application
    ''' </summary>
    ''' <returns>The Number of Running Target Applications on the Local Machine</returns>
    Public Shared Function GetAppCount() As Integer

    End Function

    ''' <summary>
    ''' Tests for Running Instance with the Setup Software.
    ''' </summary>
    Public Shared Function HasAppInstance() As Boolean

    End Function

    ''' <summary>
    ''' Provides for Different UI Options for Setup and Configuration.
    ''' </summary>
    Public Enum UIHelpOptions
        ''' <summary>
        ''' Explicit values keep 0 as Disabled, which matches the default of the shared field.
        ''' </summary>
        Disabled = 0
        Enabled = 1
    End Enum
End Class
End Namespace
