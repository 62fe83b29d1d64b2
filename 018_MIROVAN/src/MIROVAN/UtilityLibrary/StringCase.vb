Imports System.Text.RegularExpressions

Imports Microsoft.VisualBasic

Namespace MIROVAN.UtilityLibrary

<System.ComponentModel.LicenseProvider(GetType(LicensingTypes.LicenseKeyProvider))> _
Public Class StringCase

#Region "Options"

	''' <summary>
	''' Defines the options to which the case of input strings has to be converted.
	''' </summary>	
	Public Enum [Case]
		Lower
		Upper
		Title
		Word
		[Camel_Lower]
		[Camel_Upper]
		[Mixed_TitleLower]
		[Mixed_TitleUpper]
		[Mixed_Word_Lower]
		[Mixed_Word_Upper]
		Toggle
		Inverted
	End Enum

#End Region


#Region "String Case"

	Private Shared _seperators As String = String.Empty


	''' <summary>
	''' Formats the case of a String.
	''' </summary>	
	Public Shared Function Format(ByVal input As String, ByVal case_x As Object) As String

		Throw New NotSupportedException()

	End Function

	''' <summary>
	''' Formats the case of a String.
	''' </summary>	
	Public Shared Function Format(ByVal input As String, ByVal case_x As [Case]) As String

		Return Format(input, case_x, New Regex("[\w]+|[^\w]+"), _seperators, RegexOptions.None)

	End Function

	''' <summary>
	''' Formats the case of a String.
	''' </summary>	
	Public Shared Function Format(ByVal input As String, ByVal case_x As [Case], ByVal regexPattern As Regex,
		ByVal seperators As String, ByVal options As RegexOptions) As String

		Throw New NotSupportedException()

	End Function

	Shared Sub New()
		System.ComponentModel.LicenseManager.Validate(GetType(StringCase))
	End Sub

#End Region

End Class

End Namespace
