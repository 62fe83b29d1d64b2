Imports System.Math
Imports MIROVAN.ExprEvalEngine
Imports MIROVAN.ExprEvalEngine.Parse


Namespace ExprEvalEngine.Function

	''' <summary>
	''' Custom Functions
	''' </summary>
	Public Class Custom
		Inherits FunctionBase

		' Expression Node
		Private mxNode As Parse.Node

		' Constructors
		Sub New()
		End Sub
		Sub New(ByVal sName As String)
			MyBase.New(sName)
		End Sub
		''' <summary>
		''' iSort defaults to Nothing, which for an Integer is 0, so both optional arguments default
		''' to 0.
		''' </summary>
		Sub New(ByVal sName As String, ByVal vNode As Parse.Node, ByVal vVariables As Variables, Optional ByVal iScope As Integer = 0, Optional ByVal iSort As Integer = Nothing)
			MyBase.New(sName, iScope, iSort)
			' The node is stored as given, and a Nothing node is accepted without a check.
			Me.mxNode = vNode
			Me.Variables = vVariables
		End Sub
		''' <summary>
		''' Both optional defaults are written as Nothing, which is 0 for Integer, so leaving them
		''' out is the same as passing 0.
		''' </summary>
		Sub New(ByVal sName As String, ByVal sDescription As String, ByVal vNode As Parse.Node, ByVal vVariables As Variables, Optional ByVal iScope As Integer = Nothing, Optional ByVal iSort As Integer = Nothing)
			MyBase.New(sName, sDescription, iScope, iSort)
			Me.mxNode = vNode
			Me.Variables = vVariables
		End Sub

		''' <summary>
		''' Execute Function
		''' </summary>
		''' <param name="args">Function Arguments</param>
		''' <param name="vCaller">Calling Tree Evaluator</param>
		''' <returns></returns>
		''' <remarks>
		''' OverRides Sub so subclasses can override with new Code
		''' </remarks>
		Public Overrides Function Evaluate(ByVal args() As Object, ByVal vCaller As Parse.TreeEvaluator) As Object
			' Neither args nor vCaller is read, so a Nothing or empty argument array never throws
			' here, and every call yields Nothing.
			Return Nothing
		End Function

	End Class

End Namespace
