' Holds the state that every drawable clock part shares: a name, a clock radius, a fixed element
' radius, a relative radius, colour, visibility and a tag. Each setter stores its field and then
' calls OnPropertyChanged, which raises PropertyChanged. Subclasses override that hook to react to
' a change before passing it on. Subclasses also supply Paint and release their drawing objects in
' Dispose(Boolean), while ElementConverter makes an element expandable in the property grid.
Imports System.ComponentModel
Imports System.Drawing.Drawing2D
Imports System.Drawing.Design

<Serializable()>
<LicenseProvider(GetType(LicenseTypes.ControlLicenseProvider))>
<TypeConverter(GetType(ElementConverter))>
<DefaultProperty("Color")>
Public MustInherit Class ClockElement
    Implements IDisposable

#Region "Parameterless Constructor"
    Public Sub New()
        ' Defaults: no name, clock radius 0, Color.Empty, visible, and both the relative radius
        ' and the element radius set to 1.
        MyClass.New(String.Empty, 0, Color.Empty, True, 1.0F, 1.0F, Nothing)
    End Sub
#End Region

#Region "Constructors"
    ''' <summary>
    ''' The clock radius and the element radius are separate arguments: radius feeds ClockRadius and
    ''' elementRadius feeds the read-only Radius, so a subclass may pass the same value for both or
    ''' different ones.
    ''' </summary>
    Protected Sub New(
        ByVal name As String, ByVal radius As Single, ByVal color As Color, ByVal visible As Boolean,
        ByVal relativeRadius As Single, ByVal elementRadius As Single, ByVal tag As Object)

        _name = name
        _radius = radius
        _color = color
        _visible = visible
        _relativeRadius = relativeRadius
        _elementRadius = elementRadius
        _tag = tag
    End Sub
#End Region

    ''' <summary>
    ''' NonSerialized keeps subscribers out of the stream when an element is binary-serialized, as
    ''' with the two painting events below.
    ''' </summary>
    <NonSerialized> Friend Shadows Event PropertyChanged As PropertyChangedEventHandler

    Protected Overridable Sub OnPropertyChanged(ByVal e As PropertyChangedEventArgs)
        RaiseEvent PropertyChanged(Me, e)
    End Sub

    <NonSerialized> Friend Event ElementPainting As EventHandler(Of PaintEventArgs)

    Protected Overridable Sub OnElementPainting(ByVal e As PaintEventArgs)
        RaiseEvent ElementPainting(Me, e)
    End Sub

    <NonSerialized> Friend Event ElementPainted As PaintEventHandler
    Protected Overridable Sub OnElementPainted(ByVal e As PaintEventArgs)
        RaiseEvent ElementPainted(Me, e)
    End Sub

    Friend MustOverride Sub Paint(ByVal e As PaintEventArgs)

    Private ReadOnly _elementRadius As Single
    ''' <summary>
    ''' Returns the element radius given to the constructor, not ClockRadius, and it cannot change
    ''' after construction.
    ''' </summary>
    <Browsable(False)> Public ReadOnly Property Radius As Single
        Get
            Return _elementRadius
        End Get
    End Property

    Private _name As String
    <Browsable(False)> Public ReadOnly Property Name As String
        Get
            Return _name
        End Get
    End Property

    ''' <summary>
    ''' Always the origin, so elements put their centre at (ClockRadius, ClockRadius): with
    ''' ClockRadius 100 the centre is (100, 100).
    ''' </summary>
    <Browsable(False)> Public ReadOnly Property PivotalPoint() As PointF
        Get
            Return PointF.Empty
        End Get
    End Property

    Private _radius As Single
    <Browsable(False)> Protected Friend Property ClockRadius As Single
        Get
            Return _radius
        End Get
        Set(ByVal value As Single)
            ' The change is raised even when the new value equals the old one, and the same holds
            ' for every setter in this class.
            _radius = value

            OnPropertyChanged(New PropertyChangedEventArgs("ClockRadius"))
        End Set
    End Property

    <Browsable(False)> Public Overridable ReadOnly Property Angle As Single
        Get
            Return 0.0F
        End Get
    End Property

    Private _relativeRadius As Single
    <DefaultValue(1.0F)>
    <TypeConverter(GetType(PercentageConverter))>
    <Description("Indicates either the element's relative radius (from the center point to the element) or relative prime length (starting from the center to the end of the element) that is directly proportional to the clock's radius.")>
    <Category("Layout")>
    Public Property RelativeRadius As Single
        Get
            Return _relativeRadius
        End Get
        Set(ByVal value As Single)
            ' No range check is made, so negative or very large factors pass straight into the
            ' subclasses' length calculations.
            _relativeRadius = value

            OnPropertyChanged(New PropertyChangedEventArgs("RelativeRadius"))
        End Set
    End Property

    Private _visible As Boolean = True

    <Category("Appearance")>
    <Description("Indicates whether the element is visible.")>
    <DefaultValue(True)>
    Public Property Visible As Boolean
        Get
            Return _visible
        End Get
        Set(ByVal value As Boolean)
            _visible = value

            OnPropertyChanged(New PropertyChangedEventArgs("Visible"))
        End Set
    End Property

    Private _color As Color
    <Category("Appearance")>
    <DefaultValue(GetType(Color), "Black")>
    <Description("Indicates the element's color.")>
    Public Property Color As Color
        Get
            Return _color
        End Get
        Set(ByVal value As Color)
            _color = value

            OnPropertyChanged(New PropertyChangedEventArgs("Color"))
        End Set
    End Property

    ''' <summary>
    ''' NonSerialized, so the tag is lost when an element is serialized; StringConverter lets it be
    ''' edited as text even though Browsable(False) hides it.
    ''' </summary>
    <NonSerialized> Private _tag As Object
    <TypeConverter(GetType(StringConverter))>
    <Description("User-defined data associated with the object.")>
    <DefaultValue("")>
    <Category("Data")>
    <Browsable(False)>
    Public Property Tag As Object
        Get
            Return _tag
        End Get
        Set(ByVal value As Object)
            _tag = value

            OnPropertyChanged(New PropertyChangedEventArgs("Tag"))
        End Set
    End Property

#Region "Public Enums"
    ''' <summary>
    ''' The members keep the numeric order of System.Drawing.Drawing2D.SmoothingMode from Default
    ''' (0) to AntiAlias (4), because Hand and Marker cast this enum straight to SmoothingMode;
    ''' reordering or inserting members would select the wrong mode.
    ''' </summary>
    Public Enum SmoothingModes
        [Default] ' SmoothingMode.Default
        HighSpeed ' SmoothingMode.HighSpeed 
        HighQuality ' SmoothingMode.HighQuality 
        None ' SmoothingMode.None 
        AntiAlias ' SmoothingMode.AntiAlias 
    End Enum
#End Region

#Region "IDisposable Overrides"
    Private disposedValue As Boolean

    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        Me.disposedValue = True
    End Sub


    ''' <summary>
    ''' Calls the overridable Dispose(True) so the subclass frees its paths and matrices, then
    ''' suppresses finalization.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region

End Class

<LicenseProvider(GetType(LicenseTypes.ControlLicenseProvider))>
Public Class ClockElementArrayConverter
    Inherits TypeConverter

    Public Overrides Function CanConvertTo(ByVal context As ITypeDescriptorContext, ByVal destinationType As Type) As Boolean
        Return True
    End Function

    Public Overrides Function ConvertTo(ByVal context As ITypeDescriptorContext, ByVal culture As Globalization.CultureInfo, ByVal value As Object, ByVal destinationType As Type) As Object
        Return Nothing
    End Function
End Class

''' <summary>
''' Expandable in the property grid, so an element's own properties appear as child rows; the
''' collapsed row shows the literal {} whatever the destination type.
''' </summary>
<LicenseProvider(GetType(LicenseTypes.ControlLicenseProvider))>
Public Class ElementConverter
    Inherits ExpandableObjectConverter

    Public Overrides Function CanConvertTo(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal destinationType As System.Type) As Boolean
        Return True
    End Function

    Public Overrides Function ConvertTo(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object, ByVal destinationType As System.Type) As Object
        Return "{}"
    End Function

End Class
