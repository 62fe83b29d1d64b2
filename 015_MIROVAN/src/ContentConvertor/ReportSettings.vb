Imports System.Xml.Serialization
Imports System.ComponentModel

Namespace ContentConvertor
''' <summary>
''' The TypeConverter lets a PropertyGrid expand the margins into sub-properties. XmlType and
''' XmlRoot pin the XML element name to MarginSettings.
''' </summary>
<Serializable()> <TypeConverter(GetType(MarginSettingsPropertiesConverter))> <XmlType(TypeName:="MarginSettings")> <XmlRoot("MarginSettings")>
Public Class MarginSettings



    Private fAll As Double
    Private fLeft As Double
    Private fRight As Double
    Private fTop As Double
    Private fBottom As Double
    Private fUnit As TuesPechkin.Unit

    Public Sub New()

    End Sub

    ''' <summary>
    ''' Unit and All keep their default values with this constructor.
    ''' </summary>
    Public Sub New(ByVal Left As Double,
                   ByVal Right As Double,
                   ByVal Top As Double,
                   ByVal Bottom As Double)

        fLeft = Left
        fRight = Right
        fTop = Top
        fBottom = Bottom

    End Sub

    ''' <summary>
    ''' Ignore when storing XML to file.
    ''' Use of RefreshPropertiesAttribute ensures that the entire margin object is refreshed when and any members are updated.
    ''' Otherwise the control doesn't necessarily refresh all the individual margins.
    ''' </summary>
    <RefreshProperties(RefreshProperties.All)>
    <XmlIgnore()>
    Public Property All As Double
        Get
            ' The setter stores fAll and copies it to Left, Right, Top and Bottom, and
            ' All is not written to XML.
            Return fAll
        End Get
        Set(value As Double)
            fAll = value
            fLeft = value
            fRight = value
            fTop = value
            fBottom = value
        End Set
    End Property

    Public Property Left As Double
        Get
            Return fLeft
        End Get
        Set(value As Double)
            fLeft = value
        End Set
    End Property


    Public Property Right As Double
        Get
            Return fRight
        End Get
        Set(value As Double)
            fRight = value
        End Set
    End Property


    Public Property Top As Double
        Get
            Return fTop
        End Get
        Set(value As Double)
            fTop = value
        End Set
    End Property

    Public Property Bottom As Double
        Get
            Return fBottom
        End Get
        Set(value As Double)
            fBottom = value
        End Set
    End Property

    Public Property Unit As TuesPechkin.Unit
        Get
            Return fUnit
        End Get
        Set(value As TuesPechkin.Unit)
            fUnit = value
        End Set
    End Property

    ''' <summary>
    ''' Convert the settings so they are compatible with the library I am currently using
    ''' </summary>
    Public Shared Function Convert(ByVal Margin As MarginSettings) As TuesPechkin.MarginSettings

    End Function

    Public Overrides Function ToString() As String

    End Function

End Class

Public Class MarginSettingsPropertiesConverter
    Inherits System.ComponentModel.ExpandableObjectConverter

    ''' <summary>
    ''' Only the conversions that the base ConvertFrom below can perform are advertised.
    ''' </summary>
    Public Overrides Function CanConvertFrom(context As System.ComponentModel.ITypeDescriptorContext, sourceType As System.Type) As Boolean
        Return MyBase.CanConvertFrom(context, sourceType)
    End Function

    Public Overrides Function CanConvertTo(context As System.ComponentModel.ITypeDescriptorContext, sourceType As System.Type) As Boolean
        Return True 'String

    End Function

    Public Overrides Function ConvertFrom(context As System.ComponentModel.ITypeDescriptorContext, culture As System.Globalization.CultureInfo, value As Object) As Object
        Return MyBase.ConvertFrom(context, culture, value)
    End Function

    ''' <summary>
    ''' For a string target, the base converter uses the value's ToString, so the grid text comes
    ''' from MarginSettings.ToString.
    ''' </summary>
    Public Overrides Function ConvertTo(context As System.ComponentModel.ITypeDescriptorContext, culture As System.Globalization.CultureInfo, value As Object, destinationType As System.Type) As Object
        Return MyBase.ConvertTo(context, culture, value, destinationType)

    End Function

End Class
End Namespace
