' A user control that wraps a child Slider and up and down buttons, and re-raises the slider's
' events as its own ValueSet and SliderMoved events. The scale settings (Min, Max, Ticks, Steps,
' Value) sit in this control's own properties and reach the slider only when ApplyChanges copies
' them. So InitProperties, or property sets, must come before ApplyChanges. The up and down
' buttons move the slider by one jog each click. SetPicture works on its own: it reads an image
' file from the working directory and writes a processed copy beside it.
Option Strict Off
Option Explicit On

Imports System.Runtime.CompilerServices
Imports System.Runtime.InteropServices

Namespace EnhControls
Partial Public Class AutoSlider

    Inherits System.Windows.Forms.UserControl


    Public Declare Function BitBlt Lib "gdi32" Alias "BitBlt" (ByVal p0 As Integer, _
    ByVal p1 As Integer, ByVal p2 As Integer, ByVal p3 As Integer, ByVal p4 As Integer, _
                                  ByVal p5 As Integer, ByVal p6 As Integer, _
                                       ByVal p7 As Integer, ByVal p8 As Integer) As Integer
    'Default Property Values:

    Dim m_Picture As String
    Const wdc = &HCC0020
    Const wdc2 = &H8000000F
    Const Default_DefaultProperty As Short = 10
    Const Default_Enabled As Boolean = True
    'Property Variables:
    Dim m_DefaultProperty As Short
    Dim m_Enabled As Boolean
    ' Event Declarations:
    Event LockedChange()
    Event MinChange()
    Event MaxChange()
    Event ValueChange()
    Event BackColorChange()
    Event EnabledChange()
    Event JogChange()
    Event TicksChange()
    Event StepsChange()
    Event SliderMoved(ByVal e As Single)
    Event MinusClicked()
    Event PlusClicked()
    Event ValueSet(ByVal e As Integer, ByVal p As Single)

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub
    ''' <summary>
    ''' Shadows the base property, so setting it only stores m_Enabled and leaves
    ''' UserControl.Enabled unchanged. EnabledChange is raised on every set, even when the value is
    ''' the same.
    ''' </summary>
    Public Shadows Property Enabled() As Boolean
        Get
            Return m_Enabled
        End Get
        Set(ByVal Value As Boolean)
            m_Enabled = Value
            RaiseEvent EnabledChange()
        End Set
    End Property
    ''' <summary>
    ''' These auto-properties only store values and raise no events. The slider is unaffected until
    ''' ApplyChanges runs.
    ''' </summary>
    Public Property Locked As Boolean
    Public Property Min As Decimal
    Public Property Max As Decimal
    Public Property Value As Integer
    Public Property Steps As Short
    Public Overrides Property BackColor() As System.Drawing.Color
        Get
            Return MyBase.BackColor
        End Get
        Set(ByVal Value As System.Drawing.Color)
            MyBase.BackColor = Value
            RaiseEvent BackColorChange()

        End Set
    End Property
    Public Property Ticks As Short
    Public Property Jog As Short
    ''' <summary>
    ''' The defaults go through the properties, so the BackColor setter raises BackColorChange here.
    ''' </summary>
    Public Sub InitProperties()
        Me.BackColor = System.Drawing.ColorTranslator.FromOle(13369376)
        Me.Ticks = 3
        Me.Min = 0
        Me.Max = 100
        Me.Value = 50
        Me.Steps = 1
        Me.Jog = 20
    End Sub
    ''' <summary>
    ''' Max goes to ScaleLength, so the defaults Min 0 and Max 100 give a scale length of 100. The
    ''' position is assigned last, after the scale, ticks and steps are set.
    ''' </summary>
    Public Sub ApplyChanges()
        Slider.ScaleMin = Min
        Slider.ScaleLength = Max
        Slider.Ticks = Ticks

        Slider.steps = Steps
        Slider.ScalePosition = Value
    End Sub
    Private Sub cmdDown_Click(ByVal e As Object, ByVal p As System.EventArgs) Handles cmdDown.Click
        Slider.Jog(-1)
    End Sub
    ''' <summary>
    ''' The check reads this control's Value, not the slider's position. With Max 100 and Value 100
    ''' no jog happens, and a Value of 120 is clamped back to 100.
    ''' </summary>
    Private Sub cmdUp_Click(ByVal e As Object, ByVal p As System.EventArgs) Handles cmdUp.Click
        If Value < Max Then
            Slider.Jog(1)
        End If
        If Value > Max Then Value = Max
    End Sub
    ''' <summary>
    ''' The position and mouse X are read from the slider itself, not from the event arguments.
    ''' </summary>
    Private Sub Slider_Changed(ByVal e As Object, ByVal p As HorSlider.ChangedEventArgs) Handles Slider.Changed
        RaiseEvent ValueSet(Slider.ScalePosition, Slider.MouseX)
    End Sub
    ''' <summary>
    ''' Unlike Slider_Changed, MouseX here comes from the event arguments.
    ''' </summary>
    Private Sub Slider_Moved(ByVal e As Object, ByVal p As HorSlider.SliderMovedEventArgs) Handles Slider.Moved
        Beep()
        RaiseEvent SliderMoved(p.MouseX)

    End Sub
    ''' <summary>
    ''' This handler has no Handles clause, so it runs only if attached with AddHandler.
    ''' </summary>
    Private Sub cmdPlus_Click(ByVal e As Object, ByVal p As System.EventArgs)
        RaiseEvent PlusClicked()
    End Sub
    Private Sub cmdMinus_Click()
        RaiseEvent MinusClicked()
    End Sub
    ''' <summary>
    ''' Only x and y are used, and only for the unused rectangle origin. The image is drawn at full
    ''' size, offset right by the control's Width. For example, with a 200-pixel-wide image and a
    ''' 50-pixel control, it lands at x 50, so the right 50 source pixels fall outside.
    ''' </summary>
    Public Sub SetPicture(ByRef e As Integer, ByRef p As Integer, ByRef s As Integer, ByRef x As Integer, ByRef y As Integer)

        ' A missing file throws here, before the Try, so nothing below it runs.
        Dim MyMemoryImage As Bitmap = Bitmap.FromFile(".\Images\slider.bmp")
        Dim MemoryGraphics As Graphics = Graphics.FromImage(MyMemoryImage)
        Dim MyRectangle As New Rectangle(x, y, Width, Height)
        Dim MyBitmap As New Bitmap(MemoryGraphics.VisibleClipBounds.Width, MemoryGraphics.VisibleClipBounds.Height, System.Drawing.Imaging.PixelFormat.Format32bppArgb)
        Dim MyBitmapGraphics As Graphics = Graphics.FromImage(MyBitmap)
        MyBitmapGraphics.DrawImage(MyMemoryImage, MyRectangle.Width, 0, MyBitmap.Width, MyBitmap.Height)
        ' A failed save is swallowed, and Finally still disposes all four objects.
        Try
            MyBitmap.Save(".\Images\sliderh2.bmp")
        Catch ex As Exception

        Finally
            MyBitmapGraphics.Dispose()
            MyBitmap.Dispose()
            MemoryGraphics.Dispose()
            MyMemoryImage.Dispose()
        End Try
    End Sub
    Public Sub ClipImage(ByRef e As Integer, ByRef p As Integer, ByRef s As Integer, ByRef x As Integer, ByRef y As Integer, ByRef [as] As Integer)

    End Sub

    <ProgId("ValueSetEventArgs_NET.ValueSetEventArgs")> _
    Public NotInheritable Class ValueSetEventArgs
        Inherits System.EventArgs
        Public Value As Integer
        Public MouseX As Single
        ''' <summary>
        ''' The ByRef arguments are only read and copied into the public fields.
        ''' </summary>
        Public Sub New(ByRef e As Integer, ByRef p As Single)
            MyBase.New()
            Value = e
            MouseX = p
        End Sub
    End Class

    <ProgId("SliderMovedEventArgs_NET.SliderMovedEventArgs")> _
    Public NotInheritable Class SliderMovedEventArgs
        Inherits System.EventArgs
        Public MouseX As Single
        Public Sub New(ByRef e As Single)
            MyBase.New()
            MouseX = e
        End Sub
    End Class
End Class
End Namespace
