Imports MIROVAN.Common
Imports System
Imports System.ComponentModel
Imports System.Windows.Forms.Design
Imports System.Drawing.Design
Imports System.Windows.Forms

''' <summary>
''' Enables the User Interface Filename Dialog to display for Filenames.
''' </summary>
<LicenseProvider(GetType(DataURILicenseProvider))> _
Public Class XSDFilenameEditor
	Inherits UITypeEditor

	''' <summary>
	''' Validate the license of the XSDFilenameEditor class.
	''' </summary>
	Shared Sub New()
		' The licence is checked once per type. A failed check makes the type initializer fail, so
		' the editor cannot be used in the designer.
		LicenseManager.Validate(GetType(XSDFilenameEditor))
	End Sub

	''' <summary>
	''' Modal makes the property grid show an ellipsis button that opens a dialog, not a drop-down.
	''' </summary>
	Public Overrides Function GetEditStyle(context As ITypeDescriptorContext) As UITypeEditorEditStyle
		Return UITypeEditorEditStyle.Modal
	End Function

	''' <summary>
	''' RefreshProperties.All makes the grid re-read every property after an edit.
	''' </summary>
	<RefreshProperties(RefreshProperties.All)> _
	Public Overrides Function EditValue(context As ITypeDescriptorContext, provider As IServiceProvider, value As Object) As Object
		Return MyBase.EditValue(context, provider, value)
	End Function

End Class
