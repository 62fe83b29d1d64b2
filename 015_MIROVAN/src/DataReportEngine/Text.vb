' Declares the text settings of a report shape for a property grid: content, font, colour,
' alignment, contrast and rendering quality, grouped under the Report Text category. Font and
' Color are hidden from XmlSerializer, and each sits beside a hidden string-typed twin. The type's
' converter defers every call to ExpandableObjectConverter. As a result, a grid lists the settings
' as children and shows the collapsed value as ToString's result.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Diagnostics.CodeAnalysis
Imports System.ComponentModel.Design.Serialization
Imports System.ComponentModel.TypeConverter
Imports System.Drawing.Design
Imports System.ComponentModel.Design
Imports System.Drawing.Drawing2D
Imports System.Drawing.Text
Imports System.Xml.Serialization


Namespace DataReportEngine

<System.Serializable(),
TypeConverterAttribute(GetType(TextPropertiesConverter))> _
Public Class Text
    Inherits BaseProperties

    ''' <summary>
    ''' These hold the same values as the DefaultValue attributes on Content and Alignment; change
    ''' them together, or the grid will mark default values as edits.
    ''' </summary>
    Public Const DEFAULT__TEXT As String = ""
    Public Const DEFAULT__TEXT_ALIGNMENT As ContentAlignment = ContentAlignment.MiddleLeft

    ''' <summary>
    ''' Class Constructors
    ''' </summary>
    Public Sub New()

    End Sub

    Public Sub New(ByVal Content As String)

    End Sub

    Public Sub New(ByVal Content As String, ByVal Font As Font, ByVal Color As Color, ByVal Align As ContentAlignment)

    End Sub

    Public Sub New(ByVal hasShadow As Boolean, ByVal Content As String, ByVal Font As Font, ByVal Color As Color, ByVal Align As ContentAlignment)

    End Sub

    ''' <summary>
    ''' Sets or gets the Shape Internal Text Content
    ''' </summary>
    <System.ComponentModel.Description("The Shape Text Content."),
        Category("Report Text"),
        DefaultValue(""),
        Browsable(True),
        NotifyParentProperty(true)>
    Public Overridable Property Content() As String
        Get

        End Get
        Set(ByVal value As String)

        End Set
    End Property

    ''' <summary>
    ''' Hidden from XmlSerializer; FontString is the grid-hidden string property beside it.
    ''' </summary>
    <Browsable(true),
    NotifyParentProperty(true),
    System.ComponentModel.Description("The Shape Text Font."),
    XmlIgnore,
    Category("Report Text")>
    Public Property Font() As Font
        Get

        End Get
        Set(ByVal value As Font)

        End Set
    End Property

    <Browsable(false)>
    Public Property FontString() As String
        Get

        End Get
        Set(ByVal value As String)

        End Set
    End Property

    ''' <summary>
    ''' Hidden from XmlSerializer; ColorString is the grid-hidden string property beside it.
    ''' </summary>
    <XmlIgnore(),
    Category("Report Text"),
    System.ComponentModel.Description("The Shape Text Color."),
    NotifyParentProperty(true),
    Browsable(true)>
    Public Property Color() As Color
        Get

        End Get
        Set(ByVal value As Color)

        End Set
    End Property

    <Browsable(false)> _
    Public Property ColorString() As String
        Get

        End Get
        Set(ByVal value As String)

        End Set
    End Property

    <Browsable(true),
        DefaultValue(ContentAlignment.MiddleLeft),
        NotifyParentProperty(true),
        System.ComponentModel.Description("The Shape Text Alignment."),
        Category("Report Text")>
    Public Property Alignment() As ContentAlignment
        Get

        End Get
        Set(ByVal value As ContentAlignment)

        End Set
    End Property

    <System.ComponentModel.Category("Report Text"),
        NotifyParentProperty(true),
        Browsable(true),
        System.ComponentModel.Description("The Shape Text Contrast.")>
    Public Property Contrast() As Integer
        Get

        End Get
        Set(ByVal value As Integer)

        End Set
    End Property

    ''' <summary>
    ''' Takes a System.Drawing.Text TextRenderingHint, such as AntiAlias or ClearTypeGridFit.
    ''' </summary>
    <System.ComponentModel.Category("Report Text"),
        Browsable(true),
        System.ComponentModel.Description("The Shape Text rendering Quality."),
        NotifyParentProperty(true)>
    Public Property Quality() As TextRenderingHint
        Get

        End Get
        Set(ByVal value As TextRenderingHint)

        End Set
    End Property

    ''' <summary>
    ''' Occurs whenever this object changes.  
    ''' </summary>
    Public Event PropertyChanged(ByVal sender As Object, ByVal e As PropertyChangedEventArgs)

    ''' <summary>
    ''' The base converter's ConvertTo for String calls this, so its result is the text a grid shows
    ''' for a collapsed Text property.
    ''' </summary>
    Public Overrides Function ToString() As String

    End Function

End Class

''' <summary>
''' Public, unlike the Border and Gradient converters, and each override returns the base result
''' unchanged.
''' </summary>
Public Class TextPropertiesConverter: Inherits ExpandableObjectConverter

    Public Overrides Function CanConvertFrom(context As ComponentModel.ITypeDescriptorContext, sourceType As Type) As Boolean
        ' The base TypeConverter accepts only InstanceDescriptor as a source, so a Text cannot be
        ' parsed from a typed string.
        Return MyBase.CanConvertFrom(context, sourceType)
    End Function

    Public Overrides Function CanConvertTo(context As ComponentModel.ITypeDescriptorContext, destinationType As Type) As Boolean
        ' The base result is True for String, which lets the grid display a Text through ToString.
        Return MyBase.CanConvertTo(context, destinationType)
    End Function

    Public Overrides Function ConvertFrom(context As ComponentModel.ITypeDescriptorContext, culture As Globalization.CultureInfo, value As Object) As Object
        Return MyBase.ConvertFrom(context, culture, value)
    End Function

    Public Overrides Function ConvertTo(context As ComponentModel.ITypeDescriptorContext, culture As Globalization.CultureInfo, value As Object, destinationType As Type) As Object
        Return MyBase.ConvertTo(context, culture, value, destinationType)
    End Function

End Class

End Namespace
