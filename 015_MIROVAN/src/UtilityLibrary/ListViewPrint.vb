' Wraps a PrintDocument for printing a list view. The constructor creates the document, attaches
' its BeginPrint and PrintPage events to private handlers, and turns on column headers for all
' pages. The setup, preview, print and handler methods do no work. The accessors return fixed
' values.
Imports System.ComponentModel
Imports System.Drawing.Printing
Namespace UtilityLibrary
Public Class ListViewPrint

   ' Member Variables
   Private m_TotalPages As Integer
   Private m_TotalHeight As Integer
   Private m_PageWidth As Integer
   Private m_PrintColumnHeader As Boolean
   Private m_PrintHeaderAllPages As Boolean
   Private m_UseColumnWidths As Single
   Private m_ColumnWidths() As Single
   Private m_fntPrint As Single
   Private m_strAppName As String

   Public Property FitToPage As Boolean
      Get
         Return True
      End Get
      Set(ByVal value As Boolean)

      End Set
   End Property

   Public Property Title() As String
      Get
         Return Nothing

      End Get
      Set(ByVal value As String)

      End Set
   End Property

   ' Component initialization
   Public Sub New()

      ' Initialise printing object
      MyDocument = New PrintDocument
      ' The handlers must be attached here, before any print call, so that the document's
      ' BeginPrint and PrintPage events reach this instance.
      AddHandler MyDocument.PrintPage, AddressOf Me.MyDocument_PrintPage
      AddHandler MyDocument.BeginPrint, AddressOf Me.MyDocument_BeginPrint

      ' Title's setter discards the value, so Title still reads Nothing afterwards.
      Me.Title = "set in the new()"

      ' Set print column header
      m_PrintColumnHeader = True
      ' Both header flags start True, so by default headers repeat on every printed page.
      m_PrintHeaderAllPages = True

   End Sub

   Public Sub PageSetup()
   End Sub

   Public Sub PrintPreview()

   End Sub

   Public Sub Print()
   End Sub

   Private Sub MyDocument_BeginPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs)

   End Sub

   Private Sub FindPrintDetails()
   End Sub

   Private Sub MyDocument_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs)

   End Sub

   Private Function PrintWidth() As Integer

      ' The reported width is 0 whatever the page size or column layout.
      Return 0

   End Function
   Private Function DrawImageItem(ByVal rowNumber As Integer) As System.Windows.Forms.ListViewItem

      Return Nothing
   End Function

End Class
End Namespace
