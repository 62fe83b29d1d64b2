Option Compare Text
Option Explicit On
Option Infer Off
Option Strict On

#Region " Imports "

Imports System.ComponentModel
Imports System.Drawing.Design
Imports System.Xml
Imports System.Xml.Serialization
Imports System.IO
Imports System.Security
Imports System.Security.Cryptography
Imports System.Net

Imports MIROVAN.ClassExtensions.HelperClass
Imports MIROVAN.ClassExtensions.StreamCryptor
Imports MIROVAN.ClassExtensions.StreamConverter
Imports MIROVAN.CodeDOM.Dump
Imports MIROVAN.DataEngine.Core
Imports MIROVAN.DataURIHelper
Imports MIROVAN.UtilityLibrary

#End Region

#Region " MIROVAN.DataAssetEngine "

Namespace DataAssetEngine

#Region " DataQuery "

    ''' <summary>
    ''' Represents the Data Command Query which is executed against the Data Command Source.
    ''' </summary>
    ''' <remarks></remarks>
    <Serializable(), _
    XmlRoot("DataQuery"), XmlType("DataQuery"), _
    DefaultProperty("ID")> _
    Public Class DataQuery : Inherits DataSourceBase

#Region " BackEnd "

#Region " Backing Fields "

        ''' <summary>
        ''' Represents the Data Command Text to Execute against the Data Source.
        ''' </summary>
        Private m_commandText As String
        ''' <summary>
        ''' Each field backs one property below. Until a value is assigned or loaded, each holds its
        ''' type's default: Nothing for strings and objects, False, 0, the first enum member, or
        ''' ChrW(0) for Char.
        ''' </summary>
        Private m_schedule As DataScheduleBase
        Private m_script As DataScriptBase
        ''' <summary>
        ''' Defaults to Data_Source_Private, the first member (0) of DataSourceInstances.
        ''' </summary>
        Private m_dataSourceInstance As DataSourceInstances
        Private m_commandFile As String
        Private m_commandSource As DataStore.ResourceSources
        Private m_commandEncrypted As Boolean
        Private m_queryName As String
        Private m_filtersFile As String
        Private m_filtersSource As DataStore.ResourceSources
        Private m_filterExpressionPrompt As Boolean
        Private m_resultDataName As String
        Private m_resultTableName As String
        Private m_namespacePrefix As String
        Private m_namespaceURI As String
        Private m_xquerySource As DataStore.ResourceSources
        Private m_xqueryEncrypted As Boolean
        Private m_xquerySchemaOption As SchemaOptions
        Private m_xqueryFile As String
        Private m_xqueryText As String
        Private m_pythonSource As DataStore.ResourceSources
        Private m_pythonEncrypted As Boolean
        Private m_pythonExecuteWhen As DataScriptBase.ExecuteWhens
        ''' <summary>
        ''' Defaults to Update (0). DataOptions members have no explicit values, so their order
        ''' fixes the numbers. XmlSerializer writes the member name, so renaming a member breaks
        ''' saved queries.
        ''' </summary>
        Private m_pythonDataOption As DataOptions
        Private m_pythonSchemaOption As SchemaOptions
        Private m_pythonFile As String
        Private m_pythonText As String
        Private m_omitXMLDeclaration As Boolean
        Private m_removeXMLNamespace As Boolean
        Private m_saveResultXML As Boolean
        ''' <summary>
        ''' Defaults to Data_Output_File (0). An unset option therefore treats the matching location
        ''' as a file name. The JSON, CSV, HTML and RSS option fields behave the same way.
        ''' </summary>
        Private m_saveXMLOption As SaveResultOptions
        Private m_saveXMLLocation As String
        Private m_saveResultJSON As Boolean
        Private m_saveJSonOption As SaveResultOptions
        Private m_saveJSonLocation As String
        Private m_resultCSVWithHeader As Boolean
        ''' <summary>
        ''' Unset, the separator is ChrW(0), not a comma. XmlSerializer writes a Char as its
        ''' character code; for example, "," is saved as 44 and a tab as 9.
        ''' </summary>
        Private m_resultCSVSeparator As Char
        ''' <summary>
        ''' This flag is stored apart from m_resultCSVSeparator, and neither setter changes the
        ''' other.
        ''' </summary>
        Private m_resultCSVTabDelimited As Boolean
        Private m_resultCSVTextQualifier As Char
        Private m_saveXLSX As Boolean
        Private m_saveCSV As Boolean
        Private m_saveCSVOption As SaveResultOptions
        Private m_saveCSVLocation As String
        Private m_enableLog As Boolean
        Private m_enableSnapshot As Boolean
        Private m_enableReport As Boolean
        Private m_enableRSS As Boolean
        Private m_xsltSource As DataStore.ResourceSources
        Private m_xsltEncrypted As Boolean
        Private m_xsltText As String
        Private m_xsltFile As String
        Private m_xsltExecuteWhen As DataScriptBase.ExecuteWhens
        ''' <summary>
        ''' Defaults to Default_HTML_Report, the first member (0) of HTMLReportOptions.
        ''' </summary>
        Private m_htmlReportOption As HTMLReportOptions
        Private m_htmlReportText As String
        Private m_htmlReportFile As String
        Private m_saveHTMLReport As Boolean
        Private m_saveHTMLOption As SaveResultOptions
        Private m_saveHTMLLocation As String
        Private m_saveHTMLPDF As Boolean
        Private m_saveRSS As Boolean
        Private m_saveRSSWithXSLT As Boolean
        Private m_saveRSSOption As SaveResultOptions
        Private m_saveRSSLocation As String
        ''' <summary>
        ''' Defaults to Data_Report_None, so a new query has no report until one is chosen.
        ''' </summary>
        Private m_reportInstance As ReportInstances
        Private m_reportType As DataReport.ReportTypes
        Private m_reportFile As String
        Private m_enableMigration As Boolean
        Private m_dataDestinationInstance As DataSourceInstances
        Private m_dataDestinationType As DataSourceTypes
        Private m_encryptDestinationConnectionString As Boolean
        ''' <summary>
        ''' This field holds the plain connection string in memory. Only the serialized form
        ''' produced by DestinationConnectionText is encrypted.
        ''' </summary>
        Private m_dataDestinationConnectionString As String
        Private m_dataDestinationTableName As String
        Private m_enableMigrationWarning As Boolean
        Private m_enableMigrationLog As Boolean
        Private m_addExecutionData As Boolean
        Private m_autoExecute As Boolean
        Private m_executeScript As Boolean
        Private m_scriptFile As String
        Private m_scriptArguments As String
        Private m_scriptWait As Boolean
        Private m_dataMapping As DataSourceMapping
        Private m_enableSecurity As Boolean
        Private m_isHidden As Boolean
        Private m_disableExecution As Boolean
        ''' <summary>
        ''' Unset, this field holds 0, which is SystemDefault.
        ''' </summary>
        Private m_securityProtocol As SecurityProtocols
        Private m_lastExecutedBy As String
        ''' <summary>
        ''' Holds Date.MinValue until a last execution is assigned.
        ''' </summary>
        Private m_lastExecutedDate As Date
        ''' <summary>
        ''' An Integer, so the count holds at most 2,147,483,647.
        ''' </summary>
        Private m_executedCount As Integer

#End Region

#Region " Private Methods "

#Region " DataSourceBase "

        ''' <summary>
        ''' Overrides the <see cref="DataSourceBase.Dispose(Boolean)"></see> method of the <see cref="DataSourceBase"></see> base class.
        ''' </summary>
        ''' <param name="disposing">The overriden <see cref="System.Boolean"></see> value.</param>
        <EditorBrowsable(EditorBrowsableState.Never)> _
        Protected Overrides Sub Dispose(ByVal disposing As Boolean)

            ' The flag is set only once, but the base Dispose below is reached on every call. That
            ' includes repeated calls, so the base must tolerate being called again.
            If Not Me.IsDisposed Then

                ' Only a call with disposing = True marks this query disposed. A call with disposing = False
                ' leaves IsDisposed as it was.
                If disposing Then

                    Me.IsDisposed = True

                End If

            End If

            ' This call sits outside both checks, so the base class runs its own disposal for
            ' every value of disposing and on every repeat.
            MyBase.Dispose(disposing)

        End Sub

#End Region

#Region " Bound Data Source "

#Region " RowTable "

#Region " DataRow.Item "

        ''' <summary>
        ''' Gets the Row Data Items of the Data Command Query.
        ''' </summary>
        ''' <remarks></remarks>
        <EditorBrowsable(EditorBrowsableState.Never)> _
        Protected Overrides Sub GetRowDataItems()

        End Sub

        ''' <summary>
        ''' Sets the Row Data Items of the Data Command Query.
        ''' </summary>
        ''' <remarks></remarks>
        <EditorBrowsable(EditorBrowsableState.Never)> _
        Protected Overrides Sub SetRowDataItems()

        End Sub

#End Region

#End Region

#End Region

#Region " Data Outputs "

        Private Function GetDataOutputsFile() As String
            Return Nothing
        End Function

        Private Sub ResetDataOutputs()

        End Sub

#End Region

#End Region

#End Region

#Region " DataSchedule "

        ''' <summary>
        ''' ExpandableObjectConverter lets the property grid show the schedule's own properties
        ''' nested under this entry.
        ''' </summary>
        <Category("Data Query"), _
        Description("Data Scheduling for Automatically running Data Command Queries."), _
        DisplayName("Scheduling"), _
        TypeConverter(GetType(ExpandableObjectConverter))> _
        Public Property DataSchedule As DataScheduleBase
            Get
                Return m_schedule
            End Get
            Set(ByVal e As DataScheduleBase)
                ' This setter replaces the reference. Nothing here disposes or copies the schedule
                ' it replaces.
                m_schedule = e
            End Set
        End Property

        ''' <summary>
        ''' Sets the Data Schedule XML using a <see cref="String" /> Type.
        ''' </summary>
        ''' <param name="e">A <see cref="String" /> containing the Data Schedule XML content.</param>
        ''' <remarks>Uses <see cref="DataScheduleBase.SetDataScheduleXML(String)" /> to Set the Data Schedule XML.</remarks>
        Public Sub SetDataScheduleXML(ByVal e As String)
            ' This class never creates a schedule. DataSchedule must be assigned first, or this
            ' call fails with a NullReferenceException.
            Me.DataSchedule.SetDataScheduleXML(e)
        End Sub

        ''' <summary>
        ''' Gets the Data Schedule XML as a <see cref="String" /> Type.
        ''' </summary>
        ''' <returns>A <see cref="String" /> containing the Data Schedule XML content.</returns>
        ''' <remarks>Uses <see cref="DataScheduleBase.GetDataScheduleXML()" /> to return the Data Schedule XML.</remarks>
        Public Function GetDataScheduleXML() As String
            ' Same precondition: DataSchedule must not be Nothing.
            Return Me.DataSchedule.GetDataScheduleXML
        End Function

#End Region

#Region " DataScript "

        ''' <summary>
        ''' Shown in the property grid as an expandable entry, the same way as DataSchedule.
        ''' </summary>
        <Description("Data Scripting for the Data Command Query."), _
        Category("Data Query"), _
        DisplayName("Scripting"), _
        TypeConverter(GetType(ExpandableObjectConverter))> _
        Public Property DataScript As DataScriptBase
            Get
                Return m_script
            End Get
            Set(ByVal e As DataScriptBase)
                m_script = e
            End Set
        End Property

        ''' <summary>
        ''' Sets the Data Script XML using a <see cref="String" /> Type.
        ''' </summary>
        ''' <param name="e">A <see cref="String" /> containing the Data Script XML content.</param>
        ''' <remarks>Uses <see cref="DataScriptBase.SetDataScriptXML(String)" /> to Set the Data Script XML.</remarks>
        Public Sub SetDataScriptXML(ByVal e As String)
            ' This class never creates a script. DataScript must be assigned first, or this call
            ' fails with a NullReferenceException.
            Me.DataScript.SetDataScriptXML(e)
        End Sub

        ''' <summary>
        ''' Gets the Data Script XML as a <see cref="String" /> Type.
        ''' </summary>
        ''' <returns>A <see cref="String" /> containing the Data Script XML content.</returns>
        ''' <remarks>Uses <see cref="DataScriptBase.GetDataScriptXML()" /> to return the Data Script XML.</remarks>
        Public Function GetDataScriptXML() As String
            ' Same precondition: DataScript must not be Nothing.
            Return Me.DataScript.GetDataScriptXML
        End Function

#End Region

#Region " DataSource "

#Region " XQuery Engine "

        ''' <summary>
        ''' An auto-implemented property. Until it is set, it holds whichever XQueryEngines member
        ''' has the value 0.
        ''' </summary>
        <Description("Gets or sets the XQuery Engine to be used for the Data Command Query."), _
        Category("Data XQuery"), _
        DisplayName("XQuery Engine")> _
        Public Property XQueryEngine As XQueryProcessor.XQueryEngines

#End Region

#Region " Connection "

        <Category("Data Source"), _
        Description("Gets or sets the Data Source Connection Instance to be used for the Data Command Query."), _
        DisplayName("Instance")> _
        Public Property DataSourceInstance As DataSourceInstances
            Get
                Return m_dataSourceInstance
            End Get
            Set(ByVal e As DataSourceInstances)
                m_dataSourceInstance = e
            End Set
        End Property

        ''' <summary>
        ''' Represents the Data Source Connection GUID for the Data Command Query.
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        <Browsable(False)> _
        Public Property DataSourceConnectionGUID As String
            Get
                ' Has no field of its own. It reads and writes the base SourceConnectionGUID, so
                ' both names always hold the same value.
                Return MyBase.SourceConnectionGUID
            End Get
            Set(ByVal e As String)
                ' Browsable(False) only hides this property from the property grid. It stays
                ' public and read/write, so XmlSerializer still includes it.
                MyBase.SourceConnectionGUID = e
            End Set
        End Property

#End Region

#End Region

#Region " Data Query "

        ''' <summary>
        ''' Represents the ID of the Data Command Query.
        ''' </summary>
        <Category("Data Query"), _
        [ReadOnly](True), _
        Browsable(True), _
        DisplayName("ID"), _
        Description("The ID of the Data Command Query."), _
        XmlAttribute()> _
        Public Overrides Property ID As Integer
            Get
                Return MyBase.ID
            End Get
            Set(ByVal value As Integer)
                ' XmlAttribute makes ID an attribute of the DataQuery element rather than a child
                ' element. ReadOnly(True) only blocks editing in the grid; loading still goes
                ' through this setter.
                MyBase.ID = value
            End Set
        End Property

        ''' <summary>
        ''' Represents the GUID of the Data Command Query.
        ''' </summary>
        <Category("Data Query"), _
        DisplayName("GUID"), _
        Browsable(True), _
        Description("The GUID of the Data Command Query."), _
        [ReadOnly](True), _
        XmlAttribute()> _
        Public Overrides Property GUID As String
            Get
                Return MyBase.GUID
            End Get
            Set(ByVal value As String)
                ' Saved as an attribute of the DataQuery element, like ID. It is read-only in the
                ' grid only, not in code.
                MyBase.GUID = value
            End Set
        End Property

        ''' <summary>
        ''' Represents the Name of the Data Command Query.
        ''' </summary>
        <DisplayName("Name"), _
        Category("Data Query"), _
        Description("The Name of the Data Command Query.")> _
        Public Property QueryName As String
            Get
                Return m_queryName
            End Get
            Set(ByVal value As String)
                m_queryName = value
            End Set
        End Property

        ''' <summary>
        ''' Represents the Description of the Data Command Query.
        ''' </summary>
        <Category("Data Query"), _
        Description("The Description of the Data Command Query."), _
        Editor(GetType(MultiLineTextEditor), GetType(UITypeEditor)), _
        MaxLength(255)> _
        Public Overrides Property Description As String
            Get
                Return MyBase.Description
            End Get
            Set(ByVal value As String)
                ' MaxLength(255) is metadata only. This setter stores longer text unchanged.
                MyBase.Description = value
            End Set
        End Property

        ''' <summary>
        ''' Represents the Reference of the Data Command Query.
        ''' </summary>
        <Description("The Reference for the Data Command Query."), _
        Category("Data Query")> _
        Public Overrides Property Reference As String
            Get
                Return MyBase.Reference
            End Get
            Set(ByVal value As String)
                MyBase.Reference = value
            End Set
        End Property

        ''' <summary>
        ''' Represents the Notes of the Data Command Query.
        ''' </summary>
        <Editor(GetType(MultiLineTextEditor), GetType(UITypeEditor)), _
        Description("The Notes for the Data Command Query."), _
        Category("Data Query")> _
        Public Overrides Property Notes As String
            Get
                Return MyBase.Notes
            End Get
            Set(ByVal value As String)
                MyBase.Notes = value
            End Set
        End Property

#End Region

#Region " Data Command "

        ''' <summary>
        ''' Represents the Source for the Data Command.
        ''' </summary>
        <Category("Data Command"), _
        Browsable(True), _
        DisplayName("Command Source"), _
        Description("The Command Source for the Data Command Query.")> _
        Public Property CommandSource As DataStore.ResourceSources
            Get
                Return m_commandSource
            End Get
            Set(ByVal e As DataStore.ResourceSources)
                m_commandSource = e
            End Set
        End Property

        ''' <summary>
        ''' Represents the Encryption status for the Data Command Text or File.
        ''' </summary>
        <Category("Data Command"), _
        Description("The Data Command Text or File is Encrypted."), _
        DisplayName("Command Encrypted")> _
        Public Property CommandEncrypted As Boolean
            Get
                Return m_commandEncrypted
            End Get
            Set(ByVal value As Boolean)
                ' This is a flag only. The setter neither encrypts nor decrypts CommandText, which
                ' keeps exactly what was assigned.
                m_commandEncrypted = value
            End Set
        End Property

        ''' <summary>
        ''' Represents the Data Command Text to Execute against the Data Source.
        ''' </summary>
        <DisplayName("Command Text"), _
        Category("Data Command"), _
        Browsable(True), _
        Description("The Data Command Text to Execute against the Data Source."), _
        Editor(GetType(MultiLineTextEditor), GetType(UITypeEditor))> _
        Public Overrides Property CommandText As String
            Get
                Return m_commandText
            End Get
            Set(ByVal value As String)
                ' Overrides the base property with a local field. Reads made through a
                ' DataSourceBase reference reach this field as well.
                m_commandText = value
            End Set
        End Property

        ''' <summary>
        ''' Represents the Location of the File containing the Data Command to Execute.
        ''' </summary>
        <DisplayName("Command File"), _
        Category("Data Command"), _
        Browsable(True), _
        FileDialogFilter("SQL files (*.sql)|*.sql|XQ files (*.xq)|*.xq|All files (*.*)|*.*"), _
        Description("The Location of the Data Command File to Execute against the Data Source."), _
        Editor(GetType(UIFilenameEditor), GetType(UITypeEditor))> _
        Public Property CommandFile As String
            Get
                Return m_commandFile
            End Get
            Set(ByVal value As String)
                ' CommandText and CommandFile can both be set at the same time. Neither setter
                ' clears the other.
                m_commandFile = value
            End Set
        End Property

        Public Function GetCommandText() As String
            Return Nothing
        End Function

        Public Sub SetCommandText(ByVal e As String)

        End Sub

#End Region

#Region " DataFilter "

        ''' <summary>
        ''' Gets or sets the <see cref="DataSetFilters"/> for Filtering and Sorting the Data of the <see cref="DataQuery"/>.
        ''' </summary>
        ''' <value>The <see cref="DataSetFilters"/> for the <see cref="DataQuery"/>.</value>
        ''' <returns>The <see cref="DataSetFilters"/> of the <see cref="DataQuery"/>.</returns>
        ''' <remarks></remarks>
        <Category("Data Filtering"), _
        Title("Data Filter"), _
        DisplayName("Filter"), _
        BaseName("TableName"), _
        Size(650, 550), _
        Description("The Data Filter for Filtering and Sorting Result Data.")> _
        Public Property DataFilters As DataSetFilters

        ''' <summary>
        ''' Gets or sets the <see cref="DataSetDistincts"/> for the Data of the <see cref="DataQuery"/>.
        ''' </summary>
        <Description("The Data Distinct options for the Result Data."), _
        Category("Data Filtering"), _
        Title("Data Distinct"), _
        DisplayName("Distinct"), _
        Size(650, 550), _
        BaseName("TableName")> _
        Public Property DataDistincts As DataSetDistincts

        ''' <summary>
        ''' Sets the Data Filters XML using a <see cref="String" /> Type.
        ''' </summary>
        ''' <param name="e">A <see cref="String" /> containing the Data Filters XML content.</param>
        Public Sub SetDataFiltersXML(ByVal e As String)
            ' DataFilters is an auto-property that stays Nothing until assigned. It must be set
            ' before this call, or the call throws a NullReferenceException.
            Me.DataFilters.SetDataFiltersXML(e)
        End Sub

        ''' <summary>
        ''' Sets the Data Distincts XML using a <see cref="String" /> Type.
        ''' </summary>
        ''' <param name="e">A <see cref="String"/> containing the Data Distincts XML content.</param>
        Public Sub SetDataDistinctsXML(ByVal e As String)
            ' DataDistincts must be assigned before this call. It is Nothing until then.
            Me.DataDistincts.SetDataDistinctsXML(e)
        End Sub

        ''' <summary>
        ''' Gets the Data Filters XML as a <see cref="String" /> Type.
        ''' </summary>
        ''' <returns>A <see cref="String" /> containing the Data Filters XML content.</returns>
        Public Overridable Function GetDataFiltersXML() As String
            ' Overridable, so a derived query can supply its own filter XML. The base version
            ' needs DataFilters to be set.
            Return Me.DataFilters.GetDataFiltersXML
        End Function

        ''' <summary>
        ''' Gets the Data Distincts XML as a <see cref="String" /> Type.
        ''' </summary>
        ''' <returns>A <see cref="String"/> containing the Data Distincts XML content.</returns>
        Public Overridable Function GetDataDistinctsXML() As String
            ' Needs DataDistincts to be set. It is Nothing until assigned.
            Return Me.DataDistincts.GetDataDistinctsXML
        End Function

#End Region

#Region " Data Mapping XML "

        ''' <summary>
        ''' Sets the Data Mapping XML using a <see cref="String" /> Type.
        ''' </summary>
        ''' <param name="e">A <see cref="String"/> containing the Data Mapping XML content.</param>
        Public Sub SetDataMappingXML(ByVal e As String)
            ' DataMapping is an auto-property and is Nothing until assigned. Calling this first
            ' throws a NullReferenceException.
            Me.DataMapping.SetDataMappingXML(e)
        End Sub

        ''' <summary>
        ''' Gets the Data Mapping XML as a <see cref="String" /> Type.
        ''' </summary>
        ''' <returns>A <see cref="String"/> containing the Data Mapping XML content.</returns>
        Public Function GetDataMappingXML() As String
            ' Same precondition: DataMapping must not be Nothing.
            Return Me.DataMapping.GetDataMappingXML
        End Function

#End Region

#Region " Data Filtering "

        ''' <summary>
        ''' An auto-implemented property, False until set.
        ''' </summary>
        <Category("Data Filtering"), _
        Description("Enables the Data Filters for Filtering and Sorting Result Data."), _
        DisplayName("Enabled")> _
        Public Property DataFiltersEnabled As Boolean

        <Browsable(True), _
        Category("Data Filtering"), _
        Description("The Source for the Data Filters."), _
        DisplayName("Source")> Public Property DataFiltersSource As DataStore.ResourceSources

        <FileDialogFilter("XML files (*.xml)|*.xml|All files (*.*)|*.*"), _
        Category("Data Filtering"), _
        DisplayName("File"), _
        Description("The Location of the Data Filters File."), _
        Editor(GetType(UIFilenameEditor), GetType(UITypeEditor)), _
        Browsable(True)> _
        Public Property DataFiltersFile As String

        ''' <summary>
        ''' Gets or sets the option to display a Select Filter Expression prompt on User Execution.
        ''' </summary>
        <Description("The Option to display a Select Filter Expression prompt to apply additional Filtering to the Result Data upon Execution. The Prompt will only be Displayed on User Execution."), _
        DisplayName("Select Prompt"), _
        Category("Data Filtering")> _
        Public Property EnableFilterExpressionPrompt As Boolean
            Get
                Return m_filterExpressionPrompt
            End Get
            Set(ByVal value As Boolean)
                m_filterExpressionPrompt = value
            End Set
        End Property

#End Region

#Region " XQuery "

#Region " DataScript "

        ''' <summary>
        ''' Enables the Data XQuery in the Data Script.
        ''' </summary>
        ''' <value>True or False</value>
        ''' <returns>True if the Data XQuery is Enabled, else False.</returns>
        ''' <remarks></remarks>
        <Category("Data XQuery"), _
        Description("The Data XQuery Text or File is Enabled."), _
        DisplayName("XQuery Enabled")> _
        Public Property XQueryEnabled As Boolean

#End Region

#Region " DataSource "

        ''' <summary>
        ''' Represents the Source for the Data XQuery.
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        <Category("Data XQuery"), _
        Description("The XQuery Source for the Data XQuery."), _
        DisplayName("XQuery Source"), _
        Browsable(True)> _
        Public Property XQuerySource As DataStore.ResourceSources
            Get
                Return Me.m_xquerySource
            End Get
            Set(ByVal e As DataStore.ResourceSources)
                Me.m_xquerySource = e
            End Set
        End Property

#Region " Data Command "

        ''' <summary>
        ''' Represents the Encryption status for the Data XQuery Text or File.
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        <Category("Data XQuery"), _
        Description("The Data XQuery Text or File is Encrypted."), _
        DisplayName("XQuery Encrypted")> _
        Public Property XQueryEncrypted As Boolean
            Get
                Return m_xqueryEncrypted
            End Get
            Set(ByVal value As Boolean)
                ' This is a flag only. XQueryText is stored exactly as assigned, whatever this
                ' value is.
                m_xqueryEncrypted = value
            End Set
        End Property

        ''' <summary>
        ''' Represents the Data XQuery Text to Execute against the Default XQuery Engine.
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        <Browsable(True), _
        Description("The Data XQuery Text to Execute."), _
        Category("Data XQuery"), _
        Editor(GetType(MultiLineTextEditor), GetType(UITypeEditor)), _
        DisplayName("XQuery Text")> _
        Public Property XQueryText As String
            Get
                Return m_xqueryText
            End Get
            Set(ByVal value As String)
                m_xqueryText = value
            End Set
        End Property

        ''' <summary>
        ''' Represents the Location of the File containing the Data XQuery Text to Execute.
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        <Description("The Location of the Data XQuery File to Execute."), _
        Category("Data XQuery"), _
        Browsable(True), _
        DisplayName("XQuery File"), _
        Editor(GetType(UIFilenameEditor), GetType(UITypeEditor)), _
        FileDialogFilter("XQ files (*.xq)|*.xq|All files (*.*)|*.*")> _
        Public Property XQueryFile As String
            Get
                Return m_xqueryFile
            End Get
            Set(ByVal value As String)
                m_xqueryFile = value
            End Set
        End Property

        ''' <summary>
        ''' Represents the Data Schema Option for building the Data Schema of the Data XQuery Result.
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        <Description("The XQuery Schema Option for the Data Command Query. The XQuery Schema Option can Read the existing Schema for the Data Command Query or Infer a new Schema from the XQuery Result."), _
        DisplayName("XQuery Schema Option"), _
        Browsable(True), _
        Category("Data XQuery")> _
        Public Property XQuerySchemaOption As DataQuery.SchemaOptions

        Public Function GetXQueryText() As String
            Return Nothing
        End Function

        Public Sub SetXQueryText(ByVal e As String)

        End Sub

#End Region

#End Region

#End Region

#Region " Python "

#Region " DataScript "

        ''' <summary>
        ''' Enables the Python Script in the Data Script.
        ''' </summary>
        ''' <value>True or False</value>
        ''' <returns>True if the Python Script is Enabled, else False.</returns>
        ''' <remarks></remarks>
        <Category("Python Script"), _
        Description("The Python Script Text or File is Enabled."), _
        DisplayName("Python Enabled")> _
        Public Property PythonEnabled As Boolean

#End Region

#Region " DataSource "

        ''' <summary>
        ''' Represents the Source for the Python Script.
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        <Description("The Source for the Python Script."), _
        Category("Python Script"), _
        DisplayName("Python Source")> _
        Public Property PythonSource As DataStore.ResourceSources
            Get
                Return Me.m_pythonSource
            End Get
            Set(ByVal e As DataStore.ResourceSources)
                Me.m_pythonSource = e
            End Set
        End Property

#Region " Data Command "

        ''' <summary>
        ''' Represents the Encryption status for the Python Script Text or File.
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        <Description("The Python Script Text or File is Encrypted."), _
        Category("Python Script"), _
        DisplayName("Python Encrypted")> _
        Public Property PythonEncrypted As Boolean
            Get
                Return m_pythonEncrypted
            End Get
            Set(ByVal value As Boolean)
                ' This is a flag only. The setter does not transform PythonText or PythonFile.
                m_pythonEncrypted = value
            End Set
        End Property

        ''' <summary>
        ''' Represents the Python Script Text to Execute against the Defailt Python Script Engine.
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        <Description("The Python Script Text to Execute."), _
        Editor(GetType(MultiLineTextEditor), GetType(UITypeEditor)), _
        DisplayName("Python Text"), _
        Category("Python Script")> _
        Public Property PythonText As String
            Get
                Return m_pythonText
            End Get
            Set(ByVal value As String)
                m_pythonText = value
            End Set
        End Property

        ''' <summary>
        ''' Represents the Location of the File containing the Python Script to Execute.
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        <FileDialogFilter("PY files (*.py)|*.py|All files (*.*)|*.*"), _
        DisplayName("Python File"), _
        Category("Python Script"), _
        Description("The Location of the Python Script File to Execute."), _
        Editor(GetType(UIFilenameEditor), GetType(UITypeEditor))> _
        Public Property PythonFile As String
            Get
                Return m_pythonFile
            End Get
            Set(ByVal value As String)
                m_pythonFile = value
            End Set
        End Property

        ''' <summary>
        ''' Represents when to Execute the Python Script, either After or Before the XQuery / XSLT.
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        <Description("When to Execute the Python Script either After or Before the XQuery / XSLT."), _
        DisplayName("Python Execute When"), _
        Category("Python Script")> _
        Public Property PythonExecuteWhen As DataScriptBase.ExecuteWhens
            Get
                Return Me.m_pythonExecuteWhen
            End Get
            Set(ByVal value As DataScriptBase.ExecuteWhens)
                ' Python and XSLT each keep their own ExecuteWhens value. Nothing here keeps the
                ' two consistent with each other.
                Me.m_pythonExecuteWhen = value
            End Set
        End Property

        Public Function GetPythonText() As String
            Return Nothing
        End Function

        Public Sub SetPythonText(ByVal e As String)

        End Sub

#End Region

#Region " DataScriptBase "

        ''' <summary>
        ''' Represents the Data Option for merging the Data from the Python Result Output.
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        <Description("The Python Data Option can Update, Merge or Ignore the Data from the Python Result Output."), _
        Category("Python Script"), _
        DisplayName("Python Data Option")> _
        Public Property PythonDataOption As DataOptions
            Get
                Return m_pythonDataOption
            End Get
            Set(ByVal value As DataOptions)
                ' Update, Merge and Ignore are stored by name in the XML. Their declaration order
                ' fixes the numeric values 0, 1 and 2.
                m_pythonDataOption = value
            End Set
        End Property

        ''' <summary>
        ''' Represents the Data Schema Option for building the Data Schema of the Python Script Result.
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        <DisplayName("Python Schema Option"), _
        Description("The Python Schema Option can Read the existing Schema or Infer a new Schema from the Python Result Output."), _
        Category("Python Script")> _
        Public Property PythonSchemaOption As SchemaOptions

#End Region

#End Region

#End Region

#Region " Data Results "

        ''' <summary>
        ''' Represents the Name of the Result Data.
        ''' </summary>
        <DisplayName("Data Name"), _
        Description("The Name of the Result Data Executed against the Command Data Source."), _
        Category("Data Results")> _
        Public Property ResultDataName As String
            Get
                Return m_resultDataName
            End Get
            Set(ByVal value As String)
                m_resultDataName = value
            End Set
        End Property

        ''' <summary>
        ''' Represents the Name of the Result Table.
        ''' </summary>
        <Category("Data Results"), _
        Description("The Name of the Result Table Executed against the Command Data Source."), _
        DisplayName("Table Name")> _
        Public Property ResultTableName As String
            Get
                Return m_resultTableName
            End Get
            Set(ByVal value As String)
                m_resultTableName = value
            End Set
        End Property

#Region " DataNamespace "

        ''' <summary>
        ''' Gets or sets the Defaut XQuery - Namespace Prefix for the DataSet of the Data Query.
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        <Category("Data Namespace"), _
        DisplayName("Namespace Prefix"), _
        Description("The Namespace Prefix for the Data Command Query as used for XQueries.")> _
        Public Property NamespacePrefix As String
            Get
                Return m_namespacePrefix
            End Get
            Set(ByVal value As String)
                m_namespacePrefix = value
            End Set
        End Property

        ''' <summary>
        ''' Gets or sets the Defaut XQuery - Namespace URI for the DataSet of the Data Query.
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        <Category("Data Namespace"), _
        DisplayName("Namespace URI"), _
        Description("The Namespace URI for the Data Command Query as used for XQueries.")> _
        Public Property NamespaceURI As String
            Get
                Return m_namespaceURI
            End Get
            Set(ByVal value As String)
                m_namespaceURI = value
            End Set
        End Property

#End Region

#Region " XML "

        ''' <summary>
        ''' Gets or sets the Option to Omit the XML Declaration on Saving of the Data XML Results of the Data Query.
        ''' </summary>
        ''' <value>If True, the XML Declaration is Omitted on Saving of the Data XML Results, else False.</value>
        ''' <returns>If True, the XML Declaration is Omitted on Saving of the Data XML Results, else False.</returns>
        ''' <remarks></remarks>
        <Description("Enables the Option to Omit the XML Declaration from the Result XML Output."), _
        DisplayName("Omit XML Declaration"), _
        Category("Data Result XML")> _
        Public Property OmitXMLDeclaration As Boolean
            Get
                Return m_omitXMLDeclaration
            End Get
            Set(ByVal value As Boolean)
                m_omitXMLDeclaration = value
            End Set
        End Property

        ''' <summary>
        ''' Gets or sets the Option to Remove the XML Namespace on Saving of the Data XML Results of the Data Query.
        ''' </summary>
        ''' <value>If True, the XML Namespace is Removed on Saving of the Data XML Results, else False.</value>
        ''' <returns>If True, the XML Namespace is Removed on Saving of the Data XML Results, else False.</returns>
        ''' <remarks></remarks>
        <Description("Enables the Option to Remove the XML Namespace from the Result XML Output."), _
        DisplayName("Remove XML Namespace"), _
        Category("Data Result XML")> _
        Public Property RemoveXMLNamespace As Boolean
            Get
                Return m_removeXMLNamespace
            End Get
            Set(ByVal value As Boolean)
                m_removeXMLNamespace = value
            End Set
        End Property

#Region " Data Output XML "

        ''' <summary>
        ''' Represents the Option to Save the Data XML Results of the Data Query.
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        <Description("Enables the Option to Save the Data Query Result Data to an XML File."), _
        Category("Data Output XML"), _
        DisplayName("Save Result XML")> _
        Public Property SaveResultXML() As Boolean
            Get
                Return m_saveResultXML
            End Get
            Set(ByVal value As Boolean)
                m_saveResultXML = value
            End Set
        End Property

        <Description("Enables the Option to Save the Data Query Result Data Schema to an XSD File."), _
        Category("Data Output XML"), _
        DisplayName("Save Result XSD")> _
        Public Property SaveResultXSD As Boolean

        ''' <summary>
        ''' Represents the Option to Save the Data XML to a Fixed File Name or a Directory with Auto File Name.
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        <Description("The Save Result Option to Save the Data Query Result Data to a XML File with a fixed File Name or a Directory with Auto File Name."), _
        Category("Data Output XML"), _
        DisplayName("Save Result XML Option")> _
        Public Property SaveResultXMLOption As SaveResultOptions
            Get
                Return m_saveXMLOption
            End Get
            Set(ByVal value As SaveResultOptions)
                m_saveXMLOption = value
            End Set
        End Property

        ''' <summary>
        ''' Represents the Location of the File or Path to Save the XML Data Query Results.
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        <Description("The Location of the File Name or Path to Save the XML Result Data of the Executed Data Command Query."), _
        DisplayName("Save Result XML Location"), _
        Category("Data Output XML"), _
        Editor(GetType(UIFilenameEditor), GetType(UITypeEditor)), _
        SaveFile(), _
        FileDialogFilter("XML files (*.xml)|*.xml|All files (*.*)|*.*")> _
        Public Property SaveResultXMLLocation As String
            Get
                Return m_saveXMLLocation
            End Get
            Set(ByVal value As String)
                ' Read as a file name when SaveResultXMLOption is Data_Output_File, and as a
                ' directory when it is Data_Output_Directory. The setter does not check which one
                ' it receives.
                m_saveXMLLocation = value
            End Set
        End Property

#End Region

#Region " Data Output JSon "

        ''' <summary>
        ''' Represents the Option to Save the Data JSon Files of the Data Query.
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        <Description("Enables the Option to Save the Data Query Result Data to a JSon File."), _
        Category("Data Output JSon"), _
        DisplayName("Save Result JSon")> _
        Public Property SaveResultJSon() As Boolean
            Get
                Return m_saveResultJSON
            End Get
            Set(ByVal value As Boolean)
                m_saveResultJSON = value
            End Set
        End Property

        ''' <summary>
        ''' Represents the Option to Save the Data JSon to a Fixed File Name or a Directory with Auto File Name.
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        <Description("The Save Result Option to Save the Data Query Result Data to a JSon File with a fixed File Name or a Directory with Auto File Name."), _
        Category("Data Output JSon"), _
        DisplayName("Save Result JSon Option")> _
        Public Property SaveResultJSonOption As SaveResultOptions
            Get
                Return Me.m_saveJSonOption
            End Get
            Set(ByVal value As SaveResultOptions)
                ' Pairs with SaveResultJSonLocation in the same way the XML option pairs with its
                ' location.
                Me.m_saveJSonOption = value
            End Set
        End Property

        ''' <summary>
        ''' Represents the Location of the File Name or Path to Save the Data JSon Files.
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        <FileDialogFilter("JSon files (*.json)|*.json|All files (*.*)|*.*"), _
        DisplayName("Save Result JSon Location"), _
        Editor(GetType(UIFilenameEditor), GetType(UITypeEditor)), _
        Description("The Location of the File Name or Path to Save the JSon Result Data of the Executed Data Command Query."), _
        Category("Data Output JSon"), SaveFile()> _
        Public Property SaveResultJSonLocation As String
            Get
                Return Me.m_saveJSonLocation
            End Get
            Set(ByVal value As String)
                ' A file name or a directory, depending on SaveResultJSonOption. The setter stores
                ' the value unchecked.
                Me.m_saveJSonLocation = value
            End Set
        End Property

#End Region

#End Region

#Region " CSV "

        ''' <summary>
        ''' Gets or sets the Option to include the Column Header in the CSV Data Results.
        ''' </summary>
        ''' <value>If True, the Column Header is Included in the CSV Data Results, else False.</value>
        ''' <returns>If True, the Column Header is Included in the CSV Data Results, else False.</returns>
        ''' <remarks></remarks>
        <Description("Enables the Column Header on the Data Results CSV."), _
        DisplayName("Result CSV With Header"), _
        Category("Data Result CSV")> _
        Public Property ResultCSVWithHeader As Boolean
            Get
                Return m_resultCSVWithHeader
            End Get
            Set(ByVal value As Boolean)
                m_resultCSVWithHeader = value
            End Set
        End Property

        ''' <summary>
        ''' Gets or sets the Separator for the Data CSV Results of the Data Query.
        ''' </summary>
        ''' <value>The Separator for the Data CSV Results.</value>
        ''' <returns>The Separator for the Data CSV Results.</returns>
        ''' <remarks></remarks>
        <Category("Data Result CSV"), _
        DisplayName("Result CSV Separator"), _
        Description("The Separator for CSV Result Data.")> _
        Public Property ResultCSVSeparator As Char
            Get
                Return m_resultCSVSeparator
            End Get
            Set(ByVal value As Char)
                ' ChrW(0) until set. This value is kept even when ResultCSVTabDelimited is True.
                m_resultCSVSeparator = value
            End Set
        End Property

        ''' <summary>
        ''' Gets or sets the Option to Tab Delimit the Data CSV Results.
        ''' </summary>
        ''' <value>If True, the Data CSV Results are Tab Delimited, else False.</value>
        ''' <returns>If True, the Data CSV Results are Tab Delimited, else False.</returns>
        ''' <remarks></remarks>
        <DisplayName("Result CSV Tab Delimited"), _
        Category("Data Result CSV"), _
        Description("The CSV Result Data is Tab Delimited.")> _
        Public Property ResultCSVTabDelimited As Boolean
            Get
                Return m_resultCSVTabDelimited
            End Get
            Set(ByVal value As Boolean)
                ' Setting this does not change ResultCSVSeparator. Both values are saved.
                m_resultCSVTabDelimited = value
            End Set
        End Property

        ''' <summary>
        ''' Gets or sets the Text Qualifier for the Data CSV Results.
        ''' </summary>
        ''' <value>The Text Qualifier for the Data CSV Results.</value>
        ''' <returns>The Text Qualifier for the Data CSV Results.</returns>
        ''' <remarks></remarks>
        <DisplayName("Result CSV Text Qualifier"), _
        Category("Data Result CSV"), _
        Description("The Text Qualifier for CSV Result Data.")> _
        Public Property ResultCSVTextQualifier As Char
            Get
                Return m_resultCSVTextQualifier
            End Get
            Set(ByVal value As Char)
                ' ChrW(0) until set. Saved as a character code, the same way as the separator.
                m_resultCSVTextQualifier = value
            End Set
        End Property

#Region " Data Output CSV "

        ''' <summary>
        ''' Represents the Option to Save the CSV / XLSX Data of the Data Query.
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        <Category("Data Output CSV"), _
        DisplayName("Save Result XLSX"), _
        Description("Enables the Option to Save the Data Query Result Data to a XLSX File.")> _
        Public Property SaveResultXLSX() As Boolean
            Get
                Return m_saveXLSX
            End Get
            Set(ByVal value As Boolean)
                ' Has no location of its own. Its path comes from SaveResultCSVLocation, whose
                ' display name marks it as shared by the CSV and XLSX outputs.
                m_saveXLSX = value
            End Set
        End Property

        ''' <summary>
        ''' Represents the Option to Save the CSV Data of the Data Query.
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        <DisplayName("Save Result CSV"), _
        Category("Data Output CSV"), _
        Description("Enables the Option to Save the Data Query Result Data to a CSV File.")> _
        Public Property SaveResultCSV() As Boolean
            Get
                Return m_saveCSV
            End Get
            Set(ByVal value As Boolean)
                m_saveCSV = value
            End Set
        End Property

        ''' <summary>
        ''' Represents the Option to Save the CSV Data to a Fixed File Name or a Directory with Auto File Name.
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        <DisplayName("Save Result CSV Option"), _
        Category("Data Output CSV"), _
        Description("The Save Result Option to Save the Data Query Result Data to a CSV File with a fixed File Name or a Directory with Auto File Name.")> _
        Public Property SaveResultCSVOption As SaveResultOptions
            Get
                Return m_saveCSVOption
            End Get
            Set(ByVal value As SaveResultOptions)
                m_saveCSVOption = value
            End Set
        End Property

        ''' <summary>
        ''' Represents the Location of the File or Path to Save the CSV / XLSX Data Query Results.
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        <SaveFile(), _
        FileDialogFilter("CSV files (*.csv)|*.csv|All files (*.*)|*.*"), _
        DisplayName("Save Result CSV / XLSX Location"), _
        Category("Data Output CSV"), _
        Editor(GetType(UIFilenameEditor), GetType(UITypeEditor)), _
        Description("The Location of the File Name or Path to Save the CSV / XLSX Result Data of the Executed Data Command Query.")> _
        Public Property SaveResultCSVLocation As String
            Get
                Return m_saveCSVLocation
            End Get
            Set(ByVal value As String)
                ' A file name or a directory, depending on SaveResultCSVOption. The setter stores
                ' the value unchecked.
                m_saveCSVLocation = value
            End Set
        End Property

#End Region

#End Region

#Region " Execution Log "

        ''' <summary>
        ''' Enables the Option to Save a Log of the Executed Data Command when the Data Command has been Executed.
        ''' </summary>
        ''' <value>True or False</value>
        ''' <returns>True if saving a log of the Executed Data Command, else False.</returns>
        ''' <remarks></remarks>
        <Description("Enables the Option to Log the Executed Data Command."), _
        Category("Execution Log"), _
        DisplayName("Enabled")> _
        Public Property EnableLog As Boolean
            Get
                Return m_enableLog
            End Get
            Set(ByVal value As Boolean)
                m_enableLog = value
            End Set
        End Property

        ''' <summary>
        ''' Enables the Option to Snapshot the Executed Data Command and the XML Result Output of the Data Command when Executed.
        ''' </summary>
        ''' <value>True or False</value>
        ''' <returns>True if saving a XML Result Snapshot of the Executed Data Command, else False.</returns>
        ''' <remarks></remarks>
        <Description("Enables the Option to Snapshot the Executed Data Command and Result Data in XML format."), _
        Category("Execution Log"), _
        DisplayName("Snapshot")> _
        Public Property EnableSnapshot As Boolean
            Get
                Return Me.m_enableSnapshot
            End Get
            Set(ByVal value As Boolean)
                Me.m_enableSnapshot = value
            End Set
        End Property

#End Region

#Region " Data Reports "

        ''' <summary>
        ''' Enables the Output of a Formatted Result HTML Report using the Default Data Query XSLT.
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        <DisplayName("Enable HTML Report"), _
        Category("Data Reports"), _
        Description("Enables the HTML Report for the Executed Data Command Result Data.")> _
        Public Property EnableHTMLReport As Boolean
            Get
                Return m_enableReport
            End Get
            Set(ByVal value As Boolean)
                ' Backed by m_enableReport. The field name does not contain "HTML".
                m_enableReport = value
            End Set
        End Property

        ''' <summary>
        ''' Enables the Output of a RSS Report using the Default Data Query XSLT.
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        <DisplayName("Enable RSS Report"), _
        Category("Data Reports"), _
        Description("Enables the RSS Report for the Executed Data Command Result Data.")> _
        Public Property EnableRSSReport As Boolean
            Get
                Return Me.m_enableRSS
            End Get
            Set(ByVal value As Boolean)
                Me.m_enableRSS = value
            End Set
        End Property

#End Region

#Region " Data XSLT "

        ''' <summary>
        ''' Enables the XSLT in the Data Script.
        ''' </summary>
        ''' <value>True or False</value>
        ''' <returns>True if the XSLT is Enabled, else False.</returns>
        ''' <remarks></remarks>
        <DisplayName("XSLT Enabled"), _
        Description("Enables the XSLT for the Executed Data Command Result Data."), _
        Category("Data XSLT")> _
        Public Property XSLTEnabled As Boolean

#Region " Data Command "

        ''' <summary>
        ''' Represents the Encryption status for the Data Command XSLT.
        ''' </summary>
        ''' <returns>True or False</returns>
        ''' <remarks></remarks>
        <Description("The XSLT is Encrypted."), _
        Category("Data XSLT"), _
        DisplayName("XSLT Encrypted")> _
        Public Property XSLTEncrypted As Boolean
            Get
                Return m_xsltEncrypted
            End Get
            Set(ByVal value As Boolean)
                ' This is a flag only. XSLTText and XSLTFile keep exactly what was assigned.
                m_xsltEncrypted = value
            End Set
        End Property

#End Region

#Region " DataSource "

        ''' <summary>
        ''' Represents the Source for the Data Command XSLT.
        ''' </summary>
        ''' <returns>XSLTSource</returns>
        ''' <remarks></remarks>
        <Description("The XSLT Source for the Data Command."), _
        Category("Data XSLT"), _
        DisplayName("XSLT Source")> _
        Public Property XSLTSource As DataStore.ResourceSources
            Get
                Return Me.m_xsltSource
            End Get
            Set(ByVal e As DataStore.ResourceSources)
                Me.m_xsltSource = e
            End Set
        End Property

#End Region

#Region " DataScriptBase "

        ''' <summary>
        ''' Represents the XSLT Contents for the Data XSLT.
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        <Category("Data XSLT"), _
        Description("The Embedded Text XSLT to be used for the Data Command Query."), _
        DisplayName("XSLT Text"), _
        Editor(GetType(MultiLineTextEditor), GetType(UITypeEditor))> _
        Public Property XSLTText As String
            Get
                Return m_xsltText
            End Get
            Set(ByVal value As String)
                m_xsltText = value
            End Set
        End Property

        ''' <summary>
        ''' Represents the File for the Data XSLT.
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        <Editor(GetType(UIFilenameEditor), GetType(UITypeEditor)), _
        DisplayName("XSLT File"), _
        Category("Data XSLT"), _
        FileDialogFilter("XSLT files (*.xslt)|*.xslt|All files (*.*)|*.*"), _
        Description("The Location of the XSLT File to be used for the Data Command Query.")> _
        Public Property XSLTFile As String
            Get
                Return m_xsltFile
            End Get
            Set(ByVal value As String)
                m_xsltFile = value
            End Set
        End Property

        ''' <summary>
        ''' Represents when to Execute the Data XSLT, either After or Before the XQuery.
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        <DisplayName("XSLT Execute When"), _
        Category("Data XSLT"), _
        Description("When to Execute the Data XSLT.")> _
        Public Property XSLTExecuteWhen As DataScriptBase.ExecuteWhens
            Get
                Return Me.m_xsltExecuteWhen
            End Get
            Set(ByVal value As DataScriptBase.ExecuteWhens)
                Me.m_xsltExecuteWhen = value
            End Set
        End Property

        Public Function GetXSLTText() As String
            Return Nothing
        End Function

        Public Sub SetXSLTText(ByVal e As String)

        End Sub

#End Region

#End Region

#Region " HTML Report "

        ''' <summary>
        ''' Represents the HTML Report Option for the Data Command.
        ''' </summary>
        ''' <returns>HTMLReportOption</returns>
        ''' <remarks></remarks>
        <DisplayName("Report Option"), _
        Description("The HTML Report Option for the Data Command."), _
        Category("Data Report HTML")> _
        Public Property HTMLReportOption As HTMLReportOptions
            Get
                Return m_htmlReportOption
            End Get
            Set(ByVal value As HTMLReportOptions)
                ' Defaults to Default_HTML_Report. Stored by member name in the XML.
                m_htmlReportOption = value
            End Set
        End Property

        ''' <summary>
        ''' Represents the Value of the Report Text.
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        <Description("The Report Embedded Text RDL XML or XSLT to be used for the Data Command Query."), _
        DisplayName("Report Text"), _
        Category("Data Report HTML"), _
        Editor(GetType(MultiLineTextEditor), GetType(UITypeEditor))> _
        Public Property HTMLReportText As String
            Get
                Return m_htmlReportText
            End Get
            Set(ByVal value As String)
                m_htmlReportText = value
            End Set
        End Property

        ''' <summary>
        ''' Represents the Report File associated with the Data Command.
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        <Editor(GetType(UIFilenameEditor), GetType(UITypeEditor)), _
        Description("The Location of the Report File to be used for the Data Command Query."), _
        DisplayName("Report File"), _
        Category("Data Report HTML"), _
        FileDialogFilter("DRS files (*.drs)|*.drs|All files (*.*)|*.*")> _
        Public Property HTMLReportFile As String
            Get
                Return m_htmlReportFile
            End Get
            Set(ByVal value As String)
                m_htmlReportFile = value
            End Set
        End Property

#Region " Data Output HTML "

        ''' <summary>
        ''' Represents the Option to Save the HTML Report and Result Data of the Data Command.
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        <Description("Enables the Option to Save the HTML Report for the Executed Data Command Result Data."), _
        Category("Data Output HTML"), _
        DisplayName("Save HTML Report")> _
        Public Property SaveHTMLReport() As Boolean
            Get
                Return m_saveHTMLReport
            End Get
            Set(ByVal value As Boolean)
                m_saveHTMLReport = value
            End Set
        End Property

        ''' <summary>
        ''' Represents the Option to Save the HTML Report to a Fixed File Name or a Directory with Auto File Name.
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        <Category("Data Output HTML"), _
        Description("The Save HTML Report Option to Save with a fixed File Name or to a Directory with Auto File Name."), _
        DisplayName("Save HTML Report Option")> _
        Public Property SaveHTMLReportOption() As SaveResultOptions
            Get
                Return m_saveHTMLOption
            End Get
            Set(ByVal value As SaveResultOptions)
                ' Decides whether SaveHTMLReportLocation is read as a file name or as a directory.
                m_saveHTMLOption = value
            End Set
        End Property

        ''' <summary>
        ''' Represents the Location of the File or Path to Save the HTML Report.
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        <FileDialogFilter("HTML files (*.html)|*.html|All files (*.*)|*.*"), _
        SaveFile(), _
        Description("Location of the File Name or Path to Save the HTML Report of the Executed Data Command Query."), _
        Category("Data Output HTML"), _
        Editor(GetType(UIFilenameEditor), GetType(UITypeEditor)), _
        DisplayName("Save HTML Report Location")> _
        Public Property SaveHTMLReportLocation As String
            Get
                Return m_saveHTMLLocation
            End Get
            Set(ByVal value As String)
                ' A file name or a directory, depending on SaveHTMLReportOption. Stored unchecked.
                m_saveHTMLLocation = value
            End Set
        End Property

        ''' <summary>
        ''' Represents the Option to Save the HTML Report as a PDF format.
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        <Description("Enables the Option to Save a PDF copy of the HTML Report for the Executed Data Command Result Data."), _
        Category("Data Output HTML"), _
        DisplayName("Save PDF Report")> _
        Public Property SaveHTMLReportToPDF() As Boolean
            Get
                Return m_saveHTMLPDF
            End Get
            Set(ByVal value As Boolean)
                m_saveHTMLPDF = value
            End Set
        End Property

#End Region

#End Region

#Region " RSS "

#Region " Data Output RSS "

        ''' <summary>
        ''' Represents the Option to Save the RSS Feed of the Data Command.
        ''' </summary>
        ''' <returns>SaveRSSFeed</returns>
        ''' <remarks></remarks>
        <DisplayName("Save RSS Feed"), _
        Category("Data Output RSS"), _
        Description("Enables the Option to Save an RSS Feed for the Executed Data Command Result Data.")> _
        Public Property SaveRSSFeed() As Boolean
            Get
                Return m_saveRSS
            End Get
            Set(ByVal value As Boolean)
                m_saveRSS = value
            End Set
        End Property

        ''' <summary>
        ''' Represents the Option to Save the RSS Feed as a XSLT Transform format.
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        <Description("Enables the Option to Save the RSS Feed with a default XSL Transform thus formatting the Feed."), _
        DisplayName("Save RSS Feed with XSLT"), _
        Category("Data Output RSS")> _
        Public Property SaveRSSFeedWithXSLT() As Boolean
            Get
                Return m_saveRSSWithXSLT
            End Get
            Set(ByVal value As Boolean)
                m_saveRSSWithXSLT = value
            End Set
        End Property

        ''' <summary>
        ''' Represents the Option to Save the RSS Feed to a Fixed File Name or a Directory with Auto File Name.
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        <Category("Data Output RSS"), _
        DisplayName("Save RSS Feed Option"), _
        Description("The Save RSS Feed Option to Save with a fixed File Name or to a Directory with Auto File Name.")> _
        Public Property SaveRSSFeedOption As SaveResultOptions
            Get
                Return m_saveRSSOption
            End Get
            Set(ByVal value As SaveResultOptions)
                ' Decides whether SaveRSSFeedLocation is read as a file name or as a directory.
                m_saveRSSOption = value
            End Set
        End Property

        ''' <summary>
        ''' Represents the Location of the File or Path to Save the RSS Feed.
        ''' </summary>
        ''' <returns>SaveRSSFeedLocation</returns>
        ''' <remarks></remarks>
        <Category("Data Output RSS"), _
        SaveFile(), _
        Description("Location of the File Name or Path to Save the RSS Feed of the Executed Data Command Query."), _
        FileDialogFilter("RSS files (*.rss)|*.rss|All files (*.*)|*.*"), _
        Editor(GetType(UIFilenameEditor), GetType(UITypeEditor)), _
        DisplayName("Save RSS Feed Location")> _
        Public Property SaveRSSFeedLocation() As String
            Get
                Return m_saveRSSLocation
            End Get
            Set(ByVal value As String)
                ' A file name or a directory, depending on SaveRSSFeedOption. Stored unchecked.
                m_saveRSSLocation = value
            End Set
        End Property

#End Region

#End Region

#End Region

#Region " Data Report "

        ''' <summary>
        ''' Gets or sets the <see cref="ReportInstances"/> for the Data Command.
        ''' </summary>
        ''' <value>The <see cref="ReportInstances"/> for the Data Command.</value>
        ''' <returns>The <see cref="ReportInstances"/> for the Data Command.</returns>
        ''' <remarks></remarks>
        <Description("Gets or sets the Data Report Instance to be used for the Data Command."), _
        Category("Data Report"), _
        DisplayName("Report Instance")> _
        Public Property ReportInstance As ReportInstances
            Get
                Return m_reportInstance
            End Get
            Set(ByVal e As ReportInstances)
                ' Data_Report_None until set. Stored by member name in the XML.
                m_reportInstance = e
            End Set

        End Property

        ''' <summary>
        ''' Gets or sets the Report Type for the Data Command.
        ''' </summary>
        ''' <value>The Report Type for the Data Command.</value>
        ''' <returns>The Report Type for the Data Command.</returns>
        ''' <remarks></remarks>
        <Description("The Report Type to Execute against the Data Command."), _
        Category("Data Report"), _
        DisplayName("Report Type")> _
        Public Property ReportType As DataReport.ReportTypes
            Get
                Return m_reportType
            End Get
            Set(ByVal e As DataReport.ReportTypes)
                m_reportType = e
            End Set
        End Property

        ''' <summary>
        ''' Represents the Location of the Report File as a <see cref="String"/>.
        ''' </summary>
        ''' <value>A <see cref="String"/> representing the Location of the Report File.</value>
        ''' <returns>A <see cref="String"/> representing the Location of the Report File.</returns>
        ''' <remarks></remarks>
        <Editor(GetType(UIFilenameEditor), GetType(UITypeEditor)), _
        Description("The Location to the Report File."), _
        FileDialogFilter("DRS files (*.drs)|*.drs|XML files (*.xml)|*.xml|All files (*.*)|*.*"), _
        DisplayName("Report File"), _
        Category("Data Report")> _
        Public Property ReportFile As String
            Get
                Return m_reportFile
            End Get
            Set(ByVal value As String)
                m_reportFile = value
            End Set
        End Property

        ''' <summary>
        ''' Gets or sets the Data Report GUID for the Data Command.
        ''' </summary>
        ''' <value>The Data Report GUID.</value>
        ''' <returns>The Data Report GUID.</returns>
        ''' <remarks></remarks>
        <Browsable(False)> _
        Public Property DataReportGUID As String

#End Region

#Region " Data Migration "

        ''' <summary>
        ''' Enables the Data Migration Option.
        ''' </summary>
        ''' <value>True or False</value>
        ''' <returns>True if Data Migration is Enabled, else False.</returns>
        ''' <remarks></remarks>
        <DisplayName("Enabled"), _
        Category("Data Migration"), _
        Description("Enables or Disables the option to Migrate Result Data to another Data Source.")> _
        Public Property DataMigrationEnabled As Boolean
            Get
                Return m_enableMigration
            End Get
            Set(ByVal value As Boolean)
                m_enableMigration = value
            End Set
        End Property

        ''' <summary>
        ''' Gets or sets the <see cref="DataSourceInstances"></see> for the <see cref="DataBaseBase"></see> for Data Migration.
        ''' </summary>
        ''' <value>The Database Destination Instance.</value>
        ''' <returns>The Database Destination Instance.</returns>
        ''' <remarks></remarks>
        <Category("Data Migration"), _
        Description("Gets or sets the Data Destination Instance for Migration."), _
        DisplayName("Destination Instance")> _
        Public Property DataDestinationInstance As DataSourceInstances
            Get
                Return m_dataDestinationInstance
            End Get
            Set(ByVal e As DataSourceInstances)
                m_dataDestinationInstance = e
            End Set
        End Property

        ''' <summary>
        ''' Gets or sets the <see cref="DataSourceTypes"></see>.
        ''' </summary>
        ''' <value>The DataBase Destination Type.</value>
        ''' <returns>The Database Destination Type.</returns>
        ''' <remarks></remarks>
        <Category("Data Migration"), _
        DisplayName("Destination Type"), _
        Description("Gets or sets the Data Destination Type.")> _
        Public Property DataDestinationType As DataSourceTypes
            Get
                Return m_dataDestinationType
            End Get
            Set(ByVal e As DataSourceTypes)
                m_dataDestinationType = e
            End Set
        End Property

        ''' <summary>
        ''' Represents the Encryption state of the Connection String.
        ''' </summary>
        ''' <value>True or False</value>
        ''' <returns>True if the connection string is Encrypted, else False.</returns>
        ''' <remarks></remarks>
        <Description("Gets or sets the option to Encrypt the Connection String for Security."), _
        DisplayName("Encrypt Connection String"), _
        Category("Data Migration")> _
        Public Property EncryptDataDestinationConnectionString As Boolean
            Get
                Return m_encryptDestinationConnectionString
            End Get
            Set(ByVal value As Boolean)
                ' Changing this flag does not touch the text already held in
                ' DataDestinationConnectionString. It only decides whether
                ' DestinationConnectionText encrypts that text on the next save.
                m_encryptDestinationConnectionString = value
            End Set
        End Property

        ''' <summary>
        ''' Gets or sets the Data Destination Connection String associated with the <see cref="DataBaseBase"/>.
        ''' </summary>
        ''' <value></value>
        ''' <returns>The Data Destination Connection String.</returns>
        ''' <remarks></remarks>
        <Description("Gets or sets the Connection String associated with the Data Destination."), _
        DisplayName("Connection String"), _
        Editor(GetType(MultiLineTextEditor), GetType(UITypeEditor)), _
        XmlIgnore(), _
        Category("Data Migration")> _
        Public Property DataDestinationConnectionString As String
            Get
                Return m_dataDestinationConnectionString
            End Get
            Set(ByVal value As String)
                ' XmlIgnore keeps this property out of the XML under its own name. It is saved and
                ' loaded only through DestinationConnectionText.
                m_dataDestinationConnectionString = value
            End Set
        End Property

        ''' <summary>
        ''' Represents the Connection Text for Satisfying the XML Serialization Mechanism.
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        <XmlElement("DataDestinationConnectionString"), _
        Browsable(False)> _
        Public Property DestinationConnectionText As String
            Get
                ' This property is the saved form of DataDestinationConnectionString, which is
                ' XmlIgnore. When the flag is set, the XML receives the encrypted text, and the
                ' in-memory value stays plain.
                If Me.EncryptDataDestinationConnectionString Then
                    ' The key string here must match the one in the setter below. Changing one
                    ' side alone makes earlier saved queries undecryptable.
                    Return _
                    Me.DataDestinationConnectionString.EncryptString("<connection-string-key>")
                End If
                ' With the flag off, the connection string is written to the XML unchanged.
                Return Me.DataDestinationConnectionString
            End Get
            Set(ByVal value As String)
                ' XmlSerializer calls this setter while it reads the saved file, so
                ' EncryptDataDestinationConnectionString must already be loaded at that point. If
                ' it is not, the flag still reads False and the encrypted text is stored as if it
                ' were plain. The flag is declared above this property, which keeps its element
                ' first in the saved XML, so keep that order.
                If Me.EncryptDataDestinationConnectionString Then
                    ' Decrypts with the same key string that the getter encrypts with. If the two
                    ' strings differ, a saved file cannot be read back.
                    Me.DataDestinationConnectionString =
                    value.DecryptString("<connection-string-key>")
                Else
                    ' With the flag off, the saved element is taken as the plain connection
                    ' string, exactly as written.
                    Me.DataDestinationConnectionString = value
                End If
            End Set
        End Property

        ''' <summary>
        ''' Hidden from the property grid, but public and read/write, so it is still saved with the
        ''' query.
        ''' </summary>
        <Browsable(False)> _
        Public Property DataDestinationConnectionGUID As String

        ''' <summary>
        ''' Gets or sets the Data Destination Table Name associated with the Data Transfer Mapping.
        ''' </summary>
        ''' <value></value>
        ''' <returns>The Data Destination Table Name.</returns>
        ''' <remarks></remarks>
        <Description("Gets or sets the Data Table Name used for mapping the Result Data in the Migration."), _
        DisplayName("Destination Table Name"), _
        Category("Data Migration")> _
        Public Property DataDestinationTableName As String
            Get
                Return m_dataDestinationTableName
            End Get
            Set(ByVal value As String)
                m_dataDestinationTableName = value
            End Set
        End Property

        ''' <summary>
        ''' Displays the Data Migration Warning Message to the User before Running the Data Source Query.
        ''' </summary>
        ''' <value>True or False</value>
        ''' <returns>True if the Data Source Query has a Data Migration Warning, else False.</returns>
        ''' <remarks></remarks>
        <Description("Gets or sets the option to display a Warning Dialog before attempting Data Migration."), _
        DisplayName("Display Warning"), _
        Category("Data Migration")> _
        Public Property EnableDataMigrationWarning As Boolean
            Get
                Return m_enableMigrationWarning
            End Get
            Set(ByVal value As Boolean)
                m_enableMigrationWarning = value
            End Set
        End Property

        ''' <summary>
        ''' Enables the Data Execution Log for the Data Migration.
        ''' </summary>
        ''' <value>True or False</value>
        ''' <returns>True if the Data Migration Log is Enabled, else False.</returns>
        ''' <remarks></remarks>
        <Description("Gets or sets the option to Enable the Data Execution Log for the Data Migration."), _
        DisplayName("Enable Log"), _
        Category("Data Migration")> _
        Public Property EnableDataMigrationLog As Boolean
            Get
                Return m_enableMigrationLog
            End Get
            Set(ByVal value As Boolean)
                m_enableMigrationLog = value
            End Set
        End Property

#End Region

#Region " Execution Options "

        ''' <summary>
        ''' An auto-implemented property, False until set.
        ''' </summary>
        <Description("The option to Add Execution Data to the Data Command Query Result Outputs."), _
        DisplayName("Add Execution Data"), _
        Category("Execution Options")> _
        Public Property AddExecutionData As Boolean

        ''' <summary>
        ''' Enables the Option to Automatically Execute the Query.
        ''' </summary>
        ''' <value>True or False</value>
        ''' <returns>True if Auto Execute is Enabled, else False.</returns>
        ''' <remarks></remarks>
        <DisplayName("Enable Auto Execute"), _
        Description("The option to Automatically Execute the Data Command Query on Selection."), _
        Category("Execution Options")> _
        Public Property EnableAutoExecute As Boolean
            Get
                Return m_autoExecute
            End Get
            Set(ByVal value As Boolean)
                m_autoExecute = value
            End Set
        End Property

#End Region

#Region " Script / Process "

        ''' <summary>
        ''' Enables the Option to Execute a Process.
        ''' </summary>
        ''' <value>Enabled or Disabled</value>
        ''' <returns>True if the Process is enabled, else False.</returns>
        ''' <remarks></remarks>
        <DisplayName("Enabled"), _
        Category("Script / Process"), _
        Description("Enables the option to Execute a Script or Process.")> _
        Public Property ExecuteScript As Boolean
            Get
                Return m_executeScript
            End Get
            Set(ByVal value As Boolean)
                m_executeScript = value
            End Set
        End Property

        ''' <summary>
        ''' Represents the Location of the Script / Process File to Execute.
        ''' </summary>
        ''' <value></value>
        ''' <returns>The Location of the Script / Process File to Execute.</returns>
        ''' <remarks></remarks>
        <DisplayName("File"), _
        Category("Script / Process"), _
        Description("The Location of the Script or Process File to Execute."), _
        FileDialogFilter("VBS files (*.vbs)|*.vbs|PY files (*.py)|*.py|Java files (*.jar)|*.jar|All files (*.*)|*.*"), _
        Editor(GetType(UIFilenameEditor), GetType(UITypeEditor))> _
        Public Property ScriptFile As String
            Get
                Return m_scriptFile
            End Get
            Set(ByVal value As String)
                m_scriptFile = value
            End Set
        End Property

        ''' <summary>
        ''' Represents the Arguments to be Passed to the Script / Process upon Execution.
        ''' </summary>
        ''' <value></value>
        ''' <returns>The Arguments of the Script or Process.</returns>
        ''' <remarks></remarks>
        <Description("The Script or Process Arguments."), _
        Category("Script / Process"), _
        DisplayName("Arguments"), _
        Editor(GetType(MultiLineTextEditor), GetType(UITypeEditor))> _
        Public Property ScriptArguments As String
            Get
                Return m_scriptArguments
            End Get
            Set(ByVal value As String)
                ' Kept as one string. This class does not split or quote the arguments.
                m_scriptArguments = value
            End Set
        End Property

        ''' <summary>
        ''' Enables the Wait until Process is Finished Executing.
        ''' </summary>
        ''' <value>True or False</value>
        ''' <returns>True if waiting for the Process to Execute is Enabled, else False.</returns>
        ''' <remarks></remarks>
        <Category("Script / Process"), _
        DisplayName("Wait until Finished"), _
        Description("The option to Wait until the Script or Process has finished Executing.")> _
        Public Property ScriptWait As Boolean
            Get
                Return m_scriptWait
            End Get
            Set(ByVal value As Boolean)
                m_scriptWait = value
            End Set
        End Property

#End Region

#Region " Data Mapping "

        ''' <summary>
        ''' Represents the Data Mapping for the Data Command.
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks>Contains the Collection of Data Mapping of the Tables for the Data Command of the Data Command Query.</remarks>
        <Description("Gets or sets the Data Mapping for the Data Command Query."), _
        DisplayName("Data Mapping"), _
        Category("Data Command")> _
        Public Property DataMapping As DataSourceMapping

#End Region

#Region " Security "

        ''' <summary>
        ''' Enables the Security for the Data Source.
        ''' </summary>
        ''' <value>True or False</value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        <DisplayName("Enable Security"), _
        Description("Enables the Security options for the User Manager Security Module."), _
        Category("Data Security")> _
        Public Property EnableSecurity As Boolean

        ''' <summary>
        ''' Gets or sets the option to Hide a Data Command Query from the User View.
        ''' </summary>
        ''' <value>If True, the <see cref="DataSourceBase"/> is to be Hidden from the User, else False.</value>
        ''' <returns>If True, the <see cref="DataSourceBase"/> is Hidden from the User, else False.</returns>
        ''' <remarks></remarks>
        <DisplayName("Is Hidden"), _
        Category("Data Security"), _
        Description("Gets or sets the option to Hide the Data Command Query from the User View.")> _
        Public Property IsHidden() As Boolean
            Get
                Return m_isHidden
            End Get
            Set(ByVal value As Boolean)
                ' Unlike the other setters in this class, this one goes through the base
                ' SetProperty helper instead of assigning the field. Whatever that helper does on
                ' a change therefore applies to IsHidden only.
                SetProperty(m_isHidden, value)
            End Set
        End Property

        ''' <summary>
        ''' Gets or sets the option to Disable Execution of a Data Command Query.
        ''' </summary>
        ''' <value>If True, the <see cref="DataSourceBase"/> is to be Disabled from Execution, else False.</value>
        ''' <returns>If True, the <see cref="DataSourceBase"/> is to be Disabled from Execution, else False.</returns>
        ''' <remarks></remarks>
        <DisplayName("Disable Execution"), _
        Description("Gets or sets the option to Disable Execution of the Data Command Query."), _
        Category("Data Security")> _
        Public Property DisableExecution() As Boolean
            Get
                Return m_disableExecution
            End Get
            Set(ByVal value As Boolean)
                m_disableExecution = value
            End Set
        End Property

        ''' <summary>
        ''' Gets or sets the <see cref="m_securityProtocol" /> for accessing the Server.
        ''' </summary>
        ''' <value>The <see cref="m_securityProtocol" /> for accessing the Server.</value>
        ''' <returns>The <see cref="m_securityProtocol" /> for accessing the Server.</returns>
        ''' <remarks></remarks>
        <Description("The Security Protocol for Data over a secure Internet connection."), _
        DisplayName("Security Protocol"), _
        Category("Data Security")> _
        Public Property SecurityProtocol As SecurityProtocols
            Get
                ' SecurityProtocols is not a Flags enum. A combined value such as Tls11 Or Tls12 =
                ' 3840 fits in this field but matches no member name. The property grid cannot
                ' show it by name, and XmlSerializer refuses to write it.
                Return m_securityProtocol
            End Get
            Set(ByVal e As DataQuery.SecurityProtocols)
                ' Members of SecurityProtocols carry the SecurityProtocolType bit values: Ssl3 48,
                ' Tls 192, Tls11 768, Tls12 3072. That lets a member be cast straight to
                ' SecurityProtocolType. Tls11 and Tls12 are written as literals because the .NET
                ' Framework 4.0 SecurityProtocolType has no members with those names.
                m_securityProtocol = e
            End Set
        End Property

#End Region

#Region " Execution Details "

        ''' <summary>
        ''' Represents the User Name of the Last User Executing the Data Command Query.
        ''' </summary>
        ''' <returns>The User Name of the Last User Executing the Data Command Query.</returns>
        ''' <remarks></remarks>
        <Description("The User Name of the Last Executer of the Data Command Query."), _
        Category("Execution Details"), _
        [ReadOnly](True), _
        DisplayName("Last Executed By")> _
        Public Property LastExecutedBy As String
            Get
                Return m_lastExecutedBy
            End Get
            Set(ByVal value As String)
                ' ReadOnly(True) only blocks editing in the grid. The public setter is still used
                ' when a query is loaded.
                m_lastExecutedBy = value
            End Set
        End Property

        ''' <summary>
        ''' Represents the Last Executed Date of the Data Source Query.
        ''' </summary>
        ''' <returns>The Last Executed Date of the Data Source Query.</returns>
        ''' <remarks></remarks>
        <Description("The Last Executed Date of the Data Command Query."), _
        DisplayName("Last Executed Date"), _
        Category("Execution Details"), _
        [ReadOnly](True)> _
        Public Property LastExecutedDate As Date
            Get
                Return m_lastExecutedDate
            End Get
            Set(ByVal value As Date)
                ' Date.MinValue until a value is assigned. It is read-only in the grid only.
                m_lastExecutedDate = value
            End Set
        End Property

        ''' <summary>
        ''' Represents the Number of Times the Query has been Executed.
        ''' </summary>
        ''' <returns>The Number of Times the Query has been Executed.</returns>
        ''' <remarks></remarks>
        <Description("The Total Number of Executions."), _
        DisplayName("Executed Count"), _
        [ReadOnly](True), _
        Category("Execution Details")> _
        Public Property ExecutedCount As Integer
            Get
                Return m_executedCount
            End Get
            Set(ByVal value As Integer)
                ' Read-only in the grid only. The setter accepts any Integer, including negative
                ' values.
                m_executedCount = value
            End Set
        End Property

#End Region

#Region " Data Outputs "

        ''' <summary>
        ''' Represents the Data Output Items for the Data Command Query.
        ''' </summary>
        <Browsable(False)> _
        Public Property DataOutputItems As DataOutputItems

        Public Sub SaveDataOutputs()

        End Sub

        Public Function LoadDataOutputs() As Boolean
            Return True
        End Function

        Public Function LoadDataOutputs(ByVal e As String) As Boolean
            Return True
        End Function

#End Region

#Region " DataOptions "

        ''' <summary>
        ''' Represents the Available Data Options when setting the Data of the Data Script.
        ''' </summary>
        ''' <remarks></remarks>
        Public Enum DataOptions As Integer

            ''' <summary>
            ''' Adds a Row for every Row in the Data.
            ''' </summary>
            ''' <remarks></remarks>
            Update

            ''' <summary>
            ''' Adds a Row for every Missing Row in the Data.
            ''' </summary>
            ''' <remarks></remarks>
            Merge

            ''' <summary>
            ''' Adds no Data to the Result Data.
            ''' </summary>
            ''' <remarks></remarks>
            Ignore

        End Enum

#End Region

#Region " SchemaOptions "

        ''' <summary>
        ''' Represents the type of Schema Option for the Data Script.
        ''' </summary>
        ''' <remarks></remarks>
        Public Enum SchemaOptions As Integer

            ''' <summary>
            ''' The Option to automatically Read or Infer the Schema.
            ''' </summary>
            ''' <remarks></remarks>
            Auto

            ''' <summary>
            ''' The Option to Read the Schema of the Data.
            ''' </summary>
            ''' <remarks></remarks>
            Read

            ''' <summary>
            ''' The Option to Infer the Shema of the Data.
            ''' </summary>
            ''' <remarks></remarks>
            Infer

        End Enum

#End Region

#Region " DataSourceInstances "

        ''' <summary>
        ''' Represents the Data Source Connection Instance Type for the Data Command Query.
        ''' </summary>
        ''' <remarks></remarks>
        Public Enum DataSourceInstances

            ''' <summary>
            ''' Represents the Private Data Source.
            ''' </summary>
            ''' <remarks></remarks>
            Data_Source_Private

            ''' <summary>
            ''' Represents the Shared Data Source.
            ''' </summary>
            ''' <remarks></remarks>
            Data_Source_Shared

        End Enum

#End Region

#Region " HTMLReportOptions "

        ''' <summary>
        ''' Represents the Available HTML Report Options for the Data Command.
        ''' </summary>
        ''' <remarks></remarks>
        Public Enum HTMLReportOptions

            ''' <summary>
            ''' Represents the Default HTML Report for the Data Command.
            ''' </summary>
            ''' <remarks></remarks>
            Default_HTML_Report

            ''' <summary>
            ''' Represents an Embedded HTML Report to be used for the Data Command.
            ''' </summary>
            ''' <remarks></remarks>
            Embedded_DRS_Report

            ''' <summary>
            ''' Represents a Shared HTML Report to be used for the Data Command.
            ''' </summary>
            ''' <remarks></remarks>
            Shared_DRS_Report

        End Enum

#End Region

#Region " ReportInstances "

        ''' <summary>
        ''' Represents the Data Report Instance associated with a Data Command.
        ''' </summary>
        ''' <remarks></remarks>
        Public Enum ReportInstances

            ''' <summary>
            ''' Represents NO Data Report for the Data Command.
            ''' </summary>
            ''' <remarks></remarks>
            Data_Report_None

            ''' <summary>
            ''' Represents a private Data Report file for the Data Command..
            ''' </summary>
            ''' <remarks></remarks>
            Data_Report_Private

            ''' <summary>
            ''' Represents a shared Data Report file for the Data Command.
            ''' </summary>
            ''' <remarks></remarks>
            Data_Report_Shared

        End Enum

#End Region

#Region " SaveResultOption "

        ''' <summary>
        ''' Represents the Save Result Options for the Result Outputs of the Data Command.
        ''' </summary>
        ''' <remarks></remarks>
        Public Enum SaveResultOptions As Integer

            ''' <summary>
            ''' Represents Saving results to a Data Output File.
            ''' </summary>
            ''' <remarks></remarks>
            Data_Output_File

            ''' <summary>
            ''' Represents Saving results to a Data Output Directory.
            ''' </summary>
            ''' <remarks></remarks>
            Data_Output_Directory

        End Enum

#End Region

#Region " Security Protocol "

        ''' <summary>
        ''' Represents the Security Protocol Type for accessing the Source.
        ''' </summary>
        ''' <remarks></remarks>
        Public Enum SecurityProtocols

            ''' <summary>
            ''' Represents the use of the SystemDefault Security Protocol declaration. 
            ''' <example>System.Net.ServicePointManager.SecurityProtocol.SystemDefault</example>
            ''' </summary>
            SystemDefault = 0

            ''' <summary>
            ''' Represents the use of a Secure Socket Layer (SSL) Security Protocol when Accessing the Internet. 
            ''' <example>System.Net.ServicePointManager.SecurityProtocol.Ssl3</example>
            ''' </summary>
            Ssl3 = SecurityProtocolType.Ssl3

            ''' <summary>
            ''' Represents the use of a Transport Layer Security (TLS) Security Protocol when Accessing the Internet. 
            ''' <example>System.Net.ServicePointManager.SecurityProtocol.Tls</example>
            ''' </summary>
            Tls = SecurityProtocolType.Tls

            ''' <summary>
            ''' Represents the use of the Transport Layer Security (TLS) version 1.1 which is a Security Protocol when Accessing the Internet. 
            ''' <example>System.Net.ServicePointManager.SecurityProtocol.Tls11</example>
            ''' </summary>
            Tls11 = 768

            ''' <summary>
            ''' Represents the use of the Transport Layer Security (TLS) version 1.2 which is a Security Protocol when Accessing the Internet. 
            ''' <example>System.Net.ServicePointManager.SecurityProtocol.Tls12</example>
            ''' </summary>
            Tls12 = 3072

        End Enum

#End Region

    End Class

#End Region

End Namespace

#End Region
