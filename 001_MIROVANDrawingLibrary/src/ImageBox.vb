' Rectangular shape that shows a bitmap inside its bounds. The bitmap comes from OpenImage or the
' Image property. Each Draw overload lays it out on a Width×Height canvas, optionally rotates,
' flips and makes it transparent, then stretches it into the zoomed rectangle under the shape's
' own transform. The three Draw overloads repeat this pipeline for GDI+ Graphics, SvgNet's
' GdiGraphics and SvgGraphics, and Dispose releases the bitmap this instance holds.
Imports System.Xml.Serialization
Imports System.ComponentModel
Imports System.Drawing.Drawing2D
Imports SvgNet.SvgGdi
Imports System.Windows.Forms
<Serializable()>
Public Class ImageBox
    Inherits Backshape
    Implements IDisposable

    ''' <summary>
    ''' The flag is excluded from serialization, so a deserialized instance starts as not disposed.
    ''' </summary>
    <NonSerialized()> Dim mblnDisposed As Boolean = False

    Public Sub New()
        Width = 150
        Height = 150
        m_Outline.Enabled = False
        endMoveRedim()
    End Sub

    Public Sub New(ByVal x As Integer, ByVal y As Integer, ByVal x1 As Integer, ByVal y1 As Integer)
        MyBase.New(x, y, x1, y1)
        m_Outline.Enabled = False
        endMoveRedim()
    End Sub

    Private m_Image As Bitmap
    <Description("The Image for the Shape."), Category("Appearance"), TypeConverter(GetType(ImagePropertiesConverter))> _
    Public Property Image() As Bitmap
        Get
            Return Me.m_Image
        End Get
        Set(ByVal value As Bitmap)
            ' Setting the image raises OnChanged, so both OpenImage and the copy methods notify
            ' listeners.
            Me.m_Image = value
            OnChanged()
        End Set
    End Property

    <Category("Shape"), Description("The Type of Shape."), DisplayName("Type")> _
    Public Overrides ReadOnly Property ShapeType() As String
        Get
            Return "Image Box"
        End Get
    End Property

    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

    ''' <summary>
    ''' The bitmap is released only when Disposing is True, and the flag makes repeated calls do
    ''' nothing.
    ''' </summary>
    Protected Overridable Sub Dispose(ByVal Disposing As Boolean)
        If Not Me.mblnDisposed Then
            If Disposing Then
                If Not m_Image Is Nothing Then
                    m_Image.Dispose()
                    m_Image = Nothing
                End If
            End If

            mblnDisposed = True
        End If
    End Sub

    <Browsable(False), XmlIgnore()> _
    Public ReadOnly Property Disposed() As Boolean
        Get
            Return Me.mblnDisposed
        End Get
    End Property

    ''' <summary>
    ''' Adds the unrotated bounds, scaled the same way as Draw (view offset first, then zoom). The
    ''' AddTr transform used for drawing is not applied here.
    ''' </summary>
    Public Overrides Sub AddGp(ByVal gp As System.Drawing.Drawing2D.GraphicsPath, ByVal dx As Integer, ByVal dy As Integer, ByVal zoom As Single)
        gp.AddRectangle(New RectangleF((Me.X + dx) * zoom, (Me.Y + dy) * zoom, (Me.X1 - Me.X) * zoom, (Me.Y1 - Me.Y) * zoom))
    End Sub

    ''' <summary>
    ''' The copy holds the same Bitmap object, not a duplicate, so disposing either ImageBox
    ''' disposes the image the other still draws.
    ''' </summary>
    Public Overrides Function Copy() As Shape
        Dim I As New ImageBox(Me.X, Me.Y, Me.X1, Me.Y1)
        Copy(Me, I)

        With I
            .Image = Me.Image
            .Rotation = Me.Rotation
            .Transparent = Me.Transparent
            .Border = Me.Border.Copy
            .BackColor = Me.BackColor
            .Layout = Me.Layout
            .RotateFlip = Me.RotateFlip
        End With

        Return I
    End Function

    Public Overrides Sub CopyFrom(ByVal Shape As Shape)
        Copy(Shape, Me)

        ' This is an implicit narrowing conversion: Shape must be an ImageBox, or the assignment
        ' throws InvalidCastException.
        Dim I As ImageBox = Shape

        With I
            Image = .Image
            Rotation = .Rotation
            Transparent = .Transparent
            Border = .Border.Copy
            BackColor = .BackColor
            Layout = .Layout
            RotateFlip = .RotateFlip
        End With

    End Sub

    Public Overrides Sub [Select]()
        ' Selecting the shape stores a full copy in Undo, and that copy shares the current bitmap.
        Undo = Copy()
    End Sub

    ''' <summary>
    ''' Errors from the dialog or from decoding the file are swallowed. On cancel or failure, Image
    ''' keeps its previous value.
    ''' </summary>
    Public Overridable Sub OpenImage()
        Dim f As String = String.Empty
        Try
            Using ofd As New OpenFileDialog
                With ofd
                    .Title = "Open Image"
                    .Filter = MIROVAN.DrawingLibrary.FileSupportMod.GetImageFilter()
                    If .ShowDialog() = DialogResult.OK Then
                        f = .FileName
                    End If
                End With
            End Using
        Catch ex As Exception
        End Try
        If String.IsNullOrEmpty(f) = False Then
            Try
                Dim b As New Bitmap(f)
                Me.Image = b
            Catch ex As Exception
            End Try
        End If
    End Sub

    Public Overrides Sub Draw(ByVal g As Graphics, ByVal dx As Integer, ByVal dy As Integer, ByVal zoom As Single)
        If Not Image Is Nothing Then
            ' With no image, or when HasSize is false, nothing is rendered, but the outline below
            ' is still drawn.
            If HasSize() = True Then
                Dim state As System.Drawing.Drawing2D.GraphicsState = g.Save()
                ' The PictureBox renders m_Image onto a Width×Height canvas with BackColor behind
                ' it and BackgroundImageLayout applied. Tiling, centring or stretching therefore
                ' happen here rather than in DrawImage.
                Using b As Bitmap = New Bitmap(Width, Height)
                    Using pb As PictureBox = New PictureBox
                        With pb
                            .Width = Width
                            .Height = Height
                            .BackgroundImage = m_Image
                            .BackColor = BackColor
                            .BackgroundImageLayout = Layout
                            .DrawToBitmap(b, New Rectangle(0, 0, Width, Height))
                        End With
                        ' A 90 or 270 degree RotateFlip swaps the canvas dimensions. With Width
                        ' 150 and Height 100 the canvas becomes 100×150 and is still stretched
                        ' into the 150×100 bounds below.
                        If RotateFlip <> Drawing.RotateFlipType.RotateNoneFlipNone Then
                            b.RotateFlip(RotateFlip)
                        End If
                        ' AddTr may return Nothing, in which case the current transform is kept.
                        Using m As Matrix = Me.AddTr(dx, dy, zoom, Nothing)
                            If Not m Is Nothing Then
                                g.Transform = m
                            End If
                        End Using
                        If Transparent = True Then
                            ' Every pixel matching the top-left pixel's colour after rotation
                            ' becomes transparent.
                            b.MakeTransparent(b.GetPixel(0, 0))
                        End If
                        ' The offset is added before zoom, so at zoom 2 with X = 10 and dx = 5 the
                        ' image starts at 30.
                        g.DrawImage(b, (Me.X + dx) * zoom, (Me.Y + dy) * zoom, (Me.X1 - Me.X) * zoom, (Me.Y1 - Me.Y) * zoom)
                    End Using
                End Using
                ' Restoring here drops the AddTr transform before DrawOutline runs.
                g.Restore(state)
            End If
        End If
        DrawOutline(g, dx, dy, zoom)
    End Sub

    ''' <summary>
    ''' Same pipeline as the Graphics overload, for the SvgNet GdiGraphics target.
    ''' </summary>
    Public Overrides Sub Draw(ByVal g As GdiGraphics, ByVal dx As Integer, ByVal dy As Integer, ByVal zoom As Single)
        If Not Image Is Nothing Then
            If HasSize() = True Then
                Dim state As System.Drawing.Drawing2D.GraphicsState = g.Save()
                Using b As Bitmap = New Bitmap(Width, Height)
                    Using pb As PictureBox = New PictureBox
                        With pb
                            .Width = Width
                            .Height = Height
                            .BackgroundImage = m_Image
                            .BackColor = BackColor
                            .BackgroundImageLayout = Layout
                            .DrawToBitmap(b, New Rectangle(0, 0, Width, Height))
                        End With
                        If RotateFlip <> Drawing.RotateFlipType.RotateNoneFlipNone Then
                            b.RotateFlip(RotateFlip)
                        End If
                        Using m As Matrix = Me.AddTr(dx, dy, zoom, Nothing)
                            If Not m Is Nothing Then
                                g.Transform = m
                            End If
                        End Using
                        If Transparent = True Then
                            b.MakeTransparent(b.GetPixel(0, 0))
                        End If
                        g.DrawImage(b, (Me.X + dx) * zoom, (Me.Y + dy) * zoom, (Me.X1 - Me.X) * zoom, (Me.Y1 - Me.Y) * zoom)
                    End Using
                End Using
                g.Restore(state)
            End If
        End If
        DrawOutline(g, dx, dy, zoom)
    End Sub

    Public Overrides Sub Draw(ByVal g As SvgGraphics, ByVal dx As Integer, ByVal dy As Integer, ByVal zoom As Single)
        If Not Image Is Nothing Then
            If HasSize() = True Then
                ' The current transform is kept here and put back at the end instead of using Save
                ' and Restore.
                Dim tr As Matrix = g.Transform
                Using b As Bitmap = New Bitmap(Width, Height)
                    Using pb As PictureBox = New PictureBox
                        With pb
                            .Width = Width
                            .Height = Height
                            .BackgroundImage = m_Image
                            .BackColor = BackColor
                            .BackgroundImageLayout = Layout
                            .DrawToBitmap(b, New Rectangle(0, 0, Width, Height))
                        End With
                        If RotateFlip <> Drawing.RotateFlipType.RotateNoneFlipNone Then
                            b.RotateFlip(RotateFlip)
                        End If
                        Using m As Matrix = Me.AddTr(dx, dy, zoom, Nothing)
                            If Not m Is Nothing Then
                                g.Transform = m
                            End If
                        End Using
                        If Transparent = True Then
                            b.MakeTransparent(b.GetPixel(0, 0))
                        End If
                        g.DrawImage(b, (Me.X + dx) * zoom, (Me.Y + dy) * zoom, (Me.X1 - Me.X) * zoom, (Me.Y1 - Me.Y) * zoom)
                    End Using
                End Using
                g.Transform = tr
            End If
        End If
        DrawOutline(g, dx, dy, zoom)
    End Sub

    Public Overrides Function ToString() As String
        Return ShapeType
    End Function

End Class
