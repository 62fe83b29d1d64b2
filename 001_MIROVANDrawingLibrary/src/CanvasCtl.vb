Option Explicit On
Imports System.Drawing.Drawing2D
Imports SvgNet.SvgGdi
Imports System.ComponentModel
Imports System.Drawing.Imaging
Imports System.IO
Imports System.Xml.XPath
Imports System.Xml.Serialization
Imports System.Math
Imports System.Runtime.Serialization
Imports System.Runtime.Serialization.Formatters
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Drawing.Drawing2D.LineJoin
Imports System.Drawing.Drawing2D.LineCap

Partial Public Class CanvasCtl

    ''' <summary>
    ''' Hosts a drawing canvas in a Windows Forms control: it turns mouse gestures into shape
    ''' creation, selection, resizing and panning, and turns menu commands into calls on the held
    ''' Canvas followed by a redraw and a dirty mark. A press in Me_MouseDown records the start
    ''' point in canvas coordinates and sets Status from [Option]. The matching Me_MouseUp reads
    ''' Status and [Option] to decide which shape to add or which selection to make, then switches
    ''' back to "select" and raises objectSelected. The same Canvas is saved and loaded through
    ''' BinaryFormatter, exported to SVG, printed and copied. Canvas events are forwarded to the
    ''' host as Dirty and redraws.
    ''' </summary>
    Private Status As String
    ''' <summary>
    ''' A non-empty value makes the next left press in "select" mode start a resize instead of a
    ''' selection rectangle. "ROT" also makes the release commit a rotation on point-based shapes.
    ''' This file only reads the value.
    ''' </summary>
    Private redimStatus As String = ""
    Private msg As String = ""
    Private startX As Integer
    Private startY As Integer
    ''' <summary>
    ''' Canvas scroll offset. A canvas point c is shown at (c + dx) * Zoom, and a mouse position m
    ''' maps back to m / Zoom - dx.
    ''' </summary>
    Private _dx As Integer = 0
    Private _dy As Integer = 0
    ''' <summary>
    ''' Offset saved when a non-left button is pressed, so that a drag can move the view relative to
    ''' where the drag began.
    ''' </summary>
    Private startDX As Integer = 0
    Private startDY As Integer = 0
    ''' <summary>
    ''' Raw client coordinates of the last press, before the zoom and offset are taken out.
    ''' </summary>
    Private truestartX As Integer = 0
    Private truestartY As Integer = 0

    'FOR PEN
    'Conterr* i punti finali mappati, nella funzione click di Drawing
    Private VisPenPointList As ArrayList
    'Conterr* la penna vera e propria da disegnare
    Private PenPointList As ArrayList
    ''' <summary>
    ''' Previous pen sample in canvas coordinates, seeded with the press point when a "PEN" stroke
    ''' starts.
    ''' </summary>
    Private PenPrecX As Integer
    Private PenPrecY As Integer

    ''' <summary>
    ''' Offscreen buffers sized to the control; Me_Resize disposes and recreates them whenever both
    ''' dimensions are positive.
    ''' </summary>
    Dim offScreenBmp As Bitmap
    Dim offScreenBackBmp As Bitmap

    ''' <summary>
    ''' Declared WithEvents, so assigning a new Canvas (in myInit, SetCanvas or Deserialize) moves
    ''' the Dirty and ReDraw handlers to the new instance.
    ''' </summary>
    Private WithEvents m_Canvas As Canvas

    Private Mousex As Integer
    Private Mousey As Integer
    Private endy As Integer
    Private endx As Integer
    Private finalx As Integer
    Private finaly As Integer

#Region "Public Events"
#Region "Option Changed Event"
    ''' <summary>
    ''' Raised by changeOption with the new tool name, for example after each shape is finished and
    ''' the tool returns to "select".
    ''' </summary>
    Public Event optionChanged As OptionChanged
#End Region

#Region "Object Selected Event"
    ''' <summary>
    ''' Raised after mouse releases and grouping changes, carrying the selected shapes plus the
    ''' current CanRedo and CanUndo flags.
    ''' </summary>
    Public Event objectSelected As ObjectSelected
#End Region

#Region "Edit RTF Event"
    Public Delegate Sub EditRTFEventHandler(ByRef RTF As String)
    ''' <summary>
    ''' The string is passed ByRef: a handler edits or fills it, and the caller uses the result, as
    ''' the "TB" release and double-click do.
    ''' </summary>
    Public Event EditRTF As EditRTFEventHandler
#End Region

#Region "Edit Text Event"
    Public Delegate Sub EditTextEventHandler(ByRef Text As String)
    Public Event EditText As EditTextEventHandler
#End Region

#Region "Edit Barcode Event"
    Public Delegate Sub EditBarcodeEventHandler(ByRef Text As String)
    Public Event EditBarcode As EditBarcodeEventHandler
#End Region

#Region "Edit QrCode Event"
    Public Delegate Sub EditQrCodeEventHandler(ByRef Text As String)
    Public Event EditQrCode As EditQrCodeEventHandler
#End Region

#Region "Edit Base64 Event"
    Public Delegate Sub EditBase64EventHandler(ByRef Base64 As String)
    Public Event EditBase64 As EditBase64EventHandler
#End Region

#Region "Dirty Event"
    Public Delegate Sub DirtyEventHandler()
    ''' <summary>
    ''' Re-raised from the held Canvas's own Dirty event.
    ''' </summary>
    Public Event Dirty As DirtyEventHandler
#End Region

#Region "Deleted Event"
    Public Delegate Sub DeletedEventHandler()
    Public Event Deleted As DeletedEventHandler
#End Region

#End Region

    ''' <summary>
    ''' Passed to the canvas's click and MultiSelect calls. The local r in the "B64" release branch
    ''' hides this field inside that branch.
    ''' </summary>
    Public r As RichTextBox

    ''' <summary>
    ''' Style given to newly drawn shapes. myInit sets it to a black pen of width 1 with an unfilled
    ''' transparent fill, and SetPenColor and setPenWidth change it.
    ''' </summary>
    Public CreationPenColor As Color
    Public CreationPenWidth As Single
    Public CreationFillColor As Color
    Public CreationFilled As Boolean

#Region "Printing"
    Private WithEvents m_PrintDocument As Printing.PrintDocument
    Private m_PrintSettings As Printing.PrinterSettings
#End Region

    ''' <summary>
    ''' Cursors loaded from .cur files next to the working directory, falling back to system cursors
    ''' when loading fails.
    ''' </summary>
    Private AddPointCur, DelPointCur As Cursor

    ''' <summary>
    ''' The canvas built here is replaced in myInit once the license check passes. If the check
    ''' fails, this first canvas stays and the offscreen bitmaps are never created.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        m_Canvas = New Canvas
        m_PrintDocument = New Printing.PrintDocument()
        m_PrintSettings = New Printing.PrinterSettings()
        AddPointCur = getCursor("newPoint3.cur", Cursors.Cross)
        DelPointCur = getCursor("delPoint3.cur", Cursors.Default)
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        'Add any initialization after the InitializeComponent() call
        myInit()
        AddHandler MouseMove, AddressOf Me_MouseMove
    End Sub
    ''' <summary>
    ''' Same as the parameterless constructor, except AllowDrop is applied after InitializeComponent
    ''' and before myInit.
    ''' </summary>
    Public Sub New(ByVal AllowDrop As Boolean)
        MyBase.New()
        m_Canvas = New Canvas
        m_PrintDocument = New Printing.PrintDocument()
        m_PrintSettings = New Printing.PrinterSettings()
        AddPointCur = getCursor("newPoint3.cur", Cursors.Cross)
        DelPointCur = getCursor("delPoint3.cur", Cursors.Default)
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        Me.AllowDrop = AllowDrop
        'Add any initialization after the InitializeComponent() call
        myInit()
        AddHandler MouseMove, AddressOf Me_MouseMove
    End Sub

#Region "Properties"
    <Browsable(False)> _
    Public Property [Option]() As String

    ''' <summary>
    ''' Reads the flag from the canvas, which SetIsDirty and most editing commands set.
    ''' </summary>
    Public ReadOnly Property IsDirty() As Boolean
        Get
            Return m_Canvas.IsDirty
        End Get
    End Property

    <Browsable(False)> _
    Public Property PrintSettings() As Printing.PrinterSettings
        Get
            Return m_PrintSettings
        End Get
        Set(ByVal value As Printing.PrinterSettings)
            m_PrintSettings = value
        End Set
    End Property

    <Browsable(False)> _
    Public ReadOnly Property PrintDocument() As Printing.PrintDocument
        Get
            Return m_PrintDocument
        End Get
    End Property

    <Browsable(False)> _
    Public ReadOnly Property Canvas() As Canvas
        Get
            Return m_Canvas
        End Get
    End Property

    ''' <summary>
    ''' The Cursor constructor loads the file at path a. Any failure, such as a missing file or bad
    ''' format, yields defCur instead of throwing.
    ''' </summary>
    Public Shared Function getCursor(ByVal a As String, ByVal defCur As Cursor) As Cursor
        Dim cur As Cursor
        Try
            cur = New Cursor(a)
        Catch
            cur = defCur
        End Try

        Return cur
    End Function

#End Region

    ''' <summary>
    ''' Swaps the canvas without redrawing or resizing. Because of WithEvents, the canvas events are
    ''' rewired to the new instance.
    ''' </summary>
    Public Sub SetCanvas(ByVal Canvas As Canvas)
        m_Canvas = Canvas
    End Sub
    Public Sub SetIsDirty(Optional ByVal Dirty As Boolean = True)
        m_Canvas.SetIsDirty(Dirty)
    End Sub
#Region "Hidden Properties from PropertyForm"

    <Description("The Background Color for the Graphics."), DisplayName("Back Color"), Category("Graphics")> _
    Public Overrides Property BackColor() As Color
        Get
            Return m_Canvas.BackColor
        End Get
        Set(ByVal Value As Color)
            MyBase.BackColor = Value
            If Not m_Canvas Is Nothing Then
                m_Canvas.BackColor = Value
            End If
        End Set
    End Property

#End Region

    ''' <summary>
    ''' Returns 0 when there is no grid or it is disabled. Snapping code checks for a positive size
    ''' before dividing by it.
    ''' </summary>
    Public ReadOnly Property gridSize() As Integer
        Get
            If Not m_Canvas.Grid Is Nothing Then
                If m_Canvas.Grid.Enabled Then
                    Return m_Canvas.Grid.Size
                End If
            End If
            Return 0
        End Get
    End Property

    ''' <summary>
    ''' Snapping applies only when a grid exists, is enabled and has Snap on.
    ''' </summary>
    Public ReadOnly Property fit2grid() As Boolean
        Get
            If m_Canvas.Grid Is Nothing Then Return False
            If Not m_Canvas.Grid.Enabled Then Return False
            If Not m_Canvas.Grid.Snap Then Return False
            Return True
        End Get
    End Property

    ''' <summary>
    ''' A value of zero or less resets the zoom to 1. Either way the control redraws and then
    ''' resizes to canvas size times zoom.
    ''' </summary>
    Public Property Zoom() As Single
        Get
            Return Me.Canvas.Zoom
        End Get
        Set(ByVal Value As Single)
            If Value > 0 Then
                Me.Canvas.Zoom = Value
                Redraw(True)
                ResizeCanvas()
            Else
                Me.Canvas.Zoom = 1
                Redraw(True)
                ResizeCanvas()
            End If
        End Set
    End Property

    Public Property dx() As Integer
        Get
            Return _dx
        End Get
        Set(ByVal value As Integer)
            _dx = value
        End Set
    End Property

    Public Property dy() As Integer
        Get
            Return _dy
        End Get
        Set(ByVal value As Integer)
            _dy = value
        End Set
    End Property

    ''' <summary>
    ''' Rounding to one decimal keeps repeated steps from drifting, for example 1.2 + 0.1 gives
    ''' exactly 1.3.
    ''' </summary>
    Public Sub zoomIn()
        Zoom = Math.Round(Zoom + 0.1, 1)
        SetIsDirty()
    End Sub
    ''' <summary>
    ''' Zoom never steps to 0 or below: from 0.1 the rounded result is 0, so the zoom stays at 0.1.
    ''' </summary>
    Public Sub zoomOut()
        If Math.Round(Zoom - 0.1, 1) > 0 Then
            Zoom = Math.Round(Zoom - 0.1, 1)
        End If
        SetIsDirty()
    End Sub

    ''' <summary>
    ''' Stops at once if the license check fails, leaving [Option] unset and no buffers allocated.
    ''' </summary>
    Private Sub myInit()
        If License.CheckLicense = False Then Exit Sub
        changeStatus("")       'changes the status
        [Option] = "select" 'sets to the standard mouse as default

        ' These shape types are handed to the collection editor as the types it may create.
        Dim tl As New List(Of Type)
        tl.Add(GetType(Line))
        tl.Add(GetType(Arc))
        tl.Add(GetType(PointSet))
        tl.Add(GetType(Rect))
        tl.Add(GetType(RRect))
        tl.Add(GetType(Ellipse))
        tl.Add(GetType(Diamond))
        tl.Add(GetType(Triangle))
        tl.Add(GetType(StarPoint))
        tl.Add(GetType(ImageBox))
        tl.Add(GetType(Base64Image))
        tl.Add(GetType(RTFRect))
        tl.Add(GetType(TextBox))
        tl.Add(GetType(Gauge))
        tl.Add(GetType(QRCode))
        tl.Add(GetType(Barcode))
        tl.Add(GetType(BlockBar))
        tl.Add(GetType(Clock))
        tl.Add(GetType(Pie))
        tl.Add(GetType(Cylinder))
        tl.Add(GetType(Graph))
        tl.Add(GetType(Group))

        ScreenMultiCollectionEditor.IncludedTypes = tl.ToArray
        
        ' User painting with double buffering, so Me_Paint alone draws the control without
        ' background flicker.
        SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.UserPaint, True)

        ' Builds the canvas with a per-axis scale: screen DPI times the ratio of printer-measured
        ' to screen-measured text size. For example, DpiX 96 with a printer width of 150 against a
        ' screen width of 100 gives 144.
        Using g As Graphics = Me.CreateGraphics()
            Dim g2 As Graphics
            Try
                g2 = m_PrintDocument.PrinterSettings.CreateMeasurementGraphics()
            Catch ex As NotImplementedException
                ' No printer measurement on this platform (Mono): the screen measures the page.
                g2 = g
            End Try
            Dim pageSize, screenSize As SizeF
            Dim pw, ph As Single

            Dim pageHeight As Single = 0
            ' Printer measurement. The printer graphics is disposed straight away, but not when it
            ' fell back to the screen graphics, which the Using block owns.
            pageSize = g2.MeasureString("YourStringHere", Font)
            pw = pageSize.Width
            pageHeight = pageSize.Height
            If Not g2 Is g Then g2.Dispose()

            Dim screenHeight As Single = 0
            screenSize = g.MeasureString("YourStringHere", Font)
            ' ph holds the screen-measured width, which becomes the divisor for the horizontal
            ' ratio.
            ph = screenSize.Width
            screenHeight = screenSize.Height

            m_Canvas = New Canvas((g.DpiX * (pw / ph)), (g.DpiY * (pageHeight / screenHeight)))
        End Using

        CreationPenColor = Color.Black
        CreationPenWidth = 1.0F
        CreationFillColor = Color.Transparent
        CreationFilled = False
        ' The buffers start at the control's current size. Me_Resize replaces them later.
        offScreenBackBmp = New Bitmap(Me.Width, Me.Height)
        offScreenBmp = New Bitmap(Me.Width, Me.Height)
    End Sub

    Private Sub changeStatus(ByVal s As String)
        Status = s
    End Sub
    ''' <summary>
    ''' Unlike a plain assignment to [Option], this also notifies listeners through optionChanged.
    ''' </summary>
    Private Sub changeOption(ByVal s As String)
        [Option] = s
        Dim pse As New OptionEventArgs([Option])
        RaiseEvent optionChanged(Me, pse)
    End Sub

    ''' <summary>
    ''' Deselects before printing, applies the stored printer settings, and, when the canvas has
    ''' margins, draws relative to those margins.
    ''' </summary>
    Private Sub m_PrintDocument_BeginPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles m_PrintDocument.BeginPrint
        m_Canvas.DeSelect()
        m_PrintDocument.PrinterSettings = m_PrintSettings
        If m_Canvas.Margins IsNot Nothing Then
            m_PrintDocument.OriginAtMargins = True
            m_PrintDocument.PrinterSettings.DefaultPageSettings.Margins = m_Canvas.Margins
        End If

    End Sub

    Private Sub PrintDocument_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles m_PrintDocument.PrintPage
        ' Fit-to-page prints a bitmap snapshot scaled to keep its aspect ratio. For example, an
        ' 800x400 image on 600x900 margins takes the second branch: width 600 and height
        ' 400*600/800 = 300.
        If m_Canvas.FitPrint Then
            Using image As Bitmap = PrintToImage()
                Dim printRect As Rectangle
                If image.Width / image.Height < e.MarginBounds.Width / e.MarginBounds.Height Then
                    printRect = New Rectangle(e.MarginBounds.X, e.MarginBounds.Y, image.Width * e.MarginBounds.Height / image.Height, e.MarginBounds.Height)
                Else
                    printRect = New Rectangle(e.MarginBounds.X, e.MarginBounds.Y, e.MarginBounds.Width, image.Height * e.MarginBounds.Width / image.Width)
                End If
                ' Only the width and height of printRect are used. The image is drawn at the
                ' graphics origin, which BeginPrint sets to the margin corner when margins exist.
                e.Graphics.DrawImage(image, 0, 0, printRect.Width, printRect.Height)
            End Using
            ' The snapshot path always prints a single page.
            e.HasMorePages = False
            Exit Sub
        End If

        Dim g As Graphics = e.Graphics
        Redraw(g, True, True)
    End Sub

#Region "Events from Canvas"
    Public ReadOnly Property CanMirror() As Boolean
        Get
            Return m_Canvas.CanMirror
        End Get
    End Property
    Public ReadOnly Property CanUndo() As Boolean
        Get
            Return m_Canvas.CanUndo
        End Get
    End Property
    Public ReadOnly Property CanRedo() As Boolean
        Get
            Return m_Canvas.CanRedo
        End Get
    End Property
#End Region

#Region "Canvas"

    Public Sub SetPenColor(ByVal Color As Color)
        CreationPenColor = Color
        If Not m_Canvas.Selection Is Nothing Then
            m_Canvas.Selection.PenColor = Color

        End If
        SetIsDirty()
    End Sub
    Public Sub setPenWidth(ByVal Width As Single)
        CreationPenWidth = Width
        If Not m_Canvas.Selection Is Nothing Then
            m_Canvas.Selection.PenWidth = Width

        End If
        SetIsDirty()
    End Sub
    ''' <summary>
    ''' Deselects after undoing so that no selection from before the undo stays active.
    ''' </summary>
    Public Sub Undo()
        m_Canvas.Undo()
        m_Canvas.DeSelect()
        Redraw(True)
        SetIsDirty()
    End Sub
    Public Sub Redo()
        m_Canvas.Redo()
        m_Canvas.DeSelect()
        Redraw(True)
        SetIsDirty()
    End Sub

    ''' <summary>
    ''' The selection changes shape when grouping, so listeners are re-sent the selected array.
    ''' </summary>
    Public Sub GroupSelected()
        m_Canvas.GroupSelected()
        Dim pse2 As New PropertyEventArgs(m_Canvas.getSelectedArray, m_Canvas.CanRedo, m_Canvas.CanUndo)
        RaiseEvent objectSelected(Me, pse2)
        Redraw(True)
        SetIsDirty()
    End Sub
    Public Sub DeGroupSelected()
        m_Canvas.DeGroupSelected()
        Dim pse2 As New PropertyEventArgs(m_Canvas.getSelectedArray, m_Canvas.CanRedo, m_Canvas.CanUndo)
        RaiseEvent objectSelected(Me, pse2)
        Redraw(True)
        SetIsDirty()
    End Sub

    Public Sub mergePolygons()
        m_Canvas.MergePolygons()
        Redraw(True)
    End Sub
    Public Sub DeletePoints()
        m_Canvas.DeletePoints()
        Redraw(True)
        SetIsDirty()
    End Sub
    Public Sub linkNodes()
        m_Canvas.LinkNodes()
        Redraw(True)
        SetIsDirty()
    End Sub
    Public Sub DeleteNodes()
        m_Canvas.DeleteNodes()
        Redraw(True)
        SetIsDirty()
    End Sub
    Public Sub XMirror()
        m_Canvas.XMirror()
        Redraw(True)
        SetIsDirty()
    End Sub
    Public Sub YMirror()
        m_Canvas.YMirror()
        Redraw(True)
        SetIsDirty()
    End Sub
    Public Sub Mirror()
        m_Canvas.Mirror()
        Redraw(True)
        SetIsDirty()
    End Sub
    Public Sub Lock()
        m_Canvas.Lock()
        Redraw(True)
        SetIsDirty()
    End Sub
    Public Sub UnLock()
        m_Canvas.UnLock()
        Redraw(True)
        SetIsDirty()
    End Sub

    ''' <summary>
    ''' Errors while clearing or resizing are swallowed. The Finally block always marks the canvas
    ''' clean, even after a failure.
    ''' </summary>
    Public Sub Clear()
        Try
            If Not m_Canvas Is Nothing Then
                m_Canvas.Clear()
            End If
            ' Sizes the control to the canvas's unzoomed size.
            Me.Width = m_Canvas.Width
            Me.Height = m_Canvas.Height
            BackColor = m_Canvas.BackColor
            Redraw(True)
        Catch ex As Exception
        Finally
            SetIsDirty(False)
        End Try
    End Sub
    Public Sub Delete()
        m_Canvas.Delete()
        Redraw(True)
        SetIsDirty()
    End Sub
    Public Sub Cut()
        m_Canvas.Cut()
        Redraw(True)
    End Sub
    Public Sub Copy()
        m_Canvas.Copy()
        Redraw(True)
    End Sub
    Public Sub Paste()
        m_Canvas.Paste()
        Redraw(True)
        SetIsDirty()
    End Sub
    Public Sub BringFront()
        m_Canvas.BringFront()
        Redraw(True)
        SetIsDirty()
    End Sub
    Public Sub SendBack()
        m_Canvas.SendBack()
        Redraw(True)
        SetIsDirty()
    End Sub
    ''' <summary>
    ''' Sets [Option] directly, so optionChanged is not raised here, unlike changeOption.
    ''' </summary>
    Public Sub SelectAll()
        [Option] = "select"
        m_Canvas.SelectAll()
        Redraw(True)
        SetIsDirty()
    End Sub
    Public Sub ClearSelection()
        m_Canvas.ClearSelection()
        SetIsDirty()
    End Sub
    Public Sub Import(ByVal Shape As Shape)
        m_Canvas.Import(Shape)
        Redraw(True)
        SetIsDirty()
    End Sub
#Region "Serialization"
    ''' <summary>
    ''' Base64 wrapper around Serialize, whose bytes FromBase64 and Deserialize take back.
    ''' </summary>
    Public Function ToBase64() As String
        Return Convert.ToBase64String(Serialize())
    End Function
    ''' <summary>
    ''' Null or empty input is ignored. Text that is not valid Base64 makes Convert.FromBase64String
    ''' throw.
    ''' </summary>
    Public Sub FromBase64(ByVal Base64 As String)
        If License.CheckLicense = False Then Exit Sub
        If Not String.IsNullOrEmpty(Base64) Then
            Dim Bytes() As Byte = Convert.FromBase64String(Base64)
            Deserialize(Bytes)
        End If
    End Sub
    ''' <summary>
    ''' Deselects and stores the publish XML in the canvas before writing, so both travel inside the
    ''' binary stream. Returns Nothing if the license check fails or the canvas type is not
    ''' serializable.
    ''' </summary>
    Public Function Serialize() As Byte()
        If License.CheckLicense = False Then Return Nothing
        If Not m_Canvas.GetType.IsSerializable Then Return Nothing
        m_Canvas.DeSelect()
        m_Canvas.PublishFileXML = m_Canvas.GetPublishXML
        Using s As New MemoryStream
            Dim formatter As New BinaryFormatter
            formatter.Serialize(s, m_Canvas)
            Return s.ToArray
        End Using
    End Function
    Public Function SelectionToBase64() As String
        Return Convert.ToBase64String(SerializeSelection())
    End Function
    ''' <summary>
    ''' Writes only the current selection object, with no deselect step and no serializable check.
    ''' </summary>
    Public Function SerializeSelection() As Byte()
        If License.CheckLicense = False Then Return Nothing

        Using s As New MemoryStream
            Dim formatter As New BinaryFormatter
            formatter.Serialize(s, m_Canvas.Selection)
            Return s.ToArray
        End Using
    End Function
    ''' <summary>
    ''' Replaces the held canvas with the loaded one. The steps run in order: restore the publish
    ''' XML saved by Serialize, run afterLoad, default missing margins to 50 (Printing.Margins units
    ''' are hundredths of an inch), size the control, then redraw.
    ''' </summary>
    Public Sub Deserialize(ByVal Bytes() As Byte)
        If License.CheckLicense = False Then Exit Sub
        Using stream As New MemoryStream(Bytes)
            m_Canvas = BinarySerializer.DeSerialize(Of Canvas)(stream)
            m_Canvas.SetPublishXML(m_Canvas.PublishFileXML)
            m_Canvas.afterLoad()
            If m_Canvas.Margins Is Nothing Then m_Canvas.Margins = New Printing.Margins(50, 50, 50, 50)
            Me.Width = m_Canvas.Width
            Me.Height = m_Canvas.Height
            BackColor = m_Canvas.BackColor
            Redraw(True)
        End Using

    End Sub

    ''' <summary>
    ''' Makes an independent copy by a byte round trip. The new control runs its own constructor
    ''' before loading the bytes.
    ''' </summary>
    Public Function CopyCanvas() As CanvasCtl
        Dim by() As Byte = Serialize()
        Dim c As New CanvasCtl
        c.Deserialize(by)

        Return c
    End Function

    ''' <summary>
    ''' Returns False without a dialog when nothing is selected. It returns True only after the
    ''' selected list was written to the chosen file. Exceptions show a message box and give False.
    ''' </summary>
    Public Function SaveObjects() As Boolean
        If License.CheckLicense = False Then Return False
        Dim l As ArrayList = m_Canvas.getSelectedList()
        If l Is Nothing OrElse l.Count <= 0 Then Return False
        Try
            Using save As New SaveFileDialog()
                Dim fileout As Stream = Nothing
                save.DefaultExt = "sobj"
                save.Title = "Save as sobj"
                save.Filter = "sobj files (*.sobj)|*.sobj|All files (*.*)|*.*"
                ' AndAlso short-circuits, so OpenFile runs only after OK. InlineAssignHelper
                ' stores the stream so the Using below can close it.
                If save.ShowDialog() = DialogResult.OK AndAlso InlineAssignHelper(fileout, save.OpenFile()) IsNot Nothing Then
                    Using fileout
                        Dim formatter As New BinaryFormatter()
                        formatter.Serialize(fileout, l)
                        fileout.Close()
                        Return True
                    End Using
                End If
            End Using
        Catch ex As Exception
            MessageBox.Show("Exception:" & ex.ToString(), "Save error:")
        End Try

        Return False
    End Function

    Public Function LoadObjects() As Boolean
        Dim l As ArrayList
        Try
            Using save As New OpenFileDialog()
                Dim fileout As Stream = Nothing
                save.DefaultExt = "sobj"
                save.Title = "Load Objects"
                save.Filter = "frame files (*.sobj)|*.sobj|All files (*.*)|*.*"
                If save.ShowDialog() = DialogResult.OK AndAlso InlineAssignHelper(fileout, save.OpenFile()) IsNot Nothing Then
                    Using fileout
                        ' The formatter uses the serializer's binder, and the result must be an
                        ' ArrayList, or the cast throws and the message box path returns False.
                        Dim formatter As New BinaryFormatter With {.Binder = BinarySerializer.TypeOnlyBinder.Default}
                        l = CType(formatter.Deserialize(fileout), ArrayList)
                        m_Canvas.Add(l)
                        fileout.Close()
                    End Using
                    ' afterLoad runs on the whole canvas after the loaded shapes are added. This
                    ' path does not mark the canvas dirty.
                    m_Canvas.afterLoad()
                    Redraw(True)
                    Return True
                End If
            End Using
        Catch ex As Exception
            MessageBox.Show("Exception:" & ex.ToString(), "Load error:")
        End Try
        Return False
    End Function

    ''' <summary>
    ''' Returns String.Empty when the dialog is cancelled. Exceptions are rethrown unchanged.
    ''' </summary>
    Public Function ShowBackImageDialog() As String
        Dim FileName As String = String.Empty
        Try
            Using fileDialog As New OpenFileDialog()
                With fileDialog
                    .Title = "Open Image"
                    .Filter = GetImageFilter()
                    If .ShowDialog() = DialogResult.OK Then
                        FileName = .FileName
                    End If
                End With
            End Using
        Catch ex As Exception
            Throw
        End Try
        Return FileName
    End Function
#End Region

#End Region

    Private Sub Me_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        ' Cleanup carries on past any error, so each resource is released even if an earlier
        ' dispose fails.
        On Error Resume Next
        If Not offScreenBackBmp Is Nothing Then
            offScreenBackBmp.Dispose()
            offScreenBackBmp = Nothing
        End If
        If Not offScreenBmp Is Nothing Then
            offScreenBmp.Dispose()
            offScreenBmp = Nothing
        End If
        If Not m_PrintDocument Is Nothing Then
            m_PrintDocument.Dispose()
            m_PrintDocument = Nothing
        End If
    End Sub


#Region "Redraw"
    ''' <summary>
    ''' Screen painting passes False for both Redraw flags, while the printed page passes True for
    ''' both.
    ''' </summary>
    Private Sub Me_Paint(ByVal sender As Object, ByVal e As Windows.Forms.PaintEventArgs) Handles Me.Paint
        Redraw(e.Graphics, False, False)
    End Sub

    'Redraw the picture
    Private Sub GraphicSetUp(ByVal g As Graphics)
        Try
            With m_Canvas
                g.CompositingQuality = .CompositingQuality
                g.TextRenderingHint = .TextRenderingHint
                g.SmoothingMode = .SmoothingMode
                g.InterpolationMode = .InterpolationMode
            End With
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Same settings for the GdiGraphics target.
    ''' </summary>
    Private Sub GraphicSetUp(ByVal g As GdiGraphics)
        Try
            With m_Canvas
                g.CompositingQuality = .CompositingQuality
                g.TextRenderingHint = .TextRenderingHint
                g.SmoothingMode = .SmoothingMode
                g.InterpolationMode = .InterpolationMode
            End With
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Same settings for the SVG target, which GetSVGString uses.
    ''' </summary>
    Private Sub GraphicSetUp(ByVal g As SvgGraphics)
        Try
            With m_Canvas
                g.CompositingQuality = .CompositingQuality
                g.TextRenderingHint = .TextRenderingHint
                g.SmoothingMode = .SmoothingMode
                g.InterpolationMode = .InterpolationMode
            End With
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Clears the selection, then draws the canvas with the current offset and zoom into an SVG
    ''' graphics filled with the canvas back color, inside a container that is closed before the
    ''' markup is written.
    ''' </summary>
    Public Function GetSVGString() As String
        Dim g As New SvgNet.SvgGdi.SvgGraphics(m_Canvas.BackColor)
        Dim cont As Drawing2D.GraphicsContainer = g.BeginContainer

        'Disegno da qui
        GraphicSetUp(g)
        m_Canvas.ClearSelection()
        m_Canvas.Draw(g, dx, dy, Zoom)

        g.EndContainer(cont)

        Return g.WriteSVGString()
    End Function

    ''' <summary>
    ''' Runs only when the canvas Debug flag is set. It maps tempX/tempY to the screen as (t + dx) *
    ''' Zoom, the inverse of the mouse mapping.
    ''' </summary>
    Private Sub drawDebugInfo(ByVal g As Graphics)
        If Me.Canvas.Debug Then
            msg = " Status : " & Status
            msg = msg & " Option : " & [Option]
            msg = msg & " redimStatus : " & redimStatus
            Using f As Font = New Font("Arial", 7)
                g.DrawString(msg, f, New SolidBrush(Color.Gray), New PointF((tempX + dx) * Zoom, (tempY + dy) * Zoom), StringFormat.GenericDefault)
            End Using
        End If
    End Sub

    ''' <summary>
    ''' Snapshots the control at its current, zoomed size. A grid that is enabled but not meant for
    ''' print is hidden for the capture and then turned back on with a second redraw.
    ''' </summary>
    Public Function PrintToImage() As Bitmap
        Dim b As New Bitmap(Me.Width, Me.Height)
        Dim r As New Rectangle(0, 0, b.Width, b.Height)
        Dim gridWasEnabled As Boolean = Me.Canvas.Grid.Enabled
        If Me.Canvas.Grid.Enabled = True Then
            If Me.Canvas.Grid.Print = False Then
                Me.Canvas.Grid.Enabled = False
            End If
        End If
        Redraw(True)
        Me.DrawToBitmap(b, r)
        If Me.Canvas.Grid.Enabled <> gridWasEnabled Then
            Me.Canvas.Grid.Enabled = gridWasEnabled
            Redraw(True)
        End If
        Return b
    End Function

    ''' <summary>
    ''' Redraws first so the control is current, then starts the print job, which raises BeginPrint
    ''' and PrintPage.
    ''' </summary>
    Public Sub Print()
        Redraw(True)
        m_PrintDocument.Print()
    End Sub
#End Region

#Region "Mouse Handling"
    'Operations that do not modify the picture do not require a redraw after the operation.
    'Consider using protected variables to keep track of state information so as to save a bitmap
    '   that does not need to be redrawn.
    Private mdown, valx, valy, MouseSx As Boolean
    ''' <summary>
    ''' Canvas-space position used by drawDebugInfo for its label.
    ''' </summary>
    Private tempX, tempY As Integer

    Private Sub Me_MouseDown(ByVal sender As Object, ByVal e As Windows.Forms.MouseEventArgs) Handles Me.MouseDown
        ' Any error in the handler is skipped, so a failure leaves the rest of the press state
        ' partly set.
        On Error Resume Next
        'Saves information about the click event.
        startX = e.Location.X
        startX = e.Location.Y

        mdown = True
        valx = False
        valy = False


        'Takes into account dx and dy and zoom
        startX = (e.X / Zoom - dx)
        startY = (e.Y / Zoom - dy)

        truestartX = e.X
        truestartY = e.Y

        If e.Button = MouseButtons.Left Then
            'Saves information about the mouse click
            MouseSx = True

            'Set the Drawing status.
            'Performs one action depending on the current defined Option and draws on the list of shapes
            Select Case [Option]
                ' With a resize in progress the press becomes "redim" and stops here. Otherwise it
                ' starts a rubber-band selection.
                Case "select"

                    If redimStatus <> "" Then
                        changeStatus("redim")
                        Exit Sub
                    Else
                        changeStatus("selrect")
                    End If
                    
                ' A new stroke starts with the point (0,0), so the stroke's points are stored
                ' relative to the press position.
                Case "PEN"

                    PenPointList = New ArrayList
                    VisPenPointList = New ArrayList

                    PenPrecX = startX : PenPrecY = startY

                    PenPointList.Add(New PointColor(0, 0))
                    VisPenPointList.Add(New PointColor(0, 0))

                ' Every other tool marks a shape being dragged out. Me_MouseUp adds the shape only
                ' when Status is still "drawrect".
                Case Else
                    changeStatus("drawrect")
            End Select
        Else
            'If the user presses the center mouse button, change the mouse cursor.
            'When the mouse is moved, then drag the entire graphic.
            startDX = dx
            ' Any non-left button starts panning from the current offset. The cross cursor is not
            ' reset in the release handler.
            startDY = dy
            Me.Cursor = Cursors.Cross
        End If
    End Sub

    ''' <summary>
    ''' On a left release, the tool in [Option] decides the action, and every drawing tool then
    ''' returns to "select". Other buttons only re-announce the selection.
    ''' </summary>
    Private Sub Me_MouseUp(ByVal sender As Object, ByVal e As Windows.Forms.MouseEventArgs) Handles Me.MouseUp
        On Error Resume Next
        Dim x, y As Integer
        If e.Button = MouseButtons.Left Then

            mdown = False
            valx = False
            valy = False

            'Takes into account dx and dy and Zoom
            x = (e.X / Zoom - dx)
            y = (e.Y / Zoom - dy)

            ' Snaps to the nearest grid line. With gridSize 10 and a canvas x of 94, 9.4 rounds to
            ' 9 and gives 90. CInt rounds halves to even, so 85 gives 80.
            If fit2grid And gridSize > 0 Then
                x = gridSize * CInt((e.X / Zoom - dx) / gridSize)
                y = gridSize * CInt((e.Y / Zoom - dy) / gridSize)
            End If

            'Performs one action depending on the current defined Option
            'draws on the list of shapes
            Select Case [Option]
                Case "select"
                    ' An ordinary click selects at the release point. During "redim", PointSet and
                    ' Graph selections also get a point added, an optional snap, and, for "ROT", a
                    ' rotation committed at the snapped point.
                    If Status <> "redim" Then
                        m_Canvas.click((e.X / Zoom - dx), (e.Y / Zoom - dy), r)
                    Else


                        If TypeOf m_Canvas.Selection Is PointSet Then
                            m_Canvas.AddPoint()
                            If fit2grid And gridSize > 0 Then
                                m_Canvas.Fit2grid(gridSize)
                            End If

                            Select Case redimStatus
                                Case "ROT"
                                    m_Canvas.Selection.CommitRotate(x, y)
                            End Select
                        End If

                        If TypeOf m_Canvas.Selection Is Graph Then
                            m_Canvas.AddPoint()
                            If fit2grid And gridSize > 0 Then
                                m_Canvas.Fit2grid(gridSize)
                            End If

                            Select Case redimStatus
                                Case "ROT"
                                    m_Canvas.Selection.CommitRotate(x, y)
                            End Select
                        End If

                    End If

                    ' A drag counts as a rubber band only when the distance moved in x plus the
                    ' distance moved in y exceeds 12 canvas units. The corners are sorted so the
                    ' rectangle is valid whichever way the drag went.
                    If Status = "selrect" Then
                        If (Abs((e.X / Zoom - dx) - startX) + Abs((e.Y / Zoom - dy) - startY)) > 12 Then
                            m_Canvas.MultiSelect(Min(startX, e.X / Zoom - dx), Min(startY, e.Y / Zoom - dy), Max(startX, e.X / Zoom - dx), Max(startY, e.Y / Zoom - dy), r)
                        End If
                    End If

                    ' Clears Status only for the select tool. Drawing tools leave it until the
                    ' next press.
                    changeStatus("")

                Case "DR"
                    If Status = "drawrect" Then
                        m_Canvas.AddRect(startX, startY, x, y,
                                       CreationPenColor,
                                       CreationFillColor,
                                       CreationPenWidth,
                                       CreationFilled)
                    End If
                    changeOption("select")

                Case "ARC"
                    If Status = "drawrect" Then
                        m_Canvas.AddArc(startX, startY, x, y,
                                       CreationPenColor,
                                       CreationFillColor,
                                       CreationPenWidth,
                                       CreationFilled)
                    End If
                    changeOption("select")

                ' The pen stroke is added without checking Status. The lists are then dropped so
                ' the next stroke starts fresh.
                Case "PEN"

                    m_Canvas.AddPen(startX, startY, x, y,
                                    CreationPenColor,
                                    CreationFillColor,
                                    CreationPenWidth,
                                    CreationFilled,
                                    PenPointList, True)
                    PenPointList = Nothing
                    VisPenPointList = Nothing

                    changeOption("select")

                ' A polygon starts as two relative points. For example, a start of (10,20) and an
                ' end of (50,80) give (0,0) and (40,60).
                Case "POLY"
                    If Status = "drawrect" Then
                        Dim punti As New ArrayList
                        punti.Add(New PointWrapper(0, 0))
                        punti.Add(New PointWrapper(x - startX, y - startY))
                        m_Canvas.AddPoly(startX, startY, x, y,
                                       CreationPenColor,
                                       CreationFillColor,
                                       CreationPenWidth,
                                       CreationFilled,
                                       punti, False)
                    End If
                    changeOption("select")
                Case "GRAPH"
                    If Status = "drawrect" Then
                        Dim punti As New List(Of PointWrapper)
                        punti.Add(New PointWrapper(0, 0))
                        punti.Add(New PointWrapper(x - startX, y - startY))
                        m_Canvas.AddGraph(startX, startY, x, y,
                                       CreationPenColor,
                                       CreationFillColor,
                                       CreationPenWidth,
                                       CreationFilled,
                                       punti)
                    End If
                    changeOption("select")
                Case "DRR"
                    If Status = "drawrect" Then
                        m_Canvas.AddRRect(startX, startY, x, y,
                                       CreationPenColor,
                                       CreationFillColor,
                                       CreationPenWidth,
                                       CreationFilled)
                    End If
                    changeOption("select")
                Case "ELL"
                    If Status = "drawrect" Then
                        m_Canvas.AddEllipse(startX, startY, x, y,
                                       CreationPenColor,
                                       CreationFillColor,
                                       CreationPenWidth,
                                       CreationFilled)
                    End If
                    changeOption("select")
                Case "TR"
                    If Status = "drawrect" Then
                        m_Canvas.AddTriangle(startX, startY, x, y,
                                       CreationPenColor,
                                       CreationFillColor,
                                       CreationPenWidth,
                                       CreationFilled)
                    End If
                    changeOption("select")

                Case "PIE"
                    If Status = "drawrect" Then
                        m_Canvas.AddPie(startX, startY, x, y,
                                       CreationPenColor,
                                       CreationFillColor,
                                       CreationPenWidth,
                                       CreationFilled)
                    End If
                    changeOption("select")
                Case "CYL"
                    If Status = "drawrect" Then
                        m_Canvas.AddCylinder(startX, startY, x, y,
                                       CreationPenColor,
                                       CreationFillColor,
                                       CreationPenWidth,
                                       CreationFilled)
                    End If
                    changeOption("select")
                Case "STR"
                    If Status = "drawrect" Then
                        m_Canvas.AddStar(startX, startY, x, y,
                                       CreationPenColor,
                                       CreationFillColor,
                                       CreationPenWidth,
                                       CreationFilled)
                    End If
                    changeOption("select")
                Case "DM"
                    If Status = "drawrect" Then
                        m_Canvas.AddDiamond(startX, startY, x, y,
                                       CreationPenColor,
                                       CreationFillColor,
                                       CreationPenWidth,
                                       CreationFilled)
                    End If
                    changeOption("select")
                Case "TB"
                    If Status = "drawrect" Then
                        ' The EditRTF handler fills the RTF ByRef. If no handler changes it, the
                        ' box is added with the initial empty value.
                        Dim RTF As String = String.Empty
                        RaiseEvent EditRTF(RTF)
                        m_Canvas.AddRichTextBox(startX, startY, x, y, RTF,
                                       CreationPenColor,
                                       CreationFillColor,
                                       CreationPenWidth,
                                       CreationFilled)
                    End If
                    changeOption("select")
                Case "STB"

                    If Status = "drawrect" Then
                        Dim s As String = String.Empty
                        RaiseEvent EditText(s)
                        ' no text (the text window cancelled) adds no text box
                        If s <> String.Empty Then
                            m_Canvas.AddPlainTextBox(startX, startY, x, y, s,
                                           CreationPenColor,
                                           CreationFillColor,
                                           CreationPenWidth,
                                           CreationFilled)
                        End If
                    End If
                    changeOption("select")
                Case "IB"
                    If Status = "drawrect" Then
                        ' The path from the dialog is passed on as is, including the empty string
                        ' returned on cancel.
                        Dim f As String = ShowBackImageDialog()
                        m_Canvas.AddImageBox(startX, startY, x, y, f,
                                             CreationPenColor, CreationPenWidth)
                    End If
                    changeOption("select")
                Case "B64"
                    If Status = "drawrect" Then
                        Dim s As String = String.Empty
                        Dim r As DialogResult = DialogResult.None
                        EventSink.OnOpenBase64Form(s, r)
                        ' The image is added only when the Base64 form reports OK.
                        If r = DialogResult.OK Then
                            m_Canvas.AddBase64Image(startX, startY, x, y,
                                                         CreationPenColor, CreationPenWidth, s)
                        End If
                    End If
                    changeOption("select")

                Case "LI"
                    If Status = "drawrect" Then
                        m_Canvas.AddLine(startX, startY, x, y, CreationPenColor, CreationPenWidth)
                    End If
                    changeOption("select")

                Case "GAUGE"
                    If Status = "drawrect" Then
                        m_Canvas.AddGauge(startX, startY, x, y, CreationPenColor, CreationPenWidth)
                    End If
                    changeOption("select")
                Case "QRCODE"
                    If Status = "drawrect" Then
                        m_Canvas.AddQRCode(startX, startY, x, y, CreationPenColor, CreationPenWidth)
                    End If
                    changeOption("select")
                Case "BARCODE"
                    If Status = "drawrect" Then
                        m_Canvas.AddBarcode(startX, startY, x, y, CreationPenColor, CreationPenWidth)
                    End If
                    changeOption("select")
                Case "BLOCKBAR"
                    If Status = "drawrect" Then
                        m_Canvas.AddBlockBar(startX, startY, x, y, CreationPenColor, CreationPenWidth)
                    End If
                    changeOption("select")
                Case "CLOCK"
                    If Status = "drawrect" Then
                        m_Canvas.AddClock(startX, startY, x, y, CreationPenColor, CreationPenWidth)
                    End If
                    changeOption("select")
                ' An unknown tool only resets Status and keeps [Option] as it is.
                Case Else
                    changeStatus("")
            End Select

            ' After any left release, a PointSet or Graph selection recomputes its size and gets a
            ' new selection frame of the matching type. Then the move or resize is closed out.
            If Not m_Canvas.Selection Is Nothing Then
                If TypeOf m_Canvas.Selection Is PointSet Then
                    CType(m_Canvas.Selection, PointSet).setupSize()
                    m_Canvas.Rectangle = New PolygonSel(m_Canvas.Selection)
                End If
                If TypeOf m_Canvas.Selection Is Graph Then
                    CType(m_Canvas.Selection, Graph).setupSize()
                    m_Canvas.Rectangle = New GraphSel(m_Canvas.Selection)
                End If

                If redimStatus <> "" Then m_Canvas.endMove()
                If Not m_Canvas.Rectangle Is Nothing Then m_Canvas.Rectangle.endMoveRedim()


            End If

            ' Listeners always get the selection and undo state after the release, followed by a
            ' full redraw.
            Dim pse2 As New PropertyEventArgs(m_Canvas.getSelectedArray, m_Canvas.CanRedo, m_Canvas.CanUndo)
            RaiseEvent objectSelected(Me, pse2)
            Redraw(True)
            MouseSx = False
        Else
            Dim pse2 As New PropertyEventArgs(m_Canvas.getSelectedArray, m_Canvas.CanRedo, m_Canvas.CanUndo)
            RaiseEvent objectSelected(Me, pse2)
        End If
    End Sub

    ''' <summary>
    ''' In select mode, a double-click hands the editable value of the selected shape to the
    ''' matching Edit event. Passing a property ByRef copies the handler's change back into that
    ''' property.
    ''' </summary>
    Private Sub Me_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.DoubleClick
        Select Case [Option]
            Case "select"
                If Not m_Canvas.Selection Is Nothing Then
                    If TypeOf m_Canvas.Selection Is RTFRect Then
                        RaiseEvent EditRTF(CType(m_Canvas.Selection, RTFRect).RTF)
                    ElseIf TypeOf m_Canvas.Selection Is TextBox Then
                        RaiseEvent EditText(CType(m_Canvas.Selection, TextBox).Text)
                    ElseIf TypeOf m_Canvas.Selection Is Barcode Then
                        RaiseEvent EditBarcode(CType(m_Canvas.Selection, Barcode).Value)
                    ElseIf TypeOf m_Canvas.Selection Is QRCode Then
                        RaiseEvent EditQrCode(CType(m_Canvas.Selection, QRCode).Value)
                    ElseIf TypeOf m_Canvas.Selection Is Base64Image Then
                        RaiseEvent EditBase64(CType(m_Canvas.Selection, Base64Image).Image)
                    End If
                End If
                changeStatus("")
        End Select
    End Sub

#End Region

    ''' <summary>
    ''' Returns the selected PointSet's points in real positions. Any other selection, or none,
    ''' gives Nothing.
    ''' </summary>
    Public Function getPointSet() As ArrayList
        If Not m_Canvas.Selection Is Nothing AndAlso TypeOf m_Canvas.Selection Is PointSet Then
            Return CType(m_Canvas.Selection, PointSet).getRealPosPoints()
        End If
        Return Nothing
    End Function


    Public Sub propertyChanged()
        m_Canvas.Propertychanged()
    End Sub

    ''' <summary>
    ''' The buffers are rebuilt only for a positive size, because Bitmap rejects zero dimensions.
    ''' ResizeCanvas then sets the size back to canvas size times zoom.
    ''' </summary>
    Private Sub Me_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        If Me.Width > 0 And Me.Height > 0 Then
            If offScreenBackBmp IsNot Nothing Then offScreenBackBmp.Dispose()
            If offScreenBmp IsNot Nothing Then offScreenBmp.Dispose()
            offScreenBackBmp = New Bitmap(Me.Width, Me.Height)
            offScreenBmp = New Bitmap(Me.Width, Me.Height)
            Redraw(True)
        End If
        ResizeCanvas()
    End Sub

    ''' <summary>
    ''' Lets an assignment happen inside an expression, so the short-circuit test in the dialog code
    ''' can open and keep the stream in one step.
    ''' </summary>
    Private Shared Function InlineAssignHelper(Of T)(ByRef target As T, ByVal value As T) As T
        target = value
        Return value
    End Function

    Private Sub GraphicsCtl_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub m_Canvas_Dirty() Handles m_Canvas.Dirty
        RaiseEvent Dirty()
    End Sub

    Private Sub m_Canvas_ReDraw(ByVal All As Boolean) Handles m_Canvas.ReDraw
        Redraw(All)
    End Sub

    ''' <summary>
    ''' For example, an 800x600 canvas at zoom 1.5 gives 1200x900. Setting a size raises Resize
    ''' again, and the inequality checks stop that loop once the sizes match.
    ''' </summary>
    Public Sub ResizeCanvas()
        Dim w, h As Integer

        w = m_Canvas.Width * Zoom
        h = m_Canvas.Height * Zoom

        If Me.Width <> w Then Me.Width = w
        If Me.Height <> h Then Me.Height = h


    End Sub

    ''' <summary>
    ''' The Delete key removes the selection through Delete and then notifies the host.
    ''' </summary>
    Private Sub CanvasCtl_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        If e.KeyCode = Keys.Delete Then
            Me.Delete()
            RaiseEvent Deleted()
        End If
    End Sub

End Class
