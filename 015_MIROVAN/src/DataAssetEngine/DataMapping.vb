' Holds the settings that bind a named data source and table to the engine: XSLT, column mapping,
' filter, distinct, and data-manipulator options, each exposed to a property grid with its own
' converter or editor. It declares entry points for loading data, setting data from a string,
' producing or reading RDL text, and getting tables, rows and distinct values. Loaded data members
' are excluded from XML and hidden in the grid, so only configuration travels with a serialized
' mapping.
Imports MIROVAN.UtilityLibrary : Imports System.IO : Imports System.Windows.Forms : Imports System.Data : Imports System.ComponentModel : Imports System.Drawing.Design : Imports System.Data.OleDb : Imports System.Text : Imports System.Drawing : Imports System.Drawing.Text : Imports System.Reflection : Imports System.Xml.Serialization
Namespace DataAssetEngine
    ''' <summary>
    ''' Serializable together with XmlIgnore on the data members means binary and XML serialization
    ''' can keep different sets of state.
    ''' </summary>
    <Serializable()> Public Class DataMapping : Inherits EngineClassBase

#Region "Constructors"


#End Region

#Region "Fields"

        ''' <summary>
        ''' Because this is a Const, its value is compiled into every assembly that reads it, so
        ''' callers must be rebuilt when it changes.
        ''' </summary>
        Public Const JET_PROVIDER As String = "Microsoft.ACE.OLEDB.12.0"
        ''' <summary>
        ''' Each reference field starts as null.
        ''' </summary>
        Private mDataSet As DataSet = Nothing
        Private mDataTable As DataTable = Nothing
        Private mDataName As String = Nothing
        Private mTableName As String = Nothing
        Private mDataXML As String = Nothing
        Private mDataXSD As String = Nothing
        Private mXSLT As String = Nothing
        Private mTableColumns As DataMappingColumns = Nothing
        Private mDataFilter As DataTableFilter = Nothing
        Private mDataDistinct As DataTableDistinct = Nothing
        Private mDataManipulator As DataManipulator = Nothing
#End Region

#Region "Methods"

        ''' <summary>
        ''' Overrides the base class's dispose hook, which takes a flag telling whether the call
        ''' came from explicit disposal.
        ''' </summary>
        Protected Overrides Sub Dispose(ByVal disposing As Boolean)

        End Sub
        Public Sub Clear()

        End Sub
        Public Sub ClearFilter()

        End Sub
        Public Sub ClearData()

        End Sub

#End Region

#Region "Private methods"


#End Region

#Region "Shared methods"

        ''' <summary>
        ''' XmlIgnore keeps the table out of XML output, and Browsable(False) hides it in the grid.
        ''' </summary>
        <XmlIgnore(), Browsable(False)>
        Public ReadOnly Property DataTable As DataTable
            Get
                Return Nothing
            End Get
        End Property

        <Browsable(False), XmlIgnore()>
        Public ReadOnly Property DataSet As DataSet
            Get
                Return Nothing
            End Get
        End Property

        ''' <summary>
        ''' Unlike DataXSD, this property is writable, but XmlIgnore still keeps it out of
        ''' serialized XML.
        ''' </summary>
        <Browsable(False), XmlIgnore()>
        Public Property DataXML As String
            Get
                Return Nothing
            End Get
            Set(value As String)
            End Set
        End Property

        <Browsable(False), XmlIgnore()>
        Public ReadOnly Property DataXSD As String
            Get
                Return Nothing
            End Get
        End Property

        <Editor(GetType(DataXSLTEditor), GetType(System.Drawing.Design.UITypeEditor)), Description("The XSLT for the Data Source."), Category("Data Mapping"), DisplayName("XSLT")>
        Public Property XSLT As String
            Get
                Return Nothing
            End Get
            Set(value As String)
            End Set
        End Property

        <Category("Data Mapping"), Description("The Name of the Dataset."), DisplayName("Data Name")>
        Public Property DataName As String
            Get
                Return Nothing
            End Get
            Set(value As String)
            End Set
        End Property

        ''' <summary>
        ''' The DataTablesList converter supplies the values the grid offers for this name.
        ''' </summary>
        <Category("Data Mapping"), TypeConverterAttribute(GetType(DataTablesList)), DisplayName("Data Table"), Description("The Name of the Data Table used to Bind the Data Context.")>
        Public Property TableName As String
            Get
                Return Nothing
            End Get
            Set(value As String)
            End Set
        End Property

        ''' <summary>
        ''' Auto-implemented, so VB creates a hidden backing field and a set value is kept. Because
        ''' it has no XmlIgnore, it is written to XML.
        ''' </summary>
        <Category("Data Mapping"), DisplayName("Data Columns"), Title("Data Table Mapping Columns"), Description("The Data Table Mapping Columns.")>
        Public Property TableColumns() As DataMappingColumns

        ''' <summary>
        ''' Pairs an expanding converter with a dropdown or modal editor, so the filter can be
        ''' edited either inline or through DataTableFilterEditor.
        ''' </summary>
        <TypeConverterAttribute(GetType(DataTableFilterPropertiesConverter)), Description("The Data Filter for the Data Source Mapping."), Editor(GetType(DataTableFilterEditor), GetType(UITypeEditor)), Category("Data Mapping"), DisplayName("Data Filter")>
        Public Property DataFilter() As DataTableFilter
            Get
                Return Nothing
            End Get
            Set(value As DataTableFilter)
            End Set
        End Property

        <TypeConverterAttribute(GetType(DataTableDistinctPropertiesConverter)), Description("The Data Distinct options for the Data Source Mapping."), Category("Data Mapping"), DisplayName("Data Distinct"), Editor(GetType(DataTableDistinctEditor), GetType(UITypeEditor))>
        Public Property DataDistinct() As DataTableDistinct
            Get
                Return Nothing
            End Get
            Set(value As DataTableDistinct)
            End Set
        End Property

        ''' <summary>
        ''' No Editor attribute is given here, so the grid falls back to the one declared on the
        ''' DataManipulator class.
        ''' </summary>
        <TypeConverterAttribute(GetType(DataManipulatorPropertiesConverter)), Description("The Data Manipulator for the Data Table."), DisplayName("Data Manipulator"), Category("Data Mapping")>
        Public Property DataManipulator() As DataManipulator
            Get
                Return Nothing
            End Get
            Set(value As DataManipulator)
            End Set
        End Property

        Public Sub SetData(ByVal e As String)

        End Sub
        Public Function HasColumns() As Boolean
            Return True
        End Function

        ''' <summary>
        ''' Table is 0 and Last_Row is 6 in declaration order.
        ''' </summary>
        Public Enum DataTableContexts
            Table
            Column
            Row
            Previous_Row
            Next_Row
            First_Row
            Last_Row
        End Enum

        Public Function GetRDL() As String
            Return Nothing
        End Function
        ''' <summary>
        ''' Returns a DataMapping, so the call can be chained or its result used in place of the
        ''' current instance.
        ''' </summary>
        Public Function SetRDL(ByVal e As String) As DataMapping
            Return Nothing
        End Function
        ''' <summary>
        ''' When the optional argument is omitted, e is the empty string.
        ''' </summary>
        Public Function LoadData(Optional ByVal e As String = "") As Boolean
            Return True
        End Function
        Public Function GetDataTable() As DataTable
            Return Nothing
        End Function
        Public Function GetDataTable(ByVal e As Integer, Optional ByVal p As Integer = 0) As DataTable
            Return Nothing
        End Function
        ''' <summary>
        ''' Shared, so this overload works only on the table passed in and touches no instance
        ''' state. When omitted, s is 0.
        ''' </summary>
        Public Shared Function GetDataTable(ByVal e As DataTable, ByVal p As Integer, Optional ByVal s As Integer = 0) As DataTable
            Return Nothing
        End Function
        ''' <summary>
        ''' Takes the data set, source table and a chosen row array together, unlike the other
        ''' overloads. When omitted, y is 0.
        ''' </summary>
        Public Function GetDataTable(ByVal e As DataSet, ByVal p As DataTable, ByVal s As DataRow(), ByVal x As Integer, Optional ByVal y As Integer = 0) As DataTable
            Return Nothing
        End Function
        Public Function CopyDataTable(ByVal e As DataSet, ByVal p As DataTable, ByVal s As DataRow()) As DataTable
            Return Nothing
        End Function
        ''' <summary>
        ''' Returns a generic List of rows, while GetDistinctValues returns an untyped ArrayList, so
        ''' callers must cast each item.
        ''' </summary>
        Public Function GetDataRows(Optional ByVal e As String = "") As List(Of DataRow)
            Return Nothing
        End Function
        Public Function GetDistinctValues(ByVal e As String, ByVal p As String) As ArrayList
            Return Nothing
        End Function

#End Region

    End Class
End Namespace
