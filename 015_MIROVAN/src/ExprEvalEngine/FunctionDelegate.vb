Imports System.Math
Imports MIROVAN.ExprEvalEngine
Imports MIROVAN.ExprEvalEngine.Parse


Namespace ExprEvalEngine
	''' <summary>
	''' Base class for Generic Functions.
	''' NOTE: THIS IS SO WE CAN CACHE USER FUNCTIONS IN OUR HASHTABLE WITHOUT BEING AMBIGUOUS!
	''' </summary>
	Public Class FunctionDelegate
		Inherits FunctionBase

		' Delegate
		Private mxDelegate As [Delegate]


		' Constructors
		Sub New()
		End Sub
		Sub New(ByVal sName As String)
			MyBase.New(sName)
		End Sub
		Sub New(ByVal sName As String, ByVal xFunc As [Delegate], Optional ByVal iScope As Integer = 0, Optional ByVal iSort As Integer = 0)
			MyBase.New(sName, iScope, iSort)
			mxDelegate = xFunc
		End Sub
		Sub New(ByVal sName As String, ByVal sDescription As String, ByVal xFunc As [Delegate], Optional ByVal iScope As Integer = 0, Optional ByVal iSort As Integer = 0)
			MyBase.New(sName, sDescription, iScope, iSort)
			mxDelegate = xFunc
		End Sub

		''' <summary>
		''' Callable delegate (or class) instantiated for Function
		''' </summary>
		''' <value>Deletegate or Object for Function</value>
		''' <returns>Deleagte or Object</returns>
		''' <remarks></remarks>
		Public Property [Delegate]() As [Delegate]
			Get
				Return mxDelegate
			End Get
			Set(ByVal value As [Delegate])
				mxDelegate = value
			End Set
		End Property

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
			' An Overrides member stays overridable unless marked NotOverridable. Data, Date,
			' File, Filter, Finance and HTML do not override it, so they inherit this body, and
			' each call returns Nothing whatever args and vCaller hold.
			Return Nothing
		End Function

		' ===============================================================
		' Parse Function String into multiple function strings
		' ===============================================================
		''' <summary>
		''' Parse Functions (string) into multiple function strings
		''' </summary>
		''' <param name="sFunc"></param>
		''' <returns>List of strings</returns>
		''' <remarks></remarks>
		Public Shared Function ParseList(ByVal sFunc As String, Optional ByVal dChar As String = ",") As String()
			' funcs stays Nothing rather than an empty array, and sFunc and dChar are not read. A
			' For Each over the result, or .Length on it, throws NullReferenceException.
			Dim funcs As String() = Nothing
			Return funcs
		End Function

	End Class

End Namespace
