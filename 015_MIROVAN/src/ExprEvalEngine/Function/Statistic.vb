' Statistic is a FunctionDelegate whose four constructors forward their arguments unchanged to the
' base class. This lets a statistic be registered with a signature, an optional description, a
' delegate and parameter counts. Its public shared functions each take an Object array and return
' Object, Boolean, Double or Long, and Var has a second overload over a Double array. Nvv is a
' private helper that takes one Double. Because System.Math and System.Array are imported, any
' name shared with those types resolves to the Statistic member inside this class.
Imports System.Math
Imports System.Array

Namespace ExprEvalEngine.Function
	Public Class Statistic
		Inherits FunctionDelegate

		Public Sub New()
			MyBase.New()
		End Sub

		Public Sub New(ByVal signature As String)
			MyBase.New(signature)
		End Sub

		Public Sub New(ByVal signature As String, method As [Delegate], Optional paramCount As Integer = 0, Optional paramOptional As Integer = 0)
			MyBase.New(signature, method, paramCount, paramOptional)
		End Sub

		Public Sub New(ByVal signature As String, description As String, method As [Delegate], Optional paramCount As Integer = 0, Optional paramOptional As Integer = 0)
			MyBase.New(signature, description, method, paramCount, paramOptional)
		End Sub

		''' <summary>
		''' First, Last, Avg, AvgNonZero, Median, MedianIf and Mode return Object, so a caller has
		''' to test or cast the result. The Double and Long functions need no cast.
		''' </summary>
		Public Shared Function First(ByVal e() As Object) As Object
			Return Nothing
		End Function

		Public Shared Function Last(ByVal e() As Object) As Object
			Return Nothing
		End Function

		''' <summary>
		''' Inside Statistic, an unqualified Exists means this method, not the imported
		''' Array.Exists, which must be written as Array.Exists.
		''' </summary>
		Public Shared Function Exists(ByVal e() As Object) As Boolean
			Return True
		End Function

		Public Shared Function Sum(ByVal e() As Object) As Double
			Return 0
		End Function

		Public Shared Function Avg(ByVal e() As Object) As Object
			Return Nothing
		End Function

		Public Shared Function AvgNonZero(ByVal e() As Object) As Object
			Return Nothing
		End Function

		Public Shared Function Median(ByVal e() As Object) As Object
			Return Nothing
		End Function

		Public Shared Function MedianIf(ByVal e() As Object) As Object
			Return Nothing
		End Function

		Public Shared Function SSqr(ByVal e() As Object) As Double
			Return 0
		End Function

		Public Shared Function Var(ByVal e() As Object) As Double
			Return 0
		End Function

		''' <summary>
		''' Double is a value type, so a Double() does not convert to Object(). A Double array can
		''' only match this overload, and anything typed Object() goes to the overload above.
		''' </summary>
		Public Shared Function Var(ByVal e() As Double) As Double
			Return 0
		End Function

		Public Shared Function VarIf(ByVal e() As Object) As Double
			Return 0
		End Function

		Public Shared Function StDev(ByVal e() As Object) As Double
			Return 0
		End Function

		Public Shared Function StDevIf(ByVal e() As Object) As Double
			Return 0
		End Function

		''' <summary>
		''' Max and Min hide the imported Math.Max and Math.Min within this class, so code here must
		''' write Math.Max or Math.Min to reach the library versions.
		''' </summary>
		Public Shared Function Max(ByVal e() As Object) As Double
			Return 0
		End Function

		Public Shared Function Min(ByVal e() As Object) As Double
			Return 0
		End Function

		Public Shared Function DiffFirst(ByVal e() As Object) As Double
			Return 0
		End Function

		Public Shared Function DiffLast(ByVal e() As Object) As Double
			Return 0
		End Function

		Public Shared Function Range(ByVal e() As Object) As Double
			Return 0
		End Function

		Public Shared Function Freq(ByVal e() As Object) As Long
			Return 0L
		End Function

		Public Shared Function FreqR(ByVal e() As Object) As Long
			Return 0L
		End Function

		Public Shared Function Mode(ByVal e() As Object) As Object
			Return Nothing
		End Function

		Public Shared Function Rms(ByVal e() As Object) As Double
			Return 0
		End Function

		Public Shared Function RmsIf(ByVal e() As Object) As Double
			Return 0
		End Function

		Public Shared Function SumIf(ByVal e() As Object) As Double
			Return 0
		End Function

		Public Shared Function AvgIf(ByVal e() As Object) As Double
			Return 0
		End Function

		Public Shared Function GeometricMean(ByVal e() As Object) As Double
			Return 0
		End Function

		Public Shared Function Entropy(ByVal e() As Object) As Double
			Return 0
		End Function

		''' <summary>
		''' Nvv is Private, so only code inside Statistic can call it.
		''' </summary>
		Private Shared Function Nvv(ByVal p As Double) As Double
			Return 0
		End Function

		Public Shared Function ShannonEntropy(ByVal e() As Object) As Double
			Return 0
		End Function
	End Class
End Namespace
