' Marks an XSD schema URI as a file to be saved. Everything comes from DataXSDBuilder except the
' File metadata, which selects XSDFilenameEditor and an .xsd filter; DataXMLBuilderWrite holds one
' of these for its schema.
Imports System.ComponentModel
Imports ICSharpCode.TextEditor
Imports System.IO

Namespace DataURIHelper
    <Serializable()> _
    Public Class DataXSDBuilderWrite
        Inherits DataXSDBuilder

        Public Sub New()
            MyBase.new()
        End Sub

        Public Sub New(ByVal uri As String)
            MyBase.new(uri)
        End Sub

        Public Sub New(ByVal uri As Uri)
            MyBase.new(uri)
        End Sub

        <Category("Location"), Description("The File resource referenced by the URI."), DisplayName("File"), FileDialogFilter("XSD files (*.xsd)|*.xsd|All files (*.*)|*.*"), Editor(GetType(XSDFilenameEditor), GetType(System.Drawing.Design.UITypeEditor)), RefreshProperties(RefreshProperties.All), SaveFile()> Public Overrides Property File As String
            Get
                ' Pass-through to the base; the override only carries the attributes.
                Return MyBase.File
            End Get
            Set(value As String)
                MyBase.File = value
            End Set
        End Property

    End Class

End Namespace
