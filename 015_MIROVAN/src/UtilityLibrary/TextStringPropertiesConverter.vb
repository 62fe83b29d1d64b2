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

		Overrides Function CanConvertFrom(ByVal context As ITypeDescriptorContext, ByVal sourceType As Type) As Boolean
			Return MyBase.CanConvertFrom(context, sourceType)
		End Function

		Overrides Function CanConvertTo(ByVal context As ITypeDescriptorContext, ByVal destinationType As Type) As Boolean
			Return True
		End Function

        Public Overrides Function ConvertTo(context As ITypeDescriptorContext, culture As System.Globalization.CultureInfo, value As Object, destinationType As Type) As Object
            Return Nothing
        End Function
#End Region

#End Region

	End Class

End Namespace
