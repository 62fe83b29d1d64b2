' Renders a report data table as an HTML table string and holds the settings a property grid and
' XML serializer work with. ToOutput takes a list of DataRows and chooses the columns to show: the
' visible configured columns, or every column of the source table when none are configured. It
' writes one header row through BuildHeaderCell, then one row per DataRow through BuildCell,
' passing each value through GetFieldFormatted first. GetFieldFormatted looks up a named data
' format on the owning report. HTML encoding happens only inside the cell builders, so callers
' hand them raw text.
Imports System
Imports System.Collections
Imports System.Collections.Generic
Imports System.Data
Imports System.Drawing
Imports System.ComponentModel
Imports System.ComponentModel.Design
Imports System.Linq
Imports System.Windows.Forms
Imports System.Xml.Serialization
Imports MIROVAN.Data
Imports MIROVAN.DataReportEngine.HTML

Namespace DataReportEngine

    ''' <summary>
    ''' XmlRoot and XmlType fix the serialized element and type name to ReportDataTabling whatever
    ''' the class is renamed to, and the TypeConverter hands property-grid display of an instance to
    ''' ReportDataTablePropertiesConverter.
    ''' </summary>
    <XmlRoot("ReportDataTabling"), XmlType(TypeName:="ReportDataTabling"), Serializable(), TypeConverter(GetType(ReportDataTablePropertiesConverter))>
    Public Class ReportDataTabling
        Inherits ReportDataTableBase

#Region "  Class Member Declarations  "
        Private _Option1 As Boolean
        Private _Option2 As Boolean
        Private _Option3 As Boolean
        Private _Count1 As Integer
        Private _Option4 As Boolean
        Private _Option5 As Boolean
        Private _DataFormat1 As ReportDataFormats
        Private _HeaderCellStyling As ReportTableCellStyling = Nothing
        Private _Option6 As Boolean
        Private _TableCellStyling As ReportTableCellStyling = Nothing
        Private _Option7 As Boolean
        Private _Option8 As Boolean
        Private _DataFormat2 As ReportDataFormats
        Private _Option9 As Boolean
        Private _Count2 As Integer
        Private _Count3 As Integer
        ''' <summary>
        ''' Backing store for TableColumns; it starts as Nothing, which HasColumns treats the same
        ''' as an empty collection, so ToOutput then falls back to the source table's own columns.
        ''' </summary>
        Private _TableColumns As ReportDataTableColumns = Nothing
        Private _TotalColumns As ArrayList = Nothing
        Private _Totals As Hashtable = Nothing
        Private _LineBreak As LineBreaks = Nothing
        ''' <summary>
        ''' Holds Output (value 0) until assigned, because an unassigned enum field takes its zero
        ''' member.
        ''' </summary>
        Private _DataRowNullAction As DataRowNullActions
        ''' <summary>
        ''' Holds Tabular (value 0) until assigned, which matches the default named in the
        ''' TableLayout description.
        ''' </summary>
        Private _TableLayout As TableLayouts
        Private _ColumnSeparator As ReportDataTablingSeparator = Nothing
        Private _Option10 As Boolean
#End Region

#Region "  Class Constructor and Destructor  "

        Protected Overrides Sub Dispose(disposing As Boolean)
        End Sub

#End Region

#Region "  Class Overridable Methods  "

        Public Sub Clear()
        End Sub

        ''' <summary>
        ''' True only when a collection is set and holds at least one entry. A collection whose
        ''' columns are all invisible still counts, so ToOutput then emits rows with no cells rather
        ''' than falling back to the table schema.
        ''' </summary>
        Public Function HasColumns() As Boolean
            Return Me.TableColumns IsNot Nothing AndAlso Me.TableColumns.Count > 0
        End Function

#End Region

#Region "  Class Properties  "

        ''' <summary>
        ''' RefreshProperties.All makes the property grid re-read every property after this one
        ''' changes, and FlagEnumUIEditor supplies the grid's editor for the flag-style enum value.
        ''' </summary>
        <RefreshProperties(RefreshProperties.All), Editor(GetType(FlagEnumUIEditor), GetType(System.Drawing.Design.UITypeEditor)), Description("The Line Break option for the Report Item."), Category("Report Output"), DisplayName("Line Break")>
        Public Overloads Property LineBreak() As LineBreaks
            Get
                Return Nothing
            End Get
            Set(ByVal e As LineBreaks)
            End Set
        End Property

        ''' <summary>
        ''' The setter stores the given collection reference as is, so changes made later to that
        ''' same collection show up in the next ToOutput call.
        ''' </summary>
        <Category("Report Columns"), Description("The Report Data Table Columns."), DisplayName("Data Columns"), Title("Report Data Table Columns")>
        Public Overloads Property TableColumns() As ReportDataTableColumns
            Get
                Return Me._TableColumns
            End Get
            Set(ByVal e As ReportDataTableColumns)
                Me._TableColumns = e
            End Set
        End Property

        <Category("Report Filtering"), DisplayName("Data Distinct"), Description("The Distinct Data options for the Report Data Table and Data Columns.")>
        Public Property DataDistinct() As ReportDataTableDistinct
            Get
                Return Nothing
            End Get
            Set(ByVal e As ReportDataTableDistinct)
            End Set
        End Property

        <Category("Report Rows"), DisplayName("Null Action"), Description("The Data Row Null Action Output Data Row if Null by Default.")>
        Public Property DataRowNullAction() As DataRowNullActions
            Get
                Return Nothing
            End Get
            Set(ByVal e As DataRowNullActions)
            End Set
        End Property

        <Category("Report Rows"), DisplayName("Row Rule"), EditorAttribute(GetType(ReportTableRowRuleEditor), GetType(System.Drawing.Design.UITypeEditor)), Description("The Report Data Table Row Rule.")>
        Public Property RowRule() As ReportTableRowRule
            Get
                Return Nothing
            End Get
            Set(ByVal e As ReportTableRowRule)
            End Set
        End Property

        ''' <summary>
        ''' Browsable(False) hides this from the property grid and XmlIgnore keeps it out of the
        ''' serialized XML, so it is neither edited nor persisted.
        ''' </summary>
        <Browsable(False), XmlIgnore()>
        Public Property TotalColumns() As ArrayList
            Get
                Return Nothing
            End Get
            Set(ByVal e As ArrayList)
            End Set
        End Property

        <Category("Report Table"), DisplayName("Layout"), Description("The Output Layout for the Data Table as either Tabular or a List. The Default is always Tabular.")>
        Public Overloads Property TableLayout() As TableLayouts
            Get
                Return Nothing
            End Get
            Set(ByVal e As TableLayouts)
            End Set
        End Property

        <Category("Report Data Table"), Description("The Report Data Table Column Separator based on a Rule within the Report."), DisplayName("Column Separator")>
        Public Property ColumnSeparator() As ReportDataTablingSeparator
            Get
                Return Nothing
            End Get
            Set(ByVal e As ReportDataTablingSeparator)
            End Set
        End Property

        <Category("Report Table"), DisplayName("Sortable"), Description("The Report Data Table as Sortable in HTML view.")>
        Public Overloads Property Sortable() As Boolean
            Get
                Return True
            End Get
            Set(ByVal e As Boolean)
            End Set
        End Property

        ''' <summary>
        ''' Like LineBreak, a flag enum edited through FlagEnumUIEditor; RefreshProperties.All
        ''' forces the grid to redraw the other properties after a change.
        ''' </summary>
        <RefreshProperties(RefreshProperties.All), Category("Report Output"), Description("The Build Option for the Report Item. The Report Item can be Included in the HTML and / or PDF Builds."), Editor(GetType(FlagEnumUIEditor), GetType(System.Drawing.Design.UITypeEditor)), DisplayName("Build Option")>
        Public Property BuildOption() As ReportBaseOutput.BuildOptions
            Get
                Return Nothing
            End Get
            Set(ByVal e As ReportBaseOutput.BuildOptions)
            End Set
        End Property

#End Region

#Region "  Class Methods  "

        Public Overloads Sub LoadOptions()

        End Sub

        Public Function GetIncludedFieldCount() As Integer
            Return Nothing
        End Function

        ''' <summary>
        ''' Renders whatever the inherited GetDataRows returns by handing it to the list overload,
        ''' so both overloads produce identical markup for the same rows.
        ''' </summary>
        Public Overloads Function ToOutput() As String
            Return ToOutput(GetDataRows())
        End Function

        Public Overloads Function ToOutput(DataRows As List(Of DataRow)) As String
            ' VB's two-argument If returns the first operand when it is not Nothing, so
            ' GetDataTable is called only when this instance holds no DataTable yet.
            Dim table As DataTable = If(Me.DataTable, GetDataTable())
            ' Without a table the result is a single error paragraph instead of a table; the table
            ' name is HTML-encoded so characters such as < in it appear as text.
            If table Is Nothing Then Return "<p class=""ReportError"">No data table " & System.Web.HttpUtility.HtmlEncode(Me.TableName) & "</p>"
            Dim columns As List(Of ReportDataTableColumn)
            If HasColumns() Then
                ' Only visible configured columns are kept, in collection order, and that order
                ' fixes both the header order and the cell order of every row.
                columns = Me.TableColumns.Where(Function(c) c.Visible).ToList()
            Else
                ' Builds one ReportDataTableColumn per DataColumn with only Name set; every other
                ' property keeps whatever value that class's constructor gives it.
                columns = table.Columns.Cast(Of DataColumn)().Select(Function(c) New ReportDataTableColumn With {.Name = c.ColumnName}).ToList()
            End If
            ' The header row opens on the same line as the table tag; each row closed below is
            ' followed by Environment.NewLine, so the markup has one table row per text line.
            Dim html As New System.Text.StringBuilder("<table class=""ReportDataTable"">" & Environment.NewLine & "<tr>")
            For Each column As ReportDataTableColumn In columns
                html.Append(BuildHeaderCell(column))
            Next
            html.Append("</tr>" & Environment.NewLine)
            ' An empty list yields a table holding only the header row. Passing Nothing throws a
            ' NullReferenceException when the loop starts, because For Each reads the enumerator.
            For Each row As DataRow In DataRows
                html.Append("<tr>")
                For Each column As ReportDataTableColumn In columns
                    ' A column with no matching name in the table gets an empty cell instead of
                    ' throwing. Otherwise the field is turned into text with Convert.ToString,
                    ' where DBNull becomes an empty string, and then formatted. For example, with
                    ' configured columns A (visible) and B (hidden) over a table with columns A
                    ' and C, each row gets exactly one cell, holding A's formatted value.
                    html.Append(BuildCell(column, If(table.Columns.Contains(column.Name), GetFieldFormatted(column, Convert.ToString(row(column.Name))), "")))
                Next
                html.Append("</tr>" & Environment.NewLine)
            Next
            ' Closes the table and returns the whole markup; no trailing newline follows the
            ' closing tag.
            Return html.Append("</table>").ToString()
        End Function

        Public Overloads Function ToCSV() As String
            Return Nothing
        End Function

        Public Overloads Function ToCSV(DataRows As System.Collections.Generic.List(Of System.Data.DataRow)) As String
            Return Nothing
        End Function

        Private Sub InitializeTable()

        End Sub

        Private Sub FinalizeTable()

        End Sub

#End Region

#Region "  Build Methods  "

        Public Overloads Function Build(DataRows As List(Of DataRow)) As Hashtable
            Return Nothing
        End Function

        Public Overloads Function Build(Optional e As String = "") As Hashtable
            Return Nothing
        End Function

        Private Sub BuildRows(DataRows As List(Of DataRow))

        End Sub

        Private Sub BuildRow(e As DataRow)

        End Sub

#End Region

#Region "  Context Methods  "

        ''' <summary>
        ''' Get the Current Column Context.
        ''' </summary>
        ''' <param name="e"></param>
        ''' <param name="p"></param>
        ''' <param name="s"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Shared Function GetColumnContext(e As Object, p As String, s As String) As String
            Return Nothing
        End Function

        Public Shared Function GetColumnContext(e As Object, p As String, s As String, x As DataRow) As String
            Return Nothing
        End Function

        Public Shared Function GetColumnContext(e As Object, p As String, s As String, x As Integer) As String
            Return Nothing
        End Function

        Public Shared Function GetColumnContext(e As DataRow, p As String) As String
            Return Nothing
        End Function

        Public Shared Function GetColumnContext(e As DataTable, p As String) As String
            Return Nothing
        End Function

        Public Shared Function GetColumnContext(e As DataTable, p As String, s As Integer) As String
            Return Nothing
        End Function

        Public Shared Function GetColumnContext(e As DataTable, p As String, s As DataRow) As String
            Return Nothing
        End Function

        Private Function ResolveContext(e As String, p As String) As String
            Return Nothing
        End Function

        Public Overloads Shared Function GetFieldContext(e As DataTable, p As String, s As String) As String
            Return Nothing
        End Function

        Public Overloads Shared Function GetFieldContext(e As DataRow, p As String) As String
            Return Nothing
        End Function

        Public Overloads Shared Function GetFieldContext(e As DataRow, p As String, s As String) As String
            Return Nothing
        End Function

        Public Overloads Shared Function GetRowContext(e As Object, p As String, s As DataRow) As String
            Return Nothing
        End Function

        Public Overloads Shared Function GetRowContext(e As Object, p As String, s As Integer) As String
            Return Nothing
        End Function

        Public Overloads Shared Function GetTableContext(e As DataRow) As String
            Return Nothing
        End Function

        Public Overloads Shared Function GetRowContext(e As DataTable, p As Integer) As String
            Return Nothing
        End Function

        Public Overloads Shared Function GetRowContext(e As DataRow) As String
            Return Nothing
        End Function

        Public Overloads Shared Function GetPreviousRowContext(e As DataRow) As String
            Return Nothing
        End Function

        Public Overloads Shared Function GetNextRowContext(e As DataRow) As String
            Return Nothing
        End Function

        Public Overloads Shared Function GetFirstRowContext(e As DataRow) As String
            Return Nothing
        End Function

        Public Overloads Shared Function GetLastRowContext(e As DataRow) As String
            Return Nothing
        End Function

        Public Overloads Shared Function GetRowContext(e As DataTable, p As DataRow) As String
            Return Nothing
        End Function

        Private Sub PrepareTable(e As DataTable)

        End Sub

        Private Sub ResetTable(e As DataTable)

        End Sub

#End Region

#Region "  Table Methods  "

        Private Function BuildTable() As String
            Return Nothing
        End Function

        ''' <summary>
        ''' Header text comes from the column's Heading and is encoded, so a heading such as "Q1
        ''' &amp; Q2" is written as "Q1 &amp;amp; Q2" inside the th element.
        ''' </summary>
        Private Function BuildHeaderCell(e As ReportDataTableColumn) As String
            Return "<th>" & System.Web.HttpUtility.HtmlEncode(e.Heading) & "</th>"
        End Function

        ''' <summary>
        ''' Encoding happens here, after GetFieldFormatted, so any markup a data format produces is
        ''' shown as literal text and not rendered. The column argument does not affect the result.
        ''' </summary>
        Private Function BuildCell(e As ReportDataTableColumn, p As String) As String
            Return "<td>" & System.Web.HttpUtility.HtmlEncode(p) & "</td>"
        End Function

        Private Function BuildListCell(e As ReportDataTableColumn, p As String) As String
            Return Nothing
        End Function

        Private Function BuildTotalCell(e As ReportDataTableColumnTotal, p As String) As String
            Return Nothing
        End Function

        ''' <summary>
        ''' Returns p unchanged when the column names no format, when no Report is attached, or when
        ''' the report has no format by that name. Only when all three checks pass is the format's
        ''' ToFormatted result returned. GetDataFormat is called twice on that path, once to test
        ''' and once to format. For example, DataFormat "Currency" on a report without that format
        ''' yields the raw string.
        ''' </summary>
        Public Function GetFieldFormatted(e As ReportDataTableColumn, p As String) As String
            If String.IsNullOrEmpty(e.DataFormat) OrElse Me.Report Is Nothing OrElse Me.Report.GetDataFormat(e.DataFormat) Is Nothing Then Return p
            Return Me.Report.GetDataFormat(e.DataFormat).ToFormatted(p)
        End Function

        Public Function GetFieldValue(e As ReportDataTableColumn, p As String) As String
            Return Nothing
        End Function

        Public Function GetTotalValue(e As ReportDataTableColumn, p As String) As String
            Return Nothing
        End Function

        Public Function GetTotalValue(e As ReportDataTableColumnTotal, p As String) As String
            Return Nothing
        End Function

        Public Function PrepareData(e As Hashtable) As Hashtable
            Return Nothing
        End Function

        Public Function AccumulateTotal(e As Hashtable, p As Hashtable) As Hashtable
            Return Nothing
        End Function

        Public Function RuleToBoolean() As Boolean
            Return True
        End Function

        Public Sub WriteError(e As String, p As Exception)

        End Sub

        ''' <summary>
        ''' Passes the owner straight to the base implementation and adds no work of its own; the
        ''' Report that GetFieldFormatted reads is presumably set along this path.
        ''' </summary>
        Public Overrides Sub SetReport(Owner As Report)
            MyBase.SetReport(Owner)
        End Sub

        ''' <summary>
        ''' Delegates to the base implementation with no extra handling.
        ''' </summary>
        Public Overrides Sub SetParent(Parent As ReportBase)
            MyBase.SetParent(Parent)
        End Sub

        Public Overrides Sub SetNamespace(e As String)
        End Sub

        Public Overrides Sub SetItem(Owner As Report, Parent As ReportBase)
        End Sub

        Public Overrides Sub SetItem(Owner As Report, Parent As ReportBase, contextItem As Object)
        End Sub

#End Region

#Region "  Enumerations  "

        ''' <summary>
        ''' No values are given explicitly, so the members number from None = 0 in declaration order
        ''' up to Last_Row = 15. Any place that stores these as integers would read a different
        ''' member if the list were reordered.
        ''' </summary>
        Public Enum ReportDataTableContexts As Integer
            None
            Root
            Data
            Manifest
            Report
            Reporting
            Table
            [Self]
            Parent
            Container
            Column
            Row
            Previous_Row
            Next_Row
            First_Row
            Last_Row
        End Enum

        ''' <summary>
        ''' Tabular is 0 and so is the value of any unassigned TableLayouts variable; List is 1.
        ''' </summary>
        Public Enum TableLayouts As Integer
            Tabular
            List
        End Enum

        ''' <summary>
        ''' Output is 0, the default for an unassigned field, and Ignore is 1.
        ''' </summary>
        Public Enum DataRowNullActions As Integer
            Output
            Ignore
        End Enum

#End Region

    End Class

#Region "  Editors  "

    ''' <summary>
    ''' A property-grid editor type. The grid calls GetEditStyle to decide which editing UI to
    ''' offer, and EditValue to get the edited value back, passing the current value and a service
    ''' provider.
    ''' </summary>
    Public Class ReportDataTableEditor
        Inherits System.Drawing.Design.UITypeEditor

        Public Overrides Function GetEditStyle(context As System.ComponentModel.ITypeDescriptorContext) As System.Drawing.Design.UITypeEditorEditStyle
            Return Nothing
        End Function

        Public Overrides Function EditValue(context As System.ComponentModel.ITypeDescriptorContext, provider As System.IServiceProvider, value As Object) As Object
            Return Nothing
        End Function

    End Class

#End Region

End Namespace
