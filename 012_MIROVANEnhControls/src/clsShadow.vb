' Holds a shape shadow's colour, width and position, and raises PropertyChanged from the Width,
' Color and Postion setters. The colour is stored both as a Color for the property grid and as an
' HTML string for XML serialization. Each property setter updates the other form through
' ColorTranslator. ShadowConverter, named in the TypeConverter attribute, lets the grid expand a
' Shadow into these properties.
Imports MIROVAN.EnhControls
Imports System.ComponentModel
Imports System.Xml.Serialization

<Serializable()> _
<TypeConverter(GetType(ShadowConverters.ShadowConverter))> _
Public Class Shadow
    Inherits BaseProperties

#Region "Events"
    Public Event PropertyChanged(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs)
#End Region

#Region "Propiedades Privadas"
    Private _strColor As String
    ''' <summary>
    ''' The initial 5 matches DefaultValue(5) on Width, so a designer treats an unchanged width as
    ''' default and leaves it out of generated code.
    ''' </summary>
    Private _intWidth As Integer = 5
    Private _clrColor As Color
    Private _enmPosition As ShadowPositions
#End Region

#Region " Constructors "
    Public Sub New()

    End Sub
    ''' <summary>
    ''' Fields are set directly. No PropertyChanged is raised, and ColorString is kept in step
    ''' with the given colour.
    ''' </summary>
    Public Sub New(ByVal c As Color, ByVal t As ShadowPositions, ByVal w As Short)
        ' The Short width widens to Integer without loss, so any Short, negatives included, is
        ' stored.
        _intWidth = w
        _clrColor = c
        _strColor = ColorTranslator.ToHtml(c)
        _enmPosition = t
    End Sub

    ''' <summary>
    ''' Same field assignments as the three-argument form, with Enabled, inherited from
    ''' BaseProperties, set first.
    ''' </summary>
    Public Sub New(ByVal e As Boolean, ByVal c As Color, ByVal t As ShadowPositions, ByVal w As Short)
        Me.Enabled = e
        _intWidth = w
        _clrColor = c
        _strColor = ColorTranslator.ToHtml(c)
        _enmPosition = t
    End Sub
#End Region

#Region "Ppropiedades Públicas"
    <DefaultValue(5)> _
    <Browsable(True), Description("The Border Width for Shape Shadow.")> _
    <NotifyParentProperty(True)> _
   Public Property Width() As Integer
        Get
            Return Me._intWidth
        End Get
        Set(ByVal Value As Integer)
            ' No range check is made: zero or negative widths are stored and announced like any
            ' other value.
            Me._intWidth = Value
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(String.Empty))
        End Set
    End Property

    ''' <summary>
    ''' Returns or sets the Color.
    ''' </summary>
    <XmlIgnore()> _
      <Description("The Color for the Shape Shadow.")> _
      <Browsable(True)> _
      <NotifyParentProperty(True)> _
    Public Property Color() As Color
        Get
            Return Me._clrColor
        End Get
        Set(ByVal Value As Color)
            Me._clrColor = Value
            ' ToHtml drops alpha, so Color.FromArgb(100, 0, 0, 0) is serialized as "#000000" and
            ' reads back opaque.
            Me._strColor = ColorTranslator.ToHtml(Value)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(String.Empty))
        End Set
    End Property

    <Browsable(False)> _
    Public Property ColorString() As String
        Get
            Return Me._strColor
        End Get
        Set(ByVal Value As String)
            ' Sets both fields without raising PropertyChanged; text FromHtml cannot read makes it
            ' throw after _strColor has already been replaced.
            Me._strColor = Value
            Me._clrColor = ColorTranslator.FromHtml(Me._strColor)
        End Set
    End Property

    ''' <summary>
    ''' Returns or sets the Shadow Position
    ''' </summary>
    <Browsable(True)> _
   <Description("The Shape Shadow position.")> _
   <NotifyParentProperty(True)> _
    <DefaultValue(0)> _
    Public Property Postion() As ShadowPositions
        Get
            ' The DefaultValue of 0 matches what _enmPosition holds when no constructor assigns
            ' it.
            Return Me._enmPosition
        End Get
        Set(ByVal Value As ShadowPositions)
            Me._enmPosition = Value
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(String.Empty))
        End Set
    End Property
#End Region

End Class

Namespace Global.ShadowConverters
''' <summary>
''' Has no members of its own, so it behaves exactly like ExpandableObjectConverter.
''' </summary>
Friend Class ShadowConverter
    Inherits ExpandableObjectConverter

    Public Sub New()

    End Sub
End Class
End Namespace
