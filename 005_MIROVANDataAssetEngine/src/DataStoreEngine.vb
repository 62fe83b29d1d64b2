Imports MIROVAN.Common
Imports System.Windows.Forms
Imports MIROVAN.DataEngineCore
Imports MIROVAN.DataURIHelper
Imports Abot
Imports System.Net.Mail
Imports System.IO
Imports System.Xml.Serialization
Imports S1 = System
Imports Excel = ClosedXML

Imports Newtonsoft.Json.Linq
Imports Newtonsoft.Json

''' <summary>
''' Data web crawler constraints
''' </summary>
''' <remarks></remarks>
Public Class DataWebCrawler

#Region "Standard"

    ''' <summary>
    ''' Crawl file filters
    ''' </summary>
    ''' <remarks></remarks>
    Private _CrawlFileFilter As List(Of String)

    ''' <summary>
    ''' Link file filters
    ''' </summary>
    ''' <remarks></remarks>
    Private _LinkFileFilter As List(Of String)

    ''' <summary>
    ''' Domain file filters
    ''' </summary>
    ''' <remarks></remarks>
    Private _DomainFileFilter As List(Of String)

    ''' <summary>
    ''' Content file filters
    ''' </summary>
    ''' <remarks></remarks>
    Private _ContentFileFilter As List(Of String)

    ''' <summary>
    ''' Spider builder
    ''' </summary>
    ''' <remarks></remarks>
    Private _DataWebScraperBuilder As DataWebScraperBuilder

    ''' <summary>
    ''' Spider rule (should be populated by the calling program)
    ''' </summary>
    ''' <remarks></remarks>
    Public Property DataWebScraperBuilder As DataWebScraperBuilder
        Get
            ' Returns the stored builder reference; the crawler keeps whatever instance the
            ' caller assigned, Nothing included.
            Return _DataWebScraperBuilder
        End Get
        Set(ByVal value As DataWebScraperBuilder)
            ' No copy is taken, so later changes the caller makes to the builder are seen
            ' through this property.
            _DataWebScraperBuilder = value
        End Set
    End Property

    ''' <summary>
    ''' Crawl file filters
    ''' note can populate this to filter the subsequent
    ''' Abot spider
    ''' </summary>
    ''' <remarks></remarks>
    Public Property CrawlFileFilter As List(Of String)
        Get
            ' The field has no initializer, so the filter list is Nothing until assigned and
            ' callers must check before enumerating it.
            Return _CrawlFileFilter
        End Get
        Set(ByVal value As List(Of String))
            ' Keeps the caller's list reference; adding to or removing from that list
            ' afterwards changes the filters this crawler holds.
            _CrawlFileFilter = value
        End Set
    End Property

    ''' <summary>
    ''' Link file filters
    ''' note can populate this to filter the subsequent
    ''' Abot spider
    ''' </summary>
    ''' <remarks></remarks>
    Public Property LinkFileFilter As List(Of String)
        Get
            ' Nothing until assigned, so treat a missing list separately from an empty one
            ' when reading it.
            Return _LinkFileFilter
        End Get
        Set(ByVal value As List(Of String))
            ' Stores the list by reference, without a copy or a check for duplicate entries.
            _LinkFileFilter = value
        End Set
    End Property

    ''' <summary>
    ''' Domain file filters
    ''' note can populate this to filter the subsequent
    ''' Abot spider
    ''' </summary>
    ''' <remarks></remarks>
    Public Property DomainFileFilter As List(Of String)
        Get
            ' Nothing until assigned; the returned list is the same object held by this
            ' crawler.
            Return _DomainFileFilter
        End Get
        Set(ByVal value As List(Of String))
            ' The given reference is stored as is, so one list shared between crawlers holds
            ' one set of domain filters.
            _DomainFileFilter = value
        End Set
    End Property

    ''' <summary>
    ''' Content file filters
    ''' note can populate this to filter the subsequent
    ''' Abot spider
    ''' </summary>
    ''' <remarks></remarks>
    Public Property ContentFileFilter As List(Of String)
        Get
            ' Nothing until assigned; callers get the held list itself, not a copy.
            Return _ContentFileFilter
        End Get
        Set(ByVal value As List(Of String))
            ' Stored by reference with no validation, so Nothing or an empty list are both
            ' accepted.
            _ContentFileFilter = value
        End Set
    End Property

#End Region

#Region "Constructs"

    ''' <summary>
    ''' Creates a new DataWebCrawler instance
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()

    End Sub

    ''' <summary>
    ''' Create a new DataWebCrawler instance
    ''' </summary>
    ''' <param name="DataWebScraperBuilder">Spider builder</param>
    ''' <remarks></remarks>
    Public Sub New(ByVal DataWebScraperBuilder As DataWebScraperBuilder)

    End Sub

#End Region

#Region "IO"

    ''' <summary>
    ''' Load crawl file filters
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub LoadCrawlFileFilters()

    End Sub

    ''' <summary>
    ''' Load link file filters
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub LoadLinkFileFilters()

    End Sub

    ''' <summary>
    ''' Load domain file filters
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub LoadDomainFileFilters()

    End Sub

    ''' <summary>
    ''' Load content file filters
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub LoadContentFileFilters()

    End Sub

#End Region

#Region "Filters and Processing"

    ''' <summary>
    ''' Filter a Link path based on a Link path list
    ''' </summary>
    ''' <remarks></remarks>
    Public Function FilterLinks(ByVal Links As List(Of String)) As List(Of String)

    End Function

    ''' <summary>
    ''' Sets the Abot crawler configuration
    ''' </summary>
    ''' <param name="DataWebScraperBuilder">Spider Builder</param>
    ''' <returns>CrawlConfiguration</returns>
    ''' <remarks></remarks>
    Public Shared Function SetCrawlerConfig(ByVal DataWebScraperBuilder As DataWebScraperBuilder) As Poco.CrawlConfiguration

    End Function

#End Region

End Class

''' <summary>
''' Provides JSON methods for the DataStore
''' </summary>
Public Module JSonTreeLoader

    ''' <summary>
    ''' Loads Json data into a SimpleTreeView
    ''' </summary>
    ''' <param name="simpleTreeView">SimpleTreeView to load data into</param>
    ''' <param name="json">Json string data</param>
    ''' <remarks></remarks>
    Public Sub LoadJson(ByVal simpleTreeView As TreeView, ByVal json As String)

    End Sub

    ''' <summary>
    ''' Adds a tree node based on a Json object
    ''' </summary>
    ''' <param name="jsonObject">Json object</param>
    ''' <param name="text">Display text of the node</param>
    ''' <param name="treeNodeCollection">Tree node collection</param>
    ''' <remarks></remarks>
    Public Sub AddObjectNodes(ByVal jsonObject As JObject, ByVal text As String, ByVal treeNodeCollection As TreeNodeCollection)

    End Sub

    ''' <summary>
    ''' Adds a Json object to a treeView
    ''' </summary>
    ''' <param name="text">Tree node text</param>
    ''' <param name="jsonObject">JsonObject</param>
    ''' <param name="treeNodeCollection">Tree node collection</param>
    ''' <remarks></remarks>
    Private Sub AddObjectNode(ByVal text As Object, ByVal jsonObject As Object, ByVal treeNodeCollection As Object)

    End Sub

    ''' <summary>
    ''' Adds a Json value to a treeView
    ''' </summary>
    ''' <param name="text">Tree node text</param>
    ''' <param name="value">JsonValue</param>
    ''' <param name="treeNodeCollection">Tree node collection</param>
    ''' <remarks></remarks>
    Private Sub AddValueNode(ByVal text As Object, ByVal value As Object, ByVal treeNodeCollection As Object)

    End Sub

End Module
