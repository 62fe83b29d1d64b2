Imports System

''' <summary>
    ''' Specifies whether to display the New Folder button in the dialog box.
    ''' </summary>
    ''' <seealso cref="FolderBrowserDialog.ShowNewFolderButton">FolderBrowserDialog.ShowNewFolderButton</seealso>
<AttributeUsage(AttributeTargets.[Property])> _
Public Class OpenFolderAttribute
	Inherits Attribute
  
    Public Property ShowNewFolderButton() As Boolean
        Get
            Return _ShowNewFolderButton
        End Get
        Set(value As Boolean)
            _ShowNewFolderButton = value
        End Set
    End Property
    Private _ShowNewFolderButton As Boolean
    Public Sub New()
        ShowNewFolderButton = False
    End Sub
    Public Sub New(ByVal ShowNewFolderButton As Boolean)
        Me.ShowNewFolderButton = False
        Me.ShowNewFolderButton = ShowNewFolderButton
    End Sub
End Class
