Imports MIROVAN.DataReportEngine
Imports MIROVAN.EnhControls
Imports System.Drawing.Printing
Imports MIROVAN.UtilityLibrary

Namespace DataAssetDesigner
Partial Public Class HTMLReportBase

#Region "Events"
    ''' <summary>
    ''' The only argument is the raising control itself, so handlers read its state through its
    ''' properties.
    ''' </summary>
    Public Event CancelLoad(ByVal sender As HTMLReportBase)
    Public Event Navigated(ByVal sender As HTMLReportBase)
    Public Event Loaded(ByVal sender As HTMLReportBase)
#End Region

#Region "Variables"
    Private m_Report As HTMLReportBuilder
    Private m_ReportText As String = String.Empty
    Private m_ReportFile As String = String.Empty
    Private m_ReportTitle As String = String.Empty
    ''' <summary>
    ''' The text being printed and how far the printed pages have got through it.
    ''' </summary>
    Private m_PrintText As String = String.Empty
    Private m_PrintPosition As Integer
#End Region

#Region "Properties"
    Public ReadOnly Property Report As HTMLReportBuilder
        Get
            Return m_Report
        End Get
    End Property
    Public Property CanCancel As Boolean = True
    Public ReadOnly Property Browser As WebBrowser
        Get
            Return Me.BrowserCtl
        End Get
    End Property
    Public ReadOnly Property Document As HtmlDocument
        Get
            Return Me.BrowserCtl.Document
        End Get
    End Property
    Public ReadOnly Property HasContent As Boolean
        Get
            Return Not String.IsNullOrEmpty(m_ReportText)
        End Get
    End Property
    Public Property TextView As Boolean = True
    Public ReadOnly Property ReportText As String
        Get
            Return m_ReportText
        End Get
    End Property
    ''' <summary>
    ''' A new instance counts as loading until something sets this to False.
    ''' </summary>
    Public Property IsLoading As Boolean = True
    Public Property ReportFile As String
        Get
            Return m_ReportFile
        End Get
        Set(ByVal value As String)
            m_ReportFile = value
        End Set
    End Property
    Public Property ReportTitle As String
        Get
            Return m_ReportTitle
        End Get
        Set(ByVal value As String)
            m_ReportTitle = If(value, String.Empty)
            m_Report.Title = m_ReportTitle
            Me.PrintDocument.DocumentName = If(m_ReportTitle.Length = 0, "Report", m_ReportTitle)
        End Set
    End Property
    ''' <summary>
    ''' ContentEditor shows the report as text (TextView), Viewer in the browser.
    ''' </summary>
    Public Property DesignerMode As DesignerMode
        Get
            Return If(Me.TextView, DesignerMode.ContentEditor, DesignerMode.Viewer)
        End Get
        Set(ByVal value As DesignerMode)
            Me.TextView = (value = DesignerMode.ContentEditor)
            Me.UpdateView()
        End Set
    End Property
    ''' <summary>
    ''' The text view, where the report's HTML is shown and searched.
    ''' </summary>
    Protected ReadOnly Property HTMLEditor As HTMLReportTextBox
        Get
            Return Me.TextBoxCtl
        End Get
    End Property
#End Region

    Public Sub New()
        MyBase.New()
        ' InitProperties runs before InitializeComponent, so designer fields such as BrowserCtl
        ' and TextBoxCtl are still Nothing here; code added to InitProperties must not touch them.
        Me.InitProperties()
        ' This call is required by the Windows Form Designer.
        Me.InitializeComponent()
        ' This is set only after InitializeComponent, so anything the ReportTitle setter does can
        ' rely on the designer controls already existing.
        Me.ReportTitle = ""
        ' Add any initialization after the InitializeComponent() call.
        Me.TextBoxCtl.ContextMenuStrip = Me.TextContextMenuStrip
        Me.UpdateView()
    End Sub


#Region "Setup"
    ''' <summary>
    ''' True while the control sits in a designer, where it owns no live browser to dispose.
    ''' </summary>
    Private Function IsDesignMode() As Boolean
        Return Me.DesignMode OrElse System.ComponentModel.LicenseManager.UsageMode = System.ComponentModel.LicenseUsageMode.Designtime
    End Function

    Public Sub InitProperties()
        m_Report = New HTMLReportBuilder()
    End Sub

    ''' <summary>
    ''' Event is raised to return the rendered page in printing the report
    ''' </summary>
    Private Sub OnPrintDocumentPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles PrintDocument.BeginPrint
        m_PrintPosition = 0
    End Sub

    ''' <summary>
    ''' Event is raised to render the page in printing
    ''' </summary>
    Private Sub OnPrintDocumentPrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument.PrintPage
        m_PrintPosition = CalculatePrintPosition(m_PrintPosition, m_PrintText.Length - m_PrintPosition, e)
        e.HasMorePages = m_PrintPosition < m_PrintText.Length
    End Sub

    ''' <summary>
    ''' Event is raised when the HTML page has been fully renderered or failed to render
    ''' </summary>
    Private Sub OnBrowserDocumentCompleted(ByVal sender As Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs) Handles BrowserCtl.DocumentCompleted
        Me.IsLoading = False
        Me.UpdateLoadingState()
        RaiseEvent Loaded(Me)
    End Sub

    ''' <summary>
    ''' Event is raised to cancel a loading process
    ''' </summary>
    Private Sub OnCancelLoad(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblLoading.Click
        If Not Me.CanCancel OrElse Not Me.IsLoading Then Exit Sub
        m_Report.LoadCancelled = True
        Me.BrowserCtl.Stop()
        Me.IsLoading = False
        Me.UpdateLoadingState()
        RaiseEvent CancelLoad(Me)
    End Sub

    ''' <summary>
    ''' Event is raised to show the saving dialog of the report
    ''' </summary>
    Private Sub OnSaveClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextSaveToolStripMenuItem.Click
        Me.ShowSave()
    End Sub

    ''' <summary>
    ''' Event is raise to send a copy of the report via email
    ''' </summary>
    Private Sub OnEmailClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextCopyToolStripMenuItem.Click
        Me.EmailReport()
    End Sub

    ''' <summary>
    ''' Event is raised to show the page setup dialog
    ''' </summary>
    Private Sub OnPageSetupClick(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.ShowPageSetupDialog()
    End Sub

    ''' <summary>
    ''' Event is raised when a key is pressed
    ''' </summary>
    Private Sub OnKeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBoxCtl.KeyPress
        ' Escape cancels a report that is still loading.
        If e.KeyChar = ChrW(Keys.Escape) AndAlso Me.IsLoading Then
            Me.OnCancelLoad(sender, e)
            e.Handled = True
        End If
    End Sub

    Private Sub UpdateView()
        Me.TextBoxCtl.Visible = Me.TextView
        Me.BrowserCtl.Visible = Not Me.TextView
        Me.UpdateLoadingState()
    End Sub

#End Region

#Region "Public Methods"
    ''' <summary>
    ''' Display the page setup dialog
    ''' </summary>
    Public Sub ShowPageSetupDialog()
        Me.PageSetupDialog.Document = Me.PrintDocument
        Me.PageSetupDialog.ShowDialog(Me)
    End Sub

    Public Sub PrintPreview()
        Me.PreparePrint()
        Me.PrintPreviewDialog.Document = Me.PrintDocument
        Me.PrintPreviewDialog.ShowDialog(Me)
    End Sub

    Public Sub PrintReport() Handles TextPrintToolStripMenuItem.Click
        Me.PreparePrint()
        Me.PrintDialog.Document = Me.PrintDocument
        If Me.PrintDialog.ShowDialog(Me) = DialogResult.OK Then
            Me.PrintDocument.Print()
        End If
    End Sub

    ''' <summary>
    ''' The pages print the report as it shows in the text view.
    ''' </summary>
    Private Sub PreparePrint()
        m_PrintText = If(Me.TextBoxCtl.Text, String.Empty)
        m_PrintPosition = 0
    End Sub

    ''' <summary>
    ''' Copies the selected text, or the whole report when nothing is selected.
    ''' </summary>
    Public Sub CopyReport()
        If Me.TextBoxCtl.SelectionLength > 0 Then
            Me.TextBoxCtl.Copy()
        ElseIf Me.HasContent Then
            Clipboard.SetText(m_ReportText)
        End If
    End Sub

    Public Sub SelectAll() Handles TextSelectToolStripMenuItem.Click
        If Me.TextView Then
            Me.TextBoxCtl.SelectAll()
        ElseIf Me.BrowserCtl.Document IsNot Nothing Then
            Me.BrowserCtl.Document.ExecCommand("SelectAll", False, Nothing)
        End If
    End Sub

    Public Sub ShowSave()
        Using dialog As New SaveFileDialog()
            dialog.Filter = "HTML Files (*.htm;*.html)|*.htm;*.html|All Files (*.*)|*.*"
            dialog.FileName = If(String.IsNullOrEmpty(m_ReportFile), m_ReportTitle, IO.Path.GetFileName(m_ReportFile))
            If dialog.ShowDialog(Me) = DialogResult.OK Then
                Me.SaveAsHTMLFile(dialog.FileName)
            End If
        End Using
    End Sub

    ''' <summary>
    ''' Opens a new mail message with the report's title as subject and its text as body.
    ''' </summary>
    Public Sub EmailReport()
        If Not Me.HasContent Then Exit Sub
        Process.Start("mailto:?subject=" & Uri.EscapeDataString(m_ReportTitle) & "&body=" & Uri.EscapeDataString(Me.TextBoxCtl.Text))
    End Sub

    Public Sub SetIsLoading()
        Me.IsLoading = True
        m_Report.LoadCancelled = False
        Me.UpdateLoadingState()
    End Sub

    Private Sub UpdateLoadingState()
        Me.lblLoading.Visible = Me.IsLoading
        Me.lblEmpty.Visible = Not Me.IsLoading AndAlso Not Me.HasContent
        If Me.lblLoading.Visible Then Me.lblLoading.BringToFront()
        If Me.lblEmpty.Visible Then Me.lblEmpty.BringToFront()
    End Sub

    ''' <summary>
    ''' Shows the given HTML in the browser and its text in the text view.
    ''' </summary>
    Public Sub LoadFromString(ByVal html As String)
        m_ReportText = If(html, String.Empty)
        Me.BrowserCtl.DocumentText = html
        Me.TextBoxCtl.Text = html
    End Sub

    ''' <summary>
    ''' Lets the text view be edited (True) or makes it read-only (False).
    ''' </summary>
    Public Sub SetEditMode(ByVal editMode As Boolean)
        Me.TextBoxCtl.ReadOnly = Not editMode
    End Sub

    Public Overridable Sub Clear()
        Me.Reset()
    End Sub

    ''' <summary>
    ''' Shows the report: HTML text, or the file that a path names.
    ''' </summary>
    Public Sub LoadHTML(ByVal html As String)
        If Not String.IsNullOrEmpty(html) AndAlso html.IndexOf("<"c) < 0 AndAlso IO.File.Exists(html) Then
            m_ReportFile = html
            html = IO.File.ReadAllText(html)
        End If
        m_ReportText = If(html, String.Empty)
        Me.TextBoxCtl.Text = m_ReportText
        Me.IsLoading = Not Me.TextView
        If Not Me.TextView Then Me.BrowserCtl.DocumentText = m_ReportText
        Me.UpdateView()
        If Me.TextView Then RaiseEvent Loaded(Me)
    End Sub

    ''' <summary>
    ''' Empties the view and the report it shows.
    ''' </summary>
    Public Sub Reset()
        Me.ResetView()
    End Sub

    Public Sub SaveAsHTMLFile(ByVal filename As String)
        IO.File.WriteAllText(filename, m_ReportText)
        m_ReportFile = filename
    End Sub

    ''' <summary>
    ''' Opens the report in Microsoft Word.
    ''' </summary>
    Public Sub LoadInWord()
        MIROVAN.UtilityLibrary.HTMLtoDOCX.OpenHTML(m_ReportText)
    End Sub

#End Region

#Region "Methods"
    Private Sub ResetView()
        m_ReportText = String.Empty
        m_ReportFile = String.Empty
        Me.TextBoxCtl.Clear()
        If Me.BrowserCtl.Document IsNot Nothing Then Me.BrowserCtl.DocumentText = String.Empty
        Me.IsLoading = False
        Me.UpdateView()
    End Sub

    ''' <summary>
    ''' Event is raised to validate the current panel and page
    ''' </summary>
    Private Sub OnValidatePanel(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.UpdateView()
    End Sub

    ''' <summary>
    ''' Prints as much of the text from start as fits the page and returns where the next page starts.
    ''' </summary>
    Private Function CalculatePrintPosition(ByVal start As Integer, ByVal length As Integer, ByVal args As System.Drawing.Printing.PrintPageEventArgs) As Integer
        If length <= 0 Then Return start
        Dim charsFitted As Integer
        Dim linesFilled As Integer
        Dim text As String = m_PrintText.Substring(start, length)
        Dim area As New SizeF(args.MarginBounds.Width, args.MarginBounds.Height)
        Using format As New StringFormat()
            args.Graphics.MeasureString(text, Me.TextBoxCtl.Font, area, format, charsFitted, linesFilled)
            args.Graphics.DrawString(text.Substring(0, charsFitted), Me.TextBoxCtl.Font, Brushes.Black, args.MarginBounds, format)
        End Using
        Return start + Math.Max(charsFitted, 1)
    End Function

    ''' <summary>
    ''' Event is raised to move to previous page
    ''' </summary>
    Private Sub OnPreviousPage(ByVal sender As Object, ByVal e As System.EventArgs)
        If Me.BrowserCtl.CanGoBack Then Me.BrowserCtl.GoBack()
    End Sub

    ''' <summary>
    ''' Event is raised to copy the report to another location
    ''' </summary>
    Private Sub OnCopyClick(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.CopyReport()
    End Sub

    ''' <summary>
    ''' Event is raised to show a cancel dialog
    ''' </summary>
    Private Sub OnCancelClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles CancelToolStripMenuItem.Click
        If Not Me.IsLoading Then Exit Sub
        If MessageBox.Show("Cancel loading the report?", "Cancel", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
            Me.OnCancelLoad(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Event is raised to show the print preview dialog
    ''' </summary>
    Private Sub OnPrintPreviewClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextPreviewToolStripMenuItem.Click
        Me.PrintPreview()
    End Sub

    Private Sub OnBrowserNavigated(ByVal sender As Object, ByVal e As System.Windows.Forms.WebBrowserNavigatedEventArgs) Handles BrowserCtl.Navigated
        RaiseEvent Navigated(Me)
    End Sub
    ''' <summary>
    ''' Gives the focus to the view that shows the report.
    ''' </summary>
    Public Sub SuperFocus()
        If Me.TextView Then Me.TextBoxCtl.Focus() Else Me.BrowserCtl.Focus()
    End Sub
#End Region

End Class

''' <summary>
''' How an HTMLReportBase shows its report: in the browser, or as text.
''' </summary>
Public Enum DesignerMode
    Viewer
    ContentEditor
End Enum

''' <summary>
''' The text view of an HTMLReportBase: a RichTextBox that searches its text.
''' </summary>
Public Class HTMLReportTextBox
    Inherits System.Windows.Forms.RichTextBox

    ''' <summary>
    ''' Whether spelling is to be checked; kept for the callers, as the RichTextBox has no spell checker.
    ''' </summary>
    Public Property EnableSpellCheck As Boolean

    ''' <summary>
    ''' Finds the text from the caret onwards (or backwards) and selects it; False when it is not found.
    ''' </summary>
    Public Function Search(ByVal text As String, ByVal matchCase As Boolean, ByVal wholeWord As Boolean, ByVal backwards As Boolean) As Boolean
        If String.IsNullOrEmpty(text) Then Return False
        Dim options As RichTextBoxFinds = RichTextBoxFinds.None
        If matchCase Then options = options Or RichTextBoxFinds.MatchCase
        If wholeWord Then options = options Or RichTextBoxFinds.WholeWord
        Dim found As Integer
        If backwards Then
            found = Me.Find(text, 0, Me.SelectionStart, options Or RichTextBoxFinds.Reverse)
        Else
            found = Me.Find(text, Math.Min(Me.SelectionStart + Me.SelectionLength, Me.TextLength), options)
        End If
        Return found >= 0
    End Function

End Class

End Namespace
