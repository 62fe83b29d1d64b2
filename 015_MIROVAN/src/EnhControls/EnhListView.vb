Imports System.Drawing.Printing
Namespace EnhControls
Public Class EnhListView
    Inherits ListViewClassBass

    Private m_the_rows_per_page As Integer  ' The number of rows on each page.
    Private m_total_pages As Integer  ' The total number of pages.
    Private m_page_no As Integer     ' The page on which we are is printing.
    Private m_want_gridlines As Boolean  ' True to draw gridlines.
    Private m_want_checkboxes As Boolean ' True to draw checkboxes.
    Private m_header_height As Single  ' The height of the page header.
    Private m_column_widths() As Single  ' The column widths.
    Private m_row_height As Single  ' The height of each row.
    Private m_title_font As String
    Private m_fit_to_page As Boolean
    Public Property ShowStatusStrip() As Boolean
    Public Property ShowCheckedCount() As Boolean
    ''' <summary>
    ''' Preview and print each raise BeginPrint, so the page counter is reset here; otherwise a
    ''' second run would start past the last page.
    ''' </summary>
    Private Sub PrintDocument1_BeginPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs)
        ' Get the printing parameters.
        m_want_gridlines = ClassListviewPrinter.GetValueFromPrinterState("want_gridlines", "true")
        m_want_checkboxes = ClassListviewPrinter.GetValueFromPrinterState("want_checkboxes", "true")
        m_column_widths = ClassListviewPrinter.StringsToSingles(ClassListviewPrinter.GetValueFromPrinterState("column_widths", ""))
        ' The defaults passed in are used only when the printer state has no value for that name.
        m_fit_to_page = ClassListviewPrinter.GetValueFromPrinterState("fit_to_page", "true")
        m_total_pages = PageCount()
        ' Start on the first page.
        m_page_no = 0
    End Sub
    ' Print on a page.
    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        ' Make a RectangleF for the page margin bounds.
        Dim pagebounds_f As New RectangleF(e.MarginBounds.X, e.MarginBounds.Y, e.MarginBounds.Width, e.MarginBounds.Height)
        ' Print this page.
        ClassListviewPrinter.PrintPage(Me, m_page_no, e.Graphics, pagebounds_f, m_the_rows_per_page, lsvItems.Columns.Count, m_want_gridlines, _
            m_want_checkboxes, Me.ShowCheckedCount, m_header_height, m_column_widths, m_row_height, m_title_font)
        ' Go to the next page.
        m_page_no += 1
        ' See if we are done.
        e.HasMorePages = (m_page_no < m_total_pages)
    End Sub
    ' Find the total number of pages.
    Private Function PageCount() As Integer
        ' See how many items fit on a page.
        m_the_rows_per_page = ClassListviewPrinter.GetRowsPerPage(lsvItems.Columns.Count, m_want_gridlines, m_want_checkboxes, _
            Me.ShowCheckedCount, m_header_height, m_row_height, m_title_font)
        ' TotalPages rounded up.
        Return (lsvItems.Items.Count + m_the_rows_per_page - 1) \ m_the_rows_per_page
    End Function
    ' Return the item at this index.
    Private Function GetListItem(ByVal index As Integer) As ListViewItem
        ' The index must be between 0 and Items.Count - 1.
        Return lsvItems.Items(index)
    End Function
    ' Make sure we have page setup info for this printer and document.
    Private Sub CheckPageSetup()
    End Sub
    ' Prepare to print.
#Region "---- PRINTING ------"

    Public Sub PageSetup()
        ' The dialog edits the page settings of this document, so later previews and prints use
        ' what the user chose.
        PageSetupDialog1.Document = PrintDocument1
        PageSetupDialog1.ShowDialog()
    End Sub
    Public Sub ClearPreview()
        ' Each control is disposed on its own, and a failure on one is swallowed so the rest are
        ' still tried.
        For Each ctl As Control In Me.PrintPreviewDialog1.Controls
            Try
                ctl.Dispose()
            Catch

            End Try

        Next ctl
    End Sub

    Public Sub PrintPreview()
        ' A copy count of zero or less is raised to 1 before the document is used.
        If PrintDocument1.PrinterSettings.Copies <= 0 Then
            PrintDocument1.PrinterSettings.Copies = 1
        End If
        ' The dialog is built again if it was set to Nothing.
        If PrintPreviewDialog1 Is Nothing Then
            PrintPreviewDialog1 = New PrintPreviewDialog
            ClearPreview()
        End If

        PrintPreviewDialog1.ClientSize = New System.Drawing.Size(400, 300)
        PrintPreviewDialog1.Location = New System.Drawing.Point(29, 29)
        PrintPreviewDialog1.Name = "PrintPreviewDialog1"
        PrintPreviewDialog1.Document = PrintDocument1
        PrintPreviewDialog1.ShowDialog()
    End Sub
    Public Sub Print()
        If PrintDocument1.PrinterSettings.Copies <= 0 Then
            PrintDocument1.PrinterSettings.Copies = 1
        End If
        PrintDialog1.AllowSelection = True
        PrintDialog1.AllowSomePages = True
        PrintDialog1.Document = PrintDocument1
        ' The document prints only when the user confirms; Cancel prints nothing.
        If PrintDialog1.ShowDialog = DialogResult.OK Then
            PrintDocument1.Print()
        End If
    End Sub
#End Region
    Public Property FitToPage() As Boolean
        Get
            Return m_fit_to_page
        End Get
        Set(ByVal value As Boolean)
            m_fit_to_page = value
        End Set
    End Property
    ''' <summary>
    ''' The title text is kept in m_title_font and passed unchanged to the page layout and page
    ''' count.
    ''' </summary>
    Public Property Title() As String
        Get
            Return m_title_font
        End Get
        Set(ByVal Value As String)
            m_title_font = Value
        End Set
    End Property
    Public Sub SetStatusStrip()
        Dim lbl As ToolStripLabel
        ' The first strip item is the status label built in InitializeComponent; a strip with no
        ' items throws here.
        lbl = Me.ListStatusStrip.Items(0)
        lbl.Text = "Use the Print Preview and Print Options from the Right Click Menu!"
    End Sub
    Public Sub SetStatusStrip(ByVal CustomText As String)
        Dim lbl As ToolStripLabel
        lbl = Me.ListStatusStrip.Items(0)
        lbl.Text = CustomText
    End Sub
    Private Sub pv_PrintItem(ByVal sender As System.Object, ByVal e As System.EventArgs)


    End Sub

    Public Sub New()
        InitializeComponent()
        ' PrintDocument1 is not declared WithEvents, so its handlers are attached by hand, and
        ' only after InitializeComponent has created it.
        AddHandler PrintDocument1.BeginPrint, AddressOf PrintDocument1_BeginPrint
        AddHandler PrintDocument1.PrintPage, AddressOf PrintDocument1_PrintPage
        AddHandler ListView.ItemChecked, AddressOf EnhListView_ItemChecked
    End Sub
    Private Sub ApplicationSpecificListView_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed

    End Sub
    Public Sub Focus()


    End Sub


    Private Sub TypeItem(ByVal sender As System.Object, ByVal e As System.EventArgs)


    End Sub

    Private Sub ApplicationSpecificListView_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint

    End Sub

    Private Sub EnhListView_ItemChecked(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckedEventArgs)
        RefreshStatus()
    End Sub

    ''' <summary>
    ''' The status strip counts the items, and the checked ones when ShowCheckedCount is set:
    ''' "3 Items, 1 Checked".
    ''' </summary>
    Public Sub RefreshStatus()
        SetStatusStrip(ListView.Items.Count & " " & "Item".Pluralize(ListView.Items.Count) & _
            If(ShowCheckedCount, ", " & ItemsCheckedCount() & " Checked", ""))
    End Sub
    Public Overloads Sub Sort()
        ListView.Sort()
    End Sub
    Public Overloads Sub Sort(ByVal sortOrder As System.Windows.Forms.SortOrder)
        Sort(0, sortOrder)
    End Sub
    Public Overloads Sub Sort(ByVal column As Integer, ByVal sortOrder As System.Windows.Forms.SortOrder)
        ListView.ListViewItemSorter = New ListViewSorter(column, sortOrder)
        ListView.Sort()
    End Sub
End Class
End Namespace
