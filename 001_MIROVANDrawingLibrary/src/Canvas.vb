' Holds an editable drawing: an ordered list of shapes plus page, print and render settings, and
' the editing operations a host editor calls on it. The shape-creating Add methods, Paste and
' Import append a shape to the end of the list, store an insert record in a 20-step undo buffer,
' make the shape the current Selection and attach a matching selection overlay (Rectangle), which
' later handle drawing and point editing depend on. Most edits then call SetIsDirty, which raises
' Dirty. Every Draw method walks the list in order, so later shapes paint over earlier ones. The
' undo buffer, selection, overlay, clipboard and publish object are excluded from binary
' serialization, so a loaded canvas needs afterLoad before undo is used and SetPublishXML to
' rebuild its publish settings from the saved XML text.
Imports System.IO
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms
Imports System.Xml
Imports System.Xml.Serialization

''' <summary>
''' The order of m_Shapes is both the paint order and the hit-test priority: index 0 is drawn first,
''' at the bottom, and the last item is drawn last and wins in click.
''' </summary>
<Serializable()> Public Class Canvas
    Inherits ShapeSize
    Implements IDisposable

    ''' <summary>
    ''' Bounded undo/redo history holding either single ShapeBuffer records or lists of them.
    ''' InitUndoBuff creates it with capacity 20, and GroupSelected and DeGroupSelected replace it,
    ''' which discards the history. It is not serialized, so it is Nothing after binary
    ''' deserialization until afterLoad runs.
    ''' </summary>
    <NonSerialized()> Private undoB As UndoBuffer
    ''' <summary>
    ''' Set only by SetIsDirty and not serialized, so a freshly loaded or copied canvas reports
    ''' IsDirty as False.
    ''' </summary>
    <NonSerialized()> Private m_IsDirty As Boolean
    ''' <summary>
    ''' Makes a second Dispose call do nothing; exposed through Disposed.
    ''' </summary>
    <NonSerialized()> Private mblnDisposed As Boolean = False

#Region "Canvas Events"

    ''' <summary>
    ''' Raised by SetIsDirty whenever it marks the canvas dirty; never raised when the flag is
    ''' cleared.
    ''' </summary>
    <NonSerialized()> Public Event Dirty()
    ''' <summary>
    ''' Raised with True by the Zoom setter, both for a valid zoom and for the fallback to 1.
    ''' </summary>
    <NonSerialized()> Public Event ReDraw(ByVal All As Boolean)

#End Region

#Region "Canvas Properties"

    ''' <summary>
    ''' These four rendering settings are only stored and reported through OnChanged here; none of
    ''' the Draw methods in this class applies them to the Graphics.
    ''' </summary>
    Private m_CompositingQuality As Drawing2D.CompositingQuality = Drawing2D.CompositingQuality.HighQuality
    Private m_TextRenderingHint As Drawing.Text.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAlias

    Private m_SmoothingMode As Drawing2D.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
    Private m_InterpolationMode As Drawing2D.InterpolationMode = Drawing2D.InterpolationMode.High

    ''' <summary>
    ''' Scale factor for the view; the setter keeps it above zero.
    ''' </summary>
    Private m_Zoom As Single
    Private m_Name As String
    Private m_BackColor As System.Drawing.Color
    Private m_Image As Bitmap
    ''' <summary>
    ''' Read by GetOutline, whose gradient settings decide whether a border pen is built at all.
    ''' </summary>
    Private m_Border As New Border3D
    Private m_Grid As New Grid
    Private m_Margins As New Printing.Margins
    Private m_Landscape As Boolean
    Private m_PaperKind As System.Drawing.Printing.PaperKind
    Private m_FitPrint As Boolean = False
    ''' <summary>
    ''' Ordered shape list; its order is the paint order used by every Draw method and is changed by
    ''' BringFront and SendBack.
    ''' </summary>
    Private m_Shapes As New Shapes
    Private m_Debug As Boolean
    ''' <summary>
    ''' Holds clones after Copy but the live shapes themselves after Cut; the Cut case relies on
    ''' reference identity so Paste can find and remove the originals.
    ''' </summary>
    <NonSerialized()> Private m_Clipboard As New Shapes
    ''' <summary>
    ''' True between Cut and the next Paste that finds data; tells Paste to offset the pasted shapes
    ''' and remove the cut originals.
    ''' </summary>
    <NonSerialized()> Private m_Cutting As Boolean = False
    ''' <summary>
    ''' Smallest width and height enforced by the rectangle-style Add methods; default 10.
    ''' </summary>
    Private m_MinSize As Integer = 10
    ''' <summary>
    ''' The shape that handles and single-shape commands act on. It is not necessarily the only
    ''' selected shape, since several shapes can carry Selected = True at once.
    ''' </summary>
    <NonSerialized()> Private m_Selection As Shape
    ''' <summary>
    ''' Selection overlay built for the current Selection: a RectangleSel, PolygonSel or GraphSel.
    ''' The point-editing methods cast it to the specific type, so it must match the kind of shape
    ''' selected.
    ''' </summary>
    <NonSerialized()> Private m_Rectangle As AbstractSel
    ''' <summary>
    ''' Not binary serialized; its settings travel as XML text in m_PublishFileXML, which
    ''' SetPublishXML turns back into an object.
    ''' </summary>
    <NonSerialized()> Private m_PublishFile As PublishFile
    ''' <summary>
    ''' XML form of m_PublishFile, refreshed every time the PublishFile property is read or set;
    ''' this string is part of the binary image.
    ''' </summary>
    Private m_PublishFileXML As String
#End Region

#Region "Canvas Ctors"

    ''' <summary>
    ''' Starts a 350 x 350 canvas at zoom 1 with an empty undo buffer and default border
    ''' (Border3D(False)), grid, margins and publish settings; the Border3D, Grid and Margins
    ''' created by the field initializers are replaced here.
    ''' </summary>
    Sub New()
        InitUndoBuff()
        m_Zoom = 1.0F
        Me.Width = 350
        Me.Height = 350
        m_Border = New Border3D(False)
        m_Grid = New Grid
        m_Margins = New Printing.Margins
        m_PublishFile = New PublishFile
    End Sub

    ''' <summary>
    ''' Same as the parameterless constructor, but also stores the device resolution in Shape's
    ''' shared m_dpix and m_dpiy, which are shared by all Shape instances rather than belonging to
    ''' this canvas.
    ''' </summary>
    Sub New(ByVal dpix As Single, ByVal dpiy As Single)
        InitUndoBuff()
        m_Zoom = 1.0F
        Me.Width = 350
        Me.Height = 350
        Shape.m_dpix = dpix
        Shape.m_dpiy = dpiy
        m_Border = New Border3D(False)
        m_Grid = New Grid
        m_Margins = New Printing.Margins
        m_PublishFile = New PublishFile
    End Sub

#End Region

#Region " IDisposable Support "
    ' Do not change or add Overridable to these methods.
    ' Put cleanup code in Dispose(ByVal disposing As Boolean).
    Public Overloads Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

    ' This code added to correctly implement the disposable pattern.
    Protected Overridable Overloads Sub Dispose(ByVal Disposing As Boolean)
        ' Check to see if Dispose has already been Called.
        If Not Me.mblnDisposed Then
            ' If disposing = True, then dispose all managed
            '    and unmanaged resources.
            If Disposing Then
                ' Dispose Managed Resources
                If m_Shapes IsNot Nothing Then
                    m_Shapes.Clear()
                End If
                If m_Clipboard IsNot Nothing Then
                    m_Clipboard.Clear()
                End If
                ' Only the background image is disposed here; the Image setter also calls
                ' OnChanged.
                If Image IsNot Nothing Then
                    Image.Dispose()
                    Image = Nothing
                End If
            End If
        End If
        ' Set even when called with Disposing = False, so every later call becomes a no-op.
        Me.mblnDisposed = True
    End Sub

    <XmlIgnore(), Browsable(False)> Public ReadOnly Property Disposed() As Boolean
        Get
            Return Me.mblnDisposed
        End Get
    End Property
#End Region

#Region "Canvas Shapes"

    ''' <summary>
    ''' Replacing the whole list does not clear Selection or Rectangle, call OnChanged or mark the
    ''' canvas dirty; code that swaps lists must reset those itself.
    ''' </summary>
    <Category("Shapes"), Editor(GetType(ShapesEditor), GetType(System.Drawing.Design.UITypeEditor)), Description("The Shapes on the Canvas."), DisplayName("Items"), Title("Canvas Shapes")> Public Property Shapes() As Shapes
        Get
            Return m_Shapes
        End Get
        Set(ByVal Value As Shapes)
            m_Shapes = Value
        End Set
    End Property

    ''' <summary>
    ''' Returns the internal list itself, so changes made through it affect what Paste removes after
    ''' a cut.
    ''' </summary>
    <Browsable(False)> Public ReadOnly Property Clipboard() As Shapes
        Get
            Return m_Clipboard
        End Get
    End Property

    ''' <summary>
    ''' Returns 0 when the list is Nothing, which also makes IsEmpty true in that case.
    ''' </summary>
    <Category("Shapes"), Description("The Total Number of Shapes or the Shape Count.")> Public ReadOnly Property Count() As Integer
        Get
            If m_Shapes Is Nothing Then Return 0
            Return m_Shapes.Count
        End Get
    End Property

    <Browsable(False), XmlIgnore()> Public ReadOnly Property IsDirty() As Boolean
        Get
            Return m_IsDirty
        End Get
    End Property

    ''' <summary>
    ''' Plain setter: assigning here neither sets the shape's Selected flag nor rebuilds Rectangle;
    ''' the edit methods do both explicitly.
    ''' </summary>
    <Browsable(False)> Public Property Selection() As Shape
        Get
            Return m_Selection
        End Get
        Set(ByVal Value As Shape)
            m_Selection = Value
        End Set
    End Property

    <Browsable(False)> Public Property Rectangle() As AbstractSel
        Get
            Return m_Rectangle
        End Get
        Set(ByVal value As AbstractSel)
            m_Rectangle = value
        End Set
    End Property

    ''' <summary>
    ''' Mirroring is offered only for PointSet selections, matching the type checks in XMirror,
    ''' YMirror and Mirror.
    ''' </summary>
    <XmlIgnore(), Browsable(False)> Public ReadOnly Property CanMirror() As Boolean
        Get
            If Selection Is Nothing Then Return False
            If Not TypeOf Selection Is PointSet Then Return False
            Return True
        End Get
    End Property

    ''' <summary>
    ''' True when any shape has Selected set or when Selection is assigned; an assigned Selection
    ''' alone counts even if no shape is flagged.
    ''' </summary>
    <Browsable(False), XmlIgnore()> Public ReadOnly Property HasSelection() As Boolean
        Get
            Dim shp As Shape
            Dim blnHasSelection As Boolean = False
            If Not m_Shapes Is Nothing Then
                If m_Shapes.Count > 0 Then
                    For Each shp In m_Shapes
                        If shp.Selected Then
                            blnHasSelection = True
                            Exit For
                        End If
                    Next
                End If
            End If
            If Not blnHasSelection AndAlso Selection Is Nothing Then Return False
            Return True
        End Get
    End Property

    <BrowsableAttribute(False), XmlIgnore()> Public ReadOnly Property IsEmpty() As Boolean
        Get
            Return Count = 0
        End Get
    End Property

#End Region

#Region "Canvas Properties Browsable"

    <Category("Canvas"), Description("The Name of the Shapes Canvas.")> Public Property Name() As String
        Get
            Return m_Name
        End Get
        Set(ByVal Value As String)
            m_Name = Value
            OnChanged()
        End Set
    End Property

    <Category("Appearance"), Description("The Back Color of the Shapes Canvas."), DisplayName("Back Color")> Public Property BackColor() As System.Drawing.Color
        Get
            Return m_BackColor
        End Get
        Set(ByVal Value As System.Drawing.Color)
            m_BackColor = Value
            OnChanged()
        End Set
    End Property

    <Category("Appearance"), Description("Enable the Shapes Canvas Border."), DisplayName("Border")> Public Property Border() As Border3D
        Get
            Return m_Border
        End Get
        Set(ByVal Value As Border3D)
            m_Border = Value
            OnChanged()
        End Set
    End Property
    <Category("Canvas"), Description("The Grid of the Shapes Canvas."), DisplayName("Grid")> Public Property Grid() As Grid
        Get
            Return m_Grid
        End Get
        Set(ByVal Value As Grid)
            m_Grid = Value
            OnChanged()
        End Set
    End Property
    ''' <summary>
    ''' Overrides the base size to enforce the range 1 to 6000. For example, 6001 or 0 throws
    ''' ArgumentOutOfRangeException before the base is touched, so the old width stays. Unlike the
    ''' other setters, it calls no OnChanged itself.
    ''' </summary>
    Public Overloads Overrides Property Width() As Integer
        Get
            Return MyBase.Width
        End Get
        Set(ByVal Value As Integer)
            If Value > 6000 Then Throw New ArgumentOutOfRangeException("The Maximum Canvas Width is 6000!", "Width")
            If Value < 1 Then Throw New ArgumentOutOfRangeException("The Minimum Canvas Width is 1!", "Width")
            MyBase.Width = Value
        End Set
    End Property
    ''' <summary>
    ''' Same 1 to 6000 range check as Width.
    ''' </summary>
    Public Overloads Overrides Property Height() As Integer
        Get
            Return MyBase.Height
        End Get
        Set(ByVal Value As Integer)
            If Value > 6000 Then Throw New ArgumentOutOfRangeException("The Maximum Canvas Height is 6000!", "Height")
            If Value < 1 Then Throw New ArgumentOutOfRangeException("The Minimum Canvas Height is 1!", "Height")
            MyBase.Height = Value
        End Set
    End Property

    <Category("Graphics"), Description("The Interpolation Mode specifies the algorithm that is used when images are scaled or rotated."), DisplayName("Interpolation Mode")> Public Property InterpolationMode() As Drawing2D.InterpolationMode
        Get
            Return m_InterpolationMode
        End Get
        Set(ByVal Value As Drawing2D.InterpolationMode)
            m_InterpolationMode = Value
            OnChanged()
        End Set
    End Property

    <Category("Graphics"), Description("Specifies whether smoothing (antialiasing) is applied to lines and curves and the edges of filled areas."), DisplayName("Smoothing Mode")> Public Property SmoothingMode() As Drawing2D.SmoothingMode
        Get
            Return m_SmoothingMode
        End Get
        Set(ByVal Value As Drawing2D.SmoothingMode)
            m_SmoothingMode = Value
            OnChanged()
        End Set
    End Property

    <Category("Graphics"), Description("Specifies the quality of text rendering."), DisplayName("Text Rendering Hint")> Public Property TextRenderingHint() As Drawing.Text.TextRenderingHint
        Get
            Return m_TextRenderingHint
        End Get
        Set(ByVal Value As Drawing.Text.TextRenderingHint)
            m_TextRenderingHint = Value
            OnChanged()
        End Set
    End Property

    <Category("Graphics"), Description("Specifies the quality level to use during compositing."), DisplayName("Compositing Quality")> Public Property CompositingQuality() As Drawing2D.CompositingQuality
        Get
            Return m_CompositingQuality
        End Get
        Set(ByVal Value As Drawing2D.CompositingQuality)
            m_CompositingQuality = Value
            OnChanged()
        End Set
    End Property

    ''' <summary>
    ''' A value of zero or below resets the zoom to 1 instead of throwing, so setting 0 or -2 stores
    ''' 1. ReDraw(True) is raised before OnChanged in both branches.
    ''' </summary>
    <Category("Canvas"), Description("The Zoom of the Shapes Canvas."), TypeConverter(GetType(ZoomList)), DisplayName("Zoom")> Public Property Zoom() As Single
        Get
            Return m_Zoom
        End Get
        Set(ByVal Value As Single)
            If Value > 0.0F Then
                m_Zoom = Value
                RaiseEvent ReDraw(True)
            Else
                m_Zoom = 1.0F
                RaiseEvent ReDraw(True)
            End If
            OnChanged()
        End Set
    End Property

    ''' <summary>
    ''' No range check is applied; the value goes straight into the corner clamps of the Add
    ''' methods.
    ''' </summary>
    <Category("Canvas"), Description("The Minimum Size of new Shapes Added to the Canvas."), DisplayName("Min Size")> Public Property MinSize() As Integer
        Get
            Return m_MinSize
        End Get
        Set(ByVal Value As Integer)
            m_MinSize = Value
            OnChanged()
        End Set
    End Property

    <Category("Canvas"), Description("Show Debugging Information on the Shapes Canvas."), DisplayName("Debug")> Public Property Debug() As Boolean
        Get
            Return m_Debug
        End Get
        Set(ByVal Value As Boolean)
            m_Debug = Value
            OnChanged()
        End Set
    End Property

    ''' <summary>
    ''' Whatever bitmap is held here when the canvas is disposed gets disposed by Dispose.
    ''' </summary>
    <Category("Appearance"), Description("The Background Image for the Canvas."), TypeConverter(GetType(ImagePropertiesConverter))> Public Property Image() As Bitmap
        Get
            Return m_Image
        End Get
        Set(ByVal Value As Bitmap)
            m_Image = Value
            OnChanged()
        End Set
    End Property

    <Category("Printing"), Description("The Canvas Margins for Printing."), DisplayName("Margins"), TypeConverter(GetType(Printing.MarginsConverter))> Public Property Margins() As Printing.Margins
        Get
            Return m_Margins
        End Get
        Set(ByVal Value As Printing.Margins)
            m_Margins = Value
            OnChanged()
        End Set
    End Property

    <Category("Printing"), Description("The Canvas is Landscape for Printing."), DisplayName("Landscape")> Public Property Landscape() As Boolean
        Get
            Return m_Landscape
        End Get
        Set(ByVal Value As Boolean)
            m_Landscape = Value
            OnChanged()
        End Set
    End Property

    <Category("Printing"), Description("The Paper Kind for the Canvas Printing."), DisplayName("Paper Kind"), TypeConverter(GetType(PaperKindSelectionConverter))> Public Property PaperKind() As Printing.PaperKind
        Get
            Return m_PaperKind
        End Get
        Set(ByVal Value As Printing.PaperKind)
            m_PaperKind = Value
            OnChanged()
        End Set
    End Property

    <Category("Printing"), Description("Fit the Canvas to Size for Printing."), DisplayName("Fit Print")> Public Property FitPrint() As Boolean
        Get
            Return m_FitPrint
        End Get
        Set(ByVal Value As Boolean)
            m_FitPrint = Value
            OnChanged()
        End Set
    End Property

    ''' <summary>
    ''' Reading the property re-serializes the settings into m_PublishFileXML, so the XML text picks
    ''' up edits made to the returned object at the next read. The property is excluded from XML
    ''' serialization; in the binary image the text in m_PublishFileXML carries the settings.
    ''' </summary>
    <XmlIgnore(), Category("Printing"), Editor(GetType(PublishFileEditor), GetType(System.Drawing.Design.UITypeEditor)), Description("The Location and URI of the Publish File for Publishing HTML / PDF Content to the Web."), DisplayName("Publish File")> Public Property PublishFile() As PublishFile
        Get
            m_PublishFileXML = GetPublishXML()
            Return m_PublishFile
        End Get
        Set(ByVal Value As PublishFile)
            m_PublishFile = Value
            m_PublishFileXML = GetPublishXML()
            OnChanged()
        End Set
    End Property

    ''' <summary>
    ''' Raw XML text only; setting it does not rebuild m_PublishFile, which is what SetPublishXML
    ''' does.
    ''' </summary>
    <XmlIgnore(), Browsable(False)> Protected Friend Property PublishFileXML() As String
        Get
            Return m_PublishFileXML
        End Get
        Set(ByVal value As String)
            m_PublishFileXML = value
        End Set
    End Property

    ''' <summary>
    ''' Serializes the publish settings with XmlSerializer into indented XML without an XML
    ''' declaration. It creates a default PublishFile first if none exists, so it never works on
    ''' Nothing.
    ''' </summary>
    Public Function GetPublishXML() As String
        If m_PublishFile Is Nothing Then m_PublishFile = New PublishFile
        Using sw As New StringWriter()
            Dim settings As New XmlWriterSettings()
            settings.Indent = True
            settings.OmitXmlDeclaration = True
            ' The writer is closed at End Using before sw is read, so any output it still buffers
            ' is flushed into the string first.
            Using writer As XmlWriter = XmlWriter.Create(sw, settings)
                Dim serializer As New XmlSerializer(m_PublishFile.GetType)
                serializer.Serialize(writer, m_PublishFile)
            End Using
            Return sw.ToString()
        End Using
    End Function

    ''' <summary>
    ''' Rebuilds m_PublishFile from XML text. Nothing or empty text yields a default PublishFile and
    ''' stores the text unchanged. Any parse or deserialization failure is swallowed: the object
    ''' stays the fresh default and the stored XML becomes empty.
    ''' </summary>
    Public Sub SetPublishXML(XML As String)
        Try
            m_PublishFile = New PublishFile
            If Not String.IsNullOrEmpty(XML) Then
                '  Construct a serializer
                Using Reader As TextReader = New StringReader(XML)
                    Dim ObjSer As New XmlSerializer(m_PublishFile.GetType)
                    Dim readerSettings As New XmlReaderSettings()
                    ' DTDs are rejected and no resolver is set, so the text cannot pull in
                    ' external entities or documents.
                    readerSettings.DtdProcessing = DtdProcessing.Prohibit
                    readerSettings.XmlResolver = Nothing
                    Using xmlReader As XmlReader = XmlReader.Create(Reader, readerSettings)
                        m_PublishFile = DirectCast(ObjSer.Deserialize(xmlReader), PublishFile)
                    End Using
                    Reader.Close()
                End Using
            End If
            m_PublishFileXML = XML
        Catch ex As Exception
            m_PublishFileXML = String.Empty
        End Try
    End Sub

#End Region

#Region "Canvas Menethods"

    ''' <summary>
    ''' Capacity 20 is passed to UndoBuffer; how older steps are dropped once it is full is up to
    ''' UndoBuffer.
    ''' </summary>
    Private Sub InitUndoBuff()
        undoB = New UndoBuffer(20)
    End Sub

    ''' <summary>
    ''' Must run after a canvas is deserialized. It recreates the non-serialized undo buffer,
    ''' starting with an empty history, and lets each shape rebuild its own state through AfterLoad.
    ''' </summary>
    Public Sub afterLoad()
        InitUndoBuff()
        Dim s As Shape
        If Not m_Shapes Is Nothing Then
            For Each s In m_Shapes
                s.AfterLoad()
            Next
        End If
    End Sub

    ''' <summary>
    ''' Deep-copies the canvas by a binary round trip through Serialize, with TypeOnlyBinder
    ''' controlling which types are resolved. Non-serialized state (selection, overlay, clipboard,
    ''' undo buffer, dirty flag) does not reach the copy, so the copy needs afterLoad before undo is
    ''' used. The publish settings, which are also not serialized, are copied separately through
    ''' CopyItem.
    ''' </summary>
    Public Function CopyCanvas() As Canvas
        Dim m_newCanvas As New Canvas()
        Dim formatter As Runtime.Serialization.IFormatter
        Dim ResultStream As Byte()
        formatter = New Runtime.Serialization.Formatters.Binary.BinaryFormatter
        ResultStream = Serialize()
        formatter.Binder = New MIROVAN.DrawingLibrary.BinarySerializer.TypeOnlyBinder
        Using stream As New MemoryStream(ResultStream)
            m_newCanvas = DirectCast(formatter.Deserialize(stream), Canvas)
        End Using
        ' Reading PublishFile here also refreshes this canvas's m_PublishFileXML. Assigning
        ' through the copy's setter fills the copy's XML text and calls OnChanged on the copy.
        m_newCanvas.PublishFile = PublishFile.CopyItem()
        Return m_newCanvas
    End Function

    ''' <summary>
    ''' Produces the BinaryFormatter image of the whole object graph reachable from this canvas,
    ''' minus NonSerialized fields; CopyCanvas reads this image back.
    ''' </summary>
    Public Function Serialize() As [Byte]()
        ' Serialize this object
        Dim formatter As New Runtime.Serialization.Formatters.Binary.BinaryFormatter()
        Dim ResultStream As Byte()
        Using stream As New MemoryStream()
            formatter.Serialize(stream, Me)
            ResultStream = stream.ToArray()
        End Using
        Return ResultStream
    End Function

    ''' <summary>
    ''' The argument defaults to True. SetIsDirty(False) clears the flag without raising Dirty.
    ''' </summary>
    Public Sub SetIsDirty(Optional Dirty As Boolean = True)
        m_IsDirty = Dirty
        If m_IsDirty Then
            RaiseEvent Dirty()
        End If
    End Sub

    ''' <summary>
    ''' Puts clones of every shape whose Selected flag is set, not only Selection, on both the
    ''' internal and the system clipboard; the True argument keeps the data on the system clipboard
    ''' after the application exits. Nothing happens unless Selection is set. Any exception is
    ''' swallowed, which can leave the internal clipboard partly filled.
    ''' </summary>
    Public Sub Copy()
        Try
            If Not Selection Is Nothing Then
                If Not m_Clipboard Is Nothing Then
                    m_Clipboard.Clear()
                Else
                    m_Clipboard = New Shapes
                End If
                Dim m_Shape As Shape
                For Each m_Shape In m_Shapes
                    If m_Shape.Selected Then m_Clipboard.Add(m_Shape.Copy())
                Next
                If Not m_Clipboard.IsEmpty Then
                    System.Windows.Forms.Clipboard.SetDataObject(m_Clipboard, True)
                End If
            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Unlike Copy, this puts the selected shapes themselves, not clones, on the clipboard and
    ''' leaves them on the canvas; the next Paste removes them by reference. Exceptions are not
    ''' caught here.
    ''' </summary>
    Public Sub Cut()
        If Not Selection Is Nothing Then
            Dim m_Shape As Shape
            If Not m_Clipboard Is Nothing Then
                m_Clipboard.Clear()
            Else
                m_Clipboard = New Shapes
            End If
            For Each m_Shape In m_Shapes
                If m_Shape.Selected Then m_Clipboard.Add(m_Shape)
            Next
            If Not m_Clipboard.IsEmpty Then
                ' False means the system clipboard does not keep this data after the application
                ' exits.
                System.Windows.Forms.Clipboard.SetDataObject(m_Clipboard, False)
            End If
            m_Cutting = True
        End If
    End Sub

    ''' <summary>
    ''' Reads a Shapes object from the system clipboard; if there is none, or it is empty, nothing
    ''' changes and the dirty flag is untouched. Each item is cloned again, unlocked, appended with
    ''' an insert record and made the Selection, so after the loop only the last pasted shape is the
    ''' Selection.
    ''' </summary>
    Public Sub Paste()
        Dim dataObject As IDataObject = System.Windows.Forms.Clipboard.GetDataObject()
        ' TryCast yields Nothing when the clipboard holds some other format, which skips the whole
        ' paste.
        Dim pastedContainer As Shapes = TryCast(dataObject.GetData(GetType(Shapes)), Shapes)

        If Not pastedContainer Is Nothing AndAlso pastedContainer.Count > 0 Then
            Dim m_orig As Shape
            For Each s2p As Shape In pastedContainer
                m_orig = s2p.Copy
                m_orig.Locked = False
                ' A cut is shifted with Move(10, 10), while a copy goes through the Point overload
                ' with the origin.
                If m_Cutting Then
                    m_orig.Move(10, 10)
                Else
                    m_orig.Move(New Point(0, 0))
                End If
                ' Clears the flags on every pass, so shapes pasted earlier in the loop do not stay
                ' selected.
                DeSelect()
                Me.m_Shapes.Add(m_orig)
                storeDo("I", m_orig)
                Rectangle = New RectangleSel(m_orig)
                Selection = m_orig
                Selection.endMoveRedim()
            Next
            ' Removes the cut originals that Cut left in m_Shapes; the Contains check skips any
            ' that are already gone. Both clipboards are then emptied, so a cut can be pasted only
            ' once.
            If m_Cutting Then
                m_Cutting = False
                Dim s As Shape
                For Each s In m_Clipboard
                    If Me.m_Shapes.Contains(s) Then
                        Me.m_Shapes.Remove(s)
                    End If
                Next
                pastedContainer.Clear()
                m_Clipboard.Clear()
            End If
            SetIsDirty()
        End If
    End Sub

    ''' <summary>
    ''' Adds an externally built shape as the new Selection, with an insert record. The shape is
    ''' unlocked first, so even a locked shape arrives editable, and Move is given the shape's own
    ''' position from getX and getY.
    ''' </summary>
    Public Sub Import(ByVal Shape As Shape)
        Shape.Locked = False
        Shape.Move(Shape.getX(), Shape.getY())
        DeSelect()
        Me.m_Shapes.Add(Shape)
        storeDo("I", Shape)
        Rectangle = New RectangleSel(Shape)
        Selection = Shape
        Selection.endMoveRedim()
    End Sub

    ''' <summary>
    ''' Only sets the flags; Selection and Rectangle are left as they are, so HasSelection turns
    ''' true while handle drawing still depends on an existing Rectangle.
    ''' </summary>
    Public Sub SelectAll()
        Dim s As Shape
        For Each s In m_Shapes
            If Not s.Selected Then
                s.Selected = True
            End If
        Next
    End Sub

    ''' <summary>
    ''' Clears the flags and Selection but leaves Rectangle, whereas DeSelect clears both.
    ''' </summary>
    Public Sub ClearSelection()
        Dim s As Shape
        For Each s In m_Shapes
            If s.Selected Then
                s.Selected = False
            End If
        Next
        m_Selection = Nothing
    End Sub

    ''' <summary>
    ''' Empties the shape list without undo records or dirty marking; Selection and Rectangle are
    ''' left unchanged.
    ''' </summary>
    Public Sub Clear()
        If Not m_Shapes Is Nothing Then
            m_Shapes.Clear()
        End If
    End Sub

    ''' <summary>
    ''' Selected shapes are gathered into vect first because removing items from m_Shapes inside its
    ''' own For Each would invalidate the enumeration.
    ''' </summary>
    Public Sub Delete()
        Dim vect As New Shapes()
        Dim m_Shape As Shape
        For Each m_Shape In m_Shapes
            If m_Shape.Selected Then
                vect.Add(m_Shape)
            End If
        Next
        If Not Selection Is Nothing Then
            Selection = Nothing
            Rectangle = Nothing
        End If
        Dim m_shape2do As Shape
        ' The removals are kept as one undo record, so one Undo restores every shape deleted
        ' together; they come back at the top of the paint order.
        Dim records As New List(Of ShapeBuffer)
        For Each m_shape2do In vect
            Me.m_Shapes.Remove(m_shape2do)
            ' Each record keeps the live reference, which Undo re-adds, a clone of the shape, and
            ' a clone of the shape's last undo snapshot if it has one.
            records.Add(New ShapeBuffer(m_shape2do, m_shape2do.Copy, If(m_shape2do.Undo Is Nothing, Nothing, m_shape2do.Undo.Copy), "D"))
        Next
        ' Creates the buffer lazily in case the canvas was deserialized without afterLoad.
        If undoB Is Nothing Then InitUndoBuff()
        ' A delete with nothing flagged adds no record, so it does not use up an undo step.
        If records.Count > 0 Then undoB.add2Buff(records)
        SetIsDirty()
    End Sub

    ''' <summary>
    ''' Replaces all flagged shapes with one Group, which is appended at the top of the paint order
    ''' and selected. The undo history is then replaced by an empty 20-step buffer.
    ''' </summary>
    Public Sub GroupSelected()
        Dim groupedShape As Group
        Dim selectedShapes As New Shapes
        Dim m_Shape As Shape
        For Each m_Shape In m_Shapes
            If m_Shape.Selected Then
                selectedShapes.Add(m_Shape)
            End If
        Next
        If Not Selection Is Nothing Then
            Selection = Nothing
            Rectangle = Nothing
        End If
        Dim shp2rem As Shape
        For Each shp2rem In selectedShapes
            Me.m_Shapes.Remove(shp2rem)
        Next
        groupedShape = New Group(selectedShapes)

        m_Shapes.Add(groupedShape)
        Rectangle = New RectangleSel(groupedShape)
        Selection = groupedShape
        Selection.Select()
        undoB = New UndoBuffer(20)
        SetIsDirty()
    End Sub

    ''' <summary>
    ''' Asks each flagged shape for its members through DeGroup; a Nothing result leaves that shape
    ''' in place. Members that are returned are appended at the top of the paint order, and their
    ''' container is removed. The undo history is reset only when at least one shape was split, but
    ''' the canvas is marked dirty either way.
    ''' </summary>
    Public Sub DeGroupSelected()
        Dim degroupedShapes As Shapes
        Dim selectedGroups As New Shapes
        Dim m_Shape As Shape
        For Each m_Shape In m_Shapes
            If m_Shape.Selected Then
                selectedGroups.Add(m_Shape)
            End If
        Next
        If Not Selection Is Nothing Then
            Selection = Nothing
            Rectangle = Nothing
        End If
        ' Despite its name, this is a flag and not a count: it becomes True once any shape has
        ' been split.
        Dim degroupCount As Boolean = False
        Dim shp2ungroup As Shape
        Dim shpSgl2add As Shape
        For Each shp2ungroup In selectedGroups
            degroupedShapes = shp2ungroup.DeGroup
            If degroupedShapes IsNot Nothing Then
                For Each shpSgl2add In degroupedShapes
                    Me.m_Shapes.Add(shpSgl2add)
                Next
                Me.m_Shapes.Remove(shp2ungroup)
                degroupCount = True
            End If
        Next
        If degroupCount Then undoB = New UndoBuffer(20)
        SetIsDirty()
    End Sub

    ''' <summary>
    ''' Requires Rectangle to be a PolygonSel and Selection a PointSet; otherwise DirectCast throws
    ''' InvalidCastException. Moves the overlay's selected points by (dx, dy), then rebuilds the
    ''' overlay's handles from the shape.
    ''' </summary>
    Public Sub movePoint(ByVal dx As Integer, ByVal dy As Integer)
        DirectCast(Rectangle, PolygonSel).movePoints(dx, dy)
        DirectCast(Rectangle, PolygonSel).reCreateCreationHandles(DirectCast(Me.Selection, PointSet))
        SetIsDirty()
    End Sub

    ''' <summary>
    ''' GraphSel counterpart of movePoint; it requires a GraphSel overlay and a Graph Selection.
    ''' </summary>
    Public Sub movePointG(ByVal dx As Integer, ByVal dy As Integer)
        Dim gSel As GraphSel = DirectCast(Rectangle, GraphSel)
        gSel.movePoints(dx, dy)
        DirectCast(Rectangle, GraphSel).reCreateCreationHandles(DirectCast(Selection, Graph))
        SetIsDirty()
    End Sub

    ''' <summary>
    ''' Inserts a point taken from the overlay into the selected shape. For a PolygonSel, the point
    ''' goes in at getIndex - 1 and the overlay is rebuilt; an index of 0 or less inserts nothing.
    ''' For a GraphSel, the new-point handle decides: if it carries an arc, that arc is split, and
    ''' if not, the new point is linked to the handle's real point. Dirty is set even when nothing
    ''' was inserted.
    ''' </summary>
    Public Sub AddPoint()
        If TypeOf Rectangle Is PolygonSel Then
            Dim newPoint As PointWrapper
            Dim mIndex As Integer
            newPoint = DirectCast(Rectangle, PolygonSel).getNewPoint()
            mIndex = DirectCast(Rectangle, PolygonSel).getIndex
            If mIndex > 0 Then
                DirectCast(Selection, PointSet).Points.Insert(mIndex - 1, newPoint)
                Rectangle = New PolygonSel(Selection)
            End If
        ElseIf TypeOf Rectangle Is GraphSel Then
            Dim nH As HandleNewPoint
            Dim mNewP As PointWrapper
            nH = DirectCast(Rectangle, GraphSel).getNewPointHandle
            If Not nH Is Nothing Then
                Dim firstPoint As PointWrapper
                Dim secondPoint As PointWrapper
                Dim EditArc As GraphArc
                mNewP = nH.getPoint
                EditArc = nH.getArc
                If Not mNewP Is Nothing Then
                    If Not EditArc Is Nothing Then
                        firstPoint = EditArc.Start
                        secondPoint = EditArc.End
                        DirectCast(Selection, Graph).Arcs.Remove(EditArc)
                        ' The extra point sits 10 units below the new one and hangs off it on its
                        ' own arc.
                        Dim CPoint As New PointWrapper(mNewP.X, mNewP.Y + 10.0F)
                        Dim mIndex As Integer
                        mIndex = DirectCast(Rectangle, GraphSel).getIndex
                        If mIndex > 0 Then
                            ' Both inserts use the same position, so the new point ends up just
                            ' before CPoint. With getIndex 3 (position 2), the list reads ...,
                            ' mNewP, CPoint, ... .
                            DirectCast(Selection, Graph).Points.Insert(mIndex - 1, CPoint)
                            DirectCast(Selection, Graph).Points.Insert(mIndex - 1, mNewP)
                            ' The removed arc Start to End becomes Start to mNewP and mNewP to
                            ' End, plus the spur from mNewP to CPoint.
                            DirectCast(Selection, Graph).Arcs.Add(New GraphArc(mNewP, CPoint))
                            DirectCast(Selection, Graph).Arcs.Add(New GraphArc(firstPoint, mNewP))
                            DirectCast(Selection, Graph).Arcs.Add(New GraphArc(mNewP, secondPoint))
                            Rectangle = New GraphSel(Selection)
                        End If
                    Else
                        Dim rPoint As PointWrapper
                        ' Without an arc, the existing point is connected to the new one, and the
                        ' new point goes to the head of the list; the overlay is not rebuilt in
                        ' this branch.
                        rPoint = nH.getRealPoint
                        If Not rPoint Is Nothing Then
                            DirectCast(Selection, Graph).Arcs.Add(New GraphArc(rPoint, mNewP))
                            DirectCast(Selection, Graph).Points.Insert(0, mNewP)
                        End If
                    End If
                End If
            End If
        End If
        SetIsDirty()
    End Sub

    ''' <summary>
    ''' Links the first two selected points of the GraphSel overlay with an arc. A third selected
    ''' point ends the scan, and fewer than two add nothing. The overlay is rebuilt in every
    ''' GraphSel case.
    ''' </summary>
    Public Sub LinkNodes()
        Dim selPoints As ArrayList
        If TypeOf Rectangle Is GraphSel Then
            selPoints = CType(Rectangle, GraphSel).getSelPoints()
            If selPoints IsNot Nothing Then
                Dim mSPoint As PointWrapper
                Dim mSPoint2 As PointWrapper
                mSPoint = Nothing
                mSPoint2 = Nothing
                Dim pt As PointWrapper
                For Each pt In selPoints
                    If pt.Selected Then
                        If mSPoint Is Nothing Then
                            mSPoint = pt
                        Else
                            If mSPoint2 IsNot Nothing Then
                                Exit For
                            Else
                                mSPoint2 = pt
                            End If
                        End If
                    End If
                Next
                ' And (not AndAlso) evaluates both reference tests, which makes no difference
                ' here.
                If mSPoint IsNot Nothing And mSPoint2 IsNot Nothing Then
                    DirectCast(Selection, Graph).addArc(mSPoint, mSPoint2)
                End If
            End If
            Rectangle = New GraphSel(Selection)
        End If
        SetIsDirty()
    End Sub

    ''' <summary>
    ''' Deletes the selected graph points only if at least two points would remain. With 5 points, 3
    ''' selected passes (3 &lt; 4), while 4 selected deletes nothing (4 &lt; 4 is false).
    ''' </summary>
    Public Sub DeleteNodes()
        Dim selPoints As ArrayList
        If TypeOf Rectangle Is GraphSel Then
            selPoints = CType(Rectangle, GraphSel).getSelPoints()
            If selPoints.Count < DirectCast(Selection, Graph).Points.Count - 1 Then
                Dim pt As PointWrapper
                For Each pt In selPoints
                    If pt.Selected Then
                        ' Arcs touching the point are removed first, so no arc is left referring
                        ' to a point that has gone.
                        DirectCast(Selection, Graph).delArcs(pt)
                        DirectCast(Selection, Graph).Points.Remove(pt)
                    End If
                Next
            End If
            Rectangle = New GraphSel(Selection)
        End If
        SetIsDirty()
    End Sub

    ''' <summary>
    ''' PointSet counterpart of DeleteNodes, with the same rule that at least two points remain.
    ''' Every point returned by getSelPoints is removed, without a further Selected check.
    ''' </summary>
    Public Sub DeletePoints()
        Dim selPoints As ArrayList
        If TypeOf Rectangle Is PolygonSel Then
            selPoints = CType(Rectangle, PolygonSel).getSelPoints
            If selPoints.Count < DirectCast(Selection, PointSet).Points.Count - 1 Then
                Dim pt As PointWrapper

                For Each pt In selPoints
                    DirectCast(Selection, PointSet).Points.Remove(pt)
                Next
            End If
            Rectangle = New PolygonSel(Selection)
        End If
        SetIsDirty()
    End Sub

    ''' <summary>
    ''' Moves every flagged, unlocked shape by (dx, dy); locked shapes stay put. No undo record is
    ''' made here; endMove records the result.
    ''' </summary>
    Public Sub Move(ByVal dx As Integer, ByVal dy As Integer)
        Dim m_Shape As Shape
        For Each m_Shape In m_Shapes
            If m_Shape.Selected AndAlso Not m_Shape.Locked Then
                m_Shape.Move(dx, dy)
            End If
        Next
        SetIsDirty()
    End Sub

    ''' <summary>
    ''' Snaps flagged shapes to the grid, including locked ones, unlike Move.
    ''' </summary>
    Public Sub Fit2grid(ByVal gridsize As Integer)
        Dim m_Shape As Shape
        For Each m_Shape In m_Shapes
            If m_Shape.Selected Then
                m_Shape.Fit2grid(gridsize)
            End If
        Next
        SetIsDirty()
    End Sub

    ''' <summary>
    ''' Finishes the move or resize on each flagged shape and stores an update record holding its
    ''' new state and previous snapshot; groups are finished too but get no record.
    ''' </summary>
    Public Sub endMove()
        Dim m_Shape As Shape
        For Each m_Shape In m_Shapes
            If m_Shape.Selected Then
                m_Shape.endMoveRedim()
                If Not m_Shape.IsGroup() Then
                    storeDo("U", m_Shape)
                End If
            End If
        Next
        SetIsDirty()
    End Sub

    ''' <summary>
    ''' Stores an update record for each flagged shape, groups included; the record's old state is
    ''' the snapshot left by that shape's previous storeDo.
    ''' </summary>
    Public Sub Propertychanged()
        Dim m_Shape As Shape
        For Each m_Shape In m_Shapes
            If m_Shape.Selected Then
                storeDo("U", m_Shape)
            End If
        Next
        SetIsDirty()
    End Sub

    <Browsable(False), XmlIgnore()> Public ReadOnly Property CanUndo() As Boolean
        Get
            If undoB Is Nothing OrElse Not undoB.CanUndo() Then Return False
            Return True
        End Get
    End Property

    <Browsable(False), XmlIgnore()> Public ReadOnly Property CanRedo() As Boolean
        Get
            If undoB Is Nothing OrElse Not undoB.CanRedo() Then Return False
            Return True
        End Get
    End Property

    ''' <summary>
    ''' Records one change for Undo and Redo, with option "I" for an insert or "U" for an update
    ''' ("D" records are built by Delete itself). The record keeps the live shape, a clone of its
    ''' current state, and a clone of its previous snapshot Shape.Undo, or Nothing for a shape never
    ''' recorded. Shape.Undo is then refreshed, so the next record has this state as its old state.
    ''' Example: insert at A, then move to B gives records (new A, old Nothing) and (new B, old A).
    ''' </summary>
    Public Sub storeDo(ByVal [option] As String, ByVal Shape As Shape)
        Dim sb2 As ShapeBuffer
        Dim oldshape As Shape = Nothing
        Dim newshape As Shape
        If Not Shape.Undo Is Nothing Then
            oldshape = Shape.Undo.Copy
        End If
        newshape = Shape.Copy
        sb2 = New ShapeBuffer(Shape, newshape, oldshape, [option])
        If undoB Is Nothing Then
            InitUndoBuff()
        End If
        undoB.add2Buff(sb2)
        Shape.Undo = Shape.Copy
    End Sub

    ''' <summary>
    ''' Reverses the records of one undo step. Updates copy the old state back into the live shape
    ''' with CopyFrom, inserts are removed, and deletes are re-added at the top of the paint order.
    ''' undoB must exist, created by the constructor or afterLoad, and CanUndo tells whether a step
    ''' is available; a Nothing step yields no records but still marks the canvas dirty.
    ''' </summary>
    Public Sub Undo()
        For Each sb As ShapeBuffer In UndoRecords(undoB.Undo())
            Select Case sb.Option
                Case "U"
                    sb.Reference.CopyFrom(sb.OldShape)
                Case "I"
                    m_Shapes.Remove(sb.Reference)
                Case "D"
                    m_Shapes.Add(sb.Reference)
            End Select
        Next
        SetIsDirty()
    End Sub

    ''' <summary>
    ''' Reapplies one step: updates copy the recorded new state in, inserts are re-added at the top
    ''' of the paint order, and deletes are removed again.
    ''' </summary>
    Public Sub Redo()
        For Each sb As ShapeBuffer In UndoRecords(undoB.Redo())
            Select Case sb.Option
                Case "U"
                    sb.Reference.CopyFrom(sb.NewShape)
                Case "I"
                    m_Shapes.Add(sb.Reference)
                Case "D"
                    m_Shapes.Remove(sb.Reference)
            End Select
        Next
        SetIsDirty()
    End Sub

    ''' <summary>
    ''' The shape records of an undo buffer item: one record, or the records of shapes deleted
    ''' together; none for Nothing.
    ''' </summary>
    Private Shared Function UndoRecords(ByVal item As Object) As List(Of ShapeBuffer)
        If TypeOf item Is List(Of ShapeBuffer) Then Return CType(item, List(Of ShapeBuffer))
        Dim records As New List(Of ShapeBuffer)
        If item IsNot Nothing Then records.Add(CType(item, ShapeBuffer))
        Return records
    End Function

    ''' <summary>
    ''' Counts the flagged shapes; getSelectedArray uses this count to size its array.
    ''' </summary>
    Private Function countSelected() As Integer
        Dim counter As Integer = 0
        Dim m_Shape As Shape
        For Each m_Shape In m_Shapes
            If m_Shape.Selected Then counter += 1
        Next
        Return counter
    End Function

    ''' <summary>
    ''' The upper bound is count - 1, so with nothing flagged, Dim res(-1) gives an empty array;
    ''' with 3 flagged, indexes 0 to 2 hold them in paint order.
    ''' </summary>
    Public Function getSelectedArray() As Shape()
        Dim res(countSelected() - 1) As Shape
        Dim i As Integer = 0
        Dim m_Shape As Shape
        For Each m_Shape In m_Shapes
            If m_Shape.Selected Then
                res(i) = m_Shape
                i += 1
            End If
        Next
        Return res
    End Function

    ''' <summary>
    ''' The same shapes as getSelectedArray, returned as an ArrayList.
    ''' </summary>
    Public Function getSelectedList() As ArrayList
        Dim al As New ArrayList
        Dim m_Shape As Shape
        For Each m_Shape In m_Shapes
            If m_Shape.Selected Then al.Add(m_Shape)
        Next
        Return al
    End Function

    ''' <summary>
    ''' Appends each item with no undo record and no change to the selection; every item must be a
    ''' Shape, or the For Each conversion throws.
    ''' </summary>
    Public Sub Add(ByVal a As ArrayList)
        Dim s As Shape
        For Each s In a
            m_Shapes.Add(s)
        Next
        SetIsDirty()
    End Sub

    ''' <summary>
    ''' Moves Selection to the end of the list, so it is drawn last and picked first by click; all
    ''' selection is then cleared.
    ''' </summary>
    Public Sub BringFront()
        If Not Selection Is Nothing Then
            m_Shapes.Remove(Selection)
            m_Shapes.Add(Selection)
            DeSelect()
        End If
        SetIsDirty()
    End Sub

    ''' <summary>
    ''' Moves Selection to index 0, so it is drawn first, beneath everything else; all selection is
    ''' then cleared.
    ''' </summary>
    Public Sub SendBack()
        If Not Selection Is Nothing Then
            m_Shapes.Remove(Selection)
            m_Shapes.Insert(0, Selection)
            DeSelect()
        End If
        SetIsDirty()
    End Sub

    ''' <summary>
    ''' XMirror, YMirror and Mirror differ only in the two flags passed to CommitMirror: (True,
    ''' False), (False, True) and (True, True). Each rebuilds the overlay from the mirrored points,
    ''' and each does nothing but mark dirty when Selection is not a PointSet.
    ''' </summary>
    Public Sub XMirror()
        If TypeOf Selection Is PointSet Then
            DirectCast(Selection, PointSet).CommitMirror(True, False)
            Rectangle = New PolygonSel(Selection)
        End If
        SetIsDirty()
    End Sub

    Public Sub YMirror()
        If TypeOf Selection Is PointSet Then
            DirectCast(Selection, PointSet).CommitMirror(False, True)
            Rectangle = New PolygonSel(Selection)
        End If
        SetIsDirty()
    End Sub

    Public Sub Mirror()
        If TypeOf Selection Is PointSet Then
            DirectCast(Selection, PointSet).CommitMirror(True, True)
            Rectangle = New PolygonSel(Selection)
        End If
        SetIsDirty()
    End Sub

    ''' <summary>
    ''' Clears every Selected flag plus Selection and Rectangle; the Add methods call this first so
    ''' that the new shape becomes the only selection.
    ''' </summary>
    Public Sub DeSelect()
        Dim m_Shape As Shape
        For Each m_Shape In m_Shapes
            m_Shape.Selected = False
        Next
        Selection = Nothing
        Rectangle = Nothing
    End Sub

    ''' <summary>
    ''' Lock and UnLock change flagged shapes only; Move skips locked shapes, while Fit2grid and
    ''' Paste do not check the lock.
    ''' </summary>
    Public Sub Lock()
        Dim m_Shape As Shape
        If Not m_Shapes.IsEmpty Then
            For Each m_Shape In m_Shapes
                If m_Shape.Selected Then m_Shape.Locked = True
            Next
        End If
        SetIsDirty()
    End Sub

    Public Sub UnLock()
        Dim m_Shape As Shape
        If Not m_Shapes.IsEmpty Then
            For Each m_Shape In m_Shapes
                If m_Shape.Selected Then m_Shape.Locked = False
            Next
        End If
        SetIsDirty()
    End Sub

    ''' <summary>
    ''' Paints every shape in list order, then the selection overlay on top. The overlay is drawn
    ''' only if at least one shape is flagged and an overlay exists, so an overlay left over with
    ''' nothing flagged is not drawn.
    ''' </summary>
    Public Sub Draw(ByVal g As Graphics, ByVal dx As Integer, ByVal dy As Integer, ByVal zoom As Single)
        Dim selected As Boolean = False
        If Not m_Shapes Is Nothing Then
            Dim Shape1 As Shape
            For Each Shape1 In m_Shapes
                Shape1.Draw(g, dx, dy, zoom)
                If Shape1.Selected Then selected = True
            Next
        End If
        If selected AndAlso Not Rectangle Is Nothing Then Rectangle.Draw(g, dx, dy, zoom)
    End Sub

    ''' <summary>
    ''' The same pass for an SvgNet GdiGraphics target.
    ''' </summary>
    Public Sub Draw(ByVal g As SvgNet.SvgGdi.GdiGraphics, ByVal dx As Integer, ByVal dy As Integer, ByVal zoom As Single)
        Dim selected As Boolean = False
        If Not m_Shapes Is Nothing Then
            Dim Shape As Shape
            For Each Shape In m_Shapes
                Shape.Draw(g, dx, dy, zoom)
                If Shape.Selected Then selected = True
            Next
        End If
        If selected AndAlso Not Rectangle Is Nothing Then Rectangle.Draw(g, dx, dy, zoom)
    End Sub

    ''' <summary>
    ''' The same pass for SvgNet SvgGraphics, so the selection overlay also appears in SVG output
    ''' whenever a shape is flagged.
    ''' </summary>
    Public Sub Draw(ByVal g As SvgNet.SvgGdi.SvgGraphics, ByVal dx As Integer, ByVal dy As Integer, ByVal zoom As Single)
        Dim selected As Boolean = False
        If Not m_Shapes Is Nothing Then
            Dim Shape As Shape
            For Each Shape In m_Shapes
                Shape.Draw(g, dx, dy, zoom)
                If Shape.Selected Then selected = True
            Next
        End If
        If selected AndAlso Not Rectangle Is Nothing Then Rectangle.Draw(g, dx, dy, zoom)
    End Sub

    ''' <summary>
    ''' Draws only the unflagged shapes. It first sets g.PageScale to 10, which stays set on the
    ''' Graphics after the call; the Draw methods above leave PageScale alone.
    ''' </summary>
    Public Sub DrawUnselected(ByVal g As Graphics, ByVal dx As Integer, ByVal dy As Integer, ByVal zoom As Single)
        g.PageScale = 10.0F
        If Not m_Shapes Is Nothing Then
            Dim Shape As Shape
            For Each Shape In m_Shapes
                If Not Shape.Selected Then
                    Shape.Draw(g, dx, dy, zoom)
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Variant with no offset and zoom 1, with the same PageScale change.
    ''' </summary>
    Public Sub DrawUnselected(ByVal g As Graphics)
        g.PageScale = 10.0F
        If Not m_Shapes Is Nothing Then
            Dim Shape As Shape
            For Each Shape In m_Shapes
                If Not Shape.Selected Then
                    Shape.Draw(g, 0, 0, 1.0F)
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Draws only the flagged shapes, then the overlay unless DrawSelection is False.
    ''' </summary>
    Public Sub DrawSelected(ByVal g As Graphics, ByVal dx As Integer, ByVal dy As Integer, ByVal zoom As Single, Optional DrawSelection As Boolean = True)
        Dim selected As Boolean = False
        If Not m_Shapes Is Nothing Then
            Dim Shape As Shape
            For Each Shape In m_Shapes
                If Shape.Selected Then
                    Shape.Draw(g, dx, dy, zoom)
                    selected = True
                End If
            Next
        End If
        If DrawSelection Then
            If selected AndAlso Not Rectangle Is Nothing Then Rectangle.Draw(g, dx, dy, zoom)
        End If
    End Sub

    ''' <summary>
    ''' Variant with no offset and zoom 1; here m_Shapes must not be Nothing.
    ''' </summary>
    Public Sub DrawSelected(ByVal g As Graphics, Optional DrawSelection As Boolean = True)
        Dim selected As Boolean = False
        Dim Shape As Shape
        For Each Shape In m_Shapes
            If Shape.Selected Then
                Shape.Draw(g, 0, 0, 1.0F)
                selected = True
            End If
        Next
        If DrawSelection Then
            If selected AndAlso Not Rectangle Is Nothing Then Rectangle.Draw(g, 0, 0, 1.0F)
        End If
    End Sub

    ''' <summary>
    ''' Builds a PointSet from the given bounds and point list, styles it and makes it the only
    ''' selection, with a PolygonSel overlay and an insert record. The name is the type name plus
    ''' count + 1, so the fourth shape becomes "PointSet4"; after deletions, names can repeat.
    ''' </summary>
    Public Sub AddPoly(ByVal x As Integer, ByVal y As Integer, ByVal x1 As Integer, ByVal y1 As Integer, ByVal penC As System.Drawing.Color, ByVal fillC As System.Drawing.Color, ByVal penW As Single, ByVal filled As Boolean, ByVal aa As ArrayList, ByVal curv As Boolean)
        DeSelect()
        Dim newPolygon As New PointSet(x, y, x1, y1, aa)
        With newPolygon
            .Name = newPolygon.GetType().Name + (m_Shapes.Count + 1).ToString
            .PenColor = penC
            .PenWidth = penW
            .FillColor = fillC
            .Filled = filled
            .Curved = curv
        End With
        m_Shapes.Add(newPolygon)
        storeDo("I", newPolygon)
        Rectangle = New PolygonSel(newPolygon)
        Selection = newPolygon
        Selection.Select()
        SetIsDirty()
    End Sub

    ''' <summary>
    ''' Adds a ready-made PointSet without renaming or restyling it; the other single-argument Add
    ''' overloads behave the same way for their own types.
    ''' </summary>
    Public Sub AddPoly(ByVal PointSet As PointSet)
        DeSelect()
        m_Shapes.Add(PointSet)
        storeDo("I", PointSet)
        Rectangle = New PolygonSel(PointSet)
        Selection = PointSet
        Selection.Select()
        SetIsDirty()
    End Sub

    ''' <summary>
    ''' Same as AddPoly but builds a PointColorSet; the overlay is still a PolygonSel.
    ''' </summary>
    Public Sub AddPen(ByVal x As Integer, ByVal y As Integer, ByVal x1 As Integer, ByVal y1 As Integer, ByVal penC As System.Drawing.Color, ByVal fillC As System.Drawing.Color, ByVal penW As Single, ByVal filled As Boolean, ByVal aa As ArrayList, ByVal curv As Boolean)
        DeSelect()
        Dim newPolygon As New PointColorSet(x, y, x1, y1, aa)
        With newPolygon
            .Name = newPolygon.GetType().Name + (m_Shapes.Count + 1).ToString
            .PenColor = penC
            .PenWidth = penW
            .FillColor = fillC
            .Filled = filled
            .Curved = curv
        End With
        m_Shapes.Add(newPolygon)
        storeDo("I", newPolygon)
        Rectangle = New PolygonSel(newPolygon)
        Selection = newPolygon
        Selection.Select()
        SetIsDirty()
    End Sub

    Public Sub AddPen(ByVal PointSet As PointColorSet)
        DeSelect()
        m_Shapes.Add(PointSet)
        storeDo("I", PointSet)
        Rectangle = New PolygonSel(PointSet)
        Selection = PointSet
        Selection.Select()
        SetIsDirty()
    End Sub

    ''' <summary>
    ''' Graph counterpart of AddPoly, with a GraphSel overlay, no MinSize clamp and no Curved
    ''' option.
    ''' </summary>
    Public Sub AddGraph(ByVal x As Integer, ByVal y As Integer, ByVal x1 As Integer, ByVal y1 As Integer, ByVal penC As System.Drawing.Color, ByVal fillC As System.Drawing.Color, ByVal penW As Single, ByVal filled As Boolean, ByVal aa As List(Of PointWrapper))
        DeSelect()
        Dim newGraph As New Graph(x, y, x1, y1, aa)
        With newGraph
            .Name = newGraph.GetType().Name + (m_Shapes.Count + 1).ToString
            .PenColor = penC
            .PenWidth = penW
            .FillColor = fillC
            .Filled = filled
        End With
        m_Shapes.Add(newGraph)
        storeDo("I", newGraph)
        Rectangle = New GraphSel(newGraph)
        Selection = newGraph
        Selection.Select()
        SetIsDirty()
    End Sub

    ''' <summary>
    ''' Clamps the far corner so that width and height are at least MinSize. With MinSize 10 and x =
    ''' 100, x1 = 105 gives 95 &lt;= 100, so x1 becomes 110; x1 = 111 stays as given. A drag to the
    ''' left (x1 &lt; x) also ends at x + MinSize.
    ''' </summary>
    Public Sub AddRect(ByVal x As Integer, ByVal y As Integer, ByVal x1 As Integer, ByVal y1 As Integer, ByVal penC As System.Drawing.Color, ByVal fillC As System.Drawing.Color, ByVal penW As Single, ByVal filled As Boolean)
        If x1 - m_MinSize <= x Then x1 = x + m_MinSize
        If y1 - m_MinSize <= y Then y1 = y + m_MinSize
        DeSelect()
        Dim newRect As New Rect(x, y, x1, y1)
        With newRect
            .Name = newRect.GetType().Name + (m_Shapes.Count + 1).ToString
            .PenColor = penC
            .PenWidth = penW
            .FillColor = fillC
            .Filled = filled
        End With
        m_Shapes.Add(newRect)
        storeDo("I", newRect)
        Rectangle = New RectangleSel(newRect)
        Selection = newRect
        Selection.Select()
        SetIsDirty()
    End Sub

    Public Sub AddRect(ByVal Rect As Rect)
        DeSelect()
        m_Shapes.Add(Rect)
        storeDo("I", Rect)
        Rectangle = New RectangleSel(Rect)
        Selection = Rect
        Selection.Select()
        SetIsDirty()
    End Sub

    ''' <summary>
    ''' Same clamp and flow as AddRect, for an Arc.
    ''' </summary>
    Public Sub AddArc(ByVal x As Integer, ByVal y As Integer, ByVal x1 As Integer, ByVal y1 As Integer, ByVal penC As System.Drawing.Color, ByVal fillC As System.Drawing.Color, ByVal penW As Single, ByVal filled As Boolean)
        If x1 - m_MinSize <= x Then x1 = x + m_MinSize
        If y1 - m_MinSize <= y Then y1 = y + m_MinSize
        DeSelect()
        Dim newArc As New Arc(x, y, x1, y1)
        With newArc
            .Name = newArc.GetType().Name + (m_Shapes.Count + 1).ToString
            .PenColor = penC
            .PenWidth = penW
            .FillColor = fillC
            .Filled = filled
        End With
        m_Shapes.Add(newArc)
        storeDo("I", newArc)
        Rectangle = New RectangleSel(newArc)
        Selection = newArc
        Selection.Select()
        SetIsDirty()
    End Sub

    Public Sub AddArc(ByVal Arc As Arc)
        DeSelect()
        m_Shapes.Add(Arc)
        storeDo("I", Arc)
        Rectangle = New RectangleSel(Arc)
        Selection = Arc
        Selection.Select()
        SetIsDirty()
    End Sub

    ''' <summary>
    ''' Lines skip the MinSize clamp, so short or reversed lines are kept exactly as given.
    ''' </summary>
    Public Sub AddLine(ByVal x As Integer, ByVal y As Integer, ByVal x1 As Integer, ByVal y1 As Integer, ByVal penC As System.Drawing.Color, ByVal penW As Single)
        DeSelect()
        Dim newLine As New Line(x, y, x1, y1)
        With newLine
            .Name = newLine.GetType().Name + (m_Shapes.Count + 1).ToString
            .PenColor = penC
            .PenWidth = penW
        End With
        m_Shapes.Add(newLine)
        storeDo("I", newLine)
        Rectangle = New RectangleSel(newLine)
        Selection = newLine
        Selection.Select()
        SetIsDirty()
    End Sub

    Public Sub AddLine(ByVal Line As Line)
        DeSelect()
        m_Shapes.Add(Line)
        storeDo("I", Line)
        Rectangle = New RectangleSel(Line)
        Selection = Line
        Selection.Select()
        SetIsDirty()
    End Sub

    ''' <summary>
    ''' Clamped like AddRect; the RTF text is assigned after the styling, before the shape is added
    ''' and recorded.
    ''' </summary>
    Public Sub AddRichTextBox(ByVal x As Integer, ByVal y As Integer, ByVal x1 As Integer, ByVal y1 As Integer, ByVal RTF As String, ByVal penC As System.Drawing.Color, ByVal fillC As System.Drawing.Color, ByVal penW As Single, ByVal filled As Boolean)
        If x1 - m_MinSize <= x Then x1 = x + m_MinSize
        If y1 - m_MinSize <= y Then y1 = y + m_MinSize
        DeSelect()
        Dim newRichTextBox As New RTFRect(x, y, x1, y1)
        With newRichTextBox
            .Name = newRichTextBox.GetType().Name + (m_Shapes.Count + 1).ToString
            .PenColor = penC
            .PenWidth = penW
            .FillColor = fillC
            .Filled = filled
            .RTF = RTF
        End With
        m_Shapes.Add(newRichTextBox)
        storeDo("I", newRichTextBox)
        Rectangle = New RectangleSel(newRichTextBox)
        Selection = newRichTextBox
        Selection.Select()
        SetIsDirty()
    End Sub

    Public Sub AddRichTextBox(ByVal RichText As RTFRect)
        DeSelect()
        m_Shapes.Add(RichText)
        storeDo("I", RichText)
        Rectangle = New RectangleSel(RichText)
        Selection = RichText
        Selection.Select()
        SetIsDirty()
    End Sub

    ''' <summary>
    ''' Clamped like AddRect; the text is set before the styling.
    ''' </summary>
    Public Sub AddPlainTextBox(ByVal x As Integer, ByVal y As Integer, ByVal x1 As Integer, ByVal y1 As Integer, ByVal Text As String, ByVal penC As System.Drawing.Color, ByVal fillC As System.Drawing.Color, ByVal penW As Single, ByVal filled As Boolean)
        If x1 - m_MinSize <= x Then x1 = x + m_MinSize
        If y1 - m_MinSize <= y Then y1 = y + m_MinSize
        DeSelect()
        Dim newTextBox As New TextBox(x, y, x1, y1)
        With newTextBox
            .Name = newTextBox.GetType().Name + (m_Shapes.Count + 1).ToString
            .Text = Text
            .PenColor = penC
            .PenWidth = penW
            .FillColor = fillC
            .Filled = filled
        End With
        m_Shapes.Add(newTextBox)
        storeDo("I", newTextBox)
        Rectangle = New RectangleSel(newTextBox)
        Selection = newTextBox
        Selection.Select()
        SetIsDirty()
    End Sub

    Public Sub AddPlainTextBox(ByVal PlainText As TextBox)
        DeSelect()
        m_Shapes.Add(PlainText)
        storeDo("I", PlainText)
        Rectangle = New RectangleSel(PlainText)
        Selection = PlainText
        Selection.Select()
        SetIsDirty()
    End Sub

    ''' <summary>
    ''' Same clamp and flow as AddRect, for an RRect.
    ''' </summary>
    Public Sub AddRRect(ByVal x As Integer, ByVal y As Integer, ByVal x1 As Integer, ByVal y1 As Integer, ByVal penC As System.Drawing.Color, ByVal fillC As System.Drawing.Color, ByVal penW As Single, ByVal filled As Boolean)
        If x1 - m_MinSize <= x Then x1 = x + m_MinSize
        If y1 - m_MinSize <= y Then y1 = y + m_MinSize
        DeSelect()
        Dim newRRect As New RRect(x, y, x1, y1)
        With newRRect
            .Name = newRRect.GetType().Name + (m_Shapes.Count + 1).ToString
            .PenColor = penC
            .PenWidth = penW
            .FillColor = fillC
            .Filled = filled
        End With
        m_Shapes.Add(newRRect)
        storeDo("I", newRRect)
        Rectangle = New RectangleSel(newRRect)
        Selection = newRRect
        Selection.Select()
        SetIsDirty()
    End Sub

    Public Sub AddRRect(ByVal RRect As RRect)
        DeSelect()
        m_Shapes.Add(RRect)
        storeDo("I", RRect)
        Rectangle = New RectangleSel(RRect)
        Selection = RRect
        Selection.Select()
        SetIsDirty()
    End Sub

    ''' <summary>
    ''' Clamped like AddRect. The shape is added, and its insert snapshot stored, before the bitmap
    ''' is loaded from path st, so that snapshot holds no image. A Nothing path skips loading, and a
    ''' missing or unreadable file is ignored, leaving the box without an image.
    ''' </summary>
    Public Sub AddImageBox(ByVal x As Integer, ByVal y As Integer, ByVal x1 As Integer, ByVal y1 As Integer, ByVal st As String, ByVal penC As System.Drawing.Color, ByVal penW As Single)
        If x1 - m_MinSize <= x Then x1 = x + m_MinSize
        If y1 - m_MinSize <= y Then y1 = y + m_MinSize
        DeSelect()
        Dim newImageBox As New ImageBox(x, y, x1, y1)
        With newImageBox
            .Name = newImageBox.GetType().Name + (m_Shapes.Count + 1).ToString
            .PenColor = penC
            .PenWidth = penW
        End With
        m_Shapes.Add(newImageBox)
        storeDo("I", newImageBox)
        If Not st Is Nothing Then
            Dim bmp As System.Drawing.Bitmap
            Try
                bmp = New Bitmap(st)
                newImageBox.Image = bmp
            Catch
            End Try
        End If
        Rectangle = New RectangleSel(newImageBox)
        Selection = newImageBox
        Selection.Select()
        SetIsDirty()

    End Sub

    Public Sub AddImageBox(ByVal ImageBox As ImageBox)
        DeSelect()
        m_Shapes.Add(ImageBox)
        storeDo("I", ImageBox)
        Rectangle = New RectangleSel(ImageBox)
        Selection = ImageBox
        Selection.Select()
        SetIsDirty()
    End Sub

    ''' <summary>
    ''' Same clamp and flow as AddRect, for an Ellipse.
    ''' </summary>
    Public Sub AddEllipse(ByVal x As Integer, ByVal y As Integer, ByVal x1 As Integer, ByVal y1 As Integer, ByVal penC As System.Drawing.Color, ByVal fillC As System.Drawing.Color, ByVal penW As Single, ByVal filled As Boolean)
        If x1 - m_MinSize <= x Then x1 = x + m_MinSize
        If y1 - m_MinSize <= y Then y1 = y + m_MinSize
        DeSelect()
        Dim newEllipse As New Ellipse(x, y, x1, y1)
        With newEllipse
            .Name = newEllipse.GetType().Name + (m_Shapes.Count + 1).ToString
            .PenColor = penC
            .PenWidth = penW
            .FillColor = fillC
            .Filled = filled
        End With
        m_Shapes.Add(newEllipse)
        storeDo("I", newEllipse)
        Rectangle = New RectangleSel(newEllipse)
        Selection = newEllipse
        Selection.Select()
        SetIsDirty()
    End Sub

    Public Sub AddEllipse(ByVal Ellipse As Ellipse)
        DeSelect()
        m_Shapes.Add(Ellipse)
        storeDo("I", Ellipse)
        Rectangle = New RectangleSel(Ellipse)
        Selection = Ellipse
        Selection.Select()
        SetIsDirty()
    End Sub

    ''' <summary>
    ''' Same clamp and flow as AddRect, for a Triangle.
    ''' </summary>
    Public Sub AddTriangle(ByVal x As Integer, ByVal y As Integer, ByVal x1 As Integer, ByVal y1 As Integer, ByVal penC As System.Drawing.Color, ByVal fillC As System.Drawing.Color, ByVal penW As Single, ByVal filled As Boolean)
        If x1 - m_MinSize <= x Then x1 = x + m_MinSize
        If y1 - m_MinSize <= y Then y1 = y + m_MinSize
        DeSelect()
        Dim newTriangle As New Triangle(x, y, x1, y1)
        With newTriangle
            .Name = newTriangle.GetType().Name + (m_Shapes.Count + 1).ToString
            .PenColor = penC
            .PenWidth = penW
            .FillColor = fillC
            .Filled = filled
        End With
        m_Shapes.Add(newTriangle)
        storeDo("I", newTriangle)
        Rectangle = New RectangleSel(newTriangle)
        Selection = newTriangle
        Selection.Select()
        SetIsDirty()
    End Sub

    Public Sub AddTriangle(ByVal Triangle As Triangle)
        DeSelect()
        m_Shapes.Add(Triangle)
        storeDo("I", Triangle)
        Rectangle = New RectangleSel(Triangle)
        Selection = Triangle
        Selection.Select()
        SetIsDirty()
    End Sub

    ''' <summary>
    ''' Same clamp and flow as AddRect, for a Diamond.
    ''' </summary>
    Public Sub AddDiamond(ByVal x As Integer, ByVal y As Integer, ByVal x1 As Integer, ByVal y1 As Integer, ByVal penC As System.Drawing.Color, ByVal fillC As System.Drawing.Color, ByVal penW As Single, ByVal filled As Boolean)
        If x1 - m_MinSize <= x Then x1 = x + m_MinSize
        If y1 - m_MinSize <= y Then y1 = y + m_MinSize
        DeSelect()
        Dim newDiamond As New Diamond(x, y, x1, y1)
        With newDiamond
            .Name = newDiamond.GetType().Name + (m_Shapes.Count + 1).ToString
            .PenColor = penC
            .PenWidth = penW
            .FillColor = fillC
            .Filled = filled
        End With
        m_Shapes.Add(newDiamond)
        storeDo("I", newDiamond)
        Rectangle = New RectangleSel(newDiamond)
        Selection = newDiamond
        Selection.Select()
        SetIsDirty()
    End Sub

    Public Sub AddDiamond(ByVal Diamond As Diamond)
        DeSelect()
        m_Shapes.Add(Diamond)
        storeDo("I", Diamond)
        Rectangle = New RectangleSel(Diamond)
        Selection = Diamond
        Selection.Select()
        SetIsDirty()
    End Sub

    ''' <summary>
    ''' Builds a StarPoint, so the name prefix is "StarPoint"; clamped like AddRect.
    ''' </summary>
    Public Sub AddStar(ByVal x As Integer, ByVal y As Integer, ByVal x1 As Integer, ByVal y1 As Integer, ByVal penC As System.Drawing.Color, ByVal fillC As System.Drawing.Color, ByVal penW As Single, ByVal filled As Boolean)
        If x1 - m_MinSize <= x Then x1 = x + m_MinSize
        If y1 - m_MinSize <= y Then y1 = y + m_MinSize
        DeSelect()
        Dim newstarPoint As New StarPoint(x, y, x1, y1)
        With newstarPoint
            .Name = newstarPoint.GetType().Name + (m_Shapes.Count + 1).ToString
            .PenColor = penC
            .PenWidth = penW
            .FillColor = fillC
            .Filled = filled
        End With
        m_Shapes.Add(newstarPoint)
        storeDo("I", newstarPoint)
        Rectangle = New RectangleSel(newstarPoint)
        Selection = newstarPoint
        Selection.Select()
        SetIsDirty()
    End Sub

    Public Sub AddStar(ByVal Star As Star)
        DeSelect()
        m_Shapes.Add(Star)
        storeDo("I", Star)
        Rectangle = New RectangleSel(Star)
        Selection = Star
        Selection.Select()
        SetIsDirty()
    End Sub

    ''' <summary>
    ''' The Gauge, Base64Image, QRCode, Barcode, BlockBar and Clock creators take no fill settings
    ''' and skip the MinSize clamp.
    ''' </summary>
    Public Sub AddGauge(ByVal x As Integer, ByVal y As Integer, ByVal x1 As Integer, ByVal y1 As Integer, ByVal penC As System.Drawing.Color, ByVal penW As Single)
        DeSelect()
        Dim newGauge As New Gauge(x, y, x1, y1)
        With newGauge
            .Name = newGauge.GetType().Name + (m_Shapes.Count + 1).ToString
            .PenColor = penC
            .PenWidth = penW
        End With
        m_Shapes.Add(newGauge)
        storeDo("I", newGauge)
        Rectangle = New RectangleSel(newGauge)
        Selection = newGauge
        Selection.Select()
        SetIsDirty()
    End Sub

    Public Sub AddGauge(ByVal Gauge As Gauge)
        DeSelect()
        m_Shapes.Add(Gauge)
        storeDo("I", Gauge)
        Rectangle = New RectangleSel(Gauge)
        Selection = Gauge
        Selection.Select()
        SetIsDirty()
    End Sub

    Public Sub AddBase64Image(ByVal x As Integer, ByVal y As Integer, ByVal x1 As Integer, ByVal y1 As Integer, ByVal penC As System.Drawing.Color, ByVal penW As Single)
        DeSelect()
        Dim newBase64Image As New Base64Image(x, y, x1, y1)
        With newBase64Image
            .Name = newBase64Image.GetType().Name + (m_Shapes.Count + 1).ToString
            .PenColor = penC
            .PenWidth = penW
        End With
        m_Shapes.Add(newBase64Image)
        storeDo("I", newBase64Image)
        Rectangle = New RectangleSel(newBase64Image)
        Selection = newBase64Image
        Selection.Select()
        SetIsDirty()
    End Sub

    ''' <summary>
    ''' Same as the previous overload, but sets the Image property from the Base64 string before the
    ''' shape is added and recorded, so the insert snapshot includes it.
    ''' </summary>
    Public Sub AddBase64Image(ByVal x As Integer, ByVal y As Integer, ByVal x1 As Integer, ByVal y1 As Integer, ByVal penC As System.Drawing.Color, ByVal penW As Single, ByVal Base64 As String)
        DeSelect()
        Dim newBase64Image As New Base64Image(x, y, x1, y1)
        With newBase64Image
            .Name = newBase64Image.GetType().Name + (m_Shapes.Count + 1).ToString
            .PenColor = penC
            .PenWidth = penW
            .Image = Base64
        End With
        m_Shapes.Add(newBase64Image)
        storeDo("I", newBase64Image)
        Rectangle = New RectangleSel(newBase64Image)
        Selection = newBase64Image
        Selection.Select()
        SetIsDirty()
    End Sub

    Public Sub AddBase64Image(ByVal Base64Image As Base64Image)
        DeSelect()
        m_Shapes.Add(Base64Image)
        storeDo("I", Base64Image)
        Rectangle = New RectangleSel(Base64Image)
        Selection = Base64Image
        Selection.Select()
        SetIsDirty()
    End Sub

    Public Sub AddQRCode(ByVal x As Integer, ByVal y As Integer, ByVal x1 As Integer, ByVal y1 As Integer, ByVal penC As System.Drawing.Color, ByVal penW As Single)
        DeSelect()
        Dim newQRCode As New QRCode(x, y, x1, y1)
        With newQRCode
            .Name = newQRCode.GetType().Name + (m_Shapes.Count + 1).ToString
            .PenColor = penC
            .PenWidth = penW
        End With
        m_Shapes.Add(newQRCode)
        storeDo("I", newQRCode)
        Rectangle = New RectangleSel(newQRCode)
        Selection = newQRCode
        Selection.Select()
        SetIsDirty()
    End Sub

    Public Sub AddQRCode(ByVal QRCode As QRCode)
        DeSelect()
        m_Shapes.Add(QRCode)
        storeDo("I", QRCode)
        Rectangle = New RectangleSel(QRCode)
        Selection = QRCode
        Selection.Select()
        SetIsDirty()
    End Sub

    Public Sub AddBarcode(ByVal x As Integer, ByVal y As Integer, ByVal x1 As Integer, ByVal y1 As Integer, ByVal penC As System.Drawing.Color, ByVal penW As Single)
        DeSelect()
        Dim newBarcode As New Barcode(x, y, x1, y1)
        With newBarcode
            .Name = newBarcode.GetType().Name + (m_Shapes.Count + 1).ToString
            .PenColor = penC
            .PenWidth = penW
        End With
        m_Shapes.Add(newBarcode)
        storeDo("I", newBarcode)
        Rectangle = New RectangleSel(newBarcode)
        Selection = newBarcode
        Selection.Select()
        SetIsDirty()
    End Sub

    Public Sub AddBarcode(ByVal Barcode As Barcode)
        DeSelect()
        m_Shapes.Add(Barcode)
        storeDo("I", Barcode)
        Rectangle = New RectangleSel(Barcode)
        Selection = Barcode
        Selection.Select()
        SetIsDirty()
    End Sub

    Public Sub AddBlockBar(ByVal x As Integer, ByVal y As Integer, ByVal x1 As Integer, ByVal y1 As Integer, ByVal penC As System.Drawing.Color, ByVal penW As Single)
        DeSelect()
        Dim newBlockBar As New BlockBar(x, y, x1, y1)
        With newBlockBar
            .Name = newBlockBar.GetType().Name + (m_Shapes.Count + 1).ToString
            .PenColor = penC
            .PenWidth = penW
        End With
        m_Shapes.Add(newBlockBar)
        storeDo("I", newBlockBar)
        Rectangle = New RectangleSel(newBlockBar)
        Selection = newBlockBar
        Selection.Select()
        SetIsDirty()
    End Sub

    Public Sub AddBlockBar(ByVal BlockBar As BlockBar)
        DeSelect()
        m_Shapes.Add(BlockBar)
        storeDo("I", BlockBar)
        Rectangle = New RectangleSel(BlockBar)
        Selection = BlockBar
        Selection.Select()
        SetIsDirty()
    End Sub

    Public Sub AddClock(ByVal x As Integer, ByVal y As Integer, ByVal x1 As Integer, ByVal y1 As Integer, ByVal penC As System.Drawing.Color, ByVal penW As Single)
        DeSelect()
        Dim newClock As New Clock(x, y, x1, y1)
        With newClock
            .Name = newClock.GetType().Name + (m_Shapes.Count + 1).ToString
            .PenColor = penC
            .PenWidth = penW
        End With
        m_Shapes.Add(newClock)
        storeDo("I", newClock)
        Rectangle = New RectangleSel(newClock)
        Selection = newClock
        Selection.Select()
        SetIsDirty()
    End Sub

    Public Sub AddClock(ByVal Clock As Clock)
        DeSelect()
        m_Shapes.Add(Clock)
        storeDo("I", Clock)
        Rectangle = New RectangleSel(Clock)
        Selection = Clock
        Selection.Select()
        SetIsDirty()
    End Sub

    ''' <summary>
    ''' Same clamp and flow as AddRect, for a Pie.
    ''' </summary>
    Public Sub AddPie(ByVal x As Integer, ByVal y As Integer, ByVal x1 As Integer, ByVal y1 As Integer, ByVal penC As System.Drawing.Color, ByVal fillC As System.Drawing.Color, ByVal penW As Single, ByVal filled As Boolean)
        If x1 - m_MinSize <= x Then x1 = x + m_MinSize
        If y1 - m_MinSize <= y Then y1 = y + m_MinSize
        DeSelect()
        Dim newPie As New Pie(x, y, x1, y1)
        With newPie
            .Name = newPie.GetType().Name + (m_Shapes.Count + 1).ToString
            .PenColor = penC
            .PenWidth = penW
            .FillColor = fillC
            .Filled = filled
        End With
        m_Shapes.Add(newPie)
        storeDo("I", newPie)
        Rectangle = New RectangleSel(newPie)
        Selection = newPie
        Selection.Select()
        SetIsDirty()
    End Sub

    Public Sub AddPie(ByVal Pie As Pie)
        DeSelect()
        m_Shapes.Add(Pie)
        storeDo("I", Pie)
        Rectangle = New RectangleSel(Pie)
        Selection = Pie
        Selection.Select()
        SetIsDirty()
    End Sub

    ''' <summary>
    ''' Same clamp and flow as AddRect, for a Cylinder.
    ''' </summary>
    Public Sub AddCylinder(ByVal x As Integer, ByVal y As Integer, ByVal x1 As Integer, ByVal y1 As Integer, ByVal penC As System.Drawing.Color, ByVal fillC As System.Drawing.Color, ByVal penW As Single, ByVal filled As Boolean)
        If x1 - m_MinSize <= x Then x1 = x + m_MinSize
        If y1 - m_MinSize <= y Then y1 = y + m_MinSize
        DeSelect()
        Dim newCylinder As New Cylinder(x, y, x1, y1)
        With newCylinder
            .Name = newCylinder.GetType().Name + (m_Shapes.Count + 1).ToString
            .PenColor = penC
            .PenWidth = penW
            .FillColor = fillC
            .Filled = filled
        End With
        m_Shapes.Add(newCylinder)
        storeDo("I", newCylinder)
        Rectangle = New RectangleSel(newCylinder)
        Selection = newCylinder
        Selection.Select()
        SetIsDirty()
    End Sub

    Public Sub AddCylinder(ByVal Cylinder As Cylinder)
        DeSelect()
        m_Shapes.Add(Cylinder)
        storeDo("I", Cylinder)
        Rectangle = New RectangleSel(Cylinder)
        Selection = Cylinder
        Selection.Select()
        SetIsDirty()
    End Sub

    ''' <summary>
    ''' Adds an existing Group with an insert record; GroupSelected, by contrast, builds a group
    ''' without recording it.
    ''' </summary>
    Public Sub AddGroup(ByVal Group As Group)
        DeSelect()
        m_Shapes.Add(Group)
        storeDo("I", Group)
        Rectangle = New RectangleSel(Group)
        Selection = Group
        Selection.Select()
        SetIsDirty()
    End Sub

    ''' <summary>
    ''' Hit test: clears all selection, then asks every shape whether it contains the point. Because
    ''' the loop runs to the end, the last hit in paint order, the one drawn on top, wins. The
    ''' winner is flagged and told to select, with the RichTextBox when one is given. PointSet
    ''' shapes get a PolygonSel overlay and all others a RectangleSel; a miss leaves nothing
    ''' selected and no overlay.
    ''' </summary>
    Public Sub click(ByVal x As Integer, ByVal y As Integer, ByVal r As RichTextBox)
        Rectangle = Nothing
        Selection = Nothing
        Dim Shape As Shape
        For Each Shape In m_Shapes
            Shape.Selected = False
            Shape.DeSelect()
            If Shape.Contains(x, y) Then
                Selection = Shape
            End If
        Next
        If Not Selection Is Nothing Then
            Selection.Selected = True
            Selection.Select()
            If Not r Is Nothing Then
                Selection.Select(r)
            End If
            If TypeOf Selection Is PointSet Then
                Rectangle = New PolygonSel(Selection)
            Else
                Rectangle = New RectangleSel(Selection)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Replaces two or more flagged PointSets with one new PointSet holding all their points at
    ''' real position. Pen, fill and width come from the first flagged PointSet in paint order, and
    ''' the result is not curved. AddPoly appends it with an insert record and selects it; the
    ''' removed sources get no records. With fewer than two, only the dirty flag changes.
    ''' </summary>
    Public Sub MergePolygons()
        Dim mfirst As Boolean = True
        Dim xMin As Integer = 0
        Dim yMin As Integer = 0


        Dim ptSet As ArrayList


        Dim newSet As ArrayList = New ArrayList
        ptSet = New ArrayList
        Dim p As PointSet = Nothing
        Dim Shape As Shape
        For Each Shape In m_Shapes
            If Shape.Selected And TypeOf Shape Is PointSet Then
                If mfirst Then
                    mfirst = False
                    xMin = Shape.getX
                    yMin = Shape.getY
                    p = DirectCast(Shape, PointSet)
                Else
                    If xMin > Shape.getX Then
                        xMin = Shape.getX
                    End If
                    If yMin > Shape.getY Then
                        yMin = Shape.getY
                    End If
                End If
                ptSet.Add(Shape)
                newSet.AddRange(DirectCast(Shape, PointSet).getRealPosPoints())
            End If
        Next

        If ptSet.Count > 1 Then
            For Each Shape In ptSet
                Me.m_Shapes.Remove(Shape)
            Next
            ' The bounds passed are (0, 0) to the first set's far corner, while the merged points
            ' come from getRealPosPoints at their real positions.
            AddPoly(0, 0, p.getX1, p.getY1, p.PenColor, p.FillColor, p.PenWidth, p.Filled, newSet, False)
        End If
        SetIsDirty()
    End Sub

    ''' <summary>
    ''' Rubber-band selection: flags every shape whose bounding box overlaps the drag box, edges
    ''' included. Each shape's corners are normalized first, so a shape drawn right to left still
    ''' tests correctly; the drag box itself is expected with startX &lt;= endX and startY &lt;=
    ''' endY. Example: a shape spanning x 10..50 and a drag over 40..100 overlap, since 10 &lt;= 100
    ''' and 50 &gt;= 40. The last overlapping shape in paint order becomes Selection and gets the
    ''' overlay.
    ''' </summary>
    Public Sub MultiSelect(ByVal startX As Integer, ByVal startY As Integer, ByVal endX As Integer, ByVal endY As Integer, ByVal r As RichTextBox)
        Rectangle = Nothing
        Selection = Nothing
        Dim temp As Integer
        Dim Shape As Shape
        For Each Shape In m_Shapes
            Shape.Selected = False
            Shape.DeSelect()
            Dim x1 As Integer = Shape.getX()
            Dim x2 As Integer = Shape.getX1()
            Dim y1 As Integer = Shape.getY()
            Dim y2 As Integer = Shape.getY1()
            temp = 0
            If x1 > x2 Then
                temp = x1
                x1 = x2
                x2 = temp
            End If
            If y1 > y2 Then
                temp = y1
                y1 = y2
                y2 = temp
            End If
            If x1 <= endX And x2 >= startX And y1 <= endY And y2 >= startY Then
                Selection = Shape
                Shape.Selected = True
                Shape.Select()
                ' Select(r) is called even when r is Nothing, unlike in click.
                Shape.Select(r)
                Shape.Select(startX, startY, endX, endY)
            End If
        Next
        If Not Selection Is Nothing Then
            If TypeOf Selection Is PointSet Then
                Rectangle = New PolygonSel(Selection)
            Else
                Rectangle = New RectangleSel(Selection)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Builds a pen for the canvas border gradient, or returns Nothing when there is no border, no
    ''' gradient, or the gradient is disabled. The brush rectangle starts GetDimX/GetDimY outside
    ''' the canvas corner, shifted by (dx, dy) and scaled by zoom. Its size is Gradient.Length on
    ''' both sides when that is positive, otherwise the canvas extent plus both margins. Example: X
    ''' = 0, X1 = 100, GetDimX = 5 and zoom 2 give left (dx - 5) * 2 and width 220. The caller owns
    ''' the returned pen.
    ''' </summary>
    Public Function GetOutline(dx As Integer, dy As Integer, zoom As Single) As Pen
        Dim retvl As Pen
        If Not m_Border Is Nothing AndAlso Not m_Border.Gradient Is Nothing AndAlso m_Border.Gradient.Enabled Then
            Dim w As Single
            Dim h As Single
            If m_Border.Gradient.Length > 0 Then
                w = m_Border.Gradient.Length
                h = m_Border.Gradient.Length
            Else
                w = (X1 - X + 2.0F * GetDimX()) * zoom
                h = (Y1 - Y + 2.0F * GetDimY()) * zoom
            End If
            Dim lgb As New Drawing2D.LinearGradientBrush(New RectangleF(((X - GetDimX()) + dx) * zoom, ((Y - GetDimY()) + dy) * zoom, w, h), Me.FromArgb(), Me.FromArgb(m_Border.Gradient.EndColor, m_Border.Gradient.EndAlpha), m_Border.Gradient.Angle, True)
            ' Puts the end colour's peak at EndColorPosition at 95% strength, and TileFlipXY
            ' mirrors the gradient beyond the rectangle instead of repeating it with hard edges.
            Using lgb : lgb.SetBlendTriangularShape(m_Border.Gradient.EndColorPosition, 0.95F)
                lgb.WrapMode = Drawing2D.WrapMode.TileFlipXY
                retvl = New Pen(lgb, scaledPenWidth(zoom))
            End Using
        Else
            Return Nothing
        End If
        Return retvl
    End Function


#End Region
End Class
