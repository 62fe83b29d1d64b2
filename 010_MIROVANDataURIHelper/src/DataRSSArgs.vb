' Describes where an RSS or XML feed file lives, as a URI builder object for a property grid.
' Unlike the other argument groups, both classes derive from DataURIBuilder rather than
' DataURIBuilderEncrypted. Neither class has a Parse method, so callers build them through one of
' the three constructors. Each class validates its license in the shared constructor. Each
' overrides File only to attach an open or save file editor with an .rss/.xml filter.
Imports System.ComponentModel

#Region "RSS Group"
#Region "RSS Read"
<Serializable(), LicenseProvider(GetType(MIROVAN.LicenseHelper.ProjectLicenseManagerProvider))>
Public Class DataRSSBuilderRead
    Inherits DataURIBuilder

    Shared Sub New()
        ' Validate throws when no license is granted. Thrown from a shared constructor, it
        ' surfaces as a TypeInitializationException on each later use of the type.
        LicenseManager.Validate(GetType(DataRSSBuilderRead))
    End Sub

#Region "Read constructors"
    '''	<summary>
    '''	Create a data source (Load)
    '''	</summary>
    Public Sub New()
        ' Passes an empty URI string, so the designer can create the object first and fill File in
        ' later.
        MyBase.New(String.Empty)
    End Sub

    '''	<summary>
    '''	Create a data source (uri loaded from string))
    '''	</summary>
    Public Sub New(ByVal dataSource__1 As String)
        MyBase.New(dataSource__1)
    End Sub

    '''	<summary>
    '''	Create a data source (uri loaded from uri))
    '''	</summary>
    Public Sub New(ByVal dataSource__1 As Uri)
        MyBase.New(dataSource__1)
    End Sub

#End Region

    ''' <summary>
    ''' Storage and retrieval stay in DataURIBuilder; this override adds only an open-file editor
    ''' and the filter. RefreshProperties.All makes the grid refresh all rows once the value is set.
    ''' </summary>
    <DisplayName("File")> _
    <Category("Location")> _
    <RefreshProperties(RefreshProperties.All)> _
    <System.ComponentModel.Editor(GetType(UIFilenameEditor), GetType(System.Drawing.Design.UITypeEditor))> _
    <Description("The File resource referenced by the URI.")> _
    <FileDialogFilter("RSS files (*.rss)|*.rss|XML files (*.xml)|*.xml|All files (*.*)|*.*")> _
    <OpenFile()> _
    Public Overrides Property File As String
        Get
            Return MyBase.File
        End Get
        Set(ByVal value As String)

            MyBase.File = value
        End Set
    End Property

End Class

#End Region


#Region "RSS Write"
<Serializable(), LicenseProvider(GetType(MIROVAN.LicenseHelper.ProjectLicenseManagerProvider))> _
Public Class DataRSSBuilderWrite
    Inherits DataURIBuilder

    Shared Sub New()
        LicenseManager.Validate(GetType(DataRSSBuilderWrite))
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
    ''' Matches the reader's File except for the SaveFile marker.
    ''' </summary>
    <Description("The File resource referenced by the URI.")> _
    <System.ComponentModel.Editor(GetType(UIFilenameEditor), GetType(System.Drawing.Design.UITypeEditor))> _
    <FileDialogFilter("RSS files (*.rss)|*.rss|XML files (*.xml)|*.xml|All files (*.*)|*.*")> _
    <Category("Location")> _
    <RefreshProperties(RefreshProperties.All)> _
    <SaveFile()> _
    <DisplayName("File")> _
    Public Overrides Property File As String
        Get
            Return MyBase.File
        End Get
        Set(ByVal value As String)

            MyBase.File = value
        End Set
    End Property
End Class

#End Region

#End Region
