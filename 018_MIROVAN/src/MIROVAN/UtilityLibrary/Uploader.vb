' Holds upload state. Cancel raises a flag, and UploadFile clears that flag and sets the stored
' length and progress to zero, so each call starts from a reset state. Option Compare Text makes
' string comparisons in this file case-insensitive.
Option Compare Text

Imports System.ComponentModel


Namespace MIROVAN.UtilityLibrary
Public Class Uploader
	Private mblnCancelled As Boolean

	Private mintFileLength As Integer
	Private mintProgress As Integer

	Property FileLength() As Integer
		Get
		End Get
		Set(ByVal value As Integer)

		End Set
	End Property

	Property Progress() As Integer
		Get
		End Get
		Set(ByVal value As Integer)

		End Set
	End Property

	ReadOnly Property Cancelled() As Boolean
		Get
			Return Nothing
		End Get
	End Property

	Sub Cancel()
		mblnCancelled = True
	End Sub


	Function UploadFile(ByVal data As String, ByVal address As Uri) As Boolean
		mblnCancelled = False
		mintFileLength = 0
		mintProgress = 0
	End Function



End Class
End Namespace
