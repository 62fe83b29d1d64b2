' Defines property-grid data classes for reports and restore log entries, built on the engine's
' EngineDataClassBase and EngineDataCollectionBase(Of T) types. DataReport and DataRestoreLog
' describe each member for a property grid through component-model attributes: category, display
' name, description, read-only flag, editor and file dialog filter. Their property getters return
' fixed values, mostly Nothing (which for value types becomes that type's default) and True for
' three DataReport switches, and their setters keep nothing. Both classes override GetRowDataItems
' and SetRowDataItems with empty bodies. DataReports and the DataRestoreLog query methods return
' True without reading their arguments, so the shown code needs no particular call order.
Imports System.Xml.Serialization

Imports System.ComponentModel
Imports System.Drawing.Design

Imports MIROVAN.DataEngine

Imports MIROVAN.UtilityLibrary
Imports MIROVAN.DataURIHelper
Imports MIROVAN.DataEngine.Core

Namespace DataAssetEngine


    ''' <summary>
    ''' Marked Serializable so instances can go through binary serialization. DefaultProperty("ID")
    ''' makes a property grid select the ID row first when a report is shown.
    ''' </summary>
    <Serializable()> _
    <DefaultProperty("ID")> _
    Public Class DataReport : Inherits EngineDataClassBase


#Region "DataReport - Properties"

        'A collection of Local Variables.
        Private m_DataFolderGUID As System.String
        Private m_ReportName As System.String
        Private m_Description As System.String
        Private m_Reference As System.String
        Private m_ReportEnabled As System.Boolean
        ''' <summary>
        ''' Typed with the nested ReportTypes enum declared at the end of this class, so the field's
        ''' default value of 0 is Report_None.
        ''' </summary>
        Private m_ReportType As ReportTypes
        Private m_ReportSource As DataStore.ResourceSources
        Private m_ReportFile As System.String
        Private m_ReportText As System.String

        Private m_SaveReport As System.Boolean
        Private m_SaveReportToPDF As System.Boolean
        ''' <summary>
        ''' Reuses the save option enum from DataQuery, so reports and queries share one set of save
        ''' choices.
        ''' </summary>
        Private m_SaveReportOption As DataQuery.SaveResultOptions
        Private m_SaveReportLocation As System.String

        Private m_Notes As System.String

        Private m_CreatedBy As System.String
        Private m_ModifiedBy As System.String
        Private m_CreatedDate As DateTime
        Private m_ModifiedDate As DateTime

        'Data Folder GUID
        <Browsable(False)> Public Overloads Property DataFolderGUID As String
            Get
                ' Declared Overloads, so it hides the base member of the same name instead of
                ' overriding it. Browsable(False) keeps it off the grid. The getter returns a null
                ' string, and values passed to the setter are dropped.
                Return Nothing
            End Get
            Set(value As String)

            End Set
        End Property

        'Category Properities
        <Category("Data Report")> _
        <Browsable(True)> _
        <Description("The ID of the Data Report.")> _
        <XmlAttribute()> _
        <DisplayName("ID")> _
        <[ReadOnly](True)> _
        Public Overrides Property ID As Integer
            Get
                ' In an Integer property, Return Nothing gives 0. XmlAttribute writes ID as an XML
                ' attribute rather than a child element, and ReadOnly(True) shows it greyed out in
                ' the grid.
                Return Nothing
            End Get
            Set(value As System.Int32)
            End Set
        End Property

        'Category Properities
        <Category("Data Report")> _
        <Browsable(True)> _
        <Description("The GUID of the Data Report.")> _
        <XmlAttribute()> _
        <DisplayName("GUID")> _
        <[ReadOnly](True)> _
        Public Overrides Property [GUID] As String
            Get
                ' Returns a null string. XmlSerializer leaves out an attribute whose value is
                ' null, so a serialized report carries no GUID attribute.
                Return Nothing
            End Get
            Set(value As String)
            End Set
        End Property

        <Category("Data Report")> _
        <Description("The Data Report Name.")> _
        <DisplayName("Name")> _
        Public Property ReportName As String
            Get
                ' Returns Nothing, which is a null string rather than an empty one. Callers that
                ' concatenate or compare it must allow for null.
                Return Nothing
            End Get
            Set(value As String)

            End Set
        End Property

        ''' <summary>
        ''' Uses the MultiLineTextEditor as its UITypeEditor, so the grid opens a multi-line box for
        ''' editing. MaxLength(255) is carried as metadata only; nothing in this getter or setter
        ''' enforces it.
        ''' </summary>
        <Category("Data Report")> _
        <Description("The Data Report Description.")> _
        <MaxLength(255)> _
        <DisplayName("Description")> _
        <Editor(GetType(MultiLineTextEditor), GetType(UITypeEditor))> _
        Public Property Description As String
            Get
                Return Nothing
            End Get
            Set(value As String)

            End Set
        End Property

        <Category("Data Report")> _
        <Description("The Data Report Reference.")> _
        <DisplayName("Reference")> _
        Public Property Reference As String
            Get
                ' Like the other text properties, it returns a null string whatever was assigned
                ' earlier.
                Return Nothing
            End Get
            Set(value As String)

            End Set
        End Property

        <Category("Data Report")> _
        <Description("The Data Report Notes.")> _
        <DisplayName("Notes")> _
        <Editor(GetType(MultiLineTextEditor), GetType(UITypeEditor))> _
        Public Property Notes As String
            Get
                ' Uses the same multi-line editor as Description, for free-form text.
                Return Nothing
            End Get
            Set(value As String)

            End Set
        End Property

        <Category("Data Report")> _
        <Description("The Report Enabled option will include the Data Report.")> _
        <DisplayName("Enabled")> _
        Public Property ReportEnabled As Boolean
            Get

                ' Always reports True, so any code that filters on this flag treats every report
                ' as enabled, even after False is assigned.
                Return True

            End Get
            Set(value As System.Boolean)

            End Set
        End Property

        <Category("Data Report")> _
        <Description("The Data Report Type.")> _
        <DisplayName("Type")> _
        Public Property ReportType As ReportTypes
            Get
                ' Nothing converts to the enum's zero value, so this always reads as Report_None.
                Return Nothing
            End Get
            Set(value As ReportTypes)
            End Set
        End Property

        <Category("Data Report")> _
        <Description("The Data Report Source.")> _
        <DisplayName("Source")> _
        Public Property ReportSource As DataStore.ResourceSources
            Get
                ' Returns the zero value of DataStore.ResourceSources, whichever member that is.
                Return Nothing
            End Get
            Set(value As DataStore.ResourceSources)
            End Set
        End Property

        ''' <summary>
        ''' The filter string holds description|pattern pairs, giving three choices in the open
        ''' dialog: *.drs, *.xml and all files.
        ''' </summary>
        <Category("Data Report")> _
        <Description("The Location to the shared Data Report File.")> _
        <DisplayName("Report File")> _
        <Editor(GetType(UIFilenameEditor), GetType(UITypeEditor))> _
        <FileDialogFilter("DRS files (*.drs)|*.drs|XML files (*.xml)|*.xml|All files (*.*)|*.*")> _
        Public Property ReportFile As String
            Get
                Return Nothing
            End Get
            Set(value As String)

            End Set
        End Property

        ''' <summary>
        ''' Per its description, this holds embedded RDL or XSLT text, which match the
        ''' Report_SQL_RDL and Report_XSLT members of ReportTypes.
        ''' </summary>
        <Category("Data Report")> _
        <Description("The Data Report Embedded Text RDL or XSLT.")> _
        <DisplayName("Report Text")> _
        <Editor(GetType(MultiLineTextEditor), GetType(UITypeEditor))> _
        Public Property ReportText As System.String
            Get
                Return Nothing
            End Get
            Set(value As System.String)

            End Set
        End Property

        <Category("Data Output")> _
        <Description("The option to Save the Data Report.")> _
        <DisplayName("Save Report")> _
        Public Property SaveReport As Boolean
            Get

                ' Always True, regardless of what was set.
                Return True

            End Get
            Set(value As System.Boolean)

            End Set
        End Property

        <Category("Data Output")> _
        <Description("The option to Save the Data Report to a PDF File.")> _
        <DisplayName("Save Report To PDF")> _
        Public Property SaveReportToPDF As Boolean
            Get

                ' Also always True, so reading both save flags gives True and True.
                Return True

            End Get
            Set(value As System.Boolean)

            End Set
        End Property

        <Category("Data Output")> _
        <Description("The Save Data Report Option.")> _
        <DisplayName("Save Report Option")> _
        Public Property SaveReportOption As DataQuery.SaveResultOptions
            Get

                ' Returns the zero value of DataQuery.SaveResultOptions.
                Return Nothing

            End Get
            Set(value As DataQuery.SaveResultOptions)

            End Set
        End Property

        ''' <summary>
        ''' Unlike ReportFile, this is marked SaveFile and filters for *.html files in the file
        ''' dialog.
        ''' </summary>
        <Category("Data Output")> _
        <Description("The Location to Save the Data Report.")> _
        <DisplayName("Save Location")> _
        <Editor(GetType(UIFilenameEditor), GetType(UITypeEditor))> _
        <FileDialogFilter("HTML files (*.html)|*.html|All files (*.*)|*.*")> _
        <SaveFile()> _
        Public Property SaveReportLocation As String
            Get
                Return Nothing
            End Get
            Set(value As String)

            End Set
        End Property

        <Category("User Names")> _
        <Description("The User Name of the Creator of the Data Report.")> _
        <DisplayName("Created By")> _
        <ReadOnlyAttribute(True)> _
        Public Property CreatedBy As String
            Get
                ' ReadOnlyAttribute(True) is the same attribute as [ReadOnly](True) on ID, so the
                ' grid shows this row as not editable.
                Return Nothing
            End Get
            Set(value As String)
            End Set
        End Property

        <Category("User Names")> _
        <Description("The User Name of the Modifier of the Data Report.")> _
        <DisplayName("Modified By")> _
        <ReadOnlyAttribute(True)> _
        Public Property ModifiedBy As String
            Get

                Return Nothing

            End Get
            Set(value As String)

            End Set
        End Property

        <Category("Time Stamps")> _
        <Description("The Created Date of the Data Report.")> _
        <DisplayName("Created Date")> _
        <ReadOnlyAttribute(True)> _
        Public Property CreatedDate As DateTime
            Get
                ' Nothing in a DateTime property gives DateTime.MinValue, so an unset check must
                ' compare against MinValue, not Nothing-as-null.
                Return Nothing
            End Get
            Set(value As DateTime)
            End Set
        End Property

        <Category("Time Stamps")> _
        <Description("The Modified Date of the Data Report.")> _
        <DisplayName("Modified Date")> _
        <ReadOnlyAttribute(True)> _
        Public Property ModifiedDate As DateTime
            Get
                ' Also returns DateTime.MinValue, so CreatedDate and ModifiedDate always read as
                ' equal.
                Return Nothing
            End Get
            Set(value As DateTime)
            End Set
        End Property

#End Region 'DataReport - Properties

#Region "DataReport - Methods"


        ''' <summary>
        ''' Overrides the base hook with an empty body, so no values are moved between this report
        ''' and the base class's row data.
        ''' </summary>
        Protected Overrides Sub GetRowDataItems()

        End Sub

        ''' <summary>
        ''' Empty override, so nothing from this report is written back.
        ''' </summary>
        Protected Overrides Sub SetRowDataItems()

        End Sub

        ''' <summary>
        ''' The values are set explicitly. Report_None = 0 means any defaulted or Nothing value of
        ''' this type lands on it.
        ''' </summary>
        Public Enum ReportTypes

            Report_None = 0
            Report_DQM_DRS = 1
            Report_SQL_RDL = 2
            Report_XSLT = 3

        End Enum

#End Region 'DataReport - Methods


    End Class

    '''<summary>
    ''' A collection of elements of type DataReport
    '''</summary>
    <Serializable()> _
    Public Class DataReports : Inherits EngineDataCollectionBase(Of DataReport)


#Region "DataReports - Methods"

        ''' <summary>
        ''' Returns True without adding items, so callers that check the result see success while
        ''' the collection stays as it was.
        ''' </summary>
        Public Function LoadAll() As Boolean

            Return True

        End Function


        ''' <summary>
        ''' Returns True without performing any work in the shown body.
        ''' </summary>
        Public Function CloseConnections() As Boolean

            Return True

        End Function

#End Region 'DataReports - Methods

    End Class

    ''' <summary>
    ''' Log record with the same Serializable and EngineDataClassBase pattern as DataReport, but
    ''' with no DefaultProperty, so the grid picks its own initial row.
    ''' </summary>
    <Serializable()> _
    Public Class DataRestoreLog : Inherits EngineDataClassBase


#Region "DataRestoreLog - Properties"

        'A collection of Local Variables.
        Private m_DataBackupLogID As System.Int32
        Private m_DataFolderGUID As System.String
        Private m_PlanName As System.String
        Private m_Location As System.String
        ''' <summary>
        ''' Typed with DataSourceTypes from an imported namespace; it shares that enum with the
        ''' DataSourceType property.
        ''' </summary>
        Private m_DataSourceType As DataSourceTypes
        Private m_DataSourceName As System.String
        Private m_DataServerName As System.String
        Private m_ServerIPAddress As System.String
        Private m_DatabaseName As System.String
        Private m_LocalComputer As System.String
        Private m_LocalIPAddress As System.String
        Private m_Details As System.String
        Private m_Message As System.String
        Private m_Notes As System.String
        ''' <summary>
        ''' Uses the log level enum from DataCommandLog, so restore log levels share those values.
        ''' </summary>
        Private m_LogLevel As DataCommandLog.LogLevels
        Private m_ExecutedBy As System.String
        Private m_ExecutionStart As DateTime
        Private m_ExecutionFinish As DateTime

        'Data Restore Plan
        <Category("Log")> _
        <Description("The ID of the Data Restore Plan.")> _
        <DisplayName("Data Restore Plan ID")> _
        <ReadOnlyAttribute(True)> _
        Public Property DataBackupLogID As Int32
            Get
                ' An Int32 getter returning Nothing yields 0.
                Return Nothing
            End Get
            Set(value As Int32)
            End Set
        End Property

        'Data Folder GUID
        <Browsable(False)> Public Overloads Property DataFolderGUID As String
            Get
                ' Hides the base member through Overloads and is hidden from the grid, as in
                ' DataReport.
                Return Nothing
            End Get
            Set(value As String)

            End Set
        End Property

        <Category("Log")> _
        <Description("The Name of the Data Restore Plan.")> _
        <DisplayName("Plan Name")> _
        <ReadOnlyAttribute(True)> _
        Public Property PlanName As String
            Get
                Return Nothing
            End Get
            Set(value As String)

            End Set
        End Property

        <Category("Log")> _
        <Description("The Location of the Data Backup.")> _
        <DisplayName("Location")> _
        <ReadOnlyAttribute(True)> _
        Public Property Location As String
            Get
                ' ByVal is the default passing mode, so this setter has the same signature as the
                ' others.
                Return Nothing
            End Get
            Set(ByVal value As String)

            End Set
        End Property

        <Category("Log")> _
        <Description("Gets or sets the Data Source Type.")> _
        <DisplayName("Data Source Type")> _
        <ReadOnlyAttribute(True)> _
        Public Property DataSourceType As DataSourceTypes
            Get
                ' Returns the zero value of DataSourceTypes.
                Return Nothing
            End Get
            Set(value As DataSourceTypes)
            End Set
        End Property

        <Category("Log")> _
        <Description("The Name of the Data Source of Data Command Query.")> _
        <DisplayName("Data Source Name")> _
        <ReadOnlyAttribute(True)> _
        Public Property DataSourceName As String
            Get
                ' Returns a null string.
                Return Nothing
            End Get
            Set(value As String)

            End Set
        End Property

        <Category("Log")> _
        <Description("The Name of the Data Server that the Data Command Query was Executed On.")> _
        <DisplayName("Data Server Name")> _
        <ReadOnlyAttribute(True)> _
        Public Property DataServerName As String
            Get
                Return Nothing
            End Get
            Set(value As String)

            End Set
        End Property

        <Category("Log")> _
        <Description("The IP Address of the Data Server that the Data Command Query was Executed On.")> _
        <DisplayName("Server IP Address")> _
        <ReadOnlyAttribute(True)> _
        Public Property ServerIPAddress As String
            Get
                ' Returns a null string, not an address string.
                Return Nothing
            End Get
            Set(value As String)

            End Set
        End Property

        <Category("Log")> _
        <Description("The Name of the Database that the Data Command Query was Executed against.")> _
        <DisplayName("Database Name")> _
        <ReadOnlyAttribute(True)> _
        Public Property DatabaseName As String
            Get
                Return Nothing
            End Get
            Set(value As String)

            End Set
        End Property

        <Category("Log")> _
        <Description("The Name of the Local Computer the Data Restore Plan was Executed On.")> _
        <DisplayName("Local Computer")> _
        <ReadOnlyAttribute(True)> _
        Public Property LocalComputer As String
            Get
                Return Nothing
            End Get
            Set(value As String)

            End Set
        End Property

        <Category("Log")> _
        <Description("The IP Address of the Local Computer that the Data Restore Plan was Executed On.")> _
        <DisplayName("Local IP Address")> _
        <ReadOnlyAttribute(True)> _
        Public Property LocalIPAddress As String
            Get
                ' Returns a null string.
                Return Nothing
            End Get
            Set(value As String)

            End Set
        End Property

        <Category("Log")> _
        <Description("The Log Details of the Data Restore Plan.")> _
        <DisplayName("Details")> _
        <ReadOnlyAttribute(True)> _
        Public Property Details As String
            Get
                Return Nothing
            End Get
            Set(value As String)

            End Set
        End Property

        <Category("Log")> _
        <Description("The Log Message of the Data Restore Plan.")> _
        <DisplayName("Message")> _
        <ReadOnlyAttribute(True)> _
        Public Property Message As String
            Get
                Return Nothing
            End Get
            Set(value As String)

            End Set
        End Property

        <Category("Log")> _
        <Description("The Level of the Log indicating Information, Warning or Error.")> _
        <DisplayName("Level")> _
        <ReadOnlyAttribute(True)> _
        Public Property LogLevel As DataCommandLog.LogLevels
            Get
                ' Returns the zero value of DataCommandLog.LogLevels, whichever level that enum
                ' assigns to 0.
                Return Nothing
            End Get
            Set(value As DataCommandLog.LogLevels)

            End Set
        End Property

        ''' <summary>
        ''' Notes is the only browsable property in this class without ReadOnlyAttribute(True), so
        ''' it is the one row a user can edit in the grid.
        ''' </summary>
        <Category("Log")> _
        <Description("The Log Notes of the Data Restore Plan.")> _
        <DisplayName("Notes")> _
        Public Property Notes As String
            Get
                Return Nothing
            End Get
            Set(value As String)

            End Set
        End Property

        <Category("Log")> _
        <Description("The User Name of the Executor of the Data Restore Plan.")> _
        <DisplayName("Executed By")> _
        <ReadOnlyAttribute(True)> _
        Public Property ExecutedBy As String
            Get
                ' Returns a null string.
                Return Nothing
            End Get
            Set(value As String)
            End Set
        End Property


        <Category("Time")> _
        <Description("The Execution Start Time and Date Stamp of the Log Entry.")> _
        <DisplayName("Start Time")> _
        <ReadOnlyAttribute(True)> _
        Public Property ExecutionStart As DateTime
            Get
                ' Returns DateTime.MinValue.
                Return Nothing
            End Get
            Set(value As DateTime)

            End Set
        End Property

        <Category("Time")> _
        <Description("The Execution Finish Time and Date Stamp of the Log Entry.")> _
        <DisplayName("Finish Time")> _
        <ReadOnlyAttribute(True)> _
        Public Property ExecutionFinish As DateTime
            Get
                ' Returns DateTime.MinValue, the same as ExecutionStart.
                Return Nothing
            End Get
            Set(value As DateTime)

            End Set
        End Property

        <Category("Time")> _
        <Description("The Elapsed Execution Time of the Log Entry.")> _
        <DisplayName("Elapsed Time")> _
        <ReadOnlyAttribute(True)> _
        Public ReadOnly Property ExecutionElapsed As TimeSpan
            Get
                ' Read-only, and not calculated from ExecutionStart and ExecutionFinish. Nothing
                ' gives TimeSpan.Zero, which also equals MinValue minus MinValue.
                Return Nothing
            End Get
        End Property


#End Region 'DataRestoreLog - Properties

#Region "DataRestoreLog - Methods"

        ''' <summary>
        ''' Empty override, so no log values are loaded from row data.
        ''' </summary>
        Protected Overrides Sub GetRowDataItems()

        End Sub

        ''' <summary>
        ''' Empty override, so no log values are written to row data.
        ''' </summary>
        Protected Overrides Sub SetRowDataItems()

        End Sub

        ''' <summary>
        ''' The sort order defaults to Sort_Row_Desc when omitted. The body returns True without
        ''' reading either argument, so the selection never changes.
        ''' </summary>
        Public Function SelectByDataBackupLog(e As Integer, Optional p As DataSource.DataRowSortOrder = DataSource.DataRowSortOrder.Sort_Row_Desc) As Boolean

            Return True

        End Function

        ''' <summary>
        ''' Takes a folder GUID string and the same optional sort order. It returns True whatever is
        ''' passed, including Nothing.
        ''' </summary>
        Public Function SelectByDataFolder(e As String, Optional p As DataSource.DataRowSortOrder = DataSource.DataRowSortOrder.Sort_Row_Desc) As Boolean

            Return True

        End Function

        ''' <summary>
        ''' The second parameter is Optional ByRef with default 0. The body never assigns it, so a
        ''' caller's variable keeps its value, and the result is True even for the default id of 0.
        ''' </summary>
        Public Function DeleteByDataBackupLog(Optional e As Integer = 0, Optional ByRef p As Integer = 0) As Boolean

            Return True

        End Function

#End Region 'DataRestoreLog - Methods

    End Class

End Namespace
