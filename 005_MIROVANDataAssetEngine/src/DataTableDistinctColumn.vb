' Describes one column of a distinct table: whether it is used, which source column it is, which
' distinct function applies to it, and an optional new name. The Name drop-down uses
' DataTableColumnsList, so it offers whatever columns were last loaded into that shared list. The
' DataTableDistinctColumns collection turns the enabled entries into arrays of column names. It
' can also drop names that a given DataTable does not contain.
#Region " Imports "

Imports System
Imports System.ComponentModel
Imports System.Xml.Serialization

Imports MIROVAN.UtilityLibrary

#End Region

''' <summary>
''' Data Table Distinct Column
''' </summary>
<Serializable()> _
<XmlType(TypeName:="DataTableDistinctColumn")> _
<XmlRoot("DataTableDistinctColumn")> _
Public Class DataTableDistinctColumn : Inherits DataReportEngine.ReportBaseDataFormat

#Region " Private Members "

    ''' <summary>
    ''' Assigning Nothing to a Boolean gives False, and to an enum gives its zero value, so a new
    ''' column starts disabled with the zero distinct function.
    ''' </summary>
    Private _Enabled As Boolean = Nothing
    Private _Name As String = Nothing
    Private _DistinctFunction As DataTableDistinct.DistinctFunctions = Nothing
    Private _RenameColumn As Boolean = Nothing
    ''' <summary>
    ''' Held independently of RenameColumn; nothing in this class checks one against the other.
    ''' </summary>
    Private _ColumnRename As String = Nothing

#End Region

#Region " Data Table Column Properties "

    <Category("Data Column")> _
    <Description("Enables the Distinct Data Column for the Distinct Data Table.")> _
    <DisplayName("Enabled")> _
    Public Property Enabled() As Boolean
        Get
            Return _Enabled
        End Get
        Set(value As Boolean)
            _Enabled = value
        End Set
    End Property

    ''' <summary>
    ''' The drop-down values come from DataTableColumnsList's shared array, so
    ''' DataTableColumnsList.Load must run for the right table before this property is edited.
    ''' </summary>
    <Category("Distinct Data")> _
    <Description("The Data Column Name for the Distinct Data Table.")> _
    <DisplayName("Column Name")> _
    <TypeConverter(GetType(DataTableColumnsList))> _
    Public Property Name() As String
        Get
            Return _Name
        End Get
        Set(value As String)
            _Name = value
        End Set
    End Property

    <Category("Distinct Data")> _
    <Description("The Data Table Column Distinct Function.")> _
    <DisplayName("Distinct Function")> _
    Public Property DistinctFunction() As DataTableDistinct.DistinctFunctions
        Get
            Return _DistinctFunction
        End Get
        Set(value As DataTableDistinct.DistinctFunctions)
            _DistinctFunction = value
        End Set
    End Property

    <Category("Data Column")> _
    <Description("The option to Rename the Distinct Data Table Column.")> _
    <DisplayName("Rename Column")> _
    Public Property RenameColumn() As Boolean
        Get
            Return _RenameColumn
        End Get
        Set(value As Boolean)
            _RenameColumn = value
        End Set
    End Property

    <Category("Data Column")> _
    <Description("The Renamed Distinct Data Table Column Name.")> _
    <DisplayName("Column Rename")> _
    Public Property ColumnRename() As String
        Get
            Return _ColumnRename
        End Get
        Set(value As String)
            _ColumnRename = value
        End Set
    End Property

#End Region

End Class

''' <summary>
''' A Collection of Data Table Distinct Columns.
''' </summary>
<Serializable()> _
Public Class DataTableDistinctColumns : Inherits EngineCollectionBase(Of DataTableDistinctColumn)

#Region " Public Methods "

    ''' <summary>
    ''' Keeps collection order and duplicates, and does not check the names against any table;
    ''' entries A (enabled), B (disabled), A (enabled) give {"A", "A"}.
    ''' </summary>
    Public Function ToColumnNames() As String()
        Return (From e In Me Where e.Enabled = True Select e.Name).ToArray()
    End Function

    ''' <summary>
    ''' The Contains test runs first for each entry, so names missing from the table are dropped;
    ''' for a table with columns A and C and entries A enabled, B enabled, C disabled, the result is
    ''' {"A"}.
    ''' </summary>
    Public Function ToColumnNames(dataTable As System.Data.DataTable) As String()
        Return (From item In Me Where dataTable.Columns.Contains(item.Name) AndAlso
                                     item.Enabled = True Select item.Name).ToArray()
    End Function

#End Region

End Class
