' Represents a data URI whose target is an XLSX file to be written. All parsing, storage and
' parameter handling stay in DataURIBuilder, and each constructor passes its argument unchanged to
' the matching base constructor.
Imports System.ComponentModel
Imports ClosedXML.Excel
Imports RTFPipe.Converters
Imports MIROVAN.DataURIHelper.DataURIScheme


Namespace DataURIHelper
    <Serializable()> _
    Public Class DataXLSXBuilderWrite
        Inherits DataURIBuilder

        Public Sub New()
            MyBase.new()
        End Sub

        Public Sub New(ByVal uri As String)
            MyBase.new(uri)
        End Sub

        Public Sub New(ByVal uri As Uri)
            MyBase.new(uri)
        End Sub

        ''' <summary>
        ''' Get and set pass straight to the base, so the override exists only to attach grid
        ''' metadata: an XLSX filter with an all-files fallback, and RefreshProperties.All so the
        ''' grid requeries every property after a change.
        ''' </summary>
        <Category("Location"), Description("The File resource referenced by the URI."), DisplayName("File"), FileDialogFilter("XLSX files (*.xlsx)|*.xlsx|All files (*.*)|*.*"), Editor(GetType(UIFilenameEditor), GetType(System.Drawing.Design.UITypeEditor)), RefreshProperties(RefreshProperties.All), SaveFile()> Public Overrides Property File As String
            Get
                Return MyBase.File
            End Get
            Set(value As String)
                MyBase.File = value
            End Set
        End Property

        ''' <summary>
        ''' Builds the instance through the String constructor.
        ''' </summary>
        Public Shared Function Parse(uri As String) As DataXLSXBuilderWrite
            Dim b = New DataXLSXBuilderWrite(uri)
            If Not (TypeOf (b) Is DataXLSXBuilderWrite) Then
                Return Nothing
            End If
            Return b
        End Function

    End Class
End Namespace
