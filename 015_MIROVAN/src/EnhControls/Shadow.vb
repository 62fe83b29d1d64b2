' Describes a shape's drop shadow (width, color and draw position) as an expandable object for the
' Windows Forms property grid. As with the other style classes, the Color is kept out of XML
' serialization and a hidden String property carries it instead. Shadow is bound to
' ShadowConverter in the root PropertyConverters namespace, an ExpandableObjectConverter that lets
' the grid show Shadow's own properties as nested rows under the owner's Shadow entry.
Imports MIROVAN
Imports System.ComponentModel
Imports System.Drawing

Namespace EnhControls

''' <summary>
''' The converter is resolved through GetType at design time; PropertyConverters here names the
''' Global namespace declared at the end of this file.
''' </summary>
<System.Serializable, _
TypeConverterAttribute(GetType(PropertyConverters.ShadowConverter))> _
Public Class Shadow
    Inherits BaseProperties

    Private msr_ColorString As String ' Holds shadow color in string type for serialization.
    Private mi_Thickness As Int32 ' Holds shadow thickness in pixels.
    Private m_Color As Color ' Holds color value of shadow.
    Private mpos_Postion As ShadowPositions ' Holds shadow draw position.


    ''' <summary>
    ''' Default constructor
    ''' </summary>
    Public Sub New()
    End Sub ' New

    ''' <param name="color">Shadow color property</param>
    ''' <param name="pos">Shadow draw position property</param>
    ''' <param name="blurRadius">Shadow blur property</param>
    Public Sub New(ByVal color As Color, ByVal pos As ShadowPositions, ByVal blurRadius As Int16)


    End Sub ' New

    Public Sub New(ByVal visible As Boolean, ByVal color As Color, ByVal pos As ShadowPositions, ByVal blurRadius As Int16)

    End Sub ' New

    ''' <summary>
    ''' DefaultValue(5) lets the designer omit the property from generated code when it equals 5,
    ''' and lets Reset in the property grid restore 5.
    ''' </summary>
    <System.ComponentModel.DefaultValue(5), _
       System.ComponentModel.Description("The Border Width for Shape Shadow."), _
       System.ComponentModel.NotifyParentProperty(True), _
       System.ComponentModel.Browsable(True)> _
    Public Property Width() As Int32
        Get
            Return 0
        End Get
        Set(ByVal value As Int32)

        End Set
    End Property

    ''' <summary>
    ''' Excluded from XML serialization, since ColorString is the member that carries the color
    ''' there.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnore(), _
       System.ComponentModel.NotifyParentProperty(True), _
       System.ComponentModel.Description("The Color for the Shape Shadow."), _
       System.ComponentModel.Browsable(True)> _
    Public Property Color() As Color
        Get
            Return Nothing
        End Get
        Set(ByVal value As Color)

        End Set
    End Property

    ''' <summary>
    ''' Hidden from the property grid; it exists only as the serializable string form of Color.
    ''' </summary>
    <System.ComponentModel.Browsable(False)> _
    Public Property ColorString() As String
        Get
            Return Nothing
        End Get
        Set(ByVal value As String)

        End Set
    End Property

    ''' <summary>
    ''' DefaultValue(0) is compared with the current value to decide bold display in the grid and
    ''' whether the designer writes the property.
    ''' </summary>
    <System.ComponentModel.Browsable(True), _
       System.ComponentModel.Description("The Shape Shadow position."), _
       System.ComponentModel.DefaultValue(0), _
       System.ComponentModel.NotifyParentProperty(True)> _
    Public Property Postion() As ShadowPositions
        Get
            Return Nothing
        End Get
        Set(ByVal value As ShadowPositions)

        End Set
    End Property


    ''' <summary>
    ''' Lets an owner that holds a Shadow WithEvents bind a handler with a Handles clause.
    ''' </summary>
    Public Event PropertyChanged(ByVal sender As Shadow)


End Class ' ShadowProperties class

End Namespace

Namespace Global.PropertyConverters

''' <summary>
''' Friend limits the converter to this assembly, which is enough for the TypeConverter attribute on
''' Shadow to name it.
''' </summary>
Friend Class ShadowConverter
    Inherits System.ComponentModel.ExpandableObjectConverter

    ''' <summary>
    ''' TypeDescriptor creates the converter through this public parameterless constructor when it
    ''' first needs one for a Shadow.
    ''' </summary>
    Public Sub New()
    End Sub

    ''' <summary>
    ''' Returns True for every context and source type, so callers such as the property grid go on
    ''' to call ConvertFrom for any value.
    ''' </summary>
    Public Overrides Function CanConvertFrom(ByVal context As ITypeDescriptorContext, ByVal sourceType As System.Type) As Boolean

        Return True
    End Function

    ''' <summary>
    ''' Likewise answers True for every destination type before ConvertTo is called.
    ''' </summary>
    Public Overrides Function CanConvertTo(ByVal context As ITypeDescriptorContext, ByVal destinationType As System.Type) As Boolean

        Return True
    End Function

    Public Overrides Function ConvertFrom(ByVal context As ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object) As Object

        ' Returns Nothing whatever value is passed, so a caller receives no Shadow from the
        ' conversion.
        Return Nothing
    End Function

    Public Overrides Function ConvertTo(ByVal context As ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object, ByVal destinationType As System.Type) As Object

        Return Nothing
    End Function

End Class
End Namespace
