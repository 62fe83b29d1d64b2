Imports MIROVAN.DataReportEngine

''' <summary>
''' Builds the HTML of an HTMLDataReportViewer's report from a data table, plainly or as its row
''' configuration (TableRow) sets out, and shows what it builds in the viewer.
''' </summary>
Public Class HTMLDataReportBuilder

    Private ReadOnly m_Viewer As HTMLReportBase
    Private ReadOnly m_Files As New DataFileConnect()
    Private m_Data As DataTable
    Private m_Config As TableRow

    Public Sub New(ByVal viewer As HTMLReportBase)
        m_Viewer = viewer
    End Sub

    ''' <summary>
    ''' The table as an HTML page: a heading row of the column names and a row for each data row.
    ''' </summary>
    Public Function CreatePlainHTMLReport(ByVal data As DataTable) As String
        m_Data = data
        m_Config = Nothing
        Return BuildPage(data, Nothing, False, TableRow.HAlign.Center)
    End Function

    ''' <summary>
    ''' Builds the report of the data file's table as the configuration sets out and shows it.
    ''' </summary>
    Public Sub CreateHTMLFromTable(ByVal filename As String, ByVal config As TableRow)
        CreateHTMLFromTable(m_Files.GetData(filename), config)
    End Sub

    Public Sub CreateHTMLFromTable(ByVal data As DataTable, ByVal config As TableRow)
        m_Viewer.LoadHTML(CreateXMLFromTable(data, config))
    End Sub

    ''' <summary>
    ''' The table as an HTML page laid out as the configuration sets out (caption, headings,
    ''' alignments, widths, border and spacing).
    ''' </summary>
    Public Function CreateXMLFromTable(ByVal data As DataTable, ByVal config As TableRow) As String
        m_Data = data
        m_Config = config
        Return BuildPage(data, config, False, If(config Is Nothing, TableRow.HAlign.Center, config.HorizontalAlign))
    End Function

    ''' <summary>
    ''' The last table built again, aligned as given, with a page break after it when asked.
    ''' </summary>
    Public Function GetXMLReport(ByVal addPageBreaks As Boolean, ByVal align As TableRow.HAlign) As String
        Return BuildPage(m_Data, m_Config, addPageBreaks, align)
    End Function

    Private Shared Function AlignName(ByVal align As TableRow.HAlign) As String
        Select Case align
            Case TableRow.HAlign.Left_Justify : Return "left"
            Case TableRow.HAlign.Right_Justify : Return "right"
            Case Else : Return "center"
        End Select
    End Function

    Private Shared Function BuildPage(ByVal data As DataTable, ByVal config As TableRow, ByVal addPageBreaks As Boolean, ByVal align As TableRow.HAlign) As String
        Dim html As New System.Text.StringBuilder()
        Dim title As String = If(config IsNot Nothing AndAlso Not String.IsNullOrEmpty(config.Heading), config.Heading, If(data Is Nothing, "", data.TableName))
        html.AppendLine("<html><head><meta charset=""utf-8"" /><title>" & Encode(title) & "</title></head><body>")
        html.Append("<table align=""" & AlignName(align) & """")
        If config IsNot Nothing Then
            html.AppendFormat(" border=""{0}"" cellpadding=""{1}"" cellspacing=""{2}""", config.Border, config.CellPadding, config.CellSpacing)
            If Not String.IsNullOrEmpty(config.Width) Then html.Append(" width=""" & config.Width & """")
            If Not String.IsNullOrEmpty(config.Height) Then html.Append(" height=""" & config.Height & """")
            If Not String.IsNullOrEmpty(config.CSSClass) Then html.Append(" class=""" & config.CSSClass & """")
        Else
            html.Append(" border=""1""")
        End If
        If addPageBreaks Then html.Append(" style=""page-break-after:always""")
        html.AppendLine(">")
        If Not String.IsNullOrEmpty(title) Then html.AppendLine("<caption>" & Encode(title) & "</caption>")
        If data IsNot Nothing Then
            html.Append("<tr>")
            For Each column As DataColumn In data.Columns
                Dim heading As String = If(config Is Nothing, Nothing, config.GetHeaderForField(column.ColumnName))
                html.Append("<th" & CellAttributes(config, column.ColumnName) & ">" & Encode(If(String.IsNullOrEmpty(heading), column.ColumnName, heading)) & "</th>")
            Next
            html.AppendLine("</tr>")
            For Each row As DataRow In data.Rows
                html.Append("<tr>")
                For Each column As DataColumn In data.Columns
                    html.Append("<td" & CellAttributes(config, column.ColumnName) & ">" & Encode(Convert.ToString(row(column))) & "</td>")
                Next
                html.AppendLine("</tr>")
            Next
        End If
        html.AppendLine("</table>")
        html.AppendLine("</body></html>")
        Return html.ToString()
    End Function

    Private Shared Function CellAttributes(ByVal config As TableRow, ByVal field As String) As String
        If config Is Nothing OrElse Not config.FieldExists(field) Then Return ""
        Dim attributes As String = ""
        Dim align As String = config.GetAlignForField(field)
        Dim width As String = config.GetWidthForField(field)
        If Not String.IsNullOrEmpty(align) Then attributes &= " align=""" & align & """"
        If Not String.IsNullOrEmpty(width) Then attributes &= " width=""" & width & """"
        Return attributes
    End Function

    Private Shared Function Encode(ByVal text As String) As String
        Return System.Net.WebUtility.HtmlEncode(text)
    End Function

End Class

''' <summary>
''' Reads the table of a data file (an XML data set) for the HTML report viewer.
''' </summary>
Public Class DataFileConnect

    ''' <summary>
    ''' The first table of the XML data file; an empty table when the file holds none.
    ''' </summary>
    Public Function GetData(ByVal filename As String) As DataTable
        Dim data As New DataSet()
        data.ReadXml(filename)
        If data.Tables.Count = 0 Then Return New DataTable()
        Return data.Tables(0)
    End Function

End Class
