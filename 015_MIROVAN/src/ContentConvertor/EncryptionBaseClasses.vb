Imports System.ComponentModel
Imports System.ComponentModel.Design
Imports System.Data.Common
Imports MIROVAN.DataURIHelper.DataURIEncryption
Imports MIROVAN.Common
Imports System.Drawing.Design
Imports System.Xml.Serialization

Namespace ContentConvertor
	''' <summary>
	''' A Type Converter is required to allow strict typing for the property object in the property grid.
	''' </summary>
	''' <remarks></remarks>
	<Serializable()>
	<TypeConverter(GetType(EncryptionBasePropertiesConverter))>
	<PasswordPropertyText(True)>
	Public Class EncryptionBase

		''' <summary>
		''' Gets or sets the encryption key.
		''' </summary>
		''' <value>The password.</value>
		<Description("The Encryption Password used for AES Key Generation.")>
		<XmlIgnore()>
		<DisplayName("Password")>
		<Category("Data Encryption")>
		<RefreshProperties(RefreshProperties.All)>
		<PasswordPropertyText(True)>
		Property Password As String
			Get
				Password = _Password
			End Get
			Set(value As String)
				' Every new password rebuilds the view object, because a ViewPasswordBase keeps
				' its own copy taken at construction and never follows later changes.
				_Password = value
				_ViewPassword = New ViewPasswordBase(value)
			End Set
		End Property
		''' <summary>
		''' Binary serialization skips this field, so after such a load ViewPassword stays Nothing
		''' until Password or EncryptedPassword is assigned.
		''' </summary>
		<NonSerialized>
		Private _ViewPassword As ViewPasswordBase


		''' <summary>
		''' Gets the view only password.
		''' Its used within the encryption properties to make it readonly
		''' </summary>
		''' <value>The view password.</value>
		<XmlIgnore()>
		<RefreshProperties(RefreshProperties.All)>
		<DisplayName("View Password")>
		<Category("Data Encryption")>
		<Description("View the Encryption Password used for AES Key Generation.")>
		ReadOnly Property ViewPassword As ViewPasswordBase
			Get
				ViewPassword = _ViewPassword
			End Get
		End Property

		Private _Password As String

		''' <summary>
		''' This is the only password member without XmlIgnore, so XML output carries the password
		''' only in encrypted form. Browsable(False) keeps it out of the grid.
		''' </summary>
		<Browsable(False)>
		Property EncryptedPassword As String
			Get
				EncryptedPassword = MIROVAN.DataURIHelper.DataURIEncryption.EncryptData(_Password, "")
			End Get
			Set(value As String)
				_Password = MIROVAN.DataURIHelper.DataURIEncryption.DecryptData(value, "")
				' Like the Password setter, this keeps the view object in step with the decrypted
				' value.
				_ViewPassword = New ViewPasswordBase(_Password)
			End Set
		End Property


		''' <summary>
		''' Gets the length of the Password.
		''' </summary>
		''' <value>The length.</value>
		<Category("Data Encryption")>
		<[ReadOnly](True)>
		<DisplayName("Length")>
		<Description("The Length of the Data Encryption Password.")>
		<XmlIgnore()>
		ReadOnly Property Length As Integer
			Get
				' Leading and trailing spaces are not counted, so "  ab " gives 2, while Quality
				' scores the untrimmed text. Reading this before any password is set gives 0.
				Length = If(_Password, "").Trim.Length
			End Get
		End Property

		''' <summary>
		''' Gets the quality of the key held.
		''' </summary>
		''' <value>The quality.</value>
		<XmlIgnore()>
		<DisplayName("Quality")>
		<[ReadOnly](True)>
		<Category("Data Encryption")>
		<Description("The Key Quality of the Data Encryption Password (0 to 100) rating.")>
		ReadOnly Property Quality As Integer
			Get
				Quality = GetPasswordQuality(Password)
			End Get
		End Property
		''' <summary>
		''' Copies the object.
		''' </summary>
		''' <returns>EncryptionBase.</returns>
		Function CopyObject() As EncryptionBase
			' This is a shallow copy, so the clone shares the same ViewPasswordBase. That object
			' cannot change after construction, and either setter replaces it, so copies stay
			' independent.
			CopyObject = DirectCast(Me.MemberwiseClone, EncryptionBase)
		End Function

		Public Shared Function GetPasswordQuality(ByVal Pass As String) As Integer

			Dim Score As Integer = 0
			' Length bands are checked in this order: 0-2 gives 10, 3-5 gives 20, 6-8 gives 30, 15
			' and over gives 50, and 9-14 falls to the last branch for 40. The lowest score is
			' therefore 10. A Nothing argument throws.
			Dim Size = Pass.Length

			Dim ContainsDigit = Pass.Any(Function(c) Char.IsDigit(c))
			Dim ContainsLetter = Pass.Any(Function(c) Char.IsLetter(c))

			Dim ContainsUpper = Pass.Any(Function(c) Char.IsUpper(c))
			Dim ContainsLower = Pass.Any(Function(c) Char.IsLower(c))

			Dim ContainsSymbol = Pass.Any(Function(c) Char.IsSymbol(c))
			Dim ContainsPunctuation = Pass.Any(Function(c) Char.IsPunctuation(c))

			'The bigger the better!
			If Size < 3 Then
				Score = 10
			ElseIf Size < 6 Then
				Score = 20
			ElseIf Size > 5 And Size < 9 Then
				Score = 30
			ElseIf Size > 14 Then
				Score = 50
			ElseIf Size < 15 Then
				Score = 40
			End If

			'A digit and a letter
			If ContainsDigit And ContainsLetter Then
				Score += 20
			End If
			'An uppercase and a lowercase
			If ContainsUpper And ContainsLower Then
				Score += 20
			End If
			'A Symbol and Punctuation
			If ContainsSymbol Or ContainsPunctuation Then
				' One symbol or one punctuation mark is enough for these 20 points.
				Score += 20
			End If

			'Prevent scores > 100
			If Score > 100 Then
				' The top band of 50 plus three bonuses of 20 reaches 110. For example, "password"
				' has 8 letters, all lower case, and scores 30.
				Score = 100
			End If


			GetPasswordQuality = Score

		End Function

		''' <summary>
		''' Encrypt a String given a specific encrypt Key.
		''' </summary>
		''' <param name="plainText"></param>
		''' <param name="Password"></param>
		''' <returns></returns>
		''' <remarks></remarks>
		Overloads Shared Function EncryptData(ByVal plainText As String, Optional ByVal Password As String = "") As String
			' These four overloads pass their arguments unchanged to the shared library, so text
			' and byte results depend on it alone.
			Return MIROVAN.DataURIHelper.DataURIEncryption.EncryptData(plainText, Password)
		End Function

		''' <summary>
		''' Decrypt a String given a specific password
		''' </summary>
		''' <param name="CipherText"></param>
		''' <param name="Password"></param>
		''' <returns></returns>
		Overloads Shared Function DecryptData(ByVal CipherText As String, Optional ByVal Password As String = "") As String
			Return MIROVAN.DataURIHelper.DataURIEncryption.DecryptData(CipherText, Password)
		End Function

		''' <summary>
		''' Encrypt a Byte() given a specific password
		''' </summary>
		''' <param name="clearData">The clear data.</param>
		''' <param name="Password">The password.</param>
		''' <returns>System.Byte[][].</returns>
		Overloads Shared Function EncryptData(ByVal clearData() As Byte, Optional ByVal Password As String = "") As Byte()
			Return MIROVAN.DataURIHelper.DataURIEncryption.EncryptData(clearData, Password)
		End Function

		''' <summary>
		''' Decrypt a Byte() given a specific password.
		''' </summary>
		''' <param name="cipherData">The cipher data.</param>
		''' <param name="Password">The password.</param>
		''' <returns>System.Byte[][].</returns>
		Overloads Shared Function DecryptData(ByVal cipherData() As Byte, Optional ByVal Password As String = "") As Byte()
			Return MIROVAN.DataURIHelper.DataURIEncryption.DecryptData(cipherData, Password)
		End Function


	End Class

	''' <summary>
	''' Represents a control of EncryptionBase Property.
	''' </summary>
	''' <remarks></remarks>
	Public Class EncryptionBasePropertiesConverter : Inherits ExpandableObjectConverter
		''' <summary>
		''' Determines whether this instance can convert from the specified context.
		''' </summary>
		''' <param name="context">The context.</param>
		''' <param name="sourceType">Type of the source.</param>
		''' <returns>System.Boolean.</returns>
		Overrides Function CanConvertFrom(ByVal context As ITypeDescriptorContext, ByVal sourceType As Type) As Boolean
			Return MyBase.CanConvertFrom(context, sourceType)
		End Function

		''' <summary>
		''' Determines whether this instance can convert to the specified context.
		''' </summary>
		''' <param name="context">The context.</param>
		''' <param name="destinationType">Type of the destination.</param>
		''' <returns>System.Boolean.</returns>
		Overrides Function CanConvertTo(ByVal context As ITypeDescriptorContext, ByVal destinationType As Type) As Boolean
			Return True
		End Function


		''' <summary>
		''' Converts to.
		''' </summary>
		''' <param name="context">The context.</param>
		''' <param name="culture">The culture.</param>
		''' <param name="value">The value.</param>
		''' <param name="destinationType">Type of the destination.</param>
		''' <returns>System.Object.</returns>
		Overrides Function ConvertTo(ByVal context As ITypeDescriptorContext, ByVal culture As Globalization.CultureInfo,
							ByVal value As Object, ByVal destinationType As Type) As Object


			' A string destination gets the base text form; any other destination gets the object
			' itself. A value of any other type throws InvalidCastException.
			If destinationType Is GetType(String) Then Return MyBase.ConvertTo(context, culture, value, destinationType)
			Return DirectCast(value, EncryptionBase)


		End Function


	End Class
End Namespace
