Imports System.IO
Imports System.Windows.Forms
Imports MIROVAN.DataReportDesigner
Imports MIROVAN.DataReportEngine

''' <summary>
''' IndigoDRD's report manager tools and recent reports, the report designer's PDF items, field
''' pick and chart data, the build log details, image items' output and publishing results.
''' </summary>
Public Class ReportDesignerManagerTests
    Inherits LicensedTest

    Private Const Sales As String = "<Sales><Orders><Region>North</Region><Amount>10</Amount></Orders><Orders><Region>South</Region><Amount>20</Amount></Orders><Regions><Name>North</Name></Regions></Sales>"

    Private Shared Function TempFile(ByVal extension As String, ByVal text As String) As String
        Dim file As String = Path.Combine(Path.GetTempPath(), "designermanager-" & Guid.NewGuid().ToString("N") & extension)
        IO.File.WriteAllText(file, text)
        Return file
    End Function

    ''' <summary>A new report designer, as the report manager's Document Designer opens it.</summary>
    Private Shared Function OpenDesigner() As ReportDesignerForm
        CloseDesigner()
        AppUI.ShowReportDesigner()
        Return AppUI.ReportDesigner
    End Function

    Private Shared Sub CloseDesigner()
        If AppUI.ReportDesigner IsNot Nothing AndAlso Not AppUI.ReportDesigner.IsDisposed Then AppUI.ReportDesigner.Dispose()
    End Sub

    ''' <summary>Runs handle on the first shown window of the type as soon as it is open.</summary>
    Private Shared Function OnWindow(ByVal typeName As String, ByVal handle As Action(Of Form)) As Timer
        Dim poll As New Timer() With {.Interval = 100}
        AddHandler poll.Tick, Sub()
                                  Dim found As Form = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.GetType().Name = typeName AndAlso f.Visible)
                                  If found Is Nothing Then Return
                                  poll.Stop()
                                  handle(found)
                              End Sub
        poll.Start()
        Return poll
    End Function

    ''' <summary>
    ''' The report manager's RTF, Text, Log, CSV, CSS, IronPython and JavaScript editors open the rich
    ''' text editor window, its HTML and Content editors the HTML editor window: the one copy in the
    ''' content editor library that IndigoDQM's AppUI opens too.
    ''' </summary>
    <Fact>
    Public Sub ReportManager_EditorItemsOpenTheSharedEditorWindows()
        Using manager As New ReportManagementTools()
            manager.Show()
            For Each c In {Tuple.Create(manager.ToolsItemRTFEditor, "RTFEditorForm"), Tuple.Create(manager.ToolsItemTextEditor, "RTFEditorForm"),
                           Tuple.Create(manager.ToolsItemUtilityTextEditor, "RTFEditorForm"), Tuple.Create(manager.ToolsItemHTMLEditor, "HTMLEditorForm"),
                           Tuple.Create(manager.ToolsItemContentEditor, "HTMLEditorForm"), Tuple.Create(manager.ToolsItemCSVEditor, "RTFEditorForm"),
                           Tuple.Create(manager.ToolsItemCSSEditor, "RTFEditorForm"), Tuple.Create(manager.ToolsItemPythonEditor, "RTFEditorForm"),
                           Tuple.Create(manager.ToolsItemScriptEditor, "RTFEditorForm")}
                c.Item1.PerformClick()
                Dim editor As Form = Application.OpenForms(c.Item2)
                Assert.True(editor IsNot Nothing, c.Item1.Name & " opens " & c.Item2)
                editor.Close()
            Next
            Global.MIROVAN.IndigoDQM.AppUI.ShowRTFEditor()
            manager.ToolsItemRTFEditor.PerformClick()
            Assert.Equal(1, Application.OpenForms.Cast(Of Form)().Count(Function(f) f.Name = "RTFEditorForm"))
            Application.OpenForms("RTFEditorForm").Close()
        End Using
    End Sub

    ''' <summary>
    ''' File > Most Recent Files lists the designer's recent reports; OK on one opens it in the
    ''' report designer, OK with none picked opens nothing.
    ''' </summary>
    <Fact>
    Public Sub RecentFiles_OkOpensThePickedReportInTheDesigner()
        Dim first As String = TempFile(".xml", "<Reporting><Report><Name>First</Name></Report></Reporting>")
        Dim second As String = TempFile(".xml", "<Reporting><Report><Name>Second</Name></Report></Reporting>")
        Dim mru As New Global.MIROVAN.UtilityLibrary.MRUFileManager()
        mru.Initialize("Software\MIROVAN\IndigoDRD\ReportDesigner\MRU")
        mru.LoadFromRegistry()
        mru.Add(first)
        mru.Add(second)
        CloseDesigner()
        If AppUI.ReportRecentFiles IsNot Nothing Then AppUI.ReportRecentFiles.Dispose()
        Using manager As New ReportManagementTools()
            manager.Show()
            Try
                manager.mnuFileRecent.PerformClick()
                Member(Of Button)(AppUI.ReportRecentFiles, "btnOK").PerformClick()
                Assert.True(AppUI.ReportDesigner Is Nothing OrElse AppUI.ReportDesigner.IsDisposed)

                manager.mnuFileRecent.PerformClick()
                Dim list As ListView = AppUI.ReportRecentFiles.RecentListView
                list.Items.Cast(Of ListViewItem)().First(Function(i) CStr(i.Tag) = first).Selected = True
                Member(Of Button)(AppUI.ReportRecentFiles, "btnOK").PerformClick()
                Assert.Equal(first, AppUI.ReportDesigner.ReportFileName)
                Assert.Contains("<Name>First</Name>", AppUI.ReportDesigner.XmlReport.Text)
            Finally
                CloseDesigner()
                mru.Remove(first)
                mru.Remove(second)
                File.Delete(first)
                File.Delete(second)
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' More than five recent files are all read back after a restart, so the next save keeps them.
    ''' </summary>
    <Fact>
    Public Sub RecentFiles_MoreThanFiveAreReadBackAfterARestart()
        Const key As String = "Software\MIROVAN\Tests\RecentReportsMRU"
        Dim saved As New Global.MIROVAN.UtilityLibrary.MRUFileManager()
        saved.Initialize(key)
        For i As Integer = 1 To 7
            saved.Add("/tmp/recent-" & i & ".xml")
        Next
        Dim restarted As New Global.MIROVAN.UtilityLibrary.MRUFileManager()
        restarted.Initialize(key)
        restarted.LoadFromRegistry()
        Microsoft.Win32.Registry.CurrentUser.DeleteSubKeyTree(key)
        Assert.Equal(saved.List.Cast(Of String)(), restarted.List.Cast(Of String)())
    End Sub

    ''' <summary>
    ''' Publish Report > PDF is off before a Build, as Save PDF is, and on after it; the data table's
    ''' table is picked with a double-click in the field window, whose OK and Cancel lie inside it;
    ''' the chart designer opened from the report designer gets the open data source's table.
    ''' </summary>
    <Fact>
    Public Sub Designer_PdfAfterBuildFieldPickAndChartData()
        Dim data As String = TempFile(".xml", Sales)
        Dim designer = OpenDesigner()
        Try
            designer.NewFile("<Reporting><Report><Name>R</Name></Report><ReportSections><ReportSection><Name>S</Name><ReportItems><ReportDataTable><Name>T</Name></ReportDataTable></ReportItems></ReportSection></ReportSections></Reporting>")
            Assert.False(designer.mnuFilePublishPDF.Enabled)
            Assert.False(designer.mnuFileSavePDF.Enabled)

            designer.OpenDataSource(data)
            designer.trvReport.SelectedNode = designer.trvReport.Nodes(0).Nodes(1).Nodes(0)
            Using OnWindow("InsertFieldForm", Sub(f)
                                                  Assert.Same(Member(Of Button)(f, "btnOK"), f.AcceptButton)
                                                  Assert.True(f.ClientRectangle.Contains(Member(Of Button)(f, "btnCancel").Bounds))
                                                  Dim list = f.Controls.Find("lsvItems", True).OfType(Of ListView)().First()
                                                  Dim regions = list.Items.Cast(Of ListViewItem).First(Function(i) i.Text = "Regions")
                                                  regions.Selected = True
                                                  regions.Focused = True
                                                  GetType(Control).GetMethod("OnMouseDoubleClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(list, {New MouseEventArgs(MouseButtons.Left, 2, 5, 5, 0)})
                                              End Sub)
                designer.mnuEditReportItem.PerformClick()
            End Using
            Assert.Contains("<TableName>Regions</TableName>", designer.XmlReport.Text)

            designer.mnuBuildRun.PerformClick()
            Assert.True(designer.mnuFilePublishPDF.Enabled)

            designer.ToolsItemChartDesigner.PerformClick()
            Dim chart As ReportChartDesignForm = Application.OpenForms.OfType(Of ReportChartDesignForm)().Last()
            Using OnWindow("InsertFieldForm", Sub(f)
                                                  Dim list = f.Controls.Find("lsvItems", True).OfType(Of ListView)().First()
                                                  list.Items.Cast(Of ListViewItem).First(Function(i) i.Text = "Amount").Selected = True
                                                  Member(Of Button)(f, "btnOK").PerformClick()
                                              End Sub)
                chart.mnuEditChartFields.PerformClick()
            End Using
            Assert.Contains("YValueMembers=""Amount""", chart.ChartXML)
            chart.Close()
        Finally
            CloseDesigner()
            File.Delete(data)
        End Try
    End Sub

    ''' <summary>
    ''' Build log details: Up, Down and Copy show in the log list at once, and OK (on while an entry
    ''' is shown) closes the details.
    ''' </summary>
    <Fact>
    Public Sub BuildLogDetails_MovesAndCopiesShowInTheListAndOkCloses()
        Dim designer = OpenDesigner()
        Try
            designer.NewFile("<Reporting><Report><Name>R</Name></Report><ReportSections><ReportSection><Name>S</Name><ReportItems><ReportDataTable><Name>T</Name><TableName>drd_absent</TableName></ReportDataTable></ReportItems></ReportSection></ReportSections></Reporting>")
            designer.mnuBuildRun.PerformClick()
            designer.ShowBuildLogToolStripMenuItem.PerformClick()
            Dim log As ReportBuildLogForm = Application.OpenForms.OfType(Of ReportBuildLogForm)().Last()
            Dim names = Function() log.lsvBuildLog.Items.Cast(Of ListViewItem)().Select(Function(i) String.Join("|", i.SubItems.Cast(Of ListViewItem.ListViewSubItem)().Select(Function(c) c.Text))).ToArray()
            Dim before = names()
            log.lsvBuildLog.Items(1).Selected = True
            log.DetailsToolStripMenuItem.PerformClick()
            Dim details As ReportBuildLogDetailsForm = log.rptInfoForm
            details.cmdUp.PerformClick()
            Assert.Equal(before(1), names()(0))
            Assert.Equal(before(0), names()(1))
            details.cmdCopy.PerformClick()
            Assert.Equal(before.Length + 1, log.lsvBuildLog.Items.Count)
            Assert.True(details.cmdOK.Enabled)
            details.cmdOK.PerformClick()
            Assert.False(details.Visible)
            log.Close()
        Finally
            CloseDesigner()
        End Try
    End Sub

    ''' <summary>
    ''' A gauge item's output carries the PNG the gauge draws; a shape item's its stored image.
    ''' </summary>
    <Fact>
    Public Sub ImagingOutput_CarriesTheGaugeAndShapeImages()
        Dim gauge As New ReportGaugeBase() With {.Size = New ReportDrawing.Size(40, 30), .MaxValue = 100, .BaseArcSweep = 270, .BaseArcRadius = 10, .BaseArcWidth = 2}
        Dim html As String = New ReportImaging() With {.ImageType = ReportImaging.ImageTypes.Gauge, .Gauge = gauge}.ToOutput()
        Dim source As String = html.Substring(html.IndexOf("base64,") + 7).Split(""""c)(0)
        Using image As Drawing.Image = Drawing.Image.FromStream(New MemoryStream(Convert.FromBase64String(source)))
            Assert.Equal(New Drawing.Size(40, 30), image.Size)
        End Using
        Dim shape As New ReportShapeBase()
        Dim shapeImage As String = Convert.ToBase64String(New Byte() {137, 80, 78, 71})
        shape.GetType().GetField("_ContextItem", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).SetValue(shape, shapeImage)
        Assert.Contains("base64," & shapeImage & """", New ReportImaging() With {.ImageType = ReportImaging.ImageTypes.Shape, .Shape = shape}.ToOutput())
    End Sub

    ''' <summary>
    ''' A publish whose report's data file is missing is logged as that error and writes nothing; one
    ''' whose data file is there is logged as published.
    ''' </summary>
    <Fact>
    Public Sub Publish_MissingDataFileIsLoggedAsTheError()
        Dim data As String = TempFile(".xml", Sales)
        Dim output As String = Path.ChangeExtension(data, ".html")
        Dim definition = Function(file As String) "<Reporting><Report><Name>P</Name><DataFile>" & file & "</DataFile><DataType>XML_Document</DataType></Report><ReportSections><ReportSection><ReportItems><ReportDataTable><TableName>Orders</TableName></ReportDataTable></ReportItems></ReportSection></ReportSections></Reporting>"
        Try
            Dim publish As New ReportPublish() With {.ReportName = "P", .ReportText = definition(data), .PublishEnabled = True, .PublishFile = New PublishFile(New Uri(output))}
            Assert.Equal(ReportBuildItem.BuildStatuses.Success, publish.Publish().Status)
            File.Delete(output)
            publish.ReportText = definition(data & ".missing")
            Dim log = publish.Publish()
            Assert.Equal(ReportBuildItem.BuildStatuses.Error, log.Status)
            Assert.Equal("No data file " & data & ".missing", log.Details)
            Assert.False(File.Exists(output))
        Finally
            File.Delete(data)
            File.Delete(output)
        End Try
    End Sub

End Class
