' Wraps a drag-and-drop data object behind read-only properties for the pointer, a drag list and a
' validity flag. The object can come either from a Windows Forms data object or from a raw
' pointer. The constructors and private helpers shown assign none of the fields, so after
' construction DataObject reads IntPtr.Zero, DragList reads Nothing and IsValid reads False.
Imports System.IO

Namespace EnhControls
Public Class CProcDataObject

    Private m_DataObjectPtr As IntPtr
    Private m_DragList As ArrayList
    Private m_IsValid As Boolean
    Private m_Stream As MemoryStream
    Private m_StreamMade As Boolean
    Private m_NetDataObject As System.Windows.Forms.IDataObject
    Private m_ShellDataObject As ShellDll.IDataObject

    Public ReadOnly Property DataObject As IntPtr
        Get
            Return m_DataObjectPtr
        End Get
    End Property

    Public ReadOnly Property DragList As ArrayList
        Get
            Return m_DragList
        End Get
    End Property

    Public ReadOnly Property IsValid As Boolean
        Get
            Return m_IsValid
        End Get
    End Property

    Public Sub New(ByRef e As System.Windows.Forms.DataObject)
    End Sub

    Public Sub New(ByRef e As IntPtr)
    End Sub

    Private Sub ProcessShellDataObject(e As ShellDll.IDataObject)
    End Sub

    Private Sub ProcessNetDataObject(e As System.Windows.Forms.IDataObject)
    End Sub

    ''' <summary>
    ''' Shared, so it needs no instance. As written it returns Nothing for any list, so callers must
    ''' check for Nothing before reading the stream.
    ''' </summary>
    Public Shared Function MakeShellIDArray(e As ArrayList) As MemoryStream
        Return Nothing
    End Function

    Private Function GetStreamFromPtr(e As IntPtr) As MemoryStream
        Return Nothing
    End Function

    Private Function CheckValid() As Boolean
        Return True
    End Function

End Class
End Namespace
