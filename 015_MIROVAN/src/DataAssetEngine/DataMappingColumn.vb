Imports System.Data
Imports System.ComponentModel
Imports System.Xml.Serialization
Imports MIROVAN.UtilityLibrary
Imports MIROVAN.DataReportEngine.ReportDataTabling
Imports MIROVAN.DataReportEngine.ReportSharedQuery
Imports MIROVAN.UtilityLibrary.WidelyUsedString

Namespace DataAssetEngine

    ''' <summary>
    ''' a class to house the Data Mapping Column in the Data Asset Engine
    ''' </summary>
    <Serializable()> _
    Public Class DataMappingColumn
        Inherits EngineClassBase

        ''' <summary>
        ''' a constructor for the DataMappingColumn Class
        ''' </summary>
        Public Sub New()

            ' Run the InitialiseProperties Function
            InitialiseProperties()

        End Sub

        ''' <summary>
        ''' a constructor for the DataMappingColumn Class
        ''' </summary>
        ''' <param name="mvarName"></param>
        ''' <param name="mvarDataExpression"></param>
        Public Sub New(mvarName As String, mvarDataExpression As String)

            ' Chains to the parameterless constructor, which runs InitialiseProperties, so
            ' ColumnIndex is never Nothing after either constructor.
            Me.New
            Name = mvarName
            Me.Expression = New DataExpression With {.Content = mvarDataExpression}

        End Sub

        ''' <summary>
        ''' Creates only ColumnIndex. Expression, Formatting, HeaderExpression and HeaderFormatting
        ''' stay Nothing until a caller or deserialisation assigns them, so code reading them must
        ''' allow for Nothing.
        ''' </summary>
        Private Sub InitialiseProperties()

            ' Data
            _ColumnIndex = New DataItemIndex

        End Sub

#Region "Data Properties"

        ''' <summary>
        ''' Hidden from the property grid but, unlike the XmlIgnore members below, still written and
        ''' read by XML serialisation.
        ''' </summary>
        Private _TableName As String

        ''' <summary>
        ''' the String containing the Table Name
        ''' </summary>
        <Browsable(False)> _
        Public Overridable Property TableName() As String
            Get
                Return _TableName
            End Get
            Set(mvarValue As String)
                _TableName = mvarValue
            End Set
        End Property

        ''' <summary>
        ''' Runtime state only: XmlIgnore keeps it out of XML output and Browsable(False) hides it
        ''' from the grid. It is not restored when a column is loaded, so it must be set again
        ''' before use.
        ''' </summary>
        Private _RowIndex As Int32
        ''' <summary>
        ''' a Property exposing the current row index
        ''' </summary>
        <Browsable(False), XmlIgnore()> Protected Friend Overridable Property RowIndex() As Int32
            Get
                Return _RowIndex
            End Get
            Set(mvarRowIndex As Int32)
                _RowIndex = mvarRowIndex
            End Set
        End Property

        ''' <summary>
        ''' Runtime state like RowIndex; after loading it is Nothing until assigned.
        ''' </summary>
        Private _FieldData As String
        ''' <summary>
        ''' a Property exposing the current field data
        ''' </summary>
        <XmlIgnore(), Browsable(False)> Protected Friend Overloads Property FieldData() As String
            Get
                Return _FieldData
            End Get
            Set(mvarFieldData As String)
                _FieldData = mvarFieldData
            End Set
        End Property

        ''' <summary>
        ''' Nothing in this class creates the list, so FieldTotal is Nothing until a caller assigns
        ''' one; totals can only be added after that.
        ''' </summary>
        Private _FieldTotal As List(Of Decimal)
        ''' <summary>
        ''' a Property providing Column Totals
        ''' </summary>
        <XmlIgnore(), Browsable(False)> Protected Friend Overloads Property FieldTotal() As List(Of Decimal)
            Get
                Return _FieldTotal
            End Get
            Set(mvarFieldTotal As List(Of Decimal))
                _FieldTotal = mvarFieldTotal
            End Set
        End Property

        ''' <summary>
        ''' Stores a reference to the caller's DataSet; assigning it does not copy the data, so
        ''' later changes to that DataSet are seen here.
        ''' </summary>
        Private _DataSet As Data.DataSet
        ''' <summary>
        ''' a Property exposing the current data set
        ''' </summary>
        <XmlIgnore(), Browsable(False)> Protected Friend Overloads Property DataSet() As System.Data.DataSet
            Get
                Return _DataSet
            End Get
            Set(mvarDataSet As System.Data.DataSet)
                _DataSet = mvarDataSet
            End Set
        End Property

        ''' <summary>
        ''' Stores a reference to the caller's row, not a copy, and is not kept in XML output.
        ''' </summary>
        Private _DataRow As Data.DataRow
        ''' <summary>
        ''' a Property exposing the current data row
        ''' </summary>
        <XmlIgnore(), Browsable(False)> Protected Friend Overloads Property DataRow() As System.Data.DataRow
            Get
                Return _DataRow
            End Get
            Set(mvarDataRow As System.Data.DataRow)
                _DataRow = mvarDataRow
            End Set
        End Property

        ''' <summary>
        ''' a Property exposing the data context
        ''' </summary>
        <XmlIgnore(), Browsable(False)> Protected Friend Overloads Property DataContext() As Boolean = True

#End Region

#Region "Data Column Properties"
        ''' <summary>
        ''' Starts True, so a new column is enabled and an XML document without an Enabled value
        ''' loads an enabled column.
        ''' </summary>
        Private _FieldEnabled As Boolean = True

        ''' <summary>
        ''' a Get, Let Property Exposing whether the Column is Enabled
        ''' </summary>
        <Description("Enables or Disables the Data Table Mapping Column.")> _
        <DisplayName("Enabled")> _
        <Category("Data Column")> _
        Public Overloads Property Enabled() As Boolean
            Get
                Return _FieldEnabled
            End Get
            Set(mvarValue As Boolean)
                _FieldEnabled = mvarValue
            End Set
        End Property

        ''' <summary>
        ''' a private string containing the Column Name
        ''' </summary>
        Private _MappingColumnName As String
        ''' <summary>
        ''' a Public Get, Let Property Exposing the Column Name
        ''' </summary>
        <TypeConverterAttribute(GetType(DataTableColumnsList))> _
        <Category("Data Column")> _
        <Description("The Name of the Data Table Mapping Column.")> _
        <DisplayName("Name")> _
        Public Overloads Property Name() As String
            Get
                ' Nothing until set; no default name is derived from the table or the expression.
                Return _MappingColumnName
            End Get
            Set(mvarValue As String)
                _MappingColumnName = mvarValue
            End Set
        End Property

#Region "Data Expression"

        ''' <summary>
        ''' a Get, Let Property Exposing the Column Expression
        ''' </summary>
        <Description("The Expression for the Data Table Mapping Column.")> _
        <DisplayName("Expression")> _
        <Category("Data Column")> _
        Public Property Expression() As DataExpression

#End Region

#Region "Data Formatting"

        ''' <summary>
        ''' a Get, Let Property Exposing the Value Formatting
        ''' </summary>
        <DisplayName("Formatting")> _
        <Description("The Data Format for the Data Table Mapping Column.")> _
        <Category("Data Column")> _
        Public Property Formatting() As DataColumnFormat

#End Region

#Region "Data Index"

        ''' <summary>
        ''' a Get, Let Property Exposing the Value Indexing
        ''' </summary>
        <DisplayName("Indexing")> _
        <Category("Data Column")> _
        <Description("The option to Display an Index for the Data Table Mapping Column.")> _
        Public Property ColumnIndex() As DataItemIndex

#End Region

        ''' <summary>
        ''' an Enumeration Outlining the Different Output Values of a Column
        ''' </summary>
        Public Enum OutputValues
            ''' <summary>
            ''' Data = 0 is the enum default, so a column whose OutputValue is never set outputs
            ''' Data. Keep the explicit numbers when adding members, since any stored numeric value
            ''' maps back through them.
            ''' </summary>
            Data = 0
            Evaluate = 1
        End Enum

        ''' <summary>
        ''' a Get, Let Property Exposing the Output Value
        ''' </summary>
        <Description("The Data Table Mapping Column Output Value.")> _
        <DisplayName("Column Value")> _
        <Category("Data Output")> _
        Public Overloads Property OutputValue() As OutputValues

        ''' <summary>
        ''' a Get, Let Property Exposing the Distinct Count
        ''' </summary>
        <Description("The Data Table Column Distinct Count.")> _
        <Category("Data Data")> _
        <DisplayName("Distinct Count")> _
        Public Overloads Property DistinctCount() As Boolean

        ''' <summary>
        ''' a Get, Let Property Exposing the Row Null Action
        ''' </summary>
        <Description("The Data Row Null Action Output Data Row if Null by Default.")> _
        <Category("Data Data")> _
        <DisplayName("Row Null Action")> _
        Public Overloads Property DataRowNullAction() As DataRowNullActions

#End Region

#Region "Data Column Header"

        ''' <summary>
        ''' Starts at 0 and is hidden from the grid, so only code sets it. Columns never given an
        ''' Order all share 0 and tie.
        ''' </summary>
        Private _Order As Int32
        ''' <summary>
        ''' specify the order of the mapping field when generating a Report
        ''' </summary>
        <Browsable(False)> _
        Public Property Order() As Int32
            Get
                Return _Order
            End Get
            Set(mvarOrder As Int32)
                _Order = mvarOrder
            End Set
        End Property

        ''' <summary>
        ''' Nothing until set; code producing a header must allow for a missing title.
        ''' </summary>
        Private _FieldHeaderTitle As String
        ''' <summary>
        ''' a Get, Let Property Exposing the Columns Header Title
        ''' </summary>
        <Category("Data Column Header")> _
        <Description("The Data Table Mapping Column Header Text.")> _
        <DisplayName("Header Text")> _
        <Editor(GetType(System.ComponentModel.Design.MultilineStringEditor), GetType(System.Drawing.Design.UITypeEditor))> _
        Public Property HeaderText() As String
            Get
                Return _FieldHeaderTitle
            End Get
            Set(mvarValue As String)
                _FieldHeaderTitle = mvarValue
            End Set
        End Property

#Region "Data Header Formatting"

        ''' <summary>
        ''' a Get, Let Property Exposing the Header Formatting
        ''' </summary>
        <Description("The Data Formatting for the Data Table Mapping Column Header.")> _
        <DisplayName("Formatting")> _
        <Category("Data Column Header")> _
        Public Property HeaderFormatting() As DataColumnFormat

#End Region

#Region "Data Header Expression"

        ''' <summary>
        ''' a Get, Let Property Exposing the Header Expression
        ''' </summary>
        <DisplayName("Expression")> _
        <Description("The Expression for the Data Table Mapping Column Header.")> _
        <Category("Data Column Header")> _
        Public Property HeaderExpression() As DataExpression

#End Region

#End Region

#Region "Data Field"

        ''' <summary>
        ''' Edited in the grid through DataQueryEditor. The setter stores the text as given, with no
        ''' check against QueryType or QueryContext.
        ''' </summary>
        Private _Query As String

        ''' <summary>
        ''' a string containing the query for the field
        ''' </summary>
        <Category("Data Field")> _
        <Description("The Content of the Field Query.")> _
        <Editor(GetType(DataQueryEditor), GetType(System.Drawing.Design.UITypeEditor))> _
        <DisplayName("Query")> _
        Public Overloads Property Query() As String
            Get
                Return _Query
            End Get
            Set(value As String)
                _Query = value
            End Set
        End Property

        ''' <summary>
        ''' Until set, this holds the QueryTypes member whose value is 0.
        ''' </summary>
        Private _QueryType As QueryTypes
        ''' <summary>
        ''' the Type of the Query
        ''' </summary>
        <Description("The Type of the Query as either XQuery or Python.")> _
        <Category("Data Field")> _
        <DisplayName("Query Type")> _
        Public Overloads Property QueryType() As QueryTypes
            Get
                Return _QueryType
            End Get
            Set(value As QueryTypes)
                _QueryType = value
            End Set
        End Property

        ''' <summary>
        ''' Until set, this holds the DataTableContexts member whose value is 0.
        ''' </summary>
        Private _QueryContext As DataMapping.DataTableContexts
        ''' <summary>
        ''' a Get, Let Property Exposing the Query Context
        ''' </summary>
        <DisplayName("Query Context")> _
        <Description("The Context of the Data Table Mapping Column for a Query.")> _
        <Category("Data Field")> _
        Public Overloads Property QueryContext() As DataMapping.DataTableContexts
            Get
                Return _QueryContext
            End Get
            Set(value As DataMapping.DataTableContexts)
                _QueryContext = value
            End Set
        End Property

#End Region

        ''' <summary>
        ''' a Passthrough to clear data
        ''' </summary>
        Public Sub ClearData()

        End Sub

    End Class

End Namespace
