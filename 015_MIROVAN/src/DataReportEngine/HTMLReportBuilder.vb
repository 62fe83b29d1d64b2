' Builds an HTML table from a DataTable. When the table configuration asks for paged printing, it
' also writes that table page by page into numbered files next to the report file. GetHTMLReport
' loads the data and falls back to a new TableRow, and to one column per data column, when no
' configuration is set. It then seeds the content with the TABLEBASE marker and calls
' LoadTableBase. LoadTableBase renders the optional header row once and adds one row per data row.
' It flushes each finished page through WriteFile into the file named by GetNextDefaultFile, then
' swaps the marker for the whole table. Page numbering and the base file name live in fields, so
' they carry over between builds on the same instance.
Imports System.IO
Namespace DataReportEngine
Public Class HTMLReportBuilder
    Inherits EngineClassBase
#Region "Variables"
    Private _loadCancelled As Boolean   'Flag for Cancelled ReLoad of Data
    Private _loaded As Boolean          'Flag for ReBuild
    Private _dirty As Boolean           'Flag for Conversion
    Private _loading As Boolean         'Flag for Data Loading
    Private _data As System.Data.DataTable 'The Data used by Report
    Private _content As String          'The Report Content
    Private _header As String           'The Report Header
    Private _footer As String           'The Report Footer
    Private _title As String            'The Report Title
    Private _align As TableRow.HAlign   'The Report Content Alignment
    Private _css As String              'The Report CSS
    Private _cssFile As String          'The Report CSS File
    Private _headerInc As String        'The Report Header Include File
    Private _builder As System.Text.StringBuilder 'The Page written by WriteFile
    Private _footerInc As String        'The Report Footer Include File
    Private _deleteOnExit As Boolean    'Flag for Deleting the File on Epic Fail
    Private _rowsPerPage As Short       'Paging Variable
    Private _file As String             'The ReportFile
    Private _rowCurrent As TableRow     'Paging Variable
    Private _displayHeadings As Boolean 'Paging Variable
    Private _pdfSettings As ContentConvertor.PDFDocument.Settings 'Paging Variable
    Private tableBase As TableRow        'The Report Table Configuration
    Private _stream As IO.FileStream      'The open Report File
    Private _baseFile As String           'The Report File the page files are numbered after
    ''' <summary>
    ''' Starts at 0 and is raised before use, so the first page file gets the suffix _1.
    ''' </summary>
    Private _page As Integer              'The last page file number
#End Region
#Region "Properties"
    ''' <summary>
    ''' LoadTableBase reassigns this to each page file in turn, so after a build it names the last
    ''' page file, not the name set here.
    ''' </summary>
    Public Property ReportFile() As String
        Get
            Return _file
        End Get
        Set(ByVal value As String)
            _file = value
        End Set
    End Property
    Public Property DeleteReportOnExit() As Boolean
        Get
            Return _deleteOnExit
        End Get
        Set(ByVal value As Boolean)
            _deleteOnExit = value
        End Set
    End Property
    Public Property RowsPerPage() As Short
        Get
            Return _rowsPerPage
        End Get
        Set(ByVal value As Short)
            _rowsPerPage = value
        End Set
    End Property
    Public Property Title() As String
        Get
            Return _title
        End Get
        Set(ByVal value As String)
            _title = value
        End Set
    End Property
    Public Property TableConfig() As TableRow
        Get
            Return tableBase
        End Get
        Set(ByVal value As TableRow)
            tableBase = value
        End Set
    End Property
    Public Property LoadCancelled() As Boolean
        Get
            Return _loadCancelled
        End Get
        Set(ByVal value As Boolean)
            _loadCancelled = value
        End Set
    End Property
    Public Property PDFSettings() As ContentConvertor.PDFDocument.Settings
        Get
            Return _pdfSettings
        End Get
        Set(ByVal value As ContentConvertor.PDFDocument.Settings)
            _pdfSettings = value
        End Set
    End Property
#End Region
#Region "Construction and Destruction"
    Public Sub New()
        MyBase.New()
        _loaded = False         'Flag for ReBuild
        _dirty = False          'Flag for Conversion
        ' Starts as HTMLReport.html in the user's temporary folder; GetNextDefaultFile numbers its
        ' page files after this name.
        _file = GetDefaultFilename()
    End Sub
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
        End If
    End Sub
#End Region
#Region "Report Properties"
    Public Property DataTable() As System.Data.DataTable
        Get
            Return _data
        End Get
        Set(ByVal value As System.Data.DataTable)
            _data = value
        End Set
    End Property
    Public Property HeaderIncFile() As String
        Get
            Return _headerInc
        End Get
        Set(ByVal value As String)
            _headerInc = value
        End Set
    End Property
    Public Property FooterIncFile() As String
        Get
            Return _footerInc
        End Get
        Set(ByVal value As String)
            _footerInc = value
        End Set
    End Property
    Public Property Header() As String
        Get
            Return _header
        End Get
        Set(ByVal value As String)
            _header = value
        End Set
    End Property
    Public Property Footer() As String
        Get
            Return _footer
        End Get
        Set(ByVal value As String)
            _footer = value
        End Set
    End Property
    Public Property TableAlign() As TableRow.HAlign
        Get
            Return _align
        End Get
        Set(ByVal value As TableRow.HAlign)
            _align = value
        End Set
    End Property
    Public Property CSS() As String
        Get
            Return _css
        End Get
        Set(ByVal value As String)
            _css = value
        End Set
    End Property
    Public Property CSSFile() As String
        Get
            Return _cssFile
        End Get
        Set(ByVal value As String)
            _cssFile = value
        End Set
    End Property
    Public Property Content() As String
        Get
            Return _content
        End Get
        Set(ByVal value As String)
            _content = value
        End Set
    End Property
#End Region
#Region "Public Methods"
    ''' <summary>
    ''' With overwrite False and the file already there, no stream is opened and _stream keeps its
    ''' previous value.
    ''' </summary>
    Public Sub OpenReport(Optional ByVal overwrite As Boolean = True)
        If System.IO.File.Exists(_file) Then
            If Not overwrite Then Return
            System.IO.File.Delete(_file)
        End If
        ' CreateNew throws if the file exists, which is why an existing file is deleted first.
        _stream = System.IO.File.Open(_file, IO.FileMode.CreateNew, IO.FileAccess.ReadWrite)
    End Sub
    Public Sub PrintCSS()
    End Sub
    Public Sub ClearFile()
    End Sub
    Public Sub WriteFile()
        ' Replaces the whole file with the page text; _builder must already hold a page, which
        ' only LoadTableBase sets up.
        System.IO.File.WriteAllText(_file, _builder.ToString())
    End Sub
    Public Sub CloseReport()
    End Sub
    Public Sub Clear()
    End Sub
    Public Sub ClearContent()
    End Sub
    Public Sub WriteLine(ByVal text As String)
    End Sub
    Public Sub LoadData(Optional ByVal data As System.Data.DataTable = Nothing)
        ' Passing Nothing keeps the table loaded earlier; _loaded then tells whether any table is
        ' present at all.
        If data IsNot Nothing Then _data = data
        _loaded = _data IsNot Nothing
    End Sub
    Public Sub BuildReport(ByVal tableBase As TableRow, ByVal rowsBase As TableRows, Optional ByVal ShowHeaders As Boolean = True)
    End Sub
    Public Sub Initialize()
    End Sub
    Public Sub SetDefaultFile()
    End Sub
    Public Function GetFileContent(ByVal path As String) As String
        GetFileContent = ""
    End Function
    ''' <summary>
    ''' Renders the table into three pieces. headerBuilder holds the heading row, reused at the top
    ''' of every page. bodyBuilder holds all data rows plus, when paged, the close and reopen markup
    ''' at each break. _builder holds the page being written. pageStart marks where the current page
    ''' begins inside bodyBuilder.
    ''' </summary>
    Private Sub LoadTableBase(ByVal rowBase As TableRow, ByVal rowsBase As TableColumns, ByVal showHeaders As Boolean)
        Dim headerBuilder As New System.Text.StringBuilder
        Dim footerBuilder As New System.Text.StringBuilder
        Dim tableBuilder As New System.Text.StringBuilder
        Dim bodyBuilder As New System.Text.StringBuilder
        Dim rowBuilder As New System.Text.StringBuilder
        Dim rowsTotal As Integer
        Dim rowsCurrent As Integer
        Dim rowCurrent As Integer
        Dim noPageBreak As Boolean
        Dim pageStart As Integer
        rowsTotal = 0
        If _data IsNot Nothing Then
            rowsTotal = _data.Rows.Count
        End If
        rowsCurrent = 0
        ' Starts a new page file number for this build, so the first page goes to _1 (or to the
        ' next number if an earlier build already used some).
        _file = GetNextDefaultFile()
        If showHeaders Then
            ' Only visible columns get a heading cell; the Tag, when set, is written as the
            ' heading in place of the Heading text.
            headerBuilder.AppendFormat("<tr valign={0} class='{1}'>", rowBase.VerticalAlign, rowBase.CSSClass)
            For Each column As ReportDataTableColumn In rowsBase.Where(Function(x) x.Visible)
                headerBuilder.AppendFormat("<th align='{0}' valign={1} class='{2}'>", column.Align, column.VerticalAlign, column.CSSClass)
                headerBuilder.AppendLine()
                If String.IsNullOrEmpty(column.Tag) Then
                    headerBuilder.AppendLine(column.Heading) 'Transform Text
                Else
                    headerBuilder.AppendLine(column.Tag)
                End If
                headerBuilder.AppendLine("</th>")
            Next
            headerBuilder.AppendLine("</tr>")
        End If
        ' The first page opens with the table tag and heading row directly in _builder; later
        ' pages carry that markup inside bodyBuilder instead.
        _builder = New System.Text.StringBuilder().AppendFormat("<table title='{0}' align='{1}' valign={2} class='{3}'>", rowBase.Heading, rowBase.HorizontalAlign, rowBase.VerticalAlign, rowBase.CSSClass).AppendLine().AppendLine(headerBuilder.ToString())
        If _data IsNot Nothing Then
            For Each row As DataRow In _data.Rows
                rowsCurrent += 1
                ' Example with RowsPerPage 2 and five rows. Rows 1 and 2 go onto page one. Row 3
                ' finds rowCurrent at 2, so page one is closed and written to _1. Row 4 follows
                ' row 3, and row 5 triggers the second write to _2. Row 5 is then written to _3
                ' after the loop.
                If rowBase.PagedPrint Then
                    noPageBreak = (rowCurrent >= _rowsPerPage OrElse rowsCurrent = rowsTotal)
                    ' rowCurrent counts rows on the current page and rowsCurrent counts rows
                    ' overall. With RowsPerPage at 0 or below, this is true before every row, so
                    ' page one holds only the heading and each later page holds one row.
                    If rowCurrent >= _rowsPerPage Then
                        'Write Footer
                        bodyBuilder.AppendLine("</table>")
                        'Create Page
                        _builder.Append(bodyBuilder.ToString(pageStart, bodyBuilder.Length - pageStart))
                        WriteFile()
                        'Increment Page
                        _file = GetNextDefaultFile()
                        'Start New Page
                        rowCurrent = 0
                        ' A fresh builder for the next page; its opening table tag and heading row
                        ' go into bodyBuilder at pageStart, not into _builder.
                        _builder = New System.Text.StringBuilder
                        ' Recorded before the new table tag is added, so the next page's slice
                        ' includes its own opening markup.
                        pageStart = bodyBuilder.Length
                        bodyBuilder.AppendFormat("<table title='{0}' align='{1}' valign={2} class='{3}'>", rowBase.Heading, rowBase.HorizontalAlign, rowBase.VerticalAlign, rowBase.CSSClass).AppendLine()
                        bodyBuilder.AppendLine(headerBuilder.ToString())
                    Else
                        noPageBreak = False
                    End If
                End If
                rowBuilder = New System.Text.StringBuilder
                rowBuilder.AppendFormat("<tr valign={0} class='{1}'>", rowBase.VerticalAlign, rowBase.CSSClass)
                rowBuilder.AppendLine()
                rowCurrent += 1
                For Each column As ReportDataTableColumn In rowsBase.Where(Function(x) x.Visible)
                    rowBuilder.AppendFormat("<td align='{0}' valign={1} class='{2}'>", column.Align, column.VerticalAlign, column.CSSClass)
                    rowBuilder.AppendLine()
                    ' Cell text comes from the data row's column of the same name, HTML encoded.
                    rowBuilder.AppendLine(BuildString(row, column)) 'Transform Text
                    rowBuilder.AppendLine("</td>")
                Next
                rowBuilder.AppendLine("</tr>")
                bodyBuilder.AppendLine(rowBuilder.ToString)
            Next
            ' The last page is written with the rows after the last break.
            If rowBase.PagedPrint Then
                ' Here the closing tag is added to _builder only, not to bodyBuilder, after the
                ' remaining rows since the last break.
                _builder.Append(bodyBuilder.ToString(pageStart, bodyBuilder.Length - pageStart)).AppendLine("</table>")
                WriteFile()
            End If
        End If
        ' The full table wraps every row in bodyBuilder, so with paging it also contains the close
        ' and reopen markup of each page break.
        tableBuilder.AppendFormat("<table title='{0}' align='{1}' valign={2} class='{3}'>", rowBase.Heading, rowBase.HorizontalAlign, rowBase.VerticalAlign, rowBase.CSSClass)
        tableBuilder.AppendLine()
        tableBuilder.AppendLine(headerBuilder.ToString())
        tableBuilder.AppendLine(bodyBuilder.ToString())
        tableBuilder.AppendLine("</table>")
        ' Replaces every TABLEBASE marker in the content; with content Nothing the result stays
        ' Nothing.
        _content = ReplaceVariable(_content, "TABLEBASE", tableBuilder.ToString())
    End Sub
    Public Sub SaveFile(ByVal path As String)
    End Sub
    Public Function GetHTMLReport(Optional ByVal ShowHeaders As Boolean = True, Optional ByVal Alignment As TableRow.HAlign = TableRow.HAlign.Center) As String
        ' _data is a DataTable, so this goes to the DataTable overload and re-renders the table
        ' already loaded.
        GetHTMLReport = GetHTMLReport(_data, ShowHeaders, Alignment)
    End Function
    Public Function GetHTMLReport(ByVal data As DataSet, Optional ByVal showHeaders As Boolean = True, Optional ByVal objAlignment As TableRow.HAlign = TableRow.HAlign.Center) As String
        ' Renders each table in turn and joins the results in table order. Each call reloads _data
        ' and reuses the same page numbering, so paged tables write to consecutive numbered files.
        ' An empty set gives an empty string.
        GetHTMLReport = String.Concat(data.Tables.Cast(Of System.Data.DataTable)().Select(Function(table) GetHTMLReport(table, showHeaders, objAlignment)))
    End Function
    Public Function GetHTMLReport(ByVal data As System.Data.DataTable, Optional ByVal showHeaders As Boolean = True, Optional ByVal objAlignment As TableRow.HAlign = TableRow.HAlign.Center) As String
        LoadData(data)
        ' When TableConfig is set, that same object is changed below, so its alignment and any
        ' heading filled in here remain on it for later calls.
        Dim rowBase As TableRow = If(tableBase, New TableRow())
        rowBase.HorizontalAlign = objAlignment
        ' The title wins over the table name. Once a heading is set, later tables keep it, because
        ' the check only fills an empty heading.
        If String.IsNullOrEmpty(rowBase.Heading) Then rowBase.Heading = If(_title, _data.TableName)
        Dim columns As TableColumns = rowBase.Columns
        ' Without configured columns, every data column is shown, named after the column, with the
        ' field header from the row configuration when it has one.
        If columns Is Nothing Then
            columns = New TableColumns()
            For Each dataColumn As System.Data.DataColumn In _data.Columns
                Dim column As New ReportDataTableColumn With {.Name = dataColumn.ColumnName}
                If rowBase.GetHeaderForField(dataColumn.ColumnName) IsNot Nothing Then column.HeaderText = rowBase.GetHeaderForField(dataColumn.ColumnName)
                columns.Add(column)
            Next
        End If
        ' The content is just the marker, so the returned report is exactly the rendered table.
        _content = "<!--TABLEBASE-->"
        LoadTableBase(rowBase, columns, showHeaders)
        GetHTMLReport = _content
    End Function

    Public Sub SavePDF(ByVal path As String, Optional ByVal sysOpen As Boolean = False)
    End Sub
#End Region
#Region "Private Methods"
    ''' <summary>
    ''' The report file in the temporary folder that a new builder writes to.
    ''' </summary>
    Private Shared Function GetDefaultFilename() As String
        Return IO.Path.Combine(IO.Path.GetTempPath(), "HTMLReport.html")
    End Function
    ''' <summary>
    ''' The file of the next page: the report file's name numbered with the page (HTMLReport_1.html,
    ''' HTMLReport_2.html, ...).
    ''' </summary>
    Private Function GetNextDefaultFile() As String
        ' The base is fixed on the first call. Later reassignments of _file to page names
        ' therefore do not produce names like HTMLReport_1_2.html.
        If _baseFile Is Nothing Then _baseFile = If(String.IsNullOrEmpty(_file), GetDefaultFilename(), _file)
        _page += 1
        ' Example: with a base of C:\Temp\HTMLReport.html and _page going from 0 to 1, the result
        ' is C:\Temp\HTMLReport_1.html.
        Return IO.Path.Combine(IO.Path.GetDirectoryName(_baseFile), IO.Path.GetFileNameWithoutExtension(_baseFile) & "_" & _page.ToString() & IO.Path.GetExtension(_baseFile))
    End Function
    ''' <summary>
    ''' The cell text of the data row for the column (its value in the row's column of the same
    ''' name, HTML encoded); empty when the row has no such column.
    ''' </summary>
    Private Shared Function BuildString(ByVal row As DataRow, ByVal column As ReportDataTableColumn) As String
        ' A missing row, column or matching column name gives empty text instead of an error.
        If row Is Nothing OrElse column Is Nothing OrElse Not row.Table.Columns.Contains(column.Name) Then Return String.Empty
        Return System.Net.WebUtility.HtmlEncode(Convert.ToString(row(column.Name), Globalization.CultureInfo.CurrentCulture))
    End Function
    ''' <summary>
    ''' The content with the variable's marker (an HTML comment of its name, &lt;!--NAME--&gt;)
    ''' replaced by the value.
    ''' </summary>
    Private Shared Function ReplaceVariable(ByVal content As String, ByVal name As String, ByVal value As String) As String
        If content Is Nothing Then Return Nothing
        ' Example: the name TABLEBASE matches the text <!--TABLEBASE-->, and every occurrence is
        ' replaced.
        Return content.Replace("<!--" & name & "-->", value)
    End Function
#End Region
End Class
End Namespace
