Option Explicit On
Option Strict On

Imports System
Imports System.ComponentModel

Namespace UtilityLibrary
	''' <summary>
	''' Makes text string properties expandable in a property grid. CanConvertFrom defers to the
	''' base converter, CanConvertTo accepts every type, and ConvertTo returns Nothing for any target.
	''' </summary>
	Public Class TextStringPropertiesConverter
		Inherits ExpandableObjectConverter

#Region "Methods"

#Region "Type Conversion Methods"

		Overrides Function CanConvertFrom(ByVal e As ITypeDescriptorContext, ByVal p As Type) As Boolean
			Return MyBase.CanConvertFrom(e, p)
		End Function

		Overrides Function CanConvertTo(ByVal e As ITypeDescriptorContext, ByVal p As Type) As Boolean
			Return True
		End Function

        Public Overrides Function ConvertTo(e As ITypeDescriptorContext, p As System.Globalization.CultureInfo, s As Object, x As Type) As Object
            Return Nothing
        End Function
#End Region

#End Region

	End Class

End Namespace
