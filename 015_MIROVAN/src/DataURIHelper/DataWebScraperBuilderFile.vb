' Extends the web scraper builder with settings for crawling a list of URLs held in a file. It
' retargets File to a save dialog with CSV/TXT filters and adds Start and MaxURLs under "Web File
' List". It overrides SetData, SetDefaults and GetParameters. It shadows the shared Parse and
' HasParams, so calls written against this type name reach these versions. Getters return
' constants and setters keep nothing.
Imports System.ComponentModel
Imports System.ComponentModel.Design
Imports System.Drawing.Design


Namespace DataURIHelper

    <Serializable()> _
    Public Class DataWebScraperBuilderFile
        Inherits DataWebScraperBuilder

#Region " Member Variables "

        '* File
        Private _Start As Integer
        Private _MaxURLs As Integer

#End Region ' Member Variables


#Region " Constructors "

        Public Sub New()
            MyBase.New()

        End Sub

        Public Sub New(ByVal URI As String)
            MyBase.New(URI)

        End Sub

        Public Sub New(ByVal uriValue As Uri)
            MyBase.New(uriValue)

        End Sub

#End Region ' Constructors


#Region " Data Properties "

        ''' <summary>
        ''' Overrides the base File so the grid shows a save dialog (SaveFile) with three filter
        ''' entries, CSV, text and all files. The XLS and XLSX read builders use OpenFile instead.
        ''' </summary>
        <Category("Location")> _
        <DisplayName("File")> _
        <Description("The File resource referenced by the URI.")> _
        <RefreshProperties(RefreshProperties.All)> _
        <SaveFile()> _
        <FileDialogFilter("CSV files (*.csv)|*.csv|Text files (*.txt)|*.txt|All files (*.*)|*.*")> _
        <Editor(GetType(UIFilenameEditor), GetType(UITypeEditor))> _
        Public Overrides Property File() As String
            Get
                Return Nothing
            End Get
            Set(ByVal value As String)
            End Set
        End Property

        ''' <summary>
        ''' Get always returns 0, so the start index read back is 0 whatever was assigned.
        ''' </summary>
        <Category("Web File List")> _
        <DisplayName("Start")> _
        <Description("The Start Index of the URL's to Crawl from the File List.")> _
        <RefreshProperties(RefreshProperties.All)> _
        Public Property Start() As Integer
            Get
                Return 0

            End Get
            Set(ByVal value As Integer)

            End Set
        End Property

        ''' <summary>
        ''' Get always returns 0; the assigned maximum is not kept.
        ''' </summary>
        <Category("Web File List")> _
        <DisplayName("Max URL's")> _
        <Description("The Maximum Number of URL's to Crawl from the File List.")> _
        <RefreshProperties(RefreshProperties.All)> _
        Public Property MaxURLs() As Integer
            Get
                Return 0

            End Get
            Set(ByVal value As Integer)

            End Set
        End Property

#End Region ' Data Properties


#Region " Shared Methods "

        ''' <summary>
        ''' Hides DataWebScraperBuilder.Parse by name. Which one runs depends on the type named at
        ''' the call site, and this one returns Nothing.
        ''' </summary>
        Public Shared Shadows Function Parse(ByVal webUri As String) As DataWebScraperBuilderFile
            Return Nothing

        End Function

#End Region ' Shared Methods


#Region " Methods "

        ''' <summary>
        ''' Overrides the base SetData, so a call through a DataWebScraperBuilder reference to this
        ''' instance runs this empty body.
        ''' </summary>
        Public Overrides Sub SetData(ByVal Data As String)

        End Sub

        Public Overrides Sub SetDefaults()

        End Sub

        ''' <summary>
        ''' Overrides GetParameters and returns Nothing for any state of the object.
        ''' </summary>
        Public Overrides Function GetParameters() As String
            Return Nothing

        End Function

        ''' <summary>
        ''' Shared and Shadows, so DataWebScraperBuilderFile.HasParams calls this one and
        ''' DataWebScraperBuilder.HasParams calls the base; both return True for any input.
        ''' </summary>
        Public Shared Shadows Function HasParams(ByVal Data As String) As Boolean
            Return True

        End Function

#End Region ' Methods

    End Class

End Namespace
