' Base builder for file-backed data URIs: it exposes File over the inherited mFile field. It
' builds the full URI from the base builder text plus an optional "?" query from GetParameters.
' Shared helpers parse a URI string and read or write the referenced file as text. Format builders
' override File to change its designer attributes.
Imports System.ComponentModel
Imports MIROVAN.DataURIHelper
Imports System.IO

Namespace DataURIHelper

    <Serializable()> _
    <TypeConverter(GetType(DataURIPropertiesConverter))> _
    Public Class DataURIBuilder
        Inherits MIROVAN.DataURIHelper.DataURIBuilderBase

#Region " Constructors "

        Public Sub New()
            MyBase.New()
        End Sub
        Public Sub New(ByVal encodedString As String)
            MyBase.new(encodedString)
        End Sub
        Public Sub New(ByVal uri As Uri)
            MyBase.new(uri)
        End Sub

#End Region

#Region " Properties "

        <RefreshProperties(RefreshProperties.All)> _
        <Editor(GetType(UIFilenameEditor), GetType(Drawing.Design.UITypeEditor))> _
        <Category("Location")> _
        <OpenFile()> _
        <DisplayName("File")> _
        <Description("The File resource referenced by the URI.")> _
        <FileDialogFilter("All files (*.*)|*.*")> _
        Public Overridable Property File() As String
            Get
                Return mFile
            End Get
            Set(ByVal Value As String)
                mFile = Value
            End Set
        End Property

#End Region

#Region " Methods "

        Public Overridable Function GetBuilder() As String
            Dim uriString As New System.Text.StringBuilder
            uriString.Append(MyBase.GetBuilder())

            ' GetParameters is called twice, once to test and once to append. A non-empty result
            ' is prefixed with "?".
            If Not String.IsNullOrEmpty(Me.GetParameters) Then
                uriString.Append(String.Format("?{0}", Me.GetParameters()))
            End If
            Return uriString.ToString()
        End Function

        Public Shared Overloads Function ReadTextFile(ByVal uri As String) As String
            Return ReadTextFile(Parse(uri))
        End Function

        Public Shared Overloads Function ReadTextFile(ByVal builder As DataURIBuilder) As String

            ' Only the TXT and MDF formats produce content; any other Format returns the fixed
            ' text "Cannot Get Text File." instead of throwing.
            If builder.Format = Formats.TXT Then
                Dim file As String = builder.File
                Return ReadAllText(file)
            ElseIf builder.Format = Formats.MDF Then
                Return Scripting.GetMDFDefinition(builder)
            Else
                Return "Cannot Get Text File."
            End If

        End Function

        Public Shared Overloads Sub WriteTextFile(ByVal uri As String, ByVal input As String)
            WriteTextFile(Parse(uri), input)
        End Sub

        Public Shared Overloads Sub WriteTextFile(ByVal builder As DataURIBuilder, ByVal input As String)
            ' Writes to File whatever the Format is, unlike ReadTextFile.
            WriteAllText(builder.File, input)
        End Sub

#End Region

    End Class

End Namespace
