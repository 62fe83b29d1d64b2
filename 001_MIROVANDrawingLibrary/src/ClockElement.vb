#Region "Imports directives"
Imports System.Reflection
Imports System.Drawing.Drawing2D
Imports System.ComponentModel
#End Region

#Region "ClockElement"
''' <summary>
''' Represents a base abstract class of custom clock element.
''' </summary>
''' <remarks>It is the base class to create derived user-defined element classes.</remarks>
<Serializable(), TypeConverter(GetType(ElementConverter)), DefaultProperty("Color")> _
Public MustInherit Class ClockElement
    Implements IDisposable

#Region "Fields"
    ''' <summary>
    ''' With the parameterless constructor every field keeps its type default: empty name and
    ''' colour, not visible, and both radii zero.
    ''' </summary>
    Private _name As String, _color As Color, _visible As Boolean, _relativeRadius, _clockRadius As Single
    Private ReadOnly _angle As Single
    <NonSerialized()> Private _tag As Object
    Private disposedValue As Boolean 'to detect redundant calls
#End Region

#Region "Properties"
    ''' <summary>
    ''' Gets the radius of the element.
    ''' </summary>
    ''' <remarks>It can be the rendering region for the element.</remarks>
    <Browsable(False)> _
    Public ReadOnly Property Radius() As Single
        Get
            ' The element's radius in pixels. A clock radius of 100 and a relative radius of
            ' 0.8 give 80.
            Return _clockRadius * _relativeRadius
        End Get
    End Property

    ''' <summary>
    ''' Gets the name of the clock element.
    ''' </summary>
    ''' <remarks>The element's name is the unique identifier among elements in the collection.</remarks>
    <Browsable(False)> _
    Public ReadOnly Property Name() As String
        Get
            Return _name
        End Get
    End Property

    ''' <summary>
    ''' Gets the pivotal point of the clock element.
    ''' </summary>
    ''' <remarks>It is the origin of all computations.</remarks>
    <Browsable(False)> _
    Public ReadOnly Property PivotalPoint() As PointF
        Get
            ' This is the centre of a square that is 2 × ClockRadius pixels wide, with pixels
            ' numbered from 0. A clock radius of 100 gives (99.5, 99.5).
            Dim p As PointF = New PointF(_clockRadius - 0.5F, _clockRadius - 0.5F)

            Return p
        End Get
    End Property

    ''' <summary>
    ''' Gets or sets the clock's radius.
    ''' </summary>
    ''' <remarks>This property value along with the element's relative radius determines the element's radius.
    ''' The value should be greater than 0 to make the element apparent.</remarks>
    <Browsable(False)> _
    Protected Friend Property ClockRadius() As Single
        Get
            Return _clockRadius
        End Get
        Set(ByVal value As Single)
            ' Assigning the current value again does nothing and raises no event.
            If _clockRadius <> value Then
                If value < 0 Then
                    Throw New ArgumentOutOfRangeException("clockRadius", value, "The clock's radius must be a positive number.")
                End If

                ' The field is stored before the event is raised, so handlers read the new
                ' radius. Hand rebuilds its outline when it sees "ClockRadius".
                _clockRadius = value
                OnPropertyChanged(New PropertyChangedEventArgs("ClockRadius"))
            End If
        End Set
    End Property

    ''' <summary>
    ''' Gets the element's angle.
    ''' </summary>
    <Browsable(False)> _
    Public Overridable ReadOnly Property Angle() As Single
        Get
            ' Set only by the constructor. Hand overrides this property and does not read it.
            Return _angle
        End Get
    End Property

    ''' <summary>
    ''' Gets or sets the element's relative radius or relative prime length.
    ''' </summary>
    ''' <remarks>When the element is a 'Hand' type, this property indicates the element's relative prime length 
    ''' running from the center of the clock to the end of the element; 
    ''' otherwise, it indicates the element's relative radius running from the center of the clock to the element.
    ''' </remarks>
    <Category("Layout"), DefaultValue(1.0F), _
    TypeConverter(GetType(PercentageConverter)), _
    Description("Indicates either the element's relative radius (from the center point to the element) or relative prime length (starting from the center to the end of the element) that is directly proportional to the clock's radius.") _
    > Public Property RelativeRadius() As Single
        Get
            Return _relativeRadius
        End Get
        Set(ByVal value As Single)
            ' An equal value returns before the range check, so no event is raised for it.
            If _relativeRadius <> value Then
                ' Both ends are allowed. 0.5 means half the clock's radius, shown as 50%
                ' through PercentageConverter.
                If value < 0.0F OrElse value > 1.0F Then
                    Throw New ArgumentOutOfRangeException("relativeRadius", value, "The value should be in the range 0% to 100%.")
                End If

                _relativeRadius = value
                OnPropertyChanged(New PropertyChangedEventArgs("RelativeRadius"))
            End If
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets whether the element's visible.
    ''' </summary>
    <Category("Appearance"), DefaultValue(True), Description("Indicates whether the element is visible.") _
    > Public Property Visible() As Boolean
        Get
            Return _visible
        End Get
        Set(ByVal value As Boolean)
            If _visible <> value Then
                _visible = value
                OnPropertyChanged(New PropertyChangedEventArgs("Visible"))
            End If
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets the element's color.
    ''' </summary>
    <Category("Appearance"), DefaultValue(GetType(Color), "Black"), _
    Description("Indicates the element's color.") _
    > Public Property Color() As Color
        Get
            Return _color
        End Get
        Set(ByVal value As Color)
            ' Color equality also compares the name and known-colour state. A named colour and
            ' an unnamed colour with the same ARGB value therefore count as a change.
            If _color <> value Then
                _color = value
                OnPropertyChanged(New PropertyChangedEventArgs("Color"))
            End If
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets an object that contains data about the element.
    ''' </summary>
    <Description("User-defined data associated with the object."), _
    Browsable(False), DefaultValue(""), _
    TypeConverter(GetType(StringConverter)), _
    Category("Data") _
    > Public Property Tag() As Object
        Get
            ' Tag raises no change event. It is not serialized, so it is Nothing after
            ' deserialization.
            Return _tag
        End Get
        Set(ByVal value As Object)
            _tag = value
        End Set
    End Property
#End Region

#Region "Public members"
    ''' <summary>
    ''' Creates a new element.
    ''' </summary>
    ''' <remarks>Create a new element with default values in it.</remarks>
    Public Sub New()
    End Sub

    ''' <summary>
    ''' Creates a new element.
    ''' </summary>
    ''' <param name="name">The name of the clock element.</param>
    ''' <param name="angle">The angle at which the element is positioned.</param>
    ''' <param name="col">The color of the element.</param>
    ''' <param name="visible">Indicates whether the element is visible.</param>
    ''' <param name="relativeRadius">The radius relative to the clock's radius when the element is pointed radially or the length of the element if pointed linearly from the clock's pivotal point.</param>
    ''' <param name="clockRadius">The clock's radius.</param>
    ''' <param name="tag">The object to associate with the clock element.</param>
    ''' <remarks>Create a new element using the specified parameters.</remarks>
    Protected Sub New(ByVal name As String, ByVal angle As Single, ByVal col As Color, ByVal visible As Boolean, _
                                                         ByVal relativeRadius As Single, ByVal clockRadius As Single, _
                                                         ByVal tag As Object)
        ' Fields are assigned directly. The range checks in the setters are skipped and no
        ' PropertyChanged is raised during construction.
        _name = name
        _angle = angle
        _color = col
        _visible = visible
        _relativeRadius = relativeRadius
        _clockRadius = clockRadius
        _tag = tag
    End Sub

    ''' <summary>
    ''' Each derived element draws itself here. Only code in this assembly can call it.
    ''' </summary>
    Friend MustOverride Sub Paint(ByVal e As PaintEventArgs)


#Region "Events"

#Region "PropertyChanged"
    ''' <summary>
    ''' Handlers are not serialized with the element. A deserialized element starts with no
    ''' subscribers.
    ''' </summary>
    <NonSerialized()> Friend Event PropertyChanged As PropertyChangedEventHandler
    Protected Overridable Sub OnPropertyChanged(ByVal e As PropertyChangedEventArgs)
        RaiseEvent PropertyChanged(Me, e)
    End Sub
#End Region

#Region "ElementPainting/ElementPainted"
    ''' <summary>
    ''' Occurs just before painting the clock element.
    ''' </summary>
    <NonSerialized()> Friend Event ElementPainting As EventHandler(Of PaintEventArgs)
    ''' <summary>
    ''' Raises the <see cref="ElementPainting" /> event.
    ''' </summary>
    ''' <param name="e"><see cref="PaintEventArgs" /> containing data related to this event.</param>
    Protected Overridable Sub OnElementPainting(ByVal e As PaintEventArgs)
        RaiseEvent ElementPainting(Me, e)
    End Sub

    ''' <summary>
    ''' Occurs just after painting the clock element.
    ''' </summary>
    <NonSerialized()> Friend Event ElementPainted As PaintEventHandler
    ''' <summary>
    ''' Raises the <see cref="ElementPainted" /> event.
    ''' </summary>
    ''' <param name="e"><see cref="PaintEventArgs" /> containing data related to this event.</param>
    Protected Overridable Sub OnElementPainted(ByVal e As PaintEventArgs)
        RaiseEvent ElementPainted(Me, e)
    End Sub
#End Region

#End Region

#End Region


#Region "IDisposable Support"
    ' This code added by Visual Basic to correctly implement the disposable pattern.
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        ' Disposing an element also disposes its Tag when the tag implements IDisposable, so
        ' the element is treated as owning the tag.
        If Not Me.disposedValue Then
            If disposing AndAlso _tag IsNot Nothing Then
                If _tag.GetType().GetInterface("IDisposable") IsNot Nothing Then
                    Dim mi As MethodInfo = GetType(IDisposable).GetMethod("Dispose")
                    mi.Invoke(_tag, Nothing)
                End If
            End If
        End If
        ' The flag is set even when disposing is False, so any later call does nothing.
        Me.disposedValue = True
    End Sub

    ' This code added by Visual Basic to correctly implement the disposable pattern.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Do not change this code.  Put cleanup code in Dispose(ByVal disposing As Boolean) above.
        Dispose(True)
        ' Cleanup has already run, so finalization is not needed.
        GC.SuppressFinalize(Me)
    End Sub

#End Region

#Region "ClockElement.SoomthingModes enum"
    ''' <summary>
    ''' Specifies the mode to render a clock element.
    ''' </summary>
    Public Enum SmoothingModes
        ''' Specifies the default mode.
        [Default] = Drawing2D.SmoothingMode.Default
        ''' Specifies rendering of a clock element without antialiasing. <c>High speed rendering.</c>
        HighSpeed = Drawing2D.SmoothingMode.HighSpeed
        ''' Specifies rendering of a clock element with antialiasing into account. <c>High quality rendering.</c>
        HighQuality = Drawing2D.SmoothingMode.HighQuality
        ''' Specifies rendering of a clock element without antialiasing.
        None = Drawing2D.SmoothingMode.None
        ''' Specifies rendering of a clock element with antialiasing into account.
        AntiAlias = Drawing2D.SmoothingMode.AntiAlias
    End Enum
#End Region


End Class
#End Region

''''''''TYPE CONVERTERS'''''''

#Region "ClockElementCollection-related type converters and editors"
''' <summary>
''' Converts clock elements collection a specified type to another.
''' </summary>
Public Class ClockElementArrayConverter
    Inherits TypeConverter

#Region "CanConvertTo method"
    ''' <summary>
    ''' Only conversion to a display string is offered.
    ''' </summary>
    Public Overrides Function CanConvertTo(ByVal context As ITypeDescriptorContext, ByVal destinationType As Type) As Boolean
        Return (destinationType Is GetType(String))
    End Function
#End Region

#Region "ConvertTo method"
    Public Overrides Function ConvertTo(ByVal context As ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object, ByVal destinationType As Type) As Object

        If destinationType Is Nothing Then
            Throw New ArgumentNullException("destinationType")
        End If
        If destinationType Is GetType(String) Then
            ' Types are matched exactly. An array of 12 markers shows as "Collection (12)".
            ' Any other array type goes to the base converter.
            If value.GetType Is GetType(Marker()) Then
                Dim markers As Marker() = DirectCast(value, Marker())
                Return "Collection (" & markers.Length & ")"
            ElseIf value.GetType Is GetType(Symbol()) Then
                Dim symbols As Symbol() = DirectCast(value, Symbol())
                Return "Collection (" & symbols.Length & ")"
            End If
        End If
        Return MyBase.ConvertTo(context, culture, value, destinationType)
    End Function
#End Region
End Class
#End Region


#Region "ClockElement-related type converters"
#Region "ElementConverter (converts an instance of  ClockElement to a specified type)"
''' <summary>
''' Conversts an instance of  <see cref="ClockElement" /> to a specified type.
''' </summary>
''' <remarks>Provides a unified way of converting any <see cref="ClockElement" /> types to other data types.
''' This is also required by PropertyGrid control to display custom string formatting for elements.</remarks>
Public Class ElementConverter
    Inherits ExpandableObjectConverter

    ''' <summary>
    ''' Overloads the CanConvertTo method of the TypeConverter class.
    ''' Returns whether this converter can convert a clock elment to a specified type.
    ''' </summary>
    ''' <param name="context">An ITypeDescriptorContext that provides a format context.</param>
    ''' <param name="destinationType">A Type that represents the type you want to convert to.</param>
    ''' <returns>true if this converter can convert a clock element to the type specified by the destinationType parameter; otherwise, false.</returns>
    Public Overloads Overrides Function CanConvertTo(ByVal context As ITypeDescriptorContext, ByVal destinationType As Type) As Boolean
        Return (destinationType Is GetType(String))
    End Function

    ''' <summary>
    ''' Overloads the ConvertTo method of the TypeConverter class.
    ''' Converts a clock element to a specified type.
    ''' </summary>
    ''' <param name="context">An ITypeDescriptorContext that provides a format context.</param>
    ''' <param name="culture">A CultureInfo. If a null reference (Nothing in Visual Basic) is passed, the current culture is assumed.</param>
    ''' <param name="value">The object to convert.</param>
    ''' <param name="destinationType">The Type to convert the value parameter to.</param>
    ''' <returns>An object that represents the converted value.</returns>
    Public Overloads Overrides Function ConvertTo(ByVal context As ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object, ByVal destinationType As Type) As Object

        If destinationType Is Nothing Then
            Throw New ArgumentNullException("destinationType")
        End If
        If destinationType Is GetType(String) Then
            ' Types are matched exactly, so a subclass of Hand or Center is not caught here. A
            ' hand with the Regular style shows as "(Regular)".
            If value.GetType Is GetType(Hand) Then
                Dim handElement As Hand = DirectCast(value, Hand)
                Return "(" & handElement.Style.ToString() & ")"
            ElseIf value.GetType Is GetType(Center) Then
                Dim centerElement As Center = DirectCast(value, Center)
                Return "(" & centerElement.Style.ToString() & ")"
            End If
        End If
        ' Other elements and other target types use the default conversion.
        Return MyBase.ConvertTo(context, culture, value, destinationType)
    End Function
End Class
#End Region

#Region "ElementArrayEditor (edits a clock element collection)"
''' <summary>
''' Represents an editor for type <see cref="ClockElementCollection" />.
''' </summary>
''' <remarks>Hides redundant controls in it.</remarks>
Public Class ElementArrayEditor
    Inherits System.ComponentModel.Design.ArrayEditor

    ''' <summary>
    ''' Initializes a new instance of the class.
    ''' </summary>
    ''' <param name="arrayType">The double-dimensional <see cref="Array">array</see> of elements.</param>
    Public Sub New(ByVal arrayType As Type)
        MyBase.new(arrayType)
    End Sub

    ''' <summary>
    ''' The look of the framework's collection form is adjusted after it has been created.
    ''' </summary>
    Protected Overrides Function CreateCollectionForm() As System.ComponentModel.Design.CollectionEditor.CollectionForm

        Dim cf As System.ComponentModel.Design.CollectionEditor.CollectionForm = MyBase.CreateCollectionForm()
        ' The editor opens centred over the window that launched it.
        cf.StartPosition = FormStartPosition.CenterParent

        '''''Store common controls in an auxilery control and hide it'''''
        Dim tlp As Control = cf.Controls("overArchingTableLayoutPanel")
        ' The framework's internal layout panels are looked up by name. Hiding the add/remove
        ' panel means items cannot be added or removed, so the array keeps its length.
        tlp.Controls("addRemoveTableLayoutPanel").Visible = False

        '''''''''Enable displaying help''''''''
        Dim browserField As System.Reflection.FieldInfo = cf.[GetType]().GetField("propertyBrowser", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        ' The property grid is a private field reached through reflection. If it is not found,
        ' the help pane stays hidden and the form is still returned.
        If browserField IsNot Nothing Then
            Dim pg As PropertyGrid = DirectCast(browserField.GetValue(cf), PropertyGrid)
            If pg IsNot Nothing Then
                pg.HelpVisible = True
            End If
        End If

        Return cf
    End Function

    ' You can return false from this method to make the editor 
    ' work like the control's Items property.
    Protected Overloads Overrides Function CanSelectMultipleInstances() As Boolean
        ' Allows several items to be selected and edited together in the editor's list.
        Return True
    End Function
End Class
#End Region

#End Region
