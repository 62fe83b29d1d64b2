' Declares a shape control for the Windows Forms designer: it appears in the toolbox, opens the
' property grid on Type, and groups its settings under a Design category (shape type, fill color,
' rotation, smoothing, compositing quality, background image) and a Styling category holding
' Border, Text, Gradient, Shadow and Hatch objects. The styling objects sit in WithEvents fields
' so their events can be bound here with Handles clauses, and the control can announce its own
' changes through PorpertyChanged. Painting enters through OnPaint, the Resize handler and the two
' public ReDraw overloads, which sit beside private helper methods that each take the Graphics to
' draw on.
Imports System.Windows.Forms
Imports System.Drawing.Drawing2D

Namespace EnhControls


''' <summary>
''' Represent Natives Geometric Shapes of the .Net framework
''' </summary>
<System.ComponentModel.ToolboxItem(True), System.ComponentModel.DefaultProperty("Type")> Public Class EnhShape

    ''' <summary>
    ''' WithEvents lets methods of this class subscribe to these objects' events with Handles
    ''' clauses; replacing a field's object moves those subscriptions to the new instance.
    ''' </summary>
    Private WithEvents m_Shadow As Shadow
    Private WithEvents m_Gradient As Gradient
    Private WithEvents m_Hatch As Hatch
    Private WithEvents m_Text As Text
    Private WithEvents m_Border As Border

    Private _Grp As Drawing.Graphics
    Private _Image As Drawing.Image

    Private m_Shape As Shapes

    ''' <summary>
    ''' Dim at class level declares a Private field, the same access as the Private fields around
    ''' it.
    ''' </summary>
    Dim _Color As Color

    Private m_Smooth As SmoothingMode
    Private m_Angle As Single
    Private m_Quality As System.Drawing.Drawing2D.CompositingQuality

    Private m_Img_Rect As Rectangle

    ''' <summary>
    ''' Raised with the control itself as sender, so a handler can read the changed settings
    ''' straight from the argument.
    ''' </summary>
    Public Event PorpertyChanged(ByVal sender As EnhShape)

    Private padPoints() As Point
    Private linePoints() As Point
    Private upperPoints() As Point
    Private lowerPoints() As Point

    Private Im_Value As Rectangle

    Private Ir_Value As Rectangle
    Private Vm_Value As Rectangle


    Private vd_Region As Region
    Private ud_Region As Region

    ''' <summary>
    ''' Starts False, so a new control begins unselected.
    ''' </summary>
    Private shpr_ShapeSelected As Boolean = False

    Public Sub New()

    End Sub

    ''' <summary>
    ''' The getter returns Nothing, so any caller must check for Nothing before drawing with the
    ''' result.
    ''' </summary>
    Public ReadOnly Property Graphics() As Drawing.Graphics
        Get
            Return Nothing
        End Get
    End Property
    Public ReadOnly Property Image() As Drawing.Image
        Get
            Return Nothing
        End Get
    End Property


    <System.ComponentModel.Browsable(True), System.ComponentModel.DefaultValue(False), System.ComponentModel.Category("Design")>
    <System.ComponentModel.Description("Enable to Draw a Background Image on the Shape.")>
    Public Property Background As Boolean
        Set(ByVal e As Boolean)

        End Set
        Get
            Return True
        End Get
    End Property

    ''' <summary>
    ''' RefreshProperties.Repaint makes the property grid repaint its entries after this value
    ''' changes, so dependent values are shown again.
    ''' </summary>
    <System.ComponentModel.Browsable(True), _
    System.ComponentModel.Category("Design"), _
     System.ComponentModel.RefreshProperties(System.ComponentModel.RefreshProperties.Repaint), _
     System.ComponentModel.Description("The Background Image for the Shape.")> Public Overrides Property BackgroundImage() As Drawing.Image
        Set(ByVal e As System.Drawing.Image)

        End Set
        Get
            Return Nothing
        End Get
    End Property


    ''' <summary>
    ''' Drawing2D.SmoothingMode is the GDI+ setting applied to a Graphics object, controlling
    ''' antialiasing of lines, curves and filled edges.
    ''' </summary>
    <System.ComponentModel.Category("Design"), _
    System.ComponentModel.Description("Specifies whether smoothing (antialiasing) is applied to lines and curves and the edges of filled areas."), _
    System.ComponentModel.Browsable(True)> _
     Public Property Smoothing() As Drawing2D.SmoothingMode
        Set(ByVal e As Drawing2D.SmoothingMode)

        End Set
        Get
            Return Nothing
        End Get
    End Property

    ''' <summary>
    ''' The Rotation Angle For Draw any Shape 
    ''' </summary>
    <System.ComponentModel.DisplayName("Rotation"), System.ComponentModel.Category("Design"), System.ComponentModel.Description("The Rotation Angle for the Shape."), System.ComponentModel.Browsable(True), System.ComponentModel.RefreshProperties(System.ComponentModel.RefreshProperties.Repaint)> Public Property Rotation() As Single
        Set(ByVal value As Single)

        End Set
        Get
            ' Reading Rotation yields 0 whatever was assigned, because the setter keeps nothing.
            Return 0
        End Get
    End Property

    ''' <summary>
    ''' The Shape CompositingQuality Propety
    ''' </summary>
    <System.ComponentModel.Description("The Shape compositing Quality."), System.ComponentModel.Category("Design"), _
    System.ComponentModel.Browsable(True), System.ComponentModel.NotifyParentProperty(True)> _
    Public Property Quality() As Drawing2D.CompositingQuality
        Set(ByVal value As System.Drawing.Drawing2D.CompositingQuality)

        End Set
        Get
            Return Nothing
        End Get
    End Property


    ''' <summary>
    ''' Represents Border properties for Shape
    ''' </summary>
    <System.ComponentModel.Category("Styling"), System.ComponentModel.Description("The Border properties for the Shape."), _
    System.ComponentModel.RefreshProperties(System.ComponentModel.RefreshProperties.Repaint), System.ComponentModel.Browsable(True)> _
    Public Property Border() As Border
        Set(ByVal value As Border)

        End Set
        Get
            Return Nothing
        End Get
    End Property
    ''' <summary>
    ''' Shadows hides the base class's String Text with this Text object; code that reaches the
    ''' control through a base-class reference still gets the base String property.
    ''' </summary>
    <System.ComponentModel.Browsable(True), System.ComponentModel.Category("Styling"), _
    System.ComponentModel.RefreshProperties(System.ComponentModel.RefreshProperties.Repaint), _
    System.ComponentModel.Description("The Text properties for the Shape.")> _
    Public Shadows Property Text() As Text
        Set(ByVal value As Text)

        End Set
        Get
            Return Nothing
        End Get
    End Property

    ''' <summary>
    ''' Specifies the GradientBrush  for colors and ambient light for the shape
    ''' </summary>
    <System.ComponentModel.Browsable(True), System.ComponentModel.Description("The Gradient properties for the Shape."), _
    System.ComponentModel.Category("Styling"), System.ComponentModel.RefreshProperties(System.ComponentModel.RefreshProperties.Repaint)> _
    Public Property Gradient() As Gradient
        Set(ByVal value As Gradient)

        End Set
        Get
            Return Nothing
        End Get
    End Property

    ''' <summary>
    ''' The Shadow propierties object for the Shape
    ''' </summary>
    <System.ComponentModel.Description("The Shadow properties for the Shape."), _
    System.ComponentModel.RefreshProperties(System.ComponentModel.RefreshProperties.Repaint), System.ComponentModel.Category("Styling"), System.ComponentModel.Browsable(True)> _
    Public Property Shadow() As Shadow
        Set(ByVal value As Shadow)

        End Set
        Get
            Return Nothing
        End Get
    End Property


    ''' <summary>
    ''' Represents Hatch ( Color and Pattern) 
    ''' </summary>
    <System.ComponentModel.Browsable(True), System.ComponentModel.RefreshProperties(System.ComponentModel.RefreshProperties.Repaint), System.ComponentModel.Category("Styling"), System.ComponentModel.Description("The Hatch properties for the Shape.")> Public Property Hatch() As Hatch
        Set(ByVal value As Hatch)

        End Set
        Get
            Return Nothing
        End Get
    End Property

    ''' <summary>
    ''' Specified the Type of Shape.
    ''' </summary>
    <System.ComponentModel.Category("Design"), System.ComponentModel.Browsable(True), System.ComponentModel.DefaultValue(0), System.ComponentModel.Description("The Shape Type.")> Public Property Type() As Shapes
        Set(ByVal e As Shapes)

        End Set
        Get
            Return Nothing
        End Get
    End Property

    ''' <summary>
    ''' Using this Property you can set a color for fill a Shape
    ''' </summary>
    <System.ComponentModel.Browsable(True), System.ComponentModel.Category("Design"), _
    System.ComponentModel.Description("The Fill Color for the Shape."), System.ComponentModel.DisplayName("Fill Color")> _
            Public Property FillColor() As Color
        Set(ByVal e As Color)

        End Set
        Get
            Return Nothing
        End Get
    End Property

    ''' <summary>
    ''' Overloads Overrides replaces the base class's paint handling for every paint message the
    ''' control receives.
    ''' </summary>
    Protected Overloads Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)

    End Sub
    ''' <summary>
    ''' Runs each time the base control raises Resize, including size changes made in the designer.
    ''' </summary>
    Private Sub Me_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize

    End Sub

    Public Sub LoadDefaults()

    End Sub

    ''' <summary>
    ''' By the designer's ShouldSerialize&lt;PropertyName&gt; naming rule, returning True makes the
    ''' designer always write FillColor into generated code, even when it equals a default.
    ''' </summary>
    Public Function ShouldSerializeFillColor() As Boolean
        Return True
    End Function

    ''' <summary>
    ''' Shared, so a color string can be produced without an EnhShape instance.
    ''' </summary>
    Public Shared Function GetHTMLColorString(ByVal color As Color) As String
        Return Nothing
    End Function

    ''' <summary>
    ''' The parameterless overload takes no Graphics, while the overload below draws onto a Graphics
    ''' the caller passes in.
    ''' </summary>
    Public Sub ReDraw()

    End Sub


    ''' <summary>
    ''' ByRef on a reference type lets this method replace the caller's Graphics variable itself,
    ''' not only use the object.
    ''' </summary>
    Public Sub ReDraw(ByRef grp As Drawing.Graphics)

    End Sub

    Private Sub PaintShape()

    End Sub

    Private Sub DrawShadow(ByRef e As System.Drawing.Graphics)

    End Sub

    Private Sub DrawLinesShape(ByRef e As System.Drawing.Graphics)

    End Sub

    Private Sub DrawULine(ByRef e As System.Drawing.Graphics)

    End Sub

    Private Sub DrawULineShape(ByRef e As System.Drawing.Graphics)

    End Sub

    Private Sub DrawAnyOtherShape(ByRef e As System.Drawing.Graphics)

    End Sub

    Private Sub ApplyTransform(ByRef e As System.Drawing.Graphics)

    End Sub

    Private Sub RemoveTranform(ByRef e As System.Drawing.Graphics)

    End Sub

    ''' <summary>
    ''' Unlike the other drawing helpers, this one takes its Graphics ByVal, so it cannot reassign
    ''' the caller's variable.
    ''' </summary>
    Private Sub DrawShape(ByVal e As System.Drawing.Graphics)

    End Sub

    Private Function GetUpperPoints(ByVal rect As Rectangle) As Point()
        ' Returns Nothing, so callers that index the result must check for Nothing first.
        Return Nothing
    End Function

    Private Function GetLowerPoints(ByVal rect As Rectangle) As Point()
        Return Nothing
    End Function

    Private Sub CreateRegions()

    End Sub

    Private Sub ClearRegions()

    End Sub

    Private Sub SelectShape()

    End Sub
    Private Sub UnselectShape()

    End Sub

    Private Sub UpdateImageRect()

    End Sub

    Private Sub UpdateLineRect()

    End Sub

End Class

End Namespace
