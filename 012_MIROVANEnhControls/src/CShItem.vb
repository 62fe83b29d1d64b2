''' <summary>
''' An item of the Windows shell (a file or folder), known by its item id list (PIDL), as
''' SystemImageListManager asks the shell for the item's icon.
''' </summary>
Public Class CShItem

    Private ReadOnly _pidl As IntPtr

    Public Sub New(ByVal pidl As IntPtr)
        _pidl = pidl
    End Sub

    ''' <summary>The shell's item id list of this item.</summary>
    Public ReadOnly Property PIDL As IntPtr
        Get
            Return _pidl
        End Get
    End Property

End Class

''' <summary>
''' The shell items a drag over the tree view carries, as TVDragWrapper's ShDragEnter and
''' ShDragDrop events hand them on.
''' </summary>
Public Class CShDataObject
End Class
