' Provides shared setup members on a class derived from ISetupBase: a help-option setting, display
' routines, a hardware ID builder and app-instance queries. Every member answers with a fixed
' value, so callers get Disabled, Nothing, 0 or True whatever they pass or set. No call depends on
' another, so they can be made in any order.
Imports System.Runtime.InteropServices
Imports MIROVAN.DataEngine.Core

Namespace DataEngine.Core
Public Class ISetup
  Inherits ISetupBase

  ' Internal / Public Enumerated Types

#Region "Public Enumerated Types"

  Public Enum UIHelpOptions
    Disabled = 0
    Enabled = 1
  End Enum

#End Region

  ' Public Static Properties

#Region "Public Static Properties ..."

  Private Shared p_UIHelpOption As UIHelpOptions

  Public Shared Property UIHelpOption() As UIHelpOptions
    Get
      ' Return Nothing from an enum property yields its zero member, Disabled. The setter keeps
      ' nothing, so a read never reflects an earlier assignment.
      Return Nothing
    End Get
    Set(ByVal value As UIHelpOptions)
    End Set
  End Property

#End Region

  ' Public Shared Methods

#Region "Public Shared Methods ... "

  ''' <summary>
  ''' The Show routines return at once without displaying anything.
  ''' </summary>
  Public Shared Sub ShowLicenseInfo()

  End Sub

  Public Shared Sub ShowHardwareID()

  End Sub

  ''' <summary>
  ''' None of the six flags change the result; every combination, including QuickEncode, gives
  ''' Nothing.
  ''' </summary>
  Public Shared Function GetHardwareID(Optional ByVal QuickEncode As Boolean = False, Optional ByVal IncludeProcessorID As Boolean = True, Optional ByVal IncludeMACAddress As Boolean = False, Optional ByVal IncludeInstalledOS As Boolean = True, Optional ByVal IncludeHardDiskDriveID As Boolean = True, Optional ByVal IncludeNetworkAdapterID As Boolean = False) As String

    Return Nothing

  End Function


  Public Shared Sub ShowAbout()

  End Sub

  Public Shared Function GetAppCount() As Integer

    ' Reports 0 however many instances exist.
    Return 0

  End Function

  Public Shared Function HasAppInstance() As Boolean

    ' Reports True without checking for an instance.
    Return True

  End Function

#End Region

End Class
End Namespace
