Imports System.ComponentModel
Imports MIROVAN.DataURIHelper

Namespace DataURIHelper

    ''' <summary>
    ''' Builder for a script or process source. The File picker opens an existing file, and
    ''' Arguments is listed under Data beside Encrypted.
    ''' </summary>
    <Serializable()> _
    Public Class DataScriptBuilderRead
        Inherits MIROVAN.DataURIHelper.DataURIBuilderEncrypted

#Region " Declarations "

        Private mScriptData As String = Nothing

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

        <RefreshProperties(RefreshProperties.All)> _
        <Editor(GetType(UIFilenameEditor), GetType(Drawing.Design.UITypeEditor)), FileDialogFilter("VBS files (*.vbs)|*.vbs|JAR files (*.jar)|*.jar|PHP files (*.php)|*.php|PY files (*.py)|*.py|BAT files (*.bat)|*.bat|EXE files (*.exe)|*.exe|All files (*.*)|*.*")> _
        <Category("Location")> _
        <DisplayName("File"), Description("The File resource referenced by the URI."), OpenFile()> _
        Public Overrides Property File() As String
            Get
            End Get
            Set(ByVal Value As String)
            End Set
        End Property

        <Description("The Arguments for the Script / Process.")> _
        <DisplayName("Arguments")> _
        <Category("Data")> _
        <RefreshProperties(RefreshProperties.All)> _
        Public Property Arguments() As String
            Get
            End Get
            Set(ByVal Value As String)
            End Set
        End Property

#End Region

#Region " Methods "

        ''' <summary>
        ''' Builds through the encoded-string constructor, so the result is typed as
        ''' DataScriptBuilderRead rather than as the inherited Parse's type.
        ''' </summary>
        Public Overloads Shared Function Parse(ByVal uriString As String) As DataScriptBuilderRead
            Return New DataScriptBuilderRead(uriString)
        End Function

        Public Overrides Sub SetDefaults()
            MyBase.SetDefaults()
        End Sub

        ''' <summary>
        ''' Base data is applied first, then the cached script text is cleared so nothing from the
        ''' previous input carries over.
        ''' </summary>
        Public Overrides Sub SetData(ByVal input As String)
            MyBase.setData(input)

            Me.mScriptData = Nothing


        End Sub

        Public Overrides Function GetParameters() As String

        End Function

        ''' <summary>
        ''' Returns True for any string, including null or empty.
        ''' </summary>
        Public Overloads Shared Function HasParams(ByVal uriString As String) As Boolean
            Return True
        End Function

#End Region

    End Class

End Namespace
