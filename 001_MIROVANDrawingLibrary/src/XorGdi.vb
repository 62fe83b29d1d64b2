' Draws lines and rectangle outlines on a Graphics' device context with an XOR pen. Drawing the
' same shape again returns the pixels to what they were, which suits temporary rubber-band
' feedback. Each call takes the HDC, creates a pen, selects it, draws, restores the previously
' selected objects, deletes the pen and releases the HDC.
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Drawing.Text
Imports System.Drawing.Imaging
Public NotInheritable Class XorGdi
    Private Shared NULL_BRUSH As Integer = 5
    Private Shared TRANSPARENT As Integer = 1

    ''' <summary>
    ''' The private constructor leaves only the shared methods to use.
    ''' </summary>
    Private Sub New()
    End Sub
    Public Shared Sub DrawLine(ByVal penStyle As PenStyles, ByVal penWidth As Integer, ByVal col As Color, ByVal grp As Graphics, ByVal X1 As Integer, ByVal Y1 As Integer, ByVal X2 As Integer, ByVal Y2 As Integer)

        Dim hdc As IntPtr = grp.GetHdc
        Dim hPen As IntPtr
        Dim oldPen As IntPtr
        hPen = GDI.GCreatePen(penStyle, penWidth, GDI.RGB(col.R, col.G, col.B))
        GDI.SetROP2(hdc, drawingMode.R2_XORPEN)
        GDI.SetBkMode(hdc, TRANSPARENT)
        GDI.SetROP2(hdc, drawingMode.R2_XORPEN)
        ' The old pen is kept so it can be selected back before hPen is deleted, since a pen still
        ' selected into a DC should not be deleted.
        oldPen = GDI.SelectObject(hdc, hPen)
        GDI.MoveToEx(hdc, X1, Y1, IntPtr.Zero)
        GDI.LineTo(hdc, X2, Y2)
        GDI.SelectObject(hdc, oldPen)
        GDI.GDeleteObject(hPen)
        grp.ReleaseHdc(hdc)

    End Sub

    Public Shared Sub DrawRectangle(ByVal dc As Graphics, ByVal penStyle As PenStyles, ByVal penWidth As Integer, ByVal col As Color, ByVal X1 As Integer, ByVal Y1 As Integer, ByVal X2 As Integer, ByVal Y2 As Integer)
        Dim hdc As IntPtr = dc.GetHdc
        Dim hPen As IntPtr
        Dim oldPen As IntPtr
        Dim oldBrush As IntPtr
        hPen = GDI.GCreatePen(penStyle, penWidth, GDI.RGB(col.R, col.G, col.B))
        GDI.SetROP2(hdc, drawingMode.R2_XORPEN)
        GDI.SetBkMode(hdc, TRANSPARENT)
        GDI.SetROP2(hdc, drawingMode.R2_XORPEN)
        oldPen = GDI.SelectObject(hdc, hPen)
        ' The brush that was selected before is kept so it can be restored once the rectangle is
        ' drawn.
        oldBrush = GDI.SelectObject(hdc, GDI.GetStockObject(NULL_BRUSH))
        GDI.Rectangle(hdc, X1, Y1, X2, Y2)
        GDI.SelectObject(hdc, oldBrush)
        GDI.SelectObject(hdc, oldPen)
        GDI.GDeleteObject(hPen)
        dc.ReleaseHdc(hdc)

    End Sub

    Public Shared Sub DrawRectangle(ByVal dc As Graphics, ByVal penStyle As PenStyles, ByVal penWidth As Integer, ByVal col As Color, ByVal topleft As PointF, ByVal bottomright As PointF)
        ' The PointF corners are rounded with CInt (halves to even) before the integer overload
        ' draws the rectangle.
        DrawRectangle(dc, penStyle, penWidth, col, CInt(topleft.X), CInt(topleft.Y), CInt(bottomright.X), CInt(bottomright.Y))
    End Sub
End Class
