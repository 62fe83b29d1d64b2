''' <summary>
''' The dialog the XQuery designer picks a function to insert from.
''' </summary>
Public Class SelectXQueryFunctionForm
    Inherits System.Windows.Forms.Form
End Class
