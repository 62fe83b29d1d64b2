' Stores one integer, set once by the constructor and read back through Height, with the type
' checked by the license manager before first use.
Imports System.Runtime.InteropServices
Imports System.ComponentModel

''' <summary>Define the number of lines displayable in a dropdown checklist.</summary>
<LicenseProvider(GetType(MIROVAN.LicenseProvider)), AttributeUsage(AttributeTargets.Property)> Public Class HeightAttribute : Inherits Attribute

	Private HeightValue As Integer

	Shared Sub New()
		LicenseManager.Validate(GetType(HeightAttribute))
	End Sub

	Public Sub New(ByVal value As Integer)
		MyBase.New

		' Stored as given with no range check, so zero or negative values pass through unchanged.
		Me.HeightValue = value
	End Sub

	Public ReadOnly Property Height() As Integer
		Get
			Return Me.HeightValue
		End Get
	End Property
End Class ' HeightAttribute
