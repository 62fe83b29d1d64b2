Imports System.ComponentModel

''' <summary>
''' An outline that can be switched on and off and drawn with a gradient pen. Outline adds
''' Behind; Border3D is the canvas's frame.
''' </summary>
<Serializable(), TypeConverter(GetType(ExpandableObjectConverter))> _
Public Class Border
    Inherits Element

    Private m_Enabled As Boolean
    Private m_Gradient As New Gradient

    Public Sub New()
    End Sub

    Public Sub New(ByVal Enabled As Boolean)
        m_Enabled = Enabled
    End Sub

    <Category("Border"), DisplayName("Enabled"), Description("Enable the Border.")> _
    Public Property Enabled() As Boolean
        Get
            Return m_Enabled
        End Get
        Set(ByVal value As Boolean)
            m_Enabled = value
            OnChanged()
        End Set
    End Property

    <Category("Border"), DisplayName("Gradient"), Description("The Gradient of the Border Pen.")> _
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
    ''' A new border with the same setting and its own copy of the gradient.
    ''' </summary>
    Public Function Copy() As Border
        Dim b As New Border(m_Enabled)
        If m_Gradient IsNot Nothing Then b.m_Gradient = m_Gradient.Copy()
        Return b
    End Function

    ''' <summary>
    ''' Takes the setting and a copy of the gradient of another border.
    ''' </summary>
    Public Sub Copy(ByVal Border As Border)
        m_Enabled = Border.Enabled
        If Border.Gradient IsNot Nothing Then m_Gradient = Border.Gradient.Copy() Else m_Gradient = Nothing
    End Sub

    Public Overrides Function ToString() As String
        Return m_Enabled.ToString()
    End Function

End Class

''' <summary>
''' The frame of the canvas, drawn around the drawing area.
''' </summary>
<Serializable(), TypeConverter(GetType(ExpandableObjectConverter))> _
Public Class Border3D
    Inherits Border

    Public Sub New()
    End Sub

    Public Sub New(ByVal Enabled As Boolean)
        MyBase.New(Enabled)
    End Sub

End Class
