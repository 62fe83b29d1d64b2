Imports System.IO
Imports System.ComponentModel
Imports System.Drawing.Design
Imports System.Net
Imports System.Text.RegularExpressions
Imports MIROVAN.Security
Imports System.Xml.Serialization

Namespace DataURIHelper

#Region "DataURIBuilderBase"
    <Serializable()>
    <TypeConverter(GetType(DataURIPropertiesConverter))>
    Public Class DataURIBuilderBase
#Region "Local Variables"
        ''' <summary>
        ''' Every URI property reads and writes through this builder, and ParseFrontMatter replaces
        ''' the whole instance on each parse. Binary serialization skips it, so after
        ''' deserialization it can be Nothing; Clear recreates it in that case. XML serialization
        ''' instead carries the URI through the public read/write properties.
        ''' </summary>
        <NonSerialized()>
        Private m_URIBuilder As New UriBuilder()

        ''' <summary>
        ''' Only Clear assigns this, so an instance made with the parameterless constructor returns
        ''' Nothing from ViewPassword until ParseURI or Clear runs.
        ''' </summary>
        <NonSerialized()>
        Private m_ViewPassword As ViewPassword

        ''' <summary>
        ''' Set by ParseURI to whether the parsed URI uses the file scheme, so text such as
        ''' "server/a.xml", which gets an http prefix, leaves it False.
        ''' </summary>
        Protected m_IsParsed As Boolean
        Protected m_NoPath As Boolean
#End Region


#Region "Constructors"
        Public Sub New()
        End Sub

        Public Sub New(strings As String)
            Initialize(strings)
        End Sub

        Public Sub New(uri As Uri)
            ' Parses the Uri's ToString text, so the Uri is re-read as a string rather than
            ' reused; a Nothing argument throws before parsing.
            Initialize(uri.ToString)
        End Sub

        Public Sub Initialize(strings As String)
            ' Parsing discards any earlier state of this instance because ParseURI starts with
            ' Clear.
            ParseURI(strings)
        End Sub
#End Region

#Region "Properties"

#Region "NoPath"
        <XmlIgnore()>
        <Browsable(False)>
        Public ReadOnly Property IsParsed As Boolean
            Get
                Return m_IsParsed
            End Get
        End Property

        <XmlIgnore()>
        <Browsable(False)>
        Public ReadOnly Property NoPath As Boolean
            Get
                Return m_NoPath
            End Get
        End Property
#End Region

#Region "Host"
        ''' <summary>
        ''' RefreshProperties.All makes the grid re-read every property after an edit, so derived
        ''' displays such as URIString refresh when a single part changes.
        ''' </summary>
        <Category("Location"), Description("The Domain Name System (DNS) host name or IP address of a server."), RefreshProperties(RefreshProperties.All), DisplayName("Host")>
        Public Property Host() As String
            Get
                Return m_URIBuilder.Host
            End Get

            Set(ByVal value As String)
                m_URIBuilder.Host = value
            End Set
        End Property
#End Region

#Region "Port"
        <Category("Location"), Description("The Port number of the Uri."), RefreshProperties(RefreshProperties.All), DisplayName("Port")>
        Public Property Port() As Integer
            Get
                Return m_URIBuilder.Port
            End Get

            Set(ByVal value As Integer)
                m_URIBuilder.Port = value
            End Set
        End Property
#End Region

#Region "Path"
        <Category("Location"), Description("The path to the resource referenced by the URI."), RefreshProperties(RefreshProperties.All), DisplayName("Path")>
        Public Property Path() As String
            Get
                Return m_URIBuilder.Path
            End Get

            Set(ByVal value As String)
                m_URIBuilder.Path = value
            End Set
        End Property
#End Region


#Region "UserName"
        <Category("Security"), Description("The user name associated with the user that accesses the URI."), RefreshProperties(RefreshProperties.All), DisplayName("User Name")>
        Public Property UserName() As String
            Get
                Return m_URIBuilder.UserName
            End Get

            Set(ByVal value As String)
                m_URIBuilder.UserName = value
            End Set
        End Property
#End Region

#Region "Password"
        ''' <summary>
        ''' PasswordPropertyText masks the value in the property grid; the value itself is stored in
        ''' the builder as typed.
        ''' </summary>
        <Category("Security"), Description("The password associated with the user that accesses the URI."), RefreshProperties(RefreshProperties.All), DisplayName("Password"), PasswordPropertyText(True)>
        Public Property Password() As String
            Get
                Return m_URIBuilder.Password
            End Get

            Set(ByVal value As String)
                m_URIBuilder.Password = value
            End Set
        End Property


#End Region

#Region "ViewPassword"
        <Category("Security"), Description("View the Password."), RefreshProperties(RefreshProperties.All), DisplayName("View Password"), XmlIgnore()>
        Public ReadOnly Property ViewPassword() As ViewPassword
            Get
                Return m_ViewPassword
            End Get
        End Property

#End Region

#Region "Scheme"
        ''' <summary>
        ''' The SchemeList converter limits the grid to a dropdown of known schemes, but assignments
        ''' from code go straight to the builder with no such check.
        ''' </summary>
        <Category("URI"), Description("The Scheme associated the URI."), RefreshProperties(RefreshProperties.All), DisplayName("Scheme"), TypeConverter(GetType(SchemeList))>
        Public Property Scheme() As String
            Get
                Return m_URIBuilder.Scheme
            End Get

            Set(ByVal value As String)
                m_URIBuilder.Scheme = value
            End Set
        End Property
#End Region

#Region "Query"
        ' The Query information included in the URI.
        <Category("URI"), Description("The Query information included in the URI."), RefreshProperties(RefreshProperties.All), DisplayName("Query")>
        Public Property Query() As String
            Get
                Return m_URIBuilder.Query
            End Get

            Set(ByVal value As String)
                m_URIBuilder.Query = value
            End Set
        End Property
#End Region

#Region "Fragment"
        <Category("URI"), Description("The Fragment portion of the URI."), RefreshProperties(RefreshProperties.All), DisplayName("Fragment")>
        Public Property Fragment() As String
            Get
                Return m_URIBuilder.Fragment
            End Get

            Set(ByVal value As String)
                m_URIBuilder.Fragment = value
            End Set
        End Property
#End Region

#Region "URI"
        <Category("URI"), Description("The URI."), [ReadOnly](True), Browsable(False), DisplayName("String"), XmlIgnore()>
        Public ReadOnly Property URI() As Uri
            Get
                ' UriBuilder.Uri throws UriFormatException when the parts do not form a valid URI,
                ' and LocalPath, AbsoluteUri, ToString and ParseURI all go through it as well.
                Return m_URIBuilder.Uri
            End Get
        End Property

        ' Returns the file path.
        <XmlIgnore()>
        <Browsable(False)>
        Public ReadOnly Property LocalPath As String
            Get
                Return m_URIBuilder.Uri.LocalPath
            End Get
        End Property

        ' Returns the absolute URI.
        <XmlIgnore()>
        <Browsable(False)>
        Public ReadOnly Property AbsoluteUri As String
            Get
                Return m_URIBuilder.Uri.AbsoluteUri
            End Get
        End Property

        <Browsable(False)>
        <XmlIgnore()>
        Public ReadOnly Property IsFile As Boolean
            Get
                ' Only checks that the builder path is non-empty; the scheme and whether a file
                ' exists are not considered.
                Return Not String.IsNullOrEmpty(Path)
            End Get
        End Property

        <XmlIgnore()>
        <Browsable(False)>
        Public ReadOnly Property IsAbsoluteUri As Boolean
            Get
                ' Rebuilds the URI from the composed string, so the answer reflects a fresh parse
                ' of the current parts rather than the cached Uri.
                Dim builder As New UriBuilder(m_URIBuilder.ToString)
                Return builder.Uri.IsAbsoluteUri
            End Get
        End Property


#End Region

#Region "URIString"
        <Category("URI"), [ReadOnly](True), Description("The URI String."), DisplayName("String"), XmlIgnore()>
        Public ReadOnly Property URIString() As String
            Get
                ' Composes the text from the parts without creating a Uri, so unlike URI or
                ' ToString it does not go through Uri's validation.
                Return m_URIBuilder.ToString
            End Get
        End Property
#End Region


#End Region

#Region "FUNCTIONS"

#Region "IsValid"
        Public Shared Function IsValid(strings As String) As Boolean
#Disable Warning IDE0059 ' Unnecessary assignment of a value
            ' TryCreate fills this as an output argument, so the initial Nothing is only a
            ' placeholder.
            Dim uriResult As Uri = Nothing
#Enable Warning IDE0059 ' Unnecessary assignment of a value
            Return Uri.TryCreate(strings, UriKind.Absolute, uriResult) AndAlso uriResult.Scheme = Uri.UriSchemeHttp

        End Function

        Public Function IsValid() As Boolean
            ' Checks this instance's composed builder text with the shared rule, so only http URIs
            ' pass.
            Return DataURIBuilderBase.IsValid(m_URIBuilder.ToString)
        End Function
#End Region

#Region "Valid"
        Public Function IsValidFile() As Boolean
            Dim strings As String = m_URIBuilder.ToString
            Dim bool As Boolean = False
            Dim temp As Uri = Nothing
            ' TryCreate never throws here; an unparsable builder text simply leaves the flag
            ' False.
            If Uri.TryCreate(strings, UriKind.Absolute, temp) Then
                bool = True
            End If
            bool = bool AndAlso HasExtension()
            Return bool

        End Function

#End Region

#Region "HasExtension"
        Public Function HasExtension() As Boolean
            If Not String.IsNullOrEmpty(Path) Then
                ' GetExtension returns the last extension including its dot, or an empty string.
                ' For example "/data/a.xml" gives ".xml" and True, while "/data/a" gives "" and
                ' False.
                Dim string0 As String = System.IO.Path.GetExtension(Path)
                Return Not String.IsNullOrEmpty(string0) AndAlso string0.StartsWith(".")
            Else
                Return False
            End If

        End Function
#End Region

#Region "SplitParams"
        Public Shared Function SplitParams(strings As String) As String()
            Dim strs() As String = Nothing
            ' Nothing or empty input yields Nothing rather than an empty array, so callers such as
            ' BuildURI must test for Nothing before indexing.
            If String.IsNullOrEmpty(strings) Then
                Return Nothing
            ElseIf HasParams(strings) Then
                ' Escaping is required because "|" is the regex alternation sign; unescaped, "||"
                ' would match the empty string and split between every character. For example
                ' "a||b" gives {"a", "b"}.
                Return Regex.Split(strings, Regex.Escape(ParametersSeparator))
            Else
                ' Text without the separator comes back as a one-element array, for example "a"
                ' gives {"a"}.
                strs = {strings}
            End If
            Return strs
        End Function
#End Region

#Region "HasParams"
        Public Shared Function HasParams(strings As String) As Boolean
            If String.IsNullOrEmpty(strings) Then
                Return False
            Else
                ' Ordinal containment of the two-character separator; a single "|" does not count.
                Return strings.Contains(ParametersSeparator)
            End If
        End Function
#End Region

#Region "ParseParams"
        Private Shared Function ParseParams(ByVal xml As [Object]) As String()
            ' Accepts Object and hands it straight to SplitParams, so the same Nothing, single and
            ' multi-part results apply.
            Return SplitParams(xml)
        End Function
#End Region

#Region "BuildURI"
        Public Shared Function BuildURI(strings As String, p As String) As String
            ' Building the Uri first means invalid text throws UriFormatException before any
            ' parameter handling.
            Return BuildURI(New Uri(strings), p)
        End Function
        Public Shared Function BuildURI(uri As Uri, p As String) As String
            Dim text0 As String = ObjToStr(uri)
            ' Only the first parameter takes part in the result; any later "||"-separated parts
            ' are ignored.
            Dim strings() As String = ParseParams(p)
            If strings IsNot Nothing AndAlso Not String.IsNullOrEmpty(strings(0)) Then
                ' Ignore the local file URI "file://".
                Dim strings2() As String = Regex.Split(strings(0), "file://")
                Dim text1 As String = strings2(strings2.Length - 1)
                ' A path is treated as relative unless it starts with a UNC "\\" or has a drive
                ' colon as its second character. "data.xml" is relative and gets combined, while
                ' "C:\a.xml" and "\\srv\a.xml" leave the URI text returned unchanged.
                If Left(text1, 2) <> "\\" AndAlso Mid(text1, 2, 1) <> ":" Then
                    text1 = System.IO.Path.Combine(AppPath, text1)
                    text0 = System.IO.Path.Combine(text0, text1)
                End If
            End If
            Return text0
        End Function
#End Region

#Region "ObjToStr"
        Private Shared Function ObjToStr(u As Object) As String
            ' A DataURIBuilderBase is rendered through UriBuilder.ToString rather than through its
            ' own ToString override; any other object, including a Uri, goes through
            ' Convert.ToString.
            If TypeOf u Is DataURIBuilderBase Then
                Return DirectCast(u, DataURIBuilderBase).URIString
            End If
            Return Convert.ToString(u)
        End Function
#End Region

#Region "Clear"
        Public Sub Clear()
            ' Needed after binary deserialization, where the builder field is not restored.
            If m_URIBuilder Is Nothing Then m_URIBuilder = New UriBuilder()
            m_URIBuilder.Scheme = vbNullString
            m_URIBuilder.Host = vbNullString
            ' A port of -1 tells UriBuilder to use the scheme's default port.
            m_URIBuilder.Port = -1
            Dim strings2 As String = "file://" & Chr(0)
            m_URIBuilder.Path = strings2
            m_URIBuilder.Query = vbNullString
            m_URIBuilder.Fragment = vbNullString
            m_URIBuilder.UserName = vbNullString
            m_URIBuilder.Password = vbNullString
            ' Each clear also starts a fresh ViewPassword, so a re-parse discards the previous
            ' one.
            m_ViewPassword = New ViewPassword("", False)
        End Sub
#End Region

#Region "ParseURI"
        Public Sub ParseURI(strings0 As String)
            ' Clear the old tokens.
            Clear()
            ' In Visual Basic a Nothing string compares equal to String.Empty, so both Nothing and
            ' "" stop here with a cleared builder, and m_IsParsed keeps its earlier value.
            If strings0 = String.Empty Then Exit Sub
            ParseFrontMatter(strings0)
            ' Reading Uri here throws UriFormatException if the parsed parts cannot form a valid
            ' URI.
            m_IsParsed = m_URIBuilder.Uri.IsFile
        End Sub
#End Region

        Private Sub ParseFrontMatter(ByVal strings As String)
            ' Set the Web server resource string.
            Dim frontmatter As String = "http://"
            If strings.Contains(Uri.SchemeDelimiter) Then frontmatter = String.Empty
            ' Build the URI, starting with "http://" when the text has no scheme, to parse the file information.
            m_URIBuilder = New UriBuilder(frontmatter & strings)
        End Sub

        Public Function GetLocation() As String
            ' Joins host and port with a colon. For an http URI with no explicit port the builder
            ' reports the default, so "server/a" gives "server:80".
            Return m_URIBuilder.Host.ToString + ":" + m_URIBuilder.Port.ToString
        End Function
        ' Returns the Path computed from the Uri.Path property,
        ' minus a leading slash '/' and ending null character '/0' (if present).
        Public Function GetPath() As String
            ' For example a path of "/data/a.xml" is returned as "data/a.xml"; a trailing slash is
            ' removed as well.
            Dim tempFile As String = m_URIBuilder.Path.ToString
            Dim String1 As String = "/" & Chr(0)

            Return tempFile.Trim(String1)
        End Function

        Public Function GetFullPath() As String

            ' Uses the validated Uri form, so invalid parts throw here instead of returning text.
            Return m_URIBuilder.Uri.ToString
        End Function
        Public Function GetHostPath() As String
            Dim tempFile As String = m_URIBuilder.ToString

            tempFile = m_URIBuilder.Scheme & Chr(58) & Chr(47) & Chr(47) & m_URIBuilder.Host

            Return tempFile

        End Function

        Public Shared Function GetHostPath(DataURI As DataURIBuilderBase) As String
            ' Unlike the instance overload this joins with "::", matching the
            ' <exe_full_path>::<option_name> layout described under Constants. For example
            ' "http::server".
            Return DataURI.m_URIBuilder.Scheme & "::" & DataURI.m_URIBuilder.Host

        End Function


        Public Overrides Function GetHashCode() As Integer
            ' Returns the base object hash, so two instances holding the same URI normally hash
            ' differently.
            Return MyBase.GetHashCode()
        End Function

        ' Returns the credentials holded by this Uri.

        Public Function GetCredentials() As System.Net.NetworkCredential
            ' Credentials come directly from the builder's UserName and Password parts as
            ' currently stored.
            Return New System.Net.NetworkCredential(m_URIBuilder.UserName, m_URIBuilder.Password)
        End Function

        Public Function ShallowClone() As Object
            ' The copy is made by re-parsing the URI text, so it carries only what that text holds
            ' and gets its own fresh ViewPassword.
            Dim text0 As String = Me.ToString
            Dim tempFile As New DataURIBuilderBase(text0)
            Return tempFile

        End Function
        Public Shared Function ShallowClone(o As Object) As Object
            ' Convert.ToString turns Nothing into an empty string, which produces a cleared
            ' instance rather than an exception.
            Dim vfile As String = Convert.ToString(o)
            Dim tempFile As New DataURIBuilderBase(vfile)
            Return tempFile
        End Function


        Public Overrides Function ToString() As String
            ' Differs from URIString: this goes through the validated Uri and its display form, so
            ' invalid parts throw here.
            Return m_URIBuilder.Uri.ToString
        End Function

        Public Function GetNoPath() As String


            Return m_URIBuilder.Uri.GetLeftPart(UriPartial.Authority)
        End Function

#End Region


#Region "Constants"
        ' The format that de Uri should follow.
        ' file://<exe_full_path>::<option_name>
        ' Where: <exe_full_path> is the full path to the executable file.
        ' <option_name> is the name of the option that should be checked.

        ' The character used to separate different parameters.
        Public Const ParametersSeparator As String = "||"

        ' The acceptable file URI start.
        Public Const NewFileURI As String = "file://"
#End Region

    End Class

    ''' <summary>
    ''' Every override defers to ExpandableObjectConverter, so the grid shows a DataURIBuilderBase
    ''' as an expandable node listing its browsable properties.
    ''' </summary>
    Public Class DataURIPropertiesConverter
        Inherits ExpandableObjectConverter

        Public Overrides Function CanConvertFrom(context As System.ComponentModel.ITypeDescriptorContext, destinationType As Type) As Boolean
            Return MyBase.CanConvertFrom(context, destinationType)
        End Function
        Public Overrides Function CanConvertTo(context As System.ComponentModel.ITypeDescriptorContext, destinationType As Type) As Boolean
            Return MyBase.CanConvertTo(context, destinationType)
        End Function
        Public Overrides Function ConvertFrom(context As System.ComponentModel.ITypeDescriptorContext, culture As System.Globalization.CultureInfo, source As Object) As Object
            Return MyBase.ConvertFrom(context, culture, source)
        End Function
        Public Overrides Function ConvertTo(context As System.ComponentModel.ITypeDescriptorContext, culture As System.Globalization.CultureInfo, source As Object, destinationType As Type) As Object
            Return MyBase.ConvertTo(context, culture, source, destinationType)
        End Function
    End Class
#End Region

#Region "UIFilenameEditor"
    ' Implements a file selector and editor.
    Public Class UIFilenameEditor
        Inherits UITypeEditor


        Public Overrides Function GetEditStyle(context As ITypeDescriptorContext) As UITypeEditorEditStyle
            ' Modal style makes the property grid show a button that opens the dialog through
            ' EditValue.
            Return UITypeEditorEditStyle.Modal
        End Function
        <RefreshProperties(RefreshProperties.All)>
        Public Overrides Function EditValue(context As ITypeDescriptorContext, provider As IServiceProvider, value As Object) As Object
            Dim ofd As New OpenFileDialog()


            ' The dialog opens on the current value: File for the XML subclass and Path otherwise.
            ' An instance of any other type makes DirectCast throw InvalidCastException.
            If TypeOf context.Instance Is DataXMLBuilderBase Then
                Dim test As DataXMLBuilderBase = DirectCast(context.Instance, DataXMLBuilderBase)

                ofd.FileName = test.File
            Else
                Dim test As DataURIBuilderBase = DirectCast(context.Instance, DataURIBuilderBase)

                ofd.FileName = test.Path
            End If
            ' The dialog refuses names of files that do not exist, so only existing files can be
            ' returned.
            ofd.CheckFileExists = True

            If ofd.ShowDialog() = DialogResult.OK Then
                ' Settes the value only if a file was selected.
                Return MyBase.EditValue(context, provider, ofd.FileName)
            Else
                ' On cancel the incoming value is returned unchanged, so the property is left as
                ' it was.
                Return value
            End If
        End Function


    End Class

    ' Specifies the filter that will be used on the file dialog.
    <AttributeUsage(AttributeTargets.[Property])>
    Public Class FileDialogFilterAttribute
        Inherits Attribute

        ''' <summary>
        ''' Holds a filter in the file-dialog form "description|pattern|description|pattern", as in
        ''' the XML File property below.
        ''' </summary>
        Public ReadOnly Property Filter() As String
            Get
                Return m_filter
            End Get
        End Property

        Private m_filter As String

        Public Sub New(filterString As String)
            m_filter = filterString
        End Sub

    End Class

    ' Specifies a "Save File" style dialog.
    <AttributeUsage(AttributeTargets.[Property])>
    Public Class SaveFileAttribute
        Inherits Attribute
        Public Sub New()
            ' The parameterless form turns the overwrite prompt on.
            MyClass.New(True)
        End Sub

        Public Sub New(prompt As Boolean)
            OverwritePrompt = prompt
        End Sub

        ''' <summary>
        ''' Backing field for OverwritePrompt.
        ''' </summary>
        Private m_is_editing As Boolean


        Public Property OverwritePrompt() As Boolean
            Get
                Return m_is_editing
            End Get
            Set(value As Boolean)
                m_is_editing = value
            End Set
        End Property


    End Class

    ' Specifies an "Open File" style dialog.
    <AttributeUsage(AttributeTargets.[Property])>
    Public Class OpenFileAttribute
        Inherits Attribute
        Public Sub New()
            ' The parameterless form requires the chosen file to exist.
            MyClass.New(True)
        End Sub

        Public Sub New(is_editing As Boolean)
            CheckFileExists = is_editing
        End Sub

        ''' <summary>
        ''' Backing field for CheckFileExists.
        ''' </summary>
        Private m_is_editing As Boolean


        Public Property CheckFileExists() As Boolean
            Get
                Return m_is_editing
            End Get
            Set(value As Boolean)
                m_is_editing = value
            End Set
        End Property


    End Class

    ' Specifies an "Open Folder" style dialog.
    <AttributeUsage(AttributeTargets.[Property])>
    Public Class OpenFolderAttribute
        Inherits Attribute
        Public Sub New()
            ' The parameterless form shows the new-folder button.
            MyClass.New(True)
        End Sub

        Public Sub New(is_editing As Boolean)
            ShowNewFolderButton = is_editing
        End Sub

        ''' <summary>
        ''' Backing field for ShowNewFolderButton.
        ''' </summary>
        Private m_is_editing As Boolean


        Public Property ShowNewFolderButton() As Boolean
            Get
                Return m_is_editing
            End Get
            Set(value As Boolean)
                m_is_editing = value
            End Set
        End Property

    End Class
#End Region

#Region "SchemeList"
    Public Class SchemeList
        Inherits System.ComponentModel.StringConverter

        ''' <summary>
        ''' The list is shared by every grid that uses this converter, and replacing it through
        ''' Items changes the dropdown for all of them.
        ''' </summary>
        Private Shared _items As String() = New String() {"file", "globalroot", "home", "contacts", "asx", "mailto", _
                "http", "news", "nntp", "news", "snews", "favorites", _
                "connections", "telnet", "ftp", "ftps", "prospero", "ldap", _
                "gopher", "mic", "ticket", "invite", "uuid", "wiaffs", _
                "wiaffsc", "wiais", "sip", "sips", "urn", "stun", _
                "stuns", "turn", "turns", "onenote", "onenote-cmd", "mailbook", _
                "net.tcp", "net.pipe", "voicexml", "text", "image", "audio", _
                "video", "application", "message", "multipart", "device", "buffered", _
                "rtsp", "aim", "callto", "imap", "about", "javascript", _
                "unknown", "webcal", "data"}

        <System.Xml.Serialization.XmlIgnore()>
        Public Shared Property Items() As String()

            Get
                Return _items
            End Get

            Set(value As String())
                _items = value
            End Set
        End Property

        ' Only allows the selection from the values in the list.
        Public Overrides Function GetStandardValues(context As System.ComponentModel.ITypeDescriptorContext) As System.ComponentModel.TypeConverter.StandardValuesCollection
            Return New System.ComponentModel.TypeConverter.StandardValuesCollection(Items)
        End Function

        Public Overrides Function GetStandardValuesSupported(context As System.ComponentModel.ITypeDescriptorContext) As Boolean
            ' Together with the exclusive flag below, this makes the grid offer a closed dropdown
            ' instead of free text.
            Return True
        End Function

        Public Overrides Function GetStandardValuesExclusive(context As System.ComponentModel.ITypeDescriptorContext) As Boolean
            Return True
        End Function
    End Class
#End Region
#Region "DataXMLBuilderBase class"
    ' Extends the DataURIBuilderBase class to a XML file functionality.
    <Serializable()>
    Public Class DataXMLBuilderBase
        Inherits DataURIBuilderEncrypted

#Region "Constructors"
        ''' <summary>
        ''' Leaves the inherited default builder untouched, just as the base parameterless
        ''' constructor does.
        ''' </summary>
        Public Sub New()
        End Sub

        Public Sub New(strings As String)
            ' Parsing goes through Initialize, so the same http prefixing and clearing rules
            ' apply.
            Initialize(strings)
        End Sub

        Public Sub New(uri As Uri)
            Initialize(uri.ToString)
        End Sub

#End Region


#Region "File"
        ''' <summary>
        ''' Only adds design-time metadata: the file-picking editor plus an XML filter; getting and
        ''' setting go straight to the base File.
        ''' </summary>
        <Category("Location"), RefreshProperties(RefreshProperties.All), Description("The File resource referenced by the URI."), DisplayName("File"), Editor(GetType(UIFilenameEditor), GetType(UITypeEditor)), FileDialogFilter("XML files (*.xml)|*.xml|All files (*.*)|*.*")>
        Public Overrides Property File() As String
            Get
                Return MyBase.File
            End Get
            Set(value As String)
                MyBase.File = value
            End Set
        End Property
#End Region

        ' Convers a string data to a DataXMLBuilderBase object.
        Public Shared Function Parse(strings As String) As DataXMLBuilderBase
            ' Construction parses immediately, so invalid text throws here, while Nothing or empty
            ' text gives a cleared instance.
            Return New DataXMLBuilderBase(strings)
        End Function

    End Class


#End Region

End Namespace
