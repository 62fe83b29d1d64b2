' Shows a DataSet in a grid, through bindingSource, and as an XML tree, and lets the user open,
' reload, save, filter, edit, print and export it or pass its XML to other editor forms.
' OpenMRUFile reads a file into DataXML and clears DataSource. LoadData then parses DataXML into a
' DataSet, keeps it in DataSource, binds its first table and rebuilds the tree from it. Most
' handlers fetch that DataSet from DataSource with TryCast and return or fall back to DataXML when
' there is none. mFileName holds the file that reload and Save use, and btnOK writes the edited
' XML back into DataXML.
Imports MIROVAN.ContentEditor
Imports MIROVAN.ContentEditor.Core
Imports MIROVAN.DataAssetEngine
Imports MIROVAN.DataEngine
Imports MIROVAN.DataEngine.Core
Imports MIROVAN.PasswordVault
Imports MIROVAN.UtilityLibrary
Imports MIROVAN.XmlEditor
Imports System.ComponentModel
Imports System.Data
Imports System.Data.OleDb
Imports System.Windows.Forms
Imports System.Xml.XPath
Imports System.Xml.Schema
Imports MIROVAN.DataEngine.DataCommands

Partial Public Class DataViewForm
    Inherits Form

    Implements IMRUClient

    Private WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents OpenTreeViewContextMenu As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents OpenDataXMLTreeViewContextMenu As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents SaveDataXMLTreeViewContextMenu As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripSeparator13 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuDataExecuteSeparator As System.Windows.Forms.ToolStripSeparator

#Region "Variables"

#Region "Data"

    ''' <summary>
    ''' Holds the dialog of the latest export; each export click replaces it with a new one.
    ''' </summary>
    Private WithEvents DataExportForm As DataExportForm

    ''' <summary>
    ''' Prints the data set's XML, with its own page setup.
    ''' </summary>
    Private ReadOnly TextPrinter As New MIROVAN.EnhControls.TextReport

    ''' <summary>
    ''' When not Nothing, the status bar shows this in place of the data set's own name.
    ''' </summary>
    Public Property DataName As String

    ''' <summary>
    ''' When this holds a DataSet, LoadData shows it and never parses DataXML; after the first parse
    ''' it holds the DataSet built from DataXML.
    ''' </summary>
    Public Property DataSource As Object

    ''' <summary>
    ''' Read by LoadData only while DataSource holds no DataSet; OK replaces it with the edited data
    ''' set's XML, so after OK it holds the result.
    ''' </summary>
    Public Property DataXML As String

    Public Property DataXSD As String

    Public Property DataNamespace As DataNamespace

    Public Property DataProcessing As DataProcessing

#End Region

#Region "Properties"

    Public Property DataDiagram() As Boolean = True

    Public Property ConnectionString As String

    Public Property DataSourceType As DataSourceTypes

    Public Property AllowNonDataSet As Boolean = True

    Public Property DataFilter As DataSetFilter

    <TitleAttribute("Data Filter")>
    <System.ComponentModel.Editor(GetType(ScreenCollectionEditor), GetType(System.Drawing.Design.UITypeEditor))>
    <BaseNameAttribute("TableName")>
    Public Property DataFilters() As DataSetFilters

    Public Property EnableFiltering As Boolean = True

    Public Property EnableMultiFiltering As Boolean = True

    ''' <summary>
    ''' Applied on each LoadData: False makes the grid read-only, though the add and delete row
    ''' items still go through bindingSource.
    ''' </summary>
    Public Property EnableEditing As Boolean = True

    Public Property EnableDataTree As Boolean = True

#End Region

    Public Property OverrideText As String

    Public Property XPathOnly As Boolean = True

    Public Property DataView As DataViews

    Public Property ViewLocked As Boolean = True

    Public Property FilterType As FilterTypes

    Public Property DisableNewFileTitle As Boolean = True

    Public Property ShowOKCancel() As Boolean = True

    Public Property ShowCancel() As Boolean = True

    Public Property ShowClose() As Boolean = True

    Public Property CanConnect() As Boolean = True

#End Region

    ''' <summary>
    ''' Opens an XML file (one picked from the recent files list too) as the data set shown.
    ''' </summary>
    Public Sub OpenMRUFile(ByVal fileName As String) Implements MIROVAN.UtilityLibrary.IMRUClient.OpenMRUFile
        ' The file is read before any state changes, so a read that throws leaves the name, status
        ' and list as they were.
        DataXML = IO.File.ReadAllText(fileName)
        ' Cleared so that LoadData parses the new DataXML instead of rebinding the old DataSet.
        DataSource = Nothing
        mFileName = fileName
        FileNameStatusLabel.Text = fileName
        mMRUFileManager.Add(fileName)
        LoadData()
    End Sub

    Private Sub DataViewForm_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        ' The list is created and filled from the registry before the first LoadData, and the open
        ' and save paths add to it later.
        mMRUFileManager = New MRUFileManager()
        mMRUFileManager.Initialize("Software\MIROVAN\DataAssetDesigner\DataView\MRU")
        mMRUFileManager.OwnerForm = Me
        mMRUFileManager.LoadFromRegistry()
        ' Shows whatever DataSource or DataXML was set before the form was shown.
        LoadData()
    End Sub

    ''' <summary>
    ''' The recent files; the one picked there opens here (OpenMRUFile).
    ''' </summary>
    Private Sub mnuFileRecent_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuFileRecent.Click
        ' The window gets the same manager, so its list matches the one the open and save paths
        ' update.
        Dim recent As New RecentFilesForm With {.MRUFile = mMRUFileManager}
        recent.Show(Me)
    End Sub

    ''' <summary>
    ''' Writes the data set shown, with its edits, as XML to its file (Save As, or a data set from no
    ''' file: to the file the save dialog names).
    ''' </summary>
    Private Sub mnuFileSave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuFileSave.Click, mnuFileSaveAs.Click, SaveToolStripButton.Click, SaveDataTreeViewContextMenu.Click
        ' Only a DataSet can be written; with any other DataSource the click does nothing.
        Dim ds As DataSet = TryCast(DataSource, DataSet)
        If ds Is Nothing Then Return
        Dim path As String = mFileName
        ' Save As always asks for a file; plain Save asks only when the data came from no file.
        ' The dialog starts on the current name.
        If sender Is mnuFileSaveAs OrElse String.IsNullOrEmpty(path) Then
            Using dlg As New SaveFileDialog With {.Filter = "XML files (*.xml)|*.xml|All files (*.*)|*.*", .FileName = path}
                ' Cancelling leaves the file, mFileName and the list unchanged.
                If dlg.ShowDialog(Me) <> DialogResult.OK Then Return
                path = dlg.FileName
            End Using
        End If
        ' Commits the row being edited into its DataTable; without this, a value still being typed
        ' would be left out of the file.
        bindingSource.EndEdit()
        ' Writes the data alone, with no inline schema, so reading it back infers the tables
        ' again.
        ds.WriteXml(path)
        ' Only after a successful write does the path become the file that reload and Save use.
        mFileName = path
        FileNameStatusLabel.Text = path
        mMRUFileManager.Add(path)
    End Sub

    ''' <summary>
    ''' Reads the open file again (the data given, when it came from no file).
    ''' </summary>
    Private Sub mnuDataExecute_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuDataExecute.Click, ExecuteToolStripButton.Click, ExecuteContextMenuItem.Click
        ' From a file, the file is read again and unsaved edits are lost. Otherwise LoadData
        ' rebinds the DataSet kept in DataSource, edits included, and does not parse DataXML
        ' again.
        If String.IsNullOrEmpty(mFileName) Then LoadData() Else OpenMRUFile(mFileName)
    End Sub

    ''' <summary>
    ''' Shows the data set given (DataSource, or else DataXML) in the grid and the data tree.
    ''' </summary>
    Private Sub LoadData()
        Dim ds As DataSet = TryCast(DataSource, DataSet)
        ' ReadXml infers tables from the XML: for example,
        ' <Items><Item><Name>a</Name></Item></Items> gives a table Item with a column Name.
        If ds Is Nothing AndAlso Not String.IsNullOrEmpty(DataXML) Then
            ds = New DataSet()
            ds.ReadXml(New IO.StringReader(DataXML))
            DataSource = ds
        End If
        ' With nothing to show, the grid and tree keep what they held.
        If ds Is Nothing OrElse ds.Tables.Count = 0 Then Return
        ' The grid lets go of the old rows first, cancelling its own edit (a value typed) and dropping
        ' a new row begun in them: its current cell may lie beyond the new ones.
        DataTableResultsGrid.CancelEdit()
        bindingSource.CancelEdit()
        ' Detaches the grid before the binding source changes its list, so the grid never binds to
        ' a half-set source.
        DataTableResultsGrid.DataSource = Nothing
        bindingSource.DataSource = ds
        ' Only the first table is bound; the filter and export handlers use this DataMember to
        ' find the table.
        bindingSource.DataMember = ds.Tables(0).TableName
        DataTableResultsGrid.DataSource = bindingSource
        DataTableResultsGrid.ReadOnly = Not EnableEditing
        DataNameToolStripStatusLabel.Text = If(DataName, ds.DataSetName)
        ' The tree is built from GetXml, the current rows with their edits, not from the DataXML
        ' text.
        Dim doc As New Xml.XmlDocument()
        doc.LoadXml(ds.GetXml())
        XmlDataTree.XmlDocument = doc
        UpdateItemsCount()
    End Sub

    Private Sub UpdateItemsCount()
        ' Counts only the rows the filter lets through: with 10 rows and 3 matching, this shows "3
        ' item(s)".
        ItemsCountToolStripStatusLabel.Text = String.Format("{0} item(s)", bindingSource.Count)
        lblDataFilter.Text = If(String.IsNullOrEmpty(bindingSource.Filter), "", "Filter: " & bindingSource.Filter)
    End Sub

    ''' <summary>
    ''' Shows only the rows whose column holds the value of the data tree's selected text node (a
    ''' leaf under its element's node).
    ''' </summary>
    Private Sub FilterTreeViewContextMenu_Click(ByVal sender As Object, ByVal e As EventArgs) Handles FilterTreeViewContextMenu.Click, FilterListToolStripButton.Click, mnuDataFilters.Click
        Dim node As TreeNode = XmlDataTree.SelectedNode
        ' Only a leaf that has a parent is taken, meaning a value under its element's node;
        ' element nodes with children and the root are ignored.
        If node Is Nothing OrElse node.Parent Is Nothing OrElse node.Nodes.Count > 0 Then Return
        ' Found through the bound DataMember, which is the first table that LoadData bound.
        Dim table As DataTable = DirectCast(DataSource, DataSet).Tables(bindingSource.DataMember)
        ' The parent element's name serves as the column name.
        Dim column As String = node.Parent.Text
        If Not table.Columns.Contains(column) Then
            lblDataFilter.Text = String.Format("The table {0} has no column {1}.", table.TableName, column)
            Return
        End If
        ' Quotes are doubled for the filter expression: the value O'Brien under Name gives [Name]
        ' = 'O''Brien'. This replaces any earlier filter instead of adding to it.
        bindingSource.Filter = String.Format("[{0}] = '{1}'", column, node.Text.Replace("'", "''"))
        UpdateItemsCount()
    End Sub

    ''' <summary>
    ''' Opens an XML file as the data set shown.
    ''' </summary>
    Private Sub mnuFileOpenDataSource_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuFileOpenDataSource.Click, btnOpenDataSource.Click, mnuFileOpen.Click, OpenToolStripButton.Click
        Using dlg As New OpenFileDialog With {.Filter = "XML files (*.xml)|*.xml|All files (*.*)|*.*"}
            If dlg.ShowDialog(Me) = DialogResult.OK Then OpenMRUFile(dlg.FileName)
        End Using
    End Sub

    ''' <summary>
    ''' Closes the data set shown: the grid and the data tree are emptied and its filter dropped.
    ''' </summary>
    Private Sub mnuFileCloseDataSource_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuFileCloseDataSource.Click, btnCloseDataSource.Click, mnuFileNew.Click, NewToolStripButton.Click
        ' DataXML is cleared too, so a later refresh finds nothing to load and the form stays
        ' empty.
        bindingSource.RemoveFilter()
        mFileName = Nothing
        DataSource = Nothing
        DataXML = Nothing
        DataTableResultsGrid.DataSource = Nothing
        bindingSource.DataSource = Nothing
        XmlDataTree.XmlDocument = Nothing
        FileNameStatusLabel.Text = ""
        UpdateItemsCount()
    End Sub

    Private Sub mnuViewRefresh_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuViewRefresh.Click, RefreshToolStripButton.Click, RefreshDataToolStripMenuItem.Click, RefreshXMLTreeViewContextMenu.Click, RefreshTreeContextMenu.Click
        LoadData()
    End Sub

    Private Sub ClearFilters_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ClearFilterTreeViewContextMenu.Click, ClearFiltersToolStripButton.Click, mnuDataClearFilters.Click
        ' Shows every row of the bound table again.
        bindingSource.RemoveFilter()
        UpdateItemsCount()
    End Sub

    Private Sub DataGridContextMenuCopy_Click(ByVal sender As Object, ByVal e As EventArgs) Handles DataGridContextMenuCopy.Click, DataGridContextMenuSelectAll.Click, DataGridContextMenuEditRow.Click, btnCopyXPath.Click
        ' One handler serves four items, and the sender picks the action.
        If sender Is DataGridContextMenuSelectAll Then DataTableResultsGrid.SelectAll()
        ' Copies only when cells are selected.
        If sender Is DataGridContextMenuCopy AndAlso DataTableResultsGrid.GetCellCount(DataGridViewElementStates.Selected) > 0 Then Clipboard.SetDataObject(DataTableResultsGrid.GetClipboardContent())
        ' BeginEdit(True) selects the cell's whole text.
        If sender Is DataGridContextMenuEditRow AndAlso DataTableResultsGrid.CurrentCell IsNot Nothing Then DataTableResultsGrid.BeginEdit(True)
        If sender Is btnCopyXPath Then txtXPath.SelectAll() : txtXPath.Copy()
    End Sub

    Private Sub ExpandXMLTreeViewContextMenu_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ExpandXMLTreeViewContextMenu.Click, ExpandAllXMLTreeViewContextMenu.Click, CollapseXMLTreeViewContextMenu.Click, CollapseAllXMLTreeViewContextMenu.Click, CopySelectedTextToolStripMenuItem.Click, CopyNodeXMLToolStripMenuItem.Click
        ' One handler serves six tree items, and the clicked item goes on as sender.
        EditCommands.TreeCommand(XmlDataTree, sender)
    End Sub

    ''' <summary>
    ''' The find window on the data tree.
    ''' </summary>
    Private Sub FindXMLTreeViewContextMenu_Click(ByVal sender As Object, ByVal e As EventArgs) Handles FindXMLTreeViewContextMenu.Click
        Dim search As New frmSearchText("", "Find") With {.SearchControl = XmlDataTree}
        search.Show(Me)
    End Sub

    ''' <summary>
    ''' Shows the page of the item: the data tree, or the schema diagram.
    ''' </summary>
    Private Sub mnuViewDataTree_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuViewDataTree.Click, mnuViewDataXSDDiagrams.Click
        ' Any sender other than the data tree item selects the diagram page.
        tabView.SelectedTab = If(sender Is mnuViewDataTree, tabTree, tabDiagram)
    End Sub

    Private Sub mnuFilePrint_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuFilePageSetup.Click, mnuFilePrint.Click, mnuFilePrintPreview.Click, PrintToolStripButton.Click, PrintPreviewToolStripButton.Click, PrintXMLTreeViewContextMenu.Click, PrintPreviewXMLTreeViewContextMenu.Click, DataGridContextMenuPrint.Click, DataGridContextMenuPrintPreview.Click
        Dim ds As DataSet = TryCast(DataSource, DataSet)
        ' The sender goes along with the text, so page setup, print and preview share this
        ' handler; with no DataSet, an empty text is passed.
        TextPrinter.PrintText(If(ds Is Nothing, "", ds.GetXml()), sender)
    End Sub

    Private Sub mnuViewAutoSize_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuViewAutoSizeColumnHeader.Click, mnuViewAutoSizeCellWidth.Click
        ' The header item sizes columns to their headers, and the other item sizes them to all
        ' cells.
        DataTableResultsGrid.AutoResizeColumns(If(sender Is mnuViewAutoSizeColumnHeader, DataGridViewAutoSizeColumnsMode.ColumnHeader, DataGridViewAutoSizeColumnsMode.AllCells))
    End Sub

    Private Sub mnuViewHideStatusBar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuViewHideStatusBar.Click
        StatusBarStrip.Visible = Not StatusBarStrip.Visible
        ' The check mark means the bar is hidden.
        mnuViewHideStatusBar.Checked = Not StatusBarStrip.Visible
    End Sub

    Private Sub mnuHelpAbout_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuHelpAbout.Click
        MIROVAN.DataAssetDesigner.ISetup.ShowAbout()
    End Sub

    Private Sub mnuHelpHardwareID_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuHelpHardwareID.Click
        MIROVAN.DataAssetDesigner.ISetup.ShowHardwareID()
    End Sub

    ''' <summary>
    ''' The data set's XML in the XML explorer.
    ''' </summary>
    Private Sub ToolsItemXMLEditor_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolsItemXMLEditor.Click, OpenXMLTreeViewContextMenu.Click
        Dim ds As DataSet = TryCast(DataSource, DataSet)
        ' Gets the current XML with its edits, or the raw DataXML, which may be Nothing, when
        ' there is no DataSet.
        Dim explorer As New XMLExplorerForm With {.DataXML = If(ds Is Nothing, DataXML, ds.GetXml())}
        explorer.Show(Me)
    End Sub

    Private Sub DataGridContextMenuAddRow_Click(ByVal sender As Object, ByVal e As EventArgs) Handles DataGridContextMenuAddRow.Click
        ' The new row stays pending until it is committed, and the count includes it.
        bindingSource.AddNew()
        UpdateItemsCount()
    End Sub

    Private Sub DataGridContextMenuDeleteRow_Click(ByVal sender As Object, ByVal e As EventArgs) Handles DataGridContextMenuDeleteRow.Click
        ' With an empty list there is no current row, and nothing is removed.
        If bindingSource.Current IsNot Nothing Then bindingSource.RemoveCurrent()
        UpdateItemsCount()
    End Sub

    ''' <summary>
    ''' Keeps the edits: the data set's XML becomes the form's DataXML.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOK.Click
        ' Commits the grid's pending edit before the XML is taken.
        bindingSource.EndEdit()
        Dim ds As DataSet = TryCast(DataSource, DataSet)
        If ds IsNot Nothing Then
            ' Marks every row unchanged and drops deleted rows from the tables.
            ds.AcceptChanges()
            DataXML = ds.GetXml()
        End If
        ' Setting OK before closing lets the caller tell a kept result from Cancel and read
        ' DataXML.
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' Opens the XQuery designer on the XML of the data set shown.
    ''' </summary>
    Private Sub ToolsItemXQueryDesigner_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolsItemXQueryDesigner.Click, mnuDataOpenXQuery.Click, OpenXQueryTreeViewContextMenu.Click
        Dim ds As DataSet = TryCast(DataSource, DataSet)
        Dim designer As New XQueryDesignerForm With {.DataXML = If(ds Is Nothing, DataXML, ds.GetXml())}
        designer.Show(Me)
    End Sub

    Private Sub mnuFileExit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuFileExit.Click, ExitToolStripButton.Click, btnCancel.Click, mnuFileClose.Click
        ' Cancel and Exit only close, so DataXML keeps what it held before the form opened.
        Me.Close()
    End Sub

    ''' <summary>
    ''' Exports the table shown through the export dialog, in the format of the item clicked.
    ''' </summary>
    Private Sub mnuDataExport_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuDataExportXML.Click, DataGridContextMenuExportXML.Click, SaveXMLToolStripMenuItem.Click, SaveXMLTreeViewContextMenu.Click, mnuDataExportCSV.Click, DataGridContextMenuExportCSV.Click, SaveCSVToolStripMenuItem.Click, mnuDataExportJSon.Click, DataGridContextMenuExportJSon.Click, SaveJSonToolStripMenuItem.Click, mnuDataExportXLSX.Click, DataGridContextMenuExportXLSX.Click, SaveXLSToolStripMenuItem.Click
        ' Export needs a DataSet; any other DataSource does nothing.
        If TypeOf DataSource IsNot DataSet Then Return
        ' The export gets the whole data set and the bound table's name.
        DataExportForm = New DataExportForm With {.DataSet = DirectCast(DataSource, DataSet), .TableName = bindingSource.DataMember}
        If sender Is mnuDataExportCSV OrElse sender Is DataGridContextMenuExportCSV OrElse sender Is SaveCSVToolStripMenuItem Then
            DataExportForm.ExportFormat = "CSV"
        ElseIf sender Is mnuDataExportJSon OrElse sender Is DataGridContextMenuExportJSon OrElse sender Is SaveJSonToolStripMenuItem Then
            DataExportForm.ExportFormat = "JSON"
        ElseIf sender Is mnuDataExportXLSX OrElse sender Is DataGridContextMenuExportXLSX OrElse sender Is SaveXLSToolStripMenuItem Then
            DataExportForm.ExportFormat = "XLSX"
        Else
            DataExportForm.ExportFormat = "XML"
        End If
        ' Shown modally, so the form waits until the export dialog closes.
        DataExportForm.ShowDialog(Me)
    End Sub

End Class
