Imports System.IO
Imports System.Windows.Forms
Imports MIROVAN.IndigoDQM
Imports Designers = MIROVAN.DataAssetDesigner

''' <summary>
''' Data View's Open and Execute with a value typed in the grid's new row, and trees
''' emptied for new content (the password manager's on a vault opened, the main window's XML
''' results tree on Refresh) with no node chosen, clicked from IndigoDQM's main window.
''' </summary>
Public Class DataViewTreesTests
    Inherits LicensedTest
    Implements IDisposable

    Private ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), "dataviewtrees-" & Guid.NewGuid().ToString("N"))

    Public Sub New()
        Directory.CreateDirectory(Folder)
        AppUI.ShowDataAdmin()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        CloseOpenForms()
        Directory.Delete(Folder, True)
    End Sub

    ''' <summary>
    ''' Tools > Data View Editor: with a value typed in the grid's new row (its edit still open),
    ''' File > Open of another file shows that file whole, in the grid and the tree; so does
    ''' Execute with a value typed again.
    ''' </summary>
    <Fact>
    Public Sub DataView_OpenAfterAValueTypedInTheNewRowShowsTheFile()
        Dim orders As String = Path.Combine(Folder, "orders.xml")
        Dim stock As String = Path.Combine(Folder, "stock.xml")
        File.WriteAllText(orders, "<orders><order><item>Sprocket</item><qty>6</qty></order><order><item>Bolt</item><qty>2</qty></order><order><item>Nut</item><qty>9</qty></order></orders>")
        File.WriteAllText(stock, "<stock><part><item>Gear</item><qty>12</qty></part><part><item>Spring</item><qty>5</qty></part></stock>")
        Dim view As Designers.DataViewForm = OpenedFromMain(Of Designers.DataViewForm)("ToolsDataViewEditorMenu")
        Dim grid As DataGridView = Member(Of DataGridView)(view, "DataTableResultsGrid")
        Dim items = Function() grid.Rows.Cast(Of DataGridViewRow)().Where(Function(r) Not r.IsNewRow).Select(Function(r) r.Cells("item").Value).ToArray()
        Dim typeInNewRow = Sub()
                               grid.CurrentCell = grid.Rows(grid.NewRowIndex).Cells("item")
                               grid.BeginEdit(True)
                               grid.EditingControl.Text = "Cog"
                           End Sub
        AnswerFileDialog(stock)
        Click(view, "OpenToolStripButton")
        typeInNewRow()
        AnswerFileDialog(orders)
        Click(view, "mnuFileOpen")
        Assert.Equal({"Sprocket", "Bolt", "Nut"}, items())
        Assert.Contains("<item>Nut</item>", view.XmlDataTree.XmlDocument.OuterXml)
        Assert.Equal(orders, view.FileNameStatusLabel.Text)
        typeInNewRow()
        Click(view, "ExecuteToolStripButton")
        Assert.Equal({"Sprocket", "Bolt", "Nut"}, items())
    End Sub

    ''' <summary>
    ''' Management > Passwords: with a nested folder chosen, File > Open of another vault leaves no
    ''' folder chosen; New Folder then goes to its top level, New Password into that folder, and both
    ''' are saved.
    ''' </summary>
    <Fact>
    Public Sub PasswordManager_AdditionsToAVaultOpenedWithANestedFolderChosenAreSaved()
        Dim first As String = Path.Combine(Folder, "first.xml")
        Dim second As String = Path.Combine(Folder, "second.xml")
        Dim manager As Designers.PasswordManagementForm = OpenedFromMain(Of Designers.PasswordManagementForm)("ManagementPasswordMenu")
        Dim home As New MIROVAN.PasswordVault.DataPasswordFolder With {.GUID = "h", .Name = "vault Home"}
        Dim west As New MIROVAN.PasswordVault.DataPasswordFolder With {.GUID = "w", .Name = "vault West", .Parent = home}
        manager.trvExplorer.Nodes.Add("h", home.Name).Tag = home
        manager.trvExplorer.Nodes(0).Nodes.Add("w", west.Name).Tag = west
        manager.PasswordStore.Add(New MIROVAN.PasswordVault.DataPassword With {.Name = "vault Alpha", .Parent = west})
        AnswerFileDialog(first)
        Click(manager, "mnuFileSaveAs")
        File.Copy(first, second)
        manager.trvExplorer.SelectedNode = manager.trvExplorer.Nodes(0).Nodes(0)
        AnswerFileDialog(second)
        Click(manager, "mnuFileOpenProject")
        Assert.Null(manager.trvExplorer.SelectedNode)

        Answer(Function(f) TypeOf f Is Designers.PasswordFolderForm AndAlso f.Visible,
               Sub(window)
                   DirectCast(window, Designers.PasswordFolderForm).txtName.Text = "vault Ghost Folder"
                   DirectCast(window, Designers.PasswordFolderForm).cmdOK.PerformClick()
               End Sub)
        Click(manager, "NewFolderToolStripButton")
        Answer(Function(f) f.Text.StartsWith("Password - ") AndAlso f.Visible,
               Sub(window)
                   DirectCast(AllControls(window).OfType(Of PropertyGrid)().Single().SelectedObject, MIROVAN.PasswordVault.DataPassword).Name = "vault Lost"
                   AllControls(window).OfType(Of Button)().First(Function(b) b.Text = "OK").PerformClick()
               End Sub)
        Click(manager, "NewFileToolStripButton")
        Click(manager, "mnuFileSave")
        Dim saved As String = File.ReadAllText(second)
        Assert.Contains("vault Ghost Folder", saved)
        Assert.Contains("vault Lost", saved)
        Assert.Contains("vault West", saved)
    End Sub

    ''' <summary>
    ''' Main window, View > Tree Results: after Refresh shows another query's rows no node is
    ''' chosen, and Copy Selected leaves the clipboard as it was.
    ''' </summary>
    <Fact>
    Public Sub MainWindowXmlTree_RefreshLeavesNoNodeChosen()
        Dim source As String = Path.Combine(Folder, "stock.csv")
        File.WriteAllText(source, "Name,Qty" & vbCrLf & "Ann,5" & vbCrLf & "Bob,2" & vbCrLf & "Cy,9" & vbCrLf)
        Dim main As frmDataAdmin = AppUI.ReportingDataView
        Dim queries As TreeView = Member(Of TreeView)(main, "DataQueriesTreeView")
        Dim node As TreeNode = queries.Nodes(0).Nodes.Add("stock", "stock")
        node.Tag = New MIROVAN.DataAssetEngine.DataCommandQuery(MIROVAN.DataEngine.Core.DataSourceTypes.CSV, source)
        queries.SelectedNode = node
        main.CommandTextReport.Text = "SELECT Name FROM stock.csv"
        Click(main, "ExecuteQueryToolStripButton")
        Click(main, "ViewResultsTreeMenu")
        Dim tree As TreeView = main.XmlDataTreeView
        tree.SelectedNode = tree.Nodes(0).Nodes(2).Nodes(0).Nodes(0)
        main.CommandTextReport.Text = "SELECT Name FROM stock.csv WHERE Qty > 4"
        Click(main, "ExecuteQueryToolStripButton")
        Click(main, "RefreshXmlTreeViewMenu")
        Assert.Null(tree.SelectedNode)
        Clipboard.SetText("clipboard before")
        Click(main, "CopySelectedMenu")
        Assert.Equal("clipboard before", Clipboard.GetText())
    End Sub
End Class
