Imports System.Web.Services
Imports System.Xml.Serialization
Imports System.ComponentModel
Imports System.ComponentModel.Design
Imports System.Windows.Forms.Design
Imports System.Drawing.Design
Imports System.Drawing
Imports System.Windows.Forms.DataVisualization
Imports System.Windows.Forms.DataVisualization.Charting

#Region "   Data Manipulator"

Namespace DataReportEngine

    ''' <summary>
    ''' Saved by the XmlSerializer under the element and type name ReportDataManipulator, so saved
    ''' reports depend on these names and not on the class name. The Editor attribute makes the
    ''' property grid open ReportDataManipulatorEditor wherever a property of this type is shown.
    ''' </summary>
    <Serializable()> <XmlType(TypeName:="ReportDataManipulator")> <XmlRoot("ReportDataManipulator")> <Editor(GetType(ReportDataManipulatorEditor), GetType(UITypeEditor))> Public Class ReportDataManipulator

        Inherits ReportItemRuleBase

#Disable Warning BC42301 ' XML comment block is not well-formed.

        ''' <summary>
        ''' The XmlSerializer writes public properties only, so these private fields never appear in
        ''' saved XML. Because the class is marked Serializable, they do belong to binary
        ''' serialization, so renaming or retyping a field changes that format.
        ''' </summary>
        Private m_Name As String
        ''' <summary>
        ''' Holds the nested Operations enum. In XML it is stored by member name, in binary form by
        ''' number.
        ''' </summary>
        Private m_Operation As ReportDataManipulator.Operations
        Private m_FilterMatchedPoints As Boolean
        Private m_FilterSetEmptyPoints As Boolean
        Private m_IsEmptyPointIgnored As Boolean
        Private m_IsStartFromFirst As Boolean
        Private m_FinancialFormula As FinancialFormula
        Private m_CompareMethod As CompareMethod
        ''' <summary>
        ''' A Double, so a filter threshold can be fractional or negative.
        ''' </summary>
        Private m_CompareValue As Double
        Private m_Values As String
        Private m_DateRange As DateRangeType
        Private m_TopValues As Boolean
        Private m_IntervalType As IntervalType
        ''' <summary>
        ''' A Double paired with m_IntervalType, so an interval such as 1.5 is measured in whatever
        ''' unit the interval type names.
        ''' </summary>
        Private m_Interval As Double
        Private m_PointSortOrder As PointSortOrder
        Private m_PointCount As Integer
        ''' <summary>
        ''' Input and output series are kept as names, not as series objects. A series renamed
        ''' elsewhere is not followed here.
        ''' </summary>
        Private m_InputSeries As String
        Private m_OutputSeries As String
        Private m_Formula As String
        Private m_Parameters As String
        Private m_SortBy As String
        ''' <summary>
        ''' Holds a ReportFieldingGlobal object. The grid describes it as the name of a report field
        ''' global, and it is picked through ReportGlobalSelector.
        ''' </summary>
        Private m_FieldGlobal As ReportFieldingGlobal

        ''' <summary>
        ''' Report Data Manipulator Constructor
        ''' </summary>
        Public Sub New()
            MyBase.New()

        End Sub

        ''' <summary>
        ''' XmlIgnore keeps this grid-only entry out of saved reports. Shadows hides the base
        ''' member, so the ReportBaseEditor attribute only takes effect when the item is reached
        ''' through a ReportDataManipulator reference. A base-typed reference gets the base Editor.
        ''' </summary>
        <XmlIgnore>
        <Category("Report Item"), DisplayName("Editor")>
        <Description("The Report Properties Page Editor for the Report Item.")>
        <Editor(GetType(ReportBaseEditor), GetType(UITypeEditor))>
        Public Shadows Property Editor() As ReportDataManipulator
            Get
                Return Nothing
            End Get
            Set(value As ReportDataManipulator)

            End Set
        End Property

        ''' <summary>
        ''' Get or Set the Data Manipulator Name
        ''' </summary>
        <Category("Report Item"), DisplayName("Name")>
        <Description("The Data Manipulator Name.")>
        Public Shadows Property Name As String
            Get
                Return Nothing
            End Get
            Set(value As String)

            End Set
        End Property

        ''' <summary>
        ''' The Operation for Manipulating Data
        ''' </summary>
        Public Enum Operations

            ''' <summary>
            ''' None is the first member, so it is 0 and is the value an unset Operations field
            ''' holds. Keep it first.
            ''' </summary>
            None

            ''' <summary>
            ''' The XmlSerializer writes these members by name, so renaming one stops saved reports
            ''' from loading that value. Binary serialization stores the number, so inserting a
            ''' member shifts every member after it.
            ''' </summary>
            Filter

            ''' <summary>
            ''' FilterTopN and FilterDate are separate operations from Filter. Top-N uses the Top
            ''' Values and Point Count settings, and the date filter uses Date Range, instead of
            ''' Compare Method and Compare Value.
            ''' </summary>
            FilterTopN
            FilterDate
            FinancialFormula
            Group
            ''' <summary>
            ''' Group combines points by Interval and Interval Type. GroupByAxisLabel combines
            ''' points that share an axis label, so it needs no interval.
            ''' </summary>
            GroupByAxisLabel
            Sort

        End Enum

        ''' <summary>
        ''' Get or Set the Data Manipulator Operation
        ''' </summary>
        <Category("Data Manipulator"), DisplayName("Operation")>
        <Description("The Data Manipulator Operation.")>
        Public Property Operation As ReportDataManipulator.Operations
            Get
                Return Nothing
            End Get
            Set(value As ReportDataManipulator.Operations)

            End Set
        End Property

        ''' <summary>
        ''' Enables a value that determines whether points are filtered if they match criteria specified in arguments in the Filter methods of this class.
        ''' </summary>
        <Category("Data Manipulator"), DisplayName("Filter Matched Points")>
        <Description("Enables a value that determines whether points are filtered if they match criteria specified in arguments in the Filter methods of this class.")>
        Public Property FilterMatchedPoints As Boolean
            Get
                Return True
            End Get
            Set(value As Boolean)

            End Set
        End Property

        ''' <summary>
        ''' Enables the flag that indicates whether points filtered by the Filter or FilterTopN methods will be removed or marked as empty.
        ''' </summary>
        <Category("Data Manipulator"), DisplayName("Filter Set Empty Points")>
        <Description("Enables the flag that indicates whether points filtered by the Filter or FilterTopN methods will be removed or marked as empty.")>
        Public Property FilterSetEmptyPoints As Boolean
            Get
                Return True
            End Get
            Set(value As Boolean)

            End Set
        End Property

        ''' <summary>
        ''' Enables the flag that indicates whether empty points are ignored while performing calculations; otherwise, empty points are treated as zeroes.
        ''' </summary>
        <Category("Data Manipulator"), DisplayName("Is Empty Point Ignored")>
        <Description("Enables the flag that indicates whether empty points are ignored while performing calculations; otherwise, empty points are treated as zeroes.")>
        Public Property IsEmptyPointIgnored As Boolean
            Get
                Return True
            End Get
            Set(value As Boolean)

            End Set
        End Property

        ''' <summary>
        ''' Enables the flag that indicates whether to start formulas such as rolling average from zero.
        ''' </summary>
        <Category("Data Manipulator"), DisplayName("Is Start From First")>
        <Description("Enables the flag that indicates whether to start formulas such as rolling average from zero.")>
        Public Property IsStartFromFirst As Boolean
            Get
                Return True
            End Get
            Set(value As Boolean)

            End Set
        End Property

        ''' <summary>
        ''' Get or Set the Data Manipulator Financial Formula
        ''' </summary>
        <Category("Data Manipulator"), DisplayName("Financial Formula")>
        <Description("The Financial Formula for the Data Manipulator.")>
        Public Property FinancialFormula As FinancialFormula
            Get
                Return Nothing
            End Get
            Set(value As FinancialFormula)

            End Set
        End Property

        ''' <summary>
        ''' Get or Set the Data Manipulator Filter Compare Method
        ''' </summary>
        <Category("Data Filter"), DisplayName("Compare Method")>
        <Description("The Compare Method for the Data Manipulator Filter.")>
        <XmlIgnore()>
        Public Property CompareMethod As CompareMethod
            Get
                Return Nothing
            End Get
            Set(value As CompareMethod)

            End Set
        End Property

        ''' <summary>
        ''' Get or Set the Data Manipulator Filter Compare Value
        ''' </summary>
        <Category("Data Filter"), DisplayName("Compare Value")>
        <Description("The Compare Value for the Data Manipulator Filter.")>
        Public Property CompareValue As Double
            Get
                Return 0
            End Get
            Set(value As Double)

            End Set
        End Property

        ''' <summary>
        ''' Get or Set the Data Manipulator Filter Values or Elements
        ''' </summary>
        <Category("Data Filter"), DisplayName("Values")>
        <Description("The data point values or elements applied to the filtering rule for the Data Manipulator Filter.")>
        <Editor(GetType(MultiLineTextEditor), GetType(UITypeEditor))>
        Public Property Values As String
            Get
                Return Nothing
            End Get
            Set(value As String)

            End Set
        End Property

        ''' <summary>
        ''' Get or Set Select Date Range of Data for Filtering
        ''' </summary>
        <Category("Data Filter"), DisplayName("Date Range")>
        <Description("The Date Range for the Data Manipulator Filter.")>
        Public Property DateRange As DateRangeType
            Get
                Return Nothing
            End Get
            Set(value As DateRangeType)

            End Set
        End Property

        ''' <summary>
        ''' Get or Set Top Values Filter Data Manipulator
        ''' </summary>
        <Category("Data Filter"), DisplayName("Top Values")>
        <Description("Enables the flag for the Top Values on the Data Manipulator Filter.")>
        Public Property TopValues As Boolean
            Get
                Return True
            End Get
            Set(value As Boolean)

            End Set
        End Property

        ''' <summary>
        ''' Get or Set Interval Type for the Data Interval Filter
        ''' </summary>
        <Category("Data Manipulator"), DisplayName("Interval Type")>
        <Description("The Interval Type for the Data Manipulator.")>
        Public Property IntervalType As IntervalType
            Get
                Return Nothing
            End Get
            Set(value As IntervalType)

            End Set
        End Property

        ''' <summary>
        ''' Get or Set Interval Value
        ''' </summary>
        <Category("Data Manipulator"), DisplayName("Interval")>
        <Description("The Interval for the Data Manipulator.")>
        Public Property Interval As Double
            Get
                Return 0
            End Get
            Set(value As Double)

            End Set
        End Property

        ''' <summary>
        ''' Get or Set Select Interval Sort Type
        ''' </summary>
        <Category("Data Manipulator")>
        <Description("The Point Sort Order for the Data Manipulator.")>
        <DisplayName("Point Sort Order")>
        Public Property PointSortOrder As PointSortOrder
            Get
                Return Nothing
            End Get

            Set(value As PointSortOrder)

            End Set
        End Property

        ''' <summary>
        ''' Get or Set Interval Point Count Value
        ''' </summary>
        <Category("Data Manipulator"), DisplayName("Point Count")>
        <Description("The Point Count for the Data Manipulator.")>
        Public Property PointCount As Integer
            Get
                Return 0
            End Get
            Set(value As Integer)

            End Set
        End Property

        ''' <summary>
        ''' Get or Set Input Series Data
        ''' </summary>
        <Category("Data Series"), DisplayName("Input Series")>
        <Description("The Input Series for the Data Manipulator.")>
        Public Property InputSeries As String
            Get
                Return Nothing
            End Get
            Set(value As String)

            End Set
        End Property

        ''' <summary>
        ''' Get or Set Output Series Data
        ''' </summary>
        <Category("Data Series"), DisplayName("Output Series")>
        <Description("The Output Series for the Data Manipulator.")>
        Public Property OutputSeries As String
            Get
                Return Nothing
            End Get
            Set(value As String)

            End Set
        End Property

        ''' <summary>
        ''' Get or Set the Data Output Statistics
        ''' </summary>
        <Category("Data Series"), DisplayName("Data Statistics")>
        <Description("The Data Statistics for the Data Manipulator.")>
        <Title("Report Data Statistics")>
        Public Property DataStatistics As ReportDataStatistics

        ''' <summary>
        ''' Get or Set the Formula
        ''' </summary>
        <Category("Data Manipulator"), DisplayName("Formula")>
        <Description("The Formula for the Data Manipulator.")>
        <Editor(GetType(MultiLineTextEditor), GetType(UITypeEditor))>
        Public Property Formula As String
            Get
                Return Nothing
            End Get
            Set(value As String)

            End Set
        End Property

        ''' <summary>
        ''' Get or Set the Parameters
        ''' </summary>
        <Category("Data Manipulator"), DisplayName("Parameters")>
        <Description("The Parameters for the Data Manipulator.")>
        <Editor(GetType(MultiLineTextEditor), GetType(UITypeEditor))>
        Public Property Parameters As String
            Get
                Return Nothing
            End Get
            Set(value As String)

            End Set
        End Property

        ''' <summary>
        ''' Get or Set the Sort By Data (string value)
        ''' </summary>
        <Category("Data Manipulator"), DisplayName("Sort By")>
        <Description("The Sort By is the string value that represents the data point values to be sorted for the Data Manipulator.")>
        <Editor(GetType(MultiLineTextEditor), GetType(UITypeEditor))>
        Public Property SortBy As String
            Get
                Return Nothing
            End Get
            Set(value As String)

            End Set
        End Property

        ''' <summary>
        ''' Get or Set the Field Global Pointer for the Data Manipulator
        ''' </summary>
        <Category("Data Series"), DisplayName("Field Global")>
        <Description("The Name of the Report Field Global for the Data Manipulator.")>
        <Editor(GetType(ReportGlobalSelector), GetType(UITypeEditor))>
        Public Shadows Property FieldGlobal As ReportFieldingGlobal
            Get
                Return Nothing
            End Get
            Set(value As ReportFieldingGlobal)

            End Set
        End Property

        ''' <summary>
        ''' Overrides ToString functionality for Display Title in Property Grid
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks>Used by the ReportDesignerCanvas and the Property Grid</remarks>
        Public Overrides Function ToString() As String
            Return Nothing
        End Function

        ''' <summary>
        ''' Sets the Parent Report for the Report Item and all of it's sub-items
        ''' </summary>
        ''' <param name="Owner">The Parent Report</param>
        ''' <remarks>Because of the linear, recusive nature of the structure we can set all of the parent report 
        ''' references of an entire report by simply setting the root report reference.</remarks>
        Public Overrides Sub SetReport(Owner As Report)

        End Sub

        ''' <summary>
        ''' Override of Set Parent Reporting Object for setting the Parent of the Class
        ''' </summary>
        ''' <param name="Parent">The Reporting Base Object</param>
        Public Overrides Sub SetParent(Parent As ReportBase)

        End Sub

        ''' <summary>
        ''' Sets the Report Data Manipulator Namespaces
        ''' </summary>
        ''' <param name="e">The Report Data Manipulator Namespace</param>
        Public Overrides Sub SetNamespace(e As String)

        End Sub

        ''' <summary>
        ''' Sets the Report Element from the Templates to this Report and Parent Report Item
        ''' </summary>
        ''' <param name="Owner">The Parent Report</param>
        ''' <param name="Parent">The Parent Reporting Base Item</param>
        ''' <remarks>Next, we set the ReportItemBase to this (ourself) via SetItem (each overridden in our descendant classes).</remarks>
        Public Overrides Sub SetItem(Owner As Report, Parent As ReportBase)

        End Sub

        ''' <summary>
        ''' Sets the Report Element from the Templates to this Report and Parent Report Item
        ''' </summary>
        ''' <param name="Owner">The Parent Report</param>
        ''' <param name="Parent">The Parent Reporting Base Item</param>
        ''' <param name="contextItem">The incoming Report Element Object from the Report Library Template - to be cast to the correct Type of this Class</param>
        ''' <remarks>This is called when the object is a ReportItemBase, ReportOverlay or ReportDataSelection</remarks>
        Public Overrides Sub SetItem(Owner As Report, Parent As ReportBase, contextItem As Object)

        End Sub

#Enable Warning BC42301 ' XML comment block is not well-formed.
    End Class

    ''' <summary>
    ''' A Report Data Manipulator Properties Converter
    ''' </summary>
    ''' <remarks>Converts the local Report Data Manipulator Properties to strings to display as Drop-Down List 
    ''' Expandable Items in the Property Explorer</remarks>
    Public Class ReportDataManipulatorPropertiesConverter
        Inherits ReportBasePropertiesConverter

        ''' <summary>
        ''' Determine if this Can Convert From some other Expandable List Type
        ''' </summary>
        ''' <param name="context">ITypeDescriptorContext </param>
        ''' <param name="sourceType">Type t</param>
        ''' <returns>True or False</returns>
        ''' <remarks>Overrides Default Functionality</remarks>
        Public Overrides Function CanConvertFrom(context As System.ComponentModel.ITypeDescriptorContext, sourceType As System.Type) As Boolean
            ' Returns True for every source type, so the property grid passes any typed text or
            ' object on to ConvertFrom.
            Return True
        End Function

        ''' <summary>
        ''' Determine if we Can Convert To some other Expandable List Type
        ''' </summary>
        ''' <param name="context">ITypeDescriptorContext </param>
        ''' <param name="destinationType">Type t</param>
        ''' <returns>True or False</returns>
        ''' <remarks>Overrides Default Functionality</remarks>
        Public Overrides Function CanConvertTo(context As System.ComponentModel.ITypeDescriptorContext, destinationType As System.Type) As Boolean
            ' Returns True for every destination type, so the grid asks ConvertTo for display
            ' strings as well as any other type it needs.
            Return True
        End Function

        ''' <summary>
        ''' Converts from some other Expandable List Type to this Expandable List Type
        ''' </summary>
        ''' <param name="context">ITypeDescriptorContext </param>
        ''' <param name="culture">CultureInfo culture</param>
        ''' <param name="value">Object value</param>
        ''' <returns>A String</returns>
        ''' <remarks>Overrides Default Functionality</remarks>
        Public Overrides Function ConvertFrom(context As System.ComponentModel.ITypeDescriptorContext, culture As System.Globalization.CultureInfo, value As Object) As Object
            Return Nothing
        End Function

        ''' <summary>
        ''' Converts to some other type from this type
        ''' </summary>
        ''' <param name="context">ITypeDescriptorContext</param>
        ''' <param name="culture">CultureInfo </param>
        ''' <param name="value">Object value</param>
        ''' <param name="destinationType">Type type</param>
        ''' <returns>An Object</returns>
        ''' <remarks>Overrides Default Functionality</remarks>
        Public Overrides Function ConvertTo(context As System.ComponentModel.ITypeDescriptorContext, _
                                            culture As System.Globalization.CultureInfo, _
                                            value As Object, ByVal destinationType As System.Type) As Object
            Return Nothing
        End Function

    End Class

    ''' <summary>
    ''' A Report Data Manipulator Editor
    ''' </summary>
    ''' <remarks>Used to create the Window Form Report Item Editor Control for the Report Data Manipulator 
    ''' Properties to create a Custom Expandable Editor in the Windows Forms Property Grid</remarks>
    Public Class ReportDataManipulatorEditor
        Inherits UITypeEditor

        ''' <summary>
        ''' Report Data Manipulator Editor Constructor
        ''' </summary>
        Public Sub New()
            MyBase.New()

        End Sub

        ''' <summary>
        ''' Return the Editor Style as a Modal Window
        ''' </summary>
        ''' <param name="context">ITypeDescriptorContext</param>
        ''' <returns>UITypeEditorEditStyle</returns>
        ''' <remarks>Creates a Modal Sub-Window inside the Property Grid</remarks>
        Public Overrides Function GetEditStyle(context As System.ComponentModel.ITypeDescriptorContext) As System.Drawing.Design.UITypeEditorEditStyle
            Return Nothing
        End Function

        ''' <summary>
        ''' Creates and returns the Editor for the Data Manipulator
        ''' </summary>
        ''' <param name="context">ITypeDescriptorContext </param>
        ''' <param name="provider">IServiceProvider </param>
        ''' <param name="value">The Report Data Manipulator Object</param>
        ''' <returns>Object</returns>
        ''' <remarks>Overrides Default Functionality</remarks>
        Public Overrides Function EditValue(ByVal context As System.ComponentModel.ITypeDescriptorContext, _
                                            ByVal provider As System.IServiceProvider, _
                                            ByVal value As Object) As Object
            Return Nothing
        End Function

    End Class

#Enable Warning BC42301 ' XML comment block is not well-formed.

End Namespace

#End Region


#Region "   Data Manipulators"

Namespace DataReportEngine

    ''' <summary>
    ''' Report Data Manipulator Collection Object
    ''' </summary>
    <Serializable()> <XmlRoot("ReportDataManipulators")> <XmlType(TypeName:="ReportDataManipulators")> Public Class ReportDataManipulators
        ''' <summary>
        ''' Report Data Manipulator Collection
        ''' </summary>
        Inherits EngineCollectionBase(Of ReportDataManipulator)

#Disable Warning BC42301 ' XML comment block is not well-formed.

        ''' <summary>
        ''' Report Data Manipulator Collection Constructor
        ''' </summary>
        Public Sub New()
            MyBase.New()

        End Sub

        ''' <summary>
        ''' Sets the Parent Report for the Report Item and all of it's sub-items
        ''' </summary>
        ''' <param name="e">The Parent Report</param>
        ''' <remarks>Because of the linear, recusive nature of the structure we can set all of the parent report 
        ''' references of an entire report by simply setting the root report reference.</remarks>
        Public Overloads Sub SetReport(e As Report)

        End Sub

        ''' <summary>
        ''' Sets the Parent Reporting Item for the Report Data Manipulators
        ''' </summary>
        ''' <param name="e">The Reporting Base Item</param>
        Public Overloads Sub SetParent(e As ReportBase)

        End Sub

        ''' <summary>
        ''' Sets the Report Data Manipulators Namespaces
        ''' </summary>
        ''' <param name="e">The Report Data Manipulators Namespace</param>
        Public Overloads Sub SetNamespace(e As String)

        End Sub

        ''' <summary>
        ''' Sets the Report Element from the Templates to this Report and Parent Report Item
        ''' </summary>
        ''' <param name="e">The Parent Report</param>
        ''' <param name="p">The Parent Reporting Base Item</param>
        ''' <remarks>Next, we set the ReportItemBase to this (ourself) via SetItem (each overridden in our descendant classes).</remarks>
        Public Overloads Sub SetItem(e As Report, p As ReportBase)

        End Sub

        ''' <summary>
        ''' Sets the Report Element from the Templates to this Report and Parent Report Item
        ''' </summary>
        ''' <param name="e">The Parent Report</param>
        ''' <param name="p">The Parent Reporting Base Item</param>
        ''' <param name="s">The incoming Report Element Object from the Report Library Template - to be cast to the correct Type of this Class</param>
        ''' <remarks>This is called when the object is a ReportItemBase, ReportOverlay or ReportDataSelection</remarks>
        Public Overloads Sub SetItem(e As Report, p As ReportBase, s As Object)

        End Sub

#Enable Warning BC42301 ' XML comment block is not well-formed.

    End Class


    ''' <summary>
    ''' A StringConverter that offers a fixed list of namespace names. A string property that uses
    ''' it gets a drop-down instead of a free-text box.
    ''' </summary>
    Public Class ReportDataNamespacesList
        Inherits StringConverter

        ''' <summary>
        ''' Shared, so one array serves every instance and every property that uses this converter.
        ''' Changing it changes the list in every open grid in the process.
        ''' </summary>
        Private Shared m_Namespaces As String()

        Public Sub New()
            MyBase.New()

        End Sub

        ''' <summary>
        ''' The XmlSerializer already skips Shared members. XmlIgnore only states that the list is
        ''' never part of a saved report.
        ''' </summary>
        <XmlIgnore()> _
        Public Shared ReadOnly Property Namespaces() As String()
            Get
                Return Nothing
            End Get
        End Property

        ''' <summary>
        ''' Supplies the drop-down entries. The grid calls this each time the list opens, so the
        ''' entries reflect the list at that moment.
        ''' </summary>
        Public Overrides Function GetStandardValues(context As ITypeDescriptorContext) As TypeConverter.StandardValuesCollection
            Return Nothing
        End Function

        ''' <summary>
        ''' True tells the property grid to show a drop-down for the property.
        ''' </summary>
        Public Overrides Function GetStandardValuesSupported(context As ITypeDescriptorContext) As Boolean
            Return True
        End Function

        ''' <summary>
        ''' True limits the property to the listed values. The grid rejects typed text that is not
        ''' in the list, so the list must hold every valid namespace, including the one already
        ''' saved on an item.
        ''' </summary>
        Public Overrides Function GetStandardValuesExclusive(context As ITypeDescriptorContext) As Boolean
            Return True
        End Function

    End Class

End Namespace

#End Region
