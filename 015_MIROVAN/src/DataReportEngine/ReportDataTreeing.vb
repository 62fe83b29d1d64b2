#Region " Option Statements "

Option Explicit On
Option Strict On
Option Infer Off

#End Region

#Region " Imports "

Imports System.Xml
Imports System.ComponentModel
Imports System.Xml.Serialization

Imports MIROVAN.DataReportEngine.HTML

#End Region

Namespace DataReportEngine

#Region " Report Data Treeing "

#Region " Report Data Treeing "

	''' <summary>
	''' The Report Data Treeing Report Item Class.
	''' </summary>
	<Serializable()>
	<XmlRoot("ReportDataTreeing")>
	<XmlType("ReportDataTreeing")>
	<Editor(GetType(ReportDataTreeEditor), GetType(Drawing.Design.UITypeEditor))>
	Public Class ReportDataTreeing : Inherits ReportBaseTable

#Region " Constructor "

		''' <summary>
		''' The Class Constructor.
		''' </summary>
		Public Sub New()
			' MyBase.New must be the first statement in the constructor, so the ReportBaseTable
			' part is set up before any code in this class runs.
			MyBase.New()
		End Sub

#End Region

#Region " Dispose "

		''' <summary>
		''' Dispose of the Report Data Treeing Class.
		''' </summary>
		''' <param name="disposing">Boolean Value</param>
		Protected Overrides Sub Dispose(ByVal disposing As Boolean)
		End Sub

#End Region

#Region " Properties "

#Region " Data "

#Region " Data Source "

		''' <summary>
		''' The Data Source for the Report Item.
		''' </summary>
		<Browsable(False)>
		<XmlIgnore()>
		Protected Friend ReadOnly Property DataSourceOK() As Boolean
			Get
				' Return the Data Source Ok Flag as True only when a Data Source is present
				Return DataSource IsNot Nothing
			End Get
		End Property

		''' <summary>
		''' The Data Source for the Report Item.
		''' </summary>
		<Browsable(False)>
		<XmlIgnore()>
		Public ReadOnly Property DataSource() As ReportDataSource
			Get
				' Browsable(False) keeps DataSource out of the property grid, and XmlIgnore keeps
				' it out of the serialized report XML.
				Return Nothing
			End Get
		End Property

		''' <summary>
		''' The Editor for the Report Item.
		''' </summary>
		''' <value>The item's editor.</value>
		<DisplayName("Editor")>
		<Category("Report Item")>
		<Description("The Report Properties Page Editor for the Report Item.")>
		<XmlIgnore()>
		<Editor(GetType(ReportDataTreeEditor), GetType(Drawing.Design.UITypeEditor))>
		Public Property Editor() As ReportDataTreeing
			Get
				' XmlIgnore keeps Editor out of the report XML. Its Editor attribute opens
				' ReportDataTreeEditor from the property grid, the same editor the class attribute
				' names.
				Return Nothing
			End Get
			Set(ByVal value As ReportDataTreeing)

			End Set
		End Property

		''' <summary>
		''' Name of the DataTable in the DataSet.
		''' </summary>
		<Category("Report Data")>
		<DisplayName("Table Name")>
		<Description("The Name of the Data Table used in the Data Source.")>
		<TypeConverter(GetType(DataTablesList))>
		Public Property TableName As String
			Get
				' DataTablesList supplies the choices offered for TableName in the property grid.
				Return Nothing
			End Get
			Set(ByVal value As String)

			End Set
		End Property

		Private m_DataSource As ReportDataSource
		''' <summary>
		''' Boolean fields such as this Loaded flag start as False until assigned.
		''' </summary>
		Private m_DataSourceLoaded As Boolean

		''' <summary>
		''' The Data Source Mapping for the Report Data Tree.
		''' </summary>
		<Category("Report Data")>
		<DisplayName("Data Mapping")>
		<Description("The Data Source Mapping for the Report Data Tree.")>
		Public Property DataMapping As ReportDataSourceItem
			Get
				Return Nothing
			End Get
			Set(ByVal value As ReportDataSourceItem)

			End Set
		End Property

		''' <summary>
		''' The Report Data Table Filter.
		''' </summary>
		<Category("Report Filtering")>
		<DisplayName("Data Filter")>
		<Description("The Data Filter for the Report Data Table.")>
		Public Property DataFilter As ReportDataTableFilter
			Get
				Return Nothing
			End Get
			Set(ByVal value As ReportDataTableFilter)

			End Set
		End Property

		''' <summary>
		''' The Report Data Table Distinct.
		''' </summary>
		<Category("Report Filtering")>
		<DisplayName("Data Distinct")>
		<Description("The Distinct Data options for the Report Data Table and Data Columns.")>
		Public Property DataDistinct As ReportDataTableDistinct
			Get
				Return Nothing
			End Get
			Set(ByVal value As ReportDataTableDistinct)

			End Set
		End Property

#End Region

#Region " Root "

		Private m_RootCellStyling As ReportTableCellStyling
		Private m_RootCellStylingLoaded As Boolean

		Private m_Stylings As ReportStyling
		Private m_StylingsLoaded As Boolean

		Private m_DataFormats As ReportDataFormats
		Private m_DataFormatsLoaded As Boolean

		Private m_ElementCellStyling As ReportTableCellStyling
		Private m_ElementCellStylingLoaded As Boolean
		Private m_ElementDataFormats As ReportDataFormats
		Private m_ElementDataFormatsLoaded As Boolean

		Private m_TextCellStyling As ReportTableCellStyling
		Private m_TextCellStylingLoaded As Boolean
		Private m_TextDataFormats As ReportDataFormats

		''' <summary>
		''' Integer fields such as m_Depth start at 0 until assigned.
		''' </summary>
		Private m_Depth As Integer
		Private m_DataMapping As ReportDataSourceItem
		Private m_RootImages As ReportImagings
		Private m_RootStyle As ReportTableCellStyling
		Private m_RootStyleName As String
		''' <summary>
		''' RotateFlipType fields start as RotateNoneFlipNone, value 0, until they are assigned.
		''' </summary>
		Private m_RootOrientation As RotateFlipType

		''' <summary>
		''' The Root Images Collection for the Report Data Tree.
		''' </summary>
		<Category("Report Images")>
		<DisplayName("Root Images")>
		<Description("The Root Images for the Report Data Tree.")>
		<Title("Report Images")>
		<ItemName("ReportImage")>
		Public Property RootImages As ReportImagings
			Get
				Return Nothing
			End Get
			Set(ByVal value As ReportImagings)

			End Set
		End Property

		''' <summary>
		''' The Root Style for the Report Data Tree.
		''' </summary>
		<Category("Report Styling")>
		<DisplayName("Root Style")>
		<Description("The Root Style for the Report Data Tree.")>
		<Editor(GetType(ReportTableCellStylingEditor), GetType(Drawing.Design.UITypeEditor))>
		Public Property RootStyle As ReportTableCellStyling
			Get
				Return Nothing
			End Get
			Set(ByVal value As ReportTableCellStyling)

			End Set
		End Property

		''' <summary>
		''' The Root Style Name
		''' </summary>
		<Category("Report Styling")>
		<DisplayName("Root Style Name")>
		<Description("The Style Name of the Report Data Tree Root Node.")>
		<TypeConverter(GetType(ReportStylesList))>
		Public Property RootStyleName As String
			Get
				' ReportStylesList supplies the style names offered in the property grid. The same
				' converter backs the Element, Text and Attribute style names.
				Return Nothing
			End Get
			Set(ByVal value As String)

			End Set
		End Property

		''' <summary>
		''' The Orientation of the Report Data Tree Root Text.
		''' </summary>
		<Category("Report Data Tree")>
		<DisplayName("Root Orientation")>
		<Description("The Report Data Tree Root Text Orientation.")>
		Public Property RootOrientation() As RotateFlipType
			Get
				' For a value type such as RotateFlipType, Nothing converts to the zero value,
				' which is RotateNoneFlipNone.
				Return Nothing
			End Get
			Set(ByVal value As RotateFlipType)

			End Set
		End Property

		''' <summary>
		''' Root Text as Image.
		''' </summary>
		<Category("Report Data Tree")>
		<DisplayName("Root As Image")>
		<Description("The Report Data Tree Root Text as an Image.")>
		Public Property RootAsImage() As Boolean
			Get
				Return True
			End Get
			Set(ByVal value As Boolean)

			End Set
		End Property

#End Region

#Region " Element "

		Private m_ShowArrow As Boolean
		Private m_ArrowChar As String
		Private m_AttrChar As String
		''' <summary>
		''' m_Padding starts at 0 until assigned, like the indent and depth fields.
		''' </summary>
		Private m_Padding As Integer

		Private m_ElementImages As ReportImagings
		Private m_ElementStyle As ReportTableCellStyling
		Private m_ElementStyleName As String
		Private m_ElementValueStyles As ReportDataTableCellValueStylings
		Private m_ElementFormat As ReportFieldFormatting

		''' <summary>
		''' The Element Images Collection for the Report Data Tree.
		''' </summary>
		<Category("Report Images")>
		<DisplayName("Element Images")>
		<Description("The Element Images for the Report Data Tree.")>
		<Title("Report Images")>
		<ItemName("ReportImage")>
		Public Property ElementImages As ReportImagings
			Get
				Return Nothing
			End Get
			Set(ByVal value As ReportImagings)

			End Set
		End Property

		''' <summary>
		''' The Element Style for the Report Data Tree.
		''' </summary>
		<Category("Report Styling")>
		<DisplayName("Element Style")>
		<Description("The Element Style for the Report Data Tree.")>
		<Editor(GetType(ReportTableCellStylingEditor), GetType(Drawing.Design.UITypeEditor))>
		Public Property ElementStyle As ReportTableCellStyling
			Get
				Return Nothing
			End Get
			Set(ByVal value As ReportTableCellStyling)

			End Set
		End Property

		''' <summary>
		''' The Style Name of the Report Data Tree Element Node.
		''' </summary>
		<Category("Report Styling")>
		<DisplayName("Element Style Name")>
		<Description("The Style Name of the Report Data Tree Element Node.")>
		<TypeConverter(GetType(ReportStylesList))>
		Public Property ElementStyleName As String
			Get
				Return Nothing
			End Get
			Set(ByVal value As String)

			End Set
		End Property

		''' <summary>
		''' The Value Stylings of the Report Data Tree Element Node.
		''' </summary>
		<Category("Report Styling")>
		<DisplayName("Element Value Stylings")>
		<Description("The Value Stylings of the Report Data Tree Element Node.")>
		<Title("Report Value Styles")>
		<ItemName("ReportValueStyle")>
		Public Property ElementValueStyles As ReportDataTableCellValueStylings
			Get
				Return Nothing
			End Get
			Set(ByVal value As ReportDataTableCellValueStylings)

			End Set
		End Property

		''' <summary>
		''' The Element Format for the Report Data Tree.
		''' </summary>
		<Category("Report Formatting")>
		<DisplayName("Element Format")>
		<Description("The Element Format for the Report Data Tree.")>
		<Editor(GetType(ReportFieldFormattingEditor), GetType(Drawing.Design.UITypeEditor))>
		Public Property ElementFormat As ReportFieldFormatting
			Get
				' ReportFieldFormattingEditor opens from the property grid for this format. The
				' Text and Attribute formats use the same editor.
				Return Nothing
			End Get
			Set(ByVal value As ReportFieldFormatting)

			End Set
		End Property

		''' <summary>
		''' The Data Format Names of the Report Data Tree Element Node.
		''' </summary>
		<Category("Report Formatting")>
		<DisplayName("Element Data Format")>
		<Description("The Names of the Report Data Tree Element Format(s) delimited by a Space or a Comma.")>
		<TypeConverter(GetType(ReportDataFormatsList))>
		Public Property ElementDataFormat As String
			Get
				' ReportDataFormatsList supplies the format names offered in the property grid.
				' Per the Description, the stored string may hold several names separated by a
				' space or a comma.
				Return Nothing
			End Get
			Set(ByVal value As String)

			End Set
		End Property

		''' <summary>
		''' The Running Total Name of the Report Data Tree Element Node.
		''' </summary>
		<Category("Report Data")>
		<DisplayName("Element Running Total")>
		<Description("The Name of the Report Data Tree Element Running Total.")>
		<Editor(GetType(ReportRunningTotalSelector), GetType(Drawing.Design.UITypeEditor))>
		Public Property ElementRunningTotal As String
			Get
				' ReportRunningTotalSelector is the grid editor used to pick the running total
				' name. The Text and Attribute running totals use the same selector.
				Return Nothing
			End Get
			Set(ByVal value As String)

			End Set
		End Property

		''' <summary>
		''' The Element Value Rules for the Report Data Tree.
		''' </summary>
		<Category("Report Data")>
		<DisplayName("Element Value Rules")>
		<Description("The list of Report Element Value Rules for the Report Data Tree.")>
		<Title("Report Value Rules")>
		Public Property ElementValueRules As ReportValueRules
			Get
				Return Nothing
			End Get
			Set(ByVal value As ReportValueRules)

			End Set
		End Property

		Private m_RootAsImage As Boolean


#End Region

#Region " Text "

		Private m_TextStyle As ReportTableCellStyling
		Private m_TextStyleName As String
		Private m_TextValueStyles As ReportDataTableCellValueStylings
		Private m_TextFormat As ReportFieldFormatting
		Private m_TextDataFormat As String
		Private m_TextImages As ReportImagings
		Private m_TextRunningTotal As String
		Private m_TextValueRules As ReportValueRules

		''' <summary>
		''' The Text Style for the Report Data Tree.
		''' </summary>
		<Category("Report Styling")>
		<DisplayName("Text Style")>
		<Description("The Text Style for the Report Data Tree.")>
		<Editor(GetType(ReportTableCellStylingEditor), GetType(Drawing.Design.UITypeEditor))>
		Public Property TextStyle As ReportTableCellStyling
			Get
				Return Nothing
			End Get
			Set(ByVal value As ReportTableCellStyling)

			End Set
		End Property

		''' <summary>
		''' The Style Name of the Report Data Tree Text Node.
		''' </summary>
		<Category("Report Styling")>
		<DisplayName("Text Style Name")>
		<Description("The Style Name of the Report Data Tree Text Node.")>
		<TypeConverter(GetType(ReportStylesList))>
		Public Property TextStyleName As String
			Get
				Return Nothing
			End Get
			Set(ByVal value As String)

			End Set
		End Property

		''' <summary>
		''' The Value Stylings of the Report Data Tree Text Node.
		''' </summary>
		<Category("Report Styling")>
		<DisplayName("Text Value Stylings")>
		<Description("The Value Stylings of the Report Data Tree Text Node.")>
		<Title("Report Value Styles")>
		<ItemName("ReportValueStyle")>
		Public Property TextValueStyles As ReportDataTableCellValueStylings
			Get
				Return Nothing
			End Get
			Set(ByVal value As ReportDataTableCellValueStylings)

			End Set
		End Property

		''' <summary>
		''' The Text Format for the Report Data Tree.
		''' </summary>
		<Category("Report Formatting")>
		<DisplayName("Text Format")>
		<Description("The Text Format for the Report Data Tree.")>
		<Editor(GetType(ReportFieldFormattingEditor), GetType(Drawing.Design.UITypeEditor))>
		Public Property TextFormat As ReportFieldFormatting
			Get
				Return Nothing
			End Get
			Set(ByVal value As ReportFieldFormatting)

			End Set
		End Property

		''' <summary>
		''' The Data Format Names of the Report Data Tree Text Node.
		''' </summary>
		<Category("Report Formatting")>
		<DisplayName("Text Data Format")>
		<Description("The Names of the Report Data Tree Text Format(s) delimited by a Space or a Comma.")>
		<TypeConverter(GetType(ReportDataFormatsList))>
		Public Property TextDataFormat As String
			Get
				Return Nothing
			End Get
			Set(ByVal value As String)

			End Set
		End Property

		''' <summary>
		''' The Text Images Collection for the Report Data Tree.
		''' </summary>
		<Category("Report Images")>
		<DisplayName("Text Images")>
		<Description("The Text Images for the Report Data Tree.")>
		<Title("Report Images")>
		<ItemName("ReportImage")>
		Public Property TextImages As ReportImagings
			Get
				Return Nothing
			End Get
			Set(ByVal value As ReportImagings)

			End Set
		End Property

		''' <summary>
		''' The Running Total Name of the Report Data Tree Text Node.
		''' </summary>
		<Category("Report Data")>
		<DisplayName("Text Running Total")>
		<Description("The Name of the Report Data Tree Text Running Total.")>
		<Editor(GetType(ReportRunningTotalSelector), GetType(Drawing.Design.UITypeEditor))>
		Public Property TextRunningTotal As String
			Get
				Return Nothing
			End Get
			Set(ByVal value As String)

			End Set
		End Property

		''' <summary>
		''' The Text Value Rules for the Report Data Tree.
		''' </summary>
		<Category("Report Data")>
		<DisplayName("Text Value Rules")>
		<Description("The list of Report Text Value Rules for the Report Data Tree.")>
		<Title("Report Value Rules")>
		Public Property TextValueRules As ReportValueRules
			Get
				Return Nothing
			End Get
			Set(ByVal value As ReportValueRules)

			End Set
		End Property

		Private m_AttributeRunningTotal As String
		Private m_AttributeValueRules As ReportValueRules
#End Region

#Region " Attribute "

		Private m_ElementOrientation As RotateFlipType
		Private m_ElementAsImage As Boolean
		Private m_ElementDataFormat As String
		Private m_ElementRunningTotal As String

		Private m_AttributeStyle As ReportTableCellStyling
		Private m_AttributeStyleName As String
		Private m_AttributeValueStyles As ReportDataTableCellValueStylings
		Private m_AttributeFormat As ReportFieldFormatting
		Private m_AttributeDataFormat As String
		Private m_AttributeImages As ReportImagings
		Private m_AttributeOrientation As RotateFlipType
		Private m_AttributeAsImage As Boolean

		''' <summary>
		''' The Attribute Style for the Report Data Tree.
		''' </summary>
		<Category("Report Styling")>
		<DisplayName("Attribute Style")>
		<Description("The Attribute Style for the Report Data Tree.")>
		<Editor(GetType(ReportTableCellStylingEditor), GetType(Drawing.Design.UITypeEditor))>
		Public Property AttributeStyle As ReportTableCellStyling
			Get
				Return Nothing
			End Get
			Set(ByVal value As ReportTableCellStyling)

			End Set
		End Property

		''' <summary>
		''' The Style Name of the Report Data Tree Attribute Node.
		''' </summary>
		<Category("Report Styling")>
		<DisplayName("Attribute Style Name")>
		<Description("The Style Name of the Report Data Tree Attribute Node.")>
		<TypeConverter(GetType(ReportStylesList))>
		Public Property AttributeStyleName As String
			Get
				Return Nothing
			End Get
			Set(ByVal value As String)

			End Set
		End Property

		''' <summary>
		''' The Value Stylings of the Report Data Tree Attribute Node.
		''' </summary>
		<Category("Report Styling")>
		<DisplayName("Attribute Value Stylings")>
		<Description("The Value Stylings of the Report Data Tree Attribute Node.")>
		<Title("Report Value Styles")>
		<ItemName("ReportValueStyle")>
		Public Property AttributeValueStyles As ReportDataTableCellValueStylings
			Get
				Return Nothing
			End Get
			Set(ByVal value As ReportDataTableCellValueStylings)

			End Set
		End Property

		''' <summary>
		''' The Attribute Format for the Report Data Tree.
		''' </summary>
		<Category("Report Formatting")>
		<DisplayName("Attribute Format")>
		<Description("The Attribute Format for the Report Data Tree.")>
		<Editor(GetType(ReportFieldFormattingEditor), GetType(Drawing.Design.UITypeEditor))>
		Public Property AttributeFormat As ReportFieldFormatting
			Get
				Return Nothing
			End Get
			Set(ByVal value As ReportFieldFormatting)

			End Set
		End Property

		''' <summary>
		''' The Data Format Names of the Report Data Tree Attribute Node.
		''' </summary>
		<Category("Report Formatting")>
		<DisplayName("Attribute Data Format")>
		<Description("The Names of the Report Data Tree Attribute Format(s) delimited by a Space or a Comma.")>
		<TypeConverter(GetType(ReportDataFormatsList))>
		Public Property AttributeDataFormat As String
			Get
				Return Nothing
			End Get
			Set(ByVal value As String)

			End Set
		End Property

		''' <summary>
		''' The Attribute Images Collection for the Report Data Tree.
		''' </summary>
		<Category("Report Images")>
		<DisplayName("Attribute Images")>
		<Description("The Attribute Images for the Report Data Tree.")>
		<Title("Report Images")>
		<ItemName("ReportImage")>
		Public Property AttributeImages As ReportImagings
			Get
				Return Nothing
			End Get
			Set(ByVal value As ReportImagings)

			End Set
		End Property

		''' <summary>
		''' The Orientation of the Report Data Tree Attribute Text.
		''' </summary>
		<Category("Report Data Tree")>
		<DisplayName("Attribute Orientation")>
		<Description("The Report Data Tree Attribute Text Orientation.")>
		Public Property AttributeOrientation() As RotateFlipType
			Get
				' As with RootOrientation, Nothing here is RotateFlipType's zero value,
				' RotateNoneFlipNone.
				Return Nothing
			End Get
			Set(ByVal value As RotateFlipType)

			End Set
		End Property

		''' <summary>
		''' Attribute Text as Image.
		''' </summary>
		<Category("Report Data Tree")>
		<DisplayName("Attribute As Image")>
		<Description("The Report Data Tree Attribute Text as an Image.")>
		Public Property AttributeAsImage() As Boolean
			Get
				Return True
			End Get
			Set(ByVal value As Boolean)

			End Set
		End Property

		''' <summary>
		''' The Running Total Name of the Report Data Tree Attribute Node.
		''' </summary>
		<Category("Report Data")>
		<DisplayName("Attribute Running Total")>
		<Description("The Name of the Report Data Tree Attribute Running Total.")>
		<Editor(GetType(ReportRunningTotalSelector), GetType(Drawing.Design.UITypeEditor))>
		Public Property AttributeRunningTotal As String
			Get
				Return Nothing
			End Get
			Set(ByVal value As String)

			End Set
		End Property

		''' <summary>
		''' The Attribute Value Rules for the Report Data Tree.
		''' </summary>
		<Category("Report Data")>
		<DisplayName("Attribute Value Rules")>
		<Description("The list of Report Attribute Value Rules for the Report Data Tree.")>
		<Title("Report Value Rules")>
		Public Property AttributeValueRules As ReportValueRules
			Get
				Return Nothing
			End Get
			Set(ByVal value As ReportValueRules)

			End Set
		End Property

		Private m_ElementValueRules As ReportValueRules

#End Region

#Region " Output "

		Private m_TextOrientation As RotateFlipType
		Private m_TextAsImage As Boolean
		Private m_NodeIndex As ReportItemIndex
		Private m_RootIndent As Integer
		Private m_NodeIndent As Integer
		''' <summary>
		''' m_MaxDepth starts at 0 until assigned.
		''' </summary>
		Private m_MaxDepth As Integer
		''' <summary>
		''' Like any enum field, m_OutputElement starts at its zero value, which for OutputElements
		''' is All.
		''' </summary>
		Private m_OutputElement As OutputElements
		''' <summary>
		''' Each named member other than All is its own bit, so members combine with Or and each
		''' stays testable with And. For example, Element Or Text is 5 and Element Or Attributes is
		''' 9.
		''' </summary>
		<Flags()>
		Public Enum OutputElements
			''' <summary>
			''' All is the zero value of a Flags enum, so it cannot be tested with And: (x And All)
			''' = All holds for every x, and x.HasFlag(All) is always True. Test for All by
			''' equality, x = All.
			''' </summary>
			All = 0
			''' <summary>
			''' Element, CData, Text and Attributes use 1, 2, 4 and 8. A new member must take the
			''' next unused power of two, 16, or it will share a bit with an existing member and the
			''' two can no longer be told apart.
			''' </summary>
			Element = 1
			CData = 2
			Text = 4
			Attributes = 8
		End Enum
		Private m_LineBreak As LineBreaks

		''' <summary>
		''' The Orientation of the Report Data Tree Text.
		''' </summary>
		<Category("Report Data Tree")>
		<DisplayName("Text Orientation")>
		<Description("The Report Data Tree Text Orientation.")>
		Public Property TextOrientation() As RotateFlipType
			Get
				' As with RootOrientation, Nothing here is RotateFlipType's zero value,
				' RotateNoneFlipNone.
				Return Nothing
			End Get
			Set(ByVal value As RotateFlipType)

			End Set
		End Property

		''' <summary>
		''' Text as Image.
		''' </summary>
		<Category("Report Data Tree")>
		<DisplayName("Text As Image")>
		<Description("The Report Data Tree Text as an Image.")>
		Public Property TextAsImage() As Boolean
			Get
				Return True
			End Get
			Set(ByVal value As Boolean)

			End Set
		End Property

		''' <summary>
		''' The Orientation of the Report Data Tree Element Text.
		''' </summary>
		<Category("Report Data Tree")>
		<DisplayName("Element Orientation")>
		<Description("The Report Data Tree Element Text Orientation.")>
		Public Property ElementOrientation() As RotateFlipType
			Get
				' As with RootOrientation, Nothing here is RotateFlipType's zero value,
				' RotateNoneFlipNone.
				Return Nothing
			End Get
			Set(ByVal value As RotateFlipType)

			End Set
		End Property

		''' <summary>
		''' Element Text as Image.
		''' </summary>
		<Category("Report Data Tree")>
		<DisplayName("Element As Image")>
		<Description("The Report Data Tree Element Text as an Image.")>
		Public Property ElementAsImage() As Boolean
			Get
				Return True
			End Get
			Set(ByVal value As Boolean)

			End Set
		End Property

		''' <summary>
		''' The Node Index option for the Report Data Tree.
		''' </summary>
		<Category("Report Data Tree")>
		<DisplayName("Node Indexing")>
		<Description("The option to Display an Index for the Report Data Tree Nodes.")>
		Public Property NodeIndex As ReportItemIndex
			Get
				Return Nothing
			End Get
			Set(ByVal value As ReportItemIndex)

			End Set
		End Property

		''' <summary>
		''' The Root Indent for the Report Data Tree.
		''' </summary>
		<Category("Report Data Tree")>
		<DisplayName("Root Indent")>
		<Description("The Root Indent for the Report Data Tree Nodes.")>
		Public Property RootIndent As Integer
			Get
				Return 0
			End Get
			Set(ByVal value As Integer)

			End Set
		End Property

		''' <summary>
		''' The Node Indent for the Report Data Tree.
		''' </summary>
		<Category("Report Data Tree")>
		<DisplayName("Node Indent")>
		<Description("The Node Indent for the Report Data Tree Nodes.")>
		Public Property NodeIndent As Integer
			Get
				Return 0
			End Get
			Set(ByVal value As Integer)

			End Set
		End Property

		''' <summary>
		''' The Max Depth for the Report Data Tree.
		''' </summary>
		<Category("Report Data Tree")>
		<DisplayName("Max Depth")>
		<Description("The Max Depth for the Report Data Tree Nodes.")>
		Public Property MaxDepth As Integer
			Get
				Return 0
			End Get
			Set(ByVal value As Integer)

			End Set
		End Property

		''' <summary>
		''' Show the Node Arrow for the Report Data Tree.
		''' </summary>
		<Category("Report Data Tree")>
		<DisplayName("Show Arrow")>
		<Description("Show the Node Arrow for the Report Data Tree.")>
		Public Property ShowArrow As Boolean
			Get
				Return True
			End Get
			Set(ByVal value As Boolean)

			End Set
		End Property

		''' <summary>
		''' The Node Arrow Char for the Report Data Tree.
		''' </summary>
		<Category("Report Data Tree")>
		<DisplayName("Arrow Char")>
		<Description("The Unicode Char for the Node Arrow for the Report Data Tree.")>
		Public Property ArrowChar As String
			Get
				Return Nothing
			End Get
			Set(ByVal value As String)

			End Set
		End Property

		''' <summary>
		''' The Attribute Node Char for the Report Data Tree.
		''' </summary>
		<Category("Report Data Tree")>
		<DisplayName("Attribute Char")>
		<Description("The Char for the Attribute Node for the Report Data Tree.")>
		Public Property AttrChar As String
			Get
				Return Nothing
			End Get
			Set(ByVal value As String)

			End Set
		End Property

		''' <summary>
		''' The Padding for the Report Data Tree.
		''' </summary>
		<Category("Report Data Tree")>
		<DisplayName("Padding")>
		<Description("The Padding for the Report Data Tree Nodes.")>
		Public Property Padding As Integer
			Get
				Return 0
			End Get
			Set(ByVal value As Integer)

			End Set
		End Property

		''' <summary>
		''' The Output Elements for the Report Data Tree.
		''' </summary>
		<Category("Report Data Tree")>
		<DisplayName("Output Element")>
		<Description("The Output Elements for the Report Data Tree.")>
		<Editor(GetType(FlagEnumUIEditor), GetType(Drawing.Design.UITypeEditor))>
		<RefreshProperties(RefreshProperties.All)>
		Public Property OutputElement As OutputElements
			Get
				' Nothing converts to the enum's zero value here, which for OutputElements is All.
				' RefreshProperties(All) makes the property grid re-read every property after this
				' one changes.
				Return Nothing
			End Get
			Set(ByVal value As OutputElements)

			End Set
		End Property

		''' <summary>
		''' The Line Break option for the Report Item.
		''' </summary>
		<Category("Report Output")>
		<DisplayName("Line Break")>
		<Description("The Line Break option for the Report Item.")>
		<Editor(GetType(FlagEnumUIEditor), GetType(Drawing.Design.UITypeEditor))>
		<RefreshProperties(RefreshProperties.All)>
		Public Property LineBreak As LineBreaks
			Get
				Return Nothing
			End Get
			Set(ByVal value As LineBreaks)

			End Set
		End Property

		''' <summary>
		''' The Build Option for the Report Item.
		''' </summary>
		<Category("Report Output")>
		<DisplayName("Build Option")>
		<Description("The Build Option for the Report Item. The Report Item can be Included in the HTML and / or PDF Builds.")>
		<Editor(GetType(FlagEnumUIEditor), GetType(Drawing.Design.UITypeEditor))>
		<RefreshProperties(RefreshProperties.All)>
		Public Property BuildOption As ReportBaseOutput.BuildOptions
			Get
				Return Nothing
			End Get
			Set(ByVal value As ReportBaseOutput.BuildOptions)

			End Set
		End Property

		''' <summary>
		''' The Namespace for the Report Item.
		''' </summary>
		<Category("Report Data")>
		<DisplayName("Namespace")>
		<Description("The Report Item Namespace.")>
		<TypeConverter(GetType(ReportDataNamespacesList))>
		Public Property [Namespace] As String
			Get
				' The brackets are needed because Namespace is a Visual Basic keyword. Callers
				' still use the name Namespace, and it is also the name written by XML
				' serialization.
				Return Nothing
			End Get
			Set(ByVal value As String)

			End Set
		End Property

		''' <summary>
		''' The Data Context for the Report Data Tree.
		''' </summary>
		<Category("Report Data")>
		<DisplayName("Data Context")>
		<Description("The Data Context for the Report Data Tree.")>
		Public Property DataContext As ReportDataContext
			Get
				' DataContext is the local context. ContextSource selects between it and the
				' shared context named by ContextName.
				Return Nothing
			End Get
			Set(ByVal value As ReportDataContext)

			End Set
		End Property

		''' <summary>
		''' The Data Context Source for the Report Item.
		''' </summary>
		<Category("Report Data")>
		<DisplayName("Context Source")>
		<Description("The Data Context Source for the Report Item as either a Local Data Context or a Report Shared Named Data Context.")>
		Public Property ContextSource As ReportDataSourceContext.ContextSources
			Get
				Return Nothing
			End Get
			Set(ByVal value As ReportDataSourceContext.ContextSources)

			End Set
		End Property

		''' <summary>
		''' The Data Context Name for the Report Item.
		''' </summary>
		<Category("Report Data")>
		<DisplayName("Context Name")>
		<Description("The Data Context Name for the Report Item as the Report Shared Data Context.")>
		<TypeConverter(GetType(ReportDataContextsList))>
		Public Property ContextName As String
			Get
				Return Nothing
			End Get
			Set(ByVal value As String)

			End Set
		End Property
#End Region

#Region " Root Name "

		Private m_RootName As String

		''' <summary>
		''' The Name of the Report Data Tree Root.
		''' </summary>
		<Category("Report Data")>
		<DisplayName("Root Name")>
		<Description("The Name of the Report Data Tree Root.")>
		Public Property RootName As String
			Get
				Return Nothing
			End Get
			Set(ByVal value As String)

			End Set
		End Property

#End Region

#End Region

#End Region

#Region " Methods "

#Region " Load Options "

		''' <summary>
		''' Executes the Report Item Load Options method.
		''' </summary>
		Public Sub LoadOptions()
		End Sub

#End Region

#Region " To Output "

		''' <summary>
		''' Executes the Report Item Build method and 
		'''		returns the Result as a String of Characters.
		''' </summary>
		''' <returns>String</returns>
		Public Function ToOutput() As String
			Return Nothing
		End Function

#End Region

#Region " Build "

		''' <summary>
		''' Executes the Report Data Treeing Build Method.
		''' </summary>
		Public Sub Build()
		End Sub

#End Region

#Region " Helpers "

#Region " Build Data Nodes "

		''' <summary>
		''' An XmlNodeList can hold nodes of any XmlNodeType, so a caller may pass in elements,
		''' text, CDATA and attribute nodes together.
		''' </summary>
		Private Sub BuildDataNodes(ByVal nodes As XmlNodeList)
		End Sub

#End Region

#Region " Node Text "

		''' <summary>
		''' Images is Optional and defaults to Nothing, so callers that have no images may leave it
		''' out.
		''' </summary>
		Private Function GetNodeText(ByVal nodeType As XmlNodeType, ByVal text As String, ByVal styling As ReportTableCellStyling, Optional ByVal Images As List(Of ReportImaging) = Nothing) As String
			Return Nothing
		End Function

		''' <summary>
		''' Takes the same nodeType, text and styling arguments as GetNodeText, but no image list.
		''' </summary>
		Private Function GetNodeTextAsImage(ByVal nodeType As XmlNodeType, ByVal text As String, ByVal styling As ReportTableCellStyling) As String
			Return Nothing
		End Function

#End Region

		''' <summary>
		''' The node is passed as a general XmlNode, so any node kind can be given, not only
		''' elements.
		''' </summary>
		Private Function GetNodeDepth(ByVal node As XmlNode) As Integer
			Return 0
		End Function

		Private Function GetNodePath(ByVal node As XmlNode) As String
			Return Nothing
		End Function

		''' <summary>
		''' Takes the same List(Of ReportImaging) that GetNodeText accepts as its optional Images
		''' argument.
		''' </summary>
		Private Function GetImagesOutput(ByVal Images As List(Of ReportImaging)) As String
			Return Nothing
		End Function

#End Region

#Region " Data "

#Region " Set Report "

		''' <summary>
		''' Set the Report for the Report Item.
		''' </summary>
		''' <param name="Owner">Report</param>
		Public Overrides Sub SetReport(ByVal Owner As Report)
		End Sub

		''' <summary>
		''' Set the Parent for the Report Item.
		''' </summary>
		''' <param name="Parent">ReportBase</param>
		Public Overrides Sub SetParent(ByVal Parent As ReportBase)
		End Sub

		''' <summary>
		''' Set the Item for the Report Item.
		''' </summary>
		''' <param name="Owner">Report Class</param>
		''' <param name="Parent">Report Base Class</param>
		Public Overrides Sub SetItem(ByVal Owner As Report, ByVal Parent As ReportBase)
		End Sub

		''' <summary>
		''' Set the Item for the Report Item.
		''' </summary>
		''' <param name="Owner">Report</param>
		''' <param name="Parent">Report Base</param>
		''' <param name="contextItem">Report Item Draw State</param>
		Public Overrides Sub SetItem(ByVal Owner As Report, ByVal Parent As ReportBase, ByVal contextItem As Object)
		End Sub

#End Region

#Region " Parse Rules "

		''' <summary>
		''' Overloads adds this signature alongside any base class RuleToBoolean members with other
		''' signatures, rather than hiding every member of that name.
		''' </summary>
		Public Overloads Function RuleToBoolean() As Boolean
			Return True
		End Function

#End Region

#End Region

#End Region

	End Class

#End Region

#End Region

End Namespace
