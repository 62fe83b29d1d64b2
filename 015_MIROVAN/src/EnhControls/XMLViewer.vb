#Region "Imports"

Imports System.Drawing

Imports System.Windows.Forms
Imports System.Runtime.InteropServices
Imports System.Xml.Linq

#End Region

Namespace EnhControls
Public Class XMLViewer
    Inherits RichTextBox

    ''' <summary>
    ''' Sequential layout keeps the field order of the Win32 RECT, which EM_FORMATRANGE reads by
    ''' position.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential)> _
    Public Structure RECT
        Dim [Left] As Int32
        Dim [Top] As Int32
        Dim Right As Int32
        Dim Bottom As Int32
    End Structure

    <StructLayout(LayoutKind.Sequential)> _
    Public Structure CHARRANGE
        Dim [cpMin] As Int32
        Dim [cpMax] As Int32
    End Structure

    <StructLayout(LayoutKind.Sequential)> _
    Public Structure FORMATRANGE
        Dim [hdc] As IntPtr
        Dim [hdcTarget] As IntPtr
        Dim [rc] As RECT
        Dim [rcPage] As RECT
        Dim [chrg] As CHARRANGE
    End Structure

    Private Const [WM_USER] As Int32 = &H400&
    ''' <summary>
    ''' 1024 + 57 = 1081.
    ''' </summary>
    Private Const [EM_FORMATRANGE] As Int32 = WM_USER + 57 'Give WM_USER a value = to decimal 1024


    ''' <summary>
    ''' The wParam and lParam are pointer-sized, so the FORMATRANGE address passes intact on 64-bit.
    ''' </summary>
    <DllImport("USER32", _
               EntryPoint:="SendMessageA", _
               SetLastError:=True, _
               ExactSpelling:=True, _
               CharSet:=CharSet.Ansi, _
               CallingConvention:=CallingConvention.Winapi)> _
    Private Shared Function SendMessageA([hwnd] As IntPtr, _
                                         [uMsg] As Int32, _
                                         [wParam] As IntPtr, _
                                         [lParam] As IntPtr) As IntPtr
    End Function


    Public Sub New()


    End Sub

    ''' <summary>
    ''' Converts the string to a
    ''' valid xml format
    ''' </summary>
    ''' <param name="ChangedBoth"></param>
    ''' <param name="Settings">Specify the colors to use for the xml format.
    ''' Defaults if not specified</param>
    Public Sub ProcessXML(Optional ByVal ChangedBoth As Boolean = False,
                          Optional ByVal Settings As XMLViewerSettings = Nothing)

        'Apply the Formatting Settings(Info)
        If Settings Is Nothing Then
            ' Nothing means the default colors are used.
            Settings = New XMLViewerSettings()
        End If

        [Settings].ToRtfFormatString()

    End Sub

    'Removes Empty <!--Tag --> Tags
    Private Function CleanXml(ByVal XmlElement As XElement, ByVal Indention As Int32) _
                                 As String

    End Function


#Region " Printing "

    ' Renders the characters from charFrom to charTo into the
    ' rectangle given in hundredths of an inch on the Graphics
    ' object and returns the index of the first character that
    ' did not fit, so that successive calls print page by page.

    Public Function [Draw](ByVal charFrom As Integer, _
                           ByVal charTo As Integer, _
                           ByVal Graph As Graphics, _
                           ByVal x As Integer, _
                           ByVal y As Integer, _
                           ByVal width As Integer, _
                           ByVal height As Integer, _
                           ByVal zoomX As Double, _
                           ByVal zoomY As Double) As Integer

        ' While the hdc is held, the Graphics object must not be drawn on, so it is released in
        ' the outer Finally.
        Dim hdc As IntPtr = Graph.GetHdc()
        Try
            Dim fr As FORMATRANGE = Nothing
            Dim rectPage As New RECT

            'convert from hundredths of an inch to twips
            rectPage.[Left] = CInt(x * 14.4)
            ' 1 inch is 1440 twips, so one hundredth is 14.4 twips. For example, 850 becomes
            ' 12240.
            rectPage.Top = CInt(y * 14.4)
            rectPage.Right = CInt((x + width) * 14.4)
            rectPage.Bottom = CInt((y + height) * 14.4)

            fr.hdc = hdc
            ' The same DC is used both to measure and to render.
            fr.hdcTarget = hdc
            fr.rc = rectPage
            fr.rcPage = rectPage
            fr.chrg.cpMin = charFrom
            ' A cpMax of -1 formats through the end of the text.
            fr.chrg.cpMax = charTo

            ' The structure has to be copied to unmanaged memory for the message. Passing False is
            ' correct because the block is freshly allocated.
            Dim lParam As IntPtr = Marshal.AllocCoTaskMem(Marshal.SizeOf(fr))
            Try
                Marshal.StructureToPtr(fr, lParam, False)
                ' A wParam of 1 renders as well as measures. The return value is the index of the
                ' first character that did not fit.
                Draw = SendMessageA(Me.Handle, EM_FORMATRANGE, New IntPtr(1), lParam).ToInt32()
            Finally
                Marshal.FreeCoTaskMem(lParam)
                ' A null lParam frees the control's cached formatting data. It sits in Finally so
                ' it runs even if rendering fails.
                SendMessageA(Me.Handle, EM_FORMATRANGE, IntPtr.Zero, IntPtr.Zero)
            End Try
        Finally
            Graph.ReleaseHdc(hdc)
        End Try

    End Function

#End Region

End Class
End Namespace
