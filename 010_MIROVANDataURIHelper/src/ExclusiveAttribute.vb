Imports System.Runtime.InteropServices
Imports System.ComponentModel

''' <summary>
''' Decorates a property's delimited string value with an indication whether the values can appear more than once in the value.
''' </summary>
''' <remarks>
'''   <para>Use of this attribute often requires the use of a custom UI type editor to get the editor UI to display values of the proper type while enforcing the exclusivity option.</para> 
''' </remarks>
<AttributeUsage(AttributeTargets.Property), LicenseProvider(GetType(MIROVAN.LicenseProvider))> Public Class ExclusiveAttribute : Inherits Attribute

	Private ExclusiveValue As Boolean

	''' <summary>
	''' License check runs once, when the attribute type is first used; a refused license throws
	''' during type initialization.
	''' </summary>
	Shared Sub New()
		LicenseManager.Validate(GetType(ExclusiveAttribute))
	End Sub

	Public Sub New(ByVal value As Boolean)
		MyBase.New

		Me.ExclusiveValue = value
	End Sub

	Public ReadOnly Property Exclusive() As Boolean
		Get
			Return Me.ExclusiveValue
		End Get
	End Property
End Class ' ExclusiveAttribute
