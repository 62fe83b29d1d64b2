' Declares a chart data-manipulation settings object covering filtering, top-N and date filtering,
' financial formulas, grouping and sorting, using option types from the Windows Forms charting
' library. It also declares a type converter and a UI type editor that a property grid uses to
' show and edit it. DataMapping exposes the object through its DataManipulator property with that
' converter. Each property getter returns a fixed value and each setter keeps nothing, so the
' private fields hold their declared defaults. The attributes decide how each option is labelled,
' grouped and described in the grid.
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.ComponentModel
Imports System.Xml.Serialization
Imports MIROVAN.UtilityLibrary

Namespace DataAssetEngine
    ''' <summary>
    ''' XmlRoot and XmlType fix the element and type name to DataManipulator, so renaming the class
    ''' keeps XML written by XmlSerializer readable. The Editor attribute on the type lets a
    ''' property grid use DataManipulatorEditor for any property of this type, even where the
    ''' property declares no editor of its own.
    ''' </summary>
    <Serializable()> <XmlRoot("DataManipulator")> <Editor(GetType(DataManipulatorEditor), GetType(System.Drawing.Design.UITypeEditor))> <XmlType("DataManipulator")> Public Class DataManipulator : Inherits UtilityLibrary.EngineClassBase

        ''' <summary>
        ''' Members are numbered from 0 in declaration order, so EqualTo is 0 and NotEqualTo is 5.
        ''' XmlSerializer writes the names, but anything that stores the integer would read a
        ''' different comparison if members were reordered.
        ''' </summary>
        Public Enum CompareMethods
            EqualTo
            LessThan
            LessThanOrEqualTo
            MoreThan
            MoreThanOrEqualTo
            NotEqualTo
        End Enum
        ''' <summary>
        ''' None is 0 and Sort is 7. Because None is the zero member, a field of this type that is
        ''' never set, or is assigned Nothing, reads as None.
        ''' </summary>
        Public Enum Operations
            None
            Filter
            FilterTopN
            FilterDate
            FinancialFormula
            Group
            GroupByAxisLabel
            Sort
        End Enum

#Region "Properties"


        ''' <summary>
        ''' In VB, assigning Nothing to a value type gives its default: False for the Boolean
        ''' fields, 0 for the Double and Integer fields, and the zero member for the enums. For
        ''' example, mOperation starts as Operations.None and mCompareMethod as EqualTo, while the
        ''' String fields stay null references.
        ''' </summary>
        Private mEnabled As Boolean = False
        Private mOperation As Operations = Nothing
        Private mFilterMatchedPoints As Boolean = Nothing
        Private mFilterSetEmptyPoints As Boolean = Nothing
        Private mIsEmptyPointIgnored As Boolean = Nothing
        Private mIsStartFromFirst As Boolean = Nothing
        ''' <summary>
        ''' FinancialFormula, DateRangeType, IntervalType and PointSortOrder are enums from the
        ''' charting library, so these fields start at each enum's zero value.
        ''' </summary>
        Private mFinancialFormula As FinancialFormula = Nothing
        Private mCompareMethod As CompareMethods = Nothing
        Private mCompareValue As Double = Nothing
        Private mValues As String = Nothing
        Private mDateRange As DateRangeType = Nothing
        Private mTopValues As Boolean = Nothing
        Private mIntervalType As IntervalType = Nothing
        Private mInterval As Double = Nothing
        Private mPointSortOrder As PointSortOrder = Nothing
        Private mPointCount As Integer = Nothing
        Private mInputSeries As String = Nothing
        Private mOutputSeries As String = Nothing
        Private mFormula As String = Nothing
        Private mParameters As String = Nothing
        Private mSortBy As String = Nothing

        ''' <summary>
        ''' Category groups properties under a heading in the property grid, and DisplayName
        ''' replaces the property name there. This class uses three headings: Data Manipulator, Data
        ''' Filter and Data Series.
        ''' </summary>
        <Description("Enables or Disables the Data Manipulator."), DisplayName("Enabled"), Category("Data Manipulator")>
        Public Property Enabled As Boolean
            Get
                Return True
            End Get
            Set(value As Boolean)
            End Set
        End Property

        <DisplayName("Operation"), Category("Data Manipulator"), Description("The Data Manipulator Operation.")>
        Public Property Operation As Operations
            Get
                Return Nothing
            End Get
            Set(value As Operations)
            End Set
        End Property

        ''' <summary>
        ''' The Description text is what the grid shows under the property. It refers to the Filter
        ''' methods, but nothing here reads this flag.
        ''' </summary>
        <Category("Data Manipulator"), Description("Enables a value that determines whether points are filtered if they match criteria specified in arguments in the Filter methods of this class."), DisplayName("Filter Matched Points")>
        Public Property FilterMatchedPoints As Boolean
            Get
                Return True
            End Get
            Set(value As Boolean)
            End Set
        End Property

        <Category("Data Manipulator"), Description("Enables the flag that indicates whether points filtered by the Filter or FilterTopN methods will be removed or marked as empty."), DisplayName("Filter Set Empty Points")>
        Public Property FilterSetEmptyPoints As Boolean
            Get
                Return True
            End Get
            Set(value As Boolean)
            End Set
        End Property

        <Category("Data Manipulator"), Description("Enables the flag that indicates whether empty points are ignored while performing calculations; otherwise, empty points are treated as zeroes."), DisplayName("Is Empty Point Ignored")>
        Public Property IsEmptyPointIgnored As Boolean
            Get
                Return True
            End Get
            Set(value As Boolean)
            End Set
        End Property

        <Category("Data Manipulator"), Description("Enables the flag that indicates whether to start formulas such as rolling average from zero."), DisplayName("Is Start From First")>
        Public Property IsStartFromFirst As Boolean
            Get
                Return True
            End Get
            Set(value As Boolean)
            End Set
        End Property

        ''' <summary>
        ''' The property shares its name with its type. VB resolves the As clause to the charting
        ''' enum, so the grid shows that enum's members in a dropdown.
        ''' </summary>
        <Category("Data Manipulator"), DisplayName("Financial Formula"), Description("The Financial Formula for the Data Manipulator.")>
        Public Property FinancialFormula As FinancialFormula
            Get
                Return Nothing
            End Get
            Set(value As FinancialFormula)
            End Set
        End Property

        ''' <summary>
        ''' This is the first Data Filter property. CompareMethod and CompareValue together describe
        ''' a comparison such as LessThan 10.
        ''' </summary>
        <DisplayName("Compare Method"), Category("Data Filter"), Description("The Compare Method for the Data Manipulator Filter.")>
        Public Property CompareMethod As CompareMethods
            Get
                Return Nothing
            End Get
            Set(value As CompareMethods)
            End Set
        End Property

        <Description("The Compare Value for the Data Manipulator Filter."), DisplayName("Compare Value"), Category("Data Filter")>
        Public Property CompareValue As Double
            Get
                Return 0
            End Get
            Set(value As Double)
            End Set
        End Property

        ''' <summary>
        ''' MultiLineTextEditor gives the grid a multi-line text box. The string is kept as typed,
        ''' because no parsing of it is shown here.
        ''' </summary>
        <Category("Data Filter"), Description("The data point values or elements applied to the filtering rule for the Data Manipulator Filter."), DisplayName("Values"), Editor(GetType(MultiLineTextEditor), GetType(System.Drawing.Design.UITypeEditor))>
        Public Property Values As String
            Get
                Return Nothing
            End Get
            Set(value As String)
            End Set
        End Property

        ''' <summary>
        ''' DateRangeType is a charting enum, and the grid lists its members in a dropdown.
        ''' </summary>
        <DisplayName("Date Range"), Category("Data Filter"), Description("The Date Range for the Data Manipulator Filter.")>
        Public Property DateRange As DateRangeType
            Get
                Return Nothing
            End Get
            Set(value As DateRangeType)
            End Set
        End Property

        <DisplayName("Top Values"), Description("Enables the flag for the Top Values on the Data Manipulator Filter."), Category("Data Filter")>
        Public Property TopValues As Boolean
            Get
                Return True
            End Get
            Set(value As Boolean)
            End Set
        End Property

        ''' <summary>
        ''' IntervalType gives the unit and Interval the amount of the interval.
        ''' </summary>
        <Description("The Interval Type for the Data Manipulator."), Category("Data Manipulator"), DisplayName("Interval Type")>
        Public Property IntervalType As IntervalType
            Get
                Return Nothing
            End Get
            Set(value As IntervalType)
            End Set
        End Property

        <DisplayName("Interval"), Description("The Interval for the Data Manipulator."), Category("Data Manipulator")>
        Public Property Interval As Double
            Get
                Return 0
            End Get
            Set(value As Double)
            End Set
        End Property

        <Description("The Point Sort Order for the Data Manipulator."), DisplayName("Point Sort Order"), Category("Data Manipulator")>
        Public Property PointSortOrder As PointSortOrder
            Get
                Return Nothing
            End Get
            Set(value As PointSortOrder)
            End Set
        End Property

        ''' <summary>
        ''' Declared as Integer, so the grid rejects text that does not parse as a whole number
        ''' before the setter runs.
        ''' </summary>
        <DisplayName("Point Count"), Description("The Point Count for the Data Manipulator."), Category("Data Manipulator")>
        Public Property PointCount As Integer
            Get
                Return 0
            End Get
            Set(value As Integer)
            End Set
        End Property

        ''' <summary>
        ''' The Data Series properties hold series names as plain strings. No list converter is
        ''' attached, so the grid takes free text.
        ''' </summary>
        <Description("The Input Series for the Data Manipulator."), DisplayName("Input Series"), Category("Data Series")>
        Public Property InputSeries As String
            Get
                Return Nothing
            End Get
            Set(value As String)
            End Set
        End Property

        <Category("Data Series"), Description("The Output Series for the Data Manipulator."), DisplayName("Output Series")>
        Public Property OutputSeries As String
            Get
                Return Nothing
            End Get
            Set(value As String)
            End Set
        End Property

        ''' <summary>
        ''' Formula, Parameters and SortBy all use the multi-line text editor, so entered line
        ''' breaks stay inside the string.
        ''' </summary>
        <Editor(GetType(MultiLineTextEditor), GetType(System.Drawing.Design.UITypeEditor)), Category("Data Manipulator"), DisplayName("Formula"), Description("The Formula for the Data Manipulator.")>
        Public Property Formula As String
            Get
                Return Nothing
            End Get
            Set(value As String)
            End Set
        End Property

        <Category("Data Manipulator"), Description("The Parameters for the Data Manipulator."), DisplayName("Parameters"), Editor(GetType(MultiLineTextEditor), GetType(System.Drawing.Design.UITypeEditor))>
        Public Property Parameters As String
            Get
                Return Nothing
            End Get
            Set(value As String)
            End Set
        End Property

        <Description("The Sort By is the string value that represents the data point values to be sorted for the Data Manipulator."), DisplayName("Sort By"), Editor(GetType(MultiLineTextEditor), GetType(System.Drawing.Design.UITypeEditor)), Category("Data Manipulator")>
        Public Property SortBy As String
            Get
                Return Nothing
            End Get
            Set(value As String)
            End Set
        End Property


#End Region

    End Class
    ''' <summary>
    ''' Deriving from ExpandableObjectConverter lets the grid show a DataManipulator value as an
    ''' expandable node with its properties underneath. DataMapping.DataManipulator attaches this
    ''' converter through TypeConverterAttribute.
    ''' </summary>
    Public Class DataManipulatorPropertiesConverter : Inherits ExpandableObjectConverter

        Public Sub New()

            MyBase.New()

        End Sub
        ''' <summary>
        ''' Defers to the base converter, so this class adds no source types of its own.
        ''' </summary>
        Public Overrides Function CanConvertFrom(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal sourceType As System.Type) As Boolean

            Return MyBase.CanConvertFrom(context, sourceType)

        End Function
        ''' <summary>
        ''' Returns True for any destination type, so the grid always calls ConvertTo to get the
        ''' text shown on the collapsed node.
        ''' </summary>
        Public Overrides Function CanConvertTo(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal destinationType As System.Type) As Boolean

            Return True

        End Function
        ''' <summary>
        ''' Ignores culture, value and destination type. The grid uses the result as the node's
        ''' display text.
        ''' </summary>
        Public Overrides Function ConvertTo(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object, ByVal destinationType As System.Type) As Object

            Return Nothing

        End Function

    End Class
    ''' <summary>
    ''' Bound to DataManipulator by the Editor attribute on that class rather than on any one
    ''' property.
    ''' </summary>
    Public Class DataManipulatorEditor : Inherits Drawing.Design.UITypeEditor

        Public Sub New()


        End Sub

        ''' <summary>
        ''' The grid calls this to decide which edit button, if any, to show for the value.
        ''' </summary>
        Public Overrides Function GetEditStyle(ByVal context As System.ComponentModel.ITypeDescriptorContext) As Drawing.Design.UITypeEditorEditStyle

            Return Nothing : End Function

        ''' <summary>
        ''' The grid assigns whatever this returns back to the property being edited.
        ''' </summary>
        Public Overrides Function EditValue(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal provider As System.IServiceProvider, ByVal value As Object) As Object

            Return Nothing : End Function

    End Class
End Namespace
