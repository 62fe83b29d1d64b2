Imports System
Imports System.ComponentModel
Imports System.Drawing.Design
Imports System.Windows.Forms.Design
Imports System.Xml.Serialization
Namespace DataReportEngine
''' <summary>
''' Represents a Filter associated with a Report Data Table.
''' </summary>
<Serializable()> _
<XmlRoot("ReportDataTableFilter")> _
<Editor(GetType(ReportDataTableFilterEditor), GetType(UITypeEditor))> _
<TypeConverter(GetType(ReportDataTableFilterPropertiesConverter))> _
<XmlType(TypeName:="ReportDataTableFilter")> _
Public Class ReportDataTableFilter
    Inherits ReportItemRuleBase

    ''' <summary>
    ''' The filter holds three parallel sections: select, sort and limit. Each pairs a ValueTypes
    ''' with literal text, an inline query and the name of a shared query.
    ''' </summary>
    Private _SelectType As ValueTypes
    Private _SelectName As String
    Private _SelectText As String
    ''' <summary>
    ''' This is kept separate from _SelectText, so switching SelectType leaves the other values in
    ''' place.
    ''' </summary>
    Private _SelectQuery As String

    Private _SortType As ValueTypes
    Private _SortName As String
    Private _SortQuery As String
    ''' <summary>
    ''' This is the literal sort order text, separate from the sort query and the shared sort name.
    ''' </summary>
    Private _SortOrder As String

    Private _LimitType As ValueTypes
    ''' <summary>
    ''' Zero means no row limit and -1 means zero rows. Code reading this value must not treat 0 as
    ''' "take no rows".
    ''' </summary>
    Private _LimitRow As Integer
    ''' <summary>
    ''' This is the start or offset for the rows. A new filter starts at 0.
    ''' </summary>
    Private _LimitStart As Integer
    Private _LimitName As String
    Private _LimitQuery As String


    ''' <summary>
    ''' All fields keep their defaults: each ValueTypes is 0, each string is Nothing, and LimitRow
    ''' and LimitStart are 0. A new filter therefore has no row limit.
    ''' </summary>
    Public Sub New()

    End Sub

#Region " Properties "

    ''' <summary>
    ''' Represents the Filter Data Table Selection Type for the Report Data Table.
    ''' </summary>
    <Category("Data Selection")> _
    <Description("The Select Value Type as either a Literal, XQuery or Python Expression.")> _
    <DisplayName("Select Type")> _
    Public Property SelectType() As ValueTypes

        Get

        End Get
        Set(ByVal value As ValueTypes)

        End Set

    End Property
    ''' <summary>
    ''' Represents the Filter Data Table Selection Text for the Report Data Table.
    ''' </summary>
    <Category("Data Selection")> _
    <Editor(GetType(ReportDataFilterTextEditor), GetType(UITypeEditor))> _
    <Description("The Select Filter Text for the Data Table.")> _
    <DisplayName("Select Filter")> _
    Public Property SelectText() As String
        Get

        End Get
        Set(ByVal value As String)

        End Set
    End Property
    ''' <summary>
    ''' Represents the Filter Data Table Selection Query for the Report Data Table.
    ''' </summary>
    <Category("Data Selection")> _
    <Editor(GetType(ReportItemQueryEditor), GetType(UITypeEditor))> _
    <Description("The Select Filter Query for the Data Table.")> _
    <DisplayName("Select Query")> _
    Public Property SelectQuery() As String
        Get

        End Get
        Set(ByVal value As String)

        End Set
    End Property
    ''' <summary>
    ''' Represents the Filter Data Table Shared Selection Name for the Report Data Table.
    ''' </summary>
    <Category("Data Selection")> _
    <TypeConverter(GetType(ReportDataQueriesList))> _
    <Description("The Name of the Shared Filter Query for the Data Table.")> _
    <DisplayName("Select Name")> _
    Public Property SelectName() As String
        Get

        End Get
        Set(ByVal value As String)


        End Set
    End Property
    ''' <summary>
    ''' Represents the Filter Data Table Sort Type for the Report Data Table.
    ''' </summary>
    <Category("Data Sorting")> _
    <Description("The Sort Value Type as either a Literal, XQuery or Python Expression.")> _
    <DisplayName("Sort Type")> _
    Public Property SortType() As ValueTypes

        Get

        End Get
        Set(ByVal value As ValueTypes)

        End Set
    End Property
    ''' <summary>
    ''' Represents the Filter Data Table Sort Order for the Report Data Table.
    ''' </summary>
    <Category("Data Sorting")> _
    <Editor(GetType(ReportDataSortTextEditor), GetType(UITypeEditor))> _
    <Description("The Sort Order for the Data Table.")> _
    <DisplayName("Sort Order")> _
    Public Property SortOrder() As String
        Get

        End Get
        Set(ByVal value As String)


        End Set
    End Property
    ''' <summary>
    ''' Represents the Filter Data Table Sort Order Query for the Report Data Table.
    ''' </summary>
    <Category("Data Sorting")> _
    <Editor(GetType(ReportItemQueryEditor), GetType(UITypeEditor))> _
    <Description("The Sort Order Query for the Data Table.")> _
    <DisplayName("Sort Query")> _
    Public Property SortQuery() As String
        Get

        End Get
        Set(ByVal value As String)


        End Set
    End Property
    ''' <summary>
    ''' Represents the Filter Data Table Shared Sort Order Query based on a Shared Query Name for the Report Data Table.
    ''' </summary>
    <Category("Data Sorting")> _
    <TypeConverter(GetType(ReportDataQueriesList))> _
    <Description("The Name of Shared Sort Order Query for the Data Table.")> _
    <DisplayName("Sort Name")> _
    Public Property SortName() As String
        Get

        End Get
        Set(ByVal value As String)


        End Set
    End Property
    ''' <summary>
    ''' Represents the Filter Data Table Limit Type for the Report Data Table.
    ''' </summary>
    <Category("Data Limits")> _
    <Description("The Limit Type as either a Literal, XQuery or Python Expression.")> _
    <DisplayName("Limit Type")> _
    Public Property LimitType() As ValueTypes

        Get

        End Get
        Set(ByVal value As ValueTypes)

        End Set

    End Property
    ''' <summary>
    ''' Represents the Filter Data Table Limit Start or Offset for the Report Data Table..
    ''' </summary>
    <Category("Data Limits")> _
    <Description("The Limit Start for the Data Rows.")> _
    <DisplayName("Limit Start")> _
    Public Property LimitStart() As Integer
        Get

        End Get
        Set(ByVal value As Integer)


        End Set
    End Property
    ''' <summary>
    ''' Represents the Filter Data Table Row Filter for the Report Data Table.
    ''' </summary>
    <Category("Data Limits")> _
    <Description("The Limit for the Data Rows. Zero specifies there is no Row Limit and -1 specifies Zero Rows should be included.")> _
    <DisplayName("Limit Row")> _
    Public Property LimitRow() As Integer
        Get

        End Get
        Set(ByVal value As Integer)


        End Set
    End Property
    ''' <summary>
    ''' Represents the Filter Data Table Limit Query for the Report Data Table.
    ''' </summary>
    <Category("Data Limits")> _
    <Editor(GetType(ReportItemQueryEditor), GetType(UITypeEditor))> _
    <Description("The Query for the Data Row Limit. Zero specifies there is no Row Limit and -1 specifies Zero Rows should be included.")> _
    <DisplayName("Limit Query")> _
    Public Property LimitQuery() As String
        Get

        End Get
        Set(ByVal value As String)


        End Set
    End Property
    ''' <summary>
    ''' Represents the Filter Data Table Limit Name or Shared Query for the Report Data Table.
    ''' </summary>
    <Category("Data Limits")> _
    <TypeConverter(GetType(ReportDataQueriesList))> _
    <Description("The Name of the Shared Query for the Data Row Limit. Zero specifies there is no Row Limit and -1 specifies Zero Rows should be included.")> _
    <DisplayName("Limit Name")> _
    Public Property LimitName() As String
        Get

        End Get
        Set(ByVal value As String)


        End Set
    End Property

#End Region

#Region " Public Properties "


    ''' <summary>
    ''' Determines whether the Filter is Empty.
    ''' </summary>
    <Browsable(False)> _
    <XmlIgnore()> _
    Public ReadOnly Property IsEmpty() As Boolean
        Get
            Return True
        End Get
    End Property
    ''' <summary>
    ''' Determines whether the Filter has a Row Limit.
    ''' </summary>
    <Browsable(False)> _
    <XmlIgnore()> _
    Public ReadOnly Property HasLimit() As Boolean
        Get
            Return True
        End Get
    End Property


#End Region

#Region " Public Methods "


    Public Overridable Sub Clear()

    End Sub
    Public Function GetSelect() As String

        Return Nothing

    End Function
    Public Function GetSort() As String

        Return Nothing

    End Function
    Public Function GetLimit() As Integer


    End Function

#End Region


End Class
End Namespace
