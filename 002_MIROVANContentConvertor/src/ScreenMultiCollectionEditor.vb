' Collection editor whose use is gated by a component license check that runs once, in the shared
' constructor, before any instance or shared member is reached.
Imports System.ComponentModel
Imports System.Drawing.Design
Imports System.Windows.Forms.Design
''' <summary>
''' Names the provider that LicenseManager.Validate consults for this type.
''' </summary>
<LicenseProvider(GetType(Global.Licensing.ComponentLicenseProvider))> _
Public Class ScreenMultiCollectionEditor
	Inherits ScreenCollectionEditor
	Public Sub New(ByVal type As Type)
		MyBase.New(type)
	End Sub
#Region "Methods"
	Protected Overrides Function CreateNewItemTypes() As Type() 
		Return Nothing
	End Function
#End Region
#Region "Properties"
	Public Property Types() As Type()
		Get
			Return Nothing
		End Get
		Set(value As Type())
		End Set
	End Property
	Public Shared Property IncludedTypes() As Type()
		Get
			Return Nothing
		End Get
		Set(value As Type())
		End Set
	End Property
#End Region
#Region "Constructors"
	Shared Sub New()
		' Validate throws if no valid license is granted, which makes the type's initialization
		' fail.
		System.ComponentModel.LicenseManager.Validate(GetType(ScreenMultiCollectionEditor))
	End Sub
#End Region
End Class
