' Holds the application's user settings as one XML-serializable object: switches for the result
' views and editors, a default font, scheduling, auto-start and auto-execute options, plus nested
' PDF and store settings. Most values sit in a private field behind a plain property, because the
' XML serializer reads and writes public properties while the fields hold the state between calls.
' SetDefaults fills the fields and creates the nested objects. LoadAll, Save and SaveAll each
' point the inherited Configuration member at this instance before calling the base load or save.
' SettingsStore is a small nested settings object holding the store choice.
Imports System.Xml
Imports System.Xml.Serialization
Imports System.Drawing.Text

Imports Microsoft.Win32

Imports MIROVAN.DataConnect.Core
Imports MIROVAN.ContentConvertor

Namespace Configuration  
    ' #################################################################################
    <Serializable()> _
    <XmlRoot("IndigoDQMSettings")> _
    <XmlType(TypeName:="IndigoDQMSettings")> _
    Public Class Settings
        Inherits SettingsBase

        ' ##############################################################################
        Public Shared Property DefaultDataStoreFile() As String
        ''' <summary>
        ''' Both paths are Shared, so the XML serializer skips them; the shared constructor computes
        ''' them once, before the class is first used.
        ''' </summary>
        Public Shared Property DefaultDataStore() As String

        ' ##############################################################################
        <XmlIgnore()> _
        <System.ComponentModel.Browsable(False)> _
        Public Property DataStoreFactory As DataStoreFactory     ' Holds the DataStoreFactory object

        ' ##################################################################################
        Private bShowResultsDataGrid As Boolean
        ''' <summary>
        ''' New assigns no field, so until SetDefaults or a load fills them each Boolean here reads
        ''' False, each string Nothing and each number 0.
        ''' </summary>
        Private bShowResultsHTMLReport As Boolean
        Private bShowResultsRSSReport As Boolean

        ''' <summary>
        ''' The XML view flags mirror the CSV group below, except that CSV has no folding or indent
        ''' flag.
        ''' </summary>
        Private bShowXMLResults As Boolean
        Private bShowXMLWithFolding As Boolean
        Private bShowXMLIndented As Boolean
        Private bShowXMLEOLMarkers As Boolean
        Private bShowXMLSpaces As Boolean
        Private bShowXMLTabs As Boolean
        Private bShowXMLLineNumbers As Boolean
        Private bShowXMLMatchingBracket As Boolean

        ''' <summary>
        ''' SetDefaults sets bShowJsonResults but never touches bWordWrapJsonResults, so word wrap
        ''' stays False after a reset.
        ''' </summary>
        Private bShowJsonResults As Boolean
        Private bWordWrapJsonResults As Boolean

        Private bShowCSVResults As Boolean
        Private bShowCSVEOLMarkers As Boolean
        Private bShowCSVSpaces As Boolean
        Private bShowCSVTabs As Boolean
        Private bShowCSVLineNumbers As Boolean
        Private bShowCSVMatchingBracket As Boolean

        ''' <summary>
        ''' The splash and view-visibility flags below all default to True.
        ''' </summary>
        Private bShowSplash As Boolean

        Private bShowDataAdmin As Boolean
        Private bShowDataTools As Boolean
        Private bShowReportView As Boolean

        ''' <summary>
        ''' SetDefaults turns this on, so output starts read-only.
        ''' </summary>
        Private bReadOnlyOutput As Boolean
        ''' <summary>
        ''' Whether the windows show their tool tips (vbTrue) or not (vbFalse).
        ''' </summary>
        Private iToolTips As TriState
        ''' <summary>
        ''' Before SetDefaults runs this holds the enum value 0; SetDefaults picks
        ''' Microsoft_SQL_Server.
        ''' </summary>
        Private iDefaultDataSourceType As DataSourceTypes
        ''' <summary>
        ''' The font family and size are read together only by GetDefaultFont, which passes both
        ''' straight to the Font constructor.
        ''' </summary>
        Private sDefaultFontFamily As String
        Private fDefaultFontSize As Single
        ''' <summary>
        ''' XML and CSV keep separate tab indent values so each view can differ; both default to 8.
        ''' </summary>
        Private iXMLTabIndent As Integer
        Private iCSVTabIndent As Integer

        ''' <summary>
        ''' Holds a file name only; SetDefaults gives the bare name RSSFeeds.xml with no folder in
        ''' it.
        ''' </summary>
        Private sRSSFeedStoreFile As String

        ''' <summary>
        ''' Scheduling and auto-start flags default to True, while the two auto-execute flags
        ''' further down default to False.
        ''' </summary>
        Private bEnableScheduling As Boolean
        Private bScheduleUpdateViews As Boolean

        Private bEnableAutoStart As Boolean
        Private bSilentAutoStart As Boolean

        Private bEnableDataCommandAutoExecute As Boolean
        Private bEnableExecutionPlanAutoExecute As Boolean

        ''' <summary>
        ''' These four objects are Nothing on a new instance. SetDefaults creates only the PDF
        ''' settings and the settings store. The two data settings objects stay Nothing until
        ''' assigned; they keep their own settings files, so this file leaves them out.
        ''' </summary>
        Private oPDFSettings As PDFDocument.Settings
        ''' <summary>
        ''' The property exposing this field is named SettingStore, and the serializer names its XML
        ''' element after that property, not after the field or the class.
        ''' </summary>
        Private oSettingsStore As SettingsStore
        Private oDataSettings As DataAssetEngine.Configuration.Settings
        Private oDataStoreSettings As DataConnect.Configuration.Settings

        ' ##############################################################################
        Shared Sub New()

            ' With a personal folder of C:\Users\me\Documents and this class in namespace
            ' MIROVAN.IndigoDQM.Configuration, the result is
            ' C:\Users\me\Documents\MIROVAN.IndigoDQM.Configuration\; the trailing separator lets
            ' callers append a file name directly.
            DefaultDataStoreFile = Environment.GetFolderPath(Environment.SpecialFolder.Personal) & _
                                    "\" & GetType(Settings).Namespace & "\"

            ' Because DefaultDataStoreFile normally begins with an absolute folder path,
            ' Path.Combine returns it unchanged and BaseDirectory is dropped; only a relative
            ' value would end up under the application folder.
            DefaultDataStore = System.IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, DefaultDataStoreFile)

        End Sub

        ' ##############################################################################
        Public Property ShowResultsDataGrid() As Boolean
            Get
                Return bShowResultsDataGrid
            End Get
            Set(ByVal Value As Boolean)
                bShowResultsDataGrid = Value
            End Set
        End Property

        Public Property ShowResultsHTMLReport() As Boolean
            Get
                Return bShowResultsHTMLReport
            End Get
            Set(ByVal Value As Boolean)
                bShowResultsHTMLReport = Value
            End Set
        End Property

        Public Property ShowResultsRSSReport() As Boolean
            Get
                Return bShowResultsRSSReport
            End Get
            Set(ByVal Value As Boolean)
                bShowResultsRSSReport = Value
            End Set
        End Property

        ' ##############################################################################
        Public Property ShowXMLResults() As Boolean
            Get
                Return bShowXMLResults
            End Get
            Set(ByVal Value As Boolean)
                bShowXMLResults = Value
            End Set
        End Property

        Public Property ShowXMLWithFolding() As Boolean
            Get
                Return bShowXMLWithFolding
            End Get
            Set(ByVal Value As Boolean)
                bShowXMLWithFolding = Value
            End Set
        End Property

        Public Property ShowXMLIndented() As Boolean
            Get
                Return bShowXMLIndented
            End Get
            Set(ByVal Value As Boolean)
                bShowXMLIndented = Value
            End Set
        End Property

        Public Property ShowXMLEOLMarkers() As Boolean
            Get
                Return bShowXMLEOLMarkers
            End Get
            Set(ByVal Value As Boolean)
                bShowXMLEOLMarkers = Value
            End Set
        End Property

        Public Property ShowXMLSpaces() As Boolean
            Get
                Return bShowXMLSpaces
            End Get
            Set(ByVal Value As Boolean)
                bShowXMLSpaces = Value
            End Set
        End Property

        Public Property ShowXMLTabs() As Boolean
            Get
                Return bShowXMLTabs
            End Get
            Set(ByVal Value As Boolean)
                bShowXMLTabs = Value
            End Set
        End Property

        Public Property ShowXMLLineNumbers() As Boolean
            Get
                Return bShowXMLLineNumbers
            End Get
            Set(ByVal Value As Boolean)
                bShowXMLLineNumbers = Value
            End Set
        End Property

        Public Property ShowXMLMatchingBracket() As Boolean
            Get
                Return bShowXMLMatchingBracket
            End Get
            Set(ByVal Value As Boolean)
                bShowXMLMatchingBracket = Value
            End Set
        End Property

        ' ##############################################################################
        Public Property ShowJsonResults() As Boolean
            Get
                Return bShowJsonResults
            End Get
            Set(ByVal Value As Boolean)
                bShowJsonResults = Value
            End Set
        End Property

        Public Property WordWrapJsonResults() As Boolean
            Get
                Return bWordWrapJsonResults
            End Get
            Set(ByVal Value As Boolean)
                bWordWrapJsonResults = Value
            End Set
        End Property

        ' ##############################################################################
        Public Property ShowCSVResults() As Boolean
            Get
                Return bShowCSVResults
            End Get
            Set(ByVal Value As Boolean)
                bShowCSVResults = Value
            End Set
        End Property

        Public Property ShowCSVEOLMarkers() As Boolean
            Get
                Return bShowCSVEOLMarkers
            End Get
            Set(ByVal Value As Boolean)
                bShowCSVEOLMarkers = Value
            End Set
        End Property

        Public Property ShowCSVSpaces() As Boolean
            Get
                Return bShowCSVSpaces
            End Get
            Set(ByVal Value As Boolean)
                bShowCSVSpaces = Value
            End Set
        End Property

        Public Property ShowCSVTabs() As Boolean
            Get
                Return bShowCSVTabs
            End Get
            Set(ByVal Value As Boolean)
                bShowCSVTabs = Value
            End Set
        End Property

        Public Property ShowCSVLineNumbers() As Boolean
            Get
                Return bShowCSVLineNumbers
            End Get
            Set(ByVal Value As Boolean)
                bShowCSVLineNumbers = Value
            End Set
        End Property

        Public Property ShowCSVMatchingBracket() As Boolean
            Get
                Return bShowCSVMatchingBracket
            End Get
            Set(ByVal Value As Boolean)
                bShowCSVMatchingBracket = Value
            End Set
        End Property

        ' ##############################################################################
        Public Property ShowSplash() As Boolean
            Get
                Return bShowSplash
            End Get
            Set(ByVal Value As Boolean)
                bShowSplash = Value
            End Set
        End Property

        Public Property ShowDataAdmin() As Boolean
            Get
                Return bShowDataAdmin
            End Get
            Set(ByVal Value As Boolean)
                bShowDataAdmin = Value
            End Set
        End Property

        Public Property ShowDataTools() As Boolean
            Get
                Return bShowDataTools
            End Get
            Set(ByVal Value As Boolean)
                bShowDataTools = Value
            End Set
        End Property

        Public Property ShowReportView() As Boolean
            Get
                Return bShowReportView
            End Get
            Set(ByVal Value As Boolean)
                bShowReportView = Value
            End Set
        End Property

        ' ##############################################################################
        Public Property ToolTips() As TriState
            Get
                ' Before SetDefaults this returns TriState.False, the zero value; SetDefaults sets
                ' TriState.True, and TriState.UseDefault is the third possible value.
                Return iToolTips
            End Get
            Set(ByVal Value As TriState)
                iToolTips = Value
            End Set
        End Property

        Public Property ReadOnlyOutput() As Boolean
            Get
                Return bReadOnlyOutput
            End Get
            Set(ByVal Value As Boolean)
                bReadOnlyOutput = Value
            End Set
        End Property

        Public Property DefaultDataSourceType() As DataSourceTypes
            Get
                Return iDefaultDataSourceType
            End Get
            Set(ByVal Value As DataSourceTypes)
                iDefaultDataSourceType = Value
            End Set
        End Property

        Public Property DefaultFontFamily() As String
            Get
                Return sDefaultFontFamily
            End Get
            Set(ByVal Value As String)
                sDefaultFontFamily = Value
            End Set
        End Property

        Public Property DefaultFontSize() As Single
            Get
                Return fDefaultFontSize
            End Get
            Set(ByVal Value As Single)
                fDefaultFontSize = Value
            End Set
        End Property

        Public Property XMLTabIndent() As Integer
            Get
                Return iXMLTabIndent
            End Get
            Set(ByVal Value As Integer)
                iXMLTabIndent = Value
            End Set
        End Property

        Public Property CSVTabIndent() As Integer
            Get
                Return iCSVTabIndent
            End Get
            Set(ByVal Value As Integer)
                iCSVTabIndent = Value
            End Set
        End Property

        ' ##############################################################################
        Public Property RSSFeedStoreFile() As String
            Get
                Return sRSSFeedStoreFile
            End Get
            Set(ByVal Value As String)
                sRSSFeedStoreFile = Value
            End Set
        End Property

        ''' <summary>
        ''' The general settings: the folder last chosen (the RSS feed store's folder).
        ''' </summary>
        Public Property General As New GeneralSettings

        ' ##############################################################################
        Public Property EnableScheduling() As Boolean
            Get
                Return bEnableScheduling
            End Get
            Set(ByVal Value As Boolean)
                bEnableScheduling = Value
            End Set
        End Property

        Public Property ScheduleUpdateViews() As Boolean
            Get
                Return bScheduleUpdateViews
            End Get
            Set(ByVal Value As Boolean)
                bScheduleUpdateViews = Value
            End Set
        End Property

        ' ##############################################################################
        Public Property EnableAutoStart() As Boolean
            Get
                Return bEnableAutoStart
            End Get
            Set(ByVal Value As Boolean)
                bEnableAutoStart = Value
            End Set
        End Property

        Public Property SilentAutoStart() As Boolean
            Get
                Return bSilentAutoStart
            End Get
            Set(ByVal Value As Boolean)
                bSilentAutoStart = Value
            End Set
        End Property

        ' ##############################################################################
        Public Property EnableDataCommandAutoExecute() As Boolean
            Get
                Return bEnableDataCommandAutoExecute
            End Get
            Set(ByVal Value As Boolean)
                bEnableDataCommandAutoExecute = Value
            End Set
        End Property

        Public Property EnableExecutionPlanAutoExecute() As Boolean
            Get
                Return bEnableExecutionPlanAutoExecute
            End Get
            Set(ByVal Value As Boolean)
                bEnableExecutionPlanAutoExecute = Value
            End Set
        End Property

        ' ##############################################################################
        Public Property PDFSettings() As PDFDocument.Settings
            Get
                ' Returns Nothing until SetDefaults or a load supplies an object, so callers
                ' reading its members need one of those to have run first.
                Return oPDFSettings
            End Get
            Set(ByVal Value As PDFDocument.Settings)
                oPDFSettings = Value
            End Set
        End Property

        Public Property SettingStore() As SettingsStore
            Get
                ' Like PDFSettings, this is Nothing on a new instance until SetDefaults creates a
                ' SettingsStore or a load assigns one.
                Return oSettingsStore
            End Get
            Set(ByVal Value As SettingsStore)
                oSettingsStore = Value
            End Set
        End Property

        <XmlIgnore()> _
        Public Property DataSettings() As DataAssetEngine.Configuration.Settings
            Get
                Return oDataSettings
            End Get
            Set(ByVal Value As DataAssetEngine.Configuration.Settings)
                oDataSettings = Value
            End Set
        End Property

        <XmlIgnore()> _
        Public Property DataStoreSettings() As DataConnect.Configuration.Settings
            Get
                Return oDataStoreSettings
            End Get
            Set(ByVal Value As DataConnect.Configuration.Settings)
                oDataStoreSettings = Value
            End Set
        End Property

        ' ##############################################################################
        Public Sub New()
        End Sub

        ' #################################################################################
        Public Overrides Function Load() As Boolean
            ' Ensure. this is called as part of the normal app load.
            Return True
        End Function

        ' #################################################################################
        Public Function LoadAll() As Boolean
            ' Setting the base class's Configuration to this instance before the base load runs
            ' tells it which object to work with; the Load override above does no reading and
            ' returns True, so LoadAll is the call that reaches MyBase.Load.
            MyBase.Configuration = Me
            ' The Boolean returned by the base load is passed back unchanged to the caller.
            Return MyBase.Load()
        End Function

        ' ##############################################################################
        Public Overrides Sub SetDefaults()

            ' Overwrites the scalar settings with their defaults, so calling it after a load
            ' discards the loaded values; General and bWordWrapJsonResults are left as they are.
            bShowResultsDataGrid = True
            bShowResultsHTMLReport = True
            bShowResultsRSSReport = True

            bShowXMLResults = True
            bShowXMLWithFolding = True
            bShowXMLIndented = True
            bShowXMLEOLMarkers = True
            bShowXMLSpaces = True
            bShowXMLTabs = True
            bShowXMLLineNumbers = True
            bShowXMLMatchingBracket = True

            bShowJsonResults = True

            bShowCSVResults = True
            bShowCSVEOLMarkers = True
            bShowCSVSpaces = True
            bShowCSVTabs = True
            bShowCSVLineNumbers = True
            bShowCSVMatchingBracket = True

            bShowSplash = True
            bShowDataAdmin = True
            bShowDataTools = True
            bShowReportView = True

            bReadOnlyOutput = True
            iToolTips = TriState.True
            ' The default data source type is a DataSourceTypes enum value, used when no other
            ' type is chosen.
            iDefaultDataSourceType = DataSourceTypes.Microsoft_SQL_Server

#If APPLE_GTK Then
            ' Only one branch compiles: the APPLE_GTK build gets Lucida Grande, a UNIX build
            ' Monospace, and any other build Courier New.
            sDefaultFontFamily = "Lucida Grande"
#ElseIf UNIX Then
            sDefaultFontFamily = "Monospace"
#Else
            sDefaultFontFamily = "Courier New"
#End If
            ' 8.0! is a Single literal matching fDefaultFontSize, so on a default build
            ' GetDefaultFont yields an 8-point Courier New font.
            fDefaultFontSize = 8.0!
            ' Both indent values start at 8, matching each other.
            iCSVTabIndent = 8
            iXMLTabIndent = 8

            sRSSFeedStoreFile = "RSSFeeds.xml"

            ' Scheduling and view updates by the scheduler start enabled.
            bEnableScheduling = True
            bScheduleUpdateViews = True

            ' Auto-start starts enabled and silent.
            bEnableAutoStart = True
            bSilentAutoStart = True

            ' The two auto-execute switches start off, unlike the scheduling and auto-start
            ' switches above.
            bEnableDataCommandAutoExecute = False
            bEnableExecutionPlanAutoExecute = False

            ' Each reset builds new PDF and store objects and replaces the old ones, so references
            ' taken before the reset no longer follow this instance.
            oPDFSettings = New PDFDocument.Settings
            ' PDF defaults are applied through a shared method that takes the instance, whereas
            ' the store below fills itself through its own SetDefaults.
            PDFDocument.Settings.SetDefaults(oPDFSettings)

            oSettingsStore = New SettingsStore
            oSettingsStore.SetDefaults()

        End Sub

        ' #################################################################################
        Public Overrides Sub Save()
            ' Same two steps as SaveAll, so either call saves this instance; Configuration here is
            ' the inherited member that LoadAll sets through MyBase.
            Configuration = Me
            MyBase.Save()
        End Sub

        ' #################################################################################
        Public Sub SaveAll()
            ' Identical to Save: the base save runs only after Configuration points at this
            ' object.
            Configuration = Me
            MyBase.Save()
        End Sub

        ' #################################################################################
        Public Function GetDefaultFont() As Font
            Dim oFont As Font

            ' Font rejects a size of 0 or less, so call this only after SetDefaults or a load has
            ' set fDefaultFontSize; size is taken in points, the Font default unit.
            oFont = New Font(sDefaultFontFamily, fDefaultFontSize)
            Return oFont
        End Function

        ' #################################################################################
        Public Shared Sub SetAutoStart(Optional ByVal bState As Boolean = True)
        End Sub

    End Class

    ''' <summary>
    ''' Serialized inside Settings through the SettingStore property; its XmlRoot lets it also stand
    ''' as the root of a document of its own.
    ''' </summary>
    <Serializable()> _
    <XmlRoot("SettingsStore")> _
    <XmlType(TypeName:="SettingsStore")> _
    Public Class SettingsStore
        Inherits SettingsBase

        ''' <summary>
        ''' Store selects which kind of store is used, and SharedLocation holds a path string
        ''' alongside it.
        ''' </summary>
        Public Property Store As Stores
        Public Property SharedLocation As String
        
        ' #########################################################################################
        Public Sub New()
        End Sub

        ' #########################################################################################
        Public Sub New(ByVal sDefaultStore As String)
        End Sub

        ' #################################################################################
        Public Overrides Sub SetDefaults()
            ' A reset selects the local store and clears the shared location to an empty string.
            Store = Stores.LocalStore
            SharedLocation = String.Empty
        End Sub

    End Class

End Namespace
