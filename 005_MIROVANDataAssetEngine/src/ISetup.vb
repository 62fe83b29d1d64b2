#Region " Imports "

Imports System
Imports System.ComponentModel
Imports System.Windows.Forms
Imports MIROVAN.UtilityLibrary

Imports MIROVAN.DataConnect

#End Region

''' <summary>
''' The Data Asset Engine Setup
''' </summary>
''' <remarks></remarks>
Public Class ISetup : Inherits ISetupBase

#Region " Shared Properties "

    ''' <summary>
    ''' Shared, so one setting applies to every caller in the process. It starts as Enabled.
    ''' </summary>
    Private Shared _UIHelpOption As UIHelpOptions = UIHelpOptions.Enabled

    ''' <summary>
    ''' Enables the User Interface Help Option.
    ''' </summary>
    ''' <remarks></remarks>
    Public Shared Property UIHelpOption() As UIHelpOptions
        Get
            Return _UIHelpOption
        End Get
        Set(value As UIHelpOptions)
            _UIHelpOption = value
        End Set
    End Property

#End Region

#Region " Shared Methods "

    ''' <summary>
    ''' Displays the License Info
    ''' </summary>
    Public Shared Sub ShowLicenseInfo()
        ' Each shared helper builds a new ISetup and passes it to the matching ISetupBase
        ' routine. No instance is kept between calls.
        ISetupBase.ShowLicenseInfo(New ISetup())
    End Sub

    ''' <summary>
    ''' Displays the Hardware ID
    ''' </summary>
    Public Shared Sub ShowHardwareID()
        ISetupBase.ShowHardwareID(New ISetup())
    End Sub

    ''' <summary>
    ''' Returns the Hardware ID
    ''' </summary>
    Public Shared Function GetHardwareID(Optional ByVal Processor As Boolean = False, Optional ByVal OperatingSystem As Boolean = True, Optional ByVal Memory As Boolean = False, Optional ByVal NICAddress As Boolean = True, Optional ByVal DiskDrive As Boolean = True, Optional ByVal InstallDate As Boolean = False) As String
        ' By default the ID uses the operating system, NIC address and disk drive, and leaves
        ' out processor, memory and install date. Changing a default changes the ID every
        ' caller gets when it passes no arguments.
        Return ISetupBase.GetHardwareID(New ISetup(), Processor, OperatingSystem, Memory, NICAddress, DiskDrive, InstallDate)
    End Function

    ''' <summary>
    ''' Displays the Data Asset Engine About Window.
    ''' </summary>
    Public Shared Sub ShowAbout()
        ISetupBase.ShowAbout(New ISetup())
    End Sub

    ''' <summary>
    ''' Returns the Application Count for the Data Asset Engine.
    ''' </summary>
    Public Shared Function GetAppCount() As Integer
        Return ISetupBase.GetAppCount(New ISetup())
    End Function

    ''' <summary>
    ''' True if the Application Instance already exists; 
    ''' False otherwise.
    ''' </summary>
    Public Shared Function HasAppInstance() As Boolean
        Return ISetupBase.HasAppInstance(New ISetup())
    End Function

#End Region

#Region " UIHelpOptions "

    ''' <summary>
    ''' The User Interface Help Options.
    ''' </summary>
    Public Enum UIHelpOptions
        ''' <summary>
        ''' User Interface Help is Disabled.
        ''' </summary>
        Disabled = 0
        ''' <summary>
        ''' User Interface Help is Enabled.
        ''' </summary>
        ''' <remarks></remarks>
        Enabled = 1
    End Enum

#End Region

End Class
