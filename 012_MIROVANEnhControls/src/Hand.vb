' Draws one clock hand, either as a filled four-point diamond around the clock centre or as a
' caller-supplied image when the style is Customize. Paint lazily creates the paint attributes,
' sets the smoothing mode and rotates the Graphics by Angle about the centre. It then either fills
' the cached polygon or draws the image obtained by raising CustomElementRequest. The polygon
' comes from UpdateBasePath and CreateCross, which rebuild the cached path only on the first call
' or when the computed points change. Lengths come from the element radius, RelativeRadius and
' TailRelativeRadius.
Imports System.ComponentModel
Imports System.Drawing.Drawing2D
Imports System.Drawing.Design
Imports System.Linq

<Serializable()>
<LicenseProvider(GetType(LicenseTypes.ControlLicenseProvider))>
Public Class Hand
    Inherits ClockElement

    <NonSerialized()> Private blnFirstPass As Boolean
    ''' <summary>
    ''' Created on each rebuild but never drawn; CreateCross only tests whether it exists, to tell
    ''' whether a cached polygon has been built yet.
    ''' </summary>
    <NonSerialized()> Private ptGrPath As GraphicsPath
    <NonSerialized()> Private mtxTransform As Matrix
    ''' <summary>
    ''' The cached, centre-translated diamond that Paint fills and Path exposes; it is Nothing until
    ''' the first rebuild.
    ''' </summary>
    <NonSerialized()> Private ptGrPat As GraphicsPath

#Region "PaintAttributes"
    ''' <summary>
    ''' WithEvents, so whatever object is stored here, from the constructor or the setter, has its
    ''' PropertyChanged routed to AttributeChanged.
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

            ' Like every setter in this class, this one reports the runtime type name, not the
            ' property name, as PropertyName.
            OnPropertyChanged(New PropertyChangedEventArgs(Me.GetType.Name))
        End Set
    End Property
#End Region

#Region "Width"
    Private _width As Single
    <Description("Indicates the element's width.")> _
    Public Property Width As Single
        Get
            Return _width
        End Get
        Set(ByVal value As Single)
            _width = value

            OnPropertyChanged(New PropertyChangedEventArgs(Me.GetType.Name))
        End Set
    End Property

#End Region

#Region "Smoothing Mode"
    Private _smoothMode As ClockElement.SmoothingModes
    <DefaultValue(GetType(ClockElement.SmoothingModes), "AntiAlias")> _
    <Description("Indicates the smoothing mode of the element.")> _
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

#Region "TailRadius"
    Private _tailRadius As Single
    <Description("Indicates the element's tail relative length that is directly proportional to the element's prime length.")> _
    <DefaultValue(0.2F)> _
    <TypeConverter(GetType(PercentageConverter))> _
    Public Property TailRelativeRadius As Single
        Get
            Return _tailRadius
        End Get
        Set(ByVal value As Single)
            _tailRadius = value

            OnPropertyChanged(New PropertyChangedEventArgs(Me.GetType.Name))
        End Set
    End Property
#End Region

#Region "Style"
    Private _style As HandStyle
    <DefaultValue(GetType(HandStyle), "Regular")> _
    <NotifyParentProperty(True)> _
    <Description("Indicates the element's style. If the style is 'Custom', than related 'CustomElementRequest' event should be handled.")> _
    Public Property Style As HandStyle
        Get
            Return _style
        End Get
        Set(ByVal value As HandStyle)
            _style = value

            OnPropertyChanged(New PropertyChangedEventArgs(Me.GetType.Name))
        End Set
    End Property

    ''' <summary>
    ''' Raised as a Customize-style hand is painted; the handler supplies the image to draw.
    ''' </summary>
    <NonSerialized()> Public Event CustomElementRequest As EventHandler(Of ElementImageEventArgs)
#End Region

#Region "Value"
    Private _value As Double

    <Description("Indicates the element's value.")> _
    Protected Friend Property Value As Double
        Get
            Return _value
        End Get
        Set(ByVal value As Double)
            _value = value

            OnPropertyChanged(New PropertyChangedEventArgs(Me.GetType.Name))
        End Set
    End Property
#End Region

#Region "Motion"
    Private _motion As HandMotion
    <DefaultValue(GetType(HandMotion), "Step")> _
    <Description("Indicates the element's move motion. If this property is 'Sweep' than the speed of the element can be controlled through the clock's 'UpdateFrequency' property.")> _
    Public Property Motion As HandMotion
        Get
            Return _motion
        End Get
        Set(ByVal value As HandMotion)
            _motion = value

            OnPropertyChanged(New PropertyChangedEventArgs(Me.GetType.Name))
        End Set
    End Property
#End Region

#Region "Angle"
    <Browsable(False)> _
    Public Overrides ReadOnly Property Angle As Single
        Get
            Return 0.0F
        End Get
    End Property
#End Region

    ''' <summary>
    ''' The integer passed to the constructor, handed unchanged to ElementImageEventArgs for custom
    ''' images; it is separate from the Value property.
    ''' </summary>
    Private ReadOnly _paint_vaue As Integer

#Region "Length"
    <Browsable(False)> _
    Public ReadOnly Property Length As Single
        Get
            ' The full hand length from tip to tail end: element radius 100 and RelativeRadius 0.8
            ' give 80.
            Return Me.Radius * Me.RelativeRadius
        End Get
    End Property
#End Region

#Region "PrimeLength"
    <Browsable(False)> _
    Public ReadOnly Property PrimeLength As Single
        Get
            ' Splits Length so that PrimeLength plus TailLength equals Length. With Length 80 and
            ' TailRelativeRadius 0.25 this is 80 / 1.25 = 64, and TailLength is 64 * 0.25 = 16. A
            ' TailRelativeRadius of -1 divides by zero.
            Return Length / (1.0F + Me.TailRelativeRadius)
        End Get
    End Property
#End Region

#Region "TailLength"
    <Browsable(False)> _
    Public ReadOnly Property TailLength As Single
        Get
            Return PrimeLength * Me.TailRelativeRadius
        End Get
    End Property
#End Region

#Region "Path"
    <Browsable(False)> _
    Public ReadOnly Property Path As GraphicsPath
        Get
            ' Returns the cached path itself, which CreateCross disposes and replaces when the
            ' points change, so callers should not keep it across paints.
            Return ptGrPat
        End Get
    End Property
#End Region

    Public Sub New(ByVal name As String, ByVal relativeRadius As Single, ByVal tailRelativeRadius As Single, _
            ByVal width As Single, ByVal radius As Single, ByVal value As Integer)

        MyClass.New(name, relativeRadius, tailRelativeRadius, _
                    color:=Nothing, visible:=True, paintAttributes:=Nothing, _
                    smoothMode:=ClockElement.SmoothingModes.AntiAlias, width:=width, radius:=radius, value:=value, _
                    style:=HandStyle.Regular, motion:=HandMotion.Step, tag:=Nothing)
    End Sub

    Public Sub New(ByVal name As String, ByVal relativeRadius As Single, ByVal tailRelativeRadius As Single, _
            ByVal color As Color, ByVal visible As Boolean, _
            ByVal paintAttributes As PaintAttributes, ByVal smoothMode As ClockElement.SmoothingModes, ByVal width As Single, _
            ByVal radius As Single, ByVal value As Integer, ByVal style As HandStyle, ByVal motion As HandMotion, ByVal tag As Object)

        ' The single radius argument becomes both the clock radius and the element radius, so
        ' ClockRadius and Radius start equal. Value stays at 0 and the integer goes to _paint_vaue
        ' instead.
        MyBase.New(name, radius, color, visible, relativeRadius, radius, tag)
        _tailRadius = tailRelativeRadius
        _paintAttributes = paintAttributes
        _smoothMode = smoothMode
        _width = width
        _style = style
        _motion = motion
        _paint_vaue = value
    End Sub


    Friend Overrides Sub Paint(ByVal e As System.Windows.Forms.PaintEventArgs)

        If Me.Visible Then

            ' Created on first paint from Color and Width; assigning through the property raises a
            ' change and wires up the new object's events.
            If Me.PaintAttributes Is Nothing Then
                Me.PaintAttributes = New PaintAttributes(Me.Color, Me.Width)
            End If

            e.Graphics.SmoothingMode =
                CType(Me.SmoothMode, Drawing.Drawing2D.SmoothingMode)

            Dim hClockCenter As PointF =
                New PointF(Me.PivotalPoint.X + Me.ClockRadius, Me.PivotalPoint.Y + Me.ClockRadius)

            If Me.Style = HandStyle.Customize Then

                ' The handler fills in the image source, Scale and AspectRatio on args; a Nothing
                ' image ends the paint after the rotation below.
                Dim args As New ElementImageEventArgs(Me.PaintAttributes, e, _paint_vaue, hClockCenter)
                RaiseEvent CustomElementRequest(Me, args)

                Dim pt As PointF = Me.PivotalPoint

                ' Graphics.Transform returns a copy, so the rotation is composed onto that copy,
                ' assigned back and then the copy is disposed. The rotation stays on e.Graphics
                ' after Paint returns.
                Dim oRotationMatrix As Matrix = e.Graphics.Transform
                oRotationMatrix.RotateAt(Me.Angle, hClockCenter)
                e.Graphics.Transform = oRotationMatrix
                oRotationMatrix.Dispose()

                If args.CustomElementImageSource Is Nothing Then Return

                If Me.Motion = HandMotion.Sweep Then
                    ' Sweep sizes the image from its own pixel size times Scale. The
                    ' Integer conversion rounds to nearest.
                    Dim width As Integer = args.CustomElementImageSource.Width * args.Scale
                    Dim height As Integer = args.CustomElementImageSource.Height * args.Scale

                    ' The image's top-left corner is PivotalPoint offset by AspectRatio on both
                    ' axes, in the rotated space; a 40-pixel-wide image at Scale 0.5 is drawn 20
                    ' wide.
                    e.Graphics.DrawImage(args.CustomElementImageSource, pt.X + args.AspectRatio, pt.Y + args.AspectRatio, width, height)
                Else
                    Dim width As Integer = args.CustomElementImageSource.Width * args.Scale
                    Dim height As Integer = args.CustomElementImageSource.Height * args.Scale

                    e.Graphics.DrawImage(args.CustomElementImageSource, pt.X + args.AspectRatio, pt.Y + args.AspectRatio, width, height)

                End If

            Else
                ' The diamond is rebuilt only if its points changed, so repeated paints at the
                ' same size reuse the cached path.
                UpdateBasePath()

                Dim pt As PointF() = ptGrPat.PathPoints

                Dim oaPnt As PointF() = {pt(0), pt(1), pt(2), pt(3)}

                Dim oRotationMatrix As Matrix = e.Graphics.Transform
                oRotationMatrix.RotateAt(Me.Angle, hClockCenter)
                e.Graphics.Transform = oRotationMatrix
                oRotationMatrix.Dispose()
                e.Graphics.FillPolygon(Me.PaintAttributes.Brush, oaPnt)

            End If
        End If
    End Sub

    Protected Friend Sub UpdateBasePath()
        ' Each listed style builds the same centred cross; any other Style value leaves the cached
        ' path as it was, which is Nothing before the first build.
        Select Case Me.Style
            Case HandStyle.Regular, HandStyle.Customize
                CreateCross(New PointF(Me.PivotalPoint.X + Me.ClockRadius, Me.PivotalPoint.Y + Me.ClockRadius))
            Case HandStyle.Streamline
                CreateCross(New PointF(Me.PivotalPoint.X + Me.ClockRadius, Me.PivotalPoint.Y + Me.ClockRadius))

            Case HandStyle.Pin
                CreateCross(New PointF(Me.PivotalPoint.X + Me.ClockRadius, Me.PivotalPoint.Y + Me.ClockRadius))
        End Select
    End Sub

    Private Sub CreateCross(ByVal pvtLocation As PointF)

        ' The diamond points up from the origin. With Width 4, PrimeLength 64 and TailLength 16
        ' the points are (-2, 0), (0, -64), (2, 0) and (0, 16); moved to centre (100, 100) they
        ' become (98, 100), (100, 36), (102, 100) and (100, 116).
        Dim oaPnt As PointF() = {New PointF(-Me.Width / 2.0F, 0.0F), New PointF(0.0F, -Me.PrimeLength), _
                                 New PointF(Me.Width / 2.0F, 0.0F), New PointF(0.0F, Me.TailLength)}


        Dim blnIsEmpty As Boolean = ptGrPath Is Nothing


        ' A throwaway translated copy used only for the comparison below; it is disposed at the
        ' end in every case.
        Dim pPath As GraphicsPath = New GraphicsPath()
        pPath.AddPolygon(oaPnt)
        Using mtxPivot As New Matrix(1, 0, 0, 1, pvtLocation.X, pvtLocation.Y)
            pPath.Transform(mtxPivot)
        End Using

        ' Rebuilds when no path exists yet, or when the cached points differ from the
        ' translated template points.
        If blnIsEmpty OrElse Not pPath.PathPoints.SequenceEqual(ptGrPat.PathPoints) Then

            ' Reached on first use or when Width, the lengths or ClockRadius moved any point,
            ' because SequenceEqual compares each PointF exactly.
            If Not ptGrPath Is Nothing Then ptGrPath.Dispose()
            ptGrPath = New GraphicsPath()

            If Not (mtxTransform Is Nothing) Then mtxTransform.Dispose()
            mtxTransform = Nothing

            mtxTransform = New Matrix(1, 0, 0, 1, pvtLocation.X, pvtLocation.Y)

            If Not ptGrPat Is Nothing Then ptGrPat.Dispose()

            ptGrPat = New GraphicsPath
            ptGrPat.AddPolygon(oaPnt)
            ' Applies the same translation as pPath, so the new cache matches pPath and the next
            ' call with unchanged inputs skips this block.
            ptGrPat.Transform(mtxTransform)

        End If
        pPath.Dispose()
    End Sub

#Region "Dispose"
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Frees the cached polygon and matrix whether or not disposing is True, then lets the base
        ' record the disposal.
        If Not ptGrPat Is Nothing Then ptGrPat.Dispose()
        If Not mtxTransform Is Nothing Then mtxTransform.Dispose()

        MyBase.Dispose(disposing)
    End Sub
#End Region

    Private Sub AttributeChanged(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs) Handles _paintAttributes.PropertyChanged
        OnPropertyChanged(e)
    End Sub

    Protected Overrides Sub OnPropertyChanged(ByVal e As System.ComponentModel.PropertyChangedEventArgs)
        ' Runs UpdateWidth only when the reported name is exactly "Style", then always raises the
        ' event through the base.
        Select Case e.PropertyName
            Case "Style"
                UpdateWidth()
        End Select

        MyBase.OnPropertyChanged(e)
    End Sub

    Private Sub UpdateWidth()
        Select Case Me.Style
            Case HandStyle.Regular, HandStyle.Customize
            Case HandStyle.Streamline
            Case HandStyle.Pin
        End Select

    End Sub
End Class
