Namespace LicenseDialog
Partial Friend Class LicenseForm

#Region " Declare Win32 constants for the registry lookup of System Info"

  ' Registry access rights.
  Private Const READ_CONTROL As Integer = &H20000
  ''' <summary>
  ''' Each right is a single bit, so rights combine with Or. For example, KEY_QUERY_VALUE Or
  ''' KEY_ENUMERATE_SUB_KEYS Or KEY_NOTIFY Or READ_CONTROL gives &amp;H20019, which is enough to
  ''' read the MSINFO values.
  ''' </summary>
  Private Const KEY_QUERY_VALUE As Integer = &H1
  Private Const KEY_SET_VALUE As Integer = &H2
  Private Const KEY_CREATE_SUB_KEY As Integer = &H4
  Private Const KEY_ENUMERATE_SUB_KEYS As Integer = &H8
  Private Const KEY_NOTIFY As Integer = &H10
  Private Const KEY_CREATE_LINK As Integer = &H20

  ' Sum of the access rights above.
  Private Const KEY_ALL_ACCESS As Double = &H2003F

  ' Root key HKEY_LOCAL_MACHINE.
  Private Const HKEY_LOCAL_MACHINE As Int32 = &H80000002

  ' Return code and registry value types.
  Private Const ERROR_SUCCESS As Short = 0
  ''' <summary>
  ''' RegQueryValueEx reports the stored type through lpType. Only a REG_SZ value holds text that
  ''' can be read from lpData, while REG_DWORD is a four-byte number.
  ''' </summary>
  Private Const REG_SZ As Short = 1
  Private Const REG_DWORD As Short = 4

  ' Registry key of the shared tools location.
  Private Const REGKEY_SYSINFO_LOCATION As String = "SOFTWARE\Microsoft\Shared Tools Location"
  ' Registry value name of the system information location.
  Private Const REGVAL_SYSINFO_LOCATION As String = "MSINFO"
  ' Registry key of the system information tool.
  Private Const REGKEY_SYSINFO As String = "SOFTWARE\Microsoft\Shared Tools\MSINFO"
  ' Registry value name (PATH).
  Private Const REGVAL_SYSINFO As String = "PATH"

  ' Gets a registry key handle.
  Private Declare Function RegOpenKeyEx Lib "advapi32" Alias "RegOpenKeyExA" (ByVal hKey As Integer, ByVal lpSubKey As String, ByVal ulOptions As Integer, ByVal samDesired As Integer, ByRef phkResult As Integer) As Integer
  ' Gets a registry value.
  Private Declare Function RegQueryValueEx Lib "advapi32" Alias "RegQueryValueExA" (ByVal hKey As Integer, ByVal lpValueName As String, ByVal lpReserved As Integer, ByRef lpType As Integer, ByVal lpData As String, ByRef lpcbData As Integer) As Integer
  ' Closes a registry key handle.
  Private Declare Function RegCloseKey Lib "advapi32" Alias "RegCloseKey" (ByVal hKey As Integer) As Integer

#End Region

  Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
  End Sub

  Private Sub cmdSysInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
  End Sub

  ''' <summary>
  ''' This is the only handler here with a Handles clause. The Click handlers below run only if they
  ''' are attached elsewhere with AddHandler.
  ''' </summary>
  Private Sub Form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
  End Sub

  Public Sub UpdateProductInfo()
  End Sub

  Private Sub lblLicenseInfo_Click(ByVal sender As Object, ByVal e As System.EventArgs)
  End Sub

  Public Sub SetLicenseDetails(Optional lpszClassName As String = "", Optional lpWindowName As String = "", Optional hwndParent As String = "", Optional hwndChildAfter As String = "")
  End Sub

#Region " License functionality"

  Public Sub RefreshLicenseList()
  End Sub

  Public Sub ShowSystemInfo()
  End Sub

  Public Function TryGetLicenseInfo(ByRef productId As Integer, ByRef productName As String, ByRef licenseType As String, ByRef activated As String) As Boolean

    Return True

  End Function

#End Region

  Private Sub OK_Button_Click(ByVal sender As Object, ByVal e As System.EventArgs)
  End Sub

  Private Sub GenerateLicenseKey_Click(ByVal sender As Object, ByVal e As System.EventArgs)
  End Sub

  Private Sub cmdLicense_Click(ByVal sender As Object, ByVal e As System.EventArgs)
  End Sub

  Private Sub cmdSendLicense_Click(ByVal sender As Object, ByVal e As System.EventArgs)
  End Sub

End Class

End Namespace
