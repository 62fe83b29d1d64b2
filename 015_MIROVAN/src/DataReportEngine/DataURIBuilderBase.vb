Imports System
Imports System.ComponentModel
Imports System.ComponentModel.Design
Imports System.Drawing
Imports System.Net
Imports System.Text
Imports System.Web.HttpUtility
Imports System.Windows.Forms
Imports System.Windows.Forms.Design
Imports System.Xml.Serialization

Namespace DataReportEngine
    '/// <summary>
    '/// Builds a new <see cref="DataURI" /> or modifies an existing one. 
    '/// </summary>
    <Serializable, TypeConverter(GetType(DataURIPropertiesConverter))> _
    Public Class DataURIBuilderBase

#Region "Fields"

        Protected m_IsParsed, m_NoPath As Boolean

        '/// <summary>
        '/// Parameters delimiter character
        '/// </summary>
        Public Const ParametersSeparator As String = "||"

        '/// <summary>
        '/// A file:// URL string
        '/// </summary>
        Public Const NewFileURI As String = "file://"

        ''' <summary>
        ''' Binary serialization skips this field. Every Location, Security and URI property reads
        ''' and writes through it, so Clear or a parse must assign it before they are used.
        ''' </summary>
        <NonSerialized()> _
        Private serializeUri As UriBuilder

        <NonSerialized()> _
        Private serializeVisPwd As DataURIHelper.ViewPassword

#End Region

#Region "Motodos"

        '/// <summary>
        '/// Creates a new <see cref="DataURIBuilderBase" /> instance from an empty string. 
        '/// </summary>
        Public Sub New()
            ' An empty string skips parsing, so the builder stays the default UriBuilder made by
            ' Clear.
            Initialize(String.Empty)
        End Sub

        '/// <summary>
        '/// Creates a new <see cref="DataURIBuilderBase" /> instance from a string. 
        '/// </summary>
        Public Sub New(ByVal strURI As String)
            Initialize(strURI)
        End Sub

        '/// <summary>
        '/// Creates a new <see cref="DataURIBuilderBase" /> instance using the 
        '/// specified URI or file path. 
        '/// </summary>
        Public Sub New(ByVal uri As System.Uri)
            ' AbsoluteUri throws InvalidOperationException for a relative Uri, so only absolute
            ' Uris are accepted here.
            Initialize(uri.AbsoluteUri)
        End Sub

        '/// <summary>
        '/// Initializes the new <see cref="DataURIBuilderBase" /> instance 
        '/// </summary>
        Public Sub Initialize(ByVal strURI As String)
            ' Initialize
            Clear()
            ' Parse
            If Not String.IsNullOrEmpty(strURI) Then ParseURI(strURI)
        End Sub

        '/// <summary>
        '/// Get the parsing status of the current <see cref="DataURI" />.
        '/// </summary>
        <XmlIgnore(), Browsable(False)> _
        Public ReadOnly Property IsParsed() As Boolean
            Get
                Return m_IsParsed
            End Get
        End Property

        '/// <summary>
        '/// Get the status of the URI that includes paths, relative paths 
        '/// and location only.
        '/// </summary>
        <XmlIgnore(), Browsable(False)> _
        Public ReadOnly Property NoPath() As Boolean
            Get
                Return m_NoPath
            End Get
        End Property

        '/// <summary>
        '/// Qualify an <see cref="DataURI" /> object name.
        '/// </summary>
        <System.ComponentModel.RefreshProperties(RefreshProperties.All), _
        System.ComponentModel.DisplayName("Host"), _
        System.ComponentModel.Category("Location"), _
        System.ComponentModel.Description("The Domain Name System (DNS) host name or IP address of a server.")> _
        Public Property Host() As String
            Get
                Return serializeUri.Host
            End Get
            Set(ByVal strValue As String)
                serializeUri.Host = strValue
            End Set
        End Property

        '/// <summary>
        '/// Gets or sets the TCP port number of the URI. 
        '/// </summary>
        <System.ComponentModel.RefreshProperties(RefreshProperties.All), _
              System.ComponentModel.DisplayName("Port"), _
              System.ComponentModel.Category("Location"), _
          System.ComponentModel.Description("The Port number of the Uri.")> _
        Public Property Port() As Integer
            Get
                Return serializeUri.Port
            End Get
            Set(ByVal intValue As Integer)
                serializeUri.Port = intValue
            End Set
        End Property

        '/// <summary>
        '/// Gets or sets the path to the resource referenced by the URI. 
        '/// </summary>
        <System.ComponentModel.RefreshProperties(RefreshProperties.All)> _
        <System.ComponentModel.DisplayName("Path"), _
          System.ComponentModel.Category("Location"), _
          System.ComponentModel.Description("The path to the resource referenced by the URI.")> _
        Public Overloads Property Path() As String
            Get
                Return serializeUri.Path
            End Get
            Set(ByVal strValue As String)
                serializeUri.Path = strValue
            End Set
        End Property

        '/// <summary>
        '/// Gets or sets the user name associated with the user that 
        '/// accesses the URI. 
        '/// </summary>
        <System.ComponentModel.DisplayName("User Name")> _
        <System.ComponentModel.Category("Security")> _
        <System.ComponentModel.RefreshProperties(RefreshProperties.All)> _
        <System.ComponentModel.Description("The user name associated with the user that accesses the URI.")> _
        Public Property UserName() As String
            Get
                Return serializeUri.UserName
            End Get
            Set(ByVal strValue As String)
                serializeUri.UserName = strValue
            End Set
        End Property

        '/// <summary>
        '/// Gets or sets the password associated with the user that 
        '/// accesses the URI. 
        '/// </summary>
        <System.ComponentModel.PasswordPropertyText(True)> _
        <System.ComponentModel.RefreshProperties(RefreshProperties.All)> _
        <System.ComponentModel.Category("Security")> _
        <System.ComponentModel.DisplayName("Password")> _
        <System.ComponentModel.Description("The password associated with the user that accesses the URI.")> _
        Public Property Password() As String
            Get
                Return serializeUri.Password
            End Get
            Set(ByVal strValue As String)
                serializeUri.Password = strValue
            End Set
        End Property

        '/// <summary>
        '/// View the Password.
        '/// </summary>
        <XmlIgnore()> _
        <System.ComponentModel.RefreshProperties(RefreshProperties.All)> _
           <System.ComponentModel.Category("Security")> _
           <System.ComponentModel.DisplayName("View Password")> _
           <System.ComponentModel.Description("View the Password.")> _
        Public ReadOnly Property ViewPassword() As DataURIHelper.ViewPassword
            Get
                ' This returns the one instance made in Clear, refreshed with the password of a
                ' fresh ViewPassword over the current builder, so the grid keeps editing the same
                ' object across reads.
                Dim tmpPwd As New DataURIHelper.ViewPassword(serializeUri.Password)
                serializeVisPwd.Password = tmpPwd.Password
                Return serializeVisPwd
            End Get
        End Property

        '/// <summary>
        '/// Gets or sets the scheme name of the URI. 
        '/// </summary>
        <System.ComponentModel.RefreshProperties(RefreshProperties.All), _
              System.ComponentModel.TypeConverterAttribute(GetType(SchemeList)), _
              System.ComponentModel.DisplayName("Scheme"), _
              System.ComponentModel.Category("URI"), _
              System.ComponentModel.Description("The Scheme associated the URI.")> _
        Public Property Scheme() As String
            Get
                Return serializeUri.Scheme
            End Get
            Set(ByVal strValue As String)
                serializeUri.Scheme = strValue
            End Set
        End Property

        '/// <summary>
        '/// Gets the Query information included in the URI.
        '/// </summary>
        <System.ComponentModel.RefreshProperties(RefreshProperties.All), _
        System.ComponentModel.Category("URI"), _
        System.ComponentModel.DisplayName("Query"), _
        System.ComponentModel.Description("The Query information included in the URI.")> _
        Public Property Query() As String
            Get
                Return serializeUri.Query
            End Get
            Set(ByVal strValue As String)
                serializeUri.Query = strValue
            End Set
        End Property


        '/// <summary>
        '/// Gets the Fragment information included in the URI.
        '/// </summary>
        <System.ComponentModel.Category("URI"), _
        System.ComponentModel.Description("The Fragment portion of the URI."), _
         System.ComponentModel.RefreshProperties(RefreshProperties.All), _
              System.ComponentModel.DisplayName("Fragment")> _
        Public Property Fragment() As String
            Get
                ' UriBuilder.Fragment carries the leading '#'. Trim removes it, and any '#' at the
                ' end, so "#top" shows as "top"; the .NET Framework setter puts a '#' in front
                ' again.
                Return serializeUri.Fragment.Trim("#")
            End Get
            Set(ByVal strValue As String)
                serializeUri.Fragment = strValue
            End Set
        End Property

        '/// <summary>
        '/// Gets the Uri.
        '/// </summary>
        <XmlIgnore(), Browsable(False), _
        System.ComponentModel.Category("URI"), _
        System.ComponentModel.Description("The URI."), _
        System.ComponentModel.DisplayName("String"), _
        System.ComponentModel.ReadOnly(True)> _
        Public ReadOnly Property URI() As System.Uri
            Get
                Return serializeUri.Uri
            End Get
        End Property

        '/// <summary>
        '/// Gets the Local Path information included in the URI.
        '/// </summary>
        <XmlIgnore(), Browsable(False)> _
        Public ReadOnly Property LocalPath() As String
            Get
                Return URI.LocalPath
            End Get
        End Property

        '/// <summary>
        '/// Gets the Absolute URI of the file.
        '/// </summary>
        <XmlIgnore(), Browsable(False)> _
        Public ReadOnly Property AbsoluteUri() As String
            Get
                Return URI.AbsoluteUri
            End Get
        End Property

        '/// <summary>
        '/// Gets whether the scheme of this Uri is file.
        '/// </summary>
        <XmlIgnore(), Browsable(False)> _
        Public ReadOnly Property IsFile() As Boolean
            Get
                Return URI.IsFile
            End Get
        End Property

        '/// <summary>
        '/// Gets whether the Uri is an absolute Uri.
        '/// </summary>
        <XmlIgnore(), Browsable(False)> _
        Public ReadOnly Property IsAbsoluteUri() As Boolean
            Get
                Return URI.IsAbsoluteUri
            End Get
        End Property

        '/// <summary>
        '/// Gets the URI.
        '/// </summary>
        <XmlIgnore(), System.ComponentModel.ReadOnly(True), _
        System.ComponentModel.Description("The URI String."), _
         System.ComponentModel.DisplayName("String"), _
         System.ComponentModel.Category("URI")> _
        Public ReadOnly Property URIString() As String
            Get
                ' This is the OriginalString of the Uri rebuilt from the builder's parts, not the
                ' text passed to Initialize.
                Return serializeUri.Uri.OriginalString
            End Get
        End Property

        '/// <summary>
        '/// Verify if a <see cref="DataURI" /> verify the 
        '/// URI format.
        '/// </summary>
        Public Shared Function IsValid(ByVal strURI As String) As Boolean
            Return New DataURI(strURI).IsValid()
        End Function

        '/// <summary>
        '/// Verify if a <see cref="DataURI" /> verify the 
        '/// URI format.
        '/// </summary>
        Public Function IsValid() As Boolean
            ' This checks the Uri rebuilt from the builder's current parts, not the string first
            ' given.
            Return URI.IsWellFormedOriginalString
        End Function

        '/// <summary>
        '/// Check if the path is a valid file path.
        '/// </summary>
        Public Function IsValidFile() As Boolean
            ' System.IO.Path is written out in full because Path alone is this class's property. A
            ' path ending in the directory separator counts as a folder and fails.
            Return URI.IsFile AndAlso HasExtension() AndAlso _
                   Not Path.EndsWith(System.IO.Path.DirectorySeparatorChar)
        End Function

        '/// <summary>
        '/// Checks if Path contains extension.
        '/// </summary>
        Public Function HasExtension() As Boolean
            ' The check applies to the URI path property: "/data/a.xml" has an extension, "/data/"
            ' has none.
            Return System.IO.Path.HasExtension(Path)
        End Function

        '/// <summary>
        '/// Splits a string with parameters delimiter character.
        '/// </summary>
        Public Shared Function SplitParams(ByVal strParams As String) As String()
            ' VB Split treats the whole two-character separator as one delimiter, so "a||b||c"
            ' gives three items and "a|b" gives one; an empty string gives a single empty item.
            Return Split(strParams, ParametersSeparator)
        End Function

        '/// <summary>
        '/// Check it the string have separated parameters.
        '/// </summary>
        Public Shared Function HasParams(ByVal strParams As String) As Boolean
            ' This is True only when at least one "||" occurs; a single '|' does not count.
            Return (SplitParams(strParams).Length > 1)
        End Function

        '/// <summary>
        '/// Encodes a string with parameters delimiter character.
        '/// </summary>
        Private Shared Function EncodeParams(ByVal strParams As Object) As String()
            Return System.Web.HttpUtility.UrlEncode(CStr(strParams), Encoding.Unicode).Split(ParametersSeparator)
        End Function

        '/// <summary>
        '/// Builds the string from the specified parts that generates a 
        '/// valid instance of <see cref="DataURI" />
        '/// </summary>
        Public Shared Function BuildURI(ByVal strURI As String, ByVal strParams As String) As String
            ' strURI has backslashes turned into '/', is stripped of leading
            ' ParameterSeparator characters, trimmed and escaped first, so the checks below see the
            ' escaped text. strParams is appended as given, without escaping.
            Dim strEncodedURI As String = EncodeURI(strURI.Replace("\"c, "/"c)), strNewString As String
            ' Check empty string
            If String.IsNullOrEmpty(strEncodedURI) Then Return String.Empty
            ' Check file
            If IO.File.Exists(strEncodedURI) OrElse strEncodedURI.Contains(System.IO.Path.DirectorySeparatorChar) OrElse _
               strEncodedURI.Contains(System.IO.Path.AltDirectorySeparatorChar) OrElse _
               strEncodedURI Like "*[*?]*" Then
                strNewString = NewFileURI + strEncodedURI.Replace(System.IO.Path.DirectorySeparatorChar, System.IO.Path.AltDirectorySeparatorChar) + strParams
                Return strNewString
            End If
            Return strEncodedURI + strParams
        End Function

        '/// <summary>
        '/// Builds the string from the specified parts that generates a 
        '/// valid instance of <see cref="DataURI" />
        '/// </summary>
        Public Shared Function BuildURI(ByVal uri As System.Uri, ByVal strParams As String) As String
            ' Relative Uris are rejected here because AbsoluteUri throws for them.
            Return BuildURI(uri.AbsoluteUri, strParams)
        End Function

        '/// <summary>
        '/// Encodes the string that generates a valid instance
        '/// of <see cref="DataURI" />
        '/// </summary>
        Private Shared Function EncodeURI(ByVal strURI As Object) As String
            ' Load the CurrentDirectory
            BaseDocumentDirectory = IO.Directory.GetCurrentDirectory()
            ' The line above sets the shared BaseDocumentDirectory to the process's current
            ' directory on every call, including each IsValid and ParseURI. CStr of Nothing gives
            ' Nothing, so strURI must not be Nothing when Length is read below.
            Dim strNewURI As String = CStr(strURI)
            Dim i As Integer
            ' The loop stops at the first character that is not ParameterSeparator; for three
            ' separators followed by "abc", i ends at 3. If every character is a separator, i ends
            ' at Length and the result is empty.
            For i = 0 To strNewURI.Length - 1
                If Not strNewURI.Chars(i) = DataURIPath.ParameterSeparator Then
                    Exit For
                End If
            Next
            ' Separators are stripped before Trim, so whitespace in front of them keeps them in
            ' place.
            Return System.Uri.EscapeUriString(strNewURI.Substring(i).Trim)
        End Function

        '/// <summary>
        '/// Discards all modifications and resets the Uri data to 
        '/// its original state.
        '/// </summary>
        Public Sub Clear()
            ' Create a new UriBuilder
            serializeUri = New UriBuilder()
            ' This is created after the new builder so the password view wraps this builder, not
            ' the one being replaced.
            serializeVisPwd = New DataURIHelper.ViewPassword(serializeUri.Password)
            m_IsParsed = False
            m_NoPath = False
        End Sub

        ''' <summary>
        ''' Throws ArgumentNullException for Nothing or empty input. A string that fails IsValid
        ''' goes through Parse1, which sets m_NoPath, and is then cleared below, so the builder ends
        ''' empty and NoPath reads False again.
        ''' </summary>
        Public Sub ParseURI(ByVal strURI As String)
            ' Check for null or empty strings
            If String.IsNullOrEmpty(strURI) Then
                Throw New ArgumentNullException("strURI", "No URI data")
            End If
            ' Create a new UriBuilder
            If Not IsValid(strURI) Then
                Parse1(strURI)
            Else : serializeUri = New UriBuilder(strURI)
            End If
            ' This discards what Parse1 built for a string that is not well formed; Clear also
            ' resets m_NoPath.
            If m_NoPath Then
                Clear()
            End If
        End Sub

        Private Sub Parse1(ByVal strURI As String)
            ' Check for null or empty strings
            If String.IsNullOrEmpty(strURI) Then
                Throw New ArgumentNullException("strURI", "No URI data")
            End If
            ' Create a new UriBuilder
            If Not IsValid(strURI) Then
                ' UriBuilder throws UriFormatException for text it cannot parse.
                serializeUri = New UriBuilder(EncodeURI(strURI))
                m_NoPath = True
            Else : serializeUri = New UriBuilder(EncodeURI(strURI))
            End If
        End Sub

        Public Function GetLocation() As String
            If Not String.IsNullOrEmpty(serializeUri.Fragment) Then
                Return serializeUri.Uri.GetLeftPart(UriPartial.Query) + serializeUri.Fragment
            End If
            Return serializeUri.Uri.GetLeftPart(UriPartial.Query)
        End Function

        Public Function GetPath() As String
            Return GetFullPath()
        End Function

        ''' <summary>
        ''' The result always has three parts joined by ParameterSeparator, all unescaped: the
        ''' absolute URI (which already holds query and fragment), the query without '?', and the
        ''' fragment without '#'. Empty parts are kept, so a URI with neither still ends in two
        ''' separators.
        ''' </summary>
        Public Function GetFullPath() As String
            Return String.Join(DataURIPath.ParameterSeparator,
                               serializeUri.Uri.GetComponents(UriComponents.AbsoluteUri, UriFormat.Unescaped),
                               serializeUri.Uri.GetComponents(UriComponents.Query, UriFormat.Unescaped),
                               serializeUri.Uri.GetComponents(UriComponents.Fragment, UriFormat.Unescaped))
        End Function

        Public Function GetHostPath() As String
            Return GetHostPath(Me)
        End Function

        ''' <summary>
        ''' The result has four parts: the authority with user info, host and port, the request URL
        ''' (scheme through query, without user info or fragment), then the bare query and fragment.
        ''' StrongAuthority returns the scheme's default port even when none was written. identifier
        ''' must not be Nothing.
        ''' </summary>
        Public Shared Function GetHostPath(ByVal identifier As DataURIBuilderBase) As String
            Return String.Join(DataURIPath.ParameterSeparator,
                          identifier.URI.GetComponents(UriComponents.StrongAuthority Or UriComponents.Host, UriFormat.Unescaped),
                               identifier.URI.GetComponents(UriComponents.HttpRequestUrl, UriFormat.Unescaped),
                               identifier.URI.GetComponents(UriComponents.Query, UriFormat.Unescaped),
                               identifier.URI.GetComponents(UriComponents.Fragment, UriFormat.Unescaped))
        End Function

        ''' <summary>
        ''' The hash uses ToString upper-cased with the invariant culture, so builders whose path
        ''' strings differ only in letter case hash alike.
        ''' </summary>
        Public Overrides Function GetHashCode() As Integer
            Return Me.ToString.ToUpper(System.Globalization.CultureInfo.InvariantCulture).GetHashCode()
        End Function

        ''' <summary>
        ''' A new credential is built from the builder's current user name and password on each
        ''' call.
        ''' </summary>
        Public Function GetCredentials() As System.Net.NetworkCredential
            Return New System.Net.NetworkCredential(serializeUri.UserName, serializeUri.Password)
        End Function

        Public Function ShallowClone() As Object
            Return ShallowClone(Me)
        End Function

        '/// Returns a copy of the <see cref="Object">object</see>.
        Public Shared Function ShallowClone(ByVal obj As Object) As Object
            ' Check the object and clone it
            If obj IsNot Nothing Then
                ' MemberwiseClone copies references, so the clone shares serializeUri and
                ' serializeVisPwd with the source. Setting Host or Password on one changes the
                ' other until Clear or a parse gives one of them a new builder. An argument that
                ' is not a DataURIBuilderBase throws InvalidCastException.
                Return CType(obj, DataURIBuilderBase).MemberwiseClone()
            End If
            Return Nothing
        End Function

        Public Overrides Function ToString() As String
            ' This gives the same text as GetPath; formatting a string with "{0}" leaves it
            ' unchanged.
            Return String.Format(System.Globalization.CultureInfo.CurrentCulture, "{0}", GetPath())
        End Function

        ''' <summary>
        ''' This works like GetFullPath but starts from the request URL, which leaves out user name,
        ''' password and fragment; query and fragment still follow as bare parts.
        ''' </summary>
        Public Function GetNoPath() As String
            Return String.Join(DataURIPath.ParameterSeparator,
                               serializeUri.Uri.GetComponents(UriComponents.HttpRequestUrl, UriFormat.Unescaped),
                               serializeUri.Uri.GetComponents(UriComponents.Query, UriFormat.Unescaped),
                               serializeUri.Uri.GetComponents(UriComponents.Fragment, UriFormat.Unescaped))
        End Function
#End Region

    End Class

    '/// <summary>
    '/// Provides Uri properties for <see cref="DataURIBuilderBase" /> 
    '/// </summary>
    Public Class DataURIPropertiesConverter
        Inherits System.ComponentModel.ExpandableObjectConverter

#Region "Methods"

        Public Overrides Function CanConvertFrom(ByVal context As ITypeDescriptorContext, _
                  ByVal sourceType As Type) As Boolean
            ' Only a DataURIBuilderBase source is reported convertible, so text typed in the grid
            ' is not converted back into a builder.
            Return sourceType Is GetType(DataURIBuilderBase)
        End Function

        Public Overrides Function CanConvertTo(ByVal context As ITypeDescriptorContext, _
            ByVal destType As Type) As Boolean
            Return destType Is GetType(DataURIBuilderBase)
        End Function

        Public Overrides Function ConvertFrom(ByVal context As ITypeDescriptorContext, _
            ByVal culture As System.Globalization.CultureInfo, _
            ByVal source As Object) As Object
            Return MyBase.ConvertFrom(context, culture, source)
        End Function

        Public Overrides Function ConvertTo(ByVal context As ITypeDescriptorContext, _
            ByVal culture As System.Globalization.CultureInfo, ByVal source As Object, _
            ByVal destType As Type) As Object
            ' This returns the source for the builder type and ToString otherwise; an unset source
            ' goes to the base converter. Any other source must be a DataURIBuilderBase or the
            ' cast throws.
            If destType Is GetType(DataURIBuilderBase) Then Return source
            If source Is Nothing Then Return MyBase.ConvertTo(context, culture, source, destType)
            Return CType(source, DataURIBuilderBase).ToString
        End Function

#End Region

    End Class

End Namespace
