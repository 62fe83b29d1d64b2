' Supplies helpers shared by the shape settings classes (an expandable converter, a colour parser
' and a default constant), plus the Gradient settings class itself. Gradient follows the same
' pattern as Text and Border: backing fields, hidden *ColorString properties that XmlSerializer
' writes instead of the XmlIgnore'd Color properties, and a change check before notifying. Its
' setters notify through the public OnChanged method rather than raising PropertyChanged directly,
' so outside code can fire the same event. Colour strings read back from a saved document are
' parsed by Functions.getColor.
Imports MIROVAN
Imports System.ComponentModel
Imports System.Drawing.Design
Imports System.Drawing.Drawing2D
Imports System.Xml.Serialization


Namespace Global.Helpers
    ''' <summary>
    ''' Follows the same pattern as the other converters: ExpandableObjectConverter lists the child
    ''' properties, and these overrides accept every type while returning Nothing from both
    ''' conversions.
    ''' </summary>
    Friend Class ShapePropertiesConverter : Inherits ExpandableObjectConverter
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

    ''' <summary>
    ''' Helpers the gradient properties use to read their saved values.
    ''' </summary>
    Friend NotInheritable Class Functions
        ''' <summary>
        ''' The colour that a saved HTML colour string ("#FF0080", "Red") names.
        ''' </summary>
        Public Shared Function getColor(ByVal value As String) As Color
            ' Every *ColorString setter in Text, Border and Gradient goes through here, so
            ' changing the accepted format changes how all three load.
            Return System.Drawing.ColorTranslator.FromHtml(value)
        End Function
    End Class

    ''' <summary>
    ''' DEFAULT__END_COLOR_POSITION supplies the starting value of Gradient.EndColorPosition.
    ''' </summary>
    Friend NotInheritable Class Constants
        ''' <summary>
        ''' A linear gradient's end colour sits at the end of the brush, position 1 of [0..1].
        ''' </summary>
        Public Const DEFAULT__END_COLOR_POSITION As Single = 1.0F
    End Class
End Namespace
Namespace EnhControls
    ''' <summary>
    ''' Implements a Gradient 
    ''' </summary>
    <TypeConverter(GetType(GradientConverters.GradientPropertiesConverter))>
    <Serializable()>
    Public Class Gradient : Inherits BaseProperties

        Private alpha_ As Integer
        Private startColorString_ As String
        Private endColorString_ As String
        ''' <summary>
        ''' Colour fields start as Color.Empty and both alpha integers start at 0 until set.
        ''' gradientStyle_ starts at Horizontal, which matches the DefaultValue(0) on Style.
        ''' </summary>
        Private startColor_ As Color
        Private endColor_ As Color
        Private endAlpha_ As Integer
        Private gradientStyle_ As LinearGradientMode

#Region "  Constructors  "

        Public Sub New()
        End Sub

        ''' <summary>
        ''' Assigns through the setters, so each value that differs from the field's start value
        ''' calls OnChanged.
        ''' </summary>
        Public Sub New(startColor As Color, endColor As Color, gradientStyle As LinearGradientMode)
            Me.StartColor = startColor
            Me.EndColor = endColor
            Me.Style = gradientStyle
        End Sub


        Public Sub New(gradient As Boolean, startColor As Color, endColor As Color, gradientStyle As LinearGradientMode)
            ' The gradient flag goes to the Enabled property inherited from BaseProperties.
            Me.Enabled = gradient
            Me.StartColor = startColor
            Me.EndColor = endColor
            Me.Style = gradientStyle
        End Sub

#End Region

#Region "  Properties  "

        ''' <summary>
        ''' The Start Color of the Shape Gradient.
        ''' </summary>
        <Description("The Start Color of the Shape Gradient."), DisplayName("Start Color")>
        <Browsable(True)>
        <XmlIgnore>
        <NotifyParentProperty(True)>
        Public Property StartColor As Color
            Get
                Return startColor_
            End Get
            Set(value As Color)
                If ((Not (startColor_ = value))) Then
                    startColor_ = value
                    OnChanged()
                End If
            End Set
        End Property

        <Browsable(False)>
        Public Property StartColorString As String
            Get
                Return System.Drawing.ColorTranslator.ToHtml(startColor_)
            End Get
            Set(value As String)
                ' Uses the same string comparison as in Text. Because ToHtml drops alpha, a round
                ' trip through StartColorString keeps only the colour's name or its RGB value.
                If ((Not (System.Drawing.ColorTranslator.ToHtml(startColor_) = value))) Then
                    startColor_ = Helpers.Functions.getColor(value)
                    OnChanged()
                End If
            End Set
        End Property


        ''' <summary>
        ''' Auto-implemented, so changing it never calls OnChanged. Nothing clamps it to the [0..1]
        ''' range its description names, and it starts at 1.0.
        ''' </summary>
        <System.ComponentModel.DisplayName("End Color Position")>
        <System.ComponentModel.Description("The Linear Gradient Brush End Color Position [0..1])")>
        <Category("Gradient Brush")>
        Public Property EndColorPosition As Single = Helpers.Constants.DEFAULT__END_COLOR_POSITION

        ''' <summary>
        ''' The End Color of the Shape Gradient.
        ''' </summary>
        <Description("The End Color of the Shape Gradient."), DisplayName("End Color")>
        <Browsable(True)>
        <XmlIgnore>
        <NotifyParentProperty(True)>
        Public Property EndColor As Color
            Get
                Return endColor_
            End Get
            Set(value As Color)
                If ((Not (endColor_ = value))) Then
                    endColor_ = value
                    OnChanged()
                End If
            End Set
        End Property

        ''' <summary>
        ''' The Linear Gradient Brush Color Transparency.
        ''' </summary>
        <Description("The Linear Gradient Brush Color Trasparency")>
        <Category("Gradient Brush")>
        Public Overridable Property Alpha As Integer
            Get
                Return alpha_
            End Get
            Set(value As Integer)
                ' There is no clamp to 0..255: the value is stored as given. It is held apart from
                ' the alpha channel of StartColor itself.
                If ((Not (alpha_ = value))) Then
                    alpha_ = value
                    OnChanged()
                End If
            End Set
        End Property

        ''' <summary>
        ''' The Linear Gradient Brush End Color Transparency.
        ''' </summary>
        <DisplayName("End Alpha")>
        <Category("Gradient Brush")>
        <Description("The Linear Gradient Brush End Color Trasparency")>
        Public Property EndAlpha As Integer
            Get
                Return endAlpha_
            End Get
            Set(value As Integer)
                If ((Not (endAlpha_ = value))) Then
                    endAlpha_ = value
                    OnChanged()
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
                    OnChanged()
                End If
            End Set
        End Property


        ''' <summary>
        ''' The Style of the Shape Gradient.
        ''' </summary>
        <Description("The Style of the Shape Gradient.")>
        <Browsable(True)>
        <DefaultValue(0)>
        <NotifyParentProperty(True)>
        Public Property Style As LinearGradientMode
            Get
                Return gradientStyle_
            End Get
            Set(value As LinearGradientMode)
                If ((Not (gradientStyle_ = value))) Then
                    gradientStyle_ = value
                    OnChanged()
                End If
            End Set
        End Property

#End Region
        Public Event PropertyChanged()

        ''' <summary>
        ''' Public so that code outside the class can raise PropertyChanged. Every change-checked
        ''' setter above calls it after storing the new value.
        ''' </summary>
        Public Sub OnChanged()
            RaiseEvent PropertyChanged()
        End Sub


    End Class

End Namespace
