Imports System.ComponentModel.Design
Imports System.Drawing.Design
Imports System.Windows.Forms.Design

Namespace RSSFeedEngine

#Region "Multi-line Text Editor for the Property Grid"

  ''' <summary>
  ''' A property grid creates this editor through EditorAttribute, which uses the parameterless
  ''' constructor, so keep that constructor public.
  ''' </summary>
  Public Class MultiLineTextEditor : Inherits UITypeEditor
    ''' <summary>
    ''' Obtained from the provider passed to EditValue, so it belongs to the grid that supplied it.
    ''' </summary>
    Private mEditorService As Windows.Forms.Design.IWindowsFormsEditorService
    Private mHeight As Integer


    ''' <summary>
    ''' Initializes a new instance of the <see cref="MultiLineTextEditor" /> class.
    ''' </summary>
    Public Sub New()
    End Sub

    ''' <summary>
    ''' Initializes a new instance of the <see cref="MultiLineTextEditor" /> class.
    ''' </summary>
    Public Sub New(ByVal height As Integer)

    End Sub

    ''' <summary>
    ''' Gets the editor style used by the <see cref="EditValue(System.ComponentModel.ITypeDescriptorContext,System.IServiceProvider,System.Object)" /> method.
    ''' </summary>
    Public Overrides Function GetEditStyle(ByVal context As System.ComponentModel.ITypeDescriptorContext) As System.Drawing.Design.UITypeEditorEditStyle

    End Function

    ''' <summary>
    ''' Edits the specified object's value using the editor style indicated by <see cref="GetEditStyle"/>.
    ''' </summary>
    ''' <param name="context">An <see cref="System.ComponentModel.ITypeDescriptorContext"/> that can be used to gain additional context information.</param>
    ''' <param name="provider">An <see cref="IServiceProvider"/> that this editor can use to obtain services.</param>
    ''' <param name="value">The object to edit.</param>
    ''' <returns>The new value of the object.</returns>
    Public Overrides Function EditValue(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal provider As System.IServiceProvider, ByVal value As Object) As Object

    End Function

  End Class

#End Region

End Namespace
