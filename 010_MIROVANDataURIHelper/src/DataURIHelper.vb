' Designer-facing builder classes, each pairing a URI-style location with a File property whose
' editor attributes pick the dialog (open file, save file or folder) and its type filter. Every
' builder class runs a license check in its shared constructor before the type can be used, and
' all but DataDirToXMLBuilder only forward their constructors and File to a base builder.
' DataDirToXMLBuilder keeps its own state: a directory path, file filter, search option and reader
' option. SetData strips everything through the first "//", then uses Cancel to cut off the
' parameters at the first ";", keeping only the path. GetLocation and GetBuilder write the state
' back out as "//" + path + ";filter=…;search=…;reader=…" using the URIHelper_Args constants.
Imports System.ComponentModel
Imports System.IO

#Region "DataCSVBuilder"
''' <summary>
''' Read variant for CSV and text files; apart from its attributes it is identical to
''' DataCSVBuilderWrite, and all location handling comes from DataCSVBuilder.
''' </summary>
<Serializable()> _
<LicenseProvider(GetType(OMNISC_RT_LICENSE_MANAGER))> _
Public Class DataCSVBuilderRead

#Region "Inheritance"

  Inherits DataCSVBuilder
#End Region

#Region "Constructors"
        ''' <summary>
        ''' Runs once, before the first instance is made or a shared member is used.
        ''' LicenseManager.Validate throws when the provider grants no license, so the type
        ''' initializer fails and no instance of this class can be created. The same check appears
        ''' in every builder class here.
        ''' </summary>
        Shared Sub New()
            LicenseManager.Validate(GetType(DataCSVBuilderRead))
        End Sub

        Public Sub New()
            MyBase.New()
        End Sub

        Public Sub New(ByVal builder As String)
            MyBase.New(builder)
        End Sub

        Public Sub New(ByVal builder As System.Uri)
            MyBase.New(builder)
        End Sub
#End Region
#Region "Properties"

''' <summary>
''' OpenFile marks this File for an open dialog, where the write variant uses SaveFile. These
''' attributes and their order are the only differences between the read and write classes.
''' </summary>
<Category("Location")> _
<Description("The File resource referenced by the URI.")> _
<Editor(GetType(UIFilenameEditor), GetType(System.Drawing.Design.UITypeEditor))> _
<DisplayName("File")> _
<RefreshProperties(RefreshProperties.All)> _
<OpenFile()> _
<FileDialogFilter("CSV files (*.csv)|*.csv|Text files (*.txt)|*.txt|All files (*.*)|*.*")> _
Public Overrides Property File() As System.String
        Get
            ' Reading and writing both defer entirely to the base File.
            Return MyBase.File
        End Get
        Set(ByVal value As System.String)
            MyBase.File = value
        End Set
    End Property
    ''' <summary> Creates a DataURIBuilder from the string provided in the arguments.
    ''' </summary>
    Public Shared Function Parse(ByVal builder As System.String) As DataCSVBuilderRead
        ' Same as calling the String constructor, so the shared license check runs first.
        Return New DataCSVBuilderRead(builder)
    End Function
#End Region

End Class
''' <summary>
''' Write variant for CSV and text files, sharing all behaviour with DataCSVBuilderRead.
''' </summary>
<Serializable()> _
<LicenseProvider(GetType(OMNISC_RT_LICENSE_MANAGER))> _
Public Class DataCSVBuilderWrite

#Region "Inheritance"

  Inherits DataCSVBuilder
#End Region

#Region "Constructors"
        Shared Sub New()
            LicenseManager.Validate(GetType(DataCSVBuilderWrite))
        End Sub

        Public Sub New()
            MyBase.New()
        End Sub

        Public Sub New(ByVal builder As String)
            MyBase.New(builder)
        End Sub

        Public Sub New(ByVal builder As System.Uri)
            MyBase.New(builder)
        End Sub
#End Region
#Region "Properties"

<Editor(GetType(UIFilenameEditor), GetType(System.Drawing.Design.UITypeEditor))> _
<Category("Location")> _
<FileDialogFilter("CSV files (*.csv)|*.csv|Text files (*.txt)|*.txt|All files (*.*)|*.*")> _
<SaveFile()> _
<Description("The File resource referenced by the URI.")> _
<RefreshProperties(RefreshProperties.All)> _
<DisplayName("File")> _
Public Overrides Property File() As System.String
        Get
            Return MyBase.File
        End Get
        Set(ByVal value As System.String)
            MyBase.File = value
        End Set
    End Property
    ''' <summary> Creates a DataURIBuilder from the string provided in the arguments.
    ''' </summary>
    Public Shared Function Parse(ByVal builder As System.String) As DataCSVBuilderWrite
        ' Same as calling the String constructor, so the shared license check runs first.
        Return New DataCSVBuilderWrite(builder)
    End Function
#End Region

End Class
#End Region

#Region "DataDirToXMLBuilder"
''' <summary>
''' Directory-enumeration settings that round-trip through a builder string. Unlike the other
''' builders here, it has no builder base class, and it parses and formats its own string.
''' </summary>
<Serializable()> _
<LicenseProvider(GetType(OMNISC_RT_LICENSE_MANAGER))> _
Public Class DataDirToXMLBuilder

#Region "Objects"

    ''' <summary>
    ''' The raw path field can hold Nothing, because the Path setter stores any value; the getter
    ''' turns Nothing into "".
    ''' </summary>
    Private m_path As String
  Private m_filter As String
  Private m_search As System.IO.SearchOption
    ''' <summary>
    ''' The default value 0 is FileReadOption.Disabled. SetDefaults also sets it explicitly.
    ''' </summary>
    Private m_reader As FileReadOption

#End Region

#Region "Constructors"
    Shared Sub New()
        LicenseManager.Validate(GetType(DataDirToXMLBuilder))
    End Sub
    ''' <summary>
    ''' SetDefaults replaces the Nothing fields with "", so the property getters never need to fall
    ''' back.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        Call SetDefaults()
    End Sub
    Public Sub New(ByVal builder As String)
        MyBase.New()
        ' Defaults are set first because SetData assigns only Path. Filter, Search and FileReader
        ' keep their default values, whatever parameters the string contains. A Nothing builder
        ' fails at its first IndexOf call.
        Call SetDefaults()
        Call SetData(builder)
    End Sub
#End Region

#Region "Properties"
    ''' <summary>
    ''' Gets or sets the Path property.
    ''' </summary>
    <Category("Directory")> _
    <RefreshProperties(RefreshProperties.All)> _
    <Editor(GetType(System.Windows.Forms.Design.FolderNameEditor), GetType(System.Drawing.Design.UITypeEditor))> _
    <DisplayName("Path")> _
    <Description("The Path to the Directory to Enumerate.")> _
    Public Property Path() As System.String
        Get
            ' Reading Path never yields Nothing, so callers can concatenate it directly, as
            ' GetLocation does.
            If Not Me.m_path Is Nothing Then
                Return m_path
            Else
                Return ""
            End If
        End Get
        Set(ByVal value As System.String)
            m_path = value
        End Set
    End Property
    ''' <summary>
    ''' Gets or sets the filter property.
    ''' </summary>
    <Category("Directory")> _
  <RefreshProperties(RefreshProperties.All)> _
  <DisplayName("File Filter")> _
  <Description("The File Filter for the Directory Enumerator.")> _
  Public Property Filter() As System.String
        Get
            ' As with Path, Nothing is reported as "", so GetParameters writes "filter=" with an
            ' empty value.
            If Not Me.m_filter Is Nothing Then
                Return Me.m_filter
            Else
                Return ""
            End If
        End Get
        Set(ByVal Value As System.String)
            Me.m_filter = Value
        End Set
    End Property
    ''' <summary>
    ''' Gets or sets the search type property.
    ''' </summary>
    <Category("Directory")> _
  <RefreshProperties(RefreshProperties.All)> _
  <DisplayName("Search Option")> _
  <Description("The Search Option for the Directory Enumerator. The Search option can be the Top Level Diretory only or all Directories in the Path.")> _
  Public Property Search() As System.IO.SearchOption
        Get
            ' The value is written by GetParameters as its enum name, for example
            ' "AllDirectories".
            Return Me.m_search
        End Get
        Set(ByVal Value As System.IO.SearchOption)
            Me.m_search = Value
        End Set
    End Property
    ''' <summary>
    ''' Gets or sets the file read option property.
    ''' </summary>
    <Category("Directory")> _
    <RefreshProperties(RefreshProperties.All)> _
    <DisplayName("File Reader")> _
    <Description("The option to Enable the File Reader to Read File Data.")> _
    Public Property FileReader() As FileReadOption
        Get
            Return Me.m_reader
        End Get
        Set(ByVal Value As FileReadOption)
            Me.m_reader = Value
        End Set
    End Property

    ''' <summary>
    ''' GetParameters writes the member name, for example "CSV_WithHeader". Renaming a member
    ''' therefore changes the text of every builder string written from then on.
    ''' </summary>
    Public Enum FileReadOption
        Disabled
        Text
        Binary
        XML
        CSV_WithHeader
        CSV_NoHeader
        JSon
        Exif
        HTML
        Zip
        Auto
    End Enum
#End Region

#Region "Methods"
    ''' <summary> Creates a DataDirToXMLBuilder from the string provided in the arguments.
    ''' </summary>
    Public Shared Function Parse(ByVal builder As System.String) As DataDirToXMLBuilder
        ' Only the path is taken from the string; see SetData.
        Return New DataDirToXMLBuilder(builder)
    End Function

  ''' <summary> Populates the object's values to defaults.
    ''' </summary>
    Public Sub SetDefaults()

        Me.Path = ""
        Me.Filter = ""
        Me.Search = System.IO.SearchOption.TopDirectoryOnly
        Me.FileReader = FileReadOption.Disabled

    End Sub
    ''' <summary> Sets the DataDirToXMLBuilder from the string provided in the arguments.
    ''' </summary>
    Public Sub SetData(ByVal builder As System.String)
        Dim schemeEnd As Integer = builder.IndexOf("//")
        If schemeEnd >= 0 Then
            builder = builder.Remove(0, schemeEnd + 2)
        End If
        ' Cancel then cuts at the first ";", so the example becomes "C:\d". Any parameters are
        ' discarded rather than read into Filter, Search or FileReader.
        Cancel(builder)

        Me.Path = builder
    End Sub
    ''' <summary> Gets the Location of the DataDirToXMLBuilder. In most cases, this is the File reference.
    ''' </summary>
    Public Function GetLocation(ByVal File As String) As String
        ' SetData overwrites Path as a side effect, so calling GetLocation changes the object.
        Call SetData(File)
        ' With Path "C:\d", Filter "*.txt" and the defaults, the result is
        ' "//C:\d;filter=*.txt;search=TopDirectoryOnly;reader=Disabled".
        Return URIHelper_Args.UriPathSeparationString & Me.Path & GetParameters()
    End Function
    ''' <summary> Gets the Parameters of the DataDirToXMLBuilder.
    ''' </summary>
    Public Function GetParameters() As String
        ' The parameters are written in a fixed order: filter, search, reader. Each one is
        ' FieldSpliter + key + ValueGrouper + value, with no escaping. A filter containing ";"
        ' would therefore be cut at that point by Cancel when the string is read back.
        Return FieldSpliter & FilterKey & ValueGrouper & Me.Filter & FieldSpliter & _
        SearchKey & ValueGrouper & Me.Search.ToString() & FieldSpliter & ReaderKey & ValueGrouper & Me.FileReader.ToString()
    End Function
    ''' <summary> Gets the string representation of the whole DataDirToXMLBuilder.
    ''' </summary>
    Public Function GetBuilder() As String
        ' The object's own Path is parsed again through SetData. A Path containing "//" or ";" is
        ' trimmed and stored back during this call.
        Return GetLocation(Me.Path)
    End Function
    Public Function IsValid() As Boolean
        'Returns whether the Uri is valid.
        Return True
    End Function

    ''' <summary>
    ''' Checks for text between the first ParamsStart and the last ParamsEnd; nothing after that "="
    ''' is inspected.
    ''' </summary>
    Public Shared Function HasParams(ByVal builder As String) As Boolean
        If builder.Contains(ParamsStart.ToString()) AndAlso builder.Contains(ParamsEnd.ToString()) Then
            ' The +1 skips the ";" itself. For ";filter=x", ParamStart is 1 and ParamEnd is 7, so
            ' the result is True.
            Dim ParamStart As Integer = builder.IndexOf(ParamsStart) + 1
            Dim ParamEnd As Integer = builder.LastIndexOf(ParamsEnd)
            ' For ";=", ParamStart and ParamEnd are both 1, so this test fails and the function
            ' returns False. An "=" that only appears before the first ";" also fails here.
            If ParamEnd > ParamStart Then
                Dim ParamsDataLength As Integer = (ParamEnd - ParamStart)
                If ParamsDataLength > 0 Then
                    Return True
                End If
            End If
        End If

        Return False
    End Function
#End Region

End Class
#End Region

#Region "DataDRSBuilder"
''' <summary>
''' Read variant for DRS, DRT and XML files. Unlike the CSV builders, it derives directly from
''' DataURIBuilder.
''' </summary>
<Serializable()> _
<LicenseProvider(GetType(OMNISC_RT_LICENSE_MANAGER))> _
Public Class DataDRSBuilderRead

#Region "Inheritance"

  Inherits DataURIBuilder
#End Region

#Region "Constructors"
        Shared Sub New()
            LicenseManager.Validate(GetType(DataDRSBuilderRead))
        End Sub

        Public Sub New()
            MyBase.New()
        End Sub

        Public Sub New(ByVal builder As String)
            MyBase.New(builder)
        End Sub

        Public Sub New(ByVal builder As System.Uri)
            MyBase.New(builder)
        End Sub
#End Region
#Region "Properties"

''' <summary>
''' The read dialog offers .drs, .drt and .xml files, while the write variant offers only .drs.
''' </summary>
<OpenFile()> _
<FileDialogFilter("DRS files (*.drs)|*.drs|DRT files (*.drt)|*.drt|XML files (*.xml)|*.xml|All files (*.*)|*.*")> _
<Category("Location")> _
<RefreshProperties(RefreshProperties.All)> _
<DisplayName("File")> _
<Editor(GetType(UIFilenameEditor), GetType(System.Drawing.Design.UITypeEditor))> _
<Description("The File resource referenced by the URI.")> _
Public Overrides Property File() As System.String
        Get
            Return MyBase.File
        End Get
        Set(ByVal value As System.String)
            MyBase.File = value
        End Set
    End Property
#End Region

End Class
''' <summary>
''' Write variant for DRS files; only its attributes differ from DataDRSBuilderRead.
''' </summary>
<Serializable()> _
<LicenseProvider(GetType(OMNISC_RT_LICENSE_MANAGER))> _
Public Class DataDRSBuilderWrite

#Region "Inheritance"

  Inherits DataURIBuilder
#End Region

#Region "Constructors"
        Shared Sub New()
            LicenseManager.Validate(GetType(DataDRSBuilderWrite))
        End Sub

        Public Sub New()
            MyBase.New()
        End Sub

        Public Sub New(ByVal builder As String)
            MyBase.New(builder)
        End Sub

        Public Sub New(ByVal builder As System.Uri)
            MyBase.New(builder)
        End Sub
#End Region
#Region "Properties"

<Description("The File resource referenced by the URI.")> _
<Category("Location")> _
<DisplayName("File")> _
<Editor(GetType(UIFilenameEditor), GetType(System.Drawing.Design.UITypeEditor))> _
<SaveFile()> _
<FileDialogFilter("DRS files (*.drs)|*.drs|All files (*.*)|*.*")> _
<RefreshProperties(RefreshProperties.All)> _
Public Overrides Property File() As System.String
        Get
            Return MyBase.File
        End Get
        Set(ByVal value As System.String)
            MyBase.File = value
        End Set
    End Property
#End Region

End Class
#End Region

#Region "DataFiltersBuilder"
''' <summary>
''' Read variant for DTF files, forwarding everything to DataURIBuilder.
''' </summary>
<Serializable()> _
<LicenseProvider(GetType(OMNISC_RT_LICENSE_MANAGER))> _
Public Class DataFiltersBuilderRead

#Region "Inheritance"

  Inherits DataURIBuilder
#End Region

#Region "Constructors"
        Shared Sub New()
            LicenseManager.Validate(GetType(DataFiltersBuilderRead))
        End Sub

        Public Sub New()
            MyBase.New()
        End Sub

        Public Sub New(ByVal builder As String)
            MyBase.New(builder)
        End Sub

        Public Sub New(ByVal builder As System.Uri)
            MyBase.New(builder)
        End Sub
#End Region
#Region "Properties"

<Description("The File resource referenced by the URI.")> _
<FileDialogFilter("DTF files (*.dtf)|*.dtf|All files (*.*)|*.*")> _
<DisplayName("File")> _
<Editor(GetType(UIFilenameEditor), GetType(System.Drawing.Design.UITypeEditor))> _
<RefreshProperties(RefreshProperties.All)> _
<OpenFile()> _
<Category("Location")> _
Public Overrides Property File() As System.String
        Get
            Return MyBase.File
        End Get
        Set(ByVal value As System.String)
            MyBase.File = value
        End Set
    End Property
#End Region

End Class
''' <summary>
''' Write variant for DTF files; the same as DataFiltersBuilderRead except for SaveFile in place of
''' OpenFile.
''' </summary>
<Serializable()> _
<LicenseProvider(GetType(OMNISC_RT_LICENSE_MANAGER))> _
Public Class DataFiltersBuilderWrite

#Region "Inheritance"

  Inherits DataURIBuilder
#End Region

#Region "Constructors"
        Shared Sub New()
            LicenseManager.Validate(GetType(DataFiltersBuilderWrite))
        End Sub

        Public Sub New()
            MyBase.New()
        End Sub

        Public Sub New(ByVal builder As String)
            MyBase.New(builder)
        End Sub

        Public Sub New(ByVal builder As System.Uri)
            MyBase.New(builder)
        End Sub
#End Region
#Region "Properties"

<FileDialogFilter("DTF files (*.dtf)|*.dtf|All files (*.*)|*.*")> _
<DisplayName("File")> _
<RefreshProperties(RefreshProperties.All)> _
<SaveFile()> _
<Category("Location")> _
<Description("The File resource referenced by the URI.")> _
<Editor(GetType(UIFilenameEditor), GetType(System.Drawing.Design.UITypeEditor))> _
Public Overrides Property File() As System.String
        Get
            Return MyBase.File
        End Get
        Set(ByVal value As System.String)
            MyBase.File = value
        End Set
    End Property
#End Region

End Class
#End Region

#Region "DataFPKBuilder"
''' <summary>
''' FPK has only a write variant, and its File is edited through a folder choice rather than a file
''' dialog.
''' </summary>
<Serializable()> _
<LicenseProvider(GetType(OMNISC_RT_LICENSE_MANAGER))> _
Public Class DataFPKBuilderWrite

#Region "Inheritance"

  Inherits DataURIBuilder
#End Region

#Region "Constructors"
        Shared Sub New()
            LicenseManager.Validate(GetType(DataFPKBuilderWrite))
        End Sub

        Public Sub New()
            MyBase.New()
        End Sub

        Public Sub New(ByVal builder As String)
            MyBase.New(builder)
        End Sub

        Public Sub New(ByVal builder As System.Uri)
            MyBase.New(builder)
        End Sub
#End Region
#Region "Properties"

''' <summary>
''' OpenFolder(True) takes the place of the OpenFile/SaveFile and FileDialogFilter attributes used
''' by the other builders.
''' </summary>
<OpenFolder(True)> _
<Editor(GetType(UIFilenameEditor), GetType(System.Drawing.Design.UITypeEditor))> _
<DisplayName("File")> _
<Description("The File resource referenced by the URI.")> _
<Category("Location")> _
<RefreshProperties(RefreshProperties.All)> _
Public Overrides Property File() As System.String
        Get
            Return MyBase.File
        End Get
        Set(ByVal value As System.String)
            MyBase.File = value
        End Set
    End Property
#End Region

End Class
#End Region

#Region "DataHTMLBuilder"
''' <summary>
''' Read variant for HTML files, adding a decoding switch that the write variant lacks.
''' </summary>
<Serializable()> _
<LicenseProvider(GetType(OMNISC_RT_LICENSE_MANAGER))> _
Public Class DataHTMLBuilderRead

#Region "Inheritance"

  Inherits DataURIBuilder
#End Region

#Region "Constructors"
        Shared Sub New()
            LicenseManager.Validate(GetType(DataHTMLBuilderRead))
        End Sub

        Public Sub New()
            MyBase.New()
        End Sub

        Public Sub New(ByVal builder As String)
            MyBase.New(builder)
        End Sub

        Public Sub New(ByVal builder As System.Uri)
            MyBase.New(builder)
        End Sub
#End Region
#Region "Properties"

<RefreshProperties(RefreshProperties.All)> _
<Editor(GetType(UIFilenameEditor), GetType(System.Drawing.Design.UITypeEditor))> _
<Description("The File resource referenced by the URI.")> _
<DisplayName("File")> _
<FileDialogFilter("HTML files (*.html)|*.html|HTM files (*.htm)|*.htm|All files (*.*)|*.*")> _
<OpenFile()> _
<Category("Location")> _
Public Overrides Property File() As System.String
        Get
            Return MyBase.File
        End Get
        Set(ByVal value As System.String)
            MyBase.File = value
        End Set
    End Property

    ''' <summary>
    ''' Default of HTMLEncodingParse: the HTML text is decoded while it is parsed.
    ''' </summary>
    Protected Const defHTMLEncodingParse As Boolean = True

    ''' <summary>
    ''' Starts as defHTMLEncodingParse (True) in every new instance; only the setter overload below
    ''' changes it.
    ''' </summary>
    Private m_HTMLEncodingParse As Boolean = defHTMLEncodingParse

    ''' <summary>
    ''' Whether HTML encoded text (such as "&amp;") is decoded while the page is parsed.
    ''' </summary>
    Public Function HTMLEncodingParse() As Boolean
        Return m_HTMLEncodingParse
    End Function
    ''' <summary>
    ''' The getter and setter are an overloaded method pair rather than a property, so the value
    ''' does not appear in a property grid next to File.
    ''' </summary>
    Public Sub HTMLEncodingParse(ByVal value As Boolean)
        m_HTMLEncodingParse = value
    End Sub
#End Region

End Class
''' <summary>
''' Write variant for HTML files; only its SaveFile attribute differs from the read variant, which
''' also carries the decoding switch.
''' </summary>
<Serializable()> _
<LicenseProvider(GetType(OMNISC_RT_LICENSE_MANAGER))> _
Public Class DataHTMLBuilderWrite

#Region "Inheritance"

  Inherits DataURIBuilder
#End Region

#Region "Constructors"
        Shared Sub New()
            LicenseManager.Validate(GetType(DataHTMLBuilderWrite))
        End Sub

        Public Sub New()
            MyBase.New()
        End Sub

        Public Sub New(ByVal builder As String)
            MyBase.New(builder)
        End Sub

        Public Sub New(ByVal builder As System.Uri)
            MyBase.New(builder)
        End Sub
#End Region
#Region "Properties"

<Category("Location")> _
<Editor(GetType(UIFilenameEditor), GetType(System.Drawing.Design.UITypeEditor))> _
<RefreshProperties(RefreshProperties.All)> _
<SaveFile()> _
<Description("The File resource referenced by the URI.")> _
<DisplayName("File")> _
<FileDialogFilter("HTML files (*.html)|*.html|HTM files (*.htm)|*.htm|All files (*.*)|*.*")> _
Public Overrides Property File() As System.String
        Get
            Return MyBase.File
        End Get
        Set(ByVal value As System.String)
            MyBase.File = value
        End Set
    End Property
#End Region

End Class
#End Region

#Region "URIHelper_Args"
''' <summary>
''' The separators and keys of the builder strings that DataDirToXMLBuilder writes:
''' UriPathSeparationString, the path, then FieldSpliter + key + ValueGrouper + value for each
''' parameter.
''' </summary>
Public Module URIHelper_Args

    ''' <summary>
    ''' Written as the prefix of every builder string. SetData uses the same text as the marker it
    ''' strips through.
    ''' </summary>
    Public Const UriPathSeparationString As String = "//"
    Public Const FieldSpliter As String = ";"
    Public Const ValueGrouper As String = "="

    ''' <summary>
    ''' These keys appear in the output only; SetData never looks for them when parsing.
    ''' </summary>
    Public Const FilterKey As String = "filter"
    Public Const SearchKey As String = "search"
    Public Const ReaderKey As String = "reader"

    ''' <summary>
    ''' The parameters run from the first field splitter to the last value grouper.
    ''' </summary>
    Public Const ParamsStart As Char = ";"c
    ''' <summary>
    ''' ParamsStart and ParamsEnd reuse the characters of FieldSpliter and ValueGrouper. Changing
    ''' one of those separators without changing its Char twin would make HasParams test a different
    ''' layout from the one GetParameters writes.
    ''' </summary>
    Public Const ParamsEnd As Char = "="c

    ''' <summary>
    ''' Cuts the parameters off <paramref name="value"/>, leaving the path: "C:\d;filter=*.txt"
    ''' becomes "C:\d".
    ''' </summary>
    Public Sub Cancel(ByRef value As String)
        ' Only the first ";" matters. A value without one is left unchanged, and a value starting
        ' with ";" becomes "". Because the parameter is ByRef, the caller's variable itself is
        ' replaced.
        Dim paramsAt As Integer = value.IndexOf(FieldSpliter)
        If paramsAt >= 0 Then
            value = value.Substring(0, paramsAt)
        End If
    End Sub

End Module
#End Region
