Imports System.Collections
Imports System.Collections.Generic

Imports Microsoft.VisualBasic

Namespace MIROVAN.UtilityLibrary

<System.ComponentModel.LicenseProvider(GetType(LicensingTypes.LicenseKeyProvider))> _
Public NotInheritable Class StringLogicalComparer
	Implements IComparer

	Private Shared _default As StringLogicalComparer

	Private Sub New()
	End Sub

	Public Shared ReadOnly Property [Default]() As IComparer
		Get
			Return _default
		End Get
	End Property

	Public Function Compare(x As Object, y As Object) As Integer Implements IComparer.Compare

		If x Is Nothing Then Return If(y Is Nothing, 0, -1)
		If y Is Nothing Then Return 1
		Return StringLogicalComparer.CompareStrings(x.ToString(), y.ToString())

	End Function

	Public Shared Function CompareStrings(s1 As String, s2 As String) As Integer

		Dim len1 As Integer = s1.Length
		Dim len2 As Integer = s2.Length
		Dim marker1 As Integer = 0
		Dim marker2 As Integer = 0

		' Walk through two the strings with two markers.

		While marker1 < len1 AndAlso marker2 < len2
			Dim ch1 As Char = s1(marker1)
			Dim ch2 As Char = s2(marker2)

			' Some buffers we can build up characters in for each chunk.
			Dim space1(len1 - 1) As Char
			Dim loc1 As Integer = 0
			Dim space2(len2 - 1) As Char
			Dim loc2 As Integer = 0

			' Walk through all following characters that are digits or
			' characters in BOTH strings starting at the appropriate marker.
			' Collect char arrays.
			Do
				space1(loc1) = ch1
				loc1 += 1
				marker1 += 1

				If marker1 < len1 Then
					ch1 = s1(marker1)
				Else
					Exit Do
				End If

			Loop While Char.IsDigit(ch1) = Char.IsDigit(space1(0))

			Do
				space2(loc2) = ch2
				loc2 += 1
				marker2 += 1

				If marker2 < len2 Then
					ch2 = s2(marker2)
				Else
					Exit Do
				End If
			Loop While Char.IsDigit(ch2) = Char.IsDigit(space2(0))

			' If we have collected numbers, compare them numerically.
			' Otherwise, if we have strings, compare them alphabetically.
			Dim str1 As String = New String(space1)
			Dim str2 As String = New String(space2)

			Dim result As Integer

			If Char.IsDigit(space1(0)) AndAlso Char.IsDigit(space2(0)) Then
				' Compared by length without leading zeroes, then digit by digit, so a run too long
				' for an Integer still compares.
				Dim thisNumericChunk As String = str1.TrimEnd(ChrW(0)).TrimStart("0"c)
				Dim thatNumericChunk As String = str2.TrimEnd(ChrW(0)).TrimStart("0"c)
				result = thisNumericChunk.Length.CompareTo(thatNumericChunk.Length)
				If result = 0 Then result = String.CompareOrdinal(thisNumericChunk, thatNumericChunk)
			Else
				result = String.Compare(str1, str2)
			End If

			If result <> 0 Then
				Return result
			End If
		End While

		Return len1 - len2

	End Function

	Private Shared Function CompareChunk(thisChunk As Object, thisMarker As Integer, ByRef thisLength As Integer, thatChunk As Object,
		thatMarker As Integer, ByRef thatLength As Integer) As Integer

		Dim thisNumericChunk As Integer = 0
		Dim thatNumericChunk As Integer = 0

		PutSpace(thisChunk, thisMarker, thisLength, thisNumericChunk, thisLength)
		PutSpace(thatChunk, thatMarker, thatLength, thatNumericChunk, thatLength)

		Return thisNumericChunk.CompareTo(thatNumericChunk)

	End Function

	Private Shared Sub PutSpace(chunk As Object, marker As Integer, length As Integer, ByRef numericChunk As Integer, ByRef chunkLength As Integer)
		numericChunk = If(length = 0, 0, Integer.Parse(chunk.ToString.Substring(marker, length)))
		chunkLength = length
	End Sub

	Shared Sub New()
		System.ComponentModel.LicenseManager.Validate(GetType(StringLogicalComparer))
		_default = New StringLogicalComparer()
	End Sub

End Class


End Namespace
