' Mutable, serializable width/height and X/Y types for report items, each converting to and from
' the matching System.Drawing structure. Their public parameterless constructors and read/write
' properties suit XmlSerializer, and IsEmpty is kept out of both XML and the grid. The type
' converter attached to each class lets the grid show it expanded and parse typed text back into
' it.
Imports System.Drawing.Design
Imports System.Drawing.Drawing2D
Imports System.Xml.Serialization
Imports System.ComponentModel

Namespace DataReportEngine.ReportDrawing
<Serializable()> _
<TypeConverter(GetType(ReportDrawingSizePropertiesConverter))> _
Public Class Size

    Private _Width As Integer
    Private _Height As Integer

    ''' <summary>
    ''' Leaves both values at zero.
    ''' </summary>
    Public Sub New()
    End Sub

    ''' <summary>
    ''' e is the width and p the height, in that order.
    ''' </summary>
    Public Sub New(e As Integer, p As Integer)
        _Width = e
        _Height = p
    End Sub

    <DisplayName("Width")> _
        <Description("The Size Width of the Report Item.")> _
        <Category("Size")> _
        Public Property Width() As Integer
        Get
            Return _Width
        End Get
        Set(ByVal value As Integer)
            _Width = value
        End Set
    End Property


    <Category("Size")> _
        <Description("The Size Height of the Report Item.")> _
        <DisplayName("Height")> _
        Public Property Height() As Integer
        Get
            Return _Height
        End Get
        Set(ByVal value As Integer)
            _Height = value
        End Set
    End Property

    ''' <summary>
    ''' Always False, even when width and height are both zero.
    ''' </summary>
    <XmlIgnore(), Browsable(False)> _
    Public ReadOnly Property IsEmpty As Boolean
        Get
            Return False
        End Get

    End Property

    ''' <summary>
    ''' ToSize and FromSize copy both values, so a round trip leaves them unchanged.
    ''' </summary>
    Public Function ToSize() As Drawing.Size
        Return New Drawing.Size(_Width, _Height)
    End Function

    Public Sub FromSize(e As Drawing.Size)
        _Width = e.Width
        _Height = e.Height
    End Sub


End Class

<Serializable()> _
<TypeConverter(GetType(ReportDrawingPointPropertiesConverter))> _
Public Class Point

    Private _X As Integer
    Private _Y As Integer

    Public Sub New()
    End Sub

    ''' <summary>
    ''' e becomes X and p becomes Y.
    ''' </summary>
    Public Sub New(e As Integer, p As Integer)
        _X = e
        _Y = p
    End Sub

    <Category("Point")> _
        <Description("The X Position of the Report Item.")> _
        <DisplayName("X")> _
        Public Property X() As Integer
        Get
            Return _X
        End Get
        Set(ByVal value As Integer)
            _X = value
        End Set
    End Property


    <Description("The Y Position of the Report Item.")> _
        <DisplayName("Y")> _
        <Category("Point")> _
        Public Property Y() As Integer
        Get
            Return _Y
        End Get
        Set(ByVal value As Integer)
            _Y = value
        End Set
    End Property

    ''' <summary>
    ''' Always False, including at the origin (0, 0).
    ''' </summary>
    <Browsable(False), XmlIgnore()> _
    Public ReadOnly Property IsEmpty As Boolean
        Get
            Return False
        End Get

    End Property

    Public Function ToPoint() As Drawing.Point
        Return New Drawing.Point(_X, _Y)
    End Function

    ''' <summary>
    ''' Overwrites both coordinates from the System.Drawing point.
    ''' </summary>
    Public Sub FromPoint(e As Drawing.Point)
        _X = e.X
        _Y = e.Y
    End Sub


End Class

End Namespace
