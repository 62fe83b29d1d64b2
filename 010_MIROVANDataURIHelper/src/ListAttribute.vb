Imports System.Runtime.InteropServices
Imports System.ComponentModel

''' <summary>
''' Decorates a property's delimited string value with the list of acceptable values to be presented in a UI type editor.
''' </summary>
''' <remarks>
'''   <para>Use of this attribute often requires the use of a custom UI type editor to get the editor UI to display values of the proper type.</para> 
'''   <example>
'''     <code lang="VB.NET">
'''       ' Used with a custom UI type editor to pop up a list of values.
'''	  <UITypeEditor(GetType(StringEnumUIEditor)), List("Foo|Bar|Test")> _
'''    Public Property Baz() As String 
'''     </code>
'''   </example>
''' </remarks>
<LicenseProvider(GetType(MIROVAN.LicenseProvider)), AttributeUsage(AttributeTargets.Property)> Public Class ListAttribute : Inherits Attribute

	Private ListValue, DelimValue As String

	Shared Sub New()
		LicenseManager.Validate(GetType(ListAttribute))
	End Sub

	''' <summary>
	''' The single-argument form makes the delimiter a semicolon.
	''' </summary>
	Public Sub New(ByVal list As String)
		MyBase.New

		Me.ListValue = list
		Me.DelimValue = ";"
	End Sub

	''' <summary>
	''' Neither argument is checked, so Nothing or an empty list or delimiter is stored and returned
	''' unchanged.
	''' </summary>
	Public Sub New(ByVal list As String, ByVal delim As String)
		MyBase.New

		Me.ListValue = list
		Me.DelimValue = delim
	End Sub

	Public ReadOnly Property List() As String
		Get
			Return Me.ListValue
		End Get
	End Property

	Public ReadOnly Property Delimiter() As String
		Get
			Return Me.DelimValue
		End Get
	End Property
End Class ' ListAttribute
