Imports System.ComponentModel
Imports MIROVAN.DataURIHelper

Namespace DataURIHelper

    ''' <summary>
    ''' Write-side counterpart of DataScriptBuilderRead. It has the same filters and Arguments, but
    ''' File is marked SaveFile so the picker may name a file that does not exist yet.
    ''' </summary>
    <Serializable()> _
    Public Class DataScriptBuilderWrite
        Inherits MIROVAN.DataURIHelper.DataURIBuilderEncrypted

#Region " Declarations "

        Private mScriptData As String

#End Region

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

        <FileDialogFilter("VBS files (*.vbs)|*.vbs|JAR files (*.jar)|*.jar|PHP files (*.php)|*.php|PY files (*.py)|*.py|BAT files (*.bat)|*.bat|EXE files (*.exe)|*.exe|All files (*.*)|*.*")> _
        <Editor(GetType(UIFilenameEditor), GetType(Drawing.Design.UITypeEditor))> _
        <Description("The File resource referenced by the URI.")> _
        <Category("Location")> _
        <RefreshProperties(RefreshProperties.All)> _
        <DisplayName("File")> _
        <SaveFile()> _
        Public Overrides Property File() As String
            Get
            End Get
            Set(ByVal Value As String)
            End Set
        End Property

        <RefreshProperties(RefreshProperties.All)> _
        <Category("Data")> _
        <DisplayName("Arguments")> _
         <Description("The Arguments for the Script / Process.")> _
        Public Property Arguments() As String
            Get
            End Get
            Set(ByVal Value As String)
            End Set
        End Property

#End Region

#Region " Methods "

        Public Overloads Shared Function Parse(ByVal uriString As String) As DataScriptBuilderWrite
            Return New DataScriptBuilderWrite(uriString)
        End Function

        Public Overrides Sub SetDefaults()
            MyBase.SetDefaults()

        End Sub

        ''' <summary>
        ''' Unlike the read builder, mScriptData is left unchanged after new data is applied.
        ''' </summary>
        Public Overrides Sub SetData(ByVal input As String)
            MyBase.setData(input)

        End Sub

        Public Overrides Function GetParameters() As String

        End Function

        ''' <summary>
        ''' Returns True for any string, so every uri is treated as carrying its parameters.
        ''' </summary>
        Public Overloads Shared Function HasParams(ByVal uriString As String) As Boolean
            Return True
        End Function


#End Region

    End Class

End Namespace
