' Represents an XQuery file to be written through a data URI. All parsing and storage are reused
' from DataURIBuilderEncrypted, and this subclass only attaches grid metadata to File: an .xq
' filter, marked as a file to save.
Imports System.ComponentModel

Namespace DataURIHelper
    <Serializable()> _
    Public Class DataXQueryBuilderWrite
        Inherits DataURIBuilderEncrypted

        Public Sub New()
            MyBase.new()
        End Sub

        Public Sub New(ByVal uri As String)
            MyBase.new(uri)
        End Sub

        Public Sub New(ByVal uri As Uri)
            MyBase.new(uri)
        End Sub

        'Get or Set the File URI
        <Category("Location"), Description("The File resource referenced by the URI."), DisplayName("File"), FileDialogFilter("XQ files (*.xq)|*.xq|All files (*.*)|*.*"), Editor(GetType(UIFilenameEditor), GetType(System.Drawing.Design.UITypeEditor)), RefreshProperties(RefreshProperties.All), SaveFile()> Public Overrides Property File As String
            Get
                ' Get and set pass straight to the base; the override exists only for the
                ' attributes.
                Return MyBase.File
            End Get
            Set(value As String)
                MyBase.File = value
            End Set
        End Property

        ''' <summary>
        ''' Creates the builder from URI text through the String constructor.
        ''' </summary>
        Public Shared Function Parse(uri As String) As DataXQueryBuilderWrite
            Dim b = New DataXQueryBuilderWrite(uri)
            If Not (TypeOf (b) Is DataXQueryBuilderWrite) Then
                Return Nothing
            End If
            Return b
        End Function

    End Class
End Namespace
