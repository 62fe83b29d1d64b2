' A rich-text report control built on XMLViewer that adds printing, page setup, print preview,
' saving to a file and a context menu of editing commands. Printing runs through PrintDocument:
' BeginPrint resets the RTXfinalPrint offset, and each PrintPage draws the text from that offset
' and advances it by the characters that fit, so pages follow on without repeating text. The
' context menu's items are enabled in its Opening handler from the selection, the read-only state,
' the clipboard and the text length, and each click forwards to an editing or printing method.
' PrintText sets the text first and then picks a dialog from the clicked item's caption.
Imports System.ComponentModel
Namespace EnhControls
Public Class TextReport
    Inherits XMLViewer


    Private Declare Function SendMessage Lib "USER32" Alias "SendMessageA" (ByVal hWnd As IntPtr, ByVal Msg As Integer, ByVal wParam As IntPtr, ByVal lParam As IntPtr) As IntPtr

    Const MAXBLOCKSIZE As Double = 14.4 ' Inch
    Const WM_USER As Integer = &H400
    Const EM_FORMATRANGE As Integer = &H439

    ''' <summary>
    ''' Properties enable or disable the context menu
    ''' </summary>
    ''' <value>Boolean</value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <Category("Redefined"), _
      Description("Enables or disables the text editor context menu"), _
      DisplayName("EnableContextMenu")> _
    Public Property EnableContextMenu() As Boolean
        Get
            ' True only when the menu is this class's own TextContextMenuStrip; any other menu
            ' assigned to the control reads as False.
            Return Me.ContextMenuStrip Is TextContextMenuStrip
        End Get
        Set(ByVal Value As Boolean)
            ' Setting False removes whatever context menu is attached, not only this class's menu.
            Me.ContextMenuStrip = If(Value, TextContextMenuStrip, Nothing)
        End Set
    End Property

    ''' <summary>
    ''' The report's text (the same as Text)
    ''' </summary>
    <Browsable(False)> _
    Public Property DocumentText() As String
        Get
            Return Me.Text
        End Get
        Set(ByVal Value As String)
            Me.Text = Value
        End Set
    End Property

    ''' <summary>
    ''' The editor and report settings the designers set (gutter and line colours, line style, the
    ''' report binding), kept as given.
    ''' </summary>
    Public Property GutterMarginBackColor As System.Drawing.Color
    Public Property LineColor As System.Drawing.Color
    Public Property LineViewerStyle As ICSharpCode.TextEditor.Document.LineViewerStyle
    Public Property Reportable As Boolean
    Public Property ReportDataBind As Object
    Public Property ReportDescription As String
    Public Property ReportIsReportable As Boolean
    Public Property ReportKey As String
    Public Property ReportName As String

    Private Sub PrintDocument_BeginPrint(ByVal sender As Object, ByVal p As System.Drawing.Printing.PrintEventArgs) Handles PrintDocument.BeginPrint
        ' Each job, whether preview or print, must start at the first character; without this
        ' reset, printing after a preview would start at the end, find nothing left and give one
        ' blank page.
        RTXfinalPrint = 0
    End Sub

    ''' <summary>
    ''' Prints the text from RTXfinalPrint on in the page's margins; the next page goes on from the
    ''' first character that did not fit.
    ''' </summary>
    Private Sub PrintDocument_PrintPage(ByVal sender As Object, ByVal p As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument.PrintPage
        Dim charsFitted, linesFilled As Integer
        ' Math.Min keeps Substring in range when the offset has reached or passed the end, as on
        ' empty text: with 10 characters and an offset of 10, rest is an empty string.
        Dim rest As String = Me.Text.Substring(Math.Min(RTXfinalPrint, Me.Text.Length))
        ' LineLimit makes both measuring and drawing keep only whole lines, so a partly visible
        ' last line is left for the next page and charsFitted matches what was drawn.
        Using fmt As New System.Drawing.StringFormat(System.Drawing.StringFormatFlags.LineLimit)
            p.Graphics.MeasureString(rest, Me.Font, p.MarginBounds.Size, fmt, charsFitted, linesFilled)
            p.Graphics.DrawString(rest, Me.Font, System.Drawing.Brushes.Black, p.MarginBounds, fmt)
        End Using
        ' For 5000 characters with 1800 fitting per page, the offset goes 0, 1800, 3600, 5000, and
        ' the third page ends the job.
        RTXfinalPrint += charsFitted
        ' When nothing fits (charsFitted is 0, as with margins too small for a line), the job
        ' stops instead of giving endless empty pages.
        p.HasMorePages = charsFitted > 0 AndAlso RTXfinalPrint < Me.Text.Length
    End Sub

#Region "Nothing"
    Private Function Print_text(ByVal lineNumber As Integer, ByVal count As Integer, ByVal g As System.Drawing.Printing.PrintPageEventArgs) As Integer
        Return 0
    End Function

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
Public ReadOnly Property LineNumber() As Integer
        Get
            Return 0
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
Public ReadOnly Property ColumnNumber() As Integer
        Get
            Return 0
        End Get
    End Property
#End Region

    ''' <summary>
    ''' Offset in Text of the next character to print; written by BeginPrint and PrintPage and read
    ''' across pages of one job.
    ''' </summary>
    Private RTXfinalPrint As Integer
#Region "Xml Management"

    Private allowsymbol As Boolean

#End Region

#Region "Generated From MIROVAN.EnhControls.TextEditor"


    ''' <summary>
    ''' Page Setup 
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub PageSetup()
        PageSetupDialog.ShowDialog()
    End Sub

    ''' <summary>
    ''' Print 
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub Print()
        ' The document is printed only when the dialog returns OK; Cancel prints nothing.
        If PrintDialog.ShowDialog() = DialogResult.OK Then PrintDocument.Print()
    End Sub

    ''' <summary>
    ''' Print previev
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub PrintPreview()
        ' The preview raises the same BeginPrint and PrintPage events as printing, and the dialog
        ' is disposed when it closes.
        Using dlg As New PrintPreviewDialog()
            dlg.Document = PrintDocument
            dlg.ShowDialog()
        End Using
    End Sub

    ''' <summary>
    ''' The text given, through Page Setup, Print Preview or Print, as the item clicked names it.
    ''' </summary>
    Public Sub PrintText(ByVal text As String, ByVal item As Object)
        Me.Text = text
        ' DirectCast throws if item is not a ToolStripItem; removing "&" lets mnemonic captions
        ' such as "Print Pre&view" match the tests below.
        Dim command As String = DirectCast(item, ToolStripItem).Text.Replace("&", "")
        ' Order matters: a caption starting "Page Setup" goes to page setup, then any caption
        ' containing "Preview" goes to preview, and every other caption prints.
        If command.StartsWith("Page Setup") Then
            PageSetup()
        ElseIf command.Contains("Preview") Then
            PrintPreview()
        Else
            Print()
        End If
    End Sub

    Public Sub Delete()
        ' Replacing the selection with an empty string deletes it; with no selection the text is
        ' unchanged.
        Me.SelectedText = ""
    End Sub

    Private Sub InitContextMenu()

    End Sub

    Private Sub EnableMenuItems()
        UndoToolStripMenuItem.Enabled = Me.CanUndo
        RedoToolStripMenuItem.Enabled = Me.CanRedo
        ' Cut and Delete need both a selection and a writable box, while Copy needs only a
        ' selection.
        TextCutToolStripMenuItem.Enabled = Me.SelectionLength > 0 AndAlso Not Me.ReadOnly
        DeleteToolStripMenuItem.Enabled = TextCutToolStripMenuItem.Enabled
        TextCopyToolStripMenuItem.Enabled = Me.SelectionLength > 0
        ' Paste is offered only when the box is writable and the clipboard holds text.
        PasteToolStripMenuItem.Enabled = Not Me.ReadOnly AndAlso Clipboard.ContainsText()
        TextPrintToolStripMenuItem.Enabled = Me.TextLength > 0
        TextPreviewToolStripMenuItem.Enabled = Me.TextLength > 0
    End Sub

    Private Sub TextContextMenuStrip_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TextContextMenuStrip.Opening
        ' The states are recomputed on every opening, so they match the selection and clipboard at
        ' that moment.
        EnableMenuItems()
    End Sub

    Private Sub UndoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UndoToolStripMenuItem.Click
        Me.Undo()
    End Sub
    Private Sub RedoToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RedoToolStripMenuItem.Click
        Me.Redo()
    End Sub
    Private Sub TextCutToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextCutToolStripMenuItem.Click
        Me.Cut()
    End Sub
    Private Sub TextCopyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextCopyToolStripMenuItem.Click
        Me.Copy()
    End Sub
    Private Sub PasteToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PasteToolStripMenuItem.Click
        Me.Paste()

    End Sub
    Private Sub DeleteToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DeleteToolStripMenuItem.Click
        Delete()
    End Sub
    Private Sub TextSelectToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextSelectToolStripMenuItem.Click
        Me.SelectAll()
    End Sub
    Private Sub TextPrintToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextPrintToolStripMenuItem.Click
        Print()
    End Sub

    Private Sub TextPreviewToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextPreviewToolStripMenuItem.Click
        PrintPreview()
    End Sub

    ''' <summary>
    ''' Saves the text to a file the user picks: rich text for .rtf, plain text otherwise.
    ''' </summary>
    Public Sub SaveText()
        Using dlg As New SaveFileDialog()
            ' The chosen filter does not decide the format; SaveTextFile goes by the extension of
            ' the name returned.
            dlg.Filter = "Text Files (*.txt)|*.txt|Rich Text Files (*.rtf)|*.rtf|All Files (*.*)|*.*"
            If dlg.ShowDialog() = DialogResult.OK Then
                SaveTextFile(Me, dlg.FileName)
            End If
        End Using
    End Sub

    ''' <summary>
    ''' Writes a rich text box's text to the file: rich text for .rtf, otherwise the plain text whole
    ''' in UTF-8, as Open reads it back (Mono's SaveFile writes plain text as ASCII).
    ''' </summary>
    Public Shared Sub SaveTextFile(ByVal box As RichTextBox, ByVal fileName As String)
        ' The extension test ignores case, so "Report.RTF" is saved as rich text; any other name,
        ' including one without an extension, gets only the plain text and loses formatting.
        If fileName.EndsWith(".rtf", StringComparison.OrdinalIgnoreCase) Then box.SaveFile(fileName, RichTextBoxStreamType.RichText) Else IO.File.WriteAllText(fileName, box.Text)
    End Sub
    Private Sub TextSaveToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextSaveToolStripMenuItem.Click
        SaveText()
    End Sub
#End Region
End Class
End Namespace
