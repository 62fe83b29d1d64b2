Imports System
Imports System.ComponentModel
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Drawing.Design
Imports System.Security.Permissions
Imports System.Windows.Forms
Imports System.Windows.Forms.VisualStyles
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports StringUtilities.StringTools

Namespace EnhControls
  ''' <summary>
  ''' Centre piece of the gauge. Regular style builds an ellipse path in UpdateBasePath; Custom
  ''' style leaves drawing to the CustomElementRequest handler and caches the path it returns.
  ''' </summary>
  <Serializable()> _
  Public Class Center
    Inherits ClockElement

    ''' <summary>
    ''' Not serialized, so a deserialized instance starts with no cached path and no Resize
    ''' subscription.
    ''' </summary>
    <NonSerialized()> Private setUp As Boolean = False
    <NonSerialized()> Private oPath As Drawing2D.GraphicsPath
    Private oSmooth As ClockElement.SmoothingModes
    Private oStyle As CenterStyle
    Private WithEvents _paintAttributes As PaintAttributes

    '
    ' Constructor 
    '
    Public Sub New(ByVal RadiusFromCenter As Single, ByVal RadiusFromCorner As Single)
      MyBase.New()
    End Sub

    Public Sub New(ByVal _BackColor As Color, ByVal style _
      As CenterStyle, ByVal visible As Boolean, _
      ByVal x As Single, _
      ByVal y As Single, ByVal paintAttributes As PaintAttributes, _
      ByVal smoothMode As ClockElement.SmoothingModes, ByVal [object] As Object)
      MyBase.New()
      oSmooth = smoothMode
      oStyle = style
      MyBase.Visible = visible
      Me._paintAttributes = paintAttributes
    End Sub

    <DescriptionAttribute("Indicates the paint attributes for the element.") _
    , Category("Appearance")> _
    Public Property PaintAttributes() As PaintAttributes
      Get
        Return Me._paintAttributes
      End Get
      Set(ByVal Value As PaintAttributes)

        ' Unlike Style, this setter raises no PropertyChanged, so the clock is not told to redraw.
        Me._paintAttributes = Value
      End Set
    End Property

    ' Smooth mode
    <DescriptionAttribute("Indicates the smoothing mode for the " _
     & "element."), Category("Appearance") _
     , DefaultValue(GetType(ClockElement.SmoothingModes), "AntiAlias")> _
    Public Property SmoothMode() As ClockElement.SmoothingModes

      Get
        Return oSmooth
      End Get
      Set(ByVal Value As ClockElement.SmoothingModes)
        ' This setter also raises no PropertyChanged.
        oSmooth = Value
      End Set
    End Property

    <DescriptionAttribute("Indicates the element's style. If the " _
    & "style is 'Custom', than the 'CustomElementRequest' event " _
    & "should be handled."), Category("Appearance") _
    , DefaultValue(GetType(CenterStyle), "Regular") _
    , NotifyParentProperty(True)> _
    Public Property Style() As CenterStyle
      Get
        Return oStyle
      End Get
      Set(ByVal Value As CenterStyle)
        oStyle = Value
        ' tell the clock to redraw itself
        OnPropertyChanged(New PropertyChangedEventArgs("Style"))
      End Set
    End Property

    <BrowsableAttribute(False)> _
    Public ReadOnly Property Path() As Drawing2D.GraphicsPath
      Get
        ' Nothing until UpdateBasePath or a custom render sets it; this is the cached object
        ' itself, which Dispose releases.
        Return oPath
      End Get
    End Property

    '
    ' Methods 
    '

    '
    '---------------------------------------------------------------
    '  Paint   
    '
    ' Description   : Paint event handler
    ' Arguments     : "e"	-	some PaintEventArgs
    ' Returns		: None
    '   
    '----------------------------------------------------------------
    '
    Friend Overrides Sub Paint(ByVal e As PaintEventArgs)
      ' A hidden element neither draws nor touches its cached path or Resize subscription.
      If MyBase.Visible = True Then
        Dim g As Graphics = e.Graphics
        g.SmoothingMode = oSmooth
        Select Case oStyle
          Case CenterStyle.Regular
            ' Regular draws nothing here; its shape comes only from UpdateBasePath.
            setUp = False

          Case CenterStyle.Custom
            ' Request the CustomElementRequest so that the image will be overwritten 
            ' by the logic in the CustomElementRequest event handler on the client 
            ' (or content page for ASP.NET). These parameters are passed to this routine by the 
            ' client and on to the event.
            Dim args As New CustomElementRequest( _
            g _
            )

            ' Save the state of the graphics object before doing anything 
            Dim st As System.Drawing.Drawing2D.GraphicsState = g.Save()
            ' Request that the client set up the scale and origin for the Graphics object that's being
            ' passed in here.
            args.GraphicsCanvas = CustomElementRequest.CanvasType.DrawAsPaintAttributes
            ' All done with the event...
            MyBase.onCustomElementRequest(args)
            ' Undo any scale and origin settings
            g.Restore(st)

            ' If there's no handler for this event then there will be no default behavior
            If args.CustomRenderDone Then
              ' Cloning keeps the cached path valid even if the handler later changes or disposes
              ' its own.
              If Not (oPath Is Nothing) Then oPath.Dispose()
              oPath = CType(args.Path.Clone, GraphicsPath)
              ' setUp ensures the Resize handler is attached once; Center_Resize clears it, so the
              ' next custom paint attaches again.
              If setUp = False Then
                setUp = True
                AddHandler MyBase.clockParent.Resize, AddressOf Center_Resize
              End If
            Else
              ' setOrigin may have changed the paint matrix
              g.Transform = MyBase.Paintmatrix
              ' let go of the reference to the graphics object
              args = Nothing
            End If
            ' end of CustomElementRequest style handling block

        End Select
      End If
    End Sub

    '
    '---------------------------------------------------------------
    '  UpdateBasePath   
    '
    ' Description   : called when the base path is translated in
    '  the Paint event
    '
    ' Arguments     : None
    ' Returns		: None
    '   
    '----------------------------------------------------------------
    '
    Protected Friend Sub UpdateBasePath()
      Select Case oStyle
        Case CenterStyle.Regular
          If oPath Is Nothing Then oPath = New Drawing2D.GraphicsPath()
          oPath.Reset()
          ' Needs PaintAttributes and its BasePath to be set; the ellipse fills BasePath's
          ' bounding rectangle.
          oPath.AddEllipse(PaintAttributes.BasePath.GetBounds())
        ' No path is built here; it comes from Paint once a handler sets CustomRenderDone.
        Case CenterStyle.Custom
          ' A custom shape was requested -- delegate to the client with this event (or Page for ASP.NET)


      End Select
    End Sub

    '
    '-------------------------------------------------------------
    '  Dispose    Dispose evet handler
    '
    '  Arguments     :     none
    '
    '  Returns       :     none
    '
    '-------------------------------------------------------------
    '
    Protected Overrides Overloads Sub Dispose(ByVal disposing As Boolean)
      ' The path is released only on explicit disposal; setting it to Nothing makes Path return
      ' Nothing afterwards.
      If disposing Then
        If Not (MyBase.clockParent Is Nothing) Then
          RemoveHandler MyBase.clockParent.Resize, AddressOf Center_Resize
        End If
        setUp = False
        If Not (oPath Is Nothing) Then
          oPath.Dispose()
          oPath = Nothing
        End If
      End If
      MyBase.Dispose(disposing)
    End Sub

    '
    '
    '-------------------------------------------------------------
    '  PropChanged
    '
    '  Arguments     :     none
    '
    '  Returns       :     none
    '
    '-------------------------------------------------------------
    '
    Private Sub PropChanged(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs)
      OnPropertyChanged(e)
    End Sub

    Protected Overrides Sub OnPropertyChanged(ByVal e As PropertyChangedEventArgs)

      ' tell the clock to redraw itself

      MyBase.OnPropertyChanged(e)
    End Sub

    '
    '--------------------------------------------------------------
    'Center_Resize -- to free any cached data when the window
    '    changes size (only for the Custom style)
    '--------------------------------------------------------------
    '
    Private Sub Center_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs)
      setUp = False
      ' Detaching here means one resize drops the subscription; clockParent must still be the same
      ' control, or RemoveHandler finds nothing to remove.
      RemoveHandler MyBase.clockParent.Resize, AddressOf Center_Resize
    End Sub
  End Class
End Namespace
