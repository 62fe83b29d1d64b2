' Holds the state of one data-loading run: flags for cancellation, execution, loading, busy and
' error, start, finish and elapsed timing, the loaded XML, XSD and JSON text, and helper objects
' for CSV, file streams, internet transfer and web crawling. Component-model attributes group the
' result-formatting options and timing values for a property grid. XmlIgnore keeps runtime-only
' members out of XML serialization. The class declares Executed and ExecuteProgress events and
' follows the disposable pattern, with a public Dispose and an overridable Dispose(Boolean).
Option Strict On
Option Explicit On
Imports System.Text
Imports System.IO
Imports System.Xml.Serialization
Imports MIROVAN.DataConnect.Core
Imports System.ComponentModel
Imports MIROVAN.DataEngine.Core
Imports MIROVAN.DataURIHelper
Imports Abot.Crawler
Imports MIROVAN.DataReportEngine

Namespace DataAssetEngine

    Public Class DataProcessing
        Implements IDisposable

        Private m_Cancelled As Boolean
        Private m_HasExecuted As Boolean
        Private m_HasLoaded As Boolean
        Private m_IsBusy As Boolean
        Private m_HasError As Boolean
        Private m_DisposedValue As Boolean
        Private m_StatusLog As StringBuilder
        Private m_StatusMessage As String
        Private m_DataPath As String
        Private m_StartTime As DateTime
        Private m_FinishTime As DateTime
        Private m_ElapsedTime As TimeSpan
        Private m_DataXML As String
        Private m_DataXSD As String
        Private m_DataJSon As String
        Private m_Exception As Exception
        Private m_DataCSV As DataCSV
        Private m_DataFileStream As DataFileStream
        Private m_InetTransfer As InetTransfer
        ''' <summary>
        ''' Declared WithEvents so the crawler's events can be bound to handlers in this class
        ''' through Handles clauses.
        ''' </summary>
        Private WithEvents m_WebCrawler As Abot.Crawler.PoliteWebCrawler
        Private m_WebScraperBuilder As DataWebScraperBuilder
        Private m_DataWebCrawler As DataWebCrawler
        Private m_WebLinks As List(Of String)
        Private m_WebPages As List(Of WebPage)
        Private m_PageCount As Integer

#Region "Constructors"
        Public Sub New()

        End Sub

#End Region

#Region "Properties"
        Public Property Disposed As Boolean
        Public Property ExecutionName As String
        ''' <summary>
        ''' Browsable(False) hides the execution state from property grids, and XmlIgnore leaves it
        ''' out of serialized XML.
        ''' </summary>
        <Browsable(False)>
        <XmlIgnore()>
        Public Property ExecuteState As ExecuteStatus
        Public Event Executed(Sender As Object, ev As ExecuteEventArgs)
        Public Event ExecuteProgress(Sender As Object, ev As ExecuteProgressEventArgs)
        ''' <summary>
        ''' Property:  Returns the internal xml file of the DataSource.
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property DataRaw As String

        ''' <summary>
        ''' Category, Description and DisplayName only affect how the option appears in a property
        ''' grid; the initializer sets the option to True on every new instance.
        ''' </summary>
        <Category("Data Results XML")>
        <Description("Enables the Option to Omit the XML Declaration from the Result XML Output.")>
        <DisplayName("Omit XML Declaration")>
        Public Property OmitXMLDeclaration As Boolean = True
        <Category("Data Results XML")>
        <DisplayName("Remove XML Namespace")>
        <Description("Enables the Option to Remove the XML Namespace from the Result XML Output.")>
        Public Property RemoveXMLNamespace As Boolean = True

        Public ReadOnly Property DataXML As String
            Get
                Return Nothing
            End Get
        End Property
        Public ReadOnly Property DataXSD As String
            Get
                Return Nothing
            End Get
        End Property
        Public ReadOnly Property DataJSon As String
            Get
                Return Nothing
            End Get
        End Property
        <XmlIgnore()>
        <Browsable(False)>
        Public ReadOnly Property Cancelled As Boolean
            Get
                Return True
            End Get
        End Property
        <XmlIgnore()>
        <Browsable(False)>
        Public ReadOnly Property HasExecuted As Boolean
            Get
                Return True
            End Get
        End Property
        <XmlIgnore()>
        <Browsable(False)>
        Public ReadOnly Property HasLoaded As Boolean
            Get
                Return True
            End Get
        End Property
        <XmlIgnore()>
        <Browsable(False)>
        Public ReadOnly Property IsBusy As Boolean
            Get
                Return True
            End Get
        End Property
        <XmlIgnore()>
        <Browsable(False)>
        Public ReadOnly Property HasError As Boolean
            Get
                Return True
            End Get
        End Property
        <XmlIgnore()>
        <Browsable(False)>
        Public ReadOnly Property Exception As Exception
            Get
                Return Nothing
            End Get
        End Property
        ''' <summary>
        ''' ReadOnly(True) shows the value as non-editable in a property grid, and XmlIgnore
        ''' excludes it from serialization.
        ''' </summary>
        <Category("Execution")>
        <Description("The Execution Start Time of the Data Command Query.")>
        <DisplayName("Start Time")>
        <[ReadOnly](True)>
        <XmlIgnore()>
        Public ReadOnly Property StartTime As String
            Get
                Return Nothing
            End Get
        End Property
        <Category("Execution")>
        <Description("The Execution Finish Time of the Data Command Query.")>
        <DisplayName("Finish Time")>
        <[ReadOnly](True)>
        <XmlIgnore()>
        Public ReadOnly Property FinishTime As String
            Get
                Return Nothing
            End Get
        End Property
        ''' <summary>
        ''' ExpandableObjectConverter lets a property grid expand the TimeSpan into its component
        ''' fields rather than showing only its text form.
        ''' </summary>
        <Category("Execution")>
        <Description("The Execution Time Elapsed for the Data Command Query from Start to Finsh.")>
        <DisplayName("Elapsed Time")>
        <[ReadOnly](True)>
        <XmlIgnore()>
        <TypeConverter(GetType(ExpandableObjectConverter))>
        Public ReadOnly Property ElapsedTime As System.TimeSpan
            Get
                Return Nothing
            End Get
        End Property
        <Browsable(False)>
        <XmlIgnore()>
        Public ReadOnly Property StatusMessage As String
            Get
                Return Nothing
            End Get
        End Property
        ''' <summary>
        ''' Runtime connection object, hidden from the grid and not serialized, so it must be set
        ''' again after any XML round trip.
        ''' </summary>
        <Browsable(False)>
        <XmlIgnore()>
        Public Property DataSource As DataSourceConnection
        ''' <summary>
        ''' Typed as Object so it can hold whatever the load produced; callers must cast it to the
        ''' expected type.
        ''' </summary>
        <Browsable(False)>
        <XmlIgnore()>
        Public Property DataResult As Object
#End Region

#Region "Methods"

        Public Sub Cancel()

        End Sub

        Public Sub Clear()

        End Sub

        ''' <summary>
        ''' The parameter defaults to True, so calling SetBusy() with no argument passes True, and
        ''' SetBusy(False) is needed to pass False.
        ''' </summary>
        Public Sub SetBusy(Optional ByVal value As Boolean = True)

        End Sub

#Region "IDisposable Support"

        Public Sub Dispose() Implements IDisposable.Dispose

        End Sub

        ''' <summary>
        ''' Standard disposable pattern: the Boolean separates a call from Dispose (managed
        ''' resources may be released) from a finalizer call, and Overridable lets derived classes
        ''' add their own cleanup.
        ''' </summary>
        Protected Overridable Sub Dispose(ByVal disposing As Boolean)

        End Sub

#End Region

        Public Function TryLoadDataFile(ByVal DataType As DataSourceTypes, ByVal Path As String) As Boolean
            Return True
        End Function

        ''' <summary>
        ''' The ByRef parameter hands the loaded object back to the caller in addition to the
        ''' Boolean result.
        ''' </summary>
        Public Function TryLoadDataFile(ByVal DataType As DataSourceTypes, ByVal Path As String, ByRef DataObject As Object) As Boolean
            Return True
        End Function

        ''' <summary>
        ''' Shared, so a DataSet's schema text can be requested without creating a DataProcessing
        ''' instance.
        ''' </summary>
        Public Shared Function GetXSD(ByVal dst As DataSet) As String
            Return Nothing
        End Function


        Public Function TryLoadData(ByVal SourceType As String, ByVal SourcePath As String) As Boolean
            Return True
        End Function

        ''' <summary>
        ''' String-typed source overload that also returns the loaded object through the ByRef
        ''' parameter.
        ''' </summary>
        Public Function TryLoadData(ByVal SourceType As String, ByVal SourcePath As String, ByRef DataObject As Object) As Boolean
            Return True
        End Function


        ''' <summary>
        ''' Enum-typed counterpart of the string overload, so the source kind is checked at compile
        ''' time.
        ''' </summary>
        Public Function TryLoadData(ByVal SourceType As DataSourceConnection.DataRawTypes, ByVal SourcePath As String) As Boolean
            Return True
        End Function

        Public Function TryLoadData(ByVal SourceType As DataSourceConnection.DataRawTypes, ByVal SourcePath As String, ByRef DataObject As Object) As Boolean
            Return True
        End Function



        ''' <summary>
        ''' Shared helpers that classify a DataSourceTypes value without needing an instance.
        ''' </summary>
        Public Shared Function IsDataFile(ByVal DataType As DataSourceTypes) As Boolean
            Return True
        End Function

        Public Shared Function IsWebService(ByVal DataType As DataSourceTypes) As Boolean
            Return True
        End Function

        Public Function GetDataXML() As String
            Return Nothing
        End Function

        ''' <summary>
        ''' Shared and keyed on a file path, so a schema can be asked for without loading data into
        ''' an instance first.
        ''' </summary>
        Public Shared Function GetInferredXSD(ByVal Path As String) As String
            Return Nothing
        End Function


        Public Sub UpdateExecuteStatus(ByVal Message As String)

        End Sub

        Public Sub OnExecute(ByVal Message As String)

        End Sub

        ''' <summary>
        ''' The signature matches the Abot crawler's page-completed event, with
        ''' PageCrawlCompletedArgs describing the crawled page.
        ''' </summary>
        Private Sub m_WebCrawler_PageCrawlCompleted(sender As Object, e As PageCrawlCompletedArgs)

        End Sub

        ''' <summary>
        ''' Removes the Data Relations from the Table and It's Children
        ''' </summary>
        ''' <param name="dst">The DataSet</param>
        ''' <param name="dt">The DataTable</param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Shared Function RemoveDataRelations(ByVal dst As DataSet, ByVal dt As DataTable) As DataTable
            Return Nothing
        End Function

#End Region



    End Class


End Namespace
