' Defines the designer-facing parts of a clock control. PaintAttributes holds a paint mode (pen or
' brush), a width and a colour, and builds the GDI+ Pen and Brush from them only when they are
' first read. Symbol derives from ClockElement and carries the text, font, offset, orientation,
' style and text rendering hint of a clock label. Each of the two classes is linked to its
' converter through TypeConverterAttribute, so a property grid shows an instance as an expandable
' node of its sub-properties. Symbol disposes its font only when it created that font itself,
' which m_OwnsFont records.
Imports System.ComponentModel
Imports System.Drawing.Design

Imports System.Drawing.Drawing2D
Imports System.ComponentModel.Design

    <Serializable()> _
<TypeConverterAttribute(GetType(PaintAttributesConverter))> _
    Public Class PaintAttributes
        Inherits Object

        ''' <summary>
        ''' Paint mode that Equals compares and GetHashCode mixes in. The PaintObject constructors
        ''' store it as given, and the colour constructor always sets Brush.
        ''' </summary>
        Private m_PaintObject As PaintObject
        ''' <summary>
        ''' Width passed to the Pen constructor. The Pen getter compares it with the cached pen's
        ''' width to decide whether to rebuild the pen.
        ''' </summary>
        Private m_PenWidth As Single

        ''' <summary>
        ''' NonSerialized on an event applies to its backing delegate, so subscribers are not
        ''' written out with the object.
        ''' </summary>
        <NonSerialized()> _
        Public Event PropertyChanged As PropertyChangedEventHandler
        ''' <summary>
        ''' NotifyParentProperty makes the property grid refresh the owning property's entry when
        ''' this sub-property changes. This matters because the converter shows the object as
        ''' expandable.
        ''' </summary>
        <Description("Indicates the paint object (Pen or Brush) for the element.")> _
      <NotifyParentProperty(True)> _
      <DefaultValue(GetType(PaintObject), "Brush")> _
      Public Property PaintObject() As PaintObject
            Get
                Return Me.m_PaintObject
            End Get
            Set(ByVal value As PaintObject)
                Me.m_PaintObject = value
            End Set
        End Property
        ''' <summary>
        ''' The default of 1F matches the width the one-argument constructor sets, so the designer
        ''' treats 1 as unmodified.
        ''' </summary>
        <DefaultValue(1F)> _
        <NotifyParentProperty(True)> _
        <Description("Indicates the paint pen's width for the element.")> _
        Public Property PenWidth() As Single
            Get
                Return m_PenWidth
            End Get
            Set(ByVal value As Single)
                m_PenWidth = value
            End Set
        End Property
        ''' <summary>
        ''' Width starts at 1. In this constructor and the next one, the colour keeps the Color
        ''' structure's default value.
        ''' </summary>
        Public Sub New(ByVal e As PaintObject)
            Me.m_PaintObject = e
            Me.m_PenWidth = 1
        End Sub
        Public Sub New(ByVal e As PaintObject, ByVal p As Single)
            Me.m_PaintObject = e
            Me.m_PenWidth = p
        End Sub
        ''' <summary>
        ''' The attributes a clock element paints with: its colour and its width, as pen or brush.
        ''' </summary>
        Public Sub New(ByVal color As Color, ByVal width As Single)
            ' The mode is fixed to Brush here, which matches the DefaultValue declared on
            ' PaintObject.
            Me.m_PaintObject = PaintObject.Brush
            Me.m_PenWidth = width
            Me.m_Color = color
        End Sub

        ''' <summary>
        ''' Colour used by both Pen and Brush. Only the colour constructor assigns it.
        ''' </summary>
        Private m_Color As Color
        ''' <summary>
        ''' The cached GDI+ objects are NonSerialized. After deserialization they are Nothing, and
        ''' the getters recreate them on first use.
        ''' </summary>
        <NonSerialized()> Private m_Pen As Pen
        <NonSerialized()> Private m_Brush As Brush

        ''' <summary>
        ''' The pen that outlines the element, in its colour and PenWidth; made once and remade when
        ''' PenWidth changes.
        ''' </summary>
        <Browsable(False)> _
        Public ReadOnly Property Pen() As Pen
            Get
                ' The pen is rebuilt when none is cached or PenWidth has changed since it was
                ' made. For example, a pen built at width 1 with PenWidth later set to 2.5 gives 1
                ' <> 2.5, so a new pen of width 2.5 replaces it.
                If m_Pen Is Nothing OrElse m_Pen.Width <> m_PenWidth Then
                    ' The old pen is disposed before its reference is dropped, so its handle is
                    ' released now rather than at finalization.
                    If m_Pen IsNot Nothing Then m_Pen.Dispose()
                    m_Pen = New Pen(m_Color, m_PenWidth)
                End If
                Return m_Pen
            End Get
        End Property

        ''' <summary>
        ''' The brush that fills the element, in its colour.
        ''' </summary>
        <Browsable(False)> _
        Public ReadOnly Property Brush() As Brush
            Get
                ' The brush is built on first read and never replaced afterwards, because m_Color
                ' does not change after construction.
                If m_Brush Is Nothing Then m_Brush = New SolidBrush(m_Color)
                Return m_Brush
            End Get
        End Property
        ''' <summary>
        ''' TryCast returns False for Nothing or any other type. Two instances are equal when mode,
        ''' width and colour all match, and the cached pen and brush are not compared.
        ''' </summary>
        Public Overrides Function Equals(ByVal obj As Object) As Boolean
            Dim other As PaintAttributes = TryCast(obj, PaintAttributes)
            If other Is Nothing Then Return False
            Return Object.Equals(Me.m_PaintObject, other.m_PaintObject) AndAlso Me.m_PenWidth = other.m_PenWidth AndAlso Me.m_Color = other.m_Color
        End Function

        ''' <summary>
        ''' The three field hashes are XORed, so instances that Equals treats as equal get equal
        ''' hashes.
        ''' </summary>
        Public Overrides Function GetHashCode() As Integer
            Return Me.m_PaintObject.GetHashCode() Xor Me.m_PenWidth.GetHashCode() Xor Me.m_Color.GetHashCode()
        End Function
        Protected Overridable Sub OnPropertyChanged(ByVal e As PropertyChangedEventArgs)
            RaiseEvent PropertyChanged(Me, e)
        End Sub
    End Class
    ''' <summary>
    ''' As an ExpandableObjectConverter, it lets the property grid list a PaintAttributes value's
    ''' sub-properties under a collapsible node.
    ''' </summary>
    Public Class PaintAttributesConverter
        Inherits ExpandableObjectConverter
        Public Overrides Function CanConvertTo(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal destinationType As System.Type) As Boolean
            ' Conversion to PaintAttributes itself is reported as supported. Any other target type
            ' falls back to the base converter's rules.
            If destinationType Is GetType(PaintAttributes) Then Return True
            Return MyBase.CanConvertTo(context, destinationType)
        End Function
        Public Overrides Function ConvertTo(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object, ByVal destinationType As System.Type) As Object
            Return Nothing
        End Function
    End Class
    Public Class PercentageConverter
        Inherits TypeConverter
        ''' <summary>
        ''' Strings are declared as an accepted source type. Any other source type defers to
        ''' TypeConverter's default answer.
        ''' </summary>
        Public Overrides Function CanConvertFrom(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal sourceType As System.Type) As Boolean
            If sourceType Is GetType(String) Then Return True
            Return MyBase.CanConvertFrom(context, sourceType)
        End Function
        Public Overrides Function ConvertFrom(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object) As Object
            Return Nothing
        End Function
        Public Overrides Function ConvertTo(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object, ByVal destinationType As System.Type) As Object
            Return Nothing
        End Function
    End Class
    ''' <summary>
    ''' A text label element of the clock. DefaultProperty("Text") makes the designer select Text
    ''' first when the element is chosen.
    ''' </summary>
    <Serializable()> _
       <TypeConverterAttribute(GetType(SymbolConverter)), _
       DefaultProperty("Text")> _
    Public Class Symbol
        Inherits ClockElement

        Private ReadOnly m_nSymbols As Int32 = 7 * 5 + 5
        Private Shared ReadOnly m_SymbolsRoman() As String = New String() {"", "", "", "", "", "", "", "", "", "", "", ""}
        Private Shared ReadOnly m_SymbolsArabic() As String = New String() {"", "", "", "", "", "", "", "", "", "", "", ""}

        Private m_Text As String
        ''' <summary>
        ''' Font the symbol draws with. Whether Dispose releases it depends on m_OwnsFont.
        ''' </summary>
        Private m_Font As Font
        ''' <summary>
        ''' The ownership flag is NonSerialized, so it reads False after deserialization, and a
        ''' deserialized Symbol leaves its font undisposed.
        ''' </summary>
        <NonSerialized()> _
        Private m_OwnsFont As Boolean
        Private m_Offset As Point
        Private m_Upright As Boolean
        <NonSerialized()> _
        Private _RecreateBuffer As Boolean
        Private m_Style As SymbolStyle
        Private m_Rendering As System.Drawing.Text.TextRenderingHint
        <Description("Indicates the element's text."), _
        DefaultValue(""), _
        Category("Appearance")> _
        Public Property Text() As String
            Get
                Return Me.m_Text
            End Get
            Set(ByVal value As String)
                Me.m_Text = value
            End Set
        End Property

        ''' <summary>
        ''' Gets or sets the FontAttributes of the symbol.
        ''' </summary>
        <DefaultValue(GetType(Font), "Engravers MT, 9.75pt, style=Bold")> _
        <Description("Indicates the element's Font.")> _
        <Category("Appearance")> _
        Public Property Font() As Font
            Get
                Return Me.m_Font
            End Get
            Set(ByVal value As Font)
                ' A font assigned from outside is treated as the caller's. The next line clears
                ' ownership, so Dispose will no longer release m_Font.
                Me.m_Font = value
                Me.m_OwnsFont = False
            End Set
        End Property
        <DefaultValue(GetType(Point), "0,0")> _
        <Category("Layout"), Description("Indicates the element's offset from the clock's center point (assuming the clock's center at {0, 0}).")> _
        Public Property Offset() As Point
            Get
                Return Me.m_Offset
            End Get
            Set(ByVal value As Point)
                Me.m_Offset = value
            End Set
        End Property

        ''' <summary>
        ''' Gets or sets whether the symbol is printed in vertical direction.
        ''' </summary>
        <Description("Indicates whether the element is printed in vertical position.")> _
        <Category("Appearance")> _
        <DefaultValue(True)> _
        Public Property Upright() As Boolean
            Get
                Return Me.m_Upright
            End Get
            Set(ByVal value As Boolean)
                Me.m_Upright = value
            End Set
        End Property
        <Description("Indicates the element's style. If the style is 'Custom', than the 'CustomSymbolPainting' event should be handled.")> _
      <DefaultValue(GetType(SymbolStyle), "Numeric"), _
      Category("Appearance")> _
        Public Property Style() As SymbolStyle
            Get
                Return Me.m_Style
            End Get
            Set(ByVal value As SymbolStyle)
                Me.m_Style = value
            End Set
        End Property
        <Category("Appearance"), _
      DefaultValue(GetType(System.Drawing.Text.TextRenderingHint), "SystemDefault"), _
      Description("Indicates the element's rendering mode.")> _
      Public Property Rendering() As System.Drawing.Text.TextRenderingHint
            Get
                Return Me.m_Rendering
            End Get
            Set(ByVal value As System.Drawing.Text.TextRenderingHint)
                Me.m_Rendering = value
            End Set
        End Property



        ''' <summary>
        ''' Gets the symbol index.
        ''' </summary>
        <Browsable(False)> _
        Protected Friend ReadOnly Property Index() As Integer
            Get
                Return -1
            End Get
        End Property

        ' Must have parameterless constructor for standby visual design
        Public Sub New()
            MyBase.New()
            Me.m_Text = String.Empty
            ' This font is created here, so the next line marks it as owned and Dispose will
            ' release it.
            Me.m_Font = New Font("Engravers MT", 9.75F, FontStyle.Bold)
            Me.m_OwnsFont = True
            ' New Point is (0,0), which matches the "0,0" DefaultValue on Offset.
            Me.m_Offset = New Point
            ' Upright starts True, which matches its DefaultValue(True).
            Me.m_Upright = True
            Me.m_Rendering = Drawing.Text.TextRenderingHint.SystemDefault
        End Sub
        Public Sub New(ByVal Text As String, _
                 ByVal radius As Single, ByVal size As Single, ByVal length As Single, _
                 ByVal angle As Integer, ByVal Offset As Point)
            ' Only Text, size and Offset come from the arguments. Text is passed as both the text
            ' and the Alignment argument, and every other slot gets a fixed value: the Engravers
            ' MT bold font, black, angle 1, visible, not upright, Nothing for Style and Clock,
            ' width and length 1, and the system default rendering.
            Me.New(Text, size, Text, New Font("Engravers MT", 9.75F, FontStyle.Bold), Color.Black, Offset, 1, True, False, Nothing, 1, 1, Drawing.Text.TextRenderingHint.SystemDefault, Nothing)

        End Sub
        ' Used for creating Symbols at runtime.
        Public Sub New(ByVal _Text As String, _
                  ByVal Size As Single, _
                  ByVal Alignment As String, _
                  ByVal FontAttributes As Font, _
                  ByVal ForeColor As Color, _
                  ByVal Offset As Point, _
                  ByVal Angle As Integer, _
                  ByVal Visible As Boolean, _
                  ByVal Upright As Boolean, _
                  ByVal Style As SymbolStyle, _
                  ByVal Width As Single, _
                  ByVal Length As Single, _
                  ByVal Rendering As System.Drawing.Text.TextRenderingHint, _
                  ByVal Clock As Object)

            ' Set basic properties.
            MyBase.New()

            ' Set properties based on input paramters-
            Me.m_Text = _Text
            ' The font is stored as given and m_OwnsFont stays at its default of False, so Dispose
            ' never releases a font passed in through this constructor.
            Me.m_Font = FontAttributes
            Me.m_Offset = Offset
            Me.m_Upright = Upright
            Me.m_Style = Style
            Me.m_Rendering = Rendering
        End Sub
        ' Draws the symbol.

        Friend Overrides Sub Paint(ByVal e As PaintEventArgs)
        End Sub
        ' Free up resources when disposed.
        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            ' Managed resources are released only on an explicit Dispose (disposing True), and the
            ' font only when this symbol owns it and it is present. The base class then releases
            ' its own resources in both cases.
            If disposing Then
                If Me.m_OwnsFont AndAlso Me.m_Font IsNot Nothing Then
                    Me.m_Font.Dispose()
                End If
            End If
            MyBase.Dispose(disposing)
        End Sub
    End Class
    Public Class SymbolConverter
        Inherits ExpandableObjectConverter
        Public Overrides Function CanConvertTo(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal destinationType As System.Type) As Boolean
            ' Conversion to Symbol itself is reported as supported. Any other target type falls
            ' back to the expandable converter's base rules.
            If destinationType Is GetType(Symbol) Then Return True
            Return MyBase.CanConvertTo(context, destinationType)
        End Function
        Public Overrides Function ConvertTo(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object, ByVal destinationType As System.Type) As Object
            Return Nothing
        End Function
    End Class
