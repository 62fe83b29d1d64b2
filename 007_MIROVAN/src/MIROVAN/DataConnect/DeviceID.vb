Imports System.Management
Imports System.Net.NetworkInformation
Imports System.Security.Cryptography
Imports System.Text

Namespace MIROVAN.DataConnect

''' <summary>
''' The hardware ID shown for a licence request, built from the hardware values chosen: processor,
''' BIOS serial number, system disk serial number, network card address and video controller. A
''' value the machine does not report (no WMI, no network card) adds nothing.
''' </summary>
Public Class DeviceID

    ''' <summary>
    ''' Set once in the constructor and returned unchanged by ToString.
    ''' </summary>
    Private ReadOnly _Value As String

    Public Sub New(ByVal includeProcessorID As Boolean, ByVal includeBIOSSerialNum As Boolean, ByVal includeHDSerial As Boolean, _
                   ByVal includeMACAddress As Boolean, ByVal includeVideoControllerID As Boolean)
        ' Each chosen part is followed by "|" even when its value is empty, so the hash still
        ' depends on which options were chosen. For example, a BIOS value with no WMI adds only
        ' "|".
        Dim source As New StringBuilder
        ' The processor part comes from the logical processor count and an environment variable,
        ' not from WMI.
        If includeProcessorID Then source.Append(Environment.ProcessorCount).Append("|").Append(Environment.GetEnvironmentVariable("PROCESSOR_IDENTIFIER")).Append("|")
        If includeBIOSSerialNum Then source.Append(WmiValue("Win32_BIOS", "SerialNumber")).Append("|")
        If includeHDSerial Then source.Append(WmiValue("Win32_LogicalDisk", "VolumeSerialNumber")).Append("|")
        If includeMACAddress Then source.Append(MACAddress()).Append("|")
        If includeVideoControllerID Then source.Append(WmiValue("Win32_VideoController", "PNPDeviceID")).Append("|")

        Using sha As SHA1 = SHA1.Create()
            ' SHA-1 gives 20 bytes, but only the first 10 are used below.
            Dim hash As Byte() = sha.ComputeHash(Encoding.UTF8.GetBytes(source.ToString()))
            ' Ten bytes become twenty upper-case hex digits once the dashes are removed. That is
            ' exactly what the split needs, because its last group (i = 4) takes characters 16 to
            ' 19.
            Dim hex As String = BitConverter.ToString(hash, 0, 10).Replace("-", "")
            ' Five groups of four: XXXX-XXXX-XXXX-XXXX-XXXX.
            _Value = String.Join("-", Enumerable.Range(0, 5).Select(Function(i) hex.Substring(i * 4, 4)))
        End Using
    End Sub

    Public Overrides Function ToString() As String
        Return _Value
    End Function

    Private Shared Function WmiValue(ByVal wmiClass As String, ByVal wmiProperty As String) As String
        Try
            Using searcher As New ManagementObjectSearcher("SELECT " & wmiProperty & " FROM " & wmiClass)
                ' Only the first instance with a non-null value is used, and any later instances
                ' are ignored.
                For Each item As ManagementBaseObject In searcher.Get()
                    Dim value As Object = item(wmiProperty)
                    If value IsNot Nothing Then Return value.ToString().Trim()
                Next
            End Using
        Catch ex As Exception When TypeOf ex Is ManagementException OrElse TypeOf ex Is PlatformNotSupportedException _
                                   OrElse TypeOf ex Is NotImplementedException OrElse TypeOf ex Is TypeInitializationException
        End Try
        ' This is reached when no instance has a value or a filtered exception was caught.
        Return String.Empty
    End Function

    Private Shared Function MACAddress() As String
        For Each nic As NetworkInterface In NetworkInterface.GetAllNetworkInterfaces()
            ' Loopback is skipped, and the first other interface with an address wins, so the
            ' result depends on the order in which adapters are listed.
            If nic.NetworkInterfaceType <> NetworkInterfaceType.Loopback Then
                Dim address As String = nic.GetPhysicalAddress().ToString()
                If address <> String.Empty Then Return address
            End If
        Next
        Return String.Empty
    End Function

End Class

End Namespace
