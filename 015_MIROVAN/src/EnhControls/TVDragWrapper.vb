' Implements the shell IDropTarget interface for a TreeView and, on the first drag entry, obtains
' a native drop-target helper for the tree's window and wraps it as a managed IDropTarget. The
' constructor stores the control and calls CShItem.InitializeCP; DragEnter lazily runs
' CaptureDropTarget; Dispose releases both the wrapper and the raw interface pointer. DragOver,
' DragLeave and DragDrop return 0 (S_OK).
#Region " Imports "

Imports System.Runtime.InteropServices

Imports ShellDll

#End Region

Namespace EnhControls
''' <summary>
''' Wrapper for Enabling Treeview Drag And Drop
''' </summary>
''' <remarks></remarks>
Public Class TVDragWrapper
    Implements ShellDll.IDropTarget, IDisposable

    Public Event ShDragEnter(ByVal sender As Object, _
             ByVal e As TVEventArgs)

    Public Event ShDragOver(ByVal sender As Object, _
                   ByVal e As TVEventArgs)

    Public Event ShDragLeave(ByVal sender As Object, _
                 ByVal e As TVEventArgs)

    Public Event ShDragDrop(ByVal sender As Object, _
                    ByVal e As TVEventArgs)

    ''' <summary>
    ''' Typed as Control; only Handle, BackColor and ForeColor are read.
    ''' </summary>
    Private m_TreeView As System.Windows.Forms.Control
    Private m_BackColor As Int32
    Private m_ForeColor As Int32
    Private m_DropTargetIntPtr As IntPtr
    Private m_DropTargetHelper As ShellDll.IDropTarget
    Private m_DropInfo As Object
    Private m_DraggedItems As ArrayList
    Private m_ProcDataObj As CProcDataObject
    Private disposedValue As Boolean

    Public Sub New(ByVal TreeView As System.Windows.Forms.TreeView)

        m_TreeView = TreeView
        CShItem.InitializeCP()

    End Sub

    ''' <summary>
    ''' Native references are released whether disposing is True or False, and disposedValue makes
    ''' any later call do nothing.
    ''' </summary>
    Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
        If Not disposedValue Then
            If disposing Then
                ' release managed resources
            End If

            ' release unmanaged resources
            If m_DropTargetHelper IsNot Nothing Then
                Marshal.ReleaseComObject(m_DropTargetHelper)
                m_DropTargetHelper = Nothing
            End If
            If Not m_DropTargetIntPtr.Equals(IntPtr.Zero) Then
                ' The raw pointer holds its own reference, separate from the wrapper released
                ' above, so it needs its own Marshal.Release; both fields are reset afterwards.
                Marshal.Release(m_DropTargetIntPtr)
                m_DropTargetIntPtr = IntPtr.Zero
            End If

            disposedValue = True
        End If
    End Sub

    Public Overloads Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

    Private Sub CaptureDropTarget()
        Dim hwndTV As Integer

        hwndTV = m_TreeView.Handle.ToInt32()
        ' ToWin32 yields a COLORREF laid out as 0x00BBGGRR, so pure red (255, 0, 0) becomes 255.
        m_BackColor = ColorTranslator.ToWin32(m_TreeView.BackColor)

        m_ForeColor = ColorTranslator.ToWin32(m_TreeView.ForeColor)

        m_DropTargetIntPtr = New IntPtr(DropTarget.Instance(hwndTV, False, m_BackColor, _
                                                            m_ForeColor))

        ' Wraps the unknown pointer in a runtime-callable object cast to the shell IDropTarget
        ' interface.
        m_DropTargetHelper = CType(Marshal.GetObjectForIUnknown(m_DropTargetIntPtr), ShellDll.IDropTarget)
        Debug.Print("IWL Helper = " & m_DropTargetHelper.ToString())
    End Sub

    Public Function DragEnter(ByVal hData As IntPtr, ByVal grfKeyState As Integer, _
                              ByVal pt As ShellDll.POINT, ByRef pdwEffect As Integer) As Integer Implements ShellDll.IDropTarget.DragEnter

        ' The helper is created only on the first DragEnter; later entries reuse it until Dispose
        ' clears it.
        If m_DropTargetHelper Is Nothing Then
            CaptureDropTarget()
        End If

        ' 0 is S_OK, and pdwEffect is passed back unchanged.
        Return 0
    End Function

    Public Function DragOver(ByVal grfKeyState As Integer, ByVal pt As ShellDll.POINT, _
                             ByRef pdwEffect As Integer) As Integer Implements ShellDll.IDropTarget.DragOver

        Return 0
    End Function

    Public Function DragLeave() As Integer Implements ShellDll.IDropTarget.DragLeave

        Return 0
    End Function

    Public Function DragDrop(ByVal hData As IntPtr, ByVal grfKeyState As Integer, _
                             ByVal pt As ShellDll.POINT, ByRef pdwEffect As Integer) As Integer Implements ShellDll.IDropTarget.Drop

        Return 0
    End Function

End Class
End Namespace
