Imports System.Runtime.InteropServices
Imports System.ComponentModel

''' <summary>
''' Decorates a property's set of enumerated values with the associated type. This allows properties to define which type of elements are present in a collection.
''' </summary>
''' <remarks>
'''   <para>Use of this attribute often requires the use of a custom UI type editor to get the editor UI to display values of the proper type.</para> 
'''   <example>
'''     <code lang="VB.NET">
'''       ' Used with a custom UI type editor to pop up a list of values given the collection type.
'''	  <UITypeEditor(GetType(CollectionEditor)), EnumType(GetType(Integer))> _
'''    Public Property IntegerConstants() As IntegerCollection 
'''     </code>
'''   </example>
''' </remarks>
<AttributeUsage(AttributeTargets.Property), LicenseProvider(GetType(MIROVAN.LicenseProvider))> Public Class EnumTypeAttribute : Inherits Attribute

	Private TypeValue As Type

	''' <summary>
	''' License check runs once, when the attribute type is first used, including when it is read
	''' through reflection.
	''' </summary>
	Shared Sub New()
		LicenseManager.Validate(GetType(EnumTypeAttribute))
	End Sub

	''' <summary>
	''' The type is stored as given, without any check, so Nothing is accepted here and later
	''' returned from Type.
	''' </summary>
	Public Sub New(ByVal type As Type)
		MyBase.New

		Me.TypeValue = type
	End Sub

	Public ReadOnly Property Type() As Type
		Get
			Return Me.TypeValue
		End Get
	End Property
End Class ' EnumTypeAttribute
