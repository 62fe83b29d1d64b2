Imports System.Web
Imports System.Web.UI.WebControls
Imports System.Web.SessionState
Imports System.Web.UI
Imports System.Xml.Serialization
Imports ExcelDataReader
Imports System.Drawing.Design
Imports System.ComponentModel
Imports System.Web.UI.Design
Imports System.Windows.Forms.DataVisualization.Charting
Imports MIROVAN.UtilityLibrary

''' <summary>
''' The Data Manipulator class.
''' </summary>
<XmlTypeAttribute([nameSpace]:=Nothing, TypeName:="DataManipulator"), XmlRootAttribute([nameSpace]:=Nothing, ElementName:="DataManipulator"), Serializable, LicenseProvider(GetType(MIROVAN.DataAssetEngine.DataAssetLicenseProvider)), Editor(GetType(DataManipulatorEditor), GetType(UITypeEditor))>
Public Class DataManipulator
    Inherits EngineClassBase

    ''' <summary>
    ''' The Data Manipulator Compare Methods Enumeration.
    ''' </summary>
    Public Enum CompareMethods
        ''' <summary>
        ''' Members take implicit values in declaration order, so EqualTo is 0 and is the value
        ''' CompareMethod holds until it is set. Because the class is Serializable, binary
        ''' serialization stores the number, and reordering members would change the meaning of
        ''' saved data. XmlSerializer stores the member name, so renaming a member breaks saved XML.
        ''' </summary>
        EqualTo
        LessThan
        LessThanOrEqualTo
        MoreThan
        MoreThanOrEqualTo
        NotEqualTo
    End Enum
    ''' <summary>
    ''' The Data Manipulator Operations Enumeration.
    ''' </summary>
    Public Enum Operations
        ''' <summary>
        ''' None is 0, so a new instance starts with no operation selected until Operation is set.
        ''' </summary>
        None
        Filter
        ''' <summary>
        ''' Members after Filter are numbered by position (FilterTopN is 2, FinancialFormula is 4).
        ''' Insert new members only at the end so saved numeric values keep their meaning.
        ''' </summary>
        FilterTopN
        FilterDate
        FinancialFormula
        Group
        ''' <summary>
        ''' GroupByAxisLabel follows Group and takes the next implicit value, so Group cannot be
        ''' moved without renumbering everything after it.
        ''' </summary>
        GroupByAxisLabel
        ''' <summary>
        ''' Sort is the last and highest value. Name-based XML still loads if it is moved, but
        ''' numeric binary data would not.
        ''' </summary>
        Sort
    End Enum
    ''' <summary>
    ''' Validates the licence of the type.
    ''' </summary>
    Shared Sub New()
        ' Runs once per application domain, before the first instance or shared member is used. If
        ' validation throws, the type initializer fails and every later use of DataManipulator
        ' throws TypeInitializationException, not just the first.
        LicenseManager.Validate(GetType(DataManipulator))
    End Sub
    ''' <summary>
    ''' The class constructor.
    ''' </summary>
    Public Sub New()

    End Sub
    ''' <summary>
    ''' Enables or Disables the Data Manipulator.
    ''' </summary>
    ''' <remarks>Disable to bypass the Data Manipulator.</remarks>
    <Category("Data Manipulator"), Description("Enables or Disables the Data Manipulator."), DisplayName("Enabled")> _
    Public Property Enabled() As Boolean

    ''' <summary>
    ''' The Data Manipulator Operation.
    ''' </summary>
    ''' <remarks>Defines the type of processing to be performed on the data in the input series including sorting, filtering, grouping and calculating values.</remarks>
    <Category("Data Manipulator"), DisplayName("Operation"), Description("The Data Manipulator Operation.")> _
    Public Property Operation() As DataManipulator.Operations

    ''' <summary>
    ''' Enables a value that determines whether points are filtered if they match criteria specified in arguments in the Filter methods of this class.
    ''' </summary>
    <Description("Enables a value that determines whether points are filtered if they match criteria specified in arguments in the Filter methods of this class."), DisplayName("Filter Matched Points"), Category("Data Manipulator")> _
    Public Property FilterMatchedPoints() As Boolean

    ''' <summary>
    ''' Enables the flag that indicates whether points filtered by the Filter or FilterTopN methods will be removed or marked as empty.
    ''' </summary>
    <Category("Data Manipulator"), DisplayName("Filter Set Empty Points"), Description("Enables the flag that indicates whether points filtered by the Filter or FilterTopN methods will be removed or marked as empty.")> _
    Public Property FilterSetEmptyPoints() As Boolean

    ''' <summary>
    ''' Enables the flag that indicates whether empty points are ignored while performing calculations; otherwise, empty points are treated as zeroes.
    ''' </summary>
    <Description("Enables the flag that indicates whether empty points are ignored while performing calculations; otherwise, empty points are treated as zeroes."), DisplayName("Is Empty Point Ignored"), Category("Data Manipulator")> _
    Public Property IsEmptyPointIgnored() As Boolean

    ''' <summary>
    ''' Enables the flag that indicates whether to start formulas such as rolling average from zero.
    ''' </summary>
    ''' <remarks>Applies to the Financial Formulas for the Data Manipulator.</remarks>
    <Description("Enables the flag that indicates whether to start formulas such as rolling average from zero."), Category("Data Manipulator"), DisplayName("Is Start From First")> _
    Public Property IsStartFromFirst() As Boolean

    ''' <summary>
    ''' The Financial Formula for the Data Manipulator.
    ''' </summary>
    <DisplayName("Financial Formula"), Category("Data Manipulator"), Description("The Financial Formula for the Data Manipulator.")> _
    Public Property FinancialFormula() As FinancialFormula

    ''' <summary>
    ''' The Compare Method for the Data Manipulator Filter
    ''' </summary>
    ''' <remarks>Applies to the Filter operation.</remarks>
    <DisplayName("Compare Method"), Category("Data Filter"), Description("The Compare Method for the Data Manipulator Filter.")> _
    Public Property CompareMethod() As DataManipulator.CompareMethods

    ''' <summary>
    ''' The Compare Value for the Data Manipulator Filter.
    ''' </summary>
    ''' <remarks>Applies to the Filter operation.</remarks>
    <Category("Data Filter"), DisplayName("Compare Value"), Description("The Compare Value for the Data Manipulator Filter.")> _
    Public Property CompareValue() As Double

    ''' <summary>
    ''' The data point values or elements applied to the filtering rule for the Data Manipulator Filter.
    ''' </summary>
    ''' <remarks>Applies to the Filter operation.</remarks>
    <Editor(GetType(MultiLineTextEditor), GetType(UITypeEditor)), Category("Data Filter"), DisplayName("Values"), Description("The data point values or elements applied to the filtering rule for the Data Manipulator Filter.")> _
    Public Property Values() As String

    ''' <summary>
    ''' The Date Range for the Data Manipulator Filter.
    ''' </summary>
    ''' <remarks>Applies to the 'Filter Date' operation.</remarks>
    <Description("The Date Range for the Data Manipulator Filter."), DisplayName("Date Range"), Category("Data Filter")> _
    Public Property DateRange() As DateRangeType

    ''' <summary>
    ''' Enables the flag for the Top Values on the Data Manipulator Filter.
    ''' </summary>
    ''' <remarks>Applies to the Filter operation.</remarks>
    <Description("Enables the flag for the Top Values on the Data Manipulator Filter."), Category("Data Filter"), DisplayName("Top Values")> _
    Public Property TopValues() As Boolean

    ''' <summary>
    ''' The Interval Type for the Data Manipulator.
    ''' </summary>
    ''' <remarks>Applies to the Financial Formulas for the Data Manipulator.</remarks>
    <Description("The Interval Type for the Data Manipulator."), Category("Data Manipulator"), DisplayName("Interval Type")> _
    Public Property IntervalType() As IntervalType

    ''' <summary>
    ''' The Interval for the Data Manipulator.
    ''' </summary>
    ''' <remarks>Applies to the Financial Formulas for the Data Manipulator.</remarks>
    <Description("The Interval for the Data Manipulator."), Category("Data Manipulator"), DisplayName("Interval")> _
    Public Property Interval() As Double

    ''' <summary>
    ''' The Point Sort Order for the Data Manipulator.
    ''' </summary>
    <DisplayName("Point Sort Order"), Category("Data Manipulator"), Description("The Point Sort Order for the Data Manipulator.")> _
    Public Property PointSortOrder() As PointSortOrder

    ''' <summary>
    ''' The Point Count for the Data Manipulator.
    ''' </summary>
    ''' <remarks>Applies to the Financial Formulas for the Data Manipulator.</remarks>
    <Description("The Point Count for the Data Manipulator."), DisplayName("Point Count"), Category("Data Manipulator")> _
    Public Property PointCount() As Integer

    ''' <summary>
    ''' The Input Series for the Data Manipulator.
    ''' </summary>
    ''' <remarks>This is where the data to be manipulated is stored.</remarks>
    <DisplayName("Input Series"), Category("Data Series"), Description("The Input Series for the Data Manipulator.")> _
    Public Property InputSeries() As String

    ''' <summary>
    ''' The Output Series for the Data Manipulator.
    ''' </summary>
    ''' <remarks>This is where the results from the data manipulation will be stored in. If this property is left blank, the input series will be used to store the values.</remarks>
    <DisplayName("Output Series"), Description("The Output Series for the Data Manipulator."), Category("Data Series")> _
    Public Property OutputSeries() As String

    ''' <summary>
    ''' The Formula for the Data Manipulator.
    ''' </summary>
    ''' <remarks>Applies to the 'Filter' operation.</remarks>
    <Description("The Formula for the Data Manipulator."), Editor(GetType(MultiLineTextEditor), GetType(UITypeEditor)), Category("Data Manipulator"), DisplayName("Formula")> _
    Public Property Formula() As String

    ''' <summary>
    ''' The Parameters for the Data Manipulator.
    ''' </summary>
    <Description("The Parameters for the Data Manipulator."), Editor(GetType(MultiLineTextEditor), GetType(UITypeEditor)), Category("Data Manipulator"), DisplayName("Parameters")> _
    Public Property Parameters() As String

    ''' <summary>
    ''' The Sort By is the string value that represents the data point values to be sorted for the Data Manipulator.
    ''' </summary>
    <Description("The Sort By is the string value that represents the data point values to be sorted for the Data Manipulator."), DisplayName("Sort By"), Editor(GetType(MultiLineTextEditor), GetType(UITypeEditor)), Category("Data Manipulator")> _
    Public Property SortBy() As String

End Class
