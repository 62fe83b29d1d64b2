' Describes an XLS file target for writing: it only retargets File to a save dialog filtered to
' .xls, and its constructors pass arguments to DataURIBuilder unchanged.
Imports System.ComponentModel
Imports System.ComponentModel.Design
Imports System.Drawing.Design


Namespace DataURIHelper

    <Serializable()> _
    Public Class DataXLSBuilderWrite
        Inherits DataURIBuilder

#Region " Constructors "

        Public Sub New()
            MyBase.New()

        End Sub

        Public Sub New(ByVal URI As String)
            MyBase.New(URI)

        End Sub

        Public Sub New(ByVal uriValue As Uri)
            MyBase.New(uriValue)

        End Sub

#End Region ' Constructors


#Region " Data Properties "

        ''' <summary>
        ''' SaveFile with the XLS filter makes the grid offer a save dialog, unlike the OpenFile
        ''' used by DataXLSBuilderRead.
        ''' </summary>
        <Category("Location")> _
        <DisplayName("File")> _
        <Description("The File resource referenced by the URI.")> _
        <RefreshProperties(RefreshProperties.All)> _
        <SaveFile()> _
        <FileDialogFilter("XLS files (*.xls)|*.xls|All files (*.*)|*.*")> _
        <Editor(GetType(UIFilenameEditor), GetType(UITypeEditor))> _
        Public Overrides Property File() As String
            Get
                Return Nothing
            End Get
            Set(value As String)
            End Set
        End Property

#End Region ' Data Properties

    End Class

End Namespace
