Imports System.Data
Imports System.IO
Imports MIROVAN.DataReportEngine

''' <summary>
''' The report engine as its callers use it: a report definition and a data set in, the report
''' out as HTML, a file, PDF and DOCX.
''' </summary>
Public Class Issue25ReportEngineTests
    Inherits LicensedTest

    Private Const Definition As String =
        "<Reporting><Report><Name>Sales</Name><Title>Sales by region</Title></Report>" &
        "<ReportSections><ReportSection><ReportItems>" &
        "<ReportParagraph><Content>Quarter &lt;one&gt; sales</Content></ReportParagraph>" &
        "<ReportDataTable><TableName>Sales</TableName></ReportDataTable>" &
        "<ReportDataTable><TableName>Staff</TableName></ReportDataTable>" &
        "</ReportItems></ReportSection></ReportSections></Reporting>"

    Private Shared Function Data() As DataSet
        Dim sales As New DataTable("Sales")
        sales.Columns.Add("Region", GetType(String))
        sales.Columns.Add("Amount", GetType(Decimal))
        sales.Rows.Add("North", 15.5D)
        sales.Rows.Add("South", 3D)
        sales.Rows.Add("East", 40D)
        Dim staff As New DataTable("Staff")
        staff.Columns.Add("Name", GetType(String))
        staff.Columns.Add("Region", GetType(String))
        staff.Rows.Add("Ada", "North")
        staff.Rows.Add("Bo", "East")
        Dim result As New DataSet()
        result.Tables.Add(sales)
        result.Tables.Add(staff)
        Return result
    End Function

    Private Shared Function BuiltReport() As Reporting
        Dim reporting As New Reporting()
        Assert.True(reporting.LoadReport(Definition))
        reporting.LoadData(Data())
        reporting.Build()
        Return reporting
    End Function

    ''' <summary>
    ''' Build a report: the definition's text and both data tables come out as HTML, in order.
    ''' </summary>
    <Fact>
    Public Sub LoadReportLoadDataBuild_GivesTheHTMLOfTextAndDataTables()
        Dim reporting As Reporting = BuiltReport()

        Dim html As String = reporting.GetHTML()

        Assert.Contains("<title>Sales by region</title>", html)
        Assert.Contains("<p>Quarter &lt;one&gt; sales</p>", html)
        Assert.Contains("<tr><th>Region</th><th>Amount</th></tr>", html)
        Assert.Contains("<tr><td>North</td><td>15.5</td></tr>", html)
        Assert.Contains("<tr><td>Bo</td><td>East</td></tr>", html)
        Assert.True(html.IndexOf("Quarter") < html.IndexOf("North") AndAlso html.IndexOf("<th>Amount") < html.IndexOf("<th>Name"))
        Assert.Equal(html, reporting.ToOutput())
        Assert.DoesNotContain("<html>", reporting.GetHTML(False))
        Assert.Equal("Sales", reporting.Report.Name)
    End Sub

    ''' <summary>
    ''' A definition that isn't XML is refused and logged; a table the data lacks is logged as
    ''' missing in the output, while the rest of the report still builds.
    ''' </summary>
    <Fact>
    Public Sub LoadReport_RefusesBrokenDefinitionAndMarksMissingTable()
        Dim broken As New Reporting()
        Assert.False(broken.LoadReport("<Reporting><ReportSections>"))
        Assert.True(broken.Report.Log.HasErrors)

        Dim reporting As New Reporting(Definition.Replace("<TableName>Staff</TableName>", "<TableName>Stock</TableName>"), Data())
        Dim html As String = reporting.GetHTML()
        Assert.Contains("No data table Stock", html)
        Assert.Contains("<td>South</td>", html)
    End Sub

    ''' <summary>
    ''' Report data and expressions: the report's data as XML, an XPath expression over it, and
    ''' rules that hold and fail.
    ''' </summary>
    <Fact>
    Public Sub ReportData_EvaluatesExpressionsAndRules()
        Dim report As New Report(New Reporting())
        report.LoadData(Data())

        Assert.Contains("<Amount>15.5</Amount>", report.GetDataXML())
        Assert.Equal("3", report.EvaluateExpression("count(//Amount)"))
        Assert.Equal("58.5", report.EvaluateExpression("sum(//Sales/Amount)"))
        Assert.False(report.RuleToBoolean("1=2", ""))
        Assert.True(report.RuleToBoolean("//Staff[Name='Bo']/Region = 'East'", ""))
        Assert.False(report.RuleToBoolean("count(//Staff) > 2", ""))
        Assert.Equal("42", report.EvaluatePython("6*7", ""))
    End Sub

    ''' <summary>
    ''' Format a report number: places, grouping, percent and parentheses; text that is no number
    ''' stays as it is.
    ''' </summary>
    <Fact>
    Public Sub ReportNumberFormat_FormatsPlacesGroupingPercentAndParens()
        Dim format As New ReportNumberFormat()
        Assert.Equal("1234568", format.Format("1234567.891"))
        format.DecimalPlaces = 2
        format.GroupDigits = TriState.True
        Assert.Equal("1,234,567.89", format.Format("1234567.891"))
        format.DecimalPlaces = 1
        format.IsPercent = True
        Assert.Equal("25.6%", format.Format("0.256"))
        format.IsPercent = False
        format.UseParensForNegative = TriState.True
        Assert.Equal("(42.5)", format.Format("-42.5"))
        Assert.Equal("abc", format.Format("abc"))
    End Sub

    ''' <summary>
    ''' Report output to file, PDF and DOCX: the built report is written as an HTML file, rendered
    ''' to a PDF and turned into a Word document holding its text and tables.
    ''' </summary>
    <Fact>
    Public Sub ReportOutput_SavesHTMLAndMakesPDFAndDocX()
        Dim reporting As Reporting = BuiltReport()
        Dim folder As String = Path.Combine(Path.GetTempPath(), "i25-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        Try
            Dim file As String = Path.Combine(folder, "sales.html")
            Assert.True(reporting.SaveHTML(file))
            Assert.Equal(reporting.GetHTML(), IO.File.ReadAllText(file))
            Assert.Equal(file, reporting.GetOutputFileName())

            Dim pdf As Byte() = reporting.GetPDF()
            Assert.Equal("%PDF", System.Text.Encoding.ASCII.GetString(pdf, 0, 4))
            Assert.True(reporting.GetPDFPageCount(pdf) >= 1)
            reporting.SavePDF(Path.Combine(folder, "sales.pdf"), True)
            Assert.True(IO.File.Exists(Path.Combine(folder, "sales.pdf")))

            Using word As DocumentFormat.OpenXml.Packaging.WordprocessingDocument = DocumentFormat.OpenXml.Packaging.WordprocessingDocument.Open(New MemoryStream(reporting.GetDocX()), False)
                Dim body As DocumentFormat.OpenXml.Wordprocessing.Body = word.MainDocumentPart.Document.Body
                Assert.Contains("Quarter <one> sales", body.InnerText)
                Dim tables = body.Elements(Of DocumentFormat.OpenXml.Wordprocessing.Table)().ToList()
                Assert.Equal(2, tables.Count)
                Assert.Equal(4, tables(0).Elements(Of DocumentFormat.OpenXml.Wordprocessing.TableRow)().Count())
                Assert.Equal("South3", tables(0).Elements(Of DocumentFormat.OpenXml.Wordprocessing.TableRow)().ElementAt(2).InnerText)
            End Using
        Finally
            Directory.Delete(folder, True)
        End Try
    End Sub

    ''' <summary>
    ''' Report items to HTML: a data table with its own columns shows those columns under their
    ''' header texts; the HTML report builder writes a table per data table with its headings.
    ''' </summary>
    <Fact>
    Public Sub ReportItems_DataTableColumnsAndHTMLReportBuilder()
        Dim reporting As New Reporting(
            "<Reporting><ReportSections><ReportSection><ReportItems><ReportDataTable><TableName>Sales</TableName>" &
            "<TableColumns><ReportDataTableColumn><Name>Amount</Name><HeaderText>Total</HeaderText></ReportDataTableColumn>" &
            "<ReportDataTableColumn><Name>Region</Name></ReportDataTableColumn></TableColumns>" &
            "</ReportDataTable></ReportItems></ReportSection></ReportSections></Reporting>", Data())
        Dim table As ReportDataTable = DirectCast(reporting.ReportSections(0).ReportItems.First(), ReportDataTable)
        Assert.Equal("<table class=""ReportDataTable"">" & Environment.NewLine & "<tr><th>Total</th><th>Region</th></tr>" & Environment.NewLine &
                     "<tr><td>15.5</td><td>North</td></tr>" & Environment.NewLine & "<tr><td>3</td><td>South</td></tr>" & Environment.NewLine &
                     "<tr><td>40</td><td>East</td></tr>" & Environment.NewLine & "</table>", table.ToOutput())

        Dim builder As New HTMLReportBuilder()
        Dim html As String = builder.GetHTMLReport(Data())
        Dim headings As String() = System.Text.RegularExpressions.Regex.Matches(html, "<th[^>]*>\s*(\w+)\s*</th>").Cast(Of System.Text.RegularExpressions.Match)().Select(Function(m) m.Groups(1).Value).ToArray()
        Assert.Equal({"Region", "Amount", "Name", "Region"}, headings)
        Assert.Equal(2, System.Text.RegularExpressions.Regex.Matches(html, "<table ").Count)
        Assert.Matches("<td [^>]*>\s*Bo\s*</td>", html)
        Assert.Contains("title='Staff'", html)
    End Sub

End Class
