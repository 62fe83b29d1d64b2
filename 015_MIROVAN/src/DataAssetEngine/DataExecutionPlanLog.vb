' Records one execution of a data execution plan: the plan ID, folder GUID, machine name and IP
' address, details, message, notes, log level, executor, and start and finish times. Every setter
' compares the new value with its field and calls SetPropertyAndNotify only on a change. The
' PropertyGrid attributes make every shown Log and Execution field read-only except Notes, and
' they hide DataFolderGUID and ExecutionTime. ExecutionElapsed is derived from ExecutionTime read
' as ticks. The query functions pass parameterized SQL against the DataExecutionPlanLogs table to
' the inherited SelectImpl and DeleteImpl, filtering either by plan ID or by folder GUID.
Imports System.ComponentModel
Imports System.Xml.Serialization

Namespace DataAssetEngine
''' <summary>
''' DataExecutionPlanLog is used as a result of the Execution of a Data Execution Plan.
''' </summary>
''' <remarks></remarks>
<Serializable()> Public Class DataExecutionPlanLog
    Inherits MIROVAN.DataEngine.Core.EngineDataClassBase


    ' ENGINE PROPERTIES
    Private _data_execution_plan_id As Int32
    Private _data_folder_guid As String
    Private _plan_name As String
    Private _local_computer As String
    Private _local_ip_address As String
    Private _details As String
    Private _message As String
    Private _notes As String
    Private _log_level As DataCommandLog.LogLevels
    Private _executed_by As String
    Private _execution_start As DateTime
    Private _execution_finish As DateTime
    ''' <summary>
    ''' ExecutionElapsed reads this value as TimeSpan ticks (100 ns units), so whatever fills it
    ''' must store ticks, not milliseconds. For example, 10,000,000 displays as one second.
    ''' </summary>
    Private _execution_time As Long

#Region " CONSTRUCTORS "

    ' DEFAULT
    Public Sub New()

        MyBase.New()

        ' Both stamps are taken from the local clock when the object is built, so a new log starts
        ' with start and finish nearly equal. They come from two separate Date.Now calls, so they
        ' can differ by a few ticks.
        Me.ExecutionStart = Date.Now()
        Me.ExecutionFinish = Date.Now()

    End Sub

#End Region

#Region " PROPERTIES "

    <Category("Log")> _
    <[ReadOnly](True)> _
    <DisplayName("Data Execution Plan ID")> _
    <Description("The ID of the Data Execution Plan.")> _
    Public Property DataExecutionPlanID() As Int32
        Get
            Return _data_execution_plan_id
        End Get
        Set(ByVal value As Int32)
            If (_data_execution_plan_id <> value) Then SetPropertyAndNotify("DataExecutionPlanID", _data_execution_plan_id, _data_execution_plan_id, value)
        End Set
    End Property

    <Browsable(False)> _
    Public Property DataFolderGUID() As String
        Get
            Return _data_folder_guid
        End Get
        Set(ByVal value As String)
            ' VB string <> treats Nothing and "" as equal, so switching between those two values
            ' raises no notification.
            If (_data_folder_guid <> value) Then SetPropertyAndNotify("DataFolderGUID", _data_folder_guid, _data_folder_guid, value)

        End Set
    End Property

    <Category("Log")> _
    <[ReadOnly](True)> _
    <DisplayName("Plan Name")> _
    <Description("The Name of the Data Execution Plan.")> _
    Public Property PlanName() As String
        Get
            Return _plan_name
        End Get
        Set(ByVal value As String)
            If (_plan_name <> value) Then SetPropertyAndNotify("PlanName", _plan_name, _plan_name, value)
        End Set
    End Property

    <Category("Log")> _
    <[ReadOnly](True)> _
    <DisplayName("Local Computer")> _
    <Description("The Name of the Local Computer the Data Execution Plan was Executed On.")> _
    Public Property LocalComputer() As String
        Get
            Return _local_computer
        End Get
        Set(ByVal value As String)
            If (_local_computer <> value) Then SetPropertyAndNotify("LocalComputer", _local_computer, _local_computer, value)
        End Set
    End Property

    <Category("Log")> _
      <[ReadOnly](True)> _
      <DisplayName("Local IP Address")> _
      <Description("The IP Address of the Local Computer that the Data Execution Plan was Executed On.")> _
      Public Property LocalIPAddress() As String
        Get
            Return _local_ip_address
        End Get
        Set(ByVal value As String)
            If (_local_ip_address <> value) Then SetPropertyAndNotify("LocalIPAddress", _local_ip_address, _local_ip_address, value)
        End Set
    End Property

    <Category("Log")> _
    <[ReadOnly](True)> _
    <DisplayName("Details")> _
    <Description("The Log Details of the Data Execution Plan.")> _
    Public Property Details() As String
        Get
            Return _details
        End Get
        Set(ByVal value As String)
            If (_details <> value) Then SetPropertyAndNotify("Details", _details, _details, value)
        End Set
    End Property

    <Category("Log")> _
    <[ReadOnly](True)> _
    <DisplayName("Message")> _
    <Description("The Log Message of the Data Execution Plan.")> _
    Public Property Message() As String
        Get
            Return _message
        End Get
        Set(ByVal value As String)
            If (_message <> value) Then SetPropertyAndNotify("Message", _message, _message, value)
        End Set
    End Property

    <Category("Log")> _
    <[ReadOnly](True)> _
    <DisplayName("Level")> _
    <Description("The Level of the Log indicating Information, Warning or Error.")> _
    Public Property LogLevel() As DataCommandLog.LogLevels
        Get
            Return _log_level
        End Get
        Set(ByVal value As DataCommandLog.LogLevels)
            ' The level uses the enum declared in DataCommandLog, so plan logs and command logs
            ' share the same level values.
            If (_log_level <> value) Then SetPropertyAndNotify("LogLevel", _log_level, _log_level, value)
        End Set
    End Property

    ''' <summary>
    ''' Notes is the only Log property without ReadOnly(True). It can be edited in a property grid,
    ''' and it opens the multi-line text editor.
    ''' </summary>
    <Category("Log")> _
    <DisplayName("Notes")> _
    <Description("The Log Notes of the Data Execution Plan.")> _
    <Editor(GetType(MIROVAN.UtilityLibrary.MultiLineTextEditor), GetType(System.Drawing.Design.UITypeEditor))> Public Property Notes() As String
        Get
            Return _notes
        End Get
        Set(ByVal value As String)
            If (_notes <> value) Then SetPropertyAndNotify("Notes", _notes, _notes, value)
        End Set
    End Property

    <Category("Log")> _
    <[ReadOnly](True)> _
    <DisplayName("Executed By")> _
    <Description("The User Name of the Executor of the Data Execution Plan.")> _
    Public Property ExecutedBy() As String
        Get
            Return _executed_by
        End Get
        Set(ByVal value As String)
            If (_executed_by <> value) Then SetPropertyAndNotify("ExecutedBy", _executed_by, _executed_by, value)
        End Set
    End Property

    <Category("Execution")> _
    <[ReadOnly](True)> _
    <DisplayName("Start Time")> _
    <Description("The Execution Start Time and Date Stamp of the Log Entry.")> _
    Public Property ExecutionStart() As DateTime
        Get
            Return _execution_start
        End Get
        Set(ByVal value As DateTime)
            If (_execution_start <> value) Then SetPropertyAndNotify("ExecutionStart", _execution_start, _execution_start, value)
        End Set
    End Property

    <Category("Execution")> _
    <[ReadOnly](True)> _
    <DisplayName("Finish Time")> _
    <Description("The Execution Finish Time and Date Stamp of the Log Entry.")> _
    Public Property ExecutionFinish() As DateTime
        Get
            Return _execution_finish
        End Get
        Set(ByVal value As DateTime)
            If (_execution_finish <> value) Then SetPropertyAndNotify("ExecutionFinish", _execution_finish, _execution_finish, value)
        End Set
    End Property

    ''' <summary>
    ''' Hidden from the grid because ExecutionElapsed shows the same value as a TimeSpan.
    ''' </summary>
    <Browsable(False)> _
    Public Property ExecutionTime() As Long
        Get
            Return _execution_time
        End Get
        Set(ByVal value As Long)
            If (_execution_time <> value) Then SetPropertyAndNotify("ExecutionTime", _execution_time, _execution_time, value)
        End Set
    End Property

    <Category("Execution")> _
    <[ReadOnly](True)> _
    <DisplayName("Elapsed Time")> _
    <Description("The Elapsed Execution Time of the Log Entry.")> _
    <TypeConverter(GetType(ExpandableObjectConverter))> _
    Public ReadOnly Property ExecutionElapsed() As TimeSpan
        Get
            ' For example, a stored 25,000,000 gives 00:00:02.5, and a negative stored value gives
            ' a negative TimeSpan.
            Return TimeSpan.FromTicks(_execution_time)

        End Get
    End Property

#End Region

#Region " METHODS "

    Protected Overrides Sub GetRowDataItems()

    End Sub

    Protected Overrides Sub SetRowDataItems()

    End Sub

#End Region

#Region " FUNCTIONS "

    ' FUNCTIONS

    Public Overloads Function SelectByDataExecutionPlan(ByVal data_execution_plan_id As Int32, _
                                               Optional ByVal sort_order As MIROVAN.DataEngine.Core.DataSource.DataRowSortOrder = DataEngine.Core.DataSource.DataRowSortOrder.Sort_Row_Desc) As Boolean

        'SELECT
        Return Me.SelectImpl("SELECT * FROM [DataExecutionPlanLogs] WHERE ([DataExecutionPlanID] = @DataExecutionPlanID) ORDER BY [ExecutionFinish];", Me.CreateDBParameter("@DataExecutionPlanID", data_execution_plan_id), sort_order)

    End Function

    ''' <summary>
    ''' Filters by folder GUID and orders by ExecutionStart in the SQL, whereas
    ''' SelectByDataExecutionPlan orders by ExecutionFinish. Both also pass a sort_order to
    ''' SelectImpl, which is descending by default.
    ''' </summary>
    Public Overloads Function SelectByDataFolder(ByVal data_folder_guid As String, _
                                               Optional ByVal sort_order As MIROVAN.DataEngine.Core.DataSource.DataRowSortOrder = DataEngine.Core.DataSource.DataRowSortOrder.Sort_Row_Desc) As Boolean

        'SELECT
        Return Me.SelectImpl("SELECT * FROM [DataExecutionPlanLogs] WHERE ([DataFolderGUID] = @DataFolderGUID) ORDER BY [ExecutionStart];", Me.CreateDBParameter("@DataFolderGUID", data_folder_guid), sort_order)

    End Function

    ''' <summary>
    ''' The plan ID defaults to Nothing, which is 0 for Int32. Calling this without arguments
    ''' therefore targets the rows whose DataExecutionPlanID is 0. The ByRef count is handed to
    ''' DeleteImpl unchanged.
    ''' </summary>
    Public Function DeleteByDataExecutionPlan(Optional ByVal data_execution_plan_id As Int32 = Nothing, _
                                     Optional ByRef out_NumberOfRecordsDeleted As Int32 = Nothing) As Boolean

        'DELETE
        Return Me.DeleteImpl("DELETE FROM [DataExecutionPlanLogs] WHERE ([DataExecutionPlanID] = @DataExecutionPlanID);", Me.CreateDBParameter("@DataExecutionPlanID", data_execution_plan_id), out_NumberOfRecordsDeleted)


    End Function

#End Region

End Class
End Namespace
