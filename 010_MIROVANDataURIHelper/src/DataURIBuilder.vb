Imports System.ComponentModel
Imports System.Drawing.Design
Imports System.Text
Imports System.IO

''' <summary>
''' <b>DataURIBuilder</b>, Base Class for <see cref="DataURIBuilderEncrypted" />.
''' </summary>
''' <remarks>
''' References "Property Editor [UIFilenameEditor]"
''' </remarks>
<Serializable(), _
TypeConverter(GetType(DataURIPropertiesConverter))> _
Public Class DataURIBuilder : Inherits DataURIBuilderBase

#Region "[ Constructors ]"

#Region ":: Default"

    Public Sub New()
        MyBase.New()
        Me.SetDefaults()
    End Sub

#End Region
#Region ":: First String"

    Public Sub New(uriString As String)
        MyBase.New(uriString)
        ' The File and options are read from the string as Parse reads them.
        If String.IsNullOrEmpty(uriString) Then Me.SetDefaults() Else Me.SetData(uriString)
    End Sub
#End Region
#Region ":: First Uri"

    Public Sub New(ByVal uri As Uri)
        MyBase.New(uri)
    End Sub

#End Region
#Region ":: String and Options"

    Public Sub New(uriString As String, options As URIOptions)
        MyBase.New(uriString)
        Me.Options = options
    End Sub

#End Region
#End Region
#Region "[ Options ]"

    ''' <summary>
    ''' How the data the URI names is to be opened.
    ''' </summary>
    <Flags()>
    Public Enum URIOptions As Integer
        None = 0
        Data_Open = 1
        File_Create = 2
    End Enum

    <Browsable(False), System.Xml.Serialization.XmlIgnore()>
    Public Property Options As URIOptions

    ''' <summary>
    ''' The local path of the file the URI names.
    ''' </summary>
    <Browsable(False), System.Xml.Serialization.XmlIgnore()>
    Public ReadOnly Property Name As String
        Get
            Return Me.LocalPath
        End Get
    End Property

    ''' <summary>
    ''' Lets go of the URI and its password view.
    ''' </summary>
    Public Sub Dispose()
        Me.Clear()
    End Sub

#End Region
#Region "[ Properties ]"

    ''' <include file='_COMMENTS.xml' path='//comments/base[@value="DataURIBuilder.File"]/*' />
    <CategoryAttribute("Location"), _
    DescriptionAttribute("The File resource referenced by the URI."), _
    DisplayNameAttribute("File"), _
    EditorAttribute(GetType(UIFilenameEditor), GetType(UITypeEditor)), _
    FileDialogFilter("All files (*.*)|*.*"), _
    OpenFile(), _
    RefreshPropertiesAttribute(RefreshProperties.All)> _
    Public Overridable Property File() As String
        Get
            Return Me.Parameter1
        End Get
        Set(ByVal Value As String)
            Me.Parameter1 = Value
        End Set
    End Property


#End Region
#Region "[ Methods ]"

    ''' <include file='_COMMENTS.xml' path='//comments/base[@value="DataURIBuilder.GetBuilder"]/*' />
    Public Overridable Function GetBuilder() As String
        ' Here File reads Parameter1, so the fallback matters only when an override of File
        ' returns Nothing. Concat turns Nothing into an empty string, so this never returns
        ' Nothing. The options follow the File, as SetData reads them back.
        Return String.Concat(If(File IsNot Nothing, File, Parameter1), GetParameters())
    End Function
    ''' <summary>
    ''' This function reads a textfile from the URI location.
    ''' </summary>
    ''' <param name="uriString"></param>
    Public Overloads Shared Function ReadTextFile(ByVal uriString As String) As String
        ' The string is turned into a builder by Parameter and then follows the same rules as
        ' the builder overload.
        Return DataURIBuilder.ReadTextFile(DataURIBuilder.Parameter(uriString))
    End Function
    ''' <summary>
    ''' This function reads a textfile from the URI location.
    ''' </summary>
    ''' <param name="uri"></param>
    Public Overloads Shared Function ReadTextFile(ByVal uri As DataURIBuilder) As String
        ' A missing file, or a Nothing or empty path, gives Nothing rather than an empty
        ' string, so callers must check for Nothing.
        If System.IO.File.Exists(uri.Parameter1) Then
            'Review the File contents, as read directly.
            Return System.IO.File.ReadAllText(uri.Parameter1, System.Text.Encoding.Unicode)
        End If
        Return Nothing
    End Function
    ''' <summary>
    ''' This function writes <paramref name="contents" /> to a File based on the <paramref name="uriString"/> information.
    ''' <param name="uriString">The <see cref="DataURIBuilder"/> String record to write <paramref name="contents"/> to.</param>
    ''' <param name="contents">The information to write to the text file.</param>
    ''' </summary>
    ''' <remarks>
    ''' <note type="tip">The path (page/filename) is the Parameter1 value. <seealso cref="DataURIBuilder.File"/></note> 
    ''' </remarks>
    Public Overloads Shared Sub WriteTextFile(ByVal uriString As String, ByVal contents As String)
        ' The string is turned into a builder by Parameter and then follows the same rules as
        ' the builder overload.
        DataURIBuilder.WriteTextFile(DataURIBuilder.Parameter(uriString), contents)
    End Sub
    ''' <summary>
    ''' This function writes <paramref name="Contents" /> to a File based on the <paramref name="uri"/> information.
    ''' <param name="uri">The Source <see cref="DataURIBuilder"/> to write <paramref name="Contents"/> to.</param>
    ''' <param name="Contents">The information to write to the text file.</param>
    ''' </summary>
    ''' <remarks>
    ''' <note type="tip">The path (page/filename) is the Parameter1 value. <seealso cref="DataURIBuilder.File"/></note> 
    ''' </remarks>
    Public Overloads Shared Sub WriteTextFile(ByVal uri As DataURIBuilder, ByVal Contents As String)
        ' The copy runs before the write, so if the write fails the ".bak" still holds the old
        ' contents. Example: "C:\s.vbs" is backed up to "C:\s.vbs.bak", overwriting any
        ' earlier backup, so only one copy is kept.
        If System.IO.File.Exists(uri.Parameter1) Then
            'Backup the File
            System.IO.File.Copy(uri.Parameter1, String.Concat(uri.Parameter1, ".bak"), True)
            'Update the File Contents
            System.IO.File.WriteAllText(uri.Parameter1, Contents, System.Text.Encoding.Unicode)
        Else
            ' A new file gets no backup. The text is written as UTF-16 with a byte order mark,
            ' which ReadTextFile reads back.
            System.IO.File.WriteAllText(uri.Parameter1, Contents, System.Text.Encoding.Unicode)
        End If
    End Sub

#End Region
#Region "[ Parameters ]"

    Private m_Parameter1 As String
    Private m_Parameter2 As String

    ''' <summary>
    ''' The first parameter of the URI: the path (page/filename) that <see cref="File"/> shows.
    ''' </summary>
    <Browsable(False), Xml.Serialization.XmlIgnore()> _
    Public Property Parameter1() As String
        Get
            Return m_Parameter1
        End Get
        Set(ByVal Value As String)
            m_Parameter1 = Value
        End Set
    End Property

    ''' <summary>
    ''' The second parameter of the URI, such as the Arguments of a script.
    ''' </summary>
    <Browsable(False), Xml.Serialization.XmlIgnore()> _
    Public Property Parameter2() As String
        Get
            Return m_Parameter2
        End Get
        Set(ByVal Value As String)
            m_Parameter2 = Value
        End Set
    End Property

    ''' <summary>
    ''' Turns a URI string (a path, or a URI such as "file:///C:/s.vbs") into a builder whose
    ''' Parameter1 holds the local file path. A string that names no file leaves Parameter1 Nothing.
    ''' </summary>
    Public Shared Function Parameter(ByVal uriString As String) As DataURIBuilder
        Dim builder As New DataURIBuilder()
        If Not String.IsNullOrEmpty(uriString) Then
            builder.SetData(uriString)
        End If
        Return builder
    End Function

    ''' <summary>
    ''' Fills <paramref name="uri"/> from <paramref name="value"/> through its own SetData and
    ''' returns the same instance.
    ''' </summary>
    Public Overloads Shared Function Parse(ByVal value As String, ByVal uri As DataURIBuilder) As DataURIBuilder
        uri.SetData(value)
        Return uri
    End Function

    ''' <summary>
    ''' Parses <paramref name="value"/> (a URI or path, then the options GetParameters writes)
    ''' into the URI parts; a file URI or path becomes the File as its local path, any other
    ''' location as given. Options missing from the string go back to their defaults.
    ''' </summary>
    Public Overridable Sub SetData(ByVal value As String)
        Me.SetDefaults()
        Dim param() As String = value.Split(CChar(paramURISplit))
        Me.ParseURI(param(0))
        If Me.IsParsed Then
            Me.Parameter1 = If(Me.IsFile, Me.LocalPath, param(0))
        End If
        For Each item As String In param.Skip(1)
            Dim args() As String = item.Split(CChar(paramEq))
            Select Case args(0)
                Case "columnnames"
                    UserColumnNames(Boolean.Parse(args(1)))
                Case "columnnamescasing"
                    UserColumnNamesCasing(CType([Enum].Parse(GetType(CasingTypes), args(1), True), CasingTypes))
                Case "columnnamesprefix"
                    UserColumnNamesPrefix(args(1))
                Case "columnsindex"
                    UserColumnsIndex(Boolean.Parse(args(1)))
            End Select
        Next
    End Sub

    ''' <summary>
    ''' Puts the column options back to their defaults.
    ''' </summary>
    Public Overridable Sub SetDefaults()
        UserColumnNames(defColumnNames)
        UserColumnNamesCasing(defNamesCasing)
        UserColumnNamesPrefix(defNamesPrefix)
        UserColumnsIndex(defColumnsIndex)
    End Sub

    ''' <summary>
    ''' The column options that differ from their defaults, each written as
    ''' paramValQ + key + paramEq + value.
    ''' </summary>
    Public Overridable Function GetParameters() As String
        Dim s As String = String.Empty

        If (Not defColumnNames.Equals(UserColumnNames())) Then
            s &= paramValQ & "columnnames" & paramEq & UserColumnNames().ToString.ToLower
        End If
        If (Not defNamesCasing.Equals(UserColumnNamesCasing())) Then
            s &= paramValQ & "columnnamescasing" & paramEq & UserColumnNamesCasing().ToString.ToLower
        End If
        If (Not defNamesPrefix.Equals(UserColumnNamesPrefix())) Then
            s &= paramValQ & "columnnamesprefix" & paramEq & UserColumnNamesPrefix()
        End If
        If (Not defColumnsIndex.Equals(UserColumnsIndex())) Then
            s &= paramValQ & "columnsindex" & paramEq & UserColumnsIndex().ToString.ToLower
        End If

        Return s
    End Function

    ''' <summary>
    ''' The complete URI of the File: the builder's own scheme once a URI was parsed, else
    ''' <paramref name="baseURI"/>.
    ''' </summary>
    Public Overloads Function GetURI(ByVal baseURI As String) As String
        Dim theScheme As String = If(Me.IsParsed, Me.Scheme, baseURI)
        Return Me.GetURI(theScheme, Me.File)
    End Function

    ''' <summary>
    ''' Joins <paramref name="scheme"/> and <paramref name="filePath"/>: "file" and "C:\a.xlsx"
    ''' give "file://C:\a.xlsx", the form BuildURI gives.
    ''' </summary>
    Public Overloads Function GetURI(ByVal scheme As String, ByVal filePath As String) As String
        Return String.Concat(scheme, Uri.SchemeDelimiter, filePath)
    End Function

#End Region
#Region "[ Data URI ]"

    ''' <summary>
    ''' A data URI is written as schemeDataURI, one separator character, then the parameters, each
    ''' as paramValQ + key + paramEq + value. Readers split it at paramURISplit and each part at
    ''' paramEq.
    ''' </summary>
    Public Const schemeDataURI As String = "data"
    Public Const paramURISplit As String = ";"
    Public Const paramValQ As String = ";"
    Public Const paramEq As String = "="

    ''' <summary>
    ''' How the column names of the data are cased.
    ''' </summary>
    Public Enum CasingTypes
        None
        Lower
        Upper
    End Enum

    Public Const defColumnNames As Boolean = True
    Public Const defNamesCasing As CasingTypes = CasingTypes.None
    Public Const defNamesPrefix As String = ""
    Public Const defColumnsIndex As Boolean = True

    Private m_ColumnNames As Boolean = defColumnNames
    Private m_ColumnNamesCasing As CasingTypes = defNamesCasing
    Private m_ColumnNamesPrefix As String = defNamesPrefix
    Private m_ColumnsIndex As Boolean = defColumnsIndex

    ''' <summary>
    ''' Whether the first row of the data gives the column names.
    ''' </summary>
    Public Function UserColumnNames() As Boolean
        Return m_ColumnNames
    End Function
    Public Sub UserColumnNames(ByVal value As Boolean)
        m_ColumnNames = value
    End Sub

    ''' <summary>
    ''' How the column names are cased.
    ''' </summary>
    Public Function UserColumnNamesCasing() As CasingTypes
        Return m_ColumnNamesCasing
    End Function
    Public Sub UserColumnNamesCasing(ByVal value As CasingTypes)
        m_ColumnNamesCasing = value
    End Sub

    ''' <summary>
    ''' The text put before each column name.
    ''' </summary>
    Public Function UserColumnNamesPrefix() As String
        Return m_ColumnNamesPrefix
    End Function
    Public Sub UserColumnNamesPrefix(ByVal value As String)
        m_ColumnNamesPrefix = value
    End Sub

    ''' <summary>
    ''' Whether the columns are indexed.
    ''' </summary>
    Public Function UserColumnsIndex() As Boolean
        Return m_ColumnsIndex
    End Function
    Public Sub UserColumnsIndex(ByVal value As Boolean)
        m_ColumnsIndex = value
    End Sub

#End Region
End Class
