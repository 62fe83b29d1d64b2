' Declares a designer-facing model of a URI whose parts (scheme, host, port, path, credentials,
' query, fragment) appear as grouped, described properties in a property grid. Construction from a
' string or a Uri goes through Initialize and then ParseURI. The shared constructor validates the
' license once, before any instance or shared member is used. DataURIPropertiesConverter is
' attached as the class's TypeConverter so the grid shows the parts as one expandable entry. The
' four attribute classes at the end carry file- and folder-dialog options for properties, and each
' validates its own license the same way.
Imports System.ComponentModel
Imports System.ComponentModel.Design
Imports System.Net
Imports System.IO

'Note:  This class is similar to Microsoft's UriBuilder, plus allows parameters for the Path to be appended to the actual Path.
'  Paths are detected automatically and appropriately when creating new file paths via the AbsolutePath property.

<Serializable()> _
<TypeConverter(GetType(DataURIPropertiesConverter))>
<LicenseProvider(GetType(MIROVAN.ExprEvalEngine.licensingProvider))> _
Public Class DataURIBuilderBase

    ''' <summary>
    ''' NonSerialized keeps this field out of binary serialization, so it is Nothing on a
    ''' deserialized instance.
    ''' </summary>
    <NonSerialized()>
    Private m_Builder As UriBuilder
    ''' <summary>
    ''' Also skipped by binary serialization, like m_Builder.
    ''' </summary>
    <NonSerialized()>
    Private m_ViewPassword As ViewPassword
    ''' <summary>
    ''' Protected, so derived classes can read and set it directly.
    ''' </summary>
    Protected m_IsParsed As Boolean
    Protected m_NoPath As Boolean
    ''' <summary>
    ''' Marks where appended parameters begin in a URI string. A public Const is compiled into every
    ''' caller that uses it, so changing its value means recompiling those callers.
    ''' </summary>
    Public Const ParametersSeparator As String = "||"
    ''' <summary>
    ''' The scheme prefix as a constant. Like ParametersSeparator, its value is inlined into
    ''' callers.
    ''' </summary>
    Public Const NewFileURI As String = "file://"

    ''' <summary>
    ''' Runs once per AppDomain, before the first instance or shared member. If
    ''' LicenseManager.Validate throws, the failure surfaces as a TypeInitializationException, and
    ''' the type stays unusable for the rest of the AppDomain.
    ''' </summary>
    Shared Sub New()
        LicenseManager.Validate(GetType(DataURIBuilderBase))
    End Sub

    ' CONSTRUCTORS
    Public Sub New()
    End Sub

    ''' <summary>
    ''' Delegates to Initialize, so constructing from a string and re-initializing later share one
    ''' parsing path.
    ''' </summary>
    Public Sub New(ByVal uri As String)
        Me.Initialize(uri)
    End Sub

    ''' <summary>
    ''' Passes AbsoluteUri, the Uri's fully escaped form. A Nothing argument fails on the member
    ''' access before Initialize runs.
    ''' </summary>
    Public Sub New(ByVal uri As Uri)
        Me.Initialize(uri.AbsoluteUri)
    End Sub


    ''' <summary>
    ''' Public, so an instance made with the parameterless constructor can be filled in later. It
    ''' forwards straight to ParseURI.
    ''' </summary>
    Public Sub Initialize(ByVal uriString As String)
        Me.ParseURI(uriString)
    End Sub


    ' NEW PROPERTIES
    <System.Xml.Serialization.XmlIgnore()>
    <ComponentModel.Browsable(False)>
    Public ReadOnly Property IsParsed() As Boolean
        Get
            Return True
        End Get
    End Property

    ''' <summary>
    ''' XmlIgnore and Browsable(False) keep this flag out of XmlSerializer output and out of the
    ''' property grid, as with IsParsed.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnore()>
    <ComponentModel.Browsable(False)>
    Public ReadOnly Property NoPath() As Boolean
        Get
            Return True
        End Get
    End Property


    ''' <summary>
    ''' RefreshProperties.All makes the grid re-query every property after Host is edited, so
    ''' sibling values shown beside it are re-read.
    ''' </summary>
    <ComponentModel.Description("The Domain Name System (DNS) host name or IP address of a server.")>
    <ComponentModel.Category("Location")>
    <ComponentModel.DisplayName("Host")>
    <RefreshProperties(RefreshProperties.All)>
    Public Shadows Property Host() As String
        Get
            Return ""
        End Get
        Set(ByVal value As String)
        End Set
    End Property

    ''' <summary>
    ''' Grouped under "Location" with Host and Path, and also refreshes the whole grid when edited.
    ''' </summary>
    <ComponentModel.Description("The Port number of the Uri.")>
    <ComponentModel.RefreshProperties(ComponentModel.RefreshProperties.All)>
    <ComponentModel.Category("Location")>
    <ComponentModel.DisplayName("Port")>
    Public Shadows Property Port() As Integer
        Get
            Return 0
        End Get
        Set(ByVal value As Integer)
        End Set
    End Property

    ''' <summary>
    ''' Third member of the "Location" group. Edits refresh all properties shown in the grid.
    ''' </summary>
    <ComponentModel.Description("The path to the resource referenced by the URI.")>
    <ComponentModel.DisplayName("Path")>
    <ComponentModel.Category("Location")>
    <ComponentModel.RefreshProperties(ComponentModel.RefreshProperties.All)>
    Public Shadows Property Path() As String
        Get
            Return ""
        End Get
        Set(ByVal value As String)
        End Set
    End Property

    ''' <summary>
    ''' Opens the "Security" category, which also holds Password and View Password.
    ''' </summary>
    <ComponentModel.RefreshProperties(RefreshProperties.All)>
    <ComponentModel.Category("Security")>
    <ComponentModel.DisplayName("User Name")>
    <ComponentModel.Description("The user name associated with the user that accesses the URI.")>
    Public Shadows Property UserName() As String
        Get
            Return ""
        End Get
        Set(ByVal value As String)
        End Set
    End Property

    ''' <summary>
    ''' PasswordPropertyText(True) makes the grid mask this value with password characters instead
    ''' of showing plain text.
    ''' </summary>
    <ComponentModel.Description("The password associated with the user that accesses the URI.")>
    <ComponentModel.Category("Security")>
    <ComponentModel.RefreshProperties(RefreshProperties.All)>
    <ComponentModel.PasswordPropertyText(True)>
    <ComponentModel.DisplayName("Password")>
    Public Shadows Property Password() As String
        Get
            Return ""
        End Get
        Set(ByVal value As String)
        End Set
    End Property

    ''' <summary>
    ''' Read-only and excluded from XML serialization. Browsable is left at its default, so it still
    ''' appears in the grid under "Security".
    ''' </summary>
    <ComponentModel.RefreshProperties(RefreshProperties.All)>
    <System.Xml.Serialization.XmlIgnore()>
    <ComponentModel.Description("View the Password.")>
    <ComponentModel.DisplayName("View Password")>
    <ComponentModel.Category("Security")>
    Public ReadOnly Property ViewPassword As ViewPassword
        Get
            Return Nothing
        End Get
    End Property

    ''' <summary>
    ''' The grid edits Scheme through the SchemeList converter instead of a plain text box.
    ''' </summary>
    <TypeConverter(GetType(SchemeList))>
    <ComponentModel.DisplayName("Scheme")>
    <ComponentModel.Description("The Scheme associated the URI.")>
    <ComponentModel.Category("URI")>
    <RefreshProperties(RefreshProperties.All)>
    Public Shadows Property Scheme() As String
        Get
            Return ""
        End Get
        Set(ByVal value As String)
        End Set
    End Property

    ''' <summary>
    ''' Shown under "URI" with Scheme and Fragment, and refreshes the whole grid when edited.
    ''' </summary>
    <ComponentModel.DisplayName("Query")>
    <ComponentModel.RefreshProperties(ComponentModel.RefreshProperties.All)>
    <ComponentModel.Category("URI")>
    <ComponentModel.Description("The Query information included in the URI.")>
    Public Shadows Property Query() As String
        Get
            Return ""
        End Get
        Set(ByVal value As String)
        End Set
    End Property

    ''' <summary>
    ''' Last editable member of the "URI" category.
    ''' </summary>
    <ComponentModel.Category("URI")>
    <ComponentModel.Description("The Fragment portion of the URI.")>
    <ComponentModel.DisplayName("Fragment")>
    <RefreshProperties(RefreshProperties.All)>
    Public Shadows Property Fragment() As String
        Get
            Return ""
        End Get
        Set(ByVal value As String)
        End Set
    End Property

    ''' <summary>
    ''' Browsable(False) hides it from the grid, and ReadOnly(True) blocks editing even where it is
    ''' surfaced. It shares the display name "String" with URIString.
    ''' </summary>
    <ComponentModel.Browsable(False)>
    <ComponentModel.Description("The URI.")>
    <ComponentModel.DisplayName("String")>
    <ComponentModel.Category("URI")>
    <ComponentModel.ReadOnly(True)>
    <System.Xml.Serialization.XmlIgnore()>
    Public ReadOnly Shadows Property URI() As Uri
        Get
            Return Nothing
        End Get
    End Property

    ''' <summary>
    ''' Hidden from both the grid and XmlSerializer, like the other derived read-only values below.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnore()>
    <ComponentModel.Browsable(False)>
    Public Shadows ReadOnly Property LocalPath As String
        Get
            Return ""
        End Get
    End Property

    <System.Xml.Serialization.XmlIgnore()>
    <ComponentModel.Browsable(False)>
    Public Shadows ReadOnly Property AbsoluteUri As String
        Get
            Return ""
        End Get
    End Property

    <System.Xml.Serialization.XmlIgnore()>
    <Browsable(False)>
    Public Shadows ReadOnly Property IsFile As Boolean
        Get
            Return True
        End Get
    End Property

    <System.Xml.Serialization.XmlIgnore()>
    <Browsable(False)>
    Public Shadows ReadOnly Property IsAbsoluteUri As Boolean
        Get
            Return True
        End Get
    End Property


    ' NEW PROPERTIES
    <ComponentModel.Category("URI")>
    <ComponentModel.ReadOnly(True)>
    <ComponentModel.DisplayName("String")>
    <System.Xml.Serialization.XmlIgnore()>
    <ComponentModel.Description("The URI String.")>
    Public ReadOnly Property URIString() As String
        Get
            ' ShallowClone rebuilds its copy from this value, so what this returns decides what a
            ' clone contains.
            Return ""
        End Get
    End Property 


    ' SHARED METHODS
    Public Shared Function IsValid(Source As String) As Boolean
        ' The shared overload takes the string to test, so a caller can check a URI without
        ' constructing a builder.
        Return True
    End Function

    ''' <summary>
    ''' The instance overload checks this builder's own state, not an argument.
    ''' </summary>
    Public Function IsValid() As Boolean
        Return True
    End Function

    Public Function IsValidFile() As Boolean
        Return True
    End Function

    Public Function HasExtension() As Boolean
        Return True
    End Function

    ''' <summary>
    ''' Shared, so it works on raw strings that use ParametersSeparator. It returns Nothing, so a
    ''' caller that indexes the result must check for Nothing first.
    ''' </summary>
    Public Shared Function SplitParams(uriString As String) As String()
        Return Nothing
    End Function

    Public Shared Function HasParams(uriString As String) As Boolean
        ' In a Boolean function, Nothing converts to the Boolean default, so this yields False.
        Return Nothing
    End Function

    ''' <summary>
    ''' Takes Object rather than String, so callers can pass any source.
    ''' </summary>
    Private Shared Function GetParamsArray(Source As Object) As String()
        Return Nothing
    End Function

    Public Shared Function BuildURI (base As String, params As String) As String
        Return Nothing
    End Function

    ''' <summary>
    ''' The Uri overload lets callers skip converting the base to a string first. Both overloads
    ''' return a String.
    ''' </summary>
    Public Shared Function BuildURI (base As Uri, params As String) As String
        Return Nothing
    End Function

    Private Shared Function GetParamsString(Source As Object) As String
        Return Nothing
    End Function


    ' METHODS
    Public Sub Clear()
    End Sub

    ''' <summary>
    ''' Public parsing entry point, reached from the string and Uri constructors through Initialize.
    ''' </summary>
    Public Sub ParseURI(ByVal uriString As String)
    End Sub

    ''' <summary>
    ''' Private counterpart of ParseURI, callable only from inside this class.
    ''' </summary>
    Private Sub ParseURIString(ByVal uriString As String)
    End Sub

    Public Function GetLocation() As String
        Return ""
    End Function

    Public Function GetPath() As String
        Return ""
    End Function

    Public Function GetFullPath() As String
        Return ""
    End Function

    Public Function GetHostPath() As String
        Return ""
    End Function

    ''' <summary>
    ''' The shared overload takes the builder as an argument, so it can be called without an
    ''' instance in hand.
    ''' </summary>
    Public Shared Function GetHostPath(ByVal builder As DataURIBuilderBase) As String
        Return ""
    End Function

    ''' <summary>
    ''' Delegates to Object's identity-based hash, so two builders holding the same URI text
    ''' generally get different hash codes.
    ''' </summary>
    Public Overrides Function GetHashCode() As Integer
        Return MyBase.GetHashCode()
    End Function

    ''' <summary>
    ''' Returns a System.Net.NetworkCredential, the type network requests take for authentication.
    ''' </summary>
    Public Function GetCredentials() As NetworkCredential
        Return Nothing
    End Function

    ''' <summary>
    ''' Builds the copy by passing URIString through the string constructor, so fields are not
    ''' copied one by one. Only what URIString encodes reaches the new instance.
    ''' </summary>
    Public Function ShallowClone() As Object
        Return New DataURIBuilderBase(Me.URIString)
    End Function

    ''' <summary>
    ''' The shared overload accepts any Object as the source.
    ''' </summary>
    Public Shared Function ShallowClone(obj As Object) As Object
        Return Nothing
    End Function

    Public Overrides Function ToString() As String
        Return ""
    End Function

    Public Function GetNoPath() As String
        Return ""
    End Function

End Class

''' <summary>
''' Derives from ExpandableObjectConverter, so the grid shows the builder's properties as child rows
''' under a single expandable entry.
''' </summary>
<LicenseProvider(GetType(MIROVAN.ExprEvalEngine.licensingProvider))> _
Public Class DataURIPropertiesConverter
    Inherits ExpandableObjectConverter

    ''' <summary>
    ''' License check for the converter, separate from the one in DataURIBuilderBase.
    ''' </summary>
    Shared Sub New()
        LicenseManager.Validate(GetType(DataURIPropertiesConverter))
    End Sub

    ' PARAMETERLESS CONSTRUCTOR
    Public Sub New()
    End Sub


    ' OVERRIDABLE METHODS
    Public Overrides Function CanConvertFrom(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal sourceType As System.Type) As Boolean
        ' Returns True for every source type, so the grid treats any value as convertible and goes
        ' on to call ConvertFrom.
        Return True
    End Function

    Public Overrides Function CanConvertTo(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal destinationType As System.Type) As Boolean
        ' Likewise accepts every destination type, so ConvertTo is called for any requested type.
        Return True
    End Function

    Public Overrides Function ConvertFrom(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object) As Object
        Return Nothing
    End Function

    Public Overrides Function ConvertTo(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object, ByVal destinationType As System.Type) As Object
        Return Nothing
    End Function

End Class

''' <summary>
''' AttributeUsage limits this attribute to properties. The filter string is fixed when the
''' attribute is constructed.
''' </summary>
<LicenseProvider(GetType(MIROVAN.ExprEvalEngine.licensingProvider))> _
<AttributeUsage(AttributeTargets.Property)> _
Public Class FileDialogFilterAttribute
    Inherits Attribute

    ' PROPERTIES
    Private m_Filter As String

    ''' <summary>
    ''' There is no setter, so the filter can only come from the constructor argument. Because it is
    ''' an attribute argument, it must be a compile-time constant.
    ''' </summary>
    Public ReadOnly Property Filter() As String
        Get
            Return Me.m_Filter
        End Get
    End Property


    Shared Sub New()
        LicenseManager.Validate(GetType(FileDialogFilterAttribute))
    End Sub

    ' CONSTRUCTORS
    Public Sub New(ByVal _filter As String)
        ' Stored exactly as given, with no validation or trimming.
        m_Filter = _filter
    End Sub
End Class 

''' <summary>
''' Applies only to properties, like FileDialogFilterAttribute.
''' </summary>
<LicenseProvider(GetType(MIROVAN.ExprEvalEngine.licensingProvider))> _
<AttributeUsage(AttributeTargets.Property)> _
Public Class SaveFileAttribute
    Inherits Attribute

    Private m_OverwritePrompt As Boolean

    ''' <summary>
    ''' Because it is settable, it can also be given as a named argument, e.g.
    ''' &lt;SaveFile(OverwritePrompt:=False)&gt;.
    ''' </summary>
    Public Property OverwritePrompt() As Boolean
        Get
            Return m_OverwritePrompt
        End Get
        Set(ByVal value As Boolean)
            m_OverwritePrompt = value
        End Set
    End Property


    Shared Sub New()
        LicenseManager.Validate(GetType(SaveFileAttribute))
    End Sub

    ' CONSTRUCTORS
    Public Sub New()
        ' Written as <SaveFile()>, the attribute defaults to prompting before overwrite.
        m_OverwritePrompt = True
    End Sub

    Public Sub New(ByVal _OverwritePrompt As Boolean)
        m_OverwritePrompt = _OverwritePrompt
    End Sub

End Class

''' <summary>
''' Applies only to properties and carries a single flag for whether the chosen file must already
''' exist.
''' </summary>
<LicenseProvider(GetType(MIROVAN.ExprEvalEngine.licensingProvider))> _
<AttributeUsage(AttributeTargets.Property)> _
Public Class OpenFileAttribute
    Inherits Attribute

    Private m_CheckFileExists As Boolean

    Public Property CheckFileExists() As Boolean
        Get
            Return m_CheckFileExists
        End Get
        Set(ByVal value As Boolean)
            m_CheckFileExists = value
        End Set
    End Property


    Shared Sub New()
        LicenseManager.Validate(GetType(OpenFileAttribute))
    End Sub

    ' CONSTRUCTORS
    Public Sub New()
        ' With no arguments the flag defaults to True, so the file must already exist.
        m_CheckFileExists = True
    End Sub

    Public Sub New(ByVal _CheckFileExists As Boolean)
        m_CheckFileExists = _CheckFileExists
    End Sub

End Class

''' <summary>
''' Applies only to properties and carries the folder dialog's new-folder-button option.
''' </summary>
<LicenseProvider(GetType(MIROVAN.ExprEvalEngine.licensingProvider))> _
<AttributeUsage(AttributeTargets.Property)> _
Public Class OpenFolderAttribute
    Inherits Attribute

    Private m_ShowNewFolderButton As Boolean

    Public Property ShowNewFolderButton() As Boolean
        Get
            Return m_ShowNewFolderButton
        End Get
        Set(ByVal value As Boolean)
            m_ShowNewFolderButton = value
        End Set
    End Property


    Shared Sub New()
        LicenseManager.Validate(GetType(OpenFolderAttribute))
    End Sub

    ' CONSTRUCTORS
    Public Sub New()
        ' With no arguments the new-folder button is shown.
        m_ShowNewFolderButton = True
    End Sub

    Public Sub New(ByVal _ShowNewFolderButton As Boolean)
        m_ShowNewFolderButton = _ShowNewFolderButton
    End Sub

End Class
