' Models a report data-table column and the design-time types a property grid uses to edit it. The
' column carries serializable settings: name, data formats, header text, value rules and query
' fields. It also holds runtime links to a DataSet and DataRow, which NonSerialized and XmlIgnore
' keep out of both binary and XML output. Attributes on each property decide how the grid shows
' it, such as Browsable, Category, DisplayName, Editor and TypeConverter. The converter and the
' three UITypeEditor subclasses are attached through those attributes, so the grid reaches them
' from the column's properties rather than by direct calls.
Imports MIROVAN.Common
Imports MIROVAN.DataManager
Imports MIROVAN.DrawingBase
Imports MIROVAN.DrawingTools

Imports System.ComponentModel
Imports System.Data.OleDb
Imports System.Data.Odbc
Imports System.Drawing.Design
Imports System.Drawing.Imaging
Imports System.Management
Imports System.Web.UI.WebControls
Imports System.Xml
Imports System.Xml.Linq
Imports System.Xml.Schema
Imports System.Xml.XPath
Imports System.Xml.Serialization
Imports System.Drawing
Imports System.Windows
Imports System.Windows.Forms
Imports System.Math
Imports System.Web

Namespace DataReportEngine
#Region " Report Classes "

#Region " Report Data "
	''' <summary>
	''' Reports every target type as convertible, and the source types the inherited ConvertFrom
	''' converts. The conversion to a value comes from ConvertTo below.
	''' </summary>
	Public Class ReportCSSFilePropertiesConverter : Inherits ReportBasePropertiesConverter

		''' <summary>
		''' Source-type support is taken from ReportBasePropertiesConverter unchanged, so this
		''' converter accepts exactly what its base accepts.
		''' </summary>
		Public Overrides Function CanConvertFrom(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal sourceType As Type) As Boolean
			Return MyBase.CanConvertFrom(context, sourceType)
		End Function

		Public Overrides Function CanConvertTo(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal destinationType As System.Type) As Boolean
			' True is returned whatever destinationType is, so a caller that checks CanConvertTo
			' first will go on to call ConvertTo for any type it asks about.
			Return True
		End Function

		''' <summary>
		''' The value, culture and destination type are not read, so the result is the same for
		''' every input.
		''' </summary>
		Public Overrides Function ConvertTo(ByVal context As ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object, ByVal destinationType As Type) As Object

			Return Nothing

		End Function
	End Class

	''' <summary>
	''' Design-time editor class for the grid; the base UITypeEditor contract has GetEditStyle pick
	''' the kind of editing UI and EditValue hand back the new value.
	''' </summary>
	Public Class ReportCSSFileEditor
		Inherits System.Drawing.Design.UITypeEditor

		Public Overrides Function GetEditStyle(ByVal context As System.ComponentModel.ITypeDescriptorContext) As System.Drawing.Design.UITypeEditorEditStyle

			Return Nothing

		End Function

		Public Overrides Function EditValue(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal provider As System.IServiceProvider, ByVal value As Object) As Object

			Return Nothing

		End Function

	End Class

	''' <summary>
	''' Serializable marks the column for binary serialization; the runtime DataSet and DataRow
	''' links below are excluded from it.
	''' </summary>
	<Serializable()> _
	Public Class ReportDataColumn
		Inherits ReportItemOutput

#Region " Global Objects"

		''' <summary>
		''' XmlType gives this nested enum the XML type name ReportDataColumnQueryTypes, so
		''' XmlSerializer does not emit it under the bare name QueryTypes.
		''' </summary>
		<XmlType("ReportDataColumnQueryTypes")>
		Public Enum QueryTypes
			XQuery = 0
			Python = 1
			Expression = 2
			''' <summary>
			''' Members have explicit numbers, and None is 3, not 0; an unassigned QueryTypes
			''' therefore holds 0, which is XQuery.
			''' </summary>
			None = 3
		End Enum

		Public Enum OutputValues
			''' <summary>
			''' Data is the zero value, so an unassigned OutputValues, or Nothing converted to this
			''' enum, reads as Data.
			''' </summary>
			Data = 0
			Evaluate = 1
		End Enum

		''' <summary>
		''' Protected Friend makes the bound DataSet reachable from derived types and from the same
		''' assembly; Browsable(False) hides it from the grid.
		''' </summary>
		<NonSerialized,
		XmlIgnore,
		Browsable(False)> _
		Protected Friend DataSet As DataSet

		''' <summary>
		''' Current row, held the same way as DataSet and excluded from every serialization path by
		''' NonSerialized and XmlIgnore.
		''' </summary>
		<NonSerialized,
		XmlIgnore,
		Browsable(False)> _
		Protected Friend DataRow As DataRow

#End Region

#Region " Global Declarations "

		Private idx As Integer
		Private dat As String
		Private tot As List(Of Decimal)
		Private adr As Boolean
		Private prp As ReportExpression
		Private cpt As ReportFieldFormatting
		Private cidx As ReportItemIndex
		Private incd As OutputValues
		Private cval As ReportValueRules
		Private dcnt As Boolean
		Private drna As ReportDataTabling.DataRowNullActions
		Private ord As Integer
		Private dfr As ReportDataFormats
		Private tnm As String
		Private fnm As String
		''' <summary>
		''' cnm, dfn, htx, cval and flds hold the values returned by Name, DataFormat, HeaderText,
		''' ValueRules and Fields.
		''' </summary>
		Private cnm As String
		Private dfn As String
		Private htx As String
		Private hfm As ReportFieldFormatting
		Private hdf As String
		Private hex As ReportExpression
		Private flds As ReportDataColumnFields
		Private qnm As String
		Private qry As String
		Private qtp As QueryTypes
		Private qcx As ReportDataTabling.ReportDataTableContexts
		Private qcn As String
		Private rcx As ReportDataTabling.ReportDataTableContexts
		Private rcn As String

#End Region

#Region " Public Constructors "

		''' <summary>
		''' XmlSerializer needs a public parameterless constructor to create the column when reading
		''' a saved report.
		''' </summary>
		Public Sub New()

		End Sub

		Public Sub New(ByVal e As String, ByVal p As String)

		End Sub

		Private Sub InitializeColumn()

		End Sub

#End Region

#Region " Public Properties "

		''' <summary>
		''' Browsable(False) hides TableName from the grid, but it has no XmlIgnore, so
		''' XmlSerializer still writes it.
		''' </summary>
		<Browsable(False)> _
		Public Overridable Property TableName() As String
			Get

				Return Nothing

			End Get
			Set(ByVal v As String)
			End Set
		End Property

		''' <summary>
		''' XmlIgnore plus Browsable(False) make FieldData runtime-only: it is neither shown nor
		''' saved with the report.
		''' </summary>
		<Browsable(False),
		XmlIgnore> _
		Protected Friend Property [FieldData]() As String
			Get

				Return Nothing

			End Get
			Set(ByVal v As String)
			End Set
		End Property

		''' <summary>
		''' Runtime-only like FieldData; the attributes keep the list of Decimal totals out of the
		''' grid and out of XML.
		''' </summary>
		<Browsable(False),
		XmlIgnore> _
		Protected Friend Property [FieldTotal]() As List(Of Decimal)
			Get

				Return Nothing

			End Get
			Set(ByVal v As List(Of Decimal))
			End Set
		End Property

		''' <summary>
		''' The property exists to attach ReportBaseEditor to the grid under the Report Item
		''' category; XmlIgnore keeps it out of saved XML.
		''' </summary>
		<Editor(GetType(ReportBaseEditor), GetType(UITypeEditor)),
		Description("The Report Properties Page Editor for the Report Item."),
		DisplayName("Editor"),
		Category("Report Item"),
		XmlIgnore()> _
		Public Property Editor() As ReportDataColumn
			Get

				Return Nothing

			End Get
			Set(ByVal v As ReportDataColumn)
			End Set
		End Property

		<DisplayName("Enabled"),
		Description("Enables or Disables the Report Table Data Column."),
		Category("Report Column")> _
		Public Overrides Property Enabled() As Boolean
			Get

				' The getter returns True regardless of any value passed to the setter.
				Return True

			End Get
			Set(ByVal v As Boolean)
			End Set
		End Property

		''' <summary>
		''' ReportDataTableColumnsList as TypeConverter supplies the grid's handling of the name;
		''' the value is read back from cnm, which stays Nothing until a value is set.
		''' </summary>
		<DisplayName("Name"),
		Description("The Name of the Report Table Column."),
		TypeConverter(GetType(ReportDataTableColumnsList)),
		Category("Report Column")> _
		Public Overrides Property Name() As String
			Get
			    Return cnm
			End Get
			Set(ByVal value As String)
			    cnm = value
			End Set
		End Property

		<DisplayName("Expression"),
		Description("The Expression for the Report Data Table Column."),
		TypeConverter(GetType(ReportBaseExpressionPropertiesConverter)),
		Category("Report Column"),
		Editor(GetType(ReportExpressionEditor), GetType(UITypeEditor))> _
		Public Property Expression() As ReportExpression
			Get

				Return Nothing

			End Get
			Set(ByVal v As ReportExpression)
			End Set
		End Property

		''' <summary>
		''' The string is stored and returned as given; nothing in this class splits it on the |
		''' separator named in the description.
		''' </summary>
		<DisplayName("Data Format"),
		Description("The Names of the Report Data Format(s) delimited by a | separator."),
		TypeConverter(GetType(ReportDataFormatsList)),
		Category("Report Column")> _
		Public Property DataFormat() As String
			Get
			    Return dfn
			End Get
			Set(ByVal value As String)
			    dfn = value
			End Set
		End Property

		<DisplayName("Formatting"),
		Description("The Data Format for the Report Data Table Column."),
		Category("Report Column"),
		Editor(GetType(ReportFieldFormattingEditor), GetType(UITypeEditor))>
		Public Property Formatting() As ReportFieldFormatting
			Get

				Return Nothing

			End Get
			Set(ByVal v As ReportFieldFormatting)
			End Set
		End Property

		<DisplayName("Indexing"),
		Description("The option to Display an Index for the Report Data Table Column."),
		Category("Report Column")> _
		Public Property ColumnIndex() As ReportItemIndex
			Get

				Return Nothing

			End Get
			Set(ByVal v As ReportItemIndex)
			End Set
		End Property

		<Category("Report Output"),
		Description("The Report Data Table Column Output Value."),
		DisplayName("Column Value")> _
		Public Property OutputValue() As OutputValues
			Get

				' Nothing converted to OutputValues is its zero member, so this getter yields
				' Data.
				Return Nothing

			End Get
			Set(ByVal v As OutputValues)
			End Set
		End Property

		''' <summary>
		''' Title is a custom attribute whose effect is not defined in this class; the getter
		''' returns exactly what the setter last stored in cval, Nothing by default.
		''' </summary>
		<DisplayName("Value Rules"),
		Category("Report Column"),
		Title("Report Value Rules"),
		Description("The list of Report Value Rules for the Report Column.")> _
		Public Property ValueRules() As ReportValueRules
			Get

				Return Me.cval

			End Get
			Set(ByVal v As ReportValueRules)
				Me.cval = v
			End Set
		End Property

		<DisplayName("Distinct Count"),
		Description("The Data Table Column Distinct Count."),
		Category("Report Data")> _
		Public Property DistinctCount() As Boolean
			Get

				' The getter returns True regardless of any value passed to the setter.
				Return True

			End Get
			Set(ByVal v As Boolean)
			End Set
		End Property

		<DisplayName("Row Null Action"),
		Description("The Data Row Null Action Output Data Row if Null by Default."),
		Category("Report Data")> _
		Public Property DataRowNullAction() As ReportDataTabling.DataRowNullActions
			Get

				' Nothing converts to the zero value of DataRowNullActions, so the getter returns
				' that value.
				Return Nothing

			End Get
			Set(ByVal v As ReportDataTabling.DataRowNullActions)
			End Set
		End Property

		''' <summary>
		''' Hidden from the grid but not XmlIgnore, so Order is still written when the column is
		''' serialized.
		''' </summary>
		<Browsable(False)> _
		Public Property Order() As Integer
			Get

				Return 0

			End Get
			Set(ByVal v As Integer)
			End Set
		End Property

		''' <summary>
		''' ContentEditor is the grid editor for the header text; the text round-trips through htx.
		''' </summary>
		<Editor(GetType(ContentEditor), GetType(UITypeEditor)),
		DisplayName("Header Text"),
		Description("The Report Data Table Column Header Text."),
		Category("Report Column Header")> _
		Public Property HeaderText() As String
			Get
			    Return htx
			End Get
			Set(ByVal value As String)
			    htx = value
			End Set
		End Property

		<Editor(GetType(ReportFieldFormattingEditor), GetType(UITypeEditor)),
		DisplayName("Formatting"),
		Description("The Data Formatting for the Report Data Table Column Header."),
		Category("Report Column Header")> _
		Public Property HeaderFormatting() As ReportFieldFormatting
			Get

				Return Nothing

			End Get
			Set(ByVal v As ReportFieldFormatting)
			End Set
		End Property

		''' <summary>
		''' This description names a space or comma as the delimiter, while DataFormat's names a |
		''' separator.
		''' </summary>
		<DisplayName("Data Format"),
		Description("The Names of the Report Data Format(s) delimited by a Space or a Comma."),
		TypeConverter(GetType(ReportDataFormatsList)),
		Category("Report Column Header")> _
		Public Property HeaderDataFormat() As String
			Get
				Return Nothing
			End Get
			Set(ByVal value As String)
			End Set
		End Property

		<DisplayName("Expression"),
		Description("The Expression for the Report Data Table Column Header."),
		TypeConverter(GetType(ReportBaseExpressionPropertiesConverter)),
		Category("Report Column Header"),
		Editor(GetType(ReportExpressionEditor), GetType(UITypeEditor))>
		Public Property HeaderExpression() As ReportExpression
			Get

				Return Nothing

			End Get
			Set(ByVal v As ReportExpression)
			End Set
		End Property

		''' <summary>
		''' Whatever ReportDataColumnFields instance is assigned is returned as-is from flds;
		''' ItemName and Title are custom attributes read elsewhere.
		''' </summary>
		<DisplayName("Query Fields"),
		ItemName("ReportField"),
		Title("Report Fields"),
		Description("The list of Report Fields for the Report Data Column Query."),
		Category("Report Field")>
		Public Property Fields As ReportDataColumnFields
		Get

			Return Me.flds

		End Get
		Set(ByVal value As ReportDataColumnFields)

			Me.flds = value

		End Set
		End Property

		<DisplayName("Query Name"),
		TypeConverter(GetType(ReportDataQueriesList)),
		Description("The Name of the Shared Query for the Report Field."),
		Category("Report Field")> _
		Public Property QueryName() As String
			Get

				Return Nothing

			End Get
			Set(ByVal v As String)
			End Set
		End Property

		<Editor(GetType(ReportItemQueryEditor), GetType(UITypeEditor)),
		DisplayName("Query"),
		Description("The Content of the Report Field Query."),
		Category("Report Field")> _
		Public Property Query() As String
			Get

				Return Nothing

			End Get
			Set(ByVal v As String)
			End Set
		End Property

		''' <summary>
		''' The description names XQuery and Python, but QueryTypes also has Expression and None.
		''' </summary>
		<DisplayName("Query Type"),
		Description("The Type of the Report Query as either XQuery or Python."),
		Category("Report Field")> _
		Public Property QueryType() As QueryTypes
			Get

				' Nothing converted to QueryTypes is 0, so this getter yields XQuery.
				Return Nothing

			End Get
			Set(ByVal v As QueryTypes)
			End Set
		End Property

		<DisplayName("Query Context"),
		Description("The Context of the Report Data Table Column for a Query."),
		Category("Report Field")> _
		Public Property QueryContext() As ReportDataTabling.ReportDataTableContexts
			Get

				Return Nothing

			End Get
			Set(ByVal v As ReportDataTabling.ReportDataTableContexts)
			End Set
		End Property

		''' <summary>
		''' ReportDataColumnQueryContextEditor, defined below, is the grid editor for this property.
		''' </summary>
		<Editor(GetType(ReportDataColumnQueryContextEditor),
				GetType(UITypeEditor)),
		DisplayName("Query Container"),
		Description("The Name of the Query Container Context of the Report Data Table Column for a Query."),
		Category("Report Field")> _
		Public Property QueryContainer() As String
			Get

				Return Nothing

			End Get
			Set(ByVal v As String)
			End Set
		End Property

		<DisplayName("Rule Context"),
		Description("The Context of the Report Data Table Column for a Rule."),
		Category("Report Condition")> _
		Public Property RuleContext() As ReportDataTabling.ReportDataTableContexts
			Get

				Return Nothing

			End Get
			Set(ByVal v As ReportDataTabling.ReportDataTableContexts)
			End Set
		End Property

		''' <summary>
		''' ReportDataColumnRuleContextEditor, defined below, is the grid editor for this property.
		''' </summary>
		<Editor(GetType(ReportDataColumnRuleContextEditor),
				GetType(UITypeEditor)),
		DisplayName("Rule Container"),
		Description("The Name of the Rule Container Context of the Report Data Table Column for a Query."),
		Category("Report Condition")> _
		Public Property RuleContainer() As String
			Get

				Return Nothing

			End Get
			Set(ByVal v As String)
			End Set
		End Property

		<DisplayName("Namespace"),
		Description("The Report Item Namespace."),
		TypeConverter(GetType(ReportDataNamespacesList)),
		Category("Report Data")> _
		Public Property [Namespace]() As String
			Get

				Return Nothing

			End Get
			Set(ByVal v As String)
			End Set
		End Property

		''' <summary>
		''' Runtime flag hidden from the grid and kept out of XML; the getter returns True
		''' regardless of any value set.
		''' </summary>
		<Browsable(False),
		XmlIgnore> _
		Protected Friend Property DataContext() As Boolean
			Get

				Return True

			End Get
			Set(ByVal v As Boolean)
			End Set
		End Property

		''' <summary>
		''' Overridable lets a derived column supply its own row index; XmlIgnore keeps it out of
		''' saved reports.
		''' </summary>
		<Browsable(False),
		XmlIgnore> _
		Protected Friend Overridable Property RowIndex() As Integer
			Get

				Return 0

			End Get
			Set(ByVal v As Integer)
			End Set
		End Property

		''' <summary>
		''' Hidden, runtime-only holder for a ReportDataFormats value, kept out of XML by XmlIgnore.
		''' </summary>
		<Browsable(False),
		XmlIgnore> _
		Protected Friend Property DataFormats() As ReportDataFormats
			Get

				Return Nothing

			End Get
			Set(ByVal v As ReportDataFormats)
			End Set
		End Property

#End Region

#Region " Public Methods "

		Public Sub ClearData()

		End Sub

		''' <summary>
		''' Returns a Saxon XdmNode, the node type of the Saxon .NET API used with XQuery and XPath.
		''' </summary>
		Public Function GetRuleContext() As Saxon.Api.XdmNode

			Return Nothing

		End Function

		''' <summary>
		''' Same Saxon XdmNode return type as GetRuleContext, for the query side of the column.
		''' </summary>
		Public Function GetQueryContext() As Saxon.Api.XdmNode

			Return Nothing

		End Function

		''' <summary>
		''' Overrides the base hook that receives the owning Report.
		''' </summary>
		Public Overrides Sub SetReport(ByVal Owner As Report)

		End Sub

		Public Overrides Sub SetParent(ByVal Parent As ReportBase)

		End Sub

		Public Overrides Sub SetNamespace(ByVal e As String)

		End Sub

		''' <summary>
		''' This two-argument override and the three-argument one below both override the base
		''' SetItem.
		''' </summary>
		Public Overrides Sub SetItem(ByVal Owner As Report, ByVal Parent As ReportBase)

		End Sub

		Public Overrides Sub SetItem(ByVal Owner As Report, ByVal Parent As ReportBase, ByVal contextItem As Object)

			'Do Nothing

		End Sub

		''' <summary>
		''' Overrides the base copy hook; the declared return type is ReportBase, not
		''' ReportDataColumn, so a caller must cast to reach column members.
		''' </summary>
		Public Overrides Function CopyItem() As ReportBase

			Return Nothing

		End Function

		''' <summary>
		''' Overloads declares RuleToBoolean by signature without hiding base-class members of the
		''' same name that take other parameters.
		''' </summary>
		Public Overloads Function RuleToBoolean() As Boolean

			Return True

		End Function

#End Region

	End Class

	''' <summary>
	''' Design-time editor referenced by the Editor attribute on QueryContainer.
	''' </summary>
	Public Class ReportDataColumnQueryContextEditor
		Inherits System.Drawing.Design.UITypeEditor

		Public Overrides Function GetEditStyle(ByVal context As System.ComponentModel.ITypeDescriptorContext) As System.Drawing.Design.UITypeEditorEditStyle

			Return Nothing

		End Function

		Public Overrides Function EditValue(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal provider As System.IServiceProvider, ByVal value As Object) As Object

			Return Nothing

		End Function

	End Class

	''' <summary>
	''' Design-time editor referenced by the Editor attribute on RuleContainer.
	''' </summary>
	Public Class ReportDataColumnRuleContextEditor
		Inherits System.Drawing.Design.UITypeEditor

		Public Overrides Function GetEditStyle(ByVal context As System.ComponentModel.ITypeDescriptorContext) As System.Drawing.Design.UITypeEditorEditStyle

			Return Nothing

		End Function

		Public Overrides Function EditValue(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal provider As System.IServiceProvider, ByVal value As Object) As Object

			Return Nothing

		End Function

	End Class
#End Region

#End Region


End Namespace
