Imports System.ComponentModel
Imports System.ComponentModel.Design
Imports System.Drawing.Design
Imports System.Windows.Forms.Design

''' <summary>
''' A Custom Editor to allow us to Restrict Number of Rows of Text in a value
''' </summary>
Public Class MultiLineTextEditor
    Inherits UITypeEditor

#Region " Fields "

    Private editorService As IWindowsFormsEditorService
    ''' <summary>
    ''' Stays 0 unless the Integer constructor sets it; nothing else here assigns it.
    ''' </summary>
    Private maxRows As Integer

#End Region

#Region " Constructors "

    ''' <summary>
    ''' Leaves maxRows at 0 and editorService at Nothing.
    ''' </summary>
    Public Sub New()

    End Sub

    ''' <summary>
    ''' The row count is stored as given; zero or negative counts are not rejected.
    ''' </summary>
    Public Sub New(ByVal value As Integer)
        maxRows = value
    End Sub

#End Region

#Region " Methods "

    Public Overloads Overrides Function GetEditStyle(ByVal context As ITypeDescriptorContext) As UITypeEditorEditStyle

    End Function

    Public Overloads Overrides Function EditValue(ByVal context As ITypeDescriptorContext, ByVal provider As IServiceProvider, ByVal value As Object) As Object

    End Function

#End Region

End Class
