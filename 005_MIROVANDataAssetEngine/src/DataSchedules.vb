' Holds stored schedules for the automatic running of connections, workflows and engines, and
' decides when each one is due. DataSchedule is a stored row: GetRowDataItems writes its plain
' fields into Items and its timing settings as XML text, and SetRowDataItems reads them back under
' the same keys, rebuilding the settings from that XML. DataScheduleBase carries those settings,
' and IsScheduleDue checks them against a moment to say whether a run is due. DataSchedules fills
' itself from a DataStore through LoadAll. Each class checks its license in a shared constructor,
' so a failed check stops that type from being used at all.
#Region " Imports "

Imports System
Imports System.Xml
Imports System.Xml.XPath
Imports System.Xml.Serialization
Imports System.Data.OleDb
Imports System.Windows.Forms
Imports System.ComponentModel
Imports System.ComponentModel.Design
Imports System.Drawing.Design

Imports MIROVAN.DataURIHelper
Imports MIROVAN.DataConnect.Core
Imports MIROVAN.DataEngine.Core
Imports MIROVAN.UtilityLibrary
Imports MIROVAN.DirectoryReader

#End Region

''' <summary>
''' Class for Storing Data Schedules for Automatic Execution of Data Connections, Data Workflows and Data Engines.
''' </summary>
<Serializable()> _
<LicenseProvider(GetType(Licensing.L2))> Public Class DataSchedule : Inherits EngineDataClassBase

#Region " Class Members "

    Private _name As String
    Private _description As String
    Private _datafolderguid As String
    ''' <summary>
    ''' May stay Nothing; GetRowDataItems then writes no Schedule item, and SetRowDataItems leaves
    ''' it unchanged when the stored XML is empty.
    ''' </summary>
    Private _schedule As DataScheduleBase

#End Region

#Region " Class Constructors "

    ''' <summary>
    ''' Runs once per type, before its first use; LicenseManager.Validate throws when no valid
    ''' license is granted.
    ''' </summary>
    Shared Sub New()
        LicenseManager.Validate(GetType(DataSchedule))
    End Sub

#End Region

#Region " Class Properties "

    <System.ComponentModel.Category("Data Schedule")>
    <System.ComponentModel.Description("The Name of the Data Schedule.")>
    Public Property Name As String
        Get
            Return _name
        End Get
        Set(value As String)
            _name = value
        End Set
    End Property

    <System.ComponentModel.Category("Data Schedule")>
    <System.ComponentModel.Description("The Description of the Data Schedule.")>
    <MaxLengthAttribute(255)>
    <System.ComponentModel.Editor(GetType(MultiLineTextEditor), GetType(UITypeEditor))>
    Public Property Description As String
        Get
            Return _description
        End Get
        Set(value As String)
            _description = value
        End Set
    End Property

    ''' <summary>
    ''' Hidden from the property grid but still written to and read from the row like the visible
    ''' fields.
    ''' </summary>
    <System.ComponentModel.Browsable(False)>
    Public Property DataFolderGUID As String
        Get
            Return _datafolderguid
        End Get
        Set(value As String)
            _datafolderguid = value
        End Set
    End Property

    ''' <summary>
    ''' ExpandableObjectConverter lets the grid show the schedule's own properties nested under
    ''' Scheduling.
    ''' </summary>
    <System.ComponentModel.Category("Data Schedule")>
    <System.ComponentModel.DisplayName("Scheduling")>
    <System.ComponentModel.TypeConverter(GetType(ExpandableObjectConverter))>
    <System.ComponentModel.Description("Data Scheduling for Automatic Execution.")>
    Public Property Schedule As DataScheduleBase
        Get
            Return _schedule
        End Get
        Set(value As DataScheduleBase)
            _schedule = value
        End Set
    End Property

#End Region

#Region " Class Procedures "

    ''' <summary>
    ''' Keys come from NameOf, so renaming a property also renames its stored key; SetRowDataItems
    ''' must use the same names to read the values back.
    ''' </summary>
    Protected Overrides Sub GetRowDataItems()
        Items(NameOf(ID)) = ID
        Items(NameOf(GUID)) = GUID
        Items(NameOf(Name)) = Name
        Items(NameOf(Description)) = Description
        Items(NameOf(DataFolderGUID)) = DataFolderGUID
        ' The schedule's settings are kept as their XML.
        If Schedule IsNot Nothing Then
            Using writer As New IO.StringWriter
                ' Built for DataScheduleBase exactly; members marked XmlIgnore (the execution plan
                ' and the run-time flags) are left out of the text.
                Dim serializer As New System.Xml.Serialization.XmlSerializer(GetType(DataScheduleBase))
                serializer.Serialize(writer, Schedule)
                Items(NameOf(Schedule)) = writer.ToString()
            End Using
        End If
    End Sub


    Protected Overrides Sub SetRowDataItems()
        ID = GetRowDataValue(NameOf(ID), ID)
        GUID = GetRowDataValue(NameOf(GUID), GUID)
        Name = GetRowDataValue(NameOf(Name), Name)
        Description = GetRowDataValue(NameOf(Description), Description)
        DataFolderGUID = GetRowDataValue(NameOf(DataFolderGUID), DataFolderGUID)
        ' Nothing is passed here, and a Nothing or empty result keeps the current Schedule rather
        ' than clearing it.
        Dim scheduleXML As String = GetRowDataValue(Of String)(NameOf(Schedule), Nothing)
        If Not String.IsNullOrEmpty(scheduleXML) Then
            ' XmlSerializer throws InvalidOperationException on malformed XML, and nothing here
            ' catches it, so it reaches the caller.
            Schedule = DirectCast(New System.Xml.Serialization.XmlSerializer(GetType(DataScheduleBase)).Deserialize(New IO.StringReader(scheduleXML)), DataScheduleBase)
        End If
    End Sub


#End Region

End Class


''' <summary>
''' Class for Storing Data Scheduling.
''' </summary>
<Serializable()> _
<LicenseProvider(GetType(Licensing.L2))> Public Class DataScheduleBase : Inherits EngineClassBase

#Region " Class Enumerators "

    ''' <summary>
    ''' Enumerator for the Schedule Task.
    ''' </summary>
    Public Enum ScheduleTasks

        ''' <summary>
        ''' Schedule_Once sends IsScheduleDue through the RunOn and LastExecuted test; any other
        ''' value goes through the day and interval checks.
        ''' </summary>
        Schedule_Daily
        Schedule_Once

    End Enum

    ''' <summary>
    ''' Enumerator for the Schedule Interval.
    ''' </summary>
    Public Enum ScheduleIntervals

        ''' <summary>
        ''' Schedule_Period times runs from LastExecuted; Schedule_Time runs once a day at the time
        ''' of day in EveryTime.
        ''' </summary>
        Schedule_Time
        Schedule_Period

    End Enum

    ''' <summary>
    ''' Enumerator for the Schedule Period (If Period = True).
    ''' </summary>
    Public Enum SchedulePeriods

        ''' <summary>
        ''' IsScheduleDue also treats any value outside the hour and minute cases as seconds.
        ''' </summary>
        Schedule_Seconds
        Schedule_Minutes
        Schedule_Hours

    End Enum

#End Region

#Region " Class Members "

    Private _enabled As Boolean
    Private _task As ScheduleTasks
    Private _starttime As Date
    Private _endtimeenabled As Boolean
    Private _endtime As Date
    Private _interval As ScheduleIntervals         ' Time or Period
    Private _period As SchedulePeriods          ' (Sec, Min. Hourly) Period (When _interval = ScheduleIntervals.Schedule_Period)
    Private _every As Date                  ' Daily Execution Time of Day
    Private _everyperiod As Decimal            ' When _interval = ScheduleIntervals.Schedule_Period, Every X Period
    Private _onmon As Boolean
    Private _ontue As Boolean
    Private _onwed As Boolean
    Private _onthu As Boolean
    Private _onfri As Boolean
    Private _onsat As Boolean
    Private _onsun As Boolean
    Private _runon As Date
    Private _updateviews As Boolean             ' Updates Data Views During Scheduled Execution
    ''' <summary>
    ''' Date.MinValue means the schedule has never run; IsScheduleDue relies on this for both
    ''' run-once and period schedules.
    ''' </summary>
    Private _lastexecuted As Date
    ''' <summary>
    ''' Kept and stored only; IsScheduleDue does not read it.
    ''' </summary>
    Private _executedcount As Integer

#End Region

#Region " Class Constructors "

    Shared Sub New()
        LicenseManager.Validate(GetType(DataScheduleBase))
    End Sub

    ''' <summary>
    ''' A public parameterless constructor is needed by XmlSerializer, which DataSchedule uses to
    ''' rebuild schedules from their XML.
    ''' </summary>
    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' The schedule of the given execution plan.
    ''' </summary>
    Public Sub New(ByVal Plan As DataExecutionPlan)
        MyBase.New()
        m_DataExecutionPlan = Plan
    End Sub

    ''' <summary>
    ''' NonSerialized on the field and XmlIgnore on its property keep the plan out of both binary
    ''' and XML forms, so a rebuilt schedule has no plan until one is set.
    ''' </summary>
    <NonSerialized()> Private m_DataExecutionPlan As DataExecutionPlan

    ''' <summary>
    ''' The execution plan the schedule belongs to.
    ''' </summary>
    <Browsable(False), XmlIgnore()>
    Public Property DataExecutionPlan As DataExecutionPlan
        Get
            Return m_DataExecutionPlan
        End Get
        Set(value As DataExecutionPlan)
            m_DataExecutionPlan = value
        End Set
    End Property

#End Region

#Region " Class Properties "

    ''' <summary>
    ''' These run-time flags are not stored in the XML, so every rebuilt schedule starts with
    ''' HasExecuted and IsExecuting True and LastRefresh at Date.MinValue; IsScheduleDue reads none
    ''' of them.
    ''' </summary>
    <System.ComponentModel.Browsable(False)>
    <System.Xml.Serialization.XmlIgnore>
    Public Property HasExecuted As Boolean = True
    <System.Xml.Serialization.XmlIgnore>
    <System.ComponentModel.Browsable(False)>
    Public Property LastRefresh As Date
    <System.ComponentModel.Browsable(False)>
    <System.Xml.Serialization.XmlIgnore>
    Public Property IsExecuting As Boolean = True


    ' ---------------------------------------------------------------------------------------------
    ' Scheduling Parameters
    ' ---------------------------------------------------------------------------------------------

    <System.ComponentModel.Category("Data Schedule")>
    <System.ComponentModel.Description("Enables the Data Schedule.")>
    Public Property Enabled As Boolean
        Get
            Return _enabled
        End Get
        Set(value As Boolean)
            _enabled = value
        End Set
    End Property

    <System.ComponentModel.Category("Data Schedule")>
    <System.ComponentModel.Description("The Scheduled Task as either Daily or Run Once.")>
    Public Property Task As ScheduleTasks
        Get
            Return _task
        End Get
        Set(value As ScheduleTasks)
            _task = value
        End Set
    End Property

    ''' <summary>
    ''' Compared as a full date and time; IsScheduleDue is false for any moment before it.
    ''' </summary>
    <System.ComponentModel.Category("Data Schedule")>
    <System.ComponentModel.Description("The Start Time of the Data Schedule.")>
    <System.ComponentModel.DisplayName("Start Time")>
    Public Property StartTime As Date
        Get
            Return _starttime
        End Get
        Set(value As Date)
            _starttime = value
        End Set
    End Property

    <System.ComponentModel.Category("Data Schedule")>
    <System.ComponentModel.DisplayName("End Time Enabled")>
    <System.ComponentModel.Description("Enables an End Time for the Data Schedule.")>
    Public Property EndTimeEnabled As Boolean
        Get
            Return _endtimeenabled
        End Get
        Set(value As Boolean)
            _endtimeenabled = value
        End Set
    End Property

    ''' <summary>
    ''' Applies only while EndTimeEnabled is True; moments after it are then never due.
    ''' </summary>
    <System.ComponentModel.Category("Data Schedule")>
    <System.ComponentModel.DisplayName("End Time")>
    <System.ComponentModel.Description("The End Time of the Data Schedule.")>
    Public Property EndTime As Date
        Get
            Return _endtime
        End Get
        Set(value As Date)
            _endtime = value
        End Set
    End Property

    <System.ComponentModel.Category("Data Schedule")>
    <System.ComponentModel.Description("The Interval of the Data Schedule.")>
    Public Property Interval As ScheduleIntervals
        Get
            Return _interval
        End Get
        Set(value As ScheduleIntervals)
            _interval = value
        End Set
    End Property

    <System.ComponentModel.Category("Data Schedule")>
    <System.ComponentModel.Description("The Period of the Data Schedule.")>
    Public Property [Period] As SchedulePeriods
        Get
            Return _period
        End Get
        Set(value As SchedulePeriods)
            _period = value
        End Set
    End Property

    ''' <summary>
    ''' Only the time of day is used; the date part is ignored by IsScheduleDue.
    ''' </summary>
    <System.ComponentModel.Category("Data Schedule")>
    <System.ComponentModel.DisplayName("Every Time")>
    <System.ComponentModel.Description("The Every Time of the Data Schedule.")>
    Public Property EveryTime As Date
        Get
            Return _every
        End Get
        Set(value As Date)
            _every = value
        End Set
    End Property

    ''' <summary>
    ''' Counts in the unit chosen by Period; zero makes a period schedule due at any check made at
    ''' or after its last run.
    ''' </summary>
    <System.ComponentModel.Category("Data Schedule")>
    <System.ComponentModel.DisplayName("Every Period")>
    <System.ComponentModel.Description("The Every Period of the Data Schedule.")>
    Public Property EveryPeriod As Decimal
        Get
            Return _everyperiod
        End Get
        Set(value As Decimal)
            _everyperiod = value
        End Set
    End Property

    ''' <summary>
    ''' If none of the seven day flags is ticked, a daily schedule may run on any day.
    ''' </summary>
    <System.ComponentModel.Category("Data Schedule")>
    <System.ComponentModel.DisplayName("On Monday")>
    <System.ComponentModel.Description("The Data Schedule will Run On Monday.")>
    Public Property OnMon As Boolean
        Get
            Return _onmon
        End Get
        Set(value As Boolean)
            _onmon = value
        End Set
    End Property

    <System.ComponentModel.Category("Data Schedule")>
    <System.ComponentModel.DisplayName("On Tuesday")>
    <System.ComponentModel.Description("The Data Schedule will Run On Tuesday.")>
    Public Property OnTue As Boolean
        Get
            Return _ontue
        End Get
        Set(value As Boolean)
            _ontue = value
        End Set
    End Property

    <System.ComponentModel.Category("Data Schedule")>
    <System.ComponentModel.DisplayName("On Wednesday")>
    <System.ComponentModel.Description("The Data Schedule will Run On Wednesday.")>
    Public Property OnWed As Boolean
        Get
            Return _onwed
        End Get
        Set(value As Boolean)
            _onwed = value
        End Set
    End Property

    <System.ComponentModel.Category("Data Schedule")>
    <System.ComponentModel.DisplayName("On Thursday")>
    <System.ComponentModel.Description("The Data Schedule will Run On Thursday.")>
    Public Property OnThu As Boolean
        Get
            Return _onthu
        End Get
        Set(value As Boolean)
            _onthu = value
        End Set
    End Property

    <System.ComponentModel.Category("Data Schedule")>
    <System.ComponentModel.DisplayName("On Friday")>
    <System.ComponentModel.Description("The Data Schedule will Run On Friday.")>
    Public Property OnFri As Boolean
        Get
            Return _onfri
        End Get
        Set(value As Boolean)
            _onfri = value
        End Set
    End Property

    <System.ComponentModel.Category("Data Schedule")>
    <System.ComponentModel.DisplayName("On Saturday")>
    <System.ComponentModel.Description("The Data Schedule will Run On Saturday.")>
    Public Property OnSat As Boolean
        Get
            Return _onsat
        End Get
        Set(value As Boolean)
            _onsat = value
        End Set
    End Property

    <System.ComponentModel.Category("Data Schedule")>
    <System.ComponentModel.DisplayName("On Sunday")>
    <System.ComponentModel.Description("The Data Schedule will Run On Sunday.")>
    Public Property OnSun As Boolean
        Get
            Return _onsun
        End Get
        Set(value As Boolean)
            _onsun = value
        End Set
    End Property

    ''' <summary>
    ''' Left at Date.MinValue, a run-once schedule falls back to StartTime as its first due moment.
    ''' </summary>
    <System.ComponentModel.Category("Data Schedule")>
    <System.ComponentModel.DisplayName("Run On")>
    <System.ComponentModel.Description("The Data Schedule Run On the specified Date.")>
    Public Property RunOn As Date
        Get
            Return _runon
        End Get
        Set(value As Date)
            _runon = value
        End Set
    End Property

    <System.ComponentModel.Category("Data Schedule")>
    <System.ComponentModel.DisplayName("Update Views")>
    <System.ComponentModel.Description("Enables or Disables Automatic Updating of User Views.")>
    Public Property UpdateViews As Boolean
        Get
            Return _updateviews
        End Get
        Set(value As Boolean)
            _updateviews = value
        End Set
    End Property

    ''' <summary>
    ''' Read-only only in the property grid; code can still set it, and IsScheduleDue compares
    ''' against it.
    ''' </summary>
    <System.ComponentModel.ReadOnly(True)>
    <System.ComponentModel.Category("Data Schedule")>
    <System.ComponentModel.DisplayName("Last Executed")>
    <System.ComponentModel.Description("The Date the Data Schedule was Last Executed.")>
    Public Property LastExecuted As Date
        Get
            Return _lastexecuted
        End Get
        Set(value As Date)
            _lastexecuted = value
        End Set
    End Property

    <System.ComponentModel.ReadOnly(True)>
    <System.ComponentModel.Category("Data Schedule")>
    <System.ComponentModel.DisplayName("Executed Count")>
    <System.ComponentModel.Description("The Total Number of Executions.")>
    Public Property ExecutedCount As Integer
        Get
            Return _executedcount
        End Get
        Set(value As Integer)
            _executedcount = value
        End Set
    End Property

#End Region

#Region " Class Procedures "

    Public Function IsScheduleDue() As Boolean

        ' Uses Now, the local clock, so StartTime, EndTime and the other times should be local
        ' too.
        Return IsScheduleDue(Now)

    End Function


    Public Function IsScheduleDue(ByVal ondatetime As Date) As Boolean

        ' A disabled schedule is never due; nor is one before its start or after its end.
        If Not Enabled OrElse ondatetime < StartTime Then Return False
        If EndTimeEnabled AndAlso ondatetime > EndTime Then Return False

        ' Run once: due from its Run On date (else its start) until it has run.
        If Task = ScheduleTasks.Schedule_Once Then
            ' For example, StartTime 1 Mar 08:00, RunOn unset, never run: due at 08:00 or later;
            ' once LastExecuted holds any other date it is never due again.
            Return LastExecuted = Date.MinValue AndAlso ondatetime >= If(RunOn = Date.MinValue, StartTime, RunOn)
        End If

        ' Daily: only on the days ticked (every day where none is).
        Dim days As Boolean() = {OnSun, OnMon, OnTue, OnWed, OnThu, OnFri, OnSat}
        ' The array is in DayOfWeek order, Sunday = 0 to Saturday = 6, so DayOfWeek can index it;
        ' with only OnMon ticked, a Tuesday gives days(2) = False and no run.
        If days.Contains(True) AndAlso Not days(ondatetime.DayOfWeek) Then Return False

        If Interval = ScheduleIntervals.Schedule_Period Then
            ' Every X seconds, minutes or hours since it last ran.
            If LastExecuted = Date.MinValue Then Return True
            Dim every As TimeSpan
            ' For example, Minutes with EveryPeriod 15 and LastExecuted 10:00 gives a 15-minute
            ' span, so the schedule is due from 10:15:00 on.
            Select Case [Period]
                Case SchedulePeriods.Schedule_Hours : every = TimeSpan.FromHours(EveryPeriod)
                Case SchedulePeriods.Schedule_Minutes : every = TimeSpan.FromMinutes(EveryPeriod)
                Case Else : every = TimeSpan.FromSeconds(EveryPeriod)
            End Select
            Return ondatetime >= LastExecuted.Add(every)
        End If

        ' At the time of day of Every Time, once a day.
        Dim dueTime As Date = ondatetime.Date.Add(EveryTime.TimeOfDay)
        Return ondatetime >= dueTime AndAlso LastExecuted < dueTime

    End Function


    Public Overrides Function ToString() As String

        Return MyBase.ToString

    End Function

#End Region

End Class


''' <summary>
''' Class Data Schedule Collection.
''' </summary>
<Serializable()> _
<LicenseProvider(GetType(Licensing.L2))> Public Class DataSchedules : Inherits EngineDataCollectionBase(Of DataSchedule)

#Region " Class Constructors "

    Shared Sub New()
        LicenseManager.Validate(GetType(DataSchedules))
    End Sub

#End Region

#Region " Class Procedures "

    ''' <summary>
    ''' Returns False and keeps the current contents when the store fails to load; otherwise it
    ''' replaces them with the store's schedules.
    ''' </summary>
    Public Function LoadAll() As Boolean

        ' The schedules of the data store.
        Dim store As New DataStore
        store.Initialize()
        If Not store.LoadDataSchedules() Then Return False
        ' Clearing only after a successful load means a failed load never leaves the collection
        ' empty.
        Me.Clear()
        Me.AddRange(store.DataSchedules)
        Return True

    End Function

#End Region

End Class
