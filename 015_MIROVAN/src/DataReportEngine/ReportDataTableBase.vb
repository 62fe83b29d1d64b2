Imports System.ComponentModel
Imports System.Data
Imports System.Xml.Serialization
Imports MIROVAN.GenericDataFilter
Namespace DataReportEngine
''' <summary>
''' A Generic Report Data Table.
''' </summary>
<Serializable(), XmlRoot("ReportDataTableBase"), XmlType("ReportDataTableBase")> _
Public Class ReportDataTableBase

    Inherits ReportTableBase

    ''' <summary> 
    ''' Releases the Report Data Table resources.
    ''' </summary>
    ''' <remarks></remarks>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)

    End Sub

#Region "DataSource"

    ''' <summary> 
    ''' The Data Table Data Source reference.
    ''' </summary>
    ''' <remarks></remarks>
    Private _DataSource As ReportDataSource

    ''' <summary> 
    ''' Indicates whether the Data Table Data Source is available.
    ''' </summary>
    ''' <remarks></remarks>
    <XmlIgnore(), Browsable(False)> _
    Protected Friend ReadOnly Property DataSourceOK() As Boolean
        Get
            ' This getter returns True only when _DataSource has been set.
            Return Me._DataSource IsNot Nothing
        End Get
    End Property

    ''' <summary> 
    ''' The Data Table Data Source context.
    ''' </summary>
    ''' <remarks></remarks>
    <XmlIgnore(), Browsable(False)> _
    Public Overloads ReadOnly Property DataSource() As ReportDataSource
        Get
            ' There is no setter and _DataSource is Private, so only this class assigns it. The
            ' property is XmlIgnore, so the data source is not written to or read from the XML
            ' form.
            Return Me._DataSource
        End Get
    End Property

#End Region

#Region "TableName"

    ''' <summary> 
    ''' The Name of the Data Table used in the Data Source Context.
    ''' </summary>
    ''' <remarks></remarks>
    <TypeConverter(GetType(DataTablesList)), DisplayName("Table Name"), Category("Report Data"), Description("The Name of the Data Table used in the Data Source Context.")> _
    Public Property TableName() As String

#End Region

#Region "DataMapping"

    ''' <summary> 
    ''' The Data Source Mapping for the Report Data Table.
    ''' </summary>
    ''' <remarks></remarks>
    <DisplayName("Data Mapping"), Category("Report Data"), Description("The Data Source Mapping for the Report Data Table.")> _
    Public Property DataMapping As ReportDataSourceItem

#End Region

#Region "DataFilter"

    ''' <summary> 
    ''' The Data Filter for the Report Data Table.
    ''' </summary>
    ''' <remarks></remarks>
    <DisplayName("Data Filter"), Category("Report Filtering"), Description("The Data Filter for the Report Data Table.")> _
    Public Property DataFilter As ReportDataTableFilter

#End Region

#Region "ColumnHeaders"

    ''' <summary> 
    ''' Enables the Column Headers for the Report Data Table.
    ''' </summary>
    ''' <remarks></remarks>
    <TypeConverter(GetType(ReportDataTableCellPropertiesConverter)), Editor(GetType(ReportDataTableCellEditor), GetType(Drawing.Design.UITypeEditor)), _
    DisplayName("Column Headers"), Category("Report Data Table"), Description("Enables the Column Headers for the Report Data Table.")> _
    Public Property ColumnHeaders() As ReportDataTableCell

#End Region

#Region "ColumnTotals"

    ''' <summary> 
    ''' Enables a Column Total Row for the Report Data Table.
    ''' </summary>
    ''' <remarks></remarks>
    <TypeConverter(GetType(ReportDataTableCellPropertiesConverter)), Editor(GetType(ReportDataTableCellEditor), GetType(Drawing.Design.UITypeEditor)), _
    DisplayName("Column Totals"), Category("Report Data Table"), Description("Enables a Column Total Row for the Report Data Table.")> _
    Public Property ColumnTotals() As ReportDataTableCell

#End Region

#Region "OutputType"

    ''' <summary> 
    ''' The Output Type as HTML, Text or CSV Content.
    ''' </summary>
    ''' <remarks></remarks>
    <DisplayName("Output Type"), Category("Report Table"), Description("The Output Type as HTML, Text or CSV Content.")> _
    Public Property OutputType() As Report.OutputTypes

#End Region

#Region "ZeroRows"

    ''' <summary> 
    ''' The Data Table Zero Rows Action Options.
    ''' </summary>
    ''' <remarks></remarks>
    Public Enum ZeroRowsActions As Integer
        ''' <summary>
        ''' Output is 0, so a table whose ZeroRowsAction was never set, or is absent from the XML,
        ''' carries Output. Keep the numbers stable, because binary serialization of this
        ''' Serializable class stores the enum as its integer value.
        ''' </summary>
        Output = 0
        ''' <summary>
        ''' Ignore must stay 1 for the same reason: saved binary settings would otherwise read back
        ''' as a different action.
        ''' </summary>
        Ignore = 1
    End Enum

    ''' <summary> 
    ''' The Data Table Zero Rows Action.
    ''' </summary>
    ''' <remarks></remarks>
    <DisplayName("Zero Rows Action"), Category("Report Data Table"), Description("The Data Table Zero Rows Action.")> _
    Public Property ZeroRowsAction() As ReportDataTableBase.ZeroRowsActions

#End Region

#Region "XSLT"

    ''' <summary> 
    ''' The Extensible Stylesheet Language Transformations (XSLT) for the Report Data.
    ''' </summary>
    ''' <remarks></remarks>
    <DisplayName("XSLT"), Category("Report Data"), Description("The Extensible Stylesheet Language Transformations (XSLT) for the Report Data.")> _
    Public Property XSLT() As ReportXSLT

#End Region

#Region "DataTable"

    ''' <summary> 
    ''' The Report Data Table CLR DataTable Object Data.
    ''' </summary>
    ''' <remarks></remarks>
    <Browsable(False), XmlIgnore()> _
    Public ReadOnly Property DataTable() As DataTable

    ''' <summary> 
    ''' Clears the Data Table Data Filter.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub ClearFilter()

    End Sub

    ''' <summary> 
    ''' Returns the Report Data Table CLR DataTable Object.
    ''' </summary>
    ''' <remarks></remarks>
    Public Function GetDataTable() As DataTable
        If Me.Report Is Nothing Then Return Nothing
        _DataTable = GetDataTable(TryCast(Me.Report.DataSource, DataSet), Me.TableName)
        Return _DataTable
    End Function

#End Region

#Region "LoadDataRows"

    ''' <summary> 
    ''' Loads Data Table Rows to the Cached Data Row Collection.
    ''' </summary>
    ''' <remarks></remarks>
    Public Function LoadDataRows(Optional ByVal Tag As String = "") As List(Of DataRow)
        Return GetDataRows(Tag)
    End Function

    ''' <summary> 
    ''' Loads the Data Table Rows.
    ''' </summary>
    ''' <remarks></remarks>
    Public Function GetDataRows(Optional ByVal Tag As String = "") As List(Of DataRow)
        Dim table As DataTable = GetDataTable()
        If table Is Nothing Then Return New List(Of DataRow)
        Return table.Rows.Cast(Of DataRow)().ToList()
    End Function

#End Region

#Region "LoadDistinctValues"

    ''' <summary> 
    ''' Loads the Distinct Column Wise Data Column List of Values to the Cached Data Row Collection.
    ''' </summary>
    ''' <remarks></remarks>
    Public Function LoadDistinctValues(ByVal Column As String, ByVal Tag As String) As ArrayList

    End Function

    ''' <summary> 
    ''' Gets the Distinct Column Wise Data Column List of Values.
    ''' </summary>
    ''' <remarks></remarks>
    Public Function GetDistinctValues(ByVal Column As String, ByVal Tag As String) As ArrayList

    End Function

#End Region

#Region "GetDataTable"

    ''' <summary> 
    ''' Gets the Report Data Table Object as a System.Data.DataTable, referencing the Data Table Name in the Data Set passed in.
    ''' </summary>
    ''' <remarks></remarks>
    Public Shared Function GetDataTable(ByVal DataSet As DataSet, ByVal TableName As String) As DataTable
        If DataSet Is Nothing OrElse DataSet.Tables.Count = 0 Then Return Nothing
        If String.IsNullOrEmpty(TableName) Then Return DataSet.Tables(0)
        If DataSet.Tables.Contains(TableName) Then Return DataSet.Tables(TableName)
        Return Nothing
    End Function

    ''' <summary> 
    ''' Gets a Formatted String Value for the Data Table.
    ''' </summary>
    ''' <remarks></remarks>
    Public Function ToFormatted(ByVal Name As String, ByVal Tag As String, Optional ByVal Encode As Boolean = True) As String

    End Function

    ''' <summary> 
    ''' Gets a Formatted String Value for the Data Table.
    ''' </summary>
    ''' <remarks></remarks>
    Public Function ToFormatted(ByVal Name As String, ByVal Formatting As ReportFieldFormatting, ByVal Format As ReportDataFormats, Optional ByVal Encode As Boolean = True) As String

    End Function

    ''' <summary> 
    ''' Gets a Formatted String Value for the Data Table.
    ''' </summary>
    ''' <remarks></remarks>
    Public Function ToFormatted(ByVal Name As String, ByVal Formatting As ReportFieldFormatting, ByVal Format As String, Optional ByVal Encode As Boolean = True) As String

    End Function

    ''' <summary> 
    ''' Gets a Formatted String Value for the Data Table.
    ''' </summary>
    ''' <remarks></remarks>
    Public Function ToFormatted(ByVal Name As String, ByVal Format As ReportDataFormats, Optional ByVal Encode As Boolean = True) As String

    End Function

#End Region

#Region "SetReport"

    ''' <summary> 
    ''' Sets the Report Object Reference after Serialization.
    ''' </summary>
    ''' <param name="Report"></param>
    ''' <remarks></remarks>
    Public Overrides Sub SetReport(ByVal Report As Report)
        MyBase.SetReport(Report)
    End Sub

#End Region

#Region "SetParent"

    ''' <summary> 
    ''' Sets the Report Data Table Parent Reference after Serialization.
    ''' </summary>
    ''' <remarks></remarks>
    Public Overrides Sub SetParent(ByVal Parents As ReportBase)
        MyBase.SetParent(Parents)
    End Sub

#End Region

#Region "SetNamespace"

    ''' <summary> 
    ''' Sets the Report Data Table Namespace.
    ''' </summary>
    ''' <remarks></remarks>
    Public Overrides Sub SetNamespace(ByVal [Namespace] As String)

    End Sub

#End Region

#Region "SetItem"

    ''' <summary> 
    ''' Sets the Current Report Item in the Hierarchy.
    ''' </summary>
    ''' <param name="Report">The current Report Document</param>
    ''' <param name="Item">Sets the Report Item reference.</param>
    ''' <remarks></remarks>
    Public Overloads Overrides Sub SetItem(Report As Report, Item As ReportBase)

    End Sub

    ''' <summary> 
    ''' Sets the Current Report Item in the Hierarchy.
    ''' </summary>
    ''' <param name="Report">The current Report Document</param>
    ''' <param name="Parent">Sets the Parent Container reference.</param>
    ''' <param name="Item">Sets the Report Item reference.</param>
    ''' <remarks></remarks>
    Public Overloads Overrides Sub SetItem(Report As Report, Parent As ReportBase, Item As Object)

    End Sub

#End Region

End Class
End Namespace
