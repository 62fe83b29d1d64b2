' Prints a TreeView by capturing it as one bitmap the size of the control and spreading that image
' over pages as horizontal slices. Load must run first, because it records the control's width,
' height and page count, which both entry points and the PrintPage handler rely on. Print sends
' the pages straight to the printer. PrintPreview shows a maximised preview when there are two
' pages or fewer, and otherwise falls back to Print. The handler shares the image, page count and
' a running page index with them through fields.
Imports System.Runtime.InteropServices
Imports System.Drawing.Imaging
Imports System.ComponentModel
Imports System.Drawing.Printing
Imports System.Drawing.Drawing2D
Imports System.Runtime.CompilerServices

Namespace EnhControls
Partial Public Class ControlPrinting
    Implements IDisposable


#Region " Declarations "
    Private m_Control_Image As Image
    Private m_ctrPreviousControlStyle As ControlStyleState
    Private m_Original_Mouse_Location As Point
    ''' <summary>
    ''' Number of slices the image is cut into. Load sets it, and PrintPage reads it to size each
    ''' slice and to know when to stop.
    ''' </summary>
    Private m_int_Control_Page As Integer
    Private m_int_Control_Pag_Width As Integer
    Private m_int_Control_Zeichen As Integer
    Private m_int_controlPrint_Height As Integer
    Private m_str_Zeichen_String As String
    Private m_PrintDoc As PrintDocument
    Private m_BoolControlForm As Boolean
    ''' <summary>
    ''' Zero-based index of the slice PrintPage draws next. It is reset to 0 after the last page, so
    ''' a later run, such as printing from the preview dialog, starts again at the top.
    ''' </summary>
    Private m_int_Print_Page As Integer

    ' Declare internal CreateCompatibleBitmap function.
    <DllImport("gdi32.dll")> Private Shared Function CreateCompatibleBitmap(inDC As IntPtr, inWidth As Integer, inHeight As Integer) As IntPtr
    End Function

    ' Declare internal GetDC function.
    <DllImport("User32.dll")> Private Shared Function GetDC(inWnd As IntPtr) As IntPtr
    End Function

    ' Declare internal ReleaseDC function.
    <DllImport("User32.dll")> Private Shared Function ReleaseDC(inWnd As IntPtr, inDC As IntPtr) As Integer
    End Function

    ' Declare internal DeleteObject function.
    <DllImport("gdi32.dll")> Private Shared Function DeleteObject(inObj As IntPtr) As Boolean
    End Function

    ' Declare internal SendMessage function.
    <DllImport("User32.dll")> Private Shared Function SendMessage(inWnd As IntPtr, inMsg As Integer, inWp As IntPtr, inLp As Integer) As IntPtr
    End Function

    ''' <summary>
    ''' PrintPage reads the paper size through this property, so it must point at the document being
    ''' printed. Print and PrintPreview set it to the new document before printing.
    ''' </summary>
    Public Property Document As PrintDocument
        Get
            Return m_PrintDoc
        End Get
        Set(value As PrintDocument)
            m_PrintDoc = value
        End Set
    End Property

#End Region

    Public Sub New()
        MyBase.New()
    End Sub

#Region " Dispose "
    ' Implement IDisposable.
    Public ReadOnly Property IsDisposed As Boolean
        Get
            Return False
        End Get
    End Property

    Protected Overridable Sub Dispose(disposing As Boolean)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Me.Dispose(True)
        ' Take yourself off the Finalization queue 
        ' to prevent finalization code for this object
        ' from executing a second time.
        GC.SuppressFinalize(Me)
    End Sub

#End Region

    Public Sub PrintPreview(ByVal p_treeview As TreeView, Optional ByVal ProcName As String = "")
        Dim Controlbitmap As Image
        Dim MyPrintTrPreview As PrintPreviewDialog
        Dim handle As IntPtr
        Dim Graph As Graphics
        Me.Load(p_treeview)
        ' Trees of two pages or fewer go to a preview; longer ones are printed directly.
        If m_int_Control_Page <= 2 Then
            Dim w As Integer = m_int_Control_Pag_Width
            Dim h As Integer = m_int_controlPrint_Height
            ' Screen DC: CreateCompatibleBitmap on it gives a bitmap in the display's format,
            ' sized to the control.
            handle = GetDC(IntPtr.Zero)
            ' The GDI Api is used to increase peformance.
            Dim hBmp As IntPtr = CreateCompatibleBitmap(handle, w, h)
            Controlbitmap = _
                Me.GetImageFromHbitmap( _
                           hBmp, w, h)
            ' Bitmap.FromHbitmap copies the GDI bitmap into a GDI+ bitmap, so the handle can be
            ' deleted and the DC released right away.
            DeleteObject(hBmp)
            ReleaseDC(IntPtr.Zero, handle)
            ' Paints the whole control, at its current size, over the blank bitmap.
            p_treeview.DrawToBitmap(CType(Controlbitmap, Bitmap), New Rectangle(0, 0, w, h))
            m_Control_Image = Controlbitmap
            Graph = Graphics.FromImage(Controlbitmap)
            Dim MyControlPrinting As ControlPrinting = New ControlPrinting()
            MyControlPrinting.Document = New Printing.PrintDocument()
            m_PrintDoc = MyControlPrinting.Document
            ' The handler belongs to this instance, not to MyControlPrinting, so it reads this
            ' instance's image and page fields. m_PrintDoc was just set to the same document, so
            ' Document matches the one raising the event.
            AddHandler MyControlPrinting.Document.PrintPage, AddressOf PrintDocument_PrintPage
            'Create PrintPreview object 
            MyPrintTrPreview = New PrintPreviewDialog()
            'Give the parent tocontrol MdiParent 
            If p_treeview.FindForm() IsNot Nothing Then MyPrintTrPreview.MdiParent = p_treeview.FindForm().MdiParent
            MyPrintTrPreview.Document = MyControlPrinting.Document
            'Form is maximized 
            MyPrintTrPreview.WindowState = FormWindowState.Maximized
            'State Print Preview Dialog 
            MyPrintTrPreview.Show()
        Else
            Me.Print(p_treeview)
        End If

    End Sub

#Region " Print "


    Public Sub Print(ByVal p_treeview As TreeView, Optional ByVal ProcName As String = "")
        Dim Controlbitmap As Image
        Dim handle As IntPtr
        Me.Load(p_treeview)
        Dim w As Integer = m_int_Control_Pag_Width
        Dim h As Integer = m_int_controlPrint_Height
        handle = GetDC(IntPtr.Zero)

        Dim hBmp As IntPtr = CreateCompatibleBitmap(handle, w, h)
        Controlbitmap = _
           Me.GetImageFromHbitmap( _
                        hBmp, w, h)
        DeleteObject(hBmp)
        ReleaseDC(IntPtr.Zero, handle)
        p_treeview.DrawToBitmap(CType(Controlbitmap, Bitmap), New Rectangle(0, 0, w, h))
        m_Control_Image = Controlbitmap
        Dim MyControlPrinting As ControlPrinting = New ControlPrinting

        ' Print The Graphics.
        MyControlPrinting.Document = New Printing.PrintDocument
        m_PrintDoc = MyControlPrinting.Document
        AddHandler MyControlPrinting.Document.PrintPage, AddressOf PrintDocument_PrintPage
        ' Create variable for The Printdocument.
        Dim objPrinterSettings As New PrinterSettings
        ' This assignment replaces the new PrinterSettings with the document's own settings, so
        ' FromPage and ToPage land on the document's printer settings.
        objPrinterSettings = MyControlPrinting.Document.PrinterSettings
        objPrinterSettings.FromPage = 1
        ' The last page is the page count that Load computed.
        objPrinterSettings.ToPage = m_int_Control_Page
        MyControlPrinting.Document.PrinterSettings = objPrinterSettings
        MyControlPrinting.Document.Print()

    End Sub


    ''' <summary>
    ''' Returns Nothing when FromHbitmap throws, instead of passing the exception on.
    ''' </summary>
    Private Function GetImageFromHbitmap(e As IntPtr, p As Integer, s As Integer) As Image
        Dim Image As Image
        Try
            Image = _
                Bitmap.FromHbitmap(e)
        Catch
            Return Nothing
        End Try

        Return Image
    End Function


    Public Sub Load(p_treeview As TreeView)

        m_int_Control_Zeichen = 8  ' Anzahl an Zeichen

        Dim W As Integer = p_treeview.Width

        Dim H As Integer = p_treeview.Height

        m_int_controlPrint_Height = H  '' Höhe des Controls

        m_int_Control_Pag_Width = W   ' Breite des Pages

        ' Page height in image pixels: 826 less 40, that is 786.
        Dim m_int_Control_Pag_Height As Integer = 826 - 40

        ' Integer part of the height over 786, plus one. For example, a 1000-pixel tree gives
        ' 1.27, Fix gives 1, so 2 pages; a 500-pixel tree gives 1 page.
        m_int_Control_Page = CInt(Fix(m_int_controlPrint_Height / m_int_Control_Pag_Height)) + 1

    End Sub

    Private Sub PrintDocument_BeginPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs)

    End Sub

    Private Sub PrintDocument_EndPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs)

    End Sub

    Private Sub PrintDocument_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        Dim p_Width As Integer = Document.PrinterSettings.DefaultPageSettings.PaperSize.Width - 70

        ' The target area starts 54 across and 100 down, in the PaperSize units of hundredths of
        ' an inch. It spans the paper width less 124 and the full paper height, and each slice is
        ' scaled to fill it.
        Dim MyRectF As RectangleF = New RectangleF(54, 100, CSng(p_Width - 54), CSng(Document.PrinterSettings.DefaultPageSettings.PaperSize.Height))

        ' Display The Image On The Paper.
        Dim p_Slice As Integer = m_Control_Image.Height \ m_int_Control_Page
        Dim p_Top As Integer = m_int_Print_Page * p_Slice
        If m_int_Print_Page = m_int_Control_Page - 1 Then p_Slice = m_Control_Image.Height - p_Top
        e.Graphics.DrawImage(m_Control_Image, MyRectF, New Rectangle(0, p_Top, m_Control_Image.Width, p_Slice), GraphicsUnit.Pixel)
        m_int_Print_Page += 1
        ' Keeps the print loop running until every one of the m_int_Control_Page slices has been
        ' drawn.
        e.HasMorePages = m_int_Print_Page < m_int_Control_Page
        If Not e.HasMorePages Then m_int_Print_Page = 0

    End Sub


#End Region


End Class


End Namespace
