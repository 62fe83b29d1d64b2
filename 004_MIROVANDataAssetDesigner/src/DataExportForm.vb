''' <summary>
''' The dialog the data designers export their result data through.
''' </summary>
Public Class DataExportForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The data to export; CSV, JSON and XLSX take its table named TableName, or its first table.
    ''' </summary>
    Public Property DataSet As DataSet
    ''' <summary>
    ''' Empty or Nothing makes ExportData take the DataSet's first table.
    ''' </summary>
    Public Property TableName As String

    ''' <summary>
    ''' The format picked: XML, CSV, JSON or XLSX.
    ''' </summary>
    Public Property ExportFormat As String
        Get
            ' Nothing when no item is selected, which btnOK_Click checks before exporting.
            Return CStr(cboFormat.SelectedItem)
        End Get
        Set(value As String)
            cboFormat.SelectedItem = value
        End Set
    End Property

    Public Property FileName As String
        Get
            Return txtFileName.Text
        End Get
        Set(value As String)
            txtFileName.Text = value
        End Set
    End Property

    Private Sub btnBrowse_Click(sender As Object, e As EventArgs) Handles btnBrowse.Click
        ' The dialog's default extension follows the chosen format, so "XLSX" gives "xlsx"; with
        ' no format chosen it falls back to "xml".
        Using dlg As New SaveFileDialog With {.FileName = FileName, .DefaultExt = If(ExportFormat, "xml").ToLowerInvariant()}
            If dlg.ShowDialog(Me) = DialogResult.OK Then FileName = dlg.FileName
        End Using
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        ' On missing input the dialog stays open and nothing is written.
        If ExportFormat Is Nothing OrElse String.IsNullOrWhiteSpace(FileName) Then
            MessageBox.Show(Me, "Choose a format and a file name.", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End If
        ExportData()
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' Writes the data to the file in the format picked.
    ''' </summary>
    Public Sub ExportData()
        ' The table is chosen for every format, although the XML branch writes the whole DataSet
        ' instead.
        Dim table As DataTable = If(String.IsNullOrEmpty(TableName), DataSet.Tables(0), DataSet.Tables(TableName))
        Select Case ExportFormat
            Case "CSV"
                Dim lines As New List(Of String)
                ' The first line holds the column names, escaped like the values that follow.
                lines.Add(String.Join(",", table.Columns.Cast(Of DataColumn)().Select(Function(c) CsvField(c.ColumnName))))
                For Each row As DataRow In table.Rows
                    ' Convert.ToString turns DBNull into an empty string, so null cells become
                    ' empty fields.
                    lines.Add(String.Join(",", row.ItemArray.Select(Function(v) CsvField(Convert.ToString(v)))))
                Next
                IO.File.WriteAllLines(FileName, lines)
            Case "JSON"
                IO.File.WriteAllText(FileName, Newtonsoft.Json.JsonConvert.SerializeObject(table, Newtonsoft.Json.Formatting.Indented))
            Case "XLSX"
                Using book As New ClosedXML.Excel.XLWorkbook()
                    book.Worksheets.Add(table)
                    book.SaveAs(FileName)
                End Using
            ' Any format other than CSV, JSON or XLSX, including "XML", writes every table of the
            ' DataSet.
            Case Else
                DataSet.WriteXml(FileName)
        End Select
    End Sub

    Private Shared Function CsvField(ByVal value As String) As String
        ' Fields without a comma, quote, CR or LF are written as they are; otherwise inner quotes
        ' are doubled and the field is wrapped, so a"b becomes "a""b".
        If value.IndexOfAny({","c, ControlChars.Quote, ControlChars.Cr, ControlChars.Lf}) < 0 Then Return value
        Return ControlChars.Quote & value.Replace(ControlChars.Quote, ControlChars.Quote & ControlChars.Quote) & ControlChars.Quote
    End Function

End Class
