#Region " Imports "

Imports System.IO
Imports System.Net
Imports System.Text.RegularExpressions
Imports System.Web
Imports System.ComponentModel
Imports System.ComponentModel.Design
Imports System.Xml.Serialization
Imports System.Text

#End Region

#Region " DataURIBuilderBase (Code) "


''' <summary>
''' Binary serialization skips the builder and ViewPassword, and deserialization runs no
''' constructor, so a deserialized instance throws NullReferenceException from most members until
''' Initialize or ParseURI runs.
''' </summary>
<Serializable> _
<TypeConverter(GetType(DataURIPropertiesConverter))> _
<LicenseProvider(GetType(DataURILicenseProvider))> _
Public Class DataURIBuilderBase

#Region " Constructors "

    ''' <summary>
    ''' Initializes a new instance of the <see cref="DataURIBuilder"/> class.
    ''' </summary>
    Public Sub New()
        ' Seeds an absolute address so URI and everything read through it work right after
        ' construction.
        Me.Initialize("http://www.sample.example")

    End Sub 'New

    ''' <summary>
    ''' Initializes a new instance of the <see cref="DataURIBuilder"/> class with the specified URI.
    ''' </summary>
    ''' <param name="uriString">A URI string</param>
    Public Sub New(ByVal uriString As String)
        Me.Initialize(uriString)

    End Sub 'New

    ''' <summary>
    ''' Initializes a new instance of the <see cref="DataURIBuilder"/> class from the 
    ''' specified relative or absolute URI.
    ''' </summary>
    Public Sub New(ByVal uriValue As Uri)
        Me.Initialize(If(uriValue Is Nothing, Nothing, uriValue.ToString()))

    End Sub 'New

    Shared Sub New()
        LicenseManager.Validate(GetType(DataURIBuilderBase))
    End Sub

#End Region

#Region " Variables "

    <NonSerialized()> _
    Private m_UriBuilder As UriBuilder

    <NonSerialized()> _
    Private m_ViewPassword As ViewPassword

#End Region

#Region " Parameters "

#Region " Variables "

    Protected m_IsParsed As Boolean
    Protected m_NoPath As Boolean

#End Region

#Region " Constants "

    ''' <summary>
    ''' SplitParams matches this as the regex "\|\|", since a bare "|" means alternation.
    ''' </summary>
    Public Const ParametersSeparator As String = "||"

    Public Const NewFileURI As String = "file://"

#End Region

#Region " Enumerations "


#End Region

#Region " URI Members "

    ''' <summary>
    ''' Gets whether the URI was Parsed.
    ''' </summary>
    <XmlIgnore(), Browsable(False)> _
    Public ReadOnly Property IsParsed As Boolean
        Get
            Return Me.m_IsParsed
        End Get
    End Property

    ''' <summary>
    ''' Gets whether the URI has no path.
    ''' </summary>
    <Browsable(False)> _
    <XmlIgnore()> _
    Public ReadOnly Property NoPath As Boolean
        Get
            Return Me.m_NoPath
        End Get
    End Property

#Region " Authority "

    ''' <summary>
    ''' Gets or sets the Domain Name System (DNS) host name or IP address of a server.
    ''' </summary>
    ''' <value>
    ''' The DNS host name or IP address of a server.
    ''' </value>
    <Category("Location"), Description("The Domain Name System (DNS) host name or IP address of a server."), DisplayName("Host")> _
    <RefreshProperties(RefreshProperties.All)> _
    Public Property Host As String
        Get
            ' Getters read the rebuilt Uri while setters write the builder; reading throws
            ' UriFormatException once the parts no longer form a valid URI.
            Return Me.URI.Host
        End Get
        Set(ByVal value As String)
            If Me.URI.Host <> value Then
                Me.m_UriBuilder.Host = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets the port number of the URI.
    ''' </summary>
    ''' <value>
    ''' The port number of the URI.
    ''' </value>
    <Category("Location"), Description("The Port number of the Uri."), DisplayName("Port")> _
    <RefreshProperties(RefreshProperties.All)> _
    Public Property Port As Int32
        Get
            ' Uri.Port gives the scheme's default when no port was set, e.g. 80 for http, and -1
            ' for schemes with none such as file.
            Return Me.URI.Port
        End Get
        Set(ByVal value As Int32)
            If Me.URI.Port <> value Then
                Me.m_UriBuilder.Port = value
            End If
        End Set
    End Property
#End Region

#Region " LocalPath "

    ''' <summary>
    ''' Gets or sets the path to the resource referenced by the URI.
    ''' </summary>
    ''' <value>
    ''' The path to the resource referenced by the URI.
    ''' </value>
    <Category("Location"), Description("The path to the resource referenced by the URI."), DisplayName("Path")> _
    <RefreshProperties(RefreshProperties.All)> _
    Public Property Path As String
        Get
            Return Me.m_UriBuilder.Path
        End Get
        Set(ByVal value As String)
            ' Nothing or empty is ignored, so Path cannot be cleared through this property.
            If value Is Nothing OrElse String.IsNullOrEmpty(value) Then
                Exit Property
            End If

            Me.m_UriBuilder.Path = value
        End Set
    End Property

#End Region

#Region " Credentials "

    ''' <summary>
    ''' Gets or sets the user name associated with the user that accesses the URI.
    ''' </summary>
    ''' <value>
    ''' The user name associated with the user that accesses the URI.
    ''' </value>
    <Category("Security"), Description("The user name associated with the user that accesses the URI."), DisplayName("User Name")> _
    <RefreshProperties(RefreshProperties.All)> _
    Public Property UserName As String
        Get
            Return Me.m_UriBuilder.UserName
        End Get
        Set(ByVal value As String)
            If Me.m_UriBuilder.UserName <> value Then
                Me.m_UriBuilder.UserName = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets the password associated with the user that accesses the URI.
    ''' </summary>
    ''' <value>
    ''' The password associated with the user that accesses the URI
    ''' </value>
    <Category("Security"), Description("The password associated with the user that accesses the URI."), DisplayName("Password")> _
    <RefreshProperties(RefreshProperties.All)> _
    <PasswordPropertyText(True)> _
    Public Property Password As String
        Get
            Return Me.m_UriBuilder.Password
        End Get
        Set(ByVal value As String)
            If Me.m_UriBuilder.Password <> value Then
                Me.m_UriBuilder.Password = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Gets Password as Plain or Secure
    ''' </summary>
    <Category("Security"), DisplayName("View Password"), Description("View the Password.")> _
    <RefreshProperties(RefreshProperties.All)> _
    <XmlIgnore()> _
    Public ReadOnly Property ViewPassword As ViewPassword
        Get
            ' Clear and ParseValue replace this object, so a reference taken earlier no longer
            ' follows the current URI.
            Return Me.m_ViewPassword
        End Get
    End Property

#End Region

#Region " Other "


    ''' <summary>
    ''' Gets or sets the scheme name of the URI.
    ''' </summary>
    ''' <value>
    ''' The Scheme of the URI.
    ''' </value>
    <TypeConverter(GetType(SchemeList)), Category("URI"), DisplayName("Scheme"), Description("The Scheme associated the URI.")> _
    <RefreshProperties(RefreshProperties.All)> _
    Public Property Scheme As String
        Get
            Return Me.URI.Scheme
        End Get
        Set(ByVal value As String)
            ' As with Path, an empty scheme is ignored rather than applied.
            If value Is Nothing OrElse String.IsNullOrEmpty(value) Then
                Exit Property
            End If
            Me.m_UriBuilder.Scheme = value
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets any query information included in the URI.
    ''' </summary>
    ''' <value>
    ''' Any query information included in the URI.
    ''' </value>
    <Category("URI"), Description("The Query information included in the URI."), DisplayName("Query")> _
    <RefreshProperties(RefreshProperties.All)> _
    Public Property Query As String
        Get
            Return Me.URI.Query
        End Get
        Set(ByVal value As String)
            If Me.m_UriBuilder.Query <> value Then
                Me.m_UriBuilder.Query = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets and anchor into the resource.
    ''' </summary>
    ''' <value>
    ''' A trailing fragment on the URI.
    ''' </value>
    <Category("URI"), Description("The Fragment portion of the URI."), DisplayName("Fragment")> _
    <RefreshProperties(RefreshProperties.All)> _
    Public Property Fragment As String
        Get
            Return Me.URI.Fragment
        End Get
        Set(ByVal value As String)
            If Me.m_UriBuilder.Fragment <> value Then
                Me.m_UriBuilder.Fragment = value
            End If
        End Set
    End Property

#End Region

#Region " Read Only Properties "

    ''' <summary>
    ''' The URI.
    ''' </summary>
    <Browsable(False)> _
    <Category("URI"), Description("The URI."), DisplayName("String")> _
    <[ReadOnly](True)> _
    <XmlIgnore()> _
    Public ReadOnly Property URI As Uri
        Get
            Return Me.m_UriBuilder.Uri
        End Get
    End Property

    <XmlIgnore(), Browsable(False)> _
    Public ReadOnly Property LocalPath As String
        Get
            Dim theUri As Uri = Me.URI
            Return theUri.LocalPath

        End Get
    End Property

    <Browsable(False), XmlIgnore()> _
    Public ReadOnly Property AbsoluteUri As String
        Get
            Return Me.URI.AbsoluteUri
        End Get
    End Property

    ''' <remarks>Does not review LocalPath</remarks>
    <Browsable(False), XmlIgnore()> _
    Public ReadOnly Property IsFile As Boolean
        Get
            Dim theUri = Me.m_UriBuilder.Uri
            ' Uri.Scheme is always lower case, so the ordinal comparison with "file" is enough.
            If theUri.Scheme = Uri.UriSchemeFile Then
                Return True
            End If
            Return False
        End Get
    End Property

    ''' <remarks>Does not review LocalPath</remarks>
    <XmlIgnore(), Browsable(False)> _
    Public ReadOnly Property IsAbsoluteUri As Boolean
        Get
            Dim theUri = Me.m_UriBuilder.Uri
            Return theUri.IsAbsoluteUri
        End Get
    End Property

    ''' <summary>
    ''' The URI.
    ''' </summary>
    <XmlIgnore()> _
    <Category("URI"), Description("The URI String."), DisplayName("String")> _
    <[ReadOnly](True)> _
    Public ReadOnly Property URIString As String
        Get
            Return Me.URI.ToString
        End Get
    End Property

#End Region

#Region " Methods "

#Region " Shared "

#Region " Validation "

    ''' <summary>
    ''' Determines whether the specified URI is valid.
    ''' </summary>
    Public Shared Function IsValid(uriString As String) As Boolean
        ' Only construction counts: Nothing and relative strings such as "a/b" throw and yield
        ' False.
        Try
            Dim theUri As New Uri(uriString)
            Return True
        Catch ex As Exception
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Determines whether the specified URI is valid.
    ''' </summary>
    Public Function IsValid() As Boolean
        Return Me.m_UriBuilder.Uri.IsFile

    End Function

    ''' <summary>
    ''' Determines whether the specified URI is valid.
    ''' </summary>
    Public Function IsValidFile() As Boolean
        Return Me.URI.IsFile

    End Function

    ''' <summary>
    ''' Determines whether the specified URI is valid and contains a Extension.
    ''' </summary>
    Public Function HasExtension() As Boolean
        Return False

    End Function

#End Region

#Region " Parameters "

    ''' <summary>
    ''' Splits the parameters.
    ''' </summary>
    ''' <param name="value">The value.</param>
    Public Shared Function SplitParams(value As String) As String()
        Dim result As String()
        ' With no separator the result has one element, the whole string; "a||b||" gives {"a",
        ' "b", ""}.
        Dim temp As String() = Regex.Split(value, "\|\|")
        result = temp
        Return result

    End Function 'SplitParams

    ''' <summary>
    ''' Determines whether the specified structure has params.
    ''' </summary>
    ''' <param name="value">The value.</param>
    ''' <returns>
    ''' <c>true</c> if the specified structure has params; otherwise, <c>false</c>.
    ''' </returns>
    Public Shared Function HasParams(value As String) As Boolean
        Return False

    End Function 'HasParams

    ''' <summary>
    ''' Parses the parameters.
    ''' </summary>
    ''' <param name="value">The value.</param>
    ''' <returns>the parameters, or Nothing if there are none</returns>
    Private Shared Function ParseParams(value As [Object]) As String()
        Dim theUri As [String] = DirectCast(value, [String])

        Dim allParams As String() = Nothing

        If DataURIBuilderBase.HasParams(theUri) Then
            allParams = DataURIBuilderBase.SplitParams(theUri)
        End If

        Return allParams
    End Function 'ParseParams


#End Region

    ''' <summary>
    ''' Builds the path.
    ''' </summary>
    ''' <param name="uriString">The URI.</param>
    ''' <param name="relativePath">The path.</param>
    Public Shared Function BuildURI(uriString As String, relativePath As String) As String
        Dim result As String

        ' When DataURIBuilder.IsValid rejects the base, Nothing is returned instead of an
        ' exception.
        If Not DataURIBuilder.IsValid(uriString) Then
            Return Nothing
        End If

        Dim theBase As Uri = New Uri(uriString)

        Dim doneUri As Uri = New Uri(theBase, relativePath)

        result = DataURIBuilder.NewFileURI + doneUri.LocalPath

        ' TrimEnd removes every trailing "/", not just one.
        If result.EndsWith("/") Then
            result = result.TrimEnd(CChar("/"))
        End If

        Return result
    End Function

    ''' <summary>
    ''' Builds the path.
    ''' </summary>
    ''' <param name="uriValue">The URI.</param>
    ''' <param name="Folder">The path.</param>
    Public Shared Function BuildURI(uriValue As Uri, Folder As String) As String
        'Not Implemented

        Return Nothing
    End Function

    ''' <summary>
    ''' Parses the folder.
    ''' </summary>
    ''' <param name="value">The value.</param>
    Private Shared Function ParseFolder(value As [Object]) As String



        Return Nothing
    End Function 'ParseFolder

#End Region

#Region " Instance "

    ''' <summary>
    ''' Initialize the Control
    ''' </summary>
    Public Sub Initialize(uriString As String)
        ' Clear runs first so that Nothing, which ParseValue skips, still leaves fresh defaults.
        Me.Clear()

        Me.ParseURI(uriString)


    End Sub 'Initialize

    ''' <summary>
    ''' Clears the Control
    ''' </summary>
    Public Sub Clear()

        Me.m_UriBuilder = New UriBuilder()

        Me.m_ViewPassword = New ViewPassword

    End Sub 'Clear


    ''' <summary>
    ''' Parses the URI.
    ''' </summary>
    ''' <param name="value">The URI.</param>
    Public Sub ParseURI(value As String)
        Me.ParseValue(value)
    End Sub 'ParseURI

    ''' <summary>
    ''' Parses the URI.
    ''' </summary>
    ''' <param name="value">The URI.</param>
    Private Sub ParseValue(value As String)

        If Not String.IsNullOrEmpty(value) Then


            ' Cleared before parsing, so if UriBuilder throws UriFormatException the instance
            ' keeps defaults, not the old URI; IsParsed is not reset.
            Me.Clear()

            If value.StartsWith("www.", StringComparison.InvariantCultureIgnoreCase) Then
                value = "http://" & value
            End If

            Me.m_UriBuilder = New UriBuilder(value)

            Me.m_ViewPassword = New ViewPassword(value)

            Me.m_IsParsed = True

        End If

    End Sub 'ParseValue

    ''' <summary>
    ''' Gets the Host, Port, UserInfo
    ''' </summary>
    Public Function GetLocation() As String

        Dim tUri As String = If(String.IsNullOrEmpty(Me.URI.UserInfo), "", Me.URI.UserInfo & "@") & Me.URI.Authority

        Return tUri

    End Function

    ''' <summary>
    ''' Returns the Path and File separated by a '/'
    ''' </summary>
    Public Function GetPath() As String
        Return Me.URI.LocalPath

    End Function


    ''' <summary>
    ''' Get the Full Path to the File
    ''' </summary>
    Public Function GetFullPath() As String
        Return Me.GetHostPath & Me.GetPath

    End Function


    ''' <summary>
    ''' Get the Scheme, Host and Port
    ''' </summary>
    Public Function GetHostPath() As String

        ' Calls the shared overload with this instance.
        Return Me.GetHostPath(Me)

    End Function


    ''' <summary>
    ''' Get the Scheme, Host and Port
    ''' </summary>
    Public Shared Function GetHostPath(Value As DataURIBuilderBase) As String

        Dim Result As String

        Dim sb As New StringBuilder

        With sb
            If Value.Port > 0 Then
                .Append(Value.Scheme)
                .Append("://")
                .Append(Value.Host)
                .Append(":")
                .Append(Value.Port.ToString)
            Else
                .Append(Value.Scheme)
                .Append("://")
                .Append(Value.Host)
            End If

        End With

        Result = sb.ToString

        Return Result

    End Function

#Region " Options "

    ''' <summary>
    ''' Serves as a hash function for a particular type, suitable for use in 
    ''' hashing algorithms and data structures like a hash table.
    ''' </summary>
    ''' <returns>
    ''' A hash code for the current <see cref="Object"/>.
    ''' </returns>
    Public Overrides Function GetHashCode() As Int32

        ' Equal URI text gives equal hashes; the hash changes with every property edit, so do not
        ' mutate an instance while it is a key.
        Return Me.ToString().GetHashCode()

    End Function

    ''' <summary>
    ''' Gets the credentials.
    ''' </summary>
    ''' <returns>the credentials of the URI</returns>
    Public Function GetCredentials() As NetworkCredential
        ' Credentials are taken from the URI user info as currently set.
        Return New NetworkCredential(Me.UserName, Me.Password)
    End Function

#End Region

#End Region

#Region " Clone "

    ''' <summary>
    ''' Represents the current Object
    ''' </summary>
    ''' <returns>an Object</returns>
    Public Function ShallowClone() As Object

        ' MemberwiseClone shares the builder and ViewPassword, so property edits on the clone
        ' change the original too, until one side calls ParseURI or Clear.
        Return Me.MemberwiseClone()

    End Function


    ''' <summary>
    ''' Represents the current Object
    ''' </summary>
    ''' <returns>an Object</returns>
    Public Shared Function ShallowClone(value As Object) As Object

        Return Nothing

    End Function


#End Region

    ''' <summary>
    ''' Returns a <see cref="System.String"></see> that represents this instance.
    ''' </summary>
    ''' <returns>a <see cref="System.String"></see>.</returns>
    Public Overrides Function ToString() As String

        ' Throws UriFormatException if the current parts do not form a valid URI.
        Return Me.m_UriBuilder.Uri.ToString

    End Function

    ''' <summary>
    ''' Gets the No path.
    ''' </summary>
    Public Function GetNoPath() As String
        Dim result As String
        If Me.IsParsed Then
            result = Me.m_UriBuilder.Scheme & Uri.SchemeDelimiter
            result += Me.m_UriBuilder.Host
            Return result
        Else
            Return Nothing
        End If

    End Function


#End Region

#End Region

#End Region

End Class 'DataURIBuilderBase

#End Region
