Imports System.ComponentModel

''' <summary>
''' The drop shadow of a shape or text: the shape's outline filled again in the shadow colour,
''' or with a gradient, moved by Offset towards the corner that Postion names.
''' </summary>
<Serializable(), TypeConverter(GetType(ExpandableObjectConverter))> _
Public Class Shadow
    Inherits Element

    Public Enum ShadowPositions
        BottomRight
        BottomLeft
        TopRight
        TopLeft
    End Enum

    Private m_Enabled As Boolean
    Private m_Color As Color = Color.Gray
    Private m_Alpha As Integer = 128
    Private m_Offset As New Point(5, 5)
    Private m_Position As ShadowPositions = ShadowPositions.BottomRight
    Private m_Gradient As New Gradient

    <Category("Shadow"), Description("Enable the Shadow.")> _
    Public Property Enabled() As Boolean
        Get
            Return m_Enabled
        End Get
        Set(ByVal value As Boolean)
            m_Enabled = value
            OnChanged()
        End Set
    End Property

    <Category("Shadow"), Description("The Shadow Color.")> _
    Public Property Color() As Color
        Get
            Return m_Color
        End Get
        Set(ByVal value As Color)
            m_Color = value
            OnChanged()
        End Set
    End Property

    ''' <summary>
    ''' Kept in 0..255; 128 lets half of what lies below show through.
    ''' </summary>
    <Category("Shadow"), Description("The Shadow Transparency.")> _
    Public Property Alpha() As Integer
        Get
            Return m_Alpha
        End Get
        Set(ByVal value As Integer)
            m_Alpha = Math.Max(0, Math.Min(255, value))
            OnChanged()
        End Set
    End Property

    ''' <summary>
    ''' The distance in pixels; an empty offset draws no shadow.
    ''' </summary>
    <Category("Shadow"), Description("The Shadow Offset.")> _
    Public Property Offset() As Point
        Get
            Return m_Offset
        End Get
        Set(ByVal value As Point)
            m_Offset = value
            OnChanged()
        End Set
    End Property

    <Category("Shadow"), DisplayName("Position"), Description("The Shadow Position.")> _
    Public Property Postion() As ShadowPositions
        Get
            Return m_Position
        End Get
        Set(ByVal value As ShadowPositions)
            m_Position = value
            OnChanged()
        End Set
    End Property

    <Category("Shadow"), Description("The Shadow Gradient.")> _
    Public Property Gradient() As Gradient
        Get
            Return m_Gradient
        End Get
        Set(ByVal value As Gradient)
            m_Gradient = value
            OnChanged()
        End Set
    End Property

    ''' <summary>
    ''' The shadow colour with its alpha.
    ''' </summary>
    Public Function FromArgb() As Color
        Return Drawing.Color.FromArgb(m_Alpha, m_Color)
    End Function

    ''' <summary>
    ''' A new shadow with the same settings and its own copy of the gradient.
    ''' </summary>
    Public Function Copy() As Shadow
        Dim s As New Shadow
        s.m_Enabled = m_Enabled
        s.m_Color = m_Color
        s.m_Alpha = m_Alpha
        s.m_Offset = m_Offset
        s.m_Position = m_Position
        If m_Gradient IsNot Nothing Then s.m_Gradient = m_Gradient.Copy() Else s.m_Gradient = Nothing
        Return s
    End Function

    Public Overrides Function ToString() As String
        Return m_Enabled.ToString()
    End Function

End Class
