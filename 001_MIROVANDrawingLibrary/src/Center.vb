' Draws the clock's center mark at the pivot point from a cached GraphicsPath that is rebuilt
' whenever Style, RelativeRadius or ClockRadius changes. Paint then fills or outlines that path,
' depending on PaintAttributes. Setters raise PropertyChanged only when the value actually
' changes. Changes raised inside the current PaintAttributes object are forwarded through the same
' OnPropertyChanged path, so listeners see one stream of notifications.
Option Explicit On
Option Strict On
Option Compare Binary

Imports System.Drawing.Drawing2D
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms

<Serializable()> Partial Public Class Center

    Inherits ClockElement

    ''' <summary>
    ''' Set by Dispose so that a second Dispose call does not dispose the path again.
    ''' </summary>
    <NonSerialized()> Private _disposedValue As Boolean
    <NonSerialized()> Private _basePath As GraphicsPath
    Private _smoothMode As SmoothingModes
    Private _style As CenterStyle

#Region "Custom settings"

    Private WithEvents _paintAttributes As PaintAttributes
    <Category("Appearance"), Description("Indicates the paint attributes for the element.")> _
    Public Property PaintAttributes() As PaintAttributes
        Get
            Return _paintAttributes
        End Get
        Set(ByVal Value As PaintAttributes)
            ' Only a value that differs by Equals is stored and announced. Because the field is
            ' WithEvents, assigning it moves the PropertyChanged handler to the new object.
            If _paintAttributes.Equals(Value) = False Then
                _paintAttributes = Value
                OnPropertyChanged(New PropertyChangedEventArgs("PaintAttributes"))
            End If
        End Set
    End Property

#End Region

#Region "Setting"

    <Category("Appearance"), Description("Indicates the smoothing mode for the element."), System.ComponentModel.DefaultValue(GetType(SmoothingModes), "AntiAlias")> _
    Public Property SmoothMode() As SmoothingModes
        Get
            Return _smoothMode
        End Get
        Set(ByVal Value As SmoothingModes)
            ' A numeric value cast into the enum that names no member is rejected here, before the
            ' comparison and the store.
            If Not [Enum].IsDefined(GetType(SmoothingModes), Value) Then
                Throw New InvalidEnumArgumentException("smoothMode", CInt(Value), GetType(SmoothingModes))
            End If
            If _smoothMode <> Value Then
                _smoothMode = Value
                OnPropertyChanged(New PropertyChangedEventArgs("SmoothMode"))
            End If
        End Set
    End Property

#End Region

#Region "Center style"

    <Category("Appearance"), Description("Indicates the element's style. If the style is 'Custom', than the 'CustomElementRequest' event should be handled."), System.ComponentModel.DefaultValue(GetType(CenterStyle), "Regular"), NotifyParentProperty(True)> _
    Public Property Style() As CenterStyle
        Get
            Return _style
        End Get
        Set(ByVal Value As CenterStyle)
            If Not [Enum].IsDefined(GetType(CenterStyle), Value) Then
                Throw New InvalidEnumArgumentException("style", CInt(Value), GetType(CenterStyle))
            End If
            If _style <> Value Then
                _style = Value
                ' The path is rebuilt before the event is raised, so a handler that repaints sees
                ' the new shape.
                Me.UpdateBasePath()
                OnPropertyChanged(New PropertyChangedEventArgs("Style"))
            End If
        End Set
    End Property
#End Region

#Region "Path"

    <Browsable(False)> _
    Public ReadOnly Property Path() As GraphicsPath
        Get
            Return _basePath
        End Get
    End Property

#End Region

#Region "Construction (Defaults)"

    Public Sub New(ByVal clockRadius As Single, ByVal relativeRadius As Single)
        ' Default element: black, Regular style, visible, brush fill, anti-aliased and no tag.
        Me.New(Color.Black, CenterStyle.Regular, True, clockRadius, relativeRadius, New PaintAttributes(PaintObject.Brush), SmoothingModes.AntiAlias, Nothing)
    End Sub

#End Region

#Region "Construction and paint overrides"

    Public Sub New(ByVal col As Color, ByVal style As CenterStyle, ByVal visible As Boolean, ByVal clockRadius As Single, ByVal relativeRadius As Single, ByVal paintAttributes As PaintAttributes, ByVal smoothMode As SmoothingModes, ByVal tag As Object)
        ' The base constructor takes relativeRadius before clockRadius, the reverse of this
        ' constructor's parameter order.
        MyBase.New("Center", 0, col, visible, relativeRadius, clockRadius, tag)
        _style = style
        _paintAttributes = paintAttributes
        _smoothMode = smoothMode
        _basePath = New GraphicsPath()
    End Sub

#End Region

#Region "Painting"

    Friend Overrides Sub Paint(ByVal e As PaintEventArgs)
        If Visible = False Then
            Return
        End If
        ' Handlers of OnElementPainting may set ce.Brush. If they do, that brush replaces the
        ' element's Color for both fill and outline.
        Using ce As ClockPaintEventArgs = New ClockPaintEventArgs(e.Graphics, e.ClipRectangle)
            OnElementPainting(ce)
            ' SmoothingModes is converted to SmoothingMode by its numeric value.
            ce.Graphics.SmoothingMode = CType(_smoothMode, SmoothingMode)
            ' Brush mode fills the closed path. Any other paint object draws only its outline with
            ' a pen of PenWidth.
            If _paintAttributes.PaintObject = PaintObject.Brush Then
                If (ce.Brush IsNot Nothing) Then
                    ce.Graphics.FillPath(ce.Brush, _basePath)
                Else
                    ' Brushes and pens created here are disposed after each draw. A brush supplied
                    ' through ce is used but is not disposed here.
                    Using fillBrush As SolidBrush = New SolidBrush(Me.Color)
                        ce.Graphics.FillPath(fillBrush, _basePath)
                    End Using
                End If
            Else
                If (ce.Brush IsNot Nothing) Then
                    Using outlinePen As Pen = New Pen(ce.Brush, Me._paintAttributes.PenWidth)
                        ce.Graphics.DrawPath(outlinePen, _basePath)
                    End Using
                Else
                    Using outlinePen As Pen = New Pen(Me.Color, Me._paintAttributes.PenWidth)
                        ce.Graphics.DrawPath(outlinePen, _basePath)
                    End Using
                End If
            End If

            ' Painted handlers receive the original PaintEventArgs rather than ce.
            OnElementPainted(e)
        End Using
    End Sub
#End Region

    Protected Friend Sub UpdateBasePath()
        If (_style = CenterStyle.Regular) Then
            ToRegular()
        ElseIf (_style = CenterStyle.Star8) Then
            ToStar8()
        ElseIf (_style = CenterStyle.Octagon) Then
            ToOctagon()
        End If
    End Sub

#Region "Disposing"

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If (_disposedValue = False) Then
            If (disposing) Then
                ' Only the managed path is released, and only on an explicit Dispose. The flag is
                ' set in both cases.
                _basePath.Dispose()
            End If
        End If
        _disposedValue = True
        MyBase.Dispose(disposing)
    End Sub


    ''' <summary>
    ''' The nested object's property name is passed on unchanged. A change to its PenWidth, for
    ''' example, reaches listeners as "PenWidth".
    ''' </summary>
    Private Sub _paintAttributes_PropertyChanged(ByVal sender As Object, ByVal e As PropertyChangedEventArgs) Handles _paintAttributes.PropertyChanged
        OnPropertyChanged(e)
    End Sub

    Protected Overrides Sub OnPropertyChanged(ByVal e As PropertyChangedEventArgs)
        ' The shape's size and position depend on both radii, so either change rebuilds the path
        ' before the base class notifies listeners.
        If (e.PropertyName = "RelativeRadius" OrElse e.PropertyName = "ClockRadius") Then
            Me.UpdateBasePath()
        End If
        MyBase.OnPropertyChanged(e)
    End Sub
#End Region

#Region "Styles"

    Private Sub ToRegular()
        _basePath.Reset()
        ' With a zero radius the path is left empty after Reset, so Paint draws nothing.
        Dim centerRadius As Single = Me.Radius
        If (centerRadius = 0) Then
            Exit Sub
        End If
        ' A circle centred on the pivot: a radius of 5 at pivot (100, 100) gives the bounding
        ' rectangle (95, 95, 10, 10).
        _basePath.AddEllipse(New RectangleF(MyBase.PivotalPoint.X - centerRadius, MyBase.PivotalPoint.Y - centerRadius, centerRadius * 2, centerRadius * 2))
        _basePath.CloseAllFigures()
    End Sub

#End Region

End Class
