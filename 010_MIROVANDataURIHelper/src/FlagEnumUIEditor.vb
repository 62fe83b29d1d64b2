Imports System.ComponentModel
Imports System.Drawing.Design

''' <summary>Select a flag-enumerated value from a property grid.</summary>
''' <remarks>
'''   <para>Use of this UI type editor provides support for selecting values from a flag-enumerated type using a checklist. To use it, turn on the Flags attribute for your flag enumerations and apply this UI type editor.</para>
'''   <code lang="VB.NET">
''' <Flags()> Public Enum MyFlagEnumeratedType
''' Foo = 1 Or 2 ' Combinations are allowed, including None = 0 if zero specified
''' Bar
''' Test
''' End
'''
''' <UITypeEditor(GetType(FlagEnumUIEditor))> Public Property Baz As MyFlagEnumeratedType = MyFlagEnumeratedType.Foo
'''  </code>
'''  <para>This UI type editor does not apply any design-time support to members of any other type.</para>
''' </remarks>
<LicenseProvider(GetType(MIROVAN.LicenseProvider))> Public Class FlagEnumUIEditor : Inherits UITypeEditor

	''' <summary>
	''' Checklist control used for the drop-down; each editor instance keeps its own.
	''' </summary>
	Private MyDropDown As FlagCheckedListBox

	''' <summary>
	''' Runs once per application domain, before the type is first used. If LicenseManager cannot
	''' grant a license it throws, which surfaces as a TypeInitializationException and leaves the
	''' editor unusable afterwards.
	''' </summary>
	Shared Sub New()
		LicenseManager.Validate(GetType(FlagEnumUIEditor))
	End Sub

	' Edit the value applied to the property
	Public Overrides Function EditValue(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal provider As System.IServiceProvider, ByVal value As Object) As Object

	End Function
	' Indicate that this object draws on the real estate
	Public Overrides Function GetEditStyle(ByVal context As System.ComponentModel.ITypeDescriptorContext) As System.Drawing.Design.UITypeEditorEditStyle

	End Function
End Class ' FlagEnumUIEditor
