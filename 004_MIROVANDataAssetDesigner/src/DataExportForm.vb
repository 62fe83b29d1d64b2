''' <summary>
''' The dialog the data designers export their result data through.
''' </summary>
Public Class DataExportForm
    Inherits System.Windows.Forms.Form
End Class
