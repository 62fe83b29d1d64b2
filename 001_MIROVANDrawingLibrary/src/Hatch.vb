' Holds the enabled flag, style and colour for a hatch brush, and each setter reports the edit
' through the Changed event. The ExpandableObjectConverter attribute lets a property grid expand
' it into these three fields, and ToString supplies the collapsed summary.
Imports System.Xml.Serialization
Imports System.ComponentModel
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports System.Drawing.Text
<Serializable()>
<TypeConverter(GetType(ExpandableObjectConverter))> _
Public Class Hatch
    Private m_Enabled As Boolean
    Private m_Style As HatchStyle
    Private m_Color As Color = Color.Black

    Public Event Changed()

    <Description("Enable the Hatch Brush."), Category("Hatch"), DisplayName("Enabled")> _
    Public Property Enabled() As Boolean
        Get
            Return m_Enabled
        End Get
        Set(ByVal value As Boolean)
            Me.m_Enabled = value
            OnChanged()
        End Set
    End Property

    <Category("Hatch"), NotifyParentProperty(True), Description("The Style for the Hatch Brush."), DisplayName("Style")> _
    Public Property Style() As HatchStyle
        Get
            Return Me.m_Style
        End Get
        Set(ByVal value As HatchStyle)
            Me.m_Style = value
            OnChanged()
        End Set
    End Property

    <DisplayName("Color"), Category("Hatch"), Description("The Hatch Brush Color.")> _
    Public Property Color() As Color
        Get
            Return Me.m_Color
        End Get
        Set(ByVal value As Color)
            Me.m_Color = value
            OnChanged()
        End Set
    End Property

    ''' <summary>
    ''' Values go through the property setters, so the new instance raises Changed three times,
    ''' before any handler can be attached to it.
    ''' </summary>
    Public Function Copy() As Hatch
        Dim h As New Hatch()

        With h
            .Enabled = Me.m_Enabled
            .Color = m_Color
            .Style = m_Style
        End With

        Return h
    End Function

    ''' <summary>
    ''' Every setter ends here, so subscribers hear about each single field edit.
    ''' </summary>
    Public Sub OnChanged()
        RaiseEvent Changed()
    End Sub

    ''' <summary>
    ''' A collapsed grid row therefore shows only True or False.
    ''' </summary>
    Public Overrides Function ToString() As String
        Return Enabled.ToString
    End Function

End Class
