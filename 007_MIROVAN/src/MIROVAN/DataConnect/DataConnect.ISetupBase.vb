' Shows support dialogs for licensing and builds a machine identifier, and passes other calls on
' to ISetupBase through shared wrappers. ShowLicenseInfo and ShowHardwareID follow the same steps.
' First they copy text to the clipboard, then a message box tells the user to paste it, and then a
' mailto URI opens so the paste lands in a new email. One StringBuilder is cleared and reused for
' each of the three texts.
Option Strict On
Imports System.Text
Imports System.IO
Imports System.Xml.Serialization
Imports System.ComponentModel
Imports System.Windows.Forms

Namespace MIROVAN.DataConnect
Public Class ISetup

Inherits ISetupBase


#Region " Enums "

    Public Enum UIHelpOptions As Integer
        Disabled = 0
        Enabled = 1
    End Enum

#End Region

#Region " Declarations "


    ''' <summary>
    ''' This is shared across the process. Until it is set, it holds Disabled, because Disabled is
    ''' the enum's zero value.
    ''' </summary>
    Private Shared m_UIHelpOption As UIHelpOptions

#End Region

#Region " Public Properties "

    Public Shared Property UIHelpOption() As UIHelpOptions
        Get
            Return m_UIHelpOption
        End Get

        Set(ByVal value As UIHelpOptions)
            m_UIHelpOption = value
        End Set
    End Property

#End Region

#Region " Public Methods "

    Public Shared Sub ShowLicenseInfo()
        Dim s As New StringBuilder
        Dim html As String = Nothing

        ' Setting Length to zero clears the builder for reuse, and the same reset comes before
        ' each new text so earlier content never carries into the message or the URI.
        s.Length = 0
        s.AppendLine("-----------------------------------")
        s.AppendLine(ISetupBase.LicenseInfo)
        s.AppendLine("-----------------------------------")
        s.AppendLine("(This information is also available from the Program File menu.)")

        'Copy to clipboard
        Clipboard.SetText(s.ToString)

        'Create message with link to Add Ons Page
        s.Length = 0
        s.AppendLine("License information copied to clipboard. Please paste into the message body when sending via email.")
        s.AppendLine("")
        s.AppendLine("(Return to application and select:  File | License Info)")
        ' The dialog is modal, so the mail window opens only after the user closes it, and by then
        ' the clipboard already holds the license text.
        MessageBox.Show(s.ToString, "LicenseInfo ... copied to clipboard", MessageBoxButtons.OK, MessageBoxIcon.Information)

        'Launch Mailto
        s.Length = 0
        s.AppendLine("mailto:support@datatools.example?subject=")
        s.AppendLine("LicenseInfo%20...%20copied to clipboard")
        ' EscapeUriString percent-encodes the line break that AppendLine adds after "subject=" and
        ' the remaining spaces, and Process.Start then hands the mailto URI to the default mail
        ' handler.
        html = System.Uri.EscapeUriString(s.ToString)
        System.Diagnostics.Process.Start(html)

    End Sub

    Public Shared Sub ShowHardwareID()

        Dim s As New StringBuilder
        ' Called without a qualifier, this resolves to ISetup's own GetHardwareID with its
        ' defaults, so the title and clipboard show the processor, disk serial and MAC-based ID.
        Dim e As String = GetHardwareID()
        Dim html As String = Nothing

        s.Length = 0
        s.AppendLine("-----------------------------------")
        s.AppendLine("HardwareID = " & e)
        s.AppendLine("-----------------------------------")
        s.AppendLine("(This information is also available from the Program | HElp | ISetup menu.)")

        'Copy to clipboard
        Clipboard.SetText(s.ToString)

        'Create itemized list
        s.Length = 0
        s.AppendLine("The hardware ID is used to generate an application license. For users whose operating systems do not allow use of Microsoft's signalr framework (such as XP users who do not have SP3 installed), an online request can not be made to obtain a license key. If you see this message before being able to run your application, it is because your system does not support the use of a 3-legged authentication server.")
        s.AppendLine("")
        s.AppendLine("That means that you will have to obtain a license key by sending an email containing your hardware id:")
        s.AppendLine("")
        ' This value comes from ISetupBase's GetHardwareID with True, not from the GetHardwareID
        ' declared in this class.
        s.AppendLine("         HardwareID:  " & ISetupBase.GetHardwareID(True))
        s.AppendLine("")
        s.AppendLine("         Application:  " & ISetupBase.AppShortName)
        s.AppendLine("         Version:  " & ISetupBase.AppVersion)
        s.AppendLine("")
        s.AppendLine("A reply will include a license key file that must be installed before your application will run. If you have already received a license key file, it must be installed before your application will run.")
        s.AppendLine("")
        s.AppendLine("The email is generated and a message box with installation instructions follows.")
        MessageBox.Show(s.ToString, "Copy HardwareID = [" & e & "] and paste in message body ...", MessageBoxButtons.OK, MessageBoxIcon.Information)

        'Launch Mailto
        s.Length = 0
        s.AppendLine("mailto:support@datatools.example?subject=")
        s.AppendLine("Copy%20HardwareID%20=%20&body=Paste%20here")
        html = System.Uri.EscapeUriString(s.ToString)
        System.Diagnostics.Process.Start(html)

    End Sub

    ''' <summary>
    ''' The defaults select the processor ID, disk serial and MAC address, and leave out the BIOS
    ''' serial and video controller unless the caller asks for them. The result is whatever
    ''' DeviceID.ToString returns for those choices.
    ''' </summary>
    Public Shared Function GetHardwareID(Optional ByVal includeApplicationInfo As Boolean = False, Optional ByVal includeProcessorID As Boolean = True, _
        Optional ByVal includeBIOSSerialNum As Boolean = False, Optional ByVal includeHDSerial As Boolean = True, Optional ByVal includeMACAddress As Boolean = True, Optional ByVal includeVideoControllerID As Boolean = False) As String


        Dim deviceId As New DeviceID(includeProcessorID, includeBIOSSerialNum, includeHDSerial, includeMACAddress, includeVideoControllerID)
        Return deviceId.ToString()
    End Function

    ''' <summary>
    ''' These wrappers pass calls on to ISetupBase, so callers can reach them through ISetup.
    ''' </summary>
    Public Shared Sub ShowAbout()
        ISetupBase.ShowAbout()
    End Sub

    Public Shared Function GetAppCount() As Integer
        Return ISetupBase.GetAppCount
    End Function

    Public Shared Function HasAppInstance() As Boolean
        Return ISetupBase.HasAppInstance
    End Function

#End Region

End Class
End Namespace
