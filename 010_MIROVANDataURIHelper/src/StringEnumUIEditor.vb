Imports System.ComponentModel
Imports System.Drawing.Design

''' <summary>Select one or more values from a string list from a property grid.</summary>
''' <remarks>
'''   <para>Use of this UI type editor provides support for selecting values from a list using a checklist. To use it, apply a specially formatted ListAttribute attribute and this UI type editor to the property on which you want it to function. If you want multiple values, turn on the Flags attribute for your property.</para>
'''   <code lang="VB.NET">
'''  <Flags()> Public Enum MyFlagEnumeratedType
'''    Foo = 1
'''    Bar = 2
'''    Test = 4
'''    End
'''
''' <Flags()> Public Property Baz As MyFlagEnumeratedType
'''  </code>
'''  <code lang="VB.NET">
'''  Public Enum MyEnumeratedType
'''    Foo
'''		Bar
'''		Test
'''    End
'''
''' Public Property Baz As MyEnumeratedType
'''  </code>
'''  <para>This UI type editor does not apply any design-time support to members of any other type.</para>
'''  <para>Use of this editor does not require the use of enumerated values-you can use arbitrary string values. If you opt to use an enumerated type, the conversion between the two is trivial.</para>
'''   <code lang="VB.NET">
''' <Flags()> Public Enum MyFlagEnumeratedType
'''    Foo = 1
'''    Bar = 2
'''    Test = 4
'''    End
'''
'''  ' Invoke the two-parameter form of this constructor if the delimiter character is not a semicolon (;) character. Otherwise the single-parameter form is fine.
''' <List("0|Foo|1|Bar|2|Test", ",")> Public Property Baz1 As MyFlagEnumeratedType
''' <List("Foo|Bar|Test", ";")> Public Property Baz2 As MyFlagEnumeratedType
'''	
'''  </code>
'''</remarks>
<LicenseProvider(GetType(MIROVAN.LicenseProvider))> Public Class StringEnumUIEditor : Inherits UITypeEditor

	''' <summary>
	''' Checklist control used for the drop-down; each editor instance keeps its own.
	''' </summary>
	Private MyDropDown As FlagCheckedListBox

	''' <summary>
	''' Runs once per application domain, before the type is first used. If LicenseManager cannot
	''' grant a license it throws, which surfaces as a TypeInitializationException and leaves this
	''' editor unusable afterwards. The attributes it relies on run their own license checks the
	''' same way.
	''' </summary>
	Shared Sub New()
		LicenseManager.Validate(GetType(StringEnumUIEditor))
	End Sub

	' Edit the value applied to the property
	Public Overrides Function EditValue(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal provider As System.IServiceProvider, ByVal value As Object) As Object

	End Function
	' Indicate that this object draws on the real estate
	Public Overrides Function GetEditStyle(ByVal context As System.ComponentModel.ITypeDescriptorContext) As System.Drawing.Design.UITypeEditorEditStyle

	End Function
End Class ' StringEnumUIEditor
