Imports System.ComponentModel

Imports MIROVAN.DataEngine.Core

''' <summary>Represents a Data Restore Log.</summary>
<Serializable()> _
<LicenseProvider(GetType(IPEU_License))> _
Public Class DataRestoreLog
  Inherits EngineDataClassBase

#Region "Log Members"

  Private m_DataBackupLogID As Integer

  ''' <summary>
  ''' ReadOnly(True) affects only the property grid, and code can still set this value. Among the
  ''' log properties, only Notes lacks it, so Notes is the one field a user can edit in the grid.
  ''' </summary>
  <[ReadOnly](True)> _
  <DisplayName("Data Restore Plan ID")> _
  <Description("The ID of the Data Restore Plan.")> _
  <Category("Log")> _
  Public Property DataBackupLogID As Integer
    Get
      Return m_DataBackupLogID
    End Get
    Set(ByVal value As Integer)
      m_DataBackupLogID = value
    End Set
  End Property

  ''' <summary>
  ''' Not browsable, so the grid never shows it. It stays public for code and serialization.
  ''' </summary>
  <Browsable(False)> _
  Public Property DataFolderGUID As String
    Get
      Return Nothing
    End Get
    Set(ByVal Value As String)

    End Set
  End Property

  Private m_PlanName As String

  <[ReadOnly](True)> _
  <DisplayName("Plan Name")> _
  <Description("The Name of the Data Restore Plan.")> _
  <Category("Log")> _
  Public Property PlanName() As String

  <[ReadOnly](True)> _
  <DisplayName("Location")> _
  <Description("The Location of the Data Backup.")> _
  <Category("Log")> _
  Public Property Location() As String

#End Region

#Region "Source Name Details"

  ''' <summary>Gets or sets the Data Source Type.</summary>
  ''' <returns>A DataSourceTypes value indicating the Data Source Type.</returns>
  <Category("Log")> _
  <DisplayName("Data Source Type")> _
  <Description("Gets or sets the Data Source Type.")> _
  <[ReadOnly](True)> _
  Public Property DataSourceType() As DataEngine.Core.DataSourceTypes

  ''' <summary>Gets or sets the Data Source Name.</summary>
  ''' <returns>A String value indicating the Data Source Name.</returns>
  <DisplayName("Data Source Name")> _
  <Description("The Name of the Data Source of Data Command Query.")> _
  <Category("Log")> _
  <[ReadOnly](True)> _
  Public Property DataSourceName() As String

  ''' <summary>Gets or sets the Server Name.</summary>
  ''' <returns>A String value indicating the Server Name.</returns>
  <DisplayName("Data Server Name")> _
  <Description("The Name of the Data Server that the Data Command Query was Executed On.")> _
  <Category("Log")> _
  <[ReadOnly](True)> _
  Public Property DataServerName() As String

  ''' <summary>Gets or sets the Server IP Address.</summary>
  ''' <returns>A String value indicating the Server IP Address.</returns>
  <DisplayName("Server IP Address")> _
  <Description("The IP Address of the Data Server that the Data Command Query was Executed On.")> _
  <Category("Log")> _
  <[ReadOnly](True)> _
  Public Property ServerIPAddress() As String

  ''' <summary>Gets or sets the Database Name.</summary>
  ''' <returns>A String value indicating the Database Name.</returns>
  <DisplayName("Database Name")> _
  <Description("The Name of the Database that the Data Command Query was Executed against.")> _
  <Category("Log")> _
  <[ReadOnly](True)> _
  Public Property DatabaseName() As String

#End Region

#Region "Computer Names"

  ''' <summary>Gets or sets the Computer Name.</summary>
  ''' <returns>A String value indicating the Computer Name.</returns>
  <Category("Log")> _
  <[ReadOnly](True)> _
  <Description("The Name of the Local Computer the Data Restore Plan was Executed On.")> _
  <DisplayName("Local Computer")> _
  Public Property LocalComputer() As String

  ''' <summary>Gets or sets the Computer IP Address.</summary>
  ''' <returns>A String value indicating the Computer IP Address.</returns>
  <Description("The IP Address of the Local Computer that the Data Restore Plan was Executed On.")> _
  <[ReadOnly](True)> _
  <Category("Log")> _
  <DisplayName("Local IP Address")> _
  Public Property LocalIPAddress() As String

#End Region

#Region "Log Details"

  ''' <summary>
  ''' Details and Message are both read-only in the grid. Anything that fills them has to go through
  ''' code.
  ''' </summary>
  <[ReadOnly](True)> _
  <Category("Log")> _
  <DisplayName("Details")> _
  <Description("The Log Details of the Data Restore Plan.")> _
  Public Property Details As String

#End Region

#Region "Log Message"

  <DisplayName("Message")> _
  <Description("The Log Message of the Data Restore Plan.")> _
  <[ReadOnly](True)> _
  <Category("Log")> _
  Public Property Message As String

#End Region

#Region "Log Level"

  ''' <summary>Gets or sets the Log Level.</summary>
  ''' <returns>A LogLevels value indicating the Log Level.</returns>
  <Category("Log")> _
  <DisplayName("Level")> _
  <Description("The Level of the Log indicating Information, Warning or Error.")> _
  <[ReadOnly](True)> _
  Public Property LogLevel() As DataCommandLog.LogLevels

#End Region

#Region "Log Notes"

  ''' <summary>Gets or sets the Log Notes.</summary>
  ''' <returns>A String value indicating the Log Notes.</returns>
  <Description("The Log Notes of the Data Restore Plan.")> _
  <DisplayName("Notes")> _
  <Category("Log")> _
  Public Property Notes As String

#End Region

#Region "Executed By"

  ''' <summary>Gets or sets the User Name of the Executor.</summary>
  ''' <returns>A Sting value indicating the User Name of the Executor.</returns>
  <[ReadOnly](True)> _
  <DisplayName("Executed By")> _
  <Description("The User Name of the Executor of the Data Restore Plan.")> _
  <Category("Log")> _
  Public Property ExecutedBy() As String

  ''' <summary>Gets or sets a DateTime value indicating when the Data Restore Plan Execution Started.</summary>
  <[ReadOnly](True)> _
  <DisplayName("Start Time")> _
  <Description("The Execution Start Time and Date Stamp of the Log Entry.")> _
  <Category("Time")> _
  Public Property ExecutionStart As DateTime

  <[ReadOnly](True)> _
  <DisplayName("Finish Time")> _
  <Description("The Execution Finish Time and Date Stamp of the Log Entry.")> _
  <Category("Time")> _
  Public Property ExecutionFinish As DateTime

  ''' <summary>
  ''' XmlSerializer skips properties without a setter, so the elapsed time is never stored. It is
  ''' recomputed from the two timestamps on every read, and any change to either timestamp shows up
  ''' immediately.
  ''' </summary>
  <[ReadOnly](True)> _
  <DisplayName("Elapsed Time")> _
  <Description("The Elapsed Execution Time of the Log Entry.")> _
  <Category("Time")> _
  Public ReadOnly Property ExecutionElapsed As TimeSpan
    Get
      ' Finish minus Start: a start of 10:00:00 and a finish of 10:02:30 give 00:02:30. While
      ' ExecutionFinish is still DateTime.MinValue and the start is set, the result is a large
      ' negative TimeSpan. Callers showing durations need to allow for this.
      Return Me.ExecutionFinish.Subtract(Me.ExecutionStart)
    End Get

  End Property

#End Region

#Region "Methods"

  ''' <summary>Gets details for the Data Restore Log.</summary>
  Protected Overrides Sub GetRowDataItems()

  End Sub

  ''' <summary>Sets the Data Restore Log Row Data Items.</summary>
  Protected Overrides Sub SetRowDataItems()

  End Sub

  ''' <summary>Select all the Data Command Logs by a specified Data Restore Log ID.</summary>
  ''' <returns>Returns a Boolean true value if successful.</returns>
  Public Function SelectByDataBackupLog(ByVal ID As Integer, Optional ByVal SortOrder As DataEngine.Core.DataSource.DataRowSortOrder = DataSource.DataRowSortOrder.Sort_Row_Desc) As Boolean

    Return True

  End Function

  ''' <summary>Select all the Data Command Logs for a specified Data Folder GUID.</summary>
  ''' <returns>Returns a Boolean true value if successful.</returns>
  Public Function SelectByDataFolder(ByVal GUID As String, Optional ByVal SortOrder As DataEngine.Core.DataSource.DataRowSortOrder = DataSource.DataRowSortOrder.Sort_Row_Desc) As Boolean

    Return True

  End Function

  ''' <summary>Delete all the Data Command Logs by a specified Data Restore Log ID.</summary>
  ''' <returns>Returns a Boolean true value if successful.</returns>
  Public Function DeleteByDataBackupLog(Optional ByVal ID As Integer = 0, Optional ByRef RowsAffected As Integer = 0) As Boolean

    Return True

  End Function

#End Region

#Region "License Handling"

  ''' <summary>Initializes the License Provider for the class.</summary>
  Shared Sub New()

    ' LicenseManager.Validate throws if the licence check fails. Inside the shared constructor
    ' this becomes TypeInitializationException on first use of DataRestoreLog, and the type cannot
    ' be used again in the same AppDomain.
    LicenseManager.Validate(GetType(DataRestoreLog))

  End Sub

#End Region

End Class
