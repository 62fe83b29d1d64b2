' Handles the admin form's menu, toolbar and context-menu commands; one handler often serves
' several items and tells them apart by comparing sender against the form's controls. Three pieces
' of form state run through these handlers: DataAssetStore holds the saved queries, sources,
' reports, plans and outputs; DataCommandQuery is the query being edited and run; and
' CurrentDataSourceConnection is the source chosen for that query. Commands that run, check or
' save the query box's text call SetDataCommandQuery first, which always leaves DataCommandQuery
' set. Commands that change the store end with RefreshData so the explorer matches the store.
' Results reach the screen through UpdateDataViews, and messages reach the status bar through
' ShowStatusMessage.
Imports MIROVAN.DataConnect.Core

Partial Public Class frmDataAdmin
    Inherits System.Windows.Forms.Form

    Private Sub InitializeLayout()
    End Sub

    Private Sub InitializeControls()
    End Sub

    Private Sub HandleFormLoad(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub HandleExportClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportDataStoreMenu.Click
        ' The store's items, as one XML file the save dialog names.
        SaveFileDialog.Filter = "XML files (*.xml)|*.xml|All files (*.*)|*.*"
        ' SaveFileDialog is shared with ShowExportOptions, which sets its own filter and
        ' extension, so both are set again here before each use.
        SaveFileDialog.DefaultExt = "xml"
        ' The suggested name is the store's data name plus .xml, e.g. a store named Assets offers
        ' Assets.xml; the user may change it before saving.
        SaveFileDialog.FileName = DataAssetStore.GetDataName() & ".xml"
        ' Cancelling leaves the store untouched and writes nothing.
        If SaveFileDialog.ShowDialog(Me) <> DialogResult.OK Then Return
        DataAssetStore.SaveXML(SaveFileDialog.FileName)
        ShowStatusMessage("Exported " & DataAssetStore.GetDataName() & " to " & SaveFileDialog.FileName)
    End Sub

    Private Sub HandleImportClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImportDataStoreMenu.Click
        ' The items of a file the store exported join the store and are saved; a file that is no
        ' XML is named in the status bar.
        Using dialog As New OpenFileDialog With {.Filter = "XML files (*.xml)|*.xml|All files (*.*)|*.*"}
            ' Return leaves the whole handler, so a cancelled dialog skips the RefreshData below.
            If dialog.ShowDialog(Me) <> DialogResult.OK Then Return
            Try
                ' LoadXML returns how many items it read, and the status message reports that
                ' count, e.g. "Imported 12 items from ...".
                Dim count As Integer = DataAssetStore.LoadXML(dialog.FileName)
                ' The store is saved straight after loading, so the imported items are kept
                ' without a separate Save command.
                DataAssetStore.Save()
                ShowStatusMessage("Imported " & count & " items from " & dialog.FileName)
            Catch ex As System.Xml.XmlException
                ' Only XmlException is caught here; the message starts with the file name so the
                ' user can tell which file failed.
                ShowStatusMessage(dialog.FileName & ": " & ex.Message)
            End Try
        End Using
        ' Runs after a successful or a failed import alike, since it sits outside the Try.
        RefreshData()
    End Sub

    Private Sub HandleRefreshClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RefreshToolStripButton.Click, ViewRefreshMenu.Click, TreeContextRefreshMenu.Click, ReloadToolStripButton.Click
        ' The Reload button goes to ReloadData while the other three refresh items share
        ' RefreshData; the one-line If ... Else picks exactly one of them.
        If sender Is ReloadToolStripButton Then ReloadData() Else RefreshData()
    End Sub

    Private Sub SetButtonsEnabled(Optional ByVal enabled As Boolean = False, Optional ByVal visible As Boolean = False)
    End Sub

    Private Sub HandleCloseClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub HandleSaveClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveToolStripButton.Click, FileSaveMenu.Click, ExecuteSaveMenu.Click
        ' The query box's text goes into the current query (a new one on the chosen source), which
        ' joins the store when it is new; then the store saves its items.
        If CommandTextReport.Text.Trim <> "" Then
            ' Text made only of spaces trims to empty and skips this step, so the query is neither
            ' updated nor created, but the store is still saved below.
            SetDataCommandQuery()
            SaveDataQueries()
        End If
        ' The store is saved whether or not the query box had text.
        DataAssetStore.Save()
        ShowStatusMessage("Saved " & DataAssetStore.GetDataName())
        ' RefreshData runs last so the explorer shows what was just saved.
        RefreshData()
    End Sub

    Private Sub HandleDeleteClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteToolStripButton.Click, FileDeleteMenu.Click, TreeContextDeleteMenu.Click
        ' The item of the node chosen in the explorer's open tree, after the user agrees.
        Dim tree As TreeView = ExplorerTabControl.SelectedTab.Controls.OfType(Of TreeView)().FirstOrDefault()
        ' An empty selection ends the handler, and so does a node without a Tag, since it carries
        ' no store item.
        If tree Is Nothing OrElse tree.SelectedNode Is Nothing OrElse tree.SelectedNode.Tag Is Nothing Then Return
        ' item is typed Object, so item.QueryName and the other name properties below are resolved
        ' late, at run time, after the TypeOf test has picked the type.
        Dim item As Object = tree.SelectedNode.Tag
        ' Any answer other than Yes, including closing the box, cancels before the store changes.
        If MessageBox.Show(Me, "Delete " & tree.SelectedNode.Text & "?", Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.Yes Then Return
        Dim store As MIROVAN.DataAssetEngine.DataStore = DataAssetStore
        If TypeOf item Is MIROVAN.DataAssetEngine.DataCommandQuery Then
            ' The store deletes by name, so the item's name property is passed rather than the
            ' object.
            store.DeleteDataCommandQuery(item.QueryName)
            ' When the deleted query is the one being edited, the form drops its reference, so a
            ' later Execute, Check or Save makes a new query instead of reusing the removed one.
            If item Is DataCommandQuery Then DataCommandQuery = Nothing
        ElseIf TypeOf item Is MIROVAN.DataAssetEngine.DataSourceConnection Then
            store.DeleteDataSource(item.DataSourceName)
        ElseIf TypeOf item Is MIROVAN.DataAssetEngine.DataReport Then
            store.DeleteDataReport(item.ReportName)
        ElseIf TypeOf item Is MIROVAN.DataAssetEngine.DataExecutionPlan Then
            store.DeleteDataExecutionPlan(item.PlanName)
        ElseIf TypeOf item Is MIROVAN.DataAssetEngine.DataOutput Then
            store.DeleteDataOutput(item.OutputName)
        End If
        ' A Tag of any other type deletes nothing, but the tree is still refreshed.
        RefreshData()
    End Sub

    Private Sub RefreshTree()
    End Sub

    Private Sub RefreshHtmlReport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RefreshHtmlReportButton.Click
        ' The current query's results on their pages again (the HTML page's report in place of an opened file).
        UpdateDataViews()
    End Sub

    Private Sub HandleBrowseClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenQueryButton.Click, OpenCsvButton.Click, OpenXmlButton.Click, OpenJsonButton.Click, OpenHtmlReportButton.Click, OpenXsdButton.Click, OpenRssReportButton.Click, ExecuteToolStripMenuOpen.Click, TextOpenMenu.Click
        ' Each Open... button (and the query box's and JSON text's Open...) reads a file of its kind
        ' into its own pane.
        Using dialog As New OpenFileDialog
            ' Select Case True runs the first Case whose test is True, so each sender lands in one
            ' branch; the RSS report button has no case of its own and gets the HTML filter
            ' through Case Else.
            Select Case True
                Case sender Is OpenQueryButton, sender Is ExecuteToolStripMenuOpen : dialog.Filter = "Query files (*.sql;*.txt)|*.sql;*.txt|All files (*.*)|*.*"
                Case sender Is OpenCsvButton : dialog.Filter = "CSV files (*.csv)|*.csv|All files (*.*)|*.*"
                Case sender Is OpenXmlButton : dialog.Filter = "XML files (*.xml)|*.xml|All files (*.*)|*.*"
                Case sender Is OpenJsonButton, sender Is TextOpenMenu : dialog.Filter = "JSON files (*.json)|*.json|All files (*.*)|*.*"
                Case sender Is OpenXsdButton : dialog.Filter = "XSD files (*.xsd)|*.xsd|All files (*.*)|*.*"
                Case Else : dialog.Filter = "HTML files (*.htm;*.html)|*.htm;*.html|All files (*.*)|*.*"
            End Select
            ' Cancelling returns before any pane changes.
            If dialog.ShowDialog(Me) <> DialogResult.OK Then Return
            Dim fileName As String = dialog.FileName
            Select Case True
                Case sender Is OpenQueryButton, sender Is ExecuteToolStripMenuOpen
                    ' Setting Text raises CommandTextReport's TextChanged, so loading a file also
                    ' updates the length label and marks the query modified through
                    ' HandleTextChanged.
                    CommandTextReport.Text = System.IO.File.ReadAllText(fileName)
                    ' Only the query box remembers the file it came from; the other panes keep no
                    ' file name.
                    QueryFileName = fileName
                Case sender Is OpenCsvButton : CsvDataResultsWrapper.Text = System.IO.File.ReadAllText(fileName)
                Case sender Is OpenXmlButton : XmlDataResultsControl.Text = System.IO.File.ReadAllText(fileName)
                Case sender Is OpenJsonButton, sender Is TextOpenMenu : JsonDataResultsReport.Text = System.IO.File.ReadAllText(fileName)
                Case sender Is OpenXsdButton : XmlDataSchemaControl.Text = System.IO.File.ReadAllText(fileName)
                ' The HTML and RSS viewers load the file themselves from its path, while the text
                ' panes get the file's text read here.
                Case sender Is OpenHtmlReportButton : HtmlReportViewerControl.LoadFile(fileName)
                Case sender Is OpenRssReportButton : RssDataReportViewer.LoadFile(fileName)
            End Select
        End Using
    End Sub

    ''' <summary>
    ''' userInterfaceOnly is Optional with a default of False, so a call that passes only the
    ''' export type gets False. exportType is a DataExportTypes value from
    ''' MIROVAN.DataConnect.Core.
    ''' </summary>
    Private Sub ShowExportOptions(ByVal exportType As DataExportTypes, Optional ByVal userInterfaceOnly As Boolean = False)
        ' Writes the grid's rows (userInterfaceOnly) or the query's results in the chosen format, to
        ' the file the save dialog names.
        Dim table As DataTable = TryCast(DataBindingSource.DataSource, DataTable)
        Dim query As MIROVAN.DataAssetEngine.DataCommandQuery = DataCommandQuery
        ' Export stops when there is no table and the rows would have to come from it: for a
        ' grid-only export, when there is no current query, or for XLSX, which is always built
        ' from the table. With no table, a query and CSV, the export goes ahead from
        ' query.ResultCSV.
        If table Is Nothing AndAlso (userInterfaceOnly OrElse query Is Nothing OrElse exportType = DataExportTypes.XLSX) Then
            ShowStatusMessage("There are no results to export")
            Return
        End If
        ' The enum's value indexes this array, so XML, CSV, JSon and XLSX must be 0 to 3 in that
        ' order; CSV, for instance, gives csv and the filter "CSV files (*.csv)|*.csv|All files
        ' (*.*)|*.*".
        Dim extension As String = {"xml", "csv", "json", "xlsx"}(exportType)
        SaveFileDialog.Filter = extension.ToUpper() & " files (*." & extension & ")|*." & extension & "|All files (*.*)|*.*"
        SaveFileDialog.DefaultExt = extension
        ' Cancelling the dialog exports nothing and shows no message.
        If SaveFileDialog.ShowDialog(Me) <> DialogResult.OK Then Return
        Dim fileName As String = SaveFileDialog.FileName
        ' Grid rows are used for a grid-only export or when no query exists; the check above has
        ' already returned in both cases unless table is set, so table is never Nothing when
        ' fromGrid is True.
        Dim fromGrid As Boolean = userInterfaceOnly OrElse query Is Nothing
        Select Case exportType
            Case DataExportTypes.XML
                If fromGrid Then
                    ' DataTable.WriteXml needs a table name for the row elements, so an unnamed
                    ' table is renamed Row, and the new name stays on the table after the export.
                    If table.TableName = "" Then table.TableName = "Row"
                    ' IgnoreSchema writes only the data, without an inline XSD.
                    table.WriteXml(fileName, XmlWriteMode.IgnoreSchema)
                Else
                    System.IO.File.WriteAllText(fileName, query.ResultXML)
                End If
            Case DataExportTypes.CSV
                If fromGrid Then
                    ' Wraps each value in double quotes and doubles any quote inside it, e.g. say
                    ' "hi" becomes "say ""hi"""; Convert.ToString turns DBNull into an empty
                    ' string, which is written as "".
                    Dim quote As Func(Of Object, String) = Function(v) ControlChars.Quote & Convert.ToString(v).Replace(ControlChars.Quote, ControlChars.Quote & ControlChars.Quote) & ControlChars.Quote
                    ' The first output line holds the quoted column names, in column order.
                    Dim lines As New List(Of String) From {String.Join(",", table.Columns.Cast(Of DataColumn)().Select(Function(c) quote(c.ColumnName)))}
                    ' Each row becomes one line, with its ItemArray in the same column order as
                    ' the header.
                    lines.AddRange(table.Rows.Cast(Of DataRow)().Select(Function(r) String.Join(",", r.ItemArray.Select(quote))))
                    System.IO.File.WriteAllLines(fileName, lines)
                Else
                    System.IO.File.WriteAllText(fileName, query.ResultCSV)
                End If
            Case DataExportTypes.JSon
                ' Json.NET serializes a DataTable as an array with one object per row, keyed by
                ' column name; for a query export, its stored ResultJSon text is written
                ' unchanged.
                System.IO.File.WriteAllText(fileName, If(fromGrid, Newtonsoft.Json.JsonConvert.SerializeObject(table, Newtonsoft.Json.Formatting.Indented), query.ResultJSon))
            Case DataExportTypes.XLSX
                Using book As New ClosedXML.Excel.XLWorkbook
                    ' XLSX always takes the table, even when a query exists, and an unnamed table
                    ' goes on a sheet called Results; the Using block disposes the workbook after
                    ' SaveAs.
                    book.Worksheets.Add(table, If(table.TableName = "", "Results", table.TableName))
                    book.SaveAs(fileName)
                End Using
        End Select
        ' The status names the path the dialog returned.
        ShowStatusMessage("Exported to " & fileName)
    End Sub

    Private Sub HandleNewClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewToolStripButton.Click, FileNewDataQueryMenu.Click, NewDataQueryMenu.Click
        ' A new query, in the query designer.
        ShowDataQueryDesigner(New MIROVAN.DataAssetEngine.DataCommandQuery)
    End Sub

    ''' <summary>
    ''' The query designer on a query. Closed with OK, or after its project was saved, the
    ''' designer's query (when it has a command) takes the given one's place in the store (a new
    ''' one joins it), and the store's queries are saved.
    ''' </summary>
    Private Sub ShowDataQueryDesigner(ByVal query As MIROVAN.DataAssetEngine.DataCommandQuery)
        ' The designer is opened modeless below, so this method returns at once and the store is
        ' updated only when the designer closes.
        Dim designer As New DataQueryDesignerForm
        designer.DataCommand = query
        ' The lambda captures query and designer, so the closing handler still knows which query
        ' was opened and looks that query up in the store.
        AddHandler designer.FormClosed,
            Sub(sender, e)
                ' Goes on after OK, or after any other result except Cancel when the designer has
                ' a file name; e.g. a DialogResult of None with a FileName of q.sql continues,
                ' while Cancel, or None with an empty FileName, stops.
                If designer.DialogResult <> DialogResult.OK AndAlso (designer.DialogResult = DialogResult.Cancel OrElse designer.FileName = "") Then Return
                ' A designer query with no command text, or no query at all, leaves the store and
                ' the current query as they were.
                If designer.DataCommand Is Nothing OrElse String.IsNullOrWhiteSpace(designer.DataCommand.CommandText) Then Return
                ' IndexOf gives -1 for a query not in the list, such as a new one, and the list is
                ' then left unchanged here; a listed query is replaced by the designer's object at
                ' the same position.
                Dim index As Integer = DataAssetStore.DataCommandQueries.IndexOf(query)
                If index >= 0 Then DataAssetStore.DataCommandQueries(index) = designer.DataCommand
                ' The designer's query becomes the current one before SaveDataQueries and
                ' RefreshData run, so both of them work with it.
                DataCommandQuery = designer.DataCommand
                SaveDataQueries()
                RefreshData()
            End Sub
        ' Show(Me) makes this form the designer's owner without blocking it.
        designer.Show(Me)
    End Sub

    Private Sub HandleEditClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditToolStripButton.Click, FileEditMenu.Click, TreeContextEditMenu.Click, ToolsQueryDesignerMenu.Click, QueryDesignerToolStripButton.Click
        ' A chosen report opens in the report dialog.
        If TypeOf DataSourcePropertyGrid.SelectedObject Is MIROVAN.DataAssetEngine.DataReport AndAlso sender IsNot ToolsQueryDesignerMenu AndAlso sender IsNot QueryDesignerToolStripButton Then ShowDataReport(DataSourcePropertyGrid.SelectedObject) : Return
        If TypeOf DataSourcePropertyGrid.SelectedObject Is MIROVAN.DataAssetEngine.DataOutput AndAlso sender IsNot ToolsQueryDesignerMenu AndAlso sender IsNot QueryDesignerToolStripButton Then ShowDataOutput(DataSourcePropertyGrid.SelectedObject) : Return
        If TypeOf DataSourcePropertyGrid.SelectedObject Is MIROVAN.DataAssetEngine.DataExecutionPlan AndAlso sender IsNot ToolsQueryDesignerMenu AndAlso sender IsNot QueryDesignerToolStripButton Then ShowDataExecutionPlan(DataSourcePropertyGrid.SelectedObject) : Return
        ' A chosen data source opens in the data source window, as a new one does.
        If TypeOf DataSourcePropertyGrid.SelectedObject Is MIROVAN.DataAssetEngine.DataSourceConnection AndAlso sender IsNot ToolsQueryDesignerMenu AndAlso sender IsNot QueryDesignerToolStripButton Then
            ' The window gets the selected source object itself.
            Dim source As New frmDataSource With {.DataSource = DataSourcePropertyGrid.SelectedObject}
            ' Only OK refreshes the explorer; any other result leaves it as it was.
            If source.ShowDialog(Me) = DialogResult.OK Then RefreshData()
            Return
        End If
        ' The chosen query (a new one when none is chosen), in the query designer.
        ShowDataQueryDesigner(If(DataCommandQuery, New MIROVAN.DataAssetEngine.DataCommandQuery))
    End Sub

    Private Sub HandleSearchClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub HandleClearClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClearToolStripButton.Click, mnuDataClearResults.Click
        ' The results and messages go; the query text stays.
        If DataCommandQuery IsNot Nothing Then DataCommandQuery.ClearResult()
        UpdateDataViews()
        ' The log box and the status label are emptied directly rather than through
        ' ShowStatusMessage.
        MessageLogTextEditor.Text = ""
        ToolStripStatusLabel.Text = ""
    End Sub

    Private Sub HandleSelectAllClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditSelectAllMenu.Click, ViewTextSelectAllMenu.Click, EditTextSelectAllMenu.Click, TextSelectMenu.Click, ExecuteSelectAllMenu.Click, DataGridContextSelectAllMenu.Click
        ' The control to act on comes from EditCommands.Target, given the sender and this form; a
        ' text box or a grid gets SelectAll, and any other control is left alone.
        Dim target As Control = MIROVAN.DataAssetDesigner.EditCommands.Target(sender, Me)
        If TypeOf target Is TextBoxBase Then DirectCast(target, TextBoxBase).SelectAll()
        If TypeOf target Is DataGridView Then DirectCast(target, DataGridView).SelectAll()
    End Sub

    Private Sub HandlePrintClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FilePrintMenu.Click, PrintToolStripButton.Click, ExecutePrintMenu.Click,
            FilePrintPreviewMenu.Click, PrintPreviewToolStripButton.Click, ExecutePrintPreviewMenu.Click, FilePageSetupMenu.Click
        ' The query box's text, through its own page setup, print preview and print.
        If sender Is FilePageSetupMenu Then
            ' Page setup, print preview and print all go through the query box's own methods.
            CommandTextReport.PageSetup()
        ElseIf sender Is FilePrintPreviewMenu OrElse sender Is PrintPreviewToolStripButton OrElse sender Is ExecutePrintPreviewMenu Then
            CommandTextReport.PrintPreview()
        Else
            ' Any sender not matched above, such as the Print menu, the Print button or Execute's
            ' Print, prints directly.
            CommandTextReport.Print()
        End If
    End Sub

    Private Sub HandleResultsPrintClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextPrintMenu.Click, TextPreviewMenu.Click, LogContextMenuItem7.Click, LogContextMenuItem8.Click
        ' The JSON results' text and the execution log's list, through their own print and print preview.
        If sender Is TextPrintMenu Then JsonDataResultsReport.Print()
        ' Each sender matches exactly one of these four tests, so one click does one action.
        If sender Is TextPreviewMenu Then JsonDataResultsReport.PrintPreview()
        If sender Is LogContextMenuItem7 Then ExecutionLogListView.Print()
        If sender Is LogContextMenuItem8 Then ExecutionLogListView.PrintPreview()
    End Sub

    Private Sub HandleResultsTextClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextSaveMenu.Click, ToolsMenuItem6.Click
        ' The JSON results' text: Save writes it as its own Save does; Word Wrap turns its wrapping on and off, checked as it stands.
        If sender Is TextSaveMenu Then JsonDataResultsReport.SaveText()
        ' Not flips the wrapping on each click, and the next statement mirrors the new state.
        If sender Is ToolsMenuItem6 Then JsonDataResultsReport.WordWrap = Not JsonDataResultsReport.WordWrap
        ' Runs after Save as well, so the menu check always matches the editor's WordWrap,
        ' whichever item was clicked.
        ToolsMenuItem6.Checked = JsonDataResultsReport.WordWrap
    End Sub

    Private Sub HandleLogSelectClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LogContextMenuItem2.Click, LogContextMenuItem4.Click, LogContextMenuItem5.Click, LogExportMenuItem2.Click
        ' The execution log's list: Copy takes the chosen steps, a line each; Select All and Invert Selection choose them; Export to CSV writes it.
        If sender Is LogExportMenuItem2 Then ExecutionLogListView.ExportCSV()
        If sender Is LogContextMenuItem2 Then ExecutionLogListView.CopyText(vbCrLf, True)
        If sender Is LogContextMenuItem4 Then ExecutionLogListView.SelectAll()
        If sender Is LogContextMenuItem5 Then ExecutionLogListView.InvertSelection()
    End Sub

    Private Sub HandleXmlTreeExpandClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExpandXmlTreeViewMenu.Click, ExpandAllXmlTreeViewMenu.Click, CollapseXmlTreeViewMenu.Click, CollapseAllXmlTreeViewMenu.Click
        ' The XML tree: Expand and Collapse open or close the chosen node, Expand All and Collapse All the whole tree.
        If sender Is ExpandAllXmlTreeViewMenu Then XmlDataTreeView.ExpandAll()
        If sender Is CollapseAllXmlTreeViewMenu Then XmlDataTreeView.CollapseAll()
        ' Expand and Collapse need a selected node; without one the click does nothing.
        If XmlDataTreeView.SelectedNode Is Nothing Then Return
        If sender Is ExpandXmlTreeViewMenu Then XmlDataTreeView.SelectedNode.Expand()
        If sender Is CollapseXmlTreeViewMenu Then XmlDataTreeView.SelectedNode.Collapse()
    End Sub

    Private Sub HandleXmlTreeCopyClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopySelectedMenu.Click
        ' The XML tree's Copy Selected takes the chosen node's text, as the designers' trees do.
        MIROVAN.DataAssetDesigner.EditCommands.TreeCommand(XmlDataTreeView, sender)
    End Sub

    Private Sub HandleXmlTreeRefreshClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RefreshXmlTreeViewMenu.Click
        ' The current query's results on their pages again (as the HTML page's Refresh), and in the tree.
        UpdateDataViews()
        ' Passing ViewResultsTreeMenu as the sender makes HandleViewChanged switch to the Data
        ' page, load the results' XML and show the tree.
        HandleViewChanged(ViewResultsTreeMenu, e)
    End Sub

    Private Sub HandleCopyClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEditCopy.Click, CopyToolStripButton.Click, ViewTextCopyMenu.Click, EditTextCopyMenu.Click, TextCopyMenu.Click, ExecuteCopyMenu.Click, DataGridContextCopyMenu.Click
        ' The selected text, or the selected cells of a grid.
        Dim target As Control = MIROVAN.DataAssetDesigner.EditCommands.Target(sender, Me)
        ' The length test keeps an empty selection away from Clipboard.SetText, which does not
        ' accept an empty string.
        If TypeOf target Is TextBoxBase AndAlso DirectCast(target, TextBoxBase).SelectionLength > 0 Then Clipboard.SetText(DirectCast(target, TextBoxBase).SelectedText)
        ' In the same way, the grid copies only when at least one cell is selected;
        ' GetClipboardContent builds the clipboard data from those cells.
        If TypeOf target Is DataGridView AndAlso DirectCast(target, DataGridView).GetCellCount(DataGridViewElementStates.Selected) > 0 Then Clipboard.SetDataObject(DirectCast(target, DataGridView).GetClipboardContent())
    End Sub

    Private Sub HandlePasteClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditTextPasteMenu.Click
        Dim target As Control = MIROVAN.DataAssetDesigner.EditCommands.Target(sender, Me)
        ' A read-only box receives nothing.
        If TypeOf target Is TextBoxBase AndAlso Not DirectCast(target, TextBoxBase).ReadOnly Then DirectCast(target, TextBoxBase).Paste()
    End Sub

    Private Sub HandleUndoClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub HandleRedoClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub HandleHelpClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub HandleAboutClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub HandleActionClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub HandleConnectClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolsConnectMenu.Click, ConnectToolStripButton.Click, TreeContextConnectMenu.Click
        ' The connection dialog, on the chosen data source's connection string; what it gives back
        ' becomes that source's connection.
        Dim dialog As New MIROVAN.DataConnect.DataConnectDialog
        ' The dialog starts from the current source's connection string and type when a source is
        ' chosen, and from its own defaults otherwise.
        If CurrentDataSourceConnection IsNot Nothing Then dialog.ConnectionString = CurrentDataSourceConnection.ConnectionString
        ' The two DataSourceTypes enums are converted through their integer values, so the same
        ' number must name the same type in both.
        If CurrentDataSourceConnection IsNot Nothing Then dialog.DataSourceType = CType(CInt(CurrentDataSourceConnection.DataSourceType), DataSourceTypes)
        If dialog.ShowDialog(Me) = DialogResult.OK Then
            ' IsConnected is set from the dialog's OK alone; nothing here contacts the server.
            IsConnected = True
            ' With no source chosen, a new connection object is made from the dialog's type and
            ' string; it becomes CurrentDataSourceConnection without being added to the store
            ' here.
            If CurrentDataSourceConnection Is Nothing Then
                CurrentDataSourceConnection = New MIROVAN.DataAssetEngine.DataSourceConnection(CType(CInt(dialog.DataSourceType), MIROVAN.DataEngine.Core.DataSourceTypes), dialog.ConnectionString)
            Else
                CurrentDataSourceConnection.DataSourceType = CType(CInt(dialog.DataSourceType), MIROVAN.DataEngine.Core.DataSourceTypes)
            End If
            ' Runs in both branches; for a new source it sets the same string the constructor was
            ' given.
            CurrentDataSourceConnection.ConnectionString = dialog.ConnectionString
            ' The status bar shows the server and the database, separated by a space.
            QuerySourceStatusLabel.Text = dialog.ServerName & " " & dialog.Database
        End If
    End Sub

    Private Sub HandleDisconnectClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub HandleStartClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExecuteQueryToolStripButton.Click, DataExecuteMenu.Click, TreeContextExecuteMenu.Click, ExecuteRunMenu.Click
        ' A chosen execution plan runs with its progress window.
        If TypeOf DataSourcePropertyGrid.SelectedObject Is MIROVAN.DataAssetEngine.DataExecutionPlan Then RunDataExecutionPlan(DataSourcePropertyGrid.SelectedObject) : Return
        ' The query box's text runs as the current query (a new one when none is chosen), on the
        ' chosen data source; the results fill the pages, an error goes to the Messages page.
        SetDataCommandQuery()
        Try
            ' A run counts as successful only when Execute returns True and the query reports no
            ' error; either kind of failure sends the user to the Messages page.
            If DataCommandQuery.Execute() AndAlso Not DataCommandQuery.HasError Then
                ' True is passed only after a successful run; failures and exceptions call
                ' UpdateDataViews without it.
                UpdateDataViews(True)
                ShowStatusMessage(DataCommandQuery.StatusMessage)
            Else
                UpdateDataViews()
                ShowStatusMessage(DataCommandQuery.ExecuteError)
                OutputTabControl.SelectedTab = MessageLogTabPage
            End If
        Catch ex As Exception
            UpdateDataViews()
            ' An exception from Execute is reported by its own message rather than by
            ' ExecuteError.
            ShowStatusMessage(ex.Message)
            OutputTabControl.SelectedTab = MessageLogTabPage
        End Try
    End Sub

    ''' <summary>
    ''' The query box's text becomes the current query's command; a data source chosen in the tree
    ''' or through Connect gives the query its source (a new query when the source differs).
    ''' </summary>
    Private Sub SetDataCommandQuery()
        Dim source As MIROVAN.DataAssetEngine.DataSourceConnection = CurrentDataSourceConnection
        ' A new query is made when none exists, or when the chosen source's type or connection
        ' string differs from the query's; e.g. a query on one connection string, with a source
        ' chosen on another, is replaced by a new query on the chosen source, and the old object
        ' stops being current.
        If source IsNot Nothing AndAlso (DataCommandQuery Is Nothing OrElse DataCommandQuery.ResultDataType <> source.DataSourceType OrElse DataCommandQuery.ConnectionString <> source.ConnectionString) Then
            DataCommandQuery = New MIROVAN.DataAssetEngine.DataCommandQuery(source.DataSourceType, source.ConnectionString)
            ' The GUID ties the new query to the source it was made from.
            DataCommandQuery.DataSourceConnectionGUID = source.GUID
        ElseIf DataCommandQuery Is Nothing Then
            ' With no source chosen, an existing query is kept as it is, and a missing one is
            ' created without a connection.
            DataCommandQuery = New MIROVAN.DataAssetEngine.DataCommandQuery
        End If
        ' Always reached, so DataCommandQuery is never Nothing after this method and holds the
        ' box's current text.
        DataCommandQuery.CommandText = CommandTextReport.Text
    End Sub

    Private Sub HandleStopClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StopExecuteToolStripButton.Click, DataStopMenu.Click
        ' Both the current query and the background worker are asked to stop; the worker is asked
        ' only while it is running.
        If DataCommandQuery IsNot Nothing Then DataCommandQuery.CancelExecute()
        If ExecuteBackgroundWorker.IsBusy Then ExecuteBackgroundWorker.CancelAsync()
    End Sub

    Private Sub HandlePauseClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub HandleResumeClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub HandleNextPageClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub HandlePreviousPageClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub HandleFirstPageClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub HandleLastPageClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub UpdateNavigation()
    End Sub

    Private Sub HandleFilterChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub HandleSortClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub HandleGroupClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub HandleMoveUpClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub HandleMoveDownClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub HandleAddColumnClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub HandleRemoveColumnClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub HandleValidateClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckToolStripButton.Click, DataCheckMenu.Click, TestExecuteToolStripButton.Click, DataTestMenu.Click
        ' Check reads the query text; Test tries the query's connection. Either tells the outcome in
        ' the Messages page.
        SetDataCommandQuery()
        ' Either test item means Test; every other sender means Check.
        Dim isTest As Boolean = sender Is TestExecuteToolStripButton OrElse sender Is DataTestMenu
        ' passed starts False, so an exception below also leads to the failure branch.
        Dim passed As Boolean
        Try
            ' Check is handed the box's text explicitly, the same text SetDataCommandQuery just
            ' stored.
            passed = If(isTest, DataCommandQuery.Test(), DataCommandQuery.Check(CommandTextReport.Text)) AndAlso Not DataCommandQuery.HasError
        Catch ex As Exception
            ' The exception's message is shown first and then replaced by ExecuteError in the
            ' failure branch below.
            ShowStatusMessage(ex.Message)
        End Try
        If passed Then
            ' For example, "Test passed" or "Check passed".
            ShowStatusMessage(If(isTest, "Test", "Check") & " passed")
        Else
            ShowStatusMessage(DataCommandQuery.ExecuteError)
            OutputTabControl.SelectedTab = MessageLogTabPage
        End If
    End Sub

    Private Sub HandleApplyClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub HandleOkClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub HandleCancelClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub HandleResetClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub HandleLockClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub HandleUnlockClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub HandleHoverChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub HandleTextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandTextReport.TextChanged
        ' Fires for changes made in code too, such as loading a query file, so those also mark the
        ' query modified.
        QueryLengthStatusLabel.Text = "Length " & CommandTextReport.TextLength
        IsQueryModified = True
    End Sub

    Private Sub HandleSelectionChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub HandleValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub HandleCheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub HandleKeyDown(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub HandleKeyUp(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub HandleDoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub HandleDragDrop(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub HandleImportAssetClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub HandleResize(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub HandleTreeNodeClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs)
    End Sub

    Private Sub HandleTreeNodeDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs)
    End Sub

    Private Sub HandleTreeNodeRightClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs)
    End Sub

    Private Sub HandleTreeNodeSelected(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs)
    End Sub

    Private Sub HandleTreeNodeCheck(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs)
    End Sub

    Private Sub HandleTabPageEnter(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub HandleEditorExitFocus(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub HandleTabPageChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub LoadDataSources()
    End Sub

    Private Sub HandleDataSourceClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub HandleTableSelected(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub HandleViewChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ViewResultsDataMenu.Click, ViewResultsTreeMenu.Click, ViewResultsXmlMenu.Click, ViewResultsCsvMenu.Click, ViewResultsJsonMenu.Click, ViewResultsRssMenu.Click, ViewResultsHtmlMenu.Click, ViewDataReportMenu.Click
        ' Each View > ... Results item brings up its page of the results.
        Dim pages As New Dictionary(Of Object, TabPage) From {{ViewResultsDataMenu, DataResultsTabPage}, {ViewResultsTreeMenu, DataResultsTabPage}, {ViewResultsXmlMenu, XmlResultsTabPage}, {ViewResultsCsvMenu, CsvResultsTabPage}, {ViewResultsJsonMenu, JsonResultsTabPage}, {ViewResultsRssMenu, RssResultsTabPage}, {ViewResultsHtmlMenu, HtmlResultsTabPage}, {ViewDataReportMenu, DataReportTabPage}}
        ' The outer tab is switched first so the inner results tab is visible.
        OutputTabControl.SelectedTab = DataViewTabPage
        ResultsTabControl.SelectedTab = pages(sender)
        ' Tree Results shows the results' XML as a tree on the Data page, Data Results the grid.
        If sender IsNot ViewResultsTreeMenu AndAlso sender IsNot ViewResultsDataMenu Then Return
        Dim tree As Boolean = sender Is ViewResultsTreeMenu
        Dim document As New System.Xml.XmlDocument
        ' The document stays empty unless Tree was chosen and the current query has result XML;
        ' malformed XML makes LoadXml throw an XmlException.
        If tree AndAlso DataCommandQuery IsNot Nothing AndAlso Not String.IsNullOrEmpty(DataCommandQuery.ResultXML) Then document.LoadXml(DataCommandQuery.ResultXML)
        ' Only the Tree choice hands over the document; Data Results hides the tree and leaves its
        ' last document in place.
        If tree Then XmlDataTreeView.XmlDocument = document
        ' The tree and the grid swap visibility, and the check mark follows the tree, so exactly
        ' one of them shows.
        XmlDataTreeView.Visible = tree
        DataTableResultsGrid.Visible = Not tree
        ViewResultsTreeMenu.Checked = tree
    End Sub

    Private Sub HandleLoadStepWizardClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub HandleGridRowEnter(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    ''' <summary>
    ''' The code viewer's editor (the option pages read its font): the XML results editor.
    ''' </summary>
    Friend ReadOnly Property CodeEditor1 As Control
        Get
            ' The property returns the XML results control itself.
            Return XmlDataResultsControl
        End Get
    End Property

    Friend Sub ApplyLayout()
        ' The reporting view puts the reports tree and the Report page in front.
        Me.Text = If(ReportingView, "Indigo DQM - Reporting View", "Indigo DQM - Data Administration")
        ViewReportingModeMenu.Checked = ReportingView
        ReportingViewToolStripButton.Checked = ReportingView
        ' ConfigureDataViews runs in either mode, before the early return.
        ConfigureDataViews()
        ' Leaving the reporting view keeps whatever tabs are open.
        If Not ReportingView Then Return
        ExplorerTabControl.SelectedTab = DataReportsTabPage
        OutputTabControl.SelectedTab = DataViewTabPage
        ResultsTabControl.SelectedTab = DataReportTabPage
    End Sub

    Private Sub HandleProgressUpdate(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub HandleTimerTick(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub ResetLayout()
    End Sub

    Private Sub HandleClearBackupClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub HandleBackupDataStoreClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FileBackupDataStoreMenu.Click, FileRestoreDataStoreMenu.Click
        ' The backup window, for the program's data store.
        Dim form As New MIROVAN.DataBackup.DataSourceBackupForm With {.DataStore = DataAssetStore}
        form.Show(Me)
    End Sub

    Private Sub HandleBackupDataSourceClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DataBackupDataSourceMenu.Click, DataRestoreDataSourceMenu.Click, BackupDataSourceToolStripButton.Click, TreeContextMenuBackup.Click, TreeContextRestoreMenu.Click
        ' The backup window, for the data source chosen in the explorer.
        If CurrentDataSourceConnection Is Nothing Then
            ShowStatusMessage("Choose a data source to back up or restore")
            Return
        End If
        ' The window is handed the current source object, and Show(Me) keeps it modeless with this
        ' form as its owner.
        Dim form As New MIROVAN.DataBackup.DataSourceBackupForm With {.DataSourceConnection = CurrentDataSourceConnection}
        form.Show(Me)
    End Sub

    Private Sub HandleConnectionLost(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub HandleExportRequested(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub HandleWarningShown(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub HandleStatusChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub HandleExportCompleted(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub HandleImportCompleted(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    ''' <summary>
    ''' Handles on these names relies on WithEvents fields, so assigning a new object to
    ''' DataCommandQuery or DataExecutionPlan moves this handler to it, and only the current query
    ''' and plan are logged.
    ''' </summary>
    Private Sub HandleQueryExecuted(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DataCommandQuery.Executed, DataExecutionPlan.Executed
        ' Each run of the current query or plan goes to the system log, with its outcome or error.
        Dim query As MIROVAN.DataAssetEngine.DataCommandQuery = TryCast(sender, MIROVAN.DataAssetEngine.DataCommandQuery)
        Dim plan As MIROVAN.DataAssetEngine.DataExecutionPlan = TryCast(sender, MIROVAN.DataAssetEngine.DataExecutionPlan)
        If query IsNot Nothing Then
            ' After the current time, the log entry reads, for example, "Executed Q1: 42 Rows" on
            ' success, or "Executed Q1: Error: " followed by the error text.
            Global.MIROVAN.IndigoDQM.AppEvents.OnLogUpdated(Now & " Executed " & query.QueryName & ": " & If(query.HasError, "Error: " & query.ExecuteError, query.ResultRows & " Rows"))
        ElseIf plan IsNot Nothing Then
            Global.MIROVAN.IndigoDQM.AppEvents.OnLogUpdated(Now & " Executed " & plan.PlanName & ": " & If(plan.HasError, "Error: " & plan.ExecuteError, plan.StatusMessage))
        End If
    End Sub

    Private Sub HandleExportDropDownItemClicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FileExportXmlMenu.Click, FileExportCsvMenu.Click, FileExportJsonMenu.Click, FileExportXlsxMenu.Click, ExportResultsXmlToolStripButton.Click, ExportResultsCsvToolStripButton.Click, ExportResultsJsonToolStripButton.Click, ExportResultsXlsxToolStripButton.Click, FileExportGridXmlMenu.Click, FileExportGridCsvMenu.Click, FileExportGridJsonMenu.Click, FileExportGridXlsxMenu.Click, ExportGridXmlToolStripButton.Click, ExportGridCsvToolStripButton.Click, ExportGridJsonToolStripButton.Click, ExportGridXlsxToolStripButton.Click, DataGridContextExportXmlMenu.Click, DataGridContextExportCsvMenu.Click, DataGridContextExportJsonMenu.Click, DataGridContextExportXlsxMenu.Click, DataExportXmlTreeViewMenu.Click, DataExportJsonTreeViewMenu.Click
        ' The item's text names the format; the Grid items and the grid's own menu export the grid.
        Dim item As ToolStripItem = DirectCast(sender, ToolStripItem)
        ' The item's Text must be exactly XML, CSV, JSON or XLSX, case included, and its position
        ' in that list picks the export type; e.g. "JSON" is index 2 and gives
        ' DataExportTypes.JSon.
        Dim exportType As DataExportTypes = {DataExportTypes.XML, DataExportTypes.CSV, DataExportTypes.JSon, DataExportTypes.XLSX}(Array.IndexOf({"XML", "CSV", "JSON", "XLSX"}, item.Text))
        ' An item counts as a grid export when its OwnerItem is FileExportGridMenu,
        ' ExportGridToolStripButton or DataGridContextExportMenu; e.g. CSV under the grid's
        ' context menu calls ShowExportOptions(CSV, True), while the XML tree's items export the
        ' query results.
        Dim grid As Boolean = item.OwnerItem Is FileExportGridMenu OrElse item.OwnerItem Is ExportGridToolStripButton OrElse item.OwnerItem Is DataGridContextExportMenu
        ShowExportOptions(exportType, grid)
    End Sub

    Private Sub HandleColumnResized(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub HandleSplitterMoved(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub HandleMouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub HandleScrollChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub HandleZoomChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub HandleFocusGained(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub HandleDescriptionClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub HandleTabSelecting(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TabControlCancelEventArgs)
    End Sub

    ''' <summary>
    ''' The values are set explicitly, so converting 0, 1 or 2 to DataViews gives DataTable, DataSet
    ''' or DataTree.
    ''' </summary>
    Public Enum DataViews As Integer
        DataTable = 0
        DataSet = 1
        DataTree = 2
    End Enum

End Class
