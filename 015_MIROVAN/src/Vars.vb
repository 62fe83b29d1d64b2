Imports System
Imports System.Reflection
''' <summary>
''' 	provides various function to work with strings and convert values.
''' </summary>
Module Vars

	Private Declare Ansi Function lstrlen Lib "kernel32" Alias "lstrlenA" (ByVal value As String) As Integer

	''' <summary>
	''' Stringifys (null safe) an object and upto a maximum number of characters.
	''' </summary>
	''' <param name="expression">Object to stringfy. If object is nothing a empty string will be returned</param>
	''' <param name="length">Maximum number of characters to return. determines how much of string is returned. </param>
	''' <remarks></remarks>
	Public Function subString(ByVal expression As Object, ByVal length As Integer) As String
		' Concatenating with "" turns Nothing into an empty string instead of throwing.
		Dim value As String = expression & ""
		' A negative length throws ArgumentOutOfRangeException from Substring. Example: ("abcdef",
		' 3) gives "abc".
		If value.Length > length Then
			Return value.Substring(0, length)
		Else
			Return value
		End If
	End Function

	''' <summary>
	''' Stringifys an object up to the specified length padding as needed with specified char (null safe). Will not truncate.
	''' </summary>
	''' <param name="expression">The object to stringify</param>
	''' <param name="char_">The character to use as padding</param>
	''' <param name="length">The minimum length the string will contain</param>
	''' <param name="direction">Indicates is padding should apply to the left end or the rights end of the string</param>
	''' <returns>
	''' String of at least length long
	''' </returns>
	''' <remarks>Text is never truncated, if length is less than the strlen of expression the expression is returned intact</remarks>
	Public Function toFixedLength(ByVal expression As Object, Optional ByVal char_ As String = " ", Optional ByVal length As Integer = 0, Optional ByVal direction As Short = -1) As String

		Dim value As String = expression & ""

		' char_ must be non-empty or the loop never ends. A multi-character char_ is added whole,
		' so the result can go past length.
		While value.Length < length
			' -1 pads on the right; any other value pads on the left. Example: (7, "0", 3, 0)
			' gives "007".
			If direction = -1 Then
				value = value & char_
			Else
				value = char_ & value
			End If
		End While

		Return value

	End Function

	''' <summary>
	''' Throws on Nothing; inside [get] that lands in the Catch and the message becomes the result.
	''' </summary>
	Private Function stringify(ByVal expression As Object) As String
		Return expression.ToString()
	End Function
	''' <summary>
	''' Returns a value from an object either from property (via reflection) or value identified by key (if available)
	''' </summary>
	''' <param name="expression">object to get value from</param>
	''' <param name="key">if string then property name if int32 then index to value if IList or key if idictionary</param>
	''' <returns>a string report of the resulting value or an error message</returns>
	Public Function [get](ByVal expression As Object, ByVal key As Object) As String

		Dim value As String = Nothing
		' This runs outside the Try, so a Nothing expression throws to the caller.
		Dim classType As Type = expression.GetType
		Dim classMembers As MemberInfo()
		' Types under "System." skip reflection: a string key then reads a DataRow column or goes
		' through CallByName.
		Dim simpleType As Boolean = classType.FullName.StartsWith("System.")
		If Not simpleType Then
			Dim instanceType As Type = classType
			classMembers = instanceType.GetMembers(BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public)
		End If

		' Errors are returned as text, not thrown: a fixed marker for IndexOutOfRangeException,
		' otherwise the exception message.
		Try
			' TypeName gives the runtime type's VB name, so Short or Long keys fall to Case Else
			' and return the whole object's text.
			Select Case TypeName(key)
				Case "String"
					If Not simpleType Then
						' An unknown property name makes GetProperty return Nothing, and the
						' resulting exception's message is returned.
						value = stringify(classType.GetProperty(key).GetValue(expression, Nothing))
					Else
						value = If(TypeOf expression Is Data.DataRow, stringify(DirectCast(expression, Data.DataRow)(key)), CallByName(expression, key, CallType.Get))
					End If
				Case "Int32"
					' Int32 keys index any type that implements IList, or look up the key of an
					' IDictionary; otherwise the result stays Nothing.
					If TypeOf expression Is IList Then
						value = stringify(DirectCast(expression, IList)(key))
					ElseIf TypeOf expression Is IDictionary Then
						value = stringify(DirectCast(expression, IDictionary)(key))
					End If
				Case Else

					value = stringify(expression)

			End Select

		Catch ex As System.IndexOutOfRangeException
			value = "KEY INVALID "
		Catch ex As Exception
			value = ex.Message
		End Try

		Return value


	End Function

End Module
