Imports System
Imports System.ComponentModel
Imports System.Windows.Forms
Imports System.Runtime.InteropServices

Namespace RSSFeedEngine
''' <summary>
''' ISetup exposes only Shared members, so UIHelpOption is one process-wide setting that every
''' caller reads and writes in common.
''' </summary>
Public Class ISetup
  Inherits ISetupBase
  ''' <summary>
  ''' Disabled is declared first, so it has the underlying value 0 and is what an unassigned
  ''' UIHelpOptions field holds.
  ''' </summary>
  Public Enum UIHelpOptions
    Disabled
    Enabled
  End Enum

  ''' <summary>
  ''' Not initialised here, so UIHelpOption reads Disabled until something assigns it. Reads and
  ''' writes take no lock.
  ''' </summary>
  Private Shared mUIHelpOption As UIHelpOptions

  ''' <summary>
  ''' Gets or sets whether the UI help is enabled.
  ''' </summary>
  Public Shared Property UIHelpOption() As UIHelpOptions
    Get
      Return mUIHelpOption
    End Get
    Set(ByVal value As UIHelpOptions)
      ' VB does not range-check enum assignment, so any Integer converted to UIHelpOptions is
      ' stored as-is, not only Disabled or Enabled.
      mUIHelpOption = value
    End Set
  End Property

  ''' <summary>
  ''' Shows the license information dialog box.
  ''' </summary>
  ''' <remarks>The license information dialog box lists the license key and the package
  ''' the key links to.</remarks>
  Public Shared Sub ShowLicenseInfo()
   
  End Sub

  ''' <summary>
  ''' Shows the hardware ID as well as the machine name and operating system version.
  ''' You can modify the default information on the form this method displays.
  ''' </summary>
  ''' <remarks>The licensing server requires the hardware ID of the machine.
  ''' The hardware ID is unique to every machine
  ''' and is also used for other reasons such as to limit the number of computers that a 
  ''' license key can be used on.</remarks>
  Public Shared Sub ShowHardwareID()

  End Sub

  ''' <summary>
  ''' Gets the hardware ID as a string.
  ''' </summary>
  ''' <returns>String - The hardware ID.</returns>
  ''' <param name="WithHyphens">True includes the hyphens. False otherwise.</param>
  ''' <param name="WithSpaces">True includes the spaces. False otherwise.</param>
  ''' <param name="UseLowerCase">True returns the hardware ID in lowercase characters.</param>
  ''' <param name="IncludeHDSerialNumber">True to include the hard disk's serial number.
  ''' False to not include the hard disk's serial number in the composition of the 
  ''' hardware ID.</param>
  ''' <param name="IncludeBIOSSerialNumber">True to include the computer's BIOS serial 
  ''' number. Please note that some computers from major compute makers have the same
  ''' serial numbers embedded in their motherboards as their BIOS serial number.</param>
  ''' <param name="IncludeMACAddress">True to include the computer's MAC address.</param>
  ''' <remarks>This method call is identical to using the HardwareID property.</remarks>
  Public Shared Function GetHardwareID(Optional ByVal WithHyphens As Boolean = False, _
                                         Optional ByVal WithSpaces As Boolean = True, _
                                         Optional ByVal UseLowerCase As Boolean = False, _
                                         Optional ByVal IncludeHDSerialNumber As Boolean = True, _
                                         Optional ByVal IncludeBIOSSerialNumber As Boolean = True, _
                                         Optional ByVal IncludeMACAddress As Boolean = False) As String
    Return vbNullString
  End Function

  ''' <summary>
  ''' Shows the About dialog box.
  ''' </summary>
  ''' <remarks>You can customize text of the About dialog box.</remarks>
  Public Shared Sub ShowAbout()

  End Sub

  ''' <summary>
  ''' Gets the number of times this application has been launched.
  ''' </summary>
  ''' <remarks>The app count includes the number of times the application has been invoked
  ''' from Windows Shell, a batch file, a command prompt window, Visual
  ''' Basic's CreateProcess function, and a Visual Basic launcher.
  ''' </remarks>
  Public Shared Function GetAppCount() As Integer
    Return 0
  End Function

  ''' <summary>
  ''' Determines whether another instance of the same application exists.
  ''' </summary>
  ''' <remarks>This method returns True if at least one instance is open (that includes
  ''' more than 2 instances). This method does not run if instance detection is suspended.
  ''' </remarks>
  Public Shared Function HasAppInstance() As Boolean
    Return True
  End Function

End Class
End Namespace
