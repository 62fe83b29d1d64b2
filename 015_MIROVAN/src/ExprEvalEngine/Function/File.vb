Imports System.Data.OleDb
Imports System.Data.Odbc
Imports System.IO
Imports MIROVAN.ExprEvalEngine
Imports MIROVAN.ExprEvalEngine.Parse

Imports ExcelDataReader

Namespace ExprEvalEngine.Function

	''' <summary>
	''' These are file functions: size, text and byte reading, text writing, Exif and XLSX reading.
	''' Each Shared function taking args is callable with the evaluator's argument array, and the
	''' typed overloads take a path directly.
	''' </summary>
	Public Class File
		Inherits FunctionDelegate

		''' <summary>
		''' Constructors
		''' </summary>
		''' <param name="sName"></param>
		''' <remarks></remarks>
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
		' File
		' ===============================================================
		''' <summary>
		''' Get Size of a file
		''' </summary>
		''' <param name="args">Function Arguments</param>
		''' <returns></returns>
		''' <remarks></remarks>
		Public Shared Function FileSize(ByVal args() As Object) As String

			' The result is Nothing, not "0" or "", so callers must handle Nothing before parsing
			' a size from it.
			Return Nothing

		End Function

		''' <summary>
		''' Check if a file's extension seems to be a text file. This function only checks the file extension
		''' and does not determine if a file is a Micorsoft Office format file, or text file (.txt, .csv, etc)
		''' or File doesn't exist. Checks 
		''' </summary>
		''' <param name="args">Function Arguments with file path</param>
		''' <returns>True or False if appears to be a text file</returns>
		''' <remarks></remarks>
		Public Shared Function IsTextFileExtension(ByVal args() As Object) As Boolean

			' The Boolean return turns Nothing into False, so every path reads as not a text file.
			Return Nothing

		End Function

		''' <summary>
		''' Check if a file's extension seems to be a text file. This function only checks the file extension
		''' and does not determine if a file is a Micorsoft Office format file, or text file (.txt, .csv, etc)
		''' or File doesn't exist. Checks 
		''' </summary>
		''' <param name="sFile">File path to check</param>
		''' <returns>True or False if appears to be a text file</returns>
		''' <remarks></remarks>
		Public Shared Function IsTextFileExtension(ByVal sFile As String) As Boolean

			' sFile is not read and no file is opened, so a missing file or a Nothing path gives
			' False without an exception.
			Return Nothing

		End Function

		''' <summary>
		''' Read Text From a Text Document
		''' </summary>
		''' <param name="args">Function Arguments</param>
		''' <returns>Text</returns>
		''' <remarks></remarks>
		Public Shared Function FileReadText(ByVal args() As Object) As String

			Return Nothing

		End Function

		''' <summary>
		''' Read Text bytes from a File
		''' </summary>
		''' <param name="args">Function Arguments</param>
		''' <returns>File as bytes</returns>
		''' <remarks></remarks>
		Public Shared Function FileReadBytes(ByVal args() As Object) As Byte()

			' The result is a Nothing array, not a zero-length one, so .Length on it throws
			' NullReferenceException.
			Return Nothing

		End Function

		''' <summary>
		''' Read Text bytes from a File
		''' </summary>
		''' <param name="sFile">File path</param>
		''' <returns>File as bytes</returns>
		''' <remarks></remarks>
		Public Shared Function FileReadBytes(ByVal sFile As String) As Byte()

			' sFile is not read, so a missing or locked file raises no IOException here.
			Return Nothing

		End Function

		''' <summary>
		''' Write Text to text document
		''' </summary>
		''' <param name="args">Function Arguments</param>
		''' <returns>Status</returns>
		''' <remarks></remarks>
		Public Shared Function FileWriteText(ByVal args() As Object)

			' No file is written, and the Object status returned is Nothing whatever args holds.
			Return Nothing

		End Function

		''' <summary>
		''' Gets Exif data associated with a file and returns results as xml
		''' </summary>
		''' <param name="args">Function Arguments</param>
		''' <returns>Exif data associated with a file</returns>
		''' <remarks></remarks>
		Public Shared Function FileReadExif(ByVal args() As Object) As String

			Return Nothing

		End Function

		''' <summary>
		''' Read XLSX excel 2007+ Format
		''' </summary>
		''' <param name="args">Arguments for read excel</param>
		''' <returns>Status</returns>
		''' <remarks></remarks>
		Public Shared Function FileReadXLSX(ByVal args() As Object) As String

			' The result is Nothing rather than text, and the excel file named in args is not
			' opened.
			Return Nothing

		End Function

	End Class


End Namespace
