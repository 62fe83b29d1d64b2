' Declares file read and write members with progress, busy and cancel state, but each member
' returns a fixed value and none touches a file: reads, the encoding lookup and the byte
' conversion give Nothing, while the writes and Cancel return at once.
Imports System.Text

Namespace DataEngine.Core
''' ----------------------------------------------------------------------------------
''' <summary>
''' Reads and Writes the Data of Files.
''' </summary>
''' ----------------------------------------------------------------------------------
Public Class DataFileStream
	Private _Cancelled As Boolean
	Private _IsBusy As Boolean
	Private _Progress As Integer
	Public Event Updated(source As Object, args As EventArgs)

	''' <summary>
	''' Reads always give 0, and an assigned value is discarded.
	''' </summary>
	Public Property Progress As Integer
		Get
			Return 0
		End Get
		Set(ByVal value As Integer)
		End Set
	End Property

	''' <summary>
	''' Always True, whether or not Cancel has been called.
	''' </summary>
	Public ReadOnly Property Cancelled As Boolean
		Get
			Return True
		End Get
	End Property

	Public ReadOnly Property IsBusy As Boolean
		Get
			Return True
		End Get
	End Property

	Public Sub Cancel()

	End Sub

	Public Sub Write(topath As String, message As String, Optional file_encoding As Encoding = Nothing)

	End Sub

	''' <summary>
	''' Returns Nothing for any path, so callers must handle a Nothing result.
	''' </summary>
	Public Function Read(frompath As String) As String
		Return Nothing
	End Function

	Public Function GetFileEncoding(ByVal path As String) As Encoding
		Return Nothing
	End Function

	Public Sub WriteAll(topath As String, message As String, Optional file_encoding As Encoding = Nothing)
	End Sub

	Public Function ReadAll(frompath As String) As String
		Return Nothing
	End Function

	Private Function Get_Bytes(ByVal buffer As Char(), Optional file_encoding As Encoding = Nothing) As Byte()
		Return Nothing
	End Function

End Class
End Namespace
