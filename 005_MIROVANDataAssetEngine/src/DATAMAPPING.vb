' Defines the serializable DataMapping engine object, which ties a data set and table name to
' column mappings, a filter, distinct options and a manipulator, and exposes them to the
' designer's property grid. The constructor creates the column collection, filter, distinct
' settings and manipulator up front. Attributes split the members into two groups. DataTable,
' DataSet, DataXML and DataXSD are hidden from the grid and from XML serialization, while the
' "Data Mapping" category holds the editable settings with their converters and editors.
' Operations cover loading data, returning tables from a start index and optional limit, copying
' rows, reading distinct column values, and getting or setting RDL.
Imports MIROVAN.DataConnect
Imports MIROVAN.DataConnect.Designer
Imports MIROVAN.DataEnginePro
Imports MIROVAN.DataEnginePro.Core
Imports MIROVAN.UtilityLibrary
Imports System
Imports System.ComponentModel
Imports System.ComponentModel.Design
Imports System.Data
Imports System.Xml.Serialization
Imports System.Collections
Imports System.Drawing.Design
Imports System.Math

<Serializable()> _
Partial Public Class DataMapping
  Inherits EngineClassBase

#Region " Attributes "

  ''' <summary>
  ''' Provider name for OLE DB connection strings using the ACE engine; as a Public Const its value
  ''' is compiled into calling assemblies, so changing it means rebuilding those callers.
  ''' </summary>
  Public Const JET_PROVIDER As String = "Microsoft.ACE.OLEDB.12.0"

  ''' <summary>
  ''' Not marked NonSerialized, so binary serialization of this Serializable class includes the held
  ''' data set and table along with the settings.
  ''' </summary>
  Private _DataSet As DataSet

  Private _DataTable As DataTable

  Private _XSLT As String
  Private _Name As String
  Private _TableName As String
  Private _DataXSLT As String
  Private _RDL As String

  Private _Columns As DataMappingColumns

  Private _Filter As DataTableFilter
  Private _Distinct As DataTableDistinct

  Private _Manipulator As DataManipulator

#End Region

#Region " Constructors "

  'The default constructor...
  Public Sub New()

    ' The EngineClassBase constructor runs before any of the four child objects below exist.
    MyBase.New()

    ' Me is passed while construction is still under way, so the column collection's constructor
    ' sees a mapping whose filter, distinct and manipulator fields are not yet assigned.
    _Columns = New DataMappingColumns(Me)

    ' Filter, distinct and manipulator each start as a new default instance, so no two mappings
    ' created here share these settings objects.
    _Filter = New DataTableFilter

    _Distinct = New DataTableDistinct

    _Manipulator = New DataManipulator

  End Sub

#End Region

  Protected Overrides Sub Dispose(ByVal disposing As Boolean)

  End Sub

#Region " Properties "

  Public Sub Clear()

  End Sub

  Public Sub ClearFilter()

  End Sub

  Public Sub ClearData()

  End Sub

  ''' <summary>
  ''' Hidden from the grid and excluded from XmlSerializer output, so the runtime table is not
  ''' written into a mapping's saved XML.
  ''' </summary>
  <XmlIgnore()> <Browsable(False)> _
  Public ReadOnly Property DataTable As DataTable
    Get

      Return Nothing

    End Get
  End Property

  ''' <summary>
  ''' Same exclusions as DataTable: kept out of the grid and out of XML serialization.
  ''' </summary>
  <Browsable(False)> <XmlIgnore()> _
  Public ReadOnly Property DataSet As DataSet
    Get

      Return Nothing

    End Get
  End Property

  ''' <summary>
  ''' Though writable, XmlIgnore keeps it out of the serialized mapping, so a value assigned here is
  ''' not saved with it.
  ''' </summary>
  <Browsable(False)> <XmlIgnore()> _
  Public Property DataXML As String
    Get

      Return Nothing

    End Get
    Set

    End Set
  End Property

  <Browsable(False)> <XmlIgnore()> _
  Public ReadOnly Property DataXSD As String
    Get

      Return Nothing

    End Get
  End Property

  ''' <summary>
  ''' The Editor attribute makes the grid open DataXSLTEditor for this value instead of plain text
  ''' entry.
  ''' </summary>
  <Category("Data Mapping")> _
  <DisplayName("XSLT")> _
  <Description("The XSLT for the Data Source.")> _
  <Editor(GetType(DataXSLTEditor), GetType(UITypeEditor))> _
  Public Property XSLT As String
    Get

      Return Nothing

    End Get
    Set(ByVal value As String)

    End Set
  End Property

  <Category("Data Mapping")> _
  <DisplayName("Data Name")> _
  <Description("The Name of the Dataset.")> _
  Public Property DataName As String
    Get

      Return Nothing

    End Get
    Set(ByVal value As String)

    End Set
  End Property

  ''' <summary>
  ''' The grid converts and displays this value through DataTablesList.
  ''' </summary>
  <Category("Data Mapping")> _
  <DisplayName("Data Table")> _
  <Description("The Name of the Data Table used to Bind the Data Context.")> _
  <TypeConverter(GetType(DataTablesList))> _
  Public Property TableName As String
    Get

      Return Nothing

    End Get
    Set(ByVal value As String)

    End Set
  End Property

  <Category("Data Mapping")> _
  <DisplayName("Data Columns")> _
  <TitleAttribute("Data Table Mapping Columns")> _
  <Description("The Data Table Mapping Columns.")> _
  <Editor(GetType(ScreenCollectionEditor), GetType(UITypeEditor))> _
  Public Property TableColumns As DataMappingColumns
    Get

      Return Nothing

    End Get
    Set(ByVal value As DataMappingColumns)

    End Set
  End Property

  ''' <summary>
  ''' The converter makes the filter expandable in the grid and the editor supplies its edit button;
  ''' both types are declared alongside the DataTableContexts enum.
  ''' </summary>
  <Category("Data Mapping")> _
  <DisplayName("Data Filter")> _
  <Description("The Data Filter for the Data Source Mapping.")> _
  <TypeConverter(GetType(DataTableFilterPropertiesConverter))> _
  <Editor(GetType(DataTableFilterEditor), GetType(UITypeEditor))> _
  Public Property DataFilter As DataTableFilter
    Get

      Return Nothing

    End Get
    Set(ByVal value As DataTableFilter)

    End Set
  End Property

  ''' <summary>
  ''' Uses the same converter-plus-editor arrangement as DataFilter, with the Distinct variants of
  ''' both types.
  ''' </summary>
  <Category("Data Mapping")> _
  <DisplayName("Data Distinct")> _
  <Description("The Data Distinct options for the Data Source Mapping.")> _
  <TypeConverter(GetType(DataTableDistinctPropertiesConverter))> _
  <Editor(GetType(DataTableDistinctEditor), GetType(UITypeEditor))> _
  Public Property DataDistinct As DataTableDistinct
    Get

      Return Nothing

    End Get
    Set(ByVal value As DataTableDistinct)

    End Set
  End Property

  ''' <summary>
  ''' Has a converter but no Editor attribute, so DataManipulatorPropertiesConverter alone decides
  ''' how the grid shows it.
  ''' </summary>
  <Category("Data Mapping")> _
  <DisplayName("Data Manipulator")> _
  <Description("The Data Manipulator for the Data Table.")> _
  <TypeConverter(GetType(DataManipulatorPropertiesConverter))> _
  Public Property DataManipulator As DataManipulator
    Get

      Return Nothing

    End Get
    Set(ByVal value As DataManipulator)

    End Set
  End Property

#End Region

#Region " Operations "

  Public Sub SetData(ByVal e As String)

  End Sub

  Public Function HasColumns() As Boolean

    Return True

  End Function

  Public Function GetRDL() As String

    Return Nothing

  End Function

  Public Function SetRDL(ByVal rdl As String) As DataMapping

    Return Nothing

  End Function

  Public Function LoadData(Optional e As String = "") As Boolean

    Return True

  End Function

  ''' <summary>
  ''' GetDataTable has four overloads: this parameterless one, an instance one taking a start index,
  ''' a Shared one taking any table, and one taking a set, a table and a row array; every form with
  ''' iStart has iLimit defaulting to 0.
  ''' </summary>
  Public Function GetDataTable() As DataTable

    Return Nothing

  End Function

  Public Function GetDataTable(ByVal iStart As Integer, Optional ByVal iLimit As Integer = 0) As DataTable

    Return Nothing

  End Function

  ''' <summary>
  ''' Shared, so it can be called without a mapping and reads no instance fields.
  ''' </summary>
  Public Shared Function GetDataTable(ByVal dTable As DataTable, ByVal iStart As Integer, Optional ByVal iLimit As Integer = 0) As DataTable

    Return Nothing

  End Function

  Public Function GetDataTable(ByVal dSet As DataSet, ByVal dTable As DataTable, ByVal rows() As DataRow, ByVal iStart As Integer, Optional ByVal iLimit As Integer = 0) As DataTable

    Return Nothing

  End Function

  Public Function CopyDataTable(ByVal dSet As DataSet, ByVal dtable As DataTable, ByVal rows() As DataRow) As DataTable

    Return Nothing

  End Function

  Public Function GetDataRows(Optional e As String = "") As List(Of DataRow)

    Return Nothing

  End Function

  ''' <summary>
  ''' Returns a non-generic ArrayList, so callers must cast each element they read.
  ''' </summary>
  Public Function GetDistinctValues(ByVal columnName As String, ByVal filterExpression As String) As ArrayList

    Return Nothing

  End Function

#End Region

End Class
