' Holds a report's settings and its data, and loads, caches and queries that data. Data enters
' through the LoadData overloads: a file read by its DataType, a DataSet, a DataTable, an
' XmlDocument or a string. Each successful load ends in LoadData(DataSet) or
' LoadData(XmlDocument), which store the DataSet in DataSource, keep the XML text in DataXML,
' write a log entry and raise DataLoaded. DataXDM turns that XML text into a Saxon node on first
' read and caches it until DataXML changes again. The XPath, XQuery, rule and Python evaluators
' run against that node or a context item given by the caller. DataFile and DataType must be set
' before LoadData() or LoadDataSource() is called, because both read them.
Imports MIROVAN.ExprEvalEngine.Function.Internet
Imports MIROVAN.ContentConvertor.PDFDocument
Imports MIROVAN.ContentConvertor.PDFDocument.Templates
Imports System.Security.Cryptography
Imports MIROVAN.WindowsSecurity
Imports Saxon.Api
Imports Ionic.Zip
Imports System.Text
Imports Cyotek.Windows.Forms
Imports ExcelDataReader
Imports System.ComponentModel
Imports System.ComponentModel.Design
Imports System.Drawing.Design
Imports System.Web.UI
Imports System.Xml
Imports System.Xml.Serialization
Imports MIROVAN.ExprEvalEngine.Interpreters

Namespace DataReportEngine

    ''' <summary>
    ''' Marked Serializable, so binary formatters store every field not flagged NonSerialized. The
    ''' loaded XML, its DataSet, the cached Saxon node, the parent Reporting and the build log are
    ''' all NonSerialized, so they come back as Nothing after deserialization. Log recreates its log
    ''' on first read, but DataXDM stays Nothing until a LoadData overload supplies new XML, because
    ''' _xml is gone too.
    ''' </summary>
    <Serializable> Public Class Report

        Inherits EngineClassBase

        ''' <summary>
        ''' OLE DB provider names for building connection strings. The value held by JET_PROVIDER is
        ''' the ACE provider, which reads Access and Excel files. SQL_PROVIDER names the SQL Server
        ''' OLE DB provider, and MSDASQL is the OLE DB bridge to ODBC drivers.
        ''' </summary>
        Public Const JET_PROVIDER As String = "Microsoft.ACE.OLEDB.12.0"
        Public Const JET_PROVIDER_OLEDB As String = "Microsoft.Access.OLEDB.10.0"
        Public Const SQL_PROVIDER As String = "SQLOLEDB"
        Public Const MSDASQL_PROVIDER As String = "MSDASQL"

        ''' <summary>
        ''' Raised at the end of LoadData(DataSet) and LoadData(XmlDocument), after DataSource,
        ''' DataXML and the log entry are set, so handlers already see the new data. Every file
        ''' loader in this class finishes through one of those two overloads, so the event fires
        ''' once per successful load. A missing data file or an exception while parsing stops the
        ''' load before the event is raised.
        ''' </summary>
        Public Event DataLoaded()
        Public Shared Event Cancel()

#Region "Members"

        <NonSerialized> Private _xProcessor As Processor
        <NonSerialized> Private _xQueryCompiler As XQueryCompiler
        Private _cancelled As Boolean
        Private _remotepath As String
        Private _handle As String
        Private _version As FileVersion
        <NonSerialized> Private _uri As Uri
        ''' <summary>
        ''' The last loaded DataSet, or whatever was assigned through DataSource. Both data-object
        ''' LoadData overloads replace it.
        ''' </summary>
        <NonSerialized> Private _datasource As Object
        ''' <summary>
        ''' Saxon node built from _xml. Assigning DataXML resets it to Nothing, and the next read of
        ''' DataXDM rebuilds it, so it never outlives the text it came from.
        ''' </summary>
        <NonSerialized> Private _xdmdata As Saxon.Api.XdmNode
        ''' <summary>
        ''' Raw XML text of the loaded data. It is the single source for HasData, GetDataXML, the
        ''' Python "data" variable and the cached Saxon node.
        ''' </summary>
        <NonSerialized> Private _xml As String
        <NonSerialized> Private _xsd As String
        ''' <summary>
        ''' Parent Reporting, assigned only by the New(Reporting) constructor.
        ''' </summary>
        <NonSerialized> Private _reporting As Reporting
        <NonSerialized> Private _xdmreport As XdmNode
        Private _outputpath As String
        Private _outputfile As String
        Private _outputcssfile As String
        Private _cssFile As ReportCSSFile
        Private _cssEmbed As Boolean
        <NonSerialized> Private _disableEmbeddedImages As Boolean
        <NonSerialized> Private _pdfPageNumbers As Boolean
        <NonSerialized> Private _sectionIndex As Single
        <NonSerialized> Private _itemIndex As Single
        ''' <summary>
        ''' Created on the first read of Log rather than in the constructor. Being NonSerialized, it
        ''' starts empty again in a deserialized report.
        ''' </summary>
        <NonSerialized> Private _buildlog As ReportBuildLog
        <NonSerialized> Private _Images As List(Of String)
        <NonSerialized> Private _serialFile As String
        <NonSerialized> Private _license As ReportLicense
        Private _licensed As Boolean
        Private _licensedByName As Boolean
        <XmlIgnore, Browsable(False)> Protected Friend PDFBuild As Boolean
        <XmlIgnore, Browsable(False)> Protected Friend SubReportCacheGUID As String
        Private _name As String
        Private _title As String
        Private _description As String
        Private _keywords As String
        Private _reference As String
        Private _language As String
        Private _region As String
        Private _licenseData As String
        ''' <summary>
        ''' Path read by LoadData() and LoadDataSource(). LoadData(String, String) also overwrites
        ''' it with its own file argument.
        ''' </summary>
        Private _dataFile As String
        ''' <summary>
        ''' Chooses the loader in LoadDataSource and the header handling in LoadXLSX and LoadCSV. An
        ''' unset value is XML_Automatic (0), which LoadDataSource reads as XML.
        ''' </summary>
        Private _dataType As DataTypes
        Private _dataEncrypted As Boolean
        Private _dataEncryption As EncryptionBase
        Private _schemaOn As Boolean
        Private _schemaFile As String
        Private _xslt As ReportXSLT
        Private _securityProtocol As SecurityProtocols
        Private _anchors As Boolean
        Private _bodyOnly As Boolean
        Private _collapsible As ReportCollapsible
        Private _sortable As Boolean
        Private _margins As System.Drawing.Printing.Margins
        Private _padding As Integer
        Private _background As ReportBackground
        Private _cssOn As Boolean
        Private _css As String
        Private _outputType As OutputTypes
        Private _versionText As String
        Private _author As String
        Private _date As DateTime
        Private _organization As String
        Private _notes As String
        Private _manifest As ReportManifest
        Private _coverPage As ReportCoverPage
        Private _toc As ReportTOC
        Private _publish As PublishFile
        Private _zippackage As ReportZIPPackage
        Private _guid As String
        Private _showErrors As Boolean
        Private _showExpressions As Boolean
        Private _showFields As Boolean
        Private _fieldLogging As Boolean
        Private _namespace As String
        Private _imageIndex As Integer
        Private _imageSrc As BuildPaths
        Private _fullImagePath As Boolean
        Private _pdfSettings As Settings
        ''' <summary>
        ''' Binary formatters still store this field, because it carries no NonSerialized mark; only
        ''' XML serialization skips it, through XmlIgnore on ReportNamespaces.
        ''' </summary>
        Private _namespaces As ReportNamespaces
        Private _fileNamespaces As ReportNamespaces
        Private _constants As ReportConstants
        Private _constantsFile As ReportXMLFile
        Private _fileConstants As ReportConstants
        Private _queries As ReportQueries
        Private _queriesFile As ReportXMLFile
        Private _fileQueries As ReportQueries
        Private _rules As ReportConditions
        Private _rulesFile As ReportXMLFile
        Private _fileRules As ReportConditions
        ''' <summary>
        ''' The collection GetDataFormat searches. The same serialization rule as the namespaces
        ''' field applies: binary formatters store it, XML serialization skips it.
        ''' </summary>
        Private _dataFormats As ReportDataFormats
        Private _fileDataFormats As ReportDataFormats
        Private _dataFormatsFile As ReportXMLFile
        Private _namespacesFile As ReportXMLFile
        Private _resources As ReportResources
        Private _resourcesFile As ReportXMLFile
        Private _fileResources As ReportResources
        Private _styles As ReportStyleRules
        Private _stylesFile As ReportXMLFile
        Private _fileStyles As ReportStyleRules
        Private _dataContexts As ReportDataSourceContexts
        Private _fileDataContexts As ReportDataSourceContexts
        Private _dataContextsFile As ReportXMLFile
        Private _expressions As ReportExpressions
        Private _globals As ReportGlobals
        Private _runningTotals As ReportRunningTotals
        Private _globalsFile As ReportXMLFile
        Private _fileGlobals As ReportGlobals
        Private _runningTotalsFile As ReportXMLFile
        Private _fileRunningTotals As ReportRunningTotals
        Private _expressionsFile As ReportXMLFile
        Private _fileExpressions As ReportExpressions

#End Region

#Region "Methods"

        Public Sub New()
            MyBase.New()

        End Sub

        ''' <summary>
        ''' Me.New() runs the base constructor first. The parent is then kept in the NonSerialized
        ''' _reporting, exposed read-only through Reporting, and is assigned before Initialize runs.
        ''' </summary>
        Public Sub New(e As Reporting)

            Me.New()

            ' Set the Reporting Parent
            _reporting = e

            Initialize()

        End Sub

        Public Sub Initialize()

        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)

        End Sub

        <XmlIgnore, Browsable(False)>
        Public Property RemotePath() As String
            Get
                Return Nothing
            End Get
            Set(value As String)
            End Set
        End Property

        ''' <summary>
        ''' Nothing for a report built with the parameterless constructor, because only
        ''' New(Reporting) assigns _reporting.
        ''' </summary>
        <XmlIgnore(), Browsable(False)> Public ReadOnly Property Reporting() As Reporting
            Get
                Return _reporting
            End Get
        End Property

        <XmlIgnore(), Browsable(False)> Public ReadOnly Property XProcessor() As Processor
            Get
                Return Nothing
            End Get
        End Property

        <XmlIgnore(), Browsable(False)> Public ReadOnly Property XQueryCompiler() As XQueryCompiler
            Get
                Return Nothing
            End Get
        End Property

        ''' <summary>
        ''' Whether the report is output only for the time being (a temporary build); such a report
        ''' takes namespace changes of its sub reports at any time.
        ''' </summary>
        <XmlIgnore(), Browsable(False)>
        Public Property OutputTemporary As Boolean

        ''' <summary>
        ''' Whether the report's data sources have been loaded.
        ''' </summary>
        <XmlIgnore(), Browsable(False)>
        Public Property DataSourcesLoaded As Boolean

        ''' <summary>
        ''' The report's data tables by name, as the designer lists them for the column lists.
        ''' </summary>
        <XmlIgnore(), Browsable(False)>
        Public Property DataTables As New ReportDataTables()

        <XmlIgnore(), Browsable(False)>
        Public Property Cancelled() As Boolean
            Get
                Return True
            End Get
            Set(ByVal value As Boolean)
            End Set
        End Property

#Region "     Publish Indexing"

        <XmlIgnore(), Browsable(False)>
        Protected Friend Property SectionIndex() As Single
            Get
                Return 0
            End Get
            Set(ByVal value As Single)
            End Set
        End Property

        <XmlIgnore(), Browsable(False)>
        Protected Friend Property ItemIndex() As Single
            Get
                Return 0
            End Get
            Set(ByVal value As Single)
            End Set
        End Property

        Protected Friend Sub ClearIndexes()
        End Sub
#End Region

#End Region

#Region "Properties"

        <Description("The Name of the Report."),
         Editor(GetType(MultiLineTextEditor), GetType(Drawing.Design.UITypeEditor)),
         DisplayName("Name"), Category("Report")>
        Public Property Name() As String
            Get
                Return _name
            End Get
            Set(ByVal Value As String)
                _name = Value
            End Set
        End Property

        <Description("The Title of the Report."),
         Editor(GetType(MultiLineTextEditor), GetType(Drawing.Design.UITypeEditor)),
         DisplayName("Title"), Category("Report")>
        Public Property Title() As String
            Get
                Return _title
            End Get
            Set(ByVal Value As String)
                _title = Value
            End Set
        End Property

        <Description("The Description of the Report."),
         Editor(GetType(ReportItemTextEditor), GetType(Drawing.Design.UITypeEditor)),
         SizeAttribute(700, 600),
         DisplayName("Description"), Category("Report")>
        Public Property Description() As String
            Get
                Return Nothing
            End Get
            Set(ByVal Value As String)
            End Set
        End Property

        <Description("The Keywords of the Report."),
         SizeAttribute(700, 600),
         Editor(GetType(ReportItemTextEditor), GetType(Drawing.Design.UITypeEditor)),
         DisplayName("Keywords"), Category("Report")>
        Public Property Keywords() As String
            Get
                Return Nothing
            End Get
            Set(ByVal Value As String)
            End Set
        End Property

        <Category("Report"),
         DisplayName("Reference"),
         Description("The Reference of the Report.")>
        Public Overloads Property Reference() As String
            Get
                Return Nothing
            End Get
            Set(ByVal Value As String)
            End Set
        End Property

        <Category("Report"),
         DisplayName("Language"),
         Description("The Language of the Report."),
         TypeConverter(GetType(LanguagesList))>
        Public Overloads Property Language() As String
            Get
                Return Nothing
            End Get
            Set(ByVal Value As String)
            End Set
        End Property

        <DisplayName("Region"),
        Description("The Region of the Report."),
        TypeConverter(GetType(RegionsList)),
        Category("Report")>
        Public Overloads Property Region() As String
            Get
                Return Nothing
            End Get
            Set(ByVal Value As String)
            End Set
        End Property

        <Browsable(False)> Public Property LicenseData() As String
            Get
                Return Nothing
            End Get
            Set(ByVal Value As String)
            End Set
        End Property

        <XmlIgnore(),
        DisplayName("License"),
        Description("The License of the Report."),
        Category("Report Document")>
        Public Overloads Property License() As ReportLicense
            Get
                Return Nothing
            End Get
            Set(ByVal Value As ReportLicense)
            End Set
        End Property

        <EditorAttribute(GetType(ReportDataSourceEditor), GetType(UITypeEditor)), Category("Data Source"),
         Description("The Data Connection of the Report Data Source."), DisplayName("Data Connection")>
        Public Overloads Property DataFile() As String
            Get
                ' Assigning a path here does not load anything; LoadData() or LoadDataSource()
                ' must be called afterwards. Those methods test this path with IO.File.Exists, so
                ' it has to name a local file.
                Return _dataFile
            End Get
            Set(ByVal Value As String)
                _dataFile = Value
            End Set
        End Property

        <Category("Data Source"),
         DisplayName("Data Type"),
         Description("The Report Data Source Type.")>
        Public Overloads Property DataType() As DataTypes
            Get
                ' Changing the type after a load has no effect until the next load.
                ' LoadData(String, String) overwrites it from a name prefix, so a value set here
                ' can be replaced by that call.
                Return _dataType
            End Get
            Set(ByVal Value As DataTypes)
                _dataType = Value
            End Set
        End Property

        <Category("Data Source"),
         DisplayName("Encrypted"),
         Description("The Report Data Source File is Encrypted.")>
        Public Overloads Property DataEncrypted() As Boolean
            Get
                Return True
            End Get
            Set(ByVal Value As Boolean)
            End Set
        End Property

        <Category("Data Source"),
         DisplayName("Encryption"),
         Description("The Report Data Source Encryption."),
         PasswordPropertyText(True)>
        Public Overloads Property DataEncryption() As EncryptionBase
            Get
                Return Nothing
            End Get
            Set(ByVal Value As EncryptionBase)
            End Set
        End Property

        <Category("Data Source"),
         DisplayName("Schema On"),
         Description("Turns the Schema Definition File (XSD) On.")>
        Public Property SchemaOn() As Boolean
            Get
                Return True
            End Get
            Set(ByVal Value As Boolean)
            End Set
        End Property

        <EditorAttribute(GetType(UIFilenameEditor),
                         GetType(UITypeEditor)),
         Category("Data Source"),
         FileDialogFilterAttribute("XSD files (*.xsd)|*.xsd|All files (*.*)|*.*"),
         DisplayName("Schema File"),
         Description("The URI of the Report Data Schema (XSD) File. If a Schema cannot be found then a typed Schema will be inferred from the Report Data XML.")>
        Public Overloads Property SchemaFile() As String
            Get
                Return Nothing
            End Get
            Set(ByVal Value As String)
            End Set
        End Property

        <Category("Data Source"),
         DisplayName("XSLT"),
         Description("The XSLT for the Report Data.")>
        Public Overloads Property XSLT() As ReportXSLT
            Get
                Return Nothing
            End Get
            Set(ByVal Value As ReportXSLT)
            End Set
        End Property

        <Category("Data Source"),
         DisplayName("Security Protocol"),
         Description("The Security Protocol for Data over a secure Internet connection.")>
        Public Overloads Property SecurityProtocol() As SecurityProtocols
            Get
                Return Nothing
            End Get
            Set(ByVal Value As SecurityProtocols)
            End Set
        End Property

        <Category("Report Layout"),
         Description("The Anchors option allows Navigation to Report Items in Design Mode."),
         DisplayName("Anchors")>
        Public Shadows Property Anchors() As Boolean
            Get
                Return True
            End Get
            Set(ByVal Value As Boolean)
            End Set
        End Property

        <Category("Report Layout"),
         DisplayName("Body Only"),
         Description("Output only the Body HTML Content for the Report.")>
        Public Shadows Property BodyOnly() As Boolean
            Get
                Return True
            End Get
            Set(ByVal Value As Boolean)
            End Set
        End Property

        <Category("Report Layout"),
         Description("The Report as Collapsible Container Items in HTML."),
         DisplayName("Collapsible")>
        Public Overloads Property Collapsible() As ReportCollapsible
            Get
                Return Nothing
            End Get
            Set(ByVal Value As ReportCollapsible)
            End Set
        End Property

        <Category("Report Layout"),
         Description("The Report has Sortable Items in HTML."),
         DisplayName("Sortable")>
        Public Overloads Property Sortable() As Boolean
            Get
                Return True
            End Get
            Set(ByVal Value As Boolean)
            End Set
        End Property

        <DisplayName("Page Margins"), TypeConverter(GetType(System.Drawing.Printing.MarginsConverter)),
        Description("The Report Page Margins."), Category("Report Layout")>
        Public Overloads Property Margins() As System.Drawing.Printing.Margins
            Get
                Return Nothing
            End Get
            Set(ByVal Value As System.Drawing.Printing.Margins)
            End Set
        End Property

        <Description("The Report Padding."),
         Category("Report Layout"),
         DisplayName("Padding")>
        Public Overloads Property Padding() As Integer
            Get
                Return 0
            End Get
            Set(ByVal Value As Integer)
            End Set
        End Property

        <Category("Report Design"),
         DisplayName("Background"),
         TypeConverter(GetType(ReportBackgroundPropertiesConverter)),
         Description("The Report Background Style.")>
        Public Overloads Property Background() As ReportBackground
            Get
                Return Nothing
            End Get
            Set(ByVal Value As ReportBackground)
            End Set
        End Property

        <Category("Report Styling"),
         DisplayName("CSS On"),
         Description("Turns the Report CSS On or Off.")>
        Public Overloads Property CSSOn() As Boolean
            Get
                Return True
            End Get
            Set(ByVal Value As Boolean)
            End Set
        End Property

        <Category("Report Styling"),
         DisplayName("CSS Embed"),
         Description("Turns the Report CSS Embed On or Off.")>
        Public Overloads Property CSSEmbed() As Boolean
            Get
                Return True
            End Get
            Set(ByVal Value As Boolean)
            End Set
        End Property

        <Category("Report Styling"),
         DisplayName("CSS File"),
         FileDialogFilterAttribute("CSS files (*.css)|*.css|All files (*.*)|*.*"),
         Description("The URI Source of the CSS File."),
         Editor(GetType(ContentFilenameEditor),
                GetType(UITypeEditor))>
        Public Overloads Property CSSFile() As ReportCSSFile
            Get
                Return Nothing
            End Get
            Set(ByVal Value As ReportCSSFile)
            End Set
        End Property

        <Description("The Report CSS."),
         DisplayName("CSS"),
         Category("Report Styling"),
         Editor(GetType(ReportCSSEditor), GetType(Drawing.Design.UITypeEditor))>
        Public Overloads Property CSS() As String
            Get
                Return Nothing
            End Get
            Set(ByVal Value As String)
            End Set
        End Property

        <Category("Report Layout"),
         DisplayName("Output Type"),
         Description("The Report Output Type as HTML or Text Content.")>
        Public Overloads Property OutputType() As OutputTypes
            Get
                Return Nothing
            End Get
            Set(ByVal value As OutputTypes)
            End Set
        End Property

        <Browsable(False)>
        Public Overloads Property Version() As String
            Get
                Return Nothing
            End Get
            Set(ByVal value As String)
            End Set
        End Property

        <DisplayName("Version"), Category("Report"), XmlIgnore(), Description("The Report Version.")>
        Public Property ReportVersion() As FileVersion
            Get
                Return Nothing
            End Get
            Set(ByVal Value As FileVersion)
            End Set
        End Property

        <Category("Report"),
         DisplayName("Author"),
         Description("The Report Author.")>
        Public Overloads Property Author() As String
            Get
                Return Nothing
            End Get
            Set(ByVal value As String)
            End Set
        End Property

        <Description("The Report Copyright."),
         Category("Report"),
         DisplayName("Copyright")>
        Public Overloads Property Copyright() As String
            Get
                Return Nothing
            End Get
            Set(ByVal Value As String)
            End Set
        End Property

        <Description("The Report Date."),
         Category("Report"),
         DisplayName("Date")>
        Public Overloads Property [Date]() As DateTime
            Get
                Return Nothing
            End Get
            Set(ByVal Value As DateTime)
            End Set
        End Property

        <Description("The Organization of the Report."),
         DisplayName("Organization"),
         Category("Report"),
         Editor(GetType(MultiLineTextEditor), GetType(Drawing.Design.UITypeEditor))>
        Public Overloads Property Organization() As String
            Get
                Return Nothing
            End Get
            Set(ByVal Value As String)
            End Set
        End Property

        <DisplayName("Notes"),
         Category("Report"),
         Description("The Report Notes."),
         Editor(GetType(ReportItemTextEditor), GetType(Drawing.Design.UITypeEditor))>
        Public Overloads Property Notes() As String
            Get
                Return Nothing
            End Get
            Set(ByVal Value As String)
            End Set
        End Property

        <Description("The Manifest of the Report."),
         DisplayName("Manifest"),
         Category("Report")>
        Public Overloads Property Manifest() As ReportManifest
            Get
                Return Nothing
            End Get
            Set(ByVal Value As ReportManifest)
            End Set
        End Property

        <Description("The Report Cover Page."),
        Editor(GetType(ReportCoverPageEditor),
        GetType(Drawing.Design.UITypeEditor)),
        DisplayName("Cover Page"),
        Category("Report Design")>
        Public Overloads Property CoverPage() As ReportCoverPage
            Get
                Return Nothing
            End Get
            Set(ByVal Value As ReportCoverPage)
            End Set
        End Property

        <DisplayName("TOC"),
         Description("The Report Table of Contents."),
         Editor(GetType(ReportTOCEditor),
                GetType(UITypeEditor)),
         Category("Report Design")>
        Public Overloads Property TOC() As ReportTOC
            Get
                Return Nothing
            End Get
            Set(ByVal Value As ReportTOC)
            End Set
        End Property

        <Editor(GetType(PublishFileEditor),
                GetType(UITypeEditor)),
         DisplayName("Publish File"),
         Description("The Location and URI of the Report Publish File for Publishing HTML / PDF Content to the Web."), Category("Report Document")>
        Public Overloads Property PublishFile() As PublishFile
            Get
                Return Nothing
            End Get
            Set(ByVal Value As PublishFile)
            End Set
        End Property

        <Description("The Report ZIP Package."),
         Category("Report"),
         DisplayName("ZIP Package")>
        Public Property ZIPPackage() As ReportZIPPackage
            Get
                Return Nothing
            End Get
            Set(ByVal Value As ReportZIPPackage)
            End Set
        End Property

        <Description("The GUID of the Report."),
         Category("Report"),
         DisplayName("GUID"),
         [ReadOnly](True)>
        Public Overloads Property GUID() As String
            Get
                Return Nothing
            End Get
            Set(ByVal Value As String)
            End Set
        End Property

        <[ReadOnly](True),
         [TypeConverter](GetType(ExpandableObjectConverter)),
         DisplayName("File"),
         Description("The File Info of the Report."),
         Category("Report"),
         XmlIgnore()>
        Public Shadows ReadOnly Property FileInfo() As Object
            Get
                Return Nothing
            End Get
        End Property

        <Editor(GetType(ReportBuildLogViewer), GetType(Drawing.Design.UITypeEditor)),
         [ReadOnly](True),
         ReadOnlyText(),
         DisplayName("Build Log"),
         Description("The Build Log of the Report."),
         Category("Report Debug"),
         XmlIgnore()>
        Public ReadOnly Property Log() As ReportBuildLog
            Get
                ' Creating the log on demand lets Log.Write and ClearLog run on a fresh or
                ' deserialized report without a null check. Every caller in this class goes
                ' through this property rather than the field.
                If _buildlog Is Nothing Then _buildlog = New ReportBuildLog()
                Return _buildlog
            End Get
        End Property

        <DisplayName("Show Errors"),
        Description("Show Report Content Errors for debugging."),
        Category("Report Debug")>
        Public Property ShowErrors() As Boolean
            Get
                Return True
            End Get
            Set(ByVal value As Boolean)
            End Set
        End Property

        <DisplayName("Show Expressions"),
         Description("Show Report Expressions if Empty or Null for debugging."),
         Category("Report Debug")>
        Public Property ShowExpressions() As Boolean
            Get
                Return True
            End Get
            Set(ByVal value As Boolean)
            End Set
        End Property

        <DisplayName("Show Fields"),
         Description("Show Report Fields if Empty or Null for debugging."),
         Category("Report Debug")>
        Public Property ShowFields() As Boolean
            Get
                Return True
            End Get
            Set(ByVal value As Boolean)
            End Set
        End Property

        <DisplayName("Field Logging"),
         Description("Field Error Logging for debugging."),
         Category("Report Debug")>
        Public Property FieldLogging() As Boolean
            Get
                Return True
            End Get
            Set(ByVal value As Boolean)
            End Set
        End Property


        <DisplayName("Namespace"), TypeConverter(GetType(ReportDataNamespacesList)), Description("The Report Namespace."), Category("Report Data")>
        Public Overloads Property [Namespace]() As String
            Get
                Return Nothing
            End Get
            Set(ByVal value As String)
            End Set
        End Property

        <Browsable(False)>
        Public Overloads Property Handle() As String
            Get
                Return Nothing
            End Get
            Set(ByVal Value As String)
            End Set
        End Property

        <Browsable(False), XmlIgnore()>
        Protected Friend Property ImageIndex() As Integer
            Get
                Return 0
            End Get
            Set(ByVal value As Integer)
            End Set
        End Property

        <Browsable(False), XmlIgnore()>
        Protected Friend Property ImageSrc() As BuildPaths
            Get
                Return Nothing
            End Get
            Set(ByVal value As BuildPaths)
            End Set
        End Property

        <Browsable(False), XmlIgnore()>
        Protected Friend ReadOnly Property ImageFiles() As List(Of String)
            Get
                Return Nothing
            End Get
        End Property

        <XmlIgnore(), Browsable(False)>
        Public ReadOnly Property OutputPath() As String
            Get
                Return Nothing
            End Get
        End Property

        <XmlIgnore(), Browsable(False)>
        Public ReadOnly Property OutputHTMLFile() As String
            Get
                Return Nothing
            End Get
        End Property

        <Browsable(False), XmlIgnore()>
        Public ReadOnly Property OutputCSSFile() As String
            Get
                Return Nothing
            End Get
        End Property

        <XmlIgnore(), Browsable(False)>
        Public Property FullImagePath() As Boolean
            Get
                Return True
            End Get
            Set(ByVal value As Boolean)
            End Set
        End Property

        <XmlIgnore(), Browsable(False)>
        Public Shadows Property URI() As Uri
            Get
                Return Nothing
            End Get
            Set(ByVal value As Uri)
            End Set
        End Property

        <Category("Report Document"),
         DisplayName("PDF Settings"),
         Description("The Report Document PDF Settings."),
         TypeConverter(GetType(PDFDocumentSettingsPropertiesConverter)),
         Editor(GetType(PDFDocumentSettingsEditor), GetType(UITypeEditor))>
        Public Shadows Property PDFSettings() As Settings
            Get
                Return Nothing
            End Get
            Set(value As Settings)
            End Set
        End Property

        <Category("Report Data"), DisplayName("Namespaces"),
         Description("Defines the Report Namespaces for the Data Source."),
         Title("Report Namespaces"), XmlIgnore>
        Public Overloads Property ReportNamespaces() As ReportNamespaces
            Get
                Return _namespaces
            End Get
            Set(ByVal Value As ReportNamespaces)
                _namespaces = Value
            End Set
        End Property

        <XmlIgnore(), Browsable(False)>
        Public Overloads Property FileNamespaces() As ReportNamespaces
            Get
                Return Nothing
            End Get
            Set(ByVal Value As ReportNamespaces)
            End Set
        End Property

        <XmlIgnore(), Browsable(False)>
        Public Overloads Property ReportConstants() As ReportConstants
            Get
                Return Nothing
            End Get
            Set(ByVal Value As ReportConstants)
            End Set
        End Property

        <DisplayName("Constants File"),
        Description("The File for the Shared Report Constants."),
        Category("Report Files"),
        XmlIgnore()>
        Public Overloads Property ConstantsFile() As ReportXMLFile
            Get
                Return Nothing
            End Get
            Set(ByVal Value As ReportXMLFile)
            End Set
        End Property

        <XmlIgnore(), Browsable(False)>
        Public Overloads Property FileConstants() As ReportConstants
            Get
                Return Nothing
            End Get
            Set(ByVal Value As ReportConstants)
            End Set
        End Property

        <XmlIgnore(),
         Browsable(False)>
        Public Overloads Property ReportQueries() As ReportQueries
            Get
                Return Nothing
            End Get
            Set(ByVal Value As ReportQueries)
            End Set
        End Property

        <DisplayName("Queries File"),
        Description("The File for the Shared Report Queries."),
        Category("Report Files"),
        XmlIgnore()>
        Public Overloads Property QueriesFile() As ReportXMLFile
            Get
                Return Nothing
            End Get
            Set(ByVal Value As ReportXMLFile)
            End Set
        End Property

        <XmlIgnore(), Browsable(False)>
        Public Overloads Property FileQueries() As ReportQueries
            Get
                Return Nothing
            End Get
            Set(ByVal Value As ReportQueries)
            End Set
        End Property

        <XmlIgnore(), Browsable(False)>
        Public Overloads Property ReportRules() As ReportConditions
            Get
                Return Nothing
            End Get
            Set(ByVal Value As ReportConditions)
            End Set
        End Property

        <DisplayName("Rules File"),
        Description("The File for the Shared Report Rules."),
        Category("Report Files"),
        XmlIgnore()>
        Public Overloads Property RulesFile() As ReportXMLFile
            Get
                Return Nothing
            End Get
            Set(ByVal Value As ReportXMLFile)
            End Set
        End Property

        <XmlIgnore(), [Browsable](False)>
        Public Overloads Property FileRules() As ReportConditions
            Get
                Return Nothing
            End Get
            Set(ByVal Value As ReportConditions)
            End Set
        End Property

        <DisplayName("Data Formats"),
        Description("Defines the Data Formats for the Report Data."),
        Category("Report Data"),
        Title("Report Data Formats"),
        XmlIgnore()>
        Public Property ReportDataFormats() As ReportDataFormats
            Get
                ' GetDataFormat searches the same field, so the collection assigned here is the
                ' one lookups use. Assigning Nothing makes every GetDataFormat call return
                ' Nothing.
                Return _dataFormats
            End Get
            Set(ByVal Value As ReportDataFormats)
                _dataFormats = Value
            End Set
        End Property

        <XmlIgnore(), Browsable(False)>
        Public Overloads Property FileDataFormats() As ReportDataFormats
            Get
                Return Nothing
            End Get
            Set(ByVal Value As ReportDataFormats)
            End Set
        End Property

        <DisplayName("Formats File"),
         Description("The Data Formats File for Formatting Report Data."),
         Category("Report Files"),
         XmlIgnore()>
        Public Overloads Property DataFormatsFile() As ReportXMLFile
            Get
                Return Nothing
            End Get
            Set(ByVal Value As ReportXMLFile)
            End Set
        End Property

        <Description("The Namespaces File for the Report Data."),
        Category("Report Files"),
        DisplayName("Namespaces File"),
        XmlIgnore()>
        Public Overloads Property NamespacesFile() As ReportXMLFile
            Get
                Return Nothing
            End Get
            Set(ByVal Value As ReportXMLFile)
            End Set
        End Property

        <Category("Report Design"),
        XmlIgnore,
        Description("The Shared Report Resources for the Report as Embedded Data or Files."),
        Title("Report Resources"),
        DisplayName("Resources")>
        Public Overloads Property ReportResources() As ReportResources
            Get
                Return _resources
            End Get
            Set(ByVal Value As ReportResources)
                _resources = Value
            End Set
        End Property

        <Category("Report Files"),
        Description("The File for the Shared Report Resources."),
        DisplayName("Resources File"),
        XmlIgnore()>
        Public Overloads Property ResourcesFile() As ReportXMLFile
            Get
                Return Nothing
            End Get
            Set(ByVal Value As ReportXMLFile)
            End Set
        End Property

        <Browsable(False),
        XmlIgnore()>
        Public Overloads Property FileResources() As ReportResources
            Get
                Return Nothing
            End Get
            Set(ByVal Value As ReportResources)
            End Set
        End Property

        <Category("Report Design"),
         DisplayName("Styles"),
         XmlIgnore,
         Description("The Shared Styles for the Report Design."),
         Title("Report Styles"),
         ItemName("ReportStyle")>
        Public Overloads Property ReportStyles() As ReportStyleRules
            Get
                Return _styles
            End Get
            Set(ByVal Value As ReportStyleRules)
                _styles = Value
            End Set
        End Property

        <Category("Report Files"),
        Description("The File for the Shared Report Styles."),
        DisplayName("Styles File"),
        XmlIgnore()>
        Public Overloads Property StylesFile() As ReportXMLFile
            Get
                Return Nothing
            End Get
            Set(ByVal Value As ReportXMLFile)
            End Set
        End Property

        <Browsable(False),
        XmlIgnore()>
        Public Overloads Property FileStyles() As ReportStyleRules
            Get
                Return Nothing
            End Get
            Set(ByVal Value As ReportStyleRules)
            End Set
        End Property

        <Category("Report Data"),
        DisplayName("Data Contexts"),
        XmlIgnore,
        Description("Defines the Data Source Contexts for the Report Data."),
        Title("Report Data Contexts")>
        Public Overloads Property ReportDataSourceContexts() As ReportDataSourceContexts
            Get
                Return _dataContexts
            End Get
            Set(ByVal Value As ReportDataSourceContexts)
                _dataContexts = Value
            End Set
        End Property

        <XmlIgnore(), Browsable(False)>
        Public Overloads Property FileDataContexts() As ReportDataSourceContexts
            Get
                Return Nothing
            End Get
            Set(ByVal Value As ReportDataSourceContexts)
            End Set
        End Property

        <DisplayName("Data Contexts File"),
        Description("The File for the Shared Report Data Source Contexts."),
        Category("Report Files"),
        XmlIgnore()>
        Public Overloads Property DataContextsFile() As ReportXMLFile
            Get
                Return Nothing
            End Get
            Set(ByVal Value As ReportXMLFile)
            End Set
        End Property

        <Description("The Report Expressions for the Report."),
        DisplayName("Expressions"),
        Category("Report Data"),
        XmlIgnore(),
        ItemName("ReportExpression"),
        Title("Report Expressions")>
        Public Overloads Property ReportExpressions() As ReportExpressions
            Get
                Return _expressions
            End Get
            Set(ByVal Value As ReportExpressions)
                _expressions = Value
            End Set
        End Property

        <Description("The Report Globals for the Report."),
         Title("Report Globals"),
         DisplayName("Globals"),
        XmlIgnore(),
        Category("Report Data")>
        Public Overloads Property ReportGlobals() As ReportGlobals
            Get
                Return _globals
            End Get
            Set(ByVal Value As ReportGlobals)
                _globals = Value
            End Set
        End Property

        <Title("Report Running Totals"),
        XmlIgnore(),
        Category("Report Data"),
        DisplayName("Running Totals"),
        Description("The Report Running Totals for the Report.")>
        Public Overloads Property ReportRunningTotals() As ReportRunningTotals
            Get
                Return _runningTotals
            End Get
            Set(ByVal Value As ReportRunningTotals)
                _runningTotals = Value
            End Set
        End Property

        <Description("The File for the Report Globals."),
        Category("Report Files"),
        XmlIgnore(),
        DisplayName("Globals File")>
        Public Overloads Property GlobalsFile() As ReportXMLFile
            Get
                Return Nothing
            End Get
            Set(ByVal Value As ReportXMLFile)
            End Set
        End Property

        <XmlIgnore(), Browsable(False)>
        Public Overloads Property FileGlobals() As ReportGlobals
            Get
                Return Nothing
            End Get
            Set(ByVal Value As ReportGlobals)
            End Set
        End Property

        <Category("Report Files"),
         Description("The File for the Report Running Totals."),
         XmlIgnore(),
         DisplayName("Running Totals File")>
        Public Overloads Property RunningTotalsFile() As ReportXMLFile
            Get
                Return Nothing
            End Get
            Set(ByVal Value As ReportXMLFile)
            End Set
        End Property

        <XmlIgnore(),
         Browsable(False)>
        Public Overloads Property FileRunningTotals() As ReportRunningTotals
            Get
                Return Nothing
            End Get
            Set(ByVal Value As ReportRunningTotals)
            End Set
        End Property

        <Category("Report Files"),
         Description("The File for the Report Expressions."),
         XmlIgnore(),
         DisplayName("Expressions File")>
        Public Overloads Property ExpressionsFile() As ReportXMLFile
            Get
                Return Nothing
            End Get
            Set(ByVal Value As ReportXMLFile)
            End Set
        End Property

        <XmlIgnore(),
         Browsable(False)>
        Public Overloads Property FileExpressions() As ReportExpressions
            Get
                Return Nothing
            End Get
            Set(ByVal Value As ReportExpressions)
            End Set
        End Property

        <Browsable(False),
         XmlIgnore>
        Public Property DataXML() As String
            Get
                Return _xml
            End Get
            Set(ByVal value As String)
                ' Replaces the raw data text that HasData, GetDataXML and the Python host read.
                _xml = value
                ' Drops the cached Saxon node so that DataXDM rebuilds it from the new text.
                ' Without this, XPath and rule evaluation would keep querying the previous data
                ' after a reload.
                _xdmdata = Nothing
            End Set
        End Property

        <Browsable(False),
         XmlIgnore>
        Public Overloads Property DataXSD() As String
            Get
                Return Nothing
            End Get
            Set(ByVal Value As String)
            End Set
        End Property

        <Browsable(False), XmlIgnore()>
        Public Overloads Property DataSource() As Object
            Get
                ' Setting DataSource directly leaves DataXML and the Saxon cache unchanged, so
                ' XPath evaluation keeps using the previous XML until a LoadData overload runs.
                Return _datasource
            End Get
            Set(ByVal value As Object)
                _datasource = value
            End Set
        End Property

        <XmlIgnore(), Browsable(False)> Public ReadOnly Property DataXDM() As XdmNode
            Get
                ' Lazy build: the first read after a load parses the XML once, and later reads
                ' reuse the node. When no XML is loaded, LoadXDM returns Nothing without caching,
                ' so every read tries again and returns Nothing until data arrives.
                If _xdmdata Is Nothing Then LoadXDM()
                Return _xdmdata
            End Get
        End Property

        <XmlIgnore(), Browsable(False)> Public ReadOnly Property ReportXDM() As XdmNode
            Get
                Return Nothing
            End Get
        End Property

        <XmlIgnore(), Browsable(False)> Protected Friend ReadOnly Property TOCEnabled() As Boolean
            Get
                Return True
            End Get
        End Property

        <XmlIgnore(), [Browsable](False)> Protected Friend ReadOnly Property TOCIndex() As Boolean
            Get
                Return True
            End Get
        End Property

        ''' <summary>
        ''' Whether to disable the embedding of images encoded in base64
        ''' in CSS, HTML, and RDL documents.
        ''' </summary>
        <XmlIgnore, Browsable(False)>
        Public Overloads Property DisableEmbeddedImages As Boolean
            Get
                Return True
            End Get
            Set(value As Boolean)
            End Set
        End Property

        ''' <summary>
        ''' Whether to place page numbers in the content pane instead of the headers and footers.
        ''' </summary>
        <XmlIgnore, Browsable(False)>
        Public Overloads Property PDFPageNumbers As Boolean
            Get
                Return True
            End Get
            Set(value As Boolean)
            End Set
        End Property

#End Region

#Region "Clear"

        ''' <summary>
        ''' Clears a Report.
        ''' </summary>
        Public Overloads Sub Clear()

        End Sub

        ''' <summary>
        ''' Clears the Report Build.
        ''' </summary>
        Public Overloads Sub ClearBuild()

        End Sub

        Public Overloads Sub ClearLog()
            ' Goes through the Log property rather than _buildlog, so clearing a report that has
            ' never logged anything creates an empty log instead of failing on Nothing.
            Log.Clear()
        End Sub

        ''' <summary>
        ''' Clears the Report Data.
        ''' </summary>
        Public Overloads Sub ClearData()

        End Sub

        ''' <summary>
        ''' Clears all File Images in the report.
        ''' </summary>
        Public Overloads Sub ClearFileImages()

        End Sub

#End Region

#Region "Close"

        ''' <summary>
        ''' Closes the Report and disposes of native resources.
        ''' </summary>
        Public Overloads Sub Close()

        End Sub

#End Region

#Region "Copy"

        ''' <summary>
        ''' Creates a copy of the Report.
        ''' </summary>
        ''' <returns>The copy of the Report.</returns>
        Public Overridable Overloads Function CopyItem() As Report

            Return Nothing

        End Function

#End Region

#Region "OutputPath"

        ''' <summary>
        ''' Sets the Report Output Path.
        ''' </summary>
        ''' <param name="e">The Path.</param>
        Public Overloads Sub SetOutputPath(ByVal e As String)

        End Sub

        ''' <summary>
        ''' Sets the Report Output HTML File.
        ''' </summary>
        ''' <param name="e">The File.</param>
        Public Overloads Sub SetOutputHTMLFile(ByVal e As String)

        End Sub

        ''' <summary>
        ''' Sets the Report Output CSS File.
        ''' </summary>
        ''' <param name="e">The File.</param>
        Public Overloads Sub SetOutputCSSFile(ByVal e As String)

        End Sub

#End Region

#Region "GetDataSourceContext"

        ''' <summary>
        ''' The data source context of the given name among the report data's contexts; Nothing
        ''' when there is no report data or no context of that name.
        ''' </summary>
        Public Shared Function GetDataSourceContext(ByVal reportName As String, ByVal reportData As Reporting) As ReportDataSourceContext
            ' Returns Nothing both when no Reporting is given and when it has no context
            ' collection, so callers need only one Nothing check.
            If reportData Is Nothing OrElse reportData.ReportDataSourceContexts Is Nothing Then Return Nothing
            ' Matches on Name alone and returns the first match when several contexts share a
            ' name. VB string equality treats Nothing and "" as equal, so a reportName of Nothing
            ' finds the first context whose Name is empty or Nothing.
            Return reportData.ReportDataSourceContexts.FirstOrDefault(Function(context) context.Name = reportName)
        End Function

#End Region

#Region "OnCancel"

        Public Shared Sub OnCancel()

        End Sub

#End Region

#Region "Load"

#Region "TOC"

        Public Overloads Sub LoadTOC()
        End Sub

#End Region

#Region "XDM"

        ''' <summary>
        ''' Loads the XML Data into the Saxon node.
        ''' </summary>
        Public Overloads Function LoadXDM() As XdmNode

            ' Empty or missing XML returns Nothing without touching the cache, so DataXDM retries
            ' on its next read.
            If String.IsNullOrEmpty(_xml) Then Return Nothing
            ' The String overload is chosen because _xml is typed String. Its result is stored so
            ' that later DataXDM reads skip parsing.
            _xdmdata = LoadXDM(_xml)
            Return _xdmdata

        End Function

#End Region

#Region "Data"

        ''' <summary>
        ''' Loads the Report Data into the Report.
        ''' </summary>
        ''' <param name="e">The Report Data.</param>
        Public Overloads Sub LoadData(ByVal e As Object)

            ' Dispatches on the runtime type, in this order: DataSet, DataTable, XmlDocument, then
            ' any other non-Nothing object as text. Passing Nothing does nothing at all: no log
            ' entry and no DataLoaded event.
            If TypeOf e Is DataSet Then
                LoadData(DirectCast(e, DataSet))
            ElseIf TypeOf e Is DataTable Then
                Dim table As DataTable = DirectCast(e, DataTable)
                ' A table that belongs to no DataSet is added to a new one, which its DataSet
                ' property then returns. A table already inside a DataSet loads that whole
                ' DataSet, so its sibling tables come along. For example, passing one table of a
                ' three-table set loads all three.
                If table.DataSet Is Nothing Then
                    Dim data As New DataSet()
                    data.Tables.Add(table)
                End If
                LoadData(table.DataSet)
            ElseIf TypeOf e Is XmlDocument Then
                LoadData(DirectCast(e, XmlDocument))
            ElseIf e IsNot Nothing Then
                ' Any other object is turned into text and sent to LoadData(String). For example,
                ' a Uri passed as Object takes this route, not the LoadData(Uri) overload, because
                ' overloads are picked by the static type Object here.
                LoadData(e.ToString())
            End If

        End Sub

#End Region

#Region "Data Files"

        ''' <summary>
        ''' Loads the Report Data Source.
        ''' </summary>
        Public Overloads Sub LoadData()

            ' An empty DataFile is skipped silently, with no log entry. A non-empty one goes
            ' through LoadDataSource, which logs a missing file.
            If Not String.IsNullOrEmpty(DataFile) Then LoadDataSource()

        End Sub

        ''' <summary>
        ''' Loads and Validates the Data Source: the Data File read as its Data Type.
        ''' </summary>
        Public Overloads Sub LoadDataSource()

            ' Only local files pass this check; IO.File.Exists returns False for a URL. A missing
            ' file is logged as an error and the method returns without changing the loaded data
            ' or raising DataLoaded.
            If Not IO.File.Exists(DataFile) Then
                Log.Write("LoadData", ReportBuildItem.BuildStatuses.Error, "No data file " & DataFile)
                Exit Sub
            End If
            ' Both header variants of CSV go to LoadCSV, and all four XLS and XLSX variants go to
            ' LoadXLSX, which tells the header and no-header cases apart from DataType itself.
            ' Every other type, the three XML types included, is read as an XML document from
            ' DataFile.
            Select Case DataType
                Case DataTypes.CSV_WithHeader, DataTypes.CSV_NoHeader
                    LoadCSV(DataFile)
                Case DataTypes.XLS_WithHeader, DataTypes.XLS_NoHeader, DataTypes.XLSX_WithHeader, DataTypes.XLSX_NoHeader
                    ' LoadXLSX reads DataFile directly, so unlike LoadCSV it takes no path
                    ' argument.
                    LoadXLSX()
                Case DataTypes.JSon
                    LoadJSon()
                Case Else
                    LoadXMLDocument(DataFile)
            End Select

        End Sub

        Public Overloads Function ApplyDataFilters(ByVal e As DataSet, ByVal p As DataSetFilters) As Boolean

            Return True

        End Function

        Private Sub LoadDataTable()
        End Sub

        ''' <summary>
        ''' Gets a Table Name from the File Path.
        ''' </summary>
        Public Overloads Shared Function GetTableName(ByVal e As String) As String
            ' Strips folder and last extension only. For example, "C:\data\sales.q1.csv" gives
            ' "sales.q1". The loaders use the result as both the DataSet name and the single-table
            ' name.
            Return IO.Path.GetFileNameWithoutExtension(e)
        End Function

        ''' <summary>
        ''' Gets the Report Data Location Path.
        ''' </summary>
        Public Overloads Function GetDataLocation() As String
            Return Nothing
        End Function

        ''' <summary>
        ''' Gets the Relative or Absolute Report Path.
        ''' </summary>
        Public Overloads Function GetPath() As String
            Return Nothing
        End Function

        ''' <summary>
        ''' Loads the Report Data from the Report File.
        ''' </summary>
        ''' <param name="e">The File.</param>
        Public Overloads Sub LoadData(ByVal e As Uri)

        End Sub

        ''' <summary>
        ''' Loads the Report Data from the Data File.
        ''' </summary>
        ''' <param name="e">The Location of the File.</param>
        Public Overloads Sub LoadData(ByVal e As String)

            ' Values 0 to 2 are the XML types, which are parsed straight from e as a file or as
            ' XML text. Higher types reload through LoadData(String, String) with their own enum
            ' name as the prefix. That prefix finds the same member again, since each name starts
            ' with itself: for example, CSV_NoHeader yields "CSV_NoHeader", which matches only
            ' CSV_NoHeader. The file is then read as that type.
            If DataType > DataTypes.XML_Document Then LoadData(e, DataType.ToString()) Else LoadXMLDocument(e)

        End Sub

        Private Sub LoadXMLDocument(ByVal e As String, Optional ByVal p As String = "")
            Dim doc As New XmlDocument()
            ' Text whose first non-blank character is "<" is parsed as inline XML. Anything else
            ' is passed to XmlDocument.Load as a path or URL. For example, "  <rows/>" is parsed
            ' in place, while "data.xml" is opened as a file.
            If e.TrimStart().StartsWith("<") Then doc.LoadXml(e) Else doc.Load(e)
            ' The parsed document goes through LoadData(XmlDocument), which keeps the original XML
            ' text rather than a DataSet rewrite of it.
            LoadData(doc)
        End Sub

        ''' <summary>
        ''' Loads the Report Data from the Data File.
        ''' </summary>
        ''' <param name="e">The Data File.</param>
        ''' <param name="p">The Data Type of the File: a DataTypes name or its start ("CSV", "XLSX", "JSon", "XML").</param>
        Public Overloads Sub LoadData(ByVal e As String, ByVal p As String)

            ' Sets DataFile first, because LoadDataSource and the loaders it calls read the path
            ' from the property, not from e.
            DataFile = e
            ' Enum values come back in ascending numeric order, so the first member whose name
            ' starts with p, ignoring case, wins. For example, "csv" gives CSV_WithHeader, "XLS"
            ' gives XLS_WithHeader (5) before XLSX_WithHeader (7), and "XML" gives XML_Automatic.
            ' An unknown prefix, or an empty p, which every name starts with, yields XML_Automatic
            ' (0).
            DataType = [Enum].GetValues(GetType(DataTypes)).Cast(Of DataTypes)().FirstOrDefault(Function(t) t.ToString().StartsWith(p, StringComparison.OrdinalIgnoreCase))
            ' Routes through LoadDataSource, so a missing file is logged rather than thrown.
            LoadDataSource()

        End Sub

        ''' <summary>
        ''' Loads the worksheets of the Excel Data File, one table each, its first row the column
        ''' names where the Data Type has a header.
        ''' </summary>
        Public Overloads Sub LoadXLSX()
            ' Only the two WithHeader Excel types take column names from the first row; both
            ' NoHeader types number the columns instead.
            Dim header As Boolean = DataType = DataTypes.XLSX_WithHeader OrElse DataType = DataTypes.XLS_WithHeader
            ' The DataSet is named after the file, for example "sales" for "sales.xlsx", which
            ' becomes the data XML root element name through GetXml.
            Dim data As New DataSet(GetTableName(DataFile))
            ' The reader and the stream are both disposed when the block ends, even if reading
            ' throws. ExcelReaderFactory.CreateReader detects the workbook format from the stream
            ' content, which is why XLS and XLSX share this method.
            Using stream As IO.Stream = IO.File.OpenRead(DataFile), reader As IExcelDataReader = ExcelReaderFactory.CreateReader(stream)
                ' The body runs at least once, reading one worksheet per pass. NextResult advances
                ' to the next worksheet and returns False after the last one.
                Do
                    ' Each worksheet becomes a table named after the sheet, so the DataSet holds
                    ' one table per sheet in workbook order.
                    Dim table As DataTable = data.Tables.Add(reader.Name)
                    While reader.Read()
                        ' Columns are created from the first row read, and that row's FieldCount
                        ' fixes the column count for the whole sheet. A sheet with no rows ends
                        ' with an empty table that has no columns.
                        If table.Columns.Count = 0 Then
                            For index As Integer = 0 To reader.FieldCount - 1
                                Dim name As String = If(header, Convert.ToString(reader.GetValue(index)), "")
                                ' Blank or repeated header names fall back to "Column" and the
                                ' 1-based position. For example, a header row "Id", "", "Id" gives
                                ' the columns Id, Column2 and Column3. Without a header, every
                                ' column gets its positional name.
                                table.Columns.Add(If(name = "" OrElse table.Columns.Contains(name), "Column" & (index + 1), name))
                            Next
                            ' With a header, the header row only names the columns and is not
                            ' added as data. Without one, the first row falls through and becomes
                            ' the first data row.
                            If header Then Continue While
                        End If
                        ' The array has one slot per column. Slots beyond a shorter row's fields
                        ' stay Nothing.
                        Dim values(table.Columns.Count - 1) As Object
                        ' Math.Min drops fields past the column count, so a row wider than the
                        ' first row loses its extra cells instead of failing.
                        For index As Integer = 0 To Math.Min(reader.FieldCount, table.Columns.Count) - 1
                            ' Empty cells become DBNull. Every other value is stored as
                            ' invariant-culture text, so the number 1234.5 is always "1234.5"
                            ' whatever the current culture. All columns were added by name only,
                            ' so they hold strings.
                            values(index) = If(reader.GetValue(index) Is Nothing, DBNull.Value, CObj(Convert.ToString(reader.GetValue(index), Globalization.CultureInfo.InvariantCulture)))
                        Next
                        table.Rows.Add(values)
                    End While
                Loop While reader.NextResult()
            End Using
            ' The finished DataSet goes through LoadData(DataSet), which makes the XML text and
            ' raises DataLoaded.
            LoadData(data)
        End Sub

        Public Overloads Sub DecompressZIPPackage()
        End Sub

        ''' <summary>
        ''' Loads the JSon Data File: an object of named row arrays gives one table each, an array
        ''' of rows one table named after the file.
        ''' </summary>
        Private Sub LoadJSon()
            ' The whole file is read into memory before parsing.
            Dim text As String = IO.File.ReadAllText(DataFile)
            Dim data As DataSet
            ' A top-level JSON array is treated as rows of a single table. Anything else is
            ' expected to be an object whose properties are arrays of rows, each becoming a table
            ' named after its property.
            If text.TrimStart().StartsWith("[") Then
                data = New DataSet(GetTableName(DataFile))
                Dim table As DataTable = Newtonsoft.Json.JsonConvert.DeserializeObject(Of DataTable)(text)
                ' The table is named after the file. For example, "orders.json" holding [{"id":1}]
                ' gives a DataSet "orders" with one table "orders" and one row.
                table.TableName = GetTableName(DataFile)
                data.Tables.Add(table)
            Else
                ' Table names here come from the JSON property names. Only the DataSet itself is
                ' renamed after the file.
                data = Newtonsoft.Json.JsonConvert.DeserializeObject(Of DataSet)(text)
                data.DataSetName = GetTableName(DataFile)
            End If
            ' Both shapes finish through LoadData(DataSet), so JSON data reaches the same XML and
            ' Saxon path as every other source.
            LoadData(data)
        End Sub

        Private Sub LoadCSV(ByVal e As String)
            ' The table name comes from the file name. For example, "C:\in\stock.csv" loads as
            ' table "stock".
            LoadCSV(e, GetTableName(e))
        End Sub

        ''' <summary>
        ''' Loads the CSV Data File as the table p, its first row the column names where the Data
        ''' Type has a header.
        ''' </summary>
        Private Sub LoadCSV(ByVal e As String, ByVal p As String)
            ' The same name is used for the table and for the data set, so the XML root and the
            ' table element share it.
            Dim csv As New MIROVAN.DataEngine.Core.DataCSV() With {.TableName = p, .DataName = p}
            ' The second argument is True for every type except CSV_NoHeader, so CSV_WithHeader,
            ' and any other type reaching this method, reads the first line as column names.
            csv.LoadFile(e, DataType <> DataTypes.CSV_NoHeader)
            ' Hands the parsed data to the DataSet path, which stores it, makes the XML text and
            ' raises DataLoaded.
            LoadData(csv.DataSet)
        End Sub

        Private Sub LoadHTML(ByVal e As String)
        End Sub

        Private Sub LoadHTML(ByVal e As String, ByVal p As String)
        End Sub

#End Region

#Region "Data Objects"

        ''' <summary>
        ''' Loads the Report Data from the DataSet.
        ''' </summary>
        ''' <param name="e">The DataSet.</param>
        Public Overloads Sub LoadData(ByVal e As DataSet)

            ' The DataSet itself is kept, not a copy, so later changes to it show in DataSource
            ' but not in DataXML.
            _datasource = e
            ' GetXml writes the tables as XML under the DataSet's name. Going through the DataXML
            ' property also clears the cached Saxon node, so DataXDM reflects this load. For
            ' example, a set "sales" with table "sales" gives <sales><sales>…</sales></sales>.
            Me.DataXML = e.GetXml()
            ' Records the table count, so the log shows, for example, "3 table(s)" for a workbook
            ' with three sheets.
            Log.Write("LoadData", ReportBuildItem.BuildStatuses.Success, "Report data loaded: " & e.Tables.Count & " table(s).")
            ' Raised last, after the data, XML text and log are all in place.
            RaiseEvent DataLoaded()

        End Sub

        ''' <summary>
        ''' Loads the Report Data from the XML Data Document.
        ''' </summary>
        ''' <param name="e">The XML Document.</param>
        Public Overloads Sub LoadData(ByVal e As XmlDocument)

            ' ReadXml infers tables from the document's structure, giving DataSource a relational
            ' view of the same data.
            Dim data As New DataSet()
            data.ReadXml(New XmlNodeReader(e))
            _datasource = data
            ' The original document text is kept as DataXML, not the DataSet's rewrite of it, so
            ' XPath runs against the XML exactly as loaded, attributes and nesting included.
            Me.DataXML = e.OuterXml
            Log.Write("LoadData", ReportBuildItem.BuildStatuses.Success, "Report data loaded from XML.")
            ' Raised after the log entry, as in the DataSet overload, so handlers see consistent
            ' state.
            RaiseEvent DataLoaded()

        End Sub


        ''' <summary>
        ''' Loads the XML Data into the Saxon node.
        ''' </summary>
        Public Overloads Function LoadXDM(ByVal e As Object) As XdmNode

            Return Nothing

        End Function

        ''' <summary>
        ''' Loads the XML Data into the Saxon node.
        ''' </summary>
        Public Overloads Function LoadXDM(ByVal e As String) As XdmNode

            ' The text is parsed as XML directly. A path or malformed text throws an XmlException
            ' here rather than returning Nothing.
            Dim doc As New XmlDocument()
            doc.LoadXml(e)
            ' A new Saxon Processor is created for every call, so nodes built here share no
            ' compiler or configuration with other calls.
            Return New Processor().NewDocumentBuilder().Build(doc)
        End Function

#End Region

#End Region

#Region "Get"

        <XmlIgnore(), Browsable(False)>
        Public ReadOnly Property HasData() As Boolean
            Get
                ' True as soon as any XML text is loaded, even if it holds no rows. It stays False
                ' after binary deserialization, since _xml is NonSerialized.
                Return Not String.IsNullOrEmpty(_xml)
            End Get
        End Property

        ''' <summary>
        ''' Gets the Report Data XML.
        ''' </summary>
        ''' <returns>The Report Data XML as String.</returns>
        Public Function GetDataXML() As String

            ' Returns the raw text as loaded, without building the Saxon node, and Nothing when
            ' nothing has been loaded.
            Return _xml

        End Function

#Region "DataNamespace"

#Region "General"

        ''' <summary>
        ''' Determines whether the Report has any Namespace.
        ''' </summary>
        Public Function HasNamespace() As Boolean

            Return True
        End Function

        ''' <summary>
        ''' Gets the Report Namespace by Namespace name.
        ''' </summary>
        ''' <param name="e">The Namespace Name in the XSD to find.</param>
        Public Overloads Function GetNamespace(Optional ByVal e As String = "") As ReportNamespace
            Return Nothing

        End Function

        ''' <summary>
        ''' Gets the Root Namespace.
        ''' </summary>
        Public Function GetDefaultNamespace() As ReportNamespace

            Return Nothing

        End Function

#End Region

#End Region

#Region "DataFormat"

        ''' <summary>
        ''' Determines whether the Report has any Data Format.
        ''' </summary>
        Public Function HasDataFormat() As Boolean

            Return True
        End Function

        ''' <summary>
        ''' Gets the Report Data Format by Data Format name or GUID.
        ''' </summary>
        ''' <param name="e">The Data Format Name.</param>
        Public Overloads Function GetDataFormat(Optional ByVal e As String = "") As ReportDataFormat

            ' Returns Nothing when no formats are assigned rather than throwing.
            If _dataFormats Is Nothing Then Return Nothing
            ' Compares Name only and returns the first match when names repeat. With the default e
            ' of "", VB equality also matches a format whose Name is Nothing.
            Return _dataFormats.FirstOrDefault(Function(format) format.Name = e)

        End Function

        ''' <summary>
        ''' Gets the Report Data Formats.
        ''' </summary>
        ''' <param name="e">The Data Format Name.</param>
        Public Function GetDataFormats(ByVal e As String) As ReportDataFormats

            Return Nothing

        End Function

#End Region

        ''' <summary>
        ''' Determines whether the Report has any Resource.
        ''' </summary>
        Public Function HasResources() As Boolean

            Return True

        End Function

        ''' <summary>
        ''' Determines whether the Report has any Style.
        ''' </summary>
        Public Function HasStyles() As Boolean

            Return True

        End Function

        ''' <summary>
        ''' Gets the Report Style Section by the Section Name.
        ''' </summary>
        ''' <param name="e">The Section Name.</param>
        Public Function GetStyle(ByVal e As String) As ReportStyleRule

            Return Nothing

        End Function

        ''' <summary>
        ''' Gets the Query by Query Name.
        ''' </summary>
        ''' <param name="e">The Shared Query Content to parse.</param>
        Public Function GetQueryContent(ByVal e As String) As String

            Return Nothing

        End Function

        ''' <summary>
        ''' Gets the Report Rule Content by Rule Name.
        ''' </summary>
        ''' <param name="e">The Name of the Shared Rule Command to retrieve and Execute.</param>
        Public Function GetRuleContent(ByVal e As String) As String

            Return Nothing

        End Function

        ''' <summary>
        ''' Gets the Report Query by Query Name.
        ''' </summary>
        ''' <param name="e">The Query Name to Find.</param>
        Public Overloads Function GetQuery(ByVal e As String) As ReportQuery

            Return Nothing

        End Function

        ''' <summary>
        ''' Gets the Report Rule by Rule Name.
        ''' </summary>
        ''' <param name="e">The Rule Name to Find.</param>
        Public Overloads Function GetRule(ByVal e As String) As ReportCondition

            Return Nothing

        End Function

        ''' <summary>
        ''' Appends Type Casting before and after the Query Command as required
        ''' Due to odd behavior in Saxon 9.5 where some XQueries return different results than in prior versions of Saxon
        ''' </summary>
        Public Function ParseQuery(ByVal e As String) As String

            Return Nothing

        End Function

        ''' <summary>
        ''' Gets the Report Query.
        ''' </summary>
        ''' <param name="e">The Shared Query.</param>
        Public Overloads Function GetQuery(ByVal e As ReportQuery) As String

            Return Nothing

        End Function

        ''' <summary>
        ''' Gets the Report Query by Query Name.
        ''' </summary>
        ''' <param name="e">The Name of the Shared Query Command to use.</param>
        ''' <param name="p">The Namespace Prefix of the Data Name.</param>
        Public Overloads Function GetQuery(ByVal e As String,
            ByVal p As String) As String

            Return Nothing

        End Function

        ''' <summary>
        ''' Gets the Report Query by Query Name.
        ''' </summary>
        ''' <param name="e">The Name of the Shared Query Command to use.</param>
        ''' <param name="p">The Namespace Prefix of the Data Name used to return.</param>
        ''' <param name="s">The Namespace Prefix of the Data Name used for Formatting.</param>
        Public Overloads Function GetQuery(ByVal e As String,
            ByRef p As String,
            ByRef s As String) As ReportQuery

            Return Nothing

        End Function

        ''' <summary>
        ''' Gets the Report Rule by Rule Name.
        ''' </summary>
        ''' <param name="e">The Rule Name to find.</param>
        ''' <param name="p">The Namespace Prefix of the Report Data Name.</param>
        ''' <param name="s">The Namespace Prefix of the Data Name used for Formatting.</param>
        Public Overloads Function GetRule(ByVal e As String,
            ByRef p As String,
            ByRef s As String) As ReportCondition

            Return Nothing

        End Function

        ''' <summary>
        ''' Gets the Report Expression by Expression Identifier or Report Data Name.
        ''' </summary>
        ''' <param name="e">The Report Expression Identifier.</param>
        Public Function GetExpression(ByVal e As String) As ReportExpressionShared

            Return Nothing

        End Function

        ''' <summary>
        ''' Gets the Report Resource by Resource Name.
        ''' </summary>
        ''' <param name="e">The Name of the Resource to find.</param>
        Public Function GetResource(ByVal e As String) As ReportResource

            Return Nothing

        End Function

        ''' <summary>
        ''' Gets a specific Data Context.
        ''' </summary>
        ''' <param name="e">The Name or GUID of the Data Context.</param>
        Public Function GetDataContext(ByVal e As String) As ReportDataSourceContext

            Return Nothing

        End Function

#Region " GetGlobal / GetRunningTotal "

        ''' <summary>
        ''' Gets the Report Globals by Report Item Name.
        ''' </summary>
        ''' <param name="e">The Report Item Name.</param>
        Public Function GetReportGlobal(ByVal e As String) As ReportGlobal

            Return Nothing

        End Function

        ''' <summary>
        ''' Gets the Report Running Total by Running Total Name.
        ''' </summary>
        ''' <param name="e">The Running Total Name.</param>
        Public Function GetRunningTotal(ByVal e As String) As ReportRunningTotal

            Return Nothing

        End Function
#End Region

#Region "Get Expressions"

        ''' <summary>
        ''' Returns the list of Expressions used by the Report (Report.ReportExpressions) Property.
        ''' </summary>
        Public Function GetReportExpressions() As ReportExpressions

            Return Nothing

        End Function

#End Region

#End Region

#Region "Evaluate"

#Region "Rule"

        ''' <summary>
        ''' Evaluates a Report Condition to Boolean
        ''' </summary>
        ''' <param name="e">The Condition to Evaluate.</param>
        Public Overloads Function RuleToBoolean(ByVal e As String,
                                                ByVal p As String,
                                                Optional ByVal s As ReportCondition.RuleTypes = ReportCondition.RuleTypes.XQuery,
                                                Optional ByVal x As String = "",
                                                Optional ByVal y As String = "") As Boolean

            ' Evaluates the rule against the loaded data's node. When no data is loaded, DataXDM
            ' is Nothing, and the next overload substitutes an empty document.
            Return RuleToBoolean(e, p, s, x, DirectCast(Me.DataXDM, XdmItem))
        End Function

        Public Overridable Overloads Function RuleToBoolean(ByVal e As String,
                                                             ByVal p As String,
                                                             ByVal s As ReportCondition.RuleTypes,
                                                             ByVal x As String,
                                                             ByVal y As XdmItem) As Boolean

            ' An empty rule or the None type counts as passed, so items without a condition are
            ' always shown.
            If String.IsNullOrEmpty(e) OrElse s = ReportCondition.RuleTypes.None Then Return True
            ' With no context, the rule runs against an empty document: path expressions select
            ' nothing, while rules built from constants still evaluate.
            If y Is Nothing Then y = New Processor().NewDocumentBuilder().Build(New XmlDocument())
            ' The Python result text goes through CBool, so the script must produce text such as
            ' "True" or "False". Any other text makes CBool throw.
            If s = ReportCondition.RuleTypes.Python Then Return CBool(EvaluatePython(e, p, y))
            ' Wrapping the rule in boolean() guarantees exactly one atomic boolean, which makes
            ' First() and the cast to XdmAtomicValue hold. For example, the rule //order[total >
            ' 100] becomes boolean(//order[total > 100]), which is true when at least one such
            ' order exists and false for none.
            Return CBool(DirectCast(EvaluateXPath("boolean(" & e & ")", y, x).First(), XdmAtomicValue).Value())

        End Function

#End Region

#Region "XQuery"

        ''' <summary>
        ''' Evaluates an XQuery XPath node and returns the result as String.
        ''' </summary>
        ''' <param name="e">The XQuery Value.</param>
        ''' <param name="p">The Namespace Prefix of the XQuery Value.</param>
        ''' <param name="s">The XPath Node to Evaluate.</param>
        ''' <param name="x">The NamespaceUri of the Default XPath Element Namespace declared Before main module and functions defined.</param>
        Public Function EvaluateXQuery(ByVal e As String,
                                       ByVal p As String,
                                       ByVal s As XdmItem,
                                       ByVal x As String,
                                       Optional ByVal y As String = "") As String

            ' Evaluates through the String-namespace EvaluateXQuery overload, then joins every
            ' result item into one string with GetValue.
            Return GetValue(EvaluateXQuery(e, s, x)).ToString()

        End Function

        Public Function EvaluateXQuery(ByVal e As String,
                                        ByVal p As String,
                                        ByVal s As XdmItem,
                                        Optional ByVal x As ReportNamespace = Nothing,
                                        Optional ByVal y As String = "",
                                        Optional ByVal [as] As Boolean = False) As String

            ' x is a ReportNamespace here, so the call resolves to the ReportNamespace overload of
            ' EvaluateXQuery before the results are joined into one string.
            Return GetValue(EvaluateXQuery(e, s, x)).ToString()

        End Function

        ''' <summary>
        ''' Evaluates an XQuery / XPath Expression in String format.
        ''' </summary>
        ''' <param name="e">The XQuery / XPath Expression.</param>
        Public Function EvaluateExpression(ByVal e As String) As String

            ' With no loaded data there is nothing to evaluate against, so Nothing is returned
            ' rather than an empty string.
            If Me.DataXDM Is Nothing Then Return Nothing
            ' Every item of the XPath result is joined without separators. For example, a path
            ' selecting two name nodes "Ann" and "Bo" returns "AnnBo".
            Return GetValue(EvaluateXPath(e, Me.DataXDM)).ToString()

        End Function

        ''' <summary>
        ''' Nodes contribute their string value, which is the concatenated text of all descendants.
        ''' Atomic items contribute ToString. An empty sequence gives an empty builder, so callers
        ''' get "" rather than Nothing.
        ''' </summary>
        Private Function GetValue(ByVal e As XdmValue) As StringBuilder

            Dim value As New StringBuilder()
            For Each item As XdmItem In e
                Dim node As XdmNode = TryCast(item, XdmNode)
                value.Append(If(node IsNot Nothing, node.StringValue, item.ToString()))
            Next
            Return value

        End Function

        ''' <summary>
        ''' Evaluates an XPath and returns the result.
        ''' </summary>
        ''' <param name="e">The XPath.</param>
        ''' <param name="p">The Focus Node.</param>
        ''' <param name="s">The Default Element Namespace Uri.</param>
        Public Function EvaluateXPath(ByVal e As String,
                                        ByVal p As XdmItem,
                                        Optional ByVal s As String = "",
                                        Optional ByVal x As String = "") As XdmValue
            ' A new Processor and compiler are made for each call, so each expression is compiled
            ' afresh. An expression that fails to compile raises an exception from Compile.
            Dim selector As XPathSelector = New Processor().NewXPathCompiler().Compile(e).Load()
            ' The context item is what "." and relative paths refer to in the expression.
            selector.ContextItem = p
            Return selector.Evaluate()
        End Function

        ''' <summary>
        ''' Evaluates an XQuery in XSLT Format using the Default XPath Element Namespace Uri and returns the result.
        ''' </summary>
        Public Function EvaluateXQuery(ByVal e As String,
                                       ByVal p As XdmItem,
                                       ByVal s As ReportNamespace) As XdmValue

            ' Passes "" as the String argument, so the call goes to the String overload below,
            ' which does the evaluation.
            Return EvaluateXQuery(e, p, "")

        End Function

        ''' <summary>
        ''' Evaluates an XQuery in XSLT Format using the Default XPath Element Namespace Uri and returns the result.
        ''' </summary>
        Public Function EvaluateXQuery(ByVal e As String,
                                       ByVal p As XdmItem,
                                       Optional ByVal s As String = "",
                                       Optional ByVal x As String = "") As XdmValue

            ' Like EvaluateXPath, this builds a fresh Processor and compiles the query on every
            ' call, so repeated evaluations of the same query pay the compile cost each time.
            Dim evaluator As XQueryEvaluator = New Processor().NewXQueryCompiler().Compile(e).Load()
            evaluator.ContextItem = p
            ' Returns the whole result sequence. The string-returning EvaluateXQuery overloads
            ' join it with GetValue.
            Return evaluator.Evaluate()

        End Function


#End Region

#Region "Python"

        ''' <summary>
        ''' Runs the command with an empty prefix against the given context item, delegating to the
        ''' full EvaluatePython overload below.
        ''' </summary>
        Public Function EvaluatePython(ByVal e As String,
                              ByVal p As XdmItem,
                              Optional ByVal s As ReportNamespace = Nothing) As String

            ' The empty string fills the prefix slot of the full overload.
            Return EvaluatePython(e, "", p, s)

        End Function

        ''' <summary>
        ''' Reorders its arguments for the full overload: s becomes the prefix and p the context
        ''' item.
        ''' </summary>
        Public Function EvaluatePython(ByVal e As String,
                              ByVal p As XdmItem,
                              ByVal s As String,
                              ByVal x As String) As String

            Return EvaluatePython(e, s, p)
        End Function

        ''' <summary>
        ''' Uses the loaded data's node as the context, so the script runs against the current
        ''' report data.
        ''' </summary>
        Public Function EvaluatePython(ByVal e As String,
                              ByVal p As String,
                              Optional ByVal s As ReportNamespace = Nothing) As String

            ' When no data is loaded, DataXDM is Nothing and the script's context variable is set
            ' to Nothing.
            Return EvaluatePython(e, p, DirectCast(Me.DataXDM, XdmItem), s)

        End Function

        ''' <summary>
        ''' Evaluates a Python Command and returns a Python Object or Value.
        ''' </summary>
        ''' <param name="e">The Python Command.</param>
        ''' <param name="p">The Namespace Prefix of the Python Command.</param>
        ''' <param name="s">The Context Item.</param>
        Public Function EvaluatePython(ByVal e As String,
                                       ByVal p As String,
                                       ByVal s As XdmItem,
                                       Optional ByVal x As ReportNamespace = Nothing,
                                        Optional ByVal y As String = "",
                                        Optional ByVal [as] As Boolean = False) As String

            ' The host is disposed when the block ends, so each call runs in a fresh host and no
            ' variables carry over between calls.
            Using host As New PythonScriptHost()
                ' The context item is passed as text, or Nothing when there is none.
                host.RegisterVariable("context", If(s Is Nothing, Nothing, s.ToString()))
                ' The full raw XML text is exposed as "data" alongside the context, whatever
                ' context item was given.
                host.RegisterVariable("data", _xml)
                Dim result As Object = host.Execute(e)
                ' A returned value is converted with the invariant culture, so 1.5 is always
                ' "1.5". When the script returns nothing, the host's captured output is returned
                ' instead, so a script can answer either way.
                Return If(result IsNot Nothing, Convert.ToString(result, Globalization.CultureInfo.InvariantCulture), host.GetOutput())
            End Using

        End Function

#End Region

#End Region

#Region "Serialize"

        ''' <summary>
        ''' Gets the Report Definition Language (RDL) File.
        ''' </summary>
        Public Function GetRDL() As String

            Return Nothing

        End Function

        ''' <summary>
        ''' Sets the Report Definition Language (RDL) File.
        ''' </summary>
        Public Function SetRDL(ByVal e As String) As Report

            Return Nothing

        End Function

#End Region

#Region "Validate"

        ''' <summary>
        ''' Validates the Report Definition Language (RDL) File.
        ''' </summary>
        Public Overloads Function ValidateRDL(ByVal e As String) As Boolean

            Return True

        End Function

        ''' <summary>
        ''' Validates the Report Definition Language (RDL) File.
        ''' </summary>
        Public Overloads Shared Function ValidateRDL(ByVal e As String, ByVal p As Type) As Boolean
            Return True
        End Function

#End Region

#Region "License"

        Public Function GetLicenseData() As String
            Return Nothing
        End Function

        Public Sub SetLicenseData(ByVal e As String)
        End Sub

#End Region

#Region "Image Path"

        Public Function GetTempImageFile(Optional ByVal e As System.Drawing.Imaging.ImageFormat = Nothing) As String
            Return Nothing
        End Function

        Public Sub CreateHandle()
        End Sub

#End Region

#Region "Clone"

        Public Shared Function CloneReportItem(ByVal e As ReportBase) As ReportBase

            Return Nothing

        End Function

#End Region

#Region "Enums"

        ''' <summary>
        ''' The integer values are fixed explicitly, so each member keeps its stored number even if
        ''' members are reordered.
        ''' </summary>
        Public Enum BuildPaths As Integer
            Absolute = 0
            Relative = 1
        End Enum

        ''' <summary>
        ''' Declaration order matters in two places. LoadData(String) treats every value above
        ''' XML_Document (2) as a non-XML file type. LoadData(String, String) picks the first member
        ''' whose name starts with a prefix, in ascending value order, so moving XLS types after
        ''' XLSX types would change what "XLS" selects.
        ''' </summary>
        Public Enum DataTypes As Integer
            XML_Automatic = 0
            XML_Data_Set = 1
            XML_Document = 2
            CSV_WithHeader = 3
            CSV_NoHeader = 4
            XLS_WithHeader = 5
            XLS_NoHeader = 6
            XLSX_WithHeader = 7
            XLSX_NoHeader = 8
            JSon = 9
            HTML = 10
            MS_SQL = 11
            MDB = 12
            ODBC = 13
            OLEDB = 14
            MySQL = 15
        End Enum

        ''' <summary>
        ''' Each output form has a fixed integer value, so stored settings keep their meaning if
        ''' members are added.
        ''' </summary>
        Public Enum OutputTypes As Integer
            HTML = 0
            Text = 1
            CSV = 2
        End Enum

#End Region

    End Class
End Namespace
