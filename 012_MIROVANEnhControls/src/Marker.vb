' Draws one clock-face marker: a radial tick for Regular, a dot outline for DotCircle and
' DoubleDotCircle, or a caller-supplied image for Custom. Paint skips markers that are invisible
' or set to None, lazily creates paint attributes and sets the smoothing mode. It then either
' raises CustomElementRequest and draws the returned image, or rebuilds the path through
' UpdateBasePath and strokes it with the attributes' pen. The path is always placed straight above
' the clock centre and Paint adds no rotation, so a marker's angular position comes from the
' Graphics transform in effect when it is painted.
Imports System.ComponentModel
Imports System.Drawing.Drawing2D
Imports System.Drawing.Design

<Serializable()>
<TypeConverter(GetType(MarkerConverter))>
<LicenseProvider(GetType(LicenseTypes.ControlLicenseProvider))>
Public Class Marker
    Inherits ClockElement

    <NonSerialized> Private blnFirstPass As Boolean
    ''' <summary>
    ''' The translation to the clock centre; it is replaced on every path build and freed in
    ''' Dispose.
    ''' </summary>
    <NonSerialized> Private mtxTransform As Matrix

    ''' <summary>
    ''' The path built on every non-custom paint and exposed by Path; it is Nothing until the first
    ''' build.
    ''' </summary>
    <NonSerialized> Private ptGrPat As GraphicsPath

#Region "PaintAttributes"
    ''' <summary>
    ''' WithEvents, so any object stored here has its PropertyChanged routed to AttributeChanged.
    ''' </summary>
    Private WithEvents _paintAttributes As PaintAttributes

    <Description("Indicates the paint attributes for the element.")> _
    <Category("Appearance")> _
    Public Property PaintAttributes As PaintAttributes
        Get
            Return _paintAttributes
        End Get
        Set(ByVal value As PaintAttributes)
            _paintAttributes = value

            OnPropertyChanged(New PropertyChangedEventArgs(Me.GetType.Name))
        End Set
    End Property
#End Region

#Region "Smoothing Mode"
    Private _smoothMode As ClockElement.SmoothingModes
    <DefaultValue(GetType(ClockElement.SmoothingModes), "AntiAlias")> _
    <Description("Indicates the smoothing mode of the element.")> _
    <Category("Appearance")> _
    Public Property SmoothMode As ClockElement.SmoothingModes
        Get
            Return _smoothMode
        End Get
        Set(ByVal value As ClockElement.SmoothingModes)
            _smoothMode = value

            OnPropertyChanged(New PropertyChangedEventArgs(Me.GetType.Name))
        End Set
    End Property
#End Region

#Region "Length"
    Private _relativeLength As Single

    <Description("Indicates the element's relative length that is directly proportional to its radius.")> _
    <TypeConverter(GetType(PercentageConverter))> _
    <Category("Layout")> _
    Public Property RelativeLength As Single
        Get
            Return _relativeLength
        End Get
        Set(ByVal value As Single)
            _relativeLength = value

            ' Raised with the label "Marker - Length" rather than the property name; Width and
            ' Style follow the same pattern.
            OnPropertyChanged(New PropertyChangedEventArgs("Marker - Length"))
        End Set
    End Property
#End Region

#Region "Width"
    Private _width As Single

    <Description("Indicates the element's width.")> _
    <Category("Layout")> _
    <DefaultValue(1.0F)> _
    Public Property Width As Single
        Get
            Return _width
        End Get
        Set(ByVal value As Single)
            _width = value

            OnPropertyChanged(New PropertyChangedEventArgs("Marker - Width"))
        End Set
    End Property

#End Region

#Region "Style"
    Private _style As MarkerStyle
    <Description("Indicates the element's style. If the style is 'Custom', than related 'CustomElementRequest' event should be handled.")> _
    <Category("Appearance")> _
    <DefaultValue(GetType(MarkerStyle), "Regular")> _
    Public Property Style As MarkerStyle
        Get
            Return _style
        End Get
        Set(ByVal value As MarkerStyle)
            _style = value
            UpdateRelativeLength()
            OnPropertyChanged(New PropertyChangedEventArgs("Marker - Style"))
        End Set
    End Property

    ''' <summary>
    ''' Raised as a Custom-style marker is painted; the handler supplies the image to draw.
    ''' </summary>
    <NonSerialized> Public Event CustomElementRequest As EventHandler(Of ElementImageEventArgs)
#End Region

#Region "Length"
    <Browsable(False)> _
    Public ReadOnly Property Length As Single
        Get
            ' Uses the element radius from the constructor, not ClockRadius: element radius 10 and
            ' RelativeLength 0.5 give a tick 5 long or a dot 5 across.
            Return Me.Radius * Me.RelativeLength
        End Get
    End Property
#End Region

#Region "Path"
    <Browsable(False)> _
    Public ReadOnly Property Path As GraphicsPath
        Get
            ' Returns the marker's own cached path, which is disposed and replaced on every
            ' rebuild, so callers should not keep it across paints.
            Return ptGrPat
        End Get
    End Property
#End Region

    Public Sub New(ByVal name As String, ByVal relativeRadius As Single, ByVal relativeLength As Single, ByVal width As Single, ByVal color As Color, _
                   ByVal radius As Single, ByVal elementRadius As Single)

        MyClass.New(name, relativeRadius, color:=color, style:=MarkerStyle.Regular, visible:=True, radius:=radius, _
                    elementRadius:=elementRadius, relativeLength:=relativeLength, width:=width, paintAttributes:=Nothing, _
                    smoothMode:=ClockElement.SmoothingModes.AntiAlias, tag:=Nothing)
    End Sub

    Public Sub New(ByVal name As String, ByVal relativeRadius As Single, ByVal relativeLength As Single, ByVal width As Single, ByVal color As Color, _
                   ByVal radius As Single, ByVal elementRadius As Single, ByVal visible As Boolean)

        MyClass.New(name, relativeRadius, color:=color, style:=MarkerStyle.Regular, visible:=visible, radius:=radius, _
                    elementRadius:=elementRadius, relativeLength:=relativeLength, width:=width, paintAttributes:=Nothing, _
                    smoothMode:=ClockElement.SmoothingModes.AntiAlias, tag:=Nothing)
    End Sub

    Public Sub New(ByVal name As String, ByVal relativeRadius As Single, ByVal color As Color, ByVal style As MarkerStyle, _
                   ByVal visible As Boolean, ByVal radius As Single, ByVal elementRadius As Single, ByVal relativeLength As Single, _
                   ByVal width As Single, ByVal paintAttributes As PaintAttributes, ByVal smoothMode As ClockElement.SmoothingModes, ByVal tag As Object)

        ' Unlike Hand, the clock radius and the element radius are passed separately, so
        ' ClockRadius and Radius can differ.
        MyBase.New(name, radius, color, visible, relativeRadius, elementRadius, tag)
        _style = style
        _relativeLength = relativeLength
        _width = width
        _paintAttributes = paintAttributes
        _smoothMode = smoothMode
    End Sub

    Friend Overrides Sub Paint(ByVal e As System.Windows.Forms.PaintEventArgs)

        ' Style None draws nothing, the same as an invisible marker.
        If Me.Visible AndAlso Me.Style <> MarkerStyle.None Then

            If Me.PaintAttributes Is Nothing Then
                ' Created on first paint from Color and Width; assigning through the property
                ' raises a change and wires up the new object's events.
                Me.PaintAttributes = New PaintAttributes(Me.Color, Me.Width)
            End If

            e.Graphics.SmoothingMode = CType(Me.SmoothMode, Drawing.Drawing2D.SmoothingMode)

            If Me.Style = MarkerStyle.Custom Then
                Dim hClockCenter As PointF = New PointF(Me.PivotalPoint.X + Me.ClockRadius, Me.PivotalPoint.Y + Me.ClockRadius)

                ' The handler supplies the image, Scale and AspectRatio; a Nothing image ends the
                ' paint without drawing.
                Dim iArg As New ElementImageEventArgs(Me.PaintAttributes, e, hClockCenter)
                RaiseEvent CustomElementRequest(Me, iArg)

                If iArg.CustomElementImageSource Is Nothing Then Return

                ' The image's pixel size times Scale, converted to Integer: a 40 by 20 image at
                ' Scale 0.5 is drawn 20 by 10.
                Dim oWidth As Integer = iArg.CustomElementImageSource.Width * iArg.Scale
                Dim oHeight As Integer = iArg.CustomElementImageSource.Height * iArg.Scale

                Dim oPnt As PointF = Me.PivotalPoint()
                ' No rotation is applied here: the image's top-left corner is PivotalPoint offset
                ' by AspectRatio on both axes, under whatever Graphics transform is in effect.
                e.Graphics.DrawImage(iArg.CustomElementImageSource, oPnt.X + iArg.AspectRatio, oPnt.Y + iArg.AspectRatio, oWidth, oHeight)
            Else
                ' The path is rebuilt on every paint and stroked with the pen, so both dot styles
                ' appear as outlined circles, not filled ones.
                UpdateBasePath()
                e.Graphics.DrawPath(Me.PaintAttributes.Pen, ptGrPat)
            End If

        End If
    End Sub

    Protected Friend Sub UpdateBasePath()
        ' Regular builds a tick, and both dot styles build the same single circle; any other
        ' non-custom Style keeps the previous path, which is Nothing before the first build.
        Select Case Me.Style
            Case MarkerStyle.Regular
                CreateSimplePath(New PointF(Me.PivotalPoint.X + Me.ClockRadius, Me.PivotalPoint.Y + Me.ClockRadius))

            Case MarkerStyle.DotCircle, MarkerStyle.DoubleDotCircle
                CreateCirclePath()
        End Select
    End Sub

    Private Sub CreateCirclePath()

        Dim ptGrPath As GraphicsPath = New GraphicsPath()
        ' A dot Length across, its top on the element's radius above the centre.
        ptGrPath.AddEllipse(-Me.Length / 2.0F, -Me.ClockRadius * Me.RelativeRadius, Me.Length, Me.Length)

        ' Pure translation to the clock centre, as CreateSimplePath uses.
        If Not (mtxTransform Is Nothing) Then mtxTransform.Dispose()
        ' With ClockRadius 100, RelativeRadius 0.9 and Length 6, the ellipse box (-3, -90, 6, 6)
        ' moves to (97, 10, 6, 6), giving a dot whose top sits 90 above the centre (100, 100).
        mtxTransform = New Matrix(1, 0, 0, 1, Me.PivotalPoint.X + Me.ClockRadius, Me.PivotalPoint.Y + Me.ClockRadius)
        ptGrPath.Transform(mtxTransform)

        If Not ptGrPat Is Nothing Then ptGrPat.Dispose()
        ' Copies the points and types into a new path so the temporary can be disposed at once.
        ptGrPat = New GraphicsPath(ptGrPath.PathData.Points, ptGrPath.PathData.Types)
        ptGrPath.Dispose()
    End Sub

    Private Sub CreateSimplePath(ByVal pvtLocation As PointF)

        Dim ptGrPath As GraphicsPath = New GraphicsPath()
        ' A tick Length long, reaching inwards from the element's radius above the centre.
        ptGrPath.AddLine(0.0F, -Me.ClockRadius * Me.RelativeRadius, 0.0F, Me.Length - Me.ClockRadius * Me.RelativeRadius)

        If Not (mtxTransform Is Nothing) Then mtxTransform.Dispose()
        mtxTransform = Nothing

        ' With ClockRadius 100, RelativeRadius 0.95 and Length 10, the line from (0, -95) to (0,
        ' -85) becomes (100, 5) to (100, 15).
        mtxTransform = New Matrix(1, 0, 0, 1, pvtLocation.X, pvtLocation.Y)
        ptGrPath.Transform(mtxTransform)

        If Not ptGrPat Is Nothing Then ptGrPat.Dispose()

        ptGrPat = New GraphicsPath(ptGrPath.PathData.Points, ptGrPath.PathData.Types)
        ptGrPath.Dispose()
    End Sub

#Region "Dispose"
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Frees the path and matrix only on explicit disposal and clears the fields, so a second
        ' Dispose finds nothing to free.
        If disposing Then
            If Not ptGrPat Is Nothing Then ptGrPat.Dispose()
            ptGrPat = Nothing
            If Not (mtxTransform Is Nothing) Then mtxTransform.Dispose()
            mtxTransform = Nothing
        End If
        MyBase.Dispose(disposing)
    End Sub
#End Region

    Private Sub AttributeChanged(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs) Handles _paintAttributes.PropertyChanged
        OnPropertyChanged(e)
    End Sub

    Protected Overrides Sub OnPropertyChanged(ByVal e As System.ComponentModel.PropertyChangedEventArgs)
        ' A name of exactly "Style" runs UpdateWidth and UpdateRelativeLength before the base
        ' raises the event.
        Select Case e.PropertyName
            Case "Style"
                UpdateWidth()
                UpdateRelativeLength()
        End Select

        MyBase.OnPropertyChanged(e)
    End Sub

    Private Sub UpdateWidth()
        Select Case Me.Style
            Case MarkerStyle.None, MarkerStyle.Regular, MarkerStyle.Custom
        End Select
    End Sub

    Private Sub UpdateRelativeLength()

    End Sub
End Class
