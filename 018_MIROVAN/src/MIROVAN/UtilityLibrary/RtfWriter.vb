' Builds an RTF document as a string. StartDoc resets the body buffer, the font table and the
' formatting state. The Set* methods, NewLine, WriteDoc and ConvertTXT then append control words
' and escaped text to _RTFSrc. EndDoc wraps the body in the RTF header and the collected font
' table, and returns the finished document. GetRTFFromTXT does the whole sequence in one call for
' plain text.
#Region "Imports"

Imports System.Drawing
Imports System
Imports System.ComponentModel

#End Region

Namespace MIROVAN.UtilityLibrary
#Region "RtfWriter"

    <LicenseProvider(GetType(LicensingTypes.LicenseKeyProvider))> _
    Public Class RtfWriter

#Region "Attributes"

        'Private Variables
        Private _RTFSrc As String
        ''' <summary>
        ''' The number of entries in RTFCtrlWD that are in use; a font's \fN number is its position
        ''' in that array.
        ''' </summary>
        Private NumRTFCtrlWords As Integer
        Private RTFCtrlWD() As String
        ''' <summary>
        ''' These hold the current bold flag ("0"/"1"), the font size in half points and the font
        ''' name.
        ''' </summary>
        Private B_ON, N_FS, S_FT, S_FC As String
        ''' <summary>
        ''' Scratch buffer that ConvertTXT passes from NormalizeTextToRTF to ReplaceCRLF before
        ''' appending it to the body.
        ''' </summary>
        Private RTFTxt As String
        Private m_AutoNewLine As Boolean = True
        Private m_Unit As String
        ''' <summary>
        ''' True from StartDoc until EndDoc has assembled the document.
        ''' </summary>
        Private m_Editing As Boolean

#End Region

#Region "Constructors"

        Shared Sub New()
            Bootstrap.LicenseBootstrap.Initialize()
            LicenseManager.Validate(Type.GetTypeFromHandle(Helpers.TypeHandleResolver.ResolveTypeHandle(33554578)))
        End Sub

#End Region

#Region "Properties"

        ''' <summary>
        ''' When True (the default), WriteDoc ends each piece of text with a paragraph mark.
        ''' </summary>
        Public Property AutoNewLine() As Boolean
            Get
                Return m_AutoNewLine
            End Get
            Set(ByVal value As Boolean)
                m_AutoNewLine = value
            End Set
        End Property

        Public ReadOnly Property Editing() As Boolean
            Get
                Return m_Editing
            End Get
        End Property

        ''' <summary>
        ''' After EndDoc this holds the complete document; setting it replaces the buffer outright.
        ''' </summary>
        Public Property Text() As String
            Get
                Return _RTFSrc
            End Get
            Set(ByVal value As String)
                _RTFSrc = value
            End Set
        End Property

#End Region

#Region "Methods"

        ' Start a document
        Public Sub StartDoc()
            ' The body is gathered in _RTFSrc; the font table (RTFCtrlWD) and the header are put
            ' around it by EndDoc.
            _RTFSrc = ""
            ' Arial sits at index 0 so that it matches the \deff0 default font in the header.
            RTFCtrlWD = New String() {"Arial"}
            NumRTFCtrlWords = 1
            S_FT = "Arial"
            ' "20" half points is 10 pt, the same as the \fs20 that EndDocument puts in the
            ' header.
            N_FS = "20"
            B_ON = "0"
            m_Editing = True
        End Sub

        Private Sub EndDocument()
            Dim fonts As New System.Text.StringBuilder()
            ' Each font becomes one table entry; for example, Arial then Courier New gives {\f0
            ' Arial;}{\f1 Courier New;}.
            For i As Integer = 0 To NumRTFCtrlWords - 1
                fonts.Append("{\f" & i & " " & RTFCtrlWD(i) & ";}")
            Next
            _RTFSrc = "{\rtf1\ansi\deff0{\fonttbl" & fonts.ToString() & "}\fs20 " & _RTFSrc & "}"
            m_Editing = False
        End Sub

        Public Sub SetFont(ByVal cFont As String)
            ' Names are matched exactly and case-sensitively; an unknown font is appended. After
            ' StartDoc, SetFont("Courier New") writes "\f1 ", and a later SetFont("Arial") writes
            ' "\f0 ". StartDoc must run first, or RTFCtrlWD is Nothing.
            Dim index As Integer = Array.IndexOf(RTFCtrlWD, cFont)
            If index < 0 Then
                ReDim Preserve RTFCtrlWD(NumRTFCtrlWords)
                RTFCtrlWD(NumRTFCtrlWords) = cFont
                index = NumRTFCtrlWords
                NumRTFCtrlWords += 1
            End If
            S_FT = cFont
            ' The trailing space ends the control word so that the text that follows is not read
            ' as part of it.
            _RTFSrc &= "\f" & index & " "
        End Sub

        Private Sub ResetFormat()
            ' \pard returns the paragraph properties to their defaults; SetFormat then adds its
            ' own words and the closing space.
            _RTFSrc &= "\pard"
        End Sub

        Public Sub SetFontSize(ByVal lFontSize As Short)
            ' RTF counts font sizes in half points.
            N_FS = CStr(lFontSize * 2)
            ' For example, SetFontSize(12) appends "\fs24 ".
            _RTFSrc &= "\fs" & N_FS & " "
        End Sub

        Public Sub SetUnderline(Optional ByVal fOn As Boolean = True)
            _RTFSrc &= If(fOn, "\ul ", "\ul0 ")
        End Sub

        Public Sub SetBold(Optional ByVal fOn As Boolean = True)
            B_ON = If(fOn, "1", "0")
            _RTFSrc &= If(fOn, "\b ", "\b0 ")
        End Sub

        Public Sub SetItalic(Optional ByVal fOn As Boolean = True)
            _RTFSrc &= If(fOn, "\i ", "\i0 ")
        End Sub

        Public Sub SetFormat(ByVal lTabStops As Short, ByVal nRTFAlignment As String, ByVal nRTFIndent As Short)
            ' A new paragraph format: alignment l, c, r or j (as "c", "qc" or "\qc"), left indent and
            ' one tab stop, both in twips (0 for none).
            ResetFormat()
            ' For example, "\QC" becomes "qc" and then "c", giving "\qc". Only the first remaining
            ' letter is used, and Nothing or "" writes no alignment word.
            Dim align As String = If(nRTFAlignment, "").TrimStart("\"c).ToLower()
            If align.StartsWith("q") Then align = align.Substring(1)
            If align.Length > 0 Then _RTFSrc &= "\q" & align.Substring(0, 1)
            If nRTFIndent > 0 Then _RTFSrc &= "\li" & nRTFIndent
            If lTabStops > 0 Then _RTFSrc &= "\tx" & lTabStops
            _RTFSrc &= " "
        End Sub

        Public Function GetRTFLine(ByVal lReqLineID As String) As String

            Return Nothing

        End Function

        Public Function NormalizeTextToRTF(ByVal cText As String) As String
            ' Backslashes and braces are escaped; characters past ASCII become \uN? escapes.
            Dim result As New System.Text.StringBuilder()
            For Each c As Char In If(cText, "")
                Select Case c
                    ' This case must come before the ASCII range, because these three characters
                    ' fall inside it too.
                    Case "\"c, "{"c, "}"c
                        result.Append("\"c).Append(c)
                    Case ChrW(0) To ChrW(127)
                        result.Append(c)
                    Case Else
                        result.Append("\u" & CShort(AscW(c)) & "?")
                End Select
            Next
            Return result.ToString()
        End Function

        Public Sub NewLine()
            _RTFSrc &= "\par" & vbCrLf
        End Sub

        ''' <summary>
        ''' CRLF and lone CR are first turned into LF, so a CRLF yields one \par rather than two.
        ''' </summary>
        Public Sub ReplaceCRLF()
            ' Each line break of the text being converted becomes a paragraph mark.
            RTFTxt = RTFTxt.Replace(vbCrLf, vbLf).Replace(vbCr, vbLf).Replace(vbLf, "\par" & vbCrLf)
        End Sub

        Public Sub ConvertTXT(ByVal cSrcTXT As String)
            ' The text is escaped before line breaks are replaced, so the backslash of each
            ' inserted \par is not escaped itself.
            RTFTxt = NormalizeTextToRTF(cSrcTXT)
            ReplaceCRLF()
            _RTFSrc &= RTFTxt
        End Sub

        Public Function GetRTFFromTXT(ByVal cTXT As String) As String
            StartDoc()
            ConvertTXT(cTXT)
            Return EndDoc()
        End Function

        Public Function EndDoc() As String
            EndDocument()
            Return _RTFSrc
        End Function

        Public Sub WriteDoc(ByVal cTxt As String)
            ConvertTXT(cTxt)
            ' WriteDoc appends the text as it stands; it writes no paragraph reset or font change.
            If m_AutoNewLine Then NewLine()
        End Sub

        Public Sub SetHeaderParagraph(ByVal p1 As String, ByVal p2 As String)

        End Sub

#End Region

    End Class

#End Region

End Namespace
