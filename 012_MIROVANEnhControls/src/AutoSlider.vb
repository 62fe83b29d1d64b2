Imports System.ComponentModel
Imports System.Runtime.InteropServices

<LicenseProvider(GetType(LicenseTypes.ControlLicenseProvider))> _
Partial Public Class AutoSlider

    Event LockedChange(ByVal Value As Boolean)
    Event MinChange(ByVal Value As System.Decimal)
    Event MaxChange(ByVal Value As System.Decimal)
    Event ValueChange(ByVal Value As Integer)
    Event BackColorChange(ByVal Color As System.Drawing.Color)
    Event EnabledChange(ByVal Value As Boolean)
    Event JogChange(ByVal Value As Short)
    Event TicksChange(ByVal Value As Short)
    Event StepsChange(ByVal Value As Short)
    '## new events ##
    Event SliderMoved(ByVal e As SliderMovedEventArgs)
    Event MinusClicked()
    Event PlusClicked()
    Event ValueSet(ByVal e As ValueSetEventArgs)

    Dim sameprop As String
    Dim oldimagewidth As Int32
    Private Const C_SRCCOPY As Int32 = 13369376
    Dim ctlDropdown As Object
    Dim m_Min As Decimal
    Dim m_Max As Decimal
    Dim m_Value As Integer
    Dim m_Steps As Short
    Dim m_Color As System.Drawing.Color
    Dim m_Enabled As Boolean
    Dim m_Locked As Boolean
    Dim m_Ticks As Short
    Dim m_Jog As Short

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Runs once, before the type is first used. If the licence check throws, the type stays
    ''' unusable for the rest of the application domain.
    ''' </summary>
    Shared Sub New()
        LicenseManager.Validate(GetType(AutoSlider))
    End Sub

#Region " Declarations "
    Public Declare Function BitBlt Lib "gdi32" (ByVal hDestDC As Int32, ByVal x As Int32, ByVal y As Int32, ByVal nWidth As Int32, ByVal nHeight As Int32, ByVal hSrcDC As Int32, ByVal xSrc As Int32, ByVal ySrc As Int32, ByVal dwRop As Int32) As Int32
    Private Const C_BUTTONFACE As Int32 = &H8000000F

    Private Const C_JOG As Short = 10
    Private Const C_REVERSEJOG As Boolean = True 'Reverse jog controls button-down/button-up positions
    Dim intJogDirection As Short
    Private blnScrolling As Boolean

#End Region

    ''' <summary>
    ''' Carries the value and the position as a fraction of the range. It checks its own licence on
    ''' first use too.
    ''' </summary>
    <LicenseProvider(GetType(LicenseTypes.ControlLicenseProvider)), _
    ProgId("ValueSetEventArgs_NET.ValueSetEventArgs")> _
    Public NotInheritable Class ValueSetEventArgs
        Inherits System.EventArgs
        Public Value As Int32
        Public MouseX As Single

        Sub New(ByRef Value As Int32, ByRef MouseX As Single)
            MyBase.New()
            Me.Value = Value
            Me.MouseX = MouseX
        End Sub

        Shared Sub New()
            LicenseManager.Validate(GetType(ValueSetEventArgs))
        End Sub
    End Class

    <LicenseProvider(GetType(LicenseTypes.ControlLicenseProvider)), _
    ProgId("SliderMovedEventArgs_NET.SliderMovedEventArgs")> _
    Public NotInheritable Class SliderMovedEventArgs
        Inherits System.EventArgs
        Public MouseX As Single

        Sub New(ByRef MouseX As Single)
            MyBase.New()
            Me.MouseX = MouseX
        End Sub

        Shared Sub New()
            LicenseManager.Validate(GetType(SliderMovedEventArgs))
        End Sub
    End Class

#Region " Public Members "

    ''' <summary>
    ''' With no Overrides or Shadows this hides the inherited Enabled, so setting it only stores the
    ''' flag and raises no EnabledChanged.
    ''' </summary>
    Public Property Enabled() As Boolean
        Get
            Enabled = m_Enabled
        End Get
        Set(ByVal Value As Boolean)
            m_Enabled = Value
        End Set
    End Property

    Public Property Locked() As Boolean
        Get
            Locked = m_Locked
        End Get
        Set(ByVal Value As Boolean)
            m_Locked = Value
        End Set
    End Property

    Public Property Min() As Decimal
        Get
            Min = m_Min
        End Get
        Set(ByVal Value As Decimal)
            m_Min = Value
        End Set
    End Property

    Public Property Max() As Decimal
        Get
            Max = m_Max
        End Get
        Set(ByVal Value As Decimal)
            m_Max = Value
        End Set
    End Property

    Public Property Value() As Integer
        Get
            Value = m_Value
        End Get
        Set(ByVal Value As Integer)
            m_Value = Value
            RaiseEvent ValueChange(Value)
            UpdateChildControls()
        End Set
    End Property

    Public Property Steps() As Short
        Get
            Steps = m_Steps
        End Get
        Set(ByVal Value As Short)
            m_Steps = Value
        End Set
    End Property

    ''' <summary>
    ''' Only stores the colour; the child controls get it in UpdateChildControls.
    ''' </summary>
    Public Overrides Property BackColor() As Color
        Get
            BackColor = m_Color
        End Get
        Set(ByVal Value As Color)
            m_Color = Value
        End Set
    End Property

    Public Property Ticks() As Short
        Get
            Ticks = m_Ticks
        End Get
        Set(ByVal Value As Short)
            m_Ticks = Value
        End Set
    End Property

    Public Property Jog() As Short
        Get
            Jog = m_Jog
        End Get
        Set(ByVal Value As Short)
            m_Jog = Value
        End Set
    End Property

    ''' <summary>
    ''' Starts disabled, so the next UpdateChildControls locks the slider and both buttons.
    ''' </summary>
    Public Sub InitProperties()
        'Just use defaults
        m_Enabled = False
        m_Locked = False
    End Sub

    ''' <summary>
    ''' The step size comes from the button, which UpdateChildControls fills from m_Steps.
    ''' </summary>
    Private Sub cmdDown_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdDown.Click
        Dim Steps As Int32
        Dim MinVal As Int32
        Dim MaxVal As Int32
        Dim MouseX As Single

        '04/17/2002
        If cmdDown.Locked = False Then
            Steps = cmdDown.Steps
            ' Decimal to Integer rounds to the nearest whole number, with halves going to the even
            ' one.
            MinVal = m_Min
            MaxVal = m_Max

            'Decrement the value by the requisite steps (or bump)
            Value = Value - Steps
            ' Only the lower bound is enforced here.
            If Value < MinVal Then
                Value = MinVal
            End If
            ' Position as a fraction of the range, e.g. Min 0, Max 200, Value 50 gives 0.25. When
            ' Max equals Min this divides by zero and gives NaN or infinity rather than an error.
            MouseX = CSng(Value - MinVal) / CSng(MaxVal - MinVal)

            RaiseEvent ValueSet(New ValueSetEventArgs(Value, MouseX))
            ' ValueSet is raised before MinusClicked, so click handlers already see the new value.
            RaiseEvent MinusClicked() '09/28/2002
        End If
    End Sub

    Private Sub cmdUp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdUp.Click
        Dim Steps As Int32
        Dim MinVal As Int32
        Dim MaxVal As Int32
        Dim MouseX As Single

        If cmdUp.Locked = False Then
            Steps = cmdUp.Steps
            MinVal = CInt(m_Min)
            MaxVal = CInt(m_Max)

            'Increment the value by the requisite steps (or bump)
            Value = Value + Steps
            ' Only the upper bound is enforced here.
            If Value > MaxVal Then
                Value = MaxVal
            End If
            MouseX = CSng(Value - MinVal) / CSng(MaxVal - MinVal)

            RaiseEvent ValueSet(New ValueSetEventArgs(Value, MouseX))
            ' Same order as the minus button: ValueSet first, then PlusClicked.
            RaiseEvent PlusClicked() '09/28/2002
        End If
    End Sub

    Private Sub Slider_ValueChanged(ByVal sender As Object, ByVal e As HorSlider.ChangedEventArgs) Handles Slider.ValueSet
        ' Stores the value read from the slider and passes it with the slider's mouse position.
        m_Value = CInt(Slider.Value)
        RaiseEvent ValueSet(New ValueSetEventArgs(Value, e.MouseX))
    End Sub

    Private Sub Slider_SliderMoved(ByVal sender As Object, ByVal e As HorSlider.SliderMovedEventArgs) Handles Slider.SliderMoved
        RaiseEvent SliderMoved(New SliderMovedEventArgs(e.MouseX)) 'cascade the event, why not?
    End Sub

    Private Sub AutoSlider_PropertyChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.BackColorChanged, MyBase.EnabledChanged
        ApplyChanges()
    End Sub

    ''' <summary>
    ''' Children are locked whenever this control is not enabled, and m_Locked plays no part. Ticks
    ''' become the slider's grid lines.
    ''' </summary>
    Private Sub UpdateChildControls()
        With Slider
            .Locked = Not m_Enabled
            .Min = m_Min  '02/08/2002
            .Max = m_Max
            .GridLines = m_Ticks
            .Value = m_Value
            .BackColor = m_Color
        End With
        With cmdUp
            .Locked = Not m_Enabled
            .Steps = m_Steps
            .BackColor = m_Color '06/14/2002 (set all controls to same back color as slider)
        End With
        With cmdDown
            .Locked = Not m_Enabled
            .Steps = m_Steps
            .BackColor = m_Color '06/14/2002 (set all controls to same back color as slider)
        End With
    End Sub

#End Region

#Region " Custom Methods "

    ''' <summary>
    ''' Copies from the top-left corner of ctlDropdown's device context. 13369376 is SRCCOPY, a
    ''' straight copy. ctlDropdown is late-bound, so a missing hdc member fails only at run time.
    ''' </summary>
    Public Sub SetPicture(ByRef hDestDC As Int32, ByRef x As Int32, ByRef y As Int32, ByRef nWidth As Int32, ByRef nHeight As Int32)
        'This sub simply paints part of the image on the screen
        'hDestDC = target device context
        'x,y - starting point
        'nWidth, nHeight - width and height

        'Paint the picture at the left, top position of the control matching the width and height of the image
        BitBlt(hDestDC, x, y, nWidth, nHeight, ctlDropdown.hdc, 0, 0, 13369376)
        '13369376 (SRCCOPY) copies the source bitmap to the target bitmap.
    End Sub

    Public Sub ClipImage(ByRef hDestDC As Int32, ByRef x As Int32, ByRef y As Int32, ByRef nWidth As Int32, ByRef nHeight As Int32, ByRef nOption As Int32)
        'This sub simply paints part of the image on the screen
        'hDestDC = target device context
        'x,y - starting point
        'nWidth, nHeight - width and height
        Dim nClipWidth As Int32

        'Paint the picture at the left, top position of the control matching the width and height of the image
        nClipWidth = IIf((x + nWidth) > oldimagewidth, nWidth \ 2, nWidth)
        ' The source offset equals the destination point, unlike SetPicture, which always reads
        ' from 0,0.
        BitBlt(hDestDC, x, y, nClipWidth, nHeight, ctlDropdown.hdc, x, y, 13369376)
        '13369376 (SRCCOPY) copies the source bitmap to the target bitmap.
    End Sub
#End Region
End Class 'AutoSlider
