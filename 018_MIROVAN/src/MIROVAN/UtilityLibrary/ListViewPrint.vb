' Prints the list's own items, one row per item, through a single PrintDocument that the page
' setup, preview and print dialogs all share. A job starts in OnBeginPrint, which resets the
' paging counters. When FitToPage is set, it also divides the printable length among the columns
' in proportion to their screen widths. The PrintDocument then calls OnPrintPage once per page.
' Each call draws up to a page of rows from m_LineNo onward, with the column headers before the
' first row when Title is "Y", and sets HasMorePages. m_PageNo and m_LineNo carry progress between
' those calls, so they only have meaning inside one job.
#Region " Imports "

Imports System.Windows.Forms
Imports System.Drawing
Imports System.Drawing.Printing

#End Region

Namespace MIROVAN.UtilityLibrary

    Public Class ListViewPrint

#Region " Private Variables "

        ''' <summary>
        ''' The one document behind all three dialogs; the constructor wires BeginPrint and
        ''' PrintPage to it, so every preview and every real print runs through OnBeginPrint and
        ''' OnPrintPage.
        ''' </summary>
        Private m_PrintDocument As PrintDocument
        Private m_PageSetupDialog As PageSetupDialog
        Private m_PrintPreviewDialog As PrintPreviewDialog
        Private m_PrintDialog As PrintDialog
        ''' <summary>
        ''' m_PageNo counts pages drawn in the current job and m_LineNo is the index of the next
        ''' item to print; both persist between PrintPage calls and are reset in OnBeginPrint.
        ''' </summary>
        Private m_PageNo As Integer = 0
        Private m_LineNo As Integer = 0
        Private m_FromPage As Integer = 0
        Private m_FitToPage As Boolean = False
        Private m_IsLandscape As Boolean = False
        ''' <summary>
        ''' In fit mode m_ColumnWidth holds the printable length being shared out, m_Width the sum
        ''' of on-screen column widths, and m_ColumnList the scaled width of each column, indexed
        ''' like Columns.
        ''' </summary>
        Private m_ColumnWidth As Single
        Private m_ColumnList() As Single
        Private m_Width As Single
        ''' <summary>
        ''' Backs Title; OnPrintPage draws the column header block only when this equals "Y".
        ''' </summary>
        Private m_Row As String

#End Region

#Region " Properties "

        ''' <summary>
        ''' Gets/sets whether or not to fit the columns to the printing page.
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property FitToPage() As Boolean
            Get
                Return m_FitToPage
            End Get
            Set(ByVal fit As Boolean)
                m_FitToPage = fit
            End Set
        End Property
        ''' <summary>
        ''' Gets/sets whether or not to print the listView header at the top of each page
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property Title() As String
            Get
                Return m_Row
            End Get
            Set(ByVal Value As String)
                m_Row = Value
            End Set
        End Property

#End Region

#Region " ListViewPrint "
        ''' <summary>
        ''' Pointing every dialog at the same PrintDocument means margins or orientation chosen in
        ''' PageSetup also apply to PrintPreview and Print.
        ''' </summary>
        Public Sub New()
            InitializeComponent()

            m_PrintDocument = New PrintDocument
            AddHandler m_PrintDocument.BeginPrint, AddressOf OnBeginPrint
            AddHandler m_PrintDocument.PrintPage, AddressOf OnPrintPage

            m_PrintPreviewDialog = New PrintPreviewDialog
            m_PrintPreviewDialog.Document = m_PrintDocument

            m_PageSetupDialog = New PageSetupDialog
            m_PageSetupDialog.Document = m_PrintDocument

            m_PrintDialog = New PrintDialog
            m_PrintDialog.Document = m_PrintDocument
        End Sub
#End Region

#Region " Method "

        ''' <summary>
        ''' Launches the standard page setup dialog window which allows you to customise the look of the printed page 
        ''' (page margins, landscape, portrait, etc)
        ''' </summary>
        ''' <remarks></remarks>
        Public Sub PageSetup()
            Dim result As DialogResult
            result = m_PageSetupDialog.ShowDialog()

            If result = Windows.Forms.DialogResult.OK Then
                ' The setup dialog holds m_PrintDocument, so this hands the same shared document
                ' back to the preview dialog.
                m_PrintPreviewDialog.Document = m_PageSetupDialog.Document
            End If
        End Sub

        ''' <summary>
        ''' Launches the standard print preview dialog window which allows you to see the printed page before printing it
        ''' </summary>
        ''' <remarks></remarks>
        Public Sub PrintPreview()
            m_PrintPreviewDialog.ShowDialog()
        End Sub

        ''' <summary>
        ''' Launches the standard print dialog window which allows you to print the listview
        ''' </summary>
        ''' <remarks></remarks>
        Public Sub Print()
            Dim result As DialogResult
            result = m_PrintDialog.ShowDialog()

            If result = Windows.Forms.DialogResult.OK Then
                m_PrintPreviewDialog.Document = m_PrintDialog.Document
                ' Print raises BeginPrint once, then PrintPage repeatedly until a handler leaves
                ' HasMorePages False.
                m_PrintDocument.Print()
            End If
        End Sub

#End Region

#Region " Method Overrides "

        ''' <summary>
        ''' Runs once per job before the first page, for previews as well as real prints, so each
        ''' preview and each print starts again from item 0.
        ''' </summary>
        Private Sub OnBeginPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs)

            ' Each job starts from the first item and page.
            m_PageNo = 0
            m_LineNo = 0
            m_Width = 0

            ' We shall set the columnwidths here
            Dim columnsCount As Integer = Me.Columns.Count
            Dim column As ColumnHeader

            ' Sized to the current column count; CalculateColumnWidths later writes into this
            ' array without resizing it, so the column count must stay the same while a job runs.
            ' Zero columns give an empty array.
            ReDim m_ColumnList(columnsCount - 1)

            If m_FitToPage Then
                For Each column In Me.Columns
                    m_Width += column.Width
                Next

                ' Landscape takes PrintableArea.Width and portrait takes its Height as the length
                ' to divide among the columns.
                If m_PrintDocument.DefaultPageSettings.Landscape Then
                    m_ColumnWidth = m_PrintDocument.DefaultPageSettings.PrintableArea.Width
                Else
                    m_ColumnWidth = m_PrintDocument.DefaultPageSettings.PrintableArea.Height
                End If

                Dim noOfColumn As Integer = 0

                While columnsCount > noOfColumn
                    ' Each column gets its share of that length in proportion to its screen width,
                    ' rounded: widths 100 and 300 with 800 available give 200 and 600.
                    m_ColumnList(noOfColumn) = Math.Round(CType(Me.Columns.Item(noOfColumn).Width, Single) / m_Width * m_ColumnWidth)
                    noOfColumn += 1
                End While

            End If
        End Sub

        ''' <summary>
        ''' Handles a prining page
        ''' </summary>
        ''' <param name="sender"></param>
        ''' <param name="p"></param>
        ''' <remarks></remarks>
        Private Sub OnPrintPage(ByVal sender As Object, ByVal p As System.Drawing.Printing.PrintPageEventArgs)

            ' Evaluate cursor position
            Dim itemFont As Font = Me.Font
            ' Measured on the printer Graphics, so the line spacing is in the page's own units.
            Dim lineHeight As Single = itemFont.GetHeight(p.Graphics)

            Dim x As Single = p.MarginBounds.X
            Dim y As Single = p.MarginBounds.Y
            Dim [end] As Single = p.MarginBounds.Bottom

            ' variable declarations and computations
            ' that help print multipages
            Dim columnsCount As Integer = Me.Columns.Count
            ' CInt rounds rather than truncates: a 900-unit margin height with 17-unit lines gives
            ' 52.9, so 53 rows per page.
            Dim pageLinesCount As Integer = CInt(p.MarginBounds.Height / lineHeight)
            Dim itemCount As Integer = Me.Items.Count
            Dim noOfLines As Integer = itemCount - m_LineNo - 1
            Dim subItemsCount = GetSubItemsCount()
            Dim Columnindex As Integer = 0

            Dim j As Integer = m_LineNo
            ' Rounded up, so 120 items at 50 rows per page gives 3.
            Dim pagecount As Integer = (itemCount + pageLinesCount - 1) \ pageLinesCount

            Dim pageNumber As Integer = 0
            Dim yAxis As Single = 0.0F
            Dim yMargin As Single = 0.0F
            Dim Printfont As Font
            Dim Columnheadderfont1 As Font = Me.Font

            ' multipage output
            If noOfLines >= pageLinesCount Then
                noOfLines = pageLinesCount + j - 1
            Else
                noOfLines = itemCount - 1 - m_LineNo + j

            End If

            ' Counted before the check, so on an empty list pagecount is 0 and the first call ends
            ' the job without drawing anything.
            m_PageNo = m_PageNo + 1

            If m_PageNo > pagecount Then
                p.HasMorePages = False
                Exit Sub
            End If

            ' j is the first item of this page. The guard below stops drawing once m_LineNo
            ' reaches the item count, so on a short last page the remaining iterations draw
            ' nothing.
            For i As Integer = j To j + pageLinesCount - 1 Step 1

                If itemCount > m_LineNo Then


                    ' Header lines go only above the first row of the first page. Each column's
                    ' text is drawn on its own line at the left margin, stacked downward, and
                    ' underlined to its measured width.
                    If m_PageNo = 1 AndAlso i = j Then

                        Dim s As String = ""
                        ' Print the column header s.  
                        For noOfSubItems As Integer = 0 To columnsCount - 1 Step 1

                            Dim headerItem As ListViewItem
                            headerItem = Me.Items(i)
                            s = Me.Columns(noOfSubItems).Text

                            Printfont = Columnheadderfont1

                            If Title = "Y" Then
                                p.Graphics.DrawString(s, Columnheadderfont1, Brushes.Black, x, y + yAxis, New StringFormat())
                                p.Graphics.DrawLine(Pens.Black, x, y + yAxis + lineHeight, x + FontMeasurer.MeasureString(p.Graphics, s, Columnheadderfont1).Width, y + yAxis + lineHeight)
                                yAxis = yAxis + lineHeight
                            Else
                                yAxis = -lineHeight * 2
                            End If

                        Next
                    End If

                    ' Advanced once per drawn row; the end-of-page test below reads it to decide
                    ' whether another page follows.
                    m_LineNo = m_LineNo + 1


                    If m_FitToPage Then
                        ' Recomputes the same widths OnBeginPrint stored, once for every row.
                        CalculateColumnWidths()
                    End If

                    yMargin = (i - j + 2) * lineHeight

                    Dim itemJ As Integer = i

                    Dim item As ListViewItem = GetItem(itemJ)

                    Dim nextSubItem As Single
                    Dim yAxis2 As Single = lineHeight - 50

                    Dim lineBetweenHight = True
                    If p.Graphics.MeasureString(item.SubItems(0).Text, itemFont).Height < lineHeight Then
                        lineBetweenHight = False
                    End If

                    ' Rows start at x 0 of the page Graphics, not at the margin X used for the
                    ' header.
                    nextSubItem = 0
                    ' Stops at the shorter of the column list and the item's subitems, so rows
                    ' with fewer subitems than columns don't index past the end.
                    For jj As Integer = 0 To Math.Min(columnsCount, item.SubItems.Count) - 1 Step 1

                        Dim subitemtj As ListViewItem.ListViewSubItem = item.SubItems(jj)
                        Dim subItem As ListViewItem.ListViewSubItem = item.SubItems(0)

                        ' yAxis2 starts at a marker value, so only the first column uses this
                        ' formula. Every position depends on the measured height h of the row's
                        ' first subitem, not of the column being drawn. With lineHeight 16, h 15
                        ' and i - j = 2, the first column lands at 32 + 30 = 62. Because 15 < 16
                        ' bumps yAxis2, later columns land at 48 + 15 = 63.
                        If yAxis2 = lineHeight - 50 Then
                            yMargin = (i - j) * lineHeight + p.Graphics.MeasureString(subItem.Text, itemFont).Height * 2
                        Else

                            yMargin = (i - j + 1) * lineHeight + p.Graphics.MeasureString(subItem.Text, itemFont).Height
                        End If

                        Dim printheight = p.Graphics.MeasureString(subItem.Text, itemFont).Height

                        If printheight < lineHeight Then
                            yAxis2 = yAxis2 + lineHeight
                        End If

                        Printfont = itemFont


                        ' In fit mode every column advances by its precomputed width, even when
                        ' its text is empty, so cells stay under their own columns.
                        If m_FitToPage Then

                            If subitemtj.Text.Length > 0 Then

                                p.Graphics.DrawString(subitemtj.Text, Printfont, Brushes.Red, nextSubItem, y + yMargin, New StringFormat())
                            End If
                            nextSubItem += m_ColumnList(jj)
                        Else

                            If subitemtj.Text.Length > 0 Then

                                p.Graphics.DrawString(subitemtj.Text, Printfont, Brushes.Red, nextSubItem, y + yMargin, New StringFormat())
                                ' Without fit, the cursor moves only after non-empty text, by the
                                ' text width plus lineHeight plus 500 units. "Abc" measuring 30
                                ' with lineHeight 16 puts the next cell 546 further right. Empty
                                ' cells take no space, so later cells shift left.
                                nextSubItem += FontMeasurer.MeasureString(Printfont, subitemtj.Text).Width + lineHeight + 500

                            End If
                        End If

                    Next

                End If

            Next

            ' Another page is requested only when at least a page's worth of rows has been
            ' consumed and items remain. In every other case the job ends.
            If m_LineNo >= pageLinesCount Then
                ' Example: 120 items at 50 per page leave m_LineNo at 50 and 100 after pages one
                ' and two, so more pages follow. After page three it is 120, which ends the job.
                If m_LineNo >= itemCount Then
                    p.HasMorePages = False
                    Exit Sub
                End If

                m_FromPage = pagecount
                p.HasMorePages = True
            Else
                p.HasMorePages = False
            End If

        End Sub

#Region " FunctionsUsedForPrinting "

        Private Function GetSubItemsCount() As Integer

            ' Returns 0 on an empty list, because Items(0) throws ArgumentOutOfRangeException
            ' there. OnPrintPage calls this on every page.
            If Me.Items.Count = 0 Then Return 0
            Return Me.Items.Item(0).SubItems.Count
        End Function


        Private Function GetItem(ByVal item As Integer) As ListViewItem

            ' Callers pass indexes below Items.Count; in OnPrintPage i equals m_LineNo at the
            ' guard, which keeps it in range.
            Return Me.Items.Item(item)

        End Function

        ''' <summary>
        ''' Same proportional split as the fit branch of OnBeginPrint. m_Width is summed again from
        ''' zero first, so repeated calls don't accumulate.
        ''' </summary>
        Private Sub CalculateColumnWidths()

            Dim columnsCount As Integer = Me.Columns.Count
            Dim column As ColumnHeader
            Me.m_Width = 0
            For Each column In Me.Columns
                Me.m_Width += column.Width
            Next

            If m_PrintDocument.DefaultPageSettings.Landscape Then

                m_ColumnWidth = m_PrintDocument.DefaultPageSettings.PrintableArea.Width
            Else

                m_ColumnWidth = m_PrintDocument.DefaultPageSettings.PrintableArea.Height
            End If

            Dim noOfColumn As Integer = 0

            While columnsCount > noOfColumn
                m_ColumnList(noOfColumn) = Math.Round(CType(Me.Columns.Item(noOfColumn).Width, Single) / Me.m_Width * Me.m_ColumnWidth)
                noOfColumn = noOfColumn + 1
            End While

        End Sub


#End Region

#End Region

    End Class

End Namespace
