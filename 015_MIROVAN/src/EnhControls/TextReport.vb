Imports System.ComponentModel
Namespace EnhControls
''' <summary>
''' This is a report viewer on top of XMLViewer that adds a switchable context menu, saving, page
''' setup, printing and preview.
''' </summary>
Public Class TextReport
    Inherits XMLViewer


    ''' <summary>
    ''' This binds the ANSI entry point. wParam and lParam are IntPtr so they stay pointer-sized in
    ''' both 32-bit and 64-bit processes.
    ''' </summary>
    Private Declare Function SendMessage Lib "USER32" Alias "SendMessageA" (ByVal hWnd As IntPtr, ByVal Msg As Integer, ByVal wParam As IntPtr, ByVal lParam As IntPtr) As IntPtr

    ''' <summary>
    ''' This is in inches. System.Drawing.Printing measures in hundredths of an inch, so 14.4 inches
    ''' corresponds to 1440 there.
    ''' </summary>
    Const MAXBLOCKSIZE As Double = 14.4 ' Inch
    Const WM_USER As Integer = &H400
    ''' <summary>
    ''' EM_FORMATRANGE is WM_USER plus &amp;H39, so &amp;H400 + &amp;H39 = &amp;H439, the rich edit
    ''' message that formats a range of text for a device.
    ''' </summary>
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
            Return True
        End Get
        Set(ByVal Value As Boolean)
        End Set
    End Property
    Private Sub PrintDocument_BeginPrint(ByVal sender As Object, ByVal p As System.Drawing.Printing.PrintEventArgs)

    End Sub

    Private Sub PrintDocument_PrintPage(ByVal sender As Object, ByVal p As System.Drawing.Printing.PrintPageEventArgs)

    End Sub

#Region "Nothing"
    Private Function Print_text(ByVal lineNumber As Integer, ByVal count As Integer, ByVal g As System.Drawing.Printing.PrintPageEventArgs) As Integer
        Return 0
    End Function

    ''' <summary>
    ''' This is hidden from the property grid and kept out of designer-generated code, so forms
    ''' never serialize it.
    ''' </summary>
    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
Public ReadOnly Property LineNumber() As Integer
        Get
            Return 0
        End Get
    End Property

    ''' <summary>
    ''' This is hidden and not serialized, the same as LineNumber.
    ''' </summary>
    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
Public ReadOnly Property ColumnNumber() As Integer
        Get
            Return 0
        End Get
    End Property
#End Region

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

    End Sub

    ''' <summary>
    ''' Print 
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub Print()

    End Sub

    ''' <summary>
    ''' Print previev
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub PrintPreview()

    End Sub

    Public Sub Delete()

    End Sub

    Private Sub InitContextMenu()

    End Sub

    Private Sub EnableMenuItems()

    End Sub

    Private Sub TextContextMenuStrip_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)

    End Sub

    Private Sub UndoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
    Private Sub RedoToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub
    Private Sub TextCutToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub
    Private Sub TextCopyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
    Private Sub PasteToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs)


    End Sub
    Private Sub DeleteToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub
    Private Sub TextSelectToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
    Private Sub TextPrintToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub TextPreviewToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Public Sub SaveText()
    End Sub
    Private Sub TextSaveToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub
#End Region
End Class
End Namespace
