' Extends the web scraper builder with a file and two URL list options, Start and MaxURLs, that
' share the same data URI parameter string. SetData lets the base parse and reset everything;
' through the overridden SetDefaults, that also clears File, Start and MaxURLs. It then makes a
' second pass over the segments for start and maxurls, and GetParameters appends those two keys
' after the base output when they are not zero.
Option Strict On
Option Explicit On
Option Infer On

Imports System.ComponentModel
Imports System.Data.Common

<Serializable(),
LicenseProvider(GetType(MIROVAN.DataURIHelper.ComponentsLicenseProvider))> _
Public Class DataWebScraperBuilderFile
    Inherits DataWebScraperBuilder

    Shared Sub New()
        LicenseManager.Validate(GetType(DataWebScraperBuilderFile))
    End Sub

    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Creates a new DataWebScraperBuilderFile instance based on the specified string.
    ''' </summary>
    ''' <param name="value">The URI string used to construct the DataWebScraperBuilderFile.</param>
    Public Sub New(ByVal value As String)
        MyBase.New(value)
    End Sub

    ''' <summary>
    ''' Creates a new <see cref="DataWebScraperBuilderFile"/> instance with the specified <see cref="T:System.Uri"/> instance.
    ''' </summary>
    ''' <param name="uri">A <see cref="T:System.Uri"/>.</param>
    Public Sub New(ByVal uri As Uri)
        MyBase.New(uri)
    End Sub

    ''' <summary>
    ''' Only forwards to the base File. Its attributes give a property grid a save-file editor
    ''' filtered to CSV and text files.
    ''' </summary>
    <Category("Location"), Description("The File resource referenced by the URI."), _
    DisplayName("File"), _
    FileDialogFilter("CSV files (*.csv)|*.csv|Text files (*.txt)|*.txt|All files (*.*)|*.*"), SaveFile(), Editor(GetType(UIFilenameEditor), GetType(System.Drawing.Design.UITypeEditor)), RefreshProperties(RefreshProperties.All)> Public Overrides Property File() As String
        Get
            Return MyBase.File
        End Get
        Set(ByVal value As String)
            MyBase.File = value
        End Set
    End Property

    <RefreshProperties(RefreshProperties.All), _
    Category("Web File List"), _
    DisplayName("Start"), _
    Description("The Start Index of the URL's to Crawl from the File List.")> _
    Public Property Start() As Integer
        Get
            Return _Start
        End Get
        Set(ByVal value As Integer)
            _Start = value
        End Set
    End Property
    Private _Start As Integer

    <RefreshProperties(RefreshProperties.All), _
    Category("Web File List"), _
    DisplayName("Max URL's"), _
    Description("The Maximum Number of URL's to Crawl from the File List.")> _
    Public Property MaxURLs() As Integer
        Get
            Return _MaxURLs
        End Get
        Set(ByVal value As Integer)
            _MaxURLs = value
        End Set
    End Property
    Private _MaxURLs As Integer

    Public Overloads Shared Function Parse(ByVal value As String) As DataWebScraperBuilderFile
        Dim uri As New DataWebScraperBuilderFile(value)

        uri.SetData(value)
        Return uri
    End Function

    Public Overrides Overloads Sub SetData(ByVal value As String)
        If (value.StartsWith(DataURIBuilder.schemeDataURI)) Then value = value.Substring(DataURIBuilder.schemeDataURI.Length + 1)

        ' Runs the base parse first. Its call to SetDefaults dispatches to the override below, so
        ' Start and MaxURLs are back at 0 before this loop reads them.
        MyBase.SetData(value)

        Dim param() As String = value.Split(CChar(DataURIBuilder.paramURISplit))
        Dim args() As String

        Dim i As Integer, m As Integer = param.Length
        While (i < m)
            ' This split has no count limit, so args(1) holds the text only up to a second "=". A
            ' start or maxurls segment without "=" throws IndexOutOfRangeException, and
            ' non-numeric text throws FormatException.
            args = param(i).Split(CChar(DataURIBuilder.paramEq))

            Select Case (args(0))
                Case "start"
                    Start = Integer.Parse(args(1))
                Case "maxurls"
                    MaxURLs = Integer.Parse(args(1))
            End Select

            i += 1
        End While
    End Sub

    Public Overrides Overloads Sub SetDefaults()
        MyBase.SetDefaults()

        ' File is reset to an empty string, not Nothing.
        File = String.Empty
        Start = DataWebScraperBuilderFile.defStart
        MaxURLs = DataWebScraperBuilderFile.defMaxURLs
    End Sub

    ''' <summary>
    ''' For example, Start 10 with MaxURLs 0 adds only paramValQ &amp; "start" &amp; paramEq &amp;
    ''' "10" to the base text.
    ''' </summary>
    Public Overrides Overloads Function GetParameters() As String
        Dim s As String = MyBase.GetParameters

        If (Not DataWebScraperBuilderFile.defStart.Equals(Start())) Then
            s &= DataURIBuilder.paramValQ & "start" & DataURIBuilder.paramEq & Start().ToString.ToLower
        End If

        If (Not DataWebScraperBuilderFile.defMaxURLs.Equals(MaxURLs())) Then
            s &= DataURIBuilder.paramValQ & "maxurls" & DataURIBuilder.paramEq & MaxURLs().ToString.ToLower
        End If

        Return s
    End Function

    Private Const defStart As Integer = 0
    Private Const defMaxURLs As Integer = 0

    ''' <summary>
    ''' Uses the same substring test as the web scraper builder, extended with start= and maxurls=.
    ''' </summary>
    Public Overloads Shared Function HasParams(ByVal value As String) As Boolean
        If DataWebScraperBuilder.HasParams(value) Then
            Return True
        End If

        If (value.StartsWith(DataWebScraperBuilderFile.schemeDataURI)) Then value = value.Substring(DataWebScraperBuilderFile.schemeDataURI.Length + 1)
        Return value.Contains("start=") OrElse value.Contains("maxurls=")
    End Function
End Class
