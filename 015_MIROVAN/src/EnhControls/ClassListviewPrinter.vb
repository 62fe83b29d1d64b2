Namespace EnhControls

    ''' <summary>
    ''' Prints a list control (EnhListView) page by page: the title, the column headers and the rows
    ''' that fit on the page, with grid lines and check boxes when asked for.
    ''' </summary>
    Public NotInheritable Class ClassListviewPrinter

        ''' <summary>
        ''' The printing options kept between print jobs (want_gridlines, want_checkboxes,
        ''' column_widths, fit_to_page).
        ''' </summary>
        Private Shared ReadOnly PrinterState As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)

        ''' <summary>
        ''' The height of a page's printable area, in hundredths of an inch (a letter page with
        ''' one-inch margins).
        ''' </summary>
        Private Const PageBodyHeight As Single = 900.0F

        Private Sub New()
        End Sub

        Public Shared Sub SetValueInPrinterState(ByVal name As String, ByVal value As String)
            PrinterState(name) = value
        End Sub

        ''' <summary>
        ''' The kept option, or the default when it was never set.
        ''' </summary>
        Public Shared Function GetValueFromPrinterState(ByVal name As String, ByVal defaultValue As String) As String
            Dim value As String = Nothing
            If PrinterState.TryGetValue(name, value) Then Return value
            Return defaultValue
        End Function

        ''' <summary>
        ''' The numbers of a comma or semicolon separated list; entries that are no number are left
        ''' out.
        ''' </summary>
        Public Shared Function StringsToSingles(ByVal text As String) As Single()
            Dim values As New List(Of Single)
            If String.IsNullOrEmpty(text) Then Return values.ToArray()
            For Each part As String In text.Split(New Char() {","c, ";"c}, StringSplitOptions.RemoveEmptyEntries)
                Dim value As Single
                If Single.TryParse(part.Trim(), Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, value) Then values.Add(value)
            Next
            Return values.ToArray()
        End Function

        Private Shared Function TitleFont() As Font
            Return New Font(Control.DefaultFont.FontFamily, 12.0F, FontStyle.Bold)
        End Function

        ''' <summary>
        ''' How many rows fit on a page under the title and the column headers; gives back the
        ''' header's and a row's height.
        ''' </summary>
        Public Shared Function GetRowsPerPage(ByVal columnCount As Integer, ByVal gridlines As Boolean, ByVal checkboxes As Boolean, ByVal showChecked As Boolean,
                                              ByRef headerHeight As Single, ByRef rowHeight As Single, ByVal title As String) As Integer
            rowHeight = Control.DefaultFont.GetHeight(100.0F) + If(gridlines, 4.0F, 2.0F)
            headerHeight = rowHeight
            If Not String.IsNullOrEmpty(title) Then
                Using font As Font = TitleFont()
                    headerHeight += font.GetHeight(100.0F) + 4.0F
                End Using
            End If
            Dim body As Single = PageBodyHeight - headerHeight - If(showChecked, rowHeight, 0.0F)
            Return Math.Max(1, CInt(Math.Floor(body / rowHeight)))
        End Function

        ''' <summary>
        ''' Prints the page's rows of the list inside the bounds: the title, the column headers and
        ''' the rows; the column widths given are used while they last, the rest of the width is
        ''' shared by the other columns.
        ''' </summary>
        Public Shared Sub PrintPage(ByVal list As ListViewClassBass, ByVal pageNo As Integer, ByVal g As Graphics, ByVal bounds As RectangleF,
                                    ByVal rowsPerPage As Integer, ByVal columnCount As Integer, ByVal gridlines As Boolean, ByVal checkboxes As Boolean,
                                    ByVal showChecked As Boolean, ByVal headerHeight As Single, ByVal columnWidths As Single(), ByVal rowHeight As Single,
                                    ByVal title As String)
            If columnCount <= 0 OrElse rowsPerPage <= 0 Then Return
            Dim widths(columnCount - 1) As Single
            Dim given As Single = 0
            Dim givenCount As Integer = 0
            For i As Integer = 0 To columnCount - 1
                If columnWidths IsNot Nothing AndAlso i < columnWidths.Length Then
                    widths(i) = columnWidths(i)
                    given += widths(i)
                    givenCount += 1
                End If
            Next
            For i As Integer = givenCount To columnCount - 1
                widths(i) = Math.Max(0, bounds.Width - given) / (columnCount - givenCount)
            Next

            Dim font As Font = Control.DefaultFont
            Dim y As Single = bounds.Top
            If Not String.IsNullOrEmpty(title) Then
                Using titleFontValue As Font = TitleFont()
                    g.DrawString(title, titleFontValue, Brushes.Black, bounds.Left, y)
                    y += titleFontValue.GetHeight(g) + 4.0F
                End Using
            End If

            Dim x As Single = bounds.Left
            Using headerFont As New Font(font, FontStyle.Bold)
                For i As Integer = 0 To columnCount - 1
                    Dim cell As New RectangleF(x, y, widths(i), rowHeight)
                    If i < list.Columns.Count Then g.DrawString(list.Columns(i).Text, headerFont, Brushes.Black, cell)
                    If gridlines Then g.DrawRectangle(Pens.Black, cell.X, cell.Y, cell.Width, cell.Height)
                    x += widths(i)
                Next
            End Using
            y += rowHeight

            Dim first As Integer = pageNo * rowsPerPage
            Dim last As Integer = Math.Min(first + rowsPerPage, list.Items.Count) - 1
            For index As Integer = first To last
                Dim item As ListViewItem = list.Items(index)
                x = bounds.Left
                For i As Integer = 0 To columnCount - 1
                    Dim cell As New RectangleF(x, y, widths(i), rowHeight)
                    Dim text As String = If(i < item.SubItems.Count, item.SubItems(i).Text, String.Empty)
                    If i = 0 AndAlso checkboxes Then text = If(item.Checked, "[x] ", "[ ] ") & text
                    g.DrawString(text, font, Brushes.Black, cell)
                    If gridlines Then g.DrawRectangle(Pens.Black, cell.X, cell.Y, cell.Width, cell.Height)
                    x += widths(i)
                Next
                y += rowHeight
            Next

            If showChecked Then
                g.DrawString(String.Format("Checked: {0} of {1}", list.ItemsCheckedCount(), list.Items.Count), font, Brushes.Black, bounds.Left, y)
            End If
        End Sub

    End Class

End Namespace
