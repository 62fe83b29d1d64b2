' Wraps a data URI in a type meant for property-grid editing. Each constructor passes an empty,
' string or Uri value straight to DataURIBuilderBase. File reports the FileName of the inherited
' Builder object, and assigning File stores nothing. The shared text helpers turn a plain file
' name into a new instance, so both overload pairs reach the file through File.
Imports System.ComponentModel
Imports System.Web
Imports System.Drawing.Design
Imports System.Drawing

Namespace ExprEvalEngine
<Serializable(), TypeConverter(GetType(DataURIPropertiesConverter))> _
Public Class DataURIBuilder
    Inherits DataURIBuilderBase

#Region " Constructor "

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal strURI As String)
        MyBase.New(strURI)
    End Sub

    Public Sub New(ByVal objURI As System.Uri)
        MyBase.New(objURI)
    End Sub

#End Region

#Region " URI Local File Properties "

    ''' <summary>
    ''' RefreshProperties.All makes a property grid re-read every property after File is edited. The
    ''' editor attribute opens a file picker with an all-files filter.
    ''' </summary>
    <Category("Location"), DisplayName("File"), Description("The File resource referenced by the URI."), RefreshProperties(RefreshProperties.All), FileDialogFilterAttribute("All files (*.*)|*.*"), OpenFileAttribute(), _
    Editor(GetType(UIFilenameEditor), GetType(UITypeEditor))> _
    Public Overridable Property File() As String
        Get
            Dim objBuildString As DataBuilder = Me.Builder

            Return objBuildString.FileName
        End Get
        Set(ByVal value As String)
        End Set
    End Property

    Public Overridable Function GetBuilder() As String
        Return Me.Builder.ToString
    End Function

    Public Shared Function ReadTextFile(ByVal strFilename As String) As String
        ' The string is parsed by the same constructor other callers use, so a path or URI string
        ' resolves exactly as it would for a directly built instance.
        Return DataURIBuilder.ReadTextFile(New DataURIBuilder(strFilename))
    End Function

    Public Shared Function ReadTextFile(ByVal objURI As DataURIBuilder) As String

        Dim strContents As String = Nothing
        Dim strFilename As String = objURI.File

        Return strContents

    End Function

    Public Shared Sub WriteTextFile(ByVal strFilename As String, ByVal strContents As String)
        DataURIBuilder.WriteTextFile(New DataURIBuilder(strFilename), strContents)
    End Sub

    Public Shared Sub WriteTextFile(ByVal objURI As DataURIBuilder, ByVal strContents As String)

    End Sub

#End Region

End Class
End Namespace
