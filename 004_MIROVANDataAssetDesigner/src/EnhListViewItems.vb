Imports System.Windows.Forms

Namespace Global.MIROVAN.EnhControls

    ''' <summary>
    ''' A row of an EnhListView that the user ticks to pick it (the backup form's tables and files).
    ''' </summary>
    Public Class EnhListViewCheckBoxItem
        Inherits ListViewItem
    End Class

    ''' <summary>
    ''' A row of an EnhListView, drawn in the list's own colours.
    ''' </summary>
    Public Class EnhListViewItem
        Inherits ListViewItem

        Public Sub New(ByVal list As EnhListView)
            MyBase.New()
            Me.ForeColor = list.ListForeColor
            Me.BackColor = list.ListBackColor
        End Sub
    End Class

    ''' <summary>
    ''' A detail column of an EnhListView row.
    ''' </summary>
    Public Class EnhListViewSubItem
        Inherits ListViewItem.ListViewSubItem
    End Class

End Namespace
