Imports System.ComponentModel
Imports System.Drawing.Printing
Namespace UtilityLibrary
Partial Class ListViewPrint
   Inherits System.Windows.Forms.ListView

   Private MyDocument As System.Drawing.Printing.PrintDocument
   Private PageSetupDialog As System.Windows.Forms.PageSetupDialog
   Private PrintPreviewDialog As System.Windows.Forms.PrintPreviewDialog
   Private PrintDialog As System.Windows.Forms.PrintDialog

   Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
      MyBase.Dispose(disposing)
   End Sub

   ' Required by the Windows Form Designer
   Private components As System.ComponentModel.Container

   Private Sub InitializeComponent()

   End Sub

End Class
End Namespace
