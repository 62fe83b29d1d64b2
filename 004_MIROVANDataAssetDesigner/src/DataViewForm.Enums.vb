' Declares, inside the form, two integer-backed enumerations for grid or tree views and DataSet or
' XPath filter kinds, plus three handlers taking sender and EventArgs.
Partial Public Class DataViewForm
    Inherits System.Windows.Forms.Form

    Private Sub OnChangeConnectionClosed(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub OnLoadFromFileClosed(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub OnDataExtractionClosed(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    ''' <summary>
    ''' Explicit values 0 and 1 keep each member's integer fixed even if members are reordered.
    ''' </summary>
    Public Enum DataViews As Integer
        Grid = 0
        Tree = 1
    End Enum

    Public Enum FilterTypes As Integer
        DataSet = 0
        XPath = 1
    End Enum
End Class
