Imports System

<AttributeUsage(AttributeTargets.[Property])> _
Public Class OpenFileAttribute
	Inherits Attribute
    ''' <summary>
    ''' Specifies whether the dialog box displays a warning if the user specifies a file name that does not exist.
    ''' </summary>
    ''' <seealso cref="System.Windows.Forms.OpenFileDialog.CheckFileExists">System.Windows.Forms.OpenFileDialog.CheckFileExists</seealso>
	Public Property CheckFileExists() As Boolean
		Get
			Return _CheckFileExists
		End Get
		Set(value As Boolean)
			_CheckFileExists = value
		End Set
	End Property
	Private _CheckFileExists As Boolean
	
	Public Sub New()
		CheckFileExists = False
	End Sub
    Public Sub New(ByVal CheckFileExists As Boolean)
        Me.CheckFileExists = False
        Me.CheckFileExists = CheckFileExists
    End Sub
End Class
