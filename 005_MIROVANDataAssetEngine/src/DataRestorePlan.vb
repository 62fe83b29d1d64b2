' Holds a restore plan's settings and run state, loading its definition from an XML string or
' DataSet passed to the base class, or from a cached data asset looked up by integer ID or Guid. A
' run goes through Execute, which first resets state with ClearExecute, refuses a disabled plan
' and validates the plan name. It then reports progress through OnExecute, which raises
' ExecuteProgress, and through WriteLog. Exceptions caught in Execute go to mHandleError, which
' records the message in HasError, ExecuteError and StatusMessage. ExecuteStatus carries one
' progress report, and DataResult wraps a data source object that XML serialization skips.
Imports System.ComponentModel
Imports MIROVAN.DataURIHelper
Imports System.Xml.Serialization
Imports MIROVAN.DataEngine.Core
Imports MIROVAN.DataEngine
Imports System.Data.OleDb
Imports MIROVAN.UtilityLibrary
<Serializable()>
<LicenseProvider(GetType(DAELicenseProviderHelper))>
Public Class DataRestorePlan
    Inherits EngineDataClassBase

    'Class: DataRestorePlan - the object class for the Data Asset: DataRestorePlan

    'execution values
    Private mHasError As Boolean
    ''' <summary>
    ''' These flags and times are reset together by ClearExecute at the start of every Execute, so
    ''' they describe only the latest run; mHasError is set only by mHandleError.
    ''' </summary>
    Private mIsBusy As Boolean
    Private mCancelled As Boolean
    Private mHasExecuted As Boolean
    Private mIsExecuting As Boolean
    Private mExecuteError As String
    Private mStartTime As Date
    Private mFinishTime As Date
    Private mElapsedTime As TimeSpan

    ''' <summary>
    ''' Raised synchronously from OnExecute after ExecuteState already holds the same status object,
    ''' so a handler can read either one.
    ''' </summary>
    Public Event ExecuteProgress(sender As Object, e As ExecuteStatus)

#Region "Constructor"
    ''' <summary>
    ''' The shared constructor runs once, before the type is first used; if LicenseManager.Validate
    ''' throws, the runtime reports it as a TypeInitializationException and every later use of the
    ''' type fails as well.
    ''' </summary>
    Shared Sub New()
        LicenseManager.Validate(GetType(DataRestorePlan))
    End Sub
    Public Sub New()
        MyBase.New()

        'set defaults
        mDefaultSet()

    End Sub
    ''' <summary>
    ''' The XML text goes to the base class as given, and mDefaultGet runs only after the base
    ''' constructor has finished with it.
    ''' </summary>
    Public Sub New(XMLString As String)
        MyBase.New(XMLString)
        'get defaults
        mDefaultGet()

    End Sub
    Public Sub New(XMLDataSet As DataSet)
        MyBase.New(XMLDataSet)
        'get defaults
        mDefaultGet()

    End Sub
    ''' <summary>
    ''' Creates a new instance of the Data Restore Plan from the DataAssetID.
    ''' </summary>
    ''' 
    Public Sub New(DataAssetID As Integer)
        'set xml string data here
        MyBase.New(mGetDataSet(DataAssetID))

        ' mGetDataSet runs inside the MyBase.New argument, before this instance exists, which is
        ' why it is Shared; if it throws, no object is built. If mDefaultGet fails afterwards, the
        ' base object is disposed before the exception is passed on, because the caller never
        ' receives the instance and so cannot dispose it.
        Try
            'get the defaults
            Me.mDefaultGet()

        Catch ex As Exception

            'close the data object here if error
            MyBase.Dispose()

            Throw ex

        End Try

    End Sub
    ''' <summary>
    ''' Follows the same sequence as the integer ID constructor, except that the asset is looked up
    ''' by its Guid.
    ''' </summary>
    Public Sub New(DataAssetGuid As Guid)
        'set xml string data here
        MyBase.New(mGetDataSet(DataAssetGuid))

        Try
            'get the defaults
            Me.mDefaultGet()

        Catch ex As Exception

            'close the data object here if error
            MyBase.Dispose()

            Throw ex

        End Try

    End Sub
    ''' <summary>
    ''' A status message that is Nothing or empty counts as success, and the DataSet is returned in
    ''' whatever state GetDAXML leaves it. Any other text becomes the message of the thrown
    ''' exception.
    ''' </summary>
    Private Shared Function mGetDataSet(DataAssetID As Integer) As DataSet
        'get database values from the dataAssetID
        Dim strStatusMessage = ""
        Dim ds As DataSet = Nothing
        'get database values from the XMLID
        Dim mResult = DataAssetEngine.DataAssets.DataAssetCache.GetDAXML(DataAssetID, AssetTypes.DataRestorePlan, ds, strStatusMessage)

        If strStatusMessage Is Nothing Then
            'ok
        Else
            If strStatusMessage = "" Then
                'ok
            Else
                Throw New Exception(strStatusMessage)
            End If
        End If

        Return ds
    End Function
    Private Shared Function mGetDataSet(DataAssetGuid As Guid) As DataSet
        'get database values from the dataAssetID
        Dim strStatusMessage = ""
        Dim ds As DataSet = Nothing
        'get database values from the XMLID
        Dim mResult = DataAssetEngine.DataAssets.DataAssetCache.GetDAXML(DataAssetGuid, AssetTypes.DataRestorePlan, ds, strStatusMessage)

        If strStatusMessage Is Nothing Then
            'ok
        Else
            If strStatusMessage = "" Then
                'ok
            Else
                Throw New Exception(strStatusMessage)
            End If
        End If

        Return ds
    End Function
    ''' <summary>
    ''' Adds nothing to base disposal: it forwards the disposing flag and returns.
    ''' </summary>
    Protected Overrides Sub Dispose(disposing As Boolean)

        MyBase.Dispose(disposing)
        Exit Sub

    End Sub
#End Region

#Region "Item Properties"
    ''' <summary>
    ''' StatusIcon, StatusText and StatusMessage exist only at runtime and are skipped by
    ''' XmlSerializer; of the three, only StatusMessage is written here, by mHandleError.
    ''' </summary>
    <XmlIgnore()>
    Public Property StatusIcon As String

    <XmlIgnore()>
    Public Property StatusText As String

    <XmlIgnore()>
    Public Property StatusMessage As String

    <XmlIgnore(), Browsable(False)>
    Public ReadOnly Property HasError As Boolean
        Get
            Return mHasError
        End Get
    End Property

    <XmlIgnore(), Browsable(False)>
    Public ReadOnly Property ExecuteError As String
        Get
            Return mExecuteError
        End Get
    End Property

    ''' <summary>
    ''' Holds the last status passed to OnExecute; ClearExecute sets it to Nothing, so it stays
    ''' Nothing between a reset and the first progress report.
    ''' </summary>
    <XmlIgnore(), Browsable(False)>
    Public Property ExecuteState As ExecuteStatus
#End Region

#Region "Item Methods"
    ''' <summary>
    ''' Only sets the flag that Cancelled reads; the next Execute resets it through ClearExecute.
    ''' </summary>
    Public Overrides Sub CancelExecute()
        mCancelled = True

    End Sub
    ''' <summary>
    ''' Clears the values for the Data Restore Plan Definitions, not the loaded data values
    ''' </summary>
    Public Shadows Sub Clear()
        'this is designed to clear the current object data
        'the important aspect is to reset all the properties to the new object type, to clear the values

        mDefaultSet()

    End Sub
    ''' <summary>
    ''' Clears the execution values of the Data Restore Plan.
    ''' </summary>
    Public Sub ClearExecute()
        ' Execute calls this first, so the results of a previous run are gone as soon as a new run
        ' starts.
        mHasError = False
        mIsBusy = False
        mCancelled = False
        mHasExecuted = False
        mIsExecuting = False
        mExecuteError = ""
        mStartTime = Date.MinValue
        mFinishTime = Date.MinValue
        mElapsedTime = TimeSpan.Zero
        ResultXML = ""
        ExecuteState = Nothing

    End Sub

    <XmlIgnore(), [ReadOnly](True)>
    <Category("Execution")>
    <DisplayName("Is Busy")>
    <Description("Indicates if the Data Restore Plan is currently Busy.")>
    Public ReadOnly Property IsBusy As Boolean
        Get
            Return mIsBusy
        End Get
    End Property
    <Browsable(False)>
    <XmlIgnore()>
    Public ReadOnly Property Cancelled As Boolean
        Get
            Return mCancelled
        End Get
    End Property

    <XmlIgnore(), [ReadOnly](True)>
    <Category("Execution")>
    <DisplayName("Has Executed")>
    <Description("Indicates if the Data Restore Plan has Executed.")>
    Public ReadOnly Property HasExecuted As Boolean
        Get
            Return mHasExecuted
        End Get
    End Property

    <XmlIgnore(), [ReadOnly](True)>
    <Category("Execution")>
    <DisplayName("Is Executing")>
    <Description("Indicates if the Data Restore Plan is currently Running.")>
    Public ReadOnly Property IsExecuting As Boolean
        Get
            Return mIsExecuting
        End Get
    End Property

    <XmlIgnore(), [ReadOnly](True)>
    <Category("Execution")>
    <DisplayName("Start Time")>
    <Description("The Execution Start Time of the Data Restore Plan.")>
    Public ReadOnly Property StartTime As String
        Get
            ' Uses the current culture's default date format; after ClearExecute is called on its
            ' own, this shows the text of Date.MinValue.
            Return mStartTime.ToString()
        End Get
    End Property

    <XmlIgnore(), [ReadOnly](True)>
    <Category("Execution")>
    <DisplayName("Finish Time")>
    <Description("The Execution Finish Time of the Data Restore Plan.")>
    Public ReadOnly Property FinishTime As String
        Get
            Return mFinishTime.ToString()
        End Get
    End Property

    <XmlIgnore(), [ReadOnly](True)>
    <Category("Execution")>
    <DisplayName("Elapsed Time")>
    <Description("The Execution Time Elapsed for the Data Restore Plan from Start to Finsh.")>
    Public ReadOnly Property ElapsedTime As String
        Get
            Return mElapsedTime.ToString()
        End Get
    End Property

    <Browsable(False), XmlIgnore()>
    Public Property ResultXML As String
#End Region

#Region "Data Restore Plan Properties"
    <Browsable(False)>
    Public Property DataSchedule As DataScheduleBase

    <Browsable(False)>
    Public Property DataFolderGUID As String

    'Category: Details
    <Category("Details")>
    <DisplayName("Plan Name")>
    <Description("The Name of the Data Restore Plan.")>
    Public Property PlanName As String

    <Category("Details")>
    <Description("The Description of the Data Restore Plan.")>
    Public Property Description As String

    <Category("Details")>
    <Description("A Reference for the Data Restore Plan.")>
    Public Property Reference As String

    ''' <summary>
    ''' The ReadOnly attribute only locks the value in a property grid; code can still assign
    ''' CommandText.
    ''' </summary>
    <Browsable(True)>
    <Category("Backup Plan")>
    <[ReadOnly](True)>
    <DisplayName("Command Text")>
    <Description("The Data Command Text to Execute against the Data Backup.")>
    Public Overrides Property CommandText As String

    <Category("Plan")>
    <DisplayName("Enable Log")>
    <Description("Enables the Option to Log the Data Restore Plan.")>
    Public Property EnableLog As Boolean

    <Category("Scripts")>
    <DisplayName("Run Script")>
    <Description("Gets or sets the option to Run a Script.")>
    Public Property RunScript As Boolean

    <Category("Scripts")>
    <DisplayName("Location")>
    <Description("The Location URI of the Script to Run.")>
    Public Property ScriptLocation As String

    <Category("Scripts")>
    <DisplayName("Arguments")>
    <Description("The Script Arguments.")>
    Public Property ScriptArguments As String


    <Category("Scripts")>
    <DisplayName("Wait until Finished")>
    <Description("The option to Wait until the Script has finished Running.")>
    Public Property ScriptWait As Boolean

    ''' <summary>
    ''' Security option: Enables the User Manager Module Security for the current Data Asset for different Users. 
    ''' </summary>
    <Category("Data Security")>
    <DisplayName("Enable Security")>
    <Description("Enables the Security options for the User Manager Security Module.")>
    Public Property EnableSecurity As Boolean 'data asset user option

    <Category("Data Security")>
    <DisplayName("Is Hidden")>
    <Description("Gets or sets the option to Hide the Data Restore Plan from the User View.")>
    Public Property IsHidden As Boolean 'data asset user option

    ''' <summary>
    ''' Checked first in Execute; when True, the run fails through mHandleError before validation
    ''' and Execute returns False, or rethrows when asked to.
    ''' </summary>
    <Category("Data Security")>
    <DisplayName("Disable Execution")>
    <Description("Gets or sets the option to Disable Execution of the Data Restore Plan.")>
    Public Property DisableExecution As Boolean 'disables executing this data asset

    'Category: Details
    <Category("Details")>
    <Description("The Notes for the Data Restore Plan.")>
    Public Property Notes As String

    <Category("User Name")>
    <[ReadOnly](True)>
    <DisplayName("Created By")>
    <Description("The User Name of the Creator.")>
    Public Property CreatedBy As String

    <Category("User Name")>
    <[ReadOnly](True)>
    <DisplayName("Modified By")>
    <Description("The User Name of the Modifier.")>
    Public Property ModifiedBy As String

    <Category("Execution")>
    <[ReadOnly](True)>
    <DisplayName("Last Executed By")>
    <Description("The User Name of the Last Executer of the Data Restore Plan.")>
    Public Property LastExecutedBy As String

    <Category("Time Stamps")>
    <[ReadOnly](True)>
    <DisplayName("Created Date")>
    <Description("The Date the Item was Created.")>
    Public Property CreatedDate As Date

    <Category("Time Stamps")>
    <[ReadOnly](True)>
    <DisplayName("Modified Date")>
    <Description("The Date the Item was Modified.")>
    Public Property ModifiedDate As Date

    <Category("Execution")>
    <[ReadOnly](True)>
    <DisplayName("Last Executed Date")>
    <Description("The Last Executed Date of the Data Restore Plan.")>
    Public Property LastExecutedDate As Date

#End Region

#Region "XML Helper"
    'helpers for getting and setting the default values for xmlItems

    Protected Overrides Sub GetRowDataItems()

    End Sub
    Protected Overrides Sub SetRowDataItems()

    End Sub
#End Region

#Region "Execute"


    ''' <summary>
    ''' Only PlanName is checked. A null or empty name yields False, and the message is optionally
    ''' shown in a box and then optionally thrown, so with both options set the user sees the box
    ''' before the exception leaves.
    ''' </summary>
    Private Function mValidate(Optional throwException As Boolean = False, Optional showMessageBox As Boolean = False) As Boolean
        Dim blnResult As Boolean = True
        Dim strMessage As String = ""

        If String.IsNullOrEmpty(PlanName) Then
            blnResult = False
            strMessage = "The Plan Name of the Data Restore Plan is required."
        End If

        If blnResult = False Then
            If showMessageBox Then
                MsgBox(strMessage, MsgBoxStyle.Exclamation)
            End If
            If throwException Then
                Throw New Exception(strMessage)
            End If
        End If

        Return blnResult
    End Function
    ''' <summary>
    ''' mValidate is called with the caller's throwException, so a missing plan name raises an
    ''' exception only when it is set, and otherwise returns False.
    ''' </summary>
    Public Shadows Function Test(Optional throwException As Boolean = False) As Boolean
        Dim blnResult As Boolean = False

        'validation test
        Dim blnTest = mValidate(throwException)

        'more testing could go here..
        blnResult = blnTest

        Return blnResult
    End Function
    Public Function Execute(Optional throwException As Boolean = False) As Boolean
        Dim blnResult As Boolean = False

        'reset the execution values
        ClearExecute()

        ' The start time is stamped after the reset, so a disabled or invalid plan still gets
        ' start, finish and elapsed values.
        mStartTime = Now

        ' Both the disabled check and a throwing validation land in the Catch. A failed validation
        ' with throwException False makes Execute return False without setting HasError or writing
        ' a log line.
        Try
            If DisableExecution Then
                Throw New Exception("The Execution of the Data Restore Plan is disabled.")
            End If

            'validation test
            If mValidate(throwException) Then
                mIsBusy = True
                mIsExecuting = True

                ' Progress jumps from 0 straight to 100, so ExecuteProgress handlers get exactly
                ' these two reports on a successful run.
                OnExecute(PlanName, "Executing", 0)
                WriteLog("Execution started.", PlanName)

                mHasExecuted = True
                ' LastExecutedBy and LastExecutedDate change only on a successful pass, and
                ' ClearExecute does not clear them.
                LastExecutedBy = Environment.UserName
                LastExecutedDate = Now

                OnExecute(PlanName, "Complete", 100)
                WriteLog("Execution complete.", PlanName)

                blnResult = True
            End If

        Catch ex As Exception
            ' The error is recorded and logged before any rethrow, and the Finally block still
            ' stamps the finish time and clears the busy flags whether or not the exception
            ' leaves.
            mHandleError(ex)
            If throwException Then
                Throw
            End If

        Finally
            mFinishTime = Now
            ' For example, a start at 09:15:00.000 and a finish at 09:15:00.250 give an elapsed
            ' value whose text is 00:00:00.2500000.
            mElapsedTime = mFinishTime - mStartTime
            mIsExecuting = False
            mIsBusy = False
        End Try

        Return blnResult
    End Function
    ''' <summary>
    ''' Builds a new status object on each call and stores it in ExecuteState before raising
    ''' ExecuteProgress; being Public, it also lets code outside Execute publish its own progress.
    ''' </summary>
    Public Sub OnExecute(commandName As String, strStatusText As String, progress As Integer)
        Dim status As New ExecuteStatus()
        status.CommandName = commandName
        status.StatusText = strStatusText
        status.Progress = progress

        ExecuteState = status

        RaiseEvent ExecuteProgress(Me, status)

    End Sub
    ''' <summary>
    ''' The same message goes to three members; it reaches the trace output only when EnableLog is
    ''' True.
    ''' </summary>
    Private Sub mHandleError(ex As Exception)
        mHasError = True
        mExecuteError = ex.Message
        StatusMessage = ex.Message

        WriteLog(ex.Message, PlanName)

    End Sub
    ''' <summary>
    ''' Does nothing unless EnableLog is True. The line is a timestamp, then the level's enum name
    ''' such as Log_Information, then the message, and logSource is passed as the Trace category;
    ''' Execute and mHandleError always pass PlanName there.
    ''' </summary>
    Public Sub WriteLog(Optional logMessage As String = "", Optional logSource As String = "", Optional logLevel As DataCommandLog.LogLevels = DataCommandLog.LogLevels.Log_Information)
        If EnableLog = False Then
            Exit Sub
        End If

        Trace.WriteLine(String.Format("{0:yyyy-MM-dd HH:mm:ss} {1} {2}", Now, logLevel, logMessage), logSource)

    End Sub

#End Region

#Region "Execute Status"
    ''' <summary>
    ''' One progress snapshot; as with the outer class, its licence is checked once per type in the
    ''' shared constructor.
    ''' </summary>
    <LicenseProvider(GetType(DAELicenseProviderHelper))>
    Public Class ExecuteStatus

        Shared Sub New()
            LicenseManager.Validate(GetType(ExecuteStatus))
        End Sub

        Public Sub New()

        End Sub

        Public Property CommandName As String

        Public Property StatusText As String

        Public Property Progress As Integer

    End Class
#End Region

End Class

''' <summary>
''' XmlSerializer writes this with DataResult as both root element and type name, but DataSource is
''' marked XmlIgnore, so a serialized instance carries none of its data source.
''' </summary>
<Serializable()>
<LicenseProvider(GetType(DAELicenseProviderHelper))>
<XmlRoot("DataResult")>
<XmlType(TypeName:="DataResult")>
Public Class DataResult

    Private mDataClass As DataClass
    Private mDataSource As Object

    Shared Sub New()
        LicenseManager.Validate(GetType(DataResult))
    End Sub

    Public Sub New()

    End Sub

    <Browsable(False), XmlIgnore()>
    Public Property DataSource As Object
        Get
            Return mDataSource
        End Get
        Set(value As Object)
            mDataSource = value
        End Set
    End Property

End Class
