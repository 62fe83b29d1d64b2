Imports System.Drawing.Drawing2D

Public Class OpaqueRichTextBox
  Inherits RichTextBox

  Public Property Opaque As Boolean = False

  Private Shared ReadOnly DefaultBackground As Color = Color.Transparent
  Private TransparentImage As Image
#Region " Class Constructors "
  Sub New()
    MyBase.New()
    mWindowExtender = New WindowExtender(Me)
    mWindowExtender.AssignHandle(Me.Handle)
    If Opaque = True Then SetOpaque()
  End Sub

  Sub New(Opaque As Boolean)
    MyBase.New()
    Me.Opaque = Opaque
    mWindowExtender = New WindowExtender(Me)
    mWindowExtender.AssignHandle(Me.Handle)
    SetOpaque()
  End Sub
  'Alas a method called automatically by the class constructors
  'Its safe.. trust me.. its ok
  Private Sub SetOpaque()
    If Opaque = True Then
      'This control is going to take care of all its own drawing
      SetStyle(ControlStyles.AllPaintingInWmPaint, True)
      SetStyle(ControlStyles.ResizeRedraw Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.SupportsTransparentBackColor, True)
      'Setting the background to transparent and making it opaque will result in erratic behaviour
      SetStyle(ControlStyles.Opaque, True)
      'This control will cache its text which will dramatically increase the speed when drawing its contents
      SetStyle(ControlStyles.CacheText, True)
      ' This must follow the SupportsTransparentBackColor style set above. Without that style,
      ' assigning a transparent BackColor throws an ArgumentException.
      BackColor = DefaultBackground
    End If
  End Sub

#End Region

#Region " Paint Events (Includes WndProc Implementations) "

  Public Event Paint As EventHandler(Of PaintEventArgs)

#End Region

#Region " Background Color Management / Properties (BackColor) "

  Public Overrides Property BackColor As Color
    Get
      Return MyBase.BackColor
    End Get
    Set(AColor As Color)
      MyBase.BackColor = AColor
    End Set
  End Property
#End Region

#Region " Image Management / Properties (Image) "
  Public Property Image As Image
    Get
      Return TransparentImage
    End Get
    Set(ByVal AnImage As Image)
      TransparentImage = AnImage
      ' Invalidating forces a repaint so the new image is picked up.
      Invalidate()
    End Set
  End Property
#End Region

#Region " ParentsBackground Transparency (CreateParams) "
  'Messy mess
  Protected Overrides ReadOnly Property CreateParams As CreateParams
    Get
      Dim aResult As CreateParams = MyBase.CreateParams
      If Opaque = True Then
        ' Adds the extended style WS_EX_TRANSPARENT. It is read only when the window handle is
        ' created, so changing Opaque later has no effect until the handle is recreated.
        aResult.ExStyle = aResult.ExStyle Or &H20
      End If
      Return aResult
    End Get
  End Property

#End Region

#Region " Design Time Back Color Serialization (ShouldSerilizeBackColor(), ResetBackground) "

  ''' <summary>
  ''' The designer finds this through the ShouldSerialize naming pattern and writes BackColor only
  ''' when it differs from transparent.
  ''' </summary>
  Public Function ShouldSerializeBackColor() As Boolean
    Return BackColor <> DefaultBackground
  End Function

  Public Sub ResetBackground()
    BackColor = DefaultBackground
  End Sub

#End Region


#Region " All OLE/GDI+ messyness goes here "


#Region "Helpers"

  Private Declare Ansi Function SendMessage Lib "USER32" Alias "SendMessageA" (ByVal hWnd As IntPtr, ByVal msg As Integer, ByVal wp As IntPtr, ByVal lp As IntPtr) As IntPtr

  ''' <summary>
  ''' Converts pixels to the twips that EM_FORMATRANGE expects. For example, a 500-pixel-wide bitmap
  ''' gives Right = 7500.
  ''' </summary>
  Private Const anInch As Double = 15
  Private Const WM_USER As Integer = &H400
  Private Const EM_FORMATRANGE As Integer = WM_USER + 57
  <System.Runtime.InteropServices.StructLayout(System.Runtime.InteropServices.LayoutKind.Sequential)>
  Public Structure CHARRANGE
    Public cpMin As Integer        ' First character of range (0 for start of doc)
    Public cpMax As Integer        ' Last character of range (-1 for end of doc)
  End Structure

  <System.Runtime.InteropServices.StructLayout(System.Runtime.InteropServices.LayoutKind.Sequential)>
  Public Structure RECT
    Public Left As Integer
    Public Top As Integer
    Public Right As Integer
    Public Bottom As Integer
  End Structure

  <System.Runtime.InteropServices.StructLayout(System.Runtime.InteropServices.LayoutKind.Sequential)>
  Public Structure FORMATRANGE
    Public hdc As IntPtr           'Actual HDC to render to
    Public hdcTarget As IntPtr     'Target HDC for determining text formatting
    Public rc As RECT           'Region of the DC to draw to (in twips)
    Public rcPage As RECT       'Region of the whole DC (page size) (in twips)
    Public chrg As CHARRANGE    ' Range of text to draw (see below)
  End Structure
#End Region

  Private mWindowExtender As WindowExtender
  ''' <summary>
  ''' Specialized NativeWindow object for catching the WindowProc functions inside the OpaqueRichTextBox
  ''' </summary>
  Public Class WindowExtender
    Inherits NativeWindow

    Private Const WM_PAINT As Integer = &HF

    Private mBaseControl As OpaqueRichTextBox
    Private mCanvas As Bitmap
    Private mBufferGraphics As Graphics
    Private mBufferClip As Rectangle
    Private mControlGraphics As Graphics
    Private mCanRender As Boolean = False

    Protected Overrides Sub WndProc(ByRef m As Message)
      Select Case m.Msg
        Case WM_PAINT
          mBaseControl.Invalidate()
          MyBase.WndProc(m)
          OnPerformPaint()
        Case Else
          MyBase.WndProc(m)
      End Select
    End Sub

    Public Sub New(baseControl As OpaqueRichTextBox)
      MyBase.New()
      mBaseControl = baseControl
      ReinitializeCanvas()
    End Sub

    Protected Sub OnPerformPaint()
      If mCanRender = True Then
        ' Clearing to transparent stops the previous frame from showing through in the reused
        ' buffer.
        mBufferGraphics.Clear(Color.Transparent)
        ' Handlers of Paint draw into the off-screen bitmap, which is then copied onto the window
        ' in one step.
        mBaseControl.OnPaint(New PaintEventArgs(mBufferGraphics, mBufferClip))
        mControlGraphics.DrawImageUnscaled(mCanvas, 0, 0)
      End If
    End Sub

    Protected Friend Sub ReinitializeCanvas()
      SyncLock Me
        ' The old buffer and graphics are disposed before new ones are built for the current size.
        TearDown()
        ' A zero width or height would make the Bitmap constructor throw. In that case painting is
        ' skipped until a later resize.
        If mBaseControl.Width > 0 AndAlso mBaseControl.Height > 0 Then
          mCanRender = True
          mCanvas = New Bitmap(mBaseControl.Width, mBaseControl.Height)
          mBufferGraphics = Graphics.FromImage(mCanvas)
          mBufferClip = mBaseControl.ClientRectangle
          mBufferGraphics.Clip = New Region(mBufferClip)
          mControlGraphics = Graphics.FromHwnd(mBaseControl.Handle)
        Else
          mCanRender = False
        End If
      End SyncLock
    End Sub

    Protected Friend Sub TearDown()
      If mControlGraphics IsNot Nothing Then mControlGraphics.Dispose()
      If mBufferGraphics IsNot Nothing Then mBufferGraphics.Dispose()
      If mCanvas IsNot Nothing Then mCanvas.Dispose()
    End Sub

  End Class


  Protected Overrides Sub Dispose(disposing As Boolean)
    ' The handle is released first so that no further WM_PAINT reaches the extender after its
    ' buffers are disposed.
    mWindowExtender.ReleaseHandle()
    mWindowExtender.TearDown()
    MyBase.Dispose(disposing)
  End Sub
#End Region

#Region " Paint Method Overrides (OnPaint) "
  ''Overrides the default OnPaint method to draw the text control
  Protected Overrides Sub OnPaint(e As PaintEventArgs)
    'IDEA: Overridden so it can be fired manually if required
    RaiseEvent Paint(Me, e)
    MyBase.OnPaint(e)
  End Sub
#End Region

#Region " Resize Method Overrides (OnResize) "
  ''Overrides the default OnResize method to reinitialize the canvas
  Protected Overrides Sub OnResize(e As EventArgs)
    MyBase.OnResize(e)
    ' This runs after the base resize so that Width and Height already hold the new size.
    mWindowExtender.ReinitializeCanvas()
  End Sub

#End Region

#Region "Drawing Functions, For RichTextBoxes"
  '''<summary>Drawing RichText to a GDI+ Graphics Object</summary>
  '''<param name="charFrom">Character Index to Draw From</param>
  '''<param name="charTo">Character Index to Draw To</param>
  '''<param name="g">GDI+ Graphics Object to Draw To</param>
  '''<param name="x">X Co-ordinate to draw from (Inches)</param>
  '''<param name="y">Y Co-ordinate to Draw From</param>
  '''<param name="x1">X Co-ordinate to Draw To (Width)</param>
  '''<param name="y1">Y Co-ordinate to Draw To (Height)</param>
  Public Function Draw(ByVal charFrom As Integer, ByVal charTo As Integer, _
  ByVal g As Graphics, ByVal x As Integer, _
  ByVal y As Integer, ByVal x1 As Integer, ByVal y1 As Integer,
  ByVal conversion As Double,
  ByVal conversionY As Double) As Integer
    Dim fr As FORMATRANGE
    Dim hdc As IntPtr
    Dim lParam As IntPtr

    Dim rc As RECT
    Dim rcPage As RECT

    ' The conversion factors scale the caller's units into twips. For example, x = 10 with
    ' conversion = 15 gives Left = 150. Fractions are truncated.
    rc.Top = Math.Truncate(y * conversionY)
    rc.Bottom = Math.Truncate(y1 * conversionY)
    rc.Left = Math.Truncate(x * conversion)
    rc.Right = Math.Truncate(CDec(x1 * conversion))

    rcPage.Top = Math.Truncate(y * conversionY)
    rcPage.Bottom = Math.Truncate(y1 * conversionY)
    rcPage.Left = Math.Truncate(x * conversion)
    rcPage.Right = Math.Truncate(x1 * conversion)


    hdc = g.GetHdc()

    fr.chrg.cpMax = charTo
    fr.chrg.cpMin = charFrom
    fr.hdc = hdc
    fr.hdcTarget = hdc
    fr.rc = rc
    fr.rcPage = rcPage

    Dim pTr As IntPtr = IntPtr.Zero
    Dim wpar As IntPtr = IntPtr.Zero
    ' A nonzero wParam makes EM_FORMATRANGE render the text. Zero would only measure it.
    wpar = New IntPtr(1)
    lParam = IntPtr.Zero

    lParam = System.Runtime.InteropServices.Marshal.AllocCoTaskMem(System.Runtime.InteropServices.Marshal.SizeOf(fr))
    ' fDeleteOld is False because the block was just allocated and holds no earlier structure to
    ' release.
    System.Runtime.InteropServices.Marshal.StructureToPtr(fr, lParam, False)
    ' The result is the index of the first character that did not fit in rc. Callers can pass it
    ' back as charFrom to draw the next page.
    pTr = SendMessage(Handle, EM_FORMATRANGE, wpar, lParam)
    ' SendMessage is synchronous, so the control has finished reading the block before it is
    ' freed.
    System.Runtime.InteropServices.Marshal.FreeCoTaskMem(lParam)
    SendMessage(Handle, EM_FORMATRANGE, IntPtr.Zero, IntPtr.Zero)

    ' The HDC must be released before g is used again, because GDI+ calls on g fail while its HDC
    ' is held.
    g.ReleaseHdc(hdc)
    Return pTr.ToInt32()
  End Function

  '''<summary>Render RichText to a Bitmap</summary>
  '''<param name="Bitmap">Bitmap to Draw To</param>
  Public Sub ToBitmap(ByVal Bitmap As Bitmap)
    Dim bitmapGraphics As Graphics
    Dim hdc As IntPtr
    Dim fmtRange As FORMATRANGE
    Dim targetRect As RECT
    Dim lParamMem As IntPtr

    targetRect.Left = 0
    targetRect.Top = 0
    targetRect.Right = Bitmap.Width * OpaqueRichTextBox.anInch
    targetRect.Bottom = Bitmap.Height * OpaqueRichTextBox.anInch

    bitmapGraphics = Graphics.FromImage(Bitmap)
    hdc = bitmapGraphics.GetHdc()

    fmtRange.chrg.cpMin = 0
    fmtRange.chrg.cpMax = Me.TextLength
    fmtRange.hdc = hdc
    fmtRange.hdcTarget = hdc
    fmtRange.rc = targetRect
    fmtRange.rcPage = targetRect

    lParamMem = Runtime.InteropServices.Marshal.AllocCoTaskMem(Runtime.InteropServices.Marshal.SizeOf(fmtRange))
    Runtime.InteropServices.Marshal.StructureToPtr(fmtRange, lParamMem, False)

    ' The return value is ignored, so only the text that fits in one bitmap-sized page is drawn.
    SendMessage(Me.Handle, EM_FORMATRANGE, New IntPtr(1), lParamMem)

    Runtime.InteropServices.Marshal.FreeCoTaskMem(lParamMem)
    SendMessage(Me.Handle, EM_FORMATRANGE, IntPtr.Zero, IntPtr.Zero)
    bitmapGraphics.ReleaseHdc(hdc)
    bitmapGraphics.Dispose()
  End Sub
#End Region

End Class
