Imports MIROVAN.DataURIHelper
Imports MIROVAN.UtilityLibrary
Imports System.ComponentModel
Imports System.Xml.Serialization

''' <summary>
''' Settings of one saved data query, edited in a property grid and stored as XML. XmlRoot and
''' XmlType both fix the element name to DataQuery, so renaming the class does not change the saved
''' XML. DefaultProperty makes ID the property the grid selects first.
''' </summary>
<Serializable(), _
DefaultProperty("ID"), _
XmlRoot("DataQuery"), _
XmlType("DataQuery")> _
Public Class DataQuery : Inherits DataSourceBase

#Region " Class Enumerations: "

    ''' <summary>
    ''' Integer-backed enum. A field of this type that is never set holds 0, so a new query starts
    ''' with Data_Report_None.
    ''' </summary>
    Public Enum ReportInstances As Integer

        Data_Report_None = 0
        Data_Report_Private = 1
        Data_Report_Shared = 2

    End Enum

    ''' <summary>
    ''' Used for both DataSourceInstance and DataDestinationInstance. A field that is never set
    ''' holds 0, so both start as Data_Source_Private. XmlSerializer writes enum members by name, so
    ''' renaming a member changes the saved text.
    ''' </summary>
    Public Enum DataSourceInstances As Integer

        Data_Source_Private = 0
        Data_Source_Shared = 1

    End Enum

    ''' <summary>
    ''' A field that is never set holds 0, which here is Default_HTML_Report.
    ''' </summary>
    Public Enum HTMLReportOptions As Integer

        Default_HTML_Report = 0
        Embedded_DRS_Report = 1
        Shared_DRS_Report = 2

    End Enum

    ''' <summary>
    ''' The choice of what to do with Python output. A field that is never set holds 0, so a new
    ''' query starts with Update.
    ''' </summary>
    Public Enum DataOptions As Integer

        Update = 0
        Merge = 1
        Ignore = 2

    End Enum

    ''' <summary>
    ''' Shared by XQuerySchemaOption and PythonSchemaOption. A field that is never set holds 0,
    ''' which is Auto. XmlSerializer stores the member name, so renaming Auto, Read or Infer changes
    ''' the saved text.
    ''' </summary>
    Public Enum SchemaOptions As Integer

        Auto = 0
        Read = 1
        Infer = 2

    End Enum

    ''' <summary>
    ''' Shared by the XML, JSON, CSV/XLSX, HTML and RSS outputs. The matching Location property
    ''' holds a full file name under Data_Output_File and a folder under Data_Output_Directory. A
    ''' field that is never set holds 0, so output starts in file mode.
    ''' </summary>
    Public Enum SaveResultOptions As Integer

        Data_Output_File = 0
        Data_Output_Directory = 1

    End Enum

    ''' <summary>
    ''' These numbers equal the members of System.Net.SecurityProtocolType, so a value can be cast
    ''' straight to that type. Each number is a separate bit: Ssl3 = 48, Tls = 192, Tls11 = 768,
    ''' Tls12 = 3072.
    ''' </summary>
    Public Enum SecurityProtocols As Integer

        ''' <summary>
        ''' Also what an unset SecurityProtocol field holds, since the field starts at 0.
        ''' </summary>
        SystemDefault = 0
        Ssl3 = 48
        Tls = 192
        ''' <summary>
        ''' Tls11 and Tls12 have no named member in SecurityProtocolType on .NET Framework 4.0. The
        ''' numbers still cast to that type, which is why they are given here as literal values.
        ''' </summary>
        Tls11 = 768
        Tls12 = 3072

    End Enum

#End Region

#Region " Class Members: "

    ''' <summary>
    ''' The class is marked Serializable, so binary serialization stores these private fields by
    ''' name. Renaming or removing a field changes that stored form. XmlSerializer does not use
    ''' these fields; it reads and writes the public properties instead.
    ''' </summary>
    Private _BaseID As String
    ''' <summary>
    ''' Backing store for QueryName. XmlSerializer saves it through that property as a QueryName
    ''' element, and omits the element when the value is Nothing.
    ''' </summary>
    Private _QueryName As String
    ''' <summary>
    ''' Holds whatever DataSchedule was last given. A new query keeps Nothing here until a schedule
    ''' object is assigned, so code that reads DataSchedule must allow for Nothing.
    ''' </summary>
    Private _DataSchedule As DataScheduleBase
    ''' <summary>
    ''' Holds whatever DataScript was last given, and stays Nothing on a new query until one is
    ''' assigned.
    ''' </summary>
    Private _DataScript As DataScriptBase
    ''' <summary>
    ''' An unset field holds 0, which is Data_Source_Private.
    ''' </summary>
    Private _DataSourceInstance As DataQuery.DataSourceInstances
    Private _DataSourceConnectionGUID As String
    ''' <summary>
    ''' Picks where GetCommandText and SetCommandText go: with Shared_File they use the path in
    ''' _CommandFile, and with any other value they use _CommandText.
    ''' </summary>
    Private _CommandSource As DataStore.ResourceSources
    Private _CommandEncrypted As Boolean
    Private _CommandText As String
    Private _CommandFile As String
    Private _DataFiltersEnabled As Boolean
    Private _DataFiltersSource As DataStore.ResourceSources
    Private _DataFiltersFile As String
    Private _DataFiltersXML As String
    ''' <summary>
    ''' Object-valued, like _DataDistincts, _DataSchedule, _DataScript and _DataMapping. None of
    ''' these is copied into Items by GetRowDataItems, so they travel only through XML or binary
    ''' serialization.
    ''' </summary>
    Private _DataFilters As DataSetFilters
    Private _DataDistincts As DataSetDistincts
    Private _DataDistinctsXML As String
    Private _EnableFilterExpressionPrompt As Boolean
    Private _FilterExpression As String
    Private _XQueryEnabled As Boolean
    Private _XQueryEngine As XQueryProcessor.XQueryEngines
    ''' <summary>
    ''' Plays the same part for XQuery that _CommandSource plays for the command: it decides whether
    ''' GetXQueryText reads _XQueryText or the file named in _XQueryFile.
    ''' </summary>
    Private _XQuerySource As DataStore.ResourceSources
    Private _XQueryEncrypted As Boolean
    Private _XQueryText As String
    Private _XQueryFile As String
    Private _XQuerySchemaOption As DataQuery.SchemaOptions
    Private _PythonEnabled As Boolean
    ''' <summary>
    ''' Decides whether GetPythonText and SetPythonText work on _PythonText or on the file in
    ''' _PythonFile.
    ''' </summary>
    Private _PythonSource As DataStore.ResourceSources
    Private _PythonEncrypted As Boolean
    Private _PythonText As String
    Private _PythonFile As String
    Private _PythonExecuteWhen As DataScriptBase.ExecuteWhens
    Private _PythonDataOption As DataQuery.DataOptions
    Private _PythonSchemaOption As DataQuery.SchemaOptions
    Private _ResultDataName As String
    Private _ResultTableName As String
    Private _NamespacePrefix As String
    Private _NamespaceURI As String
    Private _OmitXMLDeclaration As Boolean
    Private _RemoveXMLNamespace As Boolean
    Private _SaveResultXML As Boolean
    Private _SaveResultXSD As Boolean
    Private _SaveResultXMLOption As DataQuery.SaveResultOptions
    Private _SaveResultXMLLocation As String
    Private _SaveResultJSon As Boolean
    Private _SaveResultJSonOption As DataQuery.SaveResultOptions
    Private _SaveResultJSonLocation As String
    Private _ResultCSVWithHeader As Boolean
    ''' <summary>
    ''' A single Char that starts as ChrW(0). XmlSerializer writes a Char as its numeric code, so a
    ''' comma is saved as 44 and a semicolon as 59.
    ''' </summary>
    Private _ResultCSVSeparator As Char
    Private _ResultCSVTabDelimited As Boolean
    ''' <summary>
    ''' Like the separator, this is saved as a character code. A double quote is written as 34.
    ''' </summary>
    Private _ResultCSVTextQualifier As Char
    Private _SaveResultXLSX As Boolean
    Private _SaveResultCSV As Boolean
    Private _SaveResultCSVOption As DataQuery.SaveResultOptions
    Private _SaveResultCSVLocation As String
    Private _ReportInstance As DataQuery.ReportInstances
    Private _ReportType As DataReport.ReportTypes
    Private _ReportFile As String
    Private _DataReportGUID As String
    Private _XSLTEnabled As Boolean
    Private _XSLTEncrypted As Boolean
    ''' <summary>
    ''' Decides whether GetXSLTText and SetXSLTText work on _XSLTText or on the file in _XSLTFile.
    ''' </summary>
    Private _XSLTSource As DataStore.ResourceSources
    Private _XSLTText As String
    Private _XSLTFile As String
    Private _XSLTExecuteWhen As DataScriptBase.ExecuteWhens
    Private _EnableHTMLReport As Boolean
    Private _EnableRSSReport As Boolean
    Private _HTMLReportOption As DataQuery.HTMLReportOptions
    Private _HTMLReportText As String
    Private _HTMLReportFile As String
    Private _SaveHTMLReport As Boolean
    Private _SaveHTMLReportOption As DataQuery.SaveResultOptions
    Private _SaveHTMLReportLocation As String
    Private _SaveHTMLReportToPDF As Boolean
    Private _SaveRSSFeed As Boolean
    Private _SaveRSSFeedWithXSLT As Boolean
    Private _SaveRSSFeedOption As DataQuery.SaveResultOptions
    Private _SaveRSSFeedLocation As String
    Private _DataMigrationEnabled As Boolean
    Private _DataDestinationInstance As DataQuery.DataSourceInstances
    Private _DataDestinationType As MIROVAN.DataEngine.Core.DataSourceTypes
    Private _EncryptDataDestinationConnectionString As Boolean
    ''' <summary>
    ''' Filled by the grid-visible DataDestinationConnectionString property. That property carries
    ''' XmlIgnore, so this field reaches the saved XML only through binary serialization or the
    ''' Items copy.
    ''' </summary>
    Private _DataDestinationConnectionString As String
    ''' <summary>
    ''' Backing store for DestinationConnectionText. This is the field XmlSerializer saves and
    ''' restores under the element name DataDestinationConnectionString.
    ''' </summary>
    Private _DestinationConnectionText As String
    Private _DataDestinationConnectionGUID As String
    Private _DataDestinationTableName As String
    Private _EnableDataMigrationWarning As Boolean
    Private _EnableDataMigrationLog As Boolean
    Private _AddExecutionData As Boolean
    Private _ExecuteScript As Boolean
    Private _ScriptFile As String
    Private _DataMapping As DataSourceMapping
    Private _ScriptArguments As String
    Private _EnableSecurity As Boolean
    Private _IsHidden As Boolean
    Private _DisableExecution As Boolean
    ''' <summary>
    ''' An unset field holds 0, which is SystemDefault.
    ''' </summary>
    Private _SecurityProtocol As DataQuery.SecurityProtocols
    Private _ScriptWait As Boolean
    Private _EnableAutoExecute As Boolean
    Private _LastExecutedBy As String
    Private _LastExecutedInfo As String
    ''' <summary>
    ''' A Date starts at Date.MinValue, so a query that has never run cannot be told apart from one
    ''' whose date was set to that minimum.
    ''' </summary>
    Private _LastExecutedDate As Date
    ''' <summary>
    ''' Starts at 0. Nothing in this class changes it except its setter and SetRowDataItems.
    ''' </summary>
    Private _ExecutedCount As Integer
    ''' <summary>
    ''' Nothing in this class creates the collection. It stays Nothing until assigned, and
    ''' GetRowDataItems does not copy it.
    ''' </summary>
    Private _DataOutputItems As DataOutputItems

#End Region

#Region " Class Constructor: "

    ''' <summary>
    ''' XmlSerializer needs a public parameterless constructor to create a DataQuery while it reads
    ''' XML, and this one is it. It only runs the base constructor, so every field here starts at
    ''' its type default: Nothing for strings and object references, False for flags, ChrW(0) for
    ''' the two CSV characters, Date.MinValue for the date, and the 0-valued member for each enum.
    ''' </summary>
    Public Sub New()

        ' Nothing is assigned after the base constructor, so a new query has no schedule, script,
        ' filters, distincts, mapping or output items until callers set those properties.
        MyBase.New()

    End Sub

#End Region

#Region " Class Destructor: "

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)

    End Sub

#End Region

#Region " Class Parameters: "

    ''' <summary>
    ''' Browsable(False) only hides this property from the property grid. XmlSerializer still writes
    ''' every public read-write property that lacks XmlIgnore, and this one has no XmlIgnore.
    ''' </summary>
    <Browsable(False)>
    Public Property DataOutputItems As DataOutputItems
        Get
            Return _DataOutputItems
        End Get
        Set(ByVal value As DataOutputItems)
            _DataOutputItems = value
        End Set
    End Property

    ''' <summary>
    ''' ExpandableObjectConverter lets the grid show the schedule as a node that opens to its own
    ''' properties, instead of as one text value.
    ''' </summary>
    <TypeConverterAttribute(GetType(ExpandableObjectConverter)), _
    DisplayName("Scheduling"), _
    CategoryAttribute("Data Query"), _
    DescriptionAttribute("Data Scheduling for Automatically running Data Command Queries.")>
    Public Property DataSchedule As DataScheduleBase
        Get
            Return _DataSchedule
        End Get
        Set(ByVal value As DataScheduleBase)
            _DataSchedule = value
        End Set
    End Property

    ''' <summary>
    ''' ExpandableObjectConverter makes Scripting open to the script object's own properties in the
    ''' grid, the same way DataSchedule does.
    ''' </summary>
    <CategoryAttribute("Data Query"), _
    DisplayName("Scripting"), _
    DescriptionAttribute("Data Scripting for the Data Command Query."), _
    TypeConverterAttribute(GetType(ExpandableObjectConverter))>
    Public Property DataScript As DataScriptBase
        Get
            Return _DataScript
        End Get
        Set(ByVal value As DataScriptBase)
            _DataScript = value
        End Set
    End Property

    ''' <summary>
    ''' Grouped under Data XQuery. The grid's default view groups by category and sorts
    ''' alphabetically, so this shows beside the other XQuery settings even though it is declared
    ''' among the Data Query properties.
    ''' </summary>
    <CategoryAttribute("Data XQuery"), DisplayName("XQuery Engine"), DescriptionAttribute("Gets or sets the XQuery Engine to be used for the Data Command Query.")>
    Public Property XQueryEngine As XQueryProcessor.XQueryEngines
        Get
            Return _XQueryEngine
        End Get
        Set(ByVal value As XQueryProcessor.XQueryEngines)
            _XQueryEngine = value
        End Set
    End Property

    ''' <summary>
    ''' Data Source is used by this property alone, so it gets its own one-entry group in the grid.
    ''' </summary>
    <CategoryAttribute("Data Source"), DisplayName("Instance"), DescriptionAttribute("Gets or sets the Data Source Connection Instance to be used for the Data Command Query.")>
    Public Property DataSourceInstance As DataQuery.DataSourceInstances
        Get
            Return _DataSourceInstance
        End Get
        Set(ByVal value As DataQuery.DataSourceInstances)
            _DataSourceInstance = value
        End Set
    End Property

    ''' <summary>
    ''' Hidden from the grid but not from XmlSerializer, so the GUID is still kept in the saved XML.
    ''' </summary>
    <Browsable(False)>
    Public Property DataSourceConnectionGUID As String
        Get
            Return _DataSourceConnectionGUID
        End Get
        Set(ByVal value As String)
            _DataSourceConnectionGUID = value
        End Set
    End Property

    ''' <summary>
    ''' XmlAttribute writes ID as an attribute of the DataQuery element, not as a child element.
    ''' ReadOnlyAttribute only stops editing in the grid; code and the XML deserializer can still
    ''' set the value.
    ''' </summary>
    <XmlAttribute, CategoryAttribute("Data Query"), DescriptionAttribute("The ID of the Data Command Query."), BrowsableAttribute(True), ReadOnlyAttribute(True), DisplayName("ID")>
    Public Overrides Property ID As Integer
        Get
            ' Reads _ID, a field this class does not declare.
            Return _ID
        End Get
        Set(ByVal value As Integer)
            ' The grid cannot call this setter because of ReadOnlyAttribute, but SetRowDataItems
            ' and XmlSerializer both do, and that is how a stored ID comes back.
            _ID = value
        End Set
    End Property

    ''' <summary>
    ''' Written as an attribute of the DataQuery element, like ID. It is read-only in the grid but
    ''' can still be set from code.
    ''' </summary>
    <XmlAttribute, CategoryAttribute("Data Query"), DescriptionAttribute("The GUID of the Data Command Query."), BrowsableAttribute(True), ReadOnlyAttribute(True), DisplayName("GUID")>
    Public Overrides Property GUID As String
        Get
            ' Reads _GUID, a field this class does not declare. As an XML attribute, a Nothing
            ' value is left out of the element completely.
            Return _GUID
        End Get
        Set(ByVal value As String)
            _GUID = value
        End Set
    End Property

    ''' <summary>
    ''' DisplayName only changes the label in the grid. The XML element is still named QueryName, so
    ''' renaming the property changes the saved XML.
    ''' </summary>
    <CategoryAttribute("Data Query"), DescriptionAttribute("The Name of the Data Command Query."), DisplayName("Name")>
    Public Property QueryName As String
        Get
            Return _QueryName
        End Get
        Set(ByVal value As String)
            _QueryName = value
        End Set
    End Property

    ''' <summary>
    ''' The override adds only attributes: the multi-line editor and MaxLength(255). The value
    ''' itself is stored in MyBase.Description, so this class keeps no field for it.
    ''' </summary>
    <CategoryAttribute("Data Query"), DescriptionAttribute("The Description of the Data Command Query."), EditorAttribute(GetType(MultiLineTextEditor), GetType(Drawing.Design.UITypeEditor)), MaxLength(255)>
    Public Overrides Property Description As String
        Get
            ' Reads through the base property, so anything the base class does in its getter still
            ' applies.
            Return MyBase.Description
        End Get
        Set(ByVal value As String)
            MyBase.Description = value
        End Set
    End Property

    ''' <summary>
    ''' Like Description, this override only places Reference in the Data Query grid group. The
    ''' value is stored in the base class.
    ''' </summary>
    <CategoryAttribute("Data Query"), DescriptionAttribute("The Reference for the Data Command Query.")>
    Public Overrides Property Reference As String
        Get
            Return MyBase.Reference
        End Get
        Set(ByVal value As String)
            MyBase.Reference = value
        End Set
    End Property

    ''' <summary>
    ''' Gives Notes the multi-line editor and the Data Query category. The value is stored through
    ''' MyBase.Notes.
    ''' </summary>
    <CategoryAttribute("Data Query"), DescriptionAttribute("The Notes for the Data Command Query."), EditorAttribute(GetType(MultiLineTextEditor), GetType(Drawing.Design.UITypeEditor))>
    Public Overrides Property Notes As String
        Get
            Return MyBase.Notes
        End Get
        Set(ByVal value As String)
            MyBase.Notes = value
        End Set
    End Property

    ''' <summary>
    ''' Chooses what GetCommandText reads. With Shared_File it returns the contents of CommandFile,
    ''' and with any other value it returns CommandText, even if both are filled in.
    ''' </summary>
    <CategoryAttribute("Data Command"), DisplayName("Command Source"), DescriptionAttribute("The Command Source for the Data Command Query."), BrowsableAttribute(True)>
    Public Property CommandSource As DataStore.ResourceSources
        Get
            Return _CommandSource
        End Get
        Set(ByVal value As DataStore.ResourceSources)
            _CommandSource = value
        End Set
    End Property

    ''' <summary>
    ''' GetCommandText and SetCommandText do not consult this flag. They return and store the text
    ''' exactly as it is, whatever this value is.
    ''' </summary>
    <CategoryAttribute("Data Command"), DisplayName("Command Encrypted"), DescriptionAttribute("The Data Command Text or File is Encrypted.")>
    Public Property CommandEncrypted As Boolean
        Get
            Return _CommandEncrypted
        End Get
        Set(ByVal value As Boolean)
            _CommandEncrypted = value
        End Set
    End Property

    ''' <summary>
    ''' GetCommandText reads the _CommandText field directly, not this property. An override of
    ''' CommandText in a further derived class would change what the grid shows but not what
    ''' GetCommandText returns.
    ''' </summary>
    <CategoryAttribute("Data Command"), DisplayName("Command Text"), DescriptionAttribute("The Data Command Text to Execute against the Data Source."), EditorAttribute(GetType(MultiLineTextEditor), GetType(Drawing.Design.UITypeEditor)), BrowsableAttribute(True)>
    Public Overrides Property CommandText As String
        Get
            Return _CommandText
        End Get
        Set(ByVal value As String)
            ' Stores the text as given, including Nothing. When CommandSource is Shared_File,
            ' GetCommandText ignores this value and reads the file instead.
            _CommandText = value
        End Set
    End Property

    ''' <summary>
    ''' FileDialogFilter uses the FileDialog.Filter format: pairs of label and pattern, each part
    ''' separated by "|". Parts must come in pairs. The first pair is the filter the dialog shows
    ''' first.
    ''' </summary>
    <CategoryAttribute("Data Command"), DisplayName("Command File"), DescriptionAttribute("The Location of the Data Command File to Execute against the Data Source."), EditorAttribute(GetType(UIFilenameEditor), GetType(Drawing.Design.UITypeEditor)), FileDialogFilter("SQL files (*.sql)|*.sql|XQ files (*.xq)|*.xq|All files (*.*)|*.*"), BrowsableAttribute(True)>
    Public Property CommandFile As String
        Get
            Return _CommandFile
        End Get
        Set(ByVal value As String)
            ' No path or existence check runs here. A missing file surfaces only when
            ' GetCommandText calls File.ReadAllText, which throws FileNotFoundException.
            _CommandFile = value
        End Set
    End Property

    ''' <summary>
    ''' Category Data Filtering gathers this, DataFiltersSource, DataFiltersFile, DataFilters,
    ''' DataDistincts and EnableFilterExpressionPrompt into one grid group, even though the last is
    ''' declared much later.
    ''' </summary>
    <CategoryAttribute("Data Filtering"), DisplayName("Enabled"), DescriptionAttribute("Enables the Data Filters for Filtering and Sorting Result Data.")>
    Public Property DataFiltersEnabled As Boolean
        Get
            Return _DataFiltersEnabled
        End Get
        Set(ByVal value As Boolean)
            _DataFiltersEnabled = value
        End Set
    End Property

    ''' <summary>
    ''' This has the same type as CommandSource, but no Get/Set text method in this class reads it.
    ''' </summary>
    <CategoryAttribute("Data Filtering"), DisplayName("Source"), DescriptionAttribute("The Source for the Data Filters."), BrowsableAttribute(True)>
    Public Property DataFiltersSource As DataStore.ResourceSources
        Get
            Return _DataFiltersSource
        End Get
        Set(ByVal value As DataStore.ResourceSources)
            _DataFiltersSource = value
        End Set
    End Property

    ''' <summary>
    ''' The filter offers XML files first and All files second, so the dialog opens showing *.xml.
    ''' </summary>
    <CategoryAttribute("Data Filtering"), DisplayName("File"), DescriptionAttribute("The Location of the Data Filters File."), EditorAttribute(GetType(UIFilenameEditor), GetType(Drawing.Design.UITypeEditor)), FileDialogFilter("XML files (*.xml)|*.xml|All files (*.*)|*.*"), BrowsableAttribute(True)>
    Public Property DataFiltersFile As String
        Get
            Return _DataFiltersFile
        End Get
        Set(ByVal value As String)
            _DataFiltersFile = value
        End Set
    End Property

    ''' <summary>
    ''' DataFilters and DataDistincts use the same collection editor with the same BaseName, Title
    ''' and Size settings, apart from the title text.
    ''' </summary>
    <CategoryAttribute("Data Filtering"), DisplayName("Filter"), DescriptionAttribute("The Data Filter for Filtering and Sorting Result Data."), BaseNameAttribute("TableName"), TitleAttribute("Data Filter"), SizeAttribute(650, 550), EditorAttribute(GetType(ScreenCollectionEditor), GetType(Drawing.Design.UITypeEditor))>
    Public Property DataFilters As DataSetFilters
        Get
            Return _DataFilters
        End Get
        Set(ByVal value As DataSetFilters)
            _DataFilters = value
        End Set
    End Property

    ''' <summary>
    ''' The edited collection is kept by reference in _DataDistincts. GetRowDataItems does not copy
    ''' it.
    ''' </summary>
    <CategoryAttribute("Data Filtering"), DisplayName("Distinct"), DescriptionAttribute("The Data Distinct options for the Result Data."), BaseNameAttribute("TableName"), TitleAttribute("Data Distinct"), SizeAttribute(650, 550), EditorAttribute(GetType(ScreenCollectionEditor), GetType(Drawing.Design.UITypeEditor))>
    Public Property DataDistincts As DataSetDistincts
        Get
            Return _DataDistincts
        End Get
        Set(ByVal value As DataSetDistincts)
            _DataDistincts = value
        End Set
    End Property

    ''' <summary>
    ''' XQueryEnabled and the XQuery source, text and file are independent settings. Turning this
    ''' off leaves the text and file values stored as they are.
    ''' </summary>
    <CategoryAttribute("Data XQuery"), DisplayName("XQuery Enabled"), DescriptionAttribute("The Data XQuery Text or File is Enabled.")>
    Public Property XQueryEnabled As Boolean
        Get
            Return _XQueryEnabled
        End Get
        Set(ByVal value As Boolean)
            _XQueryEnabled = value
        End Set
    End Property

    ''' <summary>
    ''' With Shared_File, GetXQueryText returns the contents of XQueryFile. With any other value it
    ''' returns XQueryText.
    ''' </summary>
    <CategoryAttribute("Data XQuery"), DisplayName("XQuery Source"), DescriptionAttribute("The XQuery Source for the Data XQuery."), BrowsableAttribute(True)>
    Public Property XQuerySource As DataStore.ResourceSources
        Get
            Return _XQuerySource
        End Get
        Set(ByVal value As DataStore.ResourceSources)
            _XQuerySource = value
        End Set
    End Property

    ''' <summary>
    ''' GetXQueryText and SetXQueryText do not look at this flag. They pass the text through
    ''' unchanged.
    ''' </summary>
    <CategoryAttribute("Data XQuery"), DisplayName("XQuery Encrypted"), DescriptionAttribute("The Data XQuery Text or File is Encrypted.")>
    Public Property XQueryEncrypted As Boolean
        Get
            Return _XQueryEncrypted
        End Get
        Set(ByVal value As Boolean)
            _XQueryEncrypted = value
        End Set
    End Property

    ''' <summary>
    ''' GetXQueryText uses this value only when XQuerySource is not Shared_File.
    ''' </summary>
    <CategoryAttribute("Data XQuery"), DisplayName("XQuery Text"), DescriptionAttribute("The Data XQuery Text to Execute."), EditorAttribute(GetType(MultiLineTextEditor), GetType(Drawing.Design.UITypeEditor)), BrowsableAttribute(True)>
    Public Property XQueryText As String
        Get
            Return _XQueryText
        End Get
        Set(ByVal value As String)
            _XQueryText = value
        End Set
    End Property

    ''' <summary>
    ''' Only .xq files have their own entry in the dialog filter. Other extensions need the All
    ''' files entry.
    ''' </summary>
    <CategoryAttribute("Data XQuery"), DisplayName("XQuery File"), DescriptionAttribute("The Location of the Data XQuery File to Execute."), EditorAttribute(GetType(UIFilenameEditor), GetType(Drawing.Design.UITypeEditor)), FileDialogFilter("XQ files (*.xq)|*.xq|All files (*.*)|*.*"), BrowsableAttribute(True)>
    Public Property XQueryFile As String
        Get
            Return _XQueryFile
        End Get
        Set(ByVal value As String)
            _XQueryFile = value
        End Set
    End Property

    ''' <summary>
    ''' A query that never sets this holds Auto, the 0 member of SchemaOptions.
    ''' </summary>
    <CategoryAttribute("Data XQuery"), DisplayName("XQuery Schema Option"), DescriptionAttribute("The XQuery Schema Option for the Data Command Query. The XQuery Schema Option can Read the existing Schema for the Data Command Query or Infer a new Schema from the XQuery Result."), BrowsableAttribute(True)>
    Public Property XQuerySchemaOption As DataQuery.SchemaOptions
        Get
            Return _XQuerySchemaOption
        End Get
        Set(ByVal value As DataQuery.SchemaOptions)
            _XQuerySchemaOption = value
        End Set
    End Property

    ''' <summary>
    ''' Category Python Script collects the eight Python properties into one grid group.
    ''' </summary>
    <CategoryAttribute("Python Script"), DisplayName("Python Enabled"), DescriptionAttribute("The Python Script Text or File is Enabled.")>
    Public Property PythonEnabled As Boolean
        Get
            Return _PythonEnabled
        End Get
        Set(ByVal value As Boolean)
            _PythonEnabled = value
        End Set
    End Property

    ''' <summary>
    ''' Unlike the other Source properties, this one has no BrowsableAttribute(True). A property
    ''' without BrowsableAttribute is browsable anyway, so it still shows in the grid.
    ''' </summary>
    <CategoryAttribute("Python Script"), DisplayName("Python Source"), DescriptionAttribute("The Source for the Python Script.")>
    Public Property PythonSource As DataStore.ResourceSources
        Get
            Return _PythonSource
        End Get
        Set(ByVal value As DataStore.ResourceSources)
            _PythonSource = value
        End Set
    End Property

    ''' <summary>
    ''' GetPythonText and SetPythonText do not consult this flag. They read and write the text as it
    ''' is.
    ''' </summary>
    <CategoryAttribute("Python Script"), DisplayName("Python Encrypted"), DescriptionAttribute("The Python Script Text or File is Encrypted.")>
    Public Property PythonEncrypted As Boolean
        Get
            Return _PythonEncrypted
        End Get
        Set(ByVal value As Boolean)
            _PythonEncrypted = value
        End Set
    End Property

    ''' <summary>
    ''' Returned by GetPythonText only when PythonSource is not Shared_File.
    ''' </summary>
    <CategoryAttribute("Python Script"), DisplayName("Python Text"), DescriptionAttribute("The Python Script Text to Execute."), EditorAttribute(GetType(MultiLineTextEditor), GetType(Drawing.Design.UITypeEditor))>
    Public Property PythonText As String
        Get
            Return _PythonText
        End Get
        Set(ByVal value As String)
            _PythonText = value
        End Set
    End Property

    ''' <summary>
    ''' The dialog filter opens on *.py and also offers All files.
    ''' </summary>
    <CategoryAttribute("Python Script"), DisplayName("Python File"), DescriptionAttribute("The Location of the Python Script File to Execute."), EditorAttribute(GetType(UIFilenameEditor), GetType(Drawing.Design.UITypeEditor)), FileDialogFilter("PY files (*.py)|*.py|All files (*.*)|*.*")>
    Public Property PythonFile As String
        Get
            Return _PythonFile
        End Get
        Set(ByVal value As String)
            _PythonFile = value
        End Set
    End Property

    ''' <summary>
    ''' Uses the same ExecuteWhens enum as XSLTExecuteWhen and DataScript. A query that never sets
    ''' it holds that enum's 0 member.
    ''' </summary>
    <CategoryAttribute("Python Script"), DisplayName("Python Execute When"), DescriptionAttribute("When to Execute the Python Script either After or Before the XQuery / XSLT.")>
    Public Property PythonExecuteWhen As DataScriptBase.ExecuteWhens
        Get
            Return _PythonExecuteWhen
        End Get
        Set(ByVal value As DataScriptBase.ExecuteWhens)
            _PythonExecuteWhen = value
        End Set
    End Property

    ''' <summary>
    ''' Never set, this holds Update, the 0 member of DataOptions.
    ''' </summary>
    <CategoryAttribute("Python Script"), DisplayName("Python Data Option"), DescriptionAttribute("The Python Data Option can Update, Merge or Ignore the Data from the Python Result Output.")>
    Public Property PythonDataOption As DataQuery.DataOptions
        Get
            Return _PythonDataOption
        End Get
        Set(ByVal value As DataQuery.DataOptions)
            _PythonDataOption = value
        End Set
    End Property

    ''' <summary>
    ''' Shares SchemaOptions with XQuerySchemaOption but is stored separately, so the two can
    ''' differ.
    ''' </summary>
    <CategoryAttribute("Python Script"), DisplayName("Python Schema Option"), DescriptionAttribute("The Python Schema Option can Read the existing Schema or Infer a new Schema from the Python Result Output.")>
    Public Property PythonSchemaOption As DataQuery.SchemaOptions
        Get
            Return _PythonSchemaOption
        End Get
        Set(ByVal value As DataQuery.SchemaOptions)
            _PythonSchemaOption = value
        End Set
    End Property

    ''' <summary>
    ''' Declared here but shown under Data Filtering, because the grid groups by category string and
    ''' not by declaration order.
    ''' </summary>
    <CategoryAttribute("Data Filtering"), DisplayName("Select Prompt"), DescriptionAttribute("The Option to display a Select Filter Expression prompt to apply additional Filtering to the Result Data upon Execution. The Prompt will only be Displayed on User Execution.")>
    Public Property EnableFilterExpressionPrompt As Boolean
        Get
            Return _EnableFilterExpressionPrompt
        End Get
        Set(ByVal value As Boolean)
            _EnableFilterExpressionPrompt = value
        End Set
    End Property

    ''' <summary>
    ''' Stored as given, with no check on characters or length.
    ''' </summary>
    <CategoryAttribute("Data Results"), DisplayName("Data Name"), DescriptionAttribute("The Name of the Result Data Executed against the Command Data Source.")>
    Public Property ResultDataName As String
        Get
            Return _ResultDataName
        End Get
        Set(ByVal value As String)
            _ResultDataName = value
        End Set
    End Property

    ''' <summary>
    ''' Stored as given. A Nothing value leaves the element out of the saved XML.
    ''' </summary>
    <CategoryAttribute("Data Results"), DisplayName("Table Name"), DescriptionAttribute("The Name of the Result Table Executed against the Command Data Source.")>
    Public Property ResultTableName As String
        Get
            Return _ResultTableName
        End Get
        Set(ByVal value As String)
            _ResultTableName = value
        End Set
    End Property

    ''' <summary>
    ''' NamespacePrefix and NamespaceURI are stored separately. Nothing here checks that one is set
    ''' when the other is.
    ''' </summary>
    <CategoryAttribute("Data Namespace"), DisplayName("Namespace Prefix"), DescriptionAttribute("The Namespace Prefix for the Data Command Query as used for XQueries.")>
    Public Property NamespacePrefix As String
        Get
            Return _NamespacePrefix
        End Get
        Set(ByVal value As String)
            _NamespacePrefix = value
        End Set
    End Property

    <CategoryAttribute("Data Namespace"), DisplayName("Namespace URI"), DescriptionAttribute("The Namespace URI for the Data Command Query as used for XQueries.")>
    Public Property NamespaceURI As String
        Get
            Return _NamespaceURI
        End Get
        Set(ByVal value As String)
            _NamespaceURI = value
        End Set
    End Property

#Region " Result XML: "

    ''' <summary>
    ''' The Data Result XML category holds only this and RemoveXMLNamespace. The save switches use
    ''' the separate string Data Output XML, so they appear in a different grid group.
    ''' </summary>
    <CategoryAttribute("Data Result XML"), DisplayName("Omit XML Declaration"), DescriptionAttribute("Enables the Option to Omit the XML Declaration from the Result XML Output.")>
    Public Property OmitXMLDeclaration As Boolean
        Get
            Return _OmitXMLDeclaration
        End Get
        Set(ByVal value As Boolean)
            _OmitXMLDeclaration = value
        End Set
    End Property

    ''' <summary>
    ''' A plain flag, stored separately from the namespace prefix and URI. Setting it does not clear
    ''' them.
    ''' </summary>
    <CategoryAttribute("Data Result XML"), DisplayName("Remove XML Namespace"), DescriptionAttribute("Enables the Option to Remove the XML Namespace from the Result XML Output.")>
    Public Property RemoveXMLNamespace As Boolean
        Get
            Return _RemoveXMLNamespace
        End Get
        Set(ByVal value As Boolean)
            _RemoveXMLNamespace = value
        End Set
    End Property

    ''' <summary>
    ''' Turning this on does not check that SaveResultXMLLocation is set. The option and the
    ''' location are stored on their own.
    ''' </summary>
    <CategoryAttribute("Data Output XML"), DisplayName("Save Result XML"), DescriptionAttribute("Enables the Option to Save the Data Query Result Data to an XML File.")>
    Public Property SaveResultXML As Boolean
        Get
            Return _SaveResultXML
        End Get
        Set(ByVal value As Boolean)
            _SaveResultXML = value
        End Set
    End Property

    ''' <summary>
    ''' This has no option or location property of its own. Only the XML output has a location,
    ''' through SaveResultXMLLocation.
    ''' </summary>
    <CategoryAttribute("Data Output XML"), DisplayName("Save Result XSD"), DescriptionAttribute("Enables the Option to Save the Data Query Result Data Schema to an XSD File.")>
    Public Property SaveResultXSD As Boolean
        Get
            Return _SaveResultXSD
        End Get
        Set(ByVal value As Boolean)
            _SaveResultXSD = value
        End Set
    End Property

    ''' <summary>
    ''' Decides how SaveResultXMLLocation is read: as a file name under Data_Output_File, or as a
    ''' folder under Data_Output_Directory.
    ''' </summary>
    <CategoryAttribute("Data Output XML"), DisplayName("Save Result XML Option"), DescriptionAttribute("The Save Result Option to Save the Data Query Result Data to a XML File with a fixed File Name or a Directory with Auto File Name.")>
    Public Property SaveResultXMLOption As DataQuery.SaveResultOptions
        Get
            Return _SaveResultXMLOption
        End Get
        Set(ByVal value As DataQuery.SaveResultOptions)
            _SaveResultXMLOption = value
        End Set
    End Property

    ''' <summary>
    ''' Whether this value must be a file or a folder depends on SaveResultXMLOption.
    ''' </summary>
    <CategoryAttribute("Data Output XML"), DisplayName("Save Result XML Location"), DescriptionAttribute("The Location of the File Name or Path to Save the XML Result Data of the Executed Data Command Query."), EditorAttribute(GetType(UIFilenameEditor), GetType(Drawing.Design.UITypeEditor)), FileDialogFilter("XML files (*.xml)|*.xml|All files (*.*)|*.*"), SaveFile>
    Public Property SaveResultXMLLocation As String
        Get
            Return _SaveResultXMLLocation
        End Get
        Set(ByVal value As String)
            _SaveResultXMLLocation = value
        End Set
    End Property

#End Region

#Region " Result JSon: "

    ''' <summary>
    ''' The JSon output has the same three-part shape as XML: a switch, a file-or-folder option, and
    ''' a location.
    ''' </summary>
    <CategoryAttribute("Data Output JSon"), DisplayName("Save Result JSon"), DescriptionAttribute("Enables the Option to Save the Data Query Result Data to a JSon File.")>
    Public Property SaveResultJSon As Boolean
        Get
            Return _SaveResultJSon
        End Get
        Set(ByVal value As Boolean)
            _SaveResultJSon = value
        End Set
    End Property

    ''' <summary>
    ''' A query that never sets this is in Data_Output_File mode, the 0 member.
    ''' </summary>
    <CategoryAttribute("Data Output JSon"), DisplayName("Save Result JSon Option"), DescriptionAttribute("The Save Result Option to Save the Data Query Result Data to a JSon File with a fixed File Name or a Directory with Auto File Name.")>
    Public Property SaveResultJSonOption As DataQuery.SaveResultOptions
        Get
            Return _SaveResultJSonOption
        End Get
        Set(ByVal value As DataQuery.SaveResultOptions)
            _SaveResultJSonOption = value
        End Set
    End Property

    ''' <summary>
    ''' Whether this value must be a file or a folder depends on SaveResultJSonOption.
    ''' </summary>
    <CategoryAttribute("Data Output JSon"), DisplayName("Save Result JSon Location"), DescriptionAttribute("The Location of the File Name or Path to Save the JSon Result Data of the Executed Data Command Query."), EditorAttribute(GetType(UIFilenameEditor), GetType(Drawing.Design.UITypeEditor)), FileDialogFilter("JSon files (*.json)|*.json|All files (*.*)|*.*"), SaveFile>
    Public Property SaveResultJSonLocation As String
        Get
            ' Any string is accepted. Under Data_Output_Directory the grid's file dialog still
            ' asks for a file name, so a folder has to be typed or edited in by hand.
            Return _SaveResultJSonLocation
        End Get
        Set(ByVal value As String)
            _SaveResultJSonLocation = value
        End Set
    End Property

#End Region

#Region " Result CSV: "

    ''' <summary>
    ''' Data Result CSV and Data Output CSV are different category strings, so the CSV format
    ''' settings and the CSV/XLSX save settings show as two groups.
    ''' </summary>
    <CategoryAttribute("Data Result CSV"), DisplayName("Result CSV With Header"), DescriptionAttribute("Enables the Column Header on the Data Results CSV.")>
    Public Property ResultCSVWithHeader As Boolean
        Get
            Return _ResultCSVWithHeader
        End Get
        Set(ByVal value As Boolean)
            _ResultCSVWithHeader = value
        End Set
    End Property

    ''' <summary>
    ''' A Char holds exactly one character. An unset Char is ChrW(0), not an empty string, so a
    ''' multi-character separator cannot be stored here.
    ''' </summary>
    <CategoryAttribute("Data Result CSV"), DisplayName("Result CSV Separator"), DescriptionAttribute("The Separator for CSV Result Data.")>
    Public Property ResultCSVSeparator As Char
        Get
            Return _ResultCSVSeparator
        End Get
        Set(ByVal value As Char)
            ' A Char cannot be empty. Clearing the grid field is not the same as having no
            ' separator, and a value that was never set holds ChrW(0).
            _ResultCSVSeparator = value
        End Set
    End Property

    ''' <summary>
    ''' Stored apart from ResultCSVSeparator. This class does not change the separator when this
    ''' flag is set, so both can hold values that contradict each other.
    ''' </summary>
    <CategoryAttribute("Data Result CSV"), DisplayName("Result CSV Tab Delimited"), DescriptionAttribute("The CSV Result Data is Tab Delimited.")>
    Public Property ResultCSVTabDelimited As Boolean
        Get
            Return _ResultCSVTabDelimited
        End Get
        Set(ByVal value As Boolean)
            _ResultCSVTabDelimited = value
        End Set
    End Property

    ''' <summary>
    ''' Like the separator, this holds a single character. When unset it is ChrW(0).
    ''' </summary>
    <CategoryAttribute("Data Result CSV"), DisplayName("Result CSV Text Qualifier"), DescriptionAttribute("The Text Qualifier for CSV Result Data.")>
    Public Property ResultCSVTextQualifier As Char
        Get
            ' A Char cannot be empty. A query that never sets this holds ChrW(0), which
            ' XmlSerializer saves as 0.
            Return _ResultCSVTextQualifier
        End Get
        Set(ByVal value As Char)
            _ResultCSVTextQualifier = value
        End Set
    End Property

    ''' <summary>
    ''' There is no separate XLSX location. The display name of SaveResultCSVLocation marks it as
    ''' the target for both CSV and XLSX output.
    ''' </summary>
    <CategoryAttribute("Data Output CSV"), DisplayName("Save Result XLSX"), DescriptionAttribute("Enables the Option to Save the Data Query Result Data to a XLSX File.")>
    Public Property SaveResultXLSX As Boolean
        Get
            Return _SaveResultXLSX
        End Get
        Set(ByVal value As Boolean)
            _SaveResultXLSX = value
        End Set
    End Property

    ''' <summary>
    ''' Independent of SaveResultXLSX. Both can be on, and both are stored against the one
    ''' SaveResultCSVLocation.
    ''' </summary>
    <CategoryAttribute("Data Output CSV"), DisplayName("Save Result CSV"), DescriptionAttribute("Enables the Option to Save the Data Query Result Data to a CSV File.")>
    Public Property SaveResultCSV As Boolean
        Get
            Return _SaveResultCSV
        End Get
        Set(ByVal value As Boolean)
            _SaveResultCSV = value
        End Set
    End Property

    ''' <summary>
    ''' Also applies to the XLSX output, because there is no separate XLSX option.
    ''' </summary>
    <CategoryAttribute("Data Output CSV"), DisplayName("Save Result CSV Option"), DescriptionAttribute("The Save Result Option to Save the Data Query Result Data to a CSV File with a fixed File Name or a Directory with Auto File Name.")>
    Public Property SaveResultCSVOption As DataQuery.SaveResultOptions
        Get
            Return _SaveResultCSVOption
        End Get
        Set(ByVal value As DataQuery.SaveResultOptions)
            _SaveResultCSVOption = value
        End Set
    End Property

    ''' <summary>
    ''' Shared by CSV and XLSX output. Whether it is read as a file or a folder follows
    ''' SaveResultCSVOption.
    ''' </summary>
    <CategoryAttribute("Data Output CSV"), DisplayName("Save Result CSV / XLSX Location"), DescriptionAttribute("The Location of the File Name or Path to Save the CSV / XLSX Result Data of the Executed Data Command Query."), EditorAttribute(GetType(UIFilenameEditor), GetType(Drawing.Design.UITypeEditor)), FileDialogFilter("CSV files (*.csv)|*.csv|All files (*.*)|*.*"), SaveFile()>
    Public Property SaveResultCSVLocation As String
        Get
            ' One location for two formats. The dialog filter still offers only *.csv and All
            ' files.
            Return _SaveResultCSVLocation
        End Get
        Set(ByVal value As String)
            _SaveResultCSVLocation = value
        End Set
    End Property

#End Region

#Region " Execution Log: "

    <CategoryAttribute("Execution Log"), DisplayName("Enabled"), DescriptionAttribute("Enables the Option to Log the Executed Data Command.")>
    Public Property EnableLog As Boolean
        Get
            Return True
        End Get
        Set(ByVal value As Boolean)
        End Set
    End Property

    <CategoryAttribute("Execution Log"), DisplayName("Snapshot"), DescriptionAttribute("Enables the Option to Snapshot the Executed Data Command and Result Data in XML format.")>
    Public Property EnableSnapshot As Boolean
        Get
            Return True
        End Get
        Set(ByVal value As Boolean)
        End Set
    End Property

#End Region

#Region " HTML Report: "

    ''' <summary>
    ''' Data Reports, plural, is used only by this and EnableRSSReport. It is a different grid group
    ''' from Data Report and Data Report HTML.
    ''' </summary>
    <CategoryAttribute("Data Reports"), DisplayName("Enable HTML Report"), DescriptionAttribute("Enables the HTML Report for the Executed Data Command Result Data.")>
    Public Property EnableHTMLReport As Boolean
        Get
            Return _EnableHTMLReport
        End Get
        Set(ByVal value As Boolean)
            _EnableHTMLReport = value
        End Set
    End Property

#End Region

#Region " RSS Report: "

    ''' <summary>
    ''' Stored apart from SaveRSSFeed. Turning the report on does not turn on saving the feed.
    ''' </summary>
    <CategoryAttribute("Data Reports"), DisplayName("Enable RSS Report"), DescriptionAttribute("Enables the RSS Report for the Executed Data Command Result Data.")>
    Public Property EnableRSSReport As Boolean
        Get
            Return _EnableRSSReport
        End Get
        Set(ByVal value As Boolean)
            _EnableRSSReport = value
        End Set
    End Property

#End Region

#Region " XSLT: "

    ''' <summary>
    ''' XSLTEnabled and the XSLT source, text and file are independent settings. Turning this off
    ''' leaves the text and file values stored.
    ''' </summary>
    <CategoryAttribute("Data XSLT"), DisplayName("XSLT Enabled"), DescriptionAttribute("Enables the XSLT for the Executed Data Command Result Data.")>
    Public Property XSLTEnabled As Boolean
        Get
            Return _XSLTEnabled
        End Get
        Set(ByVal value As Boolean)
            _XSLTEnabled = value
        End Set
    End Property

    ''' <summary>
    ''' GetXSLTText and SetXSLTText do not read this flag. They pass the text through unchanged.
    ''' </summary>
    <CategoryAttribute("Data XSLT"), DisplayName("XSLT Encrypted"), DescriptionAttribute("The XSLT is Encrypted.")>
    Public Property XSLTEncrypted As Boolean
        Get
            Return _XSLTEncrypted
        End Get
        Set(ByVal value As Boolean)
            _XSLTEncrypted = value
        End Set
    End Property

    ''' <summary>
    ''' Has no BrowsableAttribute(True), but it is still shown, since properties are browsable
    ''' unless marked otherwise.
    ''' </summary>
    <CategoryAttribute("Data XSLT"), DisplayName("XSLT Source"), DescriptionAttribute("The XSLT Source for the Data Command.")>
    Public Property XSLTSource As DataStore.ResourceSources
        Get
            Return _XSLTSource
        End Get
        Set(ByVal value As DataStore.ResourceSources)
            _XSLTSource = value
        End Set
    End Property

    ''' <summary>
    ''' GetXSLTText returns this only when XSLTSource is not Shared_File.
    ''' </summary>
    <CategoryAttribute("Data XSLT"), DisplayName("XSLT Text"), DescriptionAttribute("The Embedded Text XSLT to be used for the Data Command Query."), EditorAttribute(GetType(MultiLineTextEditor), GetType(Drawing.Design.UITypeEditor))>
    Public Property XSLTText As String
        Get
            Return _XSLTText
        End Get
        Set(ByVal value As String)
            _XSLTText = value
        End Set
    End Property

    ''' <summary>
    ''' The filter names only the .xslt extension. A .xsl file has to be picked through All files.
    ''' </summary>
    <CategoryAttribute("Data XSLT"), DisplayName("XSLT File"), DescriptionAttribute("The Location of the XSLT File to be used for the Data Command Query."), EditorAttribute(GetType(UIFilenameEditor), GetType(Drawing.Design.UITypeEditor)), FileDialogFilter("XSLT files (*.xslt)|*.xslt|All files (*.*)|*.*")>
    Public Property XSLTFile As String
        Get
            Return _XSLTFile
        End Get
        Set(ByVal value As String)
            _XSLTFile = value
        End Set
    End Property

    ''' <summary>
    ''' Uses the same ExecuteWhens enum as PythonExecuteWhen, and its value is stored separately.
    ''' </summary>
    <CategoryAttribute("Data XSLT"), DisplayName("XSLT Execute When"), DescriptionAttribute("When to Execute the Data XSLT.")>
    Public Property XSLTExecuteWhen As DataScriptBase.ExecuteWhens
        Get
            Return _XSLTExecuteWhen
        End Get
        Set(ByVal value As DataScriptBase.ExecuteWhens)
            _XSLTExecuteWhen = value
        End Set
    End Property

#End Region

#Region " HTML Report: "

    ''' <summary>
    ''' Default_HTML_Report is 0, so a query that never sets this uses it.
    ''' </summary>
    <CategoryAttribute("Data Report HTML"), DisplayName("Report Option"), DescriptionAttribute("The HTML Report Option for the Data Command.")>
    Public Property HTMLReportOption As DataQuery.HTMLReportOptions
        Get
            Return _HTMLReportOption
        End Get
        Set(ByVal value As DataQuery.HTMLReportOptions)
            _HTMLReportOption = value
        End Set
    End Property

    ''' <summary>
    ''' Plain text with a multi-line editor. Nothing here checks that it is well-formed XML.
    ''' </summary>
    <CategoryAttribute("Data Report HTML"), DisplayName("Report Text"), DescriptionAttribute("The Report Embedded Text RDL XML or XSLT to be used for the Data Command Query."), EditorAttribute(GetType(MultiLineTextEditor), GetType(Drawing.Design.UITypeEditor))>
    Public Property HTMLReportText As String
        Get
            Return _HTMLReportText
        End Get
        Set(ByVal value As String)
            _HTMLReportText = value
        End Set
    End Property

    ''' <summary>
    ''' The display name Report File is also used by ReportFile. The two do not clash, because they
    ''' sit in the categories Data Report HTML and Data Report.
    ''' </summary>
    <CategoryAttribute("Data Report HTML"), DisplayName("Report File"), DescriptionAttribute("The Location of the Report File to be used for the Data Command Query."), EditorAttribute(GetType(UIFilenameEditor), GetType(Drawing.Design.UITypeEditor)), FileDialogFilter("DRS files (*.drs)|*.drs|All files (*.*)|*.*")>
    Public Property HTMLReportFile As String
        Get
            Return _HTMLReportFile
        End Get
        Set(ByVal value As String)
            _HTMLReportFile = value
        End Set
    End Property

    ''' <summary>
    ''' Like the result outputs, the HTML report has a switch, a file-or-folder option and a
    ''' location, plus a PDF switch.
    ''' </summary>
    <CategoryAttribute("Data Output HTML"), DisplayName("Save HTML Report"), DescriptionAttribute("Enables the Option to Save the HTML Report for the Executed Data Command Result Data.")>
    Public Property SaveHTMLReport As Boolean
        Get
            Return _SaveHTMLReport
        End Get
        Set(ByVal value As Boolean)
            _SaveHTMLReport = value
        End Set
    End Property

    ''' <summary>
    ''' Decides whether SaveHTMLReportLocation is read as a file name or as a folder.
    ''' </summary>
    <CategoryAttribute("Data Output HTML"), DisplayName("Save HTML Report Option"), DescriptionAttribute("The Save HTML Report Option to Save with a fixed File Name or to a Directory with Auto File Name.")>
    Public Property SaveHTMLReportOption As DataQuery.SaveResultOptions
        Get
            Return _SaveHTMLReportOption
        End Get
        Set(ByVal value As DataQuery.SaveResultOptions)
            _SaveHTMLReportOption = value
        End Set
    End Property

    ''' <summary>
    ''' Read as a full file name under Data_Output_File and as a folder under Data_Output_Directory,
    ''' according to SaveHTMLReportOption.
    ''' </summary>
    <CategoryAttribute("Data Output HTML"), DisplayName("Save HTML Report Location"), DescriptionAttribute("Location of the File Name or Path to Save the HTML Report of the Executed Data Command Query."), EditorAttribute(GetType(UIFilenameEditor), GetType(Drawing.Design.UITypeEditor)), FileDialogFilter("HTML files (*.html)|*.html|All files (*.*)|*.*"), SaveFile>
    Public Property SaveHTMLReportLocation As String
        Get
            Return _SaveHTMLReportLocation
        End Get
        Set(ByVal value As String)
            _SaveHTMLReportLocation = value
        End Set
    End Property

    ''' <summary>
    ''' Has no location of its own. SaveHTMLReportLocation is the only HTML save location.
    ''' </summary>
    <CategoryAttribute("Data Output HTML"), DisplayName("Save PDF Report"), DescriptionAttribute("Enables the Option to Save a PDF copy of the HTML Report for the Executed Data Command Result Data.")>
    Public Property SaveHTMLReportToPDF As Boolean
        Get
            Return _SaveHTMLReportToPDF
        End Get
        Set(ByVal value As Boolean)
            _SaveHTMLReportToPDF = value
        End Set
    End Property

#End Region

#Region " RSS Report: "

    ''' <summary>
    ''' The RSS feed settings mirror the HTML report ones: a switch, an XSLT switch, a
    ''' file-or-folder option, and a location.
    ''' </summary>
    <CategoryAttribute("Data Output RSS"), DisplayName("Save RSS Feed"), DescriptionAttribute("Enables the Option to Save an RSS Feed for the Executed Data Command Result Data.")>
    Public Property SaveRSSFeed As Boolean
        Get
            Return _SaveRSSFeed
        End Get
        Set(ByVal value As Boolean)
            _SaveRSSFeed = value
        End Set
    End Property

    ''' <summary>
    ''' Independent of XSLTEnabled and XSLTText. Setting this does not change them.
    ''' </summary>
    <CategoryAttribute("Data Output RSS"), DisplayName("Save RSS Feed with XSLT"), DescriptionAttribute("Enables the Option to Save the RSS Feed with a default XSL Transform thus formatting the Feed.")>
    Public Property SaveRSSFeedWithXSLT As Boolean
        Get
            Return _SaveRSSFeedWithXSLT
        End Get
        Set(ByVal value As Boolean)
            _SaveRSSFeedWithXSLT = value
        End Set
    End Property

    ''' <summary>
    ''' Decides whether SaveRSSFeedLocation is read as a file name or as a folder.
    ''' </summary>
    <CategoryAttribute("Data Output RSS"), DisplayName("Save RSS Feed Option"), DescriptionAttribute("The Save RSS Feed Option to Save with a fixed File Name or to a Directory with Auto File Name.")>
    Public Property SaveRSSFeedOption As DataQuery.SaveResultOptions
        Get
            Return _SaveRSSFeedOption
        End Get
        Set(ByVal value As DataQuery.SaveResultOptions)
            _SaveRSSFeedOption = value
        End Set
    End Property

    ''' <summary>
    ''' Whether it holds a file name or a folder depends on SaveRSSFeedOption. The dialog filter
    ''' suggests *.rss.
    ''' </summary>
    <CategoryAttribute("Data Output RSS"), DisplayName("Save RSS Feed Location"), DescriptionAttribute("Location of the File Name or Path to Save the RSS Feed of the Executed Data Command Query."), EditorAttribute(GetType(UIFilenameEditor), GetType(Drawing.Design.UITypeEditor)), FileDialogFilter("RSS files (*.rss)|*.rss|All files (*.*)|*.*"), SaveFile>
    Public Property SaveRSSFeedLocation As String
        Get
            Return _SaveRSSFeedLocation
        End Get
        Set(ByVal value As String)
            _SaveRSSFeedLocation = value
        End Set
    End Property

#End Region

    ''' <summary>
    ''' Data_Report_None, the 0 value, is what a query holds when this is never set.
    ''' </summary>
    <CategoryAttribute("Data Report"), DisplayName("Report Instance"), DescriptionAttribute("Gets or sets the Data Report Instance to be used for the Data Command.")>
    Public Property ReportInstance As DataQuery.ReportInstances
        Get
            Return _ReportInstance
        End Get
        Set(ByVal value As DataQuery.ReportInstances)
            _ReportInstance = value
        End Set
    End Property

    ''' <summary>
    ''' The type of the value comes from DataReport.ReportTypes, not from an enum in this class.
    ''' </summary>
    <CategoryAttribute("Data Report"), DisplayName("Report Type"), DescriptionAttribute("The Report Type to Execute against the Data Command.")>
    Public Property ReportType As DataReport.ReportTypes
        Get
            Return _ReportType
        End Get
        Set(ByVal value As DataReport.ReportTypes)
            _ReportType = value
        End Set
    End Property

    ''' <summary>
    ''' The filter has three label and pattern pairs, and DRS files come first.
    ''' </summary>
    <CategoryAttribute("Data Report"), DisplayName("Report File"), DescriptionAttribute("The Location to the Report File."), EditorAttribute(GetType(UIFilenameEditor), GetType(Drawing.Design.UITypeEditor)), FileDialogFilter("DRS files (*.drs)|*.drs|XML files (*.xml)|*.xml|All files (*.*)|*.*")>
    Public Property ReportFile As String
        Get
            Return _ReportFile
        End Get
        Set(ByVal value As String)
            _ReportFile = value
        End Set
    End Property

    ''' <summary>
    ''' Hidden from the grid, but saved by XmlSerializer and copied to Items like the other GUID
    ''' properties.
    ''' </summary>
    <Browsable(False)>
    Public Property DataReportGUID As String
        Get
            Return _DataReportGUID
        End Get
        Set(ByVal value As String)
            _DataReportGUID = value
        End Set
    End Property

    ''' <summary>
    ''' Its display name Enabled is shared with other properties. The category string Data Migration
    ''' keeps it in its own grid group.
    ''' </summary>
    <CategoryAttribute("Data Migration"), DisplayName("Enabled"), DescriptionAttribute("Enables or Disables the option to Migrate Result Data to another Data Source.")>
    Public Property DataMigrationEnabled As Boolean
        Get
            Return _DataMigrationEnabled
        End Get
        Set(ByVal value As Boolean)
            _DataMigrationEnabled = value
        End Set
    End Property

    ''' <summary>
    ''' Uses DataSourceInstances, the same enum as DataSourceInstance, so an unset destination is
    ''' Data_Source_Private.
    ''' </summary>
    <CategoryAttribute("Data Migration"), DisplayName("Destination Instance"), DescriptionAttribute("Gets or sets the Data Destination Instance for Migration.")>
    Public Property DataDestinationInstance As DataQuery.DataSourceInstances
        Get
            Return _DataDestinationInstance
        End Get
        Set(ByVal value As DataQuery.DataSourceInstances)
            _DataDestinationInstance = value
        End Set
    End Property

    <CategoryAttribute("Data Migration"), DisplayName("Destination Type"), DescriptionAttribute("Gets or sets the Data Destination Type.")>
    Public Property DataDestinationType As MIROVAN.DataEngine.Core.DataSourceTypes
        Get
            Return _DataDestinationType
        End Get
        Set(ByVal value As MIROVAN.DataEngine.Core.DataSourceTypes)
            _DataDestinationType = value
        End Set
    End Property

    ''' <summary>
    ''' A plain flag. No code in this class encrypts or decrypts either connection string property.
    ''' </summary>
    <CategoryAttribute("Data Migration"), DisplayName("Encrypt Connection String"), DescriptionAttribute("Gets or sets the option to Encrypt the Connection String for Security.")>
    Public Property EncryptDataDestinationConnectionString As Boolean
        Get
            Return _EncryptDataDestinationConnectionString
        End Get
        Set(ByVal value As Boolean)
            _EncryptDataDestinationConnectionString = value
        End Set
    End Property

    ''' <summary>
    ''' XmlIgnore keeps this property out of the XML. The saved element named
    ''' DataDestinationConnectionString comes from DestinationConnectionText instead. Removing
    ''' XmlIgnore here would make two members claim the same element name.
    ''' </summary>
    <CategoryAttribute("Data Migration"), DisplayName("Connection String"), DescriptionAttribute("Gets or sets the Connection String associated with the Data Destination."), EditorAttribute(GetType(MultiLineTextEditor), GetType(Drawing.Design.UITypeEditor)), XmlIgnore()>
    Public Property DataDestinationConnectionString As String
        Get
            ' Returns the grid-edited field. No code in this class copies it to or from
            ' DestinationConnectionText.
            Return _DataDestinationConnectionString
        End Get
        Set(ByVal value As String)
            _DataDestinationConnectionString = value
        End Set
    End Property

    ''' <summary>
    ''' XmlElement gives this hidden property the element name DataDestinationConnectionString.
    ''' Changing that name stops existing XML from filling this property.
    ''' </summary>
    <XmlElement("DataDestinationConnectionString"), Browsable(False)>
    Public Property DestinationConnectionText As String
        Get
            ' XmlSerializer reads the DataDestinationConnectionString element into this property.
            ' DataDestinationConnectionString itself is not filled from XML.
            Return _DestinationConnectionText
        End Get
        Set(ByVal value As String)
            _DestinationConnectionText = value
        End Set
    End Property

    ''' <summary>
    ''' Hidden from the grid but still written by XmlSerializer, because it is public and has no
    ''' XmlIgnore.
    ''' </summary>
    <Browsable(False)>
    Public Property DataDestinationConnectionGUID As String
        Get
            ' Kept as a string with no format check. Nothing writes it to XML when it is Nothing.
            Return _DataDestinationConnectionGUID
        End Get
        Set(ByVal value As String)
            _DataDestinationConnectionGUID = value
        End Set
    End Property

    ''' <summary>
    ''' Stored as given. No check is made against the destination source.
    ''' </summary>
    <CategoryAttribute("Data Migration"), DisplayName("Destination Table Name"), DescriptionAttribute("Gets or sets the Data Table Name used for mapping the Result Data in the Migration.")>
    Public Property DataDestinationTableName As String
        Get
            Return _DataDestinationTableName
        End Get
        Set(ByVal value As String)
            _DataDestinationTableName = value
        End Set
    End Property

    ''' <summary>
    ''' The warning and log flags are stored on their own and do not depend on DataMigrationEnabled.
    ''' </summary>
    <CategoryAttribute("Data Migration"), DisplayName("Display Warning"), DescriptionAttribute("Gets or sets the option to display a Warning Dialog before attempting Data Migration.")>
    Public Property EnableDataMigrationWarning As Boolean
        Get
            Return _EnableDataMigrationWarning
        End Get
        Set(ByVal value As Boolean)
            _EnableDataMigrationWarning = value
        End Set
    End Property

    <CategoryAttribute("Data Migration"), DisplayName("Enable Log"), DescriptionAttribute("Gets or sets the option to Enable the Data Execution Log for the Data Migration.")>
    Public Property EnableDataMigrationLog As Boolean
        Get
            Return _EnableDataMigrationLog
        End Get
        Set(ByVal value As Boolean)
            _EnableDataMigrationLog = value
        End Set
    End Property

    ''' <summary>
    ''' Execution Options holds only this and EnableAutoExecute.
    ''' </summary>
    <CategoryAttribute("Execution Options"), DisplayName("Add Execution Data"), DescriptionAttribute("The option to Add Execution Data to the Data Command Query Result Outputs.")>
    Public Property AddExecutionData As Boolean
        Get
            Return _AddExecutionData
        End Get
        Set(ByVal value As Boolean)
            _AddExecutionData = value
        End Set
    End Property

    ''' <summary>
    ''' A stored flag. This class does not act on it.
    ''' </summary>
    <CategoryAttribute("Execution Options"), DisplayName("Enable Auto Execute"), DescriptionAttribute("The option to Automatically Execute the Data Command Query on Selection.")>
    Public Property EnableAutoExecute As Boolean
        Get
            Return _EnableAutoExecute
        End Get
        Set(ByVal value As Boolean)
            _EnableAutoExecute = value
        End Set
    End Property

    ''' <summary>
    ''' Enabled is also the display name of other properties. The Script / Process category keeps it
    ''' separate in the grid.
    ''' </summary>
    <CategoryAttribute("Script / Process"), DisplayName("Enabled"), DescriptionAttribute("Enables the option to Execute a Script or Process.")>
    Public Property ExecuteScript As Boolean
        Get
            Return _ExecuteScript
        End Get
        Set(ByVal value As Boolean)
            _ExecuteScript = value
        End Set
    End Property

    ''' <summary>
    ''' The filter lists VBS, PY and Java files before All files, so the dialog opens showing *.vbs.
    ''' </summary>
    <CategoryAttribute("Script / Process"), DisplayName("File"), DescriptionAttribute("The Location of the Script or Process File to Execute."), EditorAttribute(GetType(UIFilenameEditor), GetType(Drawing.Design.UITypeEditor)), FileDialogFilter("VBS files (*.vbs)|*.vbs|PY files (*.py)|*.py|Java files (*.jar)|*.jar|All files (*.*)|*.*")>
    Public Property ScriptFile As String
        Get
            Return _ScriptFile
        End Get
        Set(ByVal value As String)
            _ScriptFile = value
        End Set
    End Property

    ''' <summary>
    ''' All arguments are stored as one string, with no splitting or quoting done here.
    ''' </summary>
    <CategoryAttribute("Script / Process"), DisplayName("Arguments"), DescriptionAttribute("The Script or Process Arguments."), EditorAttribute(GetType(MultiLineTextEditor), GetType(Drawing.Design.UITypeEditor))>
    Public Property ScriptArguments As String
        Get
            Return _ScriptArguments
        End Get
        Set(ByVal value As String)
            _ScriptArguments = value
        End Set
    End Property

    ''' <summary>
    ''' Stored only. Whether it has any effect is decided outside this class.
    ''' </summary>
    <CategoryAttribute("Script / Process"), DisplayName("Wait until Finished"), DescriptionAttribute("The option to Wait until the Script or Process has finished Executing.")>
    Public Property ScriptWait As Boolean
        Get
            Return _ScriptWait
        End Get
        Set(ByVal value As Boolean)
            _ScriptWait = value
        End Set
    End Property

    ''' <summary>
    ''' Grouped under Data Command with the command properties. It has no editor attribute and is
    ''' not copied by GetRowDataItems.
    ''' </summary>
    <CategoryAttribute("Data Command"), DisplayName("Data Mapping"), DescriptionAttribute("Gets or sets the Data Mapping for the Data Command Query.")>
    Public Property DataMapping As DataSourceMapping
        Get
            Return _DataMapping
        End Get
        Set(ByVal value As DataSourceMapping)
            _DataMapping = value
        End Set
    End Property

    ''' <summary>
    ''' Data Security collects EnableSecurity, IsHidden, DisableExecution and SecurityProtocol.
    ''' </summary>
    <CategoryAttribute("Data Security"), DisplayName("Enable Security"), DescriptionAttribute("Enables the Security options for the User Manager Security Module.")>
    Public Property EnableSecurity As Boolean
        Get
            Return _EnableSecurity
        End Get
        Set(ByVal value As Boolean)
            _EnableSecurity = value
        End Set
    End Property

    <CategoryAttribute("Data Security"), DisplayName("Is Hidden"), DescriptionAttribute("Gets or sets the option to Hide the Data Command Query from the User View.")>
    Public Property IsHidden As Boolean
        Get
            Return _IsHidden
        End Get
        Set(ByVal value As Boolean)
            _IsHidden = value
        End Set
    End Property

    ''' <summary>
    ''' A stored flag. No member of this class checks it before the Get/Set text methods run.
    ''' </summary>
    <CategoryAttribute("Data Security"), DisplayName("Disable Execution"), DescriptionAttribute("Gets or sets the option to Disable Execution of the Data Command Query.")>
    Public Property DisableExecution As Boolean
        Get
            Return _DisableExecution
        End Get
        Set(ByVal value As Boolean)
            _DisableExecution = value
        End Set
    End Property

    ''' <summary>
    ''' Each value can be cast to System.Net.SecurityProtocolType, since the numbers match that
    ''' type's members.
    ''' </summary>
    <CategoryAttribute("Data Security"), DisplayName("Security Protocol"), DescriptionAttribute("The Security Protocol for Data over a secure Internet connection.")>
    Public Property SecurityProtocol As DataQuery.SecurityProtocols
        Get
            ' The enum has no Flags attribute, so the grid offers one member at a time. Code can
            ' still set Tls11 Or Tls12, which is 3840 and casts to SecurityProtocolType, but
            ' XmlSerializer fails to write a value that has no single member name.
            Return _SecurityProtocol
        End Get
        Set(ByVal value As DataQuery.SecurityProtocols)
            _SecurityProtocol = value
        End Set
    End Property

    ''' <summary>
    ''' ReadOnlyAttribute only blocks editing in the grid. Code and the XML deserializer can still
    ''' set this value.
    ''' </summary>
    <ReadOnlyAttribute(True), DisplayName("Last Executed By"), DescriptionAttribute("The User Name of the Last Executer of the Data Command Query."), CategoryAttribute("Execution Details")>
    Public Property LastExecutedBy As String
        Get
            ' Read-only in the grid only. SetRowDataItems and XmlSerializer both assign it.
            Return _LastExecutedBy
        End Get
        Set(ByVal value As String)
            _LastExecutedBy = value
        End Set
    End Property

    ''' <summary>
    ''' A Date can never hold Nothing. An unset value is Date.MinValue.
    ''' </summary>
    <ReadOnlyAttribute(True), DisplayName("Last Executed Date"), DescriptionAttribute("The Last Executed Date of the Data Command Query."), CategoryAttribute("Execution Details")>
    Public Property LastExecutedDate As Date
        Get
            ' Holds Date.MinValue until something assigns a real value.
            Return _LastExecutedDate
        End Get
        Set(ByVal value As Date)
            _LastExecutedDate = value
        End Set
    End Property

    ''' <summary>
    ''' Read-only in the grid only. This is a 32-bit Integer, so its largest value is 2147483647.
    ''' </summary>
    <ReadOnlyAttribute(True), DisplayName("Executed Count"), DescriptionAttribute("The Total Number of Executions."), CategoryAttribute("Execution Details")>
    Public Property ExecutedCount As Integer
        Get
            Return _ExecutedCount
        End Get
        Set(ByVal value As Integer)
            ' In VB, adding 1 to 2147483647 raises OverflowException unless integer overflow
            ' checks are turned off for the project.
            _ExecutedCount = value
        End Set
    End Property

#End Region

#Region " Class Methods: "

    ''' <summary>
    ''' Copies every scalar setting into Items, keyed by NameOf. Renaming a property also renames
    ''' its key, so data stored under the old name no longer matches. SetRowDataItems reads back the
    ''' same keys in the same order, so a property added to one method should be added to the other.
    ''' </summary>
    Protected Overrides Sub GetRowDataItems()
        ' The base call comes first. If the base writes an entry with the same key, such as ID or
        ' Description, the assignment below runs later with this class's value.
        MyBase.GetRowDataItems()
        Items(NameOf(XQueryEngine)) = XQueryEngine
        Items(NameOf(DataSourceInstance)) = DataSourceInstance
        Items(NameOf(DataSourceConnectionGUID)) = DataSourceConnectionGUID
        ' ID and GUID go in here as well as in the XML attributes, so the Items copy carries the
        ' identity of the query.
        Items(NameOf(ID)) = ID
        Items(NameOf(GUID)) = GUID
        Items(NameOf(QueryName)) = QueryName
        Items(NameOf(Description)) = Description
        Items(NameOf(Reference)) = Reference
        Items(NameOf(Notes)) = Notes
        Items(NameOf(CommandSource)) = CommandSource
        Items(NameOf(CommandEncrypted)) = CommandEncrypted
        ' Stores the CommandText property, not what GetCommandText returns. Under Shared_File the
        ' file contents are not included.
        Items(NameOf(CommandText)) = CommandText
        Items(NameOf(CommandFile)) = CommandFile
        Items(NameOf(DataFiltersEnabled)) = DataFiltersEnabled
        Items(NameOf(DataFiltersSource)) = DataFiltersSource
        Items(NameOf(DataFiltersFile)) = DataFiltersFile
        Items(NameOf(XQueryEnabled)) = XQueryEnabled
        Items(NameOf(XQuerySource)) = XQuerySource
        Items(NameOf(XQueryEncrypted)) = XQueryEncrypted
        Items(NameOf(XQueryText)) = XQueryText
        Items(NameOf(XQueryFile)) = XQueryFile
        Items(NameOf(XQuerySchemaOption)) = XQuerySchemaOption
        Items(NameOf(PythonEnabled)) = PythonEnabled
        Items(NameOf(PythonSource)) = PythonSource
        Items(NameOf(PythonEncrypted)) = PythonEncrypted
        Items(NameOf(PythonText)) = PythonText
        Items(NameOf(PythonFile)) = PythonFile
        Items(NameOf(PythonExecuteWhen)) = PythonExecuteWhen
        Items(NameOf(PythonDataOption)) = PythonDataOption
        Items(NameOf(PythonSchemaOption)) = PythonSchemaOption
        Items(NameOf(EnableFilterExpressionPrompt)) = EnableFilterExpressionPrompt
        Items(NameOf(ResultDataName)) = ResultDataName
        Items(NameOf(ResultTableName)) = ResultTableName
        Items(NameOf(NamespacePrefix)) = NamespacePrefix
        Items(NameOf(NamespaceURI)) = NamespaceURI
        Items(NameOf(OmitXMLDeclaration)) = OmitXMLDeclaration
        Items(NameOf(RemoveXMLNamespace)) = RemoveXMLNamespace
        Items(NameOf(SaveResultXML)) = SaveResultXML
        Items(NameOf(SaveResultXSD)) = SaveResultXSD
        Items(NameOf(SaveResultXMLOption)) = SaveResultXMLOption
        Items(NameOf(SaveResultXMLLocation)) = SaveResultXMLLocation
        Items(NameOf(SaveResultJSon)) = SaveResultJSon
        Items(NameOf(SaveResultJSonOption)) = SaveResultJSonOption
        Items(NameOf(SaveResultJSonLocation)) = SaveResultJSonLocation
        Items(NameOf(ResultCSVWithHeader)) = ResultCSVWithHeader
        ' The separator and qualifier go in as Char values, not strings.
        Items(NameOf(ResultCSVSeparator)) = ResultCSVSeparator
        Items(NameOf(ResultCSVTabDelimited)) = ResultCSVTabDelimited
        Items(NameOf(ResultCSVTextQualifier)) = ResultCSVTextQualifier
        Items(NameOf(SaveResultXLSX)) = SaveResultXLSX
        Items(NameOf(SaveResultCSV)) = SaveResultCSV
        Items(NameOf(SaveResultCSVOption)) = SaveResultCSVOption
        Items(NameOf(SaveResultCSVLocation)) = SaveResultCSVLocation
        Items(NameOf(EnableHTMLReport)) = EnableHTMLReport
        Items(NameOf(EnableRSSReport)) = EnableRSSReport
        Items(NameOf(XSLTEnabled)) = XSLTEnabled
        Items(NameOf(XSLTEncrypted)) = XSLTEncrypted
        Items(NameOf(XSLTSource)) = XSLTSource
        Items(NameOf(XSLTText)) = XSLTText
        Items(NameOf(XSLTFile)) = XSLTFile
        Items(NameOf(XSLTExecuteWhen)) = XSLTExecuteWhen
        Items(NameOf(HTMLReportOption)) = HTMLReportOption
        Items(NameOf(HTMLReportText)) = HTMLReportText
        Items(NameOf(HTMLReportFile)) = HTMLReportFile
        Items(NameOf(SaveHTMLReport)) = SaveHTMLReport
        Items(NameOf(SaveHTMLReportOption)) = SaveHTMLReportOption
        Items(NameOf(SaveHTMLReportLocation)) = SaveHTMLReportLocation
        Items(NameOf(SaveHTMLReportToPDF)) = SaveHTMLReportToPDF
        Items(NameOf(SaveRSSFeed)) = SaveRSSFeed
        Items(NameOf(SaveRSSFeedWithXSLT)) = SaveRSSFeedWithXSLT
        Items(NameOf(SaveRSSFeedOption)) = SaveRSSFeedOption
        Items(NameOf(SaveRSSFeedLocation)) = SaveRSSFeedLocation
        Items(NameOf(ReportInstance)) = ReportInstance
        Items(NameOf(ReportType)) = ReportType
        Items(NameOf(ReportFile)) = ReportFile
        Items(NameOf(DataReportGUID)) = DataReportGUID
        Items(NameOf(DataMigrationEnabled)) = DataMigrationEnabled
        Items(NameOf(DataDestinationInstance)) = DataDestinationInstance
        Items(NameOf(DataDestinationType)) = DataDestinationType
        Items(NameOf(EncryptDataDestinationConnectionString)) = EncryptDataDestinationConnectionString
        ' Both connection string properties are copied under their own names, so Items keeps the
        ' grid value and the XML-backed value as two separate entries.
        Items(NameOf(DataDestinationConnectionString)) = DataDestinationConnectionString
        Items(NameOf(DestinationConnectionText)) = DestinationConnectionText
        Items(NameOf(DataDestinationConnectionGUID)) = DataDestinationConnectionGUID
        Items(NameOf(DataDestinationTableName)) = DataDestinationTableName
        Items(NameOf(EnableDataMigrationWarning)) = EnableDataMigrationWarning
        Items(NameOf(EnableDataMigrationLog)) = EnableDataMigrationLog
        Items(NameOf(AddExecutionData)) = AddExecutionData
        Items(NameOf(EnableAutoExecute)) = EnableAutoExecute
        Items(NameOf(ExecuteScript)) = ExecuteScript
        Items(NameOf(ScriptFile)) = ScriptFile
        Items(NameOf(ScriptArguments)) = ScriptArguments
        Items(NameOf(ScriptWait)) = ScriptWait
        Items(NameOf(EnableSecurity)) = EnableSecurity
        Items(NameOf(IsHidden)) = IsHidden
        Items(NameOf(DisableExecution)) = DisableExecution
        Items(NameOf(SecurityProtocol)) = SecurityProtocol
        Items(NameOf(LastExecutedBy)) = LastExecutedBy
        Items(NameOf(LastExecutedDate)) = LastExecutedDate
        Items(NameOf(ExecutedCount)) = ExecutedCount
    End Sub

    ''' <summary>
    ''' The reverse of GetRowDataItems: each property is assigned from GetRowDataValue, called with
    ''' its NameOf key and its current value as the second argument.
    ''' </summary>
    Protected Overrides Sub SetRowDataItems()
        ' The base runs first, and the properties here are assigned afterwards. A base assignment
        ' to a property this class also restores, such as Description, is therefore followed by
        ' the assignment below.
        MyBase.SetRowDataItems()
        ' Each line passes the property's current value as the second argument. Where
        ' GetRowDataValue returns that argument, the property keeps the value it already had.
        XQueryEngine = GetRowDataValue(NameOf(XQueryEngine), XQueryEngine)
        DataSourceInstance = GetRowDataValue(NameOf(DataSourceInstance), DataSourceInstance)
        DataSourceConnectionGUID = GetRowDataValue(NameOf(DataSourceConnectionGUID), DataSourceConnectionGUID)
        ' Assigning ID and GUID from code works even though the grid shows them as read-only.
        ID = GetRowDataValue(NameOf(ID), ID)
        GUID = GetRowDataValue(NameOf(GUID), GUID)
        QueryName = GetRowDataValue(NameOf(QueryName), QueryName)
        Description = GetRowDataValue(NameOf(Description), Description)
        Reference = GetRowDataValue(NameOf(Reference), Reference)
        Notes = GetRowDataValue(NameOf(Notes), Notes)
        CommandSource = GetRowDataValue(NameOf(CommandSource), CommandSource)
        CommandEncrypted = GetRowDataValue(NameOf(CommandEncrypted), CommandEncrypted)
        CommandText = GetRowDataValue(NameOf(CommandText), CommandText)
        CommandFile = GetRowDataValue(NameOf(CommandFile), CommandFile)
        DataFiltersEnabled = GetRowDataValue(NameOf(DataFiltersEnabled), DataFiltersEnabled)
        DataFiltersSource = GetRowDataValue(NameOf(DataFiltersSource), DataFiltersSource)
        DataFiltersFile = GetRowDataValue(NameOf(DataFiltersFile), DataFiltersFile)
        XQueryEnabled = GetRowDataValue(NameOf(XQueryEnabled), XQueryEnabled)
        XQuerySource = GetRowDataValue(NameOf(XQuerySource), XQuerySource)
        XQueryEncrypted = GetRowDataValue(NameOf(XQueryEncrypted), XQueryEncrypted)
        XQueryText = GetRowDataValue(NameOf(XQueryText), XQueryText)
        XQueryFile = GetRowDataValue(NameOf(XQueryFile), XQueryFile)
        XQuerySchemaOption = GetRowDataValue(NameOf(XQuerySchemaOption), XQuerySchemaOption)
        PythonEnabled = GetRowDataValue(NameOf(PythonEnabled), PythonEnabled)
        PythonSource = GetRowDataValue(NameOf(PythonSource), PythonSource)
        PythonEncrypted = GetRowDataValue(NameOf(PythonEncrypted), PythonEncrypted)
        PythonText = GetRowDataValue(NameOf(PythonText), PythonText)
        PythonFile = GetRowDataValue(NameOf(PythonFile), PythonFile)
        PythonExecuteWhen = GetRowDataValue(NameOf(PythonExecuteWhen), PythonExecuteWhen)
        PythonDataOption = GetRowDataValue(NameOf(PythonDataOption), PythonDataOption)
        PythonSchemaOption = GetRowDataValue(NameOf(PythonSchemaOption), PythonSchemaOption)
        EnableFilterExpressionPrompt = GetRowDataValue(NameOf(EnableFilterExpressionPrompt), EnableFilterExpressionPrompt)
        ResultDataName = GetRowDataValue(NameOf(ResultDataName), ResultDataName)
        ResultTableName = GetRowDataValue(NameOf(ResultTableName), ResultTableName)
        NamespacePrefix = GetRowDataValue(NameOf(NamespacePrefix), NamespacePrefix)
        NamespaceURI = GetRowDataValue(NameOf(NamespaceURI), NamespaceURI)
        OmitXMLDeclaration = GetRowDataValue(NameOf(OmitXMLDeclaration), OmitXMLDeclaration)
        RemoveXMLNamespace = GetRowDataValue(NameOf(RemoveXMLNamespace), RemoveXMLNamespace)
        SaveResultXML = GetRowDataValue(NameOf(SaveResultXML), SaveResultXML)
        SaveResultXSD = GetRowDataValue(NameOf(SaveResultXSD), SaveResultXSD)
        SaveResultXMLOption = GetRowDataValue(NameOf(SaveResultXMLOption), SaveResultXMLOption)
        SaveResultXMLLocation = GetRowDataValue(NameOf(SaveResultXMLLocation), SaveResultXMLLocation)
        SaveResultJSon = GetRowDataValue(NameOf(SaveResultJSon), SaveResultJSon)
        SaveResultJSonOption = GetRowDataValue(NameOf(SaveResultJSonOption), SaveResultJSonOption)
        SaveResultJSonLocation = GetRowDataValue(NameOf(SaveResultJSonLocation), SaveResultJSonLocation)
        ResultCSVWithHeader = GetRowDataValue(NameOf(ResultCSVWithHeader), ResultCSVWithHeader)
        ' The value returned has to fit a Char, since ResultCSVSeparator holds exactly one
        ' character.
        ResultCSVSeparator = GetRowDataValue(NameOf(ResultCSVSeparator), ResultCSVSeparator)
        ResultCSVTabDelimited = GetRowDataValue(NameOf(ResultCSVTabDelimited), ResultCSVTabDelimited)
        ResultCSVTextQualifier = GetRowDataValue(NameOf(ResultCSVTextQualifier), ResultCSVTextQualifier)
        SaveResultXLSX = GetRowDataValue(NameOf(SaveResultXLSX), SaveResultXLSX)
        SaveResultCSV = GetRowDataValue(NameOf(SaveResultCSV), SaveResultCSV)
        SaveResultCSVOption = GetRowDataValue(NameOf(SaveResultCSVOption), SaveResultCSVOption)
        SaveResultCSVLocation = GetRowDataValue(NameOf(SaveResultCSVLocation), SaveResultCSVLocation)
        EnableHTMLReport = GetRowDataValue(NameOf(EnableHTMLReport), EnableHTMLReport)
        EnableRSSReport = GetRowDataValue(NameOf(EnableRSSReport), EnableRSSReport)
        XSLTEnabled = GetRowDataValue(NameOf(XSLTEnabled), XSLTEnabled)
        XSLTEncrypted = GetRowDataValue(NameOf(XSLTEncrypted), XSLTEncrypted)
        XSLTSource = GetRowDataValue(NameOf(XSLTSource), XSLTSource)
        XSLTText = GetRowDataValue(NameOf(XSLTText), XSLTText)
        XSLTFile = GetRowDataValue(NameOf(XSLTFile), XSLTFile)
        XSLTExecuteWhen = GetRowDataValue(NameOf(XSLTExecuteWhen), XSLTExecuteWhen)
        HTMLReportOption = GetRowDataValue(NameOf(HTMLReportOption), HTMLReportOption)
        HTMLReportText = GetRowDataValue(NameOf(HTMLReportText), HTMLReportText)
        HTMLReportFile = GetRowDataValue(NameOf(HTMLReportFile), HTMLReportFile)
        SaveHTMLReport = GetRowDataValue(NameOf(SaveHTMLReport), SaveHTMLReport)
        SaveHTMLReportOption = GetRowDataValue(NameOf(SaveHTMLReportOption), SaveHTMLReportOption)
        SaveHTMLReportLocation = GetRowDataValue(NameOf(SaveHTMLReportLocation), SaveHTMLReportLocation)
        SaveHTMLReportToPDF = GetRowDataValue(NameOf(SaveHTMLReportToPDF), SaveHTMLReportToPDF)
        SaveRSSFeed = GetRowDataValue(NameOf(SaveRSSFeed), SaveRSSFeed)
        SaveRSSFeedWithXSLT = GetRowDataValue(NameOf(SaveRSSFeedWithXSLT), SaveRSSFeedWithXSLT)
        SaveRSSFeedOption = GetRowDataValue(NameOf(SaveRSSFeedOption), SaveRSSFeedOption)
        SaveRSSFeedLocation = GetRowDataValue(NameOf(SaveRSSFeedLocation), SaveRSSFeedLocation)
        ReportInstance = GetRowDataValue(NameOf(ReportInstance), ReportInstance)
        ReportType = GetRowDataValue(NameOf(ReportType), ReportType)
        ReportFile = GetRowDataValue(NameOf(ReportFile), ReportFile)
        DataReportGUID = GetRowDataValue(NameOf(DataReportGUID), DataReportGUID)
        DataMigrationEnabled = GetRowDataValue(NameOf(DataMigrationEnabled), DataMigrationEnabled)
        DataDestinationInstance = GetRowDataValue(NameOf(DataDestinationInstance), DataDestinationInstance)
        DataDestinationType = GetRowDataValue(NameOf(DataDestinationType), DataDestinationType)
        EncryptDataDestinationConnectionString = GetRowDataValue(NameOf(EncryptDataDestinationConnectionString), EncryptDataDestinationConnectionString)
        ' Restored on its own, apart from DestinationConnectionText on the next line. Neither
        ' assignment changes the other.
        DataDestinationConnectionString = GetRowDataValue(NameOf(DataDestinationConnectionString), DataDestinationConnectionString)
        DestinationConnectionText = GetRowDataValue(NameOf(DestinationConnectionText), DestinationConnectionText)
        DataDestinationConnectionGUID = GetRowDataValue(NameOf(DataDestinationConnectionGUID), DataDestinationConnectionGUID)
        DataDestinationTableName = GetRowDataValue(NameOf(DataDestinationTableName), DataDestinationTableName)
        EnableDataMigrationWarning = GetRowDataValue(NameOf(EnableDataMigrationWarning), EnableDataMigrationWarning)
        EnableDataMigrationLog = GetRowDataValue(NameOf(EnableDataMigrationLog), EnableDataMigrationLog)
        AddExecutionData = GetRowDataValue(NameOf(AddExecutionData), AddExecutionData)
        EnableAutoExecute = GetRowDataValue(NameOf(EnableAutoExecute), EnableAutoExecute)
        ExecuteScript = GetRowDataValue(NameOf(ExecuteScript), ExecuteScript)
        ScriptFile = GetRowDataValue(NameOf(ScriptFile), ScriptFile)
        ScriptArguments = GetRowDataValue(NameOf(ScriptArguments), ScriptArguments)
        ScriptWait = GetRowDataValue(NameOf(ScriptWait), ScriptWait)
        EnableSecurity = GetRowDataValue(NameOf(EnableSecurity), EnableSecurity)
        IsHidden = GetRowDataValue(NameOf(IsHidden), IsHidden)
        DisableExecution = GetRowDataValue(NameOf(DisableExecution), DisableExecution)
        SecurityProtocol = GetRowDataValue(NameOf(SecurityProtocol), SecurityProtocol)
        LastExecutedBy = GetRowDataValue(NameOf(LastExecutedBy), LastExecutedBy)
        ' Restores the date that GetRowDataItems stored.
        LastExecutedDate = GetRowDataValue(NameOf(LastExecutedDate), LastExecutedDate)
        ExecutedCount = GetRowDataValue(NameOf(ExecutedCount), ExecutedCount)
    End Sub

    Public Sub SetDataScheduleXML(ByVal xml As String)

    End Sub

    Public Function GetDataScheduleXML() As String

        Return Nothing
    End Function

    Public Sub SetDataScriptXML(ByVal xml As String)

    End Sub

    Public Function GetDataScriptXML() As String

        Return Nothing
    End Function

    Public Sub SetDataFiltersXML(ByVal xml As String)

    End Sub

    Public Sub SetDataDistinctsXML(ByVal xml As String)

    End Sub

    ''' <summary>
    ''' Overridable, so a derived query type can change how its filters are turned into XML.
    ''' </summary>
    Public Overridable Function GetDataFiltersXML() As String

        Return Nothing
    End Function

    ''' <summary>
    ''' Overridable, so a derived query type can change how its distinct settings are turned into
    ''' XML.
    ''' </summary>
    Public Overridable Function GetDataDistinctsXML() As String

        Return Nothing
    End Function

    Public Sub SetDataMappingXML(ByVal xml As String)

    End Sub

    Public Function GetDataMappingXML() As String

        Return Nothing
    End Function

    ''' <summary>
    ''' A text kept in the query (Embedded_Text) or in its shared file (Shared_File).
    ''' </summary>
    Private Shared Function GetResourceText(ByVal source As DataStore.ResourceSources, ByVal text As String, ByVal file As String) As String
        ' With Shared_File the text argument is ignored and the file is read. File.ReadAllText
        ' throws ArgumentNullException for a Nothing path, ArgumentException for an empty one, and
        ' FileNotFoundException when the file is missing.
        If source = DataStore.ResourceSources.Shared_File Then Return IO.File.ReadAllText(file)
        ' Any other source value returns the embedded text exactly as stored, Nothing included.
        Return text
    End Function

    ''' <summary>
    ''' text is ByRef so that, for embedded sources, the assignment lands straight in the caller's
    ''' field, such as _CommandText.
    ''' </summary>
    Private Shared Sub SetResourceText(ByVal source As DataStore.ResourceSources, ByRef text As String, ByVal file As String, ByVal value As String)
        If source = DataStore.ResourceSources.Shared_File Then
            ' File.WriteAllText creates or overwrites the file, and the embedded text is left
            ' untouched. For example, with CommandSource set to Shared_File and CommandFile set to
            ' q.sql, SetCommandText("SELECT 1") rewrites q.sql, keeps the old _CommandText, and
            ' GetCommandText then returns "SELECT 1" from the file.
            IO.File.WriteAllText(file, value)
        Else
            ' Replaces the embedded text in the field passed ByRef. No file is touched.
            text = value
        End If
    End Sub

    ''' <summary>
    ''' Reads the private fields, not the properties, so the result depends only on what is stored
    ''' in _CommandSource, _CommandText and _CommandFile.
    ''' </summary>
    Public Function GetCommandText() As String
        Return GetResourceText(_CommandSource, _CommandText, _CommandFile)
    End Function

    ''' <summary>
    ''' Where the text is stored depends on CommandSource at the moment of the call. Changing
    ''' CommandSource later does not move text between the field and the file.
    ''' </summary>
    Public Sub SetCommandText(ByVal text As String)
        SetResourceText(_CommandSource, _CommandText, _CommandFile, text)
    End Sub

    ''' <summary>
    ''' Reads XQueryFile when XQuerySource is Shared_File, and XQueryText otherwise.
    ''' </summary>
    Public Function GetXQueryText() As String
        Return GetResourceText(_XQuerySource, _XQueryText, _XQueryFile)
    End Function

    ''' <summary>
    ''' Under Shared_File this overwrites XQueryFile on disk. Otherwise it replaces _XQueryText.
    ''' </summary>
    Public Sub SetXQueryText(ByVal text As String)
        SetResourceText(_XQuerySource, _XQueryText, _XQueryFile, text)
    End Sub

    ''' <summary>
    ''' Reads XSLTFile when XSLTSource is Shared_File, and XSLTText otherwise.
    ''' </summary>
    Public Function GetXSLTText() As String
        Return GetResourceText(_XSLTSource, _XSLTText, _XSLTFile)
    End Function

    ''' <summary>
    ''' Writes to XSLTFile or to _XSLTText, depending on XSLTSource at the time of the call.
    ''' </summary>
    Public Sub SetXSLTText(ByVal text As String)
        SetResourceText(_XSLTSource, _XSLTText, _XSLTFile, text)
    End Sub

    ''' <summary>
    ''' Reads PythonFile when PythonSource is Shared_File, and PythonText otherwise.
    ''' </summary>
    Public Function GetPythonText() As String
        Return GetResourceText(_PythonSource, _PythonText, _PythonFile)
    End Function

    ''' <summary>
    ''' Under Shared_File this overwrites PythonFile. Otherwise it replaces _PythonText, and the
    ''' file is left alone.
    ''' </summary>
    Public Sub SetPythonText(ByVal text As String)
        SetResourceText(_PythonSource, _PythonText, _PythonFile, text)
    End Sub

    Private Function GetDataOutputsXML() As String

        Return Nothing
    End Function

    Private Sub InitializeDataOutputs()
    End Sub

    Public Sub SaveDataOutputs()

    End Sub

    Public Function LoadDataOutputs() As Boolean

        Return True
    End Function

    ''' <summary>
    ''' Overload of LoadDataOutputs that takes a string argument. It returns a Boolean just like the
    ''' overload with no arguments.
    ''' </summary>
    Public Function LoadDataOutputs(ByVal e As String) As Boolean

        Return True
    End Function

#End Region

End Class 'DataQuery
