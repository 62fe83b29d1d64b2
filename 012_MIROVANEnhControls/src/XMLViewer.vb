#Region " Imports "
Imports System.ComponentModel
Imports System.Windows.Forms
Imports System.Xml.Linq
Imports System.Drawing
Imports System.Runtime.InteropServices
#End Region

<LicenseProvider(GetType(LicenseTypes.ControlLicenseProvider))> _
Partial Public Class XMLViewer
    Inherits RichTextBox

    Private Const WM_USER As Integer = &H400
    ''' <summary>
    ''' EM_FORMATRANGE works out to &amp;H400 + 57 = &amp;H439.
    ''' </summary>
    Private Const EM_FORMATRANGE As Integer = WM_USER + 57
    ''' <summary>
    ''' This is the ANSI SendMessage with an IntPtr lParam, so a pointer to a marshalled FORMATRANGE
    ''' can be passed.
    ''' </summary>
    Private Declare Function SendMessage Lib "user32" _
      Alias "SendMessageA" (ByVal p0 As IntPtr, _
       ByVal p1 As Integer, ByVal p2 As IntPtr, _
       ByVal p3 As IntPtr) As IntPtr

    Shared Sub New()
        LicenseManager.Validate(GetType(XMLViewer))
    End Sub

    ''' <summary>
    ''' The colours ProcessXML last applied; BuildRtf writes its colour table from them.
    ''' </summary>
    Private xmlViewerSettings As XMLViewerSettings

    ''' <summary>
    ''' An XML file to show. When it exists, ProcessXML reads it instead of the control's Text.
    ''' </summary>
    Public Property TextFileName As String

    Public Structure RECT
        Public Left As Integer
        Public Top As Integer
        Public Right As Integer
        Public Bottom As Integer

        Shared Sub New()
            LicenseManager.Validate(GetType(RECT))
        End Sub

    End Structure

    Public Structure CHARRANGE
        Public cpMin As Integer        ' Index of starting character
        Public cpMax As Integer        ' Index of ending character

        Shared Sub New()
            LicenseManager.Validate(GetType(CHARRANGE))
        End Sub

    End Structure

    ''' <summary>
    ''' Marshal.StructureToPtr copies this in declaration order, so the fields must stay in the
    ''' native FORMATRANGE order.
    ''' </summary>
    Public Structure FORMATRANGE
        Public hdc As IntPtr           ' HDC to output to
        Public hdcTarget As IntPtr     ' HDC to measure on
        Public rc As RECT              ' Region in the HDC to output to
        Public rcPage As RECT          ' Region in the HDC to clip to
        Public chrg As CHARRANGE       ' Range of text to convert (can be null)

        Shared Sub New()
            LicenseManager.Validate(GetType(FORMATRANGE))
        End Sub

    End Structure

    Public Sub ProcessXML(Optional ByVal bOverride As Boolean = False, Optional ByVal objXMLVSettings As XMLViewerSettings = Nothing)
        Dim xDoc As Xml.Linq.XDocument
        Dim xNode As Xml.Linq.XElement

        If (objXMLVSettings Is Nothing) Then
            Me.xmlViewerSettings = New XMLViewerSettings()
        Else
            Me.xmlViewerSettings = objXMLVSettings
        End If

        ' Parse the File or XML string, and only deal with the
        ' Root element.  We will parse all others later.
        If (My.Computer.FileSystem.FileExists(Me.TextFileName) AndAlso bOverride = False) Then
            ' An existing file takes priority over Me.Text unless bOverride is True.
            ' PreserveWhitespace keeps whitespace-only text nodes.
            xDoc = Xml.Linq.XDocument.Load(TextFileName, Xml.Linq.LoadOptions.None Or Xml.Linq.LoadOptions.PreserveWhitespace)
        Else
            xDoc = Xml.Linq.XDocument.Parse(Me.Text, Xml.Linq.LoadOptions.None Or Xml.Linq.LoadOptions.PreserveWhitespace)
        End If
        xNode = xDoc.Root

        ' Assigning Rtf replaces the whole content of the control.
        Me.Rtf = BuildRtf(xNode, 0)

        Me.SelectionStart = Len(Me.Text)
        Me.ReadOnly = True
        Me.ScrollBars = RichTextBoxScrollBars.ForcedBoth

    End Sub

    Private Function BuildRtf(ByVal xNode As Xml.Linq.XElement, ByVal Indent As Integer) As String
        Dim strRtf As String
        Dim xElements1() As Xml.Linq.XElement
        Dim strName As String = RtfText(xNode.Name.ToString())

        ' The root call writes the settings' header; each level indents two spaces more.
        ' If node has child node, recursion...
        ' otherwise, list text data, and end tag node
        strRtf = If(Indent = 0, xmlViewerSettings.ToRtfFormatString & "\f0\fs20 ", "")
        strRtf &= Space(Indent \ 5) & "\cf" & XMLViewerSettings.TagID & " <\cf" & XMLViewerSettings.ElementID & " " & strName
        For Each xAttr As Xml.Linq.XAttribute In xNode.Attributes
            strRtf &= " \cf" & XMLViewerSettings.AttributeKeyID & " " & RtfText(xAttr.Name.ToString()) & "\cf" & XMLViewerSettings.TagID & " =""\cf" & XMLViewerSettings.AttributeValueID & " " & RtfText(xAttr.Value) & "\cf" & XMLViewerSettings.TagID & " """
        Next

        xElements1 = xNode.Elements.ToArray()
        If xElements1.Length = 0 AndAlso xNode.IsEmpty Then
            strRtf &= "\cf" & XMLViewerSettings.TagID & " />\par" & vbCrLf
        ElseIf xElements1.Length = 0 Then
            strRtf &= "\cf" & XMLViewerSettings.TagID & " >\cf" & XMLViewerSettings.ValueID & " " & RtfText(xNode.Value) & "\cf" & XMLViewerSettings.TagID & " </\cf" & XMLViewerSettings.ElementID & " " & strName & "\cf" & XMLViewerSettings.TagID & " >\par" & vbCrLf
        Else
            strRtf &= "\cf" & XMLViewerSettings.TagID & " >\par" & vbCrLf
            For Each childElement As Xml.Linq.XElement In xElements1
                ' Each level of recursion adds 10 to Indent.
                strRtf &= BuildRtf(childElement, Indent + 10)
            Next
            strRtf &= Space(Indent \ 5) & "\cf" & XMLViewerSettings.TagID & " </\cf" & XMLViewerSettings.ElementID & " " & strName & "\cf" & XMLViewerSettings.TagID & " >\par" & vbCrLf
        End If

        Return If(Indent = 0, strRtf & "}", strRtf)

    End Function

    ''' <summary>
    ''' Escapes text for RTF: backslashes and braces, line breaks as \line, characters beyond
    ''' ASCII as \u escapes.
    ''' </summary>
    Private Shared Function RtfText(ByVal text As String) As String
        Dim sb As New System.Text.StringBuilder
        For Each ch As Char In text.Replace(vbCrLf, vbLf)
            Select Case ch
                Case "\"c, "{"c, "}"c : sb.Append("\"c).Append(ch)
                Case ChrW(10) : sb.Append("\line ")
                Case Else
                    If AscW(ch) > 127 Then sb.Append("\u").Append(AscW(ch) - If(AscW(ch) > 32767, 65536, 0)).Append("?") Else sb.Append(ch)
            End Select
        Next
        Return sb.ToString()
    End Function

    Public Overloads Function Draw(ByVal x As Integer, ByVal y As Integer, ByVal g As Graphics, ByVal Width As Integer, ByVal Height As Integer, ByVal ScreenFontSize As Integer, ByVal NeededFontSize As Integer, ByVal GraphicsScale As Double, ByVal DPI As Double) As Integer
        Dim PageWidth As Integer
        Dim PageHeight As Integer
        Dim LeftMargin As Integer
        Dim TopMargin As Integer
        Dim Cnt As Integer
        Dim OldFont As Font
        Dim FR As FORMATRANGE
        Dim lParam As IntPtr
        Dim wParam As IntPtr

        'Apply View margins, I got 0.5 existing margins,I decided to add 0.25 margin on each side.
        Width = Width - CInt(DPI * 0.5)
        Height = Height - CInt(DPI * 0.5)
        LeftMargin = x + CInt(DPI * 0.25)
        TopMargin = y + CInt(DPI * 0.25)
        PageWidth = Width - CInt(DPI * 0.25)
        PageHeight = Height - CInt(DPI * 0.25)

        g.PageUnit = GraphicsUnit.Inch

        'Calculate the area to print
        FR.rc.Top = CInt((TopMargin) * DPI / 3600 * CDbl(360))
        FR.rc.Bottom = CInt((TopMargin + PageHeight) * DPI / 3600 * CDbl(360))
        FR.rc.Left = CInt(LeftMargin * DPI / 3600 * CDbl(360))
        FR.rc.Right = CInt((LeftMargin + PageWidth) * DPI / 3600 * CDbl(360))

        'Same area as page size 
        FR.rcPage = FR.rc

        'Set up the print job
        FR.hdc = g.GetHdc()
        FR.hdcTarget = FR.hdc

        'Use default print range
        FR.chrg.cpMin = 0
        ' cpMin 0 and cpMax -1 select the whole text.
        FR.chrg.cpMax = -1

        'Print as much text as can fit on a page.  The return value is the index 
        'of the last character printed, plus 1.  This value can be passed to the 
        'cpMin field to print the next page.

        Me.SelectAll()
        OldFont = Me.SelectionFont
        ' The font size is GraphicsScale times ScreenFontSize, so 1.5 and 10 give 15 points,
        ' applied to the whole selection.
        Me.SelectionFont = New Font("Microsoft Sans Serif", CSng(1 * GraphicsScale * ScreenFontSize), FontStyle.Regular)

        'Print the page by passing printdoc graphics object's HDC to the txtarea
        lParam = Marshal.AllocCoTaskMem(Marshal.SizeOf(FR))
        Marshal.StructureToPtr(FR, lParam, False)
        ' A wParam of 1 renders to hdc. The result is the index of the first character that did
        ' not fit.
        Cnt = CInt(SendMessage(Me.Handle, EM_FORMATRANGE, New IntPtr(1), lParam))
        Marshal.FreeCoTaskMem(lParam)
        ' The HDC must go back before g is used again.
        g.ReleaseHdc(FR.hdc)

        wParam = Nothing
        ' A zero wParam with a null lParam frees the formatting data the control cached for the
        ' earlier call.
        SendMessage(Me.Handle, EM_FORMATRANGE, New IntPtr(0), wParam)
        If OldFont IsNot Nothing Then Me.SelectionFont = OldFont

        Return Cnt


    End Function

End Class
