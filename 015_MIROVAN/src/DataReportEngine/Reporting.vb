Imports System.ComponentModel
Imports System.Text
Imports System.Xml
Imports System.Xml.Serialization
Imports Saxon.Api
Imports MIROVAN.ContentConvertor.PDFDocument
Imports TuesPechkin

Namespace DataReportEngine


    ''' <summary>
    ''' Marked for binary serialization. Fields flagged NonSerialized come back as Nothing after
    ''' deserialization, so code that reads them later must not assume they survived a round trip.
    ''' </summary>
    <Serializable>
    Public Class Reporting
        Inherits EngineClassBase


#Region "Global Settings"

        ''' <summary>
        ''' Page count of the PDF most recently produced by GetPDF(HtmlToPdfDocument), read from the
        ''' converted bytes rather than estimated; it stays 0 until a PDF has been made.
        ''' </summary>
        Private m_PageCount As Integer
        Private allsections As Boolean
        Private m_SectionIndex As Integer
        Private m_TocLevel As Integer
        ''' <summary>
        ''' Set by LoadReport(XmlDocument) only after the definition's root was accepted and its
        ''' sections were read; a rejected definition leaves it as it was.
        ''' </summary>
        Private m_IsLoaded As Boolean
        ''' <summary>
        ''' Marks whether bodyHTML holds the output for the current definition and data. Build sets
        ''' it; each LoadReport and LoadData clears it, so the next GetHTML rebuilds instead of
        ''' returning HTML made from older input.
        ''' </summary>
        Private m_IsBuilt As Boolean
        Private m_IsCancelled As Boolean
        ''' <summary>
        ''' The PDF converter's global settings are excluded from binary serialization, so a
        ''' deserialized instance carries none.
        ''' </summary>
        <NonSerialized>
        Private m_GlobalSettings As TuesPechkin.GlobalSettings
        Private bAutoForm As Boolean
        ''' <summary>
        ''' Set by every LoadSubReport overload before loading, and nothing in this class sets it
        ''' back to False. While True, ToOutput() returns only the body fragment, so the sub-report
        ''' can be embedded in a parent page.
        ''' </summary>
        Private m_IsSubReport As Boolean
        ''' <summary>
        ''' Remembered by SaveHTML(name) after a successful write, and reused by SaveHTML() and
        ''' returned by GetOutputFileName. It stays Nothing until a named save has happened.
        ''' </summary>
        Private m_OutputFileName As String
        Private m_ReportQueries As ReportQueries
        Private m_ReportRules As ReportConditions
        Private m_HasCoverPage As Boolean
        Private m_HasTOC As Boolean
        Private m_HasFooter As Boolean

#End Region

#Region "Singleton Instance"

        Private _Report As Report
        ''' <summary>
        ''' The body buffer is per-build state and is not serialized.
        ''' </summary>
        <NonSerialized>
        Private bodyHTML As StringBuilder

        ''' <summary>
        ''' Cover page fragments and results are per-build state and are not serialized.
        ''' </summary>
        <NonSerialized>
        Private CoverPageSectionHTML As List(Of String)
        <NonSerialized>
        Private CoverPageSectionResult As String() = Nothing
        ''' <summary>
        ''' Created when the type is first used. InitializeProperties therefore runs at that point
        ''' for the shared object, before any caller builds its own instance.
        ''' </summary>
        <NonSerialized>
        Private Shared Instance As New Reporting

        ''' <summary>
        ''' WithEvents lets Handles clauses in this class bind to events of whatever Report is
        ''' assigned here. Assigning a new object moves those handlers to it and detaches them from
        ''' the old one.
        ''' </summary>
        Private WithEvents m_Report As Report
        Private Shared m_NewReportFont As String
        Private m_DesignView As Boolean
        Private m_ReportFont As String
        Private m_ReportFolders As ReportItemFolders
        ''' <summary>
        ''' Created with the object rather than in InitializeProperties. The ReportItems property
        ''' and GetFolderNames both work on this same collection, and ReportItems.ItemMove changes
        ''' its items in place.
        ''' </summary>
        Private m_ReportItems As New ReportItems()
        ''' <summary>
        ''' Replaced as a whole by LoadReport(XmlDocument) and by the ReportSections setter. Build
        ''' walks it in order, so a section's position in this collection is its position in the
        ''' output.
        ''' </summary>
        Private m_ReportSections As ReportSections
        ''' <summary>
        ''' The last definition document that LoadReport(XmlDocument) accepted. GetRDL returns its
        ''' text; a rejected document does not overwrite it.
        ''' </summary>
        Private m_RDL As XmlDocument

#End Region

#Region "Constructors"

        ''' <summary>
        ''' Every constructor runs InitializeProperties, so setup common to all overloads belongs
        ''' there rather than in a single overload.
        ''' </summary>
        Sub New()
            ' The parameterless constructor also runs for the shared Instance, so nothing here may
            ' depend on a definition or data being present.
            InitializeProperties()
        End Sub

        Public Sub New(XML As String)
            ' InitializeProperties has to come first: LoadReport writes to m_Report.Log and
            ' replaces m_ReportSections, and both must exist before it runs. The Boolean result of
            ' LoadReport is not checked, so a definition that cannot be read leaves an empty
            ' report whose failure appears only in the log.
            InitializeProperties()
            LoadReport(XML)
        End Sub

        Public Sub New(XML As XmlDocument)
            InitializeProperties()
            LoadReport(XML)
        End Sub

        Public Sub New(XML As XmlDocument, XSLTURI As Uri)
            InitializeProperties()
            LoadReport(XML)
        End Sub

        Public Sub New(XML As String, DataSource As Object)
            InitializeProperties()
            LoadReport(XML)
            ' Data is loaded after the definition, so the Report has already taken its properties
            ' from the definition's Report element. LoadData also clears m_IsBuilt, so the first
            ' output is built from both.
            LoadData(DataSource)
        End Sub

        Public Sub New(XSLTURI As Uri)
            InitializeProperties()
            LoadReport(XSLTURI)
        End Sub

        Public Sub New(XSLTURI As Uri, DataSource As Object)
            InitializeProperties()
            LoadReport(XSLTURI)
            LoadData(DataSource)
        End Sub


        Private Sub InitializeProperties()
            ' The Report receives this Reporting as its owner. Assigning the WithEvents field also
            ' attaches this class's Handles methods to the new Report's events.
            m_Report = New Report(Me)
            m_ReportSections = New ReportSections()
            ' An empty buffer lets Output return a StringBuilder, not Nothing, before the first
            ' Build.
            bodyHTML = New StringBuilder()
        End Sub

#End Region

#Region "Destructors"

        ''' <summary>
        ''' When disposing is True, the call comes from Dispose and managed members may be released.
        ''' When it is False, the call comes from a finalizer, and other managed objects must not be
        ''' touched because they may already be finalized.
        ''' </summary>
        Protected Overrides Sub Dispose(disposing As Boolean)

        End Sub

#End Region

#Region "Properties"

        ''' <summary>
        ''' Shadows hides any inherited member with this name. Code holding the object through an
        ''' EngineClassBase reference reaches the base member, not this one.
        ''' </summary>
        <XmlIgnore>
        <Browsable(False)>
        Public Shared Shadows Property Remote As Boolean
            Get
                Return True
            End Get
            Set(value As Boolean)
            End Set
        End Property

        <DisplayName("New Report Font")>
        <Category("Document Settings")>
        Public Shared Property NewReportFont As String
            Get
                Return Nothing
            End Get
            Set(value As String)
            End Set
        End Property

        ''' <summary>
        ''' Shadows hides any inherited DesignView, so callers typed as the base class do not see
        ''' this property. XmlIgnore keeps it out of saved XML.
        ''' </summary>
        <XmlIgnore>
        <DisplayName("Design View")>
        <Category("Document Settings")>
        Public Shadows Property DesignView As Boolean
            Get
                Return True
            End Get
            Set(value As Boolean)
            End Set
        End Property


        ''' <summary>
        ''' Runtime-only objects are hidden from the property grid with Browsable(False) and left
        ''' out of XML serialization with XmlIgnore. The same pattern is used for the read-only
        ''' members that follow.
        ''' </summary>
        <Browsable(False)>
        <XmlIgnore>
        Public ReadOnly Property XProcessor As Processor
            Get
                Return Nothing
            End Get
        End Property

        <Browsable(False)>
        <XmlIgnore>
        Public ReadOnly Property XQueryCompiler As XQueryCompiler
            Get
                Return Nothing
            End Get
        End Property

        <Browsable(False)>
        <XmlIgnore>
        Public ReadOnly Property StyleClass As String()
            Get
                Return Nothing
            End Get
        End Property

        ''' <summary>
        ''' Friend limits this to the same assembly. XmlIgnore keeps it out of saved XML.
        ''' </summary>
        <Browsable(False)>
        <XmlIgnore>
        Friend ReadOnly Property IsAutoForm As Boolean
            Get
                Return True
            End Get
        End Property

        <Browsable(False)>
        <XmlIgnore>
        Public ReadOnly Property Output As StringBuilder
            Get
                Return bodyHTML
            End Get
        End Property

        <Browsable(False)>
        <XmlIgnore>
        Public ReadOnly Property TOC As StringBuilder
            Get
                Return Nothing
            End Get
        End Property

        ''' <summary>
        ''' The type converter controls how Settings is expanded and edited in the property grid.
        ''' XmlIgnore keeps it out of the serialized report, so it must be supplied separately when
        ''' a report is reloaded.
        ''' </summary>
        <TypeConverter(GetType(PDFDocumentSettingsPropertiesConverter))>
        <Category("Document Settings")>
        <DisplayName("PDF Settings")>
        <XmlIgnore>
        Public Property PDFSettings As Settings
            Get
                Return Nothing
            End Get
            Set(value As Settings)
            End Set
        End Property

#Region "XmlSerialize"

#End Region

        ''' <summary>
        ''' The property grid shows this as "Details", but XmlSerializer still uses the member name
        ''' Report for its element. Changing DisplayName is safe for saved files, while renaming the
        ''' property is not.
        ''' </summary>
        <DisplayName("Details")>
        <Category("Reporting")>
        Public Property Report As Report
            Get
                ' The same object that LoadReport fills, that BuildItems logs to, and whose Title
                ' or Name becomes the page and PDF title.
                Return m_Report
            End Get
            Set(value As Report)
                ' Unlike InitializeProperties, which creates the Report with New Report(Me), this
                ' stores the given object as it is. Because the field is WithEvents, the event
                ' handlers move to the new Report. m_IsBuilt is left unchanged, so output that was
                ' already built stays until Build runs again.
                m_Report = value
            End Set
        End Property

        ''' <summary>
        ''' A new Reporting with the (sub) report at the location loaded.
        ''' </summary>
        Public Shared Function LoadFromUri(ByVal location As String) As Reporting
            ' A fresh instance, so m_IsSubReport is False until LoadSubReport runs.
            Dim loaded As New Reporting()
            ' With a null or empty location the caller gets an instance with nothing loaded.
            ' RelativeOrAbsolute accepts a plain relative path such as "sub\part.xml" as well as a
            ' full URI. The result of LoadSubReport is discarded, so a definition that cannot be
            ' read shows only in the new object's log.
            If Not String.IsNullOrEmpty(location) Then loaded.LoadSubReport(New Uri(location, UriKind.RelativeOrAbsolute))
            Return loaded
        End Function

        <Category("Document Settings")>
        <DisplayName("Report Font")>
        Public Property ReportFont As String
            Get
                Return Nothing
            End Get
            Set(value As String)
            End Set
        End Property

        ''' <summary>
        ''' Hidden from the property grid, but still serialized because it has no XmlIgnore.
        ''' </summary>
        <Browsable(False)>
        Public Property ReportFolders As ReportItemFolders
            Get
                ' Nothing here means ReportItems falls back to the application's folders.
                Return m_ReportFolders
            End Get
            Set(value As ReportItemFolders)
                m_ReportFolders = value
            End Set
        End Property

        ''' <summary>
        ''' The report items being worked on (such as the item to move into a folder). They are moved
        ''' among the report's folders, or the application's when the report has none.
        ''' </summary>
        <XmlIgnore>
        <Browsable(False)>
        Public ReadOnly Property ReportItems As ReportItems
            Get
                ' Folders is assigned again on every read, so a change to m_ReportFolders, or
                ' setting it to Nothing, takes effect the next time ReportItems is read. If()
                ' returns the first operand unless it is Nothing.
                m_ReportItems.Folders = If(m_ReportFolders, MainWindow.AppReportFolders)
                Return m_ReportItems
            End Get
        End Property

        ''' <summary>
        ''' The names of the folders of the folder type that hold the report items of that type.
        ''' </summary>
        Public Function GetFolderNames(ByVal folderType As ReportItemFolder.FolderTypes) As String
            ' Reading Me.ReportItems refreshes m_ReportItems.Folders; the loop then walks
            ' m_ReportItems, which is the same collection.
            Dim folders As ReportItemFolders = Me.ReportItems.Folders
            Dim names As New List(Of String)
            ' Example: three constants whose folders are named A, A and B give "A, B". An item
            ' whose FolderGUID matches no folder adds nothing, and an empty collection gives "".
            For Each item As Object In m_ReportItems
                ' FolderItemTypes is indexed by the integer value of folderType, so only the
                ' values 0, 1 and 2 have a matching entry. Items of other types are not counted.
                If Not DataReportEngine.ReportItems.FolderItemTypes(folderType).IsInstanceOfType(item) Then Continue For
                ' item is typed Object, so FolderGUID is resolved at run time through late
                ' binding.
                Dim folder As ReportItemFolder = folders.GetItem(item.FolderGUID)
                If folder IsNot Nothing AndAlso Not names.Contains(folder.Name) Then names.Add(folder.Name)
            Next
            Return String.Join(", ", names)
        End Function

        ''' <summary>
        ''' This property has no XmlIgnore, so XmlSerializer writes and reads it by its name. The
        ''' same holds for the other public read/write properties without XmlIgnore. Renaming any of
        ''' them changes the element name in saved reports, and older files would no longer fill
        ''' that property.
        ''' </summary>
        Public Property ReportNamespaces As ReportNamespaces
            Get
                Return Nothing
            End Get
            Set(value As ReportNamespaces)
            End Set
        End Property

        Public Property ReportNamespacesFile As ReportXMLFile
            Get
                Return Nothing
            End Get
            Set(value As ReportXMLFile)
            End Set
        End Property

        Public Property ReportDataFormats As ReportDataFormats
            Get
                Return Nothing
            End Get
            Set(value As ReportDataFormats)
            End Set
        End Property

        Public Property ReportDataFormatsFile As ReportXMLFile
            Get
                Return Nothing
            End Get
            Set(value As ReportXMLFile)
            End Set
        End Property

        Public Property ReportDataSourceContexts As ReportDataSourceContexts
            Get
                Return Nothing
            End Get
            Set(value As ReportDataSourceContexts)
            End Set
        End Property

        Public Property ReportDataContextsFile As ReportXMLFile
            Get
                Return Nothing
            End Get
            Set(value As ReportXMLFile)
            End Set
        End Property

        Public Property ReportResources As ReportResources
            Get
                Return Nothing
            End Get
            Set(value As ReportResources)
            End Set
        End Property

        Public Property ReportResourcesFile As ReportXMLFile
            Get
                Return Nothing
            End Get
            Set(value As ReportXMLFile)
            End Set
        End Property

        <DisplayName("Constants")>
        <Title("Report Constants")>
        <Description("The Report Constants for the Report as Embedded Data or Files.")>
        <Category("Report Design")>
        Public Property ReportConstants As ReportConstants
            Get
                Return Nothing
            End Get
            Set(value As ReportConstants)
            End Set
        End Property

        Public Property ReportConstantsFile As ReportXMLFile
            Get
                Return Nothing
            End Get
            Set(value As ReportXMLFile)
            End Set
        End Property

        <Category("Report Design")>
        <Title("Report Queries")>
        <DisplayName("Queries")>
        <Description("The Report Queries for the Report as Embedded Data or Files.")>
        Public Property ReportQueries As ReportQueries
            Get
                Return Nothing
            End Get
            Set(value As ReportQueries)
            End Set
        End Property

        Public Property ReportQueriesFile As ReportXMLFile
            Get
                Return Nothing
            End Get
            Set(value As ReportXMLFile)
            End Set
        End Property

        <ItemName("ReportRule")>
        <Category("Report Design")>
        <DisplayName("Rules")>
        <Description("The Report Rules for the Report as Embedded Data or Files.")>
        <Title("Report Rules")>
        Public Property ReportRules As ReportConditions
            Get
                Return Nothing
            End Get
            Set(value As ReportConditions)
            End Set
        End Property

        Public Property ReportRulesFile As ReportXMLFile
            Get
                Return Nothing
            End Get
            Set(value As ReportXMLFile)
            End Set
        End Property

        Public Property ReportStyles As ReportStyleRules
            Get
                Return Nothing
            End Get
            Set(value As ReportStyleRules)
            End Set
        End Property

        Public Property ReportStylesFile As ReportXMLFile
            Get
                Return Nothing
            End Get
            Set(value As ReportXMLFile)
            End Set
        End Property

        Public Property ReportExpressions As ReportExpressions
            Get
                Return Nothing
            End Get
            Set(value As ReportExpressions)
            End Set
        End Property

        Public Property ReportExpressionsFile As ReportXMLFile
            Get
                Return Nothing
            End Get
            Set(value As ReportXMLFile)
            End Set
        End Property

        Public Property ReportGlobals As ReportGlobals
            Get
                Return Nothing
            End Get
            Set(value As ReportGlobals)
            End Set
        End Property

        Public Property ReportGlobalsFile As ReportXMLFile
            Get
                Return Nothing
            End Get
            Set(value As ReportXMLFile)
            End Set
        End Property

        Public Property ReportRunningTotals As ReportRunningTotals
            Get
                Return Nothing
            End Get
            Set(value As ReportRunningTotals)
            End Set
        End Property

        Public Property ReportRunningTotalsFile As ReportXMLFile
            Get
                Return Nothing
            End Get
            Set(value As ReportXMLFile)
            End Set
        End Property

        <Category("Report Design")>
        <Title("Report Sections")>
        <DisplayName("Sections")>
        <Description("The Report Sections for the Report.")>
        Public Property ReportSections As ReportSections
            Get
                ' After LoadReport this holds only the sections read from that definition; earlier
                ' sections are dropped.
                Return m_ReportSections
            End Get
            Set(value As ReportSections)
                ' Setting new sections does not clear m_IsBuilt. If output was already built,
                ' GetHTML keeps returning it until Build is called again.
                m_ReportSections = value
            End Set
        End Property

#End Region

#Region "Instance"

        Public Shared Function GetReporting() As Reporting
            Return Nothing
        End Function

        Public Sub SetActive()

        End Sub

        Public Sub SubReporting(Optional value As Report = Nothing)

        End Sub

        Public Sub Close()

        End Sub

        Public Sub Clear()

        End Sub

        Public Sub ClearLog()
            ' Delegates to the Report; the build log lives there, not in this class.
            m_Report.ClearLog()
        End Sub

        Public Sub ClearData()

        End Sub

        Public Sub ClearSections()

        End Sub

        Public Sub ReLoad()

        End Sub

        Private Sub ResetState()

        End Sub

        Public Sub ClearElements()

        End Sub

        Public Sub ClearTemp()

        End Sub

        Public Sub Cancel()

        End Sub

#End Region

#Region "LoadReporting"

        Public Sub CreateNew()

        End Sub

        Public Sub LoadData()
            ' Clearing the flag first makes the next GetHTML or ToOutput rebuild with the new
            ' data. The other LoadData overloads follow the same order.
            m_IsBuilt = False
            m_Report.LoadData()
        End Sub

        Public Sub LoadData(value As String)
            m_IsBuilt = False
            m_Report.LoadData(value)
        End Sub

        Public Sub LoadData(value As String, format As String)
            m_IsBuilt = False
            m_Report.LoadData(value, format)
        End Sub

        Public Sub LoadData(value As Object)
            m_IsBuilt = False
            m_Report.LoadData(value)
        End Sub

        Public Sub LoadData(value As DataSet)
            ' CObj forces the call to the Object overload. Without it, overload resolution would
            ' pick LoadData(DataSet) again and the method would call itself without end. The same
            ' holds for the XmlDocument overload below.
            LoadData(CObj(value))
        End Sub

        Public Sub LoadData(value As XmlDocument)
            LoadData(CObj(value))
        End Sub

        Public Function LoadReport(value As Uri) As Boolean
            Return LoadReport(If(value.IsAbsoluteUri AndAlso value.IsFile, value.LocalPath, value.OriginalString))
        End Function

        Public Function LoadSubReport(value As Uri) As Boolean
            ' The flag is set before loading and stays set even if the load fails.
            m_IsSubReport = True
            Return LoadReport(value)
        End Function

        Public Function GetRDL(source As Uri) As String
            Return Nothing
        End Function

        Public Function LoadReport(value As String) As Boolean
            Dim definition As New XmlDocument()
            Try
                ' Text whose first non-blank character is "<" is read as inline XML, e.g. "
                ' <Reporting/>". Any other text is read as a path or URL for XmlDocument.Load.
                ' Leading whitespace is ignored only for this test.
                If value.TrimStart().StartsWith("<") Then definition.LoadXml(value) Else definition.Load(value)
            Catch ex As Exception When TypeOf ex Is XmlException OrElse TypeOf ex Is IO.IOException
                ' Only XML and I/O errors are logged and reported as False. Other exception types
                ' are not caught here and reach the caller.
                m_Report.Log.Write("LoadReport", ReportBuildItem.BuildStatuses.Error, "The report definition could not be read.", ex.Message)
                Return False
            End Try
            ' The string overload only parses the text; the checks and the reading of the
            ' definition all happen in the XmlDocument overload.
            Return LoadReport(definition)
        End Function

        Public Function LoadReport(value As XmlDocument) As Boolean
            Dim root As XmlElement = value.DocumentElement
            ' LocalName ignores any namespace prefix, so <r:Reporting> is accepted. On rejection
            ' m_RDL, the sections and both flags stay as they were.
            If root Is Nothing OrElse root.LocalName <> "Reporting" Then
                m_Report.Log.Write("LoadReport", ReportBuildItem.BuildStatuses.Error, "The report definition has no Reporting element.")
                Return False
            End If
            m_RDL = value
            ' The sections are replaced before reading, so loading a second definition does not
            ' add to the first one's sections.
            m_ReportSections = New ReportSections()
            ' The element indexer returns the first child element named Report, or Nothing. Its
            ' values are written onto the existing m_Report, so properties the definition leaves
            ' out keep their earlier values. Conversion errors in this call are not caught here.
            Dim details As XmlElement = root("Report")
            If details IsNot Nothing Then ReadProperties(details, m_Report)
            ' Each element child of a ReportSections element becomes one section, in document
            ' order.
            For Each element As XmlElement In root.SelectNodes("ReportSections/*")
                ' Each such element has to name a ReportSection type. A different ReportBase type
                ' makes CType throw, while an element ReadItem rejects (Nothing) is simply
                ' skipped.
                Dim section As ReportSection = CType(ReadItem(element, Nothing), ReportSection)
                If section IsNot Nothing Then m_ReportSections.Add(section)
            Next
            ' The definition counts as loaded, but output must be rebuilt, so the next GetHTML
            ' calls Build.
            m_IsLoaded = True
            m_IsBuilt = False
            m_Report.Log.Write("LoadReport", ReportBuildItem.BuildStatuses.Success, "Report definition loaded with " & m_ReportSections.Count & " section(s).")
            Return True
        End Function

        ''' <summary>
        ''' Creates the report element an element of the definition names (by its element name or
        ''' xsi:type), with its simple properties and its report items.
        ''' </summary>
        Private Function ReadItem(element As XmlElement, parent As ReportBase) As ReportBase
            ' An xsi:type attribute takes precedence over the element name. For example, <Item
            ' xsi:type="ReportText"> creates a ReportText, while <ReportText> without the
            ' attribute gives the same type from its name.
            Dim typeName As String = element.GetAttribute("type", "http://www.w3.org/2001/XMLSchema-instance")
            If String.IsNullOrEmpty(typeName) Then typeName = element.LocalName
            ' The type is looked up only in the assembly that defines ReportBase and only under
            ' the MIROVAN.DataReportEngine namespace. The lookup is case-sensitive, so
            ' "reporttext" is not found.
            Dim itemType As Type = GetType(ReportBase).Assembly.GetType("MIROVAN.DataReportEngine." & typeName)
            ' Types that do not derive from ReportBase are rejected together with unknown names. A
            ' definition can therefore create only report elements, and an unrecognised element
            ' costs only a warning, not the whole load.
            If itemType Is Nothing OrElse Not GetType(ReportBase).IsAssignableFrom(itemType) Then
                m_Report.Log.Write(typeName, ReportBuildItem.BuildStatuses.Warning, "Unknown report item type skipped.")
                Return Nothing
            End If
            ' The type needs a public parameterless constructor. This call is outside the Try, so
            ' its failure reaches the caller.
            Dim item As ReportBase = CType(Activator.CreateInstance(itemType), ReportBase)
            Try
                ' Properties are read before the item is linked to the report and its parent. If
                ' any of these three steps fails, the whole element, including its children, is
                ' left out and the load continues.
                ReadProperties(element, item)
                item.SetReport(m_Report)
                item.SetParent(parent)
            Catch ex As Exception
                m_Report.Log.Write(typeName, ReportBuildItem.BuildStatuses.Error, "The report item could not be read.", ex.Message)
                Return Nothing
            End Try
            ' Only containers read a ReportItems child. ReadProperties skips that name, so the
            ' children are created once, here, with the container as their parent.
            Dim container As ReportContainer = TryCast(item, ReportContainer)
            If container IsNot Nothing Then
                ' A fresh collection, so items never carry over from the object's defaults.
                container.ReportItems = New ReportItems()
                For Each child As XmlElement In element.SelectNodes("ReportItems/*")
                    Dim childItem As ReportBase = ReadItem(child, container)
                    If childItem IsNot Nothing Then container.ReportItems.Add(childItem)
                Next
            End If
            Return item
        End Function

        ''' <summary>
        ''' Sets each simple (text, number, Boolean, enum) property that a child element names, and
        ''' each list of report elements (such as a table's columns) from the elements it holds.
        ''' </summary>
        Private Sub ReadProperties(element As XmlElement, target As Object)
            ' TypeDescriptor returns the component-model properties, which include any provided by
            ' type descriptors, not only reflected ones.
            Dim properties As PropertyDescriptorCollection = TypeDescriptor.GetProperties(target)
            For Each child As XmlElement In element.ChildNodes.OfType(Of XmlElement)()
                ' Find is called with ignoreCase False, so an element must match the property name
                ' exactly, e.g. <Title> but not <title>.
                Dim prop As PropertyDescriptor = properties.Find(child.LocalName, False)
                ' Elements with no matching settable property are ignored without a log entry.
                ' ReportItems is excluded because ReadItem reads it for containers.
                If prop Is Nothing OrElse prop.IsReadOnly OrElse child.LocalName = "ReportItems" Then Continue For
                ' An element whose first child is an element is treated as structured content. A
                ' list-typed property gets a new list built from that content. XmlDocument drops
                ' whitespace-only text between elements by default, so indented XML still has an
                ' element as its first child.
                If child.HasChildNodes AndAlso child.FirstChild.NodeType = XmlNodeType.Element AndAlso GetType(IList).IsAssignableFrom(prop.PropertyType) Then
                    ' Abstract types, which include interface types such as IList itself, cannot
                    ' be created, so such a list property is left as it was.
                    If prop.PropertyType.IsAbstract Then Continue For
                    Dim list As IList = CType(Activator.CreateInstance(prop.PropertyType), IList)
                    For Each listElement As XmlElement In child.ChildNodes.OfType(Of XmlElement)()
                        ' Each list entry is read as a report element whose parent is the target
                        ' when the target is a ReportBase. An entry ReadItem rejects is left out,
                        ' and the list keeps the others in order.
                        Dim listItem As ReportBase = ReadItem(listElement, TryCast(target, ReportBase))
                        If listItem IsNot Nothing Then list.Add(listItem)
                    Next
                    ' The whole list is replaced, so entries the object had before are dropped.
                    prop.SetValue(target, list)
                    Continue For
                ElseIf child.HasChildNodes AndAlso child.FirstChild.NodeType = XmlNodeType.Element Then
                    ' A nested object (e.g. <PageSettings><Margin>10</Margin></PageSettings>) is
                    ' filled in place when the property already holds one; otherwise a new
                    ' instance is created. Its properties are then read recursively with the same
                    ' rules, and the object is assigned back.
                    Dim value As Object = If(prop.GetValue(target), Activator.CreateInstance(prop.PropertyType))
                    ReadProperties(child, value)
                    prop.SetValue(target, value)
                    Continue For
                End If
                Dim converter As TypeConverter = TypeDescriptor.GetConverter(prop.PropertyType)
                If prop.PropertyType Is GetType(String) Then
                    ' Strings get the raw inner text, with no trimming, so an empty element gives
                    ' "".
                    prop.SetValue(target, child.InnerText)
                ElseIf converter.CanConvertFrom(GetType(String)) Then
                    ' Other types are converted with the invariant culture, so "1.5" means 1.5
                    ' whatever the machine's culture. Boolean accepts "True" and "False", and an
                    ' enum accepts its member names. A type with no string converter is skipped,
                    ' while text that fails conversion throws.
                    prop.SetValue(target, converter.ConvertFromInvariantString(child.InnerText))
                End If
            Next
        End Sub

        Public Function LoadSubReport(value As String) As Boolean
            m_IsSubReport = True
            Return LoadReport(value)
        End Function

        Public Function LoadSubReport(value As XmlDocument) As Boolean
            m_IsSubReport = True
            Return LoadReport(value)
        End Function


        Public Sub SaveReport(value As String)

        End Sub

        Public Function GetRDL() As String
            ' The text of the last definition accepted by LoadReport, or Nothing before any has
            ' been accepted.
            Return If(m_RDL Is Nothing, Nothing, m_RDL.OuterXml)
        End Function

        Public Function SetRDL(rdl As String) As Reporting
            ' Returns Me so calls can be chained. The load result is discarded, so a definition
            ' that cannot be read leaves the previous m_RDL and sections in place, with the
            ' failure recorded in the log.
            LoadReport(rdl)
            Return Me
        End Function


        Public Function GetDataXML() As String
            ' The data is held by the Report, which produces its XML.
            Return m_Report.GetDataXML()
        End Function

        Public Function ValidateLicense(value As String) As Boolean
            Return True
        End Function

        Public Sub LoadStructure()

        End Sub

        Public Sub LoadElements()

        End Sub

        Public Sub LoadFileElements()

        End Sub

        Public Sub LoadCSS()

        End Sub

        Public Sub LoadCSS(value As String, files As String)

        End Sub

        Public Sub LoadCSS(builder As DataURIBuilder, files As String)

        End Sub

        Public Sub LoadCSS(builder As DataURIBuilder)

        End Sub

        Public Function GetClasses(value As String) As String()
            Return Nothing
        End Function

        Public Shared Function AddClasses(sAllClasses() As String, sNewClasses() As String) As String()
            Return Nothing
        End Function

        Public Sub LoadNamespaces()

        End Sub

        Public Sub LoadFileNamespaces()

        End Sub

        Public Sub LoadConstants()

        End Sub

        Public Sub LoadQueries()

        End Sub

        Public Sub LoadRules()

        End Sub

        Public Sub LoadDataFormats()

        End Sub

        Public Sub LoadFileDataFormats()

        End Sub

        Public Sub ImportConstants(files As String)

        End Sub

        Public Sub ImportQueries(files As String)

        End Sub

        Public Sub ImportRules(files As String)

        End Sub

        Public Sub ImportDataFormats(value As String)

        End Sub

        Public Sub ImportDataSourceContexts(value As String)

        End Sub

        Public Sub ImportNamespaces(files As String)

        End Sub

        Public Sub ImportStyles(files As String)

        End Sub

        Public Sub ImportExpressions(files As String)

        End Sub

        Public Sub LoadExpressions()

        End Sub

        Public Sub ImportResources(files As String)

        End Sub

        Public Sub LoadResources()

        End Sub

        Public Sub LoadFileConstants()

        End Sub

        Public Sub LoadFileQueries()

        End Sub

        Private Sub LoadFileQueries(value As ReportQueries)

        End Sub

        Public Sub LoadFileRules()

        End Sub

        Private Sub LoadFileRules(value As ReportConditions)

        End Sub

        Public Sub LoadFileExpressions()

        End Sub

        Public Sub LoadFileResources()

        End Sub

        Public Sub LoadStyles()

        End Sub

        Public Sub LoadFileStyles()

        End Sub

        Public Sub LoadDataContexts()

        End Sub

        Public Sub LoadFileDataContexts()

        End Sub

        Public Sub LoadFileGlobals()

        End Sub

        Public Sub LoadFileRunningTotals()

        End Sub

        Public Sub LoadGlobals()

        End Sub

        Public Sub ImportGlobals(files As String)

        End Sub

        Public Sub LoadRunningTotals()

        End Sub

        Public Sub ImportRunningTotals(files As String)

        End Sub
#End Region

#Region "Outputs"
        Public Function GetOutputFileName() As String
            ' The name remembered by the last SaveHTML(name), or Nothing before a named save.
            Return m_OutputFileName
        End Function

#End Region

#Region "Sections Outputs"
        Public Function ToOutput() As String
            ' A sub-report returns only the body fragment so a parent can embed it. A top-level
            ' report returns the full page with head, CSS and title.
            Return GetHTML(Not m_IsSubReport)
        End Function

        Public Function ToOutput(PDF As Boolean, Optional MIROVAN As Boolean = False) As String
            ' Returns the full page, the same HTML that BuildPDF sends to the converter.
            Return GetHTML(True)
        End Function

        Public Sub Build(Optional ByVal MIROVAN As Boolean = False)
            ' A new buffer each time, so building twice does not repeat the output.
            bodyHTML = New StringBuilder()
            For Each section As ReportSection In m_ReportSections
                ' Sections are written in collection order, each wrapped by BuildSection.
                bodyHTML.Append(BuildSection(section))
            Next
            ' Set only after every section has been written; BuildItems catches and logs item
            ' failures, so one bad item does not stop the build.
            m_IsBuilt = True
            m_Report.Log.Write("Build", ReportBuildItem.BuildStatuses.Success, "Report built: " & m_ReportSections.Count & " section(s).")
        End Sub

        Public Sub BuildBody(Optional ByVal MIROVAN As Boolean = False)

        End Sub

        Private Sub BuildCoverPage()

        End Sub

        Private Function AddToTOC(CoverPageHTML As StringBuilder) As Boolean
            Return True
        End Function

        Public Sub Build(sect As ReportSection)

        End Sub

        Public Sub Build(base As ReportBaseOutput)

        End Sub

        Public Function GetOutput(base As ReportCoverPage) As String
            Return Nothing
        End Function

        Public Function GetOutput(base As ReportTOC) As String
            Return Nothing
        End Function

        Public Function GetOutput(base As ReportSection) As String
            Return Nothing
        End Function

        Public Function GetOutput(base As ReportBaseOutput) As String
            Return Nothing
        End Function

        Public Function GetBodyTag() As String
            Return "<body>"
        End Function

        Public Function GetFooter() As String
            Return Nothing
        End Function
#End Region

#Region "Sections"
#Region "PDF"
        Public Function BuildPDF() As HtmlToPdfDocument
            Dim pdfDocument As New HtmlToPdfDocument()
            ' If() falls back to Name only when Title is Nothing; an empty Title is used as it is.
            pdfDocument.GlobalSettings.DocumentTitle = If(m_Report.Title, m_Report.Name)
            ' The whole report becomes one converter object. Since GetHTML(True) builds if needed,
            ' the PDF always reflects the current definition and data.
            pdfDocument.Objects.Add(New ObjectSettings With {.HtmlText = GetHTML(True)})
            Return pdfDocument
        End Function


        Public Function BuildPDF(base As ReportSectionBase) As HtmlToPdfDocument
            ' One section's document: the report's title over that section's own page.
            Dim pdfDocument As New HtmlToPdfDocument()
            pdfDocument.GlobalSettings.DocumentTitle = If(m_Report.Title, m_Report.Name)
            pdfDocument.Objects.Add(GetSectionSettings(base))
            Return pdfDocument
        End Function

        ''' <summary>
        ''' When the caller passes no counter, it is -1.
        ''' </summary>
        Private Function GetObjectSettings(base As ReportSectionBase,
                                           Optional ByVal counter As Integer = -1
                                                           ) As ObjectSettings
            Return Nothing

        End Function


        Private Sub SetTableOfContents(ByVal pdfDocument As HtmlToPdfDocument)

        End Sub

        Private Function GetGlobalSettings() As HtmlToPdfDocument
            Return Nothing

        End Function

        Private Function GetReportPDF() As Byte()
            Return Nothing

        End Function

        Private Function GetPDFSettings() As Byte()
            Return Nothing
        End Function

        Private Sub SavePDFSettings(pdfDocument As HtmlToPdfDocument)

        End Sub

        Private Sub UpdateGlobalSettings()

        End Sub

        Public Function GetPDF() As Byte()
            ' Builds the PDF document, converts it, and records the page count as a side effect.
            Return GetPDF(BuildPDF())
        End Function

        Public Function GetPDF(base As ReportSectionBase) As Byte()
            Return GetPDF(BuildPDF(base))
        End Function

        Public Function GetPDFPageCount(PDF As Byte()) As Integer
            ' Opening in Import mode parses the bytes from memory without writing a file. Bytes
            ' that are not a PDF make PdfReader throw, and Nothing throws when the stream is
            ' created.
            Using document As PdfSharp.Pdf.PdfDocument = PdfSharp.Pdf.IO.PdfReader.Open(New IO.MemoryStream(PDF), PdfSharp.Pdf.IO.PdfDocumentOpenMode.Import)
                Return document.PageCount
            End Using
        End Function

        Public Function GetPDF(pdfDocument As HtmlToPdfDocument) As Byte()
            ' The page count can only be read from the converted bytes, so it comes after the
            ' conversion and overwrites the count from any earlier PDF.
            Dim pdf As Byte() = ConvertPDF(pdfDocument)
            m_PageCount = GetPDFPageCount(pdf)
            m_Report.Log.Write("PDF", ReportBuildItem.BuildStatuses.Success, "PDF built: " & m_PageCount & " page(s).")
            Return pdf
        End Function

        Private Function GetConvertResult(settings As ObjectSettings) As Byte()
            Return Nothing

        End Function

        Private Function GetSectionSettings(base As ReportSectionBase) As ObjectSettings
            ' A new settings object per call; the section's HTML is written into it.
            Dim settings As New ObjectSettings()
            GetPDFSettings(settings, base)
            Return settings
        End Function

        ''' <summary>
        ''' The section's page: its items built on the report's data, in the report's page.
        ''' </summary>
        Private Sub GetPDFSettings(settings As ObjectSettings, base As ReportSectionBase)
            ' This builds the section's items directly each time. bodyHTML and m_IsBuilt are not
            ' used or changed, so a section PDF does not disturb the report's cached output.
            settings.HtmlText = GetPage("<div class=""ReportSection"">" & Environment.NewLine & BuildItems(base) & "</div>" & Environment.NewLine, True)
        End Sub


#End Region

#Region "Writers"


#End Region


#Region "Cover Page"
        Public Function BuildSections() As String
            Return Nothing

        End Function

        Public Function GetSections() As String
            Return Nothing

        End Function

        Public Function Build(CoverPage As ReportCoverPage) As String
            Return Nothing

        End Function


        Public Function BuildSection(section As ReportSection) As String
            ' Example: a section with one text item "Hi" gives a div of class ReportSection
            ' containing "<p>Hi</p>" followed by a newline.
            Return "<div class=""ReportSection"">" & Environment.NewLine & BuildItems(section) & "</div>" & Environment.NewLine
        End Function

        ''' <summary>
        ''' The HTML of a section's or group's report items, in order; an item whose rule fails is
        ''' left out, and a group writes its own items.
        ''' </summary>
        Friend Function BuildItems(container As ReportContainer) As String
            ' Every item's output goes into one builder. A Nothing collection, or an empty one,
            ' gives "".
            Dim html As New StringBuilder()
            If container.ReportItems IsNot Nothing Then
                For Each item As ReportBase In container.ReportItems
                    ' The length before this item is kept so that the item's own output can be
                    ' read back from the builder after it is appended.
                    Dim start As Integer = html.Length
                    Try
                        ' Only paragraphs and plain report items are tested against their rule.
                        ' All other types are always written.
                        If (TypeOf item Is ReportParagraphing AndAlso Not DirectCast(item, ReportParagraphing).RuleToBoolean()) OrElse
                           (TypeOf item Is ReportItem AndAlso Not DirectCast(item, ReportItem).RuleToBoolean()) Then
                            m_Report.Log.Write(item.GetType().Name, ReportBuildItem.BuildStatuses.Success, "Report item left out by its rule.")
                            Continue For
                        End If
                        ' The first matching TypeOf test wins. A type that derives from a type
                        ' tested earlier in this chain would be written as that earlier type.
                        If TypeOf item Is ReportGroup Then
                            ' A group is written recursively inside its own div, so its items get
                            ' the same rule checks, logging and error handling.
                            html.Append("<div class=""ReportGroup"">" & Environment.NewLine & BuildItems(DirectCast(item, ReportGroup)) & "</div>")
                        ElseIf TypeOf item Is ReportDataTableGrouping Then
                            html.Append(DirectCast(item, ReportDataTableGrouping).ToOutput())
                        ElseIf TypeOf item Is ReportCalendaring Then
                            html.Append(DirectCast(item, ReportCalendaring).ToOutput())
                        ElseIf TypeOf item Is ReportSubReporting Then
                            ' A sub-report has to be built before its output is read.
                            DirectCast(item, ReportSubReporting).Build()
                            html.Append(DirectCast(item, ReportSubReporting).ToOutput())
                        ElseIf TypeOf item Is ReportConstant Then
                            html.Append(DirectCast(item, ReportConstant).ToOutput())
                        ElseIf TypeOf item Is ReportDataPivotTabling Then
                            html.Append(DirectCast(item, ReportDataPivotTabling).ToOutput())
                        ElseIf TypeOf item Is ReportImaging Then
                            html.Append(DirectCast(item, ReportImaging).ToOutput())
                        ElseIf TypeOf item Is ReportDataTabling Then
                            html.Append(DirectCast(item, ReportDataTabling).ToOutput())
                        ElseIf TypeOf item Is ReportText Then
                            html.Append(WriteContent(DirectCast(item, ReportText)))
                        Else
                            ' Types with no branch add nothing, not even the newline, and are
                            ' logged as warnings instead of errors.
                            m_Report.Log.Write(item.GetType().Name, ReportBuildItem.BuildStatuses.Warning, "The report item has no HTML output.")
                            Continue For
                        End If
                        html.Append(Environment.NewLine)
                        ' An item that writes its error in place of its output (no data table, no image file) is logged as an error.
                        Dim output As String = html.ToString(start, html.Length - start)
                        ' The error paragraph stays in the output so the reader sees it. Only the
                        ' success log entry is skipped.
                        If output.StartsWith("<p class=""ReportError"">") Then
                            ' Tags are removed and entities decoded so the log shows plain text.
                            ' For example, <p class="ReportError">No table &amp; data</p> is
                            ' logged as "No table & data".
                            m_Report.Log.Write(item.GetType().Name, ReportBuildItem.BuildStatuses.Error, "The report item could not be built.", System.Web.HttpUtility.HtmlDecode(System.Text.RegularExpressions.Regex.Replace(output, "<[^>]+>", "")).Trim())
                            Continue For
                        End If
                        m_Report.Log.Write(item.GetType().Name, ReportBuildItem.BuildStatuses.Success, "Report item built.")
                    Catch ex As Exception
                        ' The failing call throws before its result reaches Append, so the item
                        ' adds no HTML and the next item is still built.
                        m_Report.Log.Write(item.GetType().Name, ReportBuildItem.BuildStatuses.Error, "The report item could not be built.", ex.Message)
                    End Try
                Next
            End If
            Return html.ToString()
        End Function

#End Region
#End Region


#Region "PDFOutput"


        Public Function AddPDF(Documents As List(Of Byte())) As Byte()
            Return Nothing
        End Function


        Public Function InsertPDF(Documents As List(Of Byte())) As Byte()
            Return Nothing
        End Function

        Public Function MergePDF(Documents As List(Of Byte()),
                                 Optional save As Boolean = False
                                 ) As Byte()
            Return Nothing


        End Function


#End Region

#Region "#region <language tags>"
#Region "HTML"

        Public Function Publish() As Boolean
            Return True
        End Function

        Public Function Publish(value As PublishFile) As Boolean
            Return True
        End Function

        Public Function SaveHTML() As Boolean
            ' Without an earlier named save there is no file name, so nothing is written and the
            ' result is False.
            If String.IsNullOrEmpty(m_OutputFileName) Then Return False
            Return SaveHTML(m_OutputFileName)
        End Function

        Public Function SaveHTML(name As String) As Boolean
            ' The file is written before the name is remembered, so a failed write throws and
            ' leaves m_OutputFileName unchanged.
            SaveHTML(GetHTML(True), name)
            m_OutputFileName = name
            m_Report.Log.Write("SaveHTML", ReportBuildItem.BuildStatuses.Success, "Report saved to " & name)
            Return True
        End Function

        Public Function SaveHTML(value As Uri,
                                 Optional Credential As System.Net.NetworkCredential = Nothing
                                                                   ) As Boolean
            ' File URIs are saved locally, which also updates m_OutputFileName. Other URIs are
            ' uploaded as UTF-8 text, an HTTP URI by the WebClient's default POST. An upload does
            ' not change m_OutputFileName, and its errors reach the caller.
            If value.IsFile Then Return SaveHTML(value.LocalPath)
            Using client As New System.Net.WebClient With {.Credentials = Credential, .Encoding = Encoding.UTF8}
                client.UploadString(value, GetHTML(True))
            End Using
            Return True
        End Function

        Public Function SaveHTML(value As PublishFile) As Boolean
            Return True
        End Function

        Public Shared Function SaveHTML(source As Uri, name As String, Optional ByVal Credential As System.Net.NetworkCredential = Nothing) As Boolean
            Return True
        End Function

        Public Shared Sub SaveHTML(value As String, name As String)
            ' UTF8Encoding(False) writes no byte-order mark. An existing file is overwritten.
            IO.File.WriteAllText(name, value, New UTF8Encoding(False))
        End Sub


        Public Function SaveText(name As String) As Boolean
            Dim html As New HtmlAgilityPack.HtmlDocument()
            ' Only the body is parsed, so the page title and the CSS in the head do not end up in
            ' the text.
            html.LoadHtml(GetHTML(False))
            ' InnerText joins the text of all nodes, and DeEntitize turns entities such as &amp;
            ' back into characters.
            IO.File.WriteAllText(name, HtmlAgilityPack.HtmlEntity.DeEntitize(html.DocumentNode.InnerText), New UTF8Encoding(False))
            Return True
        End Function

        Public Function SaveText(value As Uri) As Boolean
            Return True
        End Function

        Public Function SaveText(value As PublishFile) As Boolean
            Return True
        End Function

        Public Sub SavePDF(value As PublishFile)

        End Sub

        Public Sub SavePDF(source As Uri, Optional Credential As System.Net.NetworkCredential = Nothing)

        End Sub
#End Region

#Region "Content"
        Public Function GetHTML(Optional full As Boolean = True) As String
            ' Building happens lazily here. After LoadReport or LoadData has cleared the flag, the
            ' first call rebuilds; later calls reuse bodyHTML.
            If Not m_IsBuilt Then Build()
            ' The bare body fragment, without doctype, head or footer, is what sub-reports and
            ' SaveText use.
            If Not full Then Return bodyHTML.ToString()
            Return GetPage(bodyHTML.ToString(), full)
        End Function

        Private Function GetPage(body As String, full As Boolean) As String
            ' The title is HTML-encoded, e.g. "A & B" is written as "A &amp; B". GetFooter returns
            ' Nothing, and VB's & operator treats Nothing as an empty string, so the concatenation
            ' still works.
            Return "<!DOCTYPE html>" & Environment.NewLine & "<html><head><meta charset=""utf-8""/><title>" &
                System.Web.HttpUtility.HtmlEncode(If(m_Report.Title, m_Report.Name)) & "</title>" & Environment.NewLine &
                "<style>" & GetCSS(full) & "</style></head>" & Environment.NewLine & GetBodyTag() & Environment.NewLine &
                body & GetFooter() & "</body></html>"
        End Function
#End Region

#Region "Doc X"

        Public Sub SaveDocX(name As String)
            ' An existing file is overwritten, and conversion errors reach the caller before
            ' anything is written.
            IO.File.WriteAllBytes(name, GetDocX())
        End Sub

        Public Sub SaveDocX(value As PublishFile)

        End Sub


        Public Function GetDocXZip() As Byte()
            Return Nothing
        End Function

        Public Function GetDocX() As Byte()
            ' The full page, with CSS and title, is handed to the converter.
            Return HTMLtoDOCX.GetDocX(GetHTML(True))
        End Function

#End Region


#End Region

#Region "Styles and Scripts"

        Public Sub OutputCSSFile(Optional Credential As System.Net.NetworkCredential = Nothing)

        End Sub

        Private Function GetContents(Optional full As Boolean = False) As String
            Return Nothing
        End Function

        Public Shared Function WriteContent(value As ReportText) As String
            ' HTML text is returned unescaped, so its markup appears as it is in the page.
            If value.TextType = ReportText.TextTypes.HTML Then Return value.Content
            ' Other text is encoded and each line feed becomes <br/>. For example, "a<b" + vbLf +
            ' "c" gives "<p>a&lt;b<br/>c</p>". In CR LF text only the LF is replaced.
            Return "<p>" & System.Web.HttpUtility.HtmlEncode(value.Content).Replace(vbLf, "<br/>") & "</p>"
        End Function

        Public Sub WriteParagraph(value As ReportParagraphing)

        End Sub

        Public Sub WriteParagraph(value As ReportParagraphing, headercode As String)

        End Sub

        Public Function GetSortTableScript() As String
            Return Nothing
        End Function

        Public Function GetCollapsibleScript() As String
            Return Nothing
        End Function

        Public Function GetCSS(Optional full As Boolean = False) As String
            ' The same rules are returned whether full is True or False; they style the tables
            ' written with the ReportDataTable class.
            Return "table.ReportDataTable { border-collapse: collapse; } table.ReportDataTable th, table.ReportDataTable td { border: 1px solid #999; padding: 2px 6px; }"
        End Function

        Private Function GetIndentation(level As Integer) As String
            Return Nothing
        End Function

#End Region


        Public Sub SaveTempPDF(Optional Html As Boolean = False)

        End Sub

        Public Sub SavePDF(filename As String, Optional pdfonly As Boolean = False)
            ' The PDF is written first. Unless pdfonly is set, an HTML copy follows with the same
            ' name, e.g. out.pdf gives out.html, which also becomes m_OutputFileName.
            IO.File.WriteAllBytes(filename, GetPDF())
            If Not pdfonly Then SaveHTML(IO.Path.ChangeExtension(filename, ".html"))
        End Sub

        Public Shared Function GetPDFSettings(ByVal value As String) As Settings
            Return Nothing
        End Function


        Public Function ConvertPDF(ByVal pdfDocument As HtmlToPdfDocument) As Byte()
            ' Each call creates a new converter. The deployment chain places the native converter
            ' library in a temporary folder and picks the build for the running process.
            Return New ThreadSafeConverter(New PdfToolset(New WinAnyCPUEmbeddedDeployment(New TempFolderDeployment()))).Convert(pdfDocument)
        End Function

        Private Sub TransformXmlBeforeInsertIntoTemplate()

        End Sub


        ''' <summary>
        ''' The members take the values 0 to 10 in declaration order. Inserting or reordering a
        ''' member renumbers every member after it, which breaks any place these values are stored
        ''' or compared as integers.
        ''' </summary>
        Public Enum ExportImportTypes
            Report_Constants
            Report_Queries
            Report_Rules
            Report_Namespaces
            Report_Data_Formats
            Report_Data_Contexts
            Report_Expressions
            Report_Resources
            Report_Styles
            Report_Globals
            Report_Running_Totals
        End Enum

    End Class

    Partial Public Class ReportItems

        ''' <summary>
        ''' The report item type each folder type holds (by the FolderTypes value).
        ''' </summary>
        Friend Shared ReadOnly FolderItemTypes As Type() = {GetType(ReportConstant), GetType(ReportQuery), GetType(ReportCondition)}

        ''' <summary>
        ''' The folders the items are moved among (handed on by Reporting.ReportItems).
        ''' </summary>
        <NonSerialized>
        Friend Folders As ReportItemFolders

        ''' <summary>
        ''' Moves the items of the folder type into the folder with the ID (its index in the folders).
        ''' </summary>
        Public Sub ItemMove(ByVal folderType As ReportItemFolder.FolderTypes, ByVal folderID As Integer)
            ' folderID is an index into Folders, and an index outside it throws before any item is
            ' changed. The folder's GUID is looked up once and then assigned to every matching
            ' item.
            Dim folderGUID As String = Me.Folders.GetFolderGUID(Me.Folders(folderID))
            For Each item As Object In Me
                ' Only items of the type FolderItemTypes gives for folderType are moved;
                ' FolderGUID is set through late binding because item is typed Object.
                If FolderItemTypes(folderType).IsInstanceOfType(item) Then item.FolderGUID = folderGUID
            Next
        End Sub

    End Class
End Namespace
