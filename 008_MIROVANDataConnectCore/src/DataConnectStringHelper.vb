Imports System
Imports System.ComponentModel
Imports System.Data
Imports MySql.Data
Imports MySql.Data.MySqlClient
Imports System.Runtime.InteropServices
Imports System.Text

<LicenseProvider(GetType(AppLicenseProvider))> _
Public Class DataConnectStringHelper

	''' <summary>
	''' The shared constructor runs once, before any shared member of the class is used. A failed
	''' LicenseManager.Validate stops the class from initializing, so no helper below can run
	''' without a valid license.
	''' </summary>
	Shared Sub New()
		LicenseManager.Validate(GetType(DataConnectStringHelper))
	End Sub

	''' <summary>
	''' Builds a two-column table of the OLE DB providers and enumerators visible on this machine.
	''' Only the name and description are copied from each enumerator row, so the result has the
	''' same shape as the ODBC lists below.
	''' </summary>
	Public Shared Function GetOleDbProviders() As DataTable

		Dim shemas As DataTable
		Dim providerTable, one As DataRow

		' GetElements returns one row per OLE DB data source or enumerator, with more columns than
		' the two kept here.
		shemas = New System.Data.OleDb.OleDbEnumerator().GetElements()

		Dim providerTableJET As DataTable = CreateProvidersTable()

		For Each providerTable In shemas.Rows

			one = providerTableJET.NewRow()

			' assign each column
			one("SOURCES_NAME") = providerTable.Item("SOURCES_NAME")
			one("SOURCES_DESCRIPTION") = providerTable.Item("SOURCES_DESCRIPTION")

			providerTableJET.Rows.Add(one)

			' commit changes
			providerTableJET.AcceptChanges()

		Next providerTable

		Return providerTableJET

	End Function

	''' <summary>
	''' The OLE DB provider, ODBC driver and ODBC data source lists all share this table shape, so
	''' callers read SOURCES_NAME and SOURCES_DESCRIPTION whichever method filled it.
	''' </summary>
	Private Shared Function CreateProvidersTable() As DataTable
		Dim table As New DataTable("Providers")
		table.Columns.Add("SOURCES_NAME", GetType(String))
		table.Columns.Add("SOURCES_DESCRIPTION", GetType(String))
		Return table
	End Function

	Private Shared Function ToProviderEntry(ByVal provider) As DictionaryEntry

	End Function

	Public Shared Function GetODBCDrivers() As DataTable
		' The installed drivers, as the ODBC administrator registers them.
		Dim table As DataTable = CreateProvidersTable()
		' Each value name under this key is an installed driver's name, and its data goes into the
		' description column.
		ReadODBCList(Microsoft.Win32.Registry.LocalMachine, "SOFTWARE\ODBC\ODBCINST.INI\ODBC Drivers", table)
		Return table
	End Function

	Public Shared Function GetODBCDataSources() As DataTable
		' The user's and the machine's data source names with their drivers.
		Dim table As DataTable = CreateProvidersTable()
		' Current-user names are read before machine-wide ones. A name defined in both hives
		' appears twice, with the user's row first.
		ReadODBCList(Microsoft.Win32.Registry.CurrentUser, "SOFTWARE\ODBC\ODBC.INI\ODBC Data Sources", table)
		ReadODBCList(Microsoft.Win32.Registry.LocalMachine, "SOFTWARE\ODBC\ODBC.INI\ODBC Data Sources", table)
		Return table
	End Function

	''' <summary>
	''' Adds one row per value name of the key: the name goes in the first column and the value's
	''' data, converted to a string, goes in the second. A missing key adds nothing and returns
	''' before AcceptChanges is called.
	''' </summary>
	Private Shared Sub ReadODBCList(ByVal root As Microsoft.Win32.RegistryKey, ByVal keyPath As String, ByVal table As DataTable)
		Using key As Microsoft.Win32.RegistryKey = root.OpenSubKey(keyPath)
			If key Is Nothing Then Return
			For Each name As String In key.GetValueNames()
				table.Rows.Add(name, Convert.ToString(key.GetValue(name)))
			Next
		End Using
		table.AcceptChanges()
	End Sub

	''' <summary>
	''' Hands the input string to the ODBC driver manager with the CompleteRequired option, so a
	''' dialog owned by hWnd can ask only for missing required fields. It returns the completed
	''' connection string on success, or the input unchanged otherwise.
	''' </summary>
	Public Shared Function EditODBCConnection(ByVal szConnStringIn As String, ByVal hWnd As IntPtr) As String

		Dim ls_conn As String
		Dim ai_return As Short
		Dim cbConnStringOut As Short
		' The 1024-character capacity matches the maximum length passed to SQLDriverConnect. A
		' longer completed string is cut to fit.
		Dim szConnStringOut As New StringBuilder(1024)

		Dim henvPointer As IntPtr
		Dim hdbc As IntPtr

		ls_conn = szConnStringIn

		' Allocate an environment handler
		OdbcNativeMethods.SQLAllocEnv(henvPointer)

		' Allocate a connection handler
		OdbcNativeMethods.SQLAllocConnect(henvPointer, hdbc)

		ai_return = OdbcNativeMethods.SQLDriverConnect(hdbc, hWnd, ls_conn, CShort(Len(ls_conn)), szConnStringOut, 1024, cbConnStringOut, CUShort(OdbcNativeMethods.DriverHandle.CompleteRequired))

		' 0 and 1 are ODBC's SQL_SUCCESS and SQL_SUCCESS_WITH_INFO. Any other result, such as a
		' cancelled dialog, keeps the input string.
		If ai_return = 0 OrElse ai_return = 1 Then
			szConnStringIn = szConnStringOut.ToString()
		End If

		' Handles are released in reverse order of allocation: disconnect, then free the
		' connection, then free the environment. The return codes are overwritten and not
		' examined.
		ai_return = OdbcNativeMethods.SQLDisconnect(hdbc)

		ai_return = OdbcNativeMethods.SQLFreeConnect(hdbc)

		ai_return = OdbcNativeMethods.SQLFreeEnv(henvPointer)

		Return szConnStringIn

	End Function

	<LicenseProvider(GetType(AppLicenseProvider))> _
	Private Class OdbcNativeMethods

		<DllImport("odbc32.dll", EntryPoint:="SQLDriverConnect", CharSet:=CharSet.Ansi)> _
		Public Shared Function SQLDriverConnect(ByVal hdbc As IntPtr, ByVal hwndp As IntPtr, ByVal szCSin As String, ByVal cbCSin As Short, ByVal SzCSout As StringBuilder, ByVal cbCSoutMax As Short, ByRef pcbCSout As Short, ByVal flag As UInt16) As Short
		End Function

		<DllImport("odbc32.dll", EntryPoint:="SQLError", CharSet:=CharSet.Ansi)> _
		Private Shared Function SQLError(ByVal a1 As IntPtr, ByVal a2 As IntPtr, ByVal a3 As IntPtr, ByVal szSQLstate As StringBuilder, ByRef pfNativeError As Integer, ByVal szErrorMsg As StringBuilder, ByVal cbErrorMsgMax As Short, ByRef pcbErrorMsg As Short) As Short
		End Function

		<DllImport("odbc32.dll", EntryPoint:="SQLAllocConnect")> _
		Friend Shared Function SQLAllocConnect(ByVal henv As IntPtr, ByRef phdbc As IntPtr) As Short
		End Function

		<DllImport("odbc32.dll", EntryPoint:="SQLAllocEnv")> _
		Friend Shared Function SQLAllocEnv(ByRef phenv As IntPtr) As Short
		End Function

		<DllImport("odbc32.dll", EntryPoint:="SQLFreeConnect", CharSet:=CharSet.Ansi)> _
		Friend Shared Function SQLFreeConnect(ByVal hdbc As IntPtr) As Short
		End Function

		Declare Function SQLDisconnect Lib "odbc32.dll" (ByVal db As Integer) As Short

		<DllImport("odbc32.dll", EntryPoint:="SQLDisconnect")> _
		Friend Shared Function SQLDisconnect(ByVal hdbc As IntPtr) As Short
		End Function
		Declare Function SQLFreeEnv Lib "odbc32.dll" (ByVal henv As IntPtr) As Short

		''' <summary>
		''' These numbers are the ODBC driver-completion options passed as the last argument of
		''' SQLDriverConnect.
		''' </summary>
		Friend Enum DriverHandle
			NoPrompt = 0
			Complete = 1
			Prompt = 2
			CompleteRequired = 3
			PromptOnError = 4
			NoDialog = 5
		End Enum

		Shared Sub New()
			LicenseManager.Validate(GetType(OdbcNativeMethods))
		End Sub

		''' <summary>
		''' Builds a readable message from sMsg, the SQLSTATE, the native error code and the error
		''' text that ODBC reports for the connection handle.
		''' </summary>
		Public Shared Function ReadDriverString(ByVal sMsg As Object, _
		 ByVal hConnection As IntPtr) As String

			Dim nativeError As Integer
			Dim ai_return As Short
			Dim szSQLState As New StringBuilder(1028)
			Dim szErrMsg As New StringBuilder(1028)
			Dim szMutableMsg As String

			' The environment and statement handles are passed as zero, so SQLError reports only
			' errors recorded on the connection handle.
			ai_return = SQLError(IntPtr.Zero, hConnection, IntPtr.Zero, szSQLState, nativeError, szErrMsg, 1024, ai_return)

			szMutableMsg = sMsg & " SQL State: " & szSQLState.ToString & vbNewLine & "Code: " & CStr(nativeError) & vbNewLine & "Error: " & szErrMsg.ToString

			Return szMutableMsg

		End Function
	End Class
End Class
