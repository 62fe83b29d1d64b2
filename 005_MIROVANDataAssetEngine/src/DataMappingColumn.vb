Imports MIROVAN.DataReportEngine.ReportDataTabling
Imports MIROVAN.DataReportEngine.ReportSharedQuery
Imports System.ComponentModel
Imports System.ComponentModel.Design
Imports System.Drawing.Design
Imports System.Xml.Serialization

''' <summary>
''' The Data Table Mapping Column
''' </summary>
<Serializable()>
Public Class DataMappingColumn
    Inherits UtilityLibrary.EngineClassBase

    ''' <summary>
    ''' This field holds the RowIndex value. It is not the backing store of the public
    ''' ColumnIndex property, which is a separate DataItemIndex setting.
    ''' </summary>
    Private m_columnIndex As Integer
    Private m_name As String
    Private m_enabled As Boolean = True
    Private m_outputValue As String
    Private m_outputDescription As String
    Private m_fieldText As String
    Private m_fieldTotal As List(Of Decimal)
    Private m_fieldData As DataSet
    Private m_dataRow As DataRow
    Private m_dataContext As Boolean
    Private m_dataExpression As DataExpression
    Private m_cellFormat As DataColumnFormat
    Private m_columnFormat As DataItemIndex
    Private m_columnOutputValue As OutputValues
    Private m_useOutput As Boolean = True
    Private m_columnRowNullAction As DataRowNullActions
    Private m_orderPy As Integer
    Private m_headerText As String
    Private m_headerFormat As DataColumnFormat
    Private m_headerExpression As DataExpression
    Private m_querySearchExpression As String
    Private m_queryType As QueryTypes
    Private m_queryContext As DataMapping.DataTableContexts

    '* A Data Table Column
    Public Sub New()
        ' Enabled is an auto-property, and its backing field starts as False, not as
        ' m_enabled. Setting it here keeps new columns enabled. XmlSerializer also builds
        ' columns through this constructor, so a saved definition with no Enabled element
        ' still loads as enabled.
        Enabled = True
    End Sub

    '* A Data Table Column, setting the Name and Expression
    Public Sub New(ByVal columnName As String, ByVal expression As String)
        ' This overload must also set Enabled, because constructor overloads don't chain here.
        ' Without it, columns built by name would start disabled.
        Enabled = True
        Name = columnName
        Me.Expression = New DataExpression With {.Content = expression}
    End Sub

    Private Sub Dispose()
    End Sub

#Region "Properties"

    ''' <summary>
    ''' Gets or sets the Name of the Data Table Column.
    ''' </summary>
    ''' <value>Table Name as a String</value>
    ''' <returns>String.</returns>
    <Browsable(False)>
    Public Overridable Property TableName As String

    '* The Index of the Row
    <XmlIgnore>
    <Browsable(False)>
    Protected Friend Overridable Property RowIndex As Integer
        Get
            ' RowIndex is XmlIgnore, so it is only run-time state. It reads back as 0 after a
            ' definition is loaded, until it is set again.
            Return m_columnIndex
        End Get
        Set(value As Integer)
            m_columnIndex = value
        End Set
    End Property

    '* The Data of the Row
    <XmlIgnore>
    <Browsable(False)>
    Protected Friend Property FieldData As String

    '* The Totals of the Field
    <XmlIgnore>
    <Browsable(False)>
    Protected Friend Property FieldTotal As List(Of Decimal)

    '* The Data of the Row
    <XmlIgnore>
    <Browsable(False)>
    Protected Friend Property DataSet As DataSet

    '* The Data of the Row
    <Browsable(False)>
    <XmlIgnore>
    Protected Friend Property DataRow As DataRow

    '* Use Data for Output as Data Row, otherwise Index if False
    <Browsable(False)>
    <XmlIgnore>
    Protected Friend Property DataContext As Boolean

    ''' <summary>
    ''' Gets or sets if the Column is enabled.
    ''' </summary>
    ''' <value>Boolean Value.</value>
    ''' <returns>Boolean Value.</returns>
    <Category("Data Column")>
    <DisplayName("Enabled")>
    <Description("Enables or Disables the Data Table Mapping Column.")>
    Public Property Enabled As Boolean

    ''' <summary>
    ''' Gets or sets the Name or Header for the Column if no Header Expression.
    ''' </summary>
    ''' <value>ColumnName as a String.</value>
    ''' <returns>String.</returns>
    <DisplayName("Name")>
    <Category("Data Column")>
    <TypeConverter(GetType(DataTableColumnsList))>
    <Description("The Name of the Data Table Mapping Column.")>
    Public Property Name As String

    ''' <summary>
    ''' The Expression for the Data Column.
    ''' </summary>
    ''' <value>DataExpression.</value>
    ''' <returns>DataExpression.</returns>
    <DisplayName("Expression")>
    <Description("The Expression for the Data Table Mapping Column.")>
    <Category("Data Column")>
    Public Property Expression As DataExpression

    ''' <summary>
    ''' Gets or sets the Column Data Format.
    ''' </summary>
    ''' <value>DataColumnFormat</value>
    ''' <returns>DataColumnFormat</returns>
    <DisplayName("Formatting")>
    <Category("Data Column")>
    <Description("The Data Format for the Data Table Mapping Column.")>
    Public Property Formatting As DataColumnFormat

    ''' <summary>
    ''' Enables a column for Indexing.
    ''' </summary>
    ''' <value>DataItemIndex.</value>
    ''' <returns>DataItemIndex.</returns>
    <DisplayName("Indexing")>
    <Description("The option to Display an Index for the Data Table Mapping Column.")>
    <Category("Data Column")>
    Public Property ColumnIndex As DataItemIndex

    ''' <summary>
    ''' Gets or sets the Output Behaviour of the Column.
    ''' </summary>
    ''' <value>OutputValues Enumeration.</value>
    ''' <returns>OutputValues Enumeration.</returns>
    <DisplayName("Column Value")>
    <Description("The Data Table Mapping Column Output Value.")>
    <Category("Data Output")>
    Public Property OutputValue As OutputValues

    ''' <summary>
    ''' Gets or sets the Count of Distinct Values in the Column.
    ''' </summary>
    ''' <value>Boolean value.</value>
    ''' <returns>Boolean value.</returns>
    <DisplayName("Distinct Count")>
    <Category("Data Data")>
    <Description("The Data Table Column Distinct Count.")>
    Public Property DistinctCount As Boolean

    ''' <summary>
    ''' Gets or sets the Action for a Null Data Row.
    ''' </summary>
    ''' <value>DataRowNullActions Enumeration</value>
    ''' <returns>DataRowNullActions Enumeration</returns>
    <Category("Data Data")>
    <DisplayName("Row Null Action")>
    <Description("The Data Row Null Action Output Data Row if Null by Default.")>
    Public Property DataRowNullAction As DataRowNullActions

    '* The Order of the Column
    <Browsable(False)>
    Public Property Order As Integer

    ''' <summary>
    ''' Gets or sets the Column Header Text.
    ''' </summary>
    ''' <value>String.</value>
    ''' <returns>String.</returns>
    <Category("Data Column Header")>
    <Description("The Data Table Mapping Column Header Text.")>
    <Editor(GetType(MultilineStringEditor), GetType(UITypeEditor))>
    <DisplayName("Header Text")>
    Public Property HeaderText As String

    ''' <summary>
    ''' Gets or sets the Column Header Format.
    ''' </summary>
    ''' <value>DataColumnFormat</value>
    ''' <returns>DataColumnFormat</returns>
    <DisplayName("Formatting")>
    <Category("Data Column Header")>
    <Description("The Data Formatting for the Data Table Mapping Column Header.")>
    Public Property HeaderFormatting As DataColumnFormat

    ''' <summary>
    ''' Gets or sets the Column Header Expression.
    ''' </summary>
    ''' <value>DataExpression</value>
    ''' <returns>DataExpression</returns>
    <Category("Data Column Header")>
    <DisplayName("Expression")>
    <Description("The Expression for the Data Table Mapping Column Header.")>
    Public Property HeaderExpression As DataExpression

    ''' <summary>
    ''' Gets or sets the Content of the Field Query.
    ''' </summary>
    ''' <value>String.</value>
    ''' <returns>String.</returns>
    <Category("Data Field")>
    <Description("The Content of the Field Query.")>
    <DisplayName("Query")>
    <Editor(GetType(DataQueryEditor), GetType(UITypeEditor))>
    Public Property Query As String

    ''' <summary>
    ''' Gets or sets the Query Type for the Field.
    ''' </summary>
    ''' <value>QueryTypes Enumeration</value>
    ''' <returns>QueryTypes Enumeration</returns>
    <Category("Data Field")>
    <DisplayName("Query Type")>
    <Description("The Type of the Query as either XQuery or Python.")>
    Public Property QueryType As QueryTypes

    ''' <summary>
    ''' Gets or sets the Context of the Column for a Query.
    ''' </summary>
    ''' <value>DataTableContexts Enumeration</value>
    ''' <returns>DataTableContexts Enumeration</returns>
    <DisplayName("Query Context")>
    <Description("The Context of the Data Table Mapping Column for a Query.")>
    <Category("Data Field")>
    Public Property QueryContext As DataMapping.DataTableContexts

#End Region

#Region "Public Methods"

    '* Clears the Field Data.
    Public Sub ClearData()
    End Sub

#End Region

    '* The Output Values of the Column
    Public Enum OutputValues As Integer
        ''' <summary>
        ''' Data is 0, so a column whose OutputValue was never set uses Data. XmlSerializer
        ''' writes enum members by name, so renaming a member stops saved definitions from
        ''' reading back. Changing the numbers only matters where the value is kept as an
        ''' Integer.
        ''' </summary>
        Data = 0
        Evaluate = 1
    End Enum

End Class

''' <summary>
''' The Query property uses this editor through its Editor attribute, so the property grid calls
''' it whenever Query is edited.
''' </summary>
Public Class DataQueryEditor
    Inherits UITypeEditor

    ''' <summary>
    ''' The style returned here decides whether the property grid shows a modal button, a
    ''' drop-down, or no editor for Query. If it returns None, EditValue is never called.
    ''' </summary>
    Public Overloads Overrides Function GetEditStyle(ByVal context As System.ComponentModel.ITypeDescriptorContext) As UITypeEditorEditStyle
    End Function

    ''' <summary>
    ''' The object returned here becomes the new Query value. Returning the incoming value
    ''' leaves Query as it was.
    ''' </summary>
    Public Overloads Overrides Function EditValue(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal provider As System.IServiceProvider, ByVal value As Object) As Object
    End Function
End Class
