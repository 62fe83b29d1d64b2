' Holds the settings for one data output: which formats the result data is to be written to (XML
' with an optional XSD, JSON, CSV, XLSX, an RSS feed, an HTML report with an optional PDF copy),
' where each one goes, and whether and where the data is migrated to another data source. Each
' setting is a plain private field behind a property. The property's attributes drive how it is
' shown and edited in a property grid and how it is written by XML serialization. GetRowDataItems
' and SetRowDataItems copy the same properties, keyed by property name, into and out of the base
' class's Items store. The destination connection string is held in plain form in memory, but it
' crosses XML and the row items as AES cipher text through DestinationConnectionText.
Imports System
Imports System.IO
Imports System.Data
Imports System.Xml
Imports System.Xml.Serialization
Imports System.ComponentModel
Imports System.Windows.Forms

Imports MIROVAN.DataEngine.Core
Imports MIROVAN.UtilityLibrary
Imports MIROVAN.DataURIHelper

''' <summary>
''' Serializable lets the whole settings object be serialized as one unit, and DefaultProperty makes
''' ID the property that a property grid selects first when this object is shown.
''' </summary>
<System.Serializable()> _
<DefaultProperty("ID")> _
Public Class DataOutput

    Inherits EngineDataClassBase



#Region "Data Folder - Declarations"
    ''' <summary>
    ''' GUID of the folder this output belongs to. Its property is Browsable(False), so it never
    ''' appears in the grid, but it is still copied through the row items like every other setting.
    ''' </summary>
    Private _DataFolderGUID As String

#End Region

#Region "Output - Declarations"
    Private _Name As String
    Private _Description As String
    Private _Reference As String

    Private _Notes As String

#End Region

#Region "XML Export - Declarations"

    ''' <summary>
    ''' Most export formats below follow one pattern: a Boolean that turns the format on, a
    ''' DataQuery.SaveResultOptions value choosing between a fixed file name and a directory, and a
    ''' location string that holds a file path or a folder path to match that option. The extra
    ''' fields are the XSD flag here, the CSV table name, the RSS XSLT flag and the PDF flag.
    ''' </summary>
    Private _Save_XML_Result As Boolean
    Private _Save_XML_XSD As Boolean
    Private _Save_XML_Option As DataQuery.SaveResultOptions

    Private _Save_XML_Location As String

#End Region

#Region "JSon Export - Declarations"

    Private _Save_JSon_Result As Boolean
    Private _Save_JSon_Option As DataQuery.SaveResultOptions
    Private _Save_JSon_Location As String

#End Region

#Region "CSV Export - Declarations"

    Private _Save_CSV_Result As Boolean
    Private _Save_CSV_Option As DataQuery.SaveResultOptions

    ''' <summary>
    ''' Only the CSV export carries its own table name setting. The migration section has a separate
    ''' destination table name that is unrelated to this one.
    ''' </summary>
    Private _Save_CSV_Table_Name As String
    Private _Save_CSV_Location As String

#End Region

#Region "Excel XLSX Export - Declarations"

    Private _Save_XLSX_Result As Boolean
    Private _Save_XLSX_Option As DataQuery.SaveResultOptions

    Private _Save_XLSX_Location As String

#End Region

#Region "RSS Feed Export - Declarations"

    Private _Save_RSS As Boolean
    Private _Save_RSS_XSLT As Boolean
    Private _Save_RSS_Option As DataQuery.SaveResultOptions

    Private _Save_RSS_Location As String

#End Region

#Region "Result Data Report - Declarations"

    Private _Save_HTML_Report As Boolean
    Private _Save_HTML_Report_Option As DataQuery.SaveResultOptions
    Private _Save_HTML_Report_Location As String

    ''' <summary>
    ''' Unlike the other formats, the PDF flag has no option or location field of its own in this
    ''' class.
    ''' </summary>
    Private _Save_PDF_Report As Boolean

#End Region

#Region "Data Source Export - Declarations"
    ''' <summary>
    ''' Migration settings describe a second destination for the result data: which instance and
    ''' type of data source to use, how to reach it, which table receives the data, and whether to
    ''' warn and log.
    ''' </summary>
    Private _Export_EnableMigration As Boolean
    Private _Export_DestinationInstance As DataQuery.DataSourceInstances

    Private _Export_DestinationType As DataSourceTypes
    Private _Export_EncryptConnectionString As Boolean

    ''' <summary>
    ''' Plain connection string, held in memory. Its property is XmlIgnore, so XML carries it only
    ''' in encrypted form through DestinationConnectionText.
    ''' </summary>
    Private _Export_DestinationConnectionString As String
    ''' <summary>
    ''' Last cipher text assigned through DestinationConnectionText. That property's getter
    ''' re-encrypts the plain string on each read and never returns this field, so this value only
    ''' matters as the input to DecryptString.
    ''' </summary>
    Private _Export_DestinationConnectionText As String
    Private _Export_DestinationConnectionGUID As String
    Private _Export_DestinationTableName As String

    Private _Export_EnableWarning As Boolean
    Private _Export_EnableLog As Boolean


#End Region

#Region "System Info - Declarations"

    ''' <summary>
    ''' Audit fields. Unlike the other settings, GetRowDataItems does not copy them and
    ''' SetRowDataItems does not read them back, so they travel only through XML serialization or
    ''' through whatever the base class does with them.
    ''' </summary>
    Private _CreatedBy As String
    Private _ModifiedBy As String
    Private _CreatedDate As DateTime
    Private _ModifiedDate As DateTime

#End Region

#Region "Constructors"
    ''' <summary>
    ''' Every other constructor chains here through MyClass.New, so the base constructor runs
    ''' exactly once before any field of this class is set or any loading starts.
    ''' </summary>
    Public Sub New()
        MyBase.New()

    End Sub

    ''' <summary>
    ''' Only the name is set. Every other field keeps its type default: False for the flags, Nothing
    ''' for the strings and the zero value of each enum.
    ''' </summary>
    Public Sub New(ByVal vName As String)
        MyClass.New()

        Me.OutputName = vName
    End Sub
    ''' <summary>
    ''' Fills the settings from a DataSet through the base class's Import, after the base
    ''' constructor has completed.
    ''' </summary>
    Public Sub New(ByVal vDataSet As DataSet)
        MyClass.New()

        Me.Import(vDataSet)
    End Sub

    ''' <summary>
    ''' Loads the stored output with this integer ID through LoadFromDMS. The next overload does the
    ''' same using a Guid.
    ''' </summary>
    Public Sub New(ByVal vID As Integer)
        MyClass.New()

        Me.LoadFromDMS(vID)

    End Sub
    Public Sub New(ByVal vGUID As Guid)
        MyClass.New()

        Me.LoadFromDMS(vGUID)

    End Sub
#End Region

#Region "Data Folder - Declarations"
    <Browsable(False)> _
    Public Property DataFolderGUID() As String
        Get
            Return Me._DataFolderGUID
        End Get
        Set(ByVal Value As String)
            Me._DataFolderGUID = Value


        End Set
    End Property
#End Region

#Region "Output - Declarations"

    ''' <summary>
    ''' ID and GUID live in the base class's fields. These overrides add grid and XML attributes and
    ''' read and write MyBase._ID and MyBase._GUID directly, without calling the base property.
    ''' ReadOnly(True) only stops editing in the grid: code can still assign both, as
    ''' SetRowDataItems does.
    ''' </summary>
    <XmlAttribute()> _
    <Browsable(True)> _
    <[ReadOnly](True)> _
    <Category("Data Output")> _
    <DisplayName("ID")> _
    <Description("The ID of the Data Output.")> _
    Public Overrides Property ID() As Integer
        Get
            Return MyBase._ID

        End Get
        Set(ByVal Value As Integer)
            MyBase._ID = Value
        End Set
    End Property

    <XmlAttribute()> _
    <Browsable(True)> _
    <[ReadOnly](True)> _
    <Category("Data Output")> _
    <DisplayName("GUID")> _
    <Description("The GUID of the Data Output.")> _
    Public Overrides Property GUID() As String
        Get
            Return MyBase._GUID

        End Get
        Set(ByVal Value As String)
            MyBase._GUID = Value
        End Set
    End Property

    ''' <summary>
    ''' Called OutputName in code but shown as Name in the grid. Its row-item key is "OutputName",
    ''' because NameOf yields the property name, not the display name.
    ''' </summary>
    <Category("Data Output")> _
    <Description("The Name of the Data Output.")> _
    <DisplayName("Name")> _
    Public Property OutputName() As String
        Get
            Return Me._Name

        End Get
        Set(ByVal Value As String)
            Me._Name = Value
        End Set
    End Property

    ''' <summary>
    ''' MaxLength is only an attribute here. The setter stores text of any length exactly as given,
    ''' so any limit depends on code that reads the attribute.
    ''' </summary>
    <Category("Data Output")> _
    <Description("The Description of the Data Output.")> _
    <Editor(GetType(MultiLineTextEditor), GetType(System.Drawing.Design.UITypeEditor))> _
    <MaxLength(255)> _
    Public Property Description() As String
        Get
            Return Me._Description

        End Get
        Set(ByVal Value As String)
            Me._Description = Value
        End Set
    End Property

    <Category("Data Output")> _
    <Description("The Reference for the Data Output.")> _
    Public Property Reference() As String
        Get
            Return Me._Reference

        End Get
        Set(ByVal Value As String)
            Me._Reference = Value
        End Set
    End Property


    <Category("Data Output")> _
    <Description("The Notes for the Data Output.")> _
    <Editor(GetType(MultiLineTextEditor), GetType(System.Drawing.Design.UITypeEditor))> _
    Public Property Notes() As String
        Get
            Return Me._Notes

        End Get
        Set(ByVal Value As String)
            Me._Notes = Value
        End Set
    End Property


#End Region

#Region "XML Export - Properties"
    <Category("Data Output XML")> _
    <Description("Enables the Option to Save the Result Data to an XML File.")> _
    <DisplayName("Save Result XML")> _
    Public Property SaveResultXML() As Boolean
        Get
            Return Me._Save_XML_Result
        End Get
        Set(ByVal Value As Boolean)
            Me._Save_XML_Result = Value


        End Set
    End Property


    <Category("Data Output XML")> _
    <DisplayName("Save Result XSD")> _
    <Description("Enables the Option to Save the Result Data Schema to an XSD File.")> _
    Public Property SaveResultXSD() As Boolean
        Get
            Return Me._Save_XML_XSD

        End Get
        Set(ByVal Value As Boolean)
            Me._Save_XML_XSD = Value
        End Set
    End Property


    ''' <summary>
    ''' The enum value decides how SaveResultXMLLocation is to be read: as a file name or as a
    ''' folder. This class stores the two independently and does not check that they agree.
    ''' </summary>
    <Category("Data Output XML")> _
    <Description("The Save Result Option to Save the Result Data to a XML File with a fixed File Name or a Directory with Auto File Name.")> _
    <DisplayName("Save Result XML Option")> _
    Public Property SaveResultXMLOption() As DataQuery.SaveResultOptions
        Get
            Return Me._Save_XML_Option

        End Get
        Set(ByVal Value As DataQuery.SaveResultOptions)
            Me._Save_XML_Option = Value
        End Set
    End Property


    ''' <summary>
    ''' The filter string uses the standard file-dialog form of description and pattern pairs
    ''' separated by bars. The editor attributes only affect editing in a property grid. The setter
    ''' stores any text unchecked, including an empty or nonexistent path, and the other location
    ''' properties behave the same way.
    ''' </summary>
    <Category("Data Output XML")> _
    <Description("The Location of the File Name or Path to Save the XML Result Data.")> _
    <FileDialogFilter("XML files (*.xml)|*.xml|All files (*.*)|*.*")> _
    <Editor(GetType(UIFilenameEditor), GetType(System.Drawing.Design.UITypeEditor))> _
    <SaveFile()> _
    <DisplayName("Save Result XML Location")> _
    Public Property SaveResultXMLLocation() As String
        Get
            Return Me._Save_XML_Location

        End Get
        Set(ByVal Value As String)
            Me._Save_XML_Location = Value


        End Set
    End Property

#End Region

#Region "JSon Export - Properties"
    <Category("Data Output JSon")> _
    <Description("Enables the Option to Save the Result Data to a JSon File.")> _
    <DisplayName("Save Result JSon")> _
    Public Property SaveResultJSon() As Boolean
        Get
            Return Me._Save_JSon_Result
        End Get
        Set(ByVal Value As Boolean)
            Me._Save_JSon_Result = Value


        End Set
    End Property


    <Category("Data Output JSon")> _
    <Description("The Save Result Option to Save the Result Data to a JSon File with a fixed File Name or a Directory with Auto File Name.")> _
    <DisplayName("Save Result JSon Option")> _
    Public Property SaveResultJSonOption() As DataQuery.SaveResultOptions
        Get
            Return Me._Save_JSon_Option

        End Get
        Set(ByVal Value As DataQuery.SaveResultOptions)
            Me._Save_JSon_Option = Value
        End Set
    End Property


    <Category("Data Output JSon")> _
    <Description("The Location of the File Name or Path to Save the JSon Result Data.")> _
    <FileDialogFilter("JSon files (*.json)|*.json|All files (*.*)|*.*")> _
    <Editor(GetType(UIFilenameEditor), GetType(System.Drawing.Design.UITypeEditor))> _
    <SaveFile()> _
    <DisplayName("Save Result JSon Location")> _
    Public Property SaveResultJSonLocation() As String
        Get
            Return Me._Save_JSon_Location

        End Get
        Set(ByVal Value As String)
            Me._Save_JSon_Location = Value


        End Set
    End Property

#End Region

#Region "CSV Export - Properties"
    <Category("Data Output CSV")> _
    <Description("Enables the Option to Save the Result Data to a CSV File.")> _
    <DisplayName("Save Result CSV")> _
    Public Property SaveResultCSV() As Boolean
        Get
            Return Me._Save_CSV_Result
        End Get
        Set(ByVal Value As Boolean)
            Me._Save_CSV_Result = Value


        End Set
    End Property

    ''' <summary>
    ''' Stored as given and copied through the row items under the key "SaveResultCSVTableName". No
    ''' check ties it to the CSV flag or location.
    ''' </summary>
    <Category("Data Output CSV")> _
    <Description("The Table Name for CSV Result Data.")> _
    <DisplayName("Save Result CSV Table Name")> _
    Public Property SaveResultCSVTableName() As String
        Get
            Return Me._Save_CSV_Table_Name
        End Get
        Set(ByVal Value As String)
            Me._Save_CSV_Table_Name = Value
        End Set
    End Property

    <Category("Data Output CSV")> _
    <Description("The Save Result Option to Save the Result Data to a CSV File with a fixed File Name or a Directory with Auto File Name.")> _
    <DisplayName("Save Result CSV Option")> _
    Public Property SaveResultCSVOption() As DataQuery.SaveResultOptions
        Get
            Return Me._Save_CSV_Option

        End Get
        Set(ByVal Value As DataQuery.SaveResultOptions)
            Me._Save_CSV_Option = Value
        End Set
    End Property

    <Category("Data Output CSV")> _
    <Description("The Location of the File Name or Path to Save the CSV Result Data.")> _
    <FileDialogFilter("CSV files (*.csv)|*.csv|All files (*.*)|*.*")> _
    <Editor(GetType(UIFilenameEditor), GetType(System.Drawing.Design.UITypeEditor))> _
    <SaveFile()> _
    <DisplayName("Save Result CSV")> _
    Public Property SaveResultCSVLocation() As String
        Get
            Return Me._Save_CSV_Location

        End Get
        Set(ByVal Value As String)
            Me._Save_CSV_Location = Value


        End Set
    End Property
#End Region

#Region "Excel XLSX Export - Properties"
    <Category("Data Output XLSX")> _
    <Description("Enables the Option to Save the Result Data to a XLSX File.")> _
    <DisplayName("Save Result XLSX")> _
    Public Property SaveResultXLSX() As Boolean
        Get
            Return Me._Save_XLSX_Result
        End Get
        Set(ByVal Value As Boolean)
            Me._Save_XLSX_Result = Value


        End Set
    End Property

    <Category("Data Output XLSX")> _
    <Description("The Save Result Option to Save the Result Data to a XLSX File with a fixed File Name or a Directory with Auto File Name.")> _
    <DisplayName("Save Result XLSX Option")> _
    Public Property SaveResultXLSXOption() As DataQuery.SaveResultOptions
        Get
            Return Me._Save_XLSX_Option

        End Get
        Set(ByVal Value As DataQuery.SaveResultOptions)
            Me._Save_XLSX_Option = Value
        End Set
    End Property

    <Category("Data Output XLSX")> _
    <Description("The Location of the File Name or Path to Save the XLSX / XLSX Result Data.")> _
    <FileDialogFilter("XLSX files (*.xlsx)|*.xlsx|All files (*.*)|*.*")> _
    <Editor(GetType(UIFilenameEditor), GetType(System.Drawing.Design.UITypeEditor))> _
    <SaveFile()> _
    <DisplayName("Save Result XLSX Location")> _
    Public Property SaveResultXLSXLocation() As String
        Get
            Return Me._Save_XLSX_Location

        End Get
        Set(ByVal Value As String)
            Me._Save_XLSX_Location = Value


        End Set
    End Property

#End Region

#Region "RSS Feed Export - Properties"

    <Category("Data Output RSS")> _
    <Description("Enables the Option to Save an RSS Feed for the Result Data")> _
        <DisplayName("Save RSS Feed")> _
    Public Property SaveRSSFeed() As Boolean
        Get
            Return Me._Save_RSS
        End Get
        Set(ByVal Value As Boolean)
            Me._Save_RSS = Value
        End Set
    End Property

    ''' <summary>
    ''' Independent of SaveRSSFeed in this class. Both flags can be set in any combination, and each
    ''' is copied through the row items on its own.
    ''' </summary>
    <Category("Data Output RSS")> _
    <Description("Enables the Option to Save the RSS Feed with a default XSL Transform thus formatting the Feed.")> _
    <DisplayName("Save RSS Feed with XSLT")> _
    Public Property SaveRSSFeedWithXSLT() As Boolean
        Get
            Return Me._Save_RSS_XSLT
        End Get
        Set(ByVal Value As Boolean)
            Me._Save_RSS_XSLT = Value
        End Set
    End Property

    <Category("Data Output RSS")> _
    <Description("The Save RSS Feed Option to Save with a fixed File Name or to a Directory with Auto File Name.")> _
    <DisplayName("Save RSS Feed Option")> _
    Public Property SaveRSSFeedOption() As DataQuery.SaveResultOptions
        Get
            Return Me._Save_RSS_Option

        End Get
        Set(ByVal Value As DataQuery.SaveResultOptions)
            Me._Save_RSS_Option = Value
        End Set
    End Property

    <Category("Data Output RSS")> _
    <Description("Location of the File Name or Path to Save the RSS Feed.")> _
    <DisplayName("Save RSS Feed Location")> _
    <FileDialogFilter("RSS files (*.rss)|*.rss|All files (*.*)|*.*")> _
    <Editor(GetType(UIFilenameEditor), GetType(System.Drawing.Design.UITypeEditor))> _
    <SaveFile()> _
    Public Property SaveRSSFeedLocation() As String
        Get
            Return Me._Save_RSS_Location
        End Get
        Set(ByVal Value As String)
            Me._Save_RSS_Location = Value


        End Set
    End Property

#End Region

#Region "Result Data Report - Properties"
    <Category("Data Output HTML")> _
    <Description("Enables the Option to Save the HTML Report.")> _
    <DisplayName("Save HTML Report")> _
    Public Property SaveHTMLReport() As Boolean
        Get
            Return Me._Save_HTML_Report
        End Get
        Set(ByVal Value As Boolean)
            Me._Save_HTML_Report = Value
        End Set
    End Property

    <Category("Data Output HTML")> _
    <Description("The Save HTML Report Option to Save with a fixed File Name or to a Directory with Auto File Name.")> _
    <DisplayName("Save HTML Report Option")> _
    Public Property SaveHTMLReportOption() As DataQuery.SaveResultOptions
        Get
            Return Me._Save_HTML_Report_Option
        End Get
        Set(ByVal Value As DataQuery.SaveResultOptions)
            Me._Save_HTML_Report_Option = Value
        End Set
    End Property

    <Category("Data Output HTML")> _
    <Description("Location of the File Name or Path to Save the HTML Report.")> _
    <DisplayName("Save HTML Report Location")> _
    <FileDialogFilter("HTML files (*.html)|*.html|All files (*.*)|*.*")> _
    <Editor(GetType(UIFilenameEditor), GetType(System.Drawing.Design.UITypeEditor))> _
    <SaveFile()> _
    Public Property SaveHTMLReportLocation() As String
        Get
            Return Me._Save_HTML_Report_Location
        End Get
        Set(ByVal Value As String)
            Me._Save_HTML_Report_Location = Value


        End Set
    End Property

    ''' <summary>
    ''' The code name SaveHTMLReportToPDF differs from its grid name, Save PDF Report. The row-item
    ''' key follows the code name.
    ''' </summary>
    <Category("Data Output HTML")> _
    <Description("Enables the Option to Save a PDF copy of the HTML Report for the Result Data.")> _
    <DisplayName("Save PDF Report")> _
    Public Property SaveHTMLReportToPDF() As Boolean
        Get
            Return Me._Save_PDF_Report
        End Get
        Set(ByVal Value As Boolean)
            Me._Save_PDF_Report = Value
        End Set
    End Property

#End Region

#Region "Data Source Export - Properties"

    ''' <summary>
    ''' Master switch for the migration group. The other migration settings are stored and copied
    ''' whether or not this is set.
    ''' </summary>
    <Category("Data Migration")> _
    <Description("Enables or Disables the option to Migrate Result Data to another Data Source.")> _
    <DisplayName("Enabled")> _
    Public Property DataMigrationEnabled As Boolean
        Get
            Return Me._Export_EnableMigration

        End Get
        Set(ByVal Value As Boolean)
            Me._Export_EnableMigration = Value
        End Set
    End Property

    ''' <summary>
    ''' Uses the DataQuery.DataSourceInstances enum, unlike DataDestinationType below, which uses
    ''' DataSourceTypes.
    ''' </summary>
    <Category("Data Migration")> _
    <Description("Gets or sets the Data Destination Instance for Migration.")> _
    <DisplayName("Destination Instance")> _
    Public Property DataDestinationInstance As DataQuery.DataSourceInstances
        Get
            Return Me._Export_DestinationInstance
        End Get
        Set(ByVal Value As DataQuery.DataSourceInstances)
            Me._Export_DestinationInstance = Value

        End Set
    End Property

    <Category("Data Migration")> _
    <Description("Gets or sets the Data Destination Type.")> _
    <DisplayName("Destination Type")> _
    Public Property DataDestinationType As DataSourceTypes
        Get
            Return Me._Export_DestinationType

        End Get
        Set(ByVal Value As DataSourceTypes)
            Me._Export_DestinationType = Value
        End Set
    End Property

    ''' <summary>
    ''' Stored and copied through the row items like the other migration flags.
    ''' </summary>
    <Category("Data Migration")> _
    <Description("Gets or sets the option to Encrypt the Connection String for Security.")> _
    <DisplayName("Encrypt Connection String")> _
    Public Property EncryptDataDestinationConnectionString As Boolean
        Get
            Return Me._Export_EncryptConnectionString
        End Get
        Set(ByVal Value As Boolean)
            Me._Export_EncryptConnectionString = Value
        End Set
    End Property

    ''' <summary>
    ''' XmlIgnore keeps the plain connection string out of XML output. The grid still shows and
    ''' edits it in clear text through the multiline editor. Assigning DestinationConnectionText
    ''' later replaces this value with the decrypted text.
    ''' </summary>
    <Category("Data Migration")> _
    <Description("Gets or sets the Connection String associated with the Data Destination.")> _
    <DisplayName("Connection String")> _
    <Editor(GetType(MultiLineTextEditor), GetType(System.Drawing.Design.UITypeEditor))> _
    <XmlIgnore()> _
    Public Property DataDestinationConnectionString As String
        Get
            Return Me._Export_DestinationConnectionString

        End Get
        Set(ByVal Value As String)
            Me._Export_DestinationConnectionString = Value

        End Set
    End Property

    ''' <summary>
    ''' Serialized under the element name DataDestinationConnectionString. XML written from this
    ''' class therefore holds cipher text under the plain property's name, and reading that element
    ''' back runs the setter below, which decrypts it. Hidden from the grid.
    ''' </summary>
    <XmlElement("DataDestinationConnectionString")> _
    <Browsable(False)> _
    Public Property DestinationConnectionText As String
        Get
            ' Encrypts the current plain string on each read, so the value always follows
            ' DataDestinationConnectionString. A failure in encryption or in fetching the password
            ' surfaces wherever this property is read, including XML serialization and
            ' GetRowDataItems.
            Return Me.EncryptString()

        End Get
        Set(ByVal Value As String)
            ' The cipher text is stored first, then decrypted into the plain field. This
            ' overwrites whatever DataDestinationConnectionString held, so assigning this property
            ' replaces the plain connection string.
            Me._Export_DestinationConnectionText = Value
            Me.DecryptString()

        End Set
    End Property

    <Browsable(False)> _
    Public Property DataDestinationConnectionGUID As String
        Get
            Return Me._Export_DestinationConnectionGUID
        End Get
        Set(ByVal Value As String)
            Me._Export_DestinationConnectionGUID = Value
        End Set
    End Property

    <Category("Data Migration")> _
    <Description("Gets or sets the Data Table Name used for mapping the Result Data in the Migration.")> _
    <DisplayName("Destination Table Name")> _
    Public Property DataDestinationTableName As String
        Get
            Return Me._Export_DestinationTableName

        End Get
        Set(ByVal Value As String)
            Me._Export_DestinationTableName = Value

        End Set
    End Property

    <Category("Data Migration")> _
    <Description("Gets or sets the option to display a Warning Dialog before attempting Data Migration.")> _
    <DisplayName("Display Warning")> _
    Public Property EnableDataMigrationWarning As Boolean
        Get
            Return Me._Export_EnableWarning
        End Get
        Set(ByVal Value As Boolean)
            Me._Export_EnableWarning = Value
        End Set
    End Property

    <Category("Data Migration")> _
    <Description("Gets or sets the option to Enable the Data Execution Log for the Data Migration.")> _
    <DisplayName("Enable Log")> _
    Public Property EnableDataMigrationLog As Boolean
        Get
            Return Me._Export_EnableLog
        End Get
        Set(ByVal Value As Boolean)
            Me._Export_EnableLog = Value
        End Set
    End Property


#End Region

#Region "System Info - Properties"
    <DisplayName("Created By")> _
    <Description("The User Name of the Creator.")> _
    <Category("User Names")> _
    <[ReadOnly](True)> _
    Public Overloads Property CreatedBy() As String
        Get
            Return Me._CreatedBy

        End Get
        Set(ByVal Value As String)
            Me._CreatedBy = Value
        End Set
    End Property
    <DisplayName("Modified By")> _
    <[ReadOnly](True)> _
    <Description("The User Name of the Modifier.")> _
    <Category("User Names")> _
    Public Overloads Property ModifiedBy() As String
        Get
            Return Me._ModifiedBy

        End Get
        Set(ByVal Value As String)
            Me._ModifiedBy = Value
        End Set
    End Property

    <Category("Time Stamps")> _
    <[ReadOnly](True)> _
    <DisplayName("Created Date")> _
    <Description("The Date the Item was Created.")> _
    Public Overloads Property CreatedDate() As Date
        Get
            Return Me._CreatedDate
        End Get
        Set(ByVal Value As Date)
            Me._CreatedDate = Value
        End Set
    End Property

    <Category("Time Stamps")> _
    <Description("The Date the Item was Modified.")> _
    <[ReadOnly](True)> _
    <DisplayName("Modified Date")> _
    Public Overloads Property ModifiedDate() As Date
        Get
            Return Me._ModifiedDate
        End Get
        Set(ByVal Value As Date)
            Me._ModifiedDate = Value
        End Set
    End Property

#End Region

#Region "Overriden Methods"
    ''' <summary>
    ''' Writes each setting except the audit fields into the base class's Items, keyed by NameOf the
    ''' property. Renaming a property therefore renames its key, and data stored under the old key
    ''' no longer lines up. Values go in as their property types, with enums as enum values.
    ''' </summary>
    Protected Overrides Sub GetRowDataItems()
        Items(NameOf(DataFolderGUID)) = DataFolderGUID
        Items(NameOf(ID)) = ID
        Items(NameOf(GUID)) = GUID
        Items(NameOf(OutputName)) = OutputName
        Items(NameOf(Description)) = Description
        Items(NameOf(Reference)) = Reference
        Items(NameOf(Notes)) = Notes
        Items(NameOf(SaveResultXML)) = SaveResultXML
        Items(NameOf(SaveResultXSD)) = SaveResultXSD
        Items(NameOf(SaveResultXMLOption)) = SaveResultXMLOption
        Items(NameOf(SaveResultXMLLocation)) = SaveResultXMLLocation
        Items(NameOf(SaveResultJSon)) = SaveResultJSon
        Items(NameOf(SaveResultJSonOption)) = SaveResultJSonOption
        Items(NameOf(SaveResultJSonLocation)) = SaveResultJSonLocation
        Items(NameOf(SaveResultCSV)) = SaveResultCSV
        Items(NameOf(SaveResultCSVTableName)) = SaveResultCSVTableName
        Items(NameOf(SaveResultCSVOption)) = SaveResultCSVOption
        Items(NameOf(SaveResultCSVLocation)) = SaveResultCSVLocation
        Items(NameOf(SaveResultXLSX)) = SaveResultXLSX
        Items(NameOf(SaveResultXLSXOption)) = SaveResultXLSXOption
        Items(NameOf(SaveResultXLSXLocation)) = SaveResultXLSXLocation
        Items(NameOf(SaveRSSFeed)) = SaveRSSFeed
        Items(NameOf(SaveRSSFeedWithXSLT)) = SaveRSSFeedWithXSLT
        Items(NameOf(SaveRSSFeedOption)) = SaveRSSFeedOption
        Items(NameOf(SaveRSSFeedLocation)) = SaveRSSFeedLocation
        Items(NameOf(SaveHTMLReport)) = SaveHTMLReport
        Items(NameOf(SaveHTMLReportOption)) = SaveHTMLReportOption
        Items(NameOf(SaveHTMLReportLocation)) = SaveHTMLReportLocation
        Items(NameOf(SaveHTMLReportToPDF)) = SaveHTMLReportToPDF
        Items(NameOf(DataMigrationEnabled)) = DataMigrationEnabled
        Items(NameOf(DataDestinationInstance)) = DataDestinationInstance
        Items(NameOf(DataDestinationType)) = DataDestinationType
        Items(NameOf(EncryptDataDestinationConnectionString)) = EncryptDataDestinationConnectionString
        ' The connection string is written twice: here in plain form, and on the next line as
        ' cipher text.
        Items(NameOf(DataDestinationConnectionString)) = DataDestinationConnectionString
        ' Reading this property calls Encrypt, so DataEncryption.GetPassword must succeed for
        ' GetRowDataItems to finish.
        Items(NameOf(DestinationConnectionText)) = DestinationConnectionText
        Items(NameOf(DataDestinationConnectionGUID)) = DataDestinationConnectionGUID
        Items(NameOf(DataDestinationTableName)) = DataDestinationTableName
        Items(NameOf(EnableDataMigrationWarning)) = EnableDataMigrationWarning
        Items(NameOf(EnableDataMigrationLog)) = EnableDataMigrationLog
    End Sub

    ''' <summary>
    ''' Reads each setting back through GetRowDataValue, passing the key and the current value. Each
    ''' result is assigned through the property setter rather than the field, so the decrypting
    ''' setter of DestinationConnectionText runs here too.
    ''' </summary>
    Protected Overrides Sub SetRowDataItems()
        DataFolderGUID = GetRowDataValue(NameOf(DataFolderGUID), DataFolderGUID)
        ID = GetRowDataValue(NameOf(ID), ID)
        GUID = GetRowDataValue(NameOf(GUID), GUID)
        OutputName = GetRowDataValue(NameOf(OutputName), OutputName)
        Description = GetRowDataValue(NameOf(Description), Description)
        Reference = GetRowDataValue(NameOf(Reference), Reference)
        Notes = GetRowDataValue(NameOf(Notes), Notes)
        SaveResultXML = GetRowDataValue(NameOf(SaveResultXML), SaveResultXML)
        SaveResultXSD = GetRowDataValue(NameOf(SaveResultXSD), SaveResultXSD)
        SaveResultXMLOption = GetRowDataValue(NameOf(SaveResultXMLOption), SaveResultXMLOption)
        SaveResultXMLLocation = GetRowDataValue(NameOf(SaveResultXMLLocation), SaveResultXMLLocation)
        SaveResultJSon = GetRowDataValue(NameOf(SaveResultJSon), SaveResultJSon)
        SaveResultJSonOption = GetRowDataValue(NameOf(SaveResultJSonOption), SaveResultJSonOption)
        SaveResultJSonLocation = GetRowDataValue(NameOf(SaveResultJSonLocation), SaveResultJSonLocation)
        SaveResultCSV = GetRowDataValue(NameOf(SaveResultCSV), SaveResultCSV)
        SaveResultCSVTableName = GetRowDataValue(NameOf(SaveResultCSVTableName), SaveResultCSVTableName)
        SaveResultCSVOption = GetRowDataValue(NameOf(SaveResultCSVOption), SaveResultCSVOption)
        SaveResultCSVLocation = GetRowDataValue(NameOf(SaveResultCSVLocation), SaveResultCSVLocation)
        SaveResultXLSX = GetRowDataValue(NameOf(SaveResultXLSX), SaveResultXLSX)
        SaveResultXLSXOption = GetRowDataValue(NameOf(SaveResultXLSXOption), SaveResultXLSXOption)
        SaveResultXLSXLocation = GetRowDataValue(NameOf(SaveResultXLSXLocation), SaveResultXLSXLocation)
        SaveRSSFeed = GetRowDataValue(NameOf(SaveRSSFeed), SaveRSSFeed)
        SaveRSSFeedWithXSLT = GetRowDataValue(NameOf(SaveRSSFeedWithXSLT), SaveRSSFeedWithXSLT)
        SaveRSSFeedOption = GetRowDataValue(NameOf(SaveRSSFeedOption), SaveRSSFeedOption)
        SaveRSSFeedLocation = GetRowDataValue(NameOf(SaveRSSFeedLocation), SaveRSSFeedLocation)
        SaveHTMLReport = GetRowDataValue(NameOf(SaveHTMLReport), SaveHTMLReport)
        SaveHTMLReportOption = GetRowDataValue(NameOf(SaveHTMLReportOption), SaveHTMLReportOption)
        SaveHTMLReportLocation = GetRowDataValue(NameOf(SaveHTMLReportLocation), SaveHTMLReportLocation)
        SaveHTMLReportToPDF = GetRowDataValue(NameOf(SaveHTMLReportToPDF), SaveHTMLReportToPDF)
        DataMigrationEnabled = GetRowDataValue(NameOf(DataMigrationEnabled), DataMigrationEnabled)
        DataDestinationInstance = GetRowDataValue(NameOf(DataDestinationInstance), DataDestinationInstance)
        DataDestinationType = GetRowDataValue(NameOf(DataDestinationType), DataDestinationType)
        EncryptDataDestinationConnectionString = GetRowDataValue(NameOf(EncryptDataDestinationConnectionString), EncryptDataDestinationConnectionString)
        DataDestinationConnectionString = GetRowDataValue(NameOf(DataDestinationConnectionString), DataDestinationConnectionString)
        ' Order matters. The plain string is read first, then the cipher text is read and
        ' decrypted into the same field, so the stored cipher text wins. Trace: if the row holds
        ' plain A and the cipher text of B, the field is A after the line above and B after this
        ' one. If GetRowDataValue returns the passed current value instead, that value is
        ' Encrypt(A), and decrypting it gives back A.
        DestinationConnectionText = GetRowDataValue(NameOf(DestinationConnectionText), DestinationConnectionText)
        DataDestinationConnectionGUID = GetRowDataValue(NameOf(DataDestinationConnectionGUID), DataDestinationConnectionGUID)
        DataDestinationTableName = GetRowDataValue(NameOf(DataDestinationTableName), DataDestinationTableName)
        EnableDataMigrationWarning = GetRowDataValue(NameOf(EnableDataMigrationWarning), EnableDataMigrationWarning)
        EnableDataMigrationLog = GetRowDataValue(NameOf(EnableDataMigrationLog), EnableDataMigrationLog)
    End Sub

#End Region

#Region "Local Methods"
    ''' <summary>
    ''' Feeds the plain field to Encrypt. It is called only from DestinationConnectionText's getter.
    ''' </summary>
    Private Function EncryptString() As String
        Return Me.Encrypt(Me._Export_DestinationConnectionString)

    End Function
    ''' <summary>
    ''' Inverse of EncryptString: rebuilds the plain field from the stored cipher text. It is called
    ''' only from DestinationConnectionText's setter.
    ''' </summary>
    Private Sub DecryptString()
        Me._Export_DestinationConnectionString = Me.Decrypt(Me._Export_DestinationConnectionText)

    End Sub

    ''' <summary>
    ''' The text encrypted (AES) with the engine's data encryption password.
    ''' </summary>
    Private Function Encrypt(ByVal Text As String) As String
        ' The password is fetched on each call rather than cached, so a later change to
        ' GetPassword's result affects every encryption made after it.
        Return StringEncryption.AES_Encrypt(Text, DataEncryption.GetPassword())
    End Function

    ''' <summary>
    ''' The text decrypted (AES) with the engine's data encryption password.
    ''' </summary>
    Private Function Decrypt(ByVal Text As String) As String
        ' Uses the same helper class and the same password source as Encrypt. Text encrypted when
        ' one password was in effect can only be decrypted while GetPassword returns that same
        ' password.
        Return StringEncryption.AES_Decrypt(Text, DataEncryption.GetPassword())
    End Function

#End Region


End Class
