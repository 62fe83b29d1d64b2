' Describes where an unprocessed data file lives (XML, CSV, JSON or plain text), as a URI builder
' object for a property grid. It holds a read class and a write class on DataURIBuilderEncrypted.
' They differ only in the OpenFile or SaveFile marker on File and the type Parse returns. Each
' class runs LicenseManager.Validate once in its shared constructor. Each forwards its
' empty-string, string and Uri constructors to the base. It adds no fields or overrides of
' SetDefaults, SetData or GetParameters, so the URI it reads and writes has only the base class's
' parameters.
Imports System.ComponentModel
Imports System.ComponentModel.Design

#Region "Raw Data Group"
#Region "Raw File Read"
<Serializable(), LicenseProvider(GetType(MIROVAN.LicenseHelper.ProjectLicenseManagerProvider))>
Public Class DataRawBuilderRead
    Inherits DataURIBuilderEncrypted

    Shared Sub New()
        ' A failed license check here throws during type initialization, so no instance of
        ' DataRawBuilderRead can be created afterwards.
        LicenseManager.Validate(GetType(DataRawBuilderRead))
    End Sub

#Region "Read constructors"
    '''	<summary>
    '''	Create a data supplier (Load)
    '''	</summary>
    Public Sub New()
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
    ''' The getter and setter defer wholly to the base. The attributes choose an open-file editor
    ''' and a five-entry filter, where each "|"-separated pair is label then pattern.
    ''' RefreshProperties.All makes the grid reload every row after a change.
    ''' </summary>
    <System.ComponentModel.Editor(GetType(UIFilenameEditor), GetType(System.Drawing.Design.UITypeEditor))> _
    <OpenFile()> _
    <RefreshProperties(RefreshProperties.All)> _
    <FileDialogFilter("XML files (*.xml)|*.xml|CSV files (*.csv)|*.csv|JSon files (*.json)|*.json|TXT files (*.txt)|*.txt|All files (*.*)|*.*")> _
    <Description("The File resource referenced by the URI.")> _
    <DisplayName("File")> _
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
    ''' A plain factory: Parse(s) equals New DataRawBuilderRead(s), with any validation left to the
    ''' base constructor.
    ''' </summary>
    Public Shared Function Parse(ByVal dataSource__ As String) As DataRawBuilderRead
        Return New DataRawBuilderRead(dataSource__)
    End Function

End Class
#End Region
#Region "Raw File Write"
<Serializable(), LicenseProvider(GetType(MIROVAN.LicenseHelper.ProjectLicenseManagerProvider))>
Public Class DataRawBuilderWrite
    Inherits DataURIBuilderEncrypted

    Shared Sub New()
        LicenseManager.Validate(GetType(DataRawBuilderWrite))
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
    ''' Uses the same five-entry filter as the reader. Marking it SaveFile instead of OpenFile is
    ''' the only difference.
    ''' </summary>
    <FileDialogFilter("XML files (*.xml)|*.xml|CSV files (*.csv)|*.csv|JSon files (*.json)|*.json|TXT files (*.txt)|*.txt|All files (*.*)|*.*")> _
    <SaveFile()> _
    <Description("The File resource referenced by the URI.")> _
    <System.ComponentModel.Editor(GetType(UIFilenameEditor), GetType(System.Drawing.Design.UITypeEditor))> _
    <DisplayName("File")> _
    <Category("Location")> _
    <RefreshProperties(RefreshProperties.All)> _
    Public Overrides Property File As String
        Get
            Return MyBase.File
        End Get
        Set(ByVal value As String)

            MyBase.File = value
        End Set
    End Property

    ''' <summary>
    ''' As with the reader, Parse only wraps the string constructor and returns a
    ''' DataRawBuilderWrite.
    ''' </summary>
    Public Shared Function Parse(ByVal dataURI__1 As String) As DataRawBuilderWrite
        Return New DataRawBuilderWrite(dataURI__1)
    End Function

End Class

#End Region  'File


#End Region
