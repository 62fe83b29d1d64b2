Imports System.Data
Imports System.IO
Imports MIROVAN.DataReportEngine
Imports MIROVAN.DataReportDesigner

''' <summary>
''' Reports on file data (CSV, JSON, XLSX), publishing with the report's data, report number
''' formats and the report properties window.
''' </summary>
Public Class ReportDataTests
    Inherits LicensedTest
    Implements IDisposable

    Private ReadOnly m_Folder As String = Path.Combine(Path.GetTempPath(), "reportdata-" & Guid.NewGuid().ToString("N"))

    Public Sub New()
        Directory.CreateDirectory(m_Folder)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Directory.Delete(m_Folder, True)
    End Sub

    Private Function WriteFile(ByVal name As String, ByVal text As String) As String
        Dim file As String = Path.Combine(m_Folder, name)
        IO.File.WriteAllText(file, text)
        Return file
    End Function

    ''' <summary>
    ''' A report definition whose data source is the given file, read as the given data type, with
    ''' one data table item for the table named.
    ''' </summary>
    Private Shared Function Definition(ByVal dataFile As String, ByVal dataType As String, ByVal table As String) As String
        Return "<Reporting><Report><Name>Sales</Name><DataFile>" & dataFile & "</DataFile><DataType>" & dataType & "</DataType></Report>" &
            "<ReportSections><ReportSection><ReportItems><ReportDataTable><TableName>" & table & "</TableName></ReportDataTable>" &
            "</ReportItems></ReportSection></ReportSections></Reporting>"
    End Function

    Private Shared Function BuildHTML(ByVal rdl As String) As String
        Dim reporting As New Reporting()
        Assert.True(reporting.LoadReport(rdl))
        reporting.LoadData()
        reporting.Build()
        Return reporting.GetHTML()
    End Function

    ''' <summary>
    ''' Build a report on file data: a definition naming a CSV, JSON or XLSX data file and its type
    ''' builds with the file's rows.
    ''' </summary>
    <Fact>
    Public Sub Build_ReadsTheReportsCsvJsonAndXlsxDataFiles()
        Dim csv As String = WriteFile("sales.csv", "Region,Amount" & vbLf & "North,15.5" & vbLf & """South, East"",3" & vbLf)
        Dim html As String = BuildHTML(Definition(csv, "CSV_WithHeader", "sales"))
        Assert.Contains("<tr><th>Region</th><th>Amount</th></tr>", html)
        Assert.Contains("<tr><td>North</td><td>15.5</td></tr>", html)
        Assert.Contains("<tr><td>South, East</td><td>3</td></tr>", html)

        Dim json As String = WriteFile("staff.json", "{""Staff"":[{""Name"":""Ada"",""Age"":31},{""Name"":""Bo"",""Age"":45}]}")
        html = BuildHTML(Definition(json, "JSon", "Staff"))
        Assert.Contains("<tr><td>Ada</td><td>31</td></tr>", html)
        Assert.Contains("<tr><td>Bo</td><td>45</td></tr>", html)

        Dim xlsx As String = Path.Combine(m_Folder, "stock.xlsx")
        Using book As New ClosedXML.Excel.XLWorkbook()
            Dim sheet = book.Worksheets.Add("Stock")
            sheet.Cell(1, 1).Value = "Item" : sheet.Cell(1, 2).Value = "Count"
            sheet.Cell(2, 1).Value = "Cleat" : sheet.Cell(2, 2).Value = 2
            sheet.Cell(3, 1).Value = "Rope" : sheet.Cell(3, 2).Value = 7
            book.SaveAs(xlsx)
        End Using
        html = BuildHTML(Definition(xlsx, "XLSX_WithHeader", "Stock"))
        Assert.Contains("<tr><th>Item</th><th>Count</th></tr>", html)
        Assert.Contains("<tr><td>Rope</td><td>7</td></tr>", html)
    End Sub

    ''' <summary>
    ''' LoadData with a data type name (or its start) reads the file as that type; without a header
    ''' the columns are numbered; a JSON array is one table named after the file; a missing data
    ''' file is logged as an error and the report still builds without its table.
    ''' </summary>
    <Fact>
    Public Sub LoadData_ReadsByTypeNameAndLogsAMissingFile()
        Dim csv As String = WriteFile("plain.csv", "a,1" & vbLf & "b,2" & vbLf)
        Dim reporting As New Reporting()
        reporting.LoadData(csv, "CSV_NoHeader")
        Dim table As DataTable = CType(reporting.Report.DataSource, DataSet).Tables("plain")
        Assert.Equal({"Column1", "Column2"}, table.Columns.Cast(Of DataColumn)().Select(Function(c) c.ColumnName).ToArray())
        Assert.Equal(2, table.Rows.Count)

        Dim json As String = WriteFile("rows.json", "[{""k"":""x""},{""k"":""y""}]")
        reporting.LoadData(json, "json")
        Assert.Equal(2, CType(reporting.Report.DataSource, DataSet).Tables("rows").Rows.Count)

        Dim html As String = BuildHTML(Definition(Path.Combine(m_Folder, "missing.csv"), "CSV_WithHeader", "missing"))
        Assert.Contains("No data table missing", html)
        Dim missing As New Reporting()
        missing.LoadReport(Definition(Path.Combine(m_Folder, "missing.csv"), "CSV_WithHeader", "missing"))
        missing.LoadData()
        Assert.True(missing.Report.Log.HasErrors)
    End Sub

    ''' <summary>
    ''' Publishing: a publish of a report on a CSV file writes the HTML with the file's rows.
    ''' </summary>
    <Fact>
    Public Sub Publish_BuildsTheReportWithItsData()
        Dim csv As String = WriteFile("regions.csv", "Region,Amount" & vbLf & "North,15.5" & vbLf & "West,8" & vbLf)
        Dim rdl As String = WriteFile("regions.xml", Definition(csv, "CSV_WithHeader", "regions"))
        Dim publish As New ReportPublish() With {.ReportName = "regions", .ReportSource = Global.MIROVAN.DataAssetEngine.DataStore.ResourceSources.Shared_File,
            .ReportFile = rdl, .PublishEnabled = True, .PublishFile = New PublishFile(New Uri(Path.Combine(m_Folder, "regions.html"))) With {.Type = PublishFile.PublishTypes.HTML}}

        Dim log = publish.Publish()

        Assert.Equal(ReportBuildItem.BuildStatuses.Success, log.Status)
        Dim html As String = File.ReadAllText(Path.Combine(m_Folder, "regions.html"))
        Assert.Contains("<tr><td>West</td><td>8</td></tr>", html)
        Assert.DoesNotContain("No data table", html)
    End Sub

    ''' <summary>
    ''' Report number format: a fraction keeps its leading zero unless the format turns it off.
    ''' </summary>
    <Fact>
    Public Sub ReportNumberFormat_KeepsTheLeadingZero()
        Dim format As New ReportNumberFormat() With {.DecimalPlaces = 2}
        Assert.Equal("0.50", format.Format("0.5"))
        Assert.Equal("-0.25", format.Format("-0.25"))
        format.LeadingDigit = TriState.False
        Assert.Equal(".50", format.Format("0.5"))
    End Sub

    ''' <summary>
    ''' A report data source item's field: the values of the field in the rows its column selects,
    ''' joined by commas (an empty field gives an empty value); its CSV form writes an empty field
    ''' as an empty value.
    ''' </summary>
    <Fact>
    Public Sub ReportDataSourceItem_JoinsTheFieldOfTheSelectedRows()
        Dim table As New DataTable("Depots")
        table.Columns.Add("Open", GetType(Boolean))
        table.Columns.Add("Region", GetType(String))
        table.Rows.Add(True, "North")
        table.Rows.Add(False, "South")
        table.Rows.Add(True, "East")
        Dim item As New ReportDataSourceItem() With {.Data = table}
        Assert.Equal("North,East", item.GetFieldValue(New ReportDataColumn() With {.Name = "Open"}, "Region"))

        table.Rows.Add(True, DBNull.Value)
        Assert.Equal("North,East,", item.GetFieldValue(New ReportDataColumn() With {.Name = "Open"}, "Region"))
        Assert.EndsWith("""Region"";""East""" & vbNewLine & """Open"";""True""" & vbNewLine & """Region"";""""", item.ToCSV())
    End Sub

    ''' <summary>
    ''' Report properties: Support > Create Support File opens the window with no item; Open reads
    ''' the report item a file holds into the grid, Publish writes its HTML, Save writes it back.
    ''' </summary>
    <Fact>
    Public Sub ReportProperties_OpensPublishesAndSavesAReportItemFile()
        Dim source As String = Path.Combine(m_Folder, "note.xml")
        Dim text As New ReportText() With {.Content = "Harbour closed on Sunday"}
        text.Serialize(source)
        AppUI.ShowReportLicenseFile()
        Dim form As ReportPropertiesForm = Windows.Forms.Application.OpenForms.OfType(Of ReportPropertiesForm)().Single()
        Try
            Assert.Null(form.ReportItem)
            Assert.False(form.btnPublish.Enabled)

            AnswerFileDialog(source)
            form.btnOpen.PerformClick()
            Dim item As ReportText = Assert.IsType(Of ReportText)(form.ReportItem)
            Assert.Equal("Harbour closed on Sunday", item.Content)
            Assert.Equal("Report Properties :: " & source, form.Text)
            Assert.True(form.btnPublish.Enabled)

            item.Content = "Harbour open"
            AnswerFileDialog(Path.Combine(m_Folder, "note.html"))
            form.btnPublish.PerformClick()
            Assert.Contains("<p>Harbour open</p>", File.ReadAllText(Path.Combine(m_Folder, "note.html")))

            AnswerFileDialog(Path.Combine(m_Folder, "saved.xml"))
            form.btnSave.PerformClick()
            Assert.Equal("Harbour open", CType(New ReportText().Deserialize(File.ReadAllText(Path.Combine(m_Folder, "saved.xml"))), ReportText).Content)
        Finally
            form.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Report properties: a paragraph opened into the grid keeps its text, and Publish writes it.
    ''' </summary>
    <Fact>
    Public Sub ReportProperties_ShowsAParagraphWithItsText()
        Dim source As String = Path.Combine(m_Folder, "para.xml")
        Call New ReportParagraph() With {.Content = "Harbour closed on Sunday"}.Serialize(source)
        AppUI.ShowReportLicenseFile()
        Dim form As ReportPropertiesForm = Windows.Forms.Application.OpenForms.OfType(Of ReportPropertiesForm)().Single()
        Try
            AnswerFileDialog(source)
            form.btnOpen.PerformClick()
            form.Properties.Refresh()
            Windows.Forms.Application.DoEvents()
            Assert.Equal("Harbour closed on Sunday", Assert.IsType(Of ReportParagraph)(form.ReportItem).Content)

            AnswerFileDialog(Path.Combine(m_Folder, "para.html"))
            form.btnPublish.PerformClick()
            Assert.Contains("Harbour closed on Sunday", File.ReadAllText(Path.Combine(m_Folder, "para.html")))
        Finally
            form.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Report properties: an item opened, edited and saved closes without asking to save again.
    ''' </summary>
    <Fact>
    Public Sub ReportProperties_ClosesWithoutAskingAfterASave()
        Dim source As String = Path.Combine(m_Folder, "note.xml")
        Call New ReportText() With {.Content = "Harbour closed"}.Serialize(source)
        AppUI.ShowReportLicenseFile()
        Dim form As ReportPropertiesForm = Windows.Forms.Application.OpenForms.OfType(Of ReportPropertiesForm)().Single()
        Dim asked As Boolean = False
        Dim watch As New Windows.Forms.Timer With {.Interval = 200}
        AddHandler watch.Tick, Sub()
                                   Dim box = Windows.Forms.Application.OpenForms.Cast(Of Windows.Forms.Form)().LastOrDefault(Function(f) f.Visible AndAlso f.GetType().Name.Contains("MessageBox"))
                                   If box Is Nothing Then Return
                                   asked = True
                                   AllControls(box).OfType(Of Windows.Forms.Button)().First(Function(b) b.Text.Replace("&", "") = "Cancel").PerformClick()
                               End Sub
        Try
            AnswerFileDialog(source)
            form.btnOpen.PerformClick()
            CType(form.ReportItem, ReportText).Content = "Harbour open"
            form.SetIsDirty()
            AnswerFileDialog(Path.Combine(m_Folder, "saved.xml"))
            form.btnSave.PerformClick()
            watch.Start()
            form.Close()
            Assert.False(asked)
            Assert.True(form.IsDisposed)
        Finally
            watch.Dispose()
            form.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Report properties: Yes to saving on close, then Cancel in the save dialog, keeps the window
    ''' open with its edits unsaved, so the next close asks again.
    ''' </summary>
    <Fact>
    Public Sub ReportProperties_StaysOpenWhenTheSaveOnCloseIsCancelled()
        Dim source As String = Path.Combine(m_Folder, "note.xml")
        Call New ReportText() With {.Content = "Harbour closed"}.Serialize(source)
        AppUI.ShowReportLicenseFile()
        Dim form As ReportPropertiesForm = Windows.Forms.Application.OpenForms.OfType(Of ReportPropertiesForm)().Single()
        Try
            AnswerFileDialog(source)
            form.btnOpen.PerformClick()
            CType(form.ReportItem, ReportText).Content = "Harbour open"
            form.SetIsDirty()
            AnswerMessageBox("Yes")
            Answer(Function(f) f.GetType().FullName.Contains("CommonDialog"),
                   Sub(dialog) AllControls(dialog).OfType(Of Windows.Forms.Button)().First(Function(b) b.Text.Replace("&", "") = "Cancel").PerformClick())
            form.Close()
            Assert.False(form.IsDisposed)
            Assert.Equal("Harbour open", CType(form.ReportItem, ReportText).Content)

            AnswerMessageBox("No")
            form.Close()
            Assert.True(form.IsDisposed)
        Finally
            form.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Report properties on an image item: a picture item saved to a file opens in the window with
    ''' its image in the preview, and an edited picture is saved back.
    ''' </summary>
    <Fact>
    Public Sub ReportProperties_OpensEditsAndSavesAnImageItem()
        Dim png As Func(Of Integer, String) =
            Function(width)
                Using bitmap As New System.Drawing.Bitmap(width, 2), stream As New MemoryStream()
                    bitmap.Save(stream, System.Drawing.Imaging.ImageFormat.Png)
                    Return Convert.ToBase64String(stream.ToArray())
                End Using
            End Function
        Dim source As String = Path.Combine(m_Folder, "logo.xml")
        Dim imaging As New ReportImaging() With {.ImageType = ReportImaging.ImageTypes.Base64, .Base64 = png(3)}
        imaging.Serialize(source)
        AppUI.ShowReportLicenseFile()
        Dim form As ReportPropertiesForm = Windows.Forms.Application.OpenForms.OfType(Of ReportPropertiesForm)().Single()
        Try
            AnswerFileDialog(source)
            form.btnOpen.PerformClick()
            Dim item As ReportImaging = Assert.IsType(Of ReportImaging)(form.ReportItem)
            Assert.Equal(3, form.ImagePreview.Image.Width)

            item.Base64 = png(7)
            AnswerFileDialog(Path.Combine(m_Folder, "logo2.xml"))
            form.btnSave.PerformClick()
            Dim saved = CType(New ReportImaging().Deserialize(File.ReadAllText(Path.Combine(m_Folder, "logo2.xml"))), ReportImaging)
            Assert.Equal(7, saved.GetImage().Width)
        Finally
            form.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' A gauge item's image, as the properties window's image panel shows it: the needle points at
    ''' the gauge's value along the base arc (50 of 0 to 100 on a 270 degree arc from 135 degrees:
    ''' straight up); a gauge without a size has none.
    ''' </summary>
    <Fact>
    Public Sub ReportProperties_ShowsAGaugeItemsImage()
        Dim gauge As New ReportGaugeBase() With {.Size = New ReportDrawing.Size(100, 100), .MinValue = 0, .MaxValue = 100, .BaseArcStart = 135, .BaseArcSweep = 270,
            .BaseArcRadius = 40, .BaseArcWidth = 2, .NeedleRadius = 35, .NeedleWidth = 3, .NeedleType = ReportGaugeBase.NeedleTypes.Thin, .NeedleColor2HTML = "#FF0000", .Content = "50"}
        Dim source As String = Path.Combine(m_Folder, "gauge.xml")
        Dim imaging As New ReportImaging() With {.ImageType = ReportImaging.ImageTypes.Gauge, .Gauge = gauge}
        imaging.Serialize(source)
        AppUI.ShowReportLicenseFile()
        Dim form As ReportPropertiesForm = Windows.Forms.Application.OpenForms.OfType(Of ReportPropertiesForm)().Single()
        Try
            AnswerFileDialog(source)
            form.btnOpen.PerformClick()
            Dim image As System.Drawing.Bitmap = Assert.IsType(Of System.Drawing.Bitmap)(form.ImagePreview.Image)
            Assert.Equal(New System.Drawing.Size(100, 100), image.Size)
            Assert.Equal(System.Drawing.Color.Red.ToArgb(), image.GetPixel(50, 25).ToArgb())
            Assert.NotEqual(System.Drawing.Color.Red.ToArgb(), image.GetPixel(75, 50).ToArgb())
        Finally
            form.Dispose()
        End Try
        Assert.Null(New ReportGaugeBase().GetImage())
    End Sub

    ''' <summary>
    ''' The image of a report imaging item, as the properties window previews it: its embedded
    ''' Base64 picture, its QR code, its picture file; none for a missing file.
    ''' </summary>
    <Fact>
    Public Sub ReportImagingGetImage_DrawsTheImageOfItsType()
        Dim png As String
        Using bitmap As New System.Drawing.Bitmap(3, 2), stream As New MemoryStream()
            bitmap.Save(stream, System.Drawing.Imaging.ImageFormat.Png)
            png = Convert.ToBase64String(stream.ToArray())
            File.WriteAllBytes(Path.Combine(m_Folder, "dot.png"), stream.ToArray())
        End Using
        Dim imaging As New ReportImaging() With {.ImageType = ReportImaging.ImageTypes.Base64, .Base64 = png}
        Assert.Equal(New System.Drawing.Size(3, 2), imaging.GetImage().Size)

        imaging = New ReportImaging() With {.ImageType = ReportImaging.ImageTypes.QRCode, .QRCode = New ReportQRCode()}
        Assert.Null(ReportImaging.GetImage(imaging))
        imaging.QRCode.Value = "https://example.org/harbour"
        Assert.True(ReportImaging.GetImage(imaging).Width > 20)
        imaging.QRCode.Scale = 6
        imaging.QRCode.Version = 5
        imaging.QRCode.ErrorCorrect = ThoughtWorks.QRCode.Codec.QRCodeEncoder.ERROR_CORRECTION.H
        imaging.QRCode.Color = New ReportColour() With {.ForeColor = System.Drawing.Color.Navy}
        Using image As System.Drawing.Bitmap = DirectCast(ReportImaging.GetImage(imaging), System.Drawing.Bitmap)
            Assert.Equal(37 * 6, image.Width)
            Assert.Equal(System.Drawing.Color.Navy.ToArgb(), image.GetPixel(0, 0).ToArgb())
            Dim read As ZXing.Result = New ZXing.BarcodeReader() With {.Options = New ZXing.Common.DecodingOptions() With {.PureBarcode = True}}.Decode(image)
            Assert.Equal("https://example.org/harbour", read.Text)
            Assert.Equal("H", read.ResultMetadata(ZXing.ResultMetadataType.ERROR_CORRECTION_LEVEL).ToString())
        End Using

        imaging = New ReportImaging() With {.ImageType = ReportImaging.ImageTypes.Picture, .ContentFile = New ReportImageFile() With {.URI = Path.Combine(m_Folder, "dot.png")}}
        Assert.Equal(3, ReportImaging.GetImage(imaging).Width)
        imaging.ContentFile.URI = Path.Combine(m_Folder, "nosuch.png")
        Assert.Null(ReportImaging.GetImage(imaging))
    End Sub

    ''' <summary>
    ''' Text typed into an image item's Size and Center rows, converted as the properties grid
    ''' converts it, sets the gauge's size and centre.
    ''' </summary>
    <Fact>
    Public Sub ReportPropertiesGrid_TypedSizeAndCenterSetTheGauge()
        Dim gauge As New ReportGaugeBase()
        Dim rows As ComponentModel.PropertyDescriptorCollection = ComponentModel.TypeDescriptor.GetProperties(gauge)
        For Each row In {"Size", "Center"}
            rows(row).SetValue(gauge, rows(row).Converter.ConvertFromString(Nothing, Globalization.CultureInfo.InvariantCulture, "160, 120"))
        Next
        Assert.Equal(New System.Drawing.Size(160, 120), gauge.Size.ToSize())
        Assert.Equal(New System.Drawing.Point(160, 120), New System.Drawing.Point(gauge.Center.X, gauge.Center.Y))
    End Sub

    ''' <summary>
    ''' HTML to PDF from the designer: before a build the PDF commands are off; after Build, Save
    ''' PDF writes the report's PDF, Publish Report > PDF writes it with its HTML, and Build >
    ''' Section PDF writes the PDF of the chosen item's section alone.
    ''' </summary>
    <Fact>
    Public Sub Designer_SavesPublishesAndBuildsSectionPDFs()
        Dim csv As String = WriteFile("fees.csv", "Port,Fee" & vbLf & "North,15.5" & vbLf & "West,8" & vbLf)
        AppUI.ShowReportDesigner()
        Dim designer As ReportDesignerForm = AppUI.ReportDesigner
        Try
            designer.NewFile("<Reporting><Report><Name>Fees</Name><DataFile>" & csv & "</DataFile><DataType>CSV_WithHeader</DataType></Report><ReportSections>" &
                "<ReportSection><ReportItems><ReportParagraph><Content>Harbour fees</Content></ReportParagraph></ReportItems></ReportSection>" &
                "<ReportSection><ReportItems><ReportDataTable><TableName>fees</TableName></ReportDataTable></ReportItems></ReportSection></ReportSections></Reporting>")
            Assert.False(designer.mnuFileSavePDF.Enabled)
            designer.ExecuteToolStripButton.PerformClick()
            Assert.True(designer.mnuFileSavePDF.Enabled)

            AnswerFileDialog(Path.Combine(m_Folder, "fees.pdf"))
            designer.mnuFileSavePDF.PerformClick()
            Assert.Equal("%PDF", System.Text.Encoding.ASCII.GetString(File.ReadAllBytes(Path.Combine(m_Folder, "fees.pdf")), 0, 4))
            Assert.False(File.Exists(Path.Combine(m_Folder, "fees.html")))

            AnswerFileDialog(Path.Combine(m_Folder, "published.pdf"))
            designer.mnuFilePublishPDF.PerformClick()
            Assert.True(File.Exists(Path.Combine(m_Folder, "published.pdf")))
            Assert.Contains("<tr><td>West</td><td>8</td></tr>", File.ReadAllText(Path.Combine(m_Folder, "published.html")))

            designer.trvReport.SelectedNode = AllNodes(designer.trvReport.Nodes).First(Function(n) CType(n.Tag, Xml.XmlElement).Name = "ReportDataTable")
            AnswerFileDialog(Path.Combine(m_Folder, "section.pdf"))
            designer.mnuBuildSectionPDF.PerformClick()
            Assert.Equal("%PDF", System.Text.Encoding.ASCII.GetString(File.ReadAllBytes(Path.Combine(m_Folder, "section.pdf")), 0, 4))
            Dim page As String = designer.Reporting.BuildPDF(designer.Reporting.ReportSections(1)).Objects.Single().HtmlText
            Assert.Contains("<tr><td>North</td><td>15.5</td></tr>", page)
            Assert.DoesNotContain("Harbour fees", page)
        Finally
            designer.Close()
            designer.Dispose()
        End Try
    End Sub

    Private Shared Function AllNodes(ByVal nodes As Windows.Forms.TreeNodeCollection) As IEnumerable(Of Windows.Forms.TreeNode)
        Return nodes.Cast(Of Windows.Forms.TreeNode)().SelectMany(Function(n) {n}.Concat(AllNodes(n.Nodes)))
    End Function

End Class
