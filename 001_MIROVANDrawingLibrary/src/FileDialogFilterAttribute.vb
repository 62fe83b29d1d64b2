Imports System

''' <summary>
''' Holds the filter string that UIFilenameEditor copies into the file dialog it opens for the
''' tagged property.
''' </summary>
<AttributeUsage(AttributeTargets.[Property])> _
Public Class FileDialogFilterAttribute
	Inherits Attribute
	Private _filter As String
	Public ReadOnly Property Filter() As String
		Get
			Return _filter
		End Get
	End Property

	Public Sub New(filter As String)
		_filter = filter
	End Sub
End Class
