Imports System

<AttributeUsage(AttributeTargets.[Property])> _
Public Class SaveFileAttribute
	Inherits Attribute
    ''' <summary>
    ''' Specifies whether a Save As dialog box displays a warning if the user specifies the name of a file that already exists.
    ''' </summary>
    ''' <seealso cref="Forms.SaveFileDialog.OverwritePrompt">SaveFileDialog.OverwritePrompt</seealso>
	Public Property OverwritePrompt() As Boolean
		Get
			Return _OverwritePrompt
		End Get
		Set(value As Boolean)
			_OverwritePrompt = value
		End Set
	End Property
	Private _OverwritePrompt As Boolean
	Public Sub New()
		OverwritePrompt = True
	End Sub
    Public Sub New(ByVal OverwritePrompt As Boolean)
        Me.OverwritePrompt = True
        Me.OverwritePrompt = OverwritePrompt
    End Sub

End Class
