' Subclass of ScreenMultiCollectionEditor that runs its own license check for its own type and
' hides the base IncludedTypes.
Imports System.Drawing.Design
Imports System.ComponentModel
Imports System.Windows.Forms.Design
<LicenseProvider(GetType(Global.Licensing.ComponentLicenseProvider))> _
Public Class ScreenMultiCollectionEditor2
	Inherits ScreenMultiCollectionEditor
	Public Sub New(ByVal type As Type)
		MyBase.New(type)
	End Sub
#Region "Methods"
	Protected Overrides Function CreateNewItemTypes() As Type() 
		Return Nothing
	End Function
#End Region
#Region "Properties"
	''' <summary>
	''' Shadows means code naming ScreenMultiCollectionEditor2.IncludedTypes binds here rather than
	''' to the base property.
	''' </summary>
	Public Shared Shadows Property IncludedTypes() As Type()
		Get
			Return Nothing
		End Get
		Set(value As Type())
		End Set
	End Property
#End Region
#Region "Constructors"
	Shared Sub New()
		' The base check validates only the base type, so this type is validated separately.
		System.ComponentModel.LicenseManager.Validate(GetType(ScreenMultiCollectionEditor2))
	End Sub
#End Region
End Class
