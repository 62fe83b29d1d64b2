Imports MIROVAN.ExprEvalEngine
Imports MIROVAN.ExprEvalEngine.Parse


Namespace ExprEvalEngine.Function

	''' <summary>
	''' HTML Related Function
	''' </summary>
	Public Class HTML
		Inherits FunctionDelegate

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

		''' <summary>
		''' Converts HTML to XHTML (XML)
		''' </summary>
		''' <param name="args">Function Arguments</param>
		''' <returns>XHTML of an HTML string</returns>
		''' <remarks></remarks>
		Public Shared Function HTMLToXml(ByVal args() As Object)

			' The HTML string in args is not parsed, so malformed markup cannot raise an XML error
			' here.
			Return Nothing

		End Function

		''' <summary>
		''' Converts HTML to Text
		''' </summary>
		''' <param name="args">Function Arguments</param>
		''' <returns>Text conversion of HTML string</returns>
		''' <remarks></remarks>
		Public Shared Function HTMLToText(ByVal args() As Object)

			' A Nothing result concatenated into text adds nothing, while a String method called
			' on it throws NullReferenceException.
			Return Nothing

		End Function

		''' <summary>
		''' Extracts all links from html
		''' </summary>
		''' <param name="args">Function Arguments - HTML string</param>
		''' <returns></returns>
		''' <remarks></remarks>
		Public Shared Function ExtractLinks(ByVal args() As Object)

			' The result is Nothing, not an empty array, so callers iterating the links must test
			' for Nothing.
			Return Nothing

		End Function

		''' <summary>
		''' Extracts an array of email addresses from an HTML string
		''' </summary>
		''' <param name="args">Function Arguments - HTML string</param>
		''' <returns>Email addresses found in the HTML string</returns>
		''' <remarks></remarks>
		Public Shared Function ExtractEmails(ByVal args() As Object)

			' An empty or Nothing HTML argument gives the same Nothing as any other input.
			Return Nothing

		End Function

	End Class

End Namespace
