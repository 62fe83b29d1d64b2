' DataReport holds one report definition: its name, description and notes, its type and source, a
' shared report file path or embedded text, save and PDF options, and creator and modifier names
' and dates. The component-model attributes control how each property appears and is edited in a
' property grid, and ID and GUID are written as XML attributes. GetRowDataItems copies every
' property into the base Items store under its own name. SetRowDataItems reads the same keys back
' through GetRowDataValue, so the two must list the same properties. The shared constructor checks
' the licence once, before the type is first used.
Imports System.ComponentModel
Imports System.IO
Imports System.Xml.Schema
Imports System.Xml.Serialization

Imports MIROVAN.DataEngine.Core
Imports MIROVAN.DataURIHelper
Imports MIROVAN.UtilityLibrary

''' <summary>Represents a Data Report.</summary>
<Serializable()> _
<LicenseProvider(GetType(IPEU_License))> _
<DefaultProperty("ID")> _
Public Class DataReport
  Inherits EngineDataClassBase

#Region "Data Report Details"

  ''' <summary>
  ''' Hidden from the property grid, but both row-data methods still save and load it like the
  ''' visible properties.
  ''' </summary>
  <Browsable(False)> _
  Public Property DataFolderGUID As String

  ''' <summary>
  ''' Overridden only to add display and serialization attributes; get and set pass straight to
  ''' MyBase, so the base class still stores the value.
  ''' </summary>
  <Xml.Serialization.XmlAttribute()> _
  <[ReadOnly](True)> _
  <Browsable(True)> _
  <Category("Data Report")> _
  <DisplayName("ID")> _
  <Description("The ID of the Data Report.")> _
  Public Overrides Property ID As Integer
    Get
      Return MyBase.ID
    End Get
    Set(ByVal value As Integer)
      MyBase.ID = value
    End Set
  End Property

  ''' <summary>
  ''' Like ID, this forwards to MyBase.GUID and only adds attributes.
  ''' </summary>
  <XmlAttribute()> _
  <Browsable(True)> _
  <Category("Data Report")> _
  <DisplayName("GUID")> _
  <[ReadOnly](True)> _
  <Description("The GUID of the Data Report.")> _
  Public Overrides Property GUID As String
    Get
      Return MyBase.GUID
    End Get
    Set(ByVal value As String)
      MyBase.GUID = value
    End Set
  End Property

#Region "Report Details"

  ''' <summary>Report Details</summary>
  <Category("Data Report")> _
  <DisplayName("Name")> _
  <Description("The Data Report Name.")> _
  Public Property ReportName() As String

#End Region

#Region "Descriptive Members"

  ''' <summary>
  ''' The 255 limit is an attribute only; nothing in this class shortens or rejects a longer value.
  ''' </summary>
  <MaxLength(255)> _
  <Editor(GetType(MultiLineTextEditor), GetType(System.Drawing.Design.UITypeEditor))> _
  <Description("The Data Report Description.")> _
  <DisplayName("Description")> _
  <Category("Data Report")> _
  Public Property Description() As String

  <Category("Data Report")> _
  <DisplayName("Reference")> _
  <Description("The Data Report Reference.")> _
  Public Property Reference() As String

  <Editor(GetType(MultiLineTextEditor), GetType(System.Drawing.Design.UITypeEditor))> _
  <DisplayName("Notes")> _
  <Description("The Data Report Notes.")> _
  <Category("Data Report")> _
  Public Property Notes() As String

  <Category("Data Report")> _
  <DisplayName("Enabled")> _
  <Description("The Report Enabled option will include the Data Report.")> _
  Public Property ReportEnabled() As Boolean

#End Region

#Region "Report As File"

  <Category("Data Report")> _
  <DisplayName("Type")> _
  <Description("The Data Report Type.")> _
  Public Property ReportType() As ReportTypes

  <Category("Data Report")> _
  <DisplayName("Source")> _
  <Description("The Data Report Source.")> _
  Public Property ReportSource() As DataStore.ResourceSources

  ''' <summary>
  ''' The filter offers .drs, .xml or any file in the picker dialog; the chosen path is stored as
  ''' typed and is not checked here.
  ''' </summary>
  <Editor(GetType(UIFilenameEditor), GetType(System.Drawing.Design.UITypeEditor))> _
  <DisplayName("Report File")> _
  <Description("The Location to the shared Data Report File.")> _
  <Category("Data Report")> _
  <FileDialogFilter("DRS files (*.drs)|*.drs|XML files (*.xml)|*.xml|All files (*.*)|*.*")> _
  Public Property ReportFile() As String

  <Editor(GetType(MultiLineTextEditor), GetType(System.Drawing.Design.UITypeEditor))> _
  <DisplayName("Report Text")> _
  <Description("The Data Report Embedded Text RDL or XSLT.")> _
  <Category("Data Report")> _
  Public Property ReportText() As String

#End Region

#Region "Save Report Options"

  ''' <summary>
  ''' Backing field for SaveReport; the explicit property works the same as the auto-properties
  ''' around it.
  ''' </summary>
  Private m_SaveReport As Boolean

  <Category("Data Output")> _
  <DisplayName("Save Report")> _
  <Description("The option to Save the Data Report.")> _
  Public Property SaveReport() As Boolean
    Get
      Return m_SaveReport
    End Get
    Set(ByVal value As Boolean)
      m_SaveReport = value
    End Set
  End Property

  Private m_SaveReportToPDF As Boolean

  <Category("Data Output")> _
  <DisplayName("Save Report To PDF")> _
  <Description("The option to Save the Data Report to a PDF File.")> _
  Public Property SaveReportToPDF() As Boolean
    Get
      Return m_SaveReportToPDF
    End Get
    Set(ByVal value As Boolean)
      m_SaveReportToPDF = value
    End Set
  End Property

  <Category("Data Output")>
  <DisplayName("Save Report Option")>
  <Description("The Save Data Report Option.")>
  Public Property SaveReportOption() As DataQuery.SaveResultOptions

  ''' <summary>
  ''' SaveFileAttribute and the HTML filter shape the editor dialog only; any string can be assigned
  ''' in code.
  ''' </summary>
  <FileDialogFilter("HTML files (*.html)|*.html|All files (*.*)|*.*")> _
  <Editor(GetType(UIFilenameEditor), GetType(System.Drawing.Design.UITypeEditor))> _
  <DisplayName("Save Location")> _
  <Description("The Location to Save the Data Report.")> _
  <Category("Data Output")> _
  <SaveFileAttribute()> _
  Public Property SaveReportLocation() As String

#End Region

#Region "Modified By"

  Private m_CreatedBy As String

  ''' <summary>
  ''' ReadOnly applies only to the property grid; code and SetRowDataItems can still assign it.
  ''' </summary>
  <Category("User Names")> _
  <DisplayName("Created By")> _
  <Description("The User Name of the Creator of the Data Report.")> _
  <[ReadOnly](True)> _
  Public Property CreatedBy() As String

  <Category("User Names")> _
  <DisplayName("Modified By")> _
  <Description("The User Name of the Modifier of the Data Report.")> _
  <[ReadOnly](True)> _
  Public Property ModifiedBy() As String

#End Region

#Region "Modified Dates"

  ''' <summary>
  ''' As a DateTime value type, this is DateTime.MinValue until it is set or loaded from row data.
  ''' </summary>
  <Category("Time Stamps")> _
  <DisplayName("Created Date")> _
  <Description("The Created Date of the Data Report.")> _
  <[ReadOnly](True)> _
  Public Property CreatedDate() As DateTime

  <[ReadOnly](True)> _
  <Category("Time Stamps")> _
  <DisplayName("Modified Date")> _
  <Description("The Modified Date of the Data Report.")> _
  Public Property ModifiedDate() As DateTime

#End Region

#Region "Data Accessor Methods"

  ''' <summary>Gets details for the Data Report.</summary>
  Protected Overrides Sub GetRowDataItems()
    ' Keys come from NameOf, so renaming a property also renames its Items key; SetRowDataItems
    ' uses the same NameOf keys and stays in step.
    Items(NameOf(DataFolderGUID)) = DataFolderGUID
    ' Reads through the overridden ID, so the value stored is MyBase.ID.
    Items(NameOf(ID)) = ID
    Items(NameOf(GUID)) = GUID
    Items(NameOf(ReportName)) = ReportName
    Items(NameOf(Description)) = Description
    Items(NameOf(Reference)) = Reference
    Items(NameOf(Notes)) = Notes
    Items(NameOf(ReportEnabled)) = ReportEnabled
    ' Enum values go into Items as the enum, not as text.
    Items(NameOf(ReportType)) = ReportType
    Items(NameOf(ReportSource)) = ReportSource
    Items(NameOf(ReportFile)) = ReportFile
    Items(NameOf(ReportText)) = ReportText
    Items(NameOf(SaveReport)) = SaveReport
    Items(NameOf(SaveReportToPDF)) = SaveReportToPDF
    Items(NameOf(SaveReportOption)) = SaveReportOption
    Items(NameOf(SaveReportLocation)) = SaveReportLocation
    Items(NameOf(CreatedBy)) = CreatedBy
    Items(NameOf(ModifiedBy)) = ModifiedBy
    Items(NameOf(CreatedDate)) = CreatedDate
    Items(NameOf(ModifiedDate)) = ModifiedDate
  End Sub

  ''' <summary>Sets the Data Report Row Data Items.</summary>
  Protected Overrides Sub SetRowDataItems()
    ' Each call passes the key and the property's current value, and the result replaces the
    ' property. The order matches GetRowDataItems, but each key is looked up on its own.
    DataFolderGUID = GetRowDataValue(NameOf(DataFolderGUID), DataFolderGUID)
    ' Assigning ID goes through the override to MyBase.ID, so the base class is updated.
    ID = GetRowDataValue(NameOf(ID), ID)
    GUID = GetRowDataValue(NameOf(GUID), GUID)
    ReportName = GetRowDataValue(NameOf(ReportName), ReportName)
    Description = GetRowDataValue(NameOf(Description), Description)
    Reference = GetRowDataValue(NameOf(Reference), Reference)
    Notes = GetRowDataValue(NameOf(Notes), Notes)
    ReportEnabled = GetRowDataValue(NameOf(ReportEnabled), ReportEnabled)
    ' The result is assigned to a ReportTypes property, so GetRowDataValue has to return something
    ' that converts to that enum.
    ReportType = GetRowDataValue(NameOf(ReportType), ReportType)
    ReportSource = GetRowDataValue(NameOf(ReportSource), ReportSource)
    ReportFile = GetRowDataValue(NameOf(ReportFile), ReportFile)
    ReportText = GetRowDataValue(NameOf(ReportText), ReportText)
    SaveReport = GetRowDataValue(NameOf(SaveReport), SaveReport)
    SaveReportToPDF = GetRowDataValue(NameOf(SaveReportToPDF), SaveReportToPDF)
    SaveReportOption = GetRowDataValue(NameOf(SaveReportOption), SaveReportOption)
    SaveReportLocation = GetRowDataValue(NameOf(SaveReportLocation), SaveReportLocation)
    CreatedBy = GetRowDataValue(NameOf(CreatedBy), CreatedBy)
    ModifiedBy = GetRowDataValue(NameOf(ModifiedBy), ModifiedBy)
    CreatedDate = GetRowDataValue(NameOf(CreatedDate), CreatedDate)
    ModifiedDate = GetRowDataValue(NameOf(ModifiedDate), ModifiedDate)
  End Sub

#End Region

#Region "Module Default Members"

  ''' <summary>A ReportTypes value indicates the type of Report.</summary>
  Public Enum ReportTypes
    ''' <summary>
    ''' As the first member, Report_None has the value 0. A new DataReport therefore reports
    ''' Report_None until ReportType is set.
    ''' </summary>
    Report_None
    Report_DQM_DRS
    Report_SQL_RDL
    Report_XSLT
  End Enum

#End Region

#Region "License Handling"

  ''' <summary>Initializes the License Provider for the class.</summary>
  Shared Sub New()

    ' Runs once, before the first instance or shared access. If Validate throws, the type fails to
    ' initialize, and every later use of DataReport raises TypeInitializationException.
    LicenseManager.Validate(GetType(DataReport))

  End Sub

#End Region

#End Region

End Class
