' Wraps DataURIBuilderBase for use in a property grid. The shared constructor runs the license
' check once, before the type is first used. The instance constructors pass an address string or a
' Uri straight to the base. File carries attributes that give it a file-name editor with an
' all-files filter.
Imports System
Imports System.ComponentModel
Imports System.Drawing.Design

<Serializable()>
<ComponentModel.LicenseProviderAttribute(GetType(CyneLin_DLL_Licensing_Provider.LicenseProvider))>
<TypeConverter(GetType(DataURIPropertiesConverter))>
Public Class DataURIBuilder
    Inherits DataURIBuilderBase

    Shared Sub New()
        ' LicenseManager.Validate throws a LicenseException when the provider grants no license,
        ' so the type cannot be used then.
        LicenseManager.Validate(GetType(DataURIBuilder))
    End Sub

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(address As String)
        MyBase.New(address)
    End Sub

    Public Sub New(address As System.Uri)
        MyBase.New(address)
    End Sub

    <FileDialogFilter("All files (*.*)|*.*")>
    <RefreshProperties(RefreshProperties.All)>
    <Description("The File resource referenced by the URI.")>
    <OpenFile()>
    <Editor(GetType(UIFilenameEditor), GetType(UITypeEditor))>
    <DisplayName("File")>
    <Category("Location")>
    Public Overridable Property File As String
        Get
            Return Nothing
        End Get
        Set(value As String)
        End Set
    End Property

    Public Overridable Function GetBuilder() As String
        Return Nothing
    End Function

    Public Shared Function ReadTextFile(path As String) As String
        Return Nothing
    End Function

    Public Shared Function ReadTextFile(builder As DataURIBuilder) As String
        Return Nothing
    End Function

    Public Shared Sub WriteTextFile(path As String, contents As String)
    End Sub

    Public Shared Sub WriteTextFile(builder As DataURIBuilder, contents As String)
    End Sub

End Class
