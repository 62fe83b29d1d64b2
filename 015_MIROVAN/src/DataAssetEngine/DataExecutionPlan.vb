' Holds the settings and run state of a data execution plan: the command queries it runs, optional
' XQuery, XSLT and Python steps that reshape the result, data filters and distincts, and the XML,
' JSON, XLSX, RSS and HTML outputs it can save. Settings move between the object and its stored
' row through GetRowDataItems and SetRowDataItems, and the designer-facing setters report edits to
' the base class through SetChanged. Execute marks the plan busy, stamps the start time and
' Executing state, gathers command queries into PlanItems and hands them to ExecuteCommands before
' clearing the busy flag. Status and progress reach listeners through the ExecuteProgress event,
' which every OnExecute and UpdateExecuteStatus overload ends in. The result in pResultData is
' shared by the script steps and the status properties, and the clear methods dispose it.
Imports MIROVAN.DataEngine.Core
Imports System.Reflection
Imports System.ComponentModel
Imports System.Xml
Imports System.Xml.Schema
Imports System.Xml.XPath
Imports System.Xml.Serialization
Imports System.Xml.Xsl
Imports System.Runtime.Remoting

Imports System.Text

Imports System.IO
Imports HtmlAgilityPack

Imports System.ComponentModel.Design
Imports MIROVAN.DataReportEngine
Imports System.Web


Namespace DataAssetEngine
''' <summary>
''' Data Execution Plan Class.
''' </summary>
''' <remarks></remarks>
<Serializable()> _
<DefaultProperty("ID")> _
Public Class DataExecutionPlan
    Inherits EngineDataClassBase

    ''' <summary>
    ''' Selects the branch taken by GetHTMLReportURI. Embedded_DRS_Report builds the report from
    ''' this plan alone, Shared_DRS_Report first deserialises a report definition from the file
    ''' named by HTMLReportFile, and Combined_HTML_Report uses the plain HTML builder. The value is
    ''' loaded from the row with CInt, so a stored number outside these three members is kept, and
    ''' GetHTMLReportURI then returns Nothing for it.
    ''' </summary>
    Public Enum ExecutionPlanHTMLReportOptions
        Combined_HTML_Report
        Embedded_DRS_Report
        Shared_DRS_Report
    End Enum

    ''' <summary>
    ''' Persisted in the Plan_EnableAuto column and exposed through EnableAutoExecute; nothing in
    ''' this class reads it during Execute, so it only matters to callers that check it themselves.
    ''' </summary>
    Private pEnableAutoExecute As Boolean

    ''' <summary>
    ''' Tested by the long WriteLog overload together with RequestParams.Params and its System
    ''' member; all three must be present before that overload does anything.
    ''' </summary>
    Private pEnableLog As Boolean
    ''' <summary>
    ''' Persisted in the Plan_EnableSnapShot column and exposed through EnableSnapShot; no method in
    ''' this class reads it.
    ''' </summary>
    Private pEnableSnapShot As Boolean

    Private pAddExecutionData As Boolean

    ''' <summary>
    ''' HTML and RSS report switches. EnableHTMLReport gates WriteHTMLReport and
    ''' GetHTMLReportOutput, and EnableRSSReport gates GetRSSFeed, WriteResultDataRSS and
    ''' WriteRSSXSLT; WriteSharedReport runs when either one is on.
    ''' </summary>
    Private pEnableHTMLReport As Boolean
    Private pEnableRSSReport As Boolean

    ''' <summary>
    '''  The Report Options to be taken.
    ''' </summary>
    ''' <remarks></remarks>
    Private pReportType As DataReport.ReportTypes

    '''<summary>
    ''' The Report File to Execute.
    ''' </summary>
    Private pReportFile As String
    ''' <summary>
    ''' Exposed through DataReportGUID, whose setter skips SetChanged. The value is absent from the
    ''' row mapping, and the property carries no XmlIgnore, so XML serialisation of the plan is its
    ''' only route to storage.
    ''' </summary>
    Private pDataReportGUID As String

    ''' <summary>
    ''' The ResultDataName setter copies the value into pDataResults.DatName, but GetRowDataItems
    ''' assigns this field directly, so a loaded name reaches pDataResults only when the property is
    ''' set again.
    ''' </summary>
    Private pResultDataName As String


    ''' <summary>
    '''  The Data Mapping for the Data Query.
    ''' </summary>
    ''' <remarks></remarks>
    Private pDataMapping As DataSourceMapping

    ''' <summary>
    ''' Assigned only through the DataFilters property. GetDataFilters refreshes the filters held by
    ''' pDataMapping and then returns this object, and its Count decides what ApplyDataFilters and
    ''' GetHTMLReportURI do.
    ''' </summary>
    Private pDataFilters As DataSetFilters
    ''' <summary>
    ''' Read by HasError and HasWarning; a Nothing schedule contributes neither an error nor a
    ''' warning.
    ''' </summary>
    Private pDataSchedule As DataScheduleBase

    ''' <summary>
    ''' Read by HasError and HasWarning in the same way as the schedule; a Nothing script counts as
    ''' having no error or warning.
    ''' </summary>
    Private pDataScript As DataScriptBase


    ''' <summary>
    ''' Created on demand by SetDataDistinctsXML, which also clears it when the stored distinct XML
    ''' is empty, so GetDataDistincts never returns Nothing.
    ''' </summary>
    Private pDataDistincts As DataSetDistincts
    ''' <summary>
    ''' The Report Instance for the Data Execute Plans.
    ''' </summary>
    ''' <remarks></remarks>
    Private pReportInstance As DataQuery.ReportInstances = Nothing


    ''' <summary>
    ''' Omit the XML Declaration
    ''' </summary>
    ''' <remarks></remarks>
    Private pOmitXMLDeclaration As Boolean

    Private pRemoveXMLNamespace As Boolean

    ''' <summary>
    ''' XQuery settings consumed by GetXQuery: Enabled gates the step, Source picks clipboard, URL
    ''' or local reading, and Text is used only when File is empty. Encrypted and SchemaOption are
    ''' persisted with the row but not read by GetXQuery.
    ''' </summary>
    Private pXQueryEnabled As Boolean
    Private pXQueryEncrypted As Boolean
    Private pXQuerySource As DataStore.ResourceSources
    Private pXQueryText As String
    Private pXQueryFile As String
    Private pXQuerySchemaOption As DataQuery.SchemaOptions

    ''' <summary>
    ''' XSLT settings consumed by GetXSLT, with the same source rules as the XQuery group.
    ''' XSLTExecuteWhen is persisted but GetXSLT runs the transform whenever it is called.
    ''' </summary>
    Private pXSLTEnabled As Boolean
    Private pXSLTEncrypted As Boolean
    Private pXSLTSource As DataStore.ResourceSources
    Private pXSLTText As String
    Private pXSLTFile As String
    Private pXSLTExecuteWhen As DataScriptBase.ExecuteWhens

    ''' <summary>
    ''' Python settings consumed by GetPython. ExecuteWhen, DataOption and SchemaOption are
    ''' persisted with the row; GetPython runs the script and replaces the result whenever it is
    ''' called, without reading them.
    ''' </summary>
    Private pPythonEnabled As Boolean
    Private pPythonEncrypted As Boolean
    Private pPythonSource As DataStore.ResourceSources
    Private pPythonText As String
    Private pPythonFile As String
    Private pPythonExecuteWhen As DataScriptBase.ExecuteWhens
    Private pPythonDataOption As DataQuery.DataOptions
    Private pPythonSchemaOption As DataQuery.SchemaOptions


    ''' <summary>
    ''' Data Result CSV Options.
    ''' </summary>
    ''' <remarks></remarks>
    Private pResultCSVWithHeader As Boolean
    ''' <summary>
    ''' Char settings are loaded with CChar, which takes the first character of the stored string,
    ''' so a stored separator of ";;" loads as ';'.
    ''' </summary>
    Private pResultCSVSeparator As Char
    Private pResultCSVTabDelimited As Boolean
    Private pResultCSVTextQualifier As Char

    ''' <summary>
    ''' DataFiltersEnabled decides in ApplyDataFilters whether a non-empty filter set is applied or
    ''' cleared. Source and File are persisted with the row but no method here reads them.
    ''' </summary>
    Private pDataFiltersEnabled As Boolean
    Private pDataFiltersSource As DataStore.ResourceSources
    Private pDataFiltersFile As String

    Private pHTMLReportFile As String
    Private pHTMLReportText As String

    ''' <summary>
    ''' Chooses the Select Case branch in GetHTMLReportURI and is persisted as an integer in
    ''' Plan_HTMLReportOption.
    ''' </summary>
    Private pHTMLReportOption As ExecutionPlanHTMLReportOptions

    ''' <summary>
    ''' SaveResultXML gates WriteResultDataXML. The option and location are passed to
    ''' SaveDataFileInfo with GetResultXML and GetResultXSD as content producers. SaveResultXSD is
    ''' persisted but not tested by that writer.
    ''' </summary>
    Private pSaveResultXML As Boolean
    Private pSaveResultXSD As Boolean
    Private pSaveResultXMLLocation As String

    Private pSaveResultXMLOption As DataQuery.SaveResultOptions

    '''<summary>
    '''  Enables the Option to save the Data Execute Plan Result Data in XML File Format.
    '''</summary>
    ''' <remarks></remarks>
    Private pSaveHTMLReport As Boolean

    '''<summary>
    '''  Enables the Option to save the HTML Report in PDF Format.
    '''</summary>
    ''' <remarks></remarks>
    Private pSaveHTMLReportToPDF As Boolean
    ''' <summary>
    ''' Location and option for WriteHTMLReport; per the option's description, the location is
    ''' either a fixed file name or a folder that receives an automatic name.
    ''' </summary>
    Private pSaveHTMLReportLocation As String

    Private pSaveHTMLReportOption As DataQuery.SaveResultOptions

    ''' <summary>
    ''' RSS feed saving switches. WriteResultDataRSS needs SaveRSSFeed plus EnableRSSReport,
    ''' WriteRSSFeed needs SaveRSSFeed only, and WriteRSSXSLT also needs SaveRSSFeedWithXSLT.
    ''' </summary>
    Private pSaveRSSFeed As Boolean
    Private pSaveRSSFeedWithXSLT As Boolean
    Private pSaveRSSFeedLocation As String

    Private pSaveRSSFeedOption As DataQuery.SaveResultOptions

    '''<summary>
    '''  Enables the Option to save the Data Result as JSon Data.
    '''</summary>
    ''' <remarks></remarks>
    Private pSaveResultJSon As Boolean
    ''' <summary>
    ''' JSON output location and option, passed to SaveDataFileInfo by WriteResultDataJSon together
    ''' with GetResultJSon.
    ''' </summary>
    Private pSaveResultJSonLocation As String

    Private pSaveResultJSonOption As DataQuery.SaveResultOptions

    '''<summary>
    '''  Enables the Option to save the Data Result as XLSX Data.
    '''</summary>
    ''' <remarks></remarks>
    Private pSaveResultXLSX As Boolean
    ''' <summary>
    ''' XLSX output location and option, passed to SaveDataFileInfo by WriteResultDataXLSX along
    ''' with the current filters.
    ''' </summary>
    Private pSaveResultXLSXLocation As String

    Private pSaveResultXLSXOption As DataQuery.SaveResultOptions

    '''<summary>
    ''' Enables the Option to Execute a Script Process when the DataExecutionPlan is Executed.
    '''</summary>
    ''' <remarks></remarks>
    Private pExecuteScript As Boolean

    '''<summary>
    ''' Script File for DataExecutionPlan when Executed.
    '''</summary>
    ''' <remarks></remarks>
    Private pScriptFile As String

    '''<summary>
    ''' Arguments for DataExecutionPlan Exection.
    '''</summary>
    ''' <remarks></remarks>
    Private pScriptArguments As String

    '''<summary>
    ''' Wait until the DataExecutionPlan Script Executes before continuing.
    '''</summary>
    ''' <remarks></remarks>
    Private pScriptWait As Boolean

    ''' <summary>
    ''' StatusText is overwritten with the Status argument on every UpdateExecuteStatus call;
    ''' StatusIcon is only stored.
    ''' </summary>
    Private pStatusIcon As String
    Private pStatusText As String

    '''<summary>
    ''' Disable Execution of the Data Execution Plan.
    '''</summary>
    ''' <remarks></remarks>
    Private pDisableExecution As Boolean

    '''<summary>
    ''' Varaiable to enable Data Security for the Data Execution Plan.
    '''</summary>
    ''' <remarks></remarks>
    Private pEnableSecurity As Boolean

    '''<summary>
    ''' Varaiable to set Hidden Status for the Data Execution Plan.
    '''</summary>
    ''' <remarks></remarks>
    Private pIsHidden As Boolean

    ''' <summary>
    ''' List of Output Data.
    ''' </summary>
    ''' <remarks></remarks>
    Private pDataOutputItems As DataOutputItems


    ''' <summary>
    ''' Created empty on first read of PlanItems. Execute and ExecuteCommands clear and refill it
    ''' from DataCommandQueries and from any destinations passed in.
    ''' </summary>
    Private pPlanItems As DataExecutionPlanItems
    ''' <summary>
    ''' Disposed and set to Nothing by Clear and ClearExecute. While it is Nothing, SetBusy(True)
    ''' also resets the state to NotExecuted and the progress to zero.
    ''' </summary>
    Private pDataCommandQueries As DataCommandQueries

    ''' <summary>
    ''' The result data is replaced by the XQuery, XSLT and Python steps, and disposed by Clear,
    ''' ClearResult, ClearExecute and SetBusy.
    ''' </summary>
    Private pResultData As DataClass
    ''' <summary>
    ''' NotExecuted and Executing make HasExecuted False; every other state counts as executed.
    ''' StartExecute sets Executing, CancelExecute sets NotReady and ClearExecute sets NotExecuted.
    ''' </summary>
    Private pExecuteState As ExecuteStatus
    ''' <summary>
    ''' Default progress value reused by the UpdateExecuteStatus and OnExecute overloads that take
    ''' no progress argument, so omitting it repeats the last reported figure.
    ''' </summary>
    Private pProgress As Integer

    ''' <summary>
    ''' Copied into pDataResults.TableName by the ResultTableName setter. It also names the saved
    ''' HTML file and selects the table for the RSS and HTML report URIs.
    ''' </summary>
    Private pResultTableName As String
    ''' <summary>
    ''' Returned by ExecuteError unless the result data carries its own Error column value, which
    ''' takes precedence.
    ''' </summary>
    Private pExecuteError As String
    Private pPlanName As String
    Private pDescription As String
    Private pReference As String
    Private pNotes As String
    Private pCreatedBy As String
    Private pModifiedBy As String
    Private pLastExecutedBy As String
    Private pDataScheduleXML As String
    Private pDataScriptXML As String
    Private pDataFiltersXML As String
    Private pDataDistinctsXML As String
    Private pDataMappingXML As String
    Private pPythonOutput As String
    Private pLogFileName As String
    Private pResultXMLText As String
    Private pResultXSDText As String
    Private pResultJSonText As String
    Private pResultCSVText As String

    ''' <summary>
    ''' Set True by StartExecute and False by CancelExecute. Cancelled is its negation, and
    ''' GetHTMLReportOutput snapshots it once after handling a browser cancel request.
    ''' </summary>
    Private pCanContinue As Boolean
    ''' <summary>
    ''' Persisted as Plan_SaveBeforeExecute. Execute decides whether to call StoreData from its
    ''' SaveFirst argument, not from this field.
    ''' </summary>
    Private pSaveBeforeExecute As Boolean
    Private pDataDistinctsEnabled As Boolean
    Private pXQueryExecuted As Boolean
    Private pXSLTExecuted As Boolean
    Private pPythonExecuted As Boolean

    ''' <summary>
    ''' Stamped by StartExecute. StartTime returns it as text and ElapsedTime parses that text back,
    ''' so both depend on the same culture format.
    ''' </summary>
    Private pStartTime As DateTime
    Private pFinishTime As DateTime
    Private pElapsedTime As TimeSpan
    Private pCreatedDate As DateTime
    Private pModifiedDate As DateTime
    Private pLastExecutedDate As DateTime
    Private pExecutedCount As Integer
    Private pExecuteIndex As Integer

    Private pExecuteLog As StringBuilder
    Private pExecuteMessages As List(Of String)
    Private pXQueryEngine As XQueryProcessor.XQueryEngines
    Private pReporting As Reporting
    Private pInetTransfer As InetTransfer
    Private pDataFileStream As DataFileStream
    Private pCurrentCommandQuery As DataCommandQuery

    ''' <summary>
    ''' Raised only by the three-argument UpdateExecuteStatus. RaiseEvent calls handlers
    ''' synchronously on the caller's thread, so a slow handler delays the step that reported
    ''' progress.
    ''' </summary>
    Public Event ExecuteProgress(Command As DataExecutionPlan, ExecuteStatus As String, Message As String, Progress As Integer)
    Public Event Executed(Command As DataExecutionPlan, ExecuteStatus As ExecuteStatus)
    ''' <summary>
    ''' 
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()
        ' Defers all setup to EngineDataClassBase; no fields are set here, so Boolean options
        ' start False, strings Nothing and enum settings at their zero value.
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Data Query Initialise from an XML String.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New(ByVal XML As String)
        ' The XML, DataSet, ID and GUID constructors each pass their argument unchanged to the
        ' matching base constructor, which decides how the plan is loaded.
        MyBase.New(XML)
    End Sub

    ''' <summary>
    ''' Data Query Initialise from an XML String.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New(ByVal XML As DataSet)
        MyBase.New(XML)
    End Sub

    ''' <summary>
    ''' Data Query Initialise from an XML String.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New(ByVal ID As Integer)
        MyBase.New(ID)
    End Sub

    ''' <summary>
    ''' Data Query Initialise from an XML String.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New(ByVal GUID As Guid)
        MyBase.New(GUID)
    End Sub

    ''' <summary>
    ''' Result output items. Both Execute and the Write methods read the underlying field through
    ''' HasOutputData, while this property is the public access point.
    ''' </summary>
    <Browsable(False)> _
    Public Property DataOutputItems() As DataOutputItems
        Get
            ' Creates an empty DataOutputItems on first read, so the getter never returns Nothing.
            ' Clear, ClearResult, ClearExecute, LoadPlan and a failed LoadDataOutputs reset the
            ' field to Nothing, after which the next read creates a fresh empty list.
            If Me.pDataOutputItems Is Nothing Then
                Me.pDataOutputItems = New DataOutputItems()
            End If

            Return Me.pDataOutputItems
        End Get
        Set(ByVal value As DataOutputItems)
            Me.pDataOutputItems = value
        End Set
    End Property

    ''' <summary>
    ''' The ExecuteState of the Data Query.
    ''' </summary>
    ''' <remarks></remarks>
    <Browsable(False), XmlIgnore()> Public Shadows Property StatusIcon() As String
        Get
            Return Me.pStatusIcon
        End Get
        Set(ByVal Icon As String)
            Me.pStatusIcon = Icon
        End Set
    End Property

    ''' <summary>
    ''' Overwritten by every UpdateExecuteStatus call with its Status argument, so it reflects the
    ''' last status reported through OnExecute.
    ''' </summary>
    <XmlIgnore(), Browsable(False)> Public Property StatusText() As String
        Get
            Return Me.pStatusText
        End Get
        Set(ByVal Text As String)
            Me.pStatusText = Text
        End Set
    End Property

    ''' <summary>
    ''' Returns the first text that applies, in priority order: a non-empty ExecuteError, then
    ''' "Error", "Warning" or "Executed", else an empty string.
    ''' </summary>
    <XmlIgnore(), Browsable(False)> Public ReadOnly Property StatusMessage() As String
        Get
            ' Example: if the first result table has an Error cell holding "Timeout", the message
            ' is "Timeout" even when HasError, HasWarning and HasExecuted are all True.
            If Not Me.ExecuteError Is Nothing AndAlso Me.ExecuteError.Length > 0 Then
                Return Me.ExecuteError
            ElseIf Me.HasError Then
                Return "Error"
            ElseIf Me.HasWarning Then
                Return "Warning"
            ElseIf Me.HasExecuted Then
                Return "Executed"
            End If
            Return ""
        End Get
    End Property

    ''' <summary>
    ''' True when any of four sources reports an error: the script, the schedule, an ExecuteError
    ''' text starting with "error" in any letter case, or an error held by the base class.
    ''' </summary>
    <Browsable(False), XmlIgnore()> Public ReadOnly Property HasError() As Boolean
        Get
            ' The schedule term Not (DataSchedule Is Nothing OrElse Not DataSchedule.HasError)
            ' equals DataSchedule IsNot Nothing AndAlso DataSchedule.HasError, so a missing
            ' schedule never raises the flag. ExecuteError "Error: disk full" sets the flag;
            ' "Failed: disk full" does not.
            Return ((Not Me.DataScript Is Nothing AndAlso Me.DataScript.HasError) OrElse
                    Not (Me.DataSchedule Is Nothing OrElse Not Me.DataSchedule.HasError) OrElse
                    ((Not String.IsNullOrEmpty(Me.ExecuteError) AndAlso Me.ExecuteError.ToLower.StartsWith("error")) OrElse Not MyBase.GetError() Is Nothing))
        End Get
    End Property

    ''' <summary>
    ''' Only the script and the schedule are consulted; ExecuteError text and base-class errors
    ''' never produce a warning.
    ''' </summary>
    <XmlIgnore(), Browsable(False)> Public ReadOnly Property HasWarning() As Boolean
        Get
            Return ((Not Me.DataScript Is Nothing AndAlso Me.DataScript.HasWarning) OrElse
                    (Not Me.DataSchedule Is Nothing AndAlso Me.DataSchedule.HasWarning))
        End Get
    End Property

    ''' <summary>
    ''' Prefers a message carried inside the result data over the stored pExecuteError text, so a
    ''' query that returns an error row can report it without an exception.
    ''' </summary>
    <XmlIgnore(), Browsable(False)> Public ReadOnly Property ExecuteError() As String
        Get
            ' Only a result that is a DataSet is inspected; any other result type, or Nothing,
            ' returns the stored text directly.
            If Me.pResultData Is Nothing OrElse Not TypeOf (Me.pResultData) Is DataSet Then
                Return Me.pExecuteError
            End If

            ' The result's own message wins only when the first table has more than one column,
            ' one of them named "Error", at least one row, and a non-DBNull Error cell in row 0. A
            ' table whose single column is Error fails the column count, so the stored text is
            ' returned instead.
            If CType(Me.pResultData, DataSet).Tables.Count > 0 AndAlso CType(Me.pResultData, DataSet).Tables(0).Columns.Count > 1 AndAlso
               CType(Me.pResultData, DataSet).Tables(0).Columns.Contains("Error") AndAlso CType(Me.pResultData, DataSet).Tables(0).Rows.Count > 0 AndAlso
               Not IsDBNull(CType(Me.pResultData, DataSet).Tables(0).Rows(0)("Error")) Then
                ' Only the first row is read; with Error values "A" in row 0 and "B" in row 1 the
                ' result is "A".
                Return CStr(CType(Me.pResultData, DataSet).Tables(0).Rows(0)("Error"))
            End If

            Return Me.pExecuteError
        End Get
    End Property

    ''' <summary>
    ''' The Items of the Data Execution Plan.
    ''' </summary>
    ''' <remarks></remarks>
    <Browsable(False)> _
    Public Property PlanItems() As DataExecutionPlanItems
        Get
            ' Created empty on first read so callers can add to PlanItems without a Nothing check;
            ' UpdatePlanItems relies on this when it clears the collection.
            If Me.pPlanItems Is Nothing Then
                Me.pPlanItems = New DataExecutionPlanItems()
            End If

            Return Me.pPlanItems
        End Get
        Set(ByVal value As DataExecutionPlanItems)
            Me.pPlanItems = value
        End Set
    End Property

    ''' <summary>
    ''' The Data Command Queries of the Data Execution Plan.
    ''' </summary>
    ''' <remarks></remarks>
    <Browsable(False), XmlIgnore()> _
    Public Property DataCommandQueries() As DataCommandQueries
        Get
            ' Created empty on first read. After Clear or ClearExecute sets the field to Nothing,
            ' the next read creates a new empty collection.
            If Me.pDataCommandQueries Is Nothing Then
                Me.pDataCommandQueries = New DataCommandQueries()
            End If

            Return Me.pDataCommandQueries
        End Get
        Set(ByVal value As DataCommandQueries)
            Me.pDataCommandQueries = value
        End Set
    End Property

    ''' <summary>
    ''' The Result Data of the Data Execution Plan.
    ''' </summary>
    ''' <remarks></remarks>
    <Browsable(False), XmlIgnore()> _
    Public Property ResultData() As DataClass
        Get
            Return Me.pResultData
        End Get
        Set(ByVal value As DataClass)
            Me.pResultData = value
        End Set
    End Property

    ''' <summary>
    ''' The Execute State of the Data Execution Plan.
    ''' </summary>
    ''' <remarks></remarks>
    <Browsable(False), XmlIgnore()> _
    Public Property ExecuteState() As ExecuteStatus
        Get
            Return Me.pExecuteState
        End Get
        Set(ByVal value As ExecuteStatus)
            Me.pExecuteState = value
        End Set
    End Property

    ''' <summary>
    ''' The Execute Progress of the Data Execution Plan.
    ''' </summary>
    ''' <remarks></remarks>
    <Browsable(False), XmlIgnore()> _
    Public Property Progress() As Integer
        Get
            Return Me.pProgress
        End Get
        Set(ByVal value As Integer)
            Me.pProgress = value
        End Set
    End Property

    ''' <summary>
    ''' Dispose the Data Execution Plan.
    ''' </summary>
    ''' <param name="disposing"></param>
    ''' <remarks></remarks>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed objects are released only when disposing is True: Clear disposes the result data
        ' and command queries first, then the base class disposes its own state.
        If disposing Then
            Me.Clear()
        End If

        MyBase.Dispose(disposing)
    End Sub

    ''' <summary>
    ''' Reset the Data Plan to execute again.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub Clear()
        ' Frees the result and the command queries and zeroes progress, but leaves ExecuteState as
        ' it was. ClearExecute does the same and also resets the state to NotExecuted.
        If Not Me.pResultData Is Nothing Then
            Me.pResultData.Dispose()
        End If

        Me.pResultData = Nothing

        ' The output list is dropped rather than disposed; the DataOutputItems getter will create
        ' an empty one on next read.
        Me.pDataOutputItems = Nothing

        If Not Me.pDataCommandQueries Is Nothing Then
            Me.pDataCommandQueries.Dispose()
        End If

        Me.pDataCommandQueries = Nothing
        Me.pProgress = 0
    End Sub

    ''' <summary>
    ''' Reset the Data Command Plan to execute again.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub ClearResult()
        ' Lighter reset than Clear: command queries, progress and state survive, so a plan can
        ' drop its result and output items while keeping its queued commands.
        If Not Me.pResultData Is Nothing Then
            Me.pResultData.Dispose()
        End If

        Me.pResultData = Nothing

        Me.pDataOutputItems = Nothing
    End Sub

    ''' <summary>
    ''' Reset the Data Command Plan to execute again.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub ClearExecute()
        ' Resetting to NotExecuted makes HasExecuted False, so StatusMessage falls back to an
        ' empty string unless an error or warning is still reported.
        Me.pExecuteState = ExecuteStatus.NotExecuted

        If Not Me.pResultData Is Nothing Then
            Me.pResultData.Dispose()
        End If

        Me.pResultData = Nothing

        Me.pDataOutputItems = Nothing

        If Not Me.pDataCommandQueries Is Nothing Then
            Me.pDataCommandQueries.Dispose()
        End If

        Me.pDataCommandQueries = Nothing
        Me.pProgress = 0
    End Sub

    ''' <summary>
    ''' Sets the Data Execution Busy State.
    ''' </summary>
    ''' <param name="Busy"></param>
    ''' <remarks></remarks>
    Public Sub SetBusy(Optional ByVal Busy As Boolean = True)
        ' The base busy flag is set first. Marking busy disposes the previous result. State and
        ' progress are reset only while no command query collection exists, so a plan with loaded
        ' queries keeps its state. SetBusy(False) changes nothing beyond the base flag, so a
        ' result produced during the run stays available.
        MyBase.SetBusy(Busy)

        If Busy Then
            If Not Me.pResultData Is Nothing Then
                Me.pResultData.Dispose()
            End If

            Me.pResultData = Nothing

            If Me.pDataCommandQueries Is Nothing Then
                Me.pExecuteState = ExecuteStatus.NotExecuted
                Me.pProgress = 0
            End If
        End If
    End Sub

    ''' <summary>
    ''' Return or Set the Busy Status of the Data Command.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <XmlIgnore(), Browsable(False)> Public ReadOnly Property Cancelled() As Boolean
        Get
            ' Negation of pCanContinue: True after CancelExecute, False after StartExecute. A new
            ' object also reports True, because the Boolean field starts False.
            Return Not Me.pCanContinue
        End Get
    End Property

    ''' <summary>
    ''' Any state other than Executing and NotExecuted counts as executed. For example, after
    ''' CancelExecute sets NotReady, HasExecuted is True and StatusMessage can read "Executed".
    ''' </summary>
    <XmlIgnore()> _
    <Description("Indicates if the Data Execution Plan has Executed."), [ReadOnly](True), DisplayName("Has Executed"), Category("Execution Details")> _
    Public ReadOnly Property HasExecuted() As Boolean
        Get
            Return (pExecuteState <> ExecuteStatus.Executing AndAlso pExecuteState <> ExecuteStatus.NotExecuted)
        End Get
    End Property

    ''' <summary>
    ''' Gets the Busy Status of the Data Plan.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <Description("Indicates if the Data Execution Plan is currently Busy."), [ReadOnly](True), DisplayName("Is Busy"), Category("Execution Details")> _
    <XmlIgnore()> _
    Public Overloads ReadOnly Property IsBusy() As Boolean
        Get
            ' Reads the base class busy flag that SetBusy maintains; Execute returns False at once
            ' while it is set.
            Return pBusy
        End Get
    End Property

    ''' <summary>
    ''' Gets the Executing Status of the Data Plan.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <XmlIgnore()> _
    <Description("Indicates if the Data Execution Plan is currently Running."), [ReadOnly](True), DisplayName("Is Executing"), Category("Execution Details")> _
    Public ReadOnly Property IsExecuting() As Boolean
        Get
            Return (Me.pExecuteState = ExecuteStatus.Executing)
        End Get
    End Property

    ''' <summary>
    ''' Formatted with the current culture's default ToString. A plan that has never started formats
    ''' DateTime.MinValue, because StartExecute is the only method that assigns the field.
    ''' </summary>
    <XmlIgnore()> _
    <Description("The Execution Start Time of the Data Execution Plan."), [ReadOnly](True), DisplayName("Start Time"), Category("Execution Details")> _
    Public ReadOnly Property StartTime() As String
        Get
            Return Me.pStartTime.ToString()
        End Get
    End Property

    <XmlIgnore()> _
    <Description("The Execution Finish Time of the Data Execution Plan."), [ReadOnly](True), DisplayName("Finish Time"), Category("Execution Details")> _
    Public ReadOnly Property FinishTime() As String
        Get
            Return Me.pFinishTime.ToString()
        End Get
    End Property

    ''' <summary>
    ''' Starts at TimeSpan.MinValue. While busy it measures now minus the parsed start; otherwise it
    ''' subtracts the parsed start from the parsed finish. Comparing a String with Nothing in VB
    ''' treats Nothing as empty, and the formatted times are never empty, so the second branch runs
    ''' whenever the plan is idle.
    ''' </summary>
    <XmlIgnore()> _
    <DisplayName("Elapsed Time"), Description("The Execution Time Elapsed for the Data Execution Plan from Start to Finsh."), [ReadOnly](True), Category("Execution Details")> _
    <TypeConverter(GetType(ExpandableObjectConverter))>
    Public ReadOnly Property ElapsedTime() As TimeSpan
        Get
            Dim time As TimeSpan = TimeSpan.MinValue
            If IsBusy Then
                time = DateTime.Now - DateTime.Parse(StartTime)
            ElseIf Not StartTime = Nothing AndAlso Not FinishTime = Nothing Then
                ' Both times pass through ToString and DateTime.Parse, and the default format has
                ' no fractional seconds. A start of 10:00:00.900 and a finish of 10:00:30.100
                ' therefore yield exactly 30 seconds rather than 29.2.
                time = DateTime.Parse(FinishTime) - DateTime.Parse(StartTime)
            End If
            Return time
        End Get
    End Property

    ''' <summary>
    ''' Return the XML Result String of the Data Command.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <Browsable(False), XmlIgnore()> Public ReadOnly Property ResultXML() As String
        Get
            Return Me.GetResultXML()
        End Get
    End Property

    ''' <summary>
    ''' Gets the XSD of the Data Execution Plan Result Data.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <Browsable(False), XmlIgnore()> Public ReadOnly Property ResultXSD() As String
        Get
            Return Me.GetResultXSD()
        End Get
    End Property

    ''' <summary>
    ''' Gets the JSon of the Data Execution Plan Result Data.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <Browsable(False), XmlIgnore()> Public ReadOnly Property ResultJSon() As String
        Get
            Return Me.GetResultJSON()
        End Get
    End Property

    <Browsable(False), XmlIgnore()> Public ReadOnly Property ResultCSV() As String
        Get
            ' Builds the CSV from the first table of pDataResults, not from pResultData, so output
            ' of the XQuery, XSLT or Python steps stored in pResultData does not appear in it.
            ' pDataResults must hold at least one table when this is read.
            Return Me.GetResultCSV(Me.pDataResults.Tables(0))
        End Get
    End Property

    ''' <summary>
    ''' Property either to set/get the Data Plan Folder GUID or to retrieve an existing Data Plan Folder.
    ''' </summary>
    ''' <remarks></remarks>
    <Browsable(False)> Public Overloads Property DataFolderGUID() As String
        Get
            ' Passes straight through to the base value; LoadItems() reads it to pick the folder
            ' for the plan items.
            Return MyBase.DataFolderGUID
        End Get
        Set(ByVal value As String)
            MyBase.DataFolderGUID = value
        End Set
    End Property

    ''' <summary>
    ''' XmlAttribute writes the ID as an attribute rather than an element when the plan is
    ''' XML-serialised; ReadOnly(True) only affects the property grid, so code can still assign it.
    ''' </summary>
    <Browsable(True), Description("The ID of the Data Execution Plan."), [ReadOnly](True), DisplayName("ID"), Category("Data Plan"), XmlAttribute()> _
    Public Overrides Property ID() As Integer
        Get
            Return MyBase.ID
        End Get
        Set(ByVal Value As Integer)
            MyBase.ID = Value
        End Set
    End Property

    <Browsable(True), Description("The GUID of the Data Execution Plan."), [ReadOnly](True), DisplayName("GUID"), Category("Data Plan"), XmlAttribute()> _
    Public Overrides Property GUID() As String
        Get
            Return MyBase.GUID
        End Get
        Set(ByVal Value As String)
            MyBase.GUID = Value
        End Set
    End Property

    ''' <summary>
    ''' The Data Execution Plan Name.
    ''' </summary>
    ''' <remarks></remarks>
    <Description("The Name of the Data Execution Plan."), Category("Data Plan"), DisplayName("Name")> _
    Public Overloads Property PlanName() As String
        Get
            ' Stored by the base class. GetCombinedQuery writes it inside a CDATA section, so
            ' characters such as < and & appear unescaped in that XML.
            Return MyBase.GetName()
        End Get
        Set(ByVal value As String)
            MyBase.SetName(value)
        End Set
    End Property

    ''' <summary>
    ''' MaxLength(255) is metadata for the editor; the setter passes text of any length to
    ''' SetDescription.
    ''' </summary>
    <Description("The Description of the Data Execution Plan."), EditorAttribute(GetType(MultiLineTextEditor), GetType(Drawing.Design.UITypeEditor)), MaxLength(255), Category("Data Plan")> _
    Public Overloads Property Description() As String
        Get
            Return MyBase.GetDescription()
        End Get
        Set(ByVal Text As String)
            MyBase.SetDescription(Text)
        End Set
    End Property

    ''' <summary>
    ''' The Data Query Reference.
    ''' </summary>
    ''' <remarks></remarks>
    <Description("The Reference for the Data Execution Plan."), Category("Data Plan")> _
    Public Overloads Property Reference() As String
        Get
            Return MyBase.Reference
        End Get
        Set(ByVal value As String)
            MyBase.Reference = value
        End Set
    End Property

    ''' <summary>
    ''' Enables the Filter.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <Description("Enables the Data Filters for Filtering and Sorting Result Data."), Category("Data Filtering"), DisplayName("Enabled")> _
    Public Property DataFiltersEnabled() As Boolean
        Get
            Return Me.pDataFiltersEnabled
        End Get
        Set(ByVal value As Boolean)
            ' SetChanged receives whether the new value differs from the current one and is called
            ' before the field is stored, so assigning the same value passes False. The same
            ' compare-then-store pattern repeats in the other designer setters that follow.
            MyBase.SetChanged(Me.pDataFiltersEnabled <> value)

            Me.pDataFiltersEnabled = value
        End Set
    End Property

    ''' <summary>
    ''' The Data Filters Source.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <Browsable(True), DisplayName("Source"), Description("The Source for the Data Filters."), Category("Data Filtering")> _
    Public Property DataFiltersSource() As DataStore.ResourceSources
        Get
            Return Me.pDataFiltersSource
        End Get
        Set(ByVal value As DataStore.ResourceSources)
            MyBase.SetChanged(Me.pDataFiltersSource <> value)

            Me.pDataFiltersSource = value
        End Set
    End Property

    ''' <summary>
    ''' The Data Filters File Location.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <Description("The Location of the Data Filters File."), _
     Editor(GetType(UIFilenameEditor), GetType(Drawing.Design.UITypeEditor)), Category("Data Filtering"), DisplayName("File"), Browsable(True)> _
    <FileDialogFilter("XML files (*.xml)|*.xml|All files (*.*)|*.*")> _
    Public Property DataFiltersFile() As String
        Get
            Return Me.pDataFiltersFile
        End Get
        Set(ByVal value As String)
            ' This setter stores the value without calling SetChanged, so editing the filter file
            ' alone does not report a change to the base class.
            Me.pDataFiltersFile = value
        End Set
    End Property

    ''' <summary>
    ''' Gets the Data Filters.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <Size(650, 550), Title("Data Filter"), BaseName("TableName"), Description("Data Filter for Filtering and Sorting Result Data."), _
     DisplayName("Filter"), Category("Data Filtering")> _
    Public Property DataFilters() As DataSetFilters
        Get
            ' Size, Title and BaseName configure the property-grid editor. The setter does not
            ' call SetChanged, and the filter set itself is not part of the row mapping.
            Return Me.pDataFilters
        End Get
        Set(ByVal value As DataSetFilters)
            Me.pDataFilters = value
        End Set
    End Property

    <Size(650, 550), Title("Data Distinct"), BaseName("TableName"), Description("The Data Distinct options for the Result Data."), _
     DisplayName("Distinct"), Category("Data Filtering")> _
    Public Property DataDistincts() As DataSetDistincts
        Get
            Return Me.pDataDistincts
        End Get
        Set(ByVal value As DataSetDistincts)
            Me.pDataDistincts = value
        End Set
    End Property


    ''' <summary>
    ''' Gets the Data Mapping.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <Description("Gets or sets the Data Mapping for the Data Execution Plan."), Category("Data Plan"), DisplayName("Data Mapping")> _
    Public Property DataMapping() As DataSourceMapping
        Get
            Return Me.pDataMapping
        End Get
        Set(ByVal value As DataSourceMapping)
            ' IsNot compares object references: assigning a different object with identical
            ' content counts as a change, while editing the current mapping in place reports
            ' nothing.
            MyBase.SetChanged(Me.pDataMapping IsNot value)
            Me.pDataMapping = value
        End Set
    End Property

    ''' <summary>
    ''' Omit the XML Declaration from the XML Result Data.
    ''' </summary>
    ''' <remarks></remarks>
    <Description("Enables the Option to Omit the XML Declaration from the Result XML Output."), Category("Data Result XML"), DisplayName("Omit XML Declaration")> _
    Public Property OmitXMLDeclaration() As Boolean
        Get
            Return Me.pOmitXMLDeclaration
        End Get
        Set(ByVal value As Boolean)
            MyBase.SetChanged(Me.pOmitXMLDeclaration <> value)

            Me.pOmitXMLDeclaration = value
        End Set
    End Property

    ''' <summary>
    ''' Remove the Namespace for the Data Execution Plan Result Data XML.
    ''' </summary>
    ''' <remarks></remarks>
    <Description("Enables the Option to Remove the XML Namespace from the Result XML Output."), Category("Data Result XML"), DisplayName("Remove XML Namespace")> _
    Public Property RemoveXMLNamespace() As Boolean
        Get
            Return Me.pRemoveXMLNamespace
        End Get
        Set(ByVal value As Boolean)
            MyBase.SetChanged(Me.pRemoveXMLNamespace <> value)

            Me.pRemoveXMLNamespace = value
        End Set
    End Property

    ''' <summary>
    ''' Enables the XQuery.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <Description("The Data XQuery Text or File is Enabled."), Category("Data XQuery"), DisplayName("XQuery Enabled")> _
    Public Property XQueryEnabled() As Boolean
        Get
            Return Me.pXQueryEnabled
        End Get
        Set(ByVal value As Boolean)
            MyBase.SetChanged(Me.pXQueryEnabled <> value)

            Me.pXQueryEnabled = value
        End Set
    End Property

    <Browsable(True), Description("The XQuery Source for the Data XQuery."), DisplayName("XQuery Source"), Category("Data XQuery")> _
    Public Property XQuerySource() As DataStore.ResourceSources
        Get
            Return Me.pXQuerySource
        End Get
        Set(ByVal value As DataStore.ResourceSources)
            MyBase.SetChanged(Me.pXQuerySource <> value)

            Me.pXQuerySource = value
        End Set
    End Property

    ''' <summary>
    ''' The XQuery is Encrypted.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <Description("The Data XQuery Text or File is Encrypted."), Category("Data XQuery"), DisplayName("XQuery Encrypted")> _
    Public Property XQueryEncrypted() As Boolean
        Get
            Return Me.pXQueryEncrypted
        End Get
        Set(ByVal value As Boolean)
            MyBase.SetChanged(Me.pXQueryEncrypted <> value)

            Me.pXQueryEncrypted = value
        End Set
    End Property

    ''' <summary>
    ''' Text for the XQuery.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <Description("The Data XQuery Text to Execute."), Category("Data XQuery"), DisplayName("XQuery Text"), _
     Editor(GetType(MultiLineTextEditor), GetType(Drawing.Design.UITypeEditor)), Browsable(True)> _
    Public Property XQueryText() As String
        Get
            Return Me.pXQueryText
        End Get
        Set(ByVal value As String)
            ' VB string <> treats Nothing and an empty string as equal, so switching XQueryText
            ' between them reports no change; the same holds for every string setter here.
            MyBase.SetChanged(Me.pXQueryText <> value)

            Me.pXQueryText = value
        End Set
    End Property

    ''' <summary>
    ''' The File of the XQuery.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <Description("The Location of the Data XQuery File to Execute."), Category("Data XQuery"), DisplayName("XQuery File"), Browsable(True), _
     Editor(GetType(UIFilenameEditor), GetType(Drawing.Design.UITypeEditor))> _
    <FileDialogFilter("XQ files (*.xq)|*.xq|All files (*.*)|*.*")> _
    Public Property XQueryFile() As String
        Get
            Return Me.pXQueryFile
        End Get
        Set(ByVal value As String)
            MyBase.SetChanged(Me.pXQueryFile <> value)

            Me.pXQueryFile = value
        End Set
    End Property

    ''' <summary>
    ''' The Data Mapping Schema Option.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <Description("The XQuery Schema Option for the Data Execution Plan. The XQuery Schema Option can Read the existing Schema for the Data Execution Plan or Infer a new Schema from the XQuery Result."), _
     Browsable(True), Category("Data XQuery"), DisplayName("XQuery Schema Option")> _
    Public Property XQuerySchemaOption() As DataQuery.SchemaOptions
        Get
            Return Me.pXQuerySchemaOption
        End Get
        Set(ByVal value As DataQuery.SchemaOptions)
            MyBase.SetChanged(Me.pXQuerySchemaOption <> value)

            Me.pXQuerySchemaOption = value
        End Set
    End Property

    ''' <summary>
    ''' Enables the Python Script Egine.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <Description("The Python Script Text or File is Enabled."), Category("Python Script"), DisplayName("Python Enabled")> _
    Public Property PythonEnabled() As Boolean
        Get
            Return Me.pPythonEnabled
        End Get
        Set(ByVal value As Boolean)
            MyBase.SetChanged(Me.pPythonEnabled <> value)

            Me.pPythonEnabled = value
        End Set
    End Property

    ''' <summary>
    ''' The Python Script Source.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <Description("The Source for the Python Script."), Category("Python Script"), DisplayName("Python Source")> _
    Public Property PythonSource() As DataStore.ResourceSources
        Get
            Return Me.pPythonSource
        End Get
        Set(ByVal value As DataStore.ResourceSources)
            MyBase.SetChanged(Me.pPythonSource <> value)

            Me.pPythonSource = value
        End Set
    End Property

    ''' <summary>
    ''' The Python Script is Encypted.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <Description("The Python Script Text or File is Encrypted."), Category("Python Script"), DisplayName("Python Encrypted")> _
    Public Property PythonEncrypted() As Boolean
        Get
            Return Me.pPythonEncrypted
        End Get
        Set(ByVal value As Boolean)
            MyBase.SetChanged(Me.pPythonEncrypted <> value)

            Me.pPythonEncrypted = value
        End Set
    End Property

    ''' <summary>
    ''' The Python Text Script.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <Description("The Python Script Text to Execute."), Category("Python Script"), DisplayName("Python Text"), _
     Editor(GetType(MultiLineTextEditor), GetType(Drawing.Design.UITypeEditor))> _
    Public Property PythonText() As String
        Get
            Return Me.pPythonText
        End Get
        Set(ByVal value As String)
            MyBase.SetChanged(Me.pPythonText <> value)

            Me.pPythonText = value
        End Set
    End Property

    ''' <summary>
    ''' The Python Script File.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <Description("The Location of the Python Script File to Execute."), Category("Python Script"), DisplayName("Python File"),
     Editor(GetType(UIFilenameEditor), GetType(Drawing.Design.UITypeEditor))> _
    <FileDialogFilter("PY files (*.py)|*.py|All files (*.*)|*.*")> _
    Public Property PythonFile() As String
        Get
            Return Me.pPythonFile
        End Get
        Set(ByVal value As String)
            MyBase.SetChanged(Me.pPythonFile <> value)

            Me.pPythonFile = value
        End Set
    End Property

    ''' <summary>
    ''' Execute Python Script before or After Executing the XQuery Script.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <Description("When to Execute the Python Script either After or Before the XQuery / XSLT."), Category("Python Script"), DisplayName("Python Execute When")> _
    Public Property PythonExecuteWhen() As DataScriptBase.ExecuteWhens
        Get
            ' Persisted with the row. GetPython runs the script whenever it is called, regardless
            ' of this value.
            Return Me.pPythonExecuteWhen
        End Get
        Set(ByVal value As DataScriptBase.ExecuteWhens)
            MyBase.SetChanged(Me.pPythonExecuteWhen <> value)

            Me.pPythonExecuteWhen = value
        End Set
    End Property

    ''' <summary>
    ''' Sets the Python Script Output Data to Update, or Merge or Ignore for the Data Execution Plan.
    ''' </summary>
    ''' <remarks></remarks>
    <Description("The Python Data Option can Update, Merge or Ignore the Data from the Python Result Output."), DisplayName("Python Data Option"), Category("Python Script")> _
    Public Property PythonDataOption() As DataQuery.DataOptions
        Get
            ' Persisted with the row. GetPython replaces pResultData with the processor output
            ' without consulting this option.
            Return Me.pPythonDataOption
        End Get
        Set(ByVal value As DataQuery.DataOptions)
            MyBase.SetChanged(Me.pPythonDataOption <> value)

            Me.pPythonDataOption = value
        End Set
    End Property

    ''' <summary>
    ''' Sets the Python Script Schema Option to be used for the Execute Python Script.
    ''' </summary>
    ''' <remarks></remarks>
    <Description("The Python Schema Option can Read the existing Schema or Infer a new Schema from the Python Result Output."), DisplayName("Python Schema Option"), Category("Python Script")> _
    Public Property PythonSchemaOption() As DataQuery.SchemaOptions
        Get
            Return Me.pPythonSchemaOption
        End Get
        Set(ByVal value As DataQuery.SchemaOptions)
            MyBase.SetChanged(Me.pPythonSchemaOption <> value)

            Me.pPythonSchemaOption = value
        End Set
    End Property

    ''' <summary>
    ''' The Result Data Name of the Data Execution Result Data Object.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <Description("The Name of the Result Data for the Data Execution Plan."), DisplayName("Data Name"), _
     Category("Data Results")> _
    Public Property ResultDataName() As String
        Get
            Return Me.pResultDataName
        End Get
        Set(ByVal value As String)
            ' The name is stored and also pushed into pDataResults.DatName, so pDataResults must
            ' already exist when this setter runs.
            MyBase.SetChanged(Me.pResultDataName <> value)

            Me.pResultDataName = value
            ' Keeping the two in step matters because GetRowDataItems bypasses this setter; after
            ' loading, only an explicit assignment updates pDataResults.
            Me.pDataResults.DatName = value
        End Set
    End Property

    ''' <summary>
    ''' The Result Table Name of the Data Execution Result Data Objects.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <Description("The Table Name for the Result Data for the Data Execution Plan."), Category("Data Results"), DisplayName("Table Name")> _
    Public Property ResultTableName() As String
        Get
            Return Me.pResultTableName
        End Get
        Set(ByVal value As String)
            MyBase.SetChanged(Me.pResultTableName <> value)

            Me.pResultTableName = value
            ' Same as ResultDataName: the table name is mirrored into pDataResults.TableName,
            ' which needs pDataResults to exist.
            Me.pDataResults.TableName = value
        End Set
    End Property

    <Description("Enables the Column Header on the Data Results CSV."), DisplayName("Result CSV With Header"), Category("Data Result CSV")> _
    Public Property ResultCSVWithHeader() As Boolean
        Get
            Return Me.pResultCSVWithHeader
        End Get
        Set(ByVal value As Boolean)
            MyBase.SetChanged(Me.pResultCSVWithHeader <> value)

            Me.pResultCSVWithHeader = value
        End Set
    End Property


    ''' <summary>
    ''' The Delimiter Separator for the Data Result CSV.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <Description("The Separator for CSV Result Data."), Category("Data Result CSV"), DisplayName("Result CSV Separator")> _
    Public Property ResultCSVSeparator() As Char
        Get
            Return Me.pResultCSVSeparator
        End Get
        Set(ByVal value As Char)
            MyBase.SetChanged(Me.pResultCSVSeparator <> value)

            Me.pResultCSVSeparator = value
        End Set
    End Property

    ''' <summary>
    ''' Use Tab Delimiter.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <Description("The CSV Result Data is Tab Delimited."), Category("Data Result CSV"), DisplayName("Result CSV Tab Delimited")> _
    Public Property ResultCSVTabDelimited() As Boolean
        Get
            Return Me.pResultCSVTabDelimited
        End Get
        Set(ByVal value As Boolean)
            MyBase.SetChanged(Me.pResultCSVTabDelimited <> value)

            Me.pResultCSVTabDelimited = value
        End Set
    End Property

    ''' <summary>
    ''' The Text Qualifier for the Data Result CSV.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <Description("The Text Qualifier for CSV Result Data."), Category("Data Result CSV"), DisplayName("Result CSV Text Qualifier")> _
    Public Property ResultCSVTextQualifier() As Char
        Get
            Return Me.pResultCSVTextQualifier
        End Get
        Set(ByVal value As Char)
            MyBase.SetChanged(Me.pResultCSVTextQualifier <> value)

            Me.pResultCSVTextQualifier = value
        End Set
    End Property

    ''' <summary>
    ''' Passed to DataParams.ExecuteExternalExecute by GetHTMLReportOutput. The field is initialised
    ''' to Nothing, which for an enum means its zero member, and it is absent from the row mapping.
    ''' </summary>
    <Description("Gets or sets the Data Report Instance to be used for the Data Execution Plan."), DisplayName("Report Instance"), Category("Data Report")> _
    Public Property ReportInstance() As DataQuery.ReportInstances
        Get
            Return Me.pReportInstance
        End Get
        Set(ByVal value As DataQuery.ReportInstances)
            MyBase.SetChanged(Me.pReportInstance <> value)

            Me.pReportInstance = value
        End Set
    End Property

    <Description("The Report Type to Execute against the Data Execution Plan."), DisplayName("Report Type"), Category("Data Report")> _
    Public Property ReportType() As DataReport.ReportTypes
        Get
            Return Me.pReportType
        End Get
        Set(ByVal value As DataReport.ReportTypes)
            MyBase.SetChanged(Me.pReportType <> value)

            Me.pReportType = value
        End Set
    End Property

    ''' <summary>
    ''' The Report File for the Data Execute Plan.
    ''' </summary>
    ''' <remarks></remarks>
    <Description("The Location to the Report File."), _
     DisplayName("Report File"), Category("Data Report"), _
     Editor(GetType(UIFilenameEditor), GetType(Drawing.Design.UITypeEditor))> _
    <FileDialogFilter("DRS files (*.drs)|*.drs|XML files (*.xml)|*.xml|All files (*.*)|*.*")> _
    Public Property ReportFile() As String
        Get
            Return Me.pReportFile
        End Get
        Set(ByVal value As String)
            MyBase.SetChanged(Me.pReportFile <> value)

            Me.pReportFile = value
        End Set
    End Property

    ''' <summary>
    ''' Setter skips SetChanged, and the value is outside GetRowDataItems and SetRowDataItems.
    ''' </summary>
    <Browsable(False)> Public Property DataReportGUID() As String
        Get
            Return Me.pDataReportGUID
        End Get
        Set(ByVal value As String)
            Me.pDataReportGUID = value
        End Set
    End Property

    ''' <summary>
    '''  Enables the Option to resturn an HTML Report.
    ''' </summary>
    ''' <remarks></remarks>
    <Description("Enables the HTML Report for the Executed Data Plan."), DisplayName("Enable HTML Report"), Category("Data Reports")> _
    Public Property EnableHTMLReport() As Boolean
        Get
            ' Both WriteHTMLReport and GetHTMLReportOutput stop early while this is False;
            ' GetHTMLReportOutput returns the text "Error" in that case.
            Return Me.pEnableHTMLReport
        End Get
        Set(ByVal value As Boolean)
            MyBase.SetChanged(Me.pEnableHTMLReport <> value)

            Me.pEnableHTMLReport = value
        End Set
    End Property

    ''' <summary>
    '''  Enables the Option to resturn an RSS Report.
    ''' </summary>
    ''' <remarks></remarks>
    <Description("Enables the RSS Report for the Executed Plan Result Data."), DisplayName("Enable RSS Report"), Category("Data Reports")> _
    Public Property EnableRSSReport() As Boolean
        Get
            ' While False, GetRSSFeed returns Nothing, WriteResultDataRSS and WriteRSSXSLT do
            ' nothing, and GetHTMLReportOutput returns "Error" when called with CheckRSSReport
            ' True.
            Return Me.pEnableRSSReport
        End Get
        Set(ByVal value As Boolean)
            MyBase.SetChanged(Me.pEnableRSSReport <> value)

            Me.pEnableRSSReport = value
        End Set
    End Property

    ''' <summary>
    ''' Enables the XSLT.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <Description("Enables the XSLT for the Executed Plan Result Data."), Category("Data XSLT"), DisplayName("XSLT Enabled")> _
    Public Property XSLTEnabled() As Boolean
        Get
            ' Gates GetXSLT together with the presence of a file, the clipboard source or inline
            ' text.
            Return Me.pXSLTEnabled
        End Get
        Set(ByVal value As Boolean)
            MyBase.SetChanged(Me.pXSLTEnabled <> value)

            Me.pXSLTEnabled = value
        End Set
    End Property

    ''' <summary>
    ''' Set or Get the Selected Data Execution XSLT Encrypted Data of the Executed Command.
    ''' </summary>
    ''' <remarks></remarks>
    <Description("The XSLT is Encrypted."), DisplayName("XSLT Encrypted"), Category("Data XSLT")> _
    Public Property XSLTEncrypted() As Boolean
        Get
            Return Me.pXSLTEncrypted
        End Get
        Set(ByVal value As Boolean)
            MyBase.SetChanged(Me.pXSLTEncrypted <> value)

            Me.pXSLTEncrypted = value
        End Set
    End Property

    <Description("The XSLT Source for the Data Execution Plan."), DisplayName("XSLT Source"), Category("Data XSLT")> _
    Public Property XSLTSource() As DataStore.ResourceSources
        Get
            Return Me.pXSLTSource
        End Get
        Set(ByVal value As DataStore.ResourceSources)
            MyBase.SetChanged(Me.pXSLTSource <> value)

            Me.pXSLTSource = value
        End Set
    End Property

    ''' <summary>
    ''' Report XSLT Text of the Data Execution Plan.
    ''' </summary>
    ''' <remarks></remarks>
    <Description("The Embedded Text XSLT to be used for the Data Execution Plan."), DisplayName("XSLT Text"), Category("Data XSLT"), _
     Editor(GetType(MultiLineTextEditor), GetType(Drawing.Design.UITypeEditor))> _
    Public Property XSLTText() As String
        Get
            Return Me.pXSLTText
        End Get
        Set(ByVal value As String)
            MyBase.SetChanged(Me.pXSLTText <> value)

            Me.pXSLTText = value
        End Set
    End Property


    <Description("The Location of the XSLT File to be used for the Data Execution Plan."), DisplayName("XSLT File"), Category("Data XSLT"), _
     Editor(GetType(UIFilenameEditor), GetType(Drawing.Design.UITypeEditor))> _
    <FileDialogFilter("XSLT files (*.xslt)|*.xslt|All files (*.*)|*.*")> _
    Public Property XSLTFile() As String
        Get
            Return Me.pXSLTFile
        End Get
        Set(ByVal value As String)
            MyBase.SetChanged(Me.pXSLTFile <> value)

            Me.pXSLTFile = value
        End Set
    End Property

    <Description("When to Execute the Data XSLT."), DisplayName("XSLT Execute When"), Category("Data XSLT")> _
    Public Property XSLTExecuteWhen() As DataScriptBase.ExecuteWhens
        Get
            Return Me.pXSLTExecuteWhen
        End Get
        Set(ByVal value As DataScriptBase.ExecuteWhens)
            MyBase.SetChanged(Me.pXSLTExecuteWhen <> value)

            Me.pXSLTExecuteWhen = value
        End Set
    End Property

    <Description("The HTML Report Option for the Data Execution Plan."), DisplayName("Report Option"), Category("Data Report HTML")> _
    Public Property HTMLReportOption() As ExecutionPlanHTMLReportOptions
        Get
            ' Read only in GetHTMLReportURI's Select Case; the setter compares enum values, so
            ' re-selecting the same option reports no change.
            Return Me.pHTMLReportOption
        End Get
        Set(ByVal value As ExecutionPlanHTMLReportOptions)
            MyBase.SetChanged(Me.pHTMLReportOption <> value)

            Me.pHTMLReportOption = value
        End Set
    End Property

    ''' <summary>
    ''' The Report RDL Embedded XML Text for the DataExecutionPlan.
    ''' </summary>
    ''' <remarks></remarks>
    <Description("The Report Embedded Text RDL XML or XSLT to be used for the Data Execution Plan."), DisplayName("Report Text"), Category("Data Report HTML"), _
     Editor(GetType(MultiLineTextEditor), GetType(Drawing.Design.UITypeEditor))> _
    Public Property HTMLReportText() As String
        Get
            Return Me.pHTMLReportText
        End Get
        Set(ByVal value As String)
            MyBase.SetChanged(Me.pHTMLReportText <> value)

            Me.pHTMLReportText = value
        End Set
    End Property

    ''' <summary>
    ''' The Report Design File for the DataExecutionPlan.
    ''' </summary>
    ''' <remarks></remarks>
    <Description("The Location of the Report File to be used for the Data Execution Plan."), DisplayName("Report File"), Category("Data Report HTML"), _
     Editor(GetType(UIFilenameEditor), GetType(Drawing.Design.UITypeEditor))> _
    <FileDialogFilter("DRS files (*.drs)|*.drs|All files (*.*)|*.*")> _
    Public Property HTMLReportFile() As String
        Get
            Return Me.pHTMLReportFile
        End Get
        Set(ByVal value As String)
            MyBase.SetChanged(Me.pHTMLReportFile <> value)

            Me.pHTMLReportFile = value
        End Set
    End Property

    ''' <summary>
    '''  Save the HTML Report Data Option.
    ''' </summary>
    ''' <remarks></remarks>
    <Description("Enables the Option to Save the HTML Report for the Executed Data Plan."), DisplayName("Save HTML Report"), Category("Data Output HTML")> _
    Public Property SaveHTMLReport() As Boolean
        Get
            ' WriteHTMLReport needs both this flag and EnableHTMLReport; with either off it
            ' returns without writing.
            Return Me.pSaveHTMLReport
        End Get
        Set(ByVal value As Boolean)
            MyBase.SetChanged(Me.pSaveHTMLReport <> value)

            Me.pSaveHTMLReport = value
        End Set
    End Property

    ''' <summary>
    ''' The Option to Save the Data Execution Plan Result HTML Report to a file.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <Description("The Save HTML Report Option to Save with a fixed File Name or to a Directory with Auto File Name."), DisplayName("Save HTML Report Option"), Category("Data Output HTML")> _
    Public Property SaveHTMLReportOption() As DataQuery.SaveResultOptions
        Get
            ' Passed unchanged to SaveDataFileInfo by WriteHTMLReport, together with
            ' SaveHTMLReportLocation and the current filters.
            Return Me.pSaveHTMLReportOption
        End Get
        Set(ByVal value As DataQuery.SaveResultOptions)
            MyBase.SetChanged(Me.pSaveHTMLReportOption <> value)

            Me.pSaveHTMLReportOption = value
        End Set
    End Property

    ''' <summary>
    ''' Save File Location / Directory for the Data Execution Plan Result HTML Report.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <Description("Location of the File Name or Path to Save the HTML Report of the Executed Data Plan."), SaveFile(), _
     Editor(GetType(UIFilenameEditor), GetType(Drawing.Design.UITypeEditor)), DisplayName("Save HTML Report Location"), Category("Data Output HTML"), _
    FileDialogFilter("HTML files (*.html)|*.html|All files (*.*)|*.*")> _
    Public Property SaveHTMLReportLocation() As String
        Get
            Return Me.pSaveHTMLReportLocation
        End Get
        Set(ByVal value As String)
            MyBase.SetChanged(Me.pSaveHTMLReportLocation <> value)

            Me.pSaveHTMLReportLocation = value
        End Set
    End Property

    ''' <summary>
    '''  Save the HTML Report Data as a PDF Report Option.
    ''' </summary>
    ''' <remarks></remarks>
    <Description("Enables the Option to Save a PDF copy of the HTML Report for the Data Execution Plan Result Data."), DisplayName("Save PDF Report"), Category("Data Output HTML")> _
    Public Property SaveHTMLReportToPDF() As Boolean
        Get
            ' Persisted as Plan_SaveHTMLReportPDF; WriteHTMLReport does not read it.
            Return Me.pSaveHTMLReportToPDF
        End Get
        Set(ByVal value As Boolean)
            MyBase.SetChanged(Me.pSaveHTMLReportToPDF <> value)

            Me.pSaveHTMLReportToPDF = value
        End Set
    End Property

    ''' <summary>
    '''  Save the RSS Feed Option.
    ''' </summary>
    ''' <remarks></remarks>
    <Description("Enables the Option to Save an RSS Feed for the Data Execution Plan Result Data"), Category("Data Output RSS"), DisplayName("Save RSS Feed")> _
    Public Property SaveRSSFeed() As Boolean
        Get
            ' Required by WriteResultDataRSS, WriteRSSFeed and WriteRSSXSLT; WriteRSSFeed returns
            ' Nothing while it is False.
            Return Me.pSaveRSSFeed
        End Get
        Set(ByVal value As Boolean)
            MyBase.SetChanged(Me.pSaveRSSFeed <> value)

            Me.pSaveRSSFeed = value
        End Set
    End Property

    ''' <summary>
    '''  Save the RSS Feed with XSLT.
    ''' </summary>
    ''' <remarks></remarks>
    <Description("Enables the Option to Save the RSS Feed with a default XSL Transform thus formatting the Feed."), Category("Data Output RSS"), DisplayName("Save RSS Feed with XSLT")> _
    Public Property SaveRSSFeedWithXSLT() As Boolean
        Get
            ' Third gate in WriteRSSXSLT, which attaches an RSS stylesheet to the response XML
            ' only when all three RSS flags are on.
            Return Me.pSaveRSSFeedWithXSLT
        End Get
        Set(ByVal value As Boolean)
            MyBase.SetChanged(Me.pSaveRSSFeedWithXSLT <> value)

            Me.pSaveRSSFeedWithXSLT = value
        End Set
    End Property

    ''' <summary>
    ''' The Option to Save the Data Execution Plan Result RSS Feed to a file.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <Description("The Save RSS Feed Option to Save with a fixed File Name or to a Directory with Auto File Name."), DisplayName("Save RSS Feed Option"), Category("Data Output RSS")> _
    Public Property SaveRSSFeedOption() As DataQuery.SaveResultOptions
        Get
            Return Me.pSaveRSSFeedOption
        End Get
        Set(ByVal value As DataQuery.SaveResultOptions)
            MyBase.SetChanged(Me.pSaveRSSFeedOption <> value)

            Me.pSaveRSSFeedOption = value
        End Set
    End Property

    ''' <summary>
    ''' Save File Location / Directory for the Data Execution Plan Result RSS Feed.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <Description("Location of the File Name or Path to Save the RSS Feed of the Executed Data Plan."), _
     Editor(GetType(UIFilenameEditor), GetType(Drawing.Design.UITypeEditor)), FileDialogFilter("RSS files (*.rss)|*.rss|All files (*.*)|*.*"), SaveFile(), Category("Data Output RSS"), DisplayName("Save RSS Feed Location")> _
    Public Property SaveRSSFeedLocation() As String
        Get
            Return Me.pSaveRSSFeedLocation
        End Get
        Set(ByVal value As String)
            MyBase.SetChanged(Me.pSaveRSSFeedLocation <> value)

            Me.pSaveRSSFeedLocation = value
        End Set
    End Property

    ''' <summary>
    '''  Save the Data Execution Plan Result Data Option.
    ''' </summary>
    ''' <remarks></remarks>
    <Description("Enables the Option to Save the Data Execution Plan Result Data to an XML File."), DisplayName("Save Result XML"), Category("Data Output XML")> _
    Public Property SaveResultXML() As Boolean
        Get
            Return Me.pSaveResultXML
        End Get
        Set(ByVal value As Boolean)
            MyBase.SetChanged(Me.pSaveResultXML <> value)

            Me.pSaveResultXML = value
        End Set
    End Property

    <Description("Enables the Option to Save the Data Execution Plan Result Data Schema to an XSD File."), Category("Data Output XML"), DisplayName("Save Result XSD")> _
    Public Property SaveResultXSD() As Boolean
        Get
            ' Persisted as Plan_SaveResultXSD. WriteResultDataXML passes GetResultXSD to
            ' SaveDataFileInfo without checking this flag.
            Return Me.pSaveResultXSD
        End Get
        Set(ByVal value As Boolean)
            MyBase.SetChanged(Me.pSaveResultXSD <> value)

            Me.pSaveResultXSD = value
        End Set
    End Property

    ''' <summary>
    ''' The Save Result Option to save the Data Execute Plan Result Data to an XML File.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <Description("The Save Result Option to Save the Data Execution Plan Result Data to a XML File with a fixed File Name or a Directory with Auto File Name."), Category("Data Output XML"), DisplayName("Save Result XML Option")> _
    Public Property SaveResultXMLOption() As DataQuery.SaveResultOptions
        Get
            Return Me.pSaveResultXMLOption
        End Get
        Set(ByVal value As DataQuery.SaveResultOptions)
            MyBase.SetChanged(Me.pSaveResultXMLOption <> value)

            Me.pSaveResultXMLOption = value
        End Set
    End Property

    ''' <summary>
    ''' The Save Location for the Data Execution Plan Result XML.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <Description("The Location of the File or Path to Save the XML Result Data of the Data Execution Plan."), DisplayName("Save Result XML Location"), Category("Data Output XML"), _
     Editor(GetType(UIFilenameEditor), GetType(Drawing.Design.UITypeEditor)), SaveFile(), FileDialogFilter("XML files (*.xml)|*.xml|All files (*.*)|*.*")> _
    Public Property SaveResultXMLLocation() As String
        Get
            Return Me.pSaveResultXMLLocation
        End Get
        Set(ByVal value As String)
            MyBase.SetChanged(Me.pSaveResultXMLLocation <> value)

            Me.pSaveResultXMLLocation = value
        End Set
    End Property

    ''' <summary>
    '''  Save the Data Execution Plan Result Data Option.
    ''' </summary>
    ''' <remarks></remarks>
    <Description("Enables the Option to Save the Data Execution Plan Result Data to a JSon File."), Category("Data Output JSon"), DisplayName("Save Result JSon")> _
    Public Property SaveResultJSon() As Boolean
        Get
            ' WriteResultDataJSon returns without writing while this is False.
            Return Me.pSaveResultJSon
        End Get
        Set(ByVal value As Boolean)
            MyBase.SetChanged(Me.pSaveResultJSon <> value)

            Me.pSaveResultJSon = value
        End Set
    End Property

    ''' <summary>
    ''' The Save Result Option to save the Data Execute Plan Result Data to an JSon File.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <Description("The Save Result Option to Save the Data Execution Plan Result Data to a JSon File with a fixed File Name or a Directory with Auto File Name."), Category("Data Output JSon"), DisplayName("Save Result JSon Option")> _
    Public Property SaveResultJSonOption() As DataQuery.SaveResultOptions
        Get
            Return Me.pSaveResultJSonOption
        End Get
        Set(ByVal value As DataQuery.SaveResultOptions)
            MyBase.SetChanged(Me.pSaveResultJSonOption <> value)

            Me.pSaveResultJSonOption = value
        End Set
    End Property

    ''' <summary>
    ''' The Save Location for the Data Execution Plan Result JSon.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <SaveFile()> _
    <Description("The Location of the File Name or Path to Save the JSon Result Data of the Data Execution Plan."), Category("Data Output JSon"), DisplayName("Save Result JSon Location")> _
    <Editor(GetType(UIFilenameEditor), GetType(Drawing.Design.UITypeEditor))> _
    <FileDialogFilter("JSon files (*.json)|*.json|All files (*.*)|*.*")> _
    Public Property SaveResultJSonLocation() As String
        Get
            Return Me.pSaveResultJSonLocation
        End Get
        Set(ByVal value As String)
            MyBase.SetChanged(Me.pSaveResultJSonLocation <> value)

            Me.pSaveResultJSonLocation = value
        End Set
    End Property

    ''' <summary>
    '''  Save the Data Execution Plan Result Data Option.
    ''' </summary>
    ''' <remarks></remarks>
    <Category("Data Output XLSX"), DisplayName("Save Result XLSX")> _
    <Description("Enables the Option to Save the Data Query Result Data to a XLSX File.")> _
    Public Property SaveResultXLSX() As Boolean
        Get
            ' WriteResultDataXLSX returns without writing while this is False.
            Return Me.pSaveResultXLSX
        End Get
        Set(ByVal value As Boolean)
            MyBase.SetChanged(Me.pSaveResultXLSX <> value)

            Me.pSaveResultXLSX = value
        End Set
    End Property

    ''' <summary>
    ''' The Save Result Option to save the Data Execute Plan Result Data to an XLSX File.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <Category("Data Output XLSX"), DisplayName("Save Result XLSX Option")> _
    <Description("The Save Result Option to Save the Data Query Result Data to a XLSX File with a fixed File Name or a Directory with Auto File Name.")> _
    Public Property SaveResultXLSXOption() As DataQuery.SaveResultOptions
        Get
            Return Me.pSaveResultXLSXOption
        End Get
        Set(ByVal value As DataQuery.SaveResultOptions)
            MyBase.SetChanged(Me.pSaveResultXLSXOption <> value)

            Me.pSaveResultXLSXOption = value
        End Set
    End Property

    ''' <summary>
    ''' The Save Location for the Data Execution Plan Result XLSX.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <Description("The Location of the File Name or Path to Save the XLSX / XLSX Result Data of the Executed Data Command Query."), Category("Data Output XLSX"), DisplayName("Save Result XLSX Location"), _
     Editor(GetType(UIFilenameEditor), GetType(Drawing.Design.UITypeEditor)), SaveFile(), FileDialogFilter("XLSX files (*.xlsx)|*.xlsx|All files (*.*)|*.*")> _
    Public Property SaveResultXLSXLocation() As String
        Get
            Return Me.pSaveResultXLSXLocation
        End Get
        Set(ByVal value As String)
            MyBase.SetChanged(Me.pSaveResultXLSXLocation <> value)

            Me.pSaveResultXLSXLocation = value
        End Set
    End Property


    ''' <summary>
    '''  Gets or Sets Enable Log of the Data Command.
    ''' </summary>
    ''' <remarks></remarks>
    <Description("Enables the Option to Log the Data Execution Plan."), Category("Execution Log"), DisplayName("Enabled")> _
    Public Property EnableLog() As Boolean
        Get
            ' Checked by the long WriteLog overload, which also needs RequestParams.Params and its
            ' System member.
            Return Me.pEnableLog
        End Get
        Set(ByVal value As Boolean)
            MyBase.SetChanged(Me.pEnableLog <> value)

            Me.pEnableLog = value
        End Set
    End Property

    ''' <summary>
    ''' Enables to save the Execution SnapShot in XML Format.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <Description("Enables the Option to Snapshot the Data Execution Plan Commands and Result Data in XML format."), Category("Execution Log"), DisplayName("Snapshot")> _
    Public Property EnableSnapShot() As Boolean
        Get
            Return Me.pEnableSnapShot
        End Get
        Set(ByVal value As Boolean)
            MyBase.SetChanged(Me.pEnableSnapShot <> value)

            Me.pEnableSnapShot = value
        End Set
    End Property

    ''' <summary>
    ''' Add Execution Data to Result Data.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <Description("The option to Add Execution Data to the Data Execution Plan Result Outputs."), DisplayName("Add Execution Data"), Category("Execution Options")> _
    Public Property AddExecutionData() As Boolean
        Get
            Return Me.pAddExecutionData
        End Get
        Set(ByVal value As Boolean)
            MyBase.SetChanged(Me.pAddExecutionData <> value)

            Me.pAddExecutionData = value
        End Set
    End Property

    ''' <summary>
    '''  Get or Set Auto Execute Before Design of the Data Command.
    ''' </summary>
    ''' <remarks></remarks>
    <Description("The option to Automatically Execute the Data Execution Plan on Selection."), Category("Execution Options"), DisplayName("Enable Auto Execute")> _
    Public Property EnableAutoExecute() As Boolean
        Get
            Return Me.pEnableAutoExecute
        End Get
        Set(ByVal value As Boolean)
            MyBase.SetChanged(Me.pEnableAutoExecute <> value)

            Me.pEnableAutoExecute = value
        End Set
    End Property

    <Description("Data Scheduling for Automatically running Execution Plans."), Category("Data Plan"), DisplayName("Scheduling"), _
    TypeConverter(GetType(ExpandableObjectConverter))> _
    Public Property DataSchedule() As DataScheduleBase
        Get
            Return Me.pDataSchedule
        End Get
        Set(ByVal value As DataScheduleBase)
            ' Reference comparison, as for DataMapping. HasError and HasWarning read this object,
            ' and Nothing counts as no schedule problems.
            MyBase.SetChanged(Me.pDataSchedule IsNot value)
            Me.pDataSchedule = value
        End Set
    End Property

    <Description("Data Scripting for the Data Execution Plan."), Category("Data Plan"), DisplayName("Scripting"), _
    TypeConverter(GetType(ExpandableObjectConverter))> _
    Public Property DataScript() As DataScriptBase
        Get
            Return Me.pDataScript
        End Get
        Set(ByVal value As DataScriptBase)
            ' Reference comparison again; HasError and HasWarning also consult the script, so
            ' replacing it can change StatusMessage.
            MyBase.SetChanged(Me.pDataScript IsNot value)
            Me.pDataScript = value
        End Set
    End Property

    ''' <summary>
    ''' The Option to Output a Script Process after Executing the Data Execution Plan.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <Description("Enables the option to Execute a Script or Process."), Category("Script / Process"), DisplayName("Enabled")> _
    Public Property ExecuteScript() As Boolean
        Get
            ' Outside GetRowDataItems and SetRowDataItems, unlike ScriptFile, ScriptArguments and
            ' ScriptWait, so this flag is kept only through XML serialisation of the plan.
            Return Me.pExecuteScript
        End Get
        Set(ByVal value As Boolean)
            MyBase.SetChanged(Me.pExecuteScript <> value)

            Me.pExecuteScript = value
        End Set
    End Property

    ''' <summary>
    ''' The Script File to execute when Executing the Report.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <Description("The Location of the Script or Process File to Execute."), Category("Script / Process"), DisplayName("File"),
     Editor(GetType(UIFilenameEditor), GetType(Drawing.Design.UITypeEditor))> _
    <FileDialogFilter("VBS files (*.vbs)|*.vbs|PY files (*.py)|*.py|Java files (*.jar)|*.jar|All files (*.*)|*.*")> _
    Public Property ScriptFile() As String
        Get
            Return Me.pScriptFile
        End Get
        Set(ByVal value As String)
            MyBase.SetChanged(Me.pScriptFile <> value)

            Me.pScriptFile = value
        End Set
    End Property

    ''' <summary>
    ''' The Script Arguments to be used in conjunction with the Report Execution Data.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <Description("The Script or Process Arguments."), Category("Script / Process"), DisplayName("Arguments"), _
     Editor(GetType(MultiLineTextEditor), GetType(Drawing.Design.UITypeEditor))> _
    Public Property ScriptArguments() As String
        Get
            Return Me.pScriptArguments
        End Get
        Set(ByVal value As String)
            MyBase.SetChanged(Me.pScriptArguments <> value)

            Me.pScriptArguments = value
        End Set
    End Property

    ''' <summary>
    ''' Wait until the Script has Executed before Returning.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <Description("The option to Wait until the Script or Process has finished Executing."), Category("Script / Process"), DisplayName("Wait until Finished")> _
    Public Property ScriptWait() As Boolean
        Get
            Return Me.pScriptWait
        End Get
        Set(ByVal value As Boolean)
            MyBase.SetChanged(Me.pScriptWait <> value)

            Me.pScriptWait = value
        End Set
    End Property

    <Description("Enables the Security options for the User Manager Security Module."), DisplayName("Enable Security"), Category("Data Security")> _
    Public Property EnableSecurity() As Boolean
        Get
            ' Outside the row mapping, like IsHidden, so both are kept only through XML
            ' serialisation.
            Return Me.pEnableSecurity
        End Get
        Set(ByVal value As Boolean)
            MyBase.SetChanged(Me.pEnableSecurity <> value)

            Me.pEnableSecurity = value
        End Set
    End Property

    <Description("Gets or sets the option to Hide the Data Execution Plan from the User View."), DisplayName("Is Hidden"), Category("Data Security")> _
    Public Property IsHidden() As Boolean
        Get
            Return Me.pIsHidden
        End Get
        Set(ByVal value As Boolean)
            MyBase.SetChanged(Me.pIsHidden <> value)

            Me.pIsHidden = value
        End Set
    End Property

    ''' <summary>
    '''  Disable Execution of the Data Execution Plan.
    '''  Set in Data Security Tab when Enabled and the User Access Level.
    ''' </summary>
    ''' <remarks></remarks>
    <Description("Gets or sets the option to Disable Execution of the Data Execution Plan."), Category("Data Security"), DisplayName("Disable Execution")> _
    Public Property DisableExecution() As Boolean
        Get
            ' Persisted as Plan_DisableExecute; Execute does not read it.
            Return Me.pDisableExecution
        End Get
        Set(ByVal value As Boolean)
            MyBase.SetChanged(Me.pDisableExecution <> value)

            Me.pDisableExecution = value
        End Set
    End Property

    ''' <summary>
    ''' The Data Execution Plan Notes.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <Description("The Notes for the Data Execution Plan."), Category("Data Plan"), _
     Editor(GetType(MultiLineTextEditor), GetType(Drawing.Design.UITypeEditor))> _
    Public Overloads Property Notes() As String
        Get
            Return MyBase.GetNotes()
        End Get
        Set(ByVal Text As String)
            MyBase.SetNotes(Text)
        End Set
    End Property

    ''' <summary>
    ''' Created By User.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <Description("The User Name of the Creator."), Category("User Names"), DisplayName("Created By"), [ReadOnly](True)> _
    Public Overloads Property CreatedBy() As String
        Get
            ' ReadOnly(True) affects only the property grid; code can still assign the creator
            ' through SetCreatedBy.
            Return MyBase.GetCreatedBy()
        End Get
        Set(ByVal User As String)
            MyBase.SetCreatedBy(User)
        End Set
    End Property

    ''' <summary>
    ''' Modified By User.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <Description("The User Name of the Modifier."), Category("User Names"), DisplayName("Modified By"), [ReadOnly](True)> _
    Public Overloads Property ModifiedBy() As String
        Get
            Return MyBase.GetModifiedBy()
        End Get
        Set(ByVal User As String)
            MyBase.SetModifiedBy(User)
        End Set
    End Property

    ''' <summary>
    ''' The Created Date of the Data Execution Plan.
    ''' </summary>
    ''' <remarks></remarks>
    <Description("The Date the Item was Created."), Category("Time Stamps"), DisplayName("Created Date"), [ReadOnly](True)> _
    Public Overloads Property CreatedDate() As DateTime
        Get
            Return MyBase.GetCreatedDate()
        End Get
        Set(ByVal Created As DateTime)
            MyBase.SetCreatedDate(Created)
        End Set
    End Property

    ''' <summary>
    ''' The Modified Date of the Data Execution Plan.
    ''' </summary>
    ''' <remarks></remarks>
    <Description("The Date the Item was Modified."), [ReadOnly](True), Category("Time Stamps"), DisplayName("Modified Date")> _
    Public Overloads Property ModifiedDate() As DateTime
        Get
            Return MyBase.GetModifiedDate()
        End Get
        Set(ByVal Modified As DateTime)
            MyBase.SetModifiedDate(Modified)
        End Set
    End Property

    ''' <summary>
    ''' Last Executed By value.
    ''' </summary>
    ''' <remarks></remarks>
    <Description("The User Name of the Last Executer of the Data Execution Plan."), [ReadOnly](True), Category("Execution Details"), DisplayName("Last Executed By")> _
    Public Overloads Property LastExecutedBy() As String
        Get
            Return MyBase.GetLastExecutedBy()
        End Get
        Set(ByVal Value As String)
            MyBase.SetLastExecutedBy(Value)
        End Set
    End Property

    ''' <summary>
    ''' The Last Executed Date of the Data Execution Plan.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <Category("Execution Details"), DisplayName("Last Executed Date"), [ReadOnly](True), Description("The Last Executed Date of the Data Execution Plan.")> _
    Public Overloads Property LastExecutedDate() As DateTime
        Get
            Return MyBase.GetLastExecutedDate()
        End Get
        Set(ByVal [Date] As DateTime)
            MyBase.SetLastExecutedDate([Date])
        End Set
    End Property


    <Description("The Total Number of Executions."), [ReadOnly](True), Category("Execution Details"), DisplayName("Executed Count")> _
    Public Overloads Property ExecutedCount() As Integer
        Get
            Return MyBase.GetExecutedCount()
        End Get
        Set(ByVal Count As Integer)
            MyBase.SetExecutedCount(Count)
        End Set
    End Property

    ''' <summary>
    ''' Get the Report DataItems from the DataTable.
    ''' </summary>
    ''' <remarks></remarks>
    Protected Overrides Sub GetRowDataItems()
        ' With no row, no item array or an empty one there is nothing to load, and every field
        ' keeps its current value.
        If MyBase.pRowData Is Nothing OrElse MyBase.pRowData.RowItemArray Is Nothing OrElse MyBase.pRowData.RowItemArray.Length <= 0 Then
            Return
        End If

        ' Any conversion error ends loading at that column. Fields read before it keep their new
        ' values, later fields keep their old ones, and the error is recorded.
        Try
            MyBase.SetGetChanged(True)

            ' Name, description, reference and notes go through their properties and so through
            ' the base setters; every later value is written straight to its field and skips
            ' SetChanged.
            Me.PlanName = CStr(MyBase.GetRowDataItem(DataParams.ColumnNames.Plan_Name))

            Me.Description = CStr(MyBase.GetRowDataItem(DataParams.ColumnNames.Plan_Description))

            Me.Reference = CStr(MyBase.GetRowDataItem(DataParams.ColumnNames.Plan_Reference))

            Me.Notes = CStr(Me.GetRowDataItem(DataParams.ColumnNames.Plan_Notes))

            ' HasChanged is restored from the row, so a plan saved with unsaved-change status
            ' reloads with that status.
            Me.HasChanged = CBool(MyBase.GetRowDataItem(DataParams.ColumnNames.Plan_Changed))

            Me.pEnableAutoExecute = CBool(MyBase.GetRowDataItem(DataParams.ColumnNames.Plan_EnableAuto))

            Me.pEnableLog = CBool(MyBase.GetRowDataItem(DataParams.ColumnNames.Plan_EnableLog))
            Me.pEnableSnapShot = CBool(MyBase.GetRowDataItem(DataParams.ColumnNames.Plan_EnableSnapShot))

            Me.pEnableHTMLReport = CBool(MyBase.GetRowDataItem(DataParams.ColumnNames.Plan_EnableHTMLReport))
            Me.pEnableRSSReport = CBool(MyBase.GetRowDataItem(DataParams.ColumnNames.Plan_EnableRSSReport))

            ' Enum settings are read with CInt and assigned to the enum fields, so a stored number
            ' outside the enum is kept unchanged.
            Me.pHTMLReportOption = CInt(MyBase.GetRowDataItem(DataParams.ColumnNames.Plan_HTMLReportOption))
            Me.pHTMLReportText = CStr(MyBase.GetRowDataItem(DataParams.ColumnNames.Plan_HTMLReportText))
            Me.pHTMLReportFile = CStr(MyBase.GetRowDataItem(DataParams.ColumnNames.Plan_HTMLReportFile))

            Me.pAddExecutionData = CBool(MyBase.GetRowDataItem(DataParams.ColumnNames.Plan_AddExecutionData))

            Me.pXQueryEnabled = CBool(MyBase.GetRowDataItem(DataParams.ColumnNames.Plan_XQueryEnabled))
            Me.pXQueryEncrypted = CBool(MyBase.GetRowDataItem(DataParams.ColumnNames.Plan_XQueryEncrypted))
            Me.pXQuerySource = CInt(MyBase.GetRowDataItem(DataParams.ColumnNames.Plan_XQuerySource))
            Me.pXQueryText = CStr(MyBase.GetRowDataItem(DataParams.ColumnNames.Plan_XQueryText))
            Me.pXQueryFile = CStr(MyBase.GetRowDataItem(DataParams.ColumnNames.Plan_XQueryFile))
            Me.pXQuerySchemaOption = CInt(MyBase.GetRowDataItem(DataParams.ColumnNames.Plan_XQuerySchemaOption))

            Me.pXSLTEnabled = CBool(MyBase.GetRowDataItem(DataParams.ColumnNames.Plan_XSLTEnabled))
            Me.pXSLTEncrypted = CBool(MyBase.GetRowDataItem(DataParams.ColumnNames.Plan_XSLTEncrypted))
            Me.pXSLTSource = CInt(MyBase.GetRowDataItem(DataParams.ColumnNames.Plan_XSLTSource))
            Me.pXSLTText = CStr(MyBase.GetRowDataItem(DataParams.ColumnNames.Plan_XSLTText))
            Me.pXSLTFile = CStr(MyBase.GetRowDataItem(DataParams.ColumnNames.Plan_XSLTFile))
            Me.pXSLTExecuteWhen = CInt(MyBase.GetRowDataItem(DataParams.ColumnNames.Plan_XSLTExecuteWhen))

            Me.pPythonEnabled = CBool(MyBase.GetRowDataItem(DataParams.ColumnNames.Plan_PythonEnabled))
            Me.pPythonEncrypted = CBool(MyBase.GetRowDataItem(DataParams.ColumnNames.Plan_PythonEncrypted))
            Me.pPythonSource = CInt(MyBase.GetRowDataItem(DataParams.ColumnNames.Plan_PythonSource))
            Me.pPythonText = CStr(MyBase.GetRowDataItem(DataParams.ColumnNames.Plan_PythonText))
            Me.pPythonFile = CStr(MyBase.GetRowDataItem(DataParams.ColumnNames.Plan_PythonFile))
            Me.pPythonExecuteWhen = CInt(MyBase.GetRowDataItem(DataParams.ColumnNames.Plan_PythonExecuteWhen))
            Me.pPythonDataOption = CInt(MyBase.GetRowDataItem(DataParams.ColumnNames.Plan_PythonDataOption))
            Me.pPythonSchemaOption = CInt(MyBase.GetRowDataItem(DataParams.ColumnNames.Plan_PythonSchemaOption))

            Me.pResultCSVWithHeader = CBool(MyBase.GetRowDataItem(DataParams.ColumnNames.Plan_ResultCSVWithHeader))
            ' CChar keeps only the first character of the stored text; the same applies to the
            ' text qualifier on the next line.
            Me.pResultCSVSeparator = CChar(MyBase.GetRowDataItem(DataParams.ColumnNames.Plan_ResultCSVSeparator))
            Me.pResultCSVTextQualifier = CChar(MyBase.GetRowDataItem(DataParams.ColumnNames.Plan_ResultCSVTextQualifier))
            Me.pResultCSVTabDelimited = CBool(MyBase.GetRowDataItem(DataParams.ColumnNames.Plan_ResultTabDelimited))

            Me.pDataFiltersEnabled = CBool(MyBase.GetRowDataItem(DataParams.ColumnNames.Plan_DataFiltersEnabled))
            Me.pDataFiltersSource = CInt(MyBase.GetRowDataItem(DataParams.ColumnNames.Plan_DataFiltersSource))
            Me.pDataFiltersFile = CStr(MyBase.GetRowDataItem(DataParams.ColumnNames.Plan_DataFiltersFile))

            ' Result names are assigned to the fields directly, so pDataResults is not updated
            ' here, unlike the ResultDataName and ResultTableName setters.
            Me.pResultDataName = CStr(MyBase.GetRowDataItem(DataParams.ColumnNames.Plan_ResultDataName))
            Me.pResultTableName = CStr(MyBase.GetRowDataItem(DataParams.ColumnNames.Plan_ResultTableName))

            Me.pOmitXMLDeclaration = CBool(MyBase.GetRowDataItem(DataParams.ColumnNames.Plan_DataResultOmitXMLDeclaration))
            Me.pRemoveXMLNamespace = CBool(MyBase.GetRowDataItem(DataParams.ColumnNames.Plan_DataResultRemoveXMLNamespace))

            ' Restored with the row but, like the stored value, not consulted by Execute.
            Me.pSaveBeforeExecute = CBool(MyBase.GetRowDataItem(DataParams.ColumnNames.Plan_SaveBeforeExecute))

            Me.pSaveHTMLReport = CBool(MyBase.GetRowDataItem(DataParams.ColumnNames.Plan_SaveHTMLReport))
            Me.pSaveHTMLReportToPDF = CBool(MyBase.GetRowDataItem(DataParams.ColumnNames.Plan_SaveHTMLReportPDF))
            Me.pSaveHTMLReportOption = CInt(MyBase.GetRowDataItem(DataParams.ColumnNames.Plan_SaveHTMLReportOption))
            Me.pSaveHTMLReportLocation = CStr(MyBase.GetRowDataItem(DataParams.ColumnNames.Plan_SaveHTMLReportLocation))

            Me.pSaveRSSFeed = CBool(MyBase.GetRowDataItem(DataParams.ColumnNames.Plan_SaveRSSFeed))
            Me.pSaveRSSFeedWithXSLT = CBool(MyBase.GetRowDataItem(DataParams.ColumnNames.Plan_SaveRSSFeedWithXSLT))
            Me.pSaveRSSFeedOption = CInt(MyBase.GetRowDataItem(DataParams.ColumnNames.Plan_SaveRSSFeedOption))
            Me.pSaveRSSFeedLocation = CStr(MyBase.GetRowDataItem(DataParams.ColumnNames.Plan_SaveRSSFeedLocation))

            Me.pSaveResultXML = CBool(MyBase.GetRowDataItem(DataParams.ColumnNames.Plan_SaveResultXML))
            Me.pSaveResultXSD = CBool(MyBase.GetRowDataItem(DataParams.ColumnNames.Plan_SaveResultXSD))
            Me.pSaveResultXMLLocation = CStr(MyBase.GetRowDataItem(DataParams.ColumnNames.Plan_SaveResultXMLLocation))

            Me.pSaveResultXMLOption = CInt(MyBase.GetRowDataItem(DataParams.ColumnNames.Plan_SaveResultXMLOption))

            Me.pSaveResultJSon = CBool(MyBase.GetRowDataItem(DataParams.ColumnNames.Plan_SaveResultJSon))
            Me.pSaveResultJSonLocation = CStr(MyBase.GetRowDataItem(DataParams.ColumnNames.Plan_SaveResultJSonLocation))
            Me.pSaveResultJSonOption = CInt(MyBase.GetRowDataItem(DataParams.ColumnNames.Plan_SaveResultJSonOption))

            Me.pSaveResultXLSX = CBool(MyBase.GetRowDataItem(DataParams.ColumnNames.Plan_SaveResultXLSX))
            Me.pSaveResultXLSXLocation = CStr(MyBase.GetRowDataItem(DataParams.ColumnNames.Plan_SaveResultXLSXLocation))
            Me.pSaveResultXLSXOption = CInt(MyBase.GetRowDataItem(DataParams.ColumnNames.Plan_SaveResultXLSXOption))

            Me.pScriptFile = CStr(MyBase.GetRowDataItem(DataParams.ColumnNames.Plan_ScriptFile))
            Me.pScriptArguments = CStr(MyBase.GetRowDataItem(DataParams.ColumnNames.Plan_ScriptArguments))
            Me.pScriptWait = CBool(MyBase.GetRowDataItem(DataParams.ColumnNames.Plan_ScriptWait))

            Me.pDisableExecution = CBool(MyBase.GetRowDataItem(DataParams.ColumnNames.Plan_DisableExecute))

            MyBase.SetGetChanged(False)
        Catch ex As Exception
            Me.AddError(ex)
            MyBase.SetGetChanged(False)
        End Try
    End Sub

    ''' <summary>
    ''' Set the Report DataItems of the DataTable from the DataTable.
    ''' </summary>
    ''' <remarks></remarks>
    Protected Overrides Sub SetRowDataItems()
        ' Writes every persisted setting back in the same order GetRowDataItems reads them; a new
        ' setting needs a matching line in both methods or it will not round-trip.
        If MyBase.pRowData Is Nothing Then
            Return
        End If

        ' Same SetGetChanged bracket as the load. There is no Try here, so an exception from
        ' SetRowDataItem leaves the bracket open.
        MyBase.SetGetChanged(True)


        MyBase.SetRowDataItem(DataParams.ColumnNames.Plan_Name, Me.PlanName)
        MyBase.SetRowDataItem(DataParams.ColumnNames.Plan_Description, Me.Description)
        MyBase.SetRowDataItem(DataParams.ColumnNames.Plan_Reference, Me.Reference)
        MyBase.SetRowDataItem(DataParams.ColumnNames.Plan_Notes, Me.Notes)

        ' HasChanged is written as a column, so the stored row records whether the plan had
        ' unsaved changes.
        MyBase.SetRowDataItem(DataParams.ColumnNames.Plan_Changed, Me.HasChanged)

        MyBase.SetRowDataItem(DataParams.ColumnNames.Plan_EnableAuto, Me.pEnableAutoExecute)

        MyBase.SetRowDataItem(DataParams.ColumnNames.Plan_EnableLog, Me.pEnableLog)
        MyBase.SetRowDataItem(DataParams.ColumnNames.Plan_EnableSnapShot, Me.pEnableSnapShot)

        MyBase.SetRowDataItem(DataParams.ColumnNames.Plan_EnableHTMLReport, Me.pEnableHTMLReport)
        MyBase.SetRowDataItem(DataParams.ColumnNames.Plan_EnableRSSReport, Me.pEnableRSSReport)

        ' Enum fields are handed over as enum values; GetRowDataItems reads them back with CInt.
        MyBase.SetRowDataItem(DataParams.ColumnNames.Plan_HTMLReportOption, Me.pHTMLReportOption)
        MyBase.SetRowDataItem(DataParams.ColumnNames.Plan_HTMLReportText, Me.pHTMLReportText)
        MyBase.SetRowDataItem(DataParams.ColumnNames.Plan_HTMLReportFile, Me.pHTMLReportFile)

        MyBase.SetRowDataItem(DataParams.ColumnNames.Plan_AddExecutionData, Me.pAddExecutionData)

        MyBase.SetRowDataItem(DataParams.ColumnNames.Plan_XQueryEnabled, Me.pXQueryEnabled)
        MyBase.SetRowDataItem(DataParams.ColumnNames.Plan_XQueryEncrypted, Me.pXQueryEncrypted)
        MyBase.SetRowDataItem(DataParams.ColumnNames.Plan_XQuerySource, Me.pXQuerySource)
        MyBase.SetRowDataItem(DataParams.ColumnNames.Plan_XQueryText, Me.pXQueryText)
        MyBase.SetRowDataItem(DataParams.ColumnNames.Plan_XQueryFile, Me.pXQueryFile)
        MyBase.SetRowDataItem(DataParams.ColumnNames.Plan_XQuerySchemaOption, Me.pXQuerySchemaOption)

        MyBase.SetRowDataItem(DataParams.ColumnNames.Plan_XSLTEnabled, Me.pXSLTEnabled)
        MyBase.SetRowDataItem(DataParams.ColumnNames.Plan_XSLTEncrypted, Me.pXSLTEncrypted)
        MyBase.SetRowDataItem(DataParams.ColumnNames.Plan_XSLTSource, Me.pXSLTSource)
        MyBase.SetRowDataItem(DataParams.ColumnNames.Plan_XSLTText, Me.pXSLTText)
        MyBase.SetRowDataItem(DataParams.ColumnNames.Plan_XSLTFile, Me.pXSLTFile)
        MyBase.SetRowDataItem(DataParams.ColumnNames.Plan_XSLTExecuteWhen, Me.pXSLTExecuteWhen)

        MyBase.SetRowDataItem(DataParams.ColumnNames.Plan_PythonEnabled, Me.pPythonEnabled)
        MyBase.SetRowDataItem(DataParams.ColumnNames.Plan_PythonEncrypted, Me.pPythonEncrypted)
        MyBase.SetRowDataItem(DataParams.ColumnNames.Plan_PythonSource, Me.pPythonSource)
        MyBase.SetRowDataItem(DataParams.ColumnNames.Plan_PythonText, Me.pPythonText)
        MyBase.SetRowDataItem(DataParams.ColumnNames.Plan_PythonFile, Me.pPythonFile)
        MyBase.SetRowDataItem(DataParams.ColumnNames.Plan_PythonExecuteWhen, Me.pPythonExecuteWhen)
        MyBase.SetRowDataItem(DataParams.ColumnNames.Plan_PythonDataOption, Me.pPythonDataOption)
        MyBase.SetRowDataItem(DataParams.ColumnNames.Plan_PythonSchemaOption, Me.pPythonSchemaOption)

        MyBase.SetRowDataItem(DataParams.ColumnNames.Plan_ResultCSVWithHeader, Me.pResultCSVWithHeader)
        MyBase.SetRowDataItem(DataParams.ColumnNames.Plan_ResultCSVSeparator, Me.pResultCSVSeparator)
        MyBase.SetRowDataItem(DataParams.ColumnNames.Plan_ResultCSVTextQualifier, Me.pResultCSVTextQualifier)
        MyBase.SetRowDataItem(DataParams.ColumnNames.Plan_ResultTabDelimited, Me.pResultCSVTabDelimited)

        MyBase.SetRowDataItem(DataParams.ColumnNames.Plan_DataFiltersEnabled, Me.pDataFiltersEnabled)
        MyBase.SetRowDataItem(DataParams.ColumnNames.Plan_DataFiltersSource, Me.pDataFiltersSource)
        MyBase.SetRowDataItem(DataParams.ColumnNames.Plan_DataFiltersFile, Me.pDataFiltersFile)

        MyBase.SetRowDataItem(DataParams.ColumnNames.Plan_ResultDataName, Me.pResultDataName)
        MyBase.SetRowDataItem(DataParams.ColumnNames.Plan_ResultTableName, Me.pResultTableName)

        MyBase.SetRowDataItem(DataParams.ColumnNames.Plan_DataResultOmitXMLDeclaration, Me.pOmitXMLDeclaration)
        MyBase.SetRowDataItem(DataParams.ColumnNames.Plan_DataResultRemoveXMLNamespace, Me.pRemoveXMLNamespace)

        MyBase.SetRowDataItem(DataParams.ColumnNames.Plan_SaveBeforeExecute, Me.pSaveBeforeExecute)

        MyBase.SetRowDataItem(DataParams.ColumnNames.Plan_SaveHTMLReport, Me.pSaveHTMLReport)
        MyBase.SetRowDataItem(DataParams.ColumnNames.Plan_SaveHTMLReportPDF, Me.pSaveHTMLReportToPDF)
        MyBase.SetRowDataItem(DataParams.ColumnNames.Plan_SaveHTMLReportOption, Me.pSaveHTMLReportOption)
        MyBase.SetRowDataItem(DataParams.ColumnNames.Plan_SaveHTMLReportLocation, Me.pSaveHTMLReportLocation)

        MyBase.SetRowDataItem(DataParams.ColumnNames.Plan_SaveRSSFeed, Me.pSaveRSSFeed)
        MyBase.SetRowDataItem(DataParams.ColumnNames.Plan_SaveRSSFeedWithXSLT, Me.pSaveRSSFeedWithXSLT)
        MyBase.SetRowDataItem(DataParams.ColumnNames.Plan_SaveRSSFeedOption, Me.pSaveRSSFeedOption)
        MyBase.SetRowDataItem(DataParams.ColumnNames.Plan_SaveRSSFeedLocation, Me.pSaveRSSFeedLocation)

        MyBase.SetRowDataItem(DataParams.ColumnNames.Plan_SaveResultXML, Me.pSaveResultXML)
        MyBase.SetRowDataItem(DataParams.ColumnNames.Plan_SaveResultXSD, Me.pSaveResultXSD)
        MyBase.SetRowDataItem(DataParams.ColumnNames.Plan_SaveResultXMLLocation, Me.pSaveResultXMLLocation)

        MyBase.SetRowDataItem(DataParams.ColumnNames.Plan_SaveResultXMLOption, Me.pSaveResultXMLOption)

        MyBase.SetRowDataItem(DataParams.ColumnNames.Plan_SaveResultJSon, Me.pSaveResultJSon)
        MyBase.SetRowDataItem(DataParams.ColumnNames.Plan_SaveResultJSonLocation, Me.pSaveResultJSonLocation)
        MyBase.SetRowDataItem(DataParams.ColumnNames.Plan_SaveResultJSonOption, Me.pSaveResultJSonOption)

        MyBase.SetRowDataItem(DataParams.ColumnNames.Plan_SaveResultXLSX, Me.pSaveResultXLSX)
        MyBase.SetRowDataItem(DataParams.ColumnNames.Plan_SaveResultXLSXLocation, Me.pSaveResultXLSXLocation)
        MyBase.SetRowDataItem(DataParams.ColumnNames.Plan_SaveResultXLSXOption, Me.pSaveResultXLSXOption)

        MyBase.SetRowDataItem(DataParams.ColumnNames.Plan_ScriptFile, Me.pScriptFile)
        MyBase.SetRowDataItem(DataParams.ColumnNames.Plan_ScriptArguments, Me.pScriptArguments)
        MyBase.SetRowDataItem(DataParams.ColumnNames.Plan_ScriptWait, Me.pScriptWait)

        MyBase.SetRowDataItem(DataParams.ColumnNames.Plan_DisableExecute, Me.pDisableExecution)

        MyBase.SetGetChanged(False)
    End Sub

#Region " Data Filters "
    ''' <summary>
    ''' Get the Filters XML for the Data Commands.
    ''' </summary>
    ''' <remarks></remarks>
    Private Function GetDataFiltersXML() As String
        ' Reads the stored filter XML from the base data item named by FILTERS_COLUMN_NAME;
        ' GetDataFilters feeds it to SetDataFiltersXML.
        Return Me.GetDataItem(DataParams.FILTERS_COLUMN_NAME)
    End Function

    ''' <summary>
    ''' Set the Date Filters.
    ''' </summary>
    ''' <param name="Filters"></param>
    ''' <remarks></remarks>
    Private Sub SetDataFiltersXML(ByVal Filters As String)
        ' Creates an empty mapping if none exists, then clears its filters for empty or Nothing
        ' XML, or hands the XML to SetFilters. Only the mapping changes; pDataFilters is left
        ' alone.
        If Me.pDataMapping Is Nothing Then
            Me.pDataMapping = New DataSourceMapping()
        End If

        If String.IsNullOrEmpty(Filters) Then
            Me.pDataMapping.ClearFilters()
        Else
            Me.pDataMapping.SetFilters(Filters)
        End If
    End Sub
#End Region

#Region " Data Distincts (CSV Values) "
    ''' <summary>
    ''' Set the Data Distincts.
    ''' </summary>
    ''' <param name="Distincts"></param>
    ''' <remarks></remarks>
    Public Sub SetDataDistinctsXML(ByVal Distincts As String)
        ' Unlike the filter helper, this writes into pDataDistincts itself, creating it first when
        ' needed, so GetDataDistincts returns an object that reflects the XML.
        If Me.pDataDistincts Is Nothing Then
            Me.pDataDistincts = New DataSetDistincts()
        End If

        ' An empty or Nothing string clears the existing distincts instead of parsing, so removing
        ' the stored XML removes every distinct setting.
        If String.IsNullOrEmpty(Distincts) Then
            Me.pDataDistincts.Clear()

        Else
            Me.pDataDistincts.SetDistincts(Distincts)
        End If
    End Sub

    ''' <summary>
    ''' Get the Data Distincts XML for the Data Commands.
    ''' </summary>
    ''' <remarks></remarks>
    Public Overridable Function GetDataDistinctsXML() As String
        ' Overridable; reads the base data item named by DISTINCTS_COLUMN_NAME.
        Return Me.GetDataItem(DataParams.DISTINCTS_COLUMN_NAME)
    End Function
#End Region


#Region " Data Mapping "
    ''' <summary>
    ''' Set the Data Mapping.
    ''' </summary>
    ''' <param name="Mapping"></param>
    ''' <remarks></remarks>
    Public Sub SetDataMappingXML(ByVal Mapping As String)
        ' Writes the mapping XML straight into the base data item; pDataMapping is not rebuilt
        ' from it here.
        Me.SetDataItem(DataParams.MAPPING_COLUMN_NAME, Mapping)
    End Sub

    ''' <summary>
    ''' Get the Data Mapping.
    ''' </summary>
    ''' <remarks></remarks>
    Public Function GetDataMappingXML() As String
        Return Me.GetDataItem(DataParams.MAPPING_COLUMN_NAME)
    End Function
#End Region

#Region " Data Output Items "

    ''' <summary>
    ''' Save the Output Items to the Data Command Table.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub SaveDataOutputs()
        ' Nothing is stored when the plan has no row. Otherwise the output items are serialised to
        ' XML, encrypted with PropertyValue.EncryptValue and placed in Plan_Outputs;
        ' LoadDataOutputs reverses this by decrypting, then deserialising.
        If pRowData Is Nothing Then Return

        pRowData.SetDataItem(DataParams.ColumnNames.Plan_Outputs, (New PropertyValue()).EncryptValue(XML.XMLSerialize(Me.pDataOutputItems, GetType(DataOutputItems))))

    End Sub


    ''' <summary>
    ''' Load the Output Items to the Data Command Table.
    ''' </summary>
    ''' <remarks></remarks>
    Public Function LoadDataOutputs() As Boolean
        ' Reads Plan_Outputs from pRowData, so this overload needs a row to be present.
        Return LoadDataOutputs(pRowData.GetDataItem(DataParams.ColumnNames.Plan_Outputs))
    End Function

    ''' <summary>
    ''' Load the Data Command Outputs.
    ''' </summary>
    ''' <param name="Outputs"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function LoadDataOutputs(ByVal Outputs As String) As Boolean
        ' Empty or Nothing text clears the items and returns False. A decrypt or deserialise
        ' exception does the same, so False means no output items were loaded, and True means the
        ' field now holds the deserialised list.
        If String.IsNullOrEmpty(Outputs) Then
            Me.pDataOutputItems = Nothing
            Return False
        End If

        Try

            Me.pDataOutputItems = CType(XML.XMLDeserialize((New PropertyValue()).DecryptValue(Outputs), GetType(DataOutputItems)), DataOutputItems)
        Catch ex As Exception
            Me.pDataOutputItems = Nothing
            Return False

        End Try

        Return True
    End Function
#End Region

    ''' <summary>
    ''' Load Data Plan.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function LoadPlan() As Boolean
        ' Drops the current outputs, reloads them from the row, loads extended data only when the
        ' base holds some, then loads the plan items. It returns True whatever LoadDataOutputs
        ' returned; HasOutputData shows whether output items exist.
        Me.pDataOutputItems = Nothing

        Me.LoadDataOutputs(MyBase.pRowData.GetDataItem(DataParams.ColumnNames.Plan_Outputs))

        If Not MyBase.pExtendedData Is Nothing Then Me.LoadExtended()

        ''''''''''''''''''''''
        ' Load Items and Mappings
        ''''''''''''''''''''''
        Me.LoadItems()

        Return True
    End Function

    ''' <summary>
    ''' Save the Data Execution Plan Items.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub SaveItems()
        ' Works through two files named from the plan GUID, first .xml then .xsd, in the plan
        ' items folder. For each, if SaveDataFile returns True nothing more is done; otherwise a
        ' stream from LoadDataFileStream receives the UTF-8 bytes of the serialised PlanItems and
        ' is closed and disposed.
        Try
            Dim FileStream As FileStream


            ' If both SaveDataFile and LoadDataFileStream fail for the .xml name, the method
            ' returns before trying the .xsd name.
            If (MyBase.SaveDataFile(APPLICATION_NAME, Me.pDataFolderGUID, DataParams.Plan_Items_Folder, Me.pGUID & ".xml")) Then
            ElseIf (MyBase.LoadDataFileStream(FileStream, APPLICATION_NAME, Me.pDataFolderGUID, DataParams.Plan_Items_Folder, Me.pGUID & ".xml")) Then
                Dim bytes As Byte() = Encoding.UTF8.GetBytes(XML.XMLSerialize(Me.PlanItems, GetType(DataExecutionPlanItems)))

                FileStream.Write(bytes, 0, bytes.Length)

                FileStream.Close()

                FileStream.Dispose()
            Else
                Return
            End If

            If (MyBase.SaveDataFile(APPLICATION_NAME, Me.pDataFolderGUID, DataParams.Plan_Items_Folder, Me.pGUID & ".xsd")) Then
            ElseIf (MyBase.LoadDataFileStream(FileStream, APPLICATION_NAME, Me.pDataFolderGUID, DataParams.Plan_Items_Folder, Me.pGUID & ".xsd")) Then
                Dim bytes As Byte() = Encoding.UTF8.GetBytes(XML.XMLSerialize(Me.PlanItems, GetType(DataExecutionPlanItems)))

                FileStream.Write(bytes, 0, bytes.Length)

                FileStream.Close()

                FileStream.Dispose()

            Else
                Return
            End If
        Finally
        End Try
    End Sub

    ''' <summary>
    ''' Load the Data Execution Plan Items.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function LoadItems() As Boolean
        ' Uses the DataFolderGUID property, which passes through to the base class, as the folder
        ' argument.
        Return LoadItems(Me.DataFolderGUID)
    End Function

    ''' <summary>
    ''' Load the Data Execution Plan Items.
    ''' </summary>
    ''' <param name="DataFolderGUID"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function LoadItems(ByVal DataFolderGUID As String) As Boolean
        Return True
    End Function

    Public Function GetCombinedQuery() As String
        Return Me.GetCombinedQuery(Me.PlanItems)
    End Function

    Public Function GetCombinedQuery(dataCommands As DataCommandQueries) As String
        ' Builds a PlanQuery document: a planDetails block with the ID as plain text and name,
        ' description, reference and notes in CDATA, then each command's BuildXMLQuery output,
        ' then the closing tag. For ID 7 and name Sales it starts <PlanQuery>, <planDetails>,
        ' <ID>7</ID>, <Name><![CDATA[Sales]]></Name>.
        Dim xmlText As New Text.StringBuilder

        xmlText.AppendLine("<PlanQuery>")
        xmlText.AppendLine("<planDetails>")

        xmlText.AppendLine("<ID>" & Me.ID & "</ID>")
        xmlText.AppendLine("<Name><![CDATA[" & Me.PlanName & "]]></Name>")
        xmlText.AppendLine("<Description><![CDATA[" & Me.Description & "]]></Description>")
        xmlText.AppendLine("<Reference><![CDATA[" & Me.Reference & "]]></Reference>")
        xmlText.AppendLine("<Notes><![CDATA[" & Me.Notes & "]]></Notes>")

        xmlText.AppendLine("</planDetails>")

        ' Commands are appended in collection order with Append rather than AppendLine, so any
        ' line breaks between them come from BuildXMLQuery itself. An empty collection yields only
        ' the details block.
        For Each Commnads As DataCommandQuery In dataCommands
            xmlText.Append(Commnads.BuildXMLQuery())
        Next

        xmlText.AppendLine("</PlanQuery>")

        Return xmlText.ToString

    End Function

    Private Function BuildExecutionPlanReport() As String
        Return ""
    End Function

    Private Function TestPlan(Optional ByVal Verbose As Boolean = False, Optional ByVal Print As Boolean = False) As Boolean
        Return True
    End Function

    Private Sub CollateDataCommandQuery(query As DataCommandQuery)

    End Sub

    Public Function GetDataFilters() As DataSetFilters
        ' Refreshes the mapping's filters from the stored filter XML, then returns pDataFilters;
        ' the returned object is the one assigned through DataFilters, not one built from that
        ' XML.
        Me.SetDataFiltersXML(Me.GetDataFiltersXML())

        '''''''''''''''''''''
        'Get the Data Filters.
        '''''''''''''''''''''
        Return Me.pDataFilters
    End Function

    Public Function GetDataDistincts() As DataSetDistincts
        ' Loads the stored distinct XML into pDataDistincts, clearing it when the XML is empty,
        ' and returns it.
        Me.SetDataDistinctsXML(Me.GetDataDistinctsXML())

        '''''''''''''''''''''
        'Get the Data Distincts.
        '''''''''''''''''''''
        Return Me.pDataDistincts
    End Function

    ''' <summary>
    ''' MyBase.Check runs the base validation, not this class's Check, so StoreData and the
    ''' PlanItems check are not run here; False stops before any filter work.
    ''' </summary>
    Public Function ApplyDataFilters() As Boolean
        If Not MyBase.Check() Then
            Return False
        End If

        ''''''''''''''''''''''''
        ' Set Data Results and Filters
        ''''''''''''''''''''''''

        With CType(MyBase.pDataResults.DataTables(ResultTableName), DataTable)

            ''''''''''''''''''''''''''''''
            ' Apply or Remove the Data Filters.
            ''''''''''''''''''''''''''''''
            If Me.pDataFiltersEnabled AndAlso Not Me.pDataFilters Is Nothing AndAlso Not Me.pDataFilters.Count = 0 Then
                ' Filters are applied only when enabled and non-empty. Otherwise an existing
                ' filter object clears its filters from the result, and with no filter object
                ' nothing happens. The method returns True whichever branch runs.
                Me.pDataFilters.Apply(CType(pDataResults.DataTables(pResultDataName), DataSet))

            ElseIf Not Me.pDataFilters Is Nothing Then
                Me.pDataFilters.Clear(CType(pDataResults.DataTables(pResultDataName), DataSet))

            End If

        End With

        Return True
    End Function

    ''' <summary>
    ''' Get the XQuery associated with the Data Queries.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetXQuery() As String
        ' Runs only when XQuery is enabled and there is something to read: a file name, the
        ' clipboard source or inline text. A URL source with an empty file and empty text is
        ' skipped, and the method returns Nothing.
        If Me.pXQueryEnabled AndAlso ((Me.pXQueryFile <> Nothing AndAlso Me.pXQueryFile.Length > 0) OrElse (Me.pXQuerySource = DataStore.ResourceSources.Clipboard) OrElse (Me.pXQueryText <> Nothing AndAlso Me.pXQueryText.Length > 0)) Then

            Dim queryText As String = Nothing

            ' Source order: clipboard text first, then the file read through GetStringURL for a
            ' URL source, then inline text when no file is named, else the file through
            ' GetStringURL. A non-clipboard source with both file and text set therefore reads the
            ' file.
            If Me.pXQuerySource = DataStore.ResourceSources.Clipboard Then
                queryText = RequestParams.ClipboardText
            ElseIf Me.pXQuerySource = DataStore.ResourceSources.URL Then
                queryText = Me.GetStringURL(Me.pXQueryFile, False)
            ElseIf String.IsNullOrEmpty(Me.pXQueryFile) Then
                queryText = Me.pXQueryText
            Else
                queryText = Me.GetStringURL(Me.pXQueryFile, False)
            End If

            ' AddScriptVars runs first and ReplaceStringVariables then runs over its output, so
            ' anything AddScriptVars adds is also subject to variable replacement.
            queryText = Me.ReplaceStringVariables(AddScriptVars(queryText))

            ' The query reads the current pResultData and always runs on the Saxon engine; the
            ' pXQueryEngine field is not consulted.
            Dim xqueryResult = XQueryProcessor.ExecuteXQuery(queryText, False, Me.pResultData, Nothing, XQueryProcessor.XQueryEngines.Saxon)

            Me.pResultData = xqueryResult

            ' Returns the final query text, not the data; callers read the transformed data from
            ' ResultData.
            Return queryText
        End If

        Return Nothing
    End Function

    ''' <summary>
    ''' Get the XSLT associated with the Data Queries.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetXSLT() As String
        ''''''''''''''''''''''''
        ' Get the Data Xsl Transform.
        ''''''''''''''''''''''''
        If Me.pXSLTEnabled AndAlso ((Me.pXSLTFile <> Nothing AndAlso Me.pXSLTFile.Length > 0) OrElse (Me.pXSLTSource = DataStore.ResourceSources.Clipboard) OrElse (Me.pXSLTText <> Nothing AndAlso Me.pXSLTText.Length > 0)) Then
            ''''''''''''''''''''''''''''
            ' Execute the XSLT on the Data
            ''''''''''''''''''''''''''''
            Dim queryText As String = Nothing

            ' Same source order as GetXQuery: clipboard, URL through GetStringURL, inline text
            ' when no file is named, else the file.
            If Me.pXSLTSource = DataStore.ResourceSources.Clipboard Then
                queryText = RequestParams.ClipboardText
            ElseIf Me.pXSLTSource = DataStore.ResourceSources.URL Then
                queryText = Me.GetStringURL(Me.pXSLTFile, False)
            ElseIf String.IsNullOrEmpty(Me.pXSLTFile) Then
                queryText = Me.pXSLTText
            Else
                queryText = Me.GetStringURL(Me.pXSLTFile, False)
            End If

            queryText = Me.ReplaceStringVariables(AddScriptVars(queryText))

            ' The transform reads pDataResults rather than pResultData, so it starts from the base
            ' results and does not see output left by an earlier XQuery or Python step.
            Me.pResultData = XSLTProcessor.TransformData(Me.pDataResults, queryText, False)

            Return queryText
        End If

        Return Nothing
    End Function

    ''' <summary>
    ''' Get the Python Script associated with the Data Queries.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetPython() As String
        ''''''''''''''''''''''''
        ' Get the Python Script.
        ''''''''''''''''''''''''
        If Me.pPythonEnabled AndAlso ((Me.pPythonFile <> Nothing AndAlso Me.pPythonFile.Length > 0) OrElse (Me.pPythonSource = DataStore.ResourceSources.Clipboard) OrElse (Me.pPythonText <> Nothing AndAlso Me.pPythonText.Length > 0)) Then
            ''''''''''''''''''''''''''''
            ' Execute the Python on the Data
            ''''''''''''''''''''''''''''
            Dim Text As String

            ' Other sources are read through GetStringURL from PythonFile, or taken from PythonText
            ' when no file is set.
            If Me.pPythonSource = DataStore.ResourceSources.Clipboard Then
                ' The guard above still needs a file, the clipboard source or inline text before
                ' this point is reached.
                Text = RequestParams.ClipboardText
            ElseIf String.IsNullOrEmpty(Me.pPythonFile) Then
                Text = Me.pPythonText
            Else
                Text = Me.GetStringURL(Me.pPythonFile, False)
            End If

            ' Only AddScriptVars is applied here; unlike the XQuery and XSLT steps, no
            ' ReplaceStringVariables pass runs over the script.
            Text = AddScriptVars(Text)

            ' The processor receives the current pResultData, and its return value becomes the new
            ' result, so the step's effect depends on whatever ran before it.
            Me.pResultData = PythonProcessor.ExecutePython(Text, Me.pResultData)

            Return Text
        End If

        Return Nothing
    End Function

    ''' <summary>
    ''' Set Data.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetData()
        If MyBase.pRowData Is Nothing OrElse Me.pDataMapping Is Nothing OrElse Me.pDataMapping.DataSource Is Nothing Then
            Return
        End If

        ''''''''''''''''
        ' Set Data Readers
        ''''''''''''''''
        Me.pDataMapping.DataSource.LoadDataTables()

        ''''''''''''''''''''''''''
        ' Add Data Readers
        ''''''''''''''''''''''''''
        MyBase.pDataResults.DataTables.AddRange(Me.pDataMapping.DataSource.DataTables)

        ''''''''''''''''''''''''''
        ' Add Database Connections
        ''''''''''''''''''''''''''
        MyBase.pDataResults.DatConnections.AddRange(Me.pDataMapping.DataSource.DatConnections)

        ''''''''''''''''''''''''''
        ' Insert Data Parameters
        ''''''''''''''''''''''''''
        Me.pDataMapping.AddSourceReadersParameters(MyBase.pDataResults.Parameters)
    End Sub

#Region " Check\Test "

    ''' <summary>
    ''' Return a value if the Parameters base is generally valid.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function Check() As Boolean
        ''''''''''''''''''
        ' Store Data.
        ''''''''''''''''''
        Me.StoreData()

        ''''''''''''''''''
        ' Check Query.
        ''''''''''''''''''
        Return Me.Check(Me.PlanItems)
    End Function

    ''' <summary>
    ''' Return a value if the Parameters base is generally valid.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function Check(destinations As DataCommandQueries) As Boolean
        Return True
    End Function

    ''' <summary>
    ''' Test the variables.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function TestVariables() As Boolean
        '''''''''''''''''''''
        ' Update the Data Variables for the Commands.
        '''''''''''''''''''''
        Return True
    End Function

    Public Function Test(Optional ByVal ShowOutput As Boolean = False) As Boolean
        '''''''''''''''''''
        ' Test the Commands.
        '''''''''''''''''''
        Return Me.Test(Me.PlanItems, ShowOutput)
    End Function

    Public Function Test(destinations As DataCommandQueries, Optional ByVal ShowOutput As Boolean = False) As Boolean
        Return True
    End Function

#End Region

#Region " Execute "
    ''' <summary>
    ''' Execute the Data Execution Plan and does not inform Progress.
    ''' </summary>
    ''' <param name="SaveFirst">Saves the Data Query Items.</param>
    ''' <param name="Print"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function Execute(Optional ByVal SaveFirst As Boolean = False, Optional ByVal Print As Boolean = False, Optional ByVal destinations As DataCommandQueries = Nothing) As Boolean
        ' A call while the plan is busy returns False at once and changes no state, so concurrent
        ' Execute calls on one plan do not overlap.
        If Me.pBusy Then
            Return False
        End If

        ' SetBusy disposes the previous result; StartExecute then calls SetBusy again and writes
        ' the Executing state and start time.
        SetBusy()

        '''''''''''''''''
        ' Generate Test Query.
        '''''''''''''''''
        Me.StartExecute()

        If Me.pExecuteState = ExecuteStatus.NotReady Then
            ''''''''''''''''''
            ' Store Data.
            ''''''''''''''''''
            Me.StoreData()

            Me.OnExecute("Checking...")
        Else
            Me.OnExecute("Executing...")
        End If

        ' Without destinations the plan runs its own command queries, loaded into PlanItems by
        ' UpdatePlanItems; given destinations are added to PlanItems instead.
        If destinations Is Nothing Then
            Me.UpdatePlanItems()

            ''''''''''''''''
            ' Items
            ''''''''''''''''
            Me.PlanItems.AddRange(Me.DataCommandQueries)
        Else
            Me.PlanItems.AddRange(destinations)
        End If

        ' ExecuteCommands receives the destinations passed in, or PlanItems itself, and rebuilds
        ' PlanItems through UpdatePlanItems after its empty check.
        Dim result As Boolean = Me.ExecuteCommands(SaveFirst, Print, If(destinations, Me.PlanItems))

        ' Busy is cleared after ExecuteCommands whether it returned True or False, and the result
        ' data is kept because SetBusy(False) does not dispose it.
        Me.SetBusy(False)

        Return result
    End Function


    ''' <summary>
    ''' Clear the Report Instances.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ClearReportInstances()
    End Sub

    ''' <summary>
    ''' Execute the Data Commands.
    ''' </summary>
    ''' <remarks></remarks>
    Private Function ExecutePlanQuery() As Boolean

        ''''''''''''''''''''''''''
        ' Clear Report Instances
        ''''''''''''''''''''''''''
        Me.ClearReportInstances()

        '''''''''''''''''''''
        'Get the Data Filters.
        '''''''''''''''''''''
        Me.GetDataFilters()


        ' Get Query or File
        ' Execute against the Data Command 
        ' Deliver ResultDatas
        Return Nothing
    End Function

    ''' <summary>
    ''' Empties PlanItems and refills it from DataCommandQueries, whose getter creates an empty
    ''' collection when none exists.
    ''' </summary>
    Private Sub UpdatePlanItems()
        Me.PlanItems.Clear()

        ''''''''''''''''
        ' Items
        ''''''''''''''''
        Me.PlanItems.AddRange(Me.DataCommandQueries)
    End Sub

    ''' <summary>
    ''' Execute the Data Commands.
    ''' </summary>
    ''' <remarks></remarks>
    Private Function ExecuteCommands(ByVal SaveFirst As Boolean, Optional ByVal Print As Boolean = False, Optional destinations As DataCommandQueries = Nothing) As Boolean
        ' A Nothing or empty collection returns False before StoreData or any other work, so an
        ' empty plan reports failure without side effects here.
        If destinations Is Nothing OrElse destinations.Count = 0 Then
            Return False
        End If

        ' StoreData runs only when the caller asked for SaveFirst.
        If SaveFirst Then
            ''''''''''''''''''
            ' Store Data.
            ''''''''''''''''''
            Me.StoreData()
        End If

        Me.UpdatePlanItems()

        ' Compared by reference: a separate destinations collection is appended after the rebuild,
        ' while PlanItems passed in is left as UpdatePlanItems made it.
        If Not destinations Is Me.PlanItems Then
            Me.PlanItems.AddRange(destinations)
        End If

        ''''''''''''''''''''''''''
        ' Clear Report Instances
        ''''''''''''''''''''''''''
        Me.ClearReportInstances()

        '''''''''''''''''''''
        'Get the Data Filters.
        '''''''''''''''''''''
        Me.GetDataFilters()

        ' True means the items were gathered and the filters refreshed.
        Return True
    End Function

    Private Sub StartExecute()
        ' Order matters: SetBusy may itself reset the state to NotExecuted when no command queries
        ' exist, so Executing and zero progress are written after it. pCanContinue is re-armed so
        ' a previous cancel does not carry over, and the start time feeds StartTime and
        ' ElapsedTime.
        Me.SetBusy(True)

        Me.pCanContinue = True

        Me.pStartTime = Date.Now

        Me.pExecuteState = ExecuteStatus.Executing
        Me.pProgress = 0
    End Sub

    Private Function CheckExecute() As Boolean
        Me.Clear()

        If Me.pExecuteState <> ExecuteStatus.NotReady Then
            Return True
        End If

        MyBase.LoadDataTables()

        Return Me.Check()
    End Function

    Public Overrides Sub CancelExecute()
        ' Clears pCanContinue so Cancelled reads True, sets NotReady and releases busy.
        ' SetBusy(False) does not dispose, so any partial result stays in ResultData, and
        ' HasExecuted reports True for the NotReady state.
        Me.pCanContinue = False

        Me.pExecuteState = ExecuteStatus.NotReady

        Me.SetBusy(False)
    End Sub

    ''' <summary>
    ''' Update the Execute Status of the Data Execution Plan.
    ''' </summary>
    ''' <param name="Status"></param>
    ''' <remarks></remarks>
    Public Sub UpdateExecuteStatus(ByVal Status As String)
        ' Sends an empty message and keeps the current progress.
        Me.UpdateExecuteStatus(Status, "", Me.pProgress)
    End Sub

    ''' <summary>
    ''' Update the Execute Status of the Data Execution Plan.
    ''' </summary>
    ''' <param name="Status"></param>
    ''' <param name="Message"></param>
    ''' <remarks></remarks>
    Public Sub UpdateExecuteStatus(ByVal Status As String, ByVal Message As String)
        Me.UpdateExecuteStatus(Status, Message, Me.pProgress)
    End Sub

    ''' <summary>
    ''' Update the Execute Status of the Data Execution Plan.
    ''' </summary>
    ''' <param name="Status"></param>
    ''' <param name="Message"></param>
    ''' <param name="Progress"></param>
    ''' <remarks></remarks>
    Public Sub UpdateExecuteStatus(ByVal Status As String, ByVal Message As String, ByVal Progress As Integer)
        ' StatusText and Progress change before the event fires, so handlers reading the plan
        ' during the event see the new values.
        Me.pStatusText = Status
        Me.pProgress = Progress

        RaiseEvent ExecuteProgress(Me, Status, Message, Progress)
    End Sub

    ''' <summary>
    ''' Inform the Execute Progress.
    ''' </summary>
    ''' <param name="Status"></param>
    ''' <remarks></remarks>
    Public Sub OnExecute(ByVal Status As String)
        ' All four OnExecute overloads end in UpdateExecuteStatus; a missing argument becomes an
        ' empty message or the current progress.
        Me.OnExecute(Status, "", Me.pProgress)
    End Sub

    Public Sub OnExecute(ByVal Status As String, ByVal Progress As Integer)
        Me.OnExecute(Status, "", Progress)
    End Sub

    Public Sub OnExecute(ByVal Status As String, ByVal Message As String)
        Me.OnExecute(Status, Message, Me.pProgress)
    End Sub

    Public Sub OnExecute(ByVal Status As String, ByVal Message As String, ByVal Progress As Integer)
        Me.UpdateExecuteStatus(Status, Message, Progress)
    End Sub

    Private Sub ExecuteCompleted()
        Me.OnExecute("Executed")

        RaiseEvent Executed(Me, Me.pExecuteState)
    End Sub

    Private Sub ExecutedError(ex As Exception)
        If Not ex Is Nothing Then
            Me.AddError(ex)

            Me.pExecuteError = ex.Message

            Me.OnExecute("Error")
        End If
    End Sub

    ''' <summary>
    ''' Update the DataSet Values.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub UpdateDataSetValues()
        If RequestParams.ResponsePropertyValues Is Nothing OrElse RequestParams.ResponsePropertyValues.Count = 0 OrElse Me.pResultData Is Nothing Then
            Return
        End If

        For i = Me.pResultData.Tables.Count - 1 To 0 Step -1
            Dim tbl As DataTable = Me.pResultData.Tables(i)

            With tbl
                For r = .Rows.Count - 1 To 0 Step -1
                    RequestParams.RequestResponseParameters(DataParams.DATA_QUERY_ENABLED_STATUS).[Set]("True")

                    For Each Item In RequestParams.ResponsePropertyValues
                        If Not Item Is Nothing AndAlso Not Item.Value = Nothing Then
                            With Item
                                Dim pv As PropertyValue = .DecryptValue(.Value)
                                Dim v As Object = Nothing

                                If pv.PropertyType.GUID = "13a3f19b-04f5-4e1d-8da5-35c760e60af7" OrElse pv.PropertyType.GUID = "f14b1a99-31d4-48b6-aaa8-67498802e6c7" Then
                                    v = Replace(Replace(pv.Value, vbCrLf, " "), vbCr, "")

                                End If

                                If tbl.Columns.Contains(.Identifier) Then
                                    .[Set](tbl.Rows(r)(.Identifier))
                                Else
                                    .[Set](v)
                                End If
                            End With
                        End If
                    Next

                    Dim Removed As Boolean = False

                    With RequestParams.RequestResponseParameters(DataParams.DATA_QUERY_ENABLED_STATUS)
                        If Not .IsNull AndAlso Not Boolean.Parse(.Value) Then
                            .[Set]("")

                            tbl.Rows.RemoveAt(r)

                            Removed = True
                        End If
                    End With
                Next
            End With

        Next

    End Sub

#End Region

#Region " Report Interface "
    Private Sub WriteDataOutputItems()
        If MyBase.pDataResults Is Nothing OrElse MyBase.pDataResults.DataTables.Count = 0 OrElse Me.pDataOutputItems Is Nothing OrElse Me.pDataOutputItems.Count = 0 Then
            Return
        End If


    End Sub

    ''' <summary>
    ''' Reads the field, not the DataOutputItems property, so it never creates an empty list as a
    ''' side effect; True only for a non-Nothing, non-empty collection.
    ''' </summary>
    Public Function HasOutputData() As Boolean
        Return (Not pDataOutputItems Is Nothing AndAlso Not pDataOutputItems.Count = 0)
    End Function

    ''' <summary>
    ''' Write the XML file to the HTTP Response.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub WriteDataOutputs(Optional ByVal Verbose As Boolean = False)
        ''''''''''''''''''''''''''''''''''''''''''
        '' 5. Write the Queries Report if any to the View.
        ''''''''''''''''''''''''''''''''''''''''''
        Me.WriteResultDataXML()

        ''''''''''''''''''''''''''''''''''''''''''
        '' 5. Write the Queries Report if any to the View.
        ''''''''''''''''''''''''''''''''''''''''''
        Me.WriteResultData()

        ''''''''''''''''''''''
        '' Execute Report
        ''''''''''''''''''''''
        Me.WriteHTMLReport()

        '''''''''''''''''''''''''
        ' Clear the Script Variables
        '''''''''''''''''''''''''
        Me.pScriptVariables.Clear()
    End Sub


    ''' <summary>
    ''' Write the XML file to the HTTP Response.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub WriteResultDataXML()
        ' Does nothing unless SaveResultXML is set. SaveDataFileInfo receives the plan name, the
        ' .xml extension, GetResultXML and GetResultXSD as content producers, and the option and
        ' location that choose between a fixed file and an automatic name in a folder.
        If Not Me.SaveResultXML Then
            Return
        End If


        Dim DirInfo As FileInfo = Me.SaveDataFileInfo(APPLICATION_NAME, Me.Name, ".xml", AddressOf GetResultXML, AddressOf GetResultXSD, Me.pSaveResultXMLOption, Me.pSaveResultXMLLocation)

    End Sub

    ''' <summary>
    ''' Write the JSon file to the HTTP Response.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub WriteResultDataJSon()
        ' Same route as the XML writer, with GetResultJSon as the only producer and the JSON
        ' option and location.
        If Not Me.SaveResultJSon Then
            Return
        End If


        Dim DirInfo As FileInfo = Me.SaveDataFileInfo(APPLICATION_NAME, Me.Name, ".json", AddressOf GetResultJSon, Nothing, Me.pSaveResultJSonOption, Me.pSaveResultJSonLocation)

    End Sub

    ''' <summary>
    ''' Write the XLSX file to the HTTP Response.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub WriteResultDataXLSX()
        ' SaveResultInXLSX produces the content, and the current filters are passed as well, using
        ' the overload that WriteHTMLReport also calls.
        If Not Me.SaveResultXLSX Then
            Return
        End If


        Dim DirInfo As FileInfo = Me.SaveDataFileInfo(APPLICATION_NAME, Me.Name, ".xlsx", AddressOf SaveResultInXLSX, Nothing, Me.pSaveResultXLSXOption, Me.pDataFilters, Me.pSaveResultXLSXLocation)

    End Sub

    ''' <summary>
    ''' Get the Report RSS URI.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetRSSReportURI() As DataURIBuilder
        ' Builds the RSS document from the base results, the request-response parameters, the
        ' result table name and the filters, then passes its markup to the base GetRSSReportURI
        ' overload.
        Dim doc As System.Xml.XmlDocument = Reporting.BuildRSSFeed(Me, MyBase.pDataResults, RequestParams.RequestResponseParameters, Me.pResultTableName, Me.pDataFilters)

        Return Me.GetRSSReportURI(MyBase.pDataResults, Me.pResultTableName, doc.OuterXml)
    End Function

    ''' <summary>
    ''' Write the RSS file to the HTTP Response.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub WriteResultDataRSS()
        ' Requires both SaveRSSFeed and EnableRSSReport; with either off nothing is written.
        If Not Me.SaveRSSFeed OrElse Not Me.EnableRSSReport Then
            Return
        End If

        Dim URL As DataURIBuilder = Me.GetRSSReportURI()

        ' The file content comes from GetResultRSS, saved under the plan name with the RSS option
        ' and location.
        Dim DirInfo As FileInfo = Me.SaveDataFileInfo(APPLICATION_NAME, Me.Name, ".rss", AddressOf GetResultRSS, Nothing, Me.pSaveRSSFeedOption, Me.pSaveRSSFeedLocation)

    End Sub

    ''' <summary>
    ''' Get the Report HTML URI.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetHTMLReportURI() As DataURIBuilder
        Dim doc As System.Xml.XmlDocument

        ' A Case Else return of Nothing means no filter parameter is set for an unknown option.
        Select Case Me.pHTMLReportOption
            Case ExecutionPlanHTMLReportOptions.Embedded_DRS_Report
                doc = Reporting.BuildDRSHTMLReport(Me)

            Case ExecutionPlanHTMLReportOptions.Shared_DRS_Report
                ' Maps HTMLReportFile with ToClientNormalFileName, reads it with File.ReadAllText
                ' and deserialises it as a DRSReportDefinition; a missing file makes ReadAllText
                ' throw here.
                doc = Reporting.BuildDRSHTMLReport(CType(XML.XMLDeserialize(File.ReadAllText(RequestParams.ToClientNormalFileName(pHTMLReportFile)), GetType(DRSReportDefinition)), DRSReportDefinition), Me)

            Case ExecutionPlanHTMLReportOptions.Combined_HTML_Report
                doc = Reporting.BuildHTMLReport(Me)

            Case Else
                Return Nothing
        End Select


        ''''''''''''''''''''
        ' Add Filters.
        ''''''''''''''''''''
        If Not Me.DataFilters Is Nothing AndAlso Not Me.DataFilters.Count = 0 Then
            ' Filters are encrypted into the ReportFilters_EditPage response value; otherwise that
            ' value is set to an empty string, so filters from an earlier request are not carried
            ' into this report.
            Dim P As New PropertyValue(DataParams.ReportFilters_EditPage, Me.DataFilters.Encrypt)


            RequestParams.RequestResponseParameters.SetValue(P)

        Else
            RequestParams.RequestResponseParameters.SetValue(DataParams.ReportFilters_EditPage, "")

        End If

        ' The chosen document goes to the base overload with the base results and the result table
        ' name.
        Return Me.GetHTMLReportURI(Me.pDataResults, Me.pResultTableName, doc)
    End Function

    Public Sub WriteHTMLReport()
        ' Needs both the save and enable flags. The file is named from the result table name, not
        ' the plan name used by the XML, JSON and XLSX writers.
        If Not Me.pSaveHTMLReport OrElse Not Me.pEnableHTMLReport Then
            Return
        End If

        Dim DirInfo As FileInfo = Me.SaveDataFileInfo(APPLICATION_NAME, Me.pResultTableName, ".html", AddressOf GetHTMLReport, Nothing, Me.pSaveHTMLReportOption, Me.pDataFilters, Me.pSaveHTMLReportLocation)

    End Sub

    Public Function GetHTMLReport() As String
        ' GetHTMLReportURI returns Nothing for an option outside the enum, in which case reading
        ' .Uri here throws.
        Return Me.GetHTMLReportOutput(Me.GetHTMLReportURI().Uri)

    End Function

    Public Function BuildDRSReport() As String
        Dim Params As RequestParams = RequestParams.Params(Nothing)

        ' Builds a report definition from the plan and returns it serialised with XMLSerialize,
        ' passing True as its third argument.
        Dim DRS As DRSReportDefinition = Reporting.BuildDRS(Me)

        Return XML.XMLSerialize(DRS, GetType(DRSReportDefinition), True)
    End Function

    Public Function GetHTMLReportOutput(ReportGUID As Uri, Optional CheckRSSReport As Boolean = False) As String
        ' Returns "Error" when there are no request parameters, when HTML reports are off, or when
        ' CheckRSSReport is True and RSS reports are off.
        If RequestParams.Params Is Nothing Then

            Return "Error"
        End If

        ' Not (Not CheckRSSReport OrElse pEnableRSSReport) equals CheckRSSReport AndAlso Not
        ' pEnableRSSReport, so with CheckRSSReport False the RSS flag is ignored.
        If Not Me.pEnableHTMLReport OrElse Not (Not CheckRSSReport OrElse Me.pEnableRSSReport) Then

            Return "Error"
        End If

        Dim S As String = ""

        Dim Params As RequestParams = RequestParams.Params(Nothing)

        Dim Source As String = "Executing"

        ''''''''''''''''''''''''''''''''''''
        ' Cancel from this point.
        ''''''''''''''''''''''''''''''''''''
        If RequestParams.RequestResponseParameters(DataParams.BROWSER_CANCEL).Value IsNot Nothing AndAlso _
            Boolean.Parse(RequestParams.RequestResponseParameters(DataParams.BROWSER_CANCEL).Value) Then
            ''''''''''''''''''''''
            ' Set Cancel.
            ''''''''''''''''''''''
            RequestParams.RequestResponseParameters(DataParams.BROWSER_CANCEL).[Set]("False")

            ' A browser cancel flag set to "True" is reset to "False" and the plan is cancelled
            ' before Cancel is read, so such a request ends as "Cancelled" unless the in-process
            ' or unattended checks return first.
            Me.CancelExecute()
        End If


        ' Taken once here; a cancellation arriving later in this call is not seen by the checks
        ' below.
        Dim Cancel As Boolean = Not Me.pCanContinue

        '''''''''''''''''''''''''''''''''''''''''''''''''''''
        ' Inproc --> Execute from the View or Client to the Server.
        '''''''''''''''''''''''''''''''''''''''''''''''''''''
        If Params.System.IsInProc Then
            ' In-process runs return a fixed status string without building any report.
            Return "Executing: Nothing"
        End If

        ' Boolean.Parse accepts only "True" or "False" in any letter case with surrounding spaces
        ' trimmed; any other UnAttended text throws.
        If Not Params.System.ServiceInfo Is Nothing AndAlso Boolean.Parse(Params.System.ServiceInfo.UnAttended) Then
            Return "Executing: DRS Report"
        End If

        Dim strResult As String

        '''''''''''''''''''''''''''''''''''''''''''''''''''''
        ' Server --> Execute the DataQueryConfiguration and Report from the Server.
        '''''''''''''''''''''''''''''''''''''''''''''''''''''
        If DataParams.ExecuteExternalExecute(Me.ReportInstance, Reporting.CombinedHTMLReportGUID) Then
            ' The report definition is built only when ExecuteExternalExecute accepts the report
            ' instance together with the combined HTML report GUID.
            If Cancel Then
                Return "Cancelled"
            End If

            strResult = Me.BuildDRSReport()

            Source &= ": DRS"
        End If

        '''''''''''''''''''''''''''''''''''''''''''''''''''''
        ' Handle a Combined DRS and Data HTML Report
        '''''''''''''''''''''''''''''''''''''''''''''''''''''
        If Cancel Then
            Return "Cancelled"
        End If


        ''''''''''''''''''''''''''''
        ' Cancelled.
        ''''''''''''''''''''''''''''
        If Cancel Then
            Return "Cancelled"
        End If

        Return strResult

    End Function

    ''' <summary>
    ''' Write the RSS Feed to the HTTP Response.
    ''' </summary>
    ''' <remarks></remarks>
    Public Function WriteRSSFeed(ByVal GUID As String, Optional ByVal Verbose As Boolean = True) As String
        ' Returns Nothing unless SaveRSSFeed is on, after which GetRSSFeed applies its own
        ' EnableRSSReport check. The GUID and Verbose arguments are not read.
        If Not Me.pSaveRSSFeed Then
            Return Nothing
        End If


        Return Me.GetRSSFeed()
    End Function

    Public Sub WriteRSSXSLT(ByVal ReportGUID As String)
        ' All three RSS flags must be on before a stylesheet is considered.
        If Not Me.pEnableRSSReport OrElse Not Me.pSaveRSSFeed OrElse Not Me.pSaveRSSFeedWithXSLT Then

            Return
        End If


        If RequestParams.Params Is Nothing Then
            Return
        End If

        Dim Params As RequestParams = RequestParams.Params(Nothing)

        Dim strFilename As String


        ' The stylesheet path is built under the server root's /xslt/RSS/ folder by
        ' ToServerRootFilename and attached to the response XML only if the file exists, so a
        ' missing stylesheet silently leaves the feed unstyled.
        strFilename = Params.ToServerRootFilename("/xslt/RSS/", 9999, "rss", New Uri("RSS.xslt", True))

        If File.Exists(strFilename) Then
            RequestParams.ResponseXML.AddXmlStyleSheet(strFilename)

        End If
    End Sub

    Public Function GetRSSFeed(Optional SaveReport As Boolean = True) As String
        ' Returns Nothing when RSS reports are off, when the builder returns Nothing or when the
        ' document's markup is empty; otherwise the feed markup. SaveReport is not read.
        If Not Me.pEnableRSSReport Then
            Return Nothing
        End If

        Dim doc As System.Xml.XmlDocument = Nothing


        '''''''''''''''''''''''''
        ' Build the RSS Feed
        '''''''''''''''''''''''''
        doc = Reporting.BuildRSSFeed(Me, MyBase.pDataResults, RequestParams.RequestResponseParameters, Me.pResultTableName, Me.pDataFilters)

        If doc Is Nothing OrElse String.IsNullOrEmpty(doc.OuterXml) Then
            Return Nothing
        End If


        '''''''''''''''''''''''''''''''
        ' Load the Data Report.
        '''''''''''''''''''''''''''''''
        Return doc.OuterXml
    End Function

    Public Sub WriteSharedReport()
        ' Runs when either HTML or RSS reports are enabled and request parameters exist.
        If Not Me.pEnableRSSReport AndAlso Not Me.pEnableHTMLReport Then
            Return
        End If

        If RequestParams.Params Is Nothing Then
            Return
        End If

        Dim Params As RequestParams = RequestParams.Params(Nothing)

        Dim strFilename As String


        ' Same attach-if-present pattern as WriteRSSXSLT, with a chart stylesheet path under
        ' /xslt/Report/ built by ToServerRootFilename.
        strFilename = Params.ToServerRootFilename("/xslt/Report/Amcharts_Bar2/", 9999, "xslt", New Uri("Amcharts.xslt", True))

        If File.Exists(strFilename) Then
            RequestParams.ResponseXML.AddXmlStyleSheet(strFilename)

        End If
    End Sub

#End Region

#Region " Write Log "

    ''' <summary>
    ''' Write the Data Query Log.
    ''' </summary>
    ''' <param name="LogInfo"></param>
    ''' <param name="LogAlert"></param>
    ''' <param name="LogLevel"></param>
    ''' <param name="StartTime"></param>
    ''' <param name="FinishTime"></param>
    ''' <remarks></remarks>
    Public Sub WriteLog(ByVal LogInfo As String, ByVal LogAlert As String, ByVal LogLevel As DataCommandLog.LogLevels, ByVal StartTime As DateTime, ByVal FinishTime As DateTime)
        ''''''''''''''''''''''''''
        ' Write the Result Log if Enabled.
        ''''''''''''''''''''''''
        If Me.pEnableLog AndAlso Not RequestParams.Params Is Nothing AndAlso Not RequestParams.Params.System Is Nothing Then

        End If
    End Sub

    ''' <summary>
    ''' Write the log for executions.
    ''' </summary>
    ''' <param name="LogInfo"></param>
    ''' <param name="LogAlert"></param>
    ''' <param name="LogLevel"></param>
    ''' <remarks></remarks>
    Public Sub WriteLog(Optional ByVal LogInfo As String = "", Optional ByVal LogAlert As String = "", Optional ByVal LogLevel As DataCommandLog.LogLevels = DataCommandLog.LogLevels.Log_Information)
        ' Stamps both start and finish with DateTime.Now read twice in a row, so the logged span
        ' is close to zero.
        Me.WriteLog(LogInfo, LogAlert, LogLevel, DateTime.Now, DateTime.Now)
    End Sub

#End Region

#Region " Get Snap Shot "

    ''' <summary>
    ''' Get the Data Execution Commands.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetExecutionData() As String
        Dim XML As String

        XML = "<Data>" & vbCrLf

        '''''''''''''''''''''
        ' Add the Data Variable(s)
        '''''''''''''''''''''
        XML = XML & "  <Variables>" & vbCrLf
        XML = XML & "    <!--<Script_Variables>" & vbCrLf

        XML = XML & "    </Script_Variables>-->" & vbCrLf
        XML = XML & "  </Variables>" & vbCrLf

        '''''''''''''''''''''
        ' Add the Execute Query
        '''''''''''''''''''''
        XML = XML & "  <Notes><![CDATA[cc]]></Notes>" & vbCrLf
        XML = XML & "" & vbCrLf
        XML = XML & "  <Code><![CDATA[ddd]]></Code>" & vbCrLf
        XML = XML & "" & vbCrLf
        XML = XML & "" & vbCrLf
        XML = XML & "" & vbCrLf
        XML = XML & "" & vbCrLf
        XML = XML & "" & vbCrLf
        XML = XML & "  <Script><![CDATA[]]></Script>" & vbCrLf
        XML = XML & "" & vbCrLf
        XML = XML & "  <ExecuteResponse><![CDATA[]]></ExecuteResponse>" & vbCrLf
        XML = XML & "" & vbCrLf
        XML = XML & "" & vbCrLf


        Return XML
    End Function

#End Region


End Class
End Namespace
