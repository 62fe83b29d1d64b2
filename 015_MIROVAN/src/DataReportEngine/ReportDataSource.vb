' Defines the serializable model of a report data source and its data contexts, with attributes
' that decide how each member shows in a property grid and whether it is written by XML or binary
' serialization. ReportDataSource keeps a runtime DataSet and DataTable next to persisted settings
' for data name, table name, XSLT, columns, filter, distinct options and row rule.
' ReportDataSourceContext holds expressions and fields plus a Saxon XdmValue and a StringBuilder
' for built output, and those runtime members are marked NonSerialized, so a deserialized context
' starts without them. ReportDataSourceContexts collects contexts on EngineCollectionBase and
' hides the base Clear with its own.
Imports System.Text
Imports System.ComponentModel
Imports System.Xml.Serialization
Imports System.Drawing.Design

Imports Saxon.Api

Namespace DataReportEngine

	''' <summary>
	''' Binary serialization copies every field here except the two NonSerialized ones, so a
	''' deserialized source comes back with its settings but with no DataSet or DataTable.
	''' </summary>
	<Serializable()> _
	Public Class ReportDataSource
		Inherits ReportBaseContext

		''' <summary>
		''' Being Const, this provider name is compiled into every assembly that reads it, so
		''' changing it means rebuilding those callers too.
		''' </summary>
		Public Const JET_PROVIDER As String = "Microsoft.ACE.OLEDB.12.0"

		''' <summary>
		''' Live data objects are kept out of binary serialization, because a DataSet can be large
		''' and is rebuilt at run time rather than persisted.
		''' </summary>
		<NonSerialized()> _
		Private _dataSet As DataSet

		<NonSerialized()> _
		Private _dataTable As DataTable

		''' <summary>
		''' Unlike the data objects, the XML and XSD text fields are not NonSerialized, so binary
		''' serialization keeps them even though their properties carry XmlIgnore.
		''' </summary>
		Private _dataXML As String

		Private _dataXSD As String

		Private _dataName As String
		Private _tableName As String

		Private _xslt As ReportXSLT

		Private _tableColumns As ReportDataColumns

		Private _dataFilter As ReportDataTableFilter
		Private _dataDistinct As ReportDataTableDistinct

		Private _rowRule As ReportTableRowRule

		Public Sub New()
		End Sub

		Protected Overrides Sub Dispose(ByVal disposing As Boolean)
		End Sub

		Public Sub Clear()
		End Sub

		Public Sub ClearFilter()
		End Sub

		Public Sub ClearData()
		End Sub

		''' <summary>
		''' XmlIgnore keeps the live table out of XmlSerializer output and Browsable(False) hides it
		''' from the property grid.
		''' </summary>
		<XmlIgnore()> _
		<Browsable(False)> _
		Public ReadOnly Property DataTable() As DataTable
			Get
				Return Nothing
			End Get
		End Property

		<XmlIgnore()> _
		<Browsable(False)> _
		Public ReadOnly Property DataSet() As DataSet
			Get
				Return Nothing
			End Get
		End Property

		''' <summary>
		''' Read-write but XmlIgnore, so XmlSerializer neither writes nor reads it; only the backing
		''' field travels, and only through binary serialization.
		''' </summary>
		<XmlIgnore()> _
		<Browsable(False)> _
		Public Property DataXML() As String
			Get
				Return Nothing
			End Get
			Set(ByVal value As String)
			End Set
		End Property

		<XmlIgnore()> _
		<Browsable(False)> _
		Public ReadOnly Property DataXSD() As String
			Get
				Return Nothing
			End Get
		End Property

		<Description("The XSLT for the Report Data Source.")> _
		<Category("Report Data")> _
		<DisplayName("XSLT")> _
		Public Property XSLT() As ReportXSLT
			Get
				Return Nothing
			End Get
			Set(ByVal value As ReportXSLT)
			End Set
		End Property

		<Description("The Name of the Data Set used to Bind the Data Context.")> _
		<Category("Report Data")> _
		<DisplayName("Data Name")> _
		Public Property DataName() As String
			Get
				Return Nothing
			End Get
			Set(ByVal value As String)
			End Set
		End Property

		''' <summary>
		''' The property grid turns the typed text into a value and back through DataTablesList
		''' instead of the default string converter.
		''' </summary>
		<Description("The Name of the Data Table used to Bind the Data Context.")> _
		<Category("Report Data")> _
		<DisplayName("Data Table")> _
		<TypeConverter(GetType(DataTablesList))> _
		Public Property TableName() As String
			Get
				Return Nothing
			End Get
			Set(ByVal value As String)
			End Set
		End Property

		''' <summary>
		''' Getter and setter pass the field straight through: the collection is shared by reference
		''' with whoever set it, and Nothing is stored as given, so readers must check for Nothing.
		''' </summary>
		<Description("The Report Data Table Columns.")> _
		<Category("Report Columns")> _
		<Title("Report Data Table Columns")> _
		<DisplayName("Data Columns")> _
		Public Property TableColumns() As ReportDataColumns
			Get
				Return Me._tableColumns
			End Get
			Set(ByVal value As ReportDataColumns)
				Me._tableColumns = value
			End Set
		End Property

		<Description("The Data Filter for the Report Data Table.")> _
		<Category("Report Data")> _
		<DisplayName("Data Filter")> _
		Public Property DataFilter() As ReportDataTableFilter
			Get
				Return Nothing
			End Get
			Set(ByVal value As ReportDataTableFilter)
			End Set
		End Property

		<Description("The Data Distinct options for the Report Data Table.")> _
		<Category("Report Data")> _
		<DisplayName("Data Distinct")> _
		Public Property DataDistinct() As ReportDataTableDistinct
			Get
				Return Nothing
			End Get
			Set(ByVal value As ReportDataTableDistinct)
			End Set
		End Property

		''' <summary>
		''' The grid opens ReportTableRowRuleEditor, a UITypeEditor, to edit this value instead of
		''' showing a text box.
		''' </summary>
		<Description("The Report Data Row Rule.")> _
		<Category("Report Data")> _
		<DisplayName("Row Rule")> _
		<Editor(GetType(ReportTableRowRuleEditor), GetType(UITypeEditor))> _
		Public Property RowRule() As ReportTableRowRule
			Get
				Return Nothing
			End Get
			Set(ByVal value As ReportTableRowRule)
			End Set
		End Property

		Public Sub SetData(ByVal dataXML As String)
		End Sub

		'''<summary>
		''' Returns whether or not the Report Data Source has columns added.
		'''</summary>
		Public Function HasColumns() As Boolean
			Return True
		End Function

		'''<summary>
		''' Loads a Report Data Source.
		'''</summary>
		Public Function LoadData(Optional ByVal sql As String = "") As Boolean
			Return True
		End Function

		Public Shared Function TryNumeric(ByVal value As Object) As Boolean
			Return True
		End Function

		Public Function GetDataTable() As DataTable
			Return Nothing
		End Function

		Public Function GetDataTable(ByVal idx As Integer, Optional ByVal form As Integer = 0) As DataTable
			Return Nothing
		End Function

		''' <summary>
		''' Shared, so this overload works only from the table and numbers passed in and cannot read
		''' the fields of any instance.
		''' </summary>
		Public Shared Function GetDataTable(ByVal dt As DataTable, ByVal idx As Integer, Optional ByVal form As Integer = 0) As DataTable
			Return Nothing
		End Function

		Public Function GetDataTable(ByVal ds As DataSet, ByVal dt As DataTable, ByVal dr() As DataRow, ByVal idx As Integer, Optional ByVal form As Integer = 0) As DataTable
			Return Nothing
		End Function

		Public Function CopyDataTable(ByVal ds As DataSet, ByVal dt As DataTable, ByVal dr() As DataRow) As DataTable
			Return Nothing
		End Function

		Public Function GetDataRows(Optional ByVal rule As String = "") As List(Of DataRow)
			Return Nothing
		End Function

		Public Function GetDistinctValues(ByVal column As String, ByVal sort As String) As ArrayList
			Return Nothing
		End Function

		Public Overrides Sub SetReport(ByVal repo As Report)
		End Sub

		Public Overrides Sub SetParent(ByVal rp As ReportBase)
		End Sub

		Public Overrides Sub SetItem(ByVal repo As Report, ByVal rp As ReportBase)
		End Sub

		Public Overrides Sub SetItem(ByVal repo As Report, ByVal rp As ReportBase, ByVal data As Object)
		End Sub

	End Class

	''' <summary>
	''' XmlType and XmlRoot pin the element and type name, so renaming the class does not change the
	''' XML it reads or writes.
	''' </summary>
	<Serializable()> _
	<TypeConverter()> _
	<XmlType(TypeName:="ReportDataSourceContext")> _
	<XmlRoot("ReportDataSourceContext")> _
	Public Class ReportDataSourceContext
		Inherits ReportDataContext

		''' <summary>
		''' The XDM value, output buffer and output text are NonSerialized, so after binary
		''' deserialization all three are Nothing.
		''' </summary>
		<NonSerialized()> _
		Private _xdmValue As XdmValue

		<NonSerialized()> _
		Private _output As StringBuilder

		<NonSerialized()> _
		Private _outputText As String

		Private _option1 As Boolean

		Private _option2 As Boolean

		Private _option3 As Boolean

		Private _cached As Boolean

		Private _expressions As ReportExpressionBaseItems

		Private _fields As ReportBaseFields

		''' <summary>
		''' With no explicit values, Local is 0 and Named is 1, so a field of this type that is
		''' never assigned reads as Local.
		''' </summary>
		Public Enum ContextSources
			Local
			Named
		End Enum

		Private _name As String

		Private _comments As String

		Private _guid As String

		Public Sub New()
		End Sub

		Public Sub New(ByVal repo As Report)
		End Sub

		''' <summary>
		''' XmlIgnore keeps this editor hook out of saved XML; in the grid it opens ReportBaseEditor
		''' on the context itself.
		''' </summary>
		<Description("The Report Properties Page Editor for the Report Item.")> _
		<XmlIgnore()> _
		<DisplayName("Editor")> _
		<Category("Report Item")> _
		<Editor(GetType(ReportBaseEditor), GetType(UITypeEditor))> _
		Public Property Editor() As ReportDataSourceContext
			Get
				Return Nothing
			End Get
			Set(ByVal value As ReportDataSourceContext)
			End Set
		End Property

		''' <summary>
		''' Like Fields below, this passes the collection through by reference and accepts Nothing,
		''' so edits made through the returned object change this context directly.
		''' </summary>
		<Description("The list of Report Expressions for the Report Data Context.")> _
		<ItemName("ReportExpression")> _
		<Title("Report Expressions")> _
		<DisplayName("Context Expressions")> _
		<Category("Report Data")> _
		Public Property Expressions() As ReportExpressionBaseItems
			Get
				Return Me._expressions
			End Get
			Set(ByVal value As ReportExpressionBaseItems)
				Me._expressions = value
			End Set
		End Property

		<Description("The list of Report Fields for the Report Data Context.")> _
		<ItemName("ReportField")> _
		<Title("Report Fields")> _
		<DisplayName("Context Fields")> _
		<Category("Report Data")> _
		Public Property Fields() As ReportBaseFields
			Get
				Return Me._fields
			End Get
			Set(ByVal value As ReportBaseFields)
				Me._fields = value
			End Set
		End Property

		<Browsable(False)> _
		<XmlIgnore()> _
		Public ReadOnly Property Output() As StringBuilder
			Get
				Return Nothing
			End Get
		End Property

		<Browsable(False)> _
		<XmlIgnore()> _
		Public ReadOnly Property IsOutput() As Boolean
			Get
				Return True
			End Get
		End Property

		''' <summary>
		''' As a public read-write property without XmlIgnore, Cached is written and read by
		''' XmlSerializer, as are Name, Comments and GUID.
		''' </summary>
		<Description("The option of Caching the Report Data Context. Caching is recommended for Data Contexts that are used frequently in the Report.")> _
		<DisplayName("Cached")> _
		<Category("Report Content")> _
		Public Property Cached() As Boolean
			Get
				Return True
			End Get
			Set(ByVal value As Boolean)
			End Set
		End Property

		<Description("The Name of the Report Item.")> _
		<DisplayName("Name")> _
		<Category("Report Item")> _
		Public Property Name() As String
			Get
				Return Nothing
			End Get
			Set(ByVal value As String)
			End Set
		End Property

		<DisplayName("Comments")> _
		<Description("The Comments for the Report Item.")> _
		<Editor(GetType(ReportItemTextEditor), GetType(UITypeEditor))> _
		<Category("Report Item")> _
		Public Property Comments() As String
			Get
				Return Nothing
			End Get
			Set(ByVal value As String)
			End Set
		End Property

		''' <summary>
		''' ReadOnly(True) only stops editing in the property grid; code and XmlSerializer can still
		''' assign through the setter.
		''' </summary>
		<Description("The GUID of the Report Item.")> _
		<[ReadOnly](True)> _
		<DisplayName("GUID")> _
		<Category("Report Item")> _
		Public Property GUID() As String
			Get
				Return Nothing
			End Get
			Set(ByVal value As String)
			End Set
		End Property

		Public Sub Clear()
		End Sub

		Private Function GetContextString() As String
			Return Nothing
		End Function

		Protected Overrides Function ParseFields(ByVal text As String) As String
			Return Nothing
		End Function

		Public Overrides Function ToOutput() As String
			Return Nothing
		End Function

		Public Overrides Function ToXML(Optional ByVal f As Boolean = False) As String
			Return Nothing
		End Function

		Public Overrides Function ToXDM(Optional ByVal f As Boolean = False) As XdmValue
			Return Nothing
		End Function

		<Browsable(False)> _
		<XmlIgnore()> _
		Public ReadOnly Property NameLength() As Integer
			Get
				Return 0
			End Get
		End Property

		''' <summary>
		''' Read-only and XmlIgnore, so the grid shows it greyed out and it never appears in saved
		''' XML.
		''' </summary>
		<[ReadOnly](True)> _
		<XmlIgnore()> _
		<Category("Report Item")> _
		<Description("The Type Name of the Report Item.")> _
		<DisplayName("Type Name")> _
		Public ReadOnly Property TypeName() As String
			Get
				Return Nothing
			End Get
		End Property

		Public Overrides Sub SetReport(ByVal repo As Report)
		End Sub

		Public Overrides Sub SetParent(ByVal rp As ReportBase)
		End Sub

		''' <summary>
		''' Overloads adds this parameterless form beside the inherited SetItem signatures instead
		''' of hiding them.
		''' </summary>
		Public Overloads Sub SetItem()
		End Sub

		Public Overrides Sub SetItem(ByVal repo As Report, ByVal rp As ReportBase)
		End Sub

		Public Overrides Sub SetItem(ByVal repo As Report, ByVal rp As ReportBase, ByVal data As Object)
		End Sub

		Public Overrides Function ToString() As String
			Return Nothing
		End Function


		''' <summary>
		''' Whether the context is set for its namespace's (sub) report.
		''' </summary>
		<Browsable(False), XmlIgnore()> _
		Public ReadOnly Property IsSet() As Boolean
			Get
				Return _isSet
			End Get
		End Property

		''' <summary>
		''' Being NonSerialized, the flag is False after binary deserialization, so a restored
		''' context counts as not set.
		''' </summary>
		<NonSerialized()> _
		Private _isSet As Boolean

		''' <summary>
		''' Sets the context for (True) or takes it off (False) its namespace's report. A context that
		''' is set drops the output it built, so its next output is built for the new namespace.
		''' </summary>
		Public Sub [Set](ByVal value As Boolean)
			' The flag is stored before the cache check, so IsSet reflects the call even when
			' value is False and nothing else changes.
			_isSet = value
			' Only True drops the output: after Set(True) both _output and _outputText are
			' Nothing, while Set(False) keeps whatever output was built.
			If value Then
				' Buffer and text are dropped together so a later read cannot pair a new buffer
				' with old text.
				_output = Nothing
				_outputText = Nothing
			End If
		End Sub
	End Class

	''' <summary>
	''' XmlRoot and XmlType give the collection a fixed element name of its own, separate from the
	''' item element name.
	''' </summary>
	<Serializable()> _
	<XmlRoot("ReportDataSourceContexts")> _
	<XmlType(TypeName:="ReportDataSourceContexts")> _
	Public Class ReportDataSourceContexts
		Inherits EngineCollectionBase(Of ReportDataSourceContext)

		Public Sub New()
		End Sub

		''' <summary>
		''' Shadows hides the base Clear only when the call is made through a
		''' ReportDataSourceContexts reference; through an EngineCollectionBase reference the base
		''' method runs instead.
		''' </summary>
		Public Shadows Sub Clear()
		End Sub
	End Class
End Namespace
