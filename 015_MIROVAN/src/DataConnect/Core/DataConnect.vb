' Defines a serializable data connection whose connection string can be kept encrypted, plus
' helpers that list OLE DB providers, ODBC drivers and ODBC data sources and open an ODBC driver's
' connect dialog. DataConnectionBase keeps one stored string, which ConnectionString reads and
' writes through encryption when EncryptConnectionString is set. DataConnectionString exposes that
' stored text raw for XML. DataSourceTypesList is the property-grid converter for DataSourceType
' and takes its choices from shared arrays that LoadList must fill first.
' DataConnectStringHelper's lookups each return a new DataTable, sorted by a key, with their own
' column names.
Imports System.ComponentModel
Imports System.ComponentModel.Design
Imports System.Xml.Serialization
Imports System.Runtime.InteropServices
Imports System.Text

Imports System.Data.Odbc
Imports System.Data.OleDb


Namespace DataConnect.Core
#Region " Data Connect "

#Region " Classes "

	''' <summary>
	''' The XML root element is named DataConnection; all connection data other than Name lives in
	''' DataConnectionBase.
	''' </summary>
	<Serializable()>
	<XmlRoot("DataConnection")>
	<XmlType(TypeName:="DataConnection")>
	Public Class DataConnection : Inherits DataConnectionBase

#Region " Constructors "

		Public Sub New()
			MyBase.New()
		End Sub

#End Region

#Region " Properties "

		''' <summary>
		''' Shown in the property grid under the Data Connection category; it is the only member
		''' this derived class adds.
		''' </summary>
		<DisplayName("Name")>
		<Description("Gets or sets the Connection Name associated with the Data Connection.")>
		<Category("Data Connection")>
		Public Overridable Property Name As String

#End Region

	End Class

	''' <summary>
	''' Each setter stores its value and then raises OnPropertyChanged with that property's own
	''' name, so listeners always see the new value.
	''' </summary>
	<Serializable()>
	<XmlType(TypeName:="DataConnectionBase")>
	<XmlRoot("DataConnectionBase")>
	Public Class DataConnectionBase : Inherits Global.MIROVAN.UtilityLibrary.EngineClassBase

#Region " Variables "

		Private _DataSourceType As DataSourceTypes
		''' <summary>
		''' Single backing store for both ConnectionString and DataConnectionString; holds the
		''' output of RijndaelSimple.Encrypt while EncryptConnectionString is True and plain text
		''' otherwise.
		''' </summary>
		Private _ConnectionString As String
		Private _DataConnectionString As String
		Private _EncryptConnectionString As Boolean

#End Region

#Region " Constructors "

		Public Sub New()
			MyBase.New()
		End Sub

#End Region

#Region " Properties "

		''' <summary>
		''' The TypeConverter limits the grid's drop-down to the types LoadList placed in
		''' DataSourceTypesList, and RefreshProperties.All makes the grid re-read every property
		''' after a change.
		''' </summary>
		<DisplayName("Data Source Type")>
		<Category("Data Connection")>
		<DefaultValue(GetType(DataSourceTypes), "Microsoft SQL Server")>
		<RefreshProperties(RefreshProperties.All)>
		<Description("Gets or sets the Data Source Type associated with the Data Connection.")>
		<TypeConverter(GetType(DataSourceTypesList))>
		Public Overridable Property DataSourceType As DataSourceTypes
			Get
				Return Me._DataSourceType
			End Get
			Set(value As DataSourceTypes)
				Me._DataSourceType = value
				Me.OnPropertyChanged("DataSourceType")
			End Set
		End Property

		<Description("Gets or sets the Connection String for the Data Connection.")>
		<DisplayName("Connection String")>
		<Category("Data Connection")>
		<RefreshProperties(RefreshProperties.All)>
		<XmlIgnore()>
		<Editor(GetType(Global.MIROVAN.UtilityLibrary.MultiLineTextEditor), GetType(Drawing.Design.UITypeEditor))>
		Public Overridable Property ConnectionString As String
			Get
				' When EncryptConnectionString is True, _ConnectionString holds the encrypted
				' text, so every read decrypts it again. Changing the flag encrypts or decrypts
				' the stored text to match.
				If (Me.EncryptConnectionString = True) Then
					Return Me.GetDecrypted()
				Else
					Return Me._ConnectionString
				End If
			End Get
			Set(value As String)
				' The raw value is stored first and then encrypted in place, so ToEncrypted works
				' on the new text rather than the old.
				Me._ConnectionString = value
				If (Me.EncryptConnectionString = True) Then
					Me.ToEncrypted()
				End If
				Me.OnPropertyChanged("ConnectionString")
			End Set
		End Property

		<Description("Gets or sets the option to Encrypt the Connection String for Security.")>
		<DisplayName("Encrypt Connection String")>
		<Category("Data Connection")>
		<RefreshProperties(RefreshProperties.All)>
		Public Overridable Property EncryptConnectionString As Boolean
			Get
				Return Me._EncryptConnectionString
			End Get
			Set(value As Boolean)
				' Conversion runs only when the flag really changes and text is stored; e.g. with
				' "Server=a" stored, setting True replaces it with its encrypted form, and setting
				' False again writes the decrypted text back. Empty or Nothing text is left alone,
				' so setting the flag before any text arrives converts nothing.
				If (value <> Me._EncryptConnectionString) AndAlso Not String.IsNullOrEmpty(Me._ConnectionString) Then
					If (value = True) Then Me.ToEncrypted() Else Me._ConnectionString = Me.GetDecrypted()
				End If
				' The flag changes only after the stored text already matches the new setting, so
				' the ConnectionString getter never decrypts plain text or returns encrypted text.
				Me._EncryptConnectionString = value
				Me.OnPropertyChanged("EncryptConnectionString")
			End Set
		End Property

		''' <summary>
		''' XML carries the stored text as is under the element ConnectionString, so an encrypted
		''' connection is written encrypted, and reading it back assigns the text without encrypting
		''' it again, unlike the ConnectionString setter.
		''' </summary>
		<XmlElement("ConnectionString")>
		<Browsable(False)>
		Public Property DataConnectionString As String
			Get
				Return Me._ConnectionString
			End Get
			Set(value As String)
				Me._ConnectionString = value
				Me.OnPropertyChanged("DataConnectionString")
			End Set
		End Property

#End Region

#Region " Methods "

		''' <summary>
		''' Connections are equal when their names match, whatever their connection string or type;
		''' concatenating vbNullString turns Nothing into "", so a Nothing name equals an empty one.
		''' </summary>
		Public Overrides Function Equals(obj As Object) As Boolean

			Dim other As DataConnectionBase = TryCast(obj, DataConnectionBase)

			Return other IsNot Nothing AndAlso (Me.Name & vbNullString) = (other.Name & vbNullString)

		End Function

		''' <summary>
		''' Hashes the same Nothing-to-empty name that Equals compares, so equal connections hash
		''' alike in dictionaries and sets.
		''' </summary>
		Public Overrides Function GetHashCode() As Integer

			Return (Me.Name & vbNullString).GetHashCode()

		End Function

		''' <summary>
		''' Returns the decrypted form of the stored text using this object's EncryptionCode,
		''' leaving the stored field unchanged.
		''' </summary>
		Private Function GetDecrypted() As String

			Return RijndaelSimple.Decrypt(Me._ConnectionString, Me.EncryptionCode)

		End Function

		''' <summary>
		''' Overwrites the stored text with its encrypted form; running it twice would encrypt
		''' already encrypted text, so callers run it only when the flag is or becomes True.
		''' </summary>
		Private Sub ToEncrypted()

			Me._ConnectionString = RijndaelSimple.Encrypt(Me._ConnectionString, Me.EncryptionCode)

		End Sub

#End Region

	End Class

#End Region

	Public Class DataConnectStringHelper

#Region " Methods "

		''' <summary>
		''' Lists OLE DB providers whose name contains "SQLNCLI" (case-sensitive), sorted by
		''' description; enumerator columns 0, 1 and 2 are the source name, parse name and
		''' description. Any exception, including a second provider with the same description
		''' reaching SortedList.Add, ends the work and returns the rows added so far, possibly none.
		''' </summary>
		Public Shared Function GetOleDbProviders() As System.Data.DataTable

			Dim dt As DataTable = Nothing

			Try

				Dim row As DataRow

				dt = New DataTable()
				dt.Columns.Add("SOURCES_NAME", GetType(String))
				dt.Columns.Add("SOURCES_PARSENAME", GetType(String))
				dt.Columns.Add("SOURCES_DESCRIPTION", GetType(String))

				Dim SourcesRowset As System.Data.DataTable = New OleDbEnumerator().GetElements()
				Dim OLEDBSourcesList As SortedList(Of String, DataRow) = New SortedList(Of String, DataRow)

				For Each record As DataRow In SourcesRowset.Rows

					If record(0).ToString().Contains("SQLNCLI") Then
						OLEDBSourcesList.Add(record(2).ToString(), record)
					End If

				Next

				For Each record As DataRow In OLEDBSourcesList.Values

					row = dt.NewRow()
					row("SOURCES_NAME") = record(0).ToString()
					row("SOURCES_PARSENAME") = record(1).ToString()
					row("SOURCES_DESCRIPTION") = record(2).ToString()
					dt.Rows.Add(row)

				Next

			Catch ex As Exception
			End Try

			Return dt

		End Function

		''' <summary>
		''' Iterating an IDictionary yields boxed DictionaryEntry values; DirectCast unboxes one and
		''' throws InvalidCastException for anything else, which GetODBCDrivers catches.
		''' </summary>
		Private Shared Function ConvertToDictionaryEntry(ByVal args As System.Object) As System.Collections.DictionaryEntry

			Return DirectCast(args, System.Collections.DictionaryEntry)

		End Function

		''' <summary>
		''' Lists ODBC drivers sorted by name, ignoring case, with the driver's value in both the
		''' parse-name and description columns. Returns Nothing if enumeration fails, because the
		''' table is created only after both loops finish.
		''' </summary>
		Public Shared Function GetODBCDrivers() As System.Data.DataTable

			Dim drivers As SortedDictionary(Of String, String) = New SortedDictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
			Dim dt As DataTable = Nothing

			Try

				Dim row As DataRow
				Dim ODBC_SourcesList As System.Collections.IDictionary = OdbcEnumerator.GetDictionaryEnumerator()
				Dim enumList As System.Collections.Generic.List(Of System.Collections.DictionaryEntry) = New System.Collections.Generic.List(Of DictionaryEntry)

				' Obtain the list of ODBC Connectors
				For Each obj As System.Object In ODBC_SourcesList

					enumList.Add(DataConnectStringHelper.ConvertToDictionaryEntry(obj))

				Next

				' Sort the enumeration names into a case-insensitive Dictionary
				For Each entry As System.Collections.DictionaryEntry In enumList

					' Indexer assignment instead of Add: names differing only in case, e.g. "SQL
					' Server" and "sql server", collapse to one entry holding the last value seen.
					drivers(CStr(entry.Key)) = Convert.ToString(entry.Value)

				Next

				dt = New DataTable()
				dt.Columns.Add("DRIVERS_NAME", GetType(String))
				dt.Columns.Add("DRIVERS_PARSENAME", GetType(String))
				dt.Columns.Add("DRIVERS_DESCRIPTION", GetType(String))

				For Each record As String In drivers.Keys

					row = dt.NewRow()
					row("DRIVERS_NAME") = record
					row("DRIVERS_PARSENAME") = drivers.Item(record)
					row("DRIVERS_DESCRIPTION") = drivers.Item(record)
					dt.Rows.Add(row)

				Next

			Catch ex As Exception
			End Try

			Return dt

		End Function

		''' <summary>
		''' Lists data sources from OdbcEnumerator, skipping rows whose third column is exactly
		''' "Oracle_64bit" or "Oracle_32bit", sorted by the first column. The enumerator call is
		''' outside the Try, so its exceptions reach the caller; later failures, such as a duplicate
		''' name in SortedList.Add, return the rows added so far.
		''' </summary>
		Public Shared Function GetODBCDataSources() As System.Data.DataTable

			Dim DSNRowset As System.Data.DataTable = OdbcEnumerator.GetEnumerator(ODBC_Objects.SQL_FETCH_FIRST_SYSTEM)
			Dim dt As DataTable = Nothing

			Try

				Dim row As DataRow

				dt = New DataTable()
				dt.Columns.Add("DSN_NAME", GetType(String))
				dt.Columns.Add("DSN_SERVER", GetType(String))
				dt.Columns.Add("DSN_DESCRIPTION", GetType(String))
				dt.Columns.Add("DSN_TYPE", GetType(String))

				Dim DSNList As SortedList(Of String, DataRow) = New SortedList(Of String, DataRow)

				For Each record As DataRow In DSNRowset.Rows

					If Not (record(2).ToString() = "Oracle_64bit") And Not (record(2).ToString() = "Oracle_32bit") Then
						DSNList.Add(record(0).ToString(), record)
					End If

				Next

				For Each record As KeyValuePair(Of String, DataRow) In DSNList

					Dim dr As DataRow = record.Value
					Dim strName As String = record.Key

					row = dt.NewRow()
					row("DSN_NAME") = strName
					' DSN_DESCRIPTION repeats the SERVER value; if the rowset lacks a SERVER or
					' DRIVER column, the first row throws and an empty table is returned.
					row("DSN_SERVER") = dr("SERVER").ToString()
					row("DSN_DESCRIPTION") = dr("SERVER").ToString()
					row("DSN_TYPE") = dr("DRIVER").ToString()
					dt.Rows.Add(row)

				Next

			Catch ex As Exception
			End Try

			Return dt

		End Function

		''' <summary>
		''' Opens the driver's connect dialog for the named DSN, owned by windowHandle, and returns
		''' the completed connection string the driver reports.
		''' </summary>
		Public Shared Function EditODBCConnection(ByVal dsnName As String, ByVal windowHandle As IntPtr) As String

			Return DataConnectStringHelper.OdbcNativeMethods.DriverConnect(dsnName, windowHandle)

		End Function

		''' <summary>
		''' The declarations below call odbc32.dll directly, passing strings as ANSI, and each
		''' returns the 16-bit ODBC result code; DriverConnect disconnects through the IntPtr form,
		''' SQLDisconnectHandle.
		''' </summary>
		Private Class OdbcNativeMethods

#Region " API Code "

			' P/Invokes

			<DllImport("odbc32.dll", EntryPoint:="SQLDriverConnect", CharSet:=CharSet.Ansi)>
			Public Shared Function SQLDriverConnect(p0 As IntPtr, p1 As IntPtr, p2 As String, p3 As Short, p4 As System.Text.StringBuilder, p5 As Short, ByRef p6 As Short, p7 As UShort) As Short
			End Function

			<DllImport("odbc32.dll", EntryPoint:="SQLError", CharSet:=CharSet.Ansi)>
			Private Shared Function SQLError(p0 As IntPtr, p1 As IntPtr, p2 As IntPtr, p3 As System.Text.StringBuilder, ByRef p4 As Int32, p5 As System.Text.StringBuilder, p6 As Short, ByRef p7 As Short) As Short
			End Function

			<DllImport("odbc32.dll", EntryPoint:="SQLAllocConnect")>
			Private Shared Function SQLAllocConnect(p0 As IntPtr, ByRef p1 As IntPtr) As Short
			End Function

			<DllImport("odbc32.dll", EntryPoint:="SQLAllocEnv")>
			Private Shared Function SQLAllocEnv(ByRef p0 As IntPtr) As Short
			End Function

			<DllImport("odbc32.dll", EntryPoint:="SQLFreeConnect", CharSet:=CharSet.Ansi)>
			Private Shared Function SQLFreeConnect(p0 As IntPtr) As Short
			End Function

			<DllImport("odbc32.dll", EntryPoint:="SQLDisconnect", ExactSpelling:=True, SetLastError:=True, CharSet:=CharSet.Ansi)>
			Public Shared Function SQLDisconnect(p0 As Int32) As Short
			End Function

			<DllImport("odbc32.dll", EntryPoint:="SQLFreeEnv", ExactSpelling:=True, SetLastError:=True, CharSet:=CharSet.Ansi)>
			Public Shared Function SQLFreeEnv(p0 As IntPtr) As Short
			End Function

			<DllImport("odbc32.dll", EntryPoint:="SQLDisconnect", ExactSpelling:=True, SetLastError:=True)>
			Private Shared Function SQLDisconnectHandle(p0 As IntPtr) As Short
			End Function

#End Region

			''' <summary>
			''' Allocates an environment and then a connection, calls SQLDriverConnect, then
			''' releases them in reverse order (disconnect, free connection, free environment) as
			''' ODBC requires. The driver writes the full connection string into a 1024-character
			''' buffer; if it writes nothing, as when the connection fails or the dialog is
			''' cancelled, the result is an empty string.
			''' </summary>
			Public Shared Function DriverConnect(ByVal dsnName As Object, ByVal windowHandle As IntPtr) As String

				Dim BUFFERSIZE As Short = 1024
				Dim CONNECT As Short = 2 ' SQL_DRIVER_PROMPT
				Dim lResult As Short = ODBC_Objects.SQL_ERROR

				' CStr turns a Nothing dsnName into "", giving just "DSN=".
				Dim strBuilder As StringBuilder = New StringBuilder("DSN=" & CStr(dsnName))
				Dim outPtr As StringBuilder = New StringBuilder(BUFFERSIZE)
				Dim [out] As Short = 0

				Dim env As IntPtr = IntPtr.Zero
				Dim hdbc As IntPtr = IntPtr.Zero

				' ------------------------------------------------------------------------
				' Make Connection
				' ------------------------------------------------------------------------
				' allocate Environment handle
				OdbcNativeMethods.SQLAllocEnv(env)

				' allocate Connection handle
				OdbcNativeMethods.SQLAllocConnect(env, hdbc)

				' Connect
				lResult = OdbcNativeMethods.SQLDriverConnect(hdbc, windowHandle, strBuilder.ToString(), -3S, outPtr, BUFFERSIZE, [out], CONNECT) ' -3 = SQL_NTS
				' ------------------------------------------------------------------------

				' ------------------------------------------------------------------------
				' Close Connection
				' ------------------------------------------------------------------------
				' close the connection to the database system
				OdbcNativeMethods.SQLDisconnectHandle(hdbc)

				' close the connection handle
				OdbcNativeMethods.SQLFreeConnect(hdbc)

				' close the environment handle
				OdbcNativeMethods.SQLFreeEnv(env)
				' ------------------------------------------------------------------------

				Return outPtr.ToString

			End Function

		End Class

#End Region

	End Class

	''' <summary>
	''' Its list comes from _Values, which is Nothing until LoadList runs, so LoadList must be
	''' called before the grid or ConvertFrom uses this converter.
	''' </summary>
	Public Class DataSourceTypesList : Inherits StringConverter

		Private Shared _Values() As DataSourceTypes

#Region " Properties "

		<XmlIgnore()>
		Public Shared ReadOnly Property Values() As DataSourceTypes()
			Get

				Return DataSourceTypesList._Values

			End Get
		End Property

		''' <summary>
		''' LoadList fills this with its own array, separate from _Values, so changing one leaves
		''' the other as is.
		''' </summary>
		Public Shared AllowedProviders() As DataSourceTypes

#End Region

#Region " TypeConverter "

#Region " Methods "

		Public Overrides Function GetStandardValues(context As System.ComponentModel.ITypeDescriptorContext) As System.ComponentModel.TypeConverter.StandardValuesCollection
			Return New StandardValuesCollection(DataSourceTypesList._Values)

		End Function

		Public Overrides Function GetStandardValuesSupported(context As System.ComponentModel.ITypeDescriptorContext) As Boolean
			' true means show a combobox
			Return True

		End Function

		Public Overrides Function GetStandardValuesExclusive(context As System.ComponentModel.ITypeDescriptorContext) As Boolean
			' true will limit to list. false will show the list, but allow free-form entry
			Return True

		End Function

		''' <summary>
		''' Lets callers check whether LoadList has run before relying on the converter.
		''' </summary>
		Public Shared Function HasValues() As Boolean

			Return (DataSourceTypesList._Values IsNot Nothing AndAlso DataSourceTypesList._Values.Count > 0)

		End Function

		''' <summary>
		''' Replaces both shared arrays with the same fixed list in the order shown; calling it
		''' again rebuilds them from scratch.
		''' </summary>
		Public Shared Sub LoadList()

			Dim rs = New List(Of DataSourceTypes) From {
				DataSourceTypes.Access_2007,
				DataSourceTypes.Access_OLEDB,
				DataSourceTypes.Adaptive_Server_Anywhere,
				DataSourceTypes.DB2_UDB,
				DataSourceTypes.dBase_ODBC,
				DataSourceTypes.Flat_File_Delimited,
				DataSourceTypes.Flat_File_Fixed,
				DataSourceTypes.Firebird,
				DataSourceTypes.Informix,
				DataSourceTypes.Ingres_OLEDB,
				DataSourceTypes.MySQL,
				DataSourceTypes.Microsoft_SQL_Server,
				DataSourceTypes.Microsoft_SQL_Server_Compact_4_0,
				DataSourceTypes.Oracle_OLEDB_12,
				DataSourceTypes.Oracle_ODBC,
				DataSourceTypes.PostgreSQL_Unicode,
				DataSourceTypes.SQLite
			}

			DataSourceTypesList.AllowedProviders = rs.ToArray()
			DataSourceTypesList._Values = rs.ToArray()

		End Sub

		Public Overrides Function CanConvertFrom(context As System.ComponentModel.ITypeDescriptorContext, sourceType As System.Type) As Boolean

			If sourceType Is GetType(String) Then
				Return True
			End If

			Return MyBase.CanConvertFrom(context, sourceType)

		End Function

		Public Overrides Function CanConvertTo(context As System.ComponentModel.ITypeDescriptorContext, sourceType As System.Type) As Boolean

			If sourceType Is GetType(String) Then
				Return True
			End If

			Return MyBase.CanConvertTo(context, sourceType)

		End Function

		''' <summary>
		''' Parses an enum member name, e.g. "MySQL" to DataSourceTypes.MySQL, and returns it only
		''' if it is in the loaded list. Enum.Parse is case-sensitive and throws for an unknown
		''' name; a known type missing from the list falls through to StringConverter, which hands
		''' the string back.
		''' </summary>
		Public Overrides Function ConvertFrom(context As System.ComponentModel.ITypeDescriptorContext, culture As System.Globalization.CultureInfo, value As Object) As Object

			If TypeOf value Is String Then

				If (DataSourceTypesList._Values.Contains(CType([Enum].Parse(GetType(DataSourceTypes), CStr(value)), DataSourceTypes))) Then

					Return CType([Enum].Parse(GetType(DataSourceTypes), CStr(value)), DataSourceTypes)

				End If

			End If

			Return MyBase.ConvertFrom(context, culture, value)

		End Function

		''' <summary>
		''' Convert.ToString gives the enum member name, e.g. Microsoft_SQL_Server, which
		''' ConvertFrom parses back, so values round-trip through the grid.
		''' </summary>
		Public Overrides Function ConvertTo(context As System.ComponentModel.ITypeDescriptorContext, culture As System.Globalization.CultureInfo, value As Object, destType As System.Type) As Object

			If (destType Is GetType(System.String)) Then
				Return Convert.ToString(value)
			End If

			Return MyBase.ConvertTo(context, culture, value, destType)

		End Function

#End Region

#End Region

	End Class

#End Region

End Namespace
