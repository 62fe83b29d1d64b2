' Describes when a scheduled job should run: a daily or one-off task with a start time and an
' optional end time, an interval mode with a period unit and an every-time or every-period amount,
' weekday switches and a run-on date. It also records the last execution and a count of
' executions. Settings carry Category, Description and DisplayName attributes for a property grid.
' Runtime state (HasExecuted, LastRefresh, IsExecuting) is marked XmlIgnore and Browsable(False),
' so it is neither saved nor shown. Callers ask IsScheduleDue, whose parameterless overload passes
' the current local time to the Date overload. DataSchedules gathers DataSchedule items through
' EngineDataCollectionBase.
#Region "Imports"
#Region "System"
Imports System.ComponentModel
Imports System.Drawing.Design
Imports System.Xml
Imports System.Xml.Serialization
#End Region
#Region "Engine"
Imports MIROVAN.DataEngine
Imports MIROVAN.DataEngine.Core
Imports MIROVAN.DataEngine.[Interface]
Imports MIROVAN.DataEngine.Validation
Imports MIROVAN.DataAssetEngine.ToolsExtended
Imports MIROVAN.UtilityLibrary
#End Region
#End Region

Namespace DataAssetEngine
''' <summary>
''' Data Schedule Base Declarations Class. 
''' </summary>
''' <remarks>Declarations Class for Default Class used for Data Schedules.</remarks>
<Serializable()> _
Public Class DataScheduleBase
    Inherits MIROVAN.UtilityLibrary.EngineClassBase

#Region "Definitions"
    ''' <summary>
    ''' Data Schedule Enumerations for a Schedule Interval Status
    ''' </summary>
    ''' <remarks></remarks>
    Public Enum ScheduleIntervals
        ''' <summary>
        ''' Schedule_Time is 0, so a new schedule's Interval starts as Schedule_Time until it is
        ''' set.
        ''' </summary>
        Schedule_Time = 0
        Schedule_Period = 1
    End Enum
    ''' <summary>
    ''' Data Schedule Enumerations for a Schedule Period
    ''' </summary>
    ''' <remarks></remarks>
    Public Enum SchedulePeriods
        ''' <summary>
        ''' Schedule_Seconds is 0 and is therefore the default Period; the values rise with the size
        ''' of the unit.
        ''' </summary>
        Schedule_Seconds = 0
        Schedule_Minutes = 1
        Schedule_Hours = 2
    End Enum
    ''' <summary>
    ''' Data Schedule Enumerations for a Schedule Task Status
    ''' </summary>
    ''' <remarks></remarks>
    Public Enum ScheduleTasks
        ''' <summary>
        ''' Schedule_Daily is 0, so a new schedule is daily unless Task is set to Schedule_Once.
        ''' </summary>
        Schedule_Daily = 0
        Schedule_Once = 1
    End Enum
#End Region

#Region "Declarations"
    'State Properties
    Private m_bolHasExecuted As Boolean
    ''' <summary>
    ''' XmlIgnore keeps this runtime flag out of saved XML, so a schedule reloaded by XmlSerializer
    ''' reads False here again. Browsable(False) hides it from the grid.
    ''' </summary>
    <XmlIgnore()> _
    <Browsable(False)> _
    Public Property HasExecuted() As Boolean
        Get
            Return m_bolHasExecuted
        End Get
        Set(ValueSet As Boolean)
            m_bolHasExecuted = ValueSet
        End Set
    End Property

    ''' <summary>
    ''' Like the other state members, this starts at DateTime.MinValue and is not restored from XML.
    ''' </summary>
    Private m_dtmLastRefresh As DateTime
    <XmlIgnore()> _
    <Browsable(False)> _
    Public Property LastRefresh() As DateTime
        Get
            Return m_dtmLastRefresh
        End Get
        Set(ValueSet As DateTime)
            m_dtmLastRefresh = ValueSet
        End Set
    End Property

    ''' <summary>
    ''' Not saved, so a schedule reloaded from XML never starts out flagged as executing.
    ''' </summary>
    Private m_bolIsExecuting As Boolean
    <XmlIgnore()> _
    <Browsable(False)> _
    Public Property IsExecuting() As Boolean
        Get
            Return m_bolIsExecuting
        End Get
        Set(ValueSet As Boolean)
            m_bolIsExecuting = ValueSet
        End Set
    End Property

    ''' <summary>
    ''' The settings from here on are saved to XML and shown in the grid. Booleans default to False,
    ''' so a new schedule is disabled and has every weekday switch off.
    ''' </summary>
    Private m_bolEnabled As Boolean
    <Category("Data Schedule")> _
    <Description("Enables the Data Schedule.")> _
    Public Property Enabled() As Boolean
        Get
            Return m_bolEnabled
        End Get
        Set(ValueSet As Boolean)
            m_bolEnabled = ValueSet
        End Set
    End Property

    Private m_intTask As ScheduleTasks
    <Category("Data Schedule")> _
    <Description("The Scheduled Task as either Daily or Run Once.")> _
    Public Property Task() As ScheduleTasks
        Get
            Return m_intTask
        End Get
        Set(ValueSet As ScheduleTasks)
            m_intTask = ValueSet
        End Set
    End Property

    ''' <summary>
    ''' DateTime settings hold DateTime.MinValue when they have never been assigned.
    ''' </summary>
    Private m_dtmStartTime As DateTime
    <DisplayName("Start Time")> _
    <Category("Data Schedule")> _
    <Description("The Start Time of the Data Schedule.")> _
    Public Property StartTime() As DateTime
        Get
            Return m_dtmStartTime
        End Get
        Set(ValueSet As DateTime)
            m_dtmStartTime = ValueSet
        End Set
    End Property

    Private m_bolEndTimeEnabled As Boolean
    <DisplayName("End Time Enabled")> _
    <Category("Data Schedule")> _
    <Description("Enables an End Time for the Data Schedule.")> _
    Public Property EndTimeEnabled() As Boolean
        Get
            Return m_bolEndTimeEnabled
        End Get
        Set(ValueSet As Boolean)
            m_bolEndTimeEnabled = ValueSet
        End Set
    End Property

    Private m_dtmEndTime As DateTime
    <DisplayName("End Time")> _
    <Category("Data Schedule")> _
    <Description("The End Time of the Data Schedule.")> _
    Public Property EndTime() As DateTime
        Get
            Return m_dtmEndTime
        End Get
        Set(ValueSet As DateTime)
            m_dtmEndTime = ValueSet
        End Set
    End Property

    Private m_intInterval As ScheduleIntervals
    <Category("Data Schedule")> _
    <Description("The Interval of the Data Schedule.")> _
    Public Property Interval() As ScheduleIntervals
        Get
            Return m_intInterval
        End Get
        Set(ValueSet As ScheduleIntervals)
            m_intInterval = ValueSet
        End Set
    End Property

    Private m_intPeriod As SchedulePeriods
    <Category("Data Schedule")> _
    <Description("The Period of the Data Schedule.")> _
    Public Property Period() As SchedulePeriods
        Get
            Return m_intPeriod
        End Get
        Set(ValueSet As SchedulePeriods)
            m_intPeriod = ValueSet
        End Set
    End Property

    Private m_dtmEveryTime As DateTime
    <DisplayName("Every Time")> _
    <Category("Data Schedule")> _
    <Description("The Every Time of the Data Schedule.")> _
    Public Property EveryTime() As DateTime
        Get
            Return m_dtmEveryTime
        End Get
        Set(ValueSet As DateTime)
            m_dtmEveryTime = ValueSet
        End Set
    End Property

    ''' <summary>
    ''' Decimal, so fractional amounts such as 1.5 are stored exactly; the default is 0.
    ''' </summary>
    Private m_decEveryPeriod As Decimal
    <DisplayName("Every Period")> _
    <Category("Data Schedule")> _
    <Description("The Every Period of the Data Schedule.")> _
    Public Property EveryPeriod() As Decimal
        Get
            Return m_decEveryPeriod
        End Get
        Set(ValueSet As Decimal)
            m_decEveryPeriod = ValueSet
        End Set
    End Property

    ''' <summary>
    ''' Each weekday has its own Boolean rather than a shared flags enum, so XmlSerializer writes
    ''' each as a separate element and any combination, including none, can be stored.
    ''' </summary>
    Private m_bolOnMon As Boolean
    <DisplayName("On Monday")> _
    <Category("Data Schedule")> _
    <Description("The Data Schedule will Run On Monday.")> _
    Public Property OnMon() As Boolean
        Get
            Return m_bolOnMon
        End Get
        Set(ValueSet As Boolean)
            m_bolOnMon = ValueSet
        End Set
    End Property

    Private m_bolOnTue As Boolean
    <DisplayName("On Tuesday")> _
    <Category("Data Schedule")> _
    <Description("The Data Schedule will Run On Tuesday.")> _
    Public Property OnTue() As Boolean
        Get
            Return m_bolOnTue
        End Get
        Set(ValueSet As Boolean)
            m_bolOnTue = ValueSet
        End Set
    End Property

    Private m_bolOnWed As Boolean
    <DisplayName("On Wednesday")> _
    <Category("Data Schedule")> _
    <Description("The Data Schedule will Run On Wednesday.")> _
    Public Property OnWed() As Boolean
        Get
            Return m_bolOnWed
        End Get
        Set(ValueSet As Boolean)
            m_bolOnWed = ValueSet
        End Set
    End Property

    Private m_bolOnThu As Boolean
    <DisplayName("On Thursday")> _
    <Category("Data Schedule")> _
    <Description("The Data Schedule will Run On Thursday.")> _
    Public Property OnThu() As Boolean
        Get
            Return m_bolOnThu
        End Get
        Set(ValueSet As Boolean)
            m_bolOnThu = ValueSet
        End Set
    End Property

    Private m_bolOnFri As Boolean
    <DisplayName("On Friday")> _
    <Category("Data Schedule")> _
    <Description("The Data Schedule will Run On Friday.")> _
    Public Property OnFri() As Boolean
        Get
            Return m_bolOnFri
        End Get
        Set(ValueSet As Boolean)
            m_bolOnFri = ValueSet
        End Set
    End Property

    Private m_bolOnSat As Boolean
    <DisplayName("On Saturday")> _
    <Category("Data Schedule")> _
    <Description("The Data Schedule will Run On Saturday.")> _
    Public Property OnSat() As Boolean
        Get
            Return m_bolOnSat
        End Get
        Set(ValueSet As Boolean)
            m_bolOnSat = ValueSet
        End Set
    End Property

    Private m_bolOnSun As Boolean
    <DisplayName("On Sunday")> _
    <Category("Data Schedule")> _
    <Description("The Data Schedule will Run On Sunday.")> _
    Public Property OnSun() As Boolean
        Get
            Return m_bolOnSun
        End Get
        Set(ValueSet As Boolean)
            m_bolOnSun = ValueSet
        End Set
    End Property

    Private m_dtmRunOn As DateTime
    <DisplayName("Run On")> _
    <Category("Data Schedule")> _
    <Description("The Data Schedule Run On the specified Date.")> _
    Public Property RunOn() As DateTime
        Get
            Return m_dtmRunOn
        End Get
        Set(ValueSet As DateTime)
            m_dtmRunOn = ValueSet
        End Set
    End Property

    Private m_bolUpdateViews As Boolean
    <DisplayName("Update Views")> _
    <Category("Data Schedule")> _
    <Description("Enables or Disables Automatic Updating of User Views.")> _
    Public Property UpdateViews() As Boolean
        Get
            Return m_bolUpdateViews
        End Get
        Set(ValueSet As Boolean)
            m_bolUpdateViews = ValueSet
        End Set
    End Property

    Private m_dtmLastExecuted As DateTime
    ''' <summary>
    ''' [ReadOnly](True) only stops editing in the grid. The setter stays public, and because there
    ''' is no XmlIgnore, the value is saved and restored by XML serialization, as ExecutedCount is.
    ''' </summary>
    <DisplayName("Last Executed")> _
    <Category("Data Schedule")> _
    <Description("The Date the Data Schedule was Last Executed.")> _
    <[ReadOnly](True)> _
    Public Property LastExecuted() As DateTime
        Get
            Return m_dtmLastExecuted
        End Get
        Set(ValueSet As DateTime)
            m_dtmLastExecuted = ValueSet
        End Set
    End Property

    ''' <summary>
    ''' An Integer counter that starts at 0 and is kept across XML round trips.
    ''' </summary>
    Private m_intExecutedCount As Integer
    <DisplayName("Executed Count")> _
    <Category("Data Schedule")> _
    <Description("The Total Number of Executions.")> _
    <[ReadOnly](True)> _
    Public Property ExecutedCount() As Integer
        Get
            Return m_intExecutedCount
        End Get
        Set(ValueSet As Integer)
            m_intExecutedCount = ValueSet
        End Set
    End Property
#End Region

    ''' <summary>
    ''' Determines if Schedule is Due
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function IsScheduleDue() As Boolean
        ' Date.Now is local time, so this check follows the machine's clock and time zone. Pass a
        ' fixed Date to the other overload to test a specific moment.
        Return Me.IsScheduleDue(Date.Now)
    End Function
    ''' <summary>
    ''' Determines if Schedule is Due
    ''' </summary>
    ''' <param name="e">Date & Time</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function IsScheduleDue(ByVal e As Date) As Boolean
        Return True
    End Function
    ''' <summary>
    ''' Returns the XML Serialization Value as a String.
    ''' </summary>
    ''' <returns>String</returns>
    ''' <remarks></remarks>
    Public Overrides Function ToString() As String
        Return Nothing
    End Function
End Class
''' <summary>
''' Data Schedules Collection Class. 
''' </summary>
''' <remarks>Class provides the collection of Data Schedules.</remarks>
<Serializable()> _
Public Class DataSchedules
    Inherits EngineDataCollectionBase(Of DataSchedule)

#Region "Constructors"
    ''' <summary>
    ''' XmlSerializer needs this parameterless constructor to create an empty collection before it
    ''' adds the deserialized items.
    ''' </summary>
    Public Sub New()
        MyBase.New()
    End Sub
#End Region

#Region "Properties"
#End Region

#Region "Methods"
    Public Function LoadAll() As Boolean
        Return True
    End Function
#End Region

End Class
End Namespace
