Imports System.ComponentModel
Imports System.Drawing.Design
Imports System.Management
Imports System.Text
Imports System.Web
Imports System.Xml
Imports System.Xml.Serialization

Imports Abot.Core
Imports Abot.Crawler
Imports Abot.Poco
Imports Abot.Util
Imports ClosedXML.Excel
Imports ExcelDataReader
Imports HtmlAgilityPack

Imports MIROVAN.Common
Imports MIROVAN.DataConnect.Core
Imports MIROVAN.DataEngine.Core
Imports MIROVAN.DataReportEngine
Imports MIROVAN.DataURIHelper
Imports DataSourceTypes = MIROVAN.DataEngine.Core.DataSourceTypes
Imports DataCSV = MIROVAN.DataEngine.Core.DataCSV
Imports InetTransfer = MIROVAN.DataEngine.Core.InetTransfer

''' <summary>
''' This Class Abstraction is at the Core of the Project for 
''' a Base Data Processing System to be used while Executing
''' Data Repository Items. These Execution Items require that
''' this Class be implemented in some way.
''' </summary>
Public Class DataProcessing
    Implements IDisposable

    ''' <summary>
    ''' Tracks disposal for the public Disposed property. It is False until set, so a new
    ''' instance reads as not disposed.
    ''' </summary>
    Private m_Disposed As Boolean

#Region "Class Fields"

    Private m_Cancelled As Boolean
    Private m_HasExecuted As Boolean
    Private m_HasLoaded As Boolean
    Private m_IsBusy As Boolean
    Private m_HasError As Boolean

    Private m_Status As System.Text.StringBuilder
    Private m_ExecutionName As String
    Private m_ExecuteStatusMessage As String
    Private m_ExecuteStartTime As Date
    Private m_ExecuteFinishTime As Date
    Private m_ExecuteElapsedTime As TimeSpan
    Private m_ConnectionInfo As DataSourceConnection
    Private m_DataResultRaw As Object
    Private m_ExecutionOrigin As String
    Private m_ExecuteDataRaw As String   ' Fixed Raw Data Retrieved
    Private m_ExecuteDataXmlCustom As String
    Private m_OmitXMLDeclaration As Boolean
    Private m_RemoveXMLNamespace As Boolean
    Private m_ExecuteException As Exception
    Private m_CSV As DataCSV
    Private m_FileStream As DataFileStream
    Private m_InetTransfer As InetTransfer

#End Region

#Region "Initialization" 'DataProcessor

    Private WithEvents m_WebCrawler As PoliteWebCrawler
    Private m_WebScraperBuilder As DataWebScraperBuilder
    Private m_DataWebCrawler As DataWebCrawler
    Private m_PageUrls As List(Of String)
    Private m_PageSiteMapOut As List(Of WebPage)
    Private m_CrawlPageCount As Integer
    Private m_CrawlCompleted As Boolean
    Private m_CrawlRootUri As String

#End Region

#Region "New and Init"

    ''' <summary>
    ''' The status builder and DataSource start as new objects, so DataSource is not Nothing
    ''' unless a caller assigns Nothing. Busy and error flags start False.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        m_Status = New System.Text.StringBuilder
        m_ConnectionInfo = New DataSourceConnection

        m_IsBusy = False
        m_HasError = False
    End Sub

#End Region

#Region "  Properties "

    Public Property Disposed As Boolean
        Get
            Return (m_Disposed)
        End Get
        Set(ByVal value As Boolean)
            m_Disposed = value
        End Set
    End Property

#End Region

#Region "  DataProcessor  "

    Public Property ExecutionName As String
        Get
            Return m_ExecutionName
        End Get
        Set(ByVal value As String)
            m_ExecutionName = value
        End Set
    End Property

    <Browsable(False)>
    <XmlIgnore>
    Public Property ExecuteState As ExecuteStatus

    Public Event Executed(ByVal Sender As Object, ByVal e As ExecutedEventArgs)

    Public Event ExecuteProgress(ByVal Sender As Object, ByVal e As ExecuteProgressEventArgs)

    Public Property DataRaw As String

    <Description("Enables the Option to Omit the XML Declaration from the Result XML Output.")>
    <Category("Data Results XML")>
    <DisplayName("Omit XML Declaration")>
    Public Property OmitXMLDeclaration As Boolean
        Get
            Return m_OmitXMLDeclaration
        End Get
        Set(ByVal value As Boolean)
            m_OmitXMLDeclaration = value
        End Set
    End Property

    <Description("Enables the Option to Remove the XML Namespace from the Result XML Output.")>
    <Category("Data Results XML")>
    <DisplayName("Remove XML Namespace")>
    Public Property RemoveXMLNamespace As Boolean
        Get
            Return m_RemoveXMLNamespace
        End Get
        Set(ByVal value As Boolean)
            m_RemoveXMLNamespace = value
        End Set
    End Property

    Public ReadOnly Property DataXML As String
        Get
            Dim _NewLineDeclaration = If(OmitXMLDeclaration Or (DataResult Is Nothing), String.Empty, ControlChars.NewLine)
            Dim _NewLineRootElementConcat = If(OmitXMLDeclaration Or (DataResult Is Nothing), String.Empty, ControlChars.NewLine)

            Return "0"
        End Get
    End Property

    Public ReadOnly Property DataXSD As String
        Get
            Return "0"
        End Get
    End Property

    Public ReadOnly Property DataJSon As String
        Get
            Return "0"
        End Get
    End Property

    <Browsable(False)> <XmlIgnore>
    Public ReadOnly Property Cancelled As Boolean
        Get
            Return True
        End Get
    End Property

    <Browsable(False)> <XmlIgnore>
    Public ReadOnly Property HasExecuted As Boolean
        Get
            ' True only when the executed flag is set and the state is Completed. Any later
            ' state change, such as Clear setting Ready, makes this False without touching the
            ' flag.
            Return (m_HasExecuted AndAlso ExecuteState = ExecuteStatus.Completed)
        End Get
    End Property

    <Browsable(False)> <XmlIgnore>
    Public ReadOnly Property HasLoaded As Boolean
        Get
            ' Same rule as HasExecuted: the loaded flag counts only while the state is
            ' Completed.
            Return (m_HasLoaded AndAlso ExecuteState = ExecuteStatus.Completed)
        End Get
    End Property

    <Browsable(False)> <XmlIgnore>
    Public ReadOnly Property IsBusy As Boolean
        Get
            Return (m_IsBusy)
        End Get
    End Property

    <Browsable(False)> <XmlIgnore>
    Public ReadOnly Property HasError As Boolean
        Get
            Return (m_HasError)
        End Get
    End Property

    <Browsable(False)> <XmlIgnore>
    Public ReadOnly Property Exception As Exception
        Get
            Return (m_ExecuteException)
        End Get
    End Property

    <Category("Execution")>
    <DisplayName("Start Time")>
    <Description("The Execution Start Time of the Data Command Query.")>
    <XmlIgnore>
    <[ReadOnly](True)>
    Public ReadOnly Property StartTime As String
        Get
            ' An unset Date equals Nothing, so a start time that was never set, or one reset
            ' by Clear, returns "". The time is shown only while starting or after a completed
            ' run, and CStr formats it with the current culture.
            If Not (m_ExecuteStartTime = Nothing) AndAlso (HasExecuted OrElse ExecuteState = ExecuteStatus.Starting) Then
                Return CStr(m_ExecuteStartTime)
            End If

            Return ""
        End Get
    End Property

    <Category("Execution")>
    <DisplayName("Finish Time")>
    <Description("The Execution Finish Time of the Data Command Query.")>
    <XmlIgnore>
    <[ReadOnly](True)>
    Public ReadOnly Property FinishTime As String
        Get
            ' HasExecuted already requires Completed, so in practice the finish time is shown
            ' only when it is set and the state is Completed.
            If Not (m_ExecuteFinishTime = Nothing) AndAlso
               (HasExecuted OrElse ExecuteState = ExecuteStatus.Completed) Then

                Return CStr(m_ExecuteFinishTime)
            End If

            Return ""
        End Get
    End Property

    <Category("Execution")>
    <DisplayName("Elapsed Time")>
    <Description("The Execution Time Elapsed for the Data Command Query from Start to Finsh.")>
    <XmlIgnore>
    <[ReadOnly](True)>
    <TypeConverter(GetType(ExpandableObjectConverter))>
    Public ReadOnly Property ElapsedTime As TimeSpan
        Get
            ' After a completed run this is finish minus start. For example, 10:00:00 to
            ' 10:00:05 gives 00:00:05. In every other case it returns the stored
            ' m_ExecuteElapsedTime.
            Return If((Not (m_ExecuteFinishTime = Nothing) AndAlso HasExecuted),
                      ((m_ExecuteFinishTime) - (m_ExecuteStartTime)),
                      m_ExecuteElapsedTime)
        End Get
    End Property

    <Browsable(False)> <XmlIgnore>
    Public ReadOnly Property StatusMessage As String
        Get
            Dim _Status As New System.Text.StringBuilder
            Dim _ExecutionStateString = ExecuteState.ToString

            If (ExecuteState = ExecuteStatus.Completed) Then _
                If (HasError) Then _ExecutionStateString = "CompletedError"

            ' A set status message takes priority and gets "..." appended, so "Loading"
            ' becomes "Loading...". Otherwise the fixed ready text is returned.
            If Not (String.IsNullOrEmpty(m_ExecuteStatusMessage)) Then
                Return m_ExecuteStatusMessage & "..."
            End If

            _Status.Append("Data Asset Ready..")
            Return _Status.ToString
        End Get
    End Property

    <Browsable(False)> <XmlIgnore>
    Public Property DataSource As DataSourceConnection
        Get
            Return m_ConnectionInfo
        End Get
        Set(ByVal value As DataSourceConnection)
            m_ConnectionInfo = value
        End Set
    End Property

    <Browsable(False)> <XmlIgnore>
    Public Property DataResult As Object
        Get
            Return m_DataResultRaw
        End Get
        Set(ByVal value As Object)
            m_DataResultRaw = value
        End Set
    End Property

#End Region

#Region "  Methods : DataProcessor "

    Public Sub Cancel()
        Return
    End Sub

    Public Sub Clear()
        ' ElapsedTime is read here, before the start and finish times are reset below. Once
        ' they are cleared, ElapsedTime can only return the stored value.
        If Not (HasExecuted) OrElse (ExecuteState = ExecuteStatus.Error) Then
            m_ExecuteElapsedTime = New TimeSpan(ElapsedTime.Ticks)
        End If
        ' Resetting to Nothing makes StartTime and FinishTime return "" until new times are
        ' set.
        m_ExecuteStartTime = Nothing
        m_ExecuteFinishTime = Nothing

        ' Ready is not Completed, so HasExecuted and HasLoaded report False from here on.
        ExecuteState = ExecuteStatus.Ready
    End Sub

    Public Sub SetBusy(Optional ByVal Busy As Boolean = True)
    End Sub

#Region "Dispose "

    Public Sub Dispose() Implements System.IDisposable.Dispose
        Return
    End Sub

    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
    End Sub

#End Region

#End Region

#Region "  Methods : DataProcessing  "

    Public Function TryLoadDataFile(ByVal DataSourceType As DataSourceTypes, ByVal DataSourceURI As String) As Boolean
        ' A typed Nothing local is passed ByRef to the full overload. Callers of this form
        ' never see the connection it returns.
        Dim _DataSourceConnection = DirectCast(Nothing, Object)

        Return (TryLoadDataFile(DataSourceType, DataSourceURI, _DataSourceConnection))
    End Function

    Public Function TryLoadDataFile(ByVal DataSourceType As DataSourceTypes, ByVal DataSourceURI As String,
                                    ByRef DataSourceConnection As Object) As Boolean
        Dim _DataImportBase = DataImportBase.NewDataImportBase(DataSourceType, DataSourceURI)

        Return True
    End Function

#Region "Data Repositoy Functions "

    Public Shared Function GetXSD(ByVal ds As DataSet) As String
        Try
            ' An empty DataSetName is replaced with "DataSet1" so the XML has a named root
            ' element. This renames the caller's DataSet in place.
            ds.DataSetName = If(ds.DataSetName.Length = 0, "DataSet1", ds.DataSetName)
            Dim _XMLInput As String = ds.GetXml


            Return ""

        Catch ex As Exception
            Return Nothing
        End Try
    End Function

#End Region

#End Region

#Region "  Methods : DataSourceHandlers - Load & Execute  "

    Public Function TryLoadData(ByVal DataSourceURI As String, ByVal DataCommandText As String) As Boolean
        ' Same pattern as the file overload: a throwaway local receives the ByRef connection.
        Dim _DataSourceConnection = DirectCast(Nothing, Object)

        Return (TryLoadData(DataSourceURI, DataCommandText, _DataSourceConnection))
    End Function

    Public Function TryLoadData(ByVal DataSourceURI As String, ByVal DataCommandText As String,
                                ByRef DataSourceConnection As Object) As Boolean
        Return True
    End Function

    Public Function TryLoadData(ByVal DataSourceType As DataSourceConnection.DataRawTypes, ByVal DataSourceURI As String) As Boolean
        ' Same pattern for the raw-type overload: the connection output is discarded.
        Dim _DataSourceConnection = DirectCast(Nothing, Object)

        Return (TryLoadData(DataSourceType, DataSourceURI, _DataSourceConnection))
    End Function

    Public Function TryLoadData(ByVal DataSourceType As DataSourceConnection.DataRawTypes, ByVal DataSourceURI As String,
                                ByRef DataSourceConnection As Object) As Boolean
        Return True
    End Function

#End Region

#Region "  DataSources"

    Public Shared Function IsDataFile(ByVal DataSourceType As DataSourceTypes) As Boolean

        Return True

    End Function

    Public Shared Function IsWebService(ByVal DataSourceType As DataSourceTypes) As Boolean

        Return True

    End Function

#End Region

#Region "  Data Point XSD Methods  "

    Public Function GetDataXML() As String
        Return Nothing
    End Function

    Public Shared Function GetInferredXSD(ByVal xml As String) As String
        Return ("TODO Inferred XSD implement")
    End Function

    Public Sub UpdateExecuteStatus(ByVal ExecutionName As String)
    End Sub

#End Region

#Region "  Execution  "

    Public Sub OnExecute(ByVal DataCommandText As String)
    End Sub

    Private Sub m_WebCrawler_PageCrawlCompleted(ByVal Sender As Object, ByVal e As PageCrawlCompletedArgs)
    End Sub

    ''' <summary>
    ''' Works on a copy, so the DataTable passed in keeps its original relation settings.
    ''' </summary>
    Public Shared Function RemoveDataRelations(ByVal DataSet As DataSet, ByVal DataTable As DataTable) As DataTable

        Dim _OutputDataFormatTable As DataTable = DirectCast(DataTable.Copy, DataTable)

        ' Each relation is looked up by name in the copy and set to non-nested. When the table
        ' is written as XML, child rows then appear as separate elements instead of nested
        ' inside their parent rows.
        For Each _DataRelation In DataSet.Relations
            _OutputDataFormatTable.ChildRelations(_DataRelation.RelationName).Nested = False
        Next

        Return _OutputDataFormatTable

    End Function

#End Region

End Class
