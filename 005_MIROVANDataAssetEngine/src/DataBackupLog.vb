' Holds one log entry for a single run of a data backup plan: which plan and folder it belongs to,
' the data source, server and database involved, the local machine and user, the outcome message,
' level and notes, and when the run started and finished. The System.ComponentModel attributes
' control how a property grid shows the entry. Category splits the properties into "Log" and
' "Time" groups, DisplayName sets their labels, and ReadOnly(True) locks them against editing. The
' record inherits from EngineDataClassBase and overrides its two row-data hooks.
Imports MIROVAN.DataEngine.Core


''' <summary>
''' Serializable marks the type for .NET runtime serialization, which includes the backing field of
''' each auto-property; ExecutionElapsed has no backing field and is recomputed after
''' deserialization.
''' </summary>
<Serializable>
Public Class DataBackupLog
    Inherits EngineDataClassBase

    ''' <summary>
    ''' The ID that ties this entry to its backup plan; SelectByDataBackupLog and
    ''' DeleteByDataBackupLog take a value of the same kind as their backupID argument.
    ''' </summary>
    <System.ComponentModel.Category("Log")>
    <System.ComponentModel.Description("The ID of the Data Backup Plan.")>
    <ComponentModel.ReadOnly(True)>
    <ComponentModel.DisplayName("Data Backup ID")>
    Public Property [DataBackupID] As Integer

    ''' <summary>
    ''' Browsable(False) hides this property from the property grid only; it stays public in code
    ''' and is still serialized. It holds the same kind of value that SelectByDataFolder receives as
    ''' folderGUID.
    ''' </summary>
    <ComponentModel.Browsable(False)>
    Public Property DataFolderGUID As String

    <ComponentModel.Category("Log")>
    <ComponentModel.Description("The Name of the Data Backup Plan.")>
    <ComponentModel.ReadOnly(True)>
    <ComponentModel.DisplayName("Plan Name")>
    Public Property PlanName As String

    <ComponentModel.Category("Log")>
    <ComponentModel.Description("The Location of the Data Backup.")>
    <ComponentModel.ReadOnly(True)>
    <ComponentModel.DisplayName("Location")>
    Public Property [Location] As String

    ''' <summary>
    ''' The type comes from the DataEngine.Core enumeration, so the grid shows it as one of that
    ''' enum's named members.
    ''' </summary>
    <System.ComponentModel.Category("Log")>
    <System.ComponentModel.Description("Gets or sets the Data Source Type.")>
    <ComponentModel.ReadOnly(True)>
    <ComponentModel.DisplayName("Data Source Type")>
    Public Property [DataSourceType] As DataEngine.Core.DataSourceTypes


    <System.ComponentModel.Category("Log")>
    <System.ComponentModel.Description("The Name of the Data Source of Data Command Query.")>
    <ComponentModel.ReadOnly(True)>
    <ComponentModel.DisplayName("Data Source Name")>
    Public Property [DataSourceName] As String

    <System.ComponentModel.Category("Log")>
    <System.ComponentModel.Description("The Name of the Data Server that the Data Command Query was Executed On.")>
    <ComponentModel.ReadOnly(True)>
    <ComponentModel.DisplayName("Data Server Name")>
    Public Property [DataServerName] As String

    <System.ComponentModel.Category("Log")>
    <System.ComponentModel.Description("The IP Address of the Data Server that the Data Command Query was Executed On.")>
    <ComponentModel.ReadOnly(True)>
    <ComponentModel.DisplayName("Server IP Address")>
    Public Property [ServerIPAddress] As String

    <System.ComponentModel.Category("Log")>
    <ComponentModel.Description("The Name of the Database that the Data Command Query was Executed against.")>
    <ComponentModel.ReadOnly(True)>
    <ComponentModel.DisplayName("Database Name")>
    Public Property [DatabaseName] As String

    <System.ComponentModel.Category("Log")>
    <System.ComponentModel.Description("The Name of the Local Computer the Data Backup Plan was Executed On.")>
    <ComponentModel.ReadOnly(True)>
    <ComponentModel.DisplayName("Local Computer")>
    Public Property [LocalComputer] As String

    <System.ComponentModel.Category("Log")>
    <System.ComponentModel.Description("The IP Address of the Local Computer that the Data Backup Plan was Executed On.")>
    <ComponentModel.ReadOnly(True)>
    <ComponentModel.DisplayName("Local IP Address")>
    Public Property [LocalIPAddress] As String

    <System.ComponentModel.Category("Log")>
    <System.ComponentModel.Description("The Log Details of the Data Backup Plan.")>
    <ComponentModel.ReadOnly(True)>
    <ComponentModel.DisplayName("Details")>
    Public Property [Details] As String

    <System.ComponentModel.Category("Log")>
    <System.ComponentModel.Description("The Log Message of the Data Backup Plan.")>
    <ComponentModel.ReadOnly(True)>
    <ComponentModel.DisplayName("Message")>
    Public Property [Message] As String

    ''' <summary>
    ''' Uses the DataCommandLog.LogLevels enum, so backup log entries and command log entries share
    ''' one set of level values.
    ''' </summary>
    <System.ComponentModel.Description("The Level of the Log indicating Information, Warning or Error.")>
    <System.ComponentModel.Category("Log")>
    <ComponentModel.ReadOnly(True)>
    <ComponentModel.DisplayName("Level")>
    Public Property [LogLevel] As DataCommandLog.LogLevels

    ''' <summary>
    ''' Notes is the only Log-category property without ReadOnly(True), so it is the only one in
    ''' that group a grid user can edit.
    ''' </summary>
    <System.ComponentModel.Category("Log")>
    <System.ComponentModel.Description("The Log Notes of the Data Backup Plan.")>
    <ComponentModel.DisplayName("Notes")>
    Public Property [Notes] As String


    <System.ComponentModel.Category("Log")>
    <System.ComponentModel.Description("The User Name of the Executor of the Data Backup Plan.")>
    <ComponentModel.ReadOnly(True)>
    <ComponentModel.DisplayName("Executed By")>
    Public Property [ExecutedBy] As String

    ''' <summary>
    ''' An unset DateTime defaults to DateTime.MinValue, which feeds directly into ExecutionElapsed.
    ''' </summary>
    <System.ComponentModel.Category("Time")>
    <System.ComponentModel.Description("The Execution Start Time and Date Stamp of the Log Entry.")>
    <ComponentModel.ReadOnly(True)>
    <ComponentModel.DisplayName("Start Time")>
    Public Property [ExecutionStart] As DateTime

    <System.ComponentModel.Category("Time")>
    <System.ComponentModel.Description("The Execution Finish Time and Date Stamp of the Log Entry.")>
    <ComponentModel.ReadOnly(True)>
    <ComponentModel.DisplayName("Finish Time")>
    Public Property [ExecutionFinish] As DateTime

    <System.ComponentModel.Category("Time")>
    <System.ComponentModel.Description("The Elapsed Execution Time of the Log Entry.")>
    <ComponentModel.ReadOnly(True)>
    <ComponentModel.DisplayName("Elapsed Time")>
    Public ReadOnly Property ExecutionElapsed As TimeSpan
        Get
            ' The elapsed time is computed on every read and has no setter. For example, a start
            ' of 10:00:00 and a finish of 10:02:30 give 00:02:30. If the finish is earlier than
            ' the start, including an unset finish left at MinValue, the result is a negative
            ' TimeSpan.
            Return ExecutionFinish - ExecutionStart
        End Get
    End Property

#Region "Overrides"

    Protected Overrides Sub GetRowDataItems()

    End Sub

    Protected Overrides Sub SetRowDataItems()

    End Sub

#End Region

#Region "Methods"

    ''' <summary>
    ''' When the caller omits sortOrder, it defaults to DataRowSortOrder.Descending.
    ''' </summary>
    Public Function SelectByDataBackupLog(ByVal backupID As Integer, Optional ByVal sortOrder As DataSource.DataRowSortOrder = DataSource.DataRowSortOrder.Descending) As Boolean

        Return True

    End Function


    ''' <summary>
    ''' When the caller omits sortOrder, it defaults to Descending, the same as in
    ''' SelectByDataBackupLog.
    ''' </summary>
    Public Function SelectByDataFolder(ByVal folderGUID As String, Optional ByVal sortOrder As DataSource.DataRowSortOrder = DataSource.DataRowSortOrder.Descending) As Boolean

        Return True

    End Function


    ''' <summary>
    ''' Both parameters are optional, and backupID defaults to 0. Because rowsAffected is ByRef, the
    ''' method can write back to the variable the caller passes in.
    ''' </summary>
    Public Function DeleteByDataBackupLog(Optional ByVal backupID As Integer = 0, Optional ByRef rowsAffected As Integer = 0) As Boolean

        Return True

    End Function

#End Region


End Class
