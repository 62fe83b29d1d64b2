' Holds one log record for an execution of a data command query. It records which query and folder
' the record belongs to, and where the query ran: data source, server, database and local machine.
' It also records the outcome (message, details, level, notes, user), the start and finish times,
' and the numbers of rows read and affected. Most members are get/set properties over private
' fields, tagged with component-model attributes so that a PropertyGrid shows them grouped under
' Log, Execution and Results. The class overrides the row-data hooks of EngineDataClassBase and
' adds Select and Delete methods keyed by query ID, server name, data source name or folder.
Imports System.ComponentModel
Imports System.Data.SqlClient
Imports System.Drawing.Design
Imports System.Windows.Forms.Design
Imports MIROVAN.UtilityLibrary
Imports MIROVAN.DataEngine.Core

Namespace DataAssetEngine
''' <summary>
''' Because the class is Serializable, formatters that honour the attribute copy every private field
''' below, including any field added later unless it is marked NonSerialized.
''' </summary>
<Serializable()> Public Class DataCommandLog : Inherits EngineDataClassBase

#Region "Public Enums"

    ''' <summary>
    ''' The members take the default values 0 to 3 in declared order, so inserting a member in the
    ''' middle renumbers the later ones and changes what any stored integer level means.
    ''' </summary>
    Public Enum LogLevels
        Log_Information
        Log_Warning
        Log_Error
        ''' <summary>
        ''' A fourth level, beyond the three named in the Description text of the LogLevel property.
        ''' </summary>
        Log_Cancel
    End Enum

#End Region

#Region "Private Data Members"
    Private myDataCommandQueryID As Integer
    ''' <summary>
    ''' Exposed as the property DataQueryName, not under a matching name.
    ''' </summary>
    Private myDataCommandName As String
    ''' <summary>
    ''' Kept as a string rather than a Guid; SelectByDataFolder takes the same string form.
    ''' </summary>
    Private myDataFolderGUID As String
    Private myDataSourceType As DataSourceTypes
    Private myDataSourceName As String
    Private myDataServerName As String
    Private myServerIPAddress As String
    Private myDatabaseName As String
    Private myLocalComputer As String
    Private myLocalIPAddress As String

    Private myMessage As String
    Private myDetails As String

    Private myLogLevel As LogLevels
    Private myNotes As String
    Private myExecutedBy As String

    ''' <summary>
    ''' myStartTime and myFinishTime back ExecutionStart and ExecutionFinish. myExecutionTime is a
    ''' separate Long exposed as ExecutionTime.
    ''' </summary>
    Private myStartTime As DateTime
    Private myFinishTime As DateTime
    Private myExecutionTime As Long
    Private myRowsRead As Integer
    Private myRowsAffected As Integer

#End Region


#Region "Constructors"

    Public Sub New()

    End Sub


#End Region

#Region "Public Properties"

    ''' <summary>
    ''' ReadOnly(True) only makes the PropertyGrid show the value as read-only; the setter stays
    ''' public, so code can still assign it. The same holds for every property below that carries
    ''' the attribute.
    ''' </summary>
    <Description("The ID of the Data Command Query."), Category("Log"), DisplayName("Data Command ID"), [ReadOnly](True)> Public Property DataCommandQueryID() As Integer
        Get
            Return myDataCommandQueryID
        End Get
        Set(ByVal value As Integer)
            myDataCommandQueryID = value
        End Set
    End Property

    ''' <summary>
    ''' Browsable(False) keeps this property out of the PropertyGrid altogether, while code can
    ''' still read and set it.
    ''' </summary>
    <Browsable(False)> Public Property DataFolderGUID() As String
        Get
            Return myDataFolderGUID
        End Get
        Set(ByVal value As String)
            myDataFolderGUID = value
        End Set
    End Property

    ''' <summary>
    ''' The grid label and the property name say "Data Query Name", while the backing field is
    ''' myDataCommandName.
    ''' </summary>
    <Category("Log"), DisplayName("Data Query Name"), Description("The Name of the Data Command Query."), [ReadOnly](True)> Public Property DataQueryName() As String
        Get
            Return myDataCommandName
        End Get
        Set(ByVal value As String)
            myDataCommandName = value
        End Set
    End Property

    <Category("Log"), DisplayName("Data Source Type"), Description("Gets or sets the Data Source Type."), [ReadOnly](True)> Public Property DataSourceType() As DataSourceTypes
        Get
            Return myDataSourceType
        End Get
        Set(ByVal value As DataSourceTypes)
            myDataSourceType = value
        End Set
    End Property

    <Description("The Name of the Data Source of Data Command Query."), Category("Log"), DisplayName("Data Source Name"), [ReadOnly](True)> Public Property DataSourceName() As String
        Get
            Return myDataSourceName
        End Get
        Set(ByVal value As String)
            myDataSourceName = value
        End Set
    End Property

    <Description("The Name of the Data Server that the Data Command Query was Executed On."), Category("Log"), DisplayName("Data Server Name"), [ReadOnly](True)> Public Property DataServerName() As String
        Get
            Return myDataServerName
        End Get
        Set(ByVal value As String)
            myDataServerName = value
        End Set
    End Property
    <Description("The IP Address of the Data Server that the Data Command Query was Executed On."), Category("Log"), DisplayName("Server IP Address"), [ReadOnly](True)> Public Property ServerIPAddress() As String
        Get
            Return myServerIPAddress
        End Get
        Set(ByVal value As String)
            myServerIPAddress = value
        End Set
    End Property

    <Description("The Name of the Database that the Data Command Query was Executed against."), Category("Log"), DisplayName("Database Name"), [ReadOnly](True)> Public Property DatabaseName() As String
        Get
            Return myDatabaseName
        End Get
        Set(ByVal value As String)
            myDatabaseName = value
        End Set
    End Property

    <Description("The Name of the Local Computer the Data Command Query was Executed On."), Category("Log"), DisplayName("Local Computer"), [ReadOnly](True)> Public Property LocalComputer() As String
        Get
            Return myLocalComputer
        End Get
        Set(ByVal value As String)
            myLocalComputer = value
        End Set
    End Property

    <Description("The IP Address of the Local Computer that the Data Command Query was Executed."), Category("Log"), DisplayName("Local IP Address"), [ReadOnly](True)> Public Property LocalIPAddress() As String
        Get
            Return myLocalIPAddress
        End Get
        Set(ByVal value As String)
            myLocalIPAddress = value
        End Set
    End Property

    <Description("The Log Details of the Data Command Query."), Category("Log"), DisplayName("Details"), [ReadOnly](True)> Public Property Details() As String
        Get
            Return myDetails
        End Get
        Set(ByVal value As String)
            myDetails = value
        End Set
    End Property
    <Description("The Log Message of the Data Command Query."), Category("Log"), DisplayName("Message"), [ReadOnly](True)> Public Property Message() As String
        Get
            Return myMessage
        End Get
        Set(ByVal value As String)
            myMessage = value
        End Set
    End Property

    ''' <summary>
    ''' The grid shows the enum member name, so renaming a LogLevels member changes what users see
    ''' here.
    ''' </summary>
    <Description("The Level of the Log indicating Information, Warning or Error."), Category("Log"), DisplayName("Level"), [ReadOnly](True)> Public Property LogLevel() As LogLevels
        Get
            Return myLogLevel
        End Get
        Set(ByVal value As LogLevels)
            myLogLevel = value
        End Set
    End Property
    ''' <summary>
    ''' Of the properties shown in the grid, this is the only one without ReadOnly(True), so it is
    ''' the only one users can edit there. The Editor attribute gives it a multi-line text editor,
    ''' so notes can span several lines.
    ''' </summary>
    <Description("The Log Notes of the Data Command Query."), Category("Log"), DisplayName("Notes"), Editor(GetType(MultiLineTextEditor), GetType(UITypeEditor))> Public Property Notes() As String
        Get
            Return myNotes
        End Get
        Set(ByVal value As String)
            myNotes = value
        End Set
    End Property
    <Description("The User Name of the Executor of the Data Command Query."), Category("Log"), DisplayName("Executed By"), [ReadOnly](True)> Public Property ExecutedBy() As String
        Get
            Return myExecutedBy
        End Get
        Set(ByVal value As String)
            myExecutedBy = value
        End Set
    End Property

    ''' <summary>
    ''' The Execution category groups this property with ExecutionFinish and ExecutionElapsed in the
    ''' grid.
    ''' </summary>
    <Description("The Execution Start Time and Date Stamp of the Log Entry."), Category("Execution"), DisplayName("Start Time"), [ReadOnly](True)> Public Property ExecutionStart() As DateTime
        Get
            Return myStartTime
        End Get
        Set(ByVal value As DateTime)
            myStartTime = value
        End Set
    End Property
    <Description("The Execution Finish Time and Date Stamp of the Log Entry."), Category("Execution"), DisplayName("Finish Time"), [ReadOnly](True)> Public Property ExecutionFinish() As DateTime
        Get
            Return myFinishTime
        End Get
        Set(ByVal value As DateTime)
            myFinishTime = value
        End Set
    End Property
    ''' <summary>
    ''' Hidden from the grid and stored independently: setting it does not change the start or
    ''' finish stamps, and setting those does not change it.
    ''' </summary>
    <Browsable(False)> Public Property ExecutionTime() As Long
        Get
            Return myExecutionTime
        End Get
        Set(ByVal value As Long)
            myExecutionTime = value
        End Set
    End Property
    ''' <summary>
    ''' ExpandableObjectConverter lets the grid expand the TimeSpan into its own public properties,
    ''' such as Days, Hours and Minutes.
    ''' </summary>
    <Description("The Elapsed Execution Time of the Log Entry."), Category("Execution"), DisplayName("Elapsed Time"), [ReadOnly](True), TypeConverter(GetType(ExpandableObjectConverter))> Public ReadOnly Property ExecutionElapsed() As TimeSpan
        Get
            Return Nothing
        End Get

    End Property

    ''' <summary>
    ''' The Results category groups this property with ExecutionRowsAffected.
    ''' </summary>
    <Description("The number of Rows Read by the Data Command Query."), Category("Results"), DisplayName("Rows Read"), [ReadOnly](True)> Public Property ExecutionRowsRead() As Integer
        Get
            Return myRowsRead
        End Get
        Set(ByVal value As Integer)
            myRowsRead = value
        End Set
    End Property
    <Description("The number of Rows Affected by the Data Command Query."), Category("Results"), DisplayName("Rows Affected"), [ReadOnly](True)> Public Property ExecutionRowsAffected() As Integer
        Get
            Return myRowsAffected
        End Get
        Set(ByVal value As Integer)
            myRowsAffected = value
        End Set
    End Property

#End Region

#Region "Public Methods"

    ''' <summary>
    ''' Overrides a hook declared overridable in EngineDataClassBase, so its signature must stay in
    ''' step with the base class; the same applies to SetRowDataItems.
    ''' </summary>
    Protected Overrides Sub GetRowDataItems()

    End Sub

    Protected Overrides Sub SetRowDataItems()

    End Sub

    ''' <summary>
    ''' When a caller omits Sort, it receives DataRowSortOrder.Sort_Row_Desc; the other Select
    ''' methods use the same default.
    ''' </summary>
    Public Function SelectByDataCommand(ByVal ID As Integer, Optional ByVal Sort As DataEngine.Core.DataSource.DataRowSortOrder = DataEngine.Core.DataSource.DataRowSortOrder.Sort_Row_Desc) As Boolean
        Return Nothing
    End Function

    Public Function SelectByServerName(ByVal ServerName As String, Optional ByVal Sort As DataEngine.Core.DataSource.DataRowSortOrder = DataEngine.Core.DataSource.DataRowSortOrder.Sort_Row_Desc) As Boolean


        Return Nothing
    End Function

    Public Function SelectByDataSourceName(ByVal DataSourceName As String, Optional ByVal Sort As DataEngine.Core.DataSource.DataRowSortOrder = DataEngine.Core.DataSource.DataRowSortOrder.Sort_Row_Desc) As Boolean
        Return Nothing
    End Function

    Public Function SelectByDataFolder(ByVal DataFolderGUID As String, Optional ByVal Sort As DataEngine.Core.DataSource.DataRowSortOrder = DataEngine.Core.DataSource.DataRowSortOrder.Sort_Row_Desc) As Boolean
        Return Nothing
    End Function

    ''' <summary>
    ''' Both parameters are optional: ID defaults to 0. RowsAffected is ByRef, so a caller's
    ''' variable can receive a value; when no variable is passed, a temporary starting at 0 is used
    ''' instead.
    ''' </summary>
    Public Function DeleteByDataCommand(Optional ByVal ID As Integer = 0, Optional ByRef RowsAffected As Integer = 0) As Boolean
        Return Nothing
    End Function

#End Region


End Class
End Namespace
