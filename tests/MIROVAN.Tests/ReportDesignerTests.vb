Imports System.IO
Imports System.Windows.Forms
Imports MIROVAN.DataReportDesigner

''' <summary>
''' Tests the report designer through its own menu items, toolbar buttons, tree and property grids.
''' The areas covered are opening and layout, file open/edit/save with recent files, the item tree,
''' builds on open data, and the build log's status filters. Each designer test gets its window from
''' OpenDesigner and reads results from the tree (flattened by NodeTexts), the XML text and the
''' status bar. A Finally always calls CloseDesigner, so the next test finds no live designer.
''' Report and data files come from TempFile.
''' </summary>
Public Class ReportDesignerTests
    Inherits LicensedTest

    ''' <summary>
    ''' Opens the designer as the tray's Rule Builder item does (FormHandler.OpenReportDesigner
    ''' through AppUI.ShowReportDesigner).
    ''' </summary>
    Private Shared Function OpenDesigner() As ReportDesignerForm
        ' A manager closed by an earlier test is no open manager.
        If AppUI.ReportManagementTools IsNot Nothing AndAlso AppUI.ReportManagementTools.IsDisposed Then AppUI.ReportManagementTools = Nothing
        ' The window is read back from AppUI.ReportDesigner after the show call, so the test works
        ' on the same instance AppUI holds and CloseDesigner later disposes.
        AppUI.ShowReportDesigner()
        Return AppUI.ReportDesigner
    End Function

    Private Shared Sub CloseDesigner()
        ' Skips when no designer was opened or it is already disposed, so calling this twice, or
        ' after a failed open, does nothing.
        If AppUI.ReportDesigner IsNot Nothing AndAlso Not AppUI.ReportDesigner.IsDisposed Then
            ' Close raises the form's closing events; Dispose alone would not.
            AppUI.ReportDesigner.Close()
            AppUI.ReportDesigner.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Checks only the empty window's structure: the main menu strip, the report tree, both
    ''' property grids, three view tabs and a size above 300 pixels each way.
    ''' </summary>
    <Fact>
    Public Sub Designer_OpensLaidOutWithMenusTreeGridsAndTabs()
        Dim designer = OpenDesigner()
        Try
            Assert.True(designer.Visible)
            ' Same, not just present on the form: MainMenuStrip must name this very strip for
            ' Windows Forms to treat it as the form's main menu.
            Assert.Same(designer.MainMenu1, designer.MainMenuStrip)
            Assert.Contains(designer.mnuFile, designer.MainMenu1.Items.Cast(Of ToolStripItem))
            Assert.True(designer.trvReport.Visible)
            Assert.True(designer.ItemProperties.Visible)
            Assert.True(designer.DataSourceProperties.Visible)
            Assert.Equal(3, designer.tabReportView.TabPages.Count)
            Assert.True(designer.Width > 300 AndAlso designer.Height > 300)
        Finally
            CloseDesigner()
        End Try
    End Sub

    ''' <summary>
    ''' Flattens a tree recursively: each node's text, followed by its children in parentheses, with
    ''' siblings joined by commas. For example, a root Reporting with children "Report: Sales" and
    ''' "ReportSection: Intro" gives "Reporting(Report: Sales,ReportSection: Intro)". An empty
    ''' collection gives "".
    ''' </summary>
    Private Shared Function NodeTexts(ByVal nodes As TreeNodeCollection) As String
        Dim parts As New List(Of String)
        For Each node As TreeNode In nodes
            parts.Add(node.Text & If(node.Nodes.Count > 0, "(" & NodeTexts(node.Nodes) & ")", ""))
        Next
        Return String.Join(",", parts)
    End Function

    Private Shared Function TempFile(ByVal name As String, ByVal text As String) As String
        ' Each call makes a new GUID-named folder, so a test can place sibling files such as
        ' r2.xml next to r1.xml without clashing with other tests.
        Dim folder As String = Path.Combine(Path.GetTempPath(), "reportdesigner-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        Dim file As String = Path.Combine(folder, name)
        ' With Nothing as text only the path is returned and no file is written.
        If text IsNot Nothing Then IO.File.WriteAllText(file, text)
        Return file
    End Function

    ''' <summary>
    ''' File open (through the recent-file join), the tree and XML tab showing it, a new item, Save
    ''' As to another file, which lands in the recent files; a broken file and a vanished recent
    ''' file are reported in the status bar.
    ''' </summary>
    <Fact>
    Public Sub Designer_OpensEditsAndSavesAReportFile()
        Dim r1 As String = TempFile("r1.xml", "<Reporting><Report><Name>Sales</Name></Report><ReportSections><ReportSection><Name>Intro</Name></ReportSection></ReportSections></Reporting>")
        Dim designer = OpenDesigner()
        Try
            ' Opens through the recent-file path. The asserts then check the tree, the XML tab,
            ' the file name in the title and a clean dirty flag.
            designer.OpenMRUFile(r1)
            Assert.Equal("Reporting(Report: Sales,ReportSection: Intro)", NodeTexts(designer.trvReport.Nodes))
            Assert.Contains("<Name>Intro</Name>", designer.XmlReport.Text)
            Assert.Contains("r1.xml", designer.Text)
            Assert.False(designer.IsDirty)

            ' Under the root, index 0 is the Report node and index 1 the section, as the tree
            ' string asserted above shows.
            designer.trvReport.SelectedNode = designer.trvReport.Nodes(0).Nodes(1)
            ' A paragraph added under the section is named Paragraph1 and marks the report dirty.
            designer.NewReportParagraphToolStripMenuItem.PerformClick()
            Assert.Equal("Reporting(Report: Sales,ReportSection: Intro(ReportParagraph: Paragraph1))", NodeTexts(designer.trvReport.Nodes))
            Assert.True(designer.IsDirty)

            Dim r2 As String = Path.Combine(Path.GetDirectoryName(r1), "r2.xml")
            ' Saving to a new path clears IsDirty and moves ReportFileName to r2. The file is
            ' reloaded from disk to check that the paragraph sits under
            ' ReportSections/ReportSection/ReportItems.
            designer.SaveFile(r2)
            Assert.False(designer.IsDirty)
            Dim saved As New Xml.XmlDocument()
            saved.Load(r2)
            Assert.Equal("Paragraph1", saved.SelectSingleNode("/Reporting/ReportSections/ReportSection/ReportItems/ReportParagraph/Name").InnerText)
            Assert.Equal(r2, designer.ReportFileName)
            designer.mnuFile.ShowDropDown()
            designer.mnuFile.HideDropDown()
            ' The recent entry is found by its Tag holding the full saved path, not by its display
            ' text.
            Dim recent = designer.mnuFileRecent.DropDownItems.Cast(Of ToolStripItem).FirstOrDefault(Function(i) r2.Equals(i.Tag))
            Assert.NotNull(recent)

            ' The report is reset and r2 deleted, so clicking its recent entry hits a missing
            ' file: the status reports it and ReportFileName stays empty.
            designer.NewFile("")
            File.Delete(r2)
            recent.PerformClick()
            Assert.StartsWith("The file is not found", designer.ToolStripStatus.Text)
            Assert.Equal("", designer.ReportFileName)

            ' The Name element is never closed, so the XML cannot parse; the designer leaves the
            ' tree empty and says so in the status bar.
            Dim broken As String = TempFile("broken.xml", "<Reporting><Report><Name>Sales</Report>")
            designer.OpenMRUFile(broken)
            Assert.Equal(0, designer.trvReport.Nodes.Count)
            Assert.StartsWith("The report XML is not valid", designer.ToolStripStatus.Text)
        Finally
            CloseDesigner()
        End Try
    End Sub

    ''' <summary>
    ''' The item tree: new items of each kind go under the selected section or group, or beside
    ''' another selected item (where the engine builds them); copy and paste, cut,
    ''' delete and move up/down change the report XML, and the first item cannot move up.
    ''' </summary>
    <Fact>
    Public Sub Designer_ItemTreeNewCopyPasteCutDeleteAndMove()
        Dim designer = OpenDesigner()
        Try
            designer.NewFile("<Reporting><Report><Name>R</Name></Report></Reporting>")
            ' A lambda, so each use reads the tree's current first node after edits.
            Dim root = Function() designer.trvReport.Nodes(0)
            designer.NewReportChartToolStripMenuItem.PerformClick()
            Assert.StartsWith("Select a section", designer.ToolStripStatus.Text)
            designer.trvReport.SelectedNode = root()
            designer.NewReportSectionButton.PerformClick()
            designer.trvReport.SelectedNode = root()
            designer.NewReportDataTableToolStripMenuItem.PerformClick()
            Assert.StartsWith("Select a section", designer.ToolStripStatus.Text)
            ' After the new section, Nodes(1) under the root is Section1. The data table and then
            ' the chart go into it in that order, and the chart ends up selected.
            designer.trvReport.SelectedNode = root().Nodes(1)
            designer.NewReportDataTableToolStripMenuItem.PerformClick()
            designer.trvReport.SelectedNode = root().Nodes(1)
            designer.NewReportChartToolStripMenuItem.PerformClick()
            Assert.Equal("Reporting(Report: R,ReportSection: Section1(ReportDataTable: DataTable1,ReportChart: Chart1))", NodeTexts(designer.trvReport.Nodes))
            Assert.Equal("ReportChart: Chart1", designer.trvReport.SelectedNode.Text)

            designer.MoveUpToolStripButton.PerformClick()
            Assert.Equal("Reporting(Report: R,ReportSection: Section1(ReportChart: Chart1,ReportDataTable: DataTable1))", NodeTexts(designer.trvReport.Nodes))
            designer.mnuMoveUpToolStripMenuItem.PerformClick()
            Assert.Equal("Reporting(Report: R,ReportSection: Section1(ReportChart: Chart1,ReportDataTable: DataTable1))", NodeTexts(designer.trvReport.Nodes))

            ' The copied chart is pasted with the data table selected. It lands after that item
            ' and keeps the name Chart1.
            designer.mnuCopyToolStripMenuItem.PerformClick()
            designer.trvReport.SelectedNode = root().Nodes(1).Nodes(1)
            designer.mnuPasteToolStripMenuItem.PerformClick()
            Assert.Equal("Reporting(Report: R,ReportSection: Section1(ReportChart: Chart1,ReportDataTable: DataTable1,ReportChart: Chart1))", NodeTexts(designer.trvReport.Nodes))

            ' Cutting the section removes it with all three items. Pasting it back and deleting
            ' its third item, the copied chart, leaves two items, which the XPath count on
            ' ReportXML confirms.
            designer.trvReport.SelectedNode = root().Nodes(1)
            designer.CutTreeContextMenu.PerformClick()
            Assert.Equal("Reporting(Report: R)", NodeTexts(designer.trvReport.Nodes))
            designer.PasteTreeContextMenu.PerformClick()
            designer.trvReport.SelectedNode = root().Nodes(1).Nodes(2)
            designer.mnuDeleteReportItem.PerformClick()
            Assert.Equal("Reporting(Report: R,ReportSection: Section1(ReportChart: Chart1,ReportDataTable: DataTable1))", NodeTexts(designer.trvReport.Nodes))
            Dim xml As New Xml.XmlDocument()
            xml.LoadXml(designer.ReportXML)
            Assert.Equal(2, xml.SelectNodes("/Reporting/ReportSections/ReportSection/ReportItems/*").Count)

            ' An edit committed in the item property grid lands in the report XML and the tree.
            designer.trvReport.SelectedNode = root().Nodes(1).Nodes(0)
            ' The item grid shows the object for the selected node. Its Name is set through the
            ' TypeDescriptor, and the grid's protected OnPropertyValueChanged is invoked by
            ' reflection, as a committed grid edit would; the designer then renames the node and
            ' rewrites the XML.
            Dim item As Object = designer.ItemProperties.SelectedObject
            Dim name As System.ComponentModel.PropertyDescriptor = System.ComponentModel.TypeDescriptor.GetProperties(item)("Name")
            Assert.Equal("Chart1", name.GetValue(item))
            name.SetValue(item, "Totals")
            designer.ItemProperties.GetType().GetMethod("OnPropertyValueChanged", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(designer.ItemProperties, New Object() {New PropertyValueChangedEventArgs(Nothing, "Chart1")})
            Assert.Equal("ReportChart: Totals", designer.trvReport.SelectedNode.Text)
            Assert.Contains("<Name>Totals</Name>", designer.ReportXML)
        Finally
            CloseDesigner()
        End Try
    End Sub

    ''' <summary>
    ''' Open data source, then Build: the engine gets the report and the data and its HTML output
    ''' is what the output tab shows; the data tab shows the data; Close Data Source clears it.
    ''' </summary>
    <Fact>
    Public Sub Designer_BuildsThroughTheEngineOnTheOpenData()
        ' Two Row elements under Sales. The report's data table names Row as its table, so both
        ' rows should reach the output.
        Dim data As String = TempFile("sales.xml", "<Sales><Row><Region>East</Region><Amount>40</Amount></Row><Row><Region>North</Region><Amount>15</Amount></Row></Sales>")
        Dim designer = OpenDesigner()
        Try
            designer.NewFile("<Reporting><Report><Name>Sales</Name></Report><ReportSections><ReportSection><ReportItems><ReportParagraph><Content>By region</Content></ReportParagraph><ReportDataTable><TableName>Row</TableName></ReportDataTable></ReportItems></ReportSection></ReportSections></Reporting>")
            ' Opening data shows "Connected: " plus the root element name, one root node in the
            ' data tree and a DataSet in the data source grid.
            designer.OpenDataSource(data)
            Assert.Equal("Connected: Sales", designer.ToolStripStatusConnected.Text)
            Assert.Equal(1, designer.XmlDataTree.Nodes.Count)
            Assert.IsType(Of System.Data.DataSet)(designer.DataSourceProperties.SelectedObject)

            ' The build sets Reporting, and the viewer's ReportText holds the engine's HTML: the
            ' paragraph as <p> and each row's fields as <td> cells.
            designer.ExecuteToolStripButton.PerformClick()
            Assert.NotNull(designer.Reporting)
            Dim html As String = designer.DRSReportViewer.ReportText
            Assert.Contains("<p>By region</p>", html)
            Assert.Contains("<tr><td>East</td><td>40</td></tr>", html)
            Assert.Equal("Built.", designer.ToolStripStatus.Text)

            designer.ShowBuildLogToolStripMenuItem.PerformClick()
            ' The log is owned by the designer; after a clean build it has at least two entries,
            ' no errors, and the output HTML tab is selected.
            Dim log = designer.OwnedForms.OfType(Of ReportBuildLogForm).Single()
            Assert.True(log.lsvBuildLog.Items.Count >= 2)
            Assert.Equal("Error 0", log.btnErrors.Text)
            Assert.Same(designer.tabOutputHTML, designer.tabReportView.SelectedTab)

            ' Closing the data source resets the status text and empties the data source grid.
            designer.btnCloseDataSource.PerformClick()
            Assert.Equal("Not Connected", designer.ToolStripStatusConnected.Text)
            Assert.Null(designer.DataSourceProperties.SelectedObject)
        Finally
            CloseDesigner()
        End Try
    End Sub

    ''' <summary>
    ''' The build log lists its entries with their counts; the filters show one status at a time.
    ''' </summary>
    <Fact>
    Public Sub BuildLog_ListsEntriesAndFiltersByStatus()
        Using log As New ReportBuildLogForm()
            For Each entry As String() In New String()() {New String() {"a", "Success"}, New String() {"b", "Error"}, New String() {"c", "Warning"}, New String() {"d", "Error"}}
                ' Rows go straight into the form's first data table before Show, with the columns
                ' in this order: a GUID, the name, "1", the details, an empty value and the
                ' status.
                log.ReportDataSet.Tables(0).Rows.Add(New Object() {Guid.NewGuid.ToString(), entry(0), "1", "details " & entry(0), "", entry(1)})
            Next
            log.Show()
            ' Show lists all four entries, and each button's text carries its count: Total 4,
            ' Error 2, Success 1.
            Assert.Equal(4, log.lsvBuildLog.Items.Count)
            Assert.Equal("Total 4", log.btnAll.Text)
            Assert.Equal("Error 2", log.btnErrors.Text)
            Assert.Equal("Success 1", log.btnSuccess.Text)
            ' The Error filter keeps b and d in the order they were added; Warnings keeps only c;
            ' All brings back the four entries.
            log.btnErrors.PerformClick()
            Assert.Equal(ReportBuildLogForm.LogFilters.Error, log.LogFilter)
            Assert.Equal(New String() {"b", "d"}, log.lsvBuildLog.Items.Cast(Of ListViewItem).Select(Function(i) i.Text).ToArray())
            log.btnWarnings.PerformClick()
            Assert.Equal("c", log.lsvBuildLog.Items(0).Text)
            log.btnAll.PerformClick()
            Assert.Equal(4, log.lsvBuildLog.Items.Count)

            ' With All active, Items(2) is c. Details opens rptInfoForm, and the binding source's
            ' current row is c, so the details follow the selected list entry.
            log.lsvBuildLog.Items(2).Selected = True
            log.DetailsToolStripMenuItem.PerformClick()
            Assert.NotNull(log.rptInfoForm)
            Assert.True(log.rptInfoForm.Visible)
            Assert.Equal("c", CStr(CType(log.BindingSourceReportInfo.Current, System.Data.DataRowView)("Name")))
            log.rptInfoForm.Close()
        End Using
    End Sub

End Class
