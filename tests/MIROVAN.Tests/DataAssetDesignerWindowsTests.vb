Imports System.Windows.Forms
Imports MIROVAN.DataAssetDesigner

Public Class DataAssetDesignerWindowsTests
    Inherits LicensedTest

    ''' <summary>
    ''' Two order elements with item and qty children; the qty values 2 and 5 add up to the 7 that
    ''' the query tests below expect.
    ''' </summary>
    Private Const OrdersXml As String = "<orders><order><item>A1</item><qty>2</qty></order><order><item>B2</item><qty>5</qty></order></orders>"

    <Fact>
    Public Sub XQueryDesigner_ShowsTheDataAndRunsTheQueryOfItsEditor()
        ' DataXML is set before Show, and the tree is filled when the form loads. Its root node is
        ' the document element, and the root's children are the two order elements.
        Using designer As New XQueryDesignerForm With {.DataXML = OrdersXml}
            designer.Show()
            Assert.Equal("orders", designer.XmlDataTree.Nodes(0).Text)
            Assert.Equal(2, designer.XmlDataTree.Nodes(0).Nodes.Count)

            ' This walks orders, the second order, its qty and then qty's text node. The path
            ' written for it has no position index, so it matches the qty of both orders.
            designer.XmlDataTree.SelectedNode = designer.XmlDataTree.Nodes(0).Nodes(1).Nodes(1).Nodes(0)
            Assert.Equal("/orders/order/qty/text()", designer.txtXPath.Text)
            ' Selecting the qty element itself gives its path without text(). The context menu
            ' adds that path after the existing "sum(" text.
            designer.XmlDataTree.SelectedNode = designer.XmlDataTree.Nodes(0).Nodes(1).Nodes(1)
            designer.txtCommandText.Text = "sum("
            designer.InsertXPathXMLTreeViewContextMenu.PerformClick()
            Assert.Equal("sum(/orders/order/qty", designer.txtCommandText.Text)
            ' sum(//qty) over 2 and 5 gives 7. The result is kept in ResultXML and also shown in
            ' XmlDataResults.
            designer.txtCommandText.Text = "sum(//qty)"
            designer.btnExecute.PerformClick()
            Assert.Equal("7", designer.ResultXML)
            Assert.Equal("7", designer.XmlDataResults.Text)
            Assert.False(designer.ExecuteError)

            ' Checking only compiles the query and reports in lblStatus; it does not run the
            ' query.
            designer.btnCheckXQuery.PerformClick()
            Assert.Equal("The query is valid.", designer.lblStatus.Text)

            ' An unclosed predicate fails the check and also fails execution. A failed run sets
            ' ExecuteError and puts an "Error:" message in the status label.
            designer.txtCommandText.Text = "//["
            designer.btnCheckXQuery.PerformClick()
            Assert.StartsWith("Error:", designer.lblStatus.Text)
            designer.btnExecute.PerformClick()
            Assert.True(designer.ExecuteError)
            Assert.StartsWith("Error:", designer.lblStatus.Text)
        End Using
    End Sub

    <Fact>
    Public Sub JSonQueryDesigner_ShowsXmlDataAsJsonAndTheResultAsJson()
        ' XML data is shown as JSON. The repeated order elements become an array, so their paths
        ' carry indexes such as order(0).
        Using designer As New JSonQueryDesignerForm With {.DataXML = OrdersXml}
            designer.Show()
            Assert.Contains("orders.order(0).item", designer.JSonDataTree.Nodes.Cast(Of TreeNode)().Select(Function(n) n.Text))

            designer.CommandText = "//item"
            designer.btnExecute.PerformClick()
            Assert.False(designer.ExecuteError)
            ' The result is wrapped in an object with a result property, and the two item matches
            ' sit under result.item as an array in document order.
            Dim result = Newtonsoft.Json.Linq.JObject.Parse(designer.JSonDataResults.Text)
            Assert.Equal(New String() {"A1", "B2"}, result("result")("item").Select(Function(t) t.ToString()).ToArray())
        End Using
    End Sub

    <Fact>
    Public Sub JSonQueryDesigner_QueriesJsonDataThroughItsXmlForm()
        ' JSON data is queried through its XML form. Each element of the order array becomes an
        ' order element, so count(//order) gives 2.
        Using designer As New JSonQueryDesignerForm With {.DataJSon = "{""order"":[{""qty"":2},{""qty"":5}]}"}
            designer.Show()
            designer.CommandText = "count(//order)"
            designer.btnExecute.PerformClick()
            Assert.Equal("2", designer.ResultXML)

            ' An empty query is refused before anything runs: ExecuteError is set and a fixed
            ' message goes to ErrorMessage.
            designer.CommandText = ""
            designer.btnExecute.PerformClick()
            Assert.True(designer.ExecuteError)
            Assert.Equal("There is no query to execute.", designer.ErrorMessage)
        End Using
    End Sub

    <Fact>
    Public Sub XMLExplorer_LoadsValidatesAndExportsAFile()
        ' Each test works in its own GUID-named folder under the temp path and deletes that folder
        ' at the end.
        Dim folder As String = IO.Path.Combine(IO.Path.GetTempPath(), "designers_" & Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(folder)
        Dim path As String = IO.Path.Combine(folder, "orders.xml")
        ' B,2 carries a comma, so the JSON export has to keep it as one value.
        IO.File.WriteAllText(path, OrdersXml.Replace("B2", "B,2"))
        Using explorer As New XMLExplorerForm()
            explorer.Show()
            ' Opening the file fills both the data tree and the schema tree, and both roots carry
            ' the document element's name.
            explorer.OpenMRUFile(path)
            Assert.Equal("orders", explorer.XmlDataTree.Nodes(0).Text)
            Assert.Equal("orders", explorer.trvSchema.Nodes(0).Text)
            ' Selecting the item element of the second order gives the position-free path
            ' /orders/order/item.
            explorer.XmlDataTree.SelectedNode = explorer.XmlDataTree.Nodes(0).Nodes(1).Nodes(0)
            Assert.Equal("/orders/order/item", explorer.txtXPath.Text)
            ' The XQuery designer opens as a separate form holding the explorer's data. It is
            ' found through Application.OpenForms and disposed by the Using block.
            explorer.ToolsItemXQueryDesigner.PerformClick()
            Using designer As XQueryDesignerForm = Application.OpenForms.OfType(Of XQueryDesignerForm)().Single()
                Assert.Equal("orders", designer.XmlDataTree.Nodes(0).Text)
            End Using
            ' The status label is looked up by name, searching child controls at every depth.
            Dim status As Control = explorer.Controls.Find("_lblStatus", True)(0)

            explorer.ValidateToolStripButton.PerformClick()
            Assert.Equal("The document is valid.", status.Text)

            ' The JSON export writes an array with one object per order, so rows(1) is the second
            ' order.
            ExportThroughDialog(explorer, explorer.mnuDataExportJSon, IO.Path.Combine(folder, "orders.json"))
            Dim rows = Newtonsoft.Json.Linq.JArray.Parse(IO.File.ReadAllText(IO.Path.Combine(folder, "orders.json")))
            Assert.Equal("B,2", rows(1)("item").ToString())

            ' Validation works on the editor's text, not on the file on disk. Renaming one qty
            ' element to weight makes it fail, and the status then starts with the line of the
            ' error.
            explorer.XmlEditor.Text = OrdersXml.Replace("<qty>5</qty>", "<weight>5</weight>")
            explorer.ValidateToolStripButton.PerformClick()
            Assert.StartsWith("Line 1", status.Text)
        End Using
        ' Deleting recursively also removes the JSON export written into the folder.
        IO.Directory.Delete(folder, True)
    End Sub

    <Fact>
    Public Sub DataView_ShowsFiltersEditsAndExportsTheDataSet()
        Dim folder As String = IO.Path.Combine(IO.Path.GetTempPath(), "designers_" & Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(folder)
        ' The comma inside B,2 forces quoting in the CSV export below.
        Using view As New DataViewForm With {.DataXML = OrdersXml.Replace("B2", "B,2")}
            view.Show()
            ' bindingSource holds one row per order element.
            Assert.Equal(2, view.bindingSource.Count)

            ' This is the text node of the first order's item, A1. Filtering on the selected node
            ' leaves the one matching row, and the status label shows that count.
            view.XmlDataTree.SelectedNode = view.XmlDataTree.Nodes(0).Nodes(0).Nodes(0).Nodes(0)
            view.FilterListToolStripButton.PerformClick()
            Assert.Equal(1, view.bindingSource.Count)
            Assert.Equal("1 item(s)", view.ItemsCountToolStripStatusLabel.Text)
            view.ClearFiltersToolStripButton.PerformClick()
            Assert.Equal(2, view.bindingSource.Count)

            ExportThroughDialog(view, view.mnuDataExportCSV, IO.Path.Combine(folder, "orders.csv"))
            ' The CSV starts with a header row of column names. Only the field holding a comma is
            ' wrapped in double quotes.
            Assert.Equal(New String() {"item,qty", "A1,2", """B,2"",5"}, IO.File.ReadAllLines(IO.Path.Combine(folder, "orders.csv")))
            ExportThroughDialog(view, view.mnuDataExportXLSX, IO.Path.Combine(folder, "orders.xlsx"))
            ' Row 1 of the worksheet holds the headers, so Cell(3, 1) is the item of the second
            ' data row.
            Using book As New ClosedXML.Excel.XLWorkbook(IO.Path.Combine(folder, "orders.xlsx"))
                Assert.Equal("B,2", book.Worksheet(1).Cell(3, 1).GetString())
            End Using

            ' Edits go into the bound table; Cells(1) is qty of the first row. The added row
            ' becomes bindingSource.Current, so its item is set through that DataRowView.
            view.DataTableResultsGrid.Rows(0).Cells(1).Value = "9"
            view.DataGridContextMenuAddRow.PerformClick()
            DirectCast(view.bindingSource.Current, DataRowView)("item") = "C3"
            ' OK writes the edited table back into DataXML, so both the changed qty and the new
            ' item appear there.
            view.btnOK.PerformClick()
            Assert.Contains("<qty>9</qty>", view.DataXML)
            Assert.Contains("<item>C3</item>", view.DataXML)
        End Using
        IO.Directory.Delete(folder, True)
    End Sub

    ''' <summary>
    ''' Clicks an export item and answers the export dialog it opens: the file name, then OK.
    ''' </summary>
    Private Shared Sub ExportThroughDialog(ByVal owner As Form, ByVal item As ToolStripItem, ByVal fileName As String)
        ' The export dialog is modal, so the answer has to be queued before the click; it then
        ' runs inside the message loop the dialog starts.
        AnswerDialog(Of DataExportForm)(owner, item,
            Sub(dialog)
                dialog.FileName = fileName
                dialog.btnOK.PerformClick()
            End Sub)
    End Sub

    ''' <summary>
    ''' The menu item of that name, at any depth of the menus.
    ''' </summary>
    Private Shared Function FindItem(ByVal items As ToolStripItemCollection, ByVal name As String) As ToolStripItem
        For Each item As ToolStripItem In items
            If item.Name = name Then Return item
            ' Only drop-down items have children. The search is depth first, so the first match in
            ' menu order is returned.
            Dim menu As ToolStripDropDownItem = TryCast(item, ToolStripDropDownItem)
            Dim found As ToolStripItem = If(menu Is Nothing, Nothing, FindItem(menu.DropDownItems, name))
            If found IsNot Nothing Then Return found
        Next
        ' Nothing means no item at any depth has that name.
        Return Nothing
    End Function

    ''' <summary>
    ''' Clicks an item and, once the dialog of type T it opens is up, answers it.
    ''' </summary>
    Private Shared Sub AnswerDialog(Of T As Form)(ByVal owner As Form, ByVal item As ToolStripItem, ByVal answer As Action(Of T))
        ' BeginInvoke posts the answer to the owner's message queue. It runs only after
        ' PerformClick has opened the modal dialog and the dialog's loop pumps messages, so the
        ' dialog is then in OpenForms. Single throws if none or several forms of type T are open.
        owner.BeginInvoke(New MethodInvoker(Sub() answer(Application.OpenForms.OfType(Of T)().Single())))
        item.PerformClick()
    End Sub

    <Fact>
    Public Sub XQueryDesigner_InsertsTheFunctionAndTheQueryPickedInTheirWindows()
        Using designer As New XQueryDesignerForm With {.DataXML = OrdersXml}
            ' The Queries list fills the insert-query window, and the second entry is the one
            ' picked below.
            designer.Queries = New List(Of MIROVAN.DataAssetEngine.QueryList) From {
                New MIROVAN.DataAssetEngine.QueryList("Count", 1, "count(//order)"),
                New MIROVAN.DataAssetEngine.QueryList("Sum", 2, "sum(//qty)")}
            designer.Show()

            ' Picking the second query puts its command text into the editor.
            AnswerDialog(Of InsertQueryForm)(designer, designer.InsertXQueryToolStripMenuItem,
                Sub(dialog)
                    dialog.lsvItems.Items(1).Selected = True
                    DirectCast(dialog.Controls.Find("btnOK", True)(0), Button).PerformClick()
                End Sub)
            Assert.Equal("sum(//qty)", designer.txtCommandText.Text)

            ' The name is read from the dialog, so the assertion does not depend on the order of
            ' the function list.
            Dim picked As String = Nothing
            AnswerDialog(Of InsertFunctionForm)(designer, designer.FunctionToolStripMenuButton,
                Sub(dialog)
                    dialog.lsvItems.Items(3).Selected = True
                    picked = dialog.lsvItems.Items(3).Text
                    DirectCast(dialog.Controls.Find("btnOK", True)(0), Button).PerformClick()
                End Sub)
            Assert.False(String.IsNullOrEmpty(picked))
            ' The function's name goes after the existing text, followed by empty parentheses.
            Assert.Equal("sum(//qty)" & picked & "()", designer.txtCommandText.Text)
        End Using
    End Sub

    <Fact>
    Public Sub PasswordManagement_NewFolderIsNamedInTheFolderWindowAndAddedToTheTree()
        Using manager As New PasswordManagementForm()
            manager.Show()
            ' This starts True so that the assertion proves the dialog really read cmdOK's state.
            Dim okEnabledAtFirst As Boolean = True
            AnswerDialog(Of PasswordFolderForm)(manager, manager.NewFolderToolStripMenuItem,
                Sub(dialog)
                    ' OK is disabled when the folder window first opens.
                    okEnabledAtFirst = dialog.cmdOK.Enabled
                    dialog.txtName.Text = "Banking"
                    dialog.txtDesription.Text = "Bank logins"
                    dialog.cmdOK.PerformClick()
                End Sub)

            Assert.False(okEnabledAtFirst)
            Dim node As TreeNode = manager.trvExplorer.Nodes(0)
            Assert.Equal("Banking", node.Text)
            ' The new node's Tag holds the folder object, which carries the description.
            Assert.Equal("Bank logins", DirectCast(node.Tag, MIROVAN.PasswordVault.DataPasswordFolder).Description)
        End Using
    End Sub

    <Fact>
    Public Sub DataQueryDesigner_SavesAndOpensItsProject()
        ' The project is saved to this XML path and then opened by a second form instance, so
        ' nothing carries over in memory.
        Dim path As String = IO.Path.Combine(IO.Path.GetTempPath(), "designers_" & Guid.NewGuid().ToString("N") & ".xml")
        Using designer As New DataQueryDesignerForm()
            designer.Show()
            designer.DataSourceType = MIROVAN.DataEngine.Core.DataSourceTypes.CSV
            ' For a CSV source the connection string is the file path, and the reopened form shows
            ' it in DataSourceNameTextBox.
            designer.ConnectionString = "/data/orders.csv"
            designer.txtCommandText.Text = "SELECT item FROM orders"
            designer.FileNameTextBox.Text = path
            ' Save writes to the path held in FileNameTextBox.
            designer.SaveToolStripButton.PerformClick()
        End Using
        Using designer As New DataQueryDesignerForm()
            designer.Show()
            designer.OpenMRUFile(path)
            Assert.Equal("SELECT item FROM orders", designer.txtCommandText.Text)
            Assert.Equal(MIROVAN.DataEngine.Core.DataSourceTypes.CSV, designer.DataSourceType)
            Assert.Equal("/data/orders.csv", designer.DataSourceNameTextBox.Text)
        End Using
        IO.File.Delete(path)
    End Sub

    <Fact>
    Public Sub DataQueryDesigner_ExecutesItsCommandOnACsvFile()
        Dim path As String = IO.Path.Combine(IO.Path.GetTempPath(), "designers_" & Guid.NewGuid().ToString("N") & ".csv")
        ' Rows are A1 with qty 2, the quoted B,2 with qty 5, and C3 with qty 7. WHERE qty > 3
        ' below keeps B,2 and C3, which is why 2 rows are expected.
        IO.File.WriteAllText(path, "item,qty" & vbCrLf & "A1,2" & vbCrLf & """B,2"",5" & vbCrLf & "C3,7" & vbCrLf)
        ' The FROM name, orders, differs from the GUID-named file, yet the query runs against that
        ' file.
        Dim query As New MIROVAN.DataAssetEngine.DataCommandQuery(MIROVAN.DataEngine.Core.DataSourceTypes.CSV, path) With {.CommandText = "SELECT item FROM orders"}
        ' Setting DataCommand fills both the command text and the data source name from the query
        ' object.
        Using designer As New DataQueryDesignerForm With {.DataCommand = query}
            designer.Show()
            Assert.Equal("SELECT item FROM orders", designer.txtCommandText.Text)
            Assert.Equal(path, designer.DataSourceNameTextBox.Text)
            designer.txtCommandText.Text = "SELECT item FROM orders WHERE qty > 3"
            designer.btnExecute.PerformClick()
            Assert.Equal("Executed.", designer.lblStatus.Text)
            ' ResultRows is written back onto the same query object the form was given.
            Assert.Equal(2, query.ResultRows)
            Assert.Equal(2, designer.bindingSource.Count)
            Assert.Contains("<item>B,2</item>", designer.XmlDataResults.Text)
            ' The schema tree shows each result column as its name followed by its type in
            ' parentheses.
            Assert.Equal("item (String)", designer.trvSchema.Nodes(0).Nodes(0).Text)
            ExportThroughDialog(designer, FindItem(designer.MainMenu1.Items, "mnuFileExportCSV"), path & ".out.csv")
            ' Only the item column is exported, so the quoted B,2 and then C3 follow the header.
            Assert.Equal(New String() {"item", """B,2""", "C3"}, IO.File.ReadAllLines(path & ".out.csv"))
            IO.File.Delete(path & ".out.csv")

            ' Only SELECT statements pass the check. Anything else is reported in lblStatus with
            ' an Error: prefix.
            designer.txtCommandText.Text = "DROP TABLE orders"
            designer.btnCheckSql.PerformClick()
            Assert.StartsWith("Error: The Data Command is not a valid SELECT", designer.lblStatus.Text)
            designer.txtCommandText.Text = "SELECT item FROM orders WHERE qty > 3"

            ' A missing file makes execution report an Error: status rather than throw.
            designer.ConnectionString = path & ".missing"
            designer.btnExecute.PerformClick()
            Assert.StartsWith("Error:", designer.lblStatus.Text)
        End Using
        IO.File.Delete(path)
    End Sub

    <Fact>
    Public Sub DataFolderList_ShowsItsRootAndAddedFoldersAndReportsTheSelectedOne()
        Using host As New Form(), list As New DataFolderList()
            host.Controls.Add(list)
            host.Show()
            list.FolderType = MIROVAN.DataAssetEngine.DataFolder.FolderTypes.Data_Output_Folder
            ' With no folders loaded there is one root, named after the folder type. Nothing is
            ' selected yet, so FolderSelected is False.
            list.LoadData()
            Dim root As TreeNode = list.FolderTree.Nodes(0)
            Assert.Equal("Data_Output_Folder", root.Text)
            Assert.False(list.FolderSelected)

            ' The first node goes under the root. Once Sales is selected, the next node goes under
            ' Sales.
            list.AddTreeNode("g-sales", "Sales", "7")
            list.FolderTree.SelectedNode = root.Nodes(0)
            list.AddTreeNode("g-2024", "2024", "8")
            Assert.Equal("2024", root.Nodes(0).Nodes(0).Text)

            ' The ID passed as a string comes back as the integer SelectedID. GetFolderPath joins
            ' node texts from the root down with backslashes.
            list.FolderTree.SelectedNode = root.Nodes(0)
            Assert.True(list.FolderSelected)
            Assert.Equal("g-sales", list.SelectedGUID)
            Assert.Equal(7, list.SelectedID)
            Assert.Equal("Data_Output_Folder\Sales", list.GetFolderPath(list.SelectedNode))
        End Using
    End Sub

    <Theory>
    <InlineData(MIROVAN.DataEngine.Core.DataSourceTypes.Postgre, EngineQueriesTests.PostgreConnection)>
    <InlineData(MIROVAN.DataEngine.Core.DataSourceTypes.MySQL, EngineQueriesTests.MariaDBConnection)>
    Public Sub DataQueryDesigner_ListsTheTablesOfADatabaseAndRunsSqlOnIt(ByVal type As MIROVAN.DataEngine.Core.DataSourceTypes, ByVal connection As String)
        ' A short unique table name lets the theory run against both servers without clashing with
        ' other runs.
        Dim table As String = "designers_" & Guid.NewGuid().ToString("N").Substring(0, 8)
        Dim dal As New MIROVAN.DataEngine.Core.DataAccessLayer(type, connection)
        dal.ExecuteNonQuery("CREATE TABLE " & table & " (id INTEGER, item VARCHAR(20))")
        dal.ExecuteNonQuery("INSERT INTO " & table & " (id, item) VALUES (1, 'pen'), (2, 'ink')")
        dal.Close()
        Try
            Using designer As New DataQueryDesignerForm With {.DataSourceType = type, .ConnectionString = connection}
                designer.Show()
                ' Schema nodes are keyed by table name, and column nodes by column name. The
                ' columns are sorted before comparing, since their order is not asserted.
                Dim node As TreeNode = designer.trvSchema.Nodes(table)
                Assert.NotNull(node)
                Assert.Equal(New String() {"id", "item"}, node.Nodes.Cast(Of TreeNode)().Select(Function(n) n.Name).OrderBy(Function(n) n).ToArray())

                designer.txtCommandText.Text = "SELECT item FROM " & table & " WHERE id = 2"
                designer.btnExecute.PerformClick()
                Assert.Contains("<item>ink</item>", designer.XmlDataResults.Text)
                Assert.Equal(1, designer.bindingSource.Count)
            End Using
            ' The password is replaced in whichever key form the string uses. The form reports the
            ' failed open in lblStatus when shown rather than throwing.
            Using designer As New DataQueryDesignerForm With {.DataSourceType = type, .ConnectionString = connection.Replace("Password=mirovan", "Password=wrong").Replace("Pwd=mirovan", "Pwd=wrong")}
                designer.Show()
                Assert.Equal("Error: the data source could not be opened.", designer.lblStatus.Text)
            End Using
        Finally
            ' A fresh connection in Finally drops the table even when an assertion fails.
            dal = New MIROVAN.DataEngine.Core.DataAccessLayer(type, connection)
            dal.ExecuteNonQuery("DROP TABLE " & table)
            dal.Close()
        End Try
    End Sub

    <Fact>
    Public Sub FilePackageProperties_ShowsTheFileSystemDetailsOfTheFile()
        Dim path As String = IO.Path.Combine(IO.Path.GetTempPath(), "designers_" & Guid.NewGuid().ToString("N") & ".csv")
        ' 2048 characters of x make 2048 bytes, which the form shows as 2 KB.
        IO.File.WriteAllText(path, New String("x"c, 2048))
        Using properties As New FilePackagePropertiesForm With {.FileName = path}
            properties.LoadData()
            Assert.Equal(".csv", properties.txtType.Text)
            ' The modified date is compared with the UTC last-write time in short date form.
            Assert.Equal(IO.File.GetLastWriteTimeUtc(path).ToShortDateString(), properties.txtModified.Text)
            Assert.Equal("2 KB", properties.txtSize.Text)
        End Using
        ' After the file is deleted, LoadData leaves the type empty instead of failing.
        IO.File.Delete(path)
        Using properties As New FilePackagePropertiesForm With {.FileName = path}
            properties.LoadData()
            Assert.Equal("", properties.txtType.Text)
        End Using
    End Sub

    <Fact>
    Public Sub DataFolderList_ShowsTheStoresFoldersUnderTheirParents()
        Dim type As MIROVAN.DataEngine.Core.DataSourceTypes = MIROVAN.DataEngine.Core.DataSourceTypes.Postgre
        ' A throwaway database gives the store empty tables and is dropped in Finally.
        Dim name As String = "designers_" & Guid.NewGuid().ToString("N").Substring(0, 8)
        Dim dal As New MIROVAN.DataEngine.Core.DataAccessLayer(type, EngineQueriesTests.PostgreConnection)
        dal.ExecuteNonQuery("CREATE DATABASE " & name)
        dal.Close()
        Try
            ' Open is a shared call, so the stores created after it use this database until
            ' Finally sets it back to None.
            MIROVAN.DataAssetEngine.DataStore.Open(type, EngineQueriesTests.PostgreConnection.Replace("Database=mirovan", "Database=" & name) & ";Pooling=false")
            Dim store As New MIROVAN.DataAssetEngine.DataStore
            Assert.True(store.Load())
            Dim sales As New MIROVAN.DataAssetEngine.DataFolder With {.GUID = "g-sales", .ID = 1, .FolderName = "Sales", .FolderType = MIROVAN.DataAssetEngine.DataFolder.FolderTypes.Data_Output_Folder}
            store.DataOutputFolders.Add(sales)
            store.DataOutputFolders.Add(New MIROVAN.DataAssetEngine.DataFolder With {.GUID = "g-2024", .ID = 2, .FolderName = "2024", .ParentGUID = "g-sales", .FolderType = MIROVAN.DataAssetEngine.DataFolder.FolderTypes.Data_Output_Folder})
            ' Lost names a parent GUID that no folder has, and the list still shows it at the
            ' root.
            store.DataOutputFolders.Add(New MIROVAN.DataAssetEngine.DataFolder With {.GUID = "g-lost", .ID = 3, .FolderName = "Lost", .ParentGUID = "g-none", .FolderType = MIROVAN.DataAssetEngine.DataFolder.FolderTypes.Data_Output_Folder})
            Assert.True(store.SaveDataFolders(MIROVAN.DataAssetEngine.DataFolder.FolderTypes.Data_Output_Folder))

            Dim loaded As New MIROVAN.DataAssetEngine.DataStore
            Assert.True(loaded.LoadDataFolders(MIROVAN.DataAssetEngine.DataFolder.FolderTypes.Data_Output_Folder))
            Using host As New Form(), list As New DataFolderList()
                host.Controls.Add(list)
                host.Show()
                list.FolderType = MIROVAN.DataAssetEngine.DataFolder.FolderTypes.Data_Output_Folder
                ' The folders loaded from the store are handed to the list before LoadData, which
                ' nests each one under its ParentGUID. Node keys are GUIDs, so Nodes("g-sales")
                ' finds Sales.
                list.DataFolders = loaded.DataOutputFolders
                list.LoadData()
                Dim root As TreeNode = list.FolderTree.Nodes(0)
                Assert.Equal(New String() {"Lost", "Sales"}, root.Nodes.Cast(Of TreeNode)().Select(Function(n) n.Text).OrderBy(Function(t) t).ToArray())
                list.FolderTree.SelectedNode = root.Nodes("g-sales").Nodes(0)
                Assert.Equal("Data_Output_Folder\Sales\2024", list.GetFolderPath(list.SelectedNode))
                Assert.Equal("g-2024", list.SelectedGUID)
                Assert.Equal(2, list.SelectedID)
            End Using
        Finally
            ' Resetting to None keeps later tests off the dropped database.
            MIROVAN.DataAssetEngine.DataStore.Open(MIROVAN.DataEngine.Core.DataSourceTypes.None, Nothing)
            dal = New MIROVAN.DataEngine.Core.DataAccessLayer(type, EngineQueriesTests.PostgreConnection)
            dal.ExecuteNonQuery("DROP DATABASE " & name)
            dal.Close()
        End Try
    End Sub

    <Fact>
    Public Sub FilePackageManager_ListsMakesRunsSavesAndOpensAPackage()
        Dim folder As String = IO.Path.Combine(IO.Path.GetTempPath(), "designers_" & Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(IO.Path.Combine(folder, "inner"))
        IO.Directory.CreateDirectory(IO.Path.Combine(folder, "out"))
        IO.File.WriteAllText(IO.Path.Combine(folder, "a.csv"), New String("x"c, 2048))
        IO.File.WriteAllText(IO.Path.Combine(folder, "b.txt"), "b")
        IO.File.WriteAllText(IO.Path.Combine(folder, "inner", "c.txt"), "c")
        ' The manager is opened through the application's tool launcher and then found in
        ' OpenForms.
        MIROVAN.DataReportDesigner.AppUI.ShowDataAssetTool("FilePackageManagerForm")
        Using manager As FilePackageManagerForm = Application.OpenForms.OfType(Of FilePackageManagerForm)().Single()
            ' A path that does not exist is reported in the status bar, not thrown.
            manager.cbPaths.Text = IO.Path.Combine(folder, "nope")
            manager.btnGo.PerformClick()
            Assert.EndsWith("does not exist.", manager.ToolStripStatusLabel1.Text)
            manager.cbPaths.Text = folder
            manager.btnGo.PerformClick()
            ' Folders come before files in the list.
            Assert.Equal(New String() {"inner", "out", "a.csv", "b.txt"}, manager.FileListView.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text).ToArray())

            ' The folder and a file go in; c.txt (of the folder) is moved up, a.csv left out in its properties.
            manager.FileListView.Items(0).Selected = True
            manager.FileListView.Items(2).Selected = True
            ' Adding a folder adds the files inside it rather than the folder itself, so the
            ' package holds c.txt and then a.csv.
            ToolButton(manager, "btnAdd").PerformClick()
            manager.txtPackageName.Text = "Orders"
            manager.txtPackageLocation.Text = IO.Path.Combine(folder, "out")
            Assert.Equal(New String() {"c.txt", "a.csv"}, manager.PackageListView.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text).ToArray())
            ' Moving the second entry up swaps it with the first.
            manager.PackageListView.Items(1).Selected = True
            manager.MoveUpToolStripButton.PerformClick()
            Assert.Equal("a.csv", manager.PackageListView.Items(0).Text)
            Dim size As String = Nothing
            ' The properties dialog of the selected entry shows its size. Unticking Included makes
            ' the fourth column of that entry read No.
            AnswerDialog(Of FilePackagePropertiesForm)(manager, manager.PackageFilePropertiesContextMenu,
                Sub(dialog)
                    size = dialog.txtSize.Text
                    dialog.chkIncluded.CheckState = CheckState.Unchecked
                    dialog.cmdOK.PerformClick()
                End Sub)
            Assert.Equal("2 KB", size)
            Assert.Equal("No", manager.PackageListView.Items(0).SubItems(3).Text)

            ' Running zips only the included entries into the location folder under the package
            ' name, so a.csv is left out.
            ToolButton(manager, "btnExecutePackage").PerformClick()
            Dim zipFile As String = IO.Path.Combine(folder, "out", "Orders.zip")
            Using zip As Ionic.Zip.ZipFile = Ionic.Zip.ZipFile.Read(zipFile)
                Assert.Equal(New String() {"c.txt"}, zip.Entries.Select(Function(z) z.FileName).ToArray())
            End Using
            ' A run also records the current user and writes to the message log.
            Assert.Equal(Environment.UserName, manager.txtLastBy.Text)
            Assert.Contains("1/1", manager.txtMessageLog.Text)

            AnswerFileDialog(IO.Path.Combine(folder, "list.csv"))
            manager.mnuFileExportList.PerformClick()
            Assert.Contains("c.txt", IO.File.ReadAllText(IO.Path.Combine(folder, "list.csv")))

            Dim packageFile As String = IO.Path.Combine(folder, "orders.fpk")
            AnswerFileDialog(packageFile)
            manager.SaveToolStripButton.PerformClick()
            Assert.True(IO.File.Exists(packageFile))

            ' A new package is empty, and running it is refused with a warning in lblWarning.
            manager.NewToolStripButton.PerformClick()
            Assert.Equal(0, manager.PackageListView.Items.Count)
            ToolButton(manager, "btnExecutePackage").PerformClick()
            Assert.Equal("Error: The File Package includes no file.", manager.lblWarning.Text)

            ' Reopening restores the saved name and entry order, with a.csv still excluded.
            ' Clicking the Included menu item brings it back, and the zip then holds both files.
            manager.OpenMRUFile(packageFile)
            Assert.Equal("Orders", manager.txtPackageName.Text)
            Assert.Equal(New String() {"a.csv", "c.txt"}, manager.PackageListView.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text).ToArray())
            manager.PackageListView.Items(0).Selected = True
            manager.PackageFileIncludedContextMenu.PerformClick()
            ToolButton(manager, "btnExecutePackage").PerformClick()
            Using zip As Ionic.Zip.ZipFile = Ionic.Zip.ZipFile.Read(zipFile)
                Assert.Equal(New String() {"a.csv", "c.txt"}, zip.Entries.Select(Function(z) z.FileName).ToArray())
            End Using
        End Using
        IO.Directory.Delete(folder, True)
    End Sub

    ''' <summary>The tool bar button of that name.</summary>
    Private Shared Function ToolButton(ByVal owner As Form, ByVal name As String) As ToolStripItem
        ' Each tool strip among the owner's controls is searched with FindItem, and First throws
        ' when no strip has an item of that name.
        Return AllControls(owner).OfType(Of ToolStrip)().Select(Function(t) FindItem(t.Items, name)).First(Function(i) i IsNot Nothing)
    End Function

End Class
