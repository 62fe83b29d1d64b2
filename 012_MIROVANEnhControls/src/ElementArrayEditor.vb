' Edits arrays in the designer with the standard array editor, adding a license check before first
' use and letting the user select several items in its list at once.
Imports System.ComponentModel
Imports System.ComponentModel.Design

''' --------------------------------------------------------------------------------
''' <summary>
''' ElementArrayEditor Class
''' </summary>
''' --------------------------------------------------------------------------------
<LicenseProvider(GetType(LicenseTypes.ControlLicenseProvider))>
Public Class ElementArrayEditor
	Inherits ArrayEditor

#Region " Constructors "
	''' <summary>
	''' Runs once, before the first editor is built; LicenseManager.Validate throws if no valid
	''' license exists, so no editor can be created.
	''' </summary>
	Shared Sub New()
		' Validate license
		LicenseManager.Validate(GetType(ElementArrayEditor))
	End Sub 'New

	Public Sub New(ByVal type As Type)
		MyBase.New(type)
	End Sub 'New

#End Region 'Constructors

#Region " Protected Area "

#Region " Overridable Functions "

#Region "Methods"
	Protected Overrides Function CreateCollectionForm() As CollectionEditor.CollectionForm
		' Return new collection form
		Return MyBase.CreateCollectionForm()
	End Function

	''' <summary>
	''' True lets the form's item list select several elements together.
	''' </summary>
	Protected Overrides Function CanSelectMultipleInstances() As Boolean
		' Allow multiple instances
		Return True
	End Function

#End Region

#End Region

#End Region 'Protected Area

End Class
