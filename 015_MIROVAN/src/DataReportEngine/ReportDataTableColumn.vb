Option Explicit On
Imports System.ComponentModel
Imports System.Xml.Serialization
Imports MIROVAN.DataReportEngine.HTML

Namespace DataReportEngine
''' <summary>
''' Report Data Table Column Object. 
''' The Report Data Table Column is a Report Data Column on a Report Data Table.
''' </summary>
<Serializable()> _
Public Class ReportDataTableColumn : Inherits ReportDataColumn
    Private mVAlign As VALIGN
    ''' <summary>
    ''' XmlSerializer needs a public parameterless constructor to rebuild the column from report
    ''' XML, so this overload has to stay public.
    ''' </summary>
    Public Sub New()
        MyBase.New()
    End Sub
    ''' <summary>
    ''' DisplayName and DataTypeName are passed straight to ReportDataColumn. This class stores
    ''' neither value itself.
    ''' </summary>
    Public Sub New(ByVal DisplayName As String, ByVal DataTypeName As String)
        MyBase.New(DisplayName, DataTypeName)
    End Sub
#Region "  Properties  "
    ''' <summary>
    ''' Returns the Table Name
    ''' </summary>
    <Browsable(False)> _
    Public Overrides Property TableName() As String
        Get

        End Get
        Set(ByVal value As String)

        End Set
    End Property
    ''' <summary>
    ''' The Row Index of the Column
    ''' </summary>
    <Browsable(False), XmlIgnore()> _
    Protected Friend Overrides Property RowIndex() As Integer
        Get

        End Get
        Set(ByVal value As Integer)

        End Set
    End Property
    ''' <summary>
    ''' Gets or sets the Name of the Report Data Table Column.
    ''' </summary>
    <DisplayName("Name")> _
    <Category("Report Column")> _
    <Description("The Name of the Report Table Column.")> _
    <TypeConverter(GetType(ReportDataTableColumnsList))> _
    Public Overrides Property Name() As String
        Get
            Return MyBase.Name
        End Get
        Set(ByVal value As String)
            MyBase.Name = value
        End Set
    End Property
    ''' <summary>
    ''' The grid text says the CSS class overrides font styles. The class name is chosen from the
    ''' list given by CSSStyleClasses.
    ''' </summary>
    Private mCSSClass As String
    ''' <summary>
    ''' Gets or sets the CSS Class for the Report Column.
    ''' </summary>
    <DisplayName("Style Class")> _
    <Category("Report CSS")> _
    <Description("The Name of the CSS Style Class for the Report Item. The CSS Class overrides Font styles.")> _
    <TypeConverter(GetType(CSSStyleClasses))> _
    Public Property CSSClass() As String
        Get

        End Get
        Set(ByVal value As String)

        End Set
    End Property
    ''' <summary>
    ''' Styling applies to every row, and AltRowStyling applies to alternate rows. Both are edited
    ''' through ReportTableCellStylingEditor.
    ''' </summary>
    Private mStyling As ReportTableCellStyling
    ''' <summary>
    ''' Gets or sets the Styling of the Report Data Table Column.
    ''' </summary>
    <DisplayName("Styling")> _
    <Category("Report Column")> _
    <Description("The Styling of the Report Table Column.")> _
    <Editor(GetType(ReportTableCellStylingEditor), GetType(System.Drawing.Design.UITypeEditor))> _
    Public Property Styling() As ReportTableCellStyling
        Get

        End Get
        Set(ByVal value As ReportTableCellStyling)

        End Set
    End Property
    Private mAltRowStyling As ReportTableCellStyling
    ''' <summary>
    ''' Gets or sets the Alt Row Styling for the Report Data Table Column.
    ''' </summary>
    <DisplayName("Alt Row Styling")> _
    <Category("Report Column")> _
    <Description("The Alternate Row Styling for the Report Table Column.")> _
    <Editor(GetType(ReportTableCellStylingEditor), GetType(System.Drawing.Design.UITypeEditor))> _
    Public Property AltRowStyling() As ReportTableCellStyling
        Get

        End Get
        Set(ByVal value As ReportTableCellStyling)

        End Set
    End Property
    ''' <summary>
    ''' Value stylings apply to body cells, while TotalValueStyles apply to the total row. The two
    ''' use the same collection type but are kept as separate instances.
    ''' </summary>
    Private mValueStylings As ReportDataTableCellValueStylings
    ''' <summary>
    ''' Gets or sets the Value Stylings of the Report Data Table Column.
    ''' </summary>
    <Description("The Value Stylings of the Report Table Column.")> _
    <Category("Report Column")> _
    <ItemName("ReportValueStyle")> _
    <DisplayName("Value Stylings")> _
    <Title("Report Value Stylings")> _
    Public Property ValueStylings() As ReportDataTableCellValueStylings
        Get

        End Get
        Set(ByVal value As ReportDataTableCellValueStylings)

        End Set
    End Property
    ''' <summary>
    ''' StyleName and AltRowStyleName pick named styles through ReportStylesList. They sit beside
    ''' the inline Styling and AltRowStyling objects rather than replacing them.
    ''' </summary>
    Private mStyleName As String
    ''' <summary>
    ''' Gets or sets the Style Name of the Report Data Table Column.
    ''' </summary>
    <Description("The Style Name of the Report Data Table Column.")> _
    <DisplayName("Style Name")> _
    <Category("Report Column")> _
    <TypeConverter(GetType(ReportStylesList))> _
    Public Property StyleName() As String
        Get

        End Get
        Set(ByVal value As String)

        End Set
    End Property
    Private mAltRowStyleName As String
    ''' <summary>
    ''' Gets or sets the Alt Row Style Name of the Report Data Table Column.
    ''' </summary>
    <Description("The Alt Row Style Name of the Report Data Table Column.")> _
    <DisplayName("Alt Row Style Name")> _
    <Category("Report Column")> _
    <TypeConverter(GetType(ReportStylesList))> _
    Public Property AltRowStyleName() As String
        Get

        End Get
        Set(ByVal value As String)

        End Set
    End Property
    ''' <summary>
    ''' Images, Calendars and Charts are collections edited in the grid's Report Output group, next
    ''' to the OutputStyle flags Image, Calendar and Chart.
    ''' </summary>
    Private mColumnImages As ReportTableColumnImages
    ''' <summary>
    ''' Gets or sets the images for the Report Data Table Column.
    ''' </summary>
    <Description("The Report Data Table Column Images.")> _
    <Category("Report Output")> _
    <ItemName("ReportImage")> _
    <DisplayName("Images")> _
    <Title("Report Images")> _
    Public Property Images() As ReportTableColumnImages
        Get

        End Get
        Set(ByVal value As ReportTableColumnImages)

        End Set
    End Property
    Private mColumnCalendars As ReportTableColumnCalendars
    ''' <summary>
    ''' Gets or set the calendars for the Report Data Table Column.
    ''' </summary>
    <Category("Report Output")> _
    <DisplayName("Calendars")> _
    <Description("The Report Data Table Column Calendars.")> _
    <ItemName("ReportCalendar")> _
    <Title("Report Calendars")> _
    Public Property Calendars() As ReportTableColumnCalendars
        Get

        End Get
        Set(ByVal value As ReportTableColumnCalendars)

        End Set
    End Property
    Private mColumnCharts As ReportTableColumnCharts
    ''' <summary>
    ''' Gets or set the charts for the Report Data Table Column.
    ''' </summary>
    <DisplayName("Charts")> _
    <Category("Report Output")> _
    <Title("Report Charts")> _
    <Description("The Report Data Table Column Charts.")> _
    <ItemName("ReportChart")> _
    Public Property Charts() As ReportTableColumnCharts
        Get

        End Get
        Set(ByVal value As ReportTableColumnCharts)

        End Set
    End Property
    ''' <summary>
    ''' The values are powers of two so they can be combined with Or. For example, Text Or Chart
    ''' gives 9, and Image Or Calendar gives 6. Any new member needs the next free bit (16), not the
    ''' next integer.
    ''' </summary>
    <Flags()> _
    Public Enum OutputStyles
        ''' <summary>
        ''' All takes the implicit value 0, so it sets no bit at all. HasFlag(All) is therefore true
        ''' for every value, and a column holding All is indistinguishable from one holding no
        ''' flags.
        ''' </summary>
        All
        Text = 1
        Image = 2
        Calendar = 4
        Chart = 8
    End Enum
    ''' <summary>
    ''' OutputStyle carries RefreshProperties.All, so the property grid re-reads every property
    ''' after a change. FlagEnumUIEditor lets several OutputStyles bits be ticked at once instead of
    ''' picking a single member.
    ''' </summary>
    Private mOutputStyle As OutputStyles
    ''' <summary>
    ''' Gets or sets the Column Style of the Report Data Table Column.
    ''' </summary>
    <Description("The Report Data Table Column Output Style.")> _
    <RefreshProperties(RefreshProperties.All)> _
    <Editor(GetType(FlagEnumUIEditor), GetType(System.Drawing.Design.UITypeEditor))> _
    <DisplayName("Column Style")> _
    <Category("Report Output")> _
    Public Property OutputStyle() As OutputStyles
        Get

        End Get
        Set(ByVal value As OutputStyles)

        End Set
    End Property
    Private mHyperLink As Boolean
    ''' <summary>
    ''' Gets or sets whether the Report Data Table Column is a Hyperlink.
    ''' </summary>
    <Category("Report Output")> _
    <Description("The Report Data Table Column is a Hyperlink.")> _
    <DisplayName("Hyperlink")> _
    Public Property HyperLink() As Boolean
        Get
            Return True
        End Get
        Set(ByVal value As Boolean)

        End Set
    End Property
    Private mHyperLinkTarget As LinkTargets
    ''' <summary>
    ''' Gets or sets the Report Data Table Column Hyperlink Target.
    ''' </summary>
    <Description("The Report Data Table Column Hyperlink Target.")> _
    <DisplayName("Hyperlink Target")> _
    <Category("Report Output")> _
    Public Property HyperLinkTarget() As LinkTargets
        Get

        End Get
        Set(ByVal value As LinkTargets)

        End Set
    End Property
    Private mImageLink As Boolean
    ''' <summary>
    ''' Gets or sets whether the Report Data Table Column is an Image Link.
    ''' </summary>
    <DisplayName("Image Link")> _
    <Description("The Report Data Table Column is an Image Link.")> _
    <Category("Report Output")> _
    Public Property ImageLink() As Boolean
        Get
            Return True
        End Get
        Set(ByVal value As Boolean)

        End Set
    End Property
    ''' <summary>
    ''' Gets or sets the Build Option of the report item
    ''' </summary>
    <Editor(GetType(FlagEnumUIEditor), GetType(System.Drawing.Design.UITypeEditor))> _
    <Category("Report Output")> _
    <DisplayName("Build Option")> _
    <Description("The Build Option for the Report Item. The Report Item can be Included in the HTML and / or PDF Builds.")> _
    <RefreshPropertiesAttribute(RefreshProperties.All)> _
    Public Property BuildOption() As ReportBaseOutput.BuildOptions
        Get

        End Get
        Set(ByVal value As ReportBaseOutput.BuildOptions)

        End Set
    End Property
    ''' <summary>
    ''' Only the name of the global is stored, chosen through ReportGlobalSelector. The global
    ''' itself is looked up by that name, so renaming the global does not update this string.
    ''' </summary>
    Private mFieldGlobal As String
    ''' <summary>
    ''' Gets or sets the Field Global for the Report Data Table Column.
    ''' </summary>
    <DisplayName("Field Global")> _
    <Description("The Name of the Report Data Column Field Global.")> _
    <Category("Report Data")> _
    <Editor(GetType(ReportGlobalSelector), GetType(System.Drawing.Design.UITypeEditor))> _
    Public Property FieldGlobal() As String
        Get

        End Get
        Set(ByVal value As String)

        End Set
    End Property
    ''' <summary>
    ''' Like FieldGlobal, this holds the name of a running total picked through
    ''' ReportRunningTotalSelector, not the running total object.
    ''' </summary>
    Private mRunningTotal As String
    ''' <summary>
    ''' Gets or sets the Running Total for the Report Data Table Column.
    ''' </summary>
    <Editor(GetType(ReportRunningTotalSelector), GetType(System.Drawing.Design.UITypeEditor))> _
    <DisplayName("Running Total")> _
    <Category("Report Data")> _
    <Description("The Name of the Report Data Column Running Total.")> _
    Public Property RunningTotal() As String
        Get

        End Get
        Set(ByVal value As String)

        End Set
    End Property
    ''' <summary>
    ''' The orientation is a System.Drawing.RotateFlipType. RotateNoneFlipNone and Rotate180FlipXY
    ''' both have the value 0, so an unset field reads as no rotation.
    ''' </summary>
    Private mOrientation As RotateFlipType
    ''' <summary>
    ''' Gets or sets the Column Text Orientation.
    ''' </summary>
    <Description("The Report Data Table Column Text Orientation.")> _
    <Category("Report Column")> _
    <DisplayName("Orientation")> _
    Public Property Orientation() As RotateFlipType
        Get

        End Get
        Set(ByVal value As RotateFlipType)

        End Set
    End Property
    Private mAsImage As Boolean
    ''' <summary>
    ''' Gets or sets whether to translate the Report Data Table Text to an image.
    ''' </summary>
    <DisplayName("As Image")> _
    <Category("Report Column")> _
    <Description("The Report Data Table Column Text as an Image.")> _
    Public Property AsImage() As Boolean
        Get
            Return True
        End Get
        Set(ByVal value As Boolean)

        End Set
    End Property
    Private mTotals As ReportDataTableColumnTotals
    ''' <summary>
    ''' Gets or sets the Totals for the Report Data Table Column.
    ''' </summary>
    <DisplayName("Totals")> _
    <Title("Report Table Column Totals")> _
    <ItemName("ReportDataColumnTotal")> _
    <Description("The Report Data Table Column Totals.")> _
    <Category("Report Column")> _
    Public Property Totals() As ReportDataTableColumnTotals
        Get

        End Get
        Set(ByVal value As ReportDataTableColumnTotals)

        End Set
    End Property
    ''' <summary>
    ''' TotalIndex, TotalCount and TotalVisibles are XmlIgnore, so they are never written to or read
    ''' from the report XML. After loading they start as 0, 0 and Nothing. Browsable(False) keeps
    ''' them out of the property grid as well.
    ''' </summary>
    <Browsable(False), XmlIgnore()> _
    Protected Friend TotalIndex As Integer
    <Browsable(False), XmlIgnore()> _
    Protected Friend TotalCount As Integer
    ''' <summary>
    ''' TotalVisibles has the same collection type as Totals but is kept apart from it. It is never
    ''' serialized, so it cannot be relied on to hold anything until it is set in memory.
    ''' </summary>
    <XmlIgnore(), Browsable(False)> _
    Protected Friend TotalVisibles As ReportDataTableColumnTotals
    ''' <summary>
    ''' The header, body and total groups reuse the same display names ("Orientation", "As Image",
    ''' "Style Name", "Styling"). The grid tells them apart only by their Category attribute, so
    ''' changing a category can leave two entries with the same label in one group.
    ''' </summary>
    Private mHeaderOrientation As RotateFlipType
    ''' <summary>
    ''' Gets or sets the Header Text Orientation.
    ''' </summary>
    <DisplayName("Orientation")> _
    <Category("Report Column Header")> _
    <Description("The Report Data Table Column Header Text Orientation.")> _
    Public Property HeaderOrientation() As RotateFlipType
        Get

        End Get
        Set(ByVal value As RotateFlipType)

        End Set
    End Property
    Private mHeaderAsImage As Boolean
    ''' <summary>
    ''' Gets or sets whether to translate the Report Data Table Header Text to an image.
    ''' </summary>
    <Category("Report Column Header")> _
    <Description("The Report Data Table Column Header Text as an Image.")> _
    <DisplayName("As Image")> _
    Public Property HeaderAsImage() As Boolean
        Get
            Return True
        End Get
        Set(ByVal value As Boolean)

        End Set
    End Property
    Private mHeaderStyle As ReportTableColumnHeader
    ''' <summary>
    ''' Gets or sets the Header Style of the Report Data Table Column.
    ''' </summary>
    <DisplayName("Styling")> _
    <Description("The Report Data Table Column Header Style.")> _
    <Category("Report Column Header")> _
    <Editor(GetType(ReportTableColumnHeaderEditor), GetType(System.Drawing.Design.UITypeEditor))> _
    Public Property HeaderStyle() As ReportTableColumnHeader
        Get

        End Get
        Set(ByVal value As ReportTableColumnHeader)

        End Set
    End Property
    Private mHeaderStyleName As String
    ''' <summary>
    ''' Gets or sets the Header Style Name of the Report Data Table Column.
    ''' </summary>
    <DisplayName("Style Name")> _
    <Description("The Style Name of the Report Data Table Column Header.")> _
    <TypeConverter(GetType(ReportStylesList))> _
    <Category("Report Column Header")> _
    Public Property HeaderStyleName() As String
        Get

        End Get
        Set(ByVal value As String)

        End Set
    End Property
    ''' <summary>
    ''' This and the fields below make up the Report Column Total group in the grid, which keeps the
    ''' total row's settings apart from the body and header settings.
    ''' </summary>
    Private mTotalEnabled As Boolean
    <DisplayName("Total Enabled")> _
    <Category("Report Column Total")> _
    <Description("Enables the Report Data Table Column as a Total Column.")> _
    Public Property TotalEnabled() As Boolean
        Get
            Return True
        End Get
        Set(ByVal value As Boolean)

        End Set
    End Property
    ''' <summary>
    ''' The total function reuses ReportRunningTotal.TotalFunctions, so a column total and a running
    ''' total pick from the same set of functions.
    ''' </summary>
    Private mTotalFunction As ReportRunningTotal.TotalFunctions
    ''' <summary>
    ''' Gets or sets the Total Function of the Report Data Table Column.
    ''' </summary>
    <Description("The Total Function for the Data Column on the Report Data Table.")> _
    <DisplayName("Function")> _
    <Category("Report Column Total")> _
    Public Property TotalFunction() As ReportRunningTotal.TotalFunctions
        Get

        End Get
        Set(ByVal value As ReportRunningTotal.TotalFunctions)

        End Set
    End Property
    Private mTotalStyle As ReportTableColumnTotal
    ''' <summary>
    ''' Gets or sets the Total Styling of the Report Data Table Column.
    ''' </summary>
    <Category("Report Column Total")> _
    <DisplayName("Total Styling")> _
    <Editor(GetType(ReportTableColumnTotalEditor), GetType(System.Drawing.Design.UITypeEditor))> _
    <Description("The Report Data Table Column Total Styling.")> _
    Public Property TotalStyle() As ReportTableColumnTotal
        Get

        End Get
        Set(ByVal value As ReportTableColumnTotal)

        End Set
    End Property
    ''' <summary>
    ''' This uses the same collection type as ValueStylings but belongs to the total row only, with
    ''' its own item name "ReportTotalValueStyle".
    ''' </summary>
    Private mTotalValueStyles As ReportDataTableCellValueStylings
    ''' <summary>
    ''' Gets or sets the Total Value Stylings of the Report Data Table Column.
    ''' </summary>
    <Category("Report Column Total")> _
    <Description("The Total Value Stylings of the Report Table Column.")> _
    <ItemName("ReportTotalValueStyle")> _
    <Title("Report Total Value Styles")> _
    <DisplayName("Total Value Stylings")> _
    Public Property TotalValueStyles() As ReportDataTableCellValueStylings
        Get

        End Get
        Set(ByVal value As ReportDataTableCellValueStylings)

        End Set
    End Property
    Private mTotalStyleName As String
    ''' <summary>
    ''' Gets or sets the Total Style Name of the Report Data Table Column.
    ''' </summary>
    <Description("The Style Name of the Report Data Table Column Total.")> _
    <DisplayName("Style Name")> _
    <Category("Report Column Total")> _
    <TypeConverter(GetType(ReportStylesList))> _
    Public Property TotalStyleName() As String
        Get

        End Get
        Set(ByVal value As String)

        End Set
    End Property
    Private mTotalFormatting As ReportFieldFormatting
    ''' <summary>
    ''' Gets or sets the Total Formatting for the Report Data Table Column Total.
    ''' </summary>
    <Description("The Data Formatting for the Report Data Table Column Total.")> _
    <Category("Report Column Total")> _
    <DisplayName("Formatting")> _
    <Editor(GetType(ReportFieldFormattingEditor), GetType(System.Drawing.Design.UITypeEditor))> _
    Public Property TotalFormatting() As ReportFieldFormatting
        Get

        End Get
        Set(ByVal value As ReportFieldFormatting)

        End Set
    End Property
    ''' <summary>
    ''' This is a single string that can name several data formats, split by a space or a comma. For
    ''' example, "A B" and "A,B" both name the two formats A and B.
    ''' </summary>
    Private mTotalDataFormat As String
    ''' <summary>
    ''' Gets or sets the Data Format for the Report Data Table Column.
    ''' </summary>
    <DisplayName("Data Format")> _
    <TypeConverter(GetType(ReportDataFormatsList))> _
    <Description("The Names of the Report Data Format(s) delimited by a Space or a Comma.")> _
    <Category("Report Column Total")> _
    Public Property TotalDataFormat() As String
        Get

        End Get
        Set(ByVal value As String)

        End Set
    End Property
    ''' <summary>
    ''' The total orientation uses the same RotateFlipType values as the body and header
    ''' orientations, but it is stored separately, so each part of the column can be turned on its
    ''' own.
    ''' </summary>
    Private mTotalOrientation As RotateFlipType
    ''' <summary>
    ''' Gets or set the Total Text Orientation.
    ''' </summary>
    <DisplayName("Orientation")> _
    <Description("The Report Data Table Column Total Text Orientation.")> _
    <Category("Report Column Total")> _
    Public Property TotalOrientation() As RotateFlipType
        Get

        End Get
        Set(ByVal value As RotateFlipType)

        End Set
    End Property
    Private mTotalAsImage As Boolean
    ''' <summary>
    ''' Gets or sets whether to translate the Report Data Table Total Text to an image.
    ''' </summary>
    <DisplayName("As Image")> _
    <Category("Report Column Total")> _
    <Description("The Report Data Table Column Total Text as an Image.")> _
    Public Property TotalAsImage() As Boolean
        Get
            Return True
        End Get
        Set(ByVal value As Boolean)

        End Set
    End Property
    ''' <summary>
    ''' The total expression is shown through ReportBaseExpressionPropertiesConverter and edited
    ''' with ReportExpressionEditor.
    ''' </summary>
    Private mTotalExpression As ReportExpression
    ''' <summary>
    ''' Gets or sets the Total Expression for the Report Data Table Column.
    ''' </summary>
    <DisplayName("Expression")> _
    <Description("The Expression for the Report Data Table Column Total.")> _
    <Category("Report Column Total")> _
    <TypeConverter(GetType(ReportBaseExpressionPropertiesConverter))> _
    <Editor(GetType(ReportExpressionEditor), GetType(System.Drawing.Design.UITypeEditor))> _
    Public Property TotalExpression() As ReportExpression
        Get

        End Get
        Set(ByVal value As ReportExpression)

        End Set
    End Property
    ''' <summary>
    ''' Value rules exist here only for the total row. Body cells have no matching property in this
    ''' class.
    ''' </summary>
    Private mTotalValueRules As ReportValueRules
    ''' <summary>
    ''' Gets or sets the Total Value Rules for the Report Data Table Column.
    ''' </summary>
    <ItemName("ReportTotalValueRule")> _
    <Title("Report Total Value Rules")> _
    <DisplayName("Total Value Rules")> _
    <Description("The list of Report Value Rules for the Report Column Total.")> _
    <Category("Report Column Total")> _
    Public Property TotalValueRules() As ReportValueRules
        Get

        End Get
        Set(ByVal value As ReportValueRules)

        End Set
    End Property
    ''' <summary>
    ''' This is the total-row counterpart of FieldGlobal. It is stored as a name string and is
    ''' independent of the body's FieldGlobal value.
    ''' </summary>
    Private mTotalFieldGlobal As String
    ''' <summary>
    ''' Gets or sets the Total Field Global for the Report Data Table Column.
    ''' </summary>
    <Category("Report Column Total")> _
    <DisplayName("Total Field Global")> _
    <Editor(GetType(ReportGlobalSelector), GetType(System.Drawing.Design.UITypeEditor))> _
    <Description("The Name of the Report Data Column Total Field Global.")> _
    Public Property TotalFieldGlobal() As String
        Get

        End Get
        Set(ByVal value As String)

        End Set
    End Property
    ''' <summary>
    ''' This is the total-row counterpart of RunningTotal. It is a name string that is kept separate
    ''' from the body's RunningTotal.
    ''' </summary>
    Private mTotalRunningTotal As String
    ''' <summary>
    ''' Gets or sets the Total Running Total for the Report Data Table Column.
    ''' </summary>
    <DisplayName("Total Running Total")> _
    <Description("The Name of the Report Data Total Column Running Total.")> _
    <Category("Report Column Total")> _
    <Editor(GetType(ReportRunningTotalSelector), GetType(System.Drawing.Design.UITypeEditor))> _
    Public Property TotalRunningTotal() As String
        Get

        End Get
        Set(ByVal value As String)

        End Set
    End Property
    ''' <summary>
    ''' These five fields back the total query properties below. TotalQueryName refers to a shared
    ''' query by name, while TotalQuery holds query text directly. TotalQueryType, TotalQueryContext
    ''' and TotalQueryContainer describe how that query is run.
    ''' </summary>
    Private mTotalQueryName As String
    ''' <summary>
    ''' The query type reuses ReportDataColumn.QueryTypes, which the grid describes as either XQuery
    ''' or Python.
    ''' </summary>
    Private mTotalQueryType As ReportDataColumn.QueryTypes
    Private mTotalQuery As String
    Private mTotalQueryContext As ReportDataTabling.ReportDataTableContexts
    Private mTotalQueryContainer As String
    ''' <summary>
    ''' Gets or sets the Shared Query Name for the Report Data Table Column Total.
    ''' </summary>
    <DisplayName("Total Query Name")> _
    <Description("The Name of the Shared Query for the Report Total.")> _
    <TypeConverter(GetType(ReportDataQueriesList))> _
    <Category("Report Column Total")> _
    Public Property TotalQueryName() As String
        Get

        End Get
        Set(ByVal value As String)

        End Set
    End Property
    ''' <summary>
    ''' Gets or sets the Query for the Report Data Table Column Total.
    ''' </summary>
    <Editor(GetType(ReportItemQueryEditor), GetType(System.Drawing.Design.UITypeEditor))> _
    <Category("Report Column Total")> _
    <DisplayName("Total Query")> _
    <Description("The Content of the Report Total Query.")> _
    Public Property TotalQuery() As String
        Get

        End Get
        Set(ByVal value As String)

        End Set
    End Property
    ''' <summary>
    ''' Gets or sets the Query Type for the Report Data Table Column Total.
    ''' </summary>
    <Category("Report Column Total")> _
    <DisplayName("Total Query Type")> _
    <Description("The Type of the Report Total Query as either XQuery or Python.")> _
    Public Property TotalQueryType() As ReportDataColumn.QueryTypes
        Get

        End Get
        Set(ByVal value As ReportDataColumn.QueryTypes)

        End Set
    End Property
    ''' <summary>
    ''' Gets or sets the Query Context for the Report Data Table Column Total.
    ''' </summary>
    <Description("The Context of the Report Data Table Column Total for a Query.")> _
    <Category("Report Column Total")> _
    <DisplayName("Total Query Context")> _
    Public Property TotalQueryContext() As ReportDataTabling.ReportDataTableContexts
        Get

        End Get
        Set(ByVal value As ReportDataTabling.ReportDataTableContexts)

        End Set
    End Property
    ''' <summary>
    ''' Gets or sets the Query Container for the Report Data Table Column Total.
    ''' </summary>
    <Editor(GetType(ReportDataColumnQueryContextEditor), GetType(System.Drawing.Design.UITypeEditor))> _
    <DisplayName("Total Query Container")> _
    <Category("Report Column Total")> _
    <Description("The Name of the Query Container Context of the Report Data Table Column Total for a Query.")> _
    Public Property TotalQueryContainer() As String
        Get

        End Get
        Set(ByVal value As String)

        End Set
    End Property
#End Region
#Region "  Methods  "
    Public Overrides Sub SetReport(ByVal Owner As Report)

    End Sub
    Public Overrides Sub SetParent(ByVal Parent As ReportBase)

    End Sub
    Public Overrides Sub SetNamespace(ByVal e As String)

    End Sub
    Public Overrides Sub SetItem(ByVal Owner As Report, ByVal Parent As ReportBase)

    End Sub
    Public Overrides Sub SetItem(ByVal Owner As Report, ByVal Parent As ReportBase, ByVal contextItem As Object)

    End Sub
#End Region
#Region "  Totals Methods  "
    <XmlIgnore(), Browsable(False)> _
    Public ReadOnly Property HasTotals() As Boolean
        Get
            Return True
        End Get
    End Property
#End Region

    Private mAlign As ALIGN

    ''' <summary>
    ''' The horizontal alignment of the column's cells.
    ''' </summary>
    <Category("Report Column"), DisplayName("Align"), Description("The Horizontal Alignment of the Report Data Table Column.")> _
    Public Property Align() As ALIGN
        Get
            Return mAlign
        End Get
        Set(ByVal value As ALIGN)
            mAlign = value
        End Set
    End Property

    ''' <summary>
    ''' The vertical alignment of the column's cells.
    ''' </summary>
    <Category("Report Column"), DisplayName("Vertical Align"), Description("The Vertical Alignment of the Report Data Table Column.")> _
    Public Property VerticalAlign() As VALIGN
        Get
            Return mVAlign
        End Get
        Set(ByVal value As VALIGN)
            mVAlign = value
        End Set
    End Property

    ''' <summary>
    ''' Whether the column is shown (it is not hidden).
    ''' </summary>
    <Browsable(False), XmlIgnore()> _
    Public ReadOnly Property Visible() As Boolean
        Get
            Return Not Me.Hidden
        End Get
    End Property

    ''' <summary>
    ''' The column's heading: its header text, else its name.
    ''' </summary>
    <Browsable(False), XmlIgnore()> _
    Public ReadOnly Property Heading() As String
        Get
            Return If(String.IsNullOrEmpty(Me.HeaderText), Me.Name, Me.HeaderText)
        End Get
    End Property

    ''' <summary>
    ''' Whether the column aggregates its values (it has its total enabled).
    ''' </summary>
    <Browsable(False), XmlIgnore()> _
    Public ReadOnly Property IsAggregate() As Boolean
        Get
            Return Me.TotalEnabled
        End Get
    End Property

    ''' <summary>
    ''' Whether the column's value is calculated rather than read from the data (it outputs a
    ''' running total or a field global).
    ''' </summary>
    <Browsable(False), XmlIgnore()> _
    Public ReadOnly Property IsCalculated() As Boolean
        Get
            Return Not String.IsNullOrEmpty(Me.RunningTotal) OrElse Not String.IsNullOrEmpty(Me.FieldGlobal)
        End Get
    End Property

    ''' <summary>
    ''' Whether the column has a value total of that name.
    ''' </summary>
    Public Function HasValueTotal(ByVal name As String) As Boolean
        Dim columnTotals As ReportDataTableColumnTotals = Me.Totals
        Return columnTotals IsNot Nothing AndAlso columnTotals.Exists(Function(total) total IsNot Nothing AndAlso total.Name = name)
    End Function

    ''' <summary>
    ''' Adds a value total of that name to the column's totals.
    ''' </summary>
    Public Sub AddValueTotal(ByVal name As String)
        Dim columnTotals As ReportDataTableColumnTotals = Me.Totals
        If columnTotals Is Nothing Then
            columnTotals = New ReportDataTableColumnTotals()
            Me.Totals = columnTotals
        End If
        Dim total As New ReportDataTableColumnTotal()
        total.Name = name
        columnTotals.Add(total)
    End Sub
End Class
End Namespace
