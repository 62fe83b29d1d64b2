Imports System.Data
Imports System.IO
Imports MIROVAN.DataReportEngine

''' <summary>
''' The report engine as its callers use it: a report definition and a data set in, the report
''' out as HTML, a file, PDF and DOCX.
''' </summary>
Public Class ReportBuildTests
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
        Assert.Contains("<Staff>", reporting.GetDataXML())
        Assert.Equal(Definition, reporting.GetRDL())
        Dim section As String = reporting.ReportSections.First().ToOutput()
        Assert.StartsWith("<p>Quarter &lt;one&gt; sales</p>", section)
        Assert.Contains(section, html)
    End Sub

    ''' <summary>
    ''' A definition that isn't XML is refused and logged; a table the data lacks is marked as
    ''' missing in the output and as an error in the build log, while the rest of the report still builds.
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
        Assert.Contains(reporting.Report.Log.Values, Function(i) i.Name = "ReportDataTable" AndAlso i.Status = ReportBuildItem.BuildStatuses.Error AndAlso i.Details.EndsWith("No data table Stock"))
        Assert.Contains(reporting.Report.Log.Values, Function(i) i.Name = "ReportDataTable" AndAlso i.Status = ReportBuildItem.BuildStatuses.Success)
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
        Dim folder As String = Path.Combine(Path.GetTempPath(), "reportbuild-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        Try
            Dim file As String = Path.Combine(folder, "sales.html")
            Assert.True(reporting.SaveHTML(file))
            Assert.Equal(reporting.GetHTML(), IO.File.ReadAllText(file))
            Assert.Equal(file, reporting.GetOutputFileName())
            IO.File.Delete(file)
            Assert.True(reporting.SaveHTML())
            Assert.Equal(reporting.GetHTML(), IO.File.ReadAllText(file))
            Assert.False(New Reporting(Definition).SaveHTML())
            Dim text As String = Path.Combine(folder, "sales.txt")
            Assert.True(reporting.SaveText(text))
            Assert.Contains("Quarter <one> sales", IO.File.ReadAllText(text))
            Assert.Contains("East40", IO.File.ReadAllText(text).Replace(vbLf, "").Replace(vbCr, ""))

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
    ''' header texts, formatted by the report's data format (its number format); the HTML report
    ''' builder writes a table per data table with its headings.
    ''' </summary>
    <Fact>
    Public Sub ReportItems_DataTableColumnsAndHTMLReportBuilder()
        Dim reporting As New Reporting(
            "<Reporting><Report><ReportDataFormats><ReportDataFormat><Name>Money</Name><NumberFormat><DecimalPlaces>2</DecimalPlaces>" &
            "<GroupDigits>True</GroupDigits></NumberFormat></ReportDataFormat></ReportDataFormats></Report>" &
            "<ReportSections><ReportSection><ReportItems><ReportDataTable><TableName>Sales</TableName>" &
            "<TableColumns><ReportDataTableColumn><Name>Amount</Name><HeaderText>Total</HeaderText><DataFormat>Money</DataFormat></ReportDataTableColumn>" &
            "<ReportDataTableColumn><Name>Region</Name></ReportDataTableColumn></TableColumns>" &
            "</ReportDataTable></ReportItems></ReportSection></ReportSections></Reporting>", Data())
        Dim table As ReportDataTable = DirectCast(reporting.ReportSections(0).ReportItems.First(), ReportDataTable)
        Assert.Equal("<table class=""ReportDataTable"">" & Environment.NewLine & "<tr><th>Total</th><th>Region</th></tr>" & Environment.NewLine &
                     "<tr><td>15.50</td><td>North</td></tr>" & Environment.NewLine & "<tr><td>3.00</td><td>South</td></tr>" & Environment.NewLine &
                     "<tr><td>40.00</td><td>East</td></tr>" & Environment.NewLine & "</table>", table.ToOutput())

        Dim builder As New HTMLReportBuilder()
        Dim html As String = builder.GetHTMLReport(Data())
        Dim headings As String() = System.Text.RegularExpressions.Regex.Matches(html, "<th[^>]*>\s*(\w+)\s*</th>").Cast(Of System.Text.RegularExpressions.Match)().Select(Function(m) m.Groups(1).Value).ToArray()
        Assert.Equal({"Region", "Amount", "Name", "Region"}, headings)
        Assert.Equal(2, System.Text.RegularExpressions.Regex.Matches(html, "<table ").Count)
        Assert.Matches("<td [^>]*>\s*Bo\s*</td>", html)
        Assert.Contains("title='Staff'", html)
    End Sub

    ''' <summary>
    ''' The HTML report builder in pages: each page of RowsPerPage rows is a table of its own that
    ''' opens with the headings, and each page file holds its own; a long table builds all its rows.
    ''' </summary>
    <Fact>
    Public Sub HTMLReportBuilder_PagesAndLongTables()
        Dim folder As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        Dim builder As New HTMLReportBuilder() With {.TableConfig = New MIROVAN.DataReportEngine.TableRow With {.PagedPrint = True}, .RowsPerPage = 2, .ReportFile = Path.Combine(folder, "Sales.html")}
        Dim html As String = builder.GetHTMLReport(Data().Tables("Sales"))
        Assert.Equal(2, System.Text.RegularExpressions.Regex.Matches(html, "<table title='Sales'").Count)
        Assert.Equal(2, System.Text.RegularExpressions.Regex.Matches(html, "</table>").Count)
        Assert.Matches("(?s)</table>\s*<table [^>]*>\s*<tr [^>]*><th [^>]*>\s*Region\s*</th>.*East.*</table>\s*$", html)
        ' Each page file holds its own table: its headings and its rows.
        Assert.Matches("(?s)^<table title='Sales'[^>]*>\s*<tr [^>]*><th [^>]*>\s*Region\s*</th>.*North.*South.*</table>\s*$", File.ReadAllText(Path.Combine(folder, "Sales_1.html")))
        Assert.Matches("(?s)^<table title='Sales'[^>]*>\s*<tr [^>]*><th [^>]*>\s*Region\s*</th>.*East.*</table>\s*$", File.ReadAllText(Path.Combine(folder, "Sales_2.html")))
        Assert.DoesNotContain("North", File.ReadAllText(Path.Combine(folder, "Sales_2.html")))
        Directory.Delete(folder, True)

        Dim table As New DataTable("Readings")
        table.Columns.Add("Reading", GetType(Integer))
        For i As Integer = 1 To 33000
            table.Rows.Add(i)
        Next
        html = New HTMLReportBuilder().GetHTMLReport(table)
        Assert.Contains(">" & Environment.NewLine & "33000" & Environment.NewLine & "</td>", html)
    End Sub

    ''' <summary>
    ''' Groups write their own items; a paragraph whose rule query fails is left out (and logged);
    ''' images come out as embedded PNGs: a base64 picture, a QR code, and a picture file, whose
    ''' missing file is reported in place.
    ''' </summary>
    <Fact>
    Public Sub ReportItems_GroupsRulesAndImages()
        Dim pixel As String
        Using bitmap As New System.Drawing.Bitmap(3, 2), stream As New MemoryStream()
            bitmap.Save(stream, System.Drawing.Imaging.ImageFormat.Png)
            pixel = Convert.ToBase64String(stream.ToArray())
        End Using
        Dim reporting As New Reporting(
            "<Reporting><ReportSections><ReportSection><ReportItems>" &
            "<ReportGroup><ReportItems><ReportParagraph><Content>In group</Content></ReportParagraph>" &
            "<ReportParagraph><Content>Many staff</Content><Rule>Query</Rule><RuleQuery>count(//Staff) &gt; 5</RuleQuery></ReportParagraph>" &
            "<ReportParagraph><Content>Some staff</Content><Rule>Query</Rule><RuleQuery>count(//Staff) = 2</RuleQuery></ReportParagraph>" &
            "</ReportItems></ReportGroup>" &
            "<ReportImage><ImageType>Base64</ImageType><Base64>" & pixel & "</Base64><Alt>dot</Alt></ReportImage>" &
            "<ReportImage><ImageType>QRCode</ImageType><QRCode><Value>https://example.org/sales</Value></QRCode></ReportImage>" &
            "<ReportImage><ImageType>Picture</ImageType><ContentFile><URI>/nonexistent/logo.png</URI></ContentFile></ReportImage>" &
            "</ReportItems></ReportSection></ReportSections></Reporting>", Data())

        Dim html As String = reporting.GetHTML(False)

        Assert.Contains("<div class=""ReportGroup"">" & Environment.NewLine & "<p>In group</p>", html)
        Assert.DoesNotContain("Many staff", html)
        Assert.Contains("<p>Some staff</p>", html)
        Assert.Contains("<img src=""data:image/png;base64," & pixel & """ alt=""dot""/>", html)
        Assert.Contains("No image file /nonexistent/logo.png", html)
        Dim images = System.Text.RegularExpressions.Regex.Matches(html, "base64,([^""]+)")
        Assert.Equal(2, images.Count)
        Using qr As System.Drawing.Image = System.Drawing.Image.FromStream(New MemoryStream(Convert.FromBase64String(images(1).Groups(1).Value)))
            Assert.True(qr.Width > 20 AndAlso qr.Width = qr.Height)
        End Using
        Assert.Contains(reporting.Report.Log.Values, Function(i) i.Details = "Report item left out by its rule.")
    End Sub

    ''' <summary>
    ''' A grouped data table writes a heading and a table per value of its group column; a
    ''' calendar writes its month; a sub report written in another file is built on the main
    ''' report's data, and one whose file is missing leaves the rest of the report standing.
    ''' </summary>
    <Fact>
    Public Sub ReportItems_GroupingCalendarAndSubReport()
        Dim folder As String = Path.Combine(Path.GetTempPath(), "reportbuild-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        Try
            Dim subFile As String = Path.Combine(folder, "staff.xml")
            IO.File.WriteAllText(subFile, "<Reporting><ReportSections><ReportSection><ReportItems>" &
                "<ReportParagraph><Content>Staff list</Content></ReportParagraph><ReportDataTable><TableName>Staff</TableName></ReportDataTable>" &
                "</ReportItems></ReportSection></ReportSections></Reporting>")
            Dim reporting As New Reporting(
                "<Reporting><ReportSections><ReportSection><ReportItems>" &
                "<ReportDataTableGrouping><GroupBy>Region</GroupBy><Header><Content>By region</Content></Header>" &
                "<ReportTable><TableName>Staff</TableName></ReportTable></ReportDataTableGrouping>" &
                "<ReportCalendar><VisibleDate><Value>2024-02-01</Value></VisibleDate></ReportCalendar>" &
                "<ReportSubReport><ContentFile><URI>" & subFile & "</URI></ContentFile></ReportSubReport>" &
                "<ReportSubReport><ContentFile><URI>" & Path.Combine(folder, "missing.xml") & "</URI></ContentFile></ReportSubReport>" &
                "<ReportParagraph><Content>The end</Content></ReportParagraph>" &
                "</ReportItems></ReportSection></ReportSections></Reporting>", Data())

            Dim html As String = reporting.GetHTML(False)

            Assert.Contains("<p>By region</p><h3 class=""ReportDataGroup"">North</h3>" & Environment.NewLine & "<table class=""ReportDataTable"">" & Environment.NewLine &
                            "<tr><th>Name</th><th>Region</th></tr>" & Environment.NewLine & "<tr><td>Ada</td><td>North</td></tr>" & Environment.NewLine & "</table>", html)
            Assert.Contains("<h3 class=""ReportDataGroup"">East</h3>", html)
            Assert.Contains("February", html)
            Assert.Matches(">29</a>|>29<", html)
            Assert.Contains("<div class=""ReportSection"">" & Environment.NewLine & "<p>Staff list</p>", html)
            Assert.Contains("<td>Bo</td><td>East</td>", html.Substring(html.IndexOf("Staff list")))
            Assert.DoesNotContain("<html>", html.Substring(html.IndexOf("Staff list")))
            Assert.Contains("<p>The end</p>", html)

            Dim picked As New ReportSubReporting() With {.ContentFile = New ReportSubReportingFile() With {.DataURI = New DataURIBuilder(New Uri(subFile))}}
            picked.Build()
            Assert.Contains("<p>Staff list</p>", picked.ToOutput())
        Finally
            Directory.Delete(folder, True)
        End Try
    End Sub

    ''' <summary>
    ''' Constants write their value as text (encoded) or as HTML, and one that can't be read (no
    ''' content file) is logged and left out; a barcode image is drawn for its value at the bar
    ''' height it is given.
    ''' </summary>
    <Fact>
    Public Sub ReportItems_ConstantsAndBarcode()
        Dim reporting As New Reporting(
            "<Reporting><ReportSections><ReportSection><ReportItems>" &
            "<ReportConstant><Content>Q1 &amp; Q2</Content><ContentFile><URI/></ContentFile></ReportConstant>" &
            "<ReportConstant><Content>no file</Content></ReportConstant>" &
            "<ReportConstant><TextType>HTML</TextType><Content>&lt;hr/&gt;</Content><ContentFile><URI/></ContentFile></ReportConstant>" &
            "<ReportImage><ImageType>Barcode</ImageType><Barcode><Value>SALES-42</Value><MaxBarHeight>30</MaxBarHeight><BarScale>2</BarScale></Barcode></ReportImage>" &
            "</ReportItems></ReportSection></ReportSections></Reporting>", Data())

        Dim html As String = reporting.GetHTML(False)

        Assert.Contains("<p>Q1 &amp; Q2</p>" & Environment.NewLine & "<hr/>", html)
        Assert.DoesNotContain("no file", html)
        Assert.Contains(reporting.Report.Log.Values, Function(i) i.Name = "ReportConstant" AndAlso i.Status = ReportBuildItem.BuildStatuses.Error)
        Dim barcode As String = System.Text.RegularExpressions.Regex.Match(html, "base64,([^""]+)").Groups(1).Value
        Using image As System.Drawing.Image = System.Drawing.Image.FromStream(New MemoryStream(Convert.FromBase64String(barcode)))
            Assert.Equal(30, image.Height)
            Assert.True(image.Width > 100)
        End Using
    End Sub

    ''' <summary>
    ''' A pivot table writes a row per value of its row column and a column per value of its pivot
    ''' column, each cell the sum (or count) of its data column.
    ''' </summary>
    <Fact>
    Public Sub ReportItems_PivotTable()
        Dim orders As New DataTable("Orders")
        orders.Columns.Add("Region", GetType(String))
        orders.Columns.Add("Quarter", GetType(String))
        orders.Columns.Add("Amount", GetType(Integer))
        For Each row In {New Object() {"North", "Q1", 10}, New Object() {"North", "Q1", 5}, New Object() {"North", "Q2", 7}, New Object() {"South", "Q2", 4}}
            orders.Rows.Add(row)
        Next
        Dim data As New DataSet()
        data.Tables.Add(orders)
        Dim pivot As String = "<ReportDataPivotTable><TableName>Orders</TableName><PivotFunction>{0}</PivotFunction>" &
            "<TableColumns><ReportDataPivotTableColumn><Name>Region</Name></ReportDataPivotTableColumn></TableColumns>" &
            "<PivotColumn><Name>Quarter</Name></PivotColumn><DataColumn><Name>Amount</Name></DataColumn></ReportDataPivotTable>"
        Dim reporting As New Reporting("<Reporting><ReportSections><ReportSection><ReportItems>" & String.Format(pivot, "Sum") & String.Format(pivot, "Count") &
                                       "</ReportItems></ReportSection></ReportSections></Reporting>", data)

        Dim html As String = reporting.GetHTML(False)

        Assert.Contains("<tr><th>Region</th><th>Q1</th><th>Q2</th></tr>" & Environment.NewLine & "<tr><td>North</td><td>15</td><td>7</td></tr>" & Environment.NewLine &
                        "<tr><td>South</td><td></td><td>4</td></tr>", html)
        Assert.Contains("<tr><td>North</td><td>2</td><td>1</td></tr>" & Environment.NewLine & "<tr><td>South</td><td>0</td><td>1</td></tr>", html)
    End Sub

End Class
