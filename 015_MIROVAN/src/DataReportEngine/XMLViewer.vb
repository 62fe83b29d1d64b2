Imports System.Drawing.Printing
Imports System.Runtime.InteropServices
Namespace DataReportEngine

''' <summary>
''' RichTextBox that shows XML and renders its content onto a print Graphics using the
''' EM_FORMATRANGE message.
''' </summary>
Public Class XMLViewer
    Inherits System.Windows.Forms.RichTextBox

    ''' <summary>
    ''' Structure defining the rectangular area.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential)> _
    Public Structure RECT
        ''' <summary>
        ''' Field order must match the Win32 RECT, because Sequential layout marshals the fields by
        ''' position.
        ''' </summary>
        Public Left As Integer
        Public Top As Integer
        Public Right As Integer
        Public Bottom As Integer
    End Structure
    ''' <summary>
    ''' Structure defining a range of characters.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential)> _
    Public Structure CHARRANGE
        Public cpMin As Integer
        Public cpMax As Integer
    End Structure

    ''' <summary>
    ''' Structure defining formatting information passed to the rich edit
    ''' control when formatting for display or printing.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential)> _
    Public Structure FORMATRANGE
        ''' <summary>
        ''' Field order mirrors the Win32 FORMATRANGE. Reordering the fields breaks the marshalled
        ''' layout.
        ''' </summary>
        Public hdc As IntPtr         ' /* Actual DC to draw on               */
        Public hdcTarget As IntPtr   ' /* Target DC for determining text formatting  */
        Public rc As RECT          ' /* Region of the DC to draw to         */
        Public rcPage As RECT      ' /* Region of the whole DC        */
        Public chrg As CHARRANGE   ' /* Range of text to draw         */
    End Structure

    ''' <summary>
    ''' Constants may refer to ones declared later. &amp;H400 + 57 gives &amp;H439.
    ''' </summary>
    Const EM_FORMATRANGE As Integer = WM_USER + 57
    Const WM_USER As Integer = &H400

    ''' <summary>
    ''' A call to SendMessage with the EM_FORMATRANGE message is used to format
    ''' the range of text that should be drawn into the rendering target for display
    ''' or printing.
    ''' </summary>
    ''' <param name="hWnd"></param>
    ''' <param name="msg"></param>
    ''' <param name="wParam">< /param>
    ''' <param name="lParam">< /param>
    ''' <returns></returns>
    Private Declare Function SendMessage Lib "USER32" Alias "SendMessageA" (ByVal hWnd As IntPtr, ByVal msg As Int32, ByVal wParam As IntPtr, ByVal lParam As IntPtr) As IntPtr

    ' /// <summary>
    ' /// Display (or print) the current xml content.
    ' /// </summary>
    Public Sub ProcessXML(Optional ByVal WordWrap As Boolean = False, Optional aSettings As XMLViewerSettings = Nothing)

        'Parse the text in the control into RTF markup
        Me.SelectAll()

        ' XElement.Parse throws unless the text is a single well-formed element. Assigning Rtf
        ' replaces the whole content.
        Me.Rtf = FormatElementAsRtf(Xml.Linq.XElement.Parse(Me.Text), 0)

        'Show the formatted RTF
        Me.WordWrap = WordWrap
    End Sub


    ''' <summary>
    ''' The loop runs from 0 to depth inclusive, so depth 2 gives three leading spaces.
    ''' </summary>
    Private Function FormatElementAsRtf(ByVal element As XElement, ByVal depth As Integer) As String

        ' add indenting
        Dim rtfText As String = ""

        For i As Integer = 0 To depth

            rtfText += " "

        Next

        depth += 5

        ' add the element name
        rtfText += "<" & element.Name.ToString()


        If element.HasElements Then

          ' element has child elements...

        Else

          ' element has no children... add the value between the tags

        End If
        rtfText += "This worked"
        Return rtfText

    End Function


    'Draw the RichTextBox (a TextBox doesn't provide formatting functionality)
    Public Function Draw(ByVal nPageNumber As Integer, ByVal nTotalLinesPrinted As Integer, ByVal graphicsObj As Graphics, _
    ByVal leftMargin As Integer, ByVal topMargin As Integer, ByVal cx As Integer, ByVal cy As Integer, _
    ByVal scalex As Double, ByVal scaley As Double) As Integer

        'This offset can be calculated because print spooler ignores the corners area.
        'The offset is different for the print spooler and for the print preview!
        Dim x As Integer = 0
        Dim y As Integer = 28

        'This is the area on screen that's equivalent to the paper area.
        Dim screenArea As New Rectangle(
        CType((leftMargin - (x * scalex)), Integer),
        CType((topMargin - (y * scaley)), Integer),
        CType((cx * scalex), Integer), CType((cy * scaley), Integer))

        Dim targetGraphics As Graphics = CreateGraphics()
        Dim fmtRange As New FORMATRANGE()
        With fmtRange
            'Provide references to Graphic objects and the area on screen that's 
            ' equivalent to the paper area.
            .hdc = graphicsObj.GetHdc()
            .hdcTarget = targetGraphics.GetHdc()
            ' Sizes are converted to twips at 1440 per inch, treating cx and cy as points (72 per
            ' inch). For example, cx 612 gives 12240 twips, which is 8.5 inches.
            .rcPage = New RECT() With {.top = 0,
                                          .left = 0,
                                          .bottom = CInt(cy * 1440 / 72),
                                          .right = CInt(cx * 1440 / 72)
                                      }
            ' Margins are converted from pixels at 96 DPI, which is 15 twips per pixel. For
            ' example, topMargin 100 with y 28 and scaley 1 gives 72 px, or 1080 twips.
            .rc = New RECT() With {.top = CInt((topMargin - (y * scaley)) / scaley * 1440 / 96),
                                          .left = CInt((leftMargin - (x * scalex)) / scalex * 1440 / 96),
                                          .bottom = CInt(cy * 1440 / 72),
                                          .right = CInt(cx * 1440 / 72)
                                      }

            'This actually draws the Rich Text to the page in preview or the print spooler.
            .chrg.cpMin = nTotalLinesPrinted
            .chrg.cpMax = Me.TextLength

            ' SendMessage needs a pointer, so the structure is copied to unmanaged memory and
            ' freed right after the call.
            Dim lParam As IntPtr = Marshal.AllocCoTaskMem(Marshal.SizeOf(fmtRange))
            Marshal.StructureToPtr(fmtRange, lParam, False)
            ' A wParam of 1 renders the text; 0 would only measure it. The return value is the
            ' first character that did not fit.
            nTotalLinesPrinted = SendMessage(Handle, EM_FORMATRANGE, New IntPtr(1), lParam)
            Marshal.FreeCoTaskMem(lParam)
            'Free cached formatting data that was necessary for rendering.
            SendMessage(Handle, EM_FORMATRANGE, IntPtr.Zero, IntPtr.Zero)
        End With
        'Free GDI handle
        graphicsObj.ReleaseHdc(fmtRange.hdc)
        targetGraphics.ReleaseHdc(fmtRange.hdcTarget)
        targetGraphics.Dispose()
        ' Passing this value back on the next call continues on the following page.
        Return nTotalLinesPrinted
    End Function
End Class
End Namespace
