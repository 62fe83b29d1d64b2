Imports System.Net.NetworkInformation
Imports System.Reflection
Imports System.Security.Cryptography
Imports System.Text

''' <summary>
''' Base of each component's ISetup class: the application's name and version, the hardware ID
''' shown to the user for a licence request, the licence information text, the About box and the
''' count of running instances. The overloads that take an ISetup report on the assembly that holds
''' that ISetup; the others report on the running program.
''' </summary>
Public Class ISetupBase

#Region " Application "

    ''' <summary>
    ''' The program that runs, or the calling assembly when no program assembly is known.
    ''' </summary>
    Private Shared Function AppAssembly() As Assembly
        Dim entry As Assembly = Assembly.GetEntryAssembly()
        If entry Is Nothing Then entry = GetType(ISetupBase).Assembly
        Return entry
    End Function

    Private Shared Function ShortNameOf(ByVal asm As Assembly) As String
        Return asm.GetName().Name
    End Function

    Private Shared Function VersionOf(ByVal asm As Assembly) As String
        Return asm.GetName().Version.ToString()
    End Function

    Public Shared ReadOnly Property AppShortName() As String
        Get
            Return ShortNameOf(AppAssembly())
        End Get
    End Property

    Public Shared ReadOnly Property AppVersion() As String
        Get
            Return VersionOf(AppAssembly())
        End Get
    End Property

#End Region

#Region " Hardware ID "

    ''' <summary>
    ''' Hardware ID from the operating system, the network card and the system disk; with
    ''' includeApplicationInfo the application's name and version are part of it as well.
    ''' </summary>
    Public Shared Function GetHardwareID(Optional ByVal includeApplicationInfo As Boolean = False) As String
        Dim source As String = HardwareSource(False, True, False, True, True, False)
        If includeApplicationInfo Then source &= "|" & AppShortName & "|" & AppVersion
        Return FormatID(source)
    End Function

    ''' <summary>
    ''' Hardware ID from the chosen hardware values, for the component that holds setup.
    ''' </summary>
    Public Shared Function GetHardwareID(ByVal setup As ISetupBase, ByVal Processor As Boolean, ByVal OperatingSystem As Boolean, ByVal Memory As Boolean, ByVal NICAddress As Boolean, ByVal DiskDrive As Boolean, ByVal InstallDate As Boolean) As String
        Return FormatID(HardwareSource(Processor, OperatingSystem, Memory, NICAddress, DiskDrive, InstallDate))
    End Function

    Private Shared Function HardwareSource(ByVal Processor As Boolean, ByVal OperatingSystem As Boolean, ByVal Memory As Boolean, ByVal NICAddress As Boolean, ByVal DiskDrive As Boolean, ByVal InstallDate As Boolean) As String
        Dim s As New StringBuilder
        If Processor Then s.Append(Environment.ProcessorCount).Append("|").Append(Environment.GetEnvironmentVariable("PROCESSOR_IDENTIFIER")).Append("|")
        If OperatingSystem Then s.Append(Environment.OSVersion.VersionString).Append("|")
        If Memory Then s.Append(New Microsoft.VisualBasic.Devices.ComputerInfo().TotalPhysicalMemory).Append("|")
        If NICAddress Then s.Append(MACAddress()).Append("|")
        If DiskDrive Then s.Append(SystemDrive()).Append("|")
        If InstallDate Then s.Append(IO.Directory.GetCreationTimeUtc(SystemDirectory()).ToString("s")).Append("|")
        Return s.ToString()
    End Function

    Private Shared Function MACAddress() As String
        For Each nic As NetworkInterface In NetworkInterface.GetAllNetworkInterfaces()
            If nic.NetworkInterfaceType <> NetworkInterfaceType.Loopback Then
                Dim mac As String = nic.GetPhysicalAddress().ToString()
                If mac.Length > 0 Then Return mac
            End If
        Next
        Return ""
    End Function

    ''' <summary>
    ''' The system directory, or the current directory where the platform names none.
    ''' </summary>
    Private Shared Function SystemDirectory() As String
        Dim directory As String = Environment.SystemDirectory
        If String.IsNullOrEmpty(directory) Then directory = Environment.CurrentDirectory
        Return directory
    End Function

    Private Shared Function SystemDrive() As String
        Dim drive As New IO.DriveInfo(IO.Path.GetPathRoot(SystemDirectory()))
        Return drive.Name & ":" & drive.TotalSize
    End Function

    ''' <summary>
    ''' The ID is the first 16 bytes of the SHA-1 of the source, as four groups of eight hex digits.
    ''' </summary>
    Private Shared Function FormatID(ByVal source As String) As String
        Dim hash As Byte()
        Using sha As SHA1 = SHA1.Create()
            hash = sha.ComputeHash(Encoding.UTF8.GetBytes(source))
        End Using
        Dim s As New StringBuilder
        For i As Integer = 0 To 15
            If i > 0 AndAlso i Mod 4 = 0 Then s.Append("-")
            s.Append(hash(i).ToString("X2"))
        Next
        Return s.ToString()
    End Function

#End Region

#Region " Licence information "

    ''' <summary>
    ''' Application, version and hardware ID, as a licence request needs them.
    ''' </summary>
    Public Shared ReadOnly Property LicenseInfo() As String
        Get
            Return InfoText(AppShortName, AppVersion, GetHardwareID())
        End Get
    End Property

    Private Shared Function InfoText(ByVal name As String, ByVal version As String, ByVal hardwareID As String) As String
        Dim s As New StringBuilder
        s.AppendLine("Application: " & name)
        s.AppendLine("Version: " & version)
        s.Append("HardwareID: " & hardwareID)
        Return s.ToString()
    End Function

    Public Shared Sub ShowLicenseInfo(ByVal setup As ISetupBase)
        Dim asm As Assembly = setup.GetType().Assembly
        MessageBox.Show(InfoText(ShortNameOf(asm), VersionOf(asm), GetHardwareID(setup, False, True, False, True, True, False)), "License Info", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    Public Shared Sub ShowHardwareID(ByVal setup As ISetupBase)
        Dim id As String = GetHardwareID(setup, False, True, False, True, True, False)
        MessageBox.Show("HardwareID = " & id, ShortNameOf(setup.GetType().Assembly), MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

#End Region

#Region " About "

    Public Shared Sub ShowAbout()
        ShowAboutOf(AppAssembly())
    End Sub

    Public Shared Sub ShowAbout(ByVal setup As ISetupBase)
        ShowAboutOf(setup.GetType().Assembly)
    End Sub

    Private Shared Sub ShowAboutOf(ByVal asm As Assembly)
        Dim s As New StringBuilder
        Dim title As AssemblyTitleAttribute = CType(Attribute.GetCustomAttribute(asm, GetType(AssemblyTitleAttribute)), AssemblyTitleAttribute)
        Dim copyright As AssemblyCopyrightAttribute = CType(Attribute.GetCustomAttribute(asm, GetType(AssemblyCopyrightAttribute)), AssemblyCopyrightAttribute)
        s.AppendLine(If(title IsNot Nothing AndAlso title.Title.Length > 0, title.Title, ShortNameOf(asm)))
        s.AppendLine("Version " & VersionOf(asm))
        If copyright IsNot Nothing Then s.AppendLine(copyright.Copyright)
        MessageBox.Show(s.ToString(), "About " & ShortNameOf(asm), MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

#End Region

#Region " Instances "

    ''' <summary>
    ''' Number of running processes of this program, this one included.
    ''' </summary>
    Public Shared Function GetAppCount() As Integer
        Dim current As Process = Process.GetCurrentProcess()
        Return Process.GetProcessesByName(current.ProcessName).Length
    End Function

    Public Shared Function GetAppCount(ByVal setup As ISetupBase) As Integer
        Return GetAppCount()
    End Function

    ''' <summary>
    ''' True when another instance of this program is already running.
    ''' </summary>
    Public Shared Function HasAppInstance() As Boolean
        Return GetAppCount() > 1
    End Function

    Public Shared Function HasAppInstance(ByVal setup As ISetupBase) As Boolean
        Return HasAppInstance()
    End Function

#End Region

End Class
