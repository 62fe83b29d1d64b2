' Hands shared small and large image list handles to ListView and TreeView controls by sending the
' native set-image-list messages to each control's window handle. The handles sit in shared fields
' that start as IntPtr.Zero and are read only through the hSmallImageList and hLargeImageList
' properties, so each setter passes whatever those fields hold at the moment it is called.
Imports System.Threading

Imports ShellDll

Namespace EnhControls

    Public Class SystemImageListManager

        Private Const [LVM_FIRST] As Int32 = &H1000
        ''' <summary>
        ''' List-view messages are numbered from LVM_FIRST, so this is &amp;H1000 + 3 = &amp;H1003.
        ''' </summary>
        Private Const [LVM_SETIMAGELIST] As Int32 = LVM_FIRST + 3
        Private Const [LVSIL_NORMAL] As Int32 = 0
        ''' <summary>
        ''' These slot values go in wParam and pick which of the list view's image lists is
        ''' replaced.
        ''' </summary>
        Private Const [LVSIL_SMALL] As Int32 = 1
        Private Const [LVSIL_STATE] As Int32 = 2
        Private Const [TV_FIRST] As Int32 = &H1100
        ''' <summary>
        ''' Tree-view messages are numbered from TV_FIRST, so this is &amp;H1100 + 9 = &amp;H1109.
        ''' </summary>
        Private Const [TVM_SETIMAGELIST] As Int32 = TV_FIRST + 9
        Private Const [TVSIL_NORMAL] As Int32 = 0
        Private Const [TVSIL_STATE] As Int32 = 2

        ''' <summary>
        ''' In the shown code this flag is set only by OnIconsChange and is never reset.
        ''' </summary>
        Private Shared [bIconsChanged] As Boolean = False
        Private Shared [hIlSys16] As IntPtr = IntPtr.Zero
        Private Shared [hIlSys32] As IntPtr = IntPtr.Zero

        ' The list of available icons
        Private Shared [Icons] As New Hashtable(128)

        Private Shared [mtx] As New Mutex()
        Private Shared [uCount] As Int32
        Private Shared [uUsedImgIndex] As Int32

        Private Shared Sub OnIconsChange()
            bIconsChanged = True
        End Sub

        Public Shared ReadOnly Property [hSmallImageList]() As System.IntPtr
            Get
                Return hIlSys16
            End Get
        End Property
        Public Shared ReadOnly Property [hLargeImageList]() As System.IntPtr
            Get
                Return hIlSys32
            End Get
        End Property

        ''' <summary>
        ''' Size 16x16
        ''' </summary>
        ''' <param name="i"></param>
        ''' <returns></returns>
        Public Shared Function [GetIconIndex](ByRef [i] As CShItem, Optional ByVal [bOpen] As Boolean = False, Optional ByVal Small As Boolean = False) As Int32
        End Function

        ''' <summary>
        ''' Size 16x16
        ''' </summary>
        ''' <param name="iIndex"></param>
        ''' <param name="bOpen"></param>
        ''' <returns></returns>
        Public Shared Function [GetIcon](ByVal [iIndex] As Int32, Optional ByVal [bOpen] As Boolean = False) As System.Drawing.Icon
        End Function


        ' Assign the system icon image list to a ListView
        Public Shared Sub [SetListViewImageList](ByVal [lvw] As System.Windows.Forms.ListView, ByVal [bLarge] As Boolean, ByVal [Small] As Boolean)
            ' bLarge and Small are checked independently, so one call can set both lists, either
            ' one, or neither; LargeIcon view draws from the normal list, while the other views
            ' use the small one.
            If bLarge Then
                ShellDll.Shell32.SendMessage(lvw.Handle, _
                                          LVM_SETIMAGELIST, _
                                          LVSIL_NORMAL, _
                                          [hLargeImageList])
            End If
            If Small Then
                ' Reading lvw.Handle creates the control's window if it does not exist yet.
                ShellDll.Shell32.SendMessage(lvw.Handle, _
                                          LVM_SETIMAGELIST, _
                                          LVSIL_SMALL, _
                                          [hSmallImageList])
            End If
        End Sub

        ' Assign the system icon image list to a treeView
        Public Shared Sub [SetTreeViewImageList](ByVal [trwView] As System.Windows.Forms.TreeView, ByVal [Small] As Boolean)
            ' The tree gets the small list in its normal slot; nothing is sent when Small is
            ' False.
            If Small Then
                ShellDll.Shell32.SendMessage(trwView.Handle, TVM_SETIMAGELIST, TVSIL_NORMAL, [hSmallImageList])
            End If
        End Sub

    End Class
End Namespace
