' Holds the filter settings for a data table: an enabled flag, a select filter expression, a sort
' order, and a row window given by a start and a limit. IsEmpty uses HasLimit to report whether
' any setting is active. Clear puts an instance back into that empty state. IsDifferent compares
' two filters field by field. A shared constructor gives every filter the default file pattern
' "*.filter", and this value can be changed for the whole class.
#Region " Imports "

Imports System
Imports System.ComponentModel
Imports System.Xml.Serialization
Imports MIROVAN.UtilityLibrary
Imports MIROVAN.DataReportEngine

#End Region

''' <summary>
''' Data Table Filter
''' </summary>
<Serializable()> _
<XmlType(TypeName:="DataTableFilter")> _
<XmlRoot("DataTableFilter")> _
Public Class DataTableFilter : Inherits EngineClassBase

#Region " Shared Properties "

    ''' <summary>
    ''' One value for the whole class, not per instance; Clear does not reset it.
    ''' </summary>
    Private Shared _FileExtensions As String

    Public Shared Property FileExtensions() As String
        Get
            Return _FileExtensions
        End Get
        Set(value As String)
            _FileExtensions = value
        End Set
    End Property

    ''' <summary>
    ''' Runs once, before the class is first used.
    ''' </summary>
    Shared Sub New()
        _FileExtensions = "*.filter"
    End Sub

#End Region

#Region " Private Members "

    Private _Enabled As Boolean = Nothing
    Private _Select_Filter As String = Nothing
    Private _Sort_Order As String = Nothing

    ''' <summary>
    ''' Both default to 0, which HasLimit reads as no window at all.
    ''' </summary>
    Private _Row_Start As Integer = Nothing
    Private _Row_Limit As Integer = Nothing

#End Region

#Region " Constructors "

    Public Sub New()
        MyBase.New()
    End Sub

#End Region

#Region " Public Properties "

    <Category("Data Table")> _
    <Description("Enables the Data Filter on the Data Table.")> _
    <DisplayName("Filter Enabled")> _
    Public Property Enabled() As Boolean
        Get
            Return _Enabled
        End Get
        Set(ByVal value As Boolean)
            _Enabled = value
        End Set
    End Property

    <Category("Data Table")> _
    <Description("The Select Filter Expression for the Data Table.")> _
    <DisplayName("Select Filter")> _
    <Editor(GetType(ReportDataFilterTextEditor), GetType(System.Drawing.Design.UITypeEditor))> _
    Public Property SelectFilter() As String
        Get
            Return _Select_Filter
        End Get
        Set(ByVal value As String)
            _Select_Filter = value
        End Set
    End Property

    <Category("Data Table")> _
    <Description("The Sort Order for the Data Table.")> _
    <DisplayName("Sort Order")> _
    <Editor(GetType(ReportDataSortTextEditor), GetType(System.Drawing.Design.UITypeEditor))> _
    Public Property SortOrder() As String
        Get
            Return _Sort_Order
        End Get
        Set(ByVal value As String)
            _Sort_Order = value
        End Set
    End Property

    <Category("Data Table")> _
    <Description("The Row Start for the Data Table.")> _
    <DisplayName("Row Start")> _
    Public Property RowStart() As Integer
        Get
            Return _Row_Start
        End Get
        Set(ByVal value As Integer)
            _Row_Start = value
        End Set
    End Property

    ''' <summary>
    ''' HasLimit counts -1 as a limit, because it asks for zero rows; 0 means unlimited.
    ''' </summary>
    <Category("Data Table")> _
    <Description("The Row Limit for the Data Table. Zero specifies there is no Row Limit and -1 specifies Zero Rows should be included.")> _
    <DisplayName("Row Limit")> _
    Public Property RowLimit() As Integer
        Get
            Return _Row_Limit
        End Get
        Set(ByVal value As Integer)
            _Row_Limit = value
        End Set
    End Property

    ''' <summary>
    ''' True only when every check below passes: Enabled is False, both strings are Nothing or "",
    ''' and HasLimit is False. For example, Enabled False, SelectFilter "", SortOrder Nothing,
    ''' RowStart 0, RowLimit 0 gives True, and RowStart 5 instead gives False.
    ''' </summary>
    <XmlIgnore()> _
    <Browsable(False)> _
    Public Overridable ReadOnly Property IsEmpty() As Boolean
        Get

            ' Enable?
            If (_Enabled = True) Then Return False

            ' Filter By Column?
            If (_Select_Filter Is Nothing Or _Select_Filter = "") = False Then Return False

            ' SortOrder By Column?
            If (_Sort_Order Is Nothing Or _Sort_Order = "") = False Then Return False

            ' Filter by Has Limit?
            If Me.HasLimit() = True Then Return False

            Return True

        End Get
    End Property

#End Region

#Region " Public Overridable Methods "

    ''' <summary>
    ''' Leaves the instance in the state where IsEmpty returns True.
    ''' </summary>
    Public Overridable Sub Clear()

        _Enabled = False

        _Select_Filter = Nothing
        _Sort_Order = Nothing

        _Row_Start = 0
        _Row_Limit = 0

    End Sub

#End Region

#Region " Public Methods "

    ''' <summary>
    ''' Only -1 counts as a negative limit: RowStart 0 with RowLimit -2 returns False, while
    ''' RowStart 10 with RowLimit 0 returns True.
    ''' </summary>
    Public Function HasLimit() As Boolean

        ' Check for No Rows?
        If (_Row_Limit = -1) Then Return True

        ' Check for Limit?
        If (_Row_Start > 0) Then Return True
        If (_Row_Limit > 0) Then Return True

        ' No Limit is Set.
        Return False

    End Function

    ''' <summary>
    ''' VB string comparison treats Nothing and "" as equal, so a filter whose SortOrder is Nothing
    ''' does not differ from one whose SortOrder is "".
    ''' </summary>
    Public Function IsDifferent(other As DataTableFilter) As Boolean

        ' A Nothing argument counts as not different.
        If (other Is Nothing) Then Return False

        ' Check for Differences.
        Return _Enabled <> other.Enabled OrElse _
               _Select_Filter <> other.SelectFilter OrElse _
               _Sort_Order <> other.SortOrder OrElse _
               _Row_Limit <> other.RowLimit OrElse _
               _Row_Start <> other.RowStart

    End Function

#End Region

End Class
