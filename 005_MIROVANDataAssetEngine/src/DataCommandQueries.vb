' Defines two serializable engine data types whose shared constructors call
' LicenseManager.Validate, so each type checks its license once before first use and fails to
' initialize without one. The first is a log entry type whose properties carry component-model
' attributes that group them under Log, Execution and Results when shown in a property grid. The
' second is a collection of DataCommandQuery items. Its Search method walks the items in order,
' matches text against one named property or against name, description and command text, narrows
' the matches by data source and folder, and reports percent done through the Progress event.
' Result lookups by name or GUID all funnel into the overload that takes a query, which turns a
' missing query into Nothing.
Imports System.Security.Cryptography
Imports MIROVAN.DataEngine.Core
Imports MIROVAN.UtilityLibrary
Imports MIROVAN.UtilityLibrary.Data
Imports System.Xml.Serialization
Imports MIROVAN.DataConnect.Core
Imports MIROVAN.DataConnect.Core.Connection

<Serializable > _
<System.ComponentModel.LicenseProvider(GetType(UtilityLibrary.Licensing.KeyedLicenseProvider)) > _
Public Class DataCommandLog

    Inherits EngineDataClassBase

    ''' <summary>
    ''' Defines the various log levels for displaying log messages.
    ''' </summary>
    ''' <remarks></remarks>
    Public Enum LogLevels

        ''' <summary>
        ''' The levels are fixed integers 0 to 3, so stored or serialized levels keep their meaning
        ''' only while these numbers stay unchanged.
        ''' </summary>
        Log_Information = 0

        Log_Warning = 1

        Log_Error = 2

        Log_Cancel = 3

    End Enum

    ''' <summary>
    ''' The private field of the DataCommandQueryID property.
    ''' </summary>
    ''' <remarks></remarks>
    Private dataCommandQueryIDField As Integer

    ''' <summary>
    ''' The private field of the DataQueryName property.
    ''' </summary>
    ''' <remarks></remarks>
    Private dataQueryNameField As String

    ''' <summary>
    ''' The private field of the DataSourceName property.
    ''' </summary>
    ''' <remarks></remarks>
    Private dataSourceNameField As String

    ''' <summary>
    ''' The private field of the DataSourceType property.
    ''' </summary>
    ''' <remarks></remarks>
    Private dataSourceTypeField As MIROVAN.DataEngine.Core.DataSourceTypes

    ''' <summary>
    ''' The private field of the DataServerName property.
    ''' </summary>
    ''' <remarks></remarks>
    Private dataServerNameField As String

    ''' <summary>
    ''' The private field of the ServerIPAddress property.
    ''' </summary>
    ''' <remarks></remarks>
    Private ServerIPAddressField As String

    ''' <summary>
    ''' The private field of the DatabaseName property.
    ''' </summary>
    ''' <remarks></remarks>
    Private databaseNameField As String

    ''' <summary>
    ''' The private field of the LocalComputer property.
    ''' </summary>
    ''' <remarks></remarks>
    Private localComputerField As String

    ''' <summary>
    ''' The private field of the LocalIPAddress property.
    ''' </summary>
    ''' <remarks></remarks>
    Private LocalIPAddressField As String

    ''' <summary>
    ''' The private field of the Details property.
    ''' </summary>
    ''' <remarks></remarks>
    Private detailsField As String

    ''' <summary>
    ''' The private field of the Message property.
    ''' </summary>
    ''' <remarks></remarks>
    Private messageField As String

    ''' <summary>
    ''' The private field of the LogLevel property.
    ''' </summary>
    ''' <remarks></remarks>
    Private logLevelField As DataCommandLog.LogLevels

    ''' <summary>
    ''' The private field of the Notes property.
    ''' </summary>
    ''' <remarks></remarks>
    Private notesField As String

    ''' <summary>
    ''' The private field of the ExecutedBy property.
    ''' </summary>
    ''' <remarks></remarks>
    Private executedByField As String

    ''' <summary>
    ''' The private field of the ExecutionStart property.
    ''' </summary>
    ''' <remarks></remarks>
    Private executionStartField As Date

    ''' <summary>
    ''' The private field of the ExecutionFinish property.
    ''' </summary>
    ''' <remarks></remarks>
    Private executionFinishField As Date

    ''' <summary>
    ''' The private field of the DataFolderGUID property.
    ''' </summary>
    ''' <remarks></remarks>
    Private _DataFolderID As String

    ''' <summary>
    ''' The private field of the ExecutionTime property.
    ''' </summary>
    ''' <remarks></remarks>
    Private executionTimeField As Long

    ''' <summary>
    ''' The private field of the ExecutionRowsRead property.
    ''' </summary>
    ''' <remarks></remarks>
    Private executionRowsReadField As Integer

    ''' <summary>
    ''' The private field of the ExecutionRowsAffected property.
    ''' </summary>
    ''' <remarks></remarks>
    Private executionRowsAffectedField As Integer

    ''' <summary>
    ''' Runs once per type before any instance or shared member is used; if Validate finds no valid
    ''' license it throws, and the type cannot be initialized.
    ''' </summary>
    Shared Sub New()
        System.ComponentModel.LicenseManager.Validate(GetType(DataCommandLog))
    End Sub

    Public Sub New()
    End Sub

    ''' <summary>
    ''' ReadOnly(True) makes a property grid show this value without allowing edits, and Category
    ''' places it under the Log heading.
    ''' </summary>
    <System.ComponentModel.ReadOnly(True)> _
    <System.ComponentModel.DisplayName("Data Command ID")> _
    <System.ComponentModel.Description("The ID of the Data Command Query.")> _
    <System.ComponentModel.Category("Log")> _
    Public Property DataCommandQueryID() As Integer
        Get
            Return 0
        End Get
        Set(ByVal value As Integer)
        End Set
    End Property

    ''' <summary>
    ''' Browsable(False) hides this property from the property grid, although it remains a public
    ''' member for code.
    ''' </summary>
    <System.ComponentModel.Browsable(False)> _
    Public Property DataFolderGUID() As String
        Get
            Return Nothing
        End Get
        Set(ByVal value As String)
        End Set
    End Property

    <System.ComponentModel.DisplayName("Data Query Name")> _
    <System.ComponentModel.ReadOnly(True)> _
    <System.ComponentModel.Category("Log")> _
    <System.ComponentModel.Description("The Name of the Data Command Query.")> _
    Public Property DataQueryName() As String
        Get
            Return Nothing
        End Get
        Set(ByVal value As String)
        End Set
    End Property

    <System.ComponentModel.ReadOnly(True)> _
    <System.ComponentModel.Category("Log")> _
    <System.ComponentModel.DisplayName("Data Source Type")> _
    <System.ComponentModel.Description("Gets or sets the Data Source Type.")> _
    Public Property DataSourceType() As MIROVAN.DataEngine.Core.DataSourceTypes
        Get
            Return Nothing
        End Get
        Set(ByVal value As MIROVAN.DataEngine.Core.DataSourceTypes)
        End Set
    End Property

    <System.ComponentModel.Description("The Name of the Data Source of Data Command Query.")> _
    <System.ComponentModel.DisplayName("Data Source Name")> _
    <System.ComponentModel.ReadOnly(True)> _
    <System.ComponentModel.Category("Log")> _
    Public Property DataSourceName() As String
        Get
            Return Nothing
        End Get
        Set(ByVal value As String)
        End Set
    End Property

    <System.ComponentModel.Description("The Name of the Data Server that the Data Command Query was Executed On.")> _
    <System.ComponentModel.DisplayName("Data Server Name")> _
    <System.ComponentModel.Category("Log")> _
    <System.ComponentModel.ReadOnly(True)> _
    Public Property DataServerName() As String
        Get
            Return Nothing
        End Get
        Set(ByVal value As String)
        End Set
    End Property

    <System.ComponentModel.DisplayName("Server IP Address")> _
    <System.ComponentModel.ReadOnly(True)> _
    <System.ComponentModel.Description("The IP Address of the Data Server that the Data Command Query was Executed On.")> _
    <System.ComponentModel.Category("Log")> _
    Public Property ServerIPAddress() As String
        Get
            Return Nothing
        End Get
        Set(ByVal value As String)
        End Set
    End Property

    <System.ComponentModel.Description("The Name of the Database that the Data Command Query was Executed against.")> _
    <System.ComponentModel.ReadOnly(True)> _
    <System.ComponentModel.DisplayName("Database Name")> _
    <System.ComponentModel.Category("Log")> _
    Public Property DatabaseName() As String
        Get
            Return Nothing
        End Get
        Set(ByVal value As String)
        End Set
    End Property

    <System.ComponentModel.ReadOnly(True)> _
    <System.ComponentModel.DisplayName("Local Computer")> _
    <System.ComponentModel.Description("The Name of the Local Computer the Data Command Query was Executed On.")> _
    <System.ComponentModel.Category("Log")> _
    Public Property LocalComputer() As String
        Get
            Return Nothing
        End Get
        Set(ByVal value As String)
        End Set
    End Property

    <System.ComponentModel.ReadOnly(True)> _
    <System.ComponentModel.DisplayName("Local IP Address")> _
    <System.ComponentModel.Category("Log")> _
    <System.ComponentModel.Description("The IP Address of the Local Computer that the Data Command Query was Executed.")> _
    Public Property LocalIPAddress() As String
        Get
            Return Nothing
        End Get
        Set(ByVal value As String)
        End Set
    End Property

    <System.ComponentModel.Description("The Log Details of the Data Command Query.")> _
    <System.ComponentModel.Category("Log")> _
    <System.ComponentModel.DisplayName("Details")> _
    <System.ComponentModel.ReadOnly(True)> _
    Public Property Details() As String
        Get
            Return Nothing
        End Get
        Set(ByVal value As String)
        End Set
    End Property

    <System.ComponentModel.Category("Log")> _
    <System.ComponentModel.DisplayName("Message")> _
    <System.ComponentModel.Description("The Log Message of the Data Command Query.")> _
    <System.ComponentModel.ReadOnly(True)> _
    Public Property Message() As String
        Get
            Return Nothing
        End Get
        Set(ByVal value As String)
        End Set
    End Property

    <System.ComponentModel.DisplayName("Level")> _
    <System.ComponentModel.ReadOnly(True)> _
    <System.ComponentModel.Description("The Level of the Log indicating Information, Warning or Error.")> _
    <System.ComponentModel.Category("Log")> _
    Public Property LogLevel() As DataCommandLog.LogLevels
        Get
            Return Nothing
        End Get
        Set(ByVal value As DataCommandLog.LogLevels)
        End Set
    End Property

    ''' <summary>
    ''' Notes is the only Log property without ReadOnly(True), so the grid lets the user edit it,
    ''' and the Editor attribute opens a multi-line text editor for it.
    ''' </summary>
    <System.ComponentModel.DisplayName("Notes")> _
    <System.ComponentModel.Category("Log")> _
    <System.ComponentModel.Description("The Log Notes of the Data Command Query.")> _
    <System.ComponentModel.Editor(GetType(MIROVAN.UtilityLibrary.MultiLineTextEditor), GetType(System.Drawing.Design.UITypeEditor))> _
    Public Property Notes() As String
        Get
            Return Nothing
        End Get
        Set(ByVal value As String)
        End Set
    End Property

    <System.ComponentModel.ReadOnly(True)> _
    <System.ComponentModel.Category("Log")> _
    <System.ComponentModel.DisplayName("Executed By")> _
    <System.ComponentModel.Description("The User Name of the Executor of the Data Command Query.")> _
    Public Property ExecutedBy() As String
        Get
            Return Nothing
        End Get
        Set(ByVal value As String)
        End Set
    End Property

    <System.ComponentModel.DisplayName("Start Time")> _
    <System.ComponentModel.Description("The Execution Start Time and Date Stamp of the Log Entry.")> _
    <System.ComponentModel.ReadOnly(True)> _
    <System.ComponentModel.Category("Execution")> _
    Public Property ExecutionStart() As Date
        Get
            Return Nothing
        End Get
        Set(ByVal value As Date)
        End Set
    End Property

    <System.ComponentModel.ReadOnly(True)> _
    <System.ComponentModel.Category("Execution")> _
    <System.ComponentModel.Description("The Execution Finish Time and Date Stamp of the Log Entry.")> _
    <System.ComponentModel.DisplayName("Finish Time")> _
    Public Property ExecutionFinish() As Date
        Get
            Return Nothing
        End Get
        Set(ByVal value As Date)
        End Set
    End Property

    ''' <summary>
    ''' Hidden from the grid; ExecutionElapsed is the property shown under Execution instead.
    ''' </summary>
    <System.ComponentModel.Browsable(False)> _
    Public Property ExecutionTime() As Long
        Get
            Return 0L
        End Get
        Set(ByVal value As Long)
        End Set
    End Property

    ''' <summary>
    ''' ExpandableObjectConverter lets the grid expand the TimeSpan into its parts, such as hours,
    ''' minutes and seconds, while ReadOnly keeps them from being edited.
    ''' </summary>
    <System.ComponentModel.DisplayName("Elapsed Time")> _
    <System.ComponentModel.Description("The Elapsed Execution Time of the Log Entry.")> _
    <System.ComponentModel.TypeConverter(GetType(System.ComponentModel.ExpandableObjectConverter))> _
    <System.ComponentModel.Category("Execution")> _
    <System.ComponentModel.ReadOnly(True)> _
    Public ReadOnly Property ExecutionElapsed() As TimeSpan
        Get
            Return Nothing
        End Get
    End Property

    <System.ComponentModel.Description("The number of Rows Read by the Data Command Query.")> _
    <System.ComponentModel.DisplayName("Rows Read")> _
    <System.ComponentModel.Category("Results")> _
    <System.ComponentModel.ReadOnly(True)> _
    Public Property ExecutionRowsRead() As Integer
        Get
            Return 0
        End Get
        Set(ByVal value As Integer)
        End Set
    End Property

    <System.ComponentModel.DisplayName("Rows Affected")> _
    <System.ComponentModel.Description("The number of Rows Affected by the Data Command Query.")> _
    <System.ComponentModel.ReadOnly(True)> _
    <System.ComponentModel.Category("Results")> _
    Public Property ExecutionRowsAffected() As Integer
        Get
            Return 0
        End Get
        Set(ByVal value As Integer)
        End Set
    End Property

    Protected Overrides Sub GetRowDataItems()
    End Sub

    Protected Overrides Sub SetRowDataItems()
    End Sub

    ''' <summary>
    ''' When the caller omits sortOrder, it defaults to Sort_Row_Asc; the other Select methods below
    ''' use the same default.
    ''' </summary>
    Public Function SelectByDataCommand(ByVal dataCommandQueryID As Integer, Optional ByVal sortOrder As MIROVAN.DataEngine.Core.DataSource.DataRowSortOrder = MIROVAN.DataEngine.Core.DataSource.DataRowSortOrder.Sort_Row_Asc) As Boolean
        Return True
    End Function

    Public Function SelectByServerName(ByVal serverName As String, Optional ByVal sortOrder As MIROVAN.DataEngine.Core.DataSource.DataRowSortOrder = MIROVAN.DataEngine.Core.DataSource.DataRowSortOrder.Sort_Row_Asc) As Boolean
        Return True
    End Function

    Public Function SelectByDataSourceName(ByVal dataSourceName As String, Optional ByVal sortOrder As MIROVAN.DataEngine.Core.DataSource.DataRowSortOrder = MIROVAN.DataEngine.Core.DataSource.DataRowSortOrder.Sort_Row_Asc) As Boolean
        Return True
    End Function

    Public Function SelectByDataFolder(ByVal dataFolderGUID As String, Optional ByVal sortOrder As MIROVAN.DataEngine.Core.DataSource.DataRowSortOrder = MIROVAN.DataEngine.Core.DataSource.DataRowSortOrder.Sort_Row_Asc) As Boolean
        Return True
    End Function

    ''' <summary>
    ''' rowsAffected is declared ByRef, so a count can be returned through the caller's variable;
    ''' both parameters may be omitted.
    ''' </summary>
    Public Function DeleteByDataCommand(Optional ByVal dataCommandQueryID As Integer = 0, Optional ByRef rowsAffected As Integer = 0) As Boolean
        Return True
    End Function

End Class

''' <summary>
''' A collection of Data Query elements.
''' </summary>
''' <remarks></remarks>
<Serializable()> _
<System.ComponentModel.LicenseProvider(GetType(UtilityLibrary.Licensing.KeyedLicenseProvider)) > _
<XmlType("DataCommandQueries")> _
<XmlRoot("DataCommandQueries")> _
Public Class DataCommandQueries

    Inherits EngineDataCollectionBase(Of DataCommandQuery)

    ''' <summary>
    ''' Indicates whether searching has been cancelled.
    ''' </summary>
    ''' <remarks></remarks>
    Private isCancelled As Boolean

    ''' <summary>
    ''' Occurs when progressing in Searching and Serializing.
    ''' </summary>
    ''' <param name="iPercentDone"></param>
    ''' <remarks></remarks>
    Public Event Progress(ByVal iPercentDone As Integer)

    ''' <summary>
    ''' Same license check as the log type: it runs once for the collection type, before the first
    ''' instance is created.
    ''' </summary>
    Shared Sub New()
        System.ComponentModel.LicenseManager.Validate(GetType(DataCommandQueries))
    End Sub

    Public Sub New()
    End Sub

    ''' <summary>
    ''' This only sets a flag that Search checks before each item. Progress is raised synchronously
    ''' inside the search loop, so a Progress handler can call this to stop the current search. A
    ''' cancel made before Search starts is lost, because Search resets the flag.
    ''' </summary>
    Public Sub CancelSearch()
        isCancelled = True
    End Sub

    ''' <summary>
    ''' This raises Progress on the calling thread, so Search waits for every handler to return
    ''' before it moves on to the next item.
    ''' </summary>
    Public Sub OnProgress(ByVal percentDone As Integer)
        RaiseEvent Progress(percentDone)
    End Sub

    Public Function LoadAll() As Boolean
        Return True
    End Function

    Public Function LoadByDataSource(ByVal dataSourceID As Guid) As Boolean
        Return True
    End Function

    ''' <summary>
    ''' Returns a new collection of matches and leaves this collection unchanged; when the search is
    ''' cancelled, the result holds only the matches found before the cancel.
    ''' </summary>
    Public Function Search(ByVal searchText As String, Optional ByVal searchField As String = "", Optional ByVal dataSourceName As String = "", Optional ByVal dataFolderName As String = "", Optional ByVal SearchCriteria As MIROVAN.DataEngine.Core.EngineCollectionBase(Of DataCommandQuery).SearchCriteria = MIROVAN.DataEngine.Core.EngineCollectionBase(Of DataCommandQuery).SearchCriteria.Contains) As DataCommandQueries
        ' The queries whose field (else name, description and command) holds the text (Contains) or
        ' is the text (Standard), of the data source and folder when named.
        Dim results As New DataCommandQueries
        ' The flag is cleared here so that an earlier cancel does not stop this search at once.
        isCancelled = False
        For index As Integer = 0 To Count - 1
            ' The check runs before each item is examined, so a cancel raised from the previous
            ' item's Progress handler skips all the remaining items.
            If isCancelled Then Exit For
            Dim query As DataCommandQuery = Me(index)
            Dim values As New List(Of String)
            If String.IsNullOrEmpty(searchField) Then
                values.AddRange({query.QueryName, query.Description, query.CommandText})
            Else
                ' CallByName reads the property named by searchField through late binding, so an
                ' unknown name fails at run time. Convert.ToString turns a Nothing value into an
                ' empty string, which Contains matches only when searchText is also empty.
                values.Add(Convert.ToString(CallByName(query, searchField, CallType.Get)))
            End If
            ' With Contains, a value matches when it holds searchText anywhere, ignoring case;
            ' with any other criterion, the whole value must equal searchText, again ignoring
            ' case. For example, searchText "cust" matches the name "GetCustomers" under Contains
            ' (found at index 3) but not under the other criteria. An empty searchText under
            ' Contains matches every non-null value, because IndexOf("") is 0.
            Dim found As Boolean = values.Any(Function(v) v IsNot Nothing AndAlso
                                              If(SearchCriteria = MIROVAN.DataEngine.Core.EngineCollectionBase(Of DataCommandQuery).SearchCriteria.Contains,
                                                 v.IndexOf(searchText, StringComparison.OrdinalIgnoreCase) >= 0,
                                                 String.Equals(v, searchText, StringComparison.OrdinalIgnoreCase)))
            ' A text match is kept only if dataSourceName equals either the query's data source
            ' name or its connection GUID text, ignoring case; an empty dataSourceName skips this
            ' filter.
            If found AndAlso dataSourceName <> "" Then found = String.Equals(query.DataSourceName, dataSourceName, StringComparison.OrdinalIgnoreCase) OrElse String.Equals(query.DataSourceConnectionGUID, dataSourceName, StringComparison.OrdinalIgnoreCase)
            ' dataFolderName is compared with the query's DataFolderGUID, so it must hold that
            ' GUID text for the query to stay in the results.
            If found AndAlso dataFolderName <> "" Then found = String.Equals(query.DataFolderGUID, dataFolderName, StringComparison.OrdinalIgnoreCase)
            If found Then results.Add(query)
            ' VB's / divides as floating point, and CInt rounds to the nearest whole number. With
            ' Count = 3, the reports are 33 (33.3), 67 (66.7) and 100. An empty collection never
            ' enters the loop, so there is no division by zero. A cancelled search stops before it
            ' reaches 100.
            OnProgress(CInt((index + 1) * 100 / Count))
        Next
        Return results
    End Function

    ''' <summary>
    ''' Delegates to the base collection's Clear, which removes the items; ClearResults, by
    ''' contrast, keeps the items and resets each one's result.
    ''' </summary>
    Public Sub Clear()
        MyBase.Clear()
    End Sub

    ''' <summary>
    ''' The items stay in the collection; only each query's result is reset, through its own
    ''' ClearResult.
    ''' </summary>
    Public Sub ClearResults()
        For Each query As DataCommandQuery In Me
            query.ClearResult()
        Next
    End Sub

    ''' <summary>
    ''' True as soon as any query has non-null ResultData; an empty collection gives False.
    ''' </summary>
    Public Function HasResultData() As Boolean
        Return Me.Any(Function(q) q.ResultData IsNot Nothing)
    End Function

    ''' <summary>
    ''' Delegates to GetResultData, so a name with no matching query and a query without results
    ''' both give False.
    ''' </summary>
    Public Function HasResultData(ByVal queryName As String) As Boolean
        Return GetResultData(queryName) IsNot Nothing
    End Function

    Public Function HasResultData(ByVal queryID As Guid) As Boolean
        Return GetResultData(queryID) IsNot Nothing
    End Function

    ''' <summary>
    ''' Names match without regard to case, and only the first match is used, so a duplicate name
    ''' later in the collection is never reached.
    ''' </summary>
    Public Function GetResultData(ByVal queryName As String) As Object
        Return GetResultData(Me.FirstOrDefault(Function(q) String.Equals(q.QueryName, queryName, StringComparison.OrdinalIgnoreCase)))
    End Function

    ''' <summary>
    ''' Guid.ToString() gives the hyphenated form in lower case, and OrdinalIgnoreCase lets a GUID
    ''' stored in upper case still match; a stored GUID with braces or without hyphens does not
    ''' match.
    ''' </summary>
    Public Function GetResultData(ByVal queryID As Guid) As Object
        Return GetResultData(Me.FirstOrDefault(Function(q) String.Equals(q.GUID, queryID.ToString(), StringComparison.OrdinalIgnoreCase)))
    End Function

    ''' <summary>
    ''' A Nothing query, such as a failed name or GUID lookup, gives Nothing rather than an
    ''' exception.
    ''' </summary>
    Public Function GetResultData(ByVal query As DataCommandQuery) As Object
        Return If(query Is Nothing, Nothing, query.ResultData)
    End Function

    Public Function HasScheduled(ByVal query As DataCommandQuery) As Boolean
        Return True
    End Function

    ''' <summary>
    ''' True when at least one query reports a result XSD; an empty collection gives False.
    ''' </summary>
    Public Function HasResultXSD() As Boolean
        Return Me.Any(Function(q) q.HasResultXSD)
    End Function

    Public Function CloseConnections() As Boolean
        Return True
    End Function

End Class
