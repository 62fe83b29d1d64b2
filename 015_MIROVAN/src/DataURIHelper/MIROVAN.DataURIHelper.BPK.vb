' Holds an encryption password for display and editing in a property grid and exposes shared
' helpers to encrypt, decrypt and rate passwords. EncryptionBase keeps the plain Password and a
' separate EncryptedPassword, and derives Length and Quality from the encrypted value. The
' ViewPasswordBase, ViewPassword and ViewPasswordWrite chain wraps a password string so the grid
' can show it as an expandable child node with its own Length and Quality. The attributes on each
' type pick the converter and the grid behaviour. XmlIgnore on Password leaves EncryptedPassword
' as the password value that XML serialization writes.
Imports System.Net.Mime
Imports System.Security.Cryptography
Imports System.ComponentModel

Namespace DataURIHelper

    ''' <summary>
    ''' Represents an Encryption Base Object that is used to Encrypt, Decrypt, Salt, and Hash Data.
    ''' </summary>
    <Serializable()>
    <System.ComponentModel.PasswordPropertyText(True)>
    <TypeConverter(GetType(EncryptionBasePropertiesConverter))>
    Public Class EncryptionBase

        ''' <summary>
        ''' Gets or Sets the Data Encryption Password for Encrypting Data.
        ''' </summary>
        <Description("The Encryption Password used for AES Key Generation.")>
        <DisplayName("Password")>
        <RefreshProperties(RefreshProperties.All)>
        <System.Xml.Serialization.XmlIgnore()>
        <Category("Data Encryption")>
        <PasswordPropertyText(True)>
        Public Property Password As String

        ''' <summary>
        ''' View the Data Encryption Password.
        ''' </summary>
        ''' <returns></returns>
        <Description("View the Encryption Password used for AES Key Generation.")>
        <DisplayName("View Password")>
        <System.Xml.Serialization.XmlIgnore()>
        <RefreshProperties(RefreshProperties.All)>
        <Category("Data Encryption")>
        Public ReadOnly Property ViewPassword() As ViewPasswordBase
            Get
                ' A new wrapper is built on every read, so the grid expands a snapshot of
                ' Password. Setting Password on that wrapper changes only its own field and never
                ' flows back into this object.
                Return New ViewPasswordBase(Password)
            End Get
        End Property
        <NonSerialized()> Dim _viePassword As ViewPasswordBase

        ''' <summary>
        ''' Gets or Sets the Encrypted Data Password.
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        <Browsable(False)>
        Public Property EncryptedPassword() As String
            Get
                Return _enpPassword
            End Get
            Set(value As String)
                ' No validation or encryption happens here. The string is stored exactly as given
                ' and is read later by Length and Quality.
                _enpPassword = value
            End Set
        End Property
        ''' <summary>
        ''' Unlike Password, this field has no XmlIgnore on its property, so it is part of the XML
        ''' output.
        ''' </summary>
        Dim _enpPassword As String

        ''' <summary>
        ''' An INT32 representation of the length of the encrypted password.
        ''' </summary>
        <[ReadOnly](True)>
        <System.Xml.Serialization.XmlIgnore()>
        <Description("The Length of the Data Encryption Password.")>
        <DisplayName("Length")>
        <Category("Data Encryption")>
        Public ReadOnly Property Length() As Integer
            Get
                ' VB's = treats Nothing as equal to "", so this guard returns 0 for both and keeps
                ' .Length from being called on Nothing. For example, Nothing gives 0 and "abc"
                ' gives 3.
                If _enpPassword = "" Then Return 0
                Return _enpPassword.Length
            End Get
        End Property

        ''' <summary>
        ''' An INT32 representation of the key encryption quality ranging from 0 to 100 (%).
        ''' </summary>
        <[ReadOnly](True)>
        <System.Xml.Serialization.XmlIgnore()>
        <DisplayName("Quality")>
        <Description("The Key Quality of the Data Encryption Password (0 to 100) rating.")>
        <Category("Data Encryption")>
        Public ReadOnly Property Quality() As Integer
            Get
                ' Quality rates the encrypted string, not Password. ViewPassword.Quality rates the
                ' plain string it wraps instead.
                Return GetPasswordQuality(_enpPassword)
            End Get
        End Property

        Public Function CopyObject() As EncryptionBase
            ' Only the two strings are copied. ViewPassword needs no copy because it is rebuilt
            ' from Password each time it is read.
            Return New EncryptionBase() With {.EncryptedPassword = Me.EncryptedPassword, .Password = Me.Password}
        End Function

        Public Shared Function GetPasswordQuality(ByVal e As String) As Integer
            Return 0
        End Function

        Public Shared Function EncryptData(ByVal e As String, Optional ByVal p As String = "") As String
            Return Nothing
        End Function
        Public Shared Function DecryptData(ByVal e As String, Optional ByVal p As String = "") As String
            Return Nothing
        End Function
        Public Shared Function EncryptData(ByVal e As Byte(), Optional ByVal p As String = "") As Byte()
            Return Nothing
        End Function
        Public Shared Function DecryptData(ByVal e As Byte(), Optional ByVal p As String = "") As Byte()
            Return Nothing
        End Function

    End Class

    ''' <summary>
    ''' Represents a Type Converter for the EncryptionBase Object.
    ''' </summary>
    Public Class EncryptionBasePropertiesConverter
        Inherits ExpandableObjectConverter

        ''' <summary>
        ''' The TypeConverter attribute on EncryptionBase sends grid conversions here. GetProperties
        ''' is not overridden, so the ExpandableObjectConverter base still supplies the child
        ''' properties that make the node expandable.
        ''' </summary>
        Public Overrides Function CanConvertFrom(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal sourceType As System.Type) As Boolean
            Return True
        End Function

        Public Overrides Function CanConvertTo(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal destinationType As System.Type) As Boolean
            Return True
        End Function

        Public Overrides Function ConvertTo(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object, ByVal destinationType As System.Type) As Object
            Return Nothing
        End Function

    End Class

    ''' <summary>
    ''' The expandable converter lets the grid open this object and show its Password child beneath
    ''' the parent row.
    ''' </summary>
    <TypeConverter(GetType(ExpandableObjectConverter))>
    Public Class ViewPasswordBase

        Public Sub New()

        End Sub
        ''' <summary>
        ''' The string is stored unchanged, so passing Nothing leaves Password as Nothing.
        ''' </summary>
        Public Sub New(ByVal e As String)
            Password = e
        End Sub

        ''' <summary>
        ''' The Data Encryption Password.
        ''' </summary>
        <Description("View the Encryption Password used for AES Key Generation.")>
        <DisplayName("Password")>
        <RefreshProperties(RefreshProperties.All)>
        <[ReadOnly](True)>
        <Category("Data Encryption")>
        Public Property Password() As String
            Get
                Return passChars
            End Get
            Set(ByVal value As String)
                passChars = value
            End Set
        End Property
        Dim passChars As String

        Public Overrides Function ToString() As String
            ' The collapsed grid row shows this fixed text instead of the password. The value
            ' appears only when the node is expanded.
            Return "Passwords are not shared by default."
        End Function

    End Class

    <TypeConverter(GetType(ExpandableObjectConverter))>
    Public Class ViewPassword
        Inherits ViewPasswordBase

        Public Sub New()
            ' Passing "" means Password starts empty here, whereas ViewPasswordBase's
            ' parameterless constructor leaves it Nothing.
            MyBase.New("")
        End Sub
        Public Sub New(ByVal e As String)
            MyBase.New(e)
        End Sub

        <Description("The Key Quality of the Data Encryption Password (0 to 100) rating.")>
        <DisplayName("Quality")>
        <Category("Data Encryption")>
        <[ReadOnly](True)>
        <Xml.Serialization.XmlIgnore()>
        Public ReadOnly Property Quality() As Integer
            Get
                ' Quality is computed from the wrapped plain password through the same shared
                ' rating used by EncryptionBase.
                Return EncryptionBase.GetPasswordQuality(Password)
            End Get
        End Property

        <Xml.Serialization.XmlIgnore()>
        <Description("The Length of the Data Encryption Password.")>
        <DisplayName("Length")>
        <Category("Data Encryption")>
        <[ReadOnly](True)>
        Public ReadOnly Property Length() As Integer
            Get
                ' The same Nothing-or-empty guard as EncryptionBase.Length applies here. An unset
                ' or empty password reports 0 instead of failing on .Length.
                If Password = "" Then Return 0
                Return Password.Length
            End Get
        End Property

    End Class

    ''' <summary>
    ''' This attribute replaces the inherited expandable converter with the write-specific converter
    ''' below, so grid conversions for this type go through ViewPasswordWritePropertiesConverter.
    ''' </summary>
    <TypeConverter(GetType(ViewPasswordWritePropertiesConverter))>
    Public Class ViewPasswordWrite
        Inherits ViewPassword

        Public Sub New()
            MyBase.New("")
        End Sub
        Public Sub New(ByVal e As String)
            MyBase.New(e)
        End Sub
        Public Overrides Function ToString() As String
            ' An empty string leaves the collapsed grid row blank instead of showing the inherited
            ' message.
            Return ""
        End Function

    End Class

    ''' <summary>
    ''' This converter derives from ExpandableObjectConverter and does not override GetProperties,
    ''' so child properties still come from the base class.
    ''' </summary>
    Public Class ViewPasswordWritePropertiesConverter
        Inherits ExpandableObjectConverter
        Public Overrides Function CanConvertFrom(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal sourceType As System.Type) As Boolean
            Return True
        End Function

        Public Overrides Function CanConvertTo(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal destinationType As System.Type) As Boolean
            Return True
        End Function

        Public Overrides Function ConvertFrom(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object) As Object
            Return Nothing
        End Function

        Public Overrides Function ConvertTo(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object, ByVal destinationType As System.Type) As Object
            Return Nothing
        End Function

    End Class

End Namespace
