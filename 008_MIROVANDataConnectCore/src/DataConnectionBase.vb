Imports System.ComponentModel
Imports System.Drawing.Design
Imports System.Xml.Serialization
Imports MIROVAN.UtilityLibrary
<Serializable(), XmlRoot("DataConnectionBase"), XmlTypeAttribute(TypeName:="DataConnectionBase"), LicenseProvider(GetType(AppLicenseProvider))> Public Class DataConnectionBase
	Inherits EngineClassBase

	Private _DataSourceType As DataSourceTypes
	Private _ConnectString As String
	Private _DataConnString As String
	Private _EncryptConnectString As Boolean = True

	Sub New()
	End Sub

	Sub New(ByVal dataSourceType As DataSourceTypes)
		_DataSourceType = dataSourceType
	End Sub

	Shared Sub New()
		LicenseManager.Validate(GetType(DataConnectionBase))
	End Sub

	<System.ComponentModel.TypeConverterAttribute(GetType(DataSourceTypesList)), _
	 DefaultValue(GetType(DataSourceTypes), "Microsoft SQL Server"), _
	 Category("Data Connection"), _
	 RefreshProperties(RefreshProperties.All), _
	 Description("Gets or sets the Data Source Type associated with the Data Connection."), _
	 DisplayName("Data Source Type")> _
	Public Overridable Property DataSourceType() As DataSourceTypes
		Get
			Return _DataSourceType
		End Get
		Set(ByVal Value As DataSourceTypes)
			_DataSourceType = Value
		End Set
	End Property

	<Xml.Serialization.XmlIgnore(), _
	 Editor(GetType(MultiLineTextEditor), GetType(UITypeEditor)), _
	 Category("Data Connection"), _
	 RefreshProperties(RefreshProperties.All), _
	 Description("Gets or sets the Connection String for the Data Connection."), _
	 DisplayName("Connection String")> _
	Public Overridable Property ConnectionString() As String
		Get
			Return _ConnectString
		End Get
		Set(ByVal Value As String)
			_ConnectString = Value
		End Set
	End Property

	<Category("Data Connection"), _
	 RefreshProperties(RefreshProperties.All), _
	 Description("Gets or sets the option to Encrypt the Connection String for Security."), _
	 DisplayName("Encrypt Connection String")> _
	Public Overridable Property EncryptConnectionString() As Boolean
		Get
			Return _EncryptConnectString
		End Get
		Set(ByVal Value As Boolean)
			_EncryptConnectString = Value
		End Set
	End Property

	<XmlElement("ConnectionString"), _
	 Browsable(False)> _
	Public Property DataConnectionString() As String
		Get
			Return EncryptDataConnString()
		End Get
		Set(ByVal Value As String)
			_DataConnString = Value
			DecryptDataConnString()
		End Set
	End Property

	Private Function EncryptDataConnString() As String

		Dim mCipher As Engineering.EasyEncryption.TripleDES
		Dim key As String

		If EncryptConnectionString = False Then
			'If the _DataConnString value is not set by the User
			'then it is read directly from connection string
			If _DataConnString Is Nothing Then
				Return ConnectionString
			Else
				Return _DataConnString
			End If
		ElseIf IsEncryptedString(_DataConnString) = False Then
			'A string set only through ConnectionString is the one to encrypt
			If _DataConnString Is Nothing Then _DataConnString = ConnectionString
			'If the value is an empty string then the
			'function return the same value 
			If VarType(_DataConnString) = vbString Then
				If _DataConnString = String.Empty Then
					Return _DataConnString
				End If
			End If

			'If the value is not encripted then encode it and save the
			' value in the variable _DataConnString as encripted string
			key = EngineClassBase.CopyRightHeader & " : " & Me.DataSourceType.ToString()
			mCipher = New Engineering.EasyEncryption.TripleDES(key)
			_DataConnString = mCipher.Encrypt(_DataConnString)

			'Return the encripted vale to the caller
			Return _DataConnString
		Else
			'Returns the value requested as string
			Return _DataConnString
		End If

	End Function

	Private Function IsEncryptedString(ByVal value As String) As Boolean
		'A value is taken as encrypted when it decrypts with this connection's key
		If String.IsNullOrEmpty(value) Then Return False
		Try
			Call New Engineering.EasyEncryption.TripleDES(EngineClassBase.CopyRightHeader & " : " & Me.DataSourceType.ToString()).Decrypt(value)
			Return True
		Catch ex As Exception
			Return False
		End Try
	End Function

	Private Sub DecryptDataConnString()
		Dim mCipher As Engineering.EasyEncryption.TripleDES
		Dim key As String
		'Decripted the value stored in the _DataConnString variable
		'and store it in the ConnectionString property
		If EncryptConnectionString = False Then
			ConnectionString = _DataConnString
		Else
			If _DataConnString Is Nothing Then Exit Sub
			key = EngineClassBase.CopyRightHeader & " : " & Me.DataSourceType.ToString()
			mCipher = New Engineering.EasyEncryption.TripleDES(key)
			ConnectionString = mCipher.Decrypt(_DataConnString)
		End If

	End Sub

	Public Overrides Function Equals(ByVal obj As Object) As Boolean

		If obj Is Nothing Then Return False
		If obj.GetType() IsNot Me.GetType() Then Return False

		Return _
		 DirectCast(obj, DataConnectionBase)._ConnectString = _ConnectString AndAlso _
		 DirectCast(obj, DataConnectionBase)._DataConnString = _DataConnString AndAlso _
		 DirectCast(obj, DataConnectionBase)._DataSourceType = _DataSourceType AndAlso _
		 DirectCast(obj, DataConnectionBase)._EncryptConnectString = _EncryptConnectString

	End Function

	Public Overrides Function GetHashCode() As Integer
		Return DirectCast(
		 (CInt((((CInt(If(_ConnectString, String.Empty).GetHashCode())) << 2) Mod 32) Xor (DirectCast(If(_DataConnString, String.Empty), String).GetHashCode()))) << 4, Integer)
	End Function

End Class
