' Shared drawing helpers: a color lightener, a two-part glass-style rectangle fill, and rounded
' regions and borders built with GDI32. The Region builders create an unmanaged region, copy it
' into a managed Region and delete the handle at once. CreateRoundRegionGDIObject instead hands
' the raw handle to its caller, and the Graphics overload of RenderRegionBorder takes it, frames
' it and deletes it.
Imports System.Drawing
Imports System.Drawing.Drawing2D
Public Class GraphicHelpers

    ''' <summary>
    ''' Adds factor to each of R, G and B, clamps each to 0 to 255 and keeps alpha; a negative
    ''' factor darkens. For example (200, 100, 30) with factor 100 gives (255, 200, 130).
    ''' </summary>
    Public Shared Function LightenColor(ByVal col As Color, ByVal factor As Integer) As Color
        Dim R As Integer = col.R + factor
        Dim G As Integer = col.G + factor
        Dim B As Integer = col.B + factor

        If R > 255 Then R = 255
        If B > 255 Then B = 255
        If G > 255 Then G = 255
        If R < 0 Then R = 0
        If B < 0 Then B = 0
        If G < 0 Then G = 0

        Return Color.FromArgb(col.A, R, G, B)
    End Function

    Public Shared Sub FillRectGlass(ByVal g As Graphics, ByVal rect As RectangleF, ByVal color As Color)
        ' Scale colors to help contrast with text
        Dim Color1 As Color = LightenColor(color, 50)
        ' Color2 is lighter than Color1, so the top half fades from the lightest shade and the
        ' bottom half starts from the original color.
        Dim Color2 As Color = LightenColor(color, 100)

        ' Top half
        Dim top_rect As New RectangleF( _
            rect.X, rect.Y, _
            rect.Width, rect.Height / 2)

        ' Bottom half
        Dim bottom_rect As New RectangleF( _
            rect.X, top_rect.Bottom, _
            rect.Width, rect.Height - top_rect.Height)

        ' At 90 degrees both gradients run from top to bottom, so the brightest color sits at the
        ' top edge.
        Using top_brush As New LinearGradientBrush( _
            top_rect, Color2, Color1, 90)
            Using bottom_brush As New LinearGradientBrush( _
                bottom_rect, color, Color1, 90)
                g.FillRectangle(top_brush, top_rect)
                g.FillRectangle(bottom_brush, bottom_rect)
            End Using
        End Using
    End Sub

    Public Shared Function CreateRoundRegionObject(ByVal rect As Rectangle, ByVal ellipse As Integer) As Region
        Dim m_hRgn As IntPtr = GDI32.CreateRoundRectRgn(rect.Left, rect.Top, rect.Right, rect.Bottom, ellipse, ellipse)
        ' Region.FromHrgn builds an independent Region, which is why the GDI handle can be deleted
        ' right after and not leak.
        Dim m_clientRegion As Region = Region.FromHrgn(m_hRgn)
        GDI32.DeleteObject(m_hRgn)
        Return m_clientRegion
    End Function

    Public Shared Function CreateRoundRegionObject(ByVal rect As RectangleF, ByVal ellipse As Integer) As Region
        ' CInt rounds halves to even, so an edge at 10.5 becomes 10 and one at 11.5 becomes 12.
        Dim m_hRgn As IntPtr = GDI32.CreateRoundRectRgn(CInt(rect.Left), CInt(rect.Top), CInt(rect.Right), CInt(rect.Bottom), ellipse, ellipse)
        Dim m_clientRegion As Region = Region.FromHrgn(m_hRgn)
        GDI32.DeleteObject(m_hRgn)
        Return m_clientRegion
    End Function

    ''' <summary>
    ''' The caller owns the returned handle and must free it with GDI32.DeleteObject.
    ''' </summary>
    Public Shared Function CreateRoundRegionGDIObject(ByVal rect As Rectangle, ByVal ellipse As Integer) As IntPtr
        Return GDI32.CreateRoundRectRgn(rect.Left, rect.Top, rect.Right, rect.Bottom, ellipse, ellipse)
    End Function

    Public Shared Sub RenderRegionBorder(ByVal g As Graphics, ByVal rect As Rectangle, ByVal ellipse As Integer, ByVal BorderThickness As Integer, ByVal BorderColor As Integer)
        Dim m_hRgn As IntPtr = CreateRoundRegionGDIObject(rect, ellipse)
        ' While the HDC is held, GDI+ drawing on g is blocked, so ReleaseHdc must come after the
        ' GDI work.
        Dim m_hDc As IntPtr = g.GetHdc

        RenderRegionBorder(m_hDc, m_hRgn, BorderColor, BorderThickness)
        GDI32.DeleteObject(m_hRgn)
        g.ReleaseHdc(m_hDc)
    End Sub

    ''' <summary>
    ''' BorderColor is a Win32 COLORREF integer (blue, green, red bytes), not an ARGB value from
    ''' Color.ToArgb. The brush exists only for the FrameRgn call and is deleted straight after.
    ''' </summary>
    Public Shared Sub RenderRegionBorder(ByVal hDc As IntPtr, ByVal hRgn As IntPtr, ByVal BorderColor As Integer, ByVal BorderThickness As Integer)
        Dim m_hBrush As IntPtr = GDI32.CreateSolidBrush(BorderColor)
        GDI32.FrameRgn(hDc, hRgn, m_hBrush, BorderThickness, BorderThickness)
        GDI32.DeleteObject(m_hBrush)
    End Sub

End Class
