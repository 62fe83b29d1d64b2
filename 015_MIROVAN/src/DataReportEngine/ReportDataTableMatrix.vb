Imports System.ComponentModel
Imports System.Xml.Serialization

Namespace DataReportEngine

    ''' <summary>
    ''' A control that a report item editor (ReportItemEditor) shows for its item; its type tells the
    ''' editor's lists what the control edits.
    ''' </summary>
    <ToolboxItem(False)>
    Public Class ReportItemControl
        Inherits UserControl

        Public Enum ReportItemControlTypes
            None = 0
            DataTableMatrix = 1
        End Enum

        <Browsable(False)>
        Public Overridable ReadOnly Property ReportItemControlType As ReportItemControlTypes
            Get
                Return ReportItemControlTypes.None
            End Get
        End Property

    End Class

    ''' <summary>
    ''' The editor control of a data table as a matrix: its header columns, and its rows of data
    ''' columns under a header. It edits either the data columns or the header columns.
    ''' </summary>
    <ToolboxItem(False)>
    Public Class ReportDataTableMatrixControl
        Inherits ReportItemControl

        Public Enum EditModes
            DataColumns = 0
            HeaderColumns = 1
        End Enum

        Public Overrides ReadOnly Property ReportItemControlType As ReportItemControlTypes
            Get
                Return ReportItemControlTypes.DataTableMatrix
            End Get
        End Property

        ''' <summary>
        ''' Which columns the matrix edits.
        ''' </summary>
        Public Property DataColumnEditMode As EditModes

        ''' <summary>
        ''' The table columns the data columns are chosen from.
        ''' </summary>
        <Browsable(False)>
        Public Property DataColumnColumns As New ReportDataTableColumns()

        ''' <summary>
        ''' The rows of the matrix, each with its data columns.
        ''' </summary>
        <Browsable(False)>
        Public Property DataColumnRows As New List(Of ReportDataTableRow)()

        ''' <summary>
        ''' The header columns of the matrix.
        ''' </summary>
        <Browsable(False)>
        Public Property HeaderColumns As New ReportDataTableColumns()

    End Class

    ''' <summary>
    ''' A row of a data table matrix: a header and the data columns under it.
    ''' </summary>
    <Serializable()>
    Public Class ReportDataTableRow

        Public Property Header As String

        Public Property Hidden As Boolean

        Public Property Columns As New List(Of ReportDataTableDataColumn)()

    End Class

    ''' <summary>
    ''' A report's data tables, found by name.
    ''' </summary>
    <Serializable()>
    Public Class ReportDataTables
        Inherits EngineCollectionBase(Of ReportDataTable)

        ''' <summary>
        ''' Whether a table of that name is in the collection.
        ''' </summary>
        Public Function HasItem(ByVal name As String) As Boolean
            Return Me.Exists(Function(table) table IsNot Nothing AndAlso table.TableName = name)
        End Function

        ''' <summary>
        ''' The table of that name, or Nothing.
        ''' </summary>
        Default Public Overloads ReadOnly Property Item(ByVal name As String) As ReportDataTable
            Get
                Return Me.Find(Function(table) table IsNot Nothing AndAlso table.TableName = name)
            End Get
        End Property

    End Class

End Namespace
