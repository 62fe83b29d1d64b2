' Adapts the encrypted data URI builder to XML resources. Every constructor passes its argument
' straight to the base builder. The File property keeps the base storage, but gives the property
' grid a file-name editor whose dialog offers XML files first.
Imports System.IO
Imports System.Web
Imports System.Xml
Imports System.Drawing.Color
Imports System.ComponentModel.TypeDescriptor
Imports System.ComponentModel
Imports System.Runtime.CompilerServices
Imports System.Drawing.Design

<Serializable()> _
<LicenseProvider(GetType(RuntimeLicenseProvider))> _
Public Class DataXMLBuilderBase
    Inherits DataURIBuilderEncrypted

    ''' <summary>
    ''' Checks the runtime license once, before the type is first used. If no valid license is
    ''' found, the type cannot be initialized.
    ''' </summary>
    Shared Sub New()
        LicenseManager.Validate(GetType(DataXMLBuilderBase))
    End Sub

    Public Sub New()

        MyBase.New()

    End Sub

    Public Sub New(ByVal rawFile As String)

        MyBase.New(rawFile)

    End Sub

    Public Sub New(ByVal uri As Uri)

        MyBase.New(uri)

    End Sub

    ''' <summary>
    ''' File is overridden only to attach the editor and the XML filter. Get and set call the base,
    ''' so the value is stored in one place.
    ''' </summary>
    <Editor(GetType(UIFilenameEditor), GetType(System.Drawing.Design.UITypeEditor))> _
    <DisplayName("File")> _
    <RefreshProperties(RefreshProperties.All)> _
    <Category("Location")> _
    <FileDialogFilter("XML files (*.xml)|*.xml|All files (*.*)|*.*")> _
    <Description("The File resource referenced by the URI.")> _
    Public Overrides Property File() As String
        Get
            Return MyBase.File
        End Get
        Set(ByVal value As String)
            MyBase.File = value
        End Set
    End Property

    Public Shared Function Parse(ByVal scheme As String) As DataXMLBuilderBase
        Return Nothing
    End Function

End Class
