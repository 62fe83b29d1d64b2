Imports System.ComponentModel
Imports System.ComponentModel.Design

#Region "JSon String Argument Group"
#Region "JSon Read"
''' <summary>
''' The LicenseProvider attribute names the provider that LicenseManager.Validate consults in
''' the shared constructor, so the two must stay together.
''' </summary>
<Serializable(), LicenseProvider(GetType(MIROVAN.LicenseHelper.ProjectLicenseManagerProvider))>
Public Class DataJSonBuilderRead
    Inherits DataURIBuilderEncrypted

    Shared Sub New()
        ' Runs once per type, before the first instance or the first shared call such as
        ' Parse. A failed check surfaces as TypeInitializationException, and the type stays
        ' unusable for the rest of the process.
        LicenseManager.Validate(GetType(DataJSonBuilderRead))
    End Sub

#Region "Read constructors"
    '''	<summary>
    '''	Create a data supplier (Load)
    '''	</summary>
    Public Sub New()
        ' Parameterless form for callers that create the object by reflection.
        ' RemoveAttributes gets its default, True, from SetDefaults, which the base constructor
        ' runs (or SetData, which runs it first).
        MyBase.New(String.Empty)
    End Sub


    '''	<summary>
    '''	Create a Data source (uri loaded from string))
    '''	</summary>
    Public Sub New(ByVal dataSource__1 As String)
        MyBase.New(dataSource__1)
    End Sub


    '''	<summary>
    '''	Create a Data source (uri loaded from uri))
    '''	</summary>
    Public Sub New(ByVal dataSource__1 As Uri)
        MyBase.New(dataSource__1)
    End Sub

#End Region

    ''' <summary>
    ''' Overridden only to attach grid metadata; the value itself lives in the base. OpenFile
    ''' selects an open dialog, unlike the write class. The filter is made of label|pattern
    ''' pairs: three pairs, so five separators. RefreshProperties.All makes the grid re-read
    ''' every property after a file is chosen.
    ''' </summary>
    <Category("Location")> _
    <DisplayName("File")> _
    <FileDialogFilter("JSon files (*.json)|*.json|Text files (*.txt)|*.txt|All files (*.*)|*.*")> _
    <OpenFile()> _
    <System.ComponentModel.Editor(GetType(UIFilenameEditor), GetType(System.Drawing.Design.UITypeEditor))> _
    <Description("The File resource referenced by the URI.")> _
    <RefreshProperties(RefreshProperties.All)> _
    Public Overrides Property File As String
        Get
            Return MyBase.File
        End Get
        Set(ByVal value As String)
            MyBase.File = value
        End Set
    End Property

    '''	<summary>
    ''' This is a Flag to remove all attributes 
    '''	</summary>
    <CategoryAttribute("Attributes"), DescriptionAttribute("The option to Remove the Data Type Attributes."), DisplayName("Remove"), RefreshProperties(RefreshProperties.All)> _
    Public Property RemoveAttributes As Boolean

    '''	<summary>
    '''	Create a Data source (uri constructed from parts)))
    ''' <param name="dataSource__">Inputs the String and Builds the URI</param>
    ''' <returns>The new data source.</returns>
    '''	</summary>
    Public Shared Function Parse(ByVal dataSource__ As String) As DataJSonBuilderRead
        ' Adds no checks; this is the same as calling New(String).
        Return New DataJSonBuilderRead(dataSource__)
    End Function

    '''	<summary>
    ''' Set the default values
    '''	</summary>
    Public Overrides Sub SetDefaults()
        MyBase.SetDefaults()
        ' The base defaults run first so that they cannot replace this scheme.
        Scheme = "file"
        RemoveAttributes = True
    End Sub

    '''	<summary>
    ''' Set the data from a URI string
    '''	</summary>
    Public Overrides Sub SetData(ByVal dataURI__1 As String)
        MyBase.SetData(dataURI__1)
        If dataURI__1.Contains(paramValQ & "removeattributes" & paramEq & "false") Then RemoveAttributes = False
    End Sub

    '''	<summary>
    ''' The options that follow the File in GetBuilder
    '''	</summary>
    Public Overrides Function GetParameters() As String
        Dim tmp As String = MyBase.GetParameters()
        If Not RemoveAttributes Then tmp &= paramValQ & "removeattributes" & paramEq & "false"
        Return tmp
    End Function

    Public Shared Function HasParams(dataLine As String) As Boolean
        ' The argument is never read, so any line, including Nothing or an empty string,
        ' yields True.
        Return True
    End Function



End Class
#End Region


#Region "JSon Write"
<Serializable(), LicenseProvider(GetType(MIROVAN.LicenseHelper.ProjectLicenseManagerProvider))>
Public Class DataJSonBuilderWrite
    Inherits DataURIBuilderEncrypted

    Shared Sub New()
        ' A separate licence check for the write type; using the read class does not trigger
        ' this one.
        LicenseManager.Validate(GetType(DataJSonBuilderWrite))
    End Sub

#Region "Write constructors"""
    Public Sub New()
        MyBase.New(String.Empty)
    End Sub

    Public Sub New(ByVal dataSource__1 As String)
        MyBase.New(dataSource__1)
    End Sub

    Public Sub New(ByVal dataSource__1 As Uri)
        MyBase.New(dataSource__1)
    End Sub

#End Region

    ''' <summary>
    ''' Same as the read File property except for SaveFile, which selects a save dialog.
    ''' </summary>
    <Category("Location")> _
    <DisplayName("File")> _
    <FileDialogFilter("JSon files (*.json)|*.json|Text files (*.txt)|*.txt|All files (*.*)|*.*")> _
    <SaveFile()> _
    <System.ComponentModel.Editor(GetType(UIFilenameEditor), GetType(System.Drawing.Design.UITypeEditor))> _
    <Description("The File resource referenced by the URI.")> _
    <RefreshProperties(RefreshProperties.All)> _
    Public Overrides Property File As String
        Get
            Return MyBase.File
        End Get
        Set(ByVal value As String)
            MyBase.File = value
        End Set
    End Property

    Public Shared Function Parse(ByVal dataURI__1 As String) As DataJSonBuilderWrite
        Return New DataJSonBuilderWrite(dataURI__1)
    End Function
End Class
#End Region


#End Region 'JSon String Argument Group
