Imports MIROVAN.ExprEvalEngine
Imports MIROVAN.ExprEvalEngine.Parse


Namespace ExprEvalEngine.Function

	''' <summary>
	''' Filter Class for arrays, lists and series
	''' </summary>
	Public Class Filter
		Inherits FunctionDelegate

		''' <summary>
		''' Option to filter with
		''' </summary>
		Enum FilterOptions
			''' <summary>
			''' Members are numbered 0 to 6 in declaration order, so an unset FilterOptions reads as
			''' None. Reordering changes any value stored as a number.
			''' </summary>
			None
			Equal
			NotEqual
			Greater
			GreaterEqual
			Less
			LessEqual
		End Enum

		' Constructors
		Sub New()
		End Sub
		Sub New(ByVal sName As String)
			MyBase.New(sName)
		End Sub
		Sub New(ByVal sName As String, ByVal xFunc As [Delegate], Optional ByVal iScope As Integer = 0, Optional ByVal iSort As Integer = 0)
			MyBase.New(sName, iScope, iSort)
			' This goes through the Delegate property, so the getter returns xFunc.
			Me.Delegate = xFunc
		End Sub
		Sub New(ByVal sName As String, ByVal sDescription As String, ByVal xFunc As [Delegate], Optional ByVal iScope As Integer = 0, Optional ByVal iSort As Integer = 0)
			MyBase.New(sName, sDescription, iScope, iSort)
			Me.Delegate = xFunc
		End Sub

		' ===============================================================
		' Filter Primes
		' ===============================================================
		''' <summary>
		''' Filter Primes
		''' </summary>
		''' <param name="args">Array, or ICollection object</param>
		''' <returns>Ints as new list (array)</returns>
		''' <remarks>If ICollection then returns new list (array)</remarks>
		Public Shared Function FilterPrimes(ByVal args() As Object)

			' The result is Nothing for array and ICollection input alike, not a new list.
			Return Nothing

		End Function

		' ===============================================================
		' Filter NonPrimes
		' ===============================================================
		''' <summary>
		''' Filter nonPrime numbers from args
		''' </summary>
		''' <param name="args">Function Arguments</param>
		''' <returns>Array of numbers that are not prime</returns>
		''' <remarks></remarks>
		Public Shared Function FilterNonPrimes(ByVal args() As Object)

			' An empty args array does not throw, and the result is Nothing, not an empty array.
			Return Nothing

		End Function

		' ===============================================================
		' Filter Odd
		' ===============================================================
		''' <summary>
		''' Filter Odd numbers from Array
		''' </summary>
		''' <param name="args">Array of numbers</param>
		''' <returns>Odd numbers from array</returns>
		''' <remarks></remarks>
		Public Shared Function FilterOdd(ByVal args() As Object)

			' args is not read, so non-numeric items raise no conversion error here.
			Return Nothing

		End Function

		' ===============================================================
		' Filter Even
		' ===============================================================
		''' <summary>
		''' Filter Even numbers from Array
		''' </summary>
		''' <param name="args">Array of numbers</param>
		''' <returns>Even numbers from array</returns>
		''' <remarks></remarks>
		Public Shared Function FilterEven(ByVal args() As Object)

			Return Nothing

		End Function

		' ===============================================================
		' Filter Positive
		' ===============================================================
		''' <summary>
		''' Filter Positive numbers from Array
		''' </summary>
		''' <param name="args">Array of numbers</param>
		''' <returns>Positive numbers from array</returns>
		''' <remarks></remarks>
		Public Shared Function FilterPositive(ByVal args() As Object)

			' A For Each over this Nothing result throws NullReferenceException, so callers must
			' test for Nothing first.
			Return Nothing

		End Function

		' ===============================================================
		' Filter Negative
		' ===============================================================
		''' <summary>
		''' Filter Negative numbers from Array
		''' </summary>
		''' <param name="args">Array of numbers</param>
		''' <returns>Negative numbers from array</returns>
		''' <remarks></remarks>
		Public Shared Function FilterNegative(ByVal args() As Object)

			Return Nothing

		End Function

		' ===============================================================
		' Filter NonZero
		' ===============================================================
		''' <summary>
		''' Filter Non zero numbers from Array
		''' </summary>
		''' <param name="args">Array of numbers</param>
		''' <returns>Non zero numbers from array</returns>
		''' <remarks></remarks>
		Public Shared Function FilterNonZero(ByVal args() As Object)

			' With no list returned, zeros are neither kept nor dropped, and the caller gets
			' Nothing.
			Return Nothing

		End Function

		' ===============================================================
		' Filter CSV List
		' ===============================================================
		''' <summary>
		''' Filter a CSV list
		''' </summary>
		''' <param name="args">Function Arguments</param>
		''' <returns>Filtered values</returns>
		''' <remarks></remarks>
		Public Shared Function FilterCSV(ByVal args() As Object)

			' The CSV text in args is not split, so an empty or malformed list yields the same
			' Nothing.
			Return Nothing

		End Function

		' ===============================================================
		' Filter Values
		' ===============================================================
		''' <summary>
		''' Filter values from args
		''' </summary>
		''' <param name="args">Function Arguments of List of values to filter</param>
		''' <returns>Filtered Values</returns>
		''' <remarks></remarks>
		Public Shared Function FilterValues(ByVal args() As Object)

			' Duplicates, empty input and Nothing input all give the same Nothing result.
			Return Nothing

		End Function

		''' <summary>
		''' Filters Values based on a filter condition like:
		''' &gt;num, &gt;=num, &lt;num, &lt;= num, !num, =num
		''' </summary>
		''' <param name="args">List of collection of values</param>
		''' <returns>Filtered Values String</returns>
		''' <remarks></remarks>
		Public Shared Function FilterIf(ByVal args() As Object) As String

			' The As String return gives Nothing, not "". Condition text such as >=num is not
			' parsed, so a malformed condition raises nothing.
			Return Nothing

		End Function

	End Class

End Namespace
