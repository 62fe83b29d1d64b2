' Draws a barcode shape from its Value and display settings. Each Draw overload asks GetImage for
' a new bitmap, then scales, flips, transforms and paints it, and disposes it afterwards. GetImage
' sets up a BarcodePanel from the fields, paints the panel and its bar and caption children into a
' Width by Height bitmap, and returns a copy that no stream holds. Most property setters call
' OnChanged so the host sees edits. Select stores a serialized clone in Undo, and CopyFrom copies
' every barcode field from another instance.
Imports Zen.Barcode
Imports System.ComponentModel
Imports System.Windows.Forms
Imports System.Drawing.Design
Imports System.Drawing
Imports System.Drawing.Drawing2D

<Serializable()> _
Public Class Barcode
    Inherits Backshape

#Region " Private Data "

    Private m_Symbology As BarcodeSymbology

    ''' <summary>
    ''' Passed to the panel as its MaxBarHeight, so the bars can be shorter than the shape's Height.
    ''' </summary>
    Private m_MaxBarHeight As Integer = 40

    Private m_BarScale As Integer = 1

    Private m_ShowText As Boolean = True

    ''' <summary>
    ''' Starts as Color.Empty until a value is assigned. It is handed to the panel as it stands.
    ''' </summary>
    Private m_TextColor As Color

    Private m_Value As String

    Private _TextFont As System.Drawing.Font


#End Region

#Region " Contructors "

    Public Sub New()
        ' The default size is set before Initialize so the first rendering has an area. The
        ' four-coordinate constructor gets its size from the base constructor.
        Width = 200
        Height = 70
        Initialize()
        endMoveRedim()
    End Sub

    Public Sub New(ByVal x As Integer, ByVal y As Integer, ByVal x1 As Integer, ByVal y1 As Integer)
        MyBase.New(x, y, x1, y1)
        Initialize()
        endMoveRedim()
    End Sub

    Public Sub Initialize()
        m_Symbology = BarcodeSymbology.Code128
        Border.Enabled = False
        BackColor = Color.White
        ' Assigned through the property rather than the field. Because m_Value starts as Nothing,
        ' the setter sees a change and raises OnChanged.
        Value = "NewBarcode"
    End Sub

#End Region

#Region " Properties "

    <Category("Barcode"), _
    Description("The Barcode Value."), _
    Browsable(True), _
    Editor(GetType(TextEditor), GetType(UITypeEditor))> _
    Public Property Value() As String
        Get
            Return m_Value
        End Get
        Set(ByVal value As String)
            ' OnChanged runs only on a real change. VB string comparison treats Nothing and "" as
            ' equal, so switching between them raises nothing.
            If m_Value <> value Then
                m_Value = value
                OnChanged()
            End If
        End Set
    End Property

    <Category("Barcode"), _
    Browsable(True), _
    DisplayName("Text Font"), _
    Description("The Barcode Text Font.")> _
Public Property TextFont() As Font
        Get
            Return _TextFont
        End Get
        Set(ByVal value As Font)
            ' The Font reference is kept as given. GetImage later builds its own Font from its
            ' name, size and style.
            _TextFont = value
        End Set
    End Property

    <Category("Barcode"), _
    Description("The Barcode Symbology."), _
    TypeConverter(GetType(EnumConverter)), _
    DefaultValue(BarcodeSymbology.Code128)> _
    Public Property Symbology() As BarcodeSymbology
        Get
            Return m_Symbology
        End Get
        Set(ByVal value As BarcodeSymbology)
            m_Symbology = value
            OnChanged()
        End Set
    End Property

    <Category("Barcode"), _
    Description("The Barcode Scale."), _
    DisplayName("Barcode Scale")> _
    Public Property BarScale() As Integer
        Get
            Return m_BarScale
        End Get
        Set(ByVal value As Integer)
            m_BarScale = value
            OnChanged()
        End Set
    End Property

    <Category("Barcode"), _
    DisplayName("Max Bar Height"), _
    Description("The maximum height of the rendered Barcode bars.")> _
    Public Property MaxBarHeight() As Integer
        Get
            Return m_MaxBarHeight
        End Get
        Set(ByVal value As Integer)
            m_MaxBarHeight = value
            OnChanged()
        End Set
    End Property

    <Category("Barcode"), _
    Description("The option to Show Text on the Barcode."), _
    DisplayName("Show Text")> _
    Public Property ShowText() As Boolean
        Get

            Return m_ShowText
        End Get
        Set(ByVal value As Boolean)
            m_ShowText = value
            OnChanged()
        End Set
    End Property


    <Description("The Barcode Text Colour."), _
Category("Barcode"), _
Browsable(True), _
DisplayName("Text Colour")> _
    Public Property TextColor() As Color
        Get
            Return m_TextColor
        End Get
        Set(ByVal value As Color)
            m_TextColor = value
            OnChanged()
        End Set
    End Property

    <DisplayName("Type"), _
Category("Shape"), _
Description("The Type of Shape.")> _
    Public Overrides ReadOnly Property ShapeType() As String
        Get
            Return "Barcode"
        End Get
    End Property
#End Region

#Region " Methods "

    Public Overrides Sub Draw(ByVal g As System.Drawing.Graphics, ByVal dx As Integer, ByVal dy As Integer, ByVal zoom As Single)

        ' Destination in device space: the shape's corners are offset by dx, dy and then scaled.
        ' For example, X=10, Y=20, X1=210, Y1=90, dx=5, dy=0 and zoom=2 give (30, 40, 400, 140).
        Dim dRect As New RectangleF((X + dx) * zoom, (Y + dy) * zoom, _
       (X1 - X) * zoom, (Y1 - Y) * zoom)
        Dim img As Image
        Dim iWidth, iHeight As Integer

        iWidth = Width
        iHeight = Height

        ' With Behind set, the outline is painted first so the image covers it. Otherwise the
        ' outline is painted after the image, at the end of the method.
        If Not m_Outline Is Nothing AndAlso m_Outline.Behind Then DrawOutline(g, dx, dy, zoom)

        img = GetImage()

        If Not img Is Nothing Then
            Dim gst As Drawing2D.GraphicsState = g.Save()

            ' Resamples the rendered image to the shape's unzoomed size. Zoom is applied only
            ' through dRect.
            Using iBit As New Bitmap(img, iWidth, iHeight)
                g.PixelOffsetMode = PixelOffsetMode.HighQuality
                If RotateFlip <> RotateFlipType.RotateNoneFlipNone Then
                    iBit.RotateFlip(RotateFlip)
                End If

                ' The matrix is disposed at the end of the Using, so it is assigned to g before
                ' then. A Nothing result leaves the current transform in place.
                Using m As Matrix = AddTr(dx, dy, zoom)
                    If Not m Is Nothing Then
                        g.Transform = m
                    End If
                End Using

                If Transparent Then
                    ' The colour of the top-left pixel becomes transparent everywhere in the
                    ' bitmap, so a white background drops out together with any bar pixel of that
                    ' same colour.
                    iBit.MakeTransparent(iBit.GetPixel(0, 0))
                End If
                g.DrawImage(iBit, dRect)
            End Using
            ' Restoring the saved state stops the shape's transform from affecting the outline
            ' drawn next and any shape drawn later.
            g.Restore(gst)
            ' GetImage returns a new bitmap each time, and the caller owns it, so it is released
            ' here.
            img.Dispose()
        End If

        If Not m_Outline Is Nothing AndAlso Not m_Outline.Behind Then DrawOutline(g, dx, dy, zoom)

    End Sub

    Public Overrides Sub Draw(ByVal g As SvgNet.SvgGdi.GdiGraphics, ByVal dx As Integer, ByVal dy As Integer, ByVal zoom As Single)
        Dim dRect As New RectangleF((X + dx) * zoom, (Y + dy) * zoom, _
         (X1 - X) * zoom, (Y1 - Y) * zoom)
        Dim img As Image
        Dim iWidth, iHeight As Integer

        iWidth = Width
        iHeight = Height

        If Not m_Outline Is Nothing AndAlso m_Outline.Behind Then DrawOutline(g, dx, dy, zoom)

        img = GetImage()

        If Not img Is Nothing Then
            Dim gst As Drawing2D.GraphicsState = g.Save()

            Using iBit As New Bitmap(img, iWidth, iHeight)
                g.PixelOffsetMode = PixelOffsetMode.HighQuality
                If RotateFlip <> RotateFlipType.RotateNoneFlipNone Then
                    iBit.RotateFlip(RotateFlip)
                End If

                Using m As Matrix = AddTr(dx, dy, zoom)
                    If Not m Is Nothing Then
                        g.Transform = m
                    End If
                End Using

                If Transparent Then
                    iBit.MakeTransparent(iBit.GetPixel(0, 0))
                End If
                g.DrawImage(iBit, dRect)
            End Using
            g.Restore(gst)
            img.Dispose()
        End If

        If Not m_Outline Is Nothing AndAlso Not m_Outline.Behind Then DrawOutline(g, dx, dy, zoom)
    End Sub

    ''' <summary>
    ''' This overload has no Save or Restore. The transform in use before the image is drawn is
    ''' kept and put back on g afterwards.
    ''' </summary>
    Public Overrides Sub Draw(ByVal g As SvgNet.SvgGdi.SvgGraphics, ByVal dx As Integer, ByVal dy As Integer, ByVal zoom As Single)
        Dim dRect As New RectangleF((X + dx) * zoom, (Y + dy) * zoom, _
                 (X1 - X) * zoom, (Y1 - Y) * zoom)
        Dim img As Image
        Dim iWidth, iHeight As Integer

        iWidth = Width
        iHeight = Height

        If Not m_Outline Is Nothing AndAlso m_Outline.Behind Then DrawOutline(g, dx, dy, zoom)

        img = GetImage()

        If Not img Is Nothing Then
            Dim oldTr As Matrix = g.Transform
            Using iBit As New Bitmap(img, iWidth, iHeight)
                g.PixelOffsetMode = PixelOffsetMode.HighQuality
                If RotateFlip <> RotateFlipType.RotateNoneFlipNone Then
                    iBit.RotateFlip(RotateFlip)
                End If

                Using m As Matrix = AddTr(dx, dy, zoom)
                    If Not m Is Nothing Then
                        g.Transform = m
                    End If
                End Using

                If Transparent Then
                    iBit.MakeTransparent(iBit.GetPixel(0, 0))
                End If
                g.DrawImage(iBit, dRect)
            End Using
            g.Transform = oldTr
            img.Dispose()
        End If

        If Not m_Outline Is Nothing AndAlso Not m_Outline.Behind Then DrawOutline(g, dx, dy, zoom)
    End Sub

    Public Function GetImage() As Image
        Try
            Using k As New BarcodePanel
                With k
                    .Width = Width
                    .Height = Height
                    .Symbology = m_Symbology
                    .BarScale = m_BarScale
                    .MaxBarHeight = m_MaxBarHeight
                    .ShowText = m_ShowText
                    .TextColor = m_TextColor
                End With

                ' A font is passed on only when it has a name and a positive size. Otherwise the
                ' panel keeps its own default font.
                If Not TextFont Is Nothing AndAlso Not String.IsNullOrEmpty(TextFont.Name) AndAlso TextFont.Size > 0 Then
                    k.TextFont = New Font(TextFont.Name, TextFont.Size, TextFont.Style)
                End If

                ' Without a size no bitmap can be made, and the method returns Nothing. Each Draw
                ' checks for that and skips the image.
                If HasSize Then
                    Using NewBit As New Bitmap(Width, Height)
                        Dim dRectDesination As New Rectangle(0, 0, NewBit.Width, NewBit.Height)
                        With k
                            .Text = Value
                            ' Text is assigned after all other settings, so that RefreshBarcode
                            ' builds the bars with the final symbology, scale and height.
                            .RefreshBarcode()
                            .DrawToBitmap(NewBit, dRectDesination)
                            ' The bars and caption sit in child controls, which Mono's
                            ' DrawToBitmap leaves out: they are drawn in as the panel lays them out.
                            Using g As Graphics = Graphics.FromImage(NewBit)
                                ' Centres the bar image inside the BarCode control. For example, a
                                ' control 200 wide holding a 150-wide image gives an x offset of
                                ' (200 - 150) \ 2 = 25.
                                If .BarCode.BackgroundImage IsNot Nothing Then g.DrawImage(.BarCode.BackgroundImage, (.BarCode.Width - .BarCode.BackgroundImage.Width) \ 2, (.BarCode.Height - .BarCode.BackgroundImage.Height) \ 2, .BarCode.BackgroundImage.Width, .BarCode.BackgroundImage.Height)
                                ' The caption is drawn within the label's own bounds, centred
                                ' horizontally, using the label's font and colour.
                                If .BarText.Visible Then TextRenderer.DrawText(g, .BarText.Text, .BarText.Font, .BarText.Bounds, .BarText.ForeColor, TextFormatFlags.HorizontalCenter)
                            End Using
                        End With

                        Using ms As New IO.MemoryStream
                            NewBit.Save(ms, Imaging.ImageFormat.Png)
                            ' Image.FromStream needs its stream to stay open while the image is
                            ' used. Copying it into a new Bitmap lets the stream and the work
                            ' bitmap be disposed.
                            Using fromMs As Image = Image.FromStream(ms)
                                Return New Bitmap(fromMs)
                            End Using
                        End Using
                    End Using
                End If
            End Using
            Return Nothing
        Catch ex As Exception
            ' Any failure while rendering goes to the Draw caller, where no handler catches it.
            Throw
        End Try
    End Function
#End Region

#Region " Shared "

    Public Overrides Sub [Select]()
        ' A full copy is taken when the shape is selected, so later edits can be undone back to
        ' this state.
        Undo = Copy()
    End Sub

    Public Overrides Function Copy() As Shape
        ' A serialize and deserialize round trip gives a clone that shares no objects with this
        ' shape. The base Copy then copies the common shape members.
        Dim Clo As Barcode = DirectCast(Shape.Deserialize(Serialize()), Barcode)
        Copy(Me, Clo)
        Return Clo
    End Function

    ''' <summary>
    ''' Shadows instead of Overrides, so this runs only when called on a Barcode reference. A call
    ''' through a Shape reference uses the base CopyFrom.
    ''' </summary>
    Public Shadows Sub CopyFrom(ByVal Shape As Barcode)
        Copy(Shape, Me)
        m_Symbology = Shape.m_Symbology
        m_MaxBarHeight = Shape.m_MaxBarHeight
        m_BarScale = Shape.m_BarScale
        m_ShowText = Shape.m_ShowText
        m_TextColor = Shape.m_TextColor
        m_Value = Shape.m_Value
        ' The Font reference is shared, so both shapes refer to the same Font object.
        _TextFont = Shape._TextFont
    End Sub

#End Region

    Public Overrides Function toString() As String
        Return ShapeType
    End Function
End Class
