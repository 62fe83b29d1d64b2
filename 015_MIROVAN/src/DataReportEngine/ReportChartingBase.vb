Imports System.ComponentModel
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Xml.Serialization
Imports MIROVAN.DataReportEngine.HTML
Imports MIROVAN.DataReportEngine.ReportDrawing
Namespace DataReportEngine
''' <summary>
''' Report Base Chart Class
''' </summary>
<Serializable()> <XmlRoot("ReportChartingBase")> <XmlType("ReportChartingBase")> Public Class ReportChartingBase
    Inherits ReportItemOutput
    ''' <summary>
    ''' The values are distinct powers of two, so bindings combine with Or. For example, Data_Source
    ''' Or Data_Points gives 3, and all three together give 7. Test a single binding with And
    ''' against its bit, not with equality, because a combined value never equals one member.
    ''' </summary>
    <Flags()> Public Enum ChartDataBinding As Integer
        ''' <summary>
        ''' None is zero, so And against it is always zero and cannot detect it; compare the whole
        ''' value to None instead. Nothing converted to this enum is also None.
        ''' </summary>
        None = 0
        Data_Source = 1
        Data_Points = 2
        Data_Mapped = 4
    End Enum
    Private _DataSource As ReportDataSource
    Private _DataTable As String
    Private _ImageQuality As Integer
    Private _ImageZoom As Single
    Private _Settings As String
    Private _ChartLocation As String
    Private _Shadow As Boolean
    ''' <summary>
    ''' This public field is marked NonSerialized and XmlIgnore, so it is left out of both binary
    ''' and XML serialization. Any copy made by serializing this item has this field as Nothing.
    ''' </summary>
    <NonSerialized()> <Category("Report Chart")> <XmlIgnore()> Public Chart As Chart
    Private _ImageFormat As ImageFormats
    Private _Size As Size
    Private _LineBreak As LineBreaks
    Private _HorizontalRuler As ReportHorizontalRuler
    Private _Align As ALIGN
    Private _Border As Integer
    ''' <summary>
    ''' This is the only field given an initializer, so on a new instance Alt's field is an empty
    ''' string while every other reference field starts as Nothing.
    ''' </summary>
    Private _Alt As String = ""
    Private _Embedded As Boolean
    Private _Enlargeable As Boolean
    Private _EnlargeableTarget As LinkTargets
    Private _Indent As Integer
    Private _AutoDistinct As Boolean
    ''' <summary>
    ''' As an enum field with no initializer, this starts at zero, which is ChartDataBinding.None,
    ''' so a new instance starts with no binding selected.
    ''' </summary>
    Private _ChartDataBinding As ChartDataBinding
    Private _DataMapping As ReportDataSourceItem
    Private _DataPoints As ReportChartDataPoints
    Private _DataManipulators As ReportDataManipulators
    Private _DataStatistics As ReportDataStatistics
    Private _Expressions As ReportExpressionItems
    Private _Fields As ReportFieldings
    ''' <summary>
    ''' Instantiates the Report Base Chart Class
    ''' </summary>
    Public Sub New()
    End Sub
    ''' <summary>
    ''' Develops the Report Base Chart Dispose Method for Memory Collection
    ''' </summary>
    ''' <param name="disposing">The boolean value of whether the Report Base Chart should be disposed or not?</param>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
    End Sub
    ''' <summary>
    ''' Sets or Gets the Report Base Chart Editor
    ''' </summary>
    <Editor(GetType(ReportChartingBaseEditor), GetType(System.Drawing.Design.UITypeEditor))> <Category("Report Item")> <DisplayName("Editor")> <XmlIgnore()> <Description("The Report Properties Page Editor for the Report Item.")> Public Property Editor() As ReportChartingBase
        Get
            ' The Editor attribute gives the property grid a dialog button that opens the
            ' properties page. XmlIgnore keeps this property out of saved XML.
            Return Nothing
        End Get
        Set(ByVal value As ReportChartingBase)
        End Set
    End Property
    ''' <summary>
    ''' Gets whether the Report Data Source is OK?
    ''' </summary>
    <XmlIgnore()> <Browsable(False)> Protected Friend ReadOnly Property DataSourceOK As Boolean
        Get
            Return _DataSource IsNot Nothing
        End Get
    End Property
    ''' <summary>
    ''' Gets whether the Report Base Char Has Report Fields?
    ''' </summary>
    <XmlIgnore()> <Browsable(False)> Public ReadOnly Property HasFields As Boolean
        Get
            Return True
        End Get
    End Property
    ''' <summary>
    ''' Sets or Gets whether to Shadow the Report Base Chart for Contextual Data and Report Globals?
    ''' </summary>
    <DisplayName("Shadow")> <Description("Shadow Pre-Builds the Report Item for Contextual Data and Report Globals.")> <Category("Report Item")> Public Overloads Property Shadow As Boolean
        Get
            Return True
        End Get
        Set(ByVal value As Boolean)
        End Set
    End Property
    ''' <summary>
    ''' Sets or Gets the Report Base Chart Build Option
    ''' </summary>
    <DisplayName("Build Option")> <Category("Report Output")> <RefreshProperties(RefreshProperties.All)> <Editor(GetType(FlagEnumUIEditor), GetType(System.Drawing.Design.UITypeEditor))> <Description("The Build Option for the Report Item. The Report Item can be Included in the HTML and / or PDF Builds.")> Public Overloads Property BuildOption() As ReportBaseOutput.BuildOptions
        Get
            ' The flags editor allows HTML and PDF to be selected together. RefreshProperties.All
            ' makes the grid reload all properties after this one changes.
            Return Nothing
        End Get
        Set(ByVal value As ReportBaseOutput.BuildOptions)
        End Set
    End Property
    ''' <summary>
    ''' Sets or Gets the Report Base Chart Settings
    ''' </summary>
    <Browsable(False)> Public Overloads Property Settings() As String
        Get
            ' Browsable(False) only hides this from the property grid. It has no XmlIgnore and is
            ' public read/write, so XmlSerializer still includes it.
            Return Nothing
        End Get
        Set(ByVal value As String)
        End Set
    End Property
    ''' <summary>
    ''' Sets or Gets the Report Base Chart Image Format
    ''' </summary>
    <Description("The Image Format of the Report Chart.")> <Category("Report Chart")> <DisplayName("Image Format")> Public Property ImageFormat() As ImageFormats
        Get
            Return Nothing
        End Get
        Set(ByVal value As ImageFormats)
        End Set
    End Property
    ''' <summary>
    ''' Sets or Gets the Report Base Chart Image Quality
    ''' </summary>
    <Description("The Image Quality for the Report Chart for the JPeg Image Format. Image Quality must be between 0 and 100%.")> <DisplayName("Image Quality")> <Category("Report Chart")> Public Overloads Property ImageQuality As Integer
        Get
            Return 0
        End Get
        Set(ByVal value As Integer)
        End Set
    End Property
    ''' <summary>
    ''' Sets or Gets the Report Base Chart Image Zoom
    ''' </summary>
    <Description("The Image Zoom for the Report Chart.")> <Category("Report Chart")> <DisplayName("Image Zoom")> Public Overloads Property ImageZoom As Single
        Get
            Return 0
        End Get
        Set(ByVal value As Single)
        End Set
    End Property
    ''' <summary>
    ''' Sets or Gets the Report Base Chart Display Size
    ''' </summary>
    <DisplayName("Display Size")> <Description("The Display Size for the Report Chart.")> <Category("Report Chart")> Public Property Size() As Size
        Get
            ' Unlike ImageSize, this property has no XmlIgnore, so it is the size that an XML
            ' round trip keeps.
            Return Nothing
        End Get
        Set(ByVal value As Size)
        End Set
    End Property
    ''' <summary>
    ''' Sets or Gets the Report Base Chart Image Size
    ''' </summary>
    <Category("Report Chart")> <Description("The Size of the Report Chart Image.")> <XmlIgnore()> <DisplayName("Image Size")> Public Overloads Property ImageSize() As System.Drawing.Size
        Get
            ' XmlIgnore keeps this out of saved XML, so it does not survive an XML round trip,
            ' while Display Size does.
            Return Nothing
        End Get
        Set(ByVal value As System.Drawing.Size)
        End Set
    End Property
    ''' <summary>
    ''' Sets or Gets the Report Base Chart Line Break
    ''' </summary>
    <RefreshProperties(RefreshProperties.All)> <Editor(GetType(FlagEnumUIEditor), GetType(System.Drawing.Design.UITypeEditor))> <Description("The Line Break option for the Report Item.")> <Category("Report Output")> <DisplayName("Line Break")> Public Property LineBreak() As LineBreaks
        Get
            ' RefreshProperties.All makes the grid reload every property after a change, so
            ' dependent values show their new state.
            Return Nothing
        End Get
        Set(ByVal value As LineBreaks)
        End Set
    End Property
    ''' <summary>
    ''' Sets or Gets the Report Base Chart Horizontal Ruler
    ''' </summary>
    <Description("The Report Horizontal Ruler either Above, Below or Both.")> <DisplayName("Horizontal Ruler")> <Category("Report Style")> Public Overloads Property HorizontalRuler() As ReportHorizontalRuler
        Get
            Return Nothing
        End Get
        Set(ByVal value As ReportHorizontalRuler)
        End Set
    End Property
    ''' <summary>
    ''' Sets or Gets the Report Base Chart Alignment
    ''' </summary>
    <Description("The Alignment of the Report Chart.")> <DisplayName("Align")> <Category("Report Chart")> Public Property Align() As ALIGN
        Get
            Return Nothing
        End Get
        Set(ByVal value As ALIGN)
        End Set
    End Property
    ''' <summary>
    ''' Sets or Gets the Report Base Chart Border
    ''' </summary>
    <DisplayName("Border")> <Description("The Report Chart Border Width.")> <Category("Report Chart")> Public Overloads Property Border As Integer
        Get
            Return 0
        End Get
        Set(ByVal value As Integer)
        End Set
    End Property
    ''' <summary>
    ''' Sets or Gets the Report Base Chart Alternative Text
    ''' </summary>
    <Category("Report Chart")> <DisplayName("Alt")> <Description("The Report Chart Image Alternative Text.")> <Editor(GetType(ReportItemTextEditor), GetType(System.Drawing.Design.UITypeEditor))> Public Overloads Property Alt() As String
        Get
            Return Nothing
        End Get
        Set(ByVal value As String)
        End Set
    End Property
    ''' <summary>
    ''' Sets or Gets whether the Report Base Chart is Embedded as Base 64?
    ''' </summary>
    <Category("Report Chart")> <Description("Embed the Chart Image in the Report by converting to Base 64.")> <DisplayName("Embedded")> Public Overloads Property Embedded As Boolean
        Get
            Return True
        End Get
        Set(ByVal value As Boolean)
        End Set
    End Property
    ''' <summary>
    ''' Sets or Gets whether the Report Base Chart is Enlargeable?
    ''' </summary>
    <DisplayName("Enlargeable")> <Description("The option to make the Chart Image Enlargeable in the Report by opening full size in a new Browser Window. Enlargeable does not work with Embedded Images!")> <Category("Report Chart")> Public Overloads Property Enlargeable As Boolean
        Get
            Return True
        End Get
        Set(ByVal value As Boolean)
        End Set
    End Property
    ''' <summary>
    ''' Sets or Gets the Report Base Chart Enlargeable Target
    ''' </summary>
    <Description("The Report Enlargeable Image Link Target. Enlargeable does not work with Embedded Images!")> <DisplayName("Enlargeable Target")> <Category("Report Chart")> Public Overloads Property EnlargeableTarget() As LinkTargets
        Get
            Return Nothing
        End Get
        Set(ByVal value As LinkTargets)
        End Set
    End Property
    ''' <summary>
    ''' Sets or Gets the CSS Style Class for the Report Base Chart
    ''' </summary>
    <TypeConverter(GetType(CSSStyleClasses))> <Description("The Name of the CSS Style Class for the Image.")> <DisplayName("Style Class")> <Category("Report CSS")> Public Property CSSClass() As String
        Get
            Return Nothing
        End Get
        Set(ByVal value As String)
        End Set
    End Property
    ''' <summary>
    ''' Sets or Gets the Report Base Chart Indentation
    ''' </summary>
    <Category("Report Output")> <Description("The Report Item Indent in Px.")> <DisplayName("Indent")> Public Overloads Property Indent() As Integer
        Get
            Return 0
        End Get
        Set(ByVal value As Integer)
        End Set
    End Property
    ''' <summary>
    ''' Sets or Gets the Report Base Chart Data Table Name
    ''' </summary>
    <Description("The Name of the Data Table used to Bind the Report Chart.")> <DisplayName("Data Table")> <Category("Report Data")> <TypeConverter(GetType(DataTablesList))> Public Property TableName() As String
        Get
            Return Nothing
        End Get
        Set(ByVal value As String)
        End Set
    End Property
    ''' <summary>
    ''' Sets or Gets the Report Base Chart Data Filter
    ''' </summary>
    <DisplayName("Data Filter")> <Description("The Data Filter for the Report Data Table.")> <Category("Report Filtering")> Public Property DataFilter() As ReportDataTableFilter
        Get
            Return Nothing
        End Get
        Set(ByVal value As ReportDataTableFilter)
        End Set
    End Property
    ''' <summary>
    ''' Sets or Gets whether the Report Base Chart Data Auto Distinct option?
    ''' </summary>
    <Category("Report Filtering")> <Description("The Auto Distinct Data option for the Report Chart.")> <DisplayName("Auto Distinct")> Public Property AutoDistinct As Boolean
        Get
            Return True
        End Get
        Set(ByVal value As Boolean)
        End Set
    End Property
    ''' <summary>
    ''' Sets or Gets the Report Base Chart Data Distinct
    ''' </summary>
    <Category("Report Filtering")> <DisplayName("Data Distinct")> <Description("The Distinct Data options for the Report Data Table and Data Columns.")> Public Property DataDistinct() As ReportDataTableDistinct
        Get
            Return Nothing
        End Get
        Set(ByVal value As ReportDataTableDistinct)
        End Set
    End Property
    ''' <summary>
    ''' Sets or Gets the Report Base Chart Row Rule
    ''' </summary>
    <Editor(GetType(ReportTableRowRuleEditor), GetType(System.Drawing.Design.UITypeEditor))> <Description("The Report Chart Row Rule.")> <Category("Report Filtering")> <DisplayName("Row Rule")> Public Overloads Property RowRule() As ReportTableRowRule
        Get
            Return Nothing
        End Get
        Set(ByVal value As ReportTableRowRule)
        End Set
    End Property
    ''' <summary>
    ''' Sets or Gets whether the Report Base Chart is Bound to a Data Source, Data Points or Data Mapped?
    ''' </summary>
    <Description("The Report Chart Data Binding either Bound to a Data Source, Manual Series Data Points or a Mapped Data Source.")> <Editor(GetType(FlagEnumUIEditor), GetType(System.Drawing.Design.UITypeEditor))> <RefreshProperties(RefreshProperties.All)> <DisplayName("Data Binding")> <Category("Report Data")> Public Overloads Property DataBinding() As ChartDataBinding
        Get
            ' FlagEnumUIEditor lets several bindings be ticked together. RefreshProperties.All
            ' makes the property grid re-read every property after a change, so values that depend
            ' on the binding update at once.
            Return Nothing
        End Get
        Set(ByVal value As ChartDataBinding)
        End Set
    End Property
    ''' <summary>
    ''' Sets or Gets the Report Base Chart Data Mapping
    ''' </summary>
    <Category("Report Data")> <Description("The Data Source Mapping for the Report Chart.")> <DisplayName("Data Mapping")> Public Property DataMapping() As ReportDataSourceItem
        Get
            Return Nothing
        End Get
        Set(ByVal value As ReportDataSourceItem)
        End Set
    End Property
    ''' <summary>
    ''' Sets or gets the Report Base Chart Data Points Collection
    ''' </summary>
    <DisplayName("Data Points")> <Description("The Data Points for the Report Chart as Series of X,Y coordinates.")> <Category("Report Data")> Public Overloads Property DataPoints() As ReportChartDataPoints
        Get
            Return Nothing
        End Get
        Set(ByVal value As ReportChartDataPoints)
        End Set
    End Property
    ''' <summary>
    ''' Sets or Gets the Report Base Chart Data Manipulators
    ''' </summary>
    <Description("The Data Manipulators for the Report Chart.")> <DisplayName("Data Manipulators")> <Title("Report Data Manipulators")> <Category("Report Data")> Public Property DataManipulators() As ReportDataManipulators
        Get
            ' The field has no initializer and the constructor sets nothing, so on a new instance
            ' this returns Nothing. Check for Nothing before iterating. The getter and setter pass
            ' the same reference through with no copy, so edits made to the returned collection
            ' change this chart's manipulators directly.
            Return Me._DataManipulators
        End Get
        Set(ByVal value As ReportDataManipulators)
            ' Nothing is accepted here and stored as is, which clears the manipulators.
            Me._DataManipulators = value
        End Set
    End Property
    ''' <summary>
    ''' Sets or Gets the Report Base Chart Data Statistics
    ''' </summary>
    <DisplayName("Data Statistics")> <Description("The Data Statistics for the Report Chart.")> <Category("Report Data")> <Title("Report Data Statistics")> Public Overloads Property DataStatistics() As ReportDataStatistics
        Get
            ' This returns Nothing on a new instance, for the same reason as DataManipulators. The
            ' returned reference is this chart's own statistics object, not a copy.
            Return Me._DataStatistics
        End Get
        Set(ByVal value As ReportDataStatistics)
            Me._DataStatistics = value
        End Set
    End Property
    ''' <summary>
    ''' Sets or Gets the Report Base Chart Data XSLT
    ''' </summary>
    <DisplayName("XSLT")> <Category("Report Data")> <Description("The Extensible Stylesheet Language Transformations (XSLT) for the Report Data.")> Public Overloads Property XSLT As ReportXSLT
        Get
            Return Nothing
        End Get
        Set(ByVal value As ReportXSLT)
        End Set
    End Property
    ''' <summary>
    ''' Sets or Gets the Report Base Chart Data Expressions
    ''' </summary>
    <ItemName("ReportExpression")> <Description("The list of Report Expressions for the Report Chart.")> <Title("Report Expressions")> <Category("Report Data")> <DisplayName("Expressions")> Public Overloads Property Expressions() As ReportExpressionItems
        Get
            ' This returns Nothing on a new instance. Items added to the returned collection
            ' change this chart's expressions directly.
            Return Me._Expressions
        End Get
        Set(ByVal value As ReportExpressionItems)
            Me._Expressions = value
        End Set
    End Property
    ''' <summary>
    ''' Sets or Gets the Report Base Chart Data Fields
    ''' </summary>
    <Category("Report Data")> <ItemName("ReportField")> <Title("Report Fields")> <DisplayName("Fields")> <Description("The list of Report Fields for the Report Chart.")> Public Overloads Property Fields() As ReportFieldings
        Get
            ' This returns Nothing on a new instance. The returned collection is shared with this
            ' chart, not copied.
            Return Me._Fields
        End Get
        Set(ByVal value As ReportFieldings)
            Me._Fields = value
        End Set
    End Property
    ''' <summary>
    ''' Gets the Report Base Chart Location for Building
    ''' </summary>
    <Browsable(False)> <XmlIgnore()> Public ReadOnly Property ChartLocation() As String
        Get
            ' ReadOnly and XmlIgnore, so the location is never written to or read from saved XML.
            Return Nothing
        End Get
    End Property
    ''' <summary>
    ''' Gets the Report Base Chart Data Source
    ''' </summary>
    <XmlIgnore()> <Browsable(False)> Public ReadOnly Property DataSource As ReportDataSource
        Get
            Return Nothing
        End Get
    End Property
    ''' <summary>
    ''' Gets the Report Base Chart Data Set
    ''' </summary>
    <Browsable(False)> <XmlIgnore()> Public ReadOnly Property DataSet As DataSet
        Get
            Return Nothing
        End Get
    End Property
    ''' <summary>
    ''' Gets the Report Base Chart Data Table
    ''' </summary>
    <Browsable(False)> <XmlIgnore()> Public ReadOnly Property DataTable As DataTable
        Get
            Return Nothing
        End Get
    End Property
    ''' <summary>
    ''' Gets the Report Base Chart Series
    ''' </summary>
    <DisplayName("Data Series")> <Browsable(False)> <Category("Report Chart")> <XmlIgnore()> Public ReadOnly Property Series() As SeriesCollection
        Get
            ' XmlIgnore and Browsable(False), so the series collection is neither saved to XML nor
            ' shown in the grid.
            Return Nothing
        End Get
    End Property
    ''' <summary>
    ''' Develops the Set Report Base Chart Settings
    ''' </summary>
    ''' <param name="e">The Report Base Chart</param>
    ''' <param name="p">The Report Base Chart Serialized Settings</param>
    ''' <param name="s">The Report Base Chart Item Index</param>
    Public Overloads Shared Sub SetChartSettings(ByVal e As Chart, ByVal p As String, Optional ByVal s As String = "")
    End Sub
    ''' <summary>
    ''' Sets the Report Base Chart Settings
    ''' </summary>
    ''' <param name="e">The Serialized Report Base Chart Settings to Deserialize</param>
    Public Overloads Sub SetChartSettings(ByVal e As String)
    End Sub
    ''' <summary>
    ''' Gets the Report Base Chart Data
    ''' </summary>
    ''' <param name="e">The Report Base Chart Item Index</param>
    ''' <returns>The Report Base Chart Data</returns>
    Public Overloads Function GetChartData(Optional ByVal e As String = "") As String
        Return Nothing
    End Function
    ''' <summary>
    ''' Gets the Report Base Chart Data
    ''' </summary>
    ''' <param name="e">The Microsoft.Windows.Forms.DataVisualization.Charting.Chart</param>
    ''' <param name="p">The Report Base Chart Item Index</param>
    ''' <returns>The Report Base Chart Data as HTML Table</returns>
    Public Overloads Shared Function GetChartData(ByVal e As Chart, Optional ByVal p As String = "") As String
        Return Nothing
    End Function
    ''' <summary>
    ''' Gets the Report Base Chart Settings
    ''' </summary>
    ''' <param name="e">The Microsoft.Windows.Forms.DataVisualization.Charting.Chart</param>
    ''' <param name="p">The Microsoft.Windows.Forms.DataVisualization.Charting.SerializationContents Contents</param>
    ''' <param name="s">The Report Base Chart Item Index</param>
    ''' <returns>The Report Base Chart Settings</returns>
    Public Overloads Shared Function GetChartSettings(ByVal e As Chart, Optional ByVal p As SerializationContents = SerializationContents.All, Optional ByVal s As String = "") As String
        ' The default SerializationContents.All combines the Default, Data and Appearance flags.
        ' Pass a narrower combination, such as Appearance alone, to leave data points out of the
        ' returned settings.
        Return Nothing
    End Function
    ''' <summary>
    ''' Gets the Report Base Chart Settings
    ''' </summary>
    ''' <param name="e">The Microsoft.Windows.Forms.DataVisualization.Charting.SerializationContents Contents</param>
    ''' <returns>The Report Base Chart Settings</returns>
    Public Overloads Function GetChartSettings(Optional ByVal e As SerializationContents = SerializationContents.All) As String
        ' The default matches the Shared overload, so both produce the same contents unless a
        ' narrower flag set is passed.
        Return Nothing
    End Function
    ''' <summary>
    ''' Initializes the Report Base Chart
    ''' </summary>
    Public Sub InitializeArea()
    End Sub
    ''' <summary>
    ''' Serializes the Report Base Chart
    ''' </summary>
    ''' <returns>The Report Base Chart Serialized Settings</returns>
    Public Function SerializeChart() As String
        Return Nothing
    End Function
    ''' <summary>
    ''' Gets a Report Base Chart Clone
    ''' </summary>
    ''' <param name="e">The Report Base Chart Item ID</param>
    ''' <returns>The Microsoft.Windows.Forms.DataVisualization.Charting.Chart Clone</returns>
    Public Function CloneChart(Optional ByRef e As String = "") As Chart
        ' The parameter is Optional ByRef. A caller passing a variable can see it changed after
        ' the call. When the argument is omitted, Visual Basic passes a temporary, so any change
        ' is dropped.
        Return Nothing
    End Function
    ''' <summary>
    ''' Develops the Clear Report Base Chart Filter Method
    ''' </summary>
    Public Sub ClearFilter()
    End Sub
    ''' <summary>
    ''' Develops the Clear Report Base Chart Data Method
    ''' </summary>
    Public Sub ClearData()
    End Sub
    ''' <summary>
    ''' Develops the Clear Report Base Chart Points Method
    ''' </summary>
    Public Sub ClearPoints()
    End Sub
    ''' <summary>
    ''' Develops the Clear Report Base Chart Points Method
    ''' </summary>
    ''' <param name="e">The Microsoft.Windows.Forms.DataVisualization.Charting.Chart</param>
    Public Shared Sub ClearPoints(ByVal e As Chart)
    End Sub
    ''' <summary>
    ''' Gets the Report Base Chart Data Table
    ''' </summary>
    ''' <returns>The Report Base Chart Data as DataTable</returns>
    Public Overridable Function GetDataTable() As DataTable
        Return Nothing
    End Function
    ''' <summary>
    ''' Sets the Report Base Chart Table Name
    ''' </summary>
    ''' <param name="e">The Report Base Chart Name ID</param>
    Private Sub SetDataTableName(ByVal e As String)
    End Sub
#Region "Public Sub Chart Data Point Build() Methods"
    ''' <summary>
    ''' Develops the Build Report Base Chart Data Method
    ''' </summary>
    Public Sub Build()
    End Sub
    ''' <summary>
    ''' Develops the Build Report Base Chart Data Method
    ''' </summary>
    ''' <param name="DataRows">The Data Rows List</param>
    Public Sub Build(ByVal DataRows As List(Of DataRow))
    End Sub
    ''' <summary>
    ''' Develops the Build Report Base Chart Data Method
    ''' </summary>
    ''' <param name="e">The Enumerable</param>
    Public Sub Build(ByVal e As IEnumerable)
    End Sub
    ''' <summary>
    ''' Develops the Build Report Base Chart Data Method
    ''' </summary>
    ''' <param name="e">The Filter Value</param>
    Public Sub Build(ByVal e As String)
    End Sub
#End Region
    ''' <summary>
    ''' Develops the Conversion Report Base Chart to Output Method
    ''' </summary>
    ''' <returns>The Report Base Chart as Output</returns>
    Public Function ToOutput() As String
        Return Nothing
    End Function
    ''' <summary>
    ''' Develops the Conversion Report Base Chart to Output Method
    ''' </summary>
    ''' <param name="DataRows">The Data Rows List</param>
    ''' <returns>The Report Base Chart as Output</returns>
    Public Function ToOutput(ByVal DataRows As List(Of DataRow)) As String
        Return Nothing
    End Function
    ''' <summary>
    ''' Develops the Conversion Report Base Chart to Output Method
    ''' </summary>
    ''' <param name="e">The Filter Value</param>
    ''' <returns>The Report Base Chart as Output</returns>
    Public Function ToOutput(ByVal e As String) As String
        ' A String binds here as the filter value. ToOutput has no IEnumerable overload, so a
        ' DataRowCollection binds to the DataRowCollection overload, and a List(Of DataRow) binds
        ' to the List one.
        Return Nothing
    End Function
    ''' <summary>
    ''' Develops the Conversion Report Base Chart to Output Method
    ''' </summary>
    ''' <param name="e">The Data Row Collection</param>
    ''' <returns>The Report Base Chart as Output</returns>
    Public Function ToOutput(ByVal e As DataRowCollection) As String
        Return Nothing
    End Function
    ''' <summary>
    ''' Write the Report Base Chart Content
    ''' </summary>
    ''' <param name="e">The output content</param>
    Public Sub WriteContent(ByVal e As String)
    End Sub
    ''' <summary>
    ''' Get the Image of the Report Base Chart
    ''' </summary>
    ''' <returns>The System.Drawing.Image</returns>
    Public Function GetImage() As System.Drawing.Image
        Return Nothing
    End Function
    ''' <summary>
    ''' Get the Image of the Report Base Chart
    ''' </summary>
    ''' <param name="e">The System.Drawing.Size</param>
    ''' <returns>The System.Drawing.Image</returns>
    Public Function GetImage(ByVal e As System.Drawing.Size) As System.Drawing.Image
        Return Nothing
    End Function
    ''' <summary>
    ''' Get the Base 64 string of the Report Chart Image
    ''' </summary>
    ''' <returns>The Base 64 string of the Report Chart Image</returns>
    Public Function GetBase64() As String
        Return Nothing
    End Function
#Region "Public Sub Chart Data Load() Methods"
    ''' <summary>
    ''' Loads the Report Base Chart Data
    ''' </summary>
    Public Sub LoadData()
    End Sub
    ''' <summary>
    ''' Loads the Report Base Chart Data
    ''' </summary>
    ''' <returns>The System.Collections.Generic.List(Of System.Data.DataRow) Data Rows</returns>
    Public Function LoadChartData() As List(Of DataRow)
        Return Nothing
    End Function
    ''' <summary>
    ''' Loads the Report Base Chart Data
    ''' </summary>
    ''' <param name="e">The Filter Value</param>
    ''' <returns>The System.Collections.Generic.List(Of System.Data.DataRow) Data Rows</returns>
    Public Function LoadChartData(ByVal e As String) As List(Of DataRow)
        Return Nothing
    End Function
    ''' <summary>
    ''' Gets the Report Base Chart Table Name
    ''' </summary>
    ''' <returns>The Report Base Chart Table Name</returns>
    Public Function GetTableName() As String
        Return Nothing
    End Function
    ''' <summary>
    ''' Loads the Report Base Chart
    ''' </summary>
    ''' <returns>The Boolean Load Chart</returns>
    Public Function LoadChart() As Boolean
        Return True
    End Function
    ''' <summary>
    ''' Loads the Report Base Chart Data Points
    ''' </summary>
    ''' <returns>The Boolean Load Chart Data Points</returns>
    Public Function LoadPoints() As Boolean
        Return True
    End Function
    ''' <summary>
    ''' Loads the Report Base Chart
    ''' </summary>
    ''' <param name="DataRows">The Data Rows List</param>
    ''' <returns>The Boolean Load Chart</returns>
    Public Function LoadChart(ByVal DataRows As List(Of DataRow)) As Boolean
        Return True
    End Function
    ''' <summary>
    ''' Loads the Report Base Chart
    ''' </summary>
    ''' <param name="e">The Enumerable</param>
    ''' <returns>The Boolean Load Chart</returns>
    Public Function LoadChart(ByVal e As IEnumerable) As Boolean
        Return True
    End Function
    ''' <summary>
    ''' Loads the Report Base Chart
    ''' </summary>
    ''' <param name="e">The Filter Value</param>
    ''' <returns>The Boolean Load Chart</returns>
    Public Function LoadChart(ByVal e As String) As Boolean
        ' String implements IEnumerable, yet a String argument binds to this overload, because
        ' Visual Basic picks the most specific parameter type. The choice is made on the static
        ' type: a List(Of DataRow) held in a variable typed as IEnumerable binds to the
        ' IEnumerable overload, not to the List one.
        Return True
    End Function
#End Region
    ''' <summary>
    ''' Applies the Report Base Chart Data Manipulators
    ''' </summary>
    Public Sub ApplyDataManipulators()
    End Sub
    ''' <summary>
    ''' Applies the Report Base Chart Data Manipulator
    ''' </summary>
    ''' <param name="e">The Microsoft.Windows.Forms.DataVisualization.Charting.Chart</param>
    ''' <param name="p">The Report Data Manipulator</param>
    ''' <param name="s">The Series Name</param>
    Public Shared Sub ApplyDataManipulator(ByVal e As Chart, ByVal p As ReportDataManipulator, Optional ByVal s As String = "")
    End Sub
    ''' <summary>
    ''' Applies the Report Base Chart Data Statistics
    ''' </summary>
    Public Sub ApplyDataStatistics()
    End Sub
    ''' <summary>
    ''' Applies the Report Base Chart Data Statistics
    ''' </summary>
    ''' <param name="e">The Microsoft.Windows.Forms.DataVisualization.Charting.Chart</param>
    ''' <param name="p">The Report Data Statistics</param>
    Public Sub ApplyDataStatistics(ByVal e As Chart, ByVal p As ReportDataStatistics)
    End Sub
    ''' <summary>
    ''' Applies the Report Base Chart Data Statistic
    ''' </summary>
    ''' <param name="e">The Microsoft.Windows.Forms.DataVisualization.Charting.Chart</param>
    ''' <param name="p">The Report Base Chart Data Statistic</param>
    Public Sub ApplyDataStatistic(ByVal e As Chart, ByVal p As ReportDataStatistic)
    End Sub
    ''' <summary>
    ''' Gets the Report Base Chart Data Statistic
    ''' </summary>
    ''' <param name="e">The Microsoft.Windows.Forms.DataVisualization.Charting.Chart</param>
    ''' <param name="p">The Report Chart Data Statistic</param>
    ''' <returns>The Report Chart Data Statistical Value</returns>
    Public Shared Function GetStatisticData(ByVal e As Chart, ByVal p As ReportDataStatistic) As String
        Return Nothing
    End Function
    ''' <summary>
    ''' Gets the Report Base Chart Distinct Values
    ''' </summary>
    ''' <param name="e">The Data Table or Data Column Name</param>
    ''' <param name="p">The Data Column Name</param>
    ''' <param name="s">The Value Type</param>
    ''' <returns>The Report Chart Distinct Values By Data Type</returns>
    Public Function GetDistinctValuesForChart(ByVal e As String, ByVal p As String, ByVal s As String) As Dictionary(Of String, Object)
        Return Nothing
    End Function
    ''' <summary>
    ''' Gets the Report Base Chart Distinct Values
    ''' </summary>
    ''' <param name="e">The Enumerable</param>
    ''' <param name="p">The Data Column Name</param>
    ''' <param name="s">The Value Type</param>
    ''' <returns>The Report Chart Distinct Values By Data Type</returns>
    Public Function GetDistinctValuesForChart(ByVal e As IEnumerable, ByVal p As String, ByVal s As String) As Dictionary(Of String, Object)
        Return Nothing
    End Function
    ''' <summary>
    ''' Gets the Report Base Chart Distinct Values
    ''' </summary>
    ''' <param name="DataRows">The Data Rows List</param>
    ''' <param name="e">The Data Table or Data Column Name</param>
    ''' <param name="p">The Data Column Name</param>
    ''' <returns>The Report Chart Distinct Values By Data Type</returns>
    Public Function GetDistinctValuesForChart(ByVal DataRows As List(Of DataRow), ByVal e As String, ByVal p As String) As Dictionary(Of String, Object)
        ' The first argument's static type picks the overload: a String goes to the name-based
        ' one, and a List(Of DataRow) typed as such comes here. This overload takes no value-type
        ' argument, so its second and third parameters line up differently from the other two.
        Return Nothing
    End Function
    ''' <summary>
    ''' Save the Report Chart Image
    ''' </summary>
    ''' <param name="e">The Data Columns Name</param>
    ''' <returns>The Boolean value of whether the Report Chart Image was saved?</returns>
    Public Function SaveImage(ByVal e As String) As Boolean
        Return True
    End Function
    ''' <summary>
    ''' Save the Report Chart Image
    ''' </summary>
    ''' <param name="e">The Data Columns Name</param>
    ''' <param name="p">The Report Chart Image Format</param>
    ''' <returns>The Boolean value of whether the Report Chart Image was saved?</returns>
    Public Function SaveImage(ByVal e As String, ByVal p As ImageFormats) As Boolean
        Return True
    End Function
    ''' <summary>
    ''' This overload takes the target as a Uri. A plain String never reaches it, since Visual Basic
    ''' has no implicit conversion from String to Uri, so string paths always bind to the String
    ''' overloads.
    ''' </summary>
    Public Function SaveImage(ByVal e As Uri, ByVal p As ImageFormats) As Boolean
        Return True
    End Function
    ''' <summary>
    ''' Save the Report Chart Image
    ''' </summary>
    ''' <param name="e">The Data Columns Name</param>
    ''' <param name="DataRows">The Data Rows List</param>
    ''' <param name="p">The Report Chart Image Format</param>
    ''' <returns>The Boolean value of whether the Report Chart Image was saved?</returns>
    Public Function SaveImage(ByVal e As String, ByVal DataRows As List(Of DataRow), ByVal p As ImageFormats) As Boolean
        Return True
    End Function
    ''' <summary>
    ''' Save the Report Chart Image
    ''' </summary>
    ''' <param name="e">The Data Columns Name</param>
    ''' <param name="p">The Enumerable</param>
    ''' <param name="s">The Report Chart Image Format</param>
    ''' <returns>The Boolean value of whether the Report Chart Image was saved?</returns>
    Public Function SaveImage(ByVal e As String, ByVal p As IEnumerable, ByVal s As ImageFormats) As Boolean
        Return True
    End Function
    ''' <summary>
    ''' Save the Report Chart Image
    ''' </summary>
    ''' <param name="e">The Data Columns Name</param>
    ''' <param name="p">The Filter Value</param>
    ''' <param name="s">The Report Chart Image Format</param>
    ''' <returns>The Boolean value of whether the Report Chart Image was saved?</returns>
    Public Function SaveImage(ByVal e As String, ByVal p As String, ByVal s As ImageFormats) As Boolean
        ' The second String here is the filter value. Like LoadChart, a String argument resolves
        ' to this overload and never to the IEnumerable one, so the filter value is not treated as
        ' a sequence of characters.
        Return True
    End Function
    ''' <summary>
    ''' Gets the Report Chart Location
    ''' </summary>
    Public Sub GetChartLocation()
    End Sub
    ''' <summary>
    ''' Gets the Report Chart Image File URI Path
    ''' </summary>
    ''' <returns>The Report Chart Image File URI Path</returns>
    Public Function GetChartURI() As String
        Return Nothing
    End Function
    ''' <summary>
    ''' Gets whether a Report Base Chart has a Named Chart Area?
    ''' </summary>
    ''' <param name="e">The Microsoft.Windows.Forms.DataVisualization.Charting.Chart</param>
    ''' <param name="p">The Report Chart Area Name</param>
    ''' <returns>The Boolean value of whether a Report Base Chart has a Named Chart Area?</returns>
    Public Shared Function HasChartArea(ByVal e As Chart, ByVal p As String) As Boolean
        Return True
    End Function
    ''' <summary>
    ''' Gets whether a Report Base Chart has a Named Chart Legend?
    ''' </summary>
    ''' <param name="e">The Microsoft.Windows.Forms.DataVisualization.Charting.Chart</param>
    ''' <param name="p">The Report Chart Legend Name</param>
    ''' <returns>The Boolean value of whether a Report Base Chart has a Named Chart Legend?</returns>
    Public Shared Function HasChartLegend(ByVal e As Chart, ByVal p As String) As Boolean
        Return True
    End Function
    ''' <summary>
    ''' Develops the Merge Report Base Chart Method
    ''' </summary>
    ''' <param name="e">The Report Base Chart</param>
    ''' <param name="p">The Report Base Chart to Merge</param>
    Public Shared Sub MergeCharts(ByVal e As Chart, ByVal p As Chart)
    End Sub
    ''' <summary>
    ''' Develops the Conversion Report Base Chart to CSV Method
    ''' </summary>
    ''' <returns>The Report Base Chart as CSV</returns>
    Public Function ToCSV() As String
        Return Nothing
    End Function
    ''' <summary>
    ''' Develops the Set Report Method
    ''' </summary>
    ''' <param name="Owner">The Report</param>
    Public Overrides Sub SetReport(ByVal Owner As Report)
    End Sub
    ''' <summary>
    ''' Develops the Set Parent Report Base Chart Method
    ''' </summary>
    ''' <param name="Parent">The Report Base</param>
    Public Overrides Sub SetParent(ByVal Parent As ReportBase)
    End Sub
    ''' <summary>
    ''' Develops the Set Report Base Chart Namespace
    ''' </summary>
    ''' <param name="e">The Report Base Chart Namespace</param>
    Public Overrides Sub SetNamespace(ByVal e As String)
    End Sub
    ''' <summary>
    ''' Set the Report Base Chart Item
    ''' </summary>
    ''' <param name="Owner">The Report</param>
    ''' <param name="Parent">The ReportBase</param>
    Public Overrides Sub SetItem(ByVal Owner As Report, ByVal Parent As ReportBase)
    End Sub
    ''' <summary>
    ''' Set the Report Base Chart Item
    ''' </summary>
    ''' <param name="Owner">The Report</param>
    ''' <param name="Parent">The ReportBase</param>
    ''' <param name="contextItem">The Report Base Chart Property</param>
    Public Overrides Sub SetItem(ByVal Owner As Report, ByVal Parent As ReportBase, ByVal contextItem As Object)
    End Sub
    ''' <summary>
    ''' Develops a Report Base Chart Copy
    ''' </summary>
    ''' <returns>The Report Base Chart Copy</returns>
    Public Shadows Function CopyItem() As ReportChartingBase
        ' Shadows hides the base member by name instead of overriding it. A call made through a
        ' reference typed as the base class binds to the base CopyItem, not this one, so callers
        ' that need this copy must hold a ReportChartingBase reference.
        Return Nothing
    End Function
    ''' <summary>
    ''' Gets whether the Expression is True?
    ''' </summary>
    ''' <returns>The Boolean value of whether the Expression is True or False</returns>
    Public Overridable Overloads Function RuleToBoolean() As Boolean
        Return True
    End Function
End Class
End Namespace
