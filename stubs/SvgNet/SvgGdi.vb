' Stand-in for SvgNet (SvgNet.SvgGdi), which no registry serves. GdiGraphics hands each drawing
' call on to a System.Drawing.Graphics. SvgGraphics takes the same calls and records them as SVG
' elements (paths, ellipses, images, clip paths, gradients); WriteSVGString returns the document.
' Transform, clip and quality settings live on a 1x1 off-screen Graphics, so Save/Restore and
' containers behave as they do in GDI+.
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Drawing.Text
Imports System.Globalization
Imports System.Text

Namespace Global.SvgNet.SvgGdi

    ''' <summary>
    ''' Draws on a System.Drawing.Graphics.
    ''' </summary>
    Public Class GdiGraphics
        ''' <summary>
        ''' In SvgNet, GdiGraphics and SvgGraphics both implement the IGraphics interface, so that
        ''' one drawing routine can target either of them. In this stub neither class implements it,
        ''' so a caller must name the concrete class and can use only the calls declared here.
        ''' </summary>
        Private ReadOnly _g As Graphics

        Public Sub New(ByVal g As Graphics)
            _g = g
        End Sub

        Public Property Transform As Matrix
            Get
                Return _g.Transform
            End Get
            Set(ByVal value As Matrix)
                _g.Transform = value
            End Set
        End Property

        Public Property SmoothingMode As SmoothingMode
            Get
                Return _g.SmoothingMode
            End Get
            Set(ByVal value As SmoothingMode)
                _g.SmoothingMode = value
            End Set
        End Property

        Public Property TextRenderingHint As TextRenderingHint
            Get
                Return _g.TextRenderingHint
            End Get
            Set(ByVal value As TextRenderingHint)
                _g.TextRenderingHint = value
            End Set
        End Property

        Public Property CompositingQuality As CompositingQuality
            Get
                Return _g.CompositingQuality
            End Get
            Set(ByVal value As CompositingQuality)
                _g.CompositingQuality = value
            End Set
        End Property

        Public Property InterpolationMode As InterpolationMode
            Get
                Return _g.InterpolationMode
            End Get
            Set(ByVal value As InterpolationMode)
                _g.InterpolationMode = value
            End Set
        End Property

        Public Property PixelOffsetMode As PixelOffsetMode
            Get
                Return _g.PixelOffsetMode
            End Get
            Set(ByVal value As PixelOffsetMode)
                _g.PixelOffsetMode = value
            End Set
        End Property

        Public Function Save() As GraphicsState
            Return _g.Save()
        End Function

        Public Sub Restore(ByVal state As GraphicsState)
            _g.Restore(state)
        End Sub

        Public Function BeginContainer() As GraphicsContainer
            Return _g.BeginContainer()
        End Function

        Public Sub EndContainer(ByVal container As GraphicsContainer)
            _g.EndContainer(container)
        End Sub

        Public Sub SetClip(ByVal path As GraphicsPath)
            _g.SetClip(path)
        End Sub

        Public Sub SetClip(ByVal path As GraphicsPath, ByVal combineMode As CombineMode)
            _g.SetClip(path, combineMode)
        End Sub

        Public Sub FillPath(ByVal brush As Brush, ByVal path As GraphicsPath)
            _g.FillPath(brush, path)
        End Sub

        Public Sub DrawPath(ByVal pen As Pen, ByVal path As GraphicsPath)
            _g.DrawPath(pen, path)
        End Sub

        Public Sub DrawEllipse(ByVal pen As Pen, ByVal x As Single, ByVal y As Single, ByVal width As Single, ByVal height As Single)
            _g.DrawEllipse(pen, x, y, width, height)
        End Sub

        Public Sub DrawImage(ByVal image As Image, ByVal rect As RectangleF)
            _g.DrawImage(image, rect)
        End Sub

        Public Sub DrawImage(ByVal image As Image, ByVal x As Single, ByVal y As Single, ByVal width As Single, ByVal height As Single)
            _g.DrawImage(image, x, y, width, height)
        End Sub
    End Class

    ''' <summary>
    ''' Records drawing calls as SVG.
    ''' </summary>
    Public Class SvgGraphics
        ''' <summary>
        ''' SvgNet's SvgGraphics also takes text, lines, rectangles and the other Graphics drawing
        ''' calls. This stub records only filled and stroked paths, ellipses and images, so any
        ''' other shape has to reach it as a GraphicsPath.
        ''' </summary>
        Private ReadOnly _state As Graphics
        Private ReadOnly _stateBitmap As Bitmap
        Private ReadOnly _background As Color
        Private ReadOnly _body As New StringBuilder
        Private ReadOnly _defs As New StringBuilder
        Private _nextId As Integer
        Private _clipId As String
        Private ReadOnly _savedClips As New Dictionary(Of Object, String)

        Public Sub New()
            Me.New(Color.Empty)
        End Sub

        Public Sub New(ByVal background As Color)
            _background = background
            _stateBitmap = New Bitmap(1, 1)
            _state = Graphics.FromImage(_stateBitmap)
        End Sub

        Public Property Transform As Matrix
            Get
                Return _state.Transform
            End Get
            Set(ByVal value As Matrix)
                _state.Transform = value
            End Set
        End Property

        Public Property SmoothingMode As SmoothingMode
            Get
                Return _state.SmoothingMode
            End Get
            Set(ByVal value As SmoothingMode)
                _state.SmoothingMode = value
            End Set
        End Property

        Public Property TextRenderingHint As TextRenderingHint
            Get
                Return _state.TextRenderingHint
            End Get
            Set(ByVal value As TextRenderingHint)
                _state.TextRenderingHint = value
            End Set
        End Property

        Public Property CompositingQuality As CompositingQuality
            Get
                Return _state.CompositingQuality
            End Get
            Set(ByVal value As CompositingQuality)
                _state.CompositingQuality = value
            End Set
        End Property

        Public Property InterpolationMode As InterpolationMode
            Get
                Return _state.InterpolationMode
            End Get
            Set(ByVal value As InterpolationMode)
                _state.InterpolationMode = value
            End Set
        End Property

        Public Property PixelOffsetMode As PixelOffsetMode
            Get
                Return _state.PixelOffsetMode
            End Get
            Set(ByVal value As PixelOffsetMode)
                _state.PixelOffsetMode = value
            End Set
        End Property

        Public Function Save() As GraphicsState
            Dim s As GraphicsState = _state.Save()
            _savedClips(s) = _clipId
            Return s
        End Function

        Public Sub Restore(ByVal state As GraphicsState)
            _state.Restore(state)
            If _savedClips.ContainsKey(state) Then _clipId = _savedClips(state)
        End Sub

        Public Function BeginContainer() As GraphicsContainer
            Dim c As GraphicsContainer = _state.BeginContainer()
            _savedClips(c) = _clipId
            Return c
        End Function

        Public Sub EndContainer(ByVal container As GraphicsContainer)
            _state.EndContainer(container)
            If _savedClips.ContainsKey(container) Then _clipId = _savedClips(container)
        End Sub

        Public Sub SetClip(ByVal path As GraphicsPath)
            SetClip(path, CombineMode.Replace)
        End Sub

        ''' <summary>
        ''' The clip becomes the given path under the current transform; other combine modes
        ''' are written as a replacement as well.
        ''' </summary>
        Public Sub SetClip(ByVal path As GraphicsPath, ByVal combineMode As CombineMode)
            Dim id As String = NewId("clip")
            _defs.AppendFormat("<clipPath id=""{0}""><path d=""{1}""{2}/></clipPath>", id, PathData(path), TransformAttribute())
            _defs.AppendLine()
            _clipId = id
        End Sub

        Public Sub FillPath(ByVal brush As Brush, ByVal path As GraphicsPath)
            Dim fillRule As String = If(path.FillMode = FillMode.Winding, "nonzero", "evenodd")
            _body.AppendFormat("<path d=""{0}"" {1} fill-rule=""{2}"" stroke=""none""{3}{4}/>", PathData(path), Paint("fill", brush), fillRule, TransformAttribute(), ClipAttribute())
            _body.AppendLine()
        End Sub

        Public Sub DrawPath(ByVal pen As Pen, ByVal path As GraphicsPath)
            _body.AppendFormat("<path d=""{0}"" fill=""none"" {1}{2}{3}/>", PathData(path), Stroke(pen), TransformAttribute(), ClipAttribute())
            _body.AppendLine()
        End Sub

        Public Sub DrawEllipse(ByVal pen As Pen, ByVal x As Single, ByVal y As Single, ByVal width As Single, ByVal height As Single)
            _body.AppendFormat("<ellipse cx=""{0}"" cy=""{1}"" rx=""{2}"" ry=""{3}"" fill=""none"" {4}{5}{6}/>",
                               Num(x + width / 2), Num(y + height / 2), Num(width / 2), Num(height / 2), Stroke(pen), TransformAttribute(), ClipAttribute())
            _body.AppendLine()
        End Sub

        Public Sub DrawImage(ByVal image As Image, ByVal rect As RectangleF)
            DrawImage(image, rect.X, rect.Y, rect.Width, rect.Height)
        End Sub

        ''' <summary>
        ''' The image is embedded as a PNG data URI and stretched to the rectangle.
        ''' </summary>
        Public Sub DrawImage(ByVal image As Image, ByVal x As Single, ByVal y As Single, ByVal width As Single, ByVal height As Single)
            Dim data As String
            Using ms As New IO.MemoryStream
                image.Save(ms, ImageFormat.Png)
                data = Convert.ToBase64String(ms.ToArray())
            End Using
            _body.AppendFormat("<image x=""{0}"" y=""{1}"" width=""{2}"" height=""{3}"" preserveAspectRatio=""none"" xlink:href=""data:image/png;base64,{4}""{5}{6}/>",
                               Num(x), Num(y), Num(width), Num(height), data, TransformAttribute(), ClipAttribute())
            _body.AppendLine()
        End Sub

        ''' <summary>
        ''' The recorded drawing as a standalone SVG document.
        ''' </summary>
        Public Function WriteSVGString() As String
            Dim sb As New StringBuilder
            sb.AppendLine("<?xml version=""1.0"" encoding=""utf-8""?>")
            sb.AppendLine("<svg xmlns=""http://www.w3.org/2000/svg"" xmlns:xlink=""http://www.w3.org/1999/xlink"" version=""1.1"">")
            If _defs.Length > 0 Then
                sb.AppendLine("<defs>")
                sb.Append(_defs.ToString())
                sb.AppendLine("</defs>")
            End If
            If Not _background.IsEmpty AndAlso _background.A > 0 Then
                sb.AppendFormat("<rect width=""100%"" height=""100%"" fill=""{0}""{1}/>", Hex(_background), Opacity("fill", _background))
                sb.AppendLine()
            End If
            sb.Append(_body.ToString())
            sb.AppendLine("</svg>")
            Return sb.ToString()
        End Function

#Region "Writing helpers"

        Private Function NewId(ByVal prefix As String) As String
            _nextId += 1
            Return prefix & _nextId.ToString(CultureInfo.InvariantCulture)
        End Function

        Private Shared Function Num(ByVal value As Single) As String
            Return value.ToString("0.###", CultureInfo.InvariantCulture)
        End Function

        Private Shared Function Hex(ByVal c As Color) As String
            Return String.Format("#{0:x2}{1:x2}{2:x2}", c.R, c.G, c.B)
        End Function

        Private Shared Function Opacity(ByVal attribute As String, ByVal c As Color) As String
            If c.A = 255 Then Return String.Empty
            Return String.Format(" {0}-opacity=""{1}""", attribute, (c.A / 255.0F).ToString("0.###", CultureInfo.InvariantCulture))
        End Function

        Private Function TransformAttribute() As String
            Using m As Matrix = _state.Transform
                If m.IsIdentity Then Return String.Empty
                Dim e() As Single = m.Elements
                Return String.Format(" transform=""matrix({0} {1} {2} {3} {4} {5})""", Num(e(0)), Num(e(1)), Num(e(2)), Num(e(3)), Num(e(4)), Num(e(5)))
            End Using
        End Function

        Private Function ClipAttribute() As String
            If String.IsNullOrEmpty(_clipId) Then Return String.Empty
            Return String.Format(" clip-path=""url(#{0})""", _clipId)
        End Function

        ''' <summary>
        ''' Path data from the GDI+ point types: starts become M, lines L, Bézier triples C, and
        ''' a close flag Z.
        ''' </summary>
        Private Shared Function PathData(ByVal path As GraphicsPath) As String
            If path.PointCount = 0 Then Return String.Empty
            Dim pts() As PointF = path.PathPoints
            Dim types() As Byte = path.PathTypes
            Dim sb As New StringBuilder
            Dim i As Integer = 0
            While i < pts.Length
                Dim t As Integer = types(i) And &H7
                If t = 0 Then
                    sb.Append("M").Append(Num(pts(i).X)).Append(" ").Append(Num(pts(i).Y)).Append(" ")
                    i += 1
                ElseIf t = 3 AndAlso i + 2 < pts.Length Then
                    sb.Append("C")
                    For k As Integer = 0 To 2
                        sb.Append(Num(pts(i + k).X)).Append(" ").Append(Num(pts(i + k).Y)).Append(" ")
                    Next
                    i += 3
                Else
                    sb.Append("L").Append(Num(pts(i).X)).Append(" ").Append(Num(pts(i).Y)).Append(" ")
                    i += 1
                End If
                If (types(i - 1) And &H80) <> 0 Then sb.Append("Z ")
            End While
            Return sb.ToString().TrimEnd()
        End Function

        ''' <summary>
        ''' A brush as an SVG paint: solid colours as they are, a linear gradient as a gradient
        ''' definition across its rectangle, hatch and path gradients by their main colour.
        ''' </summary>
        Private Function Paint(ByVal attribute As String, ByVal brush As Brush) As String
            If TypeOf brush Is SolidBrush Then
                Dim c As Color = DirectCast(brush, SolidBrush).Color
                Return String.Format("{0}=""{1}""{2}", attribute, Hex(c), Opacity(attribute, c))
            ElseIf TypeOf brush Is LinearGradientBrush Then
                Dim lb As LinearGradientBrush = DirectCast(brush, LinearGradientBrush)
                Dim id As String = NewId("grad")
                Dim r As RectangleF = lb.Rectangle
                Dim gradientTransform As String = String.Empty
                Using m As Matrix = lb.Transform
                    If Not m.IsIdentity Then
                        Dim e() As Single = m.Elements
                        gradientTransform = String.Format(" gradientTransform=""matrix({0} {1} {2} {3} {4} {5})""", Num(e(0)), Num(e(1)), Num(e(2)), Num(e(3)), Num(e(4)), Num(e(5)))
                    End If
                End Using
                Dim c() As Color = lb.LinearColors
                _defs.AppendFormat("<linearGradient id=""{0}"" gradientUnits=""userSpaceOnUse"" x1=""{1}"" y1=""{2}"" x2=""{3}"" y2=""{2}""{4} spreadMethod=""{5}"">",
                                   id, Num(r.Left), Num(r.Top + r.Height / 2), Num(r.Right), gradientTransform, If(lb.WrapMode = WrapMode.Clamp, "pad", "reflect"))
                _defs.AppendFormat("<stop offset=""0"" stop-color=""{0}"" stop-opacity=""{1}""/>", Hex(c(0)), Num(c(0).A / 255.0F))
                _defs.AppendFormat("<stop offset=""1"" stop-color=""{0}"" stop-opacity=""{1}""/>", Hex(c(1)), Num(c(1).A / 255.0F))
                _defs.AppendLine("</linearGradient>")
                Return String.Format("{0}=""url(#{1})""", attribute, id)
            ElseIf TypeOf brush Is HatchBrush Then
                Dim c As Color = DirectCast(brush, HatchBrush).ForegroundColor
                Return String.Format("{0}=""{1}""{2}", attribute, Hex(c), Opacity(attribute, c))
            ElseIf TypeOf brush Is PathGradientBrush Then
                Dim c As Color = DirectCast(brush, PathGradientBrush).CenterColor
                Return String.Format("{0}=""{1}""{2}", attribute, Hex(c), Opacity(attribute, c))
            End If
            Return String.Format("{0}=""none""", attribute)
        End Function

        Private Function Stroke(ByVal pen As Pen) As String
            Dim paintText As String
            If pen.PenType = PenType.SolidColor Then
                paintText = String.Format("stroke=""{0}""{1}", Hex(pen.Color), Opacity("stroke", pen.Color))
            Else
                paintText = Paint("stroke", pen.Brush)
            End If
            Dim dash As String = String.Empty
            Dim w As Single = Math.Max(pen.Width, 1.0F)
            Select Case pen.DashStyle
                Case DashStyle.Dash : dash = String.Format(" stroke-dasharray=""{0} {1}""", Num(3 * w), Num(w))
                Case DashStyle.Dot : dash = String.Format(" stroke-dasharray=""{0} {0}""", Num(w))
                Case DashStyle.DashDot : dash = String.Format(" stroke-dasharray=""{0} {1} {1} {1}""", Num(3 * w), Num(w))
                Case DashStyle.DashDotDot : dash = String.Format(" stroke-dasharray=""{0} {1} {1} {1} {1} {1}""", Num(3 * w), Num(w))
            End Select
            Return String.Format("{0} stroke-width=""{1}""{2}", paintText, Num(pen.Width), dash)
        End Function

#End Region

    End Class

End Namespace
