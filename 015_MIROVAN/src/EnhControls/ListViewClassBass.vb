' Wraps a Windows Forms ListView in a control that adds a list context menu, row moving, text and
' CSV export and copy, and a loading button that stands in for the list while it fills.
' SetupListView, reached through InitProperties, must run first: it creates the list, the button
' and every menu item, and assigning the WithEvents fields routes their events to the handlers
' here. Most properties pass straight to the inner list. The menu and key handlers call the public
' methods, and list events are raised again as this control's own events carrying row indexes.
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices.Marshal
Imports MIROVAN.ListViewSort

Namespace EnhControls
Public Class ListViewClassBass
    Inherits ControlClassBase

    ''' <summary>
    ''' Shown in the list's place while it loads. IsLoading reads and sets its visibility, ShowList
    ''' swaps it for the list, and SetIsLoading compares its colours and background image with the
    ''' list's.
    ''' </summary>
    Protected WithEvents lblLoading As System.Windows.Forms.Button
    ''' <summary>
    ''' The inner list that every property and method works on. Because the field is WithEvents,
    ''' assigning another ListView to it moves the Handles handlers below onto that list.
    ''' </summary>
    Protected WithEvents lsvItems As System.Windows.Forms.ListView

    ''' <summary>
    ''' Built in SetupListView from the items below. The list shows it when the control has no
    ''' ContextMenu or ContextMenuStrip of its own.
    ''' </summary>
    Private cmnuList As MIROVAN.FlatStyle.ContextMenuClass
    Private mnuCut As MIROVAN.FlatStyle.MyMenuItem
    Private mnuPaste As MIROVAN.FlatStyle.MyMenuItem
    ''' <summary>
    ''' The WithEvents items are the ones mnuList_Click handles. mnuDelete and mnuAddFile are
    ''' declared without it and are clicked through PerformClick in lsvItems_KeyDown.
    ''' </summary>
    Private WithEvents mnuCopySpace As MIROVAN.FlatStyle.MyMenuItem
    Private WithEvents mnuCopyCommas As MIROVAN.FlatStyle.MyMenuItem
    Private WithEvents mnuClear As MIROVAN.FlatStyle.MyMenuItem
    Private mnuDelete As MIROVAN.FlatStyle.MyMenuItem
    Private mnuSort As MIROVAN.FlatStyle.MyMenuItem
    Private WithEvents mnuSortAZ As MIROVAN.FlatStyle.MyMenuItem
    Private WithEvents mnuSortZA As MIROVAN.FlatStyle.MyMenuItem
    Private mnuSortCustom As MIROVAN.FlatStyle.MyMenuItem
    Private mnuExport As MIROVAN.FlatStyle.MyMenuItem
    Private WithEvents mnuExportTXT As MIROVAN.FlatStyle.MyMenuItem
    Private WithEvents mnuExportCSV As MIROVAN.FlatStyle.MyMenuItem
    Private mnuSelect As MIROVAN.FlatStyle.MyMenuItem
    Private WithEvents mnuSelectFirst As MIROVAN.FlatStyle.MyMenuItem
    Private WithEvents mnuSelectAll As MIROVAN.FlatStyle.MyMenuItem
    Private mnuOpenFolder As MIROVAN.FlatStyle.MyMenuItem
    Private mnuOpenFile As MIROVAN.FlatStyle.MyMenuItem
    Private WithEvents mnuInvertSelection As MIROVAN.FlatStyle.MyMenuItem
    Private mnuMove As MIROVAN.FlatStyle.MyMenuItem
    Private WithEvents mnuMoveUp As MIROVAN.FlatStyle.MyMenuItem
    Private WithEvents mnuMoveDown As MIROVAN.FlatStyle.MyMenuItem
    Private WithEvents mnuMoveTop As MIROVAN.FlatStyle.MyMenuItem
    Private WithEvents mnuMoveBottom As MIROVAN.FlatStyle.MyMenuItem
    Private mnuAddSubItem As MIROVAN.FlatStyle.MyMenuItem
    Private mnuOpenLink As MIROVAN.FlatStyle.MyMenuItem
    Private mnuPlayMedia As MIROVAN.FlatStyle.MyMenuItem
    Private mnuEdit As MIROVAN.FlatStyle.MyMenuItem
    Private mnuAddFolder As MIROVAN.FlatStyle.MyMenuItem
    Private mnuAddFile As MIROVAN.FlatStyle.MyMenuItem
    Private mnuAddLink As MIROVAN.FlatStyle.MyMenuItem
    Private mnuAddMedia As MIROVAN.FlatStyle.MyMenuItem
    Private mnuMerge As MIROVAN.FlatStyle.MyMenuItem
    Private mnuSaveMerge As MIROVAN.FlatStyle.MyMenuItem
    Private mnuCombine As MIROVAN.FlatStyle.MyMenuItem
    Private mnuDivide As MIROVAN.FlatStyle.MyMenuItem
    Private mnuLoadFile As MIROVAN.FlatStyle.MyMenuItem
    Private mnuSaveFile As MIROVAN.FlatStyle.MyMenuItem
    Private mnuSelectAllFirstSub As MIROVAN.FlatStyle.MyMenuItem
    Private mnuAddSuffix As MIROVAN.FlatStyle.MyMenuItem
    Private mnuRemoveSuffix As MIROVAN.FlatStyle.MyMenuItem
    Private mnuFixSpacing As MIROVAN.FlatStyle.MyMenuItem

    ''' <summary>
    ''' Built when a column is clicked that was not the last one clicked; Nothing until the first click.
    ''' </summary>
    Private columnSorter As ListComparer

    'this column header is used by the right click code and also the FSBrowser control.
    Private sortColumn As ColumnHeader

    ''Leave the color one more stable than the other. The one changed by the user should be
    ''the one changed. The one defined by me, should not change. The problem is the change from one
    ''View to another.
    Private foreColorChanged As Boolean 'keep track if a color is user changed
    Private backColorChanged As Boolean 'keep track if a color is user changed (backcolor)


#Region "Drawing SubItems"

    Const WindowBackground = -2147483643
    Const StateNone As Short = 0

    Public CheckedSubItem As Char = "ü"c 'Getchar(251)
    Public UnCheckedSubItem As Char = "q"c

#End Region

#Region "Variables"

    Private userForeColor As Color
    Private userBackColor As Color
    Private isDragging As Boolean

#End Region


#Region "Events"

    Public Event ListPictureChange(ByVal Picture As Drawing.Image)
    Public Event ListBackColorChange(ByVal NewColor As Drawing.Color)
    Public Event ListForeColorChange(ByVal NewColor As Drawing.Color)
    Public Event ViewChange(ByVal View As System.Windows.Forms.View)

    Public Event CancelLoad()
    ''' <summary>
    ''' ItemActivate, ItemCheck, ItemChecked and SelectedIndexChanged carry a row index instead of
    ''' the item. SelectedIndexChanged gets -1 when nothing is selected.
    ''' </summary>
    Public Event ItemActivate(ByVal ID As Integer)
    Public Event ItemCheck(ByVal ID As Integer)
    Public Event ItemChecked(ByVal ID As Integer)
    Public Event SelectedIndexChanged(ByVal ID As Integer)

    ''' <summary>
    ''' Raised from the list's owner-draw handlers, which WinForms calls only while the list's
    ''' OwnerDraw is on. DrawColumnHeader passes the header bounds as x, y, w and h, with a cell of
    ''' Row 0 and the column index.
    ''' </summary>
    Public Event DrawSubItem(ByVal _Item As ListViewItem, ByVal _SubItem As ListViewItem.ListViewSubItem, ByVal State As ListViewItemStates)
    Public Event DrawColumnHeader(ByVal g As Graphics, ByVal x As Integer, ByVal y As Integer, ByVal w As Integer, ByVal h As Integer, ByVal txt As String, ByVal Cell As ListCell)

#End Region


#Region "Basic Properties"

    Public Property IsLoading() As Boolean
        Get
            ' Reads the button's Visible, so ShowList, which hides the button, also ends the
            ' loading state.
            Return lblLoading.Visible
        End Get
        Set(ByVal Value As Boolean)
            lblLoading.Visible = Value
        End Set
    End Property

    Public Property SortingDisabled() As Boolean
        Get
            ' True when the context menu holds no Sort entry. The setter puts the entry back just
            ' before the Remove entry, or hides and disposes it.
            Return cmnuList.Items(mnuSort) Is Nothing
        End Get
        Set(ByVal Value As Boolean)
            ' Any error while changing the menu is swallowed, so the setter stops at the failing
            ' step without telling the caller.
            Try
                If cmnuList.Items(mnuSort) Is Nothing Then
                    If Value = False Then
                        cmnuList.InsertItem(mnuSort, mnuDelete.Index)
                    End If
                ElseIf Value Then
                    cmnuList.Items(mnuSort).Visible = False
                    cmnuList.Items(mnuSort).Dispose()
                End If
            Catch
            End Try
        End Set
    End Property


    Public ReadOnly Property ItemSelected() As Boolean
        Get
            Return lsvItems.SelectedItems.Count > 0
        End Get
    End Property

    Public ReadOnly Property HasItems() As Boolean
        Get
            Return Not lsvItems.Items Is Nothing
        End Get
    End Property

    Public ReadOnly Property HasSelection() As Boolean
        Get
            Return Not lsvItems.SelectedItems Is Nothing AndAlso lsvItems.SelectedItems.Count > 0
        End Get
    End Property

    Public ReadOnly Property HasChecked() As Boolean
        Get
            Return Not lsvItems.CheckedItems Is Nothing AndAlso lsvItems.CheckedItems.Count > 0
        End Get
    End Property

    Public ReadOnly Property SelectedItem() As ListViewItem
        Get
            ' No selection yields Nothing, and SelectedID, SelectedKey and SelectedText turn that
            ' into -1 or an empty string.
            If Not ItemSelected OrElse lsvItems.SelectedItems.Count = 0 Then Return Nothing
            Return lsvItems.SelectedItems(0)
        End Get
    End Property

    Public ReadOnly Property SelectedID() As Integer
        Get
            Dim _listViewItem As ListViewItem = SelectedItem
            If _listViewItem IsNot Nothing Then
                Return _listViewItem.Index
            End If
            Return -1
        End Get
    End Property

    Public ReadOnly Property SelectedKey() As String
        Get
            Dim _listViewItem As ListViewItem = SelectedItem
            If _listViewItem IsNot Nothing Then
                Return _listViewItem.Name
            End If
            Return ""
        End Get
    End Property

    Public ReadOnly Property SelectedText() As String
        Get
            Dim _listViewItem As ListViewItem = SelectedItem
            If _listViewItem IsNot Nothing Then
                Return _listViewItem.Text
            End If
            Return ""
        End Get
    End Property

    Public ReadOnly Property ListCount() As Integer
        Get
            Return lsvItems.Items.Count
        End Get
    End Property

#End Region


#Region "Basic Methods"

    Public Function AnyItemChecked() As Boolean
        Return (ItemsCheckedCount() > 0)
    End Function

    Public Function ItemsCheckedCount() As Integer
        Dim n As Integer = 0
        ' Counts by walking every row and reading Checked, not by using CheckedItems.
        If HasItems() Then
            Dim i As Integer
            For i = 0 To ListCount - 1
                If lsvItems.Items.Item(i).Checked Then n += 1
            Next i
        End If
        Return n
    End Function

    Public Sub CheckListItems(Optional ByVal Checked As Boolean = True)
        Dim i As Integer = 0
        If HasItems() Then
            For i = 0 To lsvItems.Items.Count - 1
                lsvItems.Items.Item(i).Checked = Checked
            Next
        End If
    End Sub

    Public Sub ClearSelection()
        If HasItems() Then
            Dim i As Integer
            For i = 0 To ListCount - 1
                lsvItems.Items.Item(i).Selected = False
            Next i
        End If
    End Sub

    Public Sub BoldListItems(Optional ByVal Bold As Boolean = True)
        Dim i As Integer
        For i = 0 To ListCount - 1
            lsvItems.Items.Item(i).BackColor = Color.Transparent
            ' CInt(True) is -1, whose bits keep FontStyle.Bold, and CInt(False) is 0, which gives
            ' FontStyle.Regular. Each row gets a new Font built from the control's font.
            lsvItems.Items.Item(i).Font = New Font(Font, FontStyle.Bold And CInt(Bold))
        Next i
    End Sub

    Public Property SelectedIndex() As Integer
        Get
            ' When several rows are selected, only the first selected index is reported.
            If lsvItems.SelectedIndices.Count = 0 Then Return -1
            Return lsvItems.SelectedIndices(0)
        End Get
        Set(ByVal Value As Integer)
            ' An empty list ignores the request. An index at or past the count is written to the
            ' debug output and throws.
            If (lsvItems.Items.Count = 0) Then Exit Property
            If (Value >= lsvItems.Items.Count) Then
                Debug.Print("list box count=" & lsvItems.Items.Count & ".  Requested selectedindex=" & Value)
                Throw New System.IO.FileNotFoundException("listboxplus.selectedindex set to invalid index", "<listbox>")
            End If
            ' The item becomes the only one selected, and it takes the focus.
            ClearSelection()
            lsvItems.Items(Value).Selected = True
            lsvItems.Items(Value).Focused = True
        End Set
    End Property

    Private m_ColumnAutoResizeStyle As ColumnHeaderAutoResizeStyle = ColumnHeaderAutoResizeStyle.None

    ''' <summary>
    ''' How the columns fit themselves to what AppendListViewItem adds (None leaves their widths).
    ''' </summary>
    Public Property ColumnAutoResizeStyle() As ColumnHeaderAutoResizeStyle
        Get
            Return m_ColumnAutoResizeStyle
        End Get
        Set(ByVal Value As ColumnHeaderAutoResizeStyle)
            m_ColumnAutoResizeStyle = Value
        End Set
    End Property

    Private m_ItemsSmallImageIndexKey As String

    ''' <summary>
    ''' The image key that the list's rows show; setting it gives it to every row in the list.
    ''' </summary>
    Public Property ItemsSmallImageIndexKey() As String
        Get
            Return m_ItemsSmallImageIndexKey
        End Get
        Set(ByVal Value As String)
            m_ItemsSmallImageIndexKey = Value
            ' Storing Nothing leaves each row's ImageKey as it was. Rows added later, for example
            ' through AppendListViewItem, are not given the key.
            If Value Is Nothing Then Exit Property
            For Each item As ListViewItem In lsvItems.Items
                item.ImageKey = Value
            Next
        End Set
    End Property

    Public Property HoverSelection() As Boolean
        Get
            Return lsvItems.HoverSelection
        End Get
        Set(ByVal Value As Boolean)
            lsvItems.HoverSelection = Value
        End Set
    End Property

    ''' <summary>
    ''' Sets the list up for rows added by hand (unbound columns): a details view selecting whole
    ''' rows, under the columns it has, or one Name column when it has none.
    ''' </summary>
    Public Sub LoadColumns()
        lsvItems.View = View.Details
        lsvItems.FullRowSelect = True
        ' Width -2 asks the list to size the column to its header text.
        If lsvItems.Columns.Count = 0 Then lsvItems.Columns.Add("Name", -2, HorizontalAlignment.Left)
    End Sub

    ''' <summary>
    ''' Empties the list's rows, before it is set up again.
    ''' </summary>
    Public Sub ClearEvents()
        lsvItems.Items.Clear()
    End Sub

    ''' <summary>
    ''' Adds a row of the given cell texts (the first is the item's text) and fits the columns as
    ''' ColumnAutoResizeStyle says.
    ''' </summary>
    Public Function AppendListViewItem(ByVal cells As String()) As ListViewItem
        Dim item As ListViewItem = lsvItems.Items.Add(New ListViewItem(cells))
        ' The resize runs after each added row. With any style other than None, adding many rows
        ' refits the columns once per row.
        If m_ColumnAutoResizeStyle <> ColumnHeaderAutoResizeStyle.None Then lsvItems.AutoResizeColumns(m_ColumnAutoResizeStyle)
        Return item
    End Function

    Public Property UseCompatibleStateImageBehavior() As Boolean
        Get
            Return lsvItems.UseCompatibleStateImageBehavior
        End Get
        Set(ByVal Value As Boolean)
            lsvItems.UseCompatibleStateImageBehavior = Value
        End Set
    End Property

#End Region


#Region "ListView Stuff"

    Public Property Activation() As ItemActivation
        Get
            Return lsvItems.Activation
        End Get
        Set(ByVal Value As ItemActivation)
            lsvItems.Activation = Value
        End Set
    End Property

    Public Property MultiSelect() As Boolean
        Get
            Return lsvItems.MultiSelect
        End Get
        Set(ByVal Value As Boolean)
            lsvItems.MultiSelect = Value
        End Set
    End Property

    Public Property FullRowSelect() As Boolean
        Get
            Return lsvItems.FullRowSelect
        End Get
        Set(ByVal Value As Boolean)
            lsvItems.FullRowSelect = Value
        End Set
    End Property

    Public Property HideSelection() As Boolean
        Get
            Return lsvItems.HideSelection
        End Get
        Set(ByVal Value As Boolean)
            lsvItems.HideSelection = Value
        End Set
    End Property

    Public Property CheckBoxes() As Boolean
        Get
            Return lsvItems.CheckBoxes
        End Get
        Set(ByVal Value As Boolean)
            lsvItems.CheckBoxes = Value
        End Set
    End Property

    Public Property AllowColumnReorder() As Boolean
        Get
            Return lsvItems.AllowColumnReorder
        End Get
        Set(ByVal Value As Boolean)
            lsvItems.AllowColumnReorder = Value
        End Set
    End Property

    Public Property GridLines() As Boolean
        Get
            Return lsvItems.GridLines
        End Get
        Set(ByVal Value As Boolean)
            lsvItems.GridLines = Value
        End Set
    End Property

    Public Property LabelEdit() As Boolean
        Get
            Return lsvItems.LabelEdit
        End Get
        Set(ByVal Value As Boolean)
            lsvItems.LabelEdit = Value
        End Set
    End Property

    Public Property ShowItemToolTips() As Boolean
        Get
            Return lsvItems.ShowItemToolTips
        End Get
        Set(ByVal Value As Boolean)
            lsvItems.ShowItemToolTips = Value
        End Set
    End Property

    Public Property TileSize() As Size
        Get
            Return lsvItems.TileSize
        End Get
        Set(ByVal Value As Size)
            lsvItems.TileSize = Value
        End Set
    End Property

    Public Property View() As View
        Get
            Return lsvItems.View
        End Get
        Set(ByVal Value As View)
            lsvItems.View = Value
        End Set
    End Property

    Public Property ListView() As System.Windows.Forms.ListView
        Get
            Return lsvItems
        End Get
        Set(ByVal Value As System.Windows.Forms.ListView)
            ' Nothing keeps the same inner list but empties its rows, columns and image lists. Any
            ' other value replaces the field, and every property and handler here then works on
            ' the new list.
            If Value Is Nothing Then
                lsvItems.Items.Clear()
                lsvItems.Columns.Clear()
                lsvItems.LargeImageList = Nothing
                lsvItems.SmallImageList = Nothing
            Else
                lsvItems = Value
            End If
        End Set
    End Property

    Public Property LargeImageList() As ImageList
        Get
            Return lsvItems.LargeImageList
        End Get
        Set(ByVal Value As ImageList)
            lsvItems.LargeImageList = Value
        End Set
    End Property

    Public Property SmallImageList() As ImageList
        Get
            Return lsvItems.SmallImageList
        End Get
        Set(ByVal Value As ImageList)
            lsvItems.SmallImageList = Value
        End Set
    End Property

    Public Property AutoArrange() As Boolean
        Get
            Return lsvItems.AutoArrange
        End Get
        Set(ByVal Value As Boolean)
            lsvItems.AutoArrange = Value
        End Set
    End Property

    Public Property Sorting() As SortOrder
        Get
            Return lsvItems.Sorting
        End Get
        Set(ByVal Value As SortOrder)
            lsvItems.Sorting = Value
        End Set
    End Property

    Public Property ListViewItemSorter() As IComparer
        Get
            Return lsvItems.ListViewItemSorter
        End Get
        Set(ByVal Value As IComparer)
            lsvItems.ListViewItemSorter = Value
        End Set
    End Property

    Public ReadOnly Property TopItem() As ListViewItem
        Get
            Return lsvItems.TopItem
        End Get
    End Property

    Public Function GetItemRect(ByVal index As Integer) As Rectangle
        Return lsvItems.GetItemRect(index)
    End Function

    Public ReadOnly Property Columns() As System.Windows.Forms.ListView.ColumnHeaderCollection
        Get
            Return lsvItems.Columns
        End Get
    End Property

    Public ReadOnly Property Items() As System.Windows.Forms.ListView.ListViewItemCollection
        Get
            Return lsvItems.Items
        End Get
    End Property

    Public ReadOnly Property SelectedItems() As System.Windows.Forms.ListView.SelectedListViewItemCollection
        Get
            Return lsvItems.SelectedItems
        End Get
    End Property

    Public ReadOnly Property CheckedItems() As System.Windows.Forms.ListView.CheckedListViewItemCollection
        Get
            Return lsvItems.CheckedItems
        End Get
    End Property

    Public Property ListPicture() As Image
        Get
            ' The button's own image wins unless it is msclsListImage; otherwise the list's image
            ' is returned.
            If Not lblLoading.BackgroundImage Is Nothing AndAlso Not lblLoading.BackgroundImage Is msclsListImage Then Return lblLoading.BackgroundImage
            Return lsvItems.BackgroundImage
        End Get
        Set(ByVal Value As Image)
            ' SetIsLoading shows the list as soon as the two background images differ, so giving
            ' both the same image keeps the button up.
            lsvItems.BackgroundImage = Value
            lblLoading.BackgroundImage = Value
            RaiseEvent ListPictureChange(Value)
        End Set
    End Property

    Public Property ListBackColor() As Color
        Get
            Return lsvItems.BackColor
        End Get
        Set(ByVal Value As Color)
            lsvItems.BackColor = Value
            ' Setting the colour empties the list, so rows must be added again afterwards. The
            ' flag and stored colour are read by SetIsLoading, and the file browser, when present,
            ' takes the same colour.
            lsvItems.Items.Clear() ' change View
            backColorChanged = True
            userBackColor = Value
            If cmdFsBrowser IsNot Nothing Then cmdFsBrowser.BackColor = lsvItems.BackColor
            If lsvItems.SelectedItems.Count Then
                For Each item As ListViewItem In lsvItems.SelectedItems
                    item.Selected = False
                Next
            End If
            RaiseEvent ListBackColorChange(Value)
        End Set
    End Property

    Public Property ListForeColor() As Color
        Get
            Return lsvItems.ForeColor
        End Get
        Set(ByVal Value As Color)
            lsvItems.ForeColor = Value
            ' As with ListBackColor, the rows are cleared and the flag read by SetIsLoading is set
            ' before the change event goes out.
            lsvItems.Items.Clear() ' change View
            foreColorChanged = True
            userForeColor = Value
            If cmdFsBrowser IsNot Nothing Then cmdFsBrowser.ForeColor = lsvItems.ForeColor
            If lsvItems.SelectedItems.Count Then
                For Each item As ListViewItem In lsvItems.SelectedItems
                    item.Selected = False
                Next
            End If
            RaiseEvent ListForeColorChange(Value)
        End Set
    End Property

    Public Property DoubleClickOnReturn() As Boolean
        Get
            ' Stored on the Open menu item. lsvItems_KeyUp reads it only to log whether Return
            ' fired the event.
            Return mnuOpenFile.DoubleClickOnReturn
        End Get
        Set(ByVal Value As Boolean)
            mnuOpenFile.DoubleClickOnReturn = Value
        End Set
    End Property


#End Region

#Region "Methods"

    Public Sub SetListColors()
        ' Stretches the background image on whichever of the button and the list is visible. It
        ' then raises the list's current colours, even while the button is showing.
        If lblLoading.Visible Then
            Dim _BackColor, _ForeColor As Color
            _BackColor = lblLoading.BackColor
            _ForeColor = lblLoading.ForeColor
            lblLoading.BackgroundImageLayout = ImageLayout.Stretch
        Else
            lsvItems.BackgroundImageLayout = ImageLayout.Stretch
            Dim _BackColor, _ForeColor As Color
            _BackColor = lsvItems.BackColor
            _ForeColor = lsvItems.ForeColor
        End If
        RaiseEvent ListBackColorChange(lsvItems.BackColor)
        RaiseEvent ListForeColorChange(lsvItems.ForeColor)
    End Sub


    Public Sub SetIsLoading()
        ' Does nothing once the list is showing. While loading, the list replaces the button as
        ' soon as the colours or the background images stop matching.
        If lblLoading.Visible Then
            ' With foreColorChanged set, differing back colours show the list. Without it, equal
            ' fore colours show the list and set the flag, so later calls take the first branch.
            ' The back colour test below mirrors this with the roles swapped.
            If foreColorChanged AndAlso (lblLoading.BackColor <> lsvItems.BackColor) Then
                ShowList()
            ElseIf lblLoading.ForeColor = lsvItems.ForeColor Then
                ShowList()
                foreColorChanged = True
            End If
            If backColorChanged AndAlso (lblLoading.ForeColor <> lsvItems.ForeColor) Then
                ShowList()
            ElseIf lblLoading.BackColor = lsvItems.BackColor Then
                ShowList()
                backColorChanged = True
            End If
            ' Compares the image objects by reference, not their pixels. ListPicture gives both
            ' the same object.
            If lsvItems.BackgroundImage IsNot lblLoading.BackgroundImage Then ShowList()
            lblLoading.Invalidate()
            ' DoEvents processes the queued window messages, so the invalidated button repaints
            ' before the caller continues.
            Application.DoEvents()
        End If
    End Sub
#End Region

#Region "Do The Colors"

    Private Sub ShowList()
        ' Hiding the button is what IsLoading reads, so the control reports not loading from here
        ' on.
        lblLoading.Visible = False
        lsvItems.Visible = True
    End Sub
#End Region

#Region "Export"

    Public Overridable Sub ExportTXT(Optional ByVal fileName As String = "")
        Dim i As Integer
        Dim _itemName As String
        ' ListCount is converted to Boolean, so an empty list writes nothing. A file name passed
        ' in skips the dialog entirely.
        If HasItems() AndAlso ListCount() Then
            Do While fileName = ""
                Dim _SaveDialog As SaveFileDialog = SAV.NewSaveFileDialog
                _SaveDialog.CreatePrompt = False
                _SaveDialog.OverwritePrompt = True
                _SaveDialog.DefaultExt = ".txt"
                _SaveDialog.Filter = SAV.TextFileList

                ' With a file browser attached, the dialog starts at its path. When
                ' lstForms.IsSupportedFile rejects that path, it starts at a supported name joined
                ' onto it instead. While loading, the bare path is used.
                If Not cmdFsBrowser Is Nothing Then
                    _itemName = cmdFsBrowser.Path
                    _SaveDialog.FileName = cmdFsBrowser.Path
                    If Not lstForms.IsSupportedFile("*" & AddSlash(cmdFsBrowser.Filter), _itemName) Then
                        _itemName = lstForms.GetSupportedFile(cmdFsBrowser.Source)
                        _SaveDialog.FileName = DTPath(cmdFsBrowser.Path, _itemName)
                    End If
                    If lblLoading.Visible AndAlso Not String.IsNullOrEmpty(cmdFsBrowser.Path) Then
                        _SaveDialog.FileName = cmdFsBrowser.Path
                    End If
                End If

                ' Cancel leaves without writing. Otherwise fileName takes _itemName, and the loop
                ' asks again while that is still empty.
                If SAV.ShowDialog(_SaveDialog, _
                        _itemName, _
                        "Export To: " & Me.Text) = DialogResult.Cancel Then Exit Sub
                fileName = _itemName
            Loop

            ' Writes one line per row with the item text only; sub-items are left out.
            ' WriteAllText replaces any existing file.
            Dim j As String = ""
            For i = 0 To ListCount() - 1
                j &= lsvItems.Items.Item(i).Text & vbCrLf
            Next i
            IO.File.WriteAllText(fileName, j)
        End If
    End Sub

    Public Overridable Sub ExportCSV(Optional ByVal fileName As String = "")
        If HasItems() AndAlso ListCount() Then
            Dim i As Integer
            Dim j As String
            Dim _itemName, trailingCommas As String

            Do While fileName = ""
                Dim _SaveDialog As SaveFileDialog = SAV.NewSaveFileDialog
                _SaveDialog.CreatePrompt = False
                _SaveDialog.OverwritePrompt = True
                _SaveDialog.DefaultExt = ".csv"
                _SaveDialog.Filter = SAV.ListFileList

                If Not cmdFsBrowser Is Nothing Then
                    _itemName = cmdFsBrowser.Path
                    _SaveDialog.FileName = cmdFsBrowser.Path
                    ' Same dialog set-up as ExportTXT, with the extra csv argument passed to the
                    ' lstForms lookups.
                    If Not lstForms.IsSupportedFile("*" & AddSlash(cmdFsBrowser.Filter), _itemName, "\\csv") Then
                        _itemName = lstForms.GetSupportedFile(cmdFsBrowser.Source, "\\csv")
                        _SaveDialog.FileName = DTPath(cmdFsBrowser.Path, _itemName)
                    End If
                    If lblLoading.Visible AndAlso Not String.IsNullOrEmpty(cmdFsBrowser.Path) Then
                        _SaveDialog.FileName = cmdFsBrowser.Path
                    End If
                End If

                If SAV.ShowDialog(_SaveDialog, _
                    _itemName, _
                    "Export To: " & Me.Text) = DialogResult.Cancel Then Exit Sub
                fileName = _itemName
            Loop

            'Export as text file
            j = ""
            ' Each line gets the same run of commas, one fewer than the number of rows. With 3
            ' rows, each line is the text followed by two commas.
            trailingCommas = StrDup(ListCount() - 1, ",")
            For i = 0 To ListCount() - 1
                j &= lsvItems.Items.Item(i).Text & trailingCommas & vbCrLf
            Next i
            IO.File.WriteAllText(fileName, j)
        End If
    End Sub

#End Region

#Region "Copy Text"


    ''' <summary>
    ''' Joins item texts with Separator and leaves it off after the last row: rows a, b and c with
    ''' "," give "a,b,c". Returns Nothing when SelectedOnly is set and nothing is selected.
    ''' </summary>
    Public Function GetListText(Optional ByVal Separator As String = ",", Optional ByVal SelectedOnly As Boolean = False) As String
        If HasItems() AndAlso (SelectedOnly = False OrElse HasSelection()) Then
            Dim i, p As Integer
            Dim j, nextSeparator As String
            Dim sb As New System.Text.StringBuilder

            p = ListCount() - 1
            nextSeparator = Separator
            i = -1
            For Each item As ListViewItem In lsvItems.Items
                i += 1
                If SelectedOnly AndAlso Not item.Selected Then Continue For
                j = item.Text
                ' i counts every row, selected or not, so the test compares against the list's
                ' last row.
                If i <> p Then j &= nextSeparator
                sb.Append(j)
            Next
            Return sb.ToString
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' The first row gets ListCount - 1 commas and each following row one fewer, with no line
    ''' breaks between rows: rows a, b and c give "a,,b,c".
    ''' </summary>
    Public Function GetListCSV(Optional ByVal SelectedOnly As Boolean = False) As String
        If HasItems() AndAlso (SelectedOnly = False OrElse HasSelection()) Then
            Dim i, p As Integer
            Dim j, trailingCommas As String
            Dim sb As New System.Text.StringBuilder

            p = ListCount() - 1
            trailingCommas = StrDup(p, ",")
            i = -1
            For Each item As ListViewItem In lsvItems.Items
                i += 1
                ' A skipped row does not shorten the comma run, because Continue For jumps past
                ' the trim.
                If SelectedOnly AndAlso Not item.Selected Then Continue For
                j = item.Text & trailingCommas
                If Len(trailingCommas) > 0 Then trailingCommas = Strings.Left(trailingCommas, Len(trailingCommas) - 1)
                sb.Append(j)
            Next
            Return sb.ToString
        End If
        Return Nothing
    End Function

    Public Sub CopyText(Optional ByVal Separator As String = ",", Optional ByVal SelectedOnly As Boolean = False)
        Dim s As String = GetListText(Separator, SelectedOnly)
        ' VB compares a string with Nothing as with an empty string, so neither a Nothing result
        ' nor an empty text reaches the clipboard.
        If s <> Nothing Then Clipboard.SetText(s, TextDataFormat.Text)
    End Sub


    Public Sub SelectFirst()
        ' Throws on an empty list, which is why the menu handler checks ListCount first. Rows that
        ' were already selected stay selected.
        lsvItems.Items.Item(0).EnsureVisible()
        lsvItems.Items.Item(0).Selected = True
    End Sub

    Public Sub SelectItem(ByVal key As String)
        ' SelectedItems.Clear deselects every row. A key that matches no item's Name then leaves
        ' nothing selected.
        If Not lsvItems.SelectedItems Is Nothing Then
            lsvItems.SelectedItems.Clear()
        End If
        If Not lsvItems.Items(key) Is Nothing Then
            lsvItems.Items.Item(key).Selected = True
        End If
    End Sub

    Public Sub SelectAll()
        Dim i As Integer
        If Not lsvItems.SelectedItems Is Nothing Then
            lsvItems.SelectedItems.Clear()
        End If
        ' Calling EnsureVisible on each row in turn leaves the list scrolled to the last one.
        For i = 0 To lsvItems.Items.Count - 1
            lsvItems.Items.Item(i).Selected = True
            lsvItems.Items.Item(i).EnsureVisible()
        Next i
    End Sub

    Public Sub InvertSelection()
        Dim i As Integer

        For i = 0 To lsvItems.Items.Count - 1
            lsvItems.Items.Item(i).Selected = Not lsvItems.Items.Item(i).Selected
        Next i

    End Sub

    Public Sub EnsureVisible(ByVal Index As Integer)
        ' An index at or past the count is ignored.
        If Not Index >= lsvItems.Items.Count Then
            lsvItems.Items.Item(Index).EnsureVisible()
        End If
    End Sub

    ''' <summary>
    ''' Pairs with EndUpdate: the list does not repaint between the two calls, so bulk changes draw
    ''' once.
    ''' </summary>
    Public Sub BeginUpdate()
        lsvItems.BeginUpdate()
    End Sub

    Public Sub EndUpdate()
        lsvItems.EndUpdate()
    End Sub


#End Region


#Region "Setup ListView"

    Public Sub InitProperties()
        SetupListView()
    End Sub

    ''' <summary>
    ''' Every field below starts as Nothing, so this must run before any other member is used.
    ''' Assigning the WithEvents fields hooks up their Handles clauses.
    ''' </summary>
    Private Sub SetupListView()

        lblLoading = New System.Windows.Forms.Button
        lsvItems = New System.Windows.Forms.ListView

        Dim _ContextMenu As ContextMenu
        mnuCut = MIROVAN.FlatStyle.MakeMenuItem("Cut")
        mnuPaste = MIROVAN.FlatStyle.MakeMenuItem("Paste")
        mnuCopySpace = MIROVAN.FlatStyle.MakeMenuItem("Copy-Space Delimited")
        mnuCopyCommas = MIROVAN.FlatStyle.MakeMenuItem("Copy-Comma Delimited")
        mnuClear = MIROVAN.FlatStyle.MakeMenuItem("Clear List")
        mnuDelete = MIROVAN.FlatStyle.MakeMenuItem("Remove " & "Selected Item".Pluralize(lsvItems.SelectedItems.Count))
        mnuSort = MIROVAN.FlatStyle.MakeMenuItem("Sort")
        mnuSortAZ = MIROVAN.FlatStyle.MakeMenuItem("A to Z")
        mnuSortZA = MIROVAN.FlatStyle.MakeMenuItem("Z to A")
        mnuSortCustom = MIROVAN.FlatStyle.MakeMenuItem("Custom Sort")
        mnuExport = MIROVAN.FlatStyle.MakeMenuItem("Export as...")
        mnuExportTXT = MIROVAN.FlatStyle.MakeMenuItem("Text")
        mnuExportCSV = MIROVAN.FlatStyle.MakeMenuItem("CSV")
        mnuSelect = MIROVAN.FlatStyle.MakeMenuItem("Select")
        mnuSelectFirst = MIROVAN.FlatStyle.MakeMenuItem("Select First")
        mnuSelectAll = MIROVAN.FlatStyle.MakeMenuItem("Select All")
        mnuOpenFolder = MIROVAN.FlatStyle.MakeMenuItem("Open containing folder")
        mnuOpenFile = MIROVAN.FlatStyle.MakeMenuItem("Open")
        mnuInvertSelection = MIROVAN.FlatStyle.MakeMenuItem("Invert Selection")
        mnuMove = MIROVAN.FlatStyle.MakeMenuItem("Move")
        mnuMoveUp = MIROVAN.FlatStyle.MakeMenuItem("Move Up")
        mnuMoveDown = MIROVAN.FlatStyle.MakeMenuItem("Move Down")
        mnuMoveTop = MIROVAN.FlatStyle.MakeMenuItem("Move To Top")
        mnuMoveBottom = MIROVAN.FlatStyle.MakeMenuItem("Move To Bottom")
        mnuAddSubItem = MIROVAN.FlatStyle.MakeMenuItem("Add Sub-Item")
        mnuPlayMedia = MIROVAN.FlatStyle.MakeMenuItem("Play Media")
        mnuEdit = MIROVAN.FlatStyle.MakeMenuItem("Edit")
        mnuAddFolder = MIROVAN.FlatStyle.MakeMenuItem("Add Folder")
        mnuAddFile = MIROVAN.FlatStyle.MakeMenuItem("Add File")
        mnuAddLink = MIROVAN.FlatStyle.MakeMenuItem("Add Link")
        mnuAddMedia = MIROVAN.FlatStyle.MakeMenuItem("Add Media")
        mnuMerge = MIROVAN.FlatStyle.MakeMenuItem("Merge Lists")
        mnuSaveMerge = MIROVAN.FlatStyle.MakeMenuItem("Save Results")
        mnuCombine = MIROVAN.FlatStyle.MakeMenuItem("Combine")
        mnuDivide = MIROVAN.FlatStyle.MakeMenuItem("Divide")
        mnuFixSpacing = MIROVAN.FlatStyle.MakeMenuItem("Fix Spacing")
        mnuLoadFile = MIROVAN.FlatStyle.MakeMenuItem("Load From File")
        mnuSaveFile = MIROVAN.FlatStyle.MakeMenuItem("Save All to File")
        mnuSelectAllFirstSub = MIROVAN.FlatStyle.MakeMenuItem("Select All First-Level Subitems")
        mnuAddSuffix = MIROVAN.FlatStyle.MakeMenuItem("Add Suffix to All")
        mnuRemoveSuffix = MIROVAN.FlatStyle.MakeMenuItem("Remove Suffix from All")
        mnuOpenLink = MIROVAN.FlatStyle.MakeMenuItem("Open Link")
        cmnuList = MIROVAN.FlatStyle.MakeContextMenu("", "", _
            mnuEdit, mnuCut, mnuPaste, _
            mnuFixSpacing, mnuSort, mnuCombine, mnuDivide, mnuMerge, mnuSaveMerge, _
            "-", _
            mnuAddFolder, mnuAddFile, mnuAddLink, mnuAddMedia, _
            "-", _
            mnuCopySpace, mnuCopyCommas, _
            "-", _
            mnuClear, _
            mnuDelete, _
            mnuSelect, mnuInvertSelection, _
            mnuSelectAllFirstSub, _
            mnuExport, _
            mnuMove, _
            mnuLoadFile, mnuSaveFile, _
            "-", _
            mnuOpenFolder, mnuOpenFile, _
            mnuOpenLink, mnuPlayMedia)

        ' The four parent entries get their sub-items only here. mnuList_Click handles all of
        ' these sub-items except Custom Sort.
        mnuSort.MenuItems.Clear()
        mnuSort.MenuItems.Add(mnuSortAZ)
        mnuSort.MenuItems.Add(mnuSortZA)
        mnuSort.MenuItems.Add(mnuSortCustom)
        mnuExport.MenuItems.Clear()
        mnuExport.MenuItems.Add(mnuExportTXT)
        mnuExport.MenuItems.Add(mnuExportCSV)
        mnuSelect.MenuItems.Clear()
        mnuSelect.MenuItems.Add(mnuSelectFirst)
        mnuSelect.MenuItems.Add(mnuSelectAll)
        mnuMove.MenuItems.Clear()
        mnuMove.MenuItems.Add(mnuMoveUp)
        mnuMove.MenuItems.Add(mnuMoveDown)
        mnuMove.MenuItems.Add(mnuMoveTop)
        mnuMove.MenuItems.Add(mnuMoveBottom)


        With lblLoading
            .Name = "lblLoading"
            ' _ContextMenu is read only for the list below, so the button itself is given no menu
            ' here.
            _ContextMenu = cmnuList
            .Text = "Loading file names"
            .TextAlign = ContentAlignment.MiddleCenter
            .TabStop = False
            .Visible = False
        End With

        With lsvItems
            .Name = "lsvItems"
            _ContextMenu = cmnuList
            .Text = "List Of Text Items"
            .FullRowSelect = True
            .CheckBoxes = False
            .HideSelection = False
            .LabelEdit = False
            .AllowColumnReorder = False
            ' AllowMultipleSelection is read once, at setup. The MultiSelect property changes it
            ' afterwards.
            .MultiSelect = AllowMultipleSelection
            .View = View.List
            .ContextMenu = _ContextMenu
            .TabIndex = 1
        End With

    End Sub

    ''' <summary>
    ''' The menu a window sets on the control (ContextMenu or ContextMenuStrip) is handed on to the
    ''' list, which fills the control, so a right-click opens it; a list with none keeps cmnuList.
    ''' </summary>
    Private Sub ListViewClassBass_ContextMenuChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ContextMenuChanged, Me.ContextMenuStripChanged
        lsvItems.ContextMenuStrip = Me.ContextMenuStrip
        lsvItems.ContextMenu = If(Me.ContextMenu, If(Me.ContextMenuStrip Is Nothing, cmnuList, Nothing))
    End Sub

    ''' <summary>
    ''' The list menu's items that the control's own methods carry.
    ''' </summary>
    Private Sub mnuList_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuCopySpace.Click, mnuCopyCommas.Click, _
            mnuSelectFirst.Click, mnuSelectAll.Click, mnuInvertSelection.Click, mnuExportTXT.Click, mnuExportCSV.Click, _
            mnuMoveUp.Click, mnuMoveDown.Click, mnuMoveTop.Click, mnuMoveBottom.Click, mnuClear.Click, mnuSortAZ.Click, mnuSortZA.Click
        ' Each test compares sender with a single item, so one branch runs per click.
        If sender Is mnuCopySpace Then CopyText(" ")
        If sender Is mnuCopyCommas Then CopyText(",")
        If sender Is mnuSelectFirst AndAlso ListCount() > 0 Then SelectFirst()
        If sender Is mnuSelectAll Then SelectAll()
        If sender Is mnuInvertSelection Then InvertSelection()
        If sender Is mnuExportTXT Then ExportTXT()
        If sender Is mnuExportCSV Then ExportCSV()
        If sender Is mnuMoveUp OrElse sender Is mnuMoveDown Then MoveItems(sender Is mnuMoveUp)
        If sender Is mnuMoveTop Then MoveTop()
        If sender Is mnuMoveBottom Then MoveBottom()
        If sender Is mnuClear Then ClearEvents()
        If sender Is mnuSortAZ OrElse sender Is mnuSortZA Then
            lsvItems.ListViewItemSorter = New ListViewSorter(If(sender Is mnuSortAZ, SortOrder.Ascending, SortOrder.Descending))
            lsvItems.Sort()
            ' Sorted once: a sorter left on the list would put moved rows back in its order.
            lsvItems.ListViewItemSorter = Nothing
        End If
    End Sub

#End Region

#Region "Window Procedure"


    Private Sub lblLoading_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs)
        ' With the list showing, this only raises the colour events again. Otherwise the button's
        ' background must be a Bitmap. Row 3 is scanned left to right for the first pixel unlike
        ' the button's BackColor, which becomes the new back colour. Column 3 is then scanned from
        ' Top down for the fore colour. Each change raises its event once.
        If lsvItems.Visible = True Then
            SetListColors()
        Else
            Dim j As Integer
            Dim _BackColor, _ForeColor As Color
            For j = 0 To lblLoading.Width
                _BackColor = DirectCast(lblLoading.BackgroundImage, Bitmap).GetPixel(j, 3)
                If Not _BackColor = lblLoading.BackColor Then
                    lblLoading.BackColor = _BackColor
                    RaiseEvent ListBackColorChange(_BackColor)
                    Exit For
                End If
            Next
            For j = lblLoading.Top To lblLoading.Bottom
                _ForeColor = DirectCast(lblLoading.BackgroundImage, Bitmap).GetPixel(3, j)
                If _ForeColor <> lblLoading.ForeColor Then
                    lblLoading.ForeColor = _ForeColor
                    RaiseEvent ListForeColorChange(_ForeColor)
                    Exit For
                End If
            Next
        End If
    End Sub

    Private Sub View_Changed(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Switching view empties the rows before ViewChange is raised.
        lsvItems.Items.Clear() ' change View
        RaiseEvent ViewChange(View)
    End Sub

    Private Sub lblLoading_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblLoading.GotFocus
        ' The button taking focus is passed on as a request to stop loading.
        RaiseEvent CancelLoad()
    End Sub

    Private Sub lsvItems_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles lsvItems.GotFocus
        RaiseEvent SelectedIndexChanged(SelectedIndex)
    End Sub

    Private Sub lsvItems_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles lsvItems.ItemCheck
        ' ItemCheck fires before the check state changes and ItemChecked after it; both pass the
        ' row index.
        RaiseEvent ItemCheck(e.Index)
    End Sub

    Private Sub lsvItems_ItemChecked(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckedEventArgs) Handles lsvItems.ItemChecked
        RaiseEvent ItemChecked(e.Item.Index)
    End Sub

    Private Sub lsvItems_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles lsvItems.KeyDown
        ' Delete and Insert act through the menu items' Click, so the keys do whatever those
        ' entries' handlers do.
        If e.KeyCode = Keys.Delete Then
            mnuDelete.PerformClick()
        ElseIf e.KeyCode = Keys.Insert Then
            mnuAddFile.PerformClick()
        End If
    End Sub

    Private Sub lsvItems_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles lsvItems.KeyPress
        ' Space unchecks every checked row. It is marked handled so the list does not toggle a
        ' check itself, and then the first selected row is activated.
        If e.KeyChar = Chr(32) Then
            If lsvItems.CheckBoxes Then
                For Each item As ListViewItem In lsvItems.CheckedItems
                    item.Checked = False
                Next
            End If
            e.Handled = True
            If lsvItems.SelectedItems.Count > 0 Then
                RaiseEvent ItemActivate(lsvItems.Items.IndexOf(lsvItems.SelectedItems.Item(0)))
            End If
        End If
    End Sub

    Private Sub lsvItems_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles lsvItems.KeyUp
        ' Each key is logged under a name built from the control's Text. Return also reports the
        ' current selected index.
        Select Case e.KeyCode
            Case Keys.Return
                Dim s As String = Me.Text
                WriteMode("listview_" & s, "(Return), " & IIf(mnuOpenFile.DoubleClickOnReturn, "Event Fired", "No Event"))
                RaiseEvent SelectedIndexChanged(SelectedIndex)

            Case Keys.PageDown
                Dim s As String = Me.Text
                WriteMode("listview_" & s, "(PageDown)")
            Case Keys.PageUp
                Dim s As String = Me.Text
                WriteMode("listview_" & s, "(PageUp)")
            Case Keys.Down
                Dim s As String = Me.Text
                WriteMode("listview_" & s, "(Down)")
            Case Keys.Up
                Dim s As String = Me.Text
                WriteMode("listview_" & s, "(Up)")

        End Select

    End Sub

    Private Sub lsvItems_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lsvItems.MouseClick
    End Sub

    Private Sub lsvItems_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lsvItems.MouseDoubleClick
        RaiseEvent ItemActivate(lsvItems.Items.IndexOf(lsvItems.FocusedItem))
        ' The list fills the control, so the control's own DoubleClick is raised for it.
        OnDoubleClick(e)
    End Sub

    Private Sub lsvItems_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lsvItems.MouseDown

    End Sub

    ''' <summary>
    ''' Sorts on the clicked column; a click on another column builds its comparer, and clicking
    ''' the same column again turns the order over.
    ''' </summary>
    Private Sub lsvItems_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lsvItems.ColumnClick
        Dim j As Integer
        j = e.Column

        ' Headers are compared by reference. A repeat click on the same column reuses the comparer
        ' that holds its state.
        If columnSorter Is Nothing OrElse sortColumn IsNot lsvItems.Columns(j) Then
            sortColumn = lsvItems.Columns(j)
            columnSorter = New ListComparer(sortColumn, lsvItems)
        End If

        columnSorter.Sort()

    End Sub


    Private Sub Item_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)

    End Sub

    ''' <summary>
    ''' Shadows Control.Focus, so a call through a base-class reference focuses the control itself,
    ''' not the list. When no row has focus, the first selected row is given it, so the arrow keys
    ''' start from the selection.
    ''' </summary>
    Public Shadows Sub Focus()
        lsvItems.Focus()

        If lsvItems.FocusedItem Is Nothing AndAlso lsvItems.SelectedIndices.Count > 0 Then
            lsvItems.Items.Item(lsvItems.SelectedIndices(0)).Focused = True
        End If

    End Sub

    ''' <summary>
    ''' Row and column of a list cell. DrawColumnHeader reports headers as row 0.
    ''' </summary>
    Public Structure ListCell
        Public Row, Col As Integer
    End Structure


    ''' <summary>
    ''' Returning Nothing from a function that returns a Structure gives its default, Row 0 and Col
    ''' 0, for any point.
    ''' </summary>
    Public Function WhichCell(ByVal x As Integer, ByVal y As Integer) As ListCell
        Return Nothing
    End Function

#Region "Move Items"

    Private Sub lblLoading_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblLoading.Click

    End Sub
    ''' <summary>
    ''' Moves each chosen item one place up (down); a run of chosen items pressed against the top
    ''' (bottom) stays where it is.
    ''' </summary>
    Public Sub MoveItems(ByVal MoveUp As Boolean)
        ' _edge is the next place a chosen item cannot move past. For example, with rows 0 to 4
        ' and rows 0, 1 and 3 chosen, moving up: rows 0 and 1 sit on the edge, which moves on to
        ' 2, and row 3 moves to 2. Moving down walks the chosen items from the bottom, so each
        ' item's lower neighbour has already moved.
        Dim _edge As Integer = If(MoveUp, 0, lsvItems.Items.Count - 1)
        Dim _SelectedItems As List(Of ListViewItem) = SelectedInOrder()
        If Not MoveUp Then _SelectedItems.Reverse()
        For Each _item As ListViewItem In _SelectedItems
            If _item.Index = _edge Then
                _edge += If(MoveUp, 1, -1)
            Else
                MoveItem(_item, _item.Index + If(MoveUp, -1, 1))
            End If
        Next
    End Sub

    ''' <summary>
    ''' The chosen items go to the top, in their order.
    ''' </summary>
    Public Sub MoveTop()
        Dim i As Integer
        ' Chosen items go in index order to places 0, 1, 2 and so on. With rows 2 and 4 chosen,
        ' they end at 0 and 1. Taking an item from below its target never shifts targets already
        ' filled.
        For Each _item As ListViewItem In SelectedInOrder()
            MoveItem(_item, i)
            i += 1
        Next
    End Sub

    Public Sub MoveBottom()
        ' In index order the chosen items keep their order. With rows 1 and 3 of five chosen, row
        ' 1 goes to the end, then row 3, now at 2, follows it.
        For Each _item As ListViewItem In SelectedInOrder()
            ' Taken out first, the item's place at Count - 1 is the end.
            MoveItem(_item, lsvItems.Items.Count - 1)
        Next
    End Sub

    Private Function SelectedInOrder() As List(Of ListViewItem)
        ' A sorted copy. The moves change the live selection, so the move loops iterate this fixed
        ' list instead.
        Return lsvItems.SelectedItems.Cast(Of ListViewItem)().OrderBy(Function(_item) _item.Index).ToList()
    End Function

    ''' <summary>
    ''' A list holds an item once, so it is taken out before it is put in its new place; it stays
    ''' chosen.
    ''' </summary>
    Private Sub MoveItem(ByVal _item As ListViewItem, ByVal index As Integer)
        lsvItems.Items.Remove(_item)
        lsvItems.Items.Insert(index, _item)
        _item.Selected = True
    End Sub
#End Region

#Region "ListView Moving/Sorting"

    ''' <summary>
    ''' Drops every column and leaves a single "Files" column; width -2 tells the ListView to size
    ''' the column to its header text. The column count is read once when the loop starts, so
    ''' RemoveAt(0) runs that many times. It shadows Control.Refresh, so a repaint the framework
    ''' asks for (Mono refreshes a control whose Enabled changes, as when a dialog opens over its
    ''' window) keeps the list's columns.
    ''' </summary>
    Public Shadows Sub Refresh()

        Dim i As Integer
        ' BeginUpdate and EndUpdate keep the removal and the re-add from drawing step by step.
        lsvItems.BeginUpdate()
        For i = 0 To lsvItems.Columns.Count - 1
            lsvItems.Columns.RemoveAt(0)
        Next i
        lsvItems.Columns.Add("Files", -2, HorizontalAlignment.Left)
        lsvItems.EndUpdate()

    End Sub

#End Region

#Region "Original Listview Moving"

    Private Sub lsvItems_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lsvItems.MouseMove
        If lsvItems.ContainsFocus = False Then Exit Sub
    End Sub

    Private Sub lsvItems_DrawColumnHeader(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawListViewColumnHeaderEventArgs) Handles lsvItems.DrawColumnHeader
        Dim headerText As String = e.Header.Text

        RaiseEvent DrawColumnHeader(e.Graphics, e.Bounds.Left, e.Bounds.Top, e.Bounds.Width, e.Bounds.Height, headerText, New ListCell With {.Row = 0, .Col = e.ColumnIndex})
    End Sub

    ''Draw selected line in listview in different color
    Private Sub lsvItems_DrawSubItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawListViewSubItemEventArgs) Handles lsvItems.DrawSubItem
        Dim subItemText As String = e.SubItem.Text
        Dim i As Integer

        Dim x As Single
        ' On Error Resume Next carries on past any failing step, so one bad column or image does
        ' not stop the paint.
        On Error Resume Next
        x = e.Bounds.X
        ' x starts at the sub-item's left edge and adds the widths of columns 1 to ColumnIndex -
        ' 1.
        For i = 1 To e.ColumnIndex - 1
            x += lsvItems.Columns(i).Width
        Next i

        ' Listeners are told before this handler draws any image.
        RaiseEvent DrawSubItem(e.Item, e.SubItem, e.ItemState)

        ''If it's a subitem and the smallimagelist is set and the subitem has a valid image
        If Not e.Item.SubItems.Item(0) Is e.SubItem Then

            ' Only sub-items after the first are drawn here, and only when they have an image
            ' index set and the image list's images are taller than 5 pixels. The area is filled
            ' in the row's back colour and the image is painted at x.
            If Not lsvItems.SmallImageList Is Nothing AndAlso _
                    e.SubItem.ImageIndex <> -1 AndAlso _
                    lsvItems.SmallImageList.Images.Item(0).Height > 5 Then

                e.Graphics.FillRectangle(New SolidBrush(e.Item.BackColor), New Rectangle(x, e.Bounds.Top, lsvItems.Columns(e.ColumnIndex - 1).Width, e.Bounds.Height))

                lsvItems.SmallImageList.Draw(e.Graphics, x, e.Bounds.Y, e.SubItem.ImageIndex)

                ' Shift substring by width of indicator so that text does not overlap.
                x += lsvItems.SmallImageList.Images.Item(0).Width
            End If
        End If

    End Sub

#End Region

    Public Sub Reverse()
        Dim i As Integer
        Dim _item As ListViewItem
        lsvItems.BeginUpdate()
        ' The last row stays put while every row above it, from the bottom up, is moved to the
        ' end: a, b, c becomes a, c, b and then c, b, a. Lists of 0 or 1 row skip the loop.
        For i = lsvItems.Items.Count - 2 To 0 Step -1
            _item = lsvItems.Items(i)
            lsvItems.Items.RemoveAt(i)
            lsvItems.Items.Add(_item)
        Next i
        lsvItems.EndUpdate()
    End Sub

#End Region
End Class
End Namespace
