' Runs one data command against a database or a data file and keeps the result as a DataSet, with
' XML, XSD, JSon and CSV text made from it. Execute resets the state, checks the command, opens
' the source through DoLoadDataSource and runs the command in DoExecuteCommand. Database commands
' go through DataAccessLayer; for file sources the file is read into a data set and
' SelectDataCommand evaluates an XPath or a restricted SELECT over it. Every failure goes through
' DoDataSetError into the shared status m_value, which HasError, ExecuteError and Execute's result
' read. After a run, WriteDataOutputs, GetHTMLReport and GetRSSFeed work from the stored result.
' Option Compare Text makes the file's string comparisons with = and <> case-insensitive.
Option Compare Text

Imports MIROVAN.DataEngine.Core
Imports System.Xml.Serialization

Imports System.Web
Imports MIROVAN.DirReader
Imports Abot

Imports SCS = System.ComponentModel
Imports SXS = System.Xml.Serialization

    ''' <summary>
    ''' The XML names are fixed so serialized queries keep the element name DataCommandQuery.
    ''' Run-time state carries XmlIgnore, and the other state members are read-only, so the
    ''' serializer writes only the settings inherited from DataQuery.
    ''' </summary>
    <Serializable()> _
    <XmlRoot("DataCommandQuery")> _
    <XmlType("DataCommandQuery")> _
    Public Class DataCommandQuery
        Inherits DataQuery

#Region "Members"

        Private m_commandtext As String

        ''' <summary>
        ''' The source type set by the constructor or by SetRowDataItems. It decides whether Check
        ''' validates the command's syntax and which error DoLoadDataSource reports.
        ''' </summary>
        Private m_datasource As MIROVAN.DataEngine.Core.DataSourceTypes

        Private m_parameters As Boolean
        Private m_hasparameters As Boolean
        Private m_connection As Boolean

        Private m_head As Boolean

        Private m_commandtimeout As Boolean

        Private m_webcrawler As Boolean
        Private m_xslttransform As Boolean

        ''' <summary>
        ''' The raw text of the last data file read by LoadDataObject. DataRaw and GetDataRaw expose
        ''' it, and ClearResult drops it.
        ''' </summary>
        Private m_initial As String
        Private m_referer As Boolean


        ''' <summary>
        ''' Nothing (Date.MinValue) until Execute stamps it. StartTime reads it, and ClearExecute
        ''' puts it back to Nothing.
        ''' </summary>
        Private m_start As Date
        ''' <summary>
        ''' Set at the end of every Execute, whether the run succeeded or failed. HasExecuted reads
        ''' it, and ClearExecute puts it back to Nothing.
        ''' </summary>
        Private m_Finish As Date
        Private m_elapsed As System.TimeSpan
        ''' <summary>
        ''' The status log: UpdateExecuteStatus appends one line per status. It is Nothing after the
        ''' parameterless constructor until the first status or an Initialize or ClearExecute call.
        ''' </summary>
        Private m_message As System.Text.StringBuilder
        ''' <summary>
        ''' HasWarning reads this field and ClearExecute empties it.
        ''' </summary>
        Private m_warning As String
        ''' <summary>
        ''' The result texts are filled by DoLoadResult and emptied by ClearResultStrings.
        ''' </summary>
        Private m_xqueryresults As String
        Private m_xsltresults As String
        Private m_xmlresults As String
        Private m_schemaresults As String
        Private m_jsonresults As String
        Private m_csvresults As String

        ''' <summary>
        ''' Set by CancelExecute and reported by Cancelled. ClearExecute resets it at the start of
        ''' each Execute.
        ''' </summary>
        Private m_cancelled As Boolean
        Private m_connectionobject As DataSourceConnection
        Private m_dataLinkType As DataSourceConnection.DataLinkTypes


        Private m_DataType As DataStore.ResourceSources
        Private m_DataTypes As DataSourceConnection.DataRawTypes
        Private m_TypeKinds As String
        Private m_XQueryUri As String
        Private m_Simple As Boolean

        Private m_R As MIROVAN.DataReportEngine.Reporting

        Private m_urihelper As DataEngine.Core.InetTransfer
        Private m_DataSet As DataFileStream

        Private m_DirReader As DirReader.DirToXML

        Private m_DataClass As DataEngine.Core.DataClass
        Private m_SiteURI As String
        Private WithEvents WebCrawler As Abot.Crawler.PoliteWebCrawler

        Private m_webcraler As DataWebCrawler
        Private m_webScraper As DataURIHelper.DataWebScraperBuilder
        Private m_pagelinks As List(Of String)
        Private m_imagelinks As List(Of String)
        Private m_WebPages As List(Of MIROVAN.DataReportEngine.WebPage)

        Private m_pageCounter As Integer
        Private m_startURL As String
        Private m_resultsXMLFormat As DataURIHelper.DataXMLBuilderSchema.XMLDataTypes
        Private m_resultsXMLdata As Boolean

        ''' <summary>
        ''' The source opened by the latest DoLoadDataSource call. Each call replaces it with a new
        ''' DataSource, so connection details always describe the last attempt.
        ''' </summary>
        Private m_resultsDSC As DataEngine.Core.DataSource
        ''' <summary>
        ''' Typed Object, but every reader in this class uses TryCast to DataSet. Any other value
        ''' counts as no result: zero rows, no XML and no reports.
        ''' </summary>
        Private m_resultsdata As Object


        ''' <summary>
        ''' The current ExecuteStatus. It is Nothing after the parameterless constructor. Otherwise
        ''' it is one of the shared states (Ready, Executing, Completed) or an error status built by
        ''' DoDataSetError.
        ''' </summary>
        Private m_value As ExecuteStatus

#End Region '****************************************************************************************************************************************************

#Region "Properties"

        ''' <summary>
        ''' Raised by UpdateExecuteStatus for every status line, on the calling thread. The line
        ''' itself is passed as the PropertyName.
        ''' </summary>
        Public Event ExecuteProgress(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs)
        <SXS.XmlIgnore()> _
        <System.ComponentModel.Browsable(False)> _
        Public Property ExecuteState As ExecuteStatus
            Get
                Return m_value
            End Get
            Set(value As ExecuteStatus)
                m_value = value
            End Set
        End Property

        ''' <summary>
        ''' Raised once at the end of every Execute, after the result texts and counters are
        ''' updated, whether the run succeeded or failed.
        ''' </summary>
        Public Event Executed(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs)

        <SXS.XmlIgnore()>
        <System.ComponentModel.Browsable(False)>
        Public Property ResultData As Object
            Get
                Return m_resultsdata
            End Get
            Set(value As Object)
                m_resultsdata = value
            End Set
        End Property

        <SXS.XmlIgnore()>
        <System.ComponentModel.Browsable(False)>
        Public Property IncludeData As Boolean
            Get
                Return True
            End Get
            Set(value As Boolean)
            End Set
        End Property

        <SXS.XmlIgnore()>
        <System.ComponentModel.Browsable(False)>
        Public Property ResultSource As DataEngine.Core.DataSource
            Get
                Return m_resultsDSC
            End Get
            Set(value As DataEngine.Core.DataSource)
                m_resultsDSC = value
            End Set
        End Property

        <SXS.XmlIgnore()>
        <System.ComponentModel.Browsable(False)>
        Public Property ResultXMLType As DataURIHelper.DataXMLBuilderSchema.XMLDataTypes
            Get
                Return Nothing
            End Get
            Set(value As DataURIHelper.DataXMLBuilderSchema.XMLDataTypes)
            End Set
        End Property


        <System.ComponentModel.Browsable(False)>
        <SXS.XmlIgnore()>
        Public Property DataRaw As String
            Get
                Return m_initial
            End Get
            Set(value As String)
                m_initial = value
            End Set
        End Property

        ''' <summary>
        ''' True once DoLoadResult has stored the schema of a DataSet result.
        ''' </summary>
        <SXS.XmlIgnore()>
        <System.ComponentModel.Browsable(False)>
        Public ReadOnly Property HasResultXSD As Boolean
            Get
                Return Not String.IsNullOrEmpty(m_schemaresults)
            End Get
        End Property


        <SXS.XmlIgnore()>
        <System.ComponentModel.Browsable(False)>
        Public Property StatusIcon As String
            Get
                Return Nothing
            End Get
            Set(value As String)
            End Set
        End Property

        <SXS.XmlIgnore()>
        <System.ComponentModel.Browsable(False)>
        Public Property StatusText As String
            Get
                Return Nothing
            End Get
            Set(value As String)
            End Set
        End Property

        <SXS.XmlIgnore()>
        <System.ComponentModel.Browsable(False)>
        Public ReadOnly Property StatusMessage As String
            Get
                ' The status lines collected since the last reset. Each line ends with a newline,
                ' because UpdateExecuteStatus uses AppendLine.
                Return If(m_message Is Nothing, Nothing, m_message.ToString)
            End Get
        End Property


        <SXS.XmlIgnore()>
        <System.ComponentModel.Browsable(False)>
        Public ReadOnly Property HasError As Boolean
            Get
                ' The Nothing test covers the parameterless constructor, which leaves m_value
                ' unset. Within this class, only DoDataSetError builds a status with the Error
                ' code.
                Return m_value IsNot Nothing AndAlso m_value.Code = ExecuteStatus.StatusCodes.Error
            End Get
        End Property

        <SXS.XmlIgnore()>
        <System.ComponentModel.Browsable(False)>
        Public ReadOnly Property HasWarning As Boolean
            Get
                Return Not String.IsNullOrEmpty(m_warning)
            End Get
        End Property

        <SXS.XmlIgnore()>
        <System.ComponentModel.Browsable(False)>
        Public ReadOnly Property ExecuteError As String
            Get
                ' The Details of the error status, which DoDataSetError fills with the innermost
                ' exception's message.
                Return If(HasError, m_value.Details, Nothing)
            End Get
        End Property

#Region "Source Properties"

        <SXS.XmlIgnore()>
        <System.ComponentModel.Browsable(False)>
        Public ReadOnly Property DataLinkType() As DataSourceConnection.DataLinkTypes
            Get
                Return Nothing
            End Get
        End Property

        <System.ComponentModel.Browsable(False)>
        <SXS.XmlIgnore()>
        Public ReadOnly Property ResultDataType() As MIROVAN.DataEngine.Core.DataSourceTypes
            Get
                ' The source type from m_datasource. GetRowDataItems stores it under this
                ' property's name.
                Return m_datasource
            End Get
        End Property

#End Region


#End Region


        ''' <summary>
        ''' Closing the last opened source ends a database connection that is still in use. The flag
        ''' stays set for Cancelled until ClearExecute.
        ''' </summary>
        Public Overrides Sub CancelExecute()
            m_cancelled = True
            If m_resultsDSC IsNot Nothing Then m_resultsDSC.Close()
        End Sub

#Region "Constructor"

        ''' <summary>
        ''' The serializer uses this constructor. It does not call Initialize, so m_value and
        ''' m_message remain Nothing, and HasError and UpdateExecuteStatus allow for both.
        ''' </summary>
        Public Sub New()
            MyBase.New()

        End Sub


        ''' <summary>
        ''' The type and connection string are everything DoLoadDataSource needs to open the source
        ''' later. Initialize starts the query in the Ready state with an empty log.
        ''' </summary>
        Public Sub New(ByVal dataSourceType As MIROVAN.DataEngine.Core.DataSourceTypes, ByVal connectionString As String)
            MyBase.New()

            m_datasource = dataSourceType
            Me.ConnectionString = connectionString
            Initialize()
        End Sub


        Public Sub New(ByVal linkType As DataSourceConnection.DataLinkTypes)
            MyBase.New()

            Initialize()

        End Sub


#End Region

#Region "INI"


        <System.ComponentModel.DisplayName("Parameters")>
        <SXS.XmlIgnore()>
        <SCS.Category("Data Connection")>
        <SCS.ReadOnly(True)>
        Public ReadOnly Property ResultConnection As System.Data.Common.DbConnection
            Get
                ' The DbConnection of the last opened source. After DoExecuteCommand it has
                ' already been closed again by the Finally block.
                Return If(m_resultsDSC Is Nothing, Nothing, m_resultsDSC.DBConnection)
            End Get
        End Property

        <SXS.XmlIgnore()>
        <System.ComponentModel.Browsable(False)>
        Public ReadOnly Property DataSourceConnection As DataSourceConnection
            Get
                Return Nothing
            End Get
        End Property

        <SXS.XmlIgnore()>
        <System.ComponentModel.Category("Data Connection")>
        <System.ComponentModel.ReadOnly(True)>
        <System.ComponentModel.DisplayName("Connection Time")>
        <System.ComponentModel.Description("The Connection Time of the Data Command Query Data Source.")>
        Public ReadOnly Property ConnectionTime As System.DateTime
            Get
                ' With no source opened yet, the If gives Nothing, which as a DateTime is
                ' DateTime.MinValue.
                Return If(m_resultsDSC Is Nothing, Nothing, m_resultsDSC.ConnectionTime)
            End Get
        End Property


        <System.ComponentModel.Category("Data Connection")>
        <System.ComponentModel.ReadOnly(True)>
        <System.ComponentModel.Description("Indicates the Connection State of the Data Command Query Data Source.")>
        <System.ComponentModel.DisplayName("Connection State")>
        Public ReadOnly Property ConnectionState As String
            Get
                ' Reports Closed until a source exists. The enum's name is returned, such as
                ' "Open" or "Closed".
                Return If(m_resultsDSC Is Nothing, System.Data.ConnectionState.Closed, m_resultsDSC.ConnectionState).ToString
            End Get
        End Property

        <SXS.XmlIgnore()>
        <System.ComponentModel.Browsable(False)>
        Public ReadOnly Property Cancelled As Boolean
            Get
                Return m_cancelled
            End Get
        End Property

        <System.ComponentModel.Category("Execution Details")>
        <System.ComponentModel.ReadOnly(True)>
        <System.ComponentModel.DisplayName("Has Executed")>
        <System.ComponentModel.Description("Indicates if the Data Command Query has Executed.")>
        <SXS.XmlIgnore()>
        Public ReadOnly Property HasExecuted As Boolean
            Get
                ' Relies on m_Finish being Nothing (MinValue) until the end of an Execute. A
                ' failed run counts as executed.
                Return m_Finish <> Nothing
            End Get
        End Property


        <System.ComponentModel.Category("Execution Details")>
        <System.ComponentModel.ReadOnly(True)>
        <System.ComponentModel.DisplayName("Is Busy")>
        <System.ComponentModel.Description("Indicates if the Data Command Query is currently Busy.")>
        <SXS.XmlIgnore()>
        Public ReadOnly Property IsBusy As Boolean
            Get
                ' Same as IsExecuting.
                Return IsExecuting
            End Get
        End Property


        <System.ComponentModel.Category("Execution Details")>
        <System.ComponentModel.ReadOnly(True)>
        <System.ComponentModel.DisplayName("Is Executing")>
        <System.ComponentModel.Description("Indicates if the Data Command Query is currently Executing.")>
        <SXS.XmlIgnore()>
        Public ReadOnly Property IsExecuting As Boolean
            Get
                ' True from the start of Execute until its outcome is set, or between
                ' SetBusy(True) and SetBusy(False).
                Return m_value = ExecuteStatus.Executing
            End Get
        End Property

        <System.ComponentModel.Category("Execution Details")>
        <System.ComponentModel.ReadOnly(True)>
        <System.ComponentModel.DisplayName("Start Time")>
        <System.ComponentModel.Description("The Execution Start Time of the Data Command Query.")>
        <SXS.XmlIgnore()>
        Public ReadOnly Property StartTime As String
            Get
                ' An empty string before any run. Otherwise CStr formats the date in the current
                ' culture, and a zero time part prints as a date alone.
                Return If(m_start = Nothing, "", CStr(m_start))
            End Get
        End Property


        <System.ComponentModel.Category("Execution Details")>
        <System.ComponentModel.ReadOnly(True)>
        <System.ComponentModel.DisplayName("Finish Time")>
        <System.ComponentModel.Description("The Execution Finish Time of the Data Command Query.")>
        <SXS.XmlIgnore()>
        Public ReadOnly Property FinishTime As String
            Get
                Return If(m_Finish = Nothing, "", CStr(m_Finish))
            End Get
        End Property

        <System.ComponentModel.Category("Execution Details")>
        <System.ComponentModel.TypeConverter(GetType(System.ComponentModel.ExpandableObjectConverter))>
        <System.ComponentModel.ReadOnly(True)>
        <System.ComponentModel.DisplayName("Elapsed Time")>
        <System.ComponentModel.Description("The Execution Time Elapsed for the Data Command Query from Start to Finsh.")>
        <SXS.XmlIgnore()>
        Public ReadOnly Property ElapsedTime As System.TimeSpan
            Get
                ' Finish minus start of the last Execute. For example, 10:00:00 to 10:00:02.5
                ' gives 2.5 seconds. It is zero after ClearExecute.
                Return m_elapsed
            End Get
        End Property


        <System.ComponentModel.Category("Execution Details")>
        <System.ComponentModel.ReadOnly(True)>
        <System.ComponentModel.DisplayName("Row Count")>
        <System.ComponentModel.Description("The Number of Rows returned for the Data Command Query Results.")>
        <SXS.XmlIgnore()>
        Public ReadOnly Property ResultRows As Integer
            Get
                ' Only the first table is counted. A result with tables of 5 and 3 rows reports 5,
                ' and a missing or empty data set reports 0.
                Dim ds As DataSet = TryCast(m_resultsdata, DataSet)
                If ds Is Nothing OrElse ds.Tables.Count = 0 Then Return 0
                Return ds.Tables(0).Rows.Count
            End Get
        End Property


        <SXS.XmlIgnore()>
        <System.ComponentModel.Browsable(False)>
        Public ReadOnly Property ResultXML As String
            Get
                Return m_xmlresults
            End Get
        End Property

        <SXS.XmlIgnore()>
        <System.ComponentModel.Browsable(False)>
        Public ReadOnly Property ResultXSD As String
            Get
                Return m_schemaresults
            End Get
        End Property


        <SXS.XmlIgnore()>
        <System.ComponentModel.Browsable(False)>
        Public ReadOnly Property ResultJSon As String
            Get
                Return m_jsonresults
            End Get
        End Property

        <SXS.XmlIgnore()>
        <System.ComponentModel.Browsable(False)>
        Public ReadOnly Property ResultCSV As String
            Get
                Return m_csvresults
            End Get
        End Property

        ''' <summary>
        ''' The query's row values add its source type to those of DataQuery.
        ''' </summary>
        Protected Overrides Sub GetRowDataItems()
            ' The base row values come first, then the source type under the key "ResultDataType".
            MyBase.GetRowDataItems()
            Items(NameOf(ResultDataType)) = m_datasource
        End Sub

        Protected Overrides Sub SetRowDataItems()
            MyBase.SetRowDataItems()
            ' Reads the source type back, with the current value as the default when the row has
            ' none.
            m_datasource = GetRowDataValue(NameOf(ResultDataType), m_datasource)
        End Sub

        ''' <summary>
        ''' Gives a fresh log and the Ready state. The typed constructors call it, and ClearExecute
        ''' does the same work.
        ''' </summary>
        Public Sub Initialize()
            m_message = New System.Text.StringBuilder
            m_value = ExecuteStatus.Ready
        End Sub

#End Region

#Region "Methods"

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)

        End Sub

        ''' <summary>
        ''' Drops the result and all execution state, leaving only the query's settings.
        ''' </summary>
        Public Sub Clear()
            ClearResult()
            ClearExecute()
        End Sub

        ''' <summary>
        ''' Drops the raw file text and all derived strings together with the data, so none of them
        ''' can outlive a new run.
        ''' </summary>
        Public Sub ClearResult()
            m_resultsdata = Nothing
            m_initial = Nothing
            ClearResultStrings()
        End Sub

        Public Sub ClearResultStrings()
            m_xmlresults = Nothing
            m_schemaresults = Nothing
            m_jsonresults = Nothing
            m_csvresults = Nothing
            m_xqueryresults = Nothing
            m_xsltresults = Nothing
        End Sub

        ''' <summary>
        ''' Resets everything Execute measures or reports. Execute calls it first, so every run
        ''' starts from Ready with an empty log.
        ''' </summary>
        Public Sub ClearExecute()
            m_cancelled = False
            m_warning = Nothing
            m_start = Nothing
            m_Finish = Nothing
            m_elapsed = TimeSpan.Zero
            m_message = New System.Text.StringBuilder
            m_value = ExecuteStatus.Ready
        End Sub

        Public Sub ClearFilters()

        End Sub

        ''' <summary>
        ''' Switches only the state between Executing and Ready. Times and the log stay as they are.
        ''' </summary>
        Public Sub SetBusy(Optional ByVal busy As Boolean = True)

            m_value = If(busy, ExecuteStatus.Executing, ExecuteStatus.Ready)

        End Sub

        Public Function Validate() As Boolean

            ' Checks the query's own command, because Check falls back to GetDataCommand when
            ' given no text.
            Return Check()
        End Function

        Public Overrides Function GetDataName() As String

            Return QueryName
        End Function

        Public Function GetServerName() As String

            ' The Location of the last opened source, or Nothing before any open.
            Return If(m_resultsDSC Is Nothing, Nothing, m_resultsDSC.Location)
        End Function

        Public Function Check(Optional ByVal commandText As String = "") As Boolean
            ' The command (the given one, else the query's own) must be there, and on a file
            ' source it must read as a SELECT or an XPath expression.
            Dim command As String = If(String.IsNullOrEmpty(commandText), GetDataCommand(), commandText)
            ' The error of an earlier Check or Execute does not stand for this one.
            If HasError Then m_value = ExecuteStatus.Ready
            Try
                If String.IsNullOrWhiteSpace(command) Then Throw New ArgumentException("The Data Command Text is empty.")
                ' File sources, including Dir_To_XML, are evaluated by SelectDataCommand, so only
                ' its two forms are accepted. A database command is checked only for being
                ' non-blank.
                If DataProcessing.IsDataFile(m_datasource) OrElse m_datasource = DataEngine.Core.DataSourceTypes.Dir_To_XML Then
                    ' A leading slash means XPath. Compile throws on bad syntax, and the Catch
                    ' below turns that into an error status.
                    If command.TrimStart.StartsWith("/") Then
                        System.Xml.XPath.XPathExpression.Compile(command.Trim)
                    ElseIf Not m_SelectCommand.IsMatch(command) Then
                        Throw New ArgumentException("The Data Command is not a valid SELECT or XPath expression: " & command)
                    End If
                End If
            Catch ex As Exception
                ' Every rejection goes through DoDataSetError, so a False result always comes with
                ' HasError and an ExecuteError message.
                DoDataSetError(ex)
                Return False
            End Try
            Return True
        End Function

#End Region

#Region "Functions"

        Public Function Test(Optional ByVal e As Boolean = False) As Boolean

            ' The query's data source is opened and closed again.
            ClearExecute()
            ' A failed open has already recorded its error inside DoLoadDataSource. ClearExecute
            ' above ensures no earlier error is reported instead.
            Dim opened As Boolean = DoLoadDataSource()
            If opened Then m_resultsDSC.Close()
            Return opened
        End Function

        Private Sub GetDataConnection()

        End Sub

        Public Function LoadDataConnection() As Boolean


            ' Unlike Test, this leaves the source open for the caller, reachable through
            ' ResultConnection.
            Return DoLoadDataSource()
        End Function


        Private Function LoadDataObject(Optional ByVal e As Boolean = False) As Boolean

            ' The data file of the query's source is read into a data set.
            Dim processing As New DataProcessing
            ' DataProcessing reads the file named by the connection string for the given source
            ' type. On failure, its Exception becomes the error status and the result stays
            ' Nothing.
            If Not processing.TryLoadDataFile(m_datasource, ConnectionString) Then
                DoDataSetError(processing.Exception)
                Return False
            End If
            ' Both the raw text and the parsed data set are kept, so DataRaw shows what the data
            ' set was built from.
            m_initial = processing.DataRaw
            m_resultsdata = processing.DataResult
            Return True
        End Function

        Private Sub DoSetXMLDocName()

        End Sub

        Private Sub DoGetNamespace()

        End Sub

        Private Function GetResultSchemaType() As Boolean
            Return True
        End Function


        Private Function GetCommandText(ByVal e As String, ByVal p As String, ByVal s As Boolean, ByVal x As Boolean) As String


            Return Nothing


        End Function

        Private Function GetResultDatasetCommand(ByVal e As String, ByVal p As String, ByVal s As Boolean, ByVal x As Boolean, Optional ByVal yy As Boolean = False) As String


            Return Nothing

        End Function


        Private Function GetQuery(ByVal commandText As String) As String

            ' Nothing becomes an empty string. Whitespace is trimmed first, then trailing
            ' semicolons, so "SELECT * FROM t;;  " becomes "SELECT * FROM t".
            Return If(commandText, String.Empty).Trim.TrimEnd(";"c)
        End Function


        ''' <summary>
        ''' A SELECT on a file source: columns (or *, DISTINCT), FROM the table (the file's name), WHERE
        ''' and ORDER BY in the data column expression syntax.
        ''' </summary>
        Private Shared ReadOnly m_SelectCommand As New System.Text.RegularExpressions.Regex(
            "^\s*SELECT\s+(?<distinct>DISTINCT\s+)?(?<columns>.+?)\s+FROM\s+(?<from>\S+)(?:\s+WHERE\s+(?<where>.+?))?(?:\s+ORDER\s+BY\s+(?<order>.+?))?\s*;?\s*$",
            System.Text.RegularExpressions.RegexOptions.IgnoreCase Or System.Text.RegularExpressions.RegexOptions.Singleline)

        ''' <summary>
        ''' The rows of the data set that the command selects: an XPath expression (starting with /)
        ''' over its XML, or a SELECT on one of its tables.
        ''' </summary>
        Friend Shared Function SelectDataCommand(ByVal input As DataSet, ByVal commandText As String) As DataSet
            ' The same normalization as GetQuery, so a trailing semicolon never reaches the XPath
            ' compiler or the table name.
            Dim command As String = If(commandText, String.Empty).Trim.TrimEnd(";"c)
            If command.StartsWith("/") Then
                Dim xml As New System.Xml.XmlDocument
                ' XPath runs over the data set's own XML. The data set name is the root element
                ' and each row is an element named after its table.
                xml.LoadXml(input.GetXml)
                Dim found As New System.Text.StringBuilder("<Results>")
                ' Selected elements are copied whole. Other nodes, such as attributes or text,
                ' become escaped Value elements so the wrapper stays well-formed XML.
                For Each node As System.Xml.XmlNode In xml.SelectNodes(command)
                    found.Append(If(TypeOf node Is System.Xml.XmlElement, node.OuterXml, "<Value>" & System.Security.SecurityElement.Escape(node.Value) & "</Value>"))
                Next
                found.Append("</Results>")
                Dim results As New DataSet("Results")
                ' ReadXml infers the result's tables and columns from the collected fragments, so
                ' the shape of the result follows the shape of the selected nodes.
                results.ReadXml(New IO.StringReader(found.ToString))
                Return results
            End If
            Dim m As System.Text.RegularExpressions.Match = m_SelectCommand.Match(command)
            ' Check applies the same pattern, but this method is Friend Shared and re-checks the
            ' command for callers that skip Check.
            If Not m.Success Then Throw New ArgumentException("The Data Command is not a valid SELECT or XPath expression: " & command)
            ' Quotes, brackets and the extension are dropped from the FROM name, so "[people.csv]"
            ' looks for a table named "people".
            Dim name As String = IO.Path.GetFileNameWithoutExtension(m.Groups("from").Value.Trim("[]`'""".ToCharArray))
            ' An unknown name falls back to the first table, because a single-file data set
            ' usually holds one table under a name of its own. A FROM name that matches nothing
            ' still selects from the first table.
            Dim table As DataTable = If(input.Tables.Contains(name), input.Tables(name), If(input.Tables.Count > 0, input.Tables(0), Nothing))
            If table Is Nothing Then Throw New ArgumentException("The Data Source holds no table " & name)
            ' WHERE becomes the view's RowFilter and ORDER BY its Sort, both in DataColumn
            ' expression syntax rather than SQL. An absent group gives an empty string, which
            ' means no filter or no sort.
            Dim view As New DataView(table, m.Groups("where").Value, m.Groups("order").Value, DataViewRowState.CurrentRows)
            Dim columns As New List(Of String)
            ' A star alone keeps every column of the table in its own order.
            If m.Groups("columns").Value.Trim = "*" Then
                For Each column As DataColumn In table.Columns
                    columns.Add(column.ColumnName)
                Next
            Else
                ' Items are split on commas and stripped of quotes and brackets. Each one must be
                ' an existing column name, because ToTable throws for any other name, including an
                ' expression or an alias.
                For Each column As String In m.Groups("columns").Value.Split(","c)
                    columns.Add(column.Trim.Trim("[]`""".ToCharArray))
                Next
            End If
            Dim result As New DataSet(input.DataSetName)
            ' DISTINCT maps to ToTable's distinct flag, which drops rows that repeat across the
            ' chosen columns. The table keeps its name inside a data set named like the input.
            result.Tables.Add(view.ToTable(table.TableName, m.Groups("distinct").Success, columns.ToArray))
            Return result
        End Function

        ''' <summary>
        ''' The file an output is written to: the location itself, or for a directory the query's name
        ''' with the extension in it.
        ''' </summary>
        Private Function GetOutputPath(ByVal saveOption As DataQuery.SaveResultOptions, ByVal location As String, ByVal extension As String) As String
            ' For a directory, the file is named after the query. For example, directory "out",
            ' query "Sales" and ".xml" give out\Sales.xml, and an unnamed query gives
            ' DataCommandQuery.xml.
            If saveOption = DataQuery.SaveResultOptions.Data_Output_Directory Then Return IO.Path.Combine(location, If(String.IsNullOrEmpty(QueryName), "DataCommandQuery", QueryName) & extension)
            Return location
        End Function

        Public Function GetDataNamespace() As DataNamespace

            Return Nothing


        End Function


        Public Function GetDataCommand() As String

            ' The command text comes from DataQuery, so Check, Execute and the RSS description all
            ' see the same command.
            Return MyBase.GetCommandText()
        End Function

        Public Function PutDataCommand(ByVal commandText As String) As Boolean

            SetCommandText(commandText)
            Return True
        End Function

        Public Function GetXQuery() As String


            Return Nothing


        End Function

        Public Function GetXSLT() As String

            Return Nothing

        End Function

        Public Function GetPython() As String

            Return Nothing

        End Function

        Public Overrides Function GetDataFiltersXML() As String

            Return Nothing

        End Function

        Public Function GetDataFilters() As DataSetFilters
            ' Returns the filter collection inherited from DataQuery, which ApplyDataFilters uses.
            Return DataFilters
        End Function

        Public Function GetDataDistincts() As DataSetDistincts
            Return DataDistincts
        End Function


        Public Function GetDataRaw() As String

            Return m_initial
        End Function

        Private Sub DoSetResultXMLType()

        End Sub

        Private Sub DoResultSchema()

        End Sub

        Public Function GetResultXSD() As String

            Return m_schemaresults
        End Function


        Private Function GetResultDataXML() As String
            Dim ds As DataSet = TryCast(m_resultsdata, DataSet)
            If ds Is Nothing Then Return Nothing
            ' Renames the result data set itself, not a copy, so later XML and JSon also carry
            ' ResultDataName.
            If Not String.IsNullOrEmpty(ResultDataName) Then ds.DataSetName = ResultDataName
            ' GetXml writes no declaration, so one is prefixed unless OmitXMLDeclaration is set.
            If OmitXMLDeclaration Then Return ds.GetXml
            Return "<?xml version=""1.0"" encoding=""utf-8""?>" & ControlChars.NewLine & ds.GetXml
        End Function

        Private Function GetExportOptions() As Boolean
            Return True
        End Function

        Private Function GetResultDataSource() As Boolean
            Return True
        End Function

        Private Function DoLoadResult(ByVal e As Boolean) As Boolean
            ' The result set as XML, its schema, JSon and CSV.
            Dim ds As DataSet = TryCast(m_resultsdata, DataSet)
            ' A result that is not a DataSet leaves the strings untouched. After Execute's
            ' ClearResult, that means they stay Nothing.
            If ds Is Nothing Then Return False
            m_xmlresults = GetResultDataXML()
            ' The XSD describes the tables and columns of the same data set the XML came from, so
            ' the two files written together match.
            m_schemaresults = ds.GetXmlSchema
            ' Newtonsoft serializes the data set as an object whose properties are the table
            ' names, each holding an array of row objects.
            m_jsonresults = Newtonsoft.Json.JsonConvert.SerializeObject(ds, Newtonsoft.Json.Formatting.Indented)
            ' An empty data set gives an empty CSV instead of passing table-less XML to the
            ' converter.
            m_csvresults = If(ds.Tables.Count = 0, "", DataEngine.Core.DataCSV.XMLToCSV(ds.GetXml))
            Return True
        End Function

        Private Function DoLoadResultData(ByVal e As Boolean) As Boolean
            Return True
        End Function

        Public Function ApplyDataFilters() As Boolean

            ' The query's data filters on its result tables.
            Dim ds As DataSet = TryCast(m_resultsdata, DataSet)
            ' Returns False with nothing changed when there is no DataSet result or no filter
            ' collection.
            If ds Is Nothing OrElse DataFilters Is Nothing Then Return False
            ' The filters build a new data set that replaces the result. The texts are not rebuilt
            ' here, which is why Execute filters before DoLoadResult.
            m_resultsdata = DataFilters.GetDataSet(ds)
            Return True
        End Function

        Public Function ApplySelectFilter(ByVal selectFilter As String, Optional ByVal sortOrder As String = "") As Boolean
            Return ApplyDataFilter(New DataSetFilter() With {.SelectFilter = selectFilter, .SortOrder = sortOrder})
        End Function

        Public Function ApplyDataFilter(ByVal filter As DataSetFilter) As Boolean
            Dim ds As DataSet = TryCast(m_resultsdata, DataSet)
            If ds Is Nothing OrElse ds.Tables.Count = 0 Then Return False
            ' An empty TableName targets the first table.
            Dim table As DataTable = If(String.IsNullOrEmpty(filter.TableName), ds.Tables(0), ds.Tables(filter.TableName))
            Dim filtered As DataTable = filter.GetDataTable(table)
            ' The position of the target table is kept, so the filtered table takes its place in
            ' the new set.
            Dim index As Integer = ds.Tables.IndexOf(table)
            Dim result As New DataSet(ds.DataSetName)
            For Each t As DataTable In ds.Tables
                ' The other tables are copied, because a DataTable can belong to only one DataSet
                ' and the originals still belong to ds.
                result.Tables.Add(If(ds.Tables.IndexOf(t) = index, filtered, t.Copy()))
            Next
            m_resultsdata = result
            ' The XML, XSD, JSon and CSV are rebuilt so they follow the filtered result.
            DoLoadResult(False)
            Return True
        End Function


        Public Function Execute(Optional ByVal e As Boolean = False, Optional ByVal p As Boolean = False) As Boolean
            ' The command is checked, the source opened and the command run on it; the result
            ' becomes ResultData (a data set) with its XML, XSD, JSon and CSV, and an error is
            ' kept in ExecuteError.
            ClearResult()
            ' ClearExecute also clears any error from an earlier run, so HasError below reflects
            ' this run only.
            ClearExecute()
            m_start = Now
            m_value = ExecuteStatus.Executing
            OnExecute("Executing " & GetDataName())
            Try
                ' Check runs first, so an invalid command never opens the source. A failed open
                ' records its error and skips the command.
                If Check() AndAlso DoLoadDataSource() Then DoExecuteCommand()
                ' Filters run only after a successful command, and before DoLoadResult, so the
                ' exported texts show the filtered rows.
                If Not HasError AndAlso DataFiltersEnabled Then ApplyDataFilters()
            Catch ex As Exception
                ' Exceptions thrown while running, such as a database error or a bad RowFilter in
                ' a WHERE clause, become the error status instead of leaving Execute.
                DoDataSetError(ex)
            End Try
            m_Finish = Now
            m_elapsed = m_Finish - m_start
            If Not HasError Then
                DoLoadResult(e)
                m_value = ExecuteStatus.Completed
                ' The log ends with a line such as "Completed: 12 Rows", counting only the first
                ' table.
                UpdateExecuteStatus("Completed: " & ResultRows & " Rows")
            Else
                ' A failed run leaves no result, not even the data read before the error.
                ClearResult()
            End If
            ' Failed runs also count, and LastExecutedDate takes the finish time either way.
            ExecutedCount += 1
            LastExecutedDate = m_Finish
            RaiseEvent Executed(Me, New System.ComponentModel.PropertyChangedEventArgs("Executed"))
            ' The result matches HasError, so False always leaves the reason in ExecuteError.
            Return Not HasError
        End Function


        Private Sub DoExecuteCommand()
            Dim command As String = GetQuery(GetDataCommand())
            ' A database source runs the SQL on its own connection. Any other source is treated as
            ' a data file and read again by LoadDataObject.
            If m_resultsDSC.IsDataBase Then
                ' SQL runs on the database over its open connection.
                Dim dal As New DataEngine.Core.DataAccessLayer(m_resultsDSC.DBConnection.CreateCommand())
                dal.DataSourceType = m_datasource
                ' Without a ResultTableName, the result table is called "Table".
                dal.TableName = If(String.IsNullOrEmpty(ResultTableName), "Table", ResultTableName)
                dal.CommandTimeout = CommandTimeout
                Try
                    m_resultsdata = dal.ExecuteDataSet(command)
                Finally
                    ' The connection is closed even when the command throws. The exception then
                    ' reaches Execute's Catch.
                    m_resultsDSC.Close()
                End Try
            ElseIf LoadDataObject() Then
                ' If LoadDataObject fails, it has already recorded the error and the result stays
                ' Nothing.
                m_resultsdata = SelectDataCommand(DirectCast(m_resultsdata, DataSet), command)
            End If
        End Sub

        Private Function DoLoadDataSource() As Boolean

            ' A new DataSource is made on each call, so an earlier source is no longer referenced
            ' here once this runs.
            m_resultsDSC = New DataEngine.Core.DataSource(m_datasource, ConnectionString)
            If m_resultsDSC.Open() Then Return True
            ' A query with no source type gets its own message instead of a failed-open message.
            If m_datasource = DataEngine.Core.DataSourceTypes.None Then
                DoDataSetError(New InvalidOperationException("The Data Command Query has no Data Source."))
            Else
                ' For a database, the message names the location and database name. For a file
                ' source, it names the connection string.
                DoDataSetError(New InvalidOperationException("The Data Source could not be opened: " & If(m_resultsDSC.IsDataBase, m_resultsDSC.Location & " " & m_resultsDSC.Name, ConnectionString)))
            End If
            Return False
        End Function


        Public Sub UpdateExecuteStatus(ByVal status As String)
            ' The log may still be Nothing after the parameterless constructor, so it is created
            ' on first use.
            If m_message Is Nothing Then m_message = New System.Text.StringBuilder
            m_message.AppendLine(status)
            ' Subscribers are called synchronously, after the line is in the log, so StatusMessage
            ' already includes it.
            RaiseEvent ExecuteProgress(Me, New System.ComponentModel.PropertyChangedEventArgs(status))
        End Sub

        Public Sub OnExecute(ByVal status As String)
            ' Same as UpdateExecuteStatus, used for the first line of a run.
            UpdateExecuteStatus(status)
        End Sub

        Private Sub DoDataSetError(ByVal ex As Exception)
            ' GetBaseException reaches the innermost exception, so a wrapped database error
            ' reports its own message.
            Dim message As String = If(ex Is Nothing, "Unknown Error", ex.GetBaseException().Message)
            ' A new status object replaces m_value, making HasError true until ClearExecute,
            ' Check, SetBusy or the ExecuteState setter replaces it.
            m_value = New ExecuteStatus() With {.Status = "Error", .Icon = "Error", .Code = ExecuteStatus.StatusCodes.Error, .Details = message, .Timestamp = Now}
            UpdateExecuteStatus("Error: " & message)
        End Sub

        Private Sub DoRenameSource()

        End Sub


        Private Sub DoExportData()


        End Sub

        Public Function HasOutputData() As Boolean
            ' True when any of the three text outputs is enabled in the inherited settings.
            Return SaveResultXML OrElse SaveResultJSon OrElse SaveResultCSV
        End Function

        Private Sub DoReportResult()

        End Sub

        ''' <summary>
        ''' Writes the texts kept from the last run. After a failed run they are Nothing, and
        ''' File.WriteAllText then writes an empty file.
        ''' </summary>
        Public Sub WriteDataOutputs(Optional ByVal e As Boolean = False)
            If SaveResultXML Then WriteResultDataXML()
            If SaveResultJSon Then WriteResultDataJSon()
            If SaveResultCSV Then WriteResultDataCSV()
        End Sub

        Public Sub WriteResultDataXML()
            IO.File.WriteAllText(GetOutputPath(SaveResultXMLOption, SaveResultXMLLocation, ".xml"), m_xmlresults)
            ' The schema goes next to the XML file, with the same name and an .xsd extension.
            If SaveResultXSD Then IO.File.WriteAllText(IO.Path.ChangeExtension(GetOutputPath(SaveResultXMLOption, SaveResultXMLLocation, ".xml"), ".xsd"), m_schemaresults)
        End Sub

        Public Sub WriteResultDataJSon()
            ' The JSon file uses its own save option and location, independent of the XML
            ' settings.
            IO.File.WriteAllText(GetOutputPath(SaveResultJSonOption, SaveResultJSonLocation, ".json"), m_jsonresults)
        End Sub

        Public Sub WriteResultDataCSV()
            IO.File.WriteAllText(GetOutputPath(SaveResultCSVOption, SaveResultCSVLocation, ".csv"), m_csvresults)
        End Sub

        Public Function GetRSSReportURI() As DataReportEngine.DataURIBuilder

            Return Nothing

        End Function

        Public Sub WriteResultDataRSS()


        End Sub

        Public Function GetHTMLReportURI() As DataReportEngine.DataURIBuilder

            Return Nothing

        End Function

        Public Sub WriteHTMLReport()


        End Sub

        Public Function GetHTMLReport() As String

            ' Each result table becomes an HTML table of the report engine's builder.
            Dim data As DataSet = TryCast(m_resultsdata, DataSet)
            ' Without a DataSet result there is no report.
            If data Is Nothing Then Return Nothing
            Return New DataReportEngine.HTMLReportBuilder().GetHTMLReport(data)

        End Function

        Public Function BuildDRSReport() As String

            Return Nothing

        End Function

        Public Function WriteRSSFeed(ByVal e As String, Optional ByVal p As Boolean = True) As String

            Return Nothing

        End Function

        Public Sub WriteRSSXSLT(ByVal e As String)

        End Sub

        Public Function GetRSSFeed(Optional ByVal e As Boolean = True) As String

            ' An RSS 2.0 channel named after the query with one item per row of the first result
            ' table: its first column is the item's title, all its columns its description. No
            ' XSLT file is written (WriteRSSXSLT), so the feed names no style sheet.
            Dim data As DataSet = TryCast(m_resultsdata, DataSet)
            If data Is Nothing OrElse data.Tables.Count = 0 Then Return Nothing
            Dim table As DataTable = data.Tables(0)
            ' Invariant culture keeps numbers and dates the same on every machine. A DBNull value
            ' becomes an empty string.
            Dim text As Func(Of Object, String) = Function(v) Convert.ToString(v, System.Globalization.CultureInfo.InvariantCulture)
            ' The channel title is QueryName, or else the table name. The description is
            ' Description, or else the command text. lastBuildDate is UTC in RFC 1123 form.
            Dim channel As New XElement("channel", New XElement("title", If(String.IsNullOrEmpty(QueryName), table.TableName, QueryName)),
                                        New XElement("description", If(Description, CommandText)), New XElement("lastBuildDate", Now.ToUniversalTime().ToString("r")))
            For Each row As DataRow In table.Rows
                ' A row with Name=Ann and Age=30 gives the title "Ann" and the description "Name:
                ' Ann; Age: 30". A table with no columns gives an empty title.
                channel.Add(New XElement("item", New XElement("title", If(table.Columns.Count = 0, "", text(row(0)))),
                                         New XElement("description", String.Join("; ", table.Columns.Cast(Of DataColumn).Select(Function(c) c.ColumnName & ": " & text(row(c)))))))
            Next
            ' XDocument.ToString writes no XML declaration, so the text starts at the rss element.
            Return New XDocument(New XElement("rss", New XAttribute("version", "2.0"), channel)).ToString()

        End Function

        Public Sub WriteSharedReport()


        End Sub


        Public Function MigrateData(Optional ByVal e As Boolean = False) As Boolean

            Return True

        End Function

        Public Sub WriteLog(Optional ByVal e As String = "", Optional ByVal p As String = "", Optional ByVal s As DataCommandLog.LogLevels = DataCommandLog.LogLevels.Log_Information)

        End Sub

        Public Sub WriteLog(ByVal e As String, ByVal p As String, ByVal s As DataCommandLog.LogLevels, ByVal x As Date, ByVal y As Date)


        End Sub

        Public Function GetExecutionData() As String

            Return Nothing

        End Function


#End Region

#Region "Select-Filters"

        Public Function SelectByDataFolder(ByVal e As String) As Boolean

            Return True

        End Function


        Public Function SelectByDataFolder(ByVal e As Guid) As Boolean

            Return True

        End Function

        Public Function SelectByDataSourceConnection(ByVal e As Guid) As Boolean

            Return True

        End Function

        Public Function DeleteByDataFolder(ByVal e As Guid) As Boolean

            Return True

        End Function

        Public Function DeleteByDataFolder(ByVal e As String) As Boolean


            Return True
        End Function

#End Region

#Region "Web Crawler"

        Private Sub WebCrawler_PageCrawlCompleted(sender As Object, e As Abot.Crawler.PageCrawlCompletedArgs)

        End Sub

#End Region

    End Class


