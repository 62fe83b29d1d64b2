' Loads data into a DataSet from a file, a directory, a web service address or scraped web pages,
' and reports the run through flags, state, times and a status message. TryLoadDataFile does the
' work. It resets all state from the previous run, reads the source by its type and turns text
' columns that hold only numbers into number columns, then marks the run Completed or Error. The
' TryLoadData overloads pick the type from a file extension or a raw type and call
' TryLoadDataFile; the first of them may then apply a command to the loaded set. The result is
' read back through DataResult, DataXML, DataXSD or DataJSon.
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
    ''' Backs the Disposed property and is changed only through it.
    ''' </summary>
    Private m_Disposed As Boolean

#Region "Class Fields"

    ''' <summary>
    ''' Set by Cancel and reset to False at the start of each file load; read back through
    ''' Cancelled.
    ''' </summary>
    Private m_Cancelled As Boolean
    ''' <summary>
    ''' Set only after a successful load. HasExecuted also needs the Completed state, so Clear or a
    ''' failed command makes HasExecuted read False while this flag stays True.
    ''' </summary>
    Private m_HasExecuted As Boolean
    ''' <summary>
    ''' Set only after a successful load, and read through HasLoaded under the same Completed rule
    ''' as m_HasExecuted.
    ''' </summary>
    Private m_HasLoaded As Boolean
    Private m_IsBusy As Boolean
    ''' <summary>
    ''' Set by a failed file load or a failed command, and cleared at the start of each file load.
    ''' </summary>
    Private m_HasError As Boolean

    Private m_Status As System.Text.StringBuilder
    Private m_ExecutionName As String
    Private m_ExecuteStatusMessage As String
    Private m_ExecuteStartTime As Date
    Private m_ExecuteFinishTime As Date
    ''' <summary>
    ''' The span ElapsedTime falls back on when there is no finish time or the run did not complete.
    ''' </summary>
    Private m_ExecuteElapsedTime As TimeSpan
    Private m_ConnectionInfo As DataSourceConnection
    ''' <summary>
    ''' Backs DataResult: a DataSet after a file load, or whatever the command selection returns
    ''' after TryLoadData with a command.
    ''' </summary>
    Private m_DataResultRaw As Object
    Private m_ExecutionOrigin As String
    Private m_ExecuteDataRaw As String   ' Fixed Raw Data Retrieved
    Private m_ExecuteDataXmlCustom As String
    Private m_OmitXMLDeclaration As Boolean
    Private m_RemoveXMLNamespace As Boolean
    Private m_ExecuteException As Exception
    ''' <summary>
    ''' Keeps the reader of the last CSV load.
    ''' </summary>
    Private m_CSV As DataCSV
    Private m_FileStream As DataFileStream
    Private m_InetTransfer As InetTransfer

#End Region

#Region "Initialization" 'DataProcessor

    ''' <summary>
    ''' The scraper case builds its own crawler for each address, so this field is not used by it.
    ''' </summary>
    Private WithEvents m_WebCrawler As PoliteWebCrawler
    Private m_WebScraperBuilder As DataWebScraperBuilder
    Private m_DataWebCrawler As DataWebCrawler
    Private m_PageUrls As List(Of String)
    Private m_PageSiteMapOut As List(Of WebPage)
    Private m_CrawlPageCount As Integer
    Private m_CrawlCompleted As Boolean
    ''' <summary>
    ''' Set to each trimmed address in turn while scraping, so after a run it holds the last
    ''' address.
    ''' </summary>
    Private m_CrawlRootUri As String

#End Region

#Region "New and Init"

    Public Sub New()
        MyBase.New()

        m_Status = New System.Text.StringBuilder
        m_ConnectionInfo = New DataSourceConnection

        m_IsBusy = False
        m_HasError = False
        ' A new instance starts Ready, so HasExecuted, HasLoaded, StartTime and FinishTime read
        ' False or empty until a load completes.
        ExecuteState = ExecuteStatus.Ready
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

    ''' <summary>
    ''' Drives HasExecuted, HasLoaded, StartTime and FinishTime, which all test it as well as their
    ''' own flags or times.
    ''' </summary>
    <Browsable(False)>
    <XmlIgnore>
    Public Property ExecuteState As ExecuteStatus

    Public Event Executed(ByVal Sender As Object, ByVal e As ExecutedEventArgs)

    Public Event ExecuteProgress(ByVal Sender As Object, ByVal e As ExecuteProgressEventArgs)

    ''' <summary>
    ''' The source text as read: the CSV text, the file's text, the downloaded string, the directory
    ''' listing's XML or the combined scraped pages. For JSon it keeps the JSon text, not the XML it
    ''' was converted to.
    ''' </summary>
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

    ''' <summary>
    ''' Builds the XML from the result: a DataSet gives GetXml, any other object its string form,
    ''' and Nothing gives an empty string. Unless OmitXMLDeclaration is set, a UTF-8 declaration and
    ''' a newline go in front.
    ''' </summary>
    Public ReadOnly Property DataXML As String
        Get
            Dim _NewLineDeclaration = If(OmitXMLDeclaration Or (DataResult Is Nothing), String.Empty, ControlChars.NewLine)
            Dim _NewLineRootElementConcat = If(OmitXMLDeclaration Or (DataResult Is Nothing), String.Empty, ControlChars.NewLine)

            If DataResult Is Nothing Then Return String.Empty
            Dim _XML As String = If(TypeOf DataResult Is DataSet, DirectCast(DataResult, DataSet).GetXml, Convert.ToString(DataResult))
            ' Drops each namespace attribute along with the whitespace before it, e.g. <Root
            ' xmlns="urn:a" xmlns:p="urn:b"><A/></Root> becomes <Root><A/></Root>.
            If RemoveXMLNamespace Then _XML = System.Text.RegularExpressions.Regex.Replace(_XML, "\s+xmlns(:\w+)?=""[^""]*""", "")
            If OmitXMLDeclaration Then Return _XML
            Return "<?xml version=""1.0"" encoding=""utf-8""?>" & _NewLineDeclaration & _XML
        End Get
    End Property

    ''' <summary>
    ''' Only a DataSet result has a schema; a command result of another type, or no result, gives an
    ''' empty string.
    ''' </summary>
    Public ReadOnly Property DataXSD As String
        Get
            If TypeOf DataResult Is DataSet Then Return DirectCast(DataResult, DataSet).GetXmlSchema
            Return String.Empty
        End Get
    End Property

    Public ReadOnly Property DataJSon As String
        Get
            If DataResult Is Nothing Then Return String.Empty
            ' Serializes whatever object DataResult holds, indented, with Newtonsoft.Json.
            Return Newtonsoft.Json.JsonConvert.SerializeObject(DataResult, Newtonsoft.Json.Formatting.Indented)
        End Get
    End Property

    <Browsable(False)> <XmlIgnore>
    Public ReadOnly Property Cancelled As Boolean
        Get
            Return m_Cancelled
        End Get
    End Property

    <Browsable(False)> <XmlIgnore>
    Public ReadOnly Property HasExecuted As Boolean
        Get
            ' Both the flag and the Completed state are needed. After a load that succeeds and a
            ' command that then fails, the state is Error, so this reads False.
            Return (m_HasExecuted AndAlso ExecuteState = ExecuteStatus.Completed)
        End Get
    End Property

    <Browsable(False)> <XmlIgnore>
    Public ReadOnly Property HasLoaded As Boolean
        Get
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
            ' The start time is shown while the run is Starting or after it completes. After an
            ' error it reads empty, even though the time was set.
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
            ' The finish time is set on success and on failure alike, but it is shown only when
            ' the run completed.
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
            ' For a completed run this is finish minus start: a load from 10:00:00 to 10:00:03
            ' gives 3 seconds. Otherwise the saved span is returned.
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

            ' Only failures set the message, and each file load clears it. A failed load therefore
            ' shows its base exception's message with "..." after it; every other case shows the
            ' fixed ready text.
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

    ''' <summary>
    ''' Only records the request in the Cancelled flag.
    ''' </summary>
    Public Sub Cancel()
        m_Cancelled = True
    End Sub

    ''' <summary>
    ''' Resets the times to Nothing and the state to Ready, so StartTime and FinishTime read empty
    ''' and HasExecuted reads False until the next successful load.
    ''' </summary>
    Public Sub Clear()
        If Not (HasExecuted) OrElse (ExecuteState = ExecuteStatus.Error) Then
            ' Keeps the span ElapsedTime reports before the times it is computed from are cleared.
            m_ExecuteElapsedTime = New TimeSpan(ElapsedTime.Ticks)
        End If
        m_ExecuteStartTime = Nothing
        m_ExecuteFinishTime = Nothing

        ExecuteState = ExecuteStatus.Ready
    End Sub

    Public Sub SetBusy(Optional ByVal Busy As Boolean = True)
        m_IsBusy = Busy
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

    ''' <summary>
    ''' Same as the three-argument overload, with the connection output thrown away.
    ''' </summary>
    Public Function TryLoadDataFile(ByVal DataSourceType As DataSourceTypes, ByVal DataSourceURI As String) As Boolean
        Dim _DataSourceConnection As Object = Nothing

        Return (TryLoadDataFile(DataSourceType, DataSourceURI, _DataSourceConnection))
    End Function

    Public Function TryLoadDataFile(ByVal DataSourceType As DataSourceTypes, ByVal DataSourceURI As String,
                                    ByRef DataSourceConnection As Object) As Boolean
        Dim _DataImportBase = DataImportBase.NewDataImportBase(DataSourceType, DataSourceURI)

        ' The file is read into a data set by its type: CSV, XML, JSon (as XML), XLS/XLSX (one
        ' table per sheet, the first row its column names) or a directory listing (Dir_To_XML).
        Clear()
        ' Every flag, message and result of the previous run is reset first. A failure in this run
        ' then leaves DataResult Nothing, not the earlier data.
        m_HasError = False
        m_HasLoaded = False
        m_Cancelled = False
        m_ExecuteException = Nothing
        m_ExecuteStatusMessage = Nothing
        m_DataResultRaw = Nothing
        ' Set after Clear, which empties the times, so StartTime can show it while the state is
        ' Starting.
        m_ExecuteStartTime = Now
        ExecuteState = ExecuteStatus.Starting
        SetBusy(True)
        Try
            Dim _DataSet As New DataSet
            Select Case _DataImportBase.DataSourceType
                Case DataSourceTypes.CSV
                    ' DataCSV reads the file; its data set becomes the result and its text becomes
                    ' DataRaw.
                    m_CSV = New DataCSV(_DataImportBase.DataSourceURI)
                    _DataSet = m_CSV.DataSet
                    DataRaw = m_CSV.CSV
                Case DataSourceTypes.XML
                    ' ReadXml infers tables and columns from the XML's structure.
                    DataRaw = IO.File.ReadAllText(_DataImportBase.DataSourceURI)
                    _DataSet.ReadXml(New IO.StringReader(DataRaw))
                Case DataSourceTypes.JSon
                    DataRaw = IO.File.ReadAllText(_DataImportBase.DataSourceURI)
                    ' The JSon is converted to XML by DataConvertor, and the XML is read like an
                    ' XML file.
                    _DataSet.ReadXml(New IO.StringReader(DataConvertor.JSon.GetXMLData(DataRaw)))
                Case DataSourceTypes.XLS, DataSourceTypes.XLSX
                    ' The file is opened read-only. The reader factory detects the workbook
                    ' format, and each sheet is one result set of the reader.
                    Using _Stream = IO.File.Open(_DataImportBase.DataSourceURI, IO.FileMode.Open, IO.FileAccess.Read)
                        Using _Reader = ExcelReaderFactory.CreateReader(_Stream)
                            Do
                                ' Each table is named after its sheet.
                                Dim _Table As New DataTable(_Reader.Name)
                                While _Reader.Read()
                                    ' The first row read gives the column names. An empty or
                                    ' repeated name becomes "Column" plus its 1-based position, so
                                    ' headers Id, (empty), Id give Id, Column2, Column3.
                                    If _Table.Columns.Count = 0 Then
                                        For _Index As Integer = 0 To _Reader.FieldCount - 1
                                            Dim _Name = Convert.ToString(_Reader.GetValue(_Index))
                                            _Table.Columns.Add(If(_Name = "" OrElse _Table.Columns.Contains(_Name), "Column" & (_Index + 1), _Name))
                                        Next
                                    Else
                                        ' The array has one slot per header column, so cells
                                        ' beyond the header width are dropped.
                                        Dim _Values(_Table.Columns.Count - 1) As Object
                                        For _Index As Integer = 0 To Math.Min(_Reader.FieldCount, _Table.Columns.Count) - 1
                                            ' Cells are kept as text and empty cells as DBNull.
                                            ' Every column therefore starts as text, and
                                            ' SetNumberColumns types it later.
                                            _Values(_Index) = If(_Reader.GetValue(_Index) Is Nothing, DBNull.Value, CObj(Convert.ToString(_Reader.GetValue(_Index))))
                                        Next
                                        _Table.Rows.Add(_Values)
                                    End If
                                End While
                                ' A sheet is added even when it has no rows; if it is wholly
                                ' empty, its table also has no columns.
                                _DataSet.Tables.Add(_Table)
                            Loop While _Reader.NextResult()
                        End Using
                    End Using
                Case DataSourceTypes.Dir_To_XML
                    ' A missing directory throws, and the catch below turns that into the Error
                    ' state.
                    If Not IO.Directory.Exists(_DataImportBase.DataSourceURI) Then Throw New IO.DirectoryNotFoundException("The Directory was not found: " & _DataImportBase.DataSourceURI)
                    Dim _Table As New DataTable("File")
                    _Table.Columns.Add("Name") : _Table.Columns.Add("Path") : _Table.Columns.Add("Length", GetType(Long)) : _Table.Columns.Add("Modified", GetType(Date))
                    ' Every file in the directory and all its subdirectories gives one row, with
                    ' its length and last write time already typed.
                    For Each _File As IO.FileInfo In New IO.DirectoryInfo(_DataImportBase.DataSourceURI).GetFiles("*", IO.SearchOption.AllDirectories)
                        _Table.Rows.Add(_File.Name, _File.FullName, _File.Length, _File.LastWriteTime)
                    Next
                    _DataSet.DataSetName = "Directory"
                    _DataSet.Tables.Add(_Table)
                    DataRaw = _DataSet.GetXml
                Case DataSourceTypes.Web_Service_XML
                    ' The web service's XML is read from its address (http or a file).
                    Using _Client As New Net.WebClient With {.Encoding = Encoding.UTF8}
                        ' The address is downloaded as UTF-8 text, and that text is then read as
                        ' XML.
                        DataRaw = _Client.DownloadString(_DataImportBase.DataSourceURI)
                    End Using
                    _DataSet.ReadXml(New IO.StringReader(DataRaw))
                Case DataSourceTypes.Web_Scraper_Single, DataSourceTypes.Web_Scraper_Multi
                    ' The page (or each page the file lists) is scraped by the crawler and its HTML
                    ' read as XML, the pages together under one WebScraper element.
                    Dim _Addresses As IEnumerable(Of String) = If(_DataImportBase.DataSourceType = DataSourceTypes.Web_Scraper_Single, {_DataImportBase.DataSourceURI},
                        IO.File.ReadAllLines(_DataImportBase.DataSourceURI).Where(Function(_Line) _Line.Trim <> ""))
                    ' Every scraped page goes under this one root, so several pages load as one
                    ' document.
                    Dim _Pages As New XmlDocument
                    _Pages.AppendChild(_Pages.CreateElement("WebScraper"))
                    For Each _Address As String In _Addresses
                        m_CrawlRootUri = _Address.Trim
                        ' Each address gets a new crawler limited to one page. An address that is
                        ' not an absolute URI makes the Uri constructor throw.
                        Dim _Result As CrawlResult = New PoliteWebCrawler(New CrawlConfiguration With {.MaxPagesToCrawl = 1}).Crawl(New Uri(m_CrawlRootUri))
                        ' A crawl error or a web error on the page is rethrown, which ends the
                        ' whole load as an error; pages already scraped are not kept.
                        If _Result.ErrorOccurred Then Throw _Result.ErrorException
                        If _Result.CrawledPages(0).WebException IsNot Nothing Then Throw _Result.CrawledPages(0).WebException
                        Dim _Page As New XmlDocument
                        ' The page's HTML is converted to XML by DataConvertor; if the result is
                        ' not well-formed XML, LoadXml throws.
                        _Page.LoadXml(DataConvertor.HTML.HTMLToXML(_Result.CrawledPages(0).HtmlDocument))
                        ' ImportNode copies the page's whole tree into the combined document,
                        ' since a node cannot be appended to a different document.
                        _Pages.DocumentElement.AppendChild(_Pages.ImportNode(_Page.DocumentElement, True))
                    Next
                    DataRaw = _Pages.OuterXml
                    _DataSet.ReadXml(New IO.StringReader(DataRaw))
                Case Else
                    ' Any other type, such as Web_Service_JSon, throws here and so ends in the
                    ' Error state.
                    Throw New NotSupportedException("The Data Source Type " & _DataImportBase.DataSourceType.ToString & " is not a Data File.")
            End Select
            ' The directory listing is skipped because its number and date columns are already
            ' typed, while every other source gives text columns.
            If _DataImportBase.DataSourceType <> DataSourceTypes.Dir_To_XML Then SetNumberColumns(_DataSet)
            ' Marks all rows unchanged after the column rewrite, so the result holds no pending
            ' changes.
            _DataSet.AcceptChanges()
            ' These lines run only when every step above succeeded; on failure, DataResult stays
            ' Nothing.
            DataResult = _DataSet
            m_HasLoaded = True
            m_HasExecuted = True
            ExecuteState = ExecuteStatus.Completed
        Catch ex As Exception
            m_HasError = True
            m_ExecuteException = ex
            ' The base exception's message is kept, e.g. the inner error, not the wrapper around
            ' it.
            m_ExecuteStatusMessage = ex.GetBaseException().Message
            ExecuteState = ExecuteStatus.Error
        End Try
        ' Set on success and on failure alike.
        m_ExecuteFinishTime = Now
        SetBusy(False)
        ' The caller gets the DataSource connection object, whatever type was loaded.
        DataSourceConnection = m_ConnectionInfo

        Return Not m_HasError
    End Function

#Region "Data Repositoy Functions "

    ''' <summary>
    ''' A file gives its values as text. A text column whose every value reads back the same as a
    ''' whole or decimal number becomes a number column (an empty value no value), so a filter or
    ''' an order compares its values as numbers.
    ''' </summary>
    Private Shared Sub SetNumberColumns(ByVal ds As DataSet)
        Dim culture As System.Globalization.CultureInfo = System.Globalization.CultureInfo.InvariantCulture
        For Each _Table As DataTable In ds.Tables
            ' The column list is copied first, because the loop adds and removes columns of the
            ' same table.
            For Each _Column As DataColumn In _Table.Columns.Cast(Of DataColumn).ToList()
                ' Columns that are not text are skipped, as are columns that cannot be removed
                ' (for example, ones a relation or constraint uses) and columns mapped as hidden
                ' or simple content.
                If _Column.DataType IsNot GetType(String) OrElse Not _Table.Columns.CanRemove(_Column) OrElse
                   (_Column.ColumnMapping <> MappingType.Element AndAlso _Column.ColumnMapping <> MappingType.Attribute) Then Continue For
                Dim _Values As List(Of String) = _Table.Rows.Cast(Of DataRow).Select(Function(r) If(r.IsNull(_Column), "", CStr(r(_Column)).Trim)).ToList()
                ' A column with no value at all stays text.
                If _Values.All(Function(v) v = "") Then Continue For
                Dim _Long As Long, _Decimal As Decimal
                Dim _Type As Type = Nothing
                ' Each value must parse and print back unchanged: "-12" passes, but "007" (prints
                ' "7") and "+5" (prints "5") fail and keep the column as text. Long is tried
                ' first, so a column of whole numbers becomes Long.
                If _Values.All(Function(v) v = "" OrElse (Long.TryParse(v, System.Globalization.NumberStyles.AllowLeadingSign, culture, _Long) AndAlso _Long.ToString(culture) = v)) Then
                    _Type = GetType(Long)
                ElseIf _Values.All(Function(v) v = "" OrElse (Decimal.TryParse(v, System.Globalization.NumberStyles.Number And Not System.Globalization.NumberStyles.AllowThousands, culture, _Decimal) AndAlso _Decimal.ToString(culture) = v)) Then
                    _Type = GetType(Decimal)
                Else
                    Continue For
                End If
                ' A name made unique with a GUID lets the new column sit next to the old one until
                ' the old one is removed.
                Dim _Number As New DataColumn(_Column.ColumnName & "_" & Guid.NewGuid.ToString("N"), _Type) With {.ColumnMapping = _Column.ColumnMapping}
                _Table.Columns.Add(_Number)
                For _Index As Integer = 0 To _Table.Rows.Count - 1
                    ' Empty values are left unset, so they stay DBNull in the number column.
                    If _Values(_Index) <> "" Then _Table.Rows(_Index)(_Number) = Convert.ChangeType(_Values(_Index), _Type, culture)
                Next
                Dim _Name As String = _Column.ColumnName, _Ordinal As Integer = _Column.Ordinal
                ' The old column is removed before the rename, so the names do not clash.
                ' Restoring the ordinal keeps the column in its place.
                _Table.Columns.Remove(_Column)
                _Number.ColumnName = _Name
                _Number.SetOrdinal(_Ordinal)
            Next
        Next
    End Sub

    ''' <summary>
    ''' An unnamed set is named "DataSet1", and this changes the caller's set. The schema is
    ''' inferred from the set's XML, so it does not carry the set's own column types. Any exception
    ''' gives Nothing.
    ''' </summary>
    Public Shared Function GetXSD(ByVal ds As DataSet) As String
        Try
            ds.DataSetName = If(ds.DataSetName.Length = 0, "DataSet1", ds.DataSetName)
            Dim _XMLInput As String = ds.GetXml


            Return GetInferredXSD(_XMLInput)

        Catch ex As Exception
            Return Nothing
        End Try
    End Function

#End Region

#End Region

#Region "  Methods : DataSourceHandlers - Load & Execute  "

    ''' <summary>
    ''' Same as the three-argument overload, with the connection output thrown away.
    ''' </summary>
    Public Function TryLoadData(ByVal DataSourceURI As String, ByVal DataCommandText As String) As Boolean
        Dim _DataSourceConnection As Object = Nothing

        Return (TryLoadData(DataSourceURI, DataCommandText, _DataSourceConnection))
    End Function

    Public Function TryLoadData(ByVal DataSourceURI As String, ByVal DataCommandText As String,
                                ByRef DataSourceConnection As Object) As Boolean
        ' The type follows the file's extension (a directory is listed as Dir_To_XML); the
        ' command, when given, selects from the data loaded (SELECT ... FROM ... or an XPath).
        Dim _Type As DataSourceTypes
        ' "data.TXT" gives CSV, "book.xlsx" gives XLSX. A path with no listed extension is read as
        ' XML, unless it is an existing directory, which becomes Dir_To_XML.
        Select Case IO.Path.GetExtension(DataSourceURI).ToLowerInvariant
            Case ".csv", ".txt" : _Type = DataSourceTypes.CSV
            Case ".json" : _Type = DataSourceTypes.JSon
            Case ".xlsx" : _Type = DataSourceTypes.XLSX
            Case ".xls" : _Type = DataSourceTypes.XLS
            Case Else : _Type = If(IO.Directory.Exists(DataSourceURI), DataSourceTypes.Dir_To_XML, DataSourceTypes.XML)
        End Select
        ' A failed load returns before any command runs.
        If Not TryLoadDataFile(_Type, DataSourceURI, DataSourceConnection) Then Return False
        ' With no command, the whole loaded set is the result.
        If String.IsNullOrEmpty(DataCommandText) Then Return True
        Try
            ' The command's result replaces the loaded set. If the command fails, the set is kept,
            ' the state becomes Error and the finish time is not updated.
            DataResult = DataCommandQuery.SelectDataCommand(DirectCast(DataResult, DataSet), DataCommandText)
        Catch ex As Exception
            m_HasError = True
            m_ExecuteException = ex
            m_ExecuteStatusMessage = ex.GetBaseException().Message
            ExecuteState = ExecuteStatus.Error
        End Try
        Return Not m_HasError
    End Function

    Public Function TryLoadData(ByVal DataSourceType As DataSourceConnection.DataRawTypes, ByVal DataSourceURI As String) As Boolean
        Dim _DataSourceConnection As Object = Nothing

        Return (TryLoadData(DataSourceType, DataSourceURI, _DataSourceConnection))
    End Function

    ''' <summary>
    ''' Only CSV and JSon are mapped by name; every other raw type is read as XML.
    ''' </summary>
    Public Function TryLoadData(ByVal DataSourceType As DataSourceConnection.DataRawTypes, ByVal DataSourceURI As String,
                                ByRef DataSourceConnection As Object) As Boolean
        Select Case DataSourceType
            Case DataSourceConnection.DataRawTypes.CSV
                Return TryLoadDataFile(DataSourceTypes.CSV, DataSourceURI, DataSourceConnection)
            Case DataSourceConnection.DataRawTypes.JSon
                Return TryLoadDataFile(DataSourceTypes.JSon, DataSourceURI, DataSourceConnection)
            Case Else
                Return TryLoadDataFile(DataSourceTypes.XML, DataSourceURI, DataSourceConnection)
        End Select
    End Function

#End Region

#Region "  DataSources"

    ''' <summary>
    ''' Only these five file types count. Dir_To_XML and the web types are not data files here,
    ''' although TryLoadDataFile loads them.
    ''' </summary>
    Public Shared Function IsDataFile(ByVal DataSourceType As DataSourceTypes) As Boolean

        Select Case DataSourceType
            Case DataSourceTypes.XML, DataSourceTypes.CSV, DataSourceTypes.XLS, DataSourceTypes.XLSX, DataSourceTypes.JSon
                Return True
        End Select
        Return False
    End Function

    Public Shared Function IsWebService(ByVal DataSourceType As DataSourceTypes) As Boolean

        Return DataSourceType = DataSourceTypes.Web_Service_XML OrElse DataSourceType = DataSourceTypes.Web_Service_JSon
    End Function

#End Region

#Region "  Data Point XSD Methods  "

    ''' <summary>
    ''' Returns the same text as the DataXML property.
    ''' </summary>
    Public Function GetDataXML() As String
        Return DataXML
    End Function

    ''' <summary>
    ''' The schema comes from the XML's structure alone, so inferred columns are text.
    ''' </summary>
    Public Shared Function GetInferredXSD(ByVal xml As String) As String
        Dim _DataSet As New DataSet
        _DataSet.InferXmlSchema(New IO.StringReader(xml), Nothing)
        Return _DataSet.GetXmlSchema
    End Function

    Public Sub UpdateExecuteStatus(ByVal ExecutionName As String)
    End Sub

#End Region

#Region "  Execution  "

    Public Sub OnExecute(ByVal DataCommandText As String)
    End Sub

    Private Sub m_WebCrawler_PageCrawlCompleted(ByVal Sender As Object, ByVal e As PageCrawlCompletedArgs)
    End Sub

    Public Shared Function RemoveDataRelations(ByVal DataSet As DataSet, ByVal DataTable As DataTable) As DataTable

        Dim _OutputDataFormatTable As DataTable = DataTable.Copy

        ' Each relation of the table in its own set is set to non-nested. When the table is
        ' written as XML, child rows then appear as separate elements instead of nested inside
        ' their parent rows; the copy returned holds the table's rows.
        For Each _DataRelation As DataRelation In DataSet.Relations
            ' Only relations where the table is the parent change; relations where it is the child
            ' keep their setting. The change stays on the caller's set after return.
            If _DataRelation.ParentTable Is DataTable Then _DataRelation.Nested = False
        Next

        Return _OutputDataFormatTable
    End Function

#End Region

End Class
