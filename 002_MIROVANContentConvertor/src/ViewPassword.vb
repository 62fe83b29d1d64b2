Imports System.ComponentModel
Imports System.Xml.Serialization
Imports System.ComponentModel.Design.Serialization
Imports System.CodeDom
Imports System.ComponentModel.Design
Imports Licensing
Imports System.Linq.Expressions
Imports System.Reflection.BindingFlags

#Region "View Password Base"
<LicenseProviderAttribute(GetType(ComponentLicenseProvider))> <TypeConverter(GetType(ExpandableObjectConverter))> _
Public Class ViewPasswordBase
#Region "Internal Variables"
    Private _viewpassword As String
#End Region
#Region "Properties"
    ''' <summary>
    ''' View the Encryption Password used for AES Key Generation.
    ''' </summary>
    ''' <value>Encryption Password.</value>
    ''' <returns>String.</returns>
    ''' <remarks>Ensure a strong password is entered since its nearly impossible to decrypt.</remarks>
    <Category("Data Encryption")> <Description("View the Encryption Password used for AES Key Generation.")> <DisplayName("Password")> <RefreshProperties(RefreshProperties.All)> <[ReadOnly](True)> _
    Public Property Password() As String
        Get
            Return _viewpassword
        End Get
        Set(ByVal value As String)
            _viewpassword = value
        End Set
    End Property
#End Region
#Region "Constructor"
    ''' <summary>
    ''' Validates the license of this type.
    ''' </summary>
    Shared Sub New()
        LicenseManager.Validate(GetType(ViewPasswordBase))
    End Sub
    ''' <summary>
    ''' Creates a view of an empty password.
    ''' </summary>
    Public Sub New()
        Me.Password = String.Empty
    End Sub
    ''' <summary>
    ''' Creates a view of the provided password.
    ''' </summary>
    ''' <param name="password">The password to view.</param>
    Public Sub New(ByVal password As String)
        Me.Password = password
    End Sub
#End Region
#Region "Methods"
    ''' <summary>
    ''' Conversts the Object to a string.
    ''' </summary>
    ''' <returns></returns>
    Public Overrides Function ToString() As String
        Return String.Format("***", "")

    End Function
#End Region
End Class
#End Region
#Region "View Password"
<LicenseProviderAttribute(GetType(ComponentLicenseProvider))> <TypeConverter(GetType(ExpandableObjectConverter))> _
Public Class ViewPassword
    Inherits ViewPasswordBase
#Region "Properties"
    ''' <summary>
    ''' The Key Quality of the Data Encryption Password (0 to 100) rating.
    ''' </summary>
    ''' <value>Integer.</value>
    ''' <returns>Integer.</returns>
    ''' <remarks>The higher the integer value, the stronger the password.</remarks>
    <Category("Data Encryption")> <Description("The Key Quality of the Data Encryption Password (0 to 100) rating.")> <DisplayName("Quality")> _
    <[ReadOnly](True)> <XmlIgnore()> Public ReadOnly Property Quality() As Integer
        Get

        End Get
    End Property
    ''' <summary>
    ''' The Length of the Data Encryption Password.
    ''' </summary>
    ''' <value>Integer.</value>
    ''' <returns>Integer.</returns>
    ''' <remarks>The password should be at least 5 characters in length to make decryption near impossible</remarks>
    <Category("Data Encryption")> <Description("The Length of the Data Encryption Password.")> <DisplayName("Length")> _
    <XmlIgnore()> <[ReadOnly](True)> Public ReadOnly Property Length() As Integer
        Get

        End Get
    End Property
#End Region
#Region "Constructor"
    ''' <summary>
    ''' Validates the license of this type.
    ''' </summary>
    Shared Sub New()
        LicenseManager.Validate(GetType(ViewPassword))
    End Sub
    ''' <summary>
    ''' Creates a view of an empty password.
    ''' </summary>
    Public Sub New()
        MyBase.New()
    End Sub
    ''' <summary>
    ''' Creates a view of the provided password.
    ''' </summary>
    ''' <param name="password">The password to view.</param>
    Public Sub New(ByVal password As String)
        MyBase.New(password)
    End Sub
#End Region
End Class
#End Region
#Region "View Password Write"
<LicenseProviderAttribute(GetType(ComponentLicenseProvider))> <TypeConverter(GetType(ViewPasswordWritePropertiesConverter))> _
Public Class ViewPasswordWrite
    Inherits ViewPassword
#Region "Constructor"
    ''' <summary>
    ''' Validates the license of this type.
    ''' </summary>
    Shared Sub New()
        LicenseManager.Validate(GetType(ViewPasswordWrite))
    End Sub
    ''' <summary>
    ''' Creates an editable view of an empty password.
    ''' </summary>
    Public Sub New()
        MyBase.New()
    End Sub
    ''' <summary>
    ''' Creates an editable view of the provided password.
    ''' </summary>
    ''' <param name="password">The password to view.</param>
    Public Sub New(ByVal password As String)
        MyBase.New(password)
    End Sub
#End Region
#Region "Methods"
    ''' <summary>
    ''' Conversts the Object to a string.
    ''' </summary>
    ''' <returns></returns>
    Public Overrides Function ToString() As String
        Return Me.Password
    End Function
#End Region
End Class
#End Region

#Region "View Password Converter"
<LicenseProviderAttribute(GetType(ComponentLicenseProvider))> _
Public Class ViewPasswordWritePropertiesConverter
    Inherits ExpandableObjectConverter
#Region "Constructor"
    ''' <summary>
    ''' Validates the license of this type.
    ''' </summary>
    Shared Sub New()
        LicenseManager.Validate(GetType(ViewPasswordWritePropertiesConverter))
    End Sub
#End Region
#Region "Method Overrides"
    ''' <summary>
    ''' Indicates whether this converter can convert an object in the given source type to a String.      
    ''' </summary>
    ''' <param name="context">An ITypeDescriptorContext that provides a format context.</param>
    ''' <param name="sourceType">A Type that represents the type you want to convert from.</param>
    ''' <returns>Boolean.</returns>
    Public Overrides Function CanConvertFrom(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal sourceType As System.Type) As Boolean
        Return True
    End Function
    ''' <summary>
    ''' Indicates whether this converter can convert the specified destinationType to a string.
    ''' </summary>
    ''' <param name="context">An ITypeDescriptorContext that provides a format context.</param>
    ''' <param name="destinationType">A Type that represents the type you want to convert to.</param>
    ''' <returns>Boolean.</returns>
    Public Overrides Function CanConvertTo(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal destinationType As System.Type) As Boolean
        Return True
    End Function
    ''' <summary>
    ''' Returns the object which is represented by the string source.
    ''' </summary>
    ''' <param name="context">An ITypeDescriptorContext that provides a format context.</param>
    ''' <param name="culture">A CultureInfo object. If a null reference (Nothing in Visual Basic) is passed, the current culture is assumed.</param>
    ''' <param name="value">The value to convert.</param>
    ''' <returns>Object.</returns>
    Public Overrides Function ConvertFrom(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object) As Object
        Return Nothing

    End Function
    ''' <summary>
    ''' Returns the value converted to the destination type.
    ''' </summary>
    ''' <param name="context">An ITypeDescriptorContext that provides a format context.</param>
    ''' <param name="culture">A CultureInfo object. If a null reference (Nothing in Visual Basic) is passed, the current culture is assumed.</param>
    ''' <param name="value">The object to convert.</param>
    ''' <param name="destinationType">The Type to convert the object parameter to, which must be a Type.</param>
    ''' <returns>Object.</returns>
    Public Overrides Function ConvertTo(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object, ByVal destinationType As System.Type) As Object
        Return Nothing

    End Function
#End Region
End Class
#End Region
