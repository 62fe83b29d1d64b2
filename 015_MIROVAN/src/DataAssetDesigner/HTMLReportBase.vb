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

#Region "Properties"
    Public ReadOnly Property Report As HTMLReportBuilder
        Get

        End Get
    End Property
    Public Property CanCancel As Boolean = True
    Public ReadOnly Property Browser As WebBrowser
        Get

        End Get
    End Property
    Public ReadOnly Property Document As HtmlDocument
        Get

        End Get
    End Property
    Public ReadOnly Property HasContent As Boolean
        Get

        End Get
    End Property
    Public Property TextView As Boolean = True
    Public ReadOnly Property ReportText As String
        Get

        End Get
    End Property
    ''' <summary>
    ''' A new instance counts as loading until something sets this to False.
    ''' </summary>
    Public Property IsLoading As Boolean = True
    Public Property ReportFile As String
        Get

        End Get
        Set(ByVal value As String)

        End Set
    End Property
    Public Property ReportTitle As String
        Get

        End Get
        Set(ByVal value As String)

        End Set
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
    End Sub


#Region "Setup"
    ''' <summary>
    ''' True while the control sits in a designer, where it owns no live browser to dispose.
    ''' </summary>
    Private Function IsDesignMode() As Boolean
        Return Me.DesignMode OrElse System.ComponentModel.LicenseManager.UsageMode = System.ComponentModel.LicenseUsageMode.Designtime
    End Function

    Public Sub InitProperties()

    End Sub

    ''' <summary>
    ''' Event is raised to return the rendered page in printing the report
    ''' </summary>
    Private Sub OnPrintDocumentPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs)

    End Sub

    ''' <summary>
    ''' Event is raised to render the page in printing
    ''' </summary>
    Private Sub OnPrintDocumentPrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs)

    End Sub

    ''' <summary>
    ''' Event is raised when the HTML page has been fully renderered or failed to render
    ''' </summary>
    Private Sub OnBrowserDocumentCompleted(ByVal sender As Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs)

    End Sub

    ''' <summary>
    ''' Event is raised to cancel a loading process
    ''' </summary>
    Private Sub OnCancelLoad(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Event is raised to show the saving dialog of the report
    ''' </summary>
    Private Sub OnSaveClick(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Event is raise to send a copy of the report via email
    ''' </summary>
    Private Sub OnEmailClick(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Event is raised to show the page setup dialog
    ''' </summary>
    Private Sub OnPageSetupClick(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Event is raised when a key is pressed
    ''' </summary>
    Private Sub OnKeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)

    End Sub

    Private Sub UpdateView()

    End Sub

#End Region

#Region "Public Methods"
    ''' <summary>
    ''' Display the page setup dialog
    ''' </summary>
    Public Sub ShowPageSetupDialog()

    End Sub

    Public Sub PrintPreview()

    End Sub

    Public Sub PrintReport()

    End Sub

    Private Sub PreparePrint()

    End Sub

    Public Sub CopyReport()

    End Sub

    Public Sub SelectAll()

    End Sub

    Public Sub ShowSave()

    End Sub

    Public Sub EmailReport()

    End Sub

    Public Sub SetIsLoading()

    End Sub

    Private Sub UpdateLoadingState()

    End Sub

    ''' <summary>
    ''' Shows the given HTML in the browser and its text in the text view.
    ''' </summary>
    Public Sub LoadFromString(ByVal html As String)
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

    End Sub

#End Region

#Region "Methods"
    Private Sub ResetView()

    End Sub

    ''' <summary>
    ''' Event is raised to validate the current panel and page
    ''' </summary>
    Private Sub OnValidatePanel(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Function CalculatePrintPosition(ByVal start As Integer, ByVal length As Integer, ByVal args As System.Drawing.Printing.PrintPageEventArgs) As Integer

    End Function

    ''' <summary>
    ''' Event is raised to move to previous page
    ''' </summary>
    Private Sub OnPreviousPage(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Event is raised to copy the report to another location
    ''' </summary>
    Private Sub OnCopyClick(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Event is raised to show a cancel dialog
    ''' </summary>
    Private Sub OnCancelClick(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Event is raised to show the print preview dialog
    ''' </summary>
    Private Sub OnPrintPreviewClick(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub OnBrowserNavigated(ByVal sender As Object, ByVal e As System.Windows.Forms.WebBrowserNavigatedEventArgs)

    End Sub
    Public Sub SuperFocus()

    End Sub
#End Region

End Class
End Namespace
