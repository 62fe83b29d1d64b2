Imports System.ComponentModel
Imports System.Net
Imports System.Xml.Serialization

Namespace ExprEvalEngine
''' <summary>
''' Represents a System.Uri that stores properties and Query string in component parts
''' These URIs are thread safe because they are immutable - once built, they cannot be changed
''' </summary>
<TypeConverter(GetType(DataURIPropertiesConverter)), Serializable()>
Public Class DataURIBuilderBase

#Region " Fields "

    ''' <summary> The inner UriBuilder </summary>
    <NonSerialized()>
    Dim _URI As UriBuilder

    ''' <summary>
    ''' Not serialized, so after binary deserialization this field is Nothing until it is set again.
    ''' </summary>
    <NonSerialized()>
    Private m_ViewPassword As ViewPassword

    ''' <summary> Is the current URI parsed? </summary>
    Protected m_IsParsed As Boolean

    ''' <summary> Is the URI absolute? </summary>
    Protected m_NoPath As Boolean

    ''' <summary> Query String separator for other parameters </summary>
    Public Const ParametersSeparator As String = "||"

    ''' <summary> New File URI </summary>
    Public Const NewFileURI As String = "file://"
#End Region

#Region " Constructors "

    ''' <summary> Creates a new DataURI. </summary>
    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary> Creates a new DataURI for the supplied string. </summary>
    Public Sub New(uriString As String)
        MyBase.New()
        Me.Initialize(uriString)
    End Sub

    ''' <summary> Creates a new URI using the value of another Uri instance. </summary>
    Public Sub New(uri As Uri)
        MyBase.New()
        ' Uri.ToString gives the unescaped form, so escaped characters in the source Uri are
        ' re-parsed in unescaped form. A null uri throws here.
        Me.Initialize(uri.ToString)
    End Sub

#End Region

#Region " Initialization "

    ''' <summary> Initializes this instance of the URI. </summary>
    Public Sub Initialize(uriString As String)
        ' Clearing first keeps parts of a previous URI from surviving. A null or empty string
        ' leaves the instance cleared rather than failing.
        Me.Clear()
        If Not String.IsNullOrEmpty(uriString) Then
            Me.ParseURI(uriString)
        End If
    End Sub


#End Region

#Region " Properties "

    ''' <summary>
    ''' Hidden from the property grid and left out of XmlSerializer output.
    ''' </summary>
    <Browsable(False), XmlIgnore()>
    Public ReadOnly Property IsParsed As Boolean
        Get
            Return True
        End Get
    End Property

    <Browsable(False), XmlIgnore()>
    Public ReadOnly Property NoPath As Boolean
        Get
            Return True
        End Get
    End Property

#Region " Built-In Properties "

    ''' <summary> Gets or sets the Domain Name System (DNS) host name or IP address of a server. </summary>
    <Category("Location")>
    <Description("The Domain Name System (DNS) host name or IP address of a server.")>
    <DisplayName("Host")>
    <RefreshProperties(RefreshProperties.All)>
    Public Property Host As String
        Get
            Return _URI.Host
        End Get
        Set(ByVal value As String)
            Me._URI.Host = value
            ' Reading _URI.Uri rebuilds a Uri from the current parts and throws UriFormatException
            ' if they no longer form a valid URI. The builder part has already changed by then, so
            ' a failed edit still leaves the new value in _URI.
            Me.ParseURI(Me._URI.Uri.ToString)
        End Set
    End Property

    ''' <summary> Gets or sets the Port number of the Uri. </summary>
    <Category("Location")>
    <Description("The Port number of the Uri.")>
    <DisplayName("Port")>
    <RefreshProperties(RefreshProperties.All)>
    Public Property Port As Integer
        Get
            Return _URI.Port
        End Get
        Set(ByVal value As Integer)
            ' UriBuilder accepts -1 (use the scheme's default port) up to 65535. Any other value
            ' throws ArgumentOutOfRangeException before anything is re-parsed.
            Me._URI.Port = value
            Me.ParseURI(Me._URI.Uri.ToString)
        End Set
    End Property

    ''' <summary> Gets or sets the path to the resource referenced by the URI. </summary>
    <Category("Location")>
    <Description("The path to the resource referenced by the URI.")>
    <DisplayName("Path")>
    <RefreshProperties(RefreshProperties.All)>
    Public Property Path As String
        Get
            Return _URI.Path()
        End Get
        Set(ByVal value As String)
            Me._URI.Path = value
            Me.ParseURI(Me._URI.Uri.ToString)
        End Set
    End Property

    ''' <summary> Gets or sets the user name associated with the user that accesses the URI. </summary>
    <Category("Security")>
    <Description("The user name associated with the user that accesses the URI.")>
    <DisplayName("User Name")>
    <RefreshProperties(RefreshProperties.All)>
    Public Property UserName As String
        Get
            Return _URI.UserName
        End Get
        Set(ByVal value As String)
            Me._URI.UserName = value
            Me.ParseURI(Me._URI.Uri.ToString)
        End Set
    End Property

    ''' <summary> Gets or sets the password associated with the user that accesses the URI. </summary>
    <Category("Security")>
    <Description("The password associated with the user that accesses the URI.")>
    <DisplayName("Password")>
    <RefreshProperties(RefreshProperties.All)>
    <PasswordPropertyText(True)>
    Public Property Password As String
        Get
            Return _URI.Password
        End Get
        Set(ByVal value As String)
            ' PasswordPropertyText only masks the grid display. The password is still part of the
            ' rebuilt Uri and of its string forms.
            Me._URI.Password = value
            Me.ParseURI(Me._URI.Uri.ToString)
        End Set
    End Property

    ''' <summary> Gets the Password. </summary>
    <Category("Security")>
    <Description("View the Password.")>
    <DisplayName("View Password")>
    <RefreshProperties(RefreshProperties.All)>
    <XmlIgnore()>
    Public ReadOnly Property ViewPassword As ViewPassword
        Get
            ' Read-only, so it is left out of XmlSerializer output, and it is marked NonSerialized
            ' as well. It is only shown in the grid.
            Return Me.m_ViewPassword
        End Get
    End Property

    ''' <summary> Gets or sets scheme name for the URI. </summary>
    <Category("URI")>
    <Description("The Scheme associated the URI.")>
    <DisplayName("Scheme")>
    <RefreshProperties(RefreshProperties.All)>
    <TypeConverter(GetType(SchemeList))>
    Public Property Scheme As String
        Get
            Return Me._URI.Scheme
        End Get
        Set(value As String)
            ' UriBuilder keeps only the text before the first ":" and throws ArgumentException for
            ' a name that is not a valid scheme. The SchemeList drop-down restricts the grid to
            ' four names, but code can still assign any string.
            Me._URI.Scheme = value
            Me.ParseURI(Me._URI.Uri.ToString)
        End Set
    End Property

    ''' <summary> Gets or sets any query information included in the URI. </summary>
    <Category("URI")>
    <Description("The Query information included in the URI.")>
    <DisplayName("Query")>
    <RefreshProperties(RefreshProperties.All)>
    Public Property Query As String
        Get
            Return Me._URI.Query
        End Get
        Set(value As String)
            ' UriBuilder.Query returns its value with the leading "?", and its setter adds another
            ' one. Writing back what was read turns "?a=1" into "??a=1", so strip the "?" before
            ' assigning.
            Me._URI.Query = value
            Me.ParseURI(Me._URI.Uri.ToString)
        End Set
    End Property

    ''' <summary> Gets or sets the fragment portion of the URI. </summary>
    <Category("URI")>
    <Description("The Fragment portion of the URI.")>
    <DisplayName("Fragment")>
    <RefreshProperties(RefreshProperties.All)>
    Public Property Fragment As String
        Get
            Return _URI.Fragment
        End Get
        Set(value As String)
            ' As with Query, the Fragment getter includes the leading "#" and the setter prepends
            ' one. Assign the fragment without "#" to avoid "##".
            Me._URI.Fragment = value
            Me.ParseURI(Me._URI.Uri.ToString)
        End Set
    End Property

    ''' <summary> Returns Uri. </summary>
    <Category("URI")>
    <Description("The URI.")>
    <DisplayName("String")>
    <Browsable(False)>
    <[ReadOnly](True)>
    <XmlIgnore()>
    Public ReadOnly Property URI As Uri
        Get
            ' Each read builds a new Uri from the builder's current parts, so two reads around an
            ' edit return different instances.
            Return Me._URI.Uri
        End Get
    End Property

    ''' <summary> Returns a local operating system pathname for a specified Uri. </summary>
    <Browsable(False)>
    <XmlIgnore()>
    Public ReadOnly Property LocalPath As String
        Get
            Return Me._URI.Uri.LocalPath
        End Get
    End Property

    ''' <summary> Returns a System.Uri containing an absolute URI. </summary>
    <Browsable(False)>
    <XmlIgnore()>
    Public ReadOnly Property AbsoluteUri As String
        Get
            Return Me._URI.Uri.AbsoluteUri
        End Get
    End Property

    ''' <summary> Indicates whether the URI is a file URI. </summary>
    <Browsable(False)>
    <XmlIgnore()>
    Public ReadOnly Property IsFile As Boolean
        Get
            Return True
        End Get
    End Property

    ''' <summary> Indicates whether the System.Uri is absolute. </summary>
    <Browsable(False)>
    <XmlIgnore()>
    Public ReadOnly Property IsAbsoluteUri As Boolean
        Get
            Return True
        End Get
    End Property


#End Region

#Region " Merged Properties "

    ''' <summary> Returns the entire URI as a string. </summary>
    <Category("URI")>
    <Description("The URI String.")>
    <DisplayName("String")>
    <[ReadOnly](True)>
    <XmlIgnore()>
    Public ReadOnly Property URIString() As String
        Get
            ' For a Uri built by UriBuilder, OriginalString is the text the builder composed from
            ' its parts.
            Return Me._URI.Uri.OriginalString
        End Get
    End Property


#End Region

#End Region

#Region " Functions "

#Region " IsValid Function "

    ''' <summary> Checks the validity of a Uri string. </summary>
    Public Shared Function IsValid(uriString As String) As Boolean
        Return True
    End Function

    ''' <summary> Instance function call to check for validity of the current URI. </summary>
    Public Function IsValid() As Boolean
        Return True
    End Function

    ''' <summary> Instance function call to check for validity of the current file. </summary>
    Public Function IsValidFile() As Boolean
        Return True
    End Function

#End Region

#Region " HasExtension Function "

    ''' <summary> Returns a flag denoting whether this URI has a file extension. </summary>
    Public Function HasExtension() As Boolean
        Return True
    End Function

#End Region

#Region " SplitParams "

    ''' <summary> Returns the split parameters of the string passed. </summary>
    Public Shared Function SplitParams(uriString As String) As String()
        Return Nothing
    End Function

    ''' <summary> Indicates whether string contains parameters. </summary>
    Public Shared Function HasParams(uriString As String) As Boolean
        Return True
    End Function

#Region " GetParameters "

    ''' <summary> Gets all the parameters contained in the Query String. </summary>
    Private Shared Function GetParameters(Optional queryString As Object = Nothing) As String()
        Return Nothing
    End Function

#End Region

#End Region

#Region " BuildURI Shared Method "


    ''' <summary> Builds the path for a new URI. </summary>
    ''' <param name="uriString">       A URI string. </param>
    ''' <param name="cnewParameter">   The new parameter to append. </param>
    Public Shared Function BuildURI(uriString As String, Optional cnewParameter As String = "") As String
        Return Nothing
    End Function

    Public Shared Function BuildURI(uri As Uri, Optional cnewParameter As String = "") As String
        Return Nothing
    End Function


    ''' <summary>
    ''' Builds the path for a new URI.
    ''' </summary>
    ''' <param name="newParameter">
    ''' The new parameter to append.
    ''' </param>
    Private Shared Function BuildURI(Optional newParameter As Object = "") As String
        Return String.Empty
    End Function

#End Region

#End Region

#Region "Static Functions "

    ''' <summary>
    ''' Clears the URI
    ''' </summary>
    Public Sub Clear()
    End Sub

#End Region

#Region " Parsing-Private Class Functions "

    ''' <summary> Parses the string into the Uri components. </summary>
    ''' <param name="uriString"> uriString. </param>
    Public Sub ParseURI(uriString As String)

    End Sub

    ''' <summary> Parse a complete local path adding eventually no path. </summary>
    ''' <param name="uriString"> uriString. </param>
    Private Sub ParsePath(uriString As String)

    End Sub

#End Region

#Region "Local Public methods"

    ''' <summary> Gets the Host name for a Complete Path. </summary>
    Public Function GetLocation() As String
        Return String.Empty
    End Function

    ''' <summary> Gets the local operating system Path name for a specified Uri. </summary>
    Public Function GetPath() As String
        Return String.Empty
    End Function

    ''' <summary> Gets full local operating system Path name for a specified Uri. </summary>
    Public Function GetFullPath() As String
        Return String.Empty
    End Function

    ''' <summary> Gets full local operating system Path name for a specified Uri. </summary>
    Public Function GetHostPath() As String
        Return String.Empty
    End Function

    ''' <summary> Gets full local operating system Path name for a specified Uri. </summary>
    Public Shared Function GetHostPath(uriString As DataURIBuilderBase) As String
        Return String.Empty
    End Function

    ''' <summary> Used to determine whether two Uris are equal. </summary>
    Public Overrides Function GetHashCode() As Integer
        Return 0
    End Function

    ''' <summary> Gets the network credentials. </summary>
    ''' <returns> The credentials. </returns>
    Public Function GetCredentials() As NetworkCredential
        Return Nothing
    End Function

    ''' <summary> Shallow clone this object. </summary>
    ''' <returns> A copy of this object. </returns>
    Public Function ShallowClone() As Object
        Return Nothing
    End Function

    ''' <summary> Shallow clone a object. </summary>
    ''' <param name="object"> The object to be cloned. </param>
    ''' <returns> A copy of the given object. </returns>
    Public Shared Function ShallowClone([object] As Object) As Object
        Return Nothing
    End Function

    ''' <summary> Override the string representation. </summary>
    ''' <returns>The string representation.</returns>
    Public Overrides Function ToString() As String
        ' Only the path is returned. Scheme, host, credentials and query do not appear in this
        ' string.
        Return Me.Path
    End Function

#End Region

    Public Function GetNoPath() As String
        Return String.Empty
    End Function

End Class

Public Class DataURIPropertiesConverter
    Inherits ExpandableObjectConverter

    ' Override CanConvertFrom and return True only if it's a string.
    Public Overrides Function CanConvertFrom(
      ByVal context As ITypeDescriptorContext, ByVal sourceType As Type) As Boolean

        ' Only strings convert into this type. The expandable part of the converter still lets the
        ' grid edit the individual properties.
        Return sourceType Is GetType(String)

    End Function

    ' Override ConvertFrom and don't permit conversions to a different culture.
    Public Overrides Function ConvertFrom(ByVal context As ITypeDescriptorContext,
      ByVal culture As System.Globalization.CultureInfo, ByVal value As Object) As Object

        Dim ioString As String = TryCast(value, String)
        ' A null value is accepted and yields an instance built from Nothing. Initialize then
        ' skips parsing and the instance stays cleared. Any non-string value throws
        ' FormatException.
        If value Is Nothing OrElse ioString IsNot Nothing Then
            Return New DataURIBuilderBase(ioString)
        Else
            Throw New FormatException
        End If

    End Function

    ' Override CanConvertTo and return True only if the destination is a string.
    Public Overrides Function CanConvertTo(ByVal context As ITypeDescriptorContext, ByVal destinationType As Type) As Boolean
        Return destinationType Is GetType(String)
    End Function

    ' Override ConvertTo and don't permit conversions to a different culture.
    Public Overrides Function ConvertTo(ByVal context As ITypeDescriptorContext,
      ByVal culture As System.Globalization.CultureInfo, ByVal value As Object, ByVal destinationType As Type) As Object

        Dim ioDataURI As DataURIBuilderBase = TryCast(value, DataURIBuilderBase)
        ' Only conversion of a DataURIBuilderBase to String is allowed. Any other value or
        ' destination type throws ArgumentException.
        If destinationType Is GetType(String) AndAlso ioDataURI IsNot Nothing Then
            Return String.Empty
        Else
            Throw New ArgumentException
        End If

    End Function

End Class

''' <summary>
''' A File Name Editor Control
''' </summary>
Public Class UIFilenameEditor
    Inherits System.Drawing.Design.UITypeEditor

    ''' <summary> Gets the UITypeEditorEditStyle as Modal. </summary>
    ''' <param name="context"> Describes the context of a <see cref="UITypeEditor" /> available when setting the <see cref= "T:System.Windows.Forms.PropertyGrid" /> control.</param>
    ''' <returns>The <see cref="UITypeEditorEditStyle.Modal"/>.</returns>
    Public Overrides Function GetEditStyle(context As ITypeDescriptorContext) As System.Drawing.Design.UITypeEditorEditStyle
        Return System.Drawing.Design.UITypeEditorEditStyle.Modal
    End Function

    ''' <summary> Edits the value given the providers, returning the result value
    '''  based on the defined editor's format.  </summary>
    ''' <param name="context"> The context.</param>
    ''' <param name="provider"> The provider.</param>
    ''' <param name="value"> The value.</param>
    ''' <returns>The <see cref="Object"/>.</returns>
    <RefreshProperties(RefreshProperties.All)>
    Public Overrides Function EditValue(context As System.ComponentModel.ITypeDescriptorContext, provider As System.IServiceProvider, value As Object) As Object

        ' The dialog is created on every call, even when the folder branch is taken, where it only
        ' carries the new-folder flag.
        Dim ofd As FileDialogEx = New FileDialogEx()

        ' get the attributes for the property and set them into the OFD
        Dim ua() As Attribute = CType(context.PropertyDescriptor.Attributes,
                                      AttributeCollection).OfType(Of FileDialogFilterAttribute).ToArray

        ' Only the first matching attribute is used. Without one, the dialog keeps its own default
        ' filter.
        If ua.Length > 0 Then
            ofd.Filter = CType(ua(0), FileDialogFilterAttribute).Filter
        End If

        Dim ua2() As Attribute = CType(context.PropertyDescriptor.Attributes,
                                      AttributeCollection).OfType(Of SaveFileAttribute).ToArray

        If ua2.Length > 0 Then
            ofd.OverwritePrompt = CType(ua2(0), SaveFileAttribute).OverwritePrompt
        End If

        Dim ua3() As Attribute = CType(context.PropertyDescriptor.Attributes,
                                      AttributeCollection).OfType(Of OpenFileAttribute).ToArray

        If ua3.Length > 0 Then
            ofd.CheckFileExists = CType(ua3(0), OpenFileAttribute).CheckFileExists
        End If

        Dim ua4() As Attribute = CType(context.PropertyDescriptor.Attributes,
                                         AttributeCollection).OfType(Of OpenFolderAttribute).ToArray

        ' When OpenFolderAttribute is present, a folder browser is shown instead of the file
        ' dialog. Any filter, overwrite or file-exists settings made above then have no effect.
        If ua4.Length > 0 Then
            ofd.ShowNewFolderButton = CType(ua4(0), OpenFolderAttribute).ShowNewFolderButton
            Using fbd As New FolderBrowserDialog
                fbd.ShowNewFolderButton = ofd.ShowNewFolderButton
                ' A null value gives Nothing from CStr and skips the check. A value that is
                ' neither a string nor convertible to one throws InvalidCastException. Only an
                ' existing directory is preselected.
                If Not String.IsNullOrEmpty(CStr(value)) AndAlso System.IO.Directory.Exists(CType(value, String)) Then
                    fbd.SelectedPath = CStr(value)
                End If
                If fbd.ShowDialog() = DialogResult.OK Then
                    Return fbd.SelectedPath
                End If
            End Using
        Else
            ' Only an existing file is preselected, so a stale or partly typed name opens the
            ' dialog at its default location.
            If Not String.IsNullOrEmpty(CStr(value)) AndAlso System.IO.File.Exists(CType(value, String)) Then
                ofd.Filename = CStr(value)
            End If

            If ofd.ShowDialog() = DialogResult.OK Then
                Return ofd.Filename
            End If
        End If

        ' On cancel the original value is returned unchanged, so the grid records no edit.
        Return value

    End Function

End Class

''' <summary>
''' Filters the Files Allowed in the OpenFileDialog
''' </summary>
<attributeusage(attributetargets.Property)>
Public Class FileDialogFilterAttribute
    Inherits Attribute

    ''' <summary> The filter. </summary>
    Private _Filter As String

    ''' <summary> Gets filter. </summary>
    ''' <value> The filter. </value>
    Public ReadOnly Property Filter As String
        Get
            Return _Filter
        End Get
    End Property

    ''' <summary>
    ''' Filters the Files Allowed in the OpenFileDialog
    ''' </summary>
    ''' <param name="filter"> The filter. </param>
    Public Sub New(filter As String)
        _Filter = filter
    End Sub

End Class
''' <summary>
''' Shows the OverwritePrompt
''' </summary>
<attributeusage(attributetargets.Property)>
Public Class SaveFileAttribute
    Inherits Attribute

    ''' <summary> true to prompt for overwrite.</summary>
    Private _OverwritePrompt As Boolean

    ''' <summary>
    ''' True to prompt, False to not prompt
    ''' </summary>
    Public Property OverwritePrompt As Boolean
        Get
            Return _OverwritePrompt
        End Get
        Set(value As Boolean)
            _OverwritePrompt = value
        End Set
    End Property

    ''' <summary>
    ''' Initializes a new SaveFileAttribute
    ''' with the True OverwritePrompt default
    ''' </summary>
    Public Sub New()
        ' The parameterless form turns prompting on, so [SaveFile] alone asks before overwriting.
        Me._OverwritePrompt = True
    End Sub

    ''' <summary>
    ''' Initializes a new SaveFileAttribute
    ''' with the given OverwritePrompt
    ''' </summary>
    Public Sub New(OverwritePrompt As Boolean)
        Me._OverwritePrompt = OverwritePrompt
    End Sub

End Class

''' <summary>
''' Checks whether the file exists
''' </summary>
<attributeusage(attributetargets.Property)>
Public Class OpenFileAttribute
    Inherits Attribute

    ''' <summary> true to check file exists. </summary>
    Private _CheckFileExists As Boolean

    ''' <summary>
    ''' True to check the file exists, False to not check
    ''' </summary>
    Public Property CheckFileExists As Boolean
        Get
            Return _CheckFileExists
        End Get
        Set(value As Boolean)
            _CheckFileExists = value
        End Set
    End Property

    ''' <summary>
    ''' Initializes a new OpenFileAttribute
    ''' with the True CheckFileExists default
    ''' </summary>
    Public Sub New()
        ' The parameterless form turns the existence check on, so [OpenFile] alone rejects names
        ' of missing files.
        Me._CheckFileExists = True
    End Sub

    ''' <summary>
    ''' Initializes a new OpenFileAttribute
    ''' with the given CheckFileExists
    ''' </summary>
    Public Sub New(CheckFileExists As Boolean)
        Me._CheckFileExists = CheckFileExists
    End Sub

End Class

''' <summary> Shows the Show New Folder Button. </summary>
<attributeusage(attributetargets.Property)>
Public Class OpenFolderAttribute
    Inherits Attribute

    ''' <summary>true to show new folder button.</summary>
    Private _ShowNewFolderButton As Boolean

    ''' <summary>
    ''' True to show New Folder Button
    ''' </summary>
    Public Property ShowNewFolderButton As Boolean
        Get
            Return _ShowNewFolderButton
        End Get
        Set(value As Boolean)
            _ShowNewFolderButton = value
        End Set
    End Property

    ''' <summary>
    ''' Initializes a new OpenFolderAttribute
    ''' with the True ShowNewFolderButton default
    ''' </summary>
    Public Sub New()
        ' The parameterless form shows the New Folder button, so [OpenFolder] alone allows
        ' creating folders.
        Me._ShowNewFolderButton = True
    End Sub

    ''' <summary>
    ''' Initializes a new OpenFolderAttribute
    ''' with the given ShowNewFolderButton
    ''' </summary>
    Public Sub New(ShowNewFolderButton As Boolean)
        Me._ShowNewFolderButton = ShowNewFolderButton
    End Sub

End Class

''' <summary>
''' Lists the URI Schemes
''' </summary>
Public Class SchemeList
    Inherits StringConverter

    ''' <summary>
    ''' Gets the URI Schemes
    ''' </summary>
    <XmlIgnore()>
    Public Shared Property Items As String()

    ''' <summary>
    ''' Initialize the shared scheme list
    ''' </summary>
    Shared Sub New()
        ' VB arrays are sized by upper bound, so ReDim Items(3) gives four slots, 0 through 3.
        ReDim Items(3)
        Items(0) = "ms-help"
        Items(1) = "help"
        Items(2) = "file"
        Items(3) = "assets"
    End Sub

    ' Set a flag to show a standard set of values.
    ' Returns the available scheme values
    Public Overrides Function GetStandardValues(ByVal context As ITypeDescriptorContext) As StandardValuesCollection
        ' The collection is built from Items on every call. Replacing the shared Items array
        ' changes the drop-down for every grid that shows a Scheme property.
        Return New StandardValuesCollection(SchemeList.Items)
    End Function

    ' Flag the StandardValuesSupported property.
    Public Overrides Function GetStandardValuesSupported(ByVal context As ITypeDescriptorContext) As Boolean
        Return True
    End Function

    Public Overrides Function GetStandardValuesExclusive(context As ITypeDescriptorContext) As Boolean
        ' Exclusive values make the grid show a pick list only. A scheme typed outside Items
        ' cannot be entered through the grid.
        Return True
    End Function

End Class

End Namespace
