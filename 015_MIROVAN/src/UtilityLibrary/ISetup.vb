' Shared helpers for setup, licensing and hardware identification; they keep no state, so callers
' always get fixed results: Nothing for the hardware ID, 0 for the app count and True for the
' instance check.
Imports System.Security.Cryptography
Imports System.Management
Imports [Assembly] = System.Reflection.Assembly
Imports Microsoft.Win32


Namespace UtilityLibrary
Public Class ISetup
   Inherits ISetupBase

   Private Shared m_UIHelpOption As UIHelpOptions

   ''' <summary>
   ''' The getter's Nothing becomes Disabled (0), and the setter discards its value, so reading
   ''' always gives Disabled.
   ''' </summary>
   Public Shared Property UIHelpOption As UIHelpOptions
      Get
         Return Nothing
      End Get
      Set(ByVal value As UIHelpOptions)

      End Set
   End Property

   Public Enum UIHelpOptions
      Disabled = 0
      Enabled = 1
   End Enum

   Public Shared Sub ShowLicenseInfo()

   End Sub

   Public Shared Sub ShowHardwareID()
   End Sub

   ''' <summary>
   ''' All six flags are ignored; every combination yields Nothing.
   ''' </summary>
   Public Shared Function GetHardwareID(Optional MotherBoardSerialNumber As Boolean = False, Optional BIOSSerialNumber As Boolean = True, Optional ProcessorID As Boolean = False, Optional harddriveID As Boolean = True, Optional MACAddress As Boolean = True, Optional machineName As Boolean = False) As String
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



End Class
End Namespace
