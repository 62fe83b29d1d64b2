Imports MIROVAN.DataConnect
Imports System
Imports System.Xml.Serialization

Namespace DataConnect
''' <summary> Adds setup functionality for MIROVAN Apps. </summary>
Partial Public Class ISetup
    Inherits ISetupBase


    ''' <summary> Shows the AppLicense Info dialog. </summary>
    ''' <remarks>Add To: LicenseMenu.Click</remarks>
    Public Shared Sub ShowLicenseInfo()

        Dim li As New LicenseInfo
        ' Modal; this blocks until the dialog is closed.
        li.ShowDialog()

    End Sub

    ''' <summary> Shows the Hardware ID for the machine on which the program is running on. </summary>
    ''' <remarks>Add To: hIDMenu.Click</remarks>
    Public Shared Sub ShowHardwareID()

        ' With the default flags, the ID is built from MAC, hard disk and motherboard only. IP,
        ' CPU and GUID are left out.
        Dim s As String = "Your Hardware ID is " & GetHardwareID()
        MessageBox.Show(s, PROGRAM_NAME & " " & "Hardware ID")

    End Sub

    ''' <summary> Gets the hardware ID. </summary>
    ''' <param name="includeIP"> Flag indicating whether or not to include the IP. </param>
    ''' <param name="includeMAC"> Flag indicating whether or not to include the MAC. </param>
    ''' <param name="includeCPU"> Flag indicating whether or not to include the CPU. </param>
    ''' <param name="includeHD"> Flag indicating whether or not to include the Harddisk. </param>
    ''' <param name="includeMB"> Flag indicating whether or not to include the Motherboard. </param>
    ''' <param name="includeGUID"> Flag indicating whether or not to include the program GUID. </param>
    ''' <returns> A string that represents the obtained Hardware ID. </returns>
    Public Shared Function GetHardwareID(Optional includeIP As Boolean = False, Optional includeMAC As Boolean = True, Optional includeCPU As Boolean = False, Optional includeHD As Boolean = True,
                                                Optional includeMB As Boolean = True, Optional includeGUID As Boolean = False) As String

        ' The flags are passed straight through in the same order, so reordering the parameters
        ' changes the ID.
        Return dc.app.InstanceID(includeIP, includeMAC, includeCPU, includeHD, includeMB, includeGUID)

    End Function

    ''' <summary> Shows the About dialog. </summary>
    ''' <remarks>Add To: HelpAboutMenu.Click</remarks>
    Public Shared Sub ShowAbout()
        Dim a As AboutBox = New AboutBox
        a.ShowDialog()

    End Sub

    ''' <summary> Gets the total amount of instances of the current application that are running. </summary>
    ''' <returns>Number of instances that exist for this process.</returns>
    ''' <remarks>Example: MessageBox.Show(GetAppCount().ToString()) </remarks>
    Public Shared Function GetAppCount() As Integer
        ' HasAppInstance treats a result above 1 as multiple instances.
        Return dc.app.CountProcess()
    End Function

    ''' <summary> Check if the given application has multiple instances running. </summary>
    ''' <returns> Returns True if multiple instances of the application is running. </returns>
    Public Shared Function HasAppInstance() As Boolean
        ' The comparison is strictly greater than 1, so a count of exactly 1 gives False.
        Return dc.App.CountProcess() > 1
    End Function


End Class
End Namespace
