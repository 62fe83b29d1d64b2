Namespace FlatStyle

''' <summary>
''' A menu item of the list controls' context menu. DoubleClickOnReturn tells whether pressing
''' Return in the list fires the item as a double click would.
''' </summary>
Public Class MyMenuItem
    Inherits MenuItem

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal text As String)
        MyBase.New(text)
    End Sub

    Public Property DoubleClickOnReturn As Boolean

End Class

''' <summary>
''' The list controls' context menu: its items can be looked up, shown or left out one by one.
''' </summary>
Public Class ContextMenuClass
    Inherits ContextMenu

    ''' <summary>
    ''' The item when the menu holds it, else Nothing.
    ''' </summary>
    Public ReadOnly Property Items(ByVal item As MyMenuItem) As MyMenuItem
        Get
            If item IsNot Nothing AndAlso Me.MenuItems.Contains(item) Then Return item
            Return Nothing
        End Get
    End Property

    Public Sub InsertItem(ByVal item As MyMenuItem, ByVal index As Integer)
        Me.MenuItems.Add(Math.Max(0, Math.Min(index, Me.MenuItems.Count)), item)
    End Sub

End Class

End Namespace

Namespace ListViewSort

''' <summary>
''' Sorts a ListView on the text of one column; each Sort turns the order over.
''' </summary>
Public Class ListComparer
    Implements IComparer

    Private ReadOnly _column As ColumnHeader
    Private ReadOnly _listView As ListView
    Private _order As SortOrder = SortOrder.Ascending

    Public Sub New(ByVal column As ColumnHeader, ByVal listView As ListView)
        _column = column
        _listView = listView
    End Sub

    Public Sub Sort()
        _listView.ListViewItemSorter = Me
        _listView.Sort()
        _order = If(_order = SortOrder.Ascending, SortOrder.Descending, SortOrder.Ascending)
    End Sub

    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
        Dim i As Integer = If(_column Is Nothing, 0, _column.Index)
        Dim a As ListViewItem = DirectCast(x, ListViewItem)
        Dim b As ListViewItem = DirectCast(y, ListViewItem)
        Dim sa As String = If(i < a.SubItems.Count, a.SubItems(i).Text, "")
        Dim sb As String = If(i < b.SubItems.Count, b.SubItems(i).Text, "")
        Dim result As Integer = String.Compare(sa, sb, StringComparison.CurrentCultureIgnoreCase)
        Return If(_order = SortOrder.Descending, -result, result)
    End Function

End Class

End Namespace
