' Supplies property-browser support for a password-bearing settings object. EncryptionBase keeps a
' masked Password beside a grid-hidden EncryptedPassword that XML serialization writes, plus
' read-only Length and Quality readouts and shared EncryptData/DecryptData helpers for strings and
' byte arrays. A chain of view classes lets the password appear as an expandable PropertyGrid
' node: ViewPasswordBase, then ViewPassword adding Quality and Length, then ViewPasswordWrite with
' its own converter. CollectionSorter(Of T) is a separate IComparer(Of T) configured by a property
' name and a direction.
Imports System.ComponentModel
Imports System.Drawing.Design
Imports System.Web.HttpUtility
Imports System.Xml.Serialization

Namespace ExprEvalEngine

    ''' <summary>
    ''' The class-level TypeConverter makes a PropertyGrid display and expand EncryptionBase through
    ''' EncryptionBasePropertiesConverter. PasswordPropertyText(True) asks the grid to mask the
    ''' object's text.
    ''' </summary>
    <System.Serializable(),
    System.ComponentModel.TypeConverterAttribute(GetType(EncryptionBasePropertiesConverter)),
    System.ComponentModel.PasswordPropertyText(True)>
    Public Class EncryptionBase

#Region "Properties"

        ''' <summary>
        ''' NonSerialized keeps this view object out of binary serialization, so after
        ''' deserialization the field is Nothing until assigned again.
        ''' </summary>
        <System.NonSerialized()>
        Private _dataFieldPassword As ViewPasswordBase
        ''' <summary>
        ''' Unlike the view field above, this one is part of the serialized form.
        ''' </summary>
        Private _encryptedPassword As String

        ''' <summary>
        ''' XmlIgnore keeps the plain password out of XmlSerializer output, and PasswordPropertyText
        ''' masks it in the grid. RefreshProperties.All makes the grid re-read every property after
        ''' an edit, so readouts such as Length and Quality are redrawn.
        ''' </summary>
        <DisplayName("Password"),
        Description("The Encryption Password used for AES Key Generation."),
        Category("Data Encryption"),
        PasswordPropertyText(True),
        RefreshProperties(RefreshProperties.All),
        XmlIgnore()>
        Public Property Password As String
            Get

            End Get
            Set(ByVal value As String)

            End Set
        End Property

        ''' <summary>
        ''' The property itself is get-only, yet the returned object's own members stay browsable
        ''' because ViewPasswordBase uses ExpandableObjectConverter.
        ''' </summary>
        <DisplayName("View Password"),
        Description("View the Encryption Password used for AES Key Generation."),
        Category("Data Encryption"),
        RefreshProperties(RefreshProperties.All),
        XmlIgnore()>
        Public ReadOnly Property ViewPassword As ViewPasswordBase
            Get
            End Get
        End Property

        ''' <summary>
        ''' Browsable(False) hides it from the grid. Being public, read-write and not XmlIgnore, it
        ''' is the one password member here that XmlSerializer writes.
        ''' </summary>
        <Browsable(False)>
        Public Property EncryptedPassword As String
            Get

            End Get
            Set(ByVal value As String)

            End Set
        End Property

        <DisplayName("Length"),
        Description("The Length of the Data Encryption Password."),
        Category("Data Encryption"),
        [ReadOnly](True),
        XmlIgnore()>
        Public ReadOnly Property Length As Integer
            Get
            End Get
        End Property

        <DisplayName("Quality"),
        Description("The Key Quality of the Data Encryption Password (0 to 100) rating."),
        Category("Data Encryption"),
        [ReadOnly](True),
        XmlIgnore()>
        Public ReadOnly Property Quality As Integer
            Get
            End Get
        End Property

#End Region

#Region "Methods"


        Public Function CopyObject() As EncryptionBase

        End Function

#End Region

#Region "Shared Methods"

        Public Shared Function GetPasswordQuality(ByVal password As String) As Integer

        End Function

        ''' <summary>
        ''' The String overloads return String and the Byte() overloads return Byte(), so the
        ''' argument's type picks the overload. On each, password is Optional and may be left out.
        ''' </summary>
        Public Shared Function EncryptData(ByVal data As String, Optional ByVal password As String = "") As String

        End Function

        Public Shared Function DecryptData(ByVal data As String, Optional ByVal password As String = "") As String

        End Function

        Public Shared Function EncryptData(ByVal data() As Byte, Optional ByVal password As String = "") As Byte()

        End Function

        Public Shared Function DecryptData(ByVal data() As Byte, Optional ByVal password As String = "") As Byte()

        End Function

#End Region

    End Class

    ''' <summary>
    ''' Attached to EncryptionBase, it inherits expansion into child properties from
    ''' ExpandableObjectConverter. It overrides CanConvertFrom, CanConvertTo and ConvertTo, leaving
    ''' ConvertFrom to the inherited implementation.
    ''' </summary>
    Public Class EncryptionBasePropertiesConverter
        Inherits ExpandableObjectConverter

#Region "Methods"

        Public Overrides Function CanConvertFrom(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal sourceType As System.Type) As Boolean

        End Function

        Public Overrides Function CanConvertTo(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal destinationType As System.Type) As Boolean

        End Function

        ''' <summary>
        ''' The grid calls this with destinationType String to get the text shown on the collapsed
        ''' EncryptionBase row.
        ''' </summary>
        Public Overrides Function ConvertTo(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object, ByVal destinationType As System.Type) As Object

        End Function

#End Region

    End Class

    ''' <summary>
    ''' ExpandableObjectConverter lets the grid show Password as a child row beneath this object.
    ''' </summary>
    <TypeConverter(GetType(ExpandableObjectConverter))>
    Public Class ViewPasswordBase

        Private _password As String

#Region "Constructors"


        Public Sub New()

        End Sub


        Public Sub New(ByVal password As String)

        End Sub

#End Region

#Region "Properties"

        ''' <summary>
        ''' [ReadOnly](True) only stops editing in the grid; the Set accessor stays callable from
        ''' code.
        ''' </summary>
        <DisplayName("Password"),
         Description("View the Encryption Password used for AES Key Generation."),
         Category("Data Encryption"),
         [ReadOnly](True),
         RefreshProperties(RefreshProperties.All)>
        Public Property Password As String
            Get
            End Get
            Set(value As String)

            End Set
        End Property

#End Region

#Region "Methods"

        ''' <summary>
        ''' TypeConverter.ConvertTo with a String destination falls back to ToString, so this is the
        ''' collapsed-row text for the view classes that keep ExpandableObjectConverter.
        ''' </summary>
        Public Overrides Function ToString() As String

        End Function

#End Region

    End Class

    ''' <summary>
    ''' This class inherits Password and ToString from ViewPasswordBase and adds Quality and Length
    ''' readouts, again as grid-read-only, XmlIgnore properties.
    ''' </summary>
    <TypeConverter(GetType(ExpandableObjectConverter))>
    Public Class ViewPassword
        Inherits ViewPasswordBase

#Region "Constructors"


        Public Sub New()

        End Sub


        Public Sub New(ByVal password As String)

        End Sub

#End Region


#Region "Properties"

        <DisplayName("Quality"),
         Description("The Key Quality of the Data Encryption Password (0 to 100) rating."),
         Category("Data Encryption"),
         [ReadOnly](True),
         XmlIgnore()>
        Public ReadOnly Property Quality As Integer
            Get
            End Get
        End Property

        <DisplayName("Length"),
         Description("The Length of the Data Encryption Password."),
         Category("Data Encryption"),
         [ReadOnly](True),
         XmlIgnore()>
        Public ReadOnly Property Length As Integer
            Get
            End Get
        End Property


#End Region

    End Class


    ''' <summary>
    ''' A TypeConverter attribute on a derived class takes precedence over the inherited one, so
    ''' ViewPasswordWritePropertiesConverter replaces the ExpandableObjectConverter declared on
    ''' ViewPassword.
    ''' </summary>
    <TypeConverter(GetType(ViewPasswordWritePropertiesConverter))>
    Public Class ViewPasswordWrite
        Inherits ViewPassword

#Region "Constructors"


        Public Sub New()

        End Sub


        Public Sub New(ByVal password As String)

        End Sub

#End Region

#Region "Methods"

        ''' <summary>
        ''' This overrides ViewPasswordBase.ToString, so the collapsed-row text for this subtype can
        ''' differ from that of its parents.
        ''' </summary>
        Public Overrides Function ToString() As String

        End Function

#End Region

    End Class

    ''' <summary>
    ''' Unlike EncryptionBasePropertiesConverter, this converter also overrides ConvertFrom.
    ''' </summary>
    Public Class ViewPasswordWritePropertiesConverter
        Inherits ExpandableObjectConverter

#Region "Methods"

        Public Overrides Function CanConvertFrom(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal sourceType As System.Type) As Boolean

        End Function

        Public Overrides Function CanConvertTo(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal destinationType As System.Type) As Boolean

        End Function

        ''' <summary>
        ''' The grid calls this with the edited text as value, and the object it returns becomes the
        ''' new property value.
        ''' </summary>
        Public Overrides Function ConvertFrom(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object) As Object

        End Function

        Public Overrides Function ConvertTo(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object, ByVal destinationType As System.Type) As Object

        End Function

#End Region

    End Class

    ''' <summary>
    ''' List(Of T).Sort and Array.Sort accept this comparer and call only its Compare method.
    ''' </summary>
    Public Class CollectionSorter(Of T)
        Implements System.Collections.Generic.IComparer(Of T)

        ''' <summary>
        ''' Asc is 0 and Desc is 1 by declaration order.
        ''' </summary>
        Public Enum SortOrder
            Asc
            Desc
        End Enum

        Private _property As String
        Private _inverseOrder As Boolean

#Region "Constructors"

        Public Sub New(ByVal propertyName As String)

        End Sub

        ''' <summary>
        ''' The parameter shares its name with the nested enum, so the enum type is written
        ''' qualified as CollectionSorter(Of T).SortOrder.
        ''' </summary>
        Public Sub New(ByVal propertyName As String, ByVal SortOrder As CollectionSorter(Of T).SortOrder)

        End Sub

#End Region

#Region "Methods"

        Public Function Compare(x As T, y As T) As Integer Implements System.Collections.Generic.IComparer(Of T).Compare

        End Function

        ''' <summary>
        ''' Overloads Equals with a two-argument T form. It is not part of IComparer(Of T), so
        ''' sorting with this comparer never calls it.
        ''' </summary>
        Public Overloads Function Equals(x As T, y As T) As Boolean

        End Function

#End Region

    End Class

End Namespace
