' Renders a QR code as a shape. It keeps the encoder settings and the text, and GetImage encodes
' the text into a fresh bitmap each time it is called. Each of the three Draw overloads targets a
' different graphics back end. Each one draws the outline before or after the image according to
' Outline.Behind, and stretches the bitmap to the shape's zoomed bounds. QRCodeVersionList is the
' type converter that offers versions 1 to 40 as a drop-down list for Version.
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Drawing.Design
Imports System.IO
Imports System.ComponentModel
Imports SvgNet.SvgGdi
Imports System.Xml.Serialization
Imports ThoughtWorks.QRCode.Codec


<Serializable()>
Public Class QRCode
    Inherits Backshape


    Private m_ErrorCorrect As QRCodeEncoder.ERROR_CORRECTION
    Private m_EncodeMode As QRCodeEncoder.ENCODE_MODE
    Private m_Version As Integer
    Private m_Value As String
    ''' <summary>
    ''' Passed to the encoder as QRCodeScale. Unlike the other settings, setting Scale raises no
    ''' change notification.
    ''' </summary>
    Private _Scale As Integer

    <Browsable(True), Category("QR Code"), Description("The QR Code Scale."), DisplayName("Scale")> _
 Public Property Scale() As Integer
        Get
            Return _Scale
        End Get
        Set(value As Integer)
            _Scale = value
        End Set
    End Property

    <Browsable(True), Category("QR Code"), Description("The QR Code Error Correct."), DisplayName("Error Correct")> _
  Public Property ErrorCorrect() As QRCodeEncoder.ERROR_CORRECTION
        Get
            Return m_ErrorCorrect
        End Get
        Set(ByVal value As QRCodeEncoder.ERROR_CORRECTION)
            m_ErrorCorrect = value
            OnChanged()
        End Set
    End Property

    <Browsable(True), Category("QR Code"), Description("The QR Code Encode Mode."), DisplayName("Encode Mode")> _
   Public Property EncodeMode() As QRCodeEncoder.ENCODE_MODE
        Get
            Return m_EncodeMode
        End Get
        Set(ByVal value As QRCodeEncoder.ENCODE_MODE)
            m_EncodeMode = value
            OnChanged()
        End Set
    End Property

    <Browsable(True), Category("QR Code"), Description("The QR Code Version."), DisplayName("Version"), TypeConverter(GetType(QRCodeVersionList))> _
    Public Property Version() As Integer
        Get
            Return m_Version
        End Get
        Set(ByVal value As Integer)
            ' Values outside 0..40 are ignored without an error, and the version stays as it was.
            If value >= 0 AndAlso value <= 40 Then
                m_Version = value
                OnChanged()
            End If

        End Set
    End Property

#Region "construct"

    Public Sub New()
        MyBase.New()
        ' The default constructor gives the shape a size of 150 by 150 before Initialize applies
        ' the encoder defaults.
        Width = 150
        Height = 150
        Initialize()
        endMoveRedim()
    End Sub
    Public Sub New(ByVal x As Integer, ByVal y As Integer, ByVal x1 As Integer, ByVal y1 As Integer)
        MyBase.New(x, y, x1, y1)
        Initialize()
        endMoveRedim()
    End Sub
#End Region

    Public Sub Initialize()
        ' Value is set last, through its property. m_Value starts as Nothing, so the comparison
        ' there sees a change and OnChanged fires.
        Scale = 3
        PenColor = Color.Black
        m_ErrorCorrect = QRCodeEncoder.ERROR_CORRECTION.M
        m_EncodeMode = QRCodeEncoder.ENCODE_MODE.BYTE
        m_Version = 7

        Border.Enabled = False
        BackColor = Color.White
        Value = "NewQRCode"
    End Sub

    <Browsable(True), Editor(GetType(TextEditor), GetType(UITypeEditor)), Category("QR Code"), Description("The QR Code Value.")> _
    Public Property Value() As String
        Get
            Return m_Value
        End Get
        Set(ByVal value As String)

            ' The VB string comparison treats Nothing as equal to "". Setting "" while m_Value is
            ' Nothing therefore stores nothing and raises no change.
            If m_Value <> value Then
                m_Value = value
                OnChanged()
            End If
        End Set
    End Property


    <Category("Shape"), Description("The Type of Shape."), DisplayName("Type")> _
   Public Overrides ReadOnly Property ShapeType() As String
        Get
            Return "QR Code"
        End Get
    End Property

    Public Overrides Sub Draw(ByVal g As System.Drawing.Graphics, ByVal dx As Integer, ByVal dy As Integer, ByVal zoom As Single)


        ' r is the destination rectangle in zoomed device coordinates. The bitmap is resized to
        ' the unzoomed Width x Height, and DrawImage into r applies the zoom.
        Dim r As New RectangleF((X + dx) * zoom, (Y + dy) * zoom, (X1 - X) * zoom, (Y1 - Y) * zoom)
        Dim w As Integer = Width, h As Integer = Height
        If m_Outline IsNot Nothing AndAlso m_Outline.Behind Then
            DrawOutline(g, dx, dy, zoom)
        End If
        Dim qrImage As Image = GetImage()
        If qrImage IsNot Nothing Then
            If HasSize Then

                ' Save and Restore undo the transform and PixelOffsetMode changes made below, so
                ' later shapes draw unaffected.
                Dim state1 As GraphicsState = g.Save()

                Using tempImage As New Bitmap(qrImage, w, h)
                    g.PixelOffsetMode = PixelOffsetMode.HighQuality
                    If RotateFlip <> RotateFlipType.RotateNoneFlipNone Then
                        tempImage.RotateFlip(RotateFlip)
                    End If
                    Using transform1 As Matrix = AddTr(dx, dy, zoom, Nothing)
                        If transform1 IsNot Nothing Then
                            g.Transform = transform1
                        End If
                    End Using
                    If Transparent Then
                        ' The colour of the pixel at (0,0), read after any rotate or flip, becomes
                        ' transparent wherever it appears in the image.
                        tempImage.MakeTransparent(tempImage.GetPixel(0, 0))
                    End If
                    g.DrawImage(tempImage, r)
                End Using

                g.Restore(state1)
            End If
            ' GetImage returns a new bitmap on every call, so each draw encodes again and disposes
            ' the result here, even when HasSize is false.
            qrImage.Dispose()
        End If
        If m_Outline IsNot Nothing AndAlso Not m_Outline.Behind Then
            DrawOutline(g, dx, dy, zoom)
        End If

    End Sub
    Public Overrides Sub Draw(ByVal g As GdiGraphics, ByVal dx As Integer, ByVal dy As Integer, ByVal zoom As Single)


        Dim r As New RectangleF((X + dx) * zoom, (Y + dy) * zoom, (X1 - X) * zoom, (Y1 - Y) * zoom)
        Dim w As Integer = Width, h As Integer = Height
        If m_Outline IsNot Nothing AndAlso m_Outline.Behind Then
            DrawOutline(g, dx, dy, zoom)
        End If
        Dim qrImage As Image = GetImage()
        If qrImage IsNot Nothing Then
            If HasSize Then

                ' This overload follows the same steps as the Graphics version, with a GdiGraphics
                ' target.
                Dim state1 As GraphicsState = g.Save()

                Using tempImage As New Bitmap(qrImage, w, h)
                    g.PixelOffsetMode = PixelOffsetMode.HighQuality
                    If RotateFlip <> RotateFlipType.RotateNoneFlipNone Then
                        tempImage.RotateFlip(RotateFlip)
                    End If
                    Using transform1 As Matrix = AddTr(dx, dy, zoom, Nothing)
                        If transform1 IsNot Nothing Then
                            g.Transform = transform1
                        End If
                    End Using
                    If Transparent Then
                        tempImage.MakeTransparent(tempImage.GetPixel(0, 0))
                    End If
                    g.DrawImage(tempImage, r)
                End Using

                g.Restore(state1)
            End If
            qrImage.Dispose()
        End If
        If m_Outline IsNot Nothing AndAlso Not m_Outline.Behind Then
            DrawOutline(g, dx, dy, zoom)
        End If

    End Sub
    Public Overrides Sub Draw(ByVal g As SvgNet.SvgGdi.SvgGraphics, ByVal dx As Integer, ByVal dy As Integer, ByVal zoom As Single)

        Dim r As New RectangleF((X + dx) * zoom, (Y + dy) * zoom, (X1 - X) * zoom, (Y1 - Y) * zoom)
        Dim w As Integer = Width, h As Integer = Height
        If m_Outline IsNot Nothing AndAlso m_Outline.Behind Then
            DrawOutline(g, dx, dy, zoom)
        End If
        Dim qrImage As Image = GetImage()
        If qrImage IsNot Nothing Then
            If HasSize Then
                ' The transform and PixelOffsetMode are saved by hand here and restored after
                ' drawing, instead of through Save and Restore.
                Dim oldTransform As Matrix = g.Transform
                Dim oldPixelOffsetMode As PixelOffsetMode = g.PixelOffsetMode
                Using tempImage As New Bitmap(qrImage, w, h)
                    g.PixelOffsetMode = PixelOffsetMode.HighQuality
                    If RotateFlip <> RotateFlipType.RotateNoneFlipNone Then
                        tempImage.RotateFlip(RotateFlip)
                    End If
                    Using transform1 As Matrix = AddTr(dx, dy, zoom, Nothing)
                        If transform1 IsNot Nothing Then
                            g.Transform = transform1
                        End If
                    End Using
                    If Transparent Then
                        tempImage.MakeTransparent(tempImage.GetPixel(0, 0))
                    End If
                    g.DrawImage(tempImage, r)
                End Using
                g.Transform = oldTransform
                g.PixelOffsetMode = oldPixelOffsetMode
            End If
            qrImage.Dispose()
        End If
        If m_Outline IsNot Nothing AndAlso Not m_Outline.Behind Then
            DrawOutline(g, dx, dy, zoom)
        End If

    End Sub
    ''' <summary>
    ''' Returns Nothing when Value is null or empty. Otherwise the encoded image is written to PNG
    ''' in memory and read back. The new Bitmap copies the pixels, so the image read from the stream
    ''' can be disposed along with the stream. Any encoder exception is rethrown unchanged to the
    ''' caller, which includes Draw.
    ''' </summary>
    Public Function GetImage() As Image
        Dim b As Image = Nothing
        Try
            Dim encoder As New QRCodeEncoder
            With encoder
                .QRCodeScale = Scale
                .QRCodeForegroundColor = PenColor
                .QRCodeBackgroundColor = BackColor
                .QRCodeEncodeMode = m_EncodeMode
                .QRCodeErrorCorrect = m_ErrorCorrect
                .QRCodeVersion = m_Version
                Dim enString As String = Value
                If Not String.IsNullOrEmpty(enString) Then
                    b = .Encode(enString)
                    Using ms As New MemoryStream
                        b.Save(ms, System.Drawing.Imaging.ImageFormat.Png)
                        b.Dispose()
                        Using loaded As Image = System.Drawing.Image.FromStream(ms)
                            b = New Bitmap(loaded)
                        End Using
                    End Using
                End If

            End With
        Catch ex As Exception
            Throw
        End Try

        Return b
    End Function

    Public Overrides Sub [Select]()
        Undo = Copy()
    End Sub

    Public Overrides Function Copy() As Shape
        ' Makes a deep copy through a serialize and deserialize round trip. Copy(Me, q) then
        ' copies the shape properties onto the result.
        Dim q As QRCode = Shape.Deserialize(Me.Serialize)
        Copy(Me, q)
        Return q
    End Function
    Public Overloads Sub CopyFrom(ByVal Shape As QRCode)
        Copy(Shape, Me)
    End Sub
    Public Overrides Function ToString() As String
        Return ShapeType
    End Function
End Class

''' <summary>
''' Lets the property grid show versions as a drop-down list. Because GetStandardValuesExclusive
''' returns False, other numbers can still be typed, and the Version setter then accepts 0..40.
''' </summary>
Public Class QRCodeVersionList
    Inherits Int32Converter

    <XmlIgnore()> _
    Public Shared ReadOnly Property Values() As Integer()
        Get
            Return m_Values
        End Get
    End Property
    Private Shared m_Values As Integer()

    Public Overrides Function GetStandardValues(ByVal context As ITypeDescriptorContext) As System.ComponentModel.TypeConverter.StandardValuesCollection
        ' The shared list is rebuilt on every query, so it is always filled when the grid reads
        ' it.
        LoadList()
        Return New StandardValuesCollection(m_Values)
    End Function

    Public Overrides Function GetStandardValuesSupported(ByVal context As ITypeDescriptorContext) As Boolean
        Return True
    End Function
    Public Overrides Function GetStandardValuesExclusive(ByVal context As ITypeDescriptorContext) As Boolean
        Return False
    End Function

    ''' <summary>
    ''' Returns False until LoadList has run at least once, because m_Values starts as Nothing.
    ''' </summary>
    Public Shared Function HasValues() As Boolean
        If m_Values IsNot Nothing AndAlso m_Values.Length > 0 Then
            Return True
        End If
        Return False
    End Function

    Public Shared Sub LoadList()
        If m_Values IsNot Nothing AndAlso m_Values.Length > 0 Then
            Array.Clear(m_Values, 0, m_Values.Length)
        End If
        ' Integer(39) has 40 elements, indices 0..39, which hold the versions 1..40. This replaces
        ' any earlier array.
        m_Values = New Integer(39) {}
        For i As Integer = 0 To 39
            m_Values(i) = i + 1
        Next
    End Sub


End Class
