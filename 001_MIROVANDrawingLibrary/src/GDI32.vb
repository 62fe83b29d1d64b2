' Declares Win32 entry points in Gdi32.dll for building rounded-rectangle regions and solid
' brushes, outlining a region and freeing GDI objects. The handles that CreateRoundRectRgn and
' CreateSolidBrush return are unmanaged, and whoever receives them must release them with
' DeleteObject.
Imports System.Runtime.InteropServices
Public Class GDI32

    <DllImport("Gdi32.dll", CharSet:=CharSet.Ansi, SetLastError:=True, ExactSpelling:=True)> _
    Public Shared Function CreateRoundRectRgn( _
        ByVal nLeftRect As Integer, _
        ByVal nTopRect As Integer, _
        ByVal nRightRect As Integer, _
        ByVal nBottomRect As Integer, _
        ByVal nWidthEllipse As Integer, _
        ByVal nHeightEllipse As Integer) As IntPtr
    End Function

    ''' <summary>
    ''' nWidth and nHeight set the thickness of the frame's vertical and horizontal strokes, in
    ''' logical units.
    ''' </summary>
    <DllImport("Gdi32.dll", CharSet:=CharSet.Ansi, SetLastError:=True, ExactSpelling:=True)> _
    Public Shared Function FrameRgn( _
        ByVal hDc As IntPtr, _
        ByVal hRgn As IntPtr, _
        ByVal hBrush As IntPtr, _
        ByVal nWidth As Integer, _
        ByVal nHeight As Integer) As Boolean
    End Function

    ''' <summary>
    ''' Frees a region, brush or other GDI handle and returns False when the handle could not be
    ''' deleted.
    ''' </summary>
    <DllImport("Gdi32.dll", CharSet:=CharSet.Ansi, SetLastError:=True, ExactSpelling:=True)> _
    Public Shared Function DeleteObject(ByVal hGdiObj As IntPtr) As Boolean
    End Function

    <DllImport("Gdi32.dll", CharSet:=CharSet.Ansi, SetLastError:=True, ExactSpelling:=True)> _
    Public Shared Function CreateSolidBrush(ByVal Color As Integer) As IntPtr
    End Function

End Class
