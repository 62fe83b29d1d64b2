' Defines a data execution plan: a set of settings stored column by column through GetRowDataItems
' and SetRowDataItems, together with the run-time code that executes it. Execute asks
' GetExecuteQueries for the plan's data command queries and runs them in turn. AddResultData
' copies each query's tables into one result DataSet. That result may then pass through an XQuery,
' a Python script and an external process, and WriteDataOutputs writes it to the result files and
' data outputs. Status flows through OnExecute into UpdateExecuteStatus, which keeps the start,
' finish and elapsed times and raises ExecuteProgress; failures thrown during a run reach
' EndExecute, which logs them with WriteLog and exposes them through ExecuteError and HasError.
' The busy flag, set at the start of Execute and cleared by PostCleanup, makes a second Execute
' return False while one is running, and _DataOutputItems has to exist before OnExecute is called
' because OnExecute reads the log display setting from it.
Imports System.Xml
Imports System.Xml.XPath
Imports System.Xml.Serialization
Imports System.IO
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Text
Imports System.ComponentModel
Imports System.ComponentModel.Design
Imports System.Reflection
Imports System.ServiceModel

Imports VB = Microsoft.VisualBasic

Imports MIROVAN.ContentConvertor
Imports MIROVAN.DataConnect.Core
Imports MIROVAN.DataReportEngine
Imports MIROVAN.ExprEvalEngine
Imports MIROVAN.UtilityLibrary
Imports MIROVAN.DataEngine.Core

Imports MIROVAN.DirReader
Imports MIROVAN.DataEngine.Pro.Core
Imports System.Drawing.Design
Imports System.Security.Permissions
Imports FileDialogFilterAttribute = MIROVAN.DataReportEngine.FileDialogFilterAttribute
Imports SaveFileAttribute = MIROVAN.DataReportEngine.SaveFileAttribute
Imports UIFilenameEditor = MIROVAN.DataReportEngine.UIFilenameEditor
Imports DataURIBuilder = MIROVAN.DataReportEngine.DataURIBuilder
Imports MultiLineTextEditor = MIROVAN.ContentConvertor.MultiLineTextEditor
Imports ScreenCollectionEditor = MIROVAN.ContentConvertor.ScreenCollectionEditor
Imports MaxLengthAttribute = MIROVAN.ContentConvertor.MaxLengthAttribute
Imports SizeAttribute = MIROVAN.ContentConvertor.SizeAttribute
Imports TitleAttribute = MIROVAN.ContentConvertor.TitleAttribute
Imports BaseNameAttribute = MIROVAN.ContentConvertor.BaseNameAttribute

''' <summary>
''' DataExecutionPlan class
''' </summary>
''' <remarks>
''' The DataExecutionPlan class defines the overall properties and methods of a Data Execution Plan.
''' A Data Execution Plan contains DataCommandQuery's that gets executed and defines all aspects
''' of the Data Execution Plan's Execution.
''' </remarks>
<Serializable(), DefaultProperty("ID"), LicenseProvider(GetType(DataEngineProvider))> _
Public Class DataExecutionPlan : Inherits EngineDataClassBase

#Region "Private Variables"

    ''' <summary>
    ''' _PlanName down to _ReportFile each back one designer-visible setting, and each is written to
    ''' and read from an Items column of the same name in GetRowDataItems and SetRowDataItems, so a
    ''' new persisted setting needs a matching line in both methods.
    ''' </summary>
    Private _PlanName As String                             ' (Public Property)
    Private _Description As String                          ' (Public Property)
    Private _Reference As String                            ' (Public Property)
    ''' <summary>
    ''' The data-filter flag, source and file are stored with the plan; the filter and distinct
    ''' collections themselves live in the DataFilters and DataDistincts auto-properties and are
    ''' stored as text.
    ''' </summary>
    Private _DataFiltersEnabled As Boolean                  ' (Public Property)
    Private _DataFiltersSource As DataStore.ResourceSources ' (Public Property)
    Private _DataFiltersFile As String                      ' (Public Property)
    Private _XQueryEnabled As Boolean                       ' (Public Property)
    ''' <summary>
    ''' For XQuery, Python and XSLT the source value picks between the text field and the file field
    ''' of the pair: GetScriptText reads the file only when the source is Shared_File and otherwise
    ''' returns the stored text.
    ''' </summary>
    Private _XQuerySource As DataStore.ResourceSources      ' (Public Property)
    Private _XQueryEncrypted As Boolean                     ' (Public Property)
    Private _XQueryText As String                           ' (Public Property)
    Private _XQueryFile As String                           ' (Public Property)
    Private _XQuerySchemaOption As DataQuery.SchemaOptions  ' (Public Property)
    Private _PythonEnabled As Boolean                       ' (Public Property)
    Private _PythonSource As DataStore.ResourceSources      ' (Public Property)
    Private _PythonEncrypted As Boolean                     ' (Public Property)
    Private _PythonText As String                           ' (Public Property)
    Private _PythonFile As String                           ' (Public Property)
    Private _PythonExecuteWhen As DataScriptBase.ExecuteWhens ' (Public Property)
    Private _PythonDataOption As DataQuery.DataOptions      ' (Public Property)
    Private _PythonSchemaOption As DataQuery.SchemaOptions  ' (Public Property)
    Private _ResultDataName As String                       ' (Public Property)
    Private _ResultTableName As String                      ' (Public Property)
    Private _ResultCSVWithHeader As Boolean                 ' (Public Property)
    ''' <summary>
    ''' A separator or qualifier left at the Char default (Nothing) means "not set"; GetResultCSV
    ''' then falls back to a comma and a double quote, and a True _ResultCSVTabDelimited overrides
    ''' the separator entirely.
    ''' </summary>
    Private _ResultCSVSeparator As Char                     ' (Public Property)
    Private _ResultCSVTabDelimited As Boolean               ' (Public Property)
    Private _ResultCSVTextQualifier As Char                 ' (Public Property)
    Private _ReportInstance As DataQuery.ReportInstances    ' (Public Property)
    Private _ReportType As DataReport.ReportTypes          ' (Public Property)
    Private _ReportFile As String                           ' (Public Property)

    ''' <summary>
    ''' DataReportGUID is hidden from the property grid by Browsable(False), but it is still written
    ''' and read under its own column like the public settings.
    ''' </summary>
    Private _DataReportGUID As String                              ' (None, Saved in the DataExecutionPlanItems)
    Private _EnableHTMLReport As Boolean                          ' (Public Property)
    Private _EnableRSSReport As Boolean                           ' (Public Property)
    Private _XSLTEnabled As Boolean                               ' (Public Property)
    Private _XSLTEncrypted As Boolean                             ' (Public Property)
    Private _XSLTSource As DataStore.ResourceSources              ' (Public Property)
    Private _XSLTText As String                                   ' (Public Property)
    Private _XSLTFile As String                                   ' (Public Property)
    Private _XSLTExecuteWhen As DataScriptBase.ExecuteWhens       ' (Public Property)
    ''' <summary>
    ''' _HTMLReportOption is rebuilt with Enum.Parse from the stored text in SetRowDataItems, so the
    ''' explicit numeric values of ExecutionPlanHTMLReportOptions have to stay as they are.
    ''' </summary>
    Private _HTMLReportOption As ExecutionPlanHTMLReportOptions  ' (Public Property)
    Private _HTMLReportText As String                             ' (Public Property)
    Private _HTMLReportFile As String                             ' (Public Property)

    Private _SaveHTMLReport As Boolean                       ' (Public Property)
    Private _SaveHTMLReportOption As DataQuery.SaveResultOptions    ' (Public Property)
    Private _SaveHTMLReportLocation As String                ' (Public Property)
    Private _SaveHTMLReportToPDF As Boolean                  ' (Public Property)

    ''' <summary>
    ''' The XML, JSON and XLSX flags, each with an option and a location, drive the plan's own
    ''' result files in WriteResultDataXML, WriteResultDataJSon and WriteResultDataXLSX;
    ''' _SaveResultXSD adds a schema file beside the XML one.
    ''' </summary>
    Private _SaveResultXML As Boolean                        ' (Public Property)
    Private _SaveResultXSD As Boolean                        ' (Public Property)
    Private _SaveResultXMLOption As DataQuery.SaveResultOptions   ' (Public Property)
    Private _SaveResultXMLLocation As String                 ' (Public Property)

    Private _SaveResultJSon As Boolean                       ' (Public Property)
    Private _SaveResultJSonOption As DataQuery.SaveResultOptions  ' (Public Property)
    Private _SaveResultJSonLocation As String                ' (Public Property)

    Private _SaveRSSFeed As Boolean                          ' (Public Property)
    Private _SaveRSSFeedWithXSLT As Boolean                  ' (Public Property)
    Private _SaveRSSFeedOption As DataQuery.SaveResultOptions     ' (Public Property)
    Private _SaveRSSFeedLocation As String                   ' (Public Property)

    Private _SaveResultXLSX As Boolean                       ' (Public Property)
    Private _SaveResultXLSXOption As DataQuery.SaveResultOptions  ' (Public Property)
    Private _SaveResultXLSXLocation As String                ' (Public Property)

    ''' <summary>
    ''' _EnableLog gates every WriteLog call, error entries from EndExecute included;
    ''' _EnableSnapShot makes Execute save a DataCommandSnapshot after each query of a run that is
    ''' not a test.
    ''' </summary>
    Private _EnableLog As Boolean                                 ' (Public Property)
    Private _EnableSnapShot As Boolean                            ' (Public Property)

    Private _AddExecutionData As Boolean                             ' (Public Property)
    Private _EnableAutoExecute As Boolean                            ' (Public Property)

    ''' <summary>
    ''' Both are created lazily by the DataSchedule and DataScript getters with this plan as owner,
    ''' stored in the row as XML text and rebuilt from that text in SetRowDataItems.
    ''' </summary>
    Private _DataSchedule As DataScheduleBase                     ' (Public Property)
    Private _DataScript As DataScriptBase                         ' (Public Property)

    ''' <summary>
    ''' ExecuteProcess starts something only when _ExecuteScript is True and _ScriptFile is not
    ''' empty; _ScriptWait decides whether the run blocks until the process exits and checks its
    ''' exit code.
    ''' </summary>
    Private _ExecuteScript As Boolean                                ' (Public Property) 
    Private _ScriptFile As String                                    ' (Public Property)
    Private _ScriptArguments As String                               ' (Public Property) 
    Private _ScriptWait As Boolean                                   ' (Public Property)

    Private _EnableSecurity As Boolean                               ' (Public Property)
    Private _IsHidden As Boolean                                     ' (Public Property)
    ''' <summary>
    ''' A True _DisableExecution makes Execute return False at its first line, before any status
    ''' message, event or change of state.
    ''' </summary>
    Private _DisableExecution As Boolean                             ' (Public Property)

    Private _Notes As String                                    ' (Public Property)

    Private _CreatedBy As String                                     ' (Public Property)
    Private _ModifiedBy As String                                    ' (Public Property)
    Private _CreatedDate As DateTime                               ' (Public Property)
    Private _ModifiedDate As DateTime                              ' (Public Property)

    ''' <summary>
    ''' These are updated by OnExecute when a Finished status arrives, and reach the stored row only
    ''' when GetRowDataItems runs again.
    ''' </summary>
    Private _LastExecutedBy As String                                ' (Public Property)
    Private _LastExecutedDate As DateTime                            ' (Public Property)
    Private _ExecutedCount As Int32                                  ' (Public Property)

    ''' <summary>
    ''' The run-time fields from here on are never written to the row. OnExecute sets the start and
    ''' finish pairs, keeping the DateTime for arithmetic and its ToString text for display.
    ''' </summary>
    Private _StartTime As String
    Private _StartTimeDate As DateTime
    Private _FinishTimeDate As DateTime
    Private _FinishTime As String
    Private _ElapsedTime As TimeSpan
    ''' <summary>
    ''' Collects every non-empty status message passed to UpdateExecuteStatus, one per line, and is
    ''' read back through StatusMessage.
    ''' </summary>
    Private _StatusMessage As New StringBuilder

    Private _StatusIcon As String
    Private _StatusText As String
    ''' <summary>
    ''' Execute resets this to Nothing at its start and EndExecute fills it in on failure; HasError
    ''' is derived from its length.
    ''' </summary>
    Private _ExecuteError As String

    ''' <summary>
    ''' _Cancelled is set by CancelExecute and checked by Execute before the run and between
    ''' queries. _BusyState spans a whole Execute call, while _ExecutingState follows the start-type
    ''' and finish statuses in OnExecute.
    ''' </summary>
    Private _Cancelled As Boolean
    Private _BusyState As Boolean
    Private _ExecutingState As Boolean

    ''' <summary>
    ''' NonSerialized fields are skipped by binary serialization and come back as Nothing after
    ''' deserialization; the collections among them are therefore reached through getters or guards
    ''' that create them when they are missing.
    ''' </summary>
    <NonSerialized()> Private _DataReportEngine As MIROVAN.DataReportEngine.Reporting

    <NonSerialized()> Private _InetTransfer As MIROVAN.DataEngine.Core.InetTransfer
    <NonSerialized()> Private _DataFileStream As MIROVAN.DataEngine.Core.DataFileStream
    <NonSerialized()> Private _DataCommandQuery As DataCommandQuery
    <NonSerialized()> Private _XMLTableModel As String
    <NonSerialized()> Private _DataOutputItems As DataOutputItems
    ''' <summary>
    ''' Reach this through PlanItems, which creates it on first read; SaveItems, LoadItems and
    ''' ClearExecute use the field directly and need it to exist already.
    ''' </summary>
    <NonSerialized()> Private _PlanItems As DataExecutionPlanItems
    <NonSerialized()> Private _DataCommands As DataCommandQueries
    ''' <summary>
    ''' It is replaced at the start of each Execute and again when the XQuery step runs; the Result*
    ''' properties and the CSV, XML, JSON and XLSX writers all read from it.
    ''' </summary>
    <NonSerialized()> Private _ResultDataSet As DataSet     ' the tables the last run's queries gave

    Private _ResultData As MIROVAN.DataEngine.Core.DataClass    ' Caveat: the Report Engine needs to set these values
    Private _ExecuteState As ExecuteStatus                  ' Ie: the SMTP / SMS / Notifier Classes.
    ''' <summary>
    ''' Execute sets this to the percentage of queries already started, and it becomes 100 when a
    ''' Finished status passes through OnExecute.
    ''' </summary>
    Private _Progress As Int32

#End Region

#Region "Constructors"

    ''' <summary>
    ''' The shared constructor runs once, before the type is first used; LicenseManager.Validate
    ''' throws a LicenseException when the DataEngineProvider license provider grants no valid
    ''' license, so no plan can be created without one.
    ''' </summary>
    Shared Sub New()
        LicenseManager.Validate(GetType(DataExecutionPlan))
    End Sub

    ''' <summary>
    ''' Each constructor hands its argument unchanged to the matching EngineDataClassBase
    ''' constructor and sets no field of this class itself.
    ''' </summary>
    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal strDataAssetXML As String)
        MyBase.New(strDataAssetXML)
    End Sub

    Public Sub New(ByVal DataAssetData As DataSet)
        MyBase.New(DataAssetData)
    End Sub

    Public Sub New(ByVal DataAssetID As Int32)
        MyBase.New(DataAssetID)
    End Sub

    Public Sub New(ByVal DataAssetGUID As System.Guid)
        MyBase.New(DataAssetGUID)
    End Sub

#End Region

#Region "NonSerialized Properties and Hidden Properties"

    ''' <summary>
    ''' Execute, LoadPlan, LoadDataOutputs and SaveDataOutputs create this collection when it is
    ''' missing; assigning it here replaces the output items that WriteDataOutputs walks.
    ''' </summary>
    <Browsable(False)> _
    Public Property DataOutputItems As DataOutputItems
        Get
            Return _DataOutputItems
        End Get
        Set(value As DataOutputItems)
            _DataOutputItems = value
        End Set
    End Property

    <Browsable(False), XmlIgnore()> _
    Public Property StatusIcon As String
        Get
            Return _StatusIcon
        End Get
        Set(value As String)
            _StatusIcon = value
        End Set
    End Property

    <Browsable(False), XmlIgnore()> _
    Public Property StatusText As String
        Get
            Return _StatusText
        End Get
        Set(value As String)
            _StatusText = value
        End Set
    End Property

    <Browsable(False), XmlIgnore()> _
    Public ReadOnly Property StatusMessage() As String
        Get
            ' Returns the whole accumulated status text, every message of this object since it was
            ' created, one per line.
            Return _StatusMessage.ToString
        End Get
    End Property

    <XmlIgnore,
    Browsable(False)> _
    Public ReadOnly Property HasError() As Boolean
        Get
            ' In Visual Basic, Len of Nothing is 0, so an error that was never set and an empty
            ' string both count as no error; IIf evaluates both branches, which does no harm here
            ' because both are constants.
            Return IIf(Len(Me.ExecuteError) = 0, False, True)
        End Get
    End Property

    <XmlIgnore,
    Browsable(False)> _
    Public ReadOnly Property HasWarning() As Boolean
        Get
            Return False    ' HasWarning
        End Get
    End Property

    <XmlIgnore,
    Browsable(False)> _
    Public ReadOnly Property ExecuteError() As String
        Get
            Return _ExecuteError
        End Get
    End Property

    <Browsable(False)> _
    Public Property PlanItems() As DataExecutionPlanItems
        Get
            ' The list is created on first read with this plan as owner, so code that reads
            ' PlanItems never sees Nothing.
            If _PlanItems Is Nothing Then _PlanItems = New DataExecutionPlanItems(Me)
            Return _PlanItems
        End Get
        Set(ByVal Value As DataExecutionPlanItems)
            _PlanItems = Value
        End Set
    End Property

    <XmlIgnore(), _
    Browsable(False)> _
    Public Property DataCommandQueries() As DataCommandQueries
        Get
            ' There is no lazy creation here: the value stays Nothing until it is assigned, and
            ' LoadItems and Dispose set it back to Nothing. Check then logs a warning, while
            ' GetExecuteQueries loads queries from the data store when plan items exist.
            Return _DataCommands
        End Get
        Set(ByVal Value As DataCommandQueries)
            _DataCommands = Value
        End Set
    End Property

    <XmlIgnore(), _
    Browsable(False)> _
    Public Property ResultData() As MIROVAN.DataEngine.Core.DataClass
        Get
            ' ApplyDataFilters works on this object, and ClearExecute and Dispose dispose it;
            ' Execute builds its result in _ResultDataSet instead and leaves this value as it is.
            Return _ResultData
        End Get
        Set(ByVal Value As MIROVAN.DataEngine.Core.DataClass)
            _ResultData = Value
        End Set
    End Property

    <XmlIgnore(), _
    Browsable(False)> _
    Public Property ExecuteState() As ExecuteStatus
        Get
            Return _ExecuteState
        End Get
        Set(ByVal Value As ExecuteStatus)
            _ExecuteState = Value
        End Set
    End Property

    <XmlIgnore(), _
    Browsable(False)> _
    Public Property Progress() As Int32
        Get
            Return _Progress
        End Get
        Set(ByVal Value As Int32)
            _Progress = Value
        End Set
    End Property

    ''' <summary>
    ''' ExecuteProgress is raised by every UpdateExecuteStatus call. Executed is raised once at the
    ''' end of each Execute that gets past its opening guard, whether the run succeeded or failed.
    ''' </summary>
    Public Event ExecuteProgress(ByVal sender As Object, ByVal e As ExecuteProgressEventArgs)
    Public Event Executed(ByVal sender As Object, ByVal e As ExecutedEventArgs)

    ''' <summary>
    ''' Drops the status log and disposes the plan items, the ResultData object and the cached
    ''' command queries before the base class disposes its own state; each field is set to Nothing,
    ''' so a second Dispose skips it.
    ''' </summary>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If (Not (_StatusMessage) Is Nothing) Then
            Me._StatusMessage = Nothing
        End If

        If (Not (_PlanItems) Is Nothing) Then
            Me._PlanItems.Dispose()
            Me._PlanItems = Nothing
        End If

        If (Not (_ResultData) Is Nothing) Then
            Me._ResultData.Dispose()
            Me._ResultData = Nothing
        End If

        If (Not (_DataCommands) Is Nothing) Then
            Me._DataCommands.Dispose()
            Me._DataCommands = Nothing
        End If

        MyBase.Dispose(disposing)
    End Sub

    Public Overrides Sub CancelExecute()
        ' This only raises the flag: a running Execute sees it before its next query and leaves
        ' the loop, and while the flag stays set, Execute returns False at its guard.
        _Cancelled = True
    End Sub

    ''' <summary>
    ''' Clear()
    ''' </summary>
    Public Sub Clear()
        ' Clears the run state of this class first, then lets the base class clear its own.
        ClearExecute()
        MyBase.Clear()
    End Sub

    ''' <summary>
    ''' ClearResult()
    ''' </summary>
    Public Sub ClearResult()
        ClearExecute()
    End Sub

    ''' <summary>
    ''' ClearExecute()
    ''' </summary>
    Public Sub ClearExecute()
        ' Resets progress to 0 and disposes ResultData; RestoreIDs is called on the plan items
        ' only when they have a selected item.
        Me._Progress = 0
        If (Not (_ResultData) Is Nothing) Then
            Me._ResultData.Dispose()
            Me._ResultData = Nothing
        End If

        If (Not (_PlanItems.SelectedItem) Is Nothing) Then
            Me._PlanItems.RestoreIDs()
        End If
    End Sub

    ''' <summary>
    ''' SetBusy(boolean)
    ''' </summary>
    Public Sub SetBusy(Optional ByVal Value As Boolean = True)
        ' Execute calls this with no argument to mark the run as busy, and PostCleanup calls it
        ' with False; while the flag is set, Execute refuses to start.
        _BusyState = Value
    End Sub

#End Region

#Region "Data Plan Properties"

#Region "Execution Status Properties"

    <XmlIgnore(), _
    Browsable(False)> _
    Public ReadOnly Property Cancelled() As Boolean
        Get
            Return _Cancelled
        End Get
    End Property

    <XmlIgnore(), _
    [ReadOnly](True), _
    Category("Execution Details"), _
    DisplayName("Has Executed"), _
    Description("Indicates if the Data Execution Plan has Executed.")> _
    Public ReadOnly Property HasExecuted() As Boolean
        Get
            ' True once a run has failed or has produced at least one table, since ResultXML is
            ' non-Nothing exactly when HasOutputData is True; a run that raised no error but
            ' returned no tables still reads False.
            Return HasError() = True OrElse Not (Me.ResultXML Is Nothing)
        End Get
    End Property

    <XmlIgnore(), _
    [ReadOnly](True), _
    Category("Execution Details"), _
    DisplayName("Is Busy"), _
    Description("Indicates if the Data Execution Plan is currently Busy.")> _
    Public ReadOnly Property IsBusy() As Boolean
        Get
            Return _BusyState
        End Get
    End Property

    <XmlIgnore(), _
    [ReadOnly](True), _
    Category("Execution Details"), _
    DisplayName("Is Executing"), _
    Description("Indicates if the Data Execution Plan is currently Running.")> _
    Public ReadOnly Property IsExecuting() As Boolean
        Get
            Return _ExecutingState
        End Get
    End Property

    <XmlIgnore(), _
    [ReadOnly](True), _
    Category("Execution Details"), _
    DisplayName("Start Time"), _
    Description("The Execution Start Time of the Data Execution Plan.")> _
    Public ReadOnly Overloads Property StartTime() As String
        Get
            Return _StartTime
        End Get
    End Property

    <XmlIgnore(), _
    [ReadOnly](True), _
    Category("Execution Details"), _
    DisplayName("Finish Time"), _
    Description("The Execution Finish Time of the Data Execution Plan.")> _
    Public ReadOnly Overloads Property FinishTime() As String
        Get
            Return _FinishTime
        End Get
    End Property

    <XmlIgnore(), _
    [ReadOnly](True), _
    Category("Execution Details"), _
    DisplayName("Elapsed Time"), _
    Description("The Execution Time Elapsed for the Data Execution Plan from Start to Finsh."), _
    TypeConverter(GetType(ExpandableObjectConverter))> _
    Public ReadOnly Overloads Property ElapsedTime() As TimeSpan
        Get
            Return _ElapsedTime
        End Get
    End Property

#Region "Proposed Deprecated Properties"
    ''' <summary>
    ''' Each of these four getters serializes _ResultDataSet again on every read and returns Nothing
    ''' when there is no result table, so reading them in a loop repeats the work.
    ''' </summary>
    <XmlIgnore(), _
    Browsable(False)> _
    Public ReadOnly Overloads Property ResultXML As String
        Get
            ' The last run's result tables.
            Return If(HasOutputData(), _ResultDataSet.GetXml(), Nothing)
        End Get
    End Property

    <XmlIgnore(),
    Browsable(False)>
    Public ReadOnly Overloads Property ResultXSD As String
        Get
            ' GetXmlSchema describes the tables and columns of the current result; WriteResultXML
            ' writes the same schema beside the XML file when one is requested.
            Return If(HasOutputData(), _ResultDataSet.GetXmlSchema(), Nothing)
        End Get
    End Property

    <XmlIgnore(), _
    Browsable(False)> _
    Public ReadOnly Overloads Property ResultJSon As String
        Get
            ' Newtonsoft writes a DataSet as one object with a property per table name, each
            ' holding an array of row objects; the JSON file writers use the same call with the
            ' same indented formatting.
            Return If(HasOutputData(), Newtonsoft.Json.JsonConvert.SerializeObject(_ResultDataSet, Newtonsoft.Json.Formatting.Indented), Nothing)
        End Get
    End Property

    <XmlIgnore(), _
    Browsable(False)> _
    Public ReadOnly Overloads Property ResultCSV As String
        Get
            ' No table name is passed, so this uses the first result table and the plan's own CSV
            ' settings.
            Return If(HasOutputData(), GetResultCSV(), Nothing)
        End Get
    End Property
#End Region

    ''' <summary>
    ''' Gets or Sets the Data Output Directory. By default the value is the GUID of the Report Definition.
    ''' </summary>
    <Browsable(False)> _
    Public Property DataFolderGUID() As String
        Get
            ' DataFolderGUID and GUID share the base class value, so setting either one changes
            ' the key that LoadItems, LoadDataOutputs and WriteLog use.
            Return MyBase.GUID
        End Get
        Set(ByVal Value As String)
            MyBase.GUID = Value
        End Set
    End Property

#End Region

#Region "Data Plan Details Properties"

    <Category("Data Plan"), _
     XmlAttribute(), _
     Browsable(True), _
     [ReadOnly](True), _
     DisplayName("ID"), _
     Description("The ID of the Data Execution Plan.")> _
    Public Overrides Property ID() As Int32
        Get
            ' XmlAttribute makes XmlSerializer write ID and GUID as attributes of the plan
            ' element, and ReadOnly(True) keeps the property grid from editing them.
            Return MyBase.ID
        End Get
        Set(ByVal Value As Int32)
            MyBase.ID = Value
        End Set
    End Property

    <Category("Data Plan"), _
     XmlAttribute(), _
     Browsable(True), _
     [ReadOnly](True), _
     DisplayName("GUID"), _
     Description("The GUID of the Data Execution Plan.")> _
    Public Overrides Property GUID() As String
        Get
            Return MyBase.GUID
        End Get
        Set(ByVal Value As String)
            MyBase.GUID = Value
        End Set
    End Property

    <Category("Data Plan"), _
     DisplayName("Name"), _
     Description("The Name of the Data Execution Plan.")> _
    Public Property PlanName() As String
        Get
            Return _PlanName
        End Get
        Set(ByVal Value As String)
            _PlanName = Value
        End Set
    End Property

    <Category("Data Plan"), _
     Editor(GetType(MultiLineTextEditor), GetType(UITypeEditor)), _
     Description("The Description of the Data Execution Plan."), _
     MaxLength(255)> _
    Public Property Description() As String
        Get
            Return _Description
        End Get
        Set(ByVal Value As String)
            _Description = Value
        End Set
    End Property

    <Category("Data Plan"), _
     Description("The Reference for the Data Execution Plan.")> _
    Public Property Reference() As String
        Get
            Return _Reference
        End Get
        Set(ByVal Value As String)
            _Reference = Value
        End Set
    End Property

#End Region

#Region "Data Filters Properties"

    <Category("Data Filtering"), _
     DisplayName("Enabled"), _
     Description("Enables the Data Filters for Filtering and Sorting Result Data.")> _
    Public Property DataFiltersEnabled() As Boolean
        Get
            Return _DataFiltersEnabled
        End Get
        Set(ByVal Value As Boolean)
            _DataFiltersEnabled = Value
        End Set
    End Property

    <Category("Data Filtering"), _
     DisplayName("Source"), _
     Description("The Source for the Data Filters."), _
     Browsable(True)> _
    Public Property DataFiltersSource As DataStore.ResourceSources
        Get
            Return _DataFiltersSource
        End Get
        Set(ByVal value As DataStore.ResourceSources)
            _DataFiltersSource = value
        End Set
    End Property


    <Category("Data Filtering"), _
     FileDialogFilterAttribute("XML files (*.xml)|*.xml|All files (*.*)|*.*"), _
     Editor(GetType(UIFilenameEditor), GetType(UITypeEditor)), _
     Browsable(True), _
     DisplayName("File"), _
     Description("The Location of the Data Filters File.")> _
    Public Property DataFiltersFile() As String
        Get
            Return _DataFiltersFile
        End Get
        Set(ByVal Value As String)
            _DataFiltersFile = Value
        End Set
    End Property

    ''' <summary>
    ''' This auto-property is Nothing until GetDataFilters or SetDataFiltersXML creates it with this
    ''' plan as owner, so code that needs the filters goes through GetDataFilters.
    ''' </summary>
    <Category("Data Filtering"), _
     DisplayName("Filter"), _
     Description("Data Filter for Filtering and Sorting Result Data."), _
     SizeAttribute(650, 550), _
     TitleAttribute("Data Filter"), _
     BaseNameAttribute("TableName"), _
     Editor(GetType(ScreenCollectionEditor), GetType(UITypeEditor))> _
     Public Property DataFilters As DataSetFilters

    ''' <summary>
    ''' Like DataFilters, this stays Nothing until GetDataDistincts or SetDataDistinctsXML creates
    ''' it.
    ''' </summary>
    <Category("Data Filtering"), _
     DisplayName("Distinct"), _
     Description("The Data Distinct options for the Result Data."), _
     TitleAttribute("Data Distinct"), _
     SizeAttribute(650, 550), _
     BaseNameAttribute("TableName"), _
     Editor(GetType(ScreenCollectionEditor), GetType(UITypeEditor))> _
    Public Property DataDistincts As DataSetDistincts

#End Region

#Region "Data Mapping Properties"
    ''' <summary>
    ''' DataMapping is Nothing until GetDataMappingXML or SetDataMappingXML creates it, so reading
    ''' it directly on a plan that was never saved or loaded can return Nothing.
    ''' </summary>
    <Category("Data Plan"), _
    DisplayName("Data Mapping"), _
    Description("Gets or sets the Data Mapping for the Data Execution Plan.")>
    Public Property DataMapping As DataSourceMapping
#End Region

#Region "Data Result XML Properties"

    <Category("Data Result XML"), _
     DisplayName("Omit XML Declaration"), _
     Description("Enables the Option to Omit the XML Declaration from the Result XML Output.")> _
    Public Property OmitXMLDeclaration() As Boolean

    <Category("Data Result XML"), _
     DisplayName("Remove XML Namespace"), _
     Description("Enables the Option to Remove the XML Namespace from the Result XML Output.")> _
    Public Property RemoveXMLNamespace() As Boolean

#End Region

#Region "Data XQuery Properties"

    ''' <summary>
    ''' ExecuteDevice runs the XQuery only when this is True, GetXQuery returns text and the result
    ''' holds at least one table; when all three hold, the output of the query replaces the whole
    ''' result.
    ''' </summary>
    <Category("Data XQuery"), _
     DisplayName("XQuery Enabled"), _
     Description("The Data XQuery Text or File is Enabled.")> _
    Public Property XQueryEnabled() As Boolean
        Get
            Return _XQueryEnabled
        End Get
        Set(ByVal Value As Boolean)
            _XQueryEnabled = Value
        End Set
    End Property

    <Category("Data XQuery"), _
     DisplayName("XQuery Source"), _
     Browsable(True), _
     Description("The XQuery Source for the Data XQuery.")> _
    Public Property XQuerySource() As DataStore.ResourceSources
        Get
            Return _XQuerySource
        End Get
        Set(ByVal Value As DataStore.ResourceSources)
            _XQuerySource = Value
        End Set
    End Property

    <Category("Data XQuery"), _
     DisplayName("XQuery Encrypted"), _
     Description("The Data XQuery Text or File is Encrypted.")> _
    Public Property XQueryEncrypted() As Boolean
        Get
            Return _XQueryEncrypted
        End Get
        Set(ByVal Value As Boolean)
            _XQueryEncrypted = Value
        End Set
    End Property

    <Category("Data XQuery"), _
     DisplayName("XQuery Text"), _
     Browsable(True), _
     Description("The Data XQuery Text to Execute."), _
     Editor(GetType(MultiLineTextEditor), GetType(UITypeEditor))> _
    Public Property XQueryText() As String
        Get
            Return _XQueryText
        End Get
        Set(ByVal Value As String)
            _XQueryText = Value
        End Set
    End Property

    <Category("Data XQuery"), _
     DisplayName("XQuery File"), _
     Browsable(True), _
     Description("The Location of the Data XQuery File to Execute."), _
     FileDialogFilterAttribute("XQ files (*.xq)|*.xq|All files (*.*)|*.*"), _
     Editor(GetType(UIFilenameEditor), GetType(UITypeEditor))> _
    Public Property XQueryFile() As String
        Get
            Return _XQueryFile
        End Get
        Set(ByVal Value As String)
            _XQueryFile = Value
        End Set
    End Property

    <Category("Data XQuery"), _
     DisplayName("XQuery Schema Option"), _
     Browsable(True), _
     Description("The XQuery Schema Option for the Data Execution Plan. The XQuery Schema Option can Read the existing Schema for the Data Execution Plan or Infer a new Schema from the XQuery Result.")> _
    Public Property XQuerySchemaOption() As DataQuery.SchemaOptions
        Get
            Return _XQuerySchemaOption
        End Get
        Set(ByVal Value As DataQuery.SchemaOptions)
            _XQuerySchemaOption = Value
        End Set
    End Property

#End Region

#Region "Python Script Properties"

    ''' <summary>
    ''' ExecuteDataScript runs the script only when this is True and GetPython returns non-empty
    ''' text; in Execute the script always runs after the XQuery step.
    ''' </summary>
    <Category("Python Script"), _
     DisplayName("Python Enabled"), _
     Description("The Python Script Text or File is Enabled.")> _
    Public Property PythonEnabled() As Boolean
        Get
            Return _PythonEnabled
        End Get
        Set(ByVal Value As Boolean)
            _PythonEnabled = Value
        End Set
    End Property

    <Category("Python Script"), _
     DisplayName("Python Source"), _
     Description("The Source for the Python Script.")> _
    Public Property PythonSource() As DataStore.ResourceSources
        Get
            Return _PythonSource
        End Get
        Set(ByVal Value As DataStore.ResourceSources)
            _PythonSource = Value
        End Set
    End Property

    <Category("Python Script"), _
     DisplayName("Python Encrypted"), _
     Description("The Python Script Text or File is Encrypted.")> _
    Public Property PythonEncrypted() As Boolean
        Get
            Return _PythonEncrypted
        End Get
        Set(ByVal Value As Boolean)
            _PythonEncrypted = Value
        End Set
    End Property

    <Category("Python Script"), _
     DisplayName("Python Text"), _
     Description("The Python Script Text to Execute."), _
     Editor(GetType(MultiLineTextEditor), GetType(UITypeEditor))> _
    Public Property PythonText() As String
        Get
            Return _PythonText
        End Get
        Set(ByVal Value As String)
            _PythonText = Value
        End Set
    End Property

    <Category("Python Script"), _
     DisplayName("Python File"), _
     Description("The Location of the Python Script File to Execute."), _
     FileDialogFilterAttribute("PY files (*.py)|*.py|All files (*.*)|*.*"), _
     Editor(GetType(UIFilenameEditor), GetType(UITypeEditor))> _
    Public Property PythonFile() As String
        Get
            Return _PythonFile
        End Get
        Set(ByVal Value As String)
            _PythonFile = Value
        End Set
    End Property

    <Category("Python Script"), _
     DisplayName("Python Execute When"), _
     Description("When to Execute the Python Script either After or Before the XQuery / XSLT.")> _
    Public Property PythonExecuteWhen() As DataScriptBase.ExecuteWhens
        Get
            Return _PythonExecuteWhen
        End Get
        Set(ByVal Value As DataScriptBase.ExecuteWhens)
            _PythonExecuteWhen = Value
        End Set
    End Property

    <Category("Python Script"), _
     DisplayName("Python Data Option"), _
     Description("The Python Data Option can Update, Merge or Ignore the Data from the Python Result Output.")> _
    Public Property PythonDataOption() As DataQuery.DataOptions
        Get
            Return _PythonDataOption
        End Get
        Set(ByVal Value As DataQuery.DataOptions)
            _PythonDataOption = Value
        End Set
    End Property

    <Category("Python Script"), _
     DisplayName("Python Schema Option"), _
     Description("The Python Schema Option can Read the existing Schema or Infer a new Schema from the Python Result Output.")> _
    Public Property PythonSchemaOption() As DataQuery.SchemaOptions
        Get
            Return _PythonSchemaOption
        End Get
        Set(ByVal Value As DataQuery.SchemaOptions)
            _PythonSchemaOption = Value
        End Set
    End Property

#End Region

#Region "Data Results Properties"

    ''' <summary>
    ''' Becomes the DataSetName of each run's result, and DataExecutionPlan is used when it is
    ''' empty; that name is the root element of ResultXML and of the written XML files.
    ''' </summary>
    <Category("Data Results"), _
     DisplayName("Data Name"), _
     Description("The Name of the Result Data for the Data Execution Plan.")> _
    Public Property ResultDataName() As String
        Get
            Return _ResultDataName
        End Get
        Set(ByVal Value As String)
            _ResultDataName = Value
        End Set
    End Property

    <Category("Data Results"), _
     DisplayName("Table Name"), _
     Description("The Table Name for the Result Data for the Data Execution Plan.")> _
    Public Property ResultTableName() As String
        Get
            Return _ResultTableName
        End Get
        Set(ByVal Value As String)
            _ResultTableName = Value
        End Set
    End Property

#End Region

#Region "Data Result CSV Properties"

    <Category("Data Result CSV"), _
     DisplayName("Result CSV With Header"), _
     Description("Enables the Column Header on the Data Results CSV.")> _
    Public Property ResultCSVWithHeader() As Boolean
        Get
            Return _ResultCSVWithHeader
        End Get
        Set(ByVal Value As Boolean)
            _ResultCSVWithHeader = Value
        End Set
    End Property

    ''' <summary>
    ''' A Char default (Nothing) here makes GetResultCSV use a comma, and a True
    ''' ResultCSVTabDelimited replaces this value with a tab.
    ''' </summary>
    <Category("Data Result CSV"), _
     DisplayName("Result CSV Separator"), _
     Description("The Separator for CSV Result Data.")> _
    Public Property ResultCSVSeparator() As Char
        Get
            Return _ResultCSVSeparator
        End Get
        Set(ByVal Value As Char)
            _ResultCSVSeparator = Value
        End Set
    End Property

    <Category("Data Result CSV"), _
     DisplayName("Result CSV Tab Delimited"), _
     Description("The CSV Result Data is Tab Delimited.")> _
    Public Property ResultCSVTabDelimited() As Boolean
        Get
            Return _ResultCSVTabDelimited
        End Get
        Set(ByVal Value As Boolean)
            _ResultCSVTabDelimited = Value
        End Set
    End Property

    ''' <summary>
    ''' GetResultCSV wraps a field in this character when the field contains the separator, the
    ''' qualifier or a line feed, and doubles any qualifier inside it; the Char default means a
    ''' double quote.
    ''' </summary>
    <Category("Data Result CSV"), _
     DisplayName("Result CSV Text Qualifier"), _
     Description("The Text Qualifier for CSV Result Data.")> _
    Public Property ResultCSVTextQualifier() As Char
        Get
            Return _ResultCSVTextQualifier
        End Get
        Set(ByVal Value As Char)
            _ResultCSVTextQualifier = Value
        End Set
    End Property
#End Region

#Region "Data Report Properties"
    <Category("Data Report"), _
     DisplayName("Report Instance"), _
     Description("Gets or sets the Data Report Instance to be used for the Data Execution Plan.")> _
    Public Property ReportInstance() As DataQuery.ReportInstances
        Get
            Return _ReportInstance
        End Get
        Set(ByVal value As DataQuery.ReportInstances)
            _ReportInstance = value
        End Set
    End Property

    <Category("Data Report"), _
     DisplayName("Report Type"), _
     Description("The Report Type to Execute against the Data Execution Plan.")> _
    Public Property ReportType() As DataReport.ReportTypes
        Get
            Return _ReportType
        End Get
        Set(ByVal Value As DataReport.ReportTypes)
            _ReportType = Value
        End Set
    End Property

    <Category("Data Report"), _
    FileDialogFilterAttribute("DRS files (*.drs)|*.drs|XML files (*.xml)|*.xml|All files (*.*)|*.*"), _
    Editor(GetType(UIFilenameEditor), GetType(UITypeEditor)), _
    DisplayName("Report File"), _
        Description("The Location to the Report File.")> _
    Public Property ReportFile() As String
        Get
            Return _ReportFile
        End Get
        Set(ByVal Value As String)
            _ReportFile = Value
        End Set
    End Property

    <Browsable(False)> _
    Public Property DataReportGUID() As String
        Get
            Return _DataReportGUID
        End Get
        Set(ByVal Value As String)
            _DataReportGUID = Value
        End Set
    End Property

#End Region

#Region "Data Reports Properties"
    <Category("Data Reports"), _
    DisplayName("Enable HTML Report"), _
    Description("Enables the HTML Report for the Executed Data Plan.")> _
    Public Property EnableHTMLReport() As Boolean
        Get
            Return _EnableHTMLReport
        End Get
        Set(ByVal value As Boolean)
            _EnableHTMLReport = value
        End Set
    End Property

    <Category("Data Reports"), _
     DisplayName("Enable RSS Report"), _
     Description("Enables the RSS Report for the Executed Plan Result Data.")> _
    Public Property EnableRSSReport() As Boolean
        Get
            Return _EnableRSSReport
        End Get
        Set(ByVal Value As Boolean)
            _EnableRSSReport = Value
        End Set
    End Property
#End Region


#Region "Data XSLT Properties"
    <Category("Data XSLT"), _
     DisplayName("XSLT Enabled"), _
     Description("Enables the XSLT for the Executed Plan Result Data.")> _
    Public Property XSLTEnabled() As Boolean
        Get
            Return _XSLTEnabled
        End Get
        Set(ByVal Value As Boolean)
            _XSLTEnabled = Value
        End Set
    End Property

    <Category("Data XSLT"), _
     DisplayName("XSLT Encrypted"), _
     Description("The XSLT is Encrypted.")> _
    Public Property XSLTEncrypted() As Boolean
        Get
            Return _XSLTEncrypted
        End Get
        Set(ByVal Value As Boolean)
            _XSLTEncrypted = Value
        End Set
    End Property

    <Category("Data XSLT"), _
     DisplayName("XSLT Source"), _
     Description("The XSLT Source for the Data Execution Plan.")> _
    Public Property XSLTSource() As DataStore.ResourceSources
        Get
            Return _XSLTSource
        End Get
        Set(ByVal Value As DataStore.ResourceSources)
            _XSLTSource = Value
        End Set
    End Property

    <Category("Data XSLT"), _
     DisplayName("XSLT Text"), _
     Description("The Embedded Text XSLT to be used for the Data Execution Plan."), _
     Editor(GetType(MultiLineTextEditor), GetType(UITypeEditor))> _
    Public Property XSLTText() As String
        Get
            Return _XSLTText
        End Get
        Set(ByVal Value As String)
            _XSLTText = Value
        End Set
    End Property

    <Category("Data XSLT"), _
     DisplayName("XSLT File"), _
     Description("The Location of the XSLT File to be used for the Data Execution Plan."), _
     FileDialogFilterAttribute("XSLT files (*.xslt)|*.xslt|All files (*.*)|*.*"), _
     Editor(GetType(UIFilenameEditor), GetType(UITypeEditor))> _
    Public Property XSLTFile() As String
        Get
            Return _XSLTFile
        End Get
        Set(ByVal Value As String)
            _XSLTFile = Value
        End Set
    End Property

    <Category("Data XSLT"), _
     DisplayName("XSLT Execute When"), _
     Description("When to Execute the Data XSLT.")> _
    Public Property XSLTExecuteWhen() As DataScriptBase.ExecuteWhens
        Get
            Return _XSLTExecuteWhen
        End Get
        Set(ByVal Value As DataScriptBase.ExecuteWhens)
            _XSLTExecuteWhen = Value
        End Set
    End Property

    ''' <summary>
    ''' The numbers are set explicitly because SetRowDataItems parses the stored value, which may be
    ''' either the name or the number, back into this enum.
    ''' </summary>
    Public Enum ExecutionPlanHTMLReportOptions
        Combined_HTML_Report = 0
        Embedded_DRS_Report = 1
        Shared_DRS_Report = 2
    End Enum
#End Region

#Region "Data Report HTML Properties"

    <Category("Data Report HTML"), _
     DisplayName("Report Option"), _
     Description("The HTML Report Option for the Data Execution Plan.")> _
    Public Property HTMLReportOption() As ExecutionPlanHTMLReportOptions
        Get
            Return _HTMLReportOption
        End Get
        Set(ByVal Value As ExecutionPlanHTMLReportOptions)
            _HTMLReportOption = Value
        End Set
    End Property

    <Category("Data Report HTML"), _
    DisplayName("Report Text"), _
        Description("The Report Embedded Text RDL XML or XSLT to be used for the Data Execution Plan."), _
        Editor(GetType(MultiLineTextEditor), GetType(UITypeEditor))> _
    Public Property HTMLReportText() As String
        Get
            Return _HTMLReportText
        End Get
        Set(ByVal Value As String)
            _HTMLReportText = Value
        End Set
    End Property

    <Category("Data Report HTML"), _
         DisplayName("Report File"), _
          Description("The Location of the Report File to be used for the Data Execution Plan."), _
          FileDialogFilterAttribute("DRS files (*.drs)|*.drs|All files (*.*)|*.*"), _
          Editor(GetType(UIFilenameEditor), GetType(UITypeEditor))> _
    Public Property HTMLReportFile() As String
        Get
            Return _HTMLReportFile
        End Get
        Set(ByVal Value As String)
            _HTMLReportFile = Value
        End Set
    End Property
#End Region

#Region "Data Output HTML Properties"
    <Category("Data Output HTML"), _
     DisplayName("Save HTML Report"), _
     Description("Enables the Option to Save the HTML Report for the Executed Data Plan.")> _
    Public Property SaveHTMLReport() As Boolean
        Get
            Return _SaveHTMLReport
        End Get
        Set(ByVal Value As Boolean)
            _SaveHTMLReport = Value
        End Set
    End Property

    <Category("Data Output HTML"), _
     DisplayName("Save HTML Report Option"), _
     Description("The Save HTML Report Option to Save with a fixed File Name or to a Directory with Auto File Name.")> _
    Public Property SaveHTMLReportOption() As DataQuery.SaveResultOptions
        Get
            Return _SaveHTMLReportOption
        End Get
        Set(ByVal Value As DataQuery.SaveResultOptions)
            _SaveHTMLReportOption = Value
        End Set
    End Property

    <Category("Data Output HTML"), _
     DisplayName("Save HTML Report Location"), _
     Description("Location of the File Name or Path to Save the HTML Report of the Executed Data Plan."), _
     FileDialogFilterAttribute("HTML files (*.html)|*.html|All files (*.*)|*.*"), _
     Editor(GetType(UIFilenameEditor), GetType(UITypeEditor)), _
     SaveFile()> _
    Public Property SaveHTMLReportLocation() As String
        Get
            Return _SaveHTMLReportLocation
        End Get
        Set(ByVal Value As String)
            _SaveHTMLReportLocation = Value
        End Set
    End Property

    <Category("Data Output HTML"), _
     DisplayName("Save PDF Report"), _
     Description("Enables the Option to Save a PDF copy of the HTML Report for the Data Execution Plan Result Data.")> _
    Public Property SaveHTMLReportToPDF() As Boolean
        Get
            Return _SaveHTMLReportToPDF
        End Get
        Set(ByVal Value As Boolean)
            _SaveHTMLReportToPDF = Value
        End Set
    End Property
#End Region

#Region "Data Output RSS Properties"
    <Category("Data Output RSS"), _
     DisplayName("Save RSS Feed"), _
     Description("Enables the Option to Save an RSS Feed for the Data Execution Plan Result Data")> _
    Public Property SaveRSSFeed() As Boolean
        Get
            Return _SaveRSSFeed
        End Get
        Set(ByVal Value As Boolean)
            _SaveRSSFeed = Value
        End Set
    End Property

    <Category("Data Output RSS"), _
     DisplayName("Save RSS Feed with XSLT"), _
     Description("Enables the Option to Save the RSS Feed with a default XSL Transform thus formatting the Feed.")> _
    Public Property SaveRSSFeedWithXSLT() As Boolean
        Get
            Return _SaveRSSFeedWithXSLT
        End Get
        Set(ByVal Value As Boolean)
            _SaveRSSFeedWithXSLT = Value
        End Set
    End Property

    <Category("Data Output RSS"), _
     DisplayName("Save RSS Feed Option"), _
     Description("The Save RSS Feed Option to Save with a fixed File Name or to a Directory with Auto File Name.")> _
    Public Property SaveRSSFeedOption() As DataQuery.SaveResultOptions
        Get
            Return _SaveRSSFeedOption
        End Get
        Set(ByVal Value As DataQuery.SaveResultOptions)
            _SaveRSSFeedOption = Value
        End Set
    End Property

    <Category("Data Output RSS"), _
     DisplayName("Save RSS Feed Location"), _
     Description("Location of the File Name or Path to Save the RSS Feed of the Executed Data Plan."), _
     FileDialogFilterAttribute("RSS files (*.rss)|*.rss|All files (*.*)|*.*"), _
     Editor(GetType(UIFilenameEditor), GetType(UITypeEditor)), _
     SaveFile()> _
    Public Property SaveRSSFeedLocation() As String
        Get
            Return _SaveRSSFeedLocation
        End Get
        Set(ByVal Value As String)
            _SaveRSSFeedLocation = Value
        End Set
    End Property

#End Region

#Region "Data Output XML Properties"
    ''' <summary>
    ''' Together with SaveResultXMLOption and SaveResultXMLLocation, this selects the file that
    ''' WriteResultDataXML writes after a successful run that has tables.
    ''' </summary>
    <Category("Data Output XML"), _
     DisplayName("Save Result XML"), _
     Description("Enables the Option to Save the Data Execution Plan Result Data to an XML File.")> _
    Public Property SaveResultXML() As Boolean
        Get
            Return _SaveResultXML
        End Get
        Set(ByVal Value As Boolean)
            _SaveResultXML = Value
        End Set
    End Property

    ''' <summary>
    ''' When set, WriteResultXML also writes the schema under the same path with the extension
    ''' changed to .xsd.
    ''' </summary>
    <Category("Data Output XML"), _
     DisplayName("Save Result XSD"), _
     Description("Enables the Option to Save the Data Execution Plan Result Data Schema to an XSD File.")> _
    Public Property SaveResultXSD() As Boolean
        Get
            Return _SaveResultXSD
        End Get
        Set(ByVal Value As Boolean)
            _SaveResultXSD = Value
        End Set
    End Property

    ''' <summary>
    ''' Data_Output_Directory treats the location as a folder and names the file after the plan; any
    ''' other value uses the location as the full file path.
    ''' </summary>
    <Category("Data Output XML"), _
     DisplayName("Save Result XML Option"), _
     Description("The Save Result Option to Save the Data Execution Plan Result Data to a XML File with a fixed File Name or a Directory with Auto File Name.")> _
    Public Property SaveResultXMLOption() As DataQuery.SaveResultOptions
        Get
            Return _SaveResultXMLOption
        End Get
        Set(ByVal Value As DataQuery.SaveResultOptions)
            _SaveResultXMLOption = Value
        End Set
    End Property

    <Category("Data Output XML"), _
     DisplayName("Save Result XML Location"), _
     Description("The Location of the File or Path to Save the XML Result Data of the Data Execution Plan."), _
     FileDialogFilterAttribute("XML files (*.xml)|*.xml|All files (*.*)|*.*"), _
     Editor(GetType(UIFilenameEditor), GetType(UITypeEditor)), _
     SaveFile()> _
    Public Property SaveResultXMLLocation() As String
        Get
            Return _SaveResultXMLLocation
        End Get
        Set(ByVal Value As String)
            _SaveResultXMLLocation = Value
        End Set
    End Property

#End Region

#Region "Data Output JSon Properties"
    ''' <summary>
    ''' WriteResultDataJSon writes the indented JSON form of the whole result when this is True,
    ''' using the option and location below through GetOutputPath.
    ''' </summary>
    <Category("Data Output JSon"), _
     DisplayName("Save Result JSon"), _
     Description("Enables the Option to Save the Data Execution Plan Result Data to a JSon File.")> _
    Public Property SaveResultJSon() As Boolean
        Get
            Return _SaveResultJSon
        End Get
        Set(ByVal Value As Boolean)
            _SaveResultJSon = Value
        End Set
    End Property

    <Category("Data Output JSon"), _
     DisplayName("Save Result JSon Option"), _
     Description("The Save Result Option to Save the Data Execution Plan Result Data to a JSon File with a fixed File Name or a Directory with Auto File Name.")> _
    Public Property SaveResultJSonOption() As DataQuery.SaveResultOptions
        Get
            Return _SaveResultJSonOption
        End Get
        Set(ByVal Value As DataQuery.SaveResultOptions)
            _SaveResultJSonOption = Value
        End Set
    End Property

    <Category("Data Output JSon"), _
     DisplayName("Save Result JSon Location"), _
     Description("The Location of the File Name or Path to Save the JSon Result Data of the Data Execution Plan."), _
     FileDialogFilterAttribute("JSon files (*.json)|*.json|All files (*.*)|*.*"), _
     Editor(GetType(UIFilenameEditor), GetType(UITypeEditor)), _
     SaveFile()> _
    Public Property SaveResultJSonLocation() As String
        Get
            Return _SaveResultJSonLocation
        End Get
        Set(ByVal Value As String)
            _SaveResultJSonLocation = Value
        End Set
    End Property
#End Region

#Region "Data Output XLSX Properties"
    ''' <summary>
    ''' WriteResultDataXLSX writes one worksheet per result table when this is True, at the path
    ''' GetOutputPath builds from the option and location below.
    ''' </summary>
    <Category("Data Output XLSX"), _
     DisplayName("Save Result XLSX"), _
     Description("Enables the Option to Save the Data Query Result Data to a XLSX File.")> _
    Public Property SaveResultXLSX() As Boolean
        Get
            Return _SaveResultXLSX
        End Get
        Set(ByVal Value As Boolean)
            _SaveResultXLSX = Value
        End Set
    End Property

    <Category("Data Output XLSX"), _
     DisplayName("Save Result XLSX Option"), _
     Description("The Save Result Option to Save the Data Query Result Data to a XLSX File with a fixed File Name or a Directory with Auto File Name.")> _
    Public Property SaveResultXLSXOption() As DataQuery.SaveResultOptions
        Get
            Return _SaveResultXLSXOption
        End Get
        Set(ByVal Value As DataQuery.SaveResultOptions)
            _SaveResultXLSXOption = Value
        End Set
    End Property

    <Category("Data Output XLSX"), _
     DisplayName("Save Result XLSX Location"), _
     Description("The Location of the File Name or Path to Save the XLSX / XLSX Result Data of the Executed Data Command Query."), _
     FileDialogFilterAttribute("XLSX files (*.xlsx)|*.xlsx|All files (*.*)|*.*"), _
     Editor(GetType(UIFilenameEditor), GetType(UITypeEditor)), _
     SaveFile()> _
    Public Property SaveResultXLSXLocation() As String
        Get
            Return _SaveResultXLSXLocation
        End Get
        Set(ByVal Value As String)
            _SaveResultXLSXLocation = Value
        End Set
    End Property
#End Region

#Region "Data Execution Log Properties"

    ''' <summary>
    ''' When this is False, WriteLog returns without writing, so neither the success entries of runs
    ''' nor their error entries are kept.
    ''' </summary>
    <Category("Execution Log"), _
     DisplayName("Enabled"), _
     Description("Enables the Option to Log the Data Execution Plan.")> _
    Public Property EnableLog() As Boolean
        Get
            Return _EnableLog
        End Get
        Set(ByVal Value As Boolean)
            _EnableLog = Value
        End Set
    End Property

    ''' <summary>
    ''' Each query run outside a test saves a snapshot holding the query's ID, its command text and
    ''' its result XML and XSD.
    ''' </summary>
    <Category("Execution Log"), _
     DisplayName("Snapshot"), _
     Description("Enables the Option to Snapshot the Data Execution Plan Commands and Result Data in XML format.")> _
    Public Property EnableSnapShot() As Boolean
        Get
            Return _EnableSnapShot
        End Get
        Set(ByVal Value As Boolean)
            _EnableSnapShot = Value
        End Set
    End Property

#End Region

#Region "Execute Options Properties"
    <Category("Execution Options"), _
     DisplayName("Add Execution Data"), _
     Description("The option to Add Execution Data to the Data Execution Plan Result Outputs.")> _
    Public Property AddExecutionData() As Boolean
        Get
            Return _AddExecutionData
        End Get
        Set(ByVal Value As Boolean)
            _AddExecutionData = Value
        End Set
    End Property

    <Category("Execution Options"), _
     DisplayName("Enable Auto Execute"), _
     Description("The option to Automatically Execute the Data Execution Plan on Selection.")> _
    Public Property EnableAutoExecute() As Boolean
        Get
            Return _EnableAutoExecute
        End Get
        Set(ByVal Value As Boolean)
            _EnableAutoExecute = Value
        End Set
    End Property

#End Region

    ''' <summary>
    ''' The key of the plan's schedule.
    ''' </summary>
    <Browsable(False), XmlIgnore()>
    Public ReadOnly Property DataScheduleID As String
        Get
            ' Goes through the DataSchedule getter, so reading this key creates a default schedule
            ' when the plan has none.
            Return Me.DataSchedule.ItemKey
        End Get
    End Property

    ''' <summary>
    ''' Whether the plan runs on its schedule.
    ''' </summary>
    <Browsable(False), XmlIgnore()>
    Public ReadOnly Property HasScheduled As Boolean
        Get
            ' Like DataScheduleID, this reads through the lazy getter, so a plan without a
            ' schedule gets a default one and reports that schedule's Enabled value.
            Return Me.DataSchedule.Enabled
        End Get
    End Property

    ''' <summary>
    ''' Created on the first read of Connections and left out of serialization.
    ''' </summary>
    <NonSerialized()> Private _Connections As DataSourceConnections

    ''' <summary>
    ''' The data source connections the plan's queries have open.
    ''' </summary>
    <Browsable(False), XmlIgnore()>
    Public ReadOnly Property Connections As DataSourceConnections
        Get
            If _Connections Is Nothing Then _Connections = New DataSourceConnections
            Return _Connections
        End Get
    End Property

    <DisplayName("Scheduling"),
     [Category]("Data Plan"),
     Description("Data Scheduling for Automatically running Execution Plans."),
     TypeConverter(GetType(ExpandableObjectConverter))>
    Public Property DataSchedule() As DataScheduleBase
        Get
            ' The schedule is created with this plan as owner on first read, so readers of
            ' DataSchedule never see Nothing; SetRowDataItems depends on this after it assigns a
            ' value that may be Nothing.
            If _DataSchedule Is Nothing Then
                _DataSchedule = New DataScheduleBase(Me)
            End If
            Return _DataSchedule
        End Get
        Set(ByVal Value As DataScheduleBase)
            _DataSchedule = Value
        End Set
    End Property

    <DisplayName("Scripting"),
     [Category]("Data Plan"),
     Description("Data Scripting for the Data Execution Plan."),
     TypeConverter(GetType(ExpandableObjectConverter))>
    Public Property DataScript() As DataScriptBase
        Get
            ' Same lazy pattern as DataSchedule: a missing script object is replaced by a new one
            ' owned by this plan on the next read.
            If _DataScript Is Nothing Then
                _DataScript = New DataScriptBase(Me)
            End If
            Return _DataScript
        End Get
        Set(ByVal Value As DataScriptBase)
            _DataScript = Value
        End Set
    End Property

#Region "Script and Process Properties"
    <DisplayName("Enabled"), _
     Category("Script / Process"), _
     Description("Enables the option to Execute a Script or Process.")> _
    Public Property ExecuteScript() As Boolean
        Get
            Return _ExecuteScript
        End Get
        Set(ByVal Value As Boolean)
            _ExecuteScript = Value
        End Set
    End Property

    ''' <summary>
    ''' ExecuteProcess passes this path to Process.Start with UseShellExecute turned off, so it is
    ''' started directly as the program to run.
    ''' </summary>
    <DisplayName("File"), _
     Category("Script / Process"), _
     Description("The Location of the Script or Process File to Execute."), _
     FileDialogFilterAttribute("VBS files (*.vbs)|*.vbs|PY files (*.py)|*.py|Java files (*.jar)|*.jar|All files (*.*)|*.*"), _
     Editor(GetType(UIFilenameEditor), GetType(UITypeEditor))> _
    Public Property ScriptFile() As String
        Get
            Return _ScriptFile
        End Get
        Set(ByVal Value As String)
            _ScriptFile = Value
        End Set
    End Property

    ''' <summary>
    ''' Passed as a single command-line string; Nothing is sent as an empty string.
    ''' </summary>
    <DisplayName("Arguments"), _
     Category("Script / Process"), _
     Description("The Script or Process Arguments."), _
     Editor(GetType(MultiLineTextEditor), GetType(UITypeEditor))> _
    Public Property ScriptArguments() As String
        Get
            Return _ScriptArguments
        End Get
        Set(ByVal Value As String)
            _ScriptArguments = Value
        End Set
    End Property

    ''' <summary>
    ''' When True, the run blocks until the process exits and logs a warning for a non-zero exit
    ''' code; when False, the run goes on at once.
    ''' </summary>
    <DisplayName("Wait until Finished"), _
     Category("Script / Process"), _
     Description("The option to Wait until the Script or Process has finished Executing.")> _
    Public Property ScriptWait() As Boolean
        Get
            Return _ScriptWait
        End Get
        Set(ByVal Value As Boolean)
            _ScriptWait = Value
        End Set
    End Property
#End Region

#Region "Data Security Properties"
    <Category("Data Security"), _
     DisplayName("Enable Security"), _
     Description("Enables the Security options for the User Manager Security Module.")> _
    Public Property EnableSecurity() As Boolean
        Get
            Return _EnableSecurity
        End Get
        Set(ByVal Value As Boolean)
            _EnableSecurity = Value
        End Set
    End Property

    <Category("Data Security"), _
     Description("Gets or sets the option to Hide the Data Execution Plan from the User View."), _
     DisplayName("Is Hidden")> _
    Public Property IsHidden() As Boolean
        Get
            Return _IsHidden
        End Get
        Set(ByVal Value As Boolean)
            _IsHidden = Value
        End Set
    End Property

    ''' <summary>
    ''' Checked at the top of Execute, and therefore also by Test, which runs through Execute.
    ''' </summary>
    <Category("Data Security"), _
     DisplayName("Disable Execution"), _
     Description("Gets or sets the option to Disable Execution of the Data Execution Plan.")> _
    Public Property DisableExecution() As Boolean
        Get
            Return _DisableExecution
        End Get
        Set(ByVal Value As Boolean)
            _DisableExecution = Value
        End Set
    End Property

#End Region

#Region "Other Properties"

    <Category("Data Plan"), _
     Editor(GetType(MultiLineTextEditor), GetType(UITypeEditor)), _
     Description("The Notes for the Data Execution Plan.")> _
    Public Property Notes() As String
        Get
            Return _Notes
        End Get
        Set(ByVal Value As String)
            _Notes = Value
        End Set
    End Property

    <Category("User Names"), _
     DisplayName("Created By"), _
     [ReadOnly](True), _
     Description("The User Name of the Creator.")> _
    Public Property CreatedBy() As String
        Get
            Return _CreatedBy
        End Get
        Set(ByVal Value As String)
            _CreatedBy = Value
        End Set
    End Property

    <Category("User Names"), _
     DisplayName("Modified By"), _
     [ReadOnly](True), _
     Description("The User Name of the Modifier.")> _
    Public Property ModifiedBy() As String
        Get
            Return _ModifiedBy
        End Get
        Set(ByVal Value As String)
            _ModifiedBy = Value
        End Set
    End Property

    <Category("Time Stamps"), _
     DisplayName("Created Date"), _
     [ReadOnly](True), _
     Description("The Date the Item was Created.")> _
    Public Property CreatedDate() As DateTime
        Get
            Return _CreatedDate
        End Get
        Set(ByVal Value As DateTime)
            _CreatedDate = Value
        End Set
    End Property

    <Category("Time Stamps"), _
     DisplayName("Modified Date"), _
     [ReadOnly](True), _
     Description("The Date the Item was Modified.")> _
    Public Property ModifiedDate() As DateTime
        Get
            Return _ModifiedDate
        End Get
        Set(ByVal Value As DateTime)
            _ModifiedDate = Value
        End Set
    End Property

    <Category("Execution Details"), _
     DisplayName("Last Executed By"), _
     [ReadOnly](True), _
     Description("The User Name of the Last Executer of the Data Execution Plan.")> _
    Public Property LastExecutedBy() As String
        Get
            Return _LastExecutedBy
        End Get
        Set(ByVal Value As String)
            _LastExecutedBy = Value
        End Set
    End Property

    <Category("Execution Details"), _
     DisplayName("Last Executed Date"), _
     [ReadOnly](True), _
     Description("The Last Executed Date of the Data Execution Plan.")> _
    Public Property LastExecutedDate() As DateTime
        Get
            Return _LastExecutedDate
        End Get
        Set(ByVal Value As DateTime)
            _LastExecutedDate = Value
        End Set
    End Property

    ''' <summary>
    ''' OnExecute increases this by one for each Finished or Finished-with-error status it handles.
    ''' </summary>
    <Category("Execution Details"), _
     DisplayName("Executed Count"), _
     [ReadOnly](True), _
     Description("The Total Number of Executions.")> _
    Public Property ExecutedCount() As Int32
        Get
            Return _ExecutedCount
        End Get
        Set(ByVal Value As Int32)
            _ExecutedCount = Value
        End Set
    End Property

#End Region

#End Region

#Region "DataClass Methods (Get and Set Data Row Items)"

    ''' <summary>
    ''' Sets the Field and Value Collections to be used in the CRUD Query Methods
    ''' </summary>
    Protected Overrides Sub GetRowDataItems()

        ' Each key written here names a column of the row, and SetRowDataItems reads the columns
        ' back by the same names, so a renamed key has to be changed in both methods.
        With Me.Items

            ' ID and GUID come straight from the base class fields and are stored like any other
            ' column.
            .Item("ID") = Me._ID
            .Item("GUID") = Me._GUID
            .Item("PlanName") = Me._PlanName
            .Item("Description") = Me._Description
            .Item("Reference") = Me._Reference

            ' PlanItems is created on first access, so a new plan saves an empty list here.
            ' The format written has to match what LoadBinary reads in SetRowDataItems.
            .Item("PlanItems") = Me.PlanItems.ToBinary()    ' IO.DataRowHelper Does not Like XMLNodes, so Serialize to Str
            ' DataFolderGUID reads the same base value as GUID, so this column repeats the GUID.
            .Item("DataFolderGUID") = Me.DataFolderGUID

            .Item("DataFiltersEnabled") = Me._DataFiltersEnabled
            .Item("DataFiltersSource") = Me._DataFiltersSource
            .Item("DataFiltersFile") = Me._DataFiltersFile
            ' Filters, distincts and mapping are stored as the text their ToString produces, and
            ' SetRowDataItems passes that text back to LoadString; the Get helpers create each
            ' collection first, so a plan without filters still writes a value.
            .Item("DataFilters") = Me.GetDataFiltersXML()
            .Item("DataDistincts") = Me.GetDataDistinctsXML()

            .Item("DataMapping") = Me.GetDataMappingXML()

            ' XQuery.
            .Item("XQueryEnabled") = Me._XQueryEnabled
            .Item("XQuerySource") = Me._XQuerySource
            .Item("XQueryEncrypted") = Me._XQueryEncrypted
            .Item("XQueryText") = Me._XQueryText
            .Item("XQueryFile") = Me._XQueryFile
            .Item("XQuerySchemaOption") = Me._XQuerySchemaOption

            ' Python.
            .Item("PythonEnabled") = Me._PythonEnabled
            .Item("PythonSource") = Me._PythonSource
            .Item("PythonEncrypted") = Me._PythonEncrypted
            .Item("PythonText") = Me._PythonText
            .Item("PythonFile") = Me._PythonFile
            .Item("PythonExecuteWhen") = Me._PythonExecuteWhen
            .Item("PythonDataOption") = Me._PythonDataOption
            .Item("PythonSchemaOption") = Me._PythonSchemaOption

            .Item("ResultDataName") = Me._ResultDataName
            .Item("ResultTableName") = Me._ResultTableName
            .Item("ResultCSVWithHeader") = Me._ResultCSVWithHeader
            .Item("ResultCSVSeparator") = Me._ResultCSVSeparator
            .Item("ResultCSVTabDelimited") = Me._ResultCSVTabDelimited
            .Item("ResultCSVTextQualifier") = Me._ResultCSVTextQualifier

            .Item("ReportInstance") = Me._ReportInstance
            .Item("ReportType") = Me._ReportType
            .Item("ReportFile") = Me._ReportFile
            .Item("DataReportGUID") = Me._DataReportGUID

            ' Data Report HTML.
            .Item("EnableHTMLReport") = Me._EnableHTMLReport
            .Item("HTMLReportOption") = Me._HTMLReportOption
            .Item("HTMLReportText") = Me._HTMLReportText
            .Item("HTMLReportFile") = Me._HTMLReportFile

            ' Data Output HTML.
            .Item("SaveHTMLReport") = Me._SaveHTMLReport
            .Item("SaveHTMLReportOption") = Me._SaveHTMLReportOption
            .Item("SaveHTMLReportLocation") = Me._SaveHTMLReportLocation
            .Item("SaveHTMLReportToPDF") = Me._SaveHTMLReportToPDF

            ' Data Output RSS.
            .Item("EnableRSSReport") = Me._EnableRSSReport
            .Item("SaveRSSFeed") = Me._SaveRSSFeed
            .Item("SaveRSSFeedWithXSLT") = Me._SaveRSSFeedWithXSLT
            .Item("SaveRSSFeedOption") = Me._SaveRSSFeedOption
            .Item("SaveRSSFeedLocation") = Me._SaveRSSFeedLocation

            ' Data Output XML.
            .Item("SaveResultXML") = Me._SaveResultXML
            .Item("SaveResultXSD") = Me._SaveResultXSD
            .Item("SaveResultXMLOption") = Me._SaveResultXMLOption
            .Item("SaveResultXMLLocation") = Me._SaveResultXMLLocation

            ' Data Output JSon.
            .Item("SaveResultJSon") = Me._SaveResultJSon
            .Item("SaveResultJSonOption") = Me._SaveResultJSonOption
            .Item("SaveResultJSonLocation") = Me._SaveResultJSonLocation

            ' Data Output XLSX.
            .Item("SaveResultXLSX") = Me._SaveResultXLSX
            .Item("SaveResultXLSXOption") = Me._SaveResultXLSXOption
            .Item("SaveResultXLSXLocation") = Me._SaveResultXLSXLocation

            .Item("EnableLog") = Me._EnableLog
            .Item("EnableSnapShot") = Me._EnableSnapShot

            ' Execute Options.
            .Item("AddExecutionData") = Me._AddExecutionData
            .Item("EnableAutoExecute") = Me._EnableAutoExecute

            ' The properties are used here, not the fields, so the lazy getters create a
            ' default schedule and script before they are written. Both are kept as their XML,
            ' which SetRowDataItems reads back through GetDataField.
            .Item("DataSchedule") = ToXml(Me.DataSchedule)
            .Item("DataScript") = ToXml(Me.DataScript)

            ' Script / Process.
            .Item("ExecuteScript") = Me._ExecuteScript
            .Item("ScriptFile") = Me._ScriptFile
            .Item("ScriptArguments") = Me._ScriptArguments
            .Item("ScriptWait") = Me._ScriptWait

            ' Data Security.
            .Item("EnableSecurity") = Me._EnableSecurity
            .Item("IsHidden") = Me._IsHidden
            .Item("DisableExecution") = Me._DisableExecution

            .Item("Notes") = Me._Notes
            .Item("CreatedBy") = Me._CreatedBy
            .Item("ModifiedBy") = Me._ModifiedBy
            .Item("CreatedDate") = Me._CreatedDate
            .Item("ModifiedDate") = Me._ModifiedDate
            .Item("LastExecutedBy") = Me._LastExecutedBy
            ' A plan that has never run writes DateTime's default value for LastExecutedDate and 0
            ' for ExecutedCount.
            .Item("LastExecutedDate") = Me._LastExecutedDate
            .Item("ExecutedCount") = Me._ExecutedCount

        End With

    End Sub

    ''' <summary>
    ''' ' Gets the Property Values for the CRUD Query Methods
    ''' </summary>
    Protected Overrides Sub SetRowDataItems()

        ' Each assignment converts the stored Object to the field's type at run time through
        ' late-bound conversion; a column whose value cannot convert raises an
        ' InvalidCastException and stops the load partway through.
        With Me.Items

            Me._ID = .Item("ID")
            Me._GUID = .Item("GUID")
            Me._PlanName = .Item("PlanName")
            Me._Description = .Item("Description")
            Me._Reference = .Item("Reference")

            ' This flag guards the GoTo below, so the label is revisited at most once and a string
            ' that only the second reader accepts cannot loop forever.
            Dim blnReadRetried As Boolean = False
ReadXML:        Dim strPlanItems As String = .Item("PlanItems")

            ' The plan's own PlanItems, created here if needed, gets the first try at the stored
            ' text; the separate second reader is built only when that first load reports failure.
            If Not Me.PlanItems.LoadBinary(strPlanItems) Then
                Dim ioPlanItems As New DataExecutionPlanItems(Me)

                ' When the older layout loads, its report and filter settings are copied onto
                ' the plan. The read then jumps back to the label once to load the same string into
                ' PlanItems again. If neither LoadBinary succeeds, loading carries on with the
                ' row columns below.
                If ioPlanItems.LoadBinary(strPlanItems) Then

                    ' Getting Values from Old IO (XML) Items and applying to DEP Item Properties
                    Me._ReportInstance = ioPlanItems.DataReporting.ReportInstance
                    Me._ReportType = ioPlanItems.DataReporting.ReportType
                    Me._ReportFile = ioPlanItems.DataReporting.ReportFile
                    Me.DataFiltersFile = ioPlanItems.DataFilters.DataFiltersFile

                    If Not blnReadRetried Then
                        blnReadRetried = True
                        GoTo ReadXML    ' Trying to Read XML again, for correct values
                    End If
                End If

            End If

            ' These columns are read after the plan items, so the DataFiltersFile and report
            ' values copied from the older item layout above are overwritten by the row's own
            ' columns.
            Me._DataFiltersEnabled = .Item("DataFiltersEnabled")
            Me._DataFiltersSource = .Item("DataFiltersSource")
            Me._DataFiltersFile = .Item("DataFiltersFile")
            ' SetDataFiltersXML and SetDataDistinctsXML create their collections when missing
            ' before loading the stored text.
            Me.SetDataFiltersXML(.Item("DataFilters"))
            Me.SetDataDistinctsXML(.Item("DataDistincts"))

            Me.SetDataMappingXML(.Item("DataMapping"))


            ' XQuery.
            Me._XQueryEnabled = .Item("XQueryEnabled")
            Me._XQuerySource = .Item("XQuerySource")
            Me._XQueryEncrypted = .Item("XQueryEncrypted")
            Me._XQueryText = .Item("XQueryText")
            Me._XQueryFile = .Item("XQueryFile")
            Me._XQuerySchemaOption = .Item("XQuerySchemaOption")

            ' Python.
            Me._PythonEnabled = .Item("PythonEnabled")
            Me._PythonSource = .Item("PythonSource")
            Me._PythonEncrypted = .Item("PythonEncrypted")
            Me._PythonText = .Item("PythonText")
            Me._PythonFile = .Item("PythonFile")
            Me._PythonExecuteWhen = .Item("PythonExecuteWhen")
            Me._PythonDataOption = .Item("PythonDataOption")
            Me._PythonSchemaOption = .Item("PythonSchemaOption")

            Me._ResultDataName = .Item("ResultDataName")
            Me._ResultTableName = .Item("ResultTableName")
            Me._ResultCSVWithHeader = .Item("ResultCSVWithHeader")
            Me._ResultCSVSeparator = .Item("ResultCSVSeparator")
            Me._ResultCSVTabDelimited = .Item("ResultCSVTabDelimited")
            Me._ResultCSVTextQualifier = .Item("ResultCSVTextQualifier")

            Me._ReportInstance = .Item("ReportInstance")
            Me._ReportType = .Item("ReportType")
            Me._ReportFile = .Item("ReportFile")
            Me._DataReportGUID = .Item("DataReportGUID")

            ' Data Report HTML.
            ' ConverType HTMLReportOptions Value to ExecutionPlanHTMLReportOptions for Backwards Compatibility
            Me._HTMLReportOption = [Enum].Parse(GetType(ExecutionPlanHTMLReportOptions), CObj(.Item("HTMLReportOption")).ToString)
            Me._HTMLReportText = .Item("HTMLReportText")
            Me._HTMLReportFile = .Item("HTMLReportFile")

            ' Data Output HTML.
            Me._SaveHTMLReport = .Item("SaveHTMLReport")
            Me._SaveHTMLReportOption = .Item("SaveHTMLReportOption")
            Me._SaveHTMLReportLocation = .Item("SaveHTMLReportLocation")
            Me._SaveHTMLReportToPDF = .Item("SaveHTMLReportToPDF")

            ' Data Output RSS.
            Me._EnableRSSReport = .Item("EnableRSSReport")
            Me._SaveRSSFeed = .Item("SaveRSSFeed")
            Me._SaveRSSFeedWithXSLT = .Item("SaveRSSFeedWithXSLT")
            Me._SaveRSSFeedOption = .Item("SaveRSSFeedOption")
            Me._SaveRSSFeedLocation = .Item("SaveRSSFeedLocation")

            ' Data Output XML.
            Me._SaveResultXML = .Item("SaveResultXML")
            Me._SaveResultXSD = .Item("SaveResultXSD")
            Me._SaveResultXMLOption = .Item("SaveResultXMLOption")
            Me._SaveResultXMLLocation = .Item("SaveResultXMLLocation")

            ' Data Output JSon.
            Me._SaveResultJSon = .Item("SaveResultJSon")
            Me._SaveResultJSonOption = .Item("SaveResultJSonOption")
            Me._SaveResultJSonLocation = .Item("SaveResultJSonLocation")

            ' Data Output XLSX.
            Me._SaveResultXLSX = .Item("SaveResultXLSX")
            Me._SaveResultXLSXOption = .Item("SaveResultXLSXOption")
            Me._SaveResultXLSXLocation = .Item("SaveResultXLSXLocation")

            Me._EnableLog = .Item("EnableLog")
            Me._EnableSnapShot = .Item("EnableSnapShot")

            ' Execute Options.
            Me._AddExecutionData = .Item("AddExecutionData")
            Me._EnableAutoExecute = .Item("EnableAutoExecute")

            ' When the column holds no XML, GetDataField returns Nothing and the setter stores it;
            ' the getter used on the next line then creates a default schedule, so the back
            ' reference is set in both cases.
            Me.DataSchedule = DirectCast(Me.GetDataField("DataSchedule", GetType(DataScheduleBase)), DataScheduleBase)
            ' The back reference is set on whatever object the getter now returns, so a schedule
            ' rebuilt from XML and a new default schedule both point at this plan.
            Me.DataSchedule.DataExecutionPlan = Me
            ' Same sequence as the schedule: a script rebuilt from XML, or a default one when the
            ' column holds no XML, is then tied back to this plan.
            Me.DataScript = DirectCast(Me.GetDataField("DataScript", GetType(DataScriptBase)), DataScriptBase)
            Me.DataScript.DataExecutionPlan = Me

            ' Script / Process.
            Me._ExecuteScript = .Item("ExecuteScript")
            Me._ScriptFile = .Item("ScriptFile")
            Me._ScriptArguments = .Item("ScriptArguments")
            Me._ScriptWait = .Item("ScriptWait")

            ' Data Security.
            Me._EnableSecurity = .Item("EnableSecurity")
            Me._IsHidden = .Item("IsHidden")
            Me._DisableExecution = .Item("DisableExecution")

            Me._Notes = .Item("Notes")
            Me._CreatedBy = .Item("CreatedBy")
            Me._ModifiedBy = .Item("ModifiedBy")
            Me._CreatedDate = .Item("CreatedDate")
            Me._ModifiedDate = .Item("ModifiedDate")
            Me._LastExecutedBy = .Item("LastExecutedBy")
            Me._LastExecutedDate = .Item("LastExecutedDate")
            Me._ExecutedCount = .Item("ExecutedCount")

        End With

    End Sub

#End Region

#Region "DataPlanItems Methods"
    Private Function GetDataFiltersXML() As String
        ' Goes through GetDataFilters, so the collection exists before ToString is called on it.
        Return GetDataFilters.ToString
    End Function

    Private Sub SetDataFiltersXML(ByVal dataString As String)
        GetDataFilters.LoadString(dataString)
    End Sub

    Public Overridable Function GetDataDistinctsXML() As String
        Return GetDataDistincts.ToString
    End Function

    Public Sub SetDataDistinctsXML(ByVal dataString As String)
        GetDataDistincts.LoadString(dataString)
    End Sub

    Public Sub SetDataMappingXML(ByVal dataString As String)
        ' The mapping is created with this plan as owner before loading, so a row from a plan that
        ' never had a mapping still ends up with one.
        If Me.DataMapping Is Nothing Then
            Me.DataMapping = New DataSourceMapping(Me)

        End If
        Me.DataMapping.LoadString(dataString)
    End Sub

    Public Function GetDataMappingXML() As String
        ' As in SetDataMappingXML, a missing mapping is created first, so GetRowDataItems always
        ' has text to store.
        If Me.DataMapping Is Nothing Then
            Me.DataMapping = New DataSourceMapping(Me)
        End If
        Return Me.DataMapping.ToString()
    End Function

#End Region

#Region "Public Data Execution Plan Definition Methods (Save, Load, Snapshot)"
    ''' <summary>
    ''' Saves a Data Plan Outputs from the Data Plan
    ''' </summary>
    Public Sub SaveDataOutputs()
        ' Creates the outputs collection when it is missing, so this can be called on a new plan;
        ' what SaveData stores is decided by DataOutputItems.
        If (_DataOutputItems Is Nothing) Then
            _DataOutputItems = New DataOutputItems(Me)
        End If
        _DataOutputItems.SaveData()
    End Sub

    ''' <summary>
    ''' Loads the Data Outputs from a Data Plan
    ''' </summary>
    Public Function LoadDataOutputs() As Boolean
        ' Uses the plan's GUID as the key to load from.
        Return LoadDataOutputs(Me.GUID)
    End Function

    ''' <summary>
    ''' Loads the Data Output from a Data Plan
    ''' </summary>
    Public Function LoadDataOutputs(ByVal DataGUID As String) As Boolean
        If (_DataOutputItems Is Nothing) Then
            _DataOutputItems = New DataOutputItems(Me)
        End If
        Return _DataOutputItems.LoadData(DataGUID)
    End Function

    ''' <summary>
    ''' Loads a Data Plan from Default Data Directory
    ''' </summary>
    Public Function LoadPlan() As Boolean

        ' The wait display is started before the load and stopped on both the success path and the
        ' failure path.
        ReportDesigner.ShowWaitThread()

        If (_DataOutputItems Is Nothing) Then
            _DataOutputItems = New DataOutputItems(Me)
        End If

        ' Only the data outputs are loaded under the plan's GUID; plan items are loaded separately
        ' by LoadItems.
        If (_DataOutputItems.LoadData(Me.GUID)) Then

            ReportDesigner.StopWaitThread()
            Return True

        End If

        ReportDesigner.StopWaitThread()
        Return False

    End Function

    ''' <summary>
    ''' Saves the Execution Plan Items from the Data Execution Plan
    ''' </summary>
    Public Sub SaveItems()
        ' Uses the field directly, so PlanItems must have been read or assigned at least once
        ' beforehand; the PlanItems getter is what creates it.
        _PlanItems.SaveData()
    End Sub

    ''' <summary>
    ''' Loads the Execution Plan from a Direcory containing the Data Plan Items
    ''' </summary>
    Public Function LoadItems() As Boolean
        Return LoadItems(Me.GUID)
    End Function

    ' Loads the Plan Items from the specified DirectoryGUID
    Public Function LoadItems(ByVal DataGUID As String) As Boolean
        ' Loads the items under the given key, then drops the cached command queries; on the next
        ' Execute, GetExecuteQueries then fetches queries from the data store because the plan has
        ' items.
        _PlanItems.LoadData(DataGUID)

        If Not (_DataCommands Is Nothing) Then
            Me._DataCommands.Dispose()
            Me._DataCommands = Nothing
        End If

        Return True
    End Function

#End Region

#Region " Command Helpers (DataReader, DataTransfer, Execute, and Report, and others"
    ''' <summary>
    ''' Gets the combined XQuery text if any for the entire DataExecutionPlan
    ''' </summary>
    Public Function GetCombinedQuery() As String
        Return GetCombinedQuery(Me.DataCommandQueries)
    End Function

    ''' <summary>
    ''' Gets the combined XQuery text if any for the entire DataExecutionPlan
    ''' </summary>
    Public Function GetCombinedQuery(ByVal DataCommandQueries As DataCommandQueries) As String

        Return String.Empty

    End Function

    ''' <summary>
    ''' The object kept as XML text in the record's field; Nothing when the field holds none.
    ''' </summary>
    Private Function GetDataField(ByVal FieldName As String, ByVal FieldType As Type) As Object
        ' TryCast yields Nothing for a value that is not a String, such as a database null, so
        ' such a field counts as holding no object.
        Dim FieldText As String = TryCast(Me.Items(FieldName), String)
        ' Only text that begins with "<" after leading whitespace is handed to FromXml: "
        ' <DataScheduleBase>..." passes, while "", "False" or Nothing give Nothing.
        If (FieldText Is Nothing) OrElse Not FieldText.TrimStart().StartsWith("<") Then Return Nothing
        Return FromXml(FieldType, FieldText)
    End Function

    ''' <summary>
    ''' GetDataReaderNamespace
    ''' </summary>
    Private Function GetDataReaderNamespace() As String

        ' Builds an assembly-qualified type name of the form
        ' "Namespace.DataReader.ADONetDataConnect, Assembly", the form Type.GetType accepts, from
        ' the DataConnect namespace and assembly settings.
        Dim dataReaderNamespace As String = DataTools.DataConnect.DataObjectNamespace & ".DataReader.ADONetDataConnect"
        Dim dataReaderAssembly As String = DataTools.DataConnect.DataObjectAssembly


        Return dataReaderNamespace & "," & dataReaderAssembly

    End Function
#End Region

#Region "Data Filters Methods"

    ''' <summary>
    ''' Gets a reference to the Data Filters
    ''' </summary>
    Public Function GetDataFilters() As DataSetFilters
        ' Creates the filters with this plan as owner on first use, so callers and the XML helpers
        ' never receive Nothing.
        If (Me.DataFilters Is Nothing) Then
            Me.DataFilters = New DataSetFilters(Me)
        End If
        Return Me.DataFilters
    End Function

    ''' <summary>
    ''' Gets the Reference to the Data Distinct Collection
    ''' </summary>
    Public Function GetDataDistincts() As DataSetDistincts
        If (Me.DataDistincts Is Nothing) Then
            Me.DataDistincts = New DataSetDistincts(Me)
        End If
        Return Me.DataDistincts
    End Function

    ''' <summary>
    ''' Applies the Data Filters to the Data Execution Plan Results
    ''' </summary>
    Public Function ApplyDataFilters() As Boolean
        ' Replaces ResultData with whatever ApplyFilters returns for it; the Execute result held
        ' in _ResultDataSet does not pass through here.
        Me.ResultData = GetDataFilters.ApplyFilters(Me.ResultData)
        Return True
    End Function
#End Region

#Region " DataScriptBase Methods (GetXQuery, GetXSLT, GetPython, EncryptScripts, DecryptScripts)"

    ''' <summary>
    ''' Returns the XQuery Text or Encrypts the XQuery file and xquery file and returns the encrypted string
    ''' </summary>
    Public Function GetXQuery() As String
        ' With a shared-file source, the file is read again on every call, so edits to it apply on
        ' the next run; a missing file makes File.ReadAllText throw, and Execute turns that into a
        ' run error.
        Return GetScriptText(_XQuerySource, _XQueryText, _XQueryFile)
    End Function

    ''' <summary>
    ''' A script's text: the shared file's where it is kept in one, else the plan's own.
    ''' </summary>
    Private Shared Function GetScriptText(ByVal Source As DataStore.ResourceSources, ByVal Text As String, ByVal FileName As String) As String
        ' Any source other than Shared_File returns the stored text unchanged; for example, an
        ' embedded source with empty text returns "", which the Execute steps treat as nothing to
        ' run.
        If Source = DataStore.ResourceSources.Shared_File Then Return File.ReadAllText(FileName)
        Return Text
    End Function

    ''' <summary>
    ''' Returns the XSLT Text or Encrypts the XQuery file and xquery file and returns the encrypted string
    ''' </summary>
    Public Function GetXSLT() As String
        Return GetScriptText(_XSLTSource, _XSLTText, _XSLTFile)
    End Function

    ''' <summary>
    ''' Returns the Python Text or Encrypts the XQuery file and xquery file and returns the encrypted string
    ''' </summary>
    Public Function GetPython() As String
        Return GetScriptText(_PythonSource, _PythonText, _PythonFile)
    End Function

    Private Sub EncryptScripts()

    End Sub

#End Region

#Region "Data Plan Execute Methods (CheckDataPlan, ExecuteDataPlan)"
    ''' <summary>
    ''' Checks the DataCommandQueries before Execute and logs any errors
    ''' </summary>
    Public Function Check() As Boolean
        ' The extra parentheses only wrap the property value; the overload below does the
        ' checking.
        Return Check((Me.DataCommandQueries))
    End Function

    ''' <summary>
    ''' Checks the DataCommandQuery before Execute and logs any errors
    ''' </summary>
    Public Function Check(ByVal DataCommandQueries As DataCommandQueries) As Boolean

        ' Each query's command is checked; each that fails is logged.
        If DataCommandQueries Is Nothing OrElse DataCommandQueries.Count = 0 Then
            ' A plan with no queries, whether the collection is Nothing or empty, logs a warning
            ' and fails the check without looking any further.
            WriteLog("The Data Execution Plan has no Data Command Query.", "", DataCommandLog.LogLevels.Log_Warning)
            Return False
        End If
        Dim Checked As Boolean = True
        ' Every query is checked even after one has failed, so a single call logs all failing
        ' queries; for example, three queries of which the second fails give one error entry and a
        ' result of False.
        For Each Query As DataCommandQuery In DataCommandQueries
            If Not Query.Check() Then
                Checked = False
                WriteLog(Query.QueryName & ": " & Query.ExecuteError, "", DataCommandLog.LogLevels.Log_Error)
            End If
        Next
        Return Checked

    End Function

    ''' <summary>
    ''' Checks Data Plan Command XQuery for LoadDevice.
    ''' </summary>
    Private Function CheckXQueryLoadDevice() As Boolean
        Return True
    End Function

    ''' <summary>
    ''' Checks before the LoadDevice method is run 
    ''' </summary>
    Public Function Test(Optional ByVal TestAll As Boolean = False) As Boolean
        Return Test(DataCommandQueries, TestAll)
    End Function
    Public Function Test(ByVal DataCommandQueries As DataCommandQueries, Optional ByVal TestAll As Boolean = False) As Boolean

        ' Tests go through Execute with TestOnly set: queries, XQuery, Python script and process
        ' all run, but no snapshot, result file, data output or success log entry is written.
        Return Execute(TestAll, True, DataCommandQueries)

    End Function

    ''' <summary>
    ''' Executes the Data Plan for testing
    ''' </summary>
    ''' <remarks>
    ''' Runs the plan's queries in the order of its items (all of them where ExecuteAll is set or
    ''' the plan has no items), then its XQuery, Python script and process; unless TestOnly the
    ''' result goes to the plan's outputs and log. False when there is no query or one fails.
    ''' </remarks>
    Public Function Execute(Optional ByVal ExecuteAll As Boolean = False, Optional ByVal TestOnly As Boolean = False, Optional ByVal DataCommandQueries As DataCommandQueries = Nothing) As Boolean
        ' A busy, disabled or cancelled plan returns False here before any status message, event
        ' or change of state, so Executed is not raised either.
        If _BusyState OrElse _DisableExecution OrElse _Cancelled Then Return False

        ' The plan's outputs, loaded from its data folder as its window loads them.
        If (_DataOutputItems Is Nothing) Then
            ' Created and loaded here because OnExecute reads the log display setting from it and
            ' WriteDataOutputs walks its items; a plan without a GUID keeps the collection
            ' unloaded.
            _DataOutputItems = New DataOutputItems(Me)
            If Not String.IsNullOrEmpty(Me.GUID) Then _DataOutputItems.LoadData(Me.GUID)
        End If
        ' From here until PostCleanup the plan is busy; the Catch below routes any failure to
        ' EndExecute, so PostCleanup still runs afterwards.
        SetBusy()
        ' Clearing the error here makes HasError, and so the return value, reflect only this run.
        _ExecuteError = Nothing
        _Progress = 0
        _StartTimeDate = System.DateTime.Now
        _StartTime = _StartTimeDate.ToString
        ' Each run starts a fresh result, so the Result* properties lose the previous run's tables
        ' from this point on.
        _ResultDataSet = New DataSet(If(String.IsNullOrEmpty(_ResultDataName), "DataExecutionPlan", _ResultDataName))
        ' The start-type status marks the plan as executing and records the start time in
        ' OnExecute.
        OnExecute(If(TestOnly, ExecuteStatus.Testing_Data_Plan.Status, ExecuteStatus.Executing_Data_Plan.Status), Me.PlanName)

        Try
            ' A passed collection wins; when it is Nothing the plan's own DataCommandQueries are
            ' used, and GetExecuteQueries may load them from the data store.
            Dim Queries As List(Of DataCommandQuery) = GetExecuteQueries(If(DataCommandQueries, Me.DataCommandQueries), ExecuteAll)
            ' Throwing here makes an empty plan end as an error through EndExecute rather than as
            ' a silent success.
            If Queries.Count = 0 Then Throw New InvalidOperationException("The Data Execution Plan has no Data Command Query to execute.")

            For Index As Integer = 0 To Queries.Count - 1
                ' Cancellation is checked between queries, not during one; the steps after the
                ' loop still run on the tables gathered so far.
                If _Cancelled Then Exit For
                _DataCommandQuery = Queries(Index)
                ' Progress is set before each query: with 4 queries it reads 0, 25, 50 and 75, and
                ' the 100 comes from the Finished status.
                Me.Progress = Index * 100 \ Queries.Count
                OnExecute(ExecuteStatus.Executing.Status, "Executing " & _DataCommandQuery.QueryName)
                ' A query that reports failure ends the run with its name and error as the run's
                ' error; the tables of earlier queries stay in the result but are not written
                ' anywhere.
                If Not _DataCommandQuery.Execute() Then Throw New InvalidOperationException(_DataCommandQuery.QueryName & ": " & _DataCommandQuery.ExecuteError)
                ' The query's tables are copied into the plan's result right after it runs, before
                ' the next query starts.
                AddResultData(_DataCommandQuery)
                ' Snapshots are saved only for real runs, one per query, immediately after that
                ' query's tables have been added.
                If _EnableSnapShot AndAlso Not TestOnly Then
                    Dim Snapshot As New DataCommandSnapshot() With {.DataCommandQueryID = _DataCommandQuery.ID, .CommandText = _DataCommandQuery.GetDataCommand(),
                                                                   .ResultXML = _DataCommandQuery.ResultXML, .ResultXSD = _DataCommandQuery.ResultXSD}
                    Snapshot.SaveSnapshot()
                End If
                OnExecute(ExecuteStatus.Executing.Status, _DataCommandQuery.QueryName & ": " & _DataCommandQuery.ResultRows & " rows")
            Next

            ' The order matters: the XQuery step may replace the whole result before the Python
            ' script sees it, and the process starts only after both.
            ExecuteDevice()
            ExecuteDataScript()
            ExecuteProcess()

            ' Outputs are written only for real runs and inside the Try, so a failed write also
            ' becomes the run's error.
            If Not TestOnly Then WriteDataOutputs(True)
        Catch ex As Exception
            ' EndExecute records the error; the code after the Try runs the same way for success
            ' and failure.
            EndExecute(ex)
        End Try

        ' PostCleanup clears the busy flag before the Finished status and the Executed event, so
        ' their handlers can start another run.
        PostCleanup()
        ' The Finished message is the error text on failure and otherwise the total row count, for
        ' example "120 rows".
        OnExecute(If(HasError, ExecuteStatus.Finished_Execute_With_Error.Status, ExecuteStatus.Finished_Execute.Status), If(HasError, ExecuteError, GetResultRows() & " rows"))
        ' Only successful real runs add an "Executed" entry; failures were already logged by
        ' EndExecute.
        If Not TestOnly AndAlso Not HasError Then WriteLog("Executed: " & GetResultRows() & " rows")
        RaiseEvent Executed(Me, New ExecutedEventArgs)
        Return Not HasError
    End Function

    ''' <summary>
    ''' The queries to run, in the order of the plan's (enabled) items; all of them where the plan
    ''' has no items. Without queries the plan's items name queries of the data store.
    ''' </summary>
    Private Function GetExecuteQueries(ByVal DataCommandQueries As DataCommandQueries, ByVal ExecuteAll As Boolean) As List(Of DataCommandQuery)
        ' Reads the field rather than PlanItems, so asking for the queries does not create an
        ' items collection; a plan whose items were never created runs every query.
        Dim HasItems As Boolean = _PlanItems IsNot Nothing AndAlso _PlanItems.Count > 0
        ' With items but no queries supplied, a new DataStore is initialised and loads its command
        ' queries, and the items are matched against those.
        If DataCommandQueries Is Nothing AndAlso HasItems Then
            Dim Store As New DataStore
            Store.Initialize()
            Store.LoadDataCommandQueries()
            DataCommandQueries = Store.DataCommandQueries
        End If
        ' No queries and no items give an empty list, which Execute turns into an error.
        If DataCommandQueries Is Nothing Then Return New List(Of DataCommandQuery)
        Dim All As List(Of DataCommandQuery) = DataCommandQueries.Cast(Of DataCommandQuery).ToList()
        ' Without items every query runs in collection order, and ExecuteAll has no effect.
        If Not HasItems Then Return All
        ' Enabled items (or all items when ExecuteAll is set) are sorted by ExecutionOrder and
        ' each is mapped to the first query with its GUID. Items whose GUID matches no query drop
        ' out, and two items naming the same query run it twice: items A(order 2) and B(order 1)
        ' run B's query, then A's.
        Return (From Item As DataExecutionPlanItem In _PlanItems Where ExecuteAll OrElse Item.IsEnabled Order By Item.ExecutionOrder
                Select All.FirstOrDefault(Function(q) q.GUID = Item.DataCommandQueryGUID)).Where(Function(q) q IsNot Nothing).ToList()
    End Function

    ''' <summary>
    ''' Adds the tables of the query's result to the plan's; a table whose name is taken is named
    ''' after its query.
    ''' </summary>
    Private Sub AddResultData(ByVal Query As DataCommandQuery)
        ' A query whose ResultData is not a DataSet adds nothing.
        Dim Data As DataSet = TryCast(Query.ResultData, DataSet)
        If Data Is Nothing Then Return
        For Each Table As DataTable In Data.Tables
            ' A DataTable can belong to only one DataSet, so the table is copied before being
            ' added; the query's own tables stay with the query.
            Dim Copy As DataTable = Table.Copy()
            ' A name clash first renames the copy after its query. Example: with "Table" and
            ' "Orders" already present, a "Table" from query Orders becomes "Orders", which is
            ' taken, so the loop below makes it "Orders2".
            If _ResultDataSet.Tables.Contains(Copy.TableName) Then Copy.TableName = If(String.IsNullOrEmpty(Query.QueryName), Copy.TableName, Query.QueryName)
            Dim Number As Integer = 1
            Dim Name As String = Copy.TableName
            ' The counter starts at 2 on the first clash: "Table" becomes "Table2", then "Table3",
            ' until the name is free.
            While _ResultDataSet.Tables.Contains(Copy.TableName)
                Number += 1
                Copy.TableName = Name & Number
            End While
            _ResultDataSet.Tables.Add(Copy)
        Next
    End Sub

    Private Function GetResultRows() As Integer
        If _ResultDataSet Is Nothing Then Return 0
        ' Counts the rows of every result table together: tables of 10 and 5 rows give 15.
        Return _ResultDataSet.Tables.Cast(Of DataTable).Sum(Function(t) t.Rows.Count)
    End Function

#Region "Execute DataPlan Helpers"

    ''' <summary>
    ''' Executes the post process cleanup code
    ''' </summary>
    Private Sub PostCleanup()
        ' Clears the current query and the busy flag; Execute calls this after the Try whether the
        ' run succeeded or not.
        _DataCommandQuery = Nothing
        SetBusy(False)
    End Sub

    ''' <summary>
    ''' Executes the DataDevice for Testing (LoadDevice, TestDevice, etc..)
    ''' </summary>
    ''' <remarks>The plan's XQuery runs over its result XML; what it gives becomes the result.</remarks>
    Private Function ExecuteDevice() As Boolean
        ' Returns without doing anything unless the XQuery is enabled and there is at least one
        ' result table; an empty query text also skips the step.
        If Not _XQueryEnabled OrElse Not HasOutputData() Then Return True
        Dim Query As String = GetXQuery()
        If String.IsNullOrEmpty(Query) Then Return True
        OnExecute(ExecuteStatus.Executing.Status, "XQuery")
        Dim Document As New XmlDocument
        ' The query runs over the DataSet's XML, whose root element is the DataSetName and which
        ' has one element per row, named after its table.
        Document.LoadXml(_ResultDataSet.GetXml())
        Dim Result As XmlNode = XQueryProcessor.Run(Query, Document)
        Dim Data As New DataSet(_ResultDataSet.DataSetName)
        ' ReadXml infers tables and columns from the query's output, so the new result has
        ' whatever shape the query emits; it keeps the old DataSetName.
        Data.ReadXml(New XmlNodeReader(Result))
        ' The previous tables are gone from here on; the Python step and every output see only the
        ' XQuery result.
        _ResultDataSet = Data
        Return True
    End Function

    ''' <summary>
    ''' Executes the Data Script in Test Mode without Saving the Result Data
    ''' </summary>
    ''' <remarks>The plan's Python script runs with the result tables as "data"; what it prints goes to the status.</remarks>
    Private Function ExecuteDataScript() As Boolean
        ' Skipped unless Python is enabled and GetPython returns non-empty text.
        If Not _PythonEnabled Then Return True
        Dim Script As String = GetPython()
        If String.IsNullOrEmpty(Script) Then Return True
        OnExecute(ExecuteStatus.Executing.Status, "Python")
        Using Host As New PythonScriptHost()
            ' The current result DataSet is handed to the script under the name "data".
            Host.RegisterVariable("data", _ResultDataSet)
            Host.Execute(Script)
            Dim Output As String = Host.GetOutput()
            ' Whatever the script printed becomes one status message with its trailing whitespace
            ' removed; no output means no message.
            If Output.Length > 0 Then OnExecute(ExecuteStatus.Executing.Status, Output.TrimEnd())
        End Using
        Return True
    End Function

    ''' <summary>
    ''' Executes a System Script or Process 
    ''' </summary>
    Private Function ExecuteProcess() As Boolean
        ' Nothing happens unless the option is on and a file is named.
        If Not _ExecuteScript OrElse String.IsNullOrEmpty(_ScriptFile) Then Return True
        OnExecute(ExecuteStatus.Executing.Status, _ScriptFile)
        ' With UseShellExecute off the file is started directly, not through the shell. The Using
        ' block disposes only the Process object, so a process that is not waited for keeps
        ' running after this returns.
        Using Started As Process = Process.Start(New ProcessStartInfo(_ScriptFile, If(_ScriptArguments, "")) With {.UseShellExecute = False})
            If _ScriptWait Then
                Started.WaitForExit()
                ' A non-zero exit code is only logged as a warning, and the run still counts as a
                ' success.
                If Started.ExitCode <> 0 Then WriteLog(_ScriptFile & " exited with " & Started.ExitCode, "", DataCommandLog.LogLevels.Log_Warning)
            End If
        End Using
        Return True
    End Function


#End Region

#Region "Execute Status and Progress Methods"
    'Note: current Progress determined by: (CurrentRecord \ TotalRecords * 100)

    ''' <summary>
    ''' Updates the Execute Status of the current PlanCommand.
    ''' </summary>
    Public Sub UpdateExecuteStatus(ByVal CurrentStatus As String)
        UpdateExecuteStatus(CurrentStatus, "")
    End Sub

    ''' <summary>
    ''' Updates the Execute Status of the current PlanCommand.
    ''' </summary>
    Public Sub UpdateExecuteStatus(ByVal CurrentStatus As String, ByVal StatusMessage As String)
        UpdateExecuteStatus(CurrentStatus, StatusMessage, 0)
    End Sub

    ''' <summary>
    ''' Updates the Execute Status of the current PlanCommand.
    ''' </summary>
    Public Sub UpdateExecuteStatus(ByVal CurrentStatus As String, ByVal StatusMessage As String, ByVal StatusProgress As Int32)
        Me.ExecuteState = CurrentStatus   ' Just passes on the incoming message
        ' Progress is overwritten with the given value, and the one- and two-argument overloads
        ' pass 0.
        Me.Progress = StatusProgress

        If Not String.IsNullOrEmpty(StatusMessage) Then
            ' Only non-empty messages are appended, one line each, so StatusMessage holds the
            ' history of this object across runs.
            _StatusMessage.AppendLine(StatusMessage)
        End If

        ' Listeners get the same status, message and progress that were just stored.
        RaiseEvent ExecuteProgress(Me, New ExecuteProgressEventArgs(CurrentStatus, StatusMessage, StatusProgress))
    End Sub

    ''' <summary>
    ''' OnExecute
    ''' </summary>
    Public Sub OnExecute(ByVal Status As String)
        ' These overloads fill in an empty message and a record count of 1, then forward to the
        ' four-argument form.
        OnExecute(Status, String.Empty, 1)
    End Sub

    Public Sub OnExecute(ByVal Status As String, ByVal TotalRecords As Integer)
        OnExecute(Status, String.Empty, TotalRecords)
    End Sub

    Public Sub OnExecute(ByVal Status As String, ByVal Message As String)
        OnExecute(Status, Message, 1)
    End Sub

    Public Sub OnExecute(ByVal Status As String, ByVal Message As String, ByVal TotalRecords As Integer)
        ' "Error" and "ClearError" are ignored here, and nothing is recorded unless the log
        ' display setting of the output items is Progress_Status_Label; _DataOutputItems must
        ' already exist when this runs.
        If (Status <> "Error" AndAlso Status <> "ClearError" AndAlso _DataOutputItems.Log.ShowControls = ShowControlOptions.Progress_Status_Label) Then

            ' The status text is looked up as a known ExecuteStatus; the identity comparisons
            ' below then pick the kind of status.
            Dim CurrentStatus As ExecuteStatus = ExecuteStatus.GetExecuteStatus(Status)

            If CurrentStatus Is Nothing Then

                ' A status that GetExecuteStatus does not know goes through the two-argument
                ' overload, which reports progress 0.
                UpdateExecuteStatus(Status, Message)

            Else

                Dim StatusText As String = Status
                Dim StatusIcon As String = CurrentStatus.Icon

                ' Checks for the current Executing Action
                If CurrentStatus Is ExecuteStatus.Opening_Data_Plan OrElse CurrentStatus Is ExecuteStatus.Saving_Data_Plan OrElse
                    CurrentStatus Is ExecuteStatus.Checking_Data_Plan OrElse CurrentStatus Is ExecuteStatus.Testing_Data_Plan OrElse
                    CurrentStatus Is ExecuteStatus.Executing_Data_Plan OrElse CurrentStatus Is ExecuteStatus.Schedule_Running Then

                    ' Opening, saving, checking, testing, executing a plan and a running schedule
                    ' all count as start-type statuses.
                    StatusIcon = ExecuteStatus.Executing.Icon
                    If CurrentStatus Is ExecuteStatus.Opening_Data_Plan Then
                        ' Only the Opening status gets the plan's name appended to its text.
                        StatusText = CurrentStatus.Status & " " & Me.PlanName
                    End If

                    ' Start-type statuses mark the plan as executing, record the start time
                    ' when a run begins (a Saving status within a run keeps it) and blank the
                    ' finish time, so a run in progress never shows the previous finish.
                    If Not _ExecutingState Then
                        _StartTimeDate = System.DateTime.Now
                        _StartTime = _StartTimeDate.ToString
                    End If
                    _ExecutingState = True
                    _FinishTime = ""
                End If

                ' Completed Execution, with or without error
                If CurrentStatus Is ExecuteStatus.Finished_Execute OrElse CurrentStatus Is ExecuteStatus.Finished_Execute_With_Error Then
                    ' Updates Execute Vars
                    _FinishTimeDate = System.DateTime.Now
                    ' Finished and Finished-with-error both close the run; elapsed time is
                    ' measured from the start time recorded by the first start-type status.
                    _FinishTime = _FinishTimeDate.ToString
                    ' For example, a start at 10:00:00 and a finish at 10:00:05 give an
                    ' ElapsedTime of 5 seconds.
                    _ElapsedTime = _FinishTimeDate.Subtract(_StartTimeDate)
                    ' Updates the Last Executed Date
                    Me.LastExecutedBy = System.Environment.UserName
                    Me.LastExecutedDate = _FinishTimeDate
                    ' The counter grows by one per finished run, failed runs included: 4 becomes
                    ' 5.
                    Me.ExecutedCount = Me.ExecutedCount + 1
                    Me.Progress = 100   ' set by the controller

                    ' Updates the Execution State
                    _ExecutingState = False

                    StatusText = CurrentStatus.Status
                    StatusIcon = CurrentStatus.Icon
                End If

                ' The current progress is passed on, 100 after a Finished status, so
                ' UpdateExecuteStatus does not reset it.
                UpdateExecuteStatus(StatusText, Message, Me.Progress)

            End If
        End If

    End Sub

    Private Sub EndExecute(ByVal ex As Exception)
        If Not ex Is Nothing Then
            ' The entry text is the exception type and message, for example
            ' "InvalidOperationException Message: Orders: ...", with the stack trace as details;
            ' ExecuteError holds the same text without the trace.
            Me.WriteLog(ex.GetType().Name & " Message: " & ex.Message, ex.StackTrace, DataCommandLog.LogLevels.Log_Error)
            _ExecuteError = ex.GetType().Name & " Message: " & ex.Message
        End If
    End Sub

#End Region

#Region "Data Plan Helpers"
    ''' <summary>
    ''' Returns true when the Execute or Test has Output Data to be Displayed
    ''' </summary>
    Public Function HasOutputData() As Boolean
        ' A result with at least one table counts even when every table has zero rows; before the
        ' first Execute the result is Nothing and this is False.
        Return _ResultDataSet IsNot Nothing AndAlso _ResultDataSet.Tables.Count > 0
    End Function

#End Region

#End Region

#Region "Write Result Outputs (XML, JSon, CSV, XLSX, RSS)"
    Private Sub InitWriteResult()

    End Sub
#End Region

#Region "Data Schedule Methods"
#End Region

#Region " Execute Single DataCommand Query Methods "

#End Region

#Region " Execution Results Methods"

#Region " Data Output Result Methods "
    ''' <summary>
    ''' Writes the result to the plan's own result files, then to each of its enabled data outputs
    ''' (kept in the data store) in their order.
    ''' </summary>
    Public Sub WriteDataOutputs(Optional ByVal WithStatus As Boolean = False)
        ' Without a result table nothing is written, neither the plan's own files nor the data
        ' outputs.
        If Not HasOutputData() Then Return
        WriteResultDataXML()
        WriteResultDataJSon()
        WriteResultDataXLSX()

        ' When there are no enabled output items, only the plan's own result files are written.
        If _DataOutputItems Is Nothing OrElse _DataOutputItems.GetEnabledCount = 0 Then Return
        Dim Outputs As New DataOutputs
        ' Every stored data output is loaded, and the enabled items are matched against them by
        ' GUID.
        Outputs.LoadAll()
        ' Enabled items are handled in ExecutionOrder, lowest first.
        For Each Item As DataOutputItem In _DataOutputItems.Where(Function(i) i.Enabled).OrderBy(Function(i) i.ExecutionOrder)
            Dim Output As DataOutput = Outputs.FirstOrDefault(Function(o) o.GUID = Item.DataOutputGUID)
            If Output Is Nothing Then
                ' An item that names no stored output is logged as a warning and skipped; the
                ' remaining outputs are still written.
                WriteLog("Data Output not found: " & Item.DataOutputGUID, "", DataCommandLog.LogLevels.Log_Warning)
                Continue For
            End If
            ' In a run this status is start-type in OnExecute; the plan is already executing, so
            ' the start time stays.
            If WithStatus Then OnExecute(ExecuteStatus.Saving_Data_Plan.Status, Output.OutputName)
            With Output
                If .SaveResultXML Then WriteResultXML(GetOutputPath(.SaveResultXMLOption, .SaveResultXMLLocation, ".xml"), .SaveResultXSD)
                If .SaveResultJSon Then File.WriteAllText(GetOutputPath(.SaveResultJSonOption, .SaveResultJSonLocation, ".json"), Newtonsoft.Json.JsonConvert.SerializeObject(_ResultDataSet, Newtonsoft.Json.Formatting.Indented))
                ' The output picks the table and the location, but the separator, qualifier and
                ' header come from the plan's CSV settings in GetResultCSV.
                If .SaveResultCSV Then File.WriteAllText(GetOutputPath(.SaveResultCSVOption, .SaveResultCSVLocation, ".csv"), GetResultCSV(.SaveResultCSVTableName))
                If .SaveResultXLSX Then WriteResultXLSX(GetOutputPath(.SaveResultXLSXOption, .SaveResultXLSXLocation, ".xlsx"))
            End With
        Next
    End Sub

    ''' <summary>
    ''' The file to write: the location itself, or the plan's name in the location's folder.
    ''' </summary>
    Private Function GetOutputPath(ByVal SaveOption As DataQuery.SaveResultOptions, ByVal Location As String, ByVal Extension As String) As String
        ' With Data_Output_Directory, location "Out" and plan name "Sales", the file is
        ' "Out\Sales.xml"; an unnamed plan writes "Out\DataExecutionPlan.xml".
        If SaveOption = DataQuery.SaveResultOptions.Data_Output_Directory Then Return Path.Combine(Location, If(String.IsNullOrEmpty(PlanName), "DataExecutionPlan", PlanName) & Extension)
        Return Location
    End Function

    Private Sub WriteResultXML(ByVal FilePath As String, ByVal WithSchema As Boolean)
        _ResultDataSet.WriteXml(FilePath)
        ' The schema goes beside the data file: "Sales.xml" gets "Sales.xsd" in the same folder.
        If WithSchema Then _ResultDataSet.WriteXmlSchema(Path.ChangeExtension(FilePath, ".xsd"))
    End Sub

    Private Sub WriteResultXLSX(ByVal FilePath As String)
        ' One worksheet is added per result table, in table order, and the workbook is saved to
        ' the given path when the loop ends.
        Using Book As New ClosedXML.Excel.XLWorkbook()
            For Each Table As DataTable In _ResultDataSet.Tables
                ' A sheet of the table's name; its Excel table is named apart, as a sheet name may read as a cell.
                Book.Worksheets.Add(Table.TableName).Cell(1, 1).InsertTable(Table, "Table_" & Table.TableName)
            Next
            Book.SaveAs(FilePath)
        End Using
    End Sub

    ''' <summary>
    ''' The result table (the first where none is named) as CSV, by the plan's CSV settings.
    ''' </summary>
    Private Function GetResultCSV(Optional ByVal TableName As String = "") As String
        ' A missing or unknown table name falls back to the first table; for example, a name of
        ' "Totals" in a result without that table writes the first table instead.
        Dim Table As DataTable = If(String.IsNullOrEmpty(TableName) OrElse Not _ResultDataSet.Tables.Contains(TableName), _ResultDataSet.Tables(0), _ResultDataSet.Tables(TableName))
        ' The separator is a tab when tab-delimited is set, otherwise the configured character, or
        ' a comma when that is the Char default.
        Dim Separator As String = If(_ResultCSVTabDelimited, vbTab, If(_ResultCSVSeparator = Nothing, ",", _ResultCSVSeparator.ToString))
        Dim Qualifier As String = If(_ResultCSVTextQualifier = Nothing, ControlChars.Quote, _ResultCSVTextQualifier.ToString)
        Dim Field As Func(Of Object, String) = Function(v)
                                                   Dim Text As String = Convert.ToString(v, Globalization.CultureInfo.InvariantCulture)
                                                   ' A field is quoted only when it contains the
                                                   ' separator, the qualifier or a line feed: with a
                                                   ' comma separator, 3,5 becomes "3,5" and a"b becomes
                                                   ' "a""b".
                                                   If Text.Contains(Separator) OrElse Text.Contains(Qualifier) OrElse Text.Contains(vbLf) Then Text = Qualifier & Text.Replace(Qualifier, Qualifier & Qualifier) & Qualifier
                                                   Return Text
                                               End Function
        Dim CSV As New StringBuilder
        ' The header row goes through the same quoting as the data, so a column name containing
        ' the separator is quoted too.
        If _ResultCSVWithHeader Then CSV.AppendLine(String.Join(Separator, Table.Columns.Cast(Of DataColumn).Select(Function(c) Field(c.ColumnName))))
        For Each Row As DataRow In Table.Rows
            ' ItemArray gives the values in column order, and Convert.ToString turns a database
            ' null into an empty field and writes numbers in invariant form, so 1.5 stays "1.5".
            CSV.AppendLine(String.Join(Separator, Row.ItemArray.Select(Field)))
        Next
        Return CSV.ToString
    End Function

    Public Sub WriteResultDataXML()
        ' The plan's own XML file is written only when SaveResultXML is set and there is a table;
        ' the XSD follows when SaveResultXSD is also set.
        If _SaveResultXML AndAlso HasOutputData() Then WriteResultXML(GetOutputPath(_SaveResultXMLOption, _SaveResultXMLLocation, ".xml"), _SaveResultXSD)
    End Sub

    Public Sub WriteResultDataJSon()
        ' Writes the same indented JSON as ResultJSon to the path GetOutputPath builds.
        If _SaveResultJSon AndAlso HasOutputData() Then File.WriteAllText(GetOutputPath(_SaveResultJSonOption, _SaveResultJSonLocation, ".json"), Newtonsoft.Json.JsonConvert.SerializeObject(_ResultDataSet, Newtonsoft.Json.Formatting.Indented))
    End Sub

    Public Sub WriteResultDataXLSX()
        ' Writes the result workbook to the plan's own XLSX location when the option is set and
        ' there is a table.
        If _SaveResultXLSX AndAlso HasOutputData() Then WriteResultXLSX(GetOutputPath(_SaveResultXLSXOption, _SaveResultXLSXLocation, ".xlsx"))
    End Sub

    Public Function GetRSSReportURI() As DataURIBuilder
        Return Nothing
    End Function

    Public Sub WriteResultDataRSS()

    End Sub
#End Region

#Region " Data Result HTML and RSS Report Methods"

    Public Function GetHTMLReportURI() As DataURIBuilder
        Return Nothing
    End Function

    Public Sub WriteHTMLReport()

    End Sub

    Public Function GetHTMLReport() As String
        Return ""
    End Function

#Region "Plan Report HTML Methods"
    Public Function BuildDRSReport() As String

        Return Nothing

    End Function

    Public Function GetHTMLReportOutput(ByVal ReportFile As System.Uri, Optional ByVal SharedReport As Boolean = False) As String

        Return Nothing

    End Function
#End Region

#Region "Command Report RSS Methods"
#Region "Write RSS Feed Method (Saved File)"
    Public Function WriteRSSFeed(ByVal XmlOutput As String, Optional ByVal SaveTransform As Boolean = True) As String
        Return ""
    End Function

    Public Sub WriteRSSXSLT(ByVal FilePath As String)

    End Sub

    Public Function GetRSSFeed(Optional ByVal WithXSLT As Boolean = True) As String
        Return Nothing
    End Function
#End Region

#End Region

    Public Sub WriteSharedReport()

    End Sub

#End Region

#Region "Data Execution Log Methods"

    ''' <summary>
    ''' Adds an entry (the fields of a DataExecutionPlanLog) to the log file in the plan's data
    ''' folder, where the plan's log is enabled.
    ''' </summary>
    Public Sub WriteLog(ByVal ErrorMessage As String, ByVal StackTrace As String, ByVal Level As DataCommandLog.LogLevels, ByVal StartTime As DateTime, ByVal FinishTime As DateTime)
        ' Nothing is written while the log is disabled, which includes the error entries from
        ' EndExecute.
        If Not _EnableLog Then Return
        ' A plan without a GUID gets a new random one here, which also changes DataFolderGUID and
        ' is stored the next time the row is written.
        If String.IsNullOrEmpty(Me.GUID) Then Me.GUID = System.Guid.NewGuid().ToString()
        Dim LogFile As String = DataFile(Me.GUID, "DataExecutionPlanLog")
        ' An existing log file is loaded and the new entry added to it; the first entry creates a
        ' document with a DataExecutionPlanLog root.
        Dim Log As XDocument = If(File.Exists(LogFile), XDocument.Load(LogFile), New XDocument(New XElement("DataExecutionPlanLog")))
        ' Each entry records the plan name, the machine and user names, the message, the details,
        ' the level, and the run's start and finish times.
        Log.Root.Add(New XElement("Entry",
                                  New XElement("PlanName", Me.PlanName),
                                  New XElement("LocalComputer", System.Environment.MachineName),
                                  New XElement("Message", ErrorMessage),
                                  New XElement("Details", StackTrace),
                                  New XElement("LogLevel", Level.ToString),
                                  New XElement("ExecutedBy", System.Environment.UserName),
                                  New XElement("ExecutionStart", StartTime),
                                  New XElement("ExecutionFinish", FinishTime)))
        ' The whole document is written back on every call, so each entry rewrites the full log
        ' file.
        Log.Save(LogFile)
    End Sub

    Public Sub WriteLog(Optional ByVal ErrorMessage As String = "", Optional ByVal StackTrace As String = "", Optional ByVal Level As DataCommandLog.LogLevels = DataCommandLog.LogLevels.Log_Information)
        ' The times come from the run fields; an entry written during a run carries whatever
        ' _FinishTimeDate last held, which for the success entry is the finish just recorded by
        ' OnExecute.
        WriteLog(ErrorMessage, StackTrace, Level, _StartTimeDate, _FinishTimeDate)
    End Sub

    Public Function GetExecutionData() As String
        Return Nothing
    End Function

#End Region

#End Region

End Class
