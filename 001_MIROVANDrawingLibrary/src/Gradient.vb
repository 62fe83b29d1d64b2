' Holds the settings for a gradient fill: an enable flag, end color, alpha and position, a center
' color, angle, length, color list, blend, color blend, brush type and wrap mode. Each property
' setter stores its value, clamping where a range applies, and then calls OnChanged so listeners
' can redraw. Two Copy methods duplicate the settings, one into a new object through the setters
' and one into this object through the fields. ExpandableObjectConverter lets a property grid open
' the settings, and ToString supplies the collapsed row's text.
Imports System
Imports System.ComponentModel
Imports System.Drawing
Imports System.Drawing.Design
Imports System.Drawing.Drawing2D
Imports System.Runtime.InteropServices

<Serializable(), _
TypeConverter(GetType(System.ComponentModel.ExpandableObjectConverter))> _
Partial Public Class Gradient
    Inherits Element

    ''' <summary>
    ''' Gradient fill is off by default, so a new instance changes nothing until enabled.
    ''' </summary>
    Private m_Enabled As Boolean = False
    Private m_CenterColor As Color = Color.White
    Private m_EndColor As Color = Color.White
    Private m_EndAlpha As Integer = 255
    Private m_Length As Integer = 0
    Private m_Angle As Integer = 0
    ''' <summary>
    ''' Defaults to 1, placing the end color at the far end; the setter keeps it within 0 to 1.
    ''' </summary>
    Private m_EndColorPosition As Single = 1
    ''' <summary>
    ''' Nothing until Colors is assigned.
    ''' </summary>
    Private m_Colors() As Color
    Private m_WrapMode As WrapMode = WrapMode.Tile
    Private m_BrushType As Gradient.BrushTypes = BrushTypes.Linear
    ''' <summary>
    ''' Each instance starts with its own Blend and ColorBlend, but the setters and Copy share
    ''' whatever objects they are given.
    ''' </summary>
    Private m_Blend As Blend = New Blend
    Private m_ColorBlend As ColorBlend = New ColorBlend

#Region " Properties "

    <DisplayName("Enabled"), _
    Category("Gradient Brush"), _
    Description("Enable the Gradient Brush Fill Color.")> _
    Public Property Enabled() As Boolean
        Get
            Return Me.m_Enabled
        End Get
        Set(ByVal value As Boolean)
            Me.m_Enabled = value
            Me.OnChanged()
        End Set
    End Property

    <DisplayName("End Color Position"), _
   Description("The Linear Gradient Brush End Color Position [0..1])"), _
   Category("Gradient Brush")> _
   Public Property EndColorPosition() As Single
        Get
            Return Me.m_EndColorPosition
        End Get
        Set(ByVal value As Single)
            ' Clamped to [0, 1]: 1.5 becomes 1 and -0.2 becomes 0.
            If value > 1.0F Then value = 1.0F
            If value < 0.0F Then value = 0.0F
            Me.m_EndColorPosition = value
            Me.OnChanged()
        End Set
    End Property

    <DisplayName("Center Color"), _
    Category("Gradient Brush"), _
    Description("The Path Gradient Brush Center Color")> _
    Public Property CenterColor() As Color
        Get
            Return Me.m_CenterColor
        End Get
        Set(ByVal value As Color)
            Me.m_CenterColor = value
            Me.OnChanged()
        End Set
    End Property

    <DisplayName("End Color"), _
    Category("Gradient Brush"), _
    Description("The Linear Gradient Brush End Color")> _
    Public Property EndColor() As Color
        Get
            Return Me.m_EndColor
        End Get
        Set(ByVal value As Color)
            Me.m_EndColor = value
            Me.OnChanged()
        End Set
    End Property

    <DisplayName("End Alpha"), _
    Category("Gradient Brush"), _
    Description("The Linear Gradient Brush End Color Trasparency")> _
    Public Property EndAlpha() As Integer
        Get
            Return Me.m_EndAlpha
        End Get
        Set(ByVal value As Integer)
            ' Clamped to 0 to 255, for example 400 becomes 255.
            If value < 0 Then
                Me.m_EndAlpha = 0
            ElseIf value > 255 Then
                Me.m_EndAlpha = 255
            Else
                Me.m_EndAlpha = value
            End If
            Me.OnChanged()
        End Set
    End Property

    <DisplayName("Length"), _
    Category("Gradient Brush"), _
    Description("The Length of the Gradient Brush")> _
    Public Property Length() As Integer
        Get
            Return Me.m_Length
        End Get
        Set(ByVal value As Integer)
            ' Negative lengths become 0; there is no upper bound.
            If value >= 0 Then
                Me.m_Length = value
            Else
                Me.m_Length = 0
            End If
            Me.OnChanged()
        End Set
    End Property

    <DisplayName("Angle"), _
    Category("Gradient Brush"), _
    Description("The Angle of the Gradient Brush.")> _
    Public Property Angle() As Integer
        Get
            Return Me.m_Angle
        End Get
        Set(ByVal value As Integer)
            ' Any integer is accepted; the angle is not reduced into 0 to 359.
            Me.m_Angle = value
            Me.OnChanged()
        End Set
    End Property

    <DisplayName("Colors"), _
    Category("Gradient Brush"), _
    Description("The Colors of the Gradient Brush.")> _
    Public Property Colors() As Color()
        Get
            Return Me.m_Colors
        End Get
        Set(ByVal value As Color())
            ' Stores the array reference, so later changes to the caller's array show up here
            ' without OnChanged being raised.
            Me.m_Colors = value
            Me.OnChanged()
        End Set
    End Property

    <DisplayName("Blend"), _
    Category("Gradient Brush"), _
    Description("The Blend of the Gradient Brush.")> _
    Public Property Blend() As Blend
        Get
            Return Me.m_Blend
        End Get
        Set(ByVal value As Blend)
            Me.m_Blend = value
            Me.OnChanged()
        End Set
    End Property

    <DisplayName("Color Blend"), _
    Category("Gradient Brush"), _
    Description("The Color Blend of the Gradient Brush.")> _
    Public Property ColorBlend() As ColorBlend
        Get
            Return Me.m_ColorBlend
        End Get
        Set(ByVal value As ColorBlend)
            Me.m_ColorBlend = value
            Me.OnChanged()
        End Set
    End Property

    <DisplayName("Brush Type"), _
    Category("Gradient Brush"), _
    Description("The Brush Type of the Gradient Brush.")> _
    Public Property BrushType() As Gradient.BrushTypes
        Get
            Return Me.m_BrushType
        End Get
        Set(ByVal value As Gradient.BrushTypes)
            Me.m_BrushType = value
            Me.OnChanged()
        End Set
    End Property

    <DisplayName("Wrap Mode"), _
    Category("Gradient Brush"), _
    Description("The Wrap Mode of the Gradient Brush.")> _
    Public Property WrapMode() As WrapMode
        Get
            Return Me.m_WrapMode
        End Get
        Set(ByVal value As WrapMode)
            Me.m_WrapMode = value
            Me.OnChanged()
        End Set
    End Property

#End Region

#Region " Copy and Compare "

    ''' <summary>
    ''' Builds the copy through the property setters, so each assignment clamps again and raises
    ''' OnChanged on the new object. Colors, Blend and ColorBlend are references shared with this
    ''' object, so changing their contents affects both.
    ''' </summary>
    Public Function Copy() As Gradient
        Dim _TmpGradient As New Gradient
        With _TmpGradient
            .Enabled = Me.m_Enabled
            .CenterColor = Me.m_CenterColor
            .EndColor = Me.m_EndColor
            .EndAlpha = Me.m_EndAlpha
            .Length = Me.m_Length
            .Angle = Me.m_Angle
            .EndColorPosition = Me.m_EndColorPosition
            .Colors = Me.m_Colors
            .Blend = Me.m_Blend
            .ColorBlend = Me.m_ColorBlend
            .BrushType = Me.m_BrushType
            .WrapMode = Me.m_WrapMode
        End With
        Return _TmpGradient
    End Function

    ''' <summary>
    ''' Writes the fields directly, so this object raises no OnChanged and no clamping is applied.
    ''' The same three reference members end up shared, and passing Nothing throws when the first
    ''' member is read.
    ''' </summary>
    Public Sub Copy(ByVal Gradient As Gradient)
        With Gradient
            Me.m_Enabled = .Enabled
            Me.m_CenterColor = .CenterColor
            Me.m_EndColor = .EndColor
            Me.m_EndAlpha = .EndAlpha
            Me.m_Length = .Length
            Me.m_Angle = .Angle
            Me.m_EndColorPosition = .EndColorPosition
            Me.m_Colors = .Colors
            Me.m_Blend = .Blend
            Me.m_ColorBlend = .ColorBlend
            Me.m_BrushType = .BrushType
            Me.m_WrapMode = .WrapMode
        End With
    End Sub

    ''' <summary>
    ''' Returns "True" or "False", which an expandable property grid row shows as its collapsed
    ''' text.
    ''' </summary>
    Public Overrides Function ToString() As String
        Return Me.Enabled.ToString
    End Function
#End Region

    ''' <summary>
    ''' Selects the kind of gradient brush; Linear is the default set in m_BrushType.
    ''' </summary>
    Public Enum BrushTypes
        Linear
        Path
    End Enum

End Class
