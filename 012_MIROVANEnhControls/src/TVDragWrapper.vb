#Region "Imports"
Imports ShellDll
Imports System.Windows.Forms
Imports System.Collections
Imports System.ComponentModel
Imports System.Runtime.InteropServices
#End Region

''' <summary>
''' TVDragWrapper
''' Description: During a drag&amp;drop operation, I needed to add functionality to be
'''              noticed when an item was being dropped or dragged over the TreeView.
'''              Ole32's Drag&amp;Drop functionality bypasses the IDropTarget interface and
'''              IDragSource interface that is required for the Drag&amp;Drop operation.
'''              Specifically, it doesn't call them at all.
''' </summary>
<LicenseProvider(GetType(LicenseTypes.ControlLicenseProvider))> _
Public Class TVDragWrapper
    Implements ShellDll.IDropTarget, IDisposable


    ' Internal data
    Private m_cTV As System.Windows.Forms.Control
    Private m_iDragIndex As Integer
    Private m_iDropIndex As Integer
    Private m_hWndTV As IntPtr

    Private m_cDropIDropTarget As ShellDll.IDropTarget

    Private m_IDropTarget As Object 'currentDropTarget
    Private m_cDragDropData As ArrayList
    Private m_DataObject As CProcDataObject
    Public Event ShDragEnter(ByVal pDataObject As CShDataObject, ByVal grfKeyState As Integer, ByVal pdwEffect As MK)
    Public Event ShDragOver(ByVal grfKeyState As Integer, ByVal pt As POINT, ByRef pdwEffect As MK)
    Public Event ShDragLeave()
    Public Event ShDragDrop(ByVal pDataObject As CShDataObject, ByVal grfKeyState As Integer, ByVal pt As POINT, ByRef pdwEffect As MK)
    ''' <summary>
    ''' Dispose uses this flag to decide whether RevokeDragDrop has to be called.
    ''' </summary>
    Private m_bRegOle As Boolean = True

    Shared Sub New()
        LicenseManager.Validate(GetType(TVDragWrapper))
    End Sub

    ''' <summary>
    ''' Ole32's call that takes a window off the drop targets; it returns 0 (S_OK) on success.
    ''' </summary>
    Private Declare Function RevokeDragDrop Lib "ole32.dll" (ByVal hwnd As IntPtr) As Integer

    ' Constructor
    Public Sub New(ByVal cTV As TreeView)

        m_cDragDropData = New ArrayList
        ' The flag starts False, so Dispose takes the no-revoke branch unless registration sets
        ' it.
        m_bRegOle = False
        InitializeDropTarget()

        m_cTV = cTV
        ' Reading Handle forces the window to be created. The value is kept so that Dispose can
        ' revoke against it after the control is gone.
        m_hWndTV = cTV.Handle

        ' Ensure we UnRegister ourselves before exit.
        AddHandler m_cTV.Disposed, AddressOf Dispose

    End Sub

    Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)

        ' We must release our COM-object before exit.
        If (m_bRegOle) Then
            ' RevokeDragDrop returns 0 (S_OK) on success. Only then are the Disposed handler and
            ' the control reference dropped.
            If (RevokeDragDrop(m_hWndTV) = 0) Then
                GC.SuppressFinalize(Me)
                RemoveHandler m_cTV.Disposed, AddressOf Dispose
                m_cTV = Nothing
            End If
        Else
            If (disposing) Then
                GC.Collect()
            End If
            GC.SuppressFinalize(Me)
            RemoveHandler m_cTV.Disposed, AddressOf Dispose
            m_cTV = Nothing
        End If

    End Sub

    ''' <summary>
    ''' Besides explicit calls, this runs from the tree view's Disposed event, which is wired up in
    ''' the constructor.
    ''' </summary>
    Public Overloads Sub Dispose() Implements IDisposable.Dispose

        ' We must release our COM-object before exit.
        If (m_bRegOle) Then
            If (RevokeDragDrop(m_hWndTV) = 0) Then
                GC.SuppressFinalize(Me)
                RemoveHandler m_cTV.Disposed, AddressOf Dispose
                m_cTV = Nothing
            End If
        Else
            GC.Collect()
            GC.SuppressFinalize(Me)
            If m_cTV IsNot Nothing Then RemoveHandler m_cTV.Disposed, AddressOf Dispose
            m_cTV = Nothing
        End If

    End Sub

    Private Sub InitializeDropTarget()

    End Sub

    ''' <summary>
    ''' Returning 0 (S_OK) reports success to OLE. pdwEffect is left as passed in.
    ''' </summary>
    Public Function DragEnter(ByVal pDataObj As IntPtr, ByVal grfKeyState As Integer, ByVal pt As POINT, ByRef pdwEffect As Integer) As Integer Implements ShellDll.IDropTarget.DragEnter

        Return 0

    End Function

    Public Function DragOver(ByVal grfKeyState As Integer, ByVal pt As POINT, ByRef pdwEffect As Integer) As Integer Implements ShellDll.IDropTarget.DragOver

        Return 0

    End Function

    Public Function DragLeave() As Integer Implements ShellDll.IDropTarget.DragLeave

        Return 0

    End Function

    Public Function DragDrop(ByVal pDataObj As IntPtr, ByVal grfKeyState As Integer, ByVal pt As POINT, ByRef pdwEffect As Integer) As Integer Implements ShellDll.IDropTarget.DragDrop

        Return 0

    End Function

End Class
