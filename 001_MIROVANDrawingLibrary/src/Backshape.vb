' Defines a rectangular background shape whose border is off by default. It exposes image layout,
' rotate-flip, back colour and transparency for the designer. Its Border property reads and writes
' the same m_Outline object the base class holds, so the constructors' change and the Border
' setting are one state. Copy and CopyFrom duplicate the border through Outline.Copy instead of
' sharing the instance between shapes.
Imports System.Drawing
Imports System.ComponentModel.Design
Imports System.ComponentModel
Imports System.Xml.Serialization

<Serializable()> _
Public Class Backshape
    Inherits Shape

#Region "Constructors"

    Public Sub New()
        MyBase.New()
        ' Disabled before endMoveRedim runs, so a new back shape starts without a visible border.
        Me.m_Outline.Enabled = False
        Me.endMoveRedim()
    End Sub

    Public Sub New(ByVal x As Integer, ByVal y As Integer, ByVal x1 As Integer, ByVal y1 As Integer)
        MyBase.New(x, y, x1, y1)
        Me.m_Outline.Enabled = False
        Me.endMoveRedim()
    End Sub

#End Region

#Region "Private Members"

    ''' <summary>
    ''' Stretch by default, so an image fills the whole box unless the user picks another layout.
    ''' </summary>
    Private m_Layout As System.Windows.Forms.ImageLayout = System.Windows.Forms.ImageLayout.Stretch
    ''' <summary>
    ''' Left at the enum's zero value until set, which applies no rotation or flip.
    ''' </summary>
    Private m_RotateFlip As System.Drawing.RotateFlipType
    Private m_BackColor As System.Drawing.Color
    Private m_Transparent As Boolean = False

#End Region

#Region "Properties"

    <Description("The Layout for the Shape.")> _
    <Category("Appearance")> _
    <DisplayName("Layout")> _
    Public Property Layout() As System.Windows.Forms.ImageLayout
        Get
            Return Me.m_Layout
        End Get
        Set(ByVal Value As System.Windows.Forms.ImageLayout)
            Me.m_Layout = Value
            Me.OnChanged()
        End Set
    End Property

    <DisplayName("Rotate Flip")> _
    <Category("Appearance")> _
    <Description("The Rotate Flip of the Shape.")> _
    Public Property RotateFlip() As System.Drawing.RotateFlipType
        Get
            Return Me.m_RotateFlip
        End Get
        Set(ByVal Value As System.Drawing.RotateFlipType)
            Me.m_RotateFlip = Value
            Me.OnChanged()
        End Set
    End Property


    ''' <summary>
    ''' Redeclared with Overloads to put it under the Shape category in the designer. It reads and
    ''' writes the base m_Rotation field and raises OnChanged.
    ''' </summary>
    <Description("The Angle of Rotation for the Shape.")> _
    <Category("Shape")> _
    <DisplayName("Rotation")> _
    Public Overloads Property Rotation() As Integer
        Get
            Return Me.m_Rotation
        End Get
        Set(ByVal Value As Integer)
            Me.m_Rotation = Value
            Me.OnChanged()
        End Set
    End Property

    <Category("Appearance")> _
    <Description("The Shape Back Color.")> _
    <DisplayName("Back Color")> _
    Public Property BackColor() As System.Drawing.Color
        Get
            Return Me.m_BackColor
        End Get
        Set(ByVal Value As System.Drawing.Color)
            Me.m_BackColor = Value
            Me.OnChanged()
        End Set
    End Property

    <Category("Appearance")> _
    <Description("The Shape is Transparent.")> _
    Public Property Transparent() As Boolean
        Get
            Return Me.m_Transparent
        End Get
        Set(ByVal Value As Boolean)
            Me.m_Transparent = Value
            Me.OnChanged()
        End Set
    End Property

    ''' <summary>
    ''' Same object as m_Outline, so assigning here replaces the base outline for all drawing that
    ''' uses it.
    ''' </summary>
    <Description("Enables the Shape Border.")> _
    <Category("Appearance")> _
    <DisplayName("Border")> _
    Public Property Border() As Outline
        Get
            Return Me.m_Outline
        End Get
        Set(ByVal Value As Outline)
            Me.m_Outline = Value
            Me.OnChanged()
        End Set
    End Property

#End Region

#Region "Overriden Methods"


    <Category("Shape"), _
    Description("The Type of Shape."), _
    DisplayName("Type")> Public Overrides ReadOnly Property ShapeType() As String
        Get
            Return "Back Shape"
        End Get
    End Property


    ''' <summary>
    ''' Path is the offset-then-zoom box, matching Arc.AddGp's arithmetic, e.g. X=0, X1=50, dx=10,
    ''' zoom=2 gives x 20 and width 100.
    ''' </summary>
    Public Overrides Sub AddGp(ByVal gp As Drawing2D.GraphicsPath, ByVal dx As Integer, ByVal dy As Integer, ByVal zoom As Single)
        gp.AddRectangle(New RectangleF((Me.X + dx) * zoom, (Me.Y + dy) * zoom, (Me.X1 - Me.X) * zoom, (Me.Y1 - Me.Y) * zoom))
    End Sub

    Public Overrides Function Copy() As Shape
        Dim c As New Backshape(Me.X, Me.Y, Me.X1, Me.Y1)
        Copy(Me, c)
        With c
            .Rotation = Me.Rotation
            .Transparent = Me.Transparent
            ' Outline.Copy gives the new shape its own border, so editing one shape's border
            ' leaves the other unchanged.
            .Border = Me.Border.Copy
            ' Unqualified inside the With block, these read the source shape's own properties, not
            ' c's.
            .BackColor = BackColor
            .Layout = Layout
            .RotateFlip = RotateFlip
        End With
        Return c
    End Function

    ''' <summary>
    ''' The cast requires the source to be a Backshape; any other shape throws InvalidCastException
    ''' after the base Copy has run.
    ''' </summary>
    Public Overrides Sub CopyFrom(ByVal Shape As Shape)
        Copy(Shape, Me)
        With CType(Shape, Backshape)
            Me.Rotation = .Rotation
            Me.Transparent = .Transparent
            Me.Border = .Border.Copy
            Me.BackColor = .BackColor
            Me.Layout = .Layout
            Me.RotateFlip = .RotateFlip
        End With
    End Sub

    ''' <summary>
    ''' Stores a copy as the undo snapshot on selection, as Arc does.
    ''' </summary>
    Public Overrides Sub [Select]()
        Me.Undo = Me.Copy
    End Sub

#End Region

End Class
