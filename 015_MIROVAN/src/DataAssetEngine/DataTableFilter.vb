' Holds the filter settings for a data table: an on/off switch, a row selection expression and a
' sort order edited through report editors, and a row window given by a start and a limit. Clear
' returns every setting to its default. HasLimit tells whether the row window restricts anything,
' and IsDifferent compares two filters to decide whether the settings changed.
Imports System
Imports System.ComponentModel
Imports System.ComponentModel.Design
Imports System.Drawing.Design
Imports System.Xml.Serialization

Imports MIROVAN.DataReportEngine
Imports MIROVAN.UtilityLibrary

Namespace DataAssetEngine

    <Serializable()> <XmlRoot("DataTableFilter")> <XmlType("DataTableFilter")> _
    Public Class DataTableFilter
        Inherits EngineClassBase

#Region " Class Member Declarations "
        Private m_Enabled As Boolean
        Private m_SelectFilter As String
        Private m_SortOrder As String
        Private m_RowStart As Integer
        Private m_RowLimit As Integer
#End Region

#Region " Class Constructor "
        ''' <summary>
        ''' Runs once before the type is first used and sets the shared FileExtensions value for all
        ''' filters.
        ''' </summary>
        Shared Sub New()
            Dim extensions As String

            extensions = ""
            DataTableFilter.FileExtensions = (extensions)
        End Sub

        Public Sub New()
        End Sub
#End Region

#Region " Class Property Declarations "
        Public Shared Property FileExtensions() As String

        <DisplayName("Filter Enabled")> <Description("Enables the Data Filter on the Data Table.")> <Category("Data Table")> _
        Public Property Enabled() As Boolean
            Get
                Return (m_Enabled)
            End Get
            Set(ByVal Value As Boolean)
                m_Enabled = (Value)
            End Set
        End Property

        <DisplayName("Select Filter")> <Description("The Select Filter Expression for the Data Table.")> <Category("Data Table")> _
        <Editor(GetType(ReportDataFilterTextEditor), GetType(System.Drawing.Design.UITypeEditor))> _
        Public Property SelectFilter() As String
            Get
                Return (m_SelectFilter)
            End Get
            Set(ByVal Value As String)
                m_SelectFilter = (Value)
            End Set
        End Property

        <DisplayName("Sort Order")> <Description("The Sort Order for the Data Table.")> <Category("Data Table")> _
        <Editor(GetType(ReportDataSortTextEditor), GetType(System.Drawing.Design.UITypeEditor))> _
        Public Property SortOrder() As String
            Get
                Return (m_SortOrder)
            End Get
            Set(ByVal Value As String)
                m_SortOrder = (Value)
            End Set
        End Property

        <DisplayName("Row Start")> <Description("The Row Start for the Data Table.")> <Category("Data Table")> _
        Public Property RowStart() As Integer
            Get
                Return (m_RowStart)
            End Get
            Set(ByVal Value As Integer)
                m_RowStart = (Value)
            End Set
        End Property

        <DisplayName("Row Limit")> <Description("The Row Limit for the Data Table. Zero specifies there is no Row Limit and -1 specifies Zero Rows should be included.")> <Category("Data Table")> _
        Public Property RowLimit() As Integer
            Get
                Return (m_RowLimit)
            End Get
            Set(ByVal Value As Integer)
                m_RowLimit = (Value)
            End Set
        End Property


        <XmlIgnore()> <Browsable(False)> _
        Public Overridable ReadOnly Property IsEmpty() As Boolean
            Get
                Return (True)
            End Get
        End Property
#End Region


#Region " Base Class Method Overrides "
        ''' <summary>
        ''' Resets to the same values a newly constructed filter has: disabled, no expressions and
        ''' no row window.
        ''' </summary>
        Public Overridable Sub Clear()
            Me.Enabled = False
            Me.SelectFilter = Nothing
            Me.SortOrder = Nothing
            Me.RowStart = Zero
            Me.RowLimit = Zero
        End Sub
#End Region

#Region " Class Method Declarations "
        ''' <summary>
        ''' A negative RowStart on its own counts as no limit, while any nonzero RowLimit does.
        ''' Example: RowStart 0 and RowLimit -1 give True; RowStart -5 and RowLimit 0 give False.
        ''' </summary>
        Public Function HasLimit() As Boolean
            Return (Me.RowStart > Zero OrElse Me.RowLimit <> Zero)
        End Function

        ''' <summary>
        ''' Enabled takes no part in the comparison, so two filters that differ only in Enabled are
        ''' reported as the same.
        ''' </summary>
        Public Function IsDifferent(ByVal e As DataTableFilter) As Boolean
            ' Expressions compare ordinally without regard to case, so "Name ASC" equals "name
            ' asc", and two Nothing values compare equal.
            If String.Compare(Me.SelectFilter, e.SelectFilter, StringComparison.OrdinalIgnoreCase) <> Zero Then Return (True)
            If String.Compare(Me.SortOrder, e.SortOrder, StringComparison.OrdinalIgnoreCase) <> Zero Then Return (True)
            If Me.RowStart <> e.RowStart Then Return (True)
            If Me.RowLimit <> e.RowLimit Then Return (True)

            Return (False)
        End Function
#End Region

    End Class

End Namespace
