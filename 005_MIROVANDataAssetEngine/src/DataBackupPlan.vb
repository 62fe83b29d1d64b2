' Holds the settings and runtime state of a licensed, serializable data backup plan built on
' EngineDataClassBase. Execution state, timing, results and errors are read through base-class
' getters, and XmlIgnore keeps those runtime values out of the XML form. Test and Execute both
' return only the outcome of RegistrationCheck. Progress reaches callers through OnExecute, which
' maps a command name to a fixed percentage on the shared ExecuteState object. WriteLog writes one
' event record per call, tagged with the plan name.
#Region ".    ---    DataBackupPlan Class    --- "

#Region " Imports "


Imports MIROVAN.DataEngine
Imports MIROVAN.DataEngine.Core

Imports System.Xml.Serialization

Imports System.Data.Common
Imports System.ComponentModel

Imports MIROVAN.Common
Imports MIROVAN.Security

Imports MIROVAN.SqlDatabase

#End Region

<Serializable(), LicenseProvider(GetType(MirovanLicenseProvider))> Public Class DataBackupPlan

    Inherits EngineDataClassBase

#Region "Data Backup Plan - Fields"

    ''' <summary>
    ''' Backing fields for the wrapped properties below; msg_ExecuteError is exposed read-only
    ''' through ExecuteError, and msg_ExecuteStatus is the object that OnExecute updates in place.
    ''' </summary>
    Private v_DataSchedule As DataScheduleBase
    Private msg_DataFolderGUID As String
    Private v_EnableLog As Boolean
    Private v_EnableSecurity As Boolean
    Private msg_ExecuteError As String
    Private msg_ExecuteStatus As ExecuteStatus

    ''' <summary>
    ''' Runs once, before the type is first used. If LicenseManager.Validate rejects the license,
    ''' the LicenseException surfaces as a TypeInitializationException, and the class stays unusable
    ''' for the rest of the application domain.
    ''' </summary>
    Shared Sub New()

        LicenseManager.Validate(GetType(DataBackupPlan))

    End Sub

#End Region

#Region "Data Backup Plan - Properties"

#Region "    --- Status Properties - "

    ''' <summary>
    ''' Plain status values for display; they are excluded from XML, so they do not survive a
    ''' serialize and deserialize round trip.
    ''' </summary>
    <XmlIgnore()> Public Property StatusIcon As String = Nothing
    <XmlIgnore()> Public Property StatusText As String = Nothing
    <XmlIgnore()> Public Property StatusMessage As String = Nothing

#End Region

#Region "    --- Error Properties - "

    ''' <summary>
    ''' Delegates to the base class, so the error state is whatever the base execution logic
    ''' recorded.
    ''' </summary>
    <Browsable(False), XmlIgnore> Public ReadOnly Property HasError As Boolean
        Get
            Return GetHasError()
        End Get
    End Property
    <Browsable(False), XmlIgnore> Public ReadOnly Property ExecuteError As String
        Get
            Return msg_ExecuteError
        End Get
    End Property

#End Region

#Region "    --- Execute Progress Properties "

    ''' <summary>
    ''' Mutable progress record shared between the plan and its listeners. The text fields start as
    ''' empty strings and Progress starts at 0, so a fresh instance never returns Nothing for its
    ''' text. It runs its own license check, separate from the one on the outer class.
    ''' </summary>
    <LicenseProvider(GetType(MirovanLicenseProvider))> Public Class ExecuteStatus

        Private m_CommandName As String = ""
        Private m_StatusText As String = ""
        Private m_Progress As Integer = 0

        Shared Sub New()

            LicenseManager.Validate(GetType(ExecuteStatus))

        End Sub

        Public Property CommandName As String
            Get

                Return m_CommandName

            End Get
            Set(value As String)

                m_CommandName = value

            End Set
        End Property
        Public Property StatusText As String
            Get

                Return m_StatusText

            End Get
            Set(value As String)

                m_StatusText = value

            End Set
        End Property
        Public Property Progress As Integer
            Get

                Return m_Progress

            End Get
            Set(value As Integer)

                m_Progress = value

            End Set
        End Property

    End Class

    ''' <summary>
    ''' Declared with plain EventArgs, so a handler must cast e to ExecuteProgressEventArgs to reach
    ''' the status object passed by the ExecuteState setter.
    ''' </summary>
    Public Event ExecuteProgress(ByVal sender As Object, ByVal e As System.EventArgs)

    ''' <summary>
    ''' Replacing the whole status object is the only step in this class that raises
    ''' ExecuteProgress. Changing Progress or StatusText on the current instance, as OnExecute does,
    ''' raises no event.
    ''' </summary>
    <Browsable(False), XmlIgnore> Public Property ExecuteState As ExecuteStatus
        Get
            Return msg_ExecuteStatus
        End Get
        Set(value As ExecuteStatus)
            msg_ExecuteStatus = value
            ' Raised on every assignment, including assigning Nothing or the same instance again.
            RaiseEvent ExecuteProgress(Me, New ExecuteProgressEventArgs(value))
        End Set
    End Property

#End Region

#Region "    --- Execution Properties - "

    ''' <summary>
    ''' Gets a value indicating whether this instance is busy.
    ''' </summary>
    ''' <value><c>true</c> if this instance is busy; otherwise, <c>false</c>.</value>
    <Description("Indicates if the Data Backup Plan is currently Busy."), Category("Execution"), DisplayName("Is Busy"), [ReadOnly](True), XmlIgnore> Public ReadOnly Property IsBusy As Boolean
        Get
            ' Busy requires both flags: a plan that reports IsExecuting but not HasExecuted reads
            ' as not busy, and one that has executed and finished also reads as not busy.
            Select Case Me.HasExecuted()
                Case True

                    Select Case Me.IsExecuting()
                        Case True

                            Return True

                        Case Else

                            Return False

                    End Select

                Case Else

                    Return False

            End Select
        End Get
    End Property

    ''' <summary>
    ''' Gets the cancelled state.
    ''' </summary>
    ''' <value>The cancelled state.</value>
    <Browsable(False), XmlIgnore> Public ReadOnly Property Cancelled As Boolean
        Get
            Return GetCancelled()
        End Get
    End Property

    ''' <summary>
    ''' Gets a value indicating whether this instance has executed.
    ''' </summary>
    ''' <value><c>true</c> if this instance has executed; otherwise, <c>false</c>.</value>
    <Category("Execution"), DisplayName("Has Executed"), [ReadOnly](True), Description("Indicates if the Data Backup Plan has Executed."), XmlIgnore()> Public ReadOnly Property HasExecuted As Boolean
        Get
            ' Execution flags and times come from base-class getters; these wrappers only add
            ' property-grid metadata and exclude the values from XML.
            Return GetHasExecuted()
        End Get
    End Property

    ''' <summary>
    ''' Gets a value indicating whether this instance is executing.
    ''' </summary>
    ''' <value><c>true</c> if this instance is executing; otherwise, <c>false</c>.</value>
    <Category("Execution"), DisplayName("Is Executing"), Description("Indicates if the Data Backup Plan is currently Running."), [ReadOnly](True), XmlIgnore()> Public ReadOnly Property IsExecuting As Boolean
        Get
            Return GetIsExecuting()
        End Get
    End Property

    ''' <summary>
    ''' Gets the start time.
    ''' </summary>
    ''' <value>The start time.</value>
    <Description("The Execution Start Time of the Data Backup Plan."), DisplayName("Start Time"), Category("Execution"), [ReadOnly](True), XmlIgnore> Public ReadOnly Property StartTime As String
        Get
            Return GetStartTime()
        End Get
    End Property

    ''' <summary>
    ''' Gets the finish time.
    ''' </summary>
    ''' <value>The finish time.</value>
    <Description("The Execution Finish Time of the Data Backup Plan."), DisplayName("Finish Time"), Category("Execution"), [ReadOnly](True), XmlIgnore> Public ReadOnly Property FinishTime As String
        Get
            Return GetFinishTime()
        End Get
    End Property


    ''' <summary>
    ''' Gets the elapsed time.
    ''' </summary>
    ''' <value>The elapsed time.</value>
    <Description("The Execution Time Elapsed for the Data Backup Plan from Start to Finsh."), DisplayName("Elapsed Time"), Category("Execution"), [ReadOnly](True), XmlIgnore> Public ReadOnly Property ElapsedTime As String
        Get
            Return GetElapsedTime()
        End Get
    End Property

#End Region

#Region "    --- Result Properties "

    ' - ResultXML - 
    ''' <summary>
    ''' Gets or sets the ResultXML.
    ''' </summary>
    ''' <value>The ResultXML.</value>
    <Browsable(False), XmlIgnore()> Public Property ResultXML As String
        Get
            Return GetResultXml()
        End Get
        Set(ByVal value As String)
            SetResultXml(value)
        End Set
    End Property


#End Region

#Region "    --- Data Properties - "

    ''' <summary>
    ''' Kept as a DataScheduleBase reference, so any derived schedule type can be assigned; the plan
    ''' stores it and does not inspect it here.
    ''' </summary>
    <Browsable(False)> Public Property DataSchedule As DataScheduleBase
        Get
            Return v_DataSchedule
        End Get
        Set(value As DataScheduleBase)
            v_DataSchedule = value
        End Set
    End Property
    <Browsable(False)> Public Property DataFolderGUID As String
        Get
            Return msg_DataFolderGUID
        End Get
        Set(value As String)
            msg_DataFolderGUID = value
        End Set
    End Property

    ''' <summary>
    ''' Alias for the inherited Name. Renaming through either property also changes the PlanName
    ''' that WriteLog records.
    ''' </summary>
    <DisplayName("Plan Name"), Description("The Name of the Data Backup Plan."), Category("Details")> Public Property PlanName As String
        Get
            Return Me.Name
        End Get
        Set(value As String)
            Me.Name() = value
        End Set
    End Property

    <Description("The Description of the Data Backup Plan."), Category("Details")> Public Property Description As String
    <Description("A Reference for the Data Backup Plan."), Category("Details")> Public Property Reference As String

    ''' <summary>
    ''' ReadOnly(True) only stops editing in a property grid; code can still assign this
    ''' auto-implemented override.
    ''' </summary>
    <DisplayName("Command Text"), [ReadOnly](True), Browsable(True), Description("The Data Command Text to Execute against the Data Backup."), Category("Backup Plan")> Public Overrides Property CommandText As String

#End Region

#Region "    --- Data Options - "

#Region "    --- Log Options - "

    <Description("Enables the Option to Log the Data Backup Plan."), Category("Plan"), DisplayName("Enable Log")> Public Property EnableLog As Boolean
        Get
            Return v_EnableLog
        End Get
        Set(value As Boolean)
            v_EnableLog = value
        End Set
    End Property

#End Region

#Region "    --- Script Options - "

    <Category("Scripts"), DisplayName("Run Script"), Description("Gets or sets the option to Run a Script.")> Public Property RunScript As Boolean
    <Description("The Location URI of the Script to Run."), Category("Scripts"), DisplayName("Location")> Public Property ScriptLocation As String
    <Description("The Script Arguments."), DisplayName("Arguments"), Category("Scripts")> Public Property ScriptArguments As String
    <DisplayName("Wait until Finished"), Category("Scripts"), Description("The option to Wait until the Script has finished Running.")> Public Property ScriptWait As Boolean

#End Region

#Region "    --- Security Options - "

    <Description("Enables the Security options for the User Manager Security Module."), Category("Data Security"), DisplayName("Enable Security")> Public Property EnableSecurity As Boolean
        Get
            Return v_EnableSecurity
        End Get
        Set(value As Boolean)
            v_EnableSecurity = value
        End Set
    End Property
    <Category("Data Security"), DisplayName("Is Hidden"), Description("Gets or sets the option to Hide the Data Backup Plan from the User View.")> Public Property IsHidden As Boolean
    <DisplayName("Disable Execution"), Description("Gets or sets the option to Disable Execution of the Data Backup Plan."), Category("Data Security")> Public Property DisableExecution As Boolean

#End Region

#End Region

#Region "    --- Object Properties - "

#Region "    --- General Properties - "

    <Category("Details"), Description("The Notes for the Data Backup Plan.")> Public Property Notes As String
    <Description("The User Name of the Creator."), DisplayName("Created By"), [ReadOnly](True), Category("User Name")> Public Property CreatedBy() As String
    <Description("The User Name of the Modifier."), Category("User Name"), [ReadOnly](True), DisplayName("Modified By")> Public Property ModifiedBy() As String
    <[ReadOnly](True), Category("Execution"), DisplayName("Last Executed By"), Description("The User Name of the Last Executer of the Data Backup Plan.")> Public Property LastExecutedBy() As String

#End Region

#Region "    --- TimeStamp Properties - "

    <Description("The Date the Item was Created."), Category("Time Stamps"), [ReadOnly](True), DisplayName("Created Date")> Public Property CreatedDate() As DateTime
    <[ReadOnly](True), DisplayName("Modified Date"), Category("Time Stamps"), Description("The Date the Item was Modified.")> Public Property ModifiedDate() As DateTime
    <[ReadOnly](True), Description("The Last Executed Date of the Data Backup Plan."), Category("Execution"), DisplayName("Last Executed Date")> Public Property LastExecutedDate() As DateTime

#End Region

#End Region

#End Region

#Region "Public Sub New"

    ''' <summary>
    ''' Each constructor forwards to the matching base overload: empty, an XML string, a DataSet, an
    ''' integer ID or a Guid. Loading and lookup happen in the base class.
    ''' </summary>
    Public Sub New()
        MyBase.New()

    End Sub

    Public Sub New(ByVal DataBackupXMLString As String)
        MyBase.New(DataBackupXMLString)
    End Sub

    Public Sub New(ByVal DataBackupDataSet As DataSet)
        MyBase.New(DataBackupDataSet)
    End Sub

    Public Sub New(ByVal DataBackupID As Integer)
        MyBase.New(DataBackupID)
    End Sub

    Public Sub New(ByVal DataBackupID As Guid)
        MyBase.New(DataBackupID)
    End Sub

#End Region

#Region "Protected Overrides Dispose Override"

    ''' <summary>
    ''' Adds nothing of its own; all cleanup is left to the base Dispose.
    ''' </summary>
    Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)

        MyBase.Dispose(Disposing)

    End Sub

#End Region

#Region "Public Overrides Sub Cancel"

    Public Overrides Sub CancelExecute()

        MyBase.CancelExecute()

    End Sub

#End Region

#Region "Public Sub Reset (Clear) "

    ''' <summary>
    ''' Clear and ClearExecute have the same effect; both end in the base ClearResult.
    ''' </summary>
    Public Sub Clear()
        Me.ClearExecute()
    End Sub
    Public Sub ClearExecute()
        Me.ClearResult()
    End Sub

#End Region

#Region "Protected Overrides Sub GetRowDataItems"

    ''' <summary>
    ''' Resets the dirty state after the base class has loaded the row values, so a plan that was
    ''' just read back reports itself as unmodified, whatever the load did to that state.
    ''' </summary>
    Protected Overrides Sub GetRowDataItems()
        MyBase.GetRowDataItems()

        Me.ClearDirtyState()

    End Sub
#End Region

#Region "Protected Overrides Sub SetRowDataItems"

    Protected Overrides Sub SetRowDataItems()
        MyBase.SetRowDataItems()

    End Sub

#End Region

#Region "Public Function Test(Script) As Boolean"
    ''' <summary>
    ''' Both flags are accepted, but the result comes only from RegistrationCheck.
    ''' </summary>
    Private Function TestExecution(Optional ByVal v_ResultEnabled As Boolean = False, Optional ByVal v_SyncEnabled As Boolean = False) As Boolean

        Return RegistrationCheck()

    End Function

    ''' <summary>
    ''' Always passes False for the sync flag; the result flag is passed through.
    ''' </summary>
    Public Function Test(Optional ByVal v_ResultEnabled As Boolean = False) As Boolean

        Return TestExecution(v_ResultEnabled, False)

    End Function

#End Region

#Region "Public Function Execute(Script) As Boolean"

    ''' <summary>
    ''' Same outcome as Test: the Boolean is RegistrationCheck's result.
    ''' </summary>
    Public Function Execute(Optional ByVal v_ResultEnabled As Boolean = False) As Boolean

        Return RegistrationCheck()

    End Function

#End Region

#Region "Public Sub OnExecute Handler"

    ''' <summary>
    ''' Expects ExecuteState to be assigned already, since every matched branch dereferences it.
    ''' Each known command sets a fixed percentage: backup 10; restore, zip and unzip 30;
    ''' post-script 50. For example, "x_ZipCommand" with status "Zipping" leaves Progress at 30 and
    ''' StatusText at "Zipping". Any other command name leaves the state untouched, and matching is
    ''' case-sensitive on the exact strings.
    ''' </summary>
    Public Sub OnExecute(ByVal msg_Command As String, ByVal msg_Status As String, ByVal msg_Progress As Integer)

        ' progress started
        Select Case msg_Command
            Case "x_BackupCommand"

                Me.ExecuteState.Progress = 10
                Me.ExecuteState.StatusText = msg_Status

            Case "x_RestoreCommand"

                Me.ExecuteState.Progress = 30
                Me.ExecuteState.StatusText = msg_Status

            Case "x_ZipCommand"

                Me.ExecuteState.Progress = 30
                Me.ExecuteState.StatusText = msg_Status

            Case "x_UnzipCommand"

                Me.ExecuteState.Progress = 30
                Me.ExecuteState.StatusText = msg_Status

            Case "x_PostScriptCommand"

                Me.ExecuteState.Progress = 50
                Me.ExecuteState.StatusText = msg_Status

            Case Else

        End Select

    End Sub

#End Region

#Region "    --- Execute Exception Error Handler - "

    ''' <summary>
    ''' Private forwarder, so exception handling for this plan goes through the base
    ''' ExecuteException.
    ''' </summary>
    Private Sub x_ExecuteException(ByVal msg_Exception As Exception)

        Me.ExecuteException(msg_Exception)

    End Sub

#End Region

#Region "Log Methods "

    ''' <summary>
    ''' Writes one event-type log record per call, with the default level Information when none is
    ''' given.
    ''' </summary>
    Public Sub WriteLog(Optional ByVal msg_Command As String = "", Optional ByVal msg_Text As String = "", Optional ByVal msg_LogLevel As DataCommandLog.LogLevels = DataCommandLog.LogLevels.Log_Information)

        ' - Make Sure Command is not Blank !!!
        If msg_Command = "" Then
            ' In Visual Basic, comparing a Nothing string with "" gives True, so both a blank and
            ' a missing command name become "WriteLog" and the record always carries a command
            ' name.
            msg_Command = "WriteLog"
        End If

        ' - Write a Custom Log Event
        Using DataCommandLog As New MIROVAN.Common.DataCommandLog
            ' The Using block disposes the log object right after its WriteLog call, so each call
            ' builds and releases its own logger. The Module value is fixed, so every record from
            ' this class carries the same module tag whatever the plan name is.
            With DataCommandLog
                .Module = "DataBackupPlan"
                .PlanName = Me.Name
                .CommandName = msg_Command
                .LogMessage = msg_Text
                .LogType = Common.DataCommandLog.LogTypes.Log_Event
                .LogLevel = msg_LogLevel
                .WriteLog()
            End With
        End Using

    End Sub

#End Region

End Class

#End Region
