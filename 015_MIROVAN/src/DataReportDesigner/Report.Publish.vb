' Holds one report publish: where its definition comes from (a shared file path or embedded text),
' the PublishFile that receives its output, its flags and its audit fields, all shown in the
' property grid. GetRowDataItems and SetRowDataItems map these properties to and from named row
' values, flattening PublishFile into a path and a type. Publish loads the definition into a
' Reporting engine, loads data, builds, and assigns the HTML to PublishFile.Text. It records the
' outcome in a PublishLog, which it appends to Logs only when PublishLogging is on. Before calling
' Publish, PublishEnabled must be True and PublishFile must have a Uri, or the run returns an
' error log.
Imports System.ComponentModel
Imports System.IO
Imports System.Xml.Serialization

Imports MIROVAN.DataEngine
Imports MIROVAN.DataEngine.Core
Imports MIROVAN.DataReportEngine
Imports MIROVAN.DataAssetEngine
Imports MIROVAN.DataAssetEngine.DataStore
Imports MIROVAN.UtilityLibrary

Namespace DataReportDesigner
''' <summary>
''' Both constructors set the inherited _BuildItemType to ItemTypes.ReportPublish after the base
''' constructor has run, so any value the base assigns there is overwritten.
''' </summary>
<Serializable()> _
Public Class ReportPublish
   Inherits ReportDesignerElement

#Region "  Private data - report "

   ''' <summary>
   ''' Saved with the row under FolderGUID and hidden from the property grid.
   ''' </summary>
   Private _FolderGUID As String
   Private _Name As String
   Private _Description As String
   Private _Reference As String
   Private _Notes As String
   ''' <summary>
   ''' Picks the definition source for Publish: Shared_File reads the path in _ReportFile, and any
   ''' other value uses _ReportText.
   ''' </summary>
   Private _ReportType As Global.MIROVAN.DataAssetEngine.DataStore.ResourceSources
   ''' <summary>
   ''' Publish reads this path from disk when the source is Shared_File; it is this string, not
   ''' _FileURI, that Publish reads and the row stores.
   ''' </summary>
   Private _ReportFile As String
   Private _ReportText As String
   ''' <summary>
   ''' Only the grid uses it; XmlIgnore keeps it out of XML serialization, and the row mapping
   ''' leaves it out.
   ''' </summary>
   Private _FileURI As DataURIBuilder
   ''' <summary>
   ''' Saved in the row; Publish does not read it.
   ''' </summary>
   Private _PublishOrder As Integer
   Private _PublishEnabled As Boolean
   Private _PublishLogging As Boolean
   Private _PublishLocation As PublishLocations
   ''' <summary>
   ''' The output target; Publish needs it and its Uri to be set, and stores the built HTML in its
   ''' Text.
   ''' </summary>
   Private _PublishFile As DataReportEngine.PublishFile
   Private _CreatedBy As String
   Private _ModifiedBy As String
   Private _CreatedDate As DateTime
   Private _ModifiedDate As DateTime
   ''' <summary>
   ''' These two are set only by a successful Publish, to the process's user name and the run's
   ''' timestamp; failed runs leave them as they were.
   ''' </summary>
   Private _LastPublishedBy As String
   Private _LastPublishedDate As DateTime

   ''' <summary>
   ''' Stays Nothing until a logged Publish creates it or ReadStore assigns one.
   ''' </summary>
   Private _Logs As PublishLogs

#End Region

#Region " Constructors "

   Public Sub New()
      MyBase.New()
      Me._BuildItemType = ItemTypes.ReportPublish
   End Sub

   Public Sub New(ByVal e As DataSource)
      MyBase.New(e)
      Me._BuildItemType = ItemTypes.ReportPublish
   End Sub

#End Region

#Region "  Public properties - report "


   <Browsable(False)> _
   Public Property FolderGUID() As String
      Get
         Return _FolderGUID
      End Get
      Set(ByVal value As String)
         _FolderGUID = value
      End Set
   End Property

   ''' <summary>
   ''' ID and GUID forward to the base; the overrides only add XML-attribute serialization and
   ''' read-only display in the grid.
   ''' </summary>
   <XmlAttribute()> _
   <Browsable(True), [ReadOnly](True)> _
   <Category("Report Publish")> _
   <DisplayName("ID")> _
   <Description("The ID of the Report Publish.")> _
   Public Overrides Property ID() As Integer
      Get
         Return MyBase.ID
      End Get
      Set(ByVal value As Integer)
         MyBase.ID = value
      End Set
   End Property

   <XmlAttribute()> _
   <Browsable(True), [ReadOnly](True)> _
   <Category("Report Publish")> _
   <DisplayName("GUID")> _
   <Description("The GUID of the Report Publish.")> _
   Public Overrides Property GUID() As String
      Get
         Return MyBase.GUID
      End Get
      Set(ByVal value As String)
         MyBase.GUID = value
      End Set
   End Property

   ''' <summary>
   ''' Backed by _Name; Publish copies it into each log's Name.
   ''' </summary>
   <Category("Report Publish")> _
   <DisplayName("Name")> _
   <Description("The Report Publish Name.")> _
   Public Property ReportName() As String
      Get
         Return Me._Name
      End Get
      Set(ByVal value As String)
         Me._Name = value
      End Set
   End Property

   <Editor(GetType(MultiLineTextEditor), GetType(System.Drawing.Design.UITypeEditor))> _
   <MaxLength(255)> _
   <Category("Report Publish")> _
   <DisplayName("Description")> _
   <Description("The Report Publish Description.")> _
   Public Property Description() As String
      Get
         Return Me._Description
      End Get
      Set(ByVal value As String)
         Me._Description = value
      End Set
   End Property

   <Category("Report Publish")> _
   <DisplayName("Reference")> _
   <Description("The Report Publish Reference.")> _
   Public Property Reference() As String
      Get
         Return Me._Reference
      End Get
      Set(ByVal value As String)
         Me._Reference = value
      End Set
   End Property

   <Editor(GetType(MultiLineTextEditor), GetType(System.Drawing.Design.UITypeEditor))> _
   <Category("Report Publish")> _
   <DisplayName("Notes")> _
   <Description("The Report Publish Notes.")> _
   Public Property Notes() As String
      Get
         Return Me._Notes
      End Get
      Set(ByVal value As String)
         Me._Notes = value
      End Set
   End Property

   ''' <summary>
   ''' Backed by _ReportType; the row stores it as an enum, and SetRowDataItems reads it back as an
   ''' Integer and casts it.
   ''' </summary>
   <Category("Report Publish")> _
   <DisplayName("Source")> _
   <Description("The Report Publish Source.")> _
   Public Property ReportSource() As Global.MIROVAN.DataAssetEngine.DataStore.ResourceSources
      Get
         Return Me._ReportType
      End Get
      Set(ByVal value As Global.MIROVAN.DataAssetEngine.DataStore.ResourceSources)
         Me._ReportType = value
      End Set
   End Property

   ''' <summary>
   ''' Hidden from the grid but still saved in the row; RefreshProperties.All makes the grid requery
   ''' all properties when it changes.
   ''' </summary>
   <Browsable(False)> _
   <RefreshProperties(RefreshProperties.All)> _
   Public Property ReportFile() As String
      Get
         Return Me._ReportFile
      End Get
      Set(ByVal value As String)
         Me._ReportFile = value
      End Set
   End Property

   <XmlIgnore()> _
   <Editor(GetType(ContentConvertor.ContentFilenameEditor), GetType(System.Drawing.Design.UITypeEditor))> _
   <FileDialogFilter("DRS files (*.drs)|*.drs|DRT files (*.drt)|*.drt|XML files (*.xml)|*.xml|All files (*.*)|*.*")> _
   <Category("Report Publish")> _
   <DisplayName("Report File")> _
   <Description("The Location to the shared Report Publish File.")> _
   <RefreshProperties(RefreshProperties.All)> _
   Public Property FileURI() As DataURIBuilder
      Get
         Return Me._FileURI
      End Get
      Set(ByVal value As DataURIBuilder)
         Me._FileURI = value
      End Set
   End Property

   ''' <summary>
   ''' Publish uses this text as the definition whenever ReportSource is not Shared_File.
   ''' </summary>
   <Editor(GetType(ReportXMLEditor), GetType(System.Drawing.Design.UITypeEditor))> _
   <Category("Report Publish")> _
   <DisplayName("Report Text")> _
   <Description("The Report Publish Embedded Text RDL.")> _
   Public Property ReportText() As String
      Get
         Return Me._ReportText
      End Get
      Set(ByVal value As String)
         Me._ReportText = value
      End Set
   End Property

   <Browsable(False)> _
   Public Property PublishOrder() As Integer
      Get
         Return Me._PublishOrder
      End Get
      Set(ByVal value As Integer)
         Me._PublishOrder = value
      End Set
   End Property

   ''' <summary>
   ''' When this is False, Publish throws before any work and returns an Error log.
   ''' </summary>
   <Category("Report Publish")> _
   <DisplayName("Publish Enabled")> _
   <Description("The Publish Enabled option will include the Report in the Publishing Operation.")> _
   Public Property PublishEnabled() As Boolean
      Get
         Return Me._PublishEnabled
      End Get
      Set(ByVal value As Boolean)
         Me._PublishEnabled = value
      End Set
   End Property

   ''' <summary>
   ''' Controls only whether Publish appends its log to Logs; the log is returned either way.
   ''' </summary>
   <Category("Report Publish")> _
   <DisplayName("Publish Logging")> _
   <Description("The Publish Logging option will Log Publishing Operations.")> _
   Public Property PublishLogging() As Boolean
      Get
         Return Me._PublishLogging
      End Get
      Set(ByVal value As Boolean)
         Me._PublishLogging = value
      End Set
   End Property

   ''' <summary>
   ''' Saved in the row and read back through CInt and CType; Publish does not read this value.
   ''' </summary>
   <Category("Report Publish")> _
   <DisplayName("Publish Location")> _
   <Description("The Location to Publish the Report Output either specified by the Report or a Location File URI.")> _
   Public Property PublishLocation() As PublishLocations
      Get
         Return Me._PublishLocation
      End Get
      Set(ByVal value As PublishLocations)
         Me._PublishLocation = value
      End Set
   End Property

   ''' <summary>
   ''' Saved only as PublishFileName and PublishType; other members of PublishFile, such as Text and
   ''' LastDate, are not part of the row.
   ''' </summary>
   <Category("Report Publish")> _
   <DisplayName("Publish URI")> _
   <Description("The Location to Publish the Report Output as a Location File URI.")> _
   <Editor(GetType(DataReportEngine.PublishFileEditor), GetType(System.Drawing.Design.UITypeEditor))> _
   <RefreshProperties(RefreshProperties.All)> _
   Public Property PublishFile() As DataReportEngine.PublishFile
      Get
         Return Me._PublishFile
      End Get
      Set(ByVal value As DataReportEngine.PublishFile)
         Me._PublishFile = value
      End Set
   End Property

   ''' <summary>
   ''' The audit properties are read-only in the grid but can be set in code; SetRowDataItems fills
   ''' them from the row.
   ''' </summary>
   <[ReadOnly](True)> _
   <Category("User Names")> _
   <DisplayName("Created By")> _
   <Description("The User Name of the Creator of the Report Publish.")> _
   Public Property CreatedBy() As String
      Get
         Return Me._CreatedBy
      End Get
      Set(ByVal value As String)
         Me._CreatedBy = value
      End Set
   End Property

   <[ReadOnly](True)> _
   <Category("User Names")> _
   <DisplayName("Modified By")> _
   <Description("The User Name of the Modifier of the Report Publish.")> _
   Public Property ModifiedBy() As String
      Get
         Return Me._ModifiedBy
      End Get
      Set(ByVal value As String)
         Me._ModifiedBy = value
      End Set
   End Property

   <[ReadOnly](True)> _
   <Category("Time Stamps")> _
   <DisplayName("Created Date")> _
   <Description("The Created Date of the Report Publish.")> _
   Public Property CreatedDate() As DateTime
      Get
         Return Me._CreatedDate
      End Get
      Set(ByVal value As DateTime)
         Me._CreatedDate = value
      End Set
   End Property

   <[ReadOnly](True)> _
   <Category("Time Stamps")> _
   <DisplayName("Modified Date")> _
   <Description("The Modified Date of the Report Publish.")> _
   Public Property ModifiedDate() As DateTime
      Get
         Return Me._ModifiedDate
      End Get
      Set(ByVal value As DateTime)
         Me._ModifiedDate = value
      End Set
   End Property

   ''' <summary>
   ''' Not part of the row mapping; WriteStore writes these logs to a separate PublishLog table
   ''' keyed by this publish's GUID.
   ''' </summary>
   <Category("Report Publish")> _
   <DisplayName("Publish Logs")> _
   <Description("The Report Publish Logs.")> _
   <UtilityLibrary.Title("Report Publish Logs")> _
   <Global.MIROVAN.UtilityLibrary.NoCopy(True)> _
   Public Property Logs() As PublishLogs
      Get
         Return Me._Logs
      End Get
      Set(ByVal value As PublishLogs)
         Me._Logs = value
      End Set
   End Property


   <[ReadOnly](True)> _
   <Category("Report Publish")> _
   <DisplayName("Last Published By")> _
   <Description("The Name of the Last Report Publisher.")> _
   Public Property LastPublishedBy() As String
      Get
         Return Me._LastPublishedBy
      End Get
      Set(ByVal value As String)
         Me._LastPublishedBy = value
      End Set
   End Property

   <[ReadOnly](True)> _
   <Category("Report Publish")> _
   <DisplayName("Last Published Date")> _
   <Description("The Last Published Date of the Report.")> _
   Public Property LastPublishedDate() As DateTime
      Get
         Return Me._LastPublishedDate
      End Get
      Set(ByVal value As DateTime)
         Me._LastPublishedDate = value
      End Set
   End Property

#End Region

#Region " Overrides - report publishes "

   ''' <summary>
   ''' Copies each saved property into Items under the same column name that SetRowDataItems reads,
   ''' so renaming a key in one method means renaming it in the other.
   ''' </summary>
   Protected Overrides Sub GetRowDataItems()
      Items("ID") = ID
      Items("GUID") = GUID
      Items("FolderGUID") = FolderGUID
      Items("ReportName") = ReportName
      Items("Description") = Description
      Items("Reference") = Reference
      Items("Notes") = Notes
      Items("ReportSource") = ReportSource
      Items("ReportFile") = ReportFile
      Items("ReportText") = ReportText
      Items("PublishOrder") = PublishOrder
      Items("PublishEnabled") = PublishEnabled
      Items("PublishLogging") = PublishLogging
      Items("PublishLocation") = PublishLocation
      Items("PublishFileName") = If(PublishFile Is Nothing OrElse PublishFile.Uri Is Nothing, Nothing, PublishFile.Uri.LocalPath)
      ' With no PublishFile the type is stored as None, so the column always holds a value.
      Items("PublishType") = If(PublishFile Is Nothing, DataReportEngine.PublishFile.PublishTypes.None, PublishFile.Type)
      Items("CreatedBy") = CreatedBy
      Items("ModifiedBy") = ModifiedBy
      Items("CreatedDate") = CreatedDate
      Items("ModifiedDate") = ModifiedDate
      Items("LastPublishedBy") = LastPublishedBy
      Items("LastPublishedDate") = LastPublishedDate
   End Sub

   ''' <summary>
   ''' Each read passes the current value as the default, so a column missing from the row leaves
   ''' that property unchanged.
   ''' </summary>
   Protected Overrides Sub SetRowDataItems()
      ID = GetRowDataValue("ID", ID)
      GUID = GetRowDataValue("GUID", GUID)
      FolderGUID = GetRowDataValue("FolderGUID", FolderGUID)
      ReportName = GetRowDataValue("ReportName", ReportName)
      Description = GetRowDataValue("Description", Description)
      Reference = GetRowDataValue("Reference", Reference)
      Notes = GetRowDataValue("Notes", Notes)
      ' Enums are read as Integers, with the current value as the default, and cast back;
      ' PublishLocation below round-trips the same way.
      ReportSource = CType(GetRowDataValue("ReportSource", CInt(ReportSource)), Global.MIROVAN.DataAssetEngine.DataStore.ResourceSources)
      ReportFile = GetRowDataValue("ReportFile", ReportFile)
      ReportText = GetRowDataValue("ReportText", ReportText)
      PublishOrder = GetRowDataValue("PublishOrder", PublishOrder)
      PublishEnabled = GetRowDataValue("PublishEnabled", PublishEnabled)
      PublishLogging = GetRowDataValue("PublishLogging", PublishLogging)
      PublishLocation = CType(GetRowDataValue("PublishLocation", CInt(PublishLocation)), PublishLocations)
      ' PublishFile is rebuilt only when a file name is stored; otherwise the existing
      ' PublishFile, possibly Nothing, is kept.
      Dim fileName As String = GetRowDataValue(Of String)("PublishFileName", Nothing)
      If fileName IsNot Nothing Then PublishFile = New DataReportEngine.PublishFile(New Uri(fileName)) With {.Type = CType(GetRowDataValue("PublishType", 0), DataReportEngine.PublishFile.PublishTypes)}
      CreatedBy = GetRowDataValue("CreatedBy", CreatedBy)
      ModifiedBy = GetRowDataValue("ModifiedBy", ModifiedBy)
      CreatedDate = GetRowDataValue("CreatedDate", CreatedDate)
      ModifiedDate = GetRowDataValue("ModifiedDate", ModifiedDate)
      LastPublishedBy = GetRowDataValue("LastPublishedBy", LastPublishedBy)
      LastPublishedDate = GetRowDataValue("LastPublishedDate", LastPublishedDate)
   End Sub

#End Region

#Region " Publishing - report publish "

   ''' <summary>
   ''' Builds the report (its shared file or embedded text) on its data source, as the designer's
   ''' Build does, and writes its HTML to the publish file;
   ''' the run's log, added to Logs when the publish logs, is returned (an error run says why).
   ''' </summary>
   Public Function Publish() As PublishLog
      ' One timestamp is taken up front and reused for the log, PublishFile.LastDate and
      ' LastPublishedDate, so all three match exactly; the log's Type is HTML because GetHTML is
      ' the only output produced.
      Dim log As New PublishLog() With {.GUID = System.Guid.NewGuid().ToString(), .Name = ReportName, .TimeStamp = Now, .Type = DataReportEngine.PublishFile.PublishTypes.HTML}
      ' Every failure, including the guard checks and any file or engine exception, becomes an
      ' Error log instead of propagating to the caller.
      Try
         ' The guards run in order, so a disabled publish reports that it is disabled even when it
         ' also lacks a publish file.
         If Not PublishEnabled Then Throw New InvalidOperationException("The Report Publish is not enabled.")
         If PublishFile Is Nothing OrElse PublishFile.Uri Is Nothing Then Throw New InvalidOperationException("The Report Publish has no publish file.")
         ' Shared_File reads the definition from ReportFile at publish time, so later edits to
         ' that file show up in the next run.
         Dim definition As String = If(ReportSource = Global.MIROVAN.DataAssetEngine.DataStore.ResourceSources.Shared_File, IO.File.ReadAllText(ReportFile), ReportText)
         Dim reporting As New DataReportEngine.Reporting()
         If Not reporting.LoadReport(definition) Then Throw New InvalidOperationException("The report definition could not be read.")
         reporting.LoadData()
         ' A data file the report can't read is logged by the report as an error, as the designer's
         ' Build logs it; the run ends with that error.
         If reporting.Report.Log.HasErrors Then Throw New InvalidOperationException(reporting.Report.Log.Values.First(Function(item) item.Status = DataReportEngine.ReportBuildItem.BuildStatuses.Error).Details)
         reporting.Build()
         ' State changes start only after Build succeeds, so a failed run leaves PublishFile.Text,
         ' LastDate and the last-published fields untouched.
         PublishFile.Text = reporting.GetHTML()
         PublishFile.LastDate = log.TimeStamp
         ' Environment.UserName is the account running this process.
         LastPublishedBy = Environment.UserName
         LastPublishedDate = log.TimeStamp
         log.Status = DataReportEngine.ReportBuildItem.BuildStatuses.Success
         log.Details = "Published to " & PublishFile.Uri.LocalPath
      Catch ex As Exception
         log.Status = DataReportEngine.ReportBuildItem.BuildStatuses.Error
         log.Details = ex.Message
      End Try
      ' This sits after the Try so that error runs are logged too; Logs is created on first use.
      If PublishLogging Then
         If Logs Is Nothing Then Logs = New PublishLogs()
         Logs.Add(log)
      End If
      Return log
   End Function

#End Region

#Region " Necessary Overrides - Report Publishes Collection "

   ''' <summary>
   ''' Parses e with New Guid, which throws FormatException on malformed text, then forwards to the
   ''' Guid overload.
   ''' </summary>
   Public Overloads Function SelectByFolder(ByVal e As String) As Boolean
      Return Me.SelectByFolder(New Guid(e))
   End Function

   Public Overloads Function SelectByFolder(ByVal e As Guid) As Boolean
      Return True
   End Function

   Public Overloads Function DeleteByFolder(ByVal e As Guid) As Boolean
      Return True
   End Function

   ''' <summary>
   ''' Parses and forwards in the same way as the string overload of SelectByFolder.
   ''' </summary>
   Public Overloads Function DeleteByFolder(ByVal e As String) As Boolean
      Return Me.DeleteByFolder(New Guid(e))
   End Function

#End Region

   ''' <summary>
   ''' Stored in the row as the Integers 0 and 1.
   ''' </summary>
   Public Enum PublishLocations
      [Report] = 0
      [File] = 1
   End Enum


End Class
End Namespace
