' Holds the settings for a shape's text and border, and the converters that let a property grid
' show those settings as expandable nodes. Each class keeps private backing fields behind public
' properties, and most setters store a new value and raise the class's parameterless
' PropertyChanged event only when it differs from the stored one. Colour and font properties are
' marked XmlIgnore. Hidden *String properties expose the same fields as text, so XmlSerializer
' saves and reloads those strings rather than the Color and Font objects. The converter classes
' rely on the ExpandableObjectConverter base to list child properties.
Imports MIROVAN
Imports System.ComponentModel
Imports System.Drawing.Design
Imports System.Xml.Serialization
Imports System.Drawing.Drawing2D
Imports System.Drawing.Text
Namespace Global.GradientConverters
    ''' <summary>
    ''' Named by the TypeConverter attribute on Gradient, so the property grid shows a Gradient as
    ''' an expandable node. The ExpandableObjectConverter base supplies the child property list. The
    ''' overrides below answer True to every conversion query and return Nothing from both
    ''' conversions, whatever the input.
    ''' </summary>
    Friend Class GradientPropertiesConverter : Inherits ExpandableObjectConverter
        Public Overrides Function CanConvertFrom(context As System.ComponentModel.ITypeDescriptorContext, sourceType As System.Type) As Boolean
            Return True
        End Function
        Public Overrides Function CanConvertTo(context As System.ComponentModel.ITypeDescriptorContext, destinationType As System.Type) As Boolean
            Return True
        End Function
        Public Overrides Function ConvertFrom(context As System.ComponentModel.ITypeDescriptorContext, culture As System.Globalization.CultureInfo, value As Object) As Object
            Return Nothing
        End Function
        Public Overrides Function ConvertTo(context As System.ComponentModel.ITypeDescriptorContext, culture As System.Globalization.CultureInfo, value As Object, destinationType As System.Type) As Object
            Return Nothing
        End Function
    End Class

End Namespace
Namespace EnhControls
    ''' <summary>
    ''' Implements the Shape Font
    ''' </summary>
    <Serializable()>
    <TypeConverter(GetType(TextPropertiesConverter))>
    Public Class Text : Inherits BaseProperties
        ''' <summary>
        ''' The Shape Text Content. 
        ''' </summary>
        Public Const DEFAULT__TEXT As String = ""

        ''' <summary>
        ''' The Shape Text Alignment. 
        ''' </summary>
        Public Const DEFAULT__TEXT_ALIGNMENT As ContentAlignment = ContentAlignment.MiddleLeft

        ''' <summary>
        ''' Only text_ and contentAlignment_ start from the public defaults. Until a constructor or
        ''' setter replaces them, font_ is Nothing, color_ is Color.Empty, contrast_ is 0 and
        ''' quality_ is TextRenderingHint.SystemDefault.
        ''' </summary>
        Private text_ As String = DEFAULT__TEXT
        Private fontString_ As String
        Private font_ As Font
        Private color_ As Color
        Private contentAlignment_ As ContentAlignment = DEFAULT__TEXT_ALIGNMENT
        Private contrast_ As Integer
        Private quality_ As TextRenderingHint

        ''' <summary>
        ''' Carries no arguments, so a handler learns that something on this object changed but not
        ''' which property.
        ''' </summary>
        Public Event PropertyChanged()

#Region "  Constructors  "

        Public Sub New()
        End Sub
        Public Sub New(text As String)
            Me.Content = text
        End Sub
        ''' <summary>
        ''' Values go through the property setters rather than the fields, so each one passes the
        ''' same change check the setters apply.
        ''' </summary>
        Public Sub New(text As String, font As Font, color As Color, textAlignment As ContentAlignment)
            Me.Content = text
            Me.Font = font
            Me.Color = color
            Me.Alignment = textAlignment
        End Sub
        Public Sub New(visible As Boolean, text As String, font As Font, color As Color, textAlignment As ContentAlignment)
            ' The visible flag goes to the Enabled property inherited from BaseProperties, and it
            ' is set before the text values.
            Me.Enabled = visible
            Me.Content = text
            Me.Font = font
            Me.Color = color
            Me.Alignment = textAlignment
        End Sub

#End Region


#Region "  Properties  "

        ''' <summary>
        ''' The Shape Text Content. Defaults to DEFAULT__TEXT
        ''' </summary>
        <Browsable(True)>
        <DefaultValue(DEFAULT__TEXT)>
        <NotifyParentProperty(True)>
        <Category("Report Text")>
        <Description("The Shape Text Content.")>
        Public Overridable Property Content As String
            Get
                Return text_
            End Get
            Set(value As String)
                ' VB string equality treats Nothing and an empty string as equal, so switching
                ' between them raises no event. Any other differing string replaces text_ and
                ' notifies.
                If ((Not (text_ = value))) Then
                    text_ = value
                    RaiseEvent PropertyChanged()
                End If
            End Set
        End Property

        ''' <summary>
        ''' The Shape Text Font.
        ''' </summary>
        <Browsable(True)>
        <NotifyParentProperty(True)>
        <XmlIgnore>
        <Description("The Shape Text Font.")>
        <Category("Report Text")>
        Public Property Font As Font
            Get
                Return font_
            End Get
            Set(value As Font)
                ' Compares references with Is, not font equality. Assigning a new Font with the
                ' same family, size and style still counts as a change and raises PropertyChanged,
                ' while reassigning the very same instance does not.
                If ((Not (font_ Is value))) Then
                    font_ = value
                    RaiseEvent PropertyChanged()
                End If
            End Set
        End Property

        ''' <summary>
        ''' Text form of font_ that is saved in place of Font, which XmlIgnore skips, and kept off
        ''' the grid by Browsable(False). The setter writes font_ directly instead of going through
        ''' the Font setter, so loading a string raises no PropertyChanged.
        ''' </summary>
        <Browsable(False)>
        Public Property FontString As String
            Get
                Return Helpers.Functions.getStringfromfont(font_)
            End Get
            Set(value As String)
                font_ = Helpers.Functions.getfontfromstring(value)
            End Set
        End Property

        ''' <summary>
        ''' The Shape Text Color.
        ''' </summary>
        <Browsable(True)>
        <NotifyParentProperty(True)>
        <XmlIgnore>
        <Description("The Shape Text Color.")>
        <Category("Report Text")>
        Public Property Color As Color
            Get
                Return color_
            End Get
            Set(value As Color)
                ' System.Drawing.Color equality also compares how a colour was made. Color.Red and
                ' Color.FromArgb(255, 0, 0) therefore count as different and raise the event, even
                ' though they draw alike.
                If ((Not (color_ = value))) Then
                    color_ = value
                    RaiseEvent PropertyChanged()
                End If
            End Set
        End Property

        ''' <summary>
        ''' What XmlSerializer writes for the text colour, since Color is XmlIgnore'd. The getter
        ''' renders color_ through ColorTranslator.ToHtml, which drops the alpha channel, so
        ''' transparency does not survive a save and reload.
        ''' </summary>
        <Browsable(False)>
        Public Property ColorString As String
            Get
                Return System.Drawing.ColorTranslator.ToHtml(color_)
            End Get
            Set(value As String)
                ' Compares strings, not colours. With color_ = Color.Red the getter yields "Red",
                ' so loading "#FF0000" differs: it parses to an ARGB colour and raises the event
                ' although the shade is unchanged. Loading "Red" again is skipped.
                If ((Not (System.Drawing.ColorTranslator.ToHtml(color_) = value))) Then
                    color_ = Helpers.Functions.getColor(value)
                    RaiseEvent PropertyChanged()
                End If
            End Set
        End Property

        ''' <summary>
        ''' The Shape Text Alignment. Defaults to DEFAULT__TEXT_ALIGNMENT
        ''' </summary>
        <Category("Report Text")>
        <Browsable(True)>
        <Description("The Shape Text Alignment.")>
        <DefaultValue(ContentAlignment.MiddleLeft)>
        <NotifyParentProperty(True)>
        Public Property Alignment As ContentAlignment
            Get
                ' DefaultValue(ContentAlignment.MiddleLeft) matches DEFAULT__TEXT_ALIGNMENT and
                ' the field's start value, so a new instance shows the alignment as the default in
                ' the grid.
                Return contentAlignment_
            End Get
            Set(value As ContentAlignment)
                If ((Not (contentAlignment_ = value))) Then
                    contentAlignment_ = value
                    RaiseEvent PropertyChanged()
                End If
            End Set
        End Property

        ''' <summary>
        ''' The Shape Text Contrast.
        ''' </summary>
        <Browsable(True)>
        <NotifyParentProperty(True)>
        <Category("Report Text")>
        <Description("The Shape Text Contrast.")>
        Public Property Contrast As Integer
            Get
                Return contrast_
            End Get
            Set(value As Integer)
                ' There is no range check: any Integer, including a negative one, is stored and
                ' notified.
                If ((Not (contrast_ = value))) Then
                    contrast_ = value
                    RaiseEvent PropertyChanged()
                End If
            End Set
        End Property

        ''' <summary>
        ''' The Shape Text rendering Quality.
        ''' </summary>
        <Browsable(True)>
        <NotifyParentProperty(True)>
        <Category("Report Text")>
        <Description("The Shape Text rendering Quality.")>
        Public Property Quality As TextRenderingHint
            Get
                Return quality_
            End Get
            Set(value As TextRenderingHint)
                ' Any TextRenderingHint value is accepted. The field starts at SystemDefault, the
                ' enum's zero member.
                If ((Not (quality_ = value))) Then
                    quality_ = value
                    RaiseEvent PropertyChanged()
                End If
            End Set
        End Property

#End Region


        Public Overrides Function ToString() As String
            ' The text content is the object's string form, so a Text built with no arguments
            ' yields DEFAULT__TEXT.
            Return Content
        End Function

    End Class

    ''' <summary>
    ''' Named by the TypeConverter attribute on Text, making Text an expandable node in a property
    ''' grid. Child properties come from the ExpandableObjectConverter base.
    ''' </summary>
    Public Class TextPropertiesConverter : Inherits ExpandableObjectConverter
        Public Overrides Function CanConvertFrom(context As System.ComponentModel.ITypeDescriptorContext, sourceType As System.Type) As Boolean
            Return True
        End Function
        Public Overrides Function CanConvertTo(context As System.ComponentModel.ITypeDescriptorContext, destinationType As System.Type) As Boolean
            Return True
        End Function
        Public Overrides Function ConvertFrom(context As System.ComponentModel.ITypeDescriptorContext, culture As System.Globalization.CultureInfo, value As Object) As Object
            Return Nothing
        End Function
        Public Overrides Function ConvertTo(context As System.ComponentModel.ITypeDescriptorContext, culture As System.Globalization.CultureInfo, value As Object, destinationType As System.Type) As Object
            Return Nothing
        End Function
    End Class

End Namespace

Namespace EnhControls
    ''' <summary>
    ''' Implements the Shape Border
    ''' </summary>
    <TypeConverter(GetType(BorderConverters.BorderPropertiesConverter))>
    <Serializable()>
    Public Class Border : Inherits BaseProperties

        Private colorString_ As String
        Private startColorString_ As String
        Private endColorString_ As String
        ''' <summary>
        ''' startColor_, endColor_ and gradientStyle_ describe a linear gradient for the border.
        ''' Colour fields start as Color.Empty and width_ starts at 0. gradientStyle_ and dashstyle_
        ''' start at Horizontal and Solid, their zero members.
        ''' </summary>
        Private startColor_ As Color
        Private endColor_ As Color
        Private gradientStyle_ As LinearGradientMode
        Private color_ As Color
        Private width_ As Integer
        Private Style_ As Border3DStyle
        Private dashstyle_ As DashStyle

        ''' <summary>
        ''' The same parameterless change event as on Text. The auto-implemented Gradient property
        ''' below never raises it.
        ''' </summary>
        Public Event PropertyChanged()

#Region "  Constructors  "

        Public Sub New()

        End Sub
        Public Sub New(width As Short, color As Color, gradient As Boolean, dashstyle As DashStyle, style As Border3DStyle, startColor As Color, endColor As Color, gradientStyle As LinearGradientMode)

        End Sub

        Public Sub New(visible As Boolean, width As Short, color As Color, gradient As Boolean, dashstyle As DashStyle, style As Border3DStyle, startColor As Color, endColor As Color, gradientStyle As LinearGradientMode)
            Me.Enabled = visible
        End Sub

#End Region

#Region "  Properties  "

        ''' <summary>
        ''' Enable or disable the Shape Gradient Border.
        ''' </summary>
        <Browsable(True)>
        <Description("Enable or disable the Shape Gradient Border.")>
        <NotifyParentProperty(True)>
        Public Property Gradient As Boolean = Helpers.Constants.DEFAULT__GRADIENT_BORDER

        ''' <summary>
        ''' The Border Dash Style.
        ''' </summary>
        <Browsable(True)>
        <DisplayName("Dash Style")>
        <Description("The Border Dash Style.")>
        <NotifyParentProperty(True)>
        Public Property DashStyle As DashStyle
            Get
                Return dashstyle_
            End Get
            Set(value As DashStyle)
                If ((Not (dashstyle_ = value))) Then
                    dashstyle_ = value
                    RaiseEvent PropertyChanged()
                End If
            End Set
        End Property

        ''' <summary>
        ''' The Border Style.
        ''' </summary>
        <Browsable(True)>
        <Description("The Border Style.")>
        <NotifyParentProperty(True)>
        Public Property Style As Border3DStyle
            Get
                Return Style_
            End Get
            Set(value As Border3DStyle)
                If ((Not (Style_ = value))) Then
                    Style_ = value
                    RaiseEvent PropertyChanged()
                End If
            End Set
        End Property

        ''' <summary>
        ''' The Border Width in pixels.
        ''' </summary>
        <Browsable(True)>
        <Description("The Border Width.")>
        <NotifyParentProperty(True)>
        Public Property Width As Integer
            Get
                Return width_
            End Get
            Set(value As Integer)
                ' There is no bounds check: a zero or negative width is stored and notified like
                ' any other value.
                If ((Not (width_ = value))) Then
                    width_ = value
                    RaiseEvent PropertyChanged()
                End If
            End Set
        End Property


        ''' <summary>
        ''' The Border Color.
        ''' </summary>
        <Browsable(True)>
        <Description("The Border Color.")>
        <NotifyParentProperty(True)>
        <XmlIgnore>
        Public Property Color As Color
            Get
                Return color_
            End Get
            Set(value As Color)
                If ((Not (color_ = value))) Then
                    color_ = value
                    RaiseEvent PropertyChanged()
                End If
            End Set
        End Property

        ''' <summary>
        ''' Text form of the border colour for XmlSerializer, since Color is XmlIgnore'd. As with
        ''' Text.ColorString, the comparison is made on ToHtml strings, so alpha is lost, and a name
        ''' and a hex spelling of one shade count as a change.
        ''' </summary>
        <Browsable(False)>
        Public Property ColorString As String
            Get
                Return System.Drawing.ColorTranslator.ToHtml(color_)
            End Get
            Set(value As String)
                If ((Not (System.Drawing.ColorTranslator.ToHtml(color_) = value))) Then
                    color_ = Helpers.Functions.getColor(value)
                    RaiseEvent PropertyChanged()
                End If
            End Set
        End Property

        ''' <summary>
        ''' The Start Color of the Border Gradient.
        ''' </summary>
        <Browsable(True)>
        <DisplayName("Start Color")>
        <Description("The Start Color of the Border Gradient.")>
        <NotifyParentProperty(True)>
        <XmlIgnore>
        Public Property StartColor As Color
            Get
                Return startColor_
            End Get
            Set(value As Color)
                If ((Not (startColor_ = value))) Then
                    startColor_ = value
                    RaiseEvent PropertyChanged()
                End If
            End Set
        End Property

        ''' <summary>
        ''' The start and end colours each have a hidden string twin that follows the same
        ''' ToHtml-to-getColor round trip as ColorString.
        ''' </summary>
        <Browsable(False)>
        Public Property StartColorString As String
            Get
                Return System.Drawing.ColorTranslator.ToHtml(startColor_)
            End Get
            Set(value As String)
                If ((Not (System.Drawing.ColorTranslator.ToHtml(startColor_) = value))) Then
                    startColor_ = Helpers.Functions.getColor(value)
                    RaiseEvent PropertyChanged()
                End If
            End Set
        End Property

        ''' <summary>
        ''' The End Color of the Border Gradient.
        ''' </summary>
        <Browsable(True)>
        <DisplayName("End Color")>
        <Description("The End Color of the Border Gradient.")>
        <NotifyParentProperty(True)>
        <XmlIgnore>
        Public Property EndColor As Color
            Get
                Return endColor_
            End Get
            Set(value As Color)
                If ((Not (endColor_ = value))) Then
                    endColor_ = value
                    RaiseEvent PropertyChanged()
                End If
            End Set
        End Property

        <Browsable(False)>
        Public Property EndColorString As String
            Get
                Return System.Drawing.ColorTranslator.ToHtml(endColor_)
            End Get
            Set(value As String)
                If ((Not (System.Drawing.ColorTranslator.ToHtml(endColor_) = value))) Then
                    endColor_ = Helpers.Functions.getColor(value)
                    RaiseEvent PropertyChanged()
                End If
            End Set
        End Property


        ''' <summary>
        ''' The Gradient Style for the Border.
        ''' </summary>
        <Browsable(True)>
        <DisplayName("Gradient Style")>
        <Description("The Gradient Style for the Border.")>
        <DefaultValue(0)>
        <NotifyParentProperty(True)>
        Public Property GradientStyle As LinearGradientMode
            Get
                ' DefaultValue(0) is LinearGradientMode.Horizontal, which is also the start value
                ' of gradientStyle_, so a new border shows this property as the default.
                Return gradientStyle_
            End Get
            Set(value As LinearGradientMode)
                If ((Not (gradientStyle_ = value))) Then
                    gradientStyle_ = value
                    RaiseEvent PropertyChanged()
                End If
            End Set
        End Property
#End Region

    End Class

End Namespace
Namespace Global.BorderConverters
    ''' <summary>
    ''' Named by the TypeConverter attribute on Border. It has the same overrides as the other
    ''' converters in this document and relies on the ExpandableObjectConverter base to expand
    ''' Border in the grid.
    ''' </summary>
    Friend Class BorderPropertiesConverter : Inherits ExpandableObjectConverter
        Public Overrides Function CanConvertFrom(context As System.ComponentModel.ITypeDescriptorContext, sourceType As System.Type) As Boolean
            Return True
        End Function
        Public Overrides Function CanConvertTo(context As System.ComponentModel.ITypeDescriptorContext, destinationType As System.Type) As Boolean
            Return True
        End Function
        Public Overrides Function ConvertFrom(context As System.ComponentModel.ITypeDescriptorContext, culture As System.Globalization.CultureInfo, value As Object) As Object
            Return Nothing
        End Function
        Public Overrides Function ConvertTo(context As System.ComponentModel.ITypeDescriptorContext, culture As System.Globalization.CultureInfo, value As Object, destinationType As System.Type) As Object
            Return Nothing
        End Function
    End Class


End Namespace
