' Defines a report data source item that loads a DataTable, exports it as XML with its schema or
' as field/value CSV, reads and formats field values, and draws chart statistics, along with the
' statistic definition and its collection. Export runs in a fixed order: ExportXMLOutput loads the
' data, stores the table in Data, raises DataLoaded, resets the shared Output buffer, and then
' writes Name.xml into IO_Folder_Export. ExportCSVOutput reuses Data and Output as they stand. A
' field read goes from GetFieldFormatted through GetFieldValue and GetFieldData to
' JoinFieldValues, and the result then has its HTML removed and the column's formatting applied.
' For charts, ApplyDataStatistics walks a ReportDataStatistics collection, finds each statistic's
' input series by name, and adds a horizontal line series holding the computed value, with
' two-sample tests comparing the input against the series after it.
Imports System.ComponentModel
Imports System.Drawing.Design
Imports System.Globalization
Imports System.IO
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Xml.Serialization

Namespace DataReportEngine

#Region "ReportDataSourceItem"

    ''' <summary>
    ''' The item is persisted both by XmlSerializer (through XmlRoot/XmlType) and as Serializable;
    ''' the property grid shows it through ReportDataMappingPropertiesConverter and edits it in the
    ''' modal ReportDataMappingEditor.
    ''' </summary>
    <Serializable(), TypeConverter(GetType(ReportDataMappingPropertiesConverter)), Editor(GetType(ReportDataMappingEditor), GetType(Drawing.Design.UITypeEditor)), XmlRoot("ReportDataSourceItem"), XmlType(TypeName:="ReportDataSourceItem")> Public Class ReportDataSourceItem
        Inherits ReportDataSource

#Region "Constructors"
        '''<summary>
        '''Public Sub New
        '''</summary>
        Public Sub New()
        End Sub
        '''<summary>
        '''Public Sub New
        '''</summary>
        Public Sub New(ByVal R As Report)
        End Sub
#End Region

#Region "Properties"
        ''' <summary>
        ''' Text buffer that the exports fill and then write to disk; ExportXMLOutput swaps in a
        ''' fresh one, while ExportCSV_Data appends to whatever it already holds.
        ''' </summary>
        Private mOutput As System.Text.StringBuilder
        ''' <summary>
        ''' Cached length of Name, refreshed only by the Name setter; Len returns 0 for Nothing.
        ''' </summary>
        Private mNameLength As Integer
        Private mName As String
        Private mGUID As String
        Private mEnabled As Boolean
        Private mComments As String
        Private mZeroRowsAction As ReportDataTableBase.ZeroRowsActions
        Private mDataRowNullAction As ReportDataTabling.DataRowNullActions
        ''' <summary>
        ''' Another item of this same type that this item's table maps to.
        ''' </summary>
        Private mDataMapping As ReportDataSourceItem
        Private mDataManipulator As ReportDataManipulator
        Private mDataTranspose As Boolean

        ''' <summary>
        ''' Name also names the export files, so renaming the item changes which files are written.
        ''' </summary>
        <DisplayName("Name"), Description("The Name of the Report Item."), Category("Report Item")>
        Public Overridable Property Name() As String
            Get
                Return mName
            End Get
            Set(ByVal Value As String)
                mName = Value
                ' Setting "Sales" stores 5. NameLength is XmlIgnore, so it is not stored, but it
                ' is rebuilt when XmlSerializer sets Name on load.
                mNameLength = Len(Value)
            End Set
        End Property

        <[ReadOnly](True), Description("The GUID of the Report Item."), Category("Report Item"), DisplayName("GUID")>
        Public Overridable Property GUID() As String
            Get
                Return mGUID
            End Get
            Set(ByVal Value As String)
                mGUID = Value
            End Set
        End Property

        <DisplayName("Enabled"), Description("Enables or Disables the Report Item."), Category("Report Item")>
        Public Overridable Property Enabled() As Boolean
            Get
                Return mEnabled
            End Get
            Set(ByVal Value As Boolean)
                mEnabled = Value
            End Set
        End Property

        <Category("Report Item"), Description("The Comments for the Report Item."), DisplayName("Comments"), Editor(GetType(ReportItemTextEditor), GetType(Drawing.Design.UITypeEditor))>
        Public Overridable Property Comments() As String
            Get
                Return mComments
            End Get
            Set(ByVal Value As String)
                mComments = Value
            End Set
        End Property

        <DisplayName("Zero Rows Action"), Description("The Data Table Zero Rows Action."), Category("Report Data")>
        Public Property ZeroRowsAction() As ReportDataTableBase.ZeroRowsActions
            Get
                Return mZeroRowsAction
            End Get
            Set(ByVal Value As ReportDataTableBase.ZeroRowsActions)
                mZeroRowsAction = Value
            End Set
        End Property

        <Description("The Data Row Null Action Output Data Row if Null by Default."), Category("Report Data"), DisplayName("Null Action")>
        Public Property DataRowNullAction() As ReportDataTabling.DataRowNullActions
            Get
                Return mDataRowNullAction
            End Get
            Set(ByVal Value As ReportDataTabling.DataRowNullActions)
                mDataRowNullAction = Value
            End Set
        End Property

        <Category("Report Data"), DisplayName("Data Mapping"), Description("The Data Source Mapping for the Report Data Table.")>
        Public Property DataMapping() As ReportDataSourceItem
            Get
                Return mDataMapping
            End Get
            Set(ByVal Value As ReportDataSourceItem)
                mDataMapping = Value
            End Set
        End Property

        <TypeConverter(GetType(ReportDataManipulatorPropertiesConverter)), Category("Report Data"), Description("The Data Manipulator for the Report Data Table."), DisplayName("Data Manipulator")>
        Public Property DataManipulator() As ReportDataManipulator
            Get
                Return mDataManipulator
            End Get
            Set(ByVal Value As ReportDataManipulator)
                mDataManipulator = Value
            End Set
        End Property

        <Description("The Data Transpose Mapping for the Report Data Table."), DisplayName("Data Transpose"), Category("Report Data")>
        Public Property DataTranspose() As Boolean
            Get
                Return mDataTranspose
            End Get
            Set(ByVal Value As Boolean)
                mDataTranspose = Value
            End Set
        End Property

        <Browsable(False), XmlIgnore()>
        Public Property [Output]() As System.Text.StringBuilder
            Get
                Return Me.mOutput
            End Get
            Set(ByVal value As System.Text.StringBuilder)
                Me.mOutput = value
            End Set
        End Property

        <Browsable(False), XmlIgnore()>
        Public ReadOnly Property NameLength() As Integer
            Get
                Return mNameLength
            End Get
        End Property

        ''' <summary>
        ''' Reports the runtime class name, so a subclass shows its own name rather than this one.
        ''' </summary>
        <[ReadOnly](True), Category("Report Item"), XmlIgnore(), Description("The Type Name of the Report Item."), DisplayName("Type Name")>
        Public ReadOnly Property TypeName() As String
            Get
                Return Me.GetType.Name
            End Get
        End Property
#End Region

#Region "Methods"

        ''' <summary>
        ''' Order matters here. The data source must be loaded before its table is read, and Data
        ''' must be in place before OnLoadData runs.
        ''' </summary>
        Private Sub ExportXMLOutput()

            Me.LoadData()

            Me.Data = Me.GetDataTable()

            OnLoadData()

            ' Every XML export starts from an empty buffer, so the file holds only this export's
            ' table and nothing left over from earlier calls.
            Me.mOutput = Nothing

            Me.mOutput = New System.Text.StringBuilder

            ' CreateDirectory also creates any missing parent folders, so a nested export path
            ' needs no setup beforehand.
            If IO.Directory.Exists(IO_Folder_Export) = False Then
                IO.Directory.CreateDirectory(IO_Folder_Export)
            End If

            ' With IO_Folder_Export "Out" and Name "Sales", the target is Out\Sales.xml on
            ' Windows; an existing file of that name is overwritten.
            Call ExportXML_Data(Me.mOutput, Me.IO_Folder_Export & IO.Path.DirectorySeparatorChar & Me.Name & ".xml")

        End Sub

        Private Function GetColumnSchemaAttribute(ByVal e As ReportDataColumn) As String

            Dim S As String

            S = " <xs:attribute name=""ProductName"" type=""MIROVAN.String.ProductName.Datatype""/>"

            Return S

        End Function

        Private Sub ProcessDataRows(ByVal DataRows As List(Of DataRow))

            For Each Row As DataRow In DataRows

                Call ProcessDataRow(Row)

            Next

        End Sub

        Private Sub ProcessDataRow(ByVal e As DataRow)

        End Sub

        Private Function ApplyColumnManipulation(ByVal e As ReportDataColumn, ByVal p As String) As String

            Return p

        End Function

        ''' <summary>
        ''' The joined raw value has its HTML markup removed before the column's Formatting and
        ''' DataFormat are applied, so "&lt;b&gt;5 &amp;amp; 6&lt;/b&gt;" is formatted as "5 &amp;
        ''' 6".
        ''' </summary>
        Public Function GetFieldFormatted(ByVal e As ReportDataColumn, ByVal p As String) As String

            Dim v = DiscardHTML(GetFieldValue(e, p))

            v = ApplyFormat(e.Formatting, e.DataFormat, v)

            Return v

        End Function

        ''' <summary>
        ''' The column's Name serves as the filter expression that picks rows from Data, and p names
        ''' the column whose values are joined; see GetFieldData.
        ''' </summary>
        Public Function GetFieldValue(ByVal e As ReportDataColumn, ByVal p As String) As String

            Dim V As String

            V = GetFieldData(e.Name, p)

            Return V

        End Function


        Private Function GetFieldData(ByVal e As String, ByVal p As String) As String

            ' Clone copies Data's columns but none of its rows, so T has the same schema and can
            ' take the selected rows through ImportRow without changing Data. Data must already be
            ' loaded.
            Dim T As DataTable = Data.Clone()

            ' DataTable.Select evaluates e as a filter expression; when nothing matches, T stays
            ' empty and the result is an empty string.
            For Each Row As DataRow In Data.Select(e)
                T.ImportRow(Row)
            Next

            ' When several rows match, their values come back as a single comma-joined string.
            Return JoinFieldValues(T, p, ",")

        End Function

        ''' <summary>
        ''' Returns the values of column p in the rows of e, joined by s (a DBNull value as an empty
        ''' one). It returns an empty string when e is Nothing or has no rows.
        ''' </summary>
        Private Function JoinFieldValues(ByVal e As DataTable, ByVal p As String, ByVal s As String) As String

            Dim S1 As String = ""
            Dim indexOutputRow As Integer = 0
            Dim NRows As Integer = 0

            If e Is Nothing Then Return S1

            For Each OutputRow As DataRow In e.Rows
                indexOutputRow += 1
                ' The separator goes before every value except the first, so the values "1",
                ' DBNull and "3" give "1,,3".
                S1 &= If(indexOutputRow > 1, s, "") & If(OutputRow.IsNull(p), "", OutputRow(p))
            Next

            Return S1

        End Function

        ''' <summary>
        ''' This method neither loads data nor resets the buffer. It writes the current Data
        ''' appended to whatever Output already holds, so any loading has to happen before it (for
        ''' example through ExportXMLOutput).
        ''' </summary>
        Private Sub ExportCSVOutput()

            Call ExportCSV_Data(Me.mOutput, Me.IO_Folder_Export & IO.Path.DirectorySeparatorChar & Me.Name & ".csv")

        End Sub

        ''' <summary>
        ''' Writes one line per cell, row after row, each in the form "Column";"Value". No line
        ''' marks the end of a row, so each row takes as many lines as Data has columns. Data must
        ''' not be Nothing.
        ''' </summary>
        Public Function ToCSV() As String

            '#Standardized "Field";"Value"
            Dim S As String = ""
            Dim scolumn As String
            Dim indexRow As Integer = 0
            Dim indexColumn As Integer = 0
            Dim NROWS As Integer = Me.Data.Rows.Count
            Dim NCOLUMNS As Integer = Me.Data.Columns.Count
            Dim V As String


            For Each Row As DataRow In Me.Data.Rows

                indexColumn = 0

                For Each Column As DataColumn In Me.Data.Columns

                    ' The line break goes before each entry except the first, so the text has no
                    ' trailing newline.
                    If S.Length > 0 Then S &= vbNewLine
                    scolumn = TeXEngine.CleanString(Column.ColumnName)

                    ' A DBNull cell is written as an empty value.
                    V = If(Row.IsNull(indexColumn), "", Row.Item(indexColumn))
                    ' The escaping order matters: ";" is replaced first, then each CRLF becomes a
                    ' single %0A, then any remaining lone CR becomes %0D; a lone LF is left
                    ' unchanged. For example, the value "a;b" in column Qty is written as
                    ' "Qty";"a%3Bb".
                    V = Replace(V, ";", "%3B")
                    V = Replace(V, vbCrLf, Characters.LF)
                    V = Replace(V, vbCr, Characters.CR)

                    S &= Chr(34) & scolumn & Chr(34) & ";" & Chr(34) & V & Chr(34)
                    indexColumn += 1
                Next

                indexRow += 1
            Next

            Return S
        End Function

        Public Function ToXML() As String
            Return ""
        End Function

        ''' <summary>
        ''' A Nothing collection does nothing. Statistics are applied in collection order, and each
        ''' one adds or replaces its own series.
        ''' </summary>
        Public Sub ApplyDataStatistics(ByVal e As Windows.Forms.DataVisualization.Charting.Chart, ByVal p As ReportDataStatistics)

            If p Is Nothing Then Exit Sub

            For Each DataStatistic In p

                Call ApplyDataStatistic(e, DataStatistic)

            Next

        End Sub

        ''' <summary>
        ''' The input series is looked up by name, and a name the chart does not contain skips the
        ''' statistic. Each called method returns early without adding anything when its input has
        ''' too few points or no series after it.
        ''' </summary>
        Public Sub ApplyDataStatistic(ByVal e As Windows.Forms.DataVisualization.Charting.Chart, ByVal p As ReportDataStatistic)

            Dim sDataSeriesInput As String = p.InputSeries
            Dim sDataSeriesOutput As String = sDataSeriesInput & "." & p.Name
            Dim DataSeriesInput As DataVisualization.Charting.Series = Nothing
            Dim DataSeriesOutput As DataVisualization.Charting.Series = Nothing

            If e.Series.IndexOf(sDataSeriesInput) > -1 Then

                DataSeriesInput = e.Series.Item(sDataSeriesInput)
                Select Case p.Operation

                    Case ReportDataStatistic.Operations.Anova

                    Case ReportDataStatistic.Operations.Correlation
                        Call ApplyCorrelation(e, DataSeriesInput)

                    Case ReportDataStatistic.Operations.Covariance
                        Call ApplyCovariance(e, DataSeriesInput)

                    Case ReportDataStatistic.Operations.FTest
                        Call ApplyFTest(e, DataSeriesInput)

                    Case ReportDataStatistic.Operations.Mean
                        Call ApplyMean(e, DataSeriesInput)

                    Case ReportDataStatistic.Operations.Median
                        Call ApplyMedian(e, DataSeriesInput)

                    Case ReportDataStatistic.Operations.Variance
                        Call ApplyVariance(e, DataSeriesInput)

                    Case ReportDataStatistic.Operations.StandardDeviation

                    Case ReportDataStatistic.Operations.ZTest
                        Call ApplyZTest(e, DataSeriesInput)

                    Case ReportDataStatistic.Operations.TTestEqualVariances
                        Call ApplyTTestEqualVariances(e, DataSeriesInput)

                    Case ReportDataStatistic.Operations.TTestPaired
                        Call ApplyTTestPaired(e, DataSeriesInput)

                    Case ReportDataStatistic.Operations.TTestUnequalVariances
                        Call ApplyTTestUnequalVariances(e, DataSeriesInput)

                End Select

            End If

        End Sub

#Region "Formatting"

        ''' <summary>
        ''' The four overloads differ only in how the format is given. Each forwards to the matching
        ''' MakeString, which falls back to simpler formatting when a formatting object is Nothing.
        ''' </summary>
        Public Function ToFormatted(ByVal e As String, ByVal p As String, Optional ByVal s As Boolean = True) As String
            Return MakeString(e, p, s)
        End Function

        Public Function ToFormatted(ByVal e As String, ByVal p As ReportFieldFormatting, ByVal s As ReportDataFormats, Optional ByVal x As Boolean = True) As String
            Return MakeString(e, p, s, x)
        End Function

        Public Function ToFormatted(ByVal e As String, ByVal p As ReportFieldFormatting, ByVal s As String, Optional ByVal x As Boolean = True) As String
            Return MakeString(e, p, s, x)
        End Function

        Public Function ToFormatted(ByVal e As String, ByVal p As ReportDataFormats, Optional ByVal s As Boolean = True) As String
            Return MakeString(e, p, s)
        End Function

#End Region

#Region "Context"

        ''' <summary>
        ''' The context overrides only pass the owner, parent, namespace and item context on to the
        ''' base class.
        ''' </summary>
        Public Overrides Sub SetReport(ByVal Owner As Report)
            MyBase.SetReport(Owner)
        End Sub

        Public Overrides Sub SetParent(ByVal Parent As ReportBase)
            MyBase.SetParent(Parent)
        End Sub

        Public Overrides Sub SetNamespace(ByVal e As String)
            MyBase.SetNamespace(e)
        End Sub

        Public Overrides Sub SetItem(ByVal Owner As Report, ByVal Parent As ReportBase)
            MyBase.SetItem(Owner, Parent)
        End Sub

        Public Overrides Sub SetItem(ByVal Owner As Report, ByVal Parent As ReportBase, ByVal contextItem As Object)
            MyBase.SetItem(Owner, Parent, contextItem)
        End Sub

#End Region

#End Region


#Region "Data and Export"

        ''' <summary>
        ''' Marked NonSerialized, and Data is XmlIgnore, so a loaded table is not persisted by
        ''' either serializer and must be loaded again (for example by ExportXMLOutput) after the
        ''' item is read back.
        ''' </summary>
        <NonSerialized()> Private mData As DataTable
        Private mExportFolder As String

        ''' <summary>
        ''' The data of the item: the table the export, the fields and the CSV output read.
        ''' </summary>
        <Browsable(False), XmlIgnore()>
        Public Property Data() As DataTable
            Get
                Return mData
            End Get
            Set(ByVal value As DataTable)
                mData = value
            End Set
        End Property

        ''' <summary>
        ''' The folder the item writes its XML and CSV exports to (as Name.xml and Name.csv).
        ''' </summary>
        <DisplayName("Export Folder"), Description("The Folder the Data Source Item exports its XML and CSV Data to."), Category("Report Data")>
        Public Property IO_Folder_Export() As String
            Get
                Return mExportFolder
            End Get
            Set(ByVal value As String)
                mExportFolder = value
            End Set
        End Property

        ''' <summary>
        ''' Raised when the item's Data has been loaded.
        ''' </summary>
        Public Event DataLoaded As EventHandler

        ''' <summary>
        ''' Overridable so a subclass can react to loaded data; ExportXMLOutput calls it only after
        ''' Data has been set.
        ''' </summary>
        Protected Overridable Sub OnLoadData()
            RaiseEvent DataLoaded(Me, EventArgs.Empty)
        End Sub

        ''' <summary>
        ''' Appends the Data as XML (with its schema) to the buffer and writes the buffer to the file.
        ''' </summary>
        Private Sub ExportXML_Data(ByVal output As System.Text.StringBuilder, ByVal file As String)
            ' When Data is Nothing the file is still written, holding whatever the buffer already
            ' had (empty after ExportXMLOutput's reset).
            If Me.Data IsNot Nothing Then
                Using writer As New IO.StringWriter(CultureInfo.InvariantCulture)
                    ' WriteSchema places the table's XSD before the rows, so the file can be read
                    ' back with its column types.
                    Me.Data.WriteXml(writer, XmlWriteMode.WriteSchema)
                    output.Append(writer.ToString())
                End Using
            End If
            ' WriteAllText replaces any existing file rather than appending to it.
            IO.File.WriteAllText(file, output.ToString())
        End Sub

        ''' <summary>
        ''' Appends the Data in the item's CSV form (ToCSV) to the buffer and writes the buffer to the
        ''' file. A buffer that is Nothing starts empty.
        ''' </summary>
        Private Sub ExportCSV_Data(ByVal output As System.Text.StringBuilder, ByVal file As String)
            If output Is Nothing Then output = New System.Text.StringBuilder
            If Me.Data IsNot Nothing Then output.Append(Me.ToCSV())
            IO.File.WriteAllText(file, output.ToString())
        End Sub

        ''' <summary>
        ''' The text without its HTML tags, with HTML entities decoded.
        ''' </summary>
        Private Shared Function DiscardHTML(ByVal e As String) As String
            ' Nothing and "" come back unchanged. Tags are stripped before entities are decoded,
            ' so encoded brackets survive as text: "a<br/>b &lt;c&gt;" becomes "ab <c>".
            If String.IsNullOrEmpty(e) Then Return e
            Return System.Net.WebUtility.HtmlDecode(System.Text.RegularExpressions.Regex.Replace(e, "<[^>]*>", String.Empty))
        End Function

        ''' <summary>
        ''' The value formatted by the column's field formatting with its data format; without a
        ''' field formatting the value stays as it is.
        ''' </summary>
        Private Shared Function ApplyFormat(ByVal formatting As ReportFieldFormatting, ByVal format As String, ByVal value As String) As String
            If formatting Is Nothing Then Return value
            Return formatting.ToFormatted(value, format, True)
        End Function

        ''' <summary>
        ''' With no field formatting object given, a new default ReportFieldFormatting does the
        ''' work.
        ''' </summary>
        Private Shared Function MakeString(ByVal e As String, ByVal p As String, ByVal s As Boolean) As String
            Return New ReportFieldFormatting().ToFormatted(e, p, s)
        End Function

        Private Shared Function MakeString(ByVal e As String, ByVal p As ReportFieldFormatting, ByVal s As ReportDataFormats, ByVal x As Boolean) As String
            ' A Nothing formatting falls back to the data format alone, and if that is Nothing
            ' too, the text comes back unchanged.
            If p Is Nothing Then Return MakeString(e, s, x)
            Return p.ToFormatted(e, s, x)
        End Function

        Private Shared Function MakeString(ByVal e As String, ByVal p As ReportFieldFormatting, ByVal s As String, ByVal x As Boolean) As String
            ' A Nothing formatting falls back to a new default ReportFieldFormatting that uses the
            ' same format string.
            If p Is Nothing Then Return MakeString(e, s, x)
            Return p.ToFormatted(e, s, x)
        End Function

        Private Shared Function MakeString(ByVal e As String, ByVal p As ReportDataFormats, ByVal s As Boolean) As String
            If p Is Nothing Then Return e
            Return p.ToFormatted(e)
        End Function

        ''' <summary>
        ''' The escapes the CSV output writes for line breaks inside a value (as ";" is written %3B).
        ''' </summary>
        Private NotInheritable Class Characters
            Public Const LF As String = "%0A"
            Public Const CR As String = "%0D"
        End Class

        ''' <summary>
        ''' Cleans a name for a quoted CSV field: double quotes and line breaks are taken out and the
        ''' name is trimmed.
        ''' </summary>
        Private NotInheritable Class TeXEngine
            Public Shared Function CleanString(ByVal e As String) As String
                If e Is Nothing Then Return String.Empty
                ' For example, a column named Unit"Price with a trailing line break is written as
                ' UnitPrice.
                Return e.Replace(ChrW(34), String.Empty).Replace(vbCr, String.Empty).Replace(vbLf, String.Empty).Trim()
            End Function
        End Class

#End Region

#Region "Data Statistics"

        ''' <summary>
        ''' Shows the statistic as a line series named Input.Statistic across the input series' X
        ''' range (an existing series of that name is replaced).
        ''' </summary>
        Private Shared Sub AddStatisticSeries(ByVal chart As Chart, ByVal input As Series, ByVal statistic As String, ByVal value As Double)
            ' An empty input has no X range, so no series is added.
            If input.Points.Count = 0 Then Return
            Dim name As String = input.Name & "." & statistic
            ' Removing the old series first keeps one series per name, so running a statistic
            ' again replaces its line instead of adding a duplicate.
            If chart.Series.IndexOf(name) > -1 Then chart.Series.Remove(chart.Series(name))
            ' The new series is appended at the end of the chart's Series and drawn in the input's
            ' chart area, over the input.
            Dim output As New Series(name)
            output.ChartType = SeriesChartType.Line
            output.ChartArea = input.ChartArea
            ' For X values from 1 to 10 and a mean of 4.5, the line runs from (1, 4.5) to (10,
            ' 4.5).
            output.Points.AddXY(input.Points.Min(Function(point) point.XValue), value)
            output.Points.AddXY(input.Points.Max(Function(point) point.XValue), value)
            chart.Series.Add(output)
        End Sub

        ''' <summary>
        ''' The series that the two-sample tests compare the input with: the one after it in the
        ''' chart; Nothing when the input is the last series.
        ''' </summary>
        Private Shared Function SecondSeries(ByVal chart As Chart, ByVal input As Series) As Series
            ' With series A, B and C, the second series for B is C, and C has none. Series
            ' appended by AddStatisticSeries also count, so once one has been added, the last
            ' input series gains a following series.
            Dim index As Integer = chart.Series.IndexOf(input)
            If index < 0 OrElse index + 1 >= chart.Series.Count Then Return Nothing
            Return chart.Series(index + 1)
        End Function

        ''' <summary>
        ''' The correlation of the series' X and Y values.
        ''' </summary>
        Private Shared Sub ApplyCorrelation(ByVal e As Chart, ByVal p As Series)
            ' Only the first Y value of each point is used. x and y always have the same length
            ' because both come from the same points.
            Dim x As Double() = p.Points.Select(Function(point) point.XValue).ToArray()
            Dim y As Double() = p.Points.Select(Function(point) point.YValues(0)).ToArray()
            ' CovarianceOf divides by n − 1, so at least two points are needed.
            If x.Length < 2 Then Return
            Dim covariance As Double = CovarianceOf(x, y)
            Dim spread As Double = Math.Sqrt(CovarianceOf(x, x) * CovarianceOf(y, y))
            ' A constant X or Y gives a variance of 0, which leaves the correlation undefined, so
            ' nothing is added.
            If spread = 0 Then Return
            ' With x = {1, 2, 3} and y = {2, 4, 6}, the covariance is 2, the variances are 1 and
            ' 4, the spread is 2, and the correlation is 1.
            AddStatisticSeries(e, p, "Correlation", covariance / spread)
        End Sub

        ''' <summary>
        ''' The covariance of the series' X and Y values.
        ''' </summary>
        Private Shared Sub ApplyCovariance(ByVal e As Chart, ByVal p As Series)
            Dim x As Double() = p.Points.Select(Function(point) point.XValue).ToArray()
            Dim y As Double() = p.Points.Select(Function(point) point.YValues(0)).ToArray()
            If x.Length < 2 Then Return
            AddStatisticSeries(e, p, "Covariance", CovarianceOf(x, y))
        End Sub

        ''' <summary>
        ''' Sample covariance: the sum of the products of each value's deviation from its mean,
        ''' divided by n − 1. Callers ensure equal lengths and at least two values. Example: x = {1,
        ''' 2, 3} and y = {2, 4, 6} have means 2 and 4, the sum is 2 + 0 + 2 = 4, and 4 / 2 gives 2.
        ''' </summary>
        Private Shared Function CovarianceOf(ByVal x As Double(), ByVal y As Double()) As Double
            Dim meanX As Double = x.Average()
            Dim meanY As Double = y.Average()
            Dim sum As Double = 0
            For index As Integer = 0 To x.Length - 1
                sum += (x(index) - meanX) * (y(index) - meanY)
            Next
            Return sum / (x.Length - 1)
        End Function

        ''' <summary>
        ''' Mean, Median and Variance use the chart's built-in statistics, which address the series
        ''' by name.
        ''' </summary>
        Private Shared Sub ApplyMean(ByVal e As Chart, ByVal p As Series)
            If p.Points.Count = 0 Then Return
            AddStatisticSeries(e, p, "Mean", e.DataManipulator.Statistics.Mean(p.Name))
        End Sub

        Private Shared Sub ApplyMedian(ByVal e As Chart, ByVal p As Series)
            If p.Points.Count = 0 Then Return
            AddStatisticSeries(e, p, "Median", e.DataManipulator.Statistics.Median(p.Name))
        End Sub

        Private Shared Sub ApplyVariance(ByVal e As Chart, ByVal p As Series)
            ' The True argument requests the sample variance, which needs at least two points.
            If p.Points.Count < 2 Then Return
            AddStatisticSeries(e, p, "Variance", e.DataManipulator.Statistics.Variance(p.Name, True))
        End Sub

        ''' <summary>
        ''' The F ratio of the input's and the second series' variances (at 5% probability).
        ''' </summary>
        Private Shared Sub ApplyFTest(ByVal e As Chart, ByVal p As Series)
            Dim second As Series = SecondSeries(e, p)
            If second Is Nothing Then Return
            AddStatisticSeries(e, p, "FTest", e.DataManipulator.Statistics.FTest(0.05, p.Name, second.Name).FValue)
        End Sub

        ''' <summary>
        ''' The Z value of the input against the second series (no hypothesized difference, the
        ''' sample variances, 5% probability).
        ''' </summary>
        Private Shared Sub ApplyZTest(ByVal e As Chart, ByVal p As Series)
            Dim second As Series = SecondSeries(e, p)
            If second Is Nothing Then Return
            Dim statistics = e.DataManipulator.Statistics
            AddStatisticSeries(e, p, "ZTest", statistics.ZTest(0, statistics.Variance(p.Name, True), statistics.Variance(second.Name, True), 0.05, p.Name, second.Name).ZValue)
        End Sub

        ''' <summary>
        ''' Tests the input against the following series with a hypothesized mean difference of 0 at
        ''' 5% probability and shows the resulting T value.
        ''' </summary>
        Private Shared Sub ApplyTTestEqualVariances(ByVal e As Chart, ByVal p As Series)
            Dim second As Series = SecondSeries(e, p)
            If second Is Nothing Then Return
            AddStatisticSeries(e, p, "TTestEqualVariances", e.DataManipulator.Statistics.TTestEqualVariances(0, 0.05, p.Name, second.Name).TValue)
        End Sub

        ''' <summary>
        ''' Same parameters as the equal-variance test; the two series are compared as paired
        ''' samples.
        ''' </summary>
        Private Shared Sub ApplyTTestPaired(ByVal e As Chart, ByVal p As Series)
            Dim second As Series = SecondSeries(e, p)
            If second Is Nothing Then Return
            AddStatisticSeries(e, p, "TTestPaired", e.DataManipulator.Statistics.TTestPaired(0, 0.05, p.Name, second.Name).TValue)
        End Sub

        ''' <summary>
        ''' Same parameters again, without assuming the two series share a variance.
        ''' </summary>
        Private Shared Sub ApplyTTestUnequalVariances(ByVal e As Chart, ByVal p As Series)
            Dim second As Series = SecondSeries(e, p)
            If second Is Nothing Then Return
            AddStatisticSeries(e, p, "TTestUnequalVariances", e.DataManipulator.Statistics.TTestUnequalVariances(0, 0.05, p.Name, second.Name).TValue)
        End Sub

#End Region
    End Class

    ''' <summary>
    ''' Reports that it can convert from and to any type and leaves the actual conversion to the
    ''' base converter.
    ''' </summary>
    Public Class ReportDataMappingPropertiesConverter
        Inherits ReportBasePropertiesConverter

#Region "Methods"

        Public Overrides Function CanConvertFrom(context As ITypeDescriptorContext, sourceType As Type) As Boolean

            Return True

        End Function

        Public Overrides Function CanConvertTo(context As ITypeDescriptorContext, destinationType As Type) As Boolean

            Return True

        End Function

        Public Overrides Function ConvertFrom(context As ITypeDescriptorContext, culture As CultureInfo, value As Object) As Object

            Return MyBase.ConvertFrom(context, culture, value)

        End Function

        Public Overrides Function ConvertTo(context As ITypeDescriptorContext, culture As CultureInfo, value As Object, destinationType As Type) As Object

            Return MyBase.ConvertTo(context, culture, value, destinationType)

        End Function

#End Region

    End Class

    Public Class ReportDataMappingEditor
        Inherits Drawing.Design.UITypeEditor

#Region "Methods"

        ''' <summary>
        ''' Modal makes the property grid show an ellipsis button that opens a dialog for the value.
        ''' </summary>
        Public Overrides Function GetEditStyle(context As System.ComponentModel.ITypeDescriptorContext) As Drawing.Design.UITypeEditorEditStyle

            Return Drawing.Design.UITypeEditorEditStyle.Modal

        End Function

        Public Overrides Function EditValue(context As ITypeDescriptorContext, provider As IServiceProvider, value As Object) As Object

            Return Nothing

        End Function

#End Region

    End Class

#End Region

#Region "ReportDataStatistic"

    ''' <summary>
    ''' One chart statistic: the operation to compute and the series to compute it on, both read by
    ''' ApplyDataStatistic.
    ''' </summary>
    <Serializable(), System.Xml.Serialization.XmlType(TypeName:="ReportDataStatistic"), XmlRoot("ReportDataStatistic")> Public Class ReportDataStatistic
        Inherits ReportItemRuleBase

#Region "Constructors"
        Public Sub New()
        End Sub
#End Region

#Region "Enumerations"
        <XmlType("ReportDataStatisticOperations")>
        Public Enum Operations As Integer
            None = 0
            Anova = 1
            Correlation = 2
            Covariance = 3
            FTest = 4
            Mean = 5
            Median = 6
            Variance = 7
            StandardDeviation = 8
            ZTest = 9
            TTestEqualVariances = 10
            TTestPaired = 11
            TTestUnequalVariances = 12
        End Enum
#End Region

#Region "Properties"

        <Description("The Report Properties Page Editor for the Report Item."), XmlIgnore(), Editor(GetType(ReportBaseEditor), GetType(Drawing.Design.UITypeEditor)), Category("Report Item"), DisplayName("Editor")>
        Public Property Editor() As ReportDataStatistic
            Get
                Return Nothing
            End Get
            Set(ByVal Value As ReportDataStatistic)
            End Set
        End Property


        Private mName As String
        <Category("Report Item"), Description("The Data Statistic Name."), DisplayName("Name")> Public Property Name() As String
            Get
                Return mName
            End Get
            Set(ByVal Value As String)
                mName = Value
            End Set
        End Property

        Private mOperation As Operations
        <DisplayName("Operation"), Description("The Data Statistic Operation."), Category("Data Statistic")> Public Property Operation() As Operations
            Get
                Return mOperation
            End Get
            Set(ByVal Value As Operations)
                mOperation = Value
            End Set
        End Property
        Private mParameters As String
        <DisplayName("Parameters"), Description("The Parameters for the Data Statistic."), Category("Data Statistic"), Editor(GetType(MultiLineTextEditor), GetType(Drawing.Design.UITypeEditor))> Public Property Parameters() As String
            Get
                Return mParameters
            End Get
            Set(ByVal Value As String)
                mParameters = Value
            End Set
        End Property

        Private mInputSeries As String
        ''' <summary>
        ''' Must match the Name of a series in the chart; otherwise ApplyDataStatistic skips this
        ''' statistic.
        ''' </summary>
        <DisplayName("Input Series"), Description("The Input Series for the Data Statistic."), Category("Data Series")> Public Property InputSeries() As String
            Get
                Return mInputSeries
            End Get
            Set(ByVal Value As String)
                mInputSeries = Value
            End Set
        End Property

        Private mFieldGlobal As ReportFieldingGlobal

        <Category("Report Data"), DisplayName("Field Global"), Editor(GetType(ReportGlobalSelector), GetType(Drawing.Design.UITypeEditor)), Description("The Name of the Report Field Global for the Data Statistic.")> Public Property FieldGlobal() As ReportFieldingGlobal
            Get
                Return mFieldGlobal
            End Get
            Set(ByVal Value As ReportFieldingGlobal)
                mFieldGlobal = Value
            End Set
        End Property

#End Region

#Region "Methods"
        ''' <summary>
        ''' Shows the statistic by its Name wherever it is turned into text; gives Nothing when no
        ''' name has been set.
        ''' </summary>
        Public Overrides Function ToString() As String
            Return Name
        End Function
#End Region

    End Class

    '''<summary>
    '''ReportDataStatistics Class.
    '''</summary>
    '''<remarks></remarks>
    <Serializable(), System.Xml.Serialization.XmlType(TypeName:="ReportDataStatistics"), XmlRoot("ReportDataStatistics")> Public Class ReportDataStatistics
        Inherits EngineCollectionBase(Of ReportDataStatistic)

#Region "Constructors"
        Public Sub New()
        End Sub
#End Region

#Region "Methods"

        ''' <summary>
        ''' Each Set method passes the same context to every statistic in the collection; an empty
        ''' collection is left as it is.
        ''' </summary>
        Public Sub SetReport(ByVal e As Report)
            For Each Item As ReportDataStatistic In Me
                Item.SetReport(e)
            Next
        End Sub

        Public Sub SetParent(ByVal e As ReportBase)
            For Each Item As ReportDataStatistic In Me
                Item.SetParent(e)
            Next
        End Sub

        Public Sub SetNamespace(ByVal e As String)
            For Each Item As ReportDataStatistic In Me
                Item.SetNamespace(e)
            Next
        End Sub

        Public Sub SetItem(ByVal e As Report, ByVal p As ReportBase)
            For Each Item As ReportDataStatistic In Me
                Item.SetItem(e, p)
            Next
        End Sub

        Public Sub SetItem(ByVal e As Report, ByVal p As ReportBase, ByVal s As Object)
            For Each Item As ReportDataStatistic In Me
                Item.SetItem(e, p, s)
            Next
        End Sub

#End Region

    End Class

#End Region

End Namespace
