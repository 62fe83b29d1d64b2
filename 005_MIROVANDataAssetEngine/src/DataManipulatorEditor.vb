Imports System.Web
Imports System.Web.UI.WebControls
Imports System.Web.SessionState
Imports System.Web.UI
Imports System.Xml.Serialization
Imports ExcelDataReader
Imports System.Drawing.Design
Imports System.ComponentModel
Imports System.Web.UI.Design
Imports System.Windows.Forms.DataVisualization.Charting

''' <summary>
''' DataManipulator Type Editor.
''' </summary>
<LicenseProvider(GetType(MIROVAN.DataAssetEngine.DataAssetLicenseProvider))> _
Public Class DataManipulatorEditor
    Inherits UITypeEditor

    ''' <summary>
    ''' Validates the licence of the type.
    ''' </summary>
    Shared Sub New()
        ' A licence failure here makes the editor type unusable for the whole application domain.
        ' The Editor attribute on DataManipulator then points at a type that cannot be
        ' initialised.
        LicenseManager.Validate(GetType(DataManipulatorEditor))
    End Sub

    ''' <summary>
    ''' Gets a value indicating whether the DropDown or Model style editor is to be used.
    ''' </summary>
    ''' <param name="context">Specifies the context the editor is being called in.</param>
    ''' <returns>The edit style of the editor.</returns>
    Public Overrides Function GetEditStyle(context As ITypeDescriptorContext) As UITypeEditorEditStyle
        ' The inherited UITypeEditor answer is None, so the property grid shows no drop-down or
        ' dialog button for this editor.
        Return MyBase.GetEditStyle(context)
    End Function

    ''' <summary>
    ''' Edits the specified object and display the value of this property.
    ''' </summary>
    ''' <param name="context">Specifies the context the editor is being called in.</param>
    ''' <param name="provider">Specifies the System.IServiceProvider that this editor can use to obtain services.</param>
    ''' <param name="value">The value to be edited.</param>
    ''' <returns>Null</returns>
    Public Overrides Function EditValue(context As ITypeDescriptorContext, provider As System.IServiceProvider, value As Object) As Object
        ' The incoming value and provider are not used, and the result is always Nothing whatever
        ' is passed in.
        Return Nothing
    End Function
End Class
