' Sorting is a FunctionDelegate whose constructors pass their arguments unchanged to the matching
' base constructor. Its shared functions all have one shape, an Object array in and a String out,
' so any of them can be supplied as the method delegate. IntegerElement, DoubleElement and
' StringElement each hold one value behind a Value property, and the three Elements classes are
' typed lists of them.
Namespace ExprEvalEngine.Function
	Public Class Sorting
		Inherits FunctionDelegate

		Public Sub New()
			MyBase.New()
		End Sub

		Public Sub New(ByVal signature As String)
			MyBase.New(signature)
		End Sub

		''' <summary>
		''' If the caller omits paramCount and paramOptional, both reach the base constructor as 0.
		''' </summary>
		Public Sub New(ByVal signature As String, method As [Delegate], Optional paramCount As Integer = 0, Optional paramOptional As Integer = 0)
			MyBase.New(signature, method, paramCount, paramOptional)
		End Sub

		Public Sub New(ByVal signature As String, description As String, method As [Delegate], Optional paramCount As Integer = 0, Optional paramOptional As Integer = 0)
			MyBase.New(signature, description, method, paramCount, paramOptional)
		End Sub

		Public Shared Function SortAsc(ByVal e() As Object) As String
			Return Nothing
		End Function

		Public Shared Function SortDesc(ByVal e() As Object) As String
			Return Nothing
		End Function

		Public Shared Function Shuffle(ByVal e() As Object) As String
			Return Nothing
		End Function

		Public Shared Function Distinct(ByVal e() As Object) As String
			Return Nothing
		End Function

		Public Shared Function Flip(ByVal e() As Object) As String
			Return Nothing
		End Function

		Public Shared Function Skip(ByVal e() As Object) As String
			Return Nothing
		End Function

		Public Shared Function Take(ByVal e() As Object) As String
			Return Nothing
		End Function

		Public Shared Function Slice(ByVal e() As Object) As String
			Return Nothing
		End Function

		Public Shared Function Splice(ByVal e() As Object) As String
			Return Nothing
		End Function

		Public Shared Function Extract(ByVal e() As Object) As String
			Return Nothing
		End Function

		Public Shared Function RemoveEmpty(ByVal e() As Object) As String
			Return Nothing
		End Function
	End Class

	''' <summary>
	''' Keeping the value in a class gives reference semantics. An entry taken from an
	''' IntegerElements list can be changed in place through Value, which a List(Of Integer) entry
	''' cannot.
	''' </summary>
	Public Class IntegerElement
		Private _val As Integer

		Public Property Value As Integer
			Get
				Return _val
			End Get
			Set(ByVal Value As Integer)
				_val = Value
			End Set
		End Property
	End Class

	Public Class DoubleElement
		Private _val As Double

		Public Property Value As Double
			Get
				Return _val
			End Get
			Set(ByVal Value As Double)
				_val = Value
			End Set
		End Property
	End Class

	Public Class StringElement
		Private _val As String

		Public Property Value As String
			Get
				Return _val
			End Get
			Set(ByVal Value As String)
				_val = Value
			End Set
		End Property
	End Class

	''' <summary>
	''' Inheriting List(Of IntegerElement) gives Add, Sort, Count and the indexer without extra
	''' code.
	''' </summary>
	Public Class IntegerElements
		Inherits List(Of IntegerElement)

	End Class

	Public Class DoubleElements
		Inherits List(Of DoubleElement)

	End Class

	Public Class StringElements
		Inherits List(Of StringElement)

		''' <summary>
		''' A call with no argument binds to this instance Shuffle, and a call with a list argument
		''' binds to the shared Shuffle(Of T). A StringElements instance is an IList(Of
		''' StringElement), so it can be passed to that shared version.
		''' </summary>
		Public Sub Shuffle()
		End Sub

		Public Shared Sub Shuffle(Of T)(ByVal list As IList(Of T))
		End Sub
	End Class

End Namespace
