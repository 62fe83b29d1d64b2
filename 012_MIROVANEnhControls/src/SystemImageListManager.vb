Imports System.Collections
Imports System.Threading
Imports System.ComponentModel
Imports System.Runtime.CompilerServices
Imports System.Runtime.InteropServices

''' <summary>
''' All members are Shared. The image list handles are fetched once and kept for the life of the
''' process.
''' </summary>
<LicenseProvider(GetType(LicenseTypes.ControlLicenseProvider))> _
Public Class SystemImageListManager
    ' This creates two new Imagelist for use with ListViews.
    ' They are created by getting, and invoking, the Assigned
    ' ImageList call to the handle of the respective ImageList.
    ' smallImageListHandle is the SmallIcon listImages (16x16)
    ' largeImageListHandle is the LargeIcon listImages (32x32)
#Region "Private Declarations"
    ''' <summary>
    ''' LVM_SETIMAGELIST works out to &amp;H1000 + 3 = &amp;H1003, and TVM_SETIMAGELIST to
    ''' &amp;H1100 + 9 = &amp;H1109.
    ''' </summary>
    Private Const LVM_FIRST As Integer = &H1000
    Private Const LVM_SETIMAGELIST As Integer = LVM_FIRST + 3
    Private Const LVSIL_NORMAL As Integer = 0
    Private Const LVSIL_SMALL As Integer = 1
    Private Const LVSIL_STATE As Integer = 2
    Private Const TV_FIRST As Integer = &H1100
    Private Const TVM_SETIMAGELIST As Integer = TV_FIRST + 9
    Private Const TVSIL_NORMAL As Integer = 0
    Private Const TVSIL_STATE As Integer = 2
    Private Const SHGFI_SYSICONINDEX As Integer = &H4000
    Private Const SHGFI_PIDL As Integer = &H8
    ''' <summary>
    ''' SHGFI_LARGEICON is zero, so leaving out SHGFI_SMALLICON is what selects the large icon.
    ''' </summary>
    Private Const SHGFI_LARGEICON As Integer = &H0 '32*32
    Private Const SHGFI_SMALLICON As Integer = &H1 '16*16
    Private Const SHGFI_OPENICON As Integer = &H2 '16*16
    ''' <summary>
    ''' Once this is True, CreateImageList returns at once, so the handles are queried only one
    ''' time.
    ''' </summary>
    Private Shared isInitialized As Boolean
    Private Shared smallImageListHandle As IntPtr
    Private Shared largeImageListHandle As IntPtr
    Private Shared iconTable As Hashtable
    Private Shared imageListMutex As Mutex
    Private Shared smallIconCount As Int32
    Private Shared largeIconCount As Int32
#End Region

    Shared Sub New()
        LicenseManager.Validate(GetType(SystemImageListManager))
        SystemImageListManager.isInitialized = False
        SystemImageListManager.smallImageListHandle = IntPtr.Zero
        SystemImageListManager.largeImageListHandle = IntPtr.Zero
        SystemImageListManager.iconTable = New Hashtable(128)
        SystemImageListManager.imageListMutex = New Mutex
    End Sub

    ''' <summary>
    ''' Reading either handle first calls CreateImageList, so callers never have to initialise the
    ''' class themselves.
    ''' </summary>
    Public Shared ReadOnly Property hSmallImageList() As IntPtr
        Get
            SystemImageListManager.CreateImageList()
            Return SystemImageListManager.smallImageListHandle
        End Get
    End Property

    Public Shared ReadOnly Property hLargeImageList() As IntPtr
        Get
            SystemImageListManager.CreateImageList()
            Return SystemImageListManager.largeImageListHandle
        End Get
    End Property

    ''' <summary>
    ''' Get IconIndex
    ''' Description: Retrieve the index of the icon for a given Shtem or Network Item
    ''' </summary>
    Public Shared Function GetIconIndex(ByRef item As CShItem, Optional ByVal bOpenIcon As Boolean = False, Optional ByVal bSmall As Boolean = False) As Integer

        ' Only the small handle is tested, because CreateImageList always fills both handles
        ' together.
        If SystemImageListManager.smallImageListHandle.Equals((IntPtr.Zero)) Then SystemImageListManager.CreateImageList()
        Dim shi As SHFILEINFO
        Dim sFlag As UInteger
        ' With SHGFI_PIDL the path argument is a PIDL, and SHGFI_SYSICONINDEX puts the system
        ' image list index in iIcon. For example, an open small icon uses &H4000 Or &H8 Or &H2 Or
        ' &H1 = &H400B.
        sFlag = (SHGFI_SYSICONINDEX) Or (SHGFI_PIDL)
        If bOpenIcon Then sFlag = (sFlag Or SHGFI_OPENICON)
        If bSmall Then sFlag = (sFlag Or SHGFI_SMALLICON)
        ' Only shi.iIcon is used. The returned handle is ignored here.
        SHGetFileInfo(item.PIDL, 0UI, shi, CUInt(System.Runtime.InteropServices.Marshal.SizeOf(shi)), sFlag)
        Return shi.iIcon

    End Function

    Public Shared Function GetIcon(ByVal index As Integer, Optional ByVal bSmall As Boolean = False) As Icon

        If SystemImageListManager.smallImageListHandle.Equals((IntPtr.Zero)) Then SystemImageListManager.CreateImageList()
        Dim handle As IntPtr
        If bSmall Then
            handle = SystemImageListManager.smallImageListHandle
        Else
            handle = SystemImageListManager.largeImageListHandle
        End If
        ' Icon.FromHandle does not take ownership of the handle, so the returned Icon is a copy
        ' that owns its own handle, and the handle made by ImageList_GetIcon is destroyed here.
        Dim hIcon As IntPtr = ImageList_GetIcon(handle, index, 0)
        Dim imageList As Icon = DirectCast(Icon.FromHandle(hIcon).Clone(), Icon)
        DestroyIcon(hIcon)
        Return imageList

    End Function

    ''' <summary>
    ''' CreateImageList
    ''' Description: Creates the small and large ImageList's to use for your application
    ''' </summary>
    Private Shared Sub CreateImageList()
        ' This creates two new Imagelist for use with ListViews.
        ' They are created by getting, and invoking, the Assigned
        ' ImageList call to the handle of the respective ImageList.
        ' smallImageListHandle is the SmallIcon listImages (16x16)
        ' largeImageListHandle is the LargeIcon listImages (32x32)
        If (SystemImageListManager.isInitialized = True) Then Exit Sub
        If (SystemImageListManager.iconTable Is Nothing) Then SystemImageListManager.iconTable = New Hashtable(128)
        If (SystemImageListManager.imageListMutex Is Nothing) Then SystemImageListManager.imageListMutex = New Mutex
        ' Both handles and the flag are set while the mutex is held.
        SystemImageListManager.imageListMutex.WaitOne()
        Dim sfi As New SHFILEINFO
        ' A Nothing path with SHGFI_SYSICONINDEX returns the handle of the system image list
        ' itself. Small and large need one call each.
        SystemImageListManager.smallImageListHandle = SHGetFileInfo(Nothing, 0, sfi, System.Runtime.InteropServices.Marshal.SizeOf(sfi), SHGFI_SMALLICON Or SHGFI_SYSICONINDEX)
        SystemImageListManager.largeImageListHandle = SHGetFileInfo(Nothing, 0, sfi, System.Runtime.InteropServices.Marshal.SizeOf(sfi), SHGFI_LARGEICON Or SHGFI_SYSICONINDEX)
        SystemImageListManager.isInitialized = True
        SystemImageListManager.imageListMutex.ReleaseMutex()

    End Sub

    ''' <summary>
    ''' SetListViewImageList
    ''' Description: Sets a listView Control with the appropriate Image lists
    ''' Use: ex.
    '''     SetListViewImageList(Me.LstViewLibrary, True, True)
    ''' </summary>
    Public Shared Sub SetListViewImageList(ByVal ctl As ListView, ByVal bLarge As Boolean, ByVal bSmall As Boolean)

        If (bLarge) Then
            ' The large list becomes the normal (icon view) list, and the small list serves the
            ' small, list and details views.
            SendMessage(ctl.Handle, LVM_SETIMAGELIST, LVSIL_NORMAL, SystemImageListManager.hLargeImageList)
        End If
        If (bSmall) Then
            SendMessage(ctl.Handle, LVM_SETIMAGELIST, LVSIL_SMALL, SystemImageListManager.hSmallImageList)
        End If

    End Sub

    ''' <summary>
    ''' SetTreeViewImageList
    ''' Description: Sets a treeView Control with the appropriate ImageList.(Small Icons)
    ''' Use: ex.
    '''    SetTreeViewImageList(Me.tvDir, False)
    ''' </summary>
    Public Shared Sub SetTreeViewImageList(ByVal ctl As TreeView, ByVal bLarge As Boolean)

        ' Tree views always get the small list, whatever bLarge is. wParam 0 is TVSIL_NORMAL.
        SendMessage(ctl.Handle, TVM_SETIMAGELIST, 0, SystemImageListManager.hSmallImageList)

    End Sub

#Region " API "
    '0x0000, //     Large icon
    '0x0001, // LVSIL_SMALL  Small icon
    '0x0002, //     State image
    ' This is an I/O parameter for SHGetFileInfo().
    ' On output the returned handle becomes the image list handle.
    ' To draw the image to a control you follow these steps:
    ' get the Icon Index from SHGetFileInfo(), get the icon handle from the 
    ' current ImageList, use ImageList_Draw() to draw the icon to 
    ' your control. The image list will be large or small depending
    ' upon what you pass to SHGetFileInfo via the uFlags parameter.
    <StructLayout(LayoutKind.Sequential)> _
    Private Structure SHFILEINFO
        ''' <summary>
        ''' The field order and the 260 and 80 char sizes must match the native SHFILEINFO layout,
        ''' or iIcon is read from the wrong offset.
        ''' </summary>
        Public hIcon As IntPtr
        Public iIcon As Integer
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=260)> _
        Public szDisplayName As Char()
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=80)> _
        Public szTypeName As Char()
    End Structure

    <DllImport("user32.dll")> _
    Private Shared Function DestroyIcon(ByVal hIcon As IntPtr) As Boolean

    End Function

    <DllImport("comctl32")> _
    Private Shared Function ImageList_GetIcon(ByVal himl As IntPtr, _
                    ByVal i As Integer, ByVal flags As Integer) As IntPtr

    End Function

    ''' <summary>
    ''' This overload takes a file path string. The IntPtr overload below is used with SHGFI_PIDL.
    ''' </summary>
    <DllImport("shell32.dll")> _
    Private Shared Function SHGetFileInfo(ByVal pszPath As String, _
                ByVal dwFileAttributes As Int32, ByRef psfi As SHFILEINFO, _
                ByVal cbSizeFileInfo As Int32, ByVal uFlags As Int32) As IntPtr

    End Function

    <DllImport("shell32.dll")> _
    Private Shared Function SHGetFileInfo(ByVal pszPath As IntPtr, _
                                          ByVal dwFileAttributes As UInteger, _
                                          ByRef psfi As SHFILEINFO, _
                                          cbSizeFileInfo As UInteger, _
                                          ByVal uFlags As UInteger) As IntPtr

    End Function

    ''' <summary>
    ''' lParam carries the image list handle for the SET*IMAGELIST messages.
    ''' </summary>
    <DllImport("user32.dll", CharSet:=CharSet.Auto)> _
    Private Shared Function SendMessage(ByVal hWnd As IntPtr, ByVal msg As Int32, ByVal wParam As Int32, ByVal lParam As IntPtr) As IntPtr

    End Function
#End Region

End Class
