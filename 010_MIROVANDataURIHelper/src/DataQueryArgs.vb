' Describes where a query script lives, as a URI builder object for a property grid. The files are
' SQL or XQ, with an all-files fallback in the picker. The read class and the write class differ
' only in the OpenFile or SaveFile marker on File and in their Parse return type. Both classes
' call LicenseManager.Validate in the shared constructor and pass each constructor argument
' unchanged to DataURIBuilderEncrypted. They keep no state of their own, so everything they store
' or emit comes from the base class.
Imports System.ComponentModel
Imports System.ComponentModel.Design

#Region "Querying Group"

#Region "Query File Read"
<Serializable(), LicenseProvider(GetType(MIROVAN.LicenseHelper.ProjectLicenseManagerProvider))>
Public Class DataQueryBuilderRead
    Inherits DataURIBuilderEncrypted

    Shared Sub New()
        ' Being in a shared constructor, this check happens once per type, before the first
        ' instance. A failed check leaves the whole class unusable rather than just one object.
        LicenseManager.Validate(GetType(DataQueryBuilderRead))
    End Sub

#Region "Read constructors"
    '''	<summary>
    '''	Create a data came from (Load)
    '''	</summary>
    Public Sub New()
        MyBase.New(String.Empty)
    End Sub


    '''	<summary>
    '''	Create a data came from (uri loaded from string))
    '''	</summary>
    Public Sub New(ByVal dataSource__1 As String)
        MyBase.New(dataSource__1)
    End Sub


    '''	<summary>
    '''	Create a data came from (uri loaded from uri))
    '''	</summary>
    Public Sub New(ByVal dataSource__1 As Uri)
        MyBase.New(dataSource__1)
    End Sub

#End Region

    ''' <summary>
    ''' Only the attributes differ from the base property. The filter string is pairs of display
    ''' text and pattern separated by "|", here three pairs: SQL, XQ, all files.
    ''' </summary>
    <RefreshProperties(RefreshProperties.All)> _
    <DisplayName("File")> _
    <Description("The File resource referenced by the URI.")> _
    <System.ComponentModel.Editor(GetType(UIFilenameEditor), GetType(System.Drawing.Design.UITypeEditor))> _
    <OpenFile()> _
    <FileDialogFilter("SQL files (*.sql)|*.sql|XQ files (*.xq)|*.xq|All files (*.*)|*.*")> _
    <Category("Location")> _
    Public Overrides Property File As String
        Get
            Return MyBase.File
        End Get
        Set(ByVal value As String)

            MyBase.File = value
        End Set
    End Property


    ''' <summary>
    ''' Gives a static factory that mirrors the string constructor. For example, Parse(text) and New
    ''' DataQueryBuilderRead(text) yield the same state.
    ''' </summary>
    Public Shared Function Parse(ByVal dataSource__ As String) As DataQueryBuilderRead
        Return New DataQueryBuilderRead(dataSource__)
    End Function

End Class

#End Region
#Region "Query File Write"
<Serializable(), LicenseProvider(GetType(MIROVAN.LicenseHelper.ProjectLicenseManagerProvider))>
Public Class DataQueryBuilderWrite
    Inherits DataURIBuilderEncrypted

    Shared Sub New()
        LicenseManager.Validate(GetType(DataQueryBuilderWrite))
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
    ''' Same filter and delegation as the reader. The SaveFile marker is what sets the two apart.
    ''' </summary>
    <Description("The File resource referenced by the URI.")> _
    <System.ComponentModel.Editor(GetType(UIFilenameEditor), GetType(System.Drawing.Design.UITypeEditor))> _
    <DisplayName("File")> _
    <FileDialogFilter("SQL files (*.sql)|*.sql|XQ files (*.xq)|*.xq|All files (*.*)|*.*")> _
    <Category("Location")> _
    <SaveFile()> _
    <RefreshProperties(RefreshProperties.All)> _
    Public Overrides Property File As String
        Get
            Return MyBase.File
        End Get
        Set(ByVal value As String)

            MyBase.File = value
        End Set
    End Property

    Public Shared Function Parse(ByVal dataURI__1 As String) As DataQueryBuilderWrite
        Return New DataQueryBuilderWrite(dataURI__1)
    End Function
End Class

#End Region 'File

#End Region 'Query Group
