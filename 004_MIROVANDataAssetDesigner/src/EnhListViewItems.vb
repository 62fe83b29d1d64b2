Imports System.Windows.Forms

Namespace Global.MIROVAN.EnhControls

    ''' <summary>
    ''' A row of an EnhListView that the user ticks to pick it (the backup form's tables and files).
    ''' </summary>
    Public Class EnhListViewCheckBoxItem
        Inherits ListViewItem
    End Class

    ''' <summary>
    ''' A detail column of an EnhListView row.
    ''' </summary>
    Public Class EnhListViewSubItem
        Inherits ListViewItem.ListViewSubItem
    End Class

End Namespace
