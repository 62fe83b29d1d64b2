Imports System.ComponentModel
Imports System.ComponentModel.Design
Imports System.Xml.Serialization
Namespace ContentConvertor
	''' <summary>
	''' Allow the user to edit the ViewPassword Property without showing a messagebox.
	''' </summary>
	''' <remarks></remarks>
	<TypeConverter(GetType(ExpandableObjectConverter))>
	Public Class ViewPasswordBase

		''' <summary>
		''' Initializes a new instance of the <see cref="ViewPasswordBase"/> class.
		''' </summary>
		Sub New()

		End Sub
		''' <summary>
		''' Initializes a new instance of the <see cref="ViewPasswordBase"/> class.
		''' </summary>
		''' <param name="Password">The password.</param>
		Sub New(ByVal Password As String)
			' The password is captured once here. The owning EncryptionBase builds a new instance
			' whenever its password changes.
			_Password = Password
		End Sub

		''' <summary>
		''' Gets or sets the view password.
		''' </summary>
		''' <value>The password.</value>
		<[ReadOnly](True)>
		<Description("View the Encryption Password used for AES Key Generation.")>
		<DisplayName("Password")>
		<Category("Data Encryption")>
		<RefreshProperties(RefreshProperties.All)>
		Property Password As String
			Get
				Password = _Password
			End Get
			Set(value As String)
			End Set
		End Property
		''' <summary>
		''' Only the constructors assign this, and the Password setter discards its value, so an
		''' instance never changes after construction. It stays Nothing when the parameterless
		''' constructor is used.
		''' </summary>
		Private _Password As String

		Public Overrides Function ToString() As String
			' The expandable converter shows this text on the collapsed grid row, so the row
			' displays the password itself.
			ToString = _Password
		End Function
	End Class

	''' <summary>
	''' Represents the Encryption Password.
	''' </summary>
	<TypeConverter(GetType(ExpandableObjectConverter))>
	Public Class ViewPassword : Inherits ViewPasswordBase

		''' <summary>
		''' Initializes a new instance of the <see cref="ViewPassword"/> class.
		''' </summary>
		Sub New()
			MyBase.New()
		End Sub
		''' <summary>
		''' Initializes a new instance of the <see cref="ViewPassword"/> class.
		''' </summary>
		Sub New(Password As String)
			MyBase.New(Password)
		End Sub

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
				' This scores the untrimmed password, while Length trims it. Both throw
				' NullReferenceException on an instance built without a password.
				Quality = EncryptionBase.GetPasswordQuality(MyBase.Password)
			End Get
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
				Length = MyBase.Password.Trim.Length
			End Get
		End Property


	End Class
	''' <summary>
	''' Represents a the Write able ViewPassword.
	''' </summary>
	<TypeConverter(GetType(ViewPasswordWritePropertiesConverter))>
	Public Class ViewPasswordWrite : Inherits ViewPassword
		''' <summary>
		''' Initializes a new instance of the <see cref="ViewPasswordWrite"/> class.
		''' </summary>
		Sub New()
			MyBase.New()

		End Sub


		''' <summary>
		''' Initializes a new instance of the <see cref="ViewPasswordWrite"/> class.
		''' </summary>
		''' <param name="Password">The password.</param>
		Sub New(ByVal Password As String)
			MyBase.New(Password)

		End Sub

		''' <summary>
		''' To String.
		''' </summary>
		''' <returns>System.String.</returns>
		Public Overrides Function ToString() As String
			ToString = MyBase.Password
		End Function

	End Class
	''' <summary>
	''' Represents a DataEncyrption property used to set the ViewPasswordWrite.
	''' </summary>
	Public Class ViewPasswordWritePropertiesConverter : Inherits ExpandableObjectConverter

		''' <summary>
		''' Determines whether this instance can convert from the specified context.
		''' </summary>
		''' <param name="context">The context.</param>
		''' <param name="sourceType">Type of the source.</param>
		''' <returns>System.Boolean.</returns>
		Overrides Function CanConvertFrom(ByVal context As ITypeDescriptorContext, ByVal sourceType As Type) As Boolean
			' Accepting every source type lets the grid take typed text, which ConvertFrom turns
			' into a new instance.
			Return True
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


		Overrides Function ConvertFrom(ByVal context As ITypeDescriptorContext, ByVal culture As Globalization.CultureInfo, ByVal value As Object) As Object
			' Any value becomes the password through its ToString. A Nothing value throws
			' NullReferenceException.
			Return New ViewPasswordWrite(value.ToString)

		End Function

		''' <summary>
		''' Converts to the specified value.
		''' </summary>
		''' <param name="context">The context.</param>
		''' <param name="culture">The culture.</param>
		''' <param name="value">The value.</param>
		''' <param name="destinationType">The destination type.</param>
		''' <returns>System.Object.</returns>
		Overrides Function ConvertTo(ByVal context As ITypeDescriptorContext, ByVal culture As Globalization.CultureInfo,
							ByVal value As Object, ByVal destinationType As Type) As Object

			' A string destination gets the display text from the base converter. Otherwise this
			' returns a fresh copy rather than the same object. A value of any other type throws InvalidCastException.
			If destinationType Is GetType(String) Then Return MyBase.ConvertTo(context, culture, value, destinationType)
			Return New ViewPasswordWrite(DirectCast(value, ViewPasswordWrite).Password)

		End Function


	End Class
End Namespace
