' Builders in this file describe where a data source lives as a URI string and expose its settings
' to a designer property grid. Most come in Read/Write pairs that override File only to change its
' editor attributes: OpenFile versus SaveFile, plus a dialog filter. The CSV builder sends the
' part of the URI before "?" to its base class and reads delimiter settings from
' "#DtInfo:Key#Value" segments joined by "|" after it. The directory builder has no base builder
' and round-trips its four settings through a fixed "?f=...&s=...&reader=..." query. Each Parse
' function shown creates an empty instance and then calls SetData.
Imports System.ComponentModel
Imports System.Drawing.Design
Imports System.Windows.Forms.Design

Namespace DataURIHelper

    ''' <summary>
    ''' Because the File override is auto-implemented, its value is kept in this class's own backing
    ''' field and the base accessors are not called.
    ''' </summary>
    <Serializable()> Public Class DataCSSBuilderRead : Inherits DataURIBuilder

        ''' <summary>
        ''' The base class's parameterless constructor runs implicitly and sets up all state.
        ''' </summary>
        Public Sub New()

        End Sub

        Public Sub New(ByVal uri As String)
            MyBase.New(uri)
        End Sub

        Public Sub New(ByVal uri As Uri)
            MyBase.New(uri)
        End Sub

        ''' <summary>
        ''' Apart from the type name, this pair differs only in marking the File editor OpenFile
        ''' here and SaveFile in DataCSSBuilderWrite.
        ''' </summary>
        <Editor(GetType(UIFilenameEditor), GetType(UITypeEditor))>
        <DisplayName("File")>
        <Category("Location")>
        <Description("The File resource referenced by the URI.")>
        <RefreshProperties(RefreshProperties.All)>
        <OpenFile()>
        <FileDialogFilter("CSS files (*.css)|*.css|All files (*.*)|*.*")>
        Public Overrides Property File As String

    End Class

    ''' <summary>
    ''' This is the same as DataCSSBuilderRead, except that File is marked SaveFile instead of
    ''' OpenFile.
    ''' </summary>
    <Serializable()> Public Class DataCSSBuilderWrite : Inherits DataURIBuilder

        Public Sub New()

        End Sub

        Public Sub New(ByVal uri As String)
            MyBase.New(uri)
        End Sub

        Public Sub New(ByVal uri As Uri)
            MyBase.New(uri)
        End Sub

        <DisplayName("File")>
        <Category("Location")>
        <Editor(GetType(UIFilenameEditor), GetType(UITypeEditor))>
        <Description("The File resource referenced by the URI.")>
        <RefreshProperties(RefreshProperties.All)>
        <SaveFile()>
        <FileDialogFilter("CSS files (*.css)|*.css|All files (*.*)|*.*")>
        Public Overrides Property File As String

    End Class

    ''' <summary>
    ''' Data CSV URI Builder class for CSV URI Data Files.
    ''' </summary>
    ''' <remarks></remarks>
    <Serializable()> Public Class DataCSVBuilder
        Inherits DataURIBuilderEncrypted

        ' Methods
        Public Sub New()
            MyBase.New()
        End Sub

        Public Sub New(ByVal uri As String)
            MyBase.New(uri)
        End Sub

        Public Sub New(ByVal uri As Uri)
            MyBase.New(uri)
        End Sub

        ''' <summary>
        ''' This override carries no editor or dialog attributes; DataCSVBuilderRead and
        ''' DataCSVBuilderWrite override it again to add them.
        ''' </summary>
        <DisplayName("File")>
        <Category("Location")>
        <Description("The File resource referenced by the URI.")>
        <RefreshProperties(RefreshProperties.All)>
        Public Overrides Property File As String

        ''' <summary>
        ''' Joins the base class's folder and file fields with a backslash, so folder "C:\data" and
        ''' file "a.csv" give File "C:\data\a.csv".
        ''' </summary>
        Public Overrides Sub SetDefaults()

            Dim strFI = _folder + "\" + _file
            Me.File = strFI

        End Sub

        ' Data
        Public Const Default_Separator As Char = ","
        ''' <summary>
        ''' The four quotes are VB's escaped literal for a single double-quote character.
        ''' </summary>
        Public Const Default_TextQualifier As Char = """"

        <Category("Data CSV")>
        <Description("The CSV or Text Data has a Column Header.")>
        <DisplayName("Has Header")>
        <RefreshProperties(RefreshProperties.All)>
        Public Property HasHeader As Boolean = True

        ' Properties
        <Category("Data CSV")>
        <Description("The CSV Data Character Separator.")>
        <DisplayName("Separator")>
        <RefreshProperties(RefreshProperties.All)>
        Public Property Separator As Char = Default_Separator

        ''' <summary>
        ''' This value is stored and round-tripped separately from Separator, and nothing here makes
        ''' the two agree.
        ''' </summary>
        <Category("Data CSV")>
        <Description("The CSV or Text Data is Tab Delimited.")>
        <DisplayName("Tab Delimited")>
        <RefreshProperties(RefreshProperties.All)>
        Public Property TabDelimited As Boolean = True

        <Category("Data CSV")>
        <Description("The CSV Data Text Qualifier.")>
        <DisplayName("Text Qualifier")>
        <RefreshProperties(RefreshProperties.All)>
        Public Property TextQualifier As Char = Default_TextQualifier

        ''' <summary>
        ''' Any CSV setting not found in the string keeps its property default.
        ''' </summary>
        Public Shared Function Parse(ByVal uri As String) As DataCSVBuilder
            Dim b As New DataCSVBuilder
            b.SetData(uri)
            Return b
        End Function

        ''' <summary>
        ''' Splits the string at its first "?": the part before it becomes a Uri for the base class,
        ''' and the text after it is scanned for CSV settings.
        ''' </summary>
        Public Overrides Sub SetData(ByVal uri As String)

            Dim qm As Integer = uri.IndexOf("?")
            Dim c As Uri
            ' A "?" at index 0 counts as no query, so the whole string goes to the Uri
            ' constructor.
            If qm > 0 Then
                c = New Uri(uri.Substring(0, qm))
            Else
                c = New Uri(uri)
            End If

            ' AbsoluteUri gives the escaped form, so a space reaches the base class as %20.
            MyBase.SetData(c.AbsoluteUri)

            Dim _parameters As String
            ' When there is no "?", IndexOf gives -1, the start becomes 0, and the whole URI is
            ' scanned for the key names.
            _parameters = uri.Substring(uri.IndexOf("?") + 1, uri.Length - (uri.IndexOf("?") + 1))

            Dim delimsearch = "#DtInfo:"
            ' Count is never negative, so this block runs for any text; an empty string splits
            ' into one empty segment, which matches no key.
            If _parameters.Count >= 0 Then

                Dim _paramValues = _parameters.Split("|")
                ' Keys are tested in this order and the first match wins for each segment.
                ' Segments with no key are ignored, and a later segment for the same key
                ' overwrites an earlier one.
                For Each v In _paramValues
                    If v.Contains("Separator") Then
                        ' The search for "#" starts at index 8, the length of "#DtInfo:", so it
                        ' skips the leading marker. In "#DtInfo:Separator#;" it finds the "#" at
                        ' 17 and takes ";". The string is implicitly converted to Char, which
                        ' keeps its first character.
                        Me.Separator = v.Substring(v.IndexOf("#", delimsearch.Length) + 1)
                    ElseIf v.Contains("TextQualifier") Then
                        Me.TextQualifier = v.Substring(v.IndexOf("#", delimsearch.Length) + 1)
                    ElseIf v.Contains("HasHeader") Then
                        ' CType accepts the "True"/"False" text that GetParameters writes, and
                        ' numeric text too; any other text throws an InvalidCastException.
                        Me.HasHeader = CType(v.Substring(v.IndexOf("#", delimsearch.Length) + 1), Boolean)
                    ElseIf v.Contains("TabDelimited") Then
                        Me.TabDelimited = CType(v.Substring(v.IndexOf("#", delimsearch.Length) + 1), Boolean)
                    End If
                Next

            End If

        End Sub

        ''' <summary>
        ''' The datakey argument is not used; the result is the same parameter string GetParameters
        ''' returns, with no location part.
        ''' </summary>
        Public Function GetURI(ByVal datakey As String) As String

            Return GetParameters()

        End Function

        ''' <summary>
        ''' Builds the text that SetData parses back. With defaults it is
        ''' ?#DtInfo:Separator#,|#DtInfo:TextQualifier#"|#DtInfo:HasHeader#True|#DtInfo:TabDelimited#True.
        ''' </summary>
        Public Overrides Function GetParameters() As String

            Dim delimsearch = "#DtInfo:"

            Dim data As String = "?"
            data += delimsearch + "Separator" + "#" + Separator.ToString + "|"
            data += delimsearch + "TextQualifier" + "#" + TextQualifier.ToString + "|"
            data += delimsearch + "HasHeader" + "#" + HasHeader.ToString + "|"
            data += delimsearch + "TabDelimited" + "#" + TabDelimited.ToString

            Return data

        End Function

        ''' <summary>
        ''' Returns True only when non-blank text follows the first "?": "a.csv?" and "a.csv?  "
        ''' give False, while "a.csv?x" gives True.
        ''' </summary>
        Public Shared Function HasParams(ByVal uri As String) As Boolean

            If uri.Contains("?") Then
                Dim vCheck = uri.Substring(uri.IndexOf("?") + 1, uri.Length - (uri.IndexOf("?") + 1)).Trim
                If vCheck <> "" Then
                    Return True
                Else
                    Return False
                End If
            Else
                Return False
            End If

        End Function

    End Class

    ''' <summary>
    ''' Adds the file editor and CSV/TXT dialog filter to File; delimiter settings and their parsing
    ''' come from DataCSVBuilder.
    ''' </summary>
    <Serializable()> Public Class DataCSVBuilderRead : Inherits DataCSVBuilder

        Public Sub New()

        End Sub

        Public Sub New(ByVal uri As String)
            MyBase.New(uri)
        End Sub

        Public Sub New(ByVal uri As Uri)
            MyBase.New(uri)
        End Sub

        ''' <summary>
        ''' Shadows the base Parse so the result has this type; SetData is the overridden CSV
        ''' version, so parsing is unchanged.
        ''' </summary>
        Public Shared Shadows Function Parse(ByVal uri As String) As DataCSVBuilderRead
            Dim b As New DataCSVBuilderRead
            b.SetData(uri)
            Return b
        End Function

        <Editor(GetType(UIFilenameEditor), GetType(UITypeEditor))>
        <DisplayName("File")>
        <Category("Location")>
        <Description("The File resource referenced by the URI.")>
        <RefreshProperties(RefreshProperties.All)>
        <OpenFile()>
        <FileDialogFilter("CSV files (*.csv)|*.csv|Text files (*.txt)|*.txt|All files (*.*)|*.*")>
        Public Overrides Property File As String

    End Class

    <Serializable()> Public Class DataCSVBuilderWrite : Inherits DataCSVBuilder

        Public Sub New()

        End Sub

        Public Sub New(ByVal uri As String)
            MyBase.New(uri)
        End Sub

        Public Sub New(ByVal uri As Uri)
            MyBase.New(uri)
        End Sub

        ''' <summary>
        ''' This mirrors DataCSVBuilderRead.Parse for the Write type.
        ''' </summary>
        Public Shared Shadows Function Parse(ByVal uri As String) As DataCSVBuilderWrite
            Dim b As New DataCSVBuilderWrite
            b.SetData(uri)
            Return b
        End Function

        <DisplayName("File")>
        <Editor(GetType(UIFilenameEditor), GetType(UITypeEditor))>
        <Category("Location")>
        <Description("The File resource referenced by the URI.")>
        <SaveFile()>
        <RefreshProperties(RefreshProperties.All)>
        <FileDialogFilter("CSV files (*.csv)|*.csv|Text files (*.txt)|*.txt|All files (*.*)|*.*")>
        Public Overrides Property File As String

    End Class

    ''' <summary>
    ''' Path holds the location itself, and GetParameters rebuilds the whole URI from the four
    ''' properties instead of relying on a base builder.
    ''' </summary>
    <Serializable()> Public Class DataDirToXMLBuilder

        Public Sub New()

        End Sub

        ''' <summary>
        ''' Parsing happens at once, so a malformed string makes the constructor throw.
        ''' </summary>
        Public Sub New(ByVal uri As String)
            Me.SetData(uri)
        End Sub

#Region " Properties "

#Region " Path "

        <Category("Directory")>
        <Description("The Path to the Directory to Enumerate.")>
        <DisplayName("Path")>
        <EditorAttribute(GetType(FolderNameEditor), GetType(UITypeEditor))>
        <RefreshProperties(RefreshProperties.All)>
        Public Property Path As String

#End Region

#Region " Filter "

        <Category("Directory")>
        <Description("The File Filter for the Directory Enumerator.")>
        <DisplayName("File Filter")>
        <RefreshProperties(RefreshProperties.All)>
        Public Property Filter As String

#End Region

#Region " Search "

        <Category("Directory")>
        <Description("The Search Option for the Directory Enumerator. The Search option can be the Top Level Diretory only or all Directories in the Path.")>
        <DisplayName("Search Option")>
        <RefreshProperties(RefreshProperties.All)>
        Public Property Search As IO.SearchOption

#End Region

#Region " File Reader "

        <Category("Directory")>
        <Description("The option to Enable the File Reader to Read File Data.")>
        <DisplayName("File Reader")>
        <RefreshProperties(RefreshProperties.All)>
        Public Property FileReader As FileReadOption

#End Region

#End Region

        Public Shared Function Parse(ByVal uri As String) As DataDirToXMLBuilder
            Dim b As New DataDirToXMLBuilder
            b.SetData(uri)
            Return b
        End Function

        ''' <summary>
        ''' Search and FileReader are not touched; on a new instance both hold their zero values,
        ''' TopDirectoryOnly and Disabled.
        ''' </summary>
        Public Sub SetDefaults()
            Path = ""
            Filter = "*.*"
        End Sub

        ''' <summary>
        ''' Sets the Data using the Configuration URI String to set the Path, Filter, Search and FileReader properties.
        ''' </summary>
        ''' <param name="uri"></param>
        ''' <remarks></remarks>
        Public Sub SetData(ByVal uri As String)
            Dim xdata As Uri = New Uri(uri)
            ' LocalPath turns a file URI back into a file system path.
            Me.Path = xdata.LocalPath
            ' Query begins with "?f=", so the code skips 3 characters and reads up to "&s". For
            ' example, "?f=*.txt&s=AllDirectories&reader=1" gives Filter "*.txt", Search
            ' AllDirectories and FileReader Text.
            Me.Filter = xdata.Query.Substring(3, xdata.Query.IndexOf("&s") - 3)
            ' Search is parsed by enum name from between "&s=" and "&reader=". The parameters must
            ' appear in the order GetParameters writes them, otherwise Substring gets a negative
            ' length and throws.
            Me.Search = CType([Enum].Parse(GetType(IO.SearchOption), xdata.Query.Substring(xdata.Query.IndexOf("&s=") + 3, xdata.Query.IndexOf("&reader=") - xdata.Query.IndexOf("&s=") - 3)), IO.SearchOption)
            ' Everything after the 8-character "&reader=" must be an integer; it is cast to
            ' FileReadOption even when it matches no listed member.
            Me.FileReader = CType(CType(xdata.Query.Substring(xdata.Query.IndexOf("&reader=") + 8, xdata.Query.Length - xdata.Query.IndexOf("&reader=") - 8), Integer), FileReadOption)
        End Sub

        Public Function GetLocation(ByVal uri As String) As String
            Return uri.Substring(8, uri.IndexOf("?") - 8)
        End Function

        Public Function GetParameters() As String

            Dim data As String = "?"

            Dim xuri As Uri
            ' Before parsing, ":/" is widened to "://" and backslashes become forward slashes.
            xuri = New Uri(Path.Replace(":/", "://").Replace("\", "/"))
            ' The filter is written with "/" removed, Search by its enum name and FileReader by
            ' its number, which is the layout SetData reads.
            Return xuri.AbsoluteUri + data + "f=" + Filter.Replace("/", "").ToString + "&s=" + Search.ToString.Replace("/", "") + "&reader=" + CType(FileReader, Integer).ToString

        End Function

        Public Function GetBuilder() As String

            Return GetParameters()

        End Function

        Public Function IsValid() As Boolean

            ' Reports whether the directory can be enumerated with the current settings. The
            ' GetFiles result is discarded, and any exception gives False, such as a missing
            ' directory, a null Path, or a null Filter on an instance never given SetDefaults or
            ' SetData.
            Try

                Dim u As Uri = New Uri(Path.Replace("\", "/").Replace(":/", "://"))
                Select Me.Search
                    Case IO.SearchOption.AllDirectories
                        IO.Directory.GetFiles(u.LocalPath, Filter, IO.SearchOption.AllDirectories)
                    Case IO.SearchOption.TopDirectoryOnly
                        IO.Directory.GetFiles(u.LocalPath, Filter, IO.SearchOption.TopDirectoryOnly)
                End Select

                Return True
            Catch ex As Exception
                Return False
            End Try

        End Function

        Public Shared Function HasParams(ByVal uri As String) As Boolean
            If uri.Contains("?") Then
                Dim vCheck = uri.Substring(uri.IndexOf("?") + 1, uri.Length - (uri.IndexOf("?") + 1)).Trim
                If vCheck <> "" Then
                    Return True
                Else
                    Return False
                End If
            Else
                Return False
            End If
        End Function

#Region " File Read Option "

        ''' <summary>
        ''' GetParameters writes these numbers after "reader=", so renumbering members changes how
        ''' stored URIs are read.
        ''' </summary>
        Public Enum FileReadOption As Integer
            Disabled = 0
            Text = 1
            Binary = 2
            XML = 3
            CSV_WithHeader = 4
            CSV_NoHeader = 5
            JSon = 6
            Exif = 7
            HTML = 8
            Zip = 9
            Auto = 10 'Auto Option Selects the Read Data Method based on the File Extension Types of text, binary, xml, csv, exif, etc..
        End Enum

#End Region

    End Class

    ''' <summary>
    ''' In this DRS pair, the Read filter also offers DRT and XML files, while the Write filter
    ''' offers DRS only.
    ''' </summary>
    <Serializable()> Public Class DataDRSBuilderRead : Inherits DataURIBuilder

        Public Sub New()

        End Sub

        Public Sub New(ByVal uri As String)
            MyBase.New(uri)
        End Sub

        Public Sub New(ByVal uri As Uri)
            MyBase.New(uri)
        End Sub

        <Editor(GetType(UIFilenameEditor), GetType(UITypeEditor))>
        <DisplayName("File")>
        <Category("Location")>
        <Description("The File resource referenced by the URI.")>
        <RefreshProperties(RefreshProperties.All)>
        <OpenFile()>
        <FileDialogFilter("DRS files (*.drs)|*.drs|DRT files (*.drt)|*.drt|XML files (*.xml)|*.xml|All files (*.*)|*.*")>
        Public Overrides Property File As String

    End Class

    <Serializable()> Public Class DataDRSBuilderWrite : Inherits DataURIBuilder

        Public Sub New()

        End Sub

        Public Sub New(ByVal uri As String)
            MyBase.New(uri)
        End Sub

        Public Sub New(ByVal uri As Uri)
            MyBase.New(uri)
        End Sub

        <Editor(GetType(UIFilenameEditor), GetType(UITypeEditor))>
        <DisplayName("File")>
        <Category("Location")>
        <Description("The File resource referenced by the URI.")>
        <RefreshProperties(RefreshProperties.All)>
        <SaveFile()>
        <FileDialogFilter("DRS files (*.drs)|*.drs|All files (*.*)|*.*")>
        Public Overrides Property File As String

    End Class

    ''' <summary>
    ''' This pair follows the same pattern for DTF files.
    ''' </summary>
    <Serializable()> Public Class DataFiltersBuilderRead : Inherits DataURIBuilder

        Public Sub New()

        End Sub

        Public Sub New(ByVal uri As String)
            MyBase.New(uri)
        End Sub

        Public Sub New(ByVal uri As Uri)
            MyBase.New(uri)
        End Sub

        <Editor(GetType(UIFilenameEditor), GetType(UITypeEditor))>
        <DisplayName("File")>
        <Category("Location")>
        <Description("The File resource referenced by the URI.")>
        <RefreshProperties(RefreshProperties.All)>
        <OpenFile()>
        <FileDialogFilter("DTF files (*.dtf)|*.dtf|All files (*.*)|*.*")>
        Public Overrides Property File As String

    End Class

    <Serializable()> Public Class DataFiltersBuilderWrite : Inherits DataURIBuilder

        Public Sub New()

        End Sub

        Public Sub New(ByVal uri As String)
            MyBase.New(uri)
        End Sub

        Public Sub New(ByVal uri As Uri)
            MyBase.New(uri)
        End Sub

        <Editor(GetType(UIFilenameEditor), GetType(UITypeEditor))>
        <DisplayName("File")>
        <Category("Location")>
        <Description("The File resource referenced by the URI.")>
        <RefreshProperties(RefreshProperties.All)>
        <SaveFile()>
        <FileDialogFilter("DTF files (*.dtf)|*.dtf|All files (*.*)|*.*")>
        Public Overrides Property File As String

    End Class

    ''' <summary>
    ''' This is a write-only builder whose File editor is marked OpenFolder(True) and has no dialog
    ''' filter.
    ''' </summary>
    <Serializable()> Public Class DataFPKBuilderWrite : Inherits DataURIBuilder

        Public Sub New()

        End Sub

        Public Sub New(ByVal uri As String)
            MyBase.New(uri)
        End Sub

        Public Sub New(ByVal uri As Uri)
            MyBase.New(uri)
        End Sub

        <Editor(GetType(UIFilenameEditor), GetType(UITypeEditor))>
        <DisplayName("File")>
        <Category("Location")>
        <Description("The File resource referenced by the URI.")>
        <RefreshProperties(RefreshProperties.All)>
        <OpenFolder(True)>
        Public Overrides Property File As String

    End Class

End Namespace
