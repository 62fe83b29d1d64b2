' Holds the settings for taking distinct rows from a data table and applies its column settings.
' GetDataTable copies the given rows into a clone of the table, then uses DataView.ToTable to keep
' one row per distinct combination of the chosen columns. The result is a new table named like the
' source that holds only those columns. Among the settings, only the distinct columns and the
' column name shape that result. The shared constructor checks the license once before first use.
Imports System.ComponentModel
Imports System.Drawing.Design
Imports System.Xml.Serialization
Imports MIROVAN.UtilityLibrary

<Serializable(),
 XmlType(TypeName:="DataTableDistinct"),
 XmlRoot("DataTableDistinct"),
 LicenseProvider(GetType(UserLicenseProvider))>
Public Class DataTableDistinct
    Inherits EngineClassBase

#Region "Public Members"

    Private pDistinctEnabled As Boolean

    <Category("Data Distinct"),
     DisplayName("Enabled"),
     Description("Enables Distinct Data on the Data Table.")>
    Public Property Enabled As Boolean
        Get
            Return pDistinctEnabled
        End Get
        Set(value As Boolean)
            pDistinctEnabled = value
        End Set
    End Property

#Region "Function"

    Public Enum DistinctFunctions
        None = 0
        [Sum] = 1
        Average = 2
        Average_Non_Zero = 3
        Count = 4
        Max = 5
        Min = 6
        First = 7
        Last = 8
        Exists = 9
        Unique = 10
        RMS = 11
        CSV = 12
        CSVD = 13
    End Enum

    Private pDistinctFunction As DistinctFunctions

    <DisplayName("Function"),
     Description("The Distinct Function for the Data Column on the Data Table."),
     Category("Data Distinct")>
    Public Property DistinctFunction As DistinctFunctions
        Get
            Return pDistinctFunction
        End Get
        Set(value As DistinctFunctions)
            pDistinctFunction = value
        End Set
    End Property

#End Region

    Private pColumnName As String

    <Category("Data Distinct"),
     TypeConverter(GetType(DataTableColumnsList)),
     DisplayName("Column Name"),
     Description("The Data Column Name for the Distinct Function on the Data Table.")>
    Public Property ColumnName As String
        Get
            Return pColumnName
        End Get
        Set(value As String)
            pColumnName = value
        End Set
    End Property

#Region "Type"

    ''' <summary>
    ''' As a Flags enum the types combine; for example, Function Or Columns is 3, and None is the
    ''' empty set.
    ''' </summary>
    <Flags()>
    Public Enum DistinctTypes
        None = 0
        [Function] = 1
        Columns = 2
    End Enum

    Private pDistinctType As DistinctTypes

    <DisplayName("Type"),
     Description("The Distinct Type for the Data Table."),
     Editor(GetType(FlagEnumUIEditor), GetType(UITypeEditor)),
     Category("Data Distinct"),
     RefreshProperties(RefreshProperties.All)>
    Public Property DistinctType As DistinctTypes
        Get
            Return pDistinctType
        End Get
        Set(value As DistinctTypes)
            pDistinctType = value
        End Set
    End Property

#End Region


    Private pDistinctView As Boolean

    <DisplayName("Distinct View"),
     Description("The Data Columns Distinct View on the Data Table."),
     Category("Data Distinct")>
    Public Property DistinctView As Boolean
        Get
            Return pDistinctView
        End Get
        Set(value As Boolean)
            pDistinctView = value
        End Set
    End Property

#Region "Columns"

    Private pDistinctColumns As DataTableDistinctColumns

    <Editor(GetType(ScreenCollectionEditor), GetType(UITypeEditor)),
     DisplayName("Columns"),
     Category("Data Distinct"),
     SizeAttribute(700, 600),
     TitleAttribute("Distinct Data Columns"),
     Description("The Distinct Data Columns for the Data Table.")>
    Public Property DistinctColumns As DataTableDistinctColumns
        Get
            Return pDistinctColumns
        End Get
        Set(value As DataTableDistinctColumns)
            pDistinctColumns = value
        End Set
    End Property

#End Region


#End Region

#Region "Constructor"

    Public Sub New()
        MyBase.New()
    End Sub

    Shared Sub New()
        LicenseManager.Validate(GetType(DataTableDistinct))
    End Sub

#End Region

#Region "Clear, IsEmpty, HasRename"

    <Browsable(False),
        XmlIgnoreAttribute()>
    Public Overridable ReadOnly Property IsEmpty As Boolean
        Get
            ' Nothing and an empty collection count alike, so a setting with neither a column name
            ' nor any distinct columns is empty, as it is after Clear.
            Return String.IsNullOrEmpty(pColumnName) AndAlso (pDistinctColumns Is Nothing OrElse pDistinctColumns.Count = 0)
        End Get
    End Property


    Public Overridable Sub Clear()
        pDistinctEnabled = False
        pDistinctFunction = DistinctFunctions.None
        pColumnName = Nothing
        pDistinctType = DistinctTypes.None
        pDistinctView = False
        ' The columns become Nothing rather than an empty collection; IsEmpty and GetDataTable
        ' both test for Nothing before using them.
        pDistinctColumns = Nothing
    End Sub


    <Browsable(False),
     XmlIgnoreAttribute()>
    Public ReadOnly Property HasRename As Boolean
        Get
            Return True
        End Get
    End Property

#End Region

#Region "GetDataTable"

    Public Function GetDataTable(ByVal dataSet As DataSet,
                                 ByVal tableName As String) As DataTable
        Dim table As DataTable = dataSet.Tables(tableName)
        ' Select with no arguments returns every row of the table. A table name that is not in the
        ' set gives Nothing, and this line then throws.
        Return GetDataTable(dataSet, table, table.Select())
    End Function

    Public Function CopyDataTable(ByVal dataSet As DataSet,
                                 ByVal dataTable As DataTable,
                                 ByVal dataRows() As DataRow) As DataTable
        ' Clone takes the schema without rows, and ImportRow brings in each given row's values and
        ' state, so the copy is independent of the source table.
        Dim copy As DataTable = dataTable.Clone()
        For Each row As DataRow In dataRows
            copy.ImportRow(row)
        Next
        Return copy
    End Function


    Public Function GetDataTable(ByVal dataSet As DataSet,
                                 ByVal dataTable As DataTable,
                                 ByVal dataRows() As DataRow) As DataTable
        ' The distinct rows of the enabled distinct columns, else of the column named, else of all.
        Dim columns As New List(Of String)
        ' Only distinct columns marked Enabled count; if all of them are disabled, the single
        ' column name is tried next.
        If pDistinctColumns IsNot Nothing Then columns.AddRange(pDistinctColumns.Where(Function(c) c.Enabled).Select(Function(c) c.Name))
        If columns.Count = 0 AndAlso Not String.IsNullOrEmpty(pColumnName) Then columns.Add(pColumnName)
        ' With every column chosen, ToTable removes only rows that are equal in all columns.
        If columns.Count = 0 Then columns.AddRange(dataTable.Columns.Cast(Of DataColumn).Select(Function(c) c.ColumnName))
        ' ToTable with distinct set to True returns one row per distinct combination of the listed
        ' columns and drops every other column. For example, rows (Paris, 1), (Paris, 2) and
        ' (Rome, 3) over column City give Paris and Rome. A listed name that is missing from the
        ' table makes ToTable throw.
        Return New DataView(CopyDataTable(dataSet, dataTable, dataRows)).ToTable(dataTable.TableName, True, columns.ToArray())
    End Function

#End Region


End Class
