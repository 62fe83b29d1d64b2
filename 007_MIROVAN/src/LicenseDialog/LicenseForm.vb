' Shows an about-and-licence dialog: product details read from the running assembly's attributes,
' the current licence, and a button that launches the system information tool. On load,
' UpdateProductInfo fills the text boxes and caption, then RefreshLicenseList asks
' TryGetLicenseInfo for the licence and fills the list view with either three detail rows or one
' "No licence found" row. ShowSystemInfo finds the tool's path in HKEY_LOCAL_MACHINE, trying the
' tool's own key before the shared tools location. Both licence buttons open the request dialog
' modally, and only cmdLicense refreshes the list after it closes.
Namespace LicenseDialog
Partial Friend Class LicenseForm

#Region " Declare Win32 constants for the registry lookup of System Info"

  ' Registry access rights.
  Private Const READ_CONTROL As Integer = &H20000
  ''' <summary>
  ''' Each right is a single bit, so rights combine with Or.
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

  ''' <summary>
  ''' Closing the form ends the dialog.
  ''' </summary>
  Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
    Me.Close()
  End Sub

  Private Sub cmdSysInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSysInfo.Click
    ShowSystemInfo()
  End Sub

  ''' <summary>
  ''' Both steps run on every load, so the form shows the product and licence as they stand when it
  ''' opens.
  ''' </summary>
  Private Sub Form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    UpdateProductInfo()
    RefreshLicenseList()
  End Sub

  Public Sub UpdateProductInfo()
    ' The running program's assembly describes the product.
    Dim program As Reflection.Assembly = If(Reflection.Assembly.GetEntryAssembly(), Reflection.Assembly.GetExecutingAssembly())
    ' GetCustomAttribute returns Nothing when the assembly lacks the attribute, which is why each
    ' result is null-checked below.
    Dim title = CType(Attribute.GetCustomAttribute(program, GetType(Reflection.AssemblyTitleAttribute)), Reflection.AssemblyTitleAttribute)
    Dim copyright = CType(Attribute.GetCustomAttribute(program, GetType(Reflection.AssemblyCopyrightAttribute)), Reflection.AssemblyCopyrightAttribute)
    Dim description = CType(Attribute.GetCustomAttribute(program, GetType(Reflection.AssemblyDescriptionAttribute)), Reflection.AssemblyDescriptionAttribute)
    lblProduct.Text = program.GetName().Name
    ' A missing or empty title falls back to the assembly's simple name, so a title of "" shows
    ' the same text as lblProduct.
    txtTitle.Text = If(title Is Nothing OrElse title.Title = "", program.GetName().Name, title.Title)
    txtVersion.Text = program.GetName().Version.ToString()
    txtCopyright.Text = If(copyright Is Nothing, "", copyright.Copyright)
    txtDescription.Text = If(description Is Nothing, "", description.Description)
    txtAssembly.Text = program.FullName
    ' The caption follows the displayed title, so it also reflects the name fallback.
    Me.Text = "About " & txtTitle.Text
  End Sub

  ''' <summary>
  ''' Clicking the label re-reads the licence without reopening the form.
  ''' </summary>
  Private Sub lblLicenseInfo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblLicenseInfo.Click
    RefreshLicenseList()
  End Sub

  Public Sub SetLicenseDetails(Optional lpszClassName As String = "", Optional lpWindowName As String = "", Optional hwndParent As String = "", Optional hwndChildAfter As String = "")
  End Sub

#Region " License functionality"

  Public Sub RefreshLicenseList()
    Dim productId As Integer
    Dim productName As String = "", licenseType As String = "", activated As String = ""
    ' Clearing first keeps repeated refreshes from piling up rows.
    lsvLicense.Items.Clear()
    ' On success the product ID and licence type appear both in the text boxes and as list rows.
    If TryGetLicenseInfo(productId, productName, licenseType, activated) Then
      txtProductID.Text = productId.ToString()
      txtLicenseType.Text = licenseType
      lsvLicense.Items.Add("Product").SubItems.Add(productName)
      lsvLicense.Items.Add("Licence Type").SubItems.Add(licenseType)
      lsvLicense.Items.Add("Activated").SubItems.Add(activated)
    Else
      ' Resetting the text boxes keeps an earlier licence's details from lingering after it is
      ' gone.
      txtProductID.Text = ""
      txtLicenseType.Text = "Not licensed"
      lsvLicense.Items.Add("Licence").SubItems.Add("No licence found")
    End If
  End Sub

  Public Sub ShowSystemInfo()
    ' The system information tool's path, from its own key or from the shared tools location.
    Dim path As String = Nothing
    ' OpenSubKey returns Nothing for a missing key, and GetValue returns Nothing for a missing
    ' value, so path stays Nothing in either case.
    Using key As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(REGKEY_SYSINFO)
      If key IsNot Nothing Then path = CStr(key.GetValue(REGVAL_SYSINFO))
    End Using
    ' The shared tools location is tried only when the tool's own key gave no usable path.
    If String.IsNullOrEmpty(path) Then
      Using key As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(REGKEY_SYSINFO_LOCATION)
        ' This value names a folder, so the executable name is appended, for example "C:\Tools"
        ' becomes "C:\Tools\MSINFO32.EXE".
        If key IsNot Nothing AndAlso key.GetValue(REGVAL_SYSINFO_LOCATION) IsNot Nothing Then path = IO.Path.Combine(CStr(key.GetValue(REGVAL_SYSINFO_LOCATION)), "MSINFO32.EXE")
      End Using
    End If
    ' Checking the file first means a registry entry pointing at a missing file produces the
    ' message instead of an exception from Process.Start.
    If String.IsNullOrEmpty(path) OrElse Not IO.File.Exists(path) Then
      MessageBox.Show(Me, "System Information Is Unavailable At This Time", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
    Else
      Process.Start(path)
    End If
  End Sub

  ''' <summary>
  ''' The ByRef outputs are assigned only when the result is True; on False the caller's variables
  ''' keep their earlier values.
  ''' </summary>
  Public Function TryGetLicenseInfo(ByRef productId As Integer, ByRef productName As String, ByRef licenseType As String, ByRef activated As String) As Boolean

    ' The licensing system holds the current licence; without one there is nothing to show.
    If Licensing.LicenseInfo.CurrentLicense Is Nothing Then Return False
    ' CInt rounds a fractional value and throws OverflowException if the revision is outside the
    ' Integer range.
    productId = CInt(Licensing.LicenseInfo.Revision)
    productName = Licensing.LicenseInfo.ProductName
    licenseType = CStr(Licensing.LicenseInfo.LicenseTypeCache)
    activated = CStr(Licensing.LicenseInfo.LicenseDateCache)
    Return True

  End Function

#End Region

  Private Sub OK_Button_Click(ByVal sender As Object, ByVal e As System.EventArgs)
  End Sub

  Private Sub GenerateLicenseKey_Click(ByVal sender As Object, ByVal e As System.EventArgs)
  End Sub

  Private Sub cmdLicense_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdLicense.Click
    ' Without a licence the way to one is the licence request; the list then shows the licence
    ' as it stands.
    Using request As New MIROVAN.UtilityLibrary.frmLicenseRequest()
      request.ShowDialog(Me)
    End Using
    RefreshLicenseList()
  End Sub

  Private Sub cmdSendLicense_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSendLicense.Click
    ' Unlike cmdLicense, this opens the request dialog without refreshing afterwards, so the list
    ' keeps the licence it showed before.
    Using request As New MIROVAN.UtilityLibrary.frmLicenseRequest()
      request.ShowDialog(Me)
    End Using
  End Sub

End Class

End Namespace
