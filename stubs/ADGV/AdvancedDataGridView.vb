' Stand-in for ADGV.AdvancedDataGridView (a DataGridView with column filter and sort menus), which
' can't be had here. Its callers keep it as a results grid and call none of its own members, so it
' is the framework's DataGridView under that name.
Namespace ADGV

    Public Class AdvancedDataGridView
        Inherits System.Windows.Forms.DataGridView
    End Class

End Namespace
