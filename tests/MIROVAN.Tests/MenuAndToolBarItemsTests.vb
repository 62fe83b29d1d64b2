Imports System.IO
Imports System.Windows.Forms
Imports MIROVAN.IndigoDQM
Imports MIROVAN.DataAssetEngine
Imports MIROVAN.DataEngine.Core

''' <summary>
''' The IndigoDQM menu and tool bar items (main window, System Status, tools window, RSS
''' feeds, the PDF options page), clicked as a user clicks them. The store test uses a database of
''' its own on the PostgreSQL server on loopback.
''' </summary>
Public Class MenuAndToolBarItemsTests
    Inherits LicensedTest
    Implements IDisposable

    Private Const PostgreConnection As String = "Host=127.0.0.1;Port=5432;Username=mirovan;Password=mirovan;Database=mirovan"

    Private ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), "menus-" & Guid.NewGuid().ToString("N"))

    Public Sub New()
        Directory.CreateDirectory(Folder)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        CloseOpenForms()
        Directory.Delete(Folder, True)
    End Sub

    ''' <summary>The next window of the type closes; the returned function tells whether it showed.</summary>
    Private Shared Function AnswerClose(ByVal typeName As String) As Func(Of Form)
        Dim seen As Form = Nothing
        Answer(Function(f) f.GetType().Name.Contains(typeName), Sub(f)
                                                                   seen = f
                                                                   f.Close()
                                                               End Sub)
        Return Function() seen
    End Function

    ''' <summary>
    ''' The next print preview: Mono's message that there is no printer is answered, then the
    ''' preview closes; the returned function gives the preview's document.
    ''' </summary>
    Private Shared Function AnswerPreview() As Func(Of Object)
        Dim document As Object = Nothing
        Dim timer As New Timer With {.Interval = 200}
        AddHandler timer.Tick,
            Sub()
                Dim box As Form = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(f) f.GetType().Name.Contains("MessageBox") AndAlso f.Visible)
                Dim preview As PrintPreviewDialog = Application.OpenForms.OfType(Of PrintPreviewDialog)().LastOrDefault(Function(f) f.Visible)
                If box IsNot Nothing Then
                    AllControls(box).OfType(Of Button)().First().PerformClick()
                ElseIf preview IsNot Nothing Then
                    timer.Stop()
                    document = preview.Document
                    preview.Close()
                End If
            End Sub
        timer.Start()
        Return Function() document
    End Function

    ''' <summary>
    ''' Main window: Print Preview shows the query box's text in the print preview; the query box's
    ''' Open... reads a file into it; the log's Select All and Copy take its steps; the XML tree's
    ''' Expand All opens its nodes; Error Log opens the system log in System Status; the Python
    ''' editor opens the text editor window.
    ''' </summary>
    <Fact>
    Public Sub MainWindowPreviewsTheQueryTextAndOpensTheErrorLogAndEditors()
        AppUI.ShowDataAdmin()
        Dim main As frmDataAdmin = AppUI.ReportingDataView
        main.CommandTextReport.Text = "SELECT name FROM people"
        Dim preview = AnswerPreview()
        Click(main, "FilePrintPreviewMenu")
        Assert.Same(main.CommandTextReport.PrintDocument, preview())
        Dim sql As String = Path.Combine(Folder, "towns.sql")
        File.WriteAllText(sql, "SELECT town FROM towns")
        AnswerFileDialog(sql)
        Click(main, "ExecuteToolStripMenuOpen")
        Assert.Equal("SELECT town FROM towns", main.CommandTextReport.Text)
        Dim log = Member(Of Object)(main, "ExecutionLogListView")
        log.Columns.Add("Status", 180)
        log.Columns.Add("Message", 420)
        log.Items.Add(New ListViewItem({"Executing Data Plan", "towns"}))
        log.Items.Add(New ListViewItem({"Finished", "2 Rows"}))
        Dim logPage As Control = log
        While Not TypeOf logPage Is TabPage : logPage = logPage.Parent : End While
        DirectCast(logPage.Parent, TabControl).SelectedTab = DirectCast(logPage, TabPage)
        Click(main, "LogContextMenuItem4")
        Click(main, "LogContextMenuItem2")
        Assert.Equal("Executing Data Plan" & vbCrLf & "Finished", Clipboard.GetText())
        Dim xmlTree As TreeView = Member(Of TreeView)(main, "XmlDataTreeView")
        xmlTree.Nodes.Add("NewDataSet").Nodes.Add("Table").Nodes.Add("town")
        Click(main, "ExpandAllXmlTreeViewMenu")
        Assert.True(xmlTree.Nodes(0).Nodes(0).IsExpanded)

        AppEvents.OnLogUpdated("menus query failed")
        Click(main, "ToolsErrorLogMenu")
        Assert.Contains("menus query failed", Member(Of Control)(AppUI.SystemStatus, "txtSystemLog").Text)
        Click(main, "ToolsPythonEditorMenu")
        Assert.NotNull(Application.OpenForms("RTFEditorForm"))
    End Sub

    ''' <summary>
    ''' Main window: Export Data Store writes the store's items to a file; Import Data Store reads
    ''' them back into the store, which keeps them; a file that is no XML is named in the status bar.
    ''' </summary>
    <Fact>
    Public Sub MainWindowExportsTheStoreAndImportsItBack()
        Dim name As String = "menus_" & Guid.NewGuid().ToString("N").Substring(0, 8)
        Dim dal As New DataAccessLayer(DataSourceTypes.Postgre, PostgreConnection)
        dal.ExecuteNonQuery("CREATE DATABASE " & name)
        dal.Close()
        Dim sharedStore As DataStoreScheduling = AppData.DataAssetStore
        Try
            DataStore.Open(DataSourceTypes.Postgre, PostgreConnection.Replace("Database=mirovan", "Database=" & name) & ";Pooling=false")
            AppData.DataAssetStore = New DataStoreScheduling
            AppData.DataAssetStore.Load()
            AppData.DataAssetStore.DataCommandQueries.Add(New DataCommandQuery With {.QueryName = "cities", .CommandText = "SELECT city FROM towns"})
            AppData.DataAssetStore.Save()
            AppUI.ShowDataAdmin()
            Dim main As frmDataAdmin = AppUI.ReportingDataView
            Dim exported As String = Path.Combine(Folder, "store.xml")
            AnswerFileDialog(exported)
            Click(main, "ExportDataStoreMenu")
            Assert.Contains("SELECT city FROM towns", File.ReadAllText(exported))

            AppData.DataAssetStore.DeleteDataCommandQuery("cities")
            AnswerFileDialog(exported)
            Click(main, "ImportDataStoreMenu")
            Dim tree = Member(Of TreeView)(main, "DataQueriesTreeView")
            Assert.Equal({"cities"}, tree.Nodes(0).Nodes.Cast(Of TreeNode)().Select(Function(n) n.Text).ToArray())
            Dim reloaded As New DataStoreScheduling
            reloaded.Load()
            Assert.Equal("SELECT city FROM towns", reloaded.DataCommandQueries.Single().CommandText)

            Dim notXml As String = Path.Combine(Folder, "notes.txt")
            File.WriteAllText(notXml, "not a store")
            AnswerFileDialog(notXml)
            Click(main, "ImportDataStoreMenu")
            Assert.StartsWith(notXml & ": ", Member(Of ToolStripItem)(main, "ToolStripStatusLabel").Text)
            Assert.Equal(1, AppData.DataAssetStore.DataCommandQueries.Count)
            main.Close()
        Finally
            AppData.DataAssetStore = sharedStore
            DataStore.Open(DataSourceTypes.None, Nothing)
            dal = New DataAccessLayer(DataSourceTypes.Postgre, PostgreConnection)
            dal.ExecuteNonQuery("DROP DATABASE " & name)
            dal.Close()
        End Try
    End Sub

    ''' <summary>
    ''' System Status: Select All and Copy take the log, Send puts it in an e-mail message, Clear
    ''' empties the view and the list's Refresh shows the log again, Status Bar hides the status
    ''' bar, Data Stores opens the options window, Exit closes the window.
    ''' </summary>
    <Fact>
    Public Sub SystemStatusCopiesSendsClearsAndCloses()
        AppEvents.OnLogUpdated("menus plan ran")
        AppUI.ShowSystemStatus()
        Dim status As frmSystemStatus = AppUI.SystemStatus
        Dim log As Control = Member(Of Control)(status, "txtSystemLog")
        Click(status, "mnuEditSelectAll")
        Click(status, "mnuEditCopy")
        Assert.Contains("menus plan ran", Clipboard.GetText())
        Click(status, "mnuSendSystemLog")
        Assert.Equal("System Log " & Environment.MachineName, NewestMessage()(0))
        Assert.Contains("menus plan ran", NewestMessage()(1))
        Click(status, "mnuFileClear")
        Assert.Equal("", log.Text)
        Click(status, "RefreshListContextMenuItem")
        Assert.Contains("menus plan ran", log.Text)
        Click(status, "mnuViewHideStatusBar")
        Assert.False(Member(Of StatusStrip)(status, "StatusStrip1").Visible)
        Dim options = AnswerClose("Form")
        Click(status, "DataStoresToolStripButton")
        Assert.Equal("Settings & Options", options().Text)
        Click(status, "mnuFileExit")
        Assert.True(status.IsDisposed)
    End Sub

    ''' <summary>
    ''' Tools window: File > Close empties the list of the open file; the CSV editor opens the text
    ''' editor window and Error Log System Status; importing a file that is no XML into the store
    ''' names it in the error window.
    ''' </summary>
    <Fact>
    Public Sub ToolsWindowClosesItsFileAndOpensEditorsAndTheErrorLog()
        Dim data As String = Path.Combine(Folder, "towns.xml")
        File.WriteAllText(data, "<towns><town><name>Oslo</name></town><town><name>Lyon</name></town></towns>")
        AppUI.ShowDataManagementTools()
        Dim tools As frmDataManagementTools = AppUI.DataManagementTools
        Dim list = Member(Of Object)(tools, "lsvItems")
        AnswerFileDialog(data)
        Click(tools, "mnuFileOpen")
        Assert.Equal(2, list.Items.Count)
        Click(tools, "mnuFileClose")
        Assert.Equal(0, list.Items.Count)
        Assert.False(Member(Of ToolStripItem)(tools, "mnuFileClose").Enabled)

        Click(tools, "ToolsItemCSVEditor")
        Assert.NotNull(Application.OpenForms("RTFEditorForm"))
        Click(tools, "_mnuToolsErrorLog")
        Assert.True(AppUI.SystemStatus.Visible)

        Dim notXml As String = Path.Combine(Folder, "notes.txt")
        File.WriteAllText(notXml, "not a store")
        AnswerFileDialog(notXml)
        Dim failed = AnswerClose("frmError")
        Click(tools, "mnuFileImportDataStore")
        Assert.Equal("Data Store Import Failed", Member(Of Control)(failed(), "txtCaption").Text)
    End Sub

    ''' <summary>
    ''' RSS feeds: an item is marked read; Select All and Invert Selection; Copy and Send Link take
    ''' the chosen item; Print Preview shows the list; Export writes the feed to a feed store file
    ''' that Import brings back (a file that is no XML is refused in a message); Clear empties the
    ''' list.
    ''' </summary>
    <Fact>
    Public Sub RssFeedsMarksCopiesSendsPrintsExportsImportsAndClears()
        Dim feedFile As String = Path.Combine(Folder, "shop.xml")
        File.WriteAllText(feedFile, "<rss version=""2.0""><channel><title>Shop</title><link>http://shop/</link><description>d</description>" &
                          "<item><title>Opening</title><link>http://shop/Opening</link></item><item><title>Sale</title><link>http://shop/Sale</link></item></channel></rss>")
        File.WriteAllText(Path.Combine(Folder, AppUI.Settings.RSSFeedStoreFile), "<FeedStore><Feed GUID=""" & Guid.NewGuid().ToString() & """ Name=""Shop"" URL=""" & New Uri(feedFile).AbsoluteUri & """ /></FeedStore>")
        Dim before As String = AppUI.Settings.General.LastFolder
        AppUI.Settings.General.LastFolder = Folder
        Try
            AppUI.ShowRSSFeeds()
            Dim feeds As frmFeedMain = AppUI.RSSFeeds
            Dim tree As TreeView = Member(Of TreeView)(feeds, "trvFeeds")
            Dim list As ListView = Member(Of Object)(feeds, "lsvItems").ListView
            tree.SelectedNode = tree.Nodes(0).Nodes(0)
            list.Items(0).Selected = True
            Click(feeds, "MarkReadToolStripMenuItem")
            Assert.Equal({"Read", "New"}, list.Items.Cast(Of ListViewItem)().Select(Function(i) i.SubItems(3).Text).ToArray())
            Click(feeds, "mnuEditSelectAll")
            Assert.Equal(2, list.SelectedItems.Count)
            list.Items(0).Selected = False
            Click(feeds, "mnuEditInvertSelection")
            Assert.True(list.Items(0).Selected AndAlso Not list.Items(1).Selected)
            Click(feeds, "mnuEditCopy")
            Assert.Equal("Opening" & vbTab & "http://shop/Opening", Clipboard.GetText())
            Click(feeds, "mnuSendLink")
            Assert.Equal({"Opening", "http://shop/Opening"}, NewestMessage())
            Dim preview = AnswerPreview()
            Click(feeds, "mnuFilePrintPreview")
            Assert.NotNull(preview())

            Dim exported As String = Path.Combine(Folder, "export.xml")
            AnswerFileDialog(exported)
            Click(feeds, "mnuFileExport")
            feeds.FeedStore.FeedItems.Clear()
            AnswerFileDialog(exported)
            Click(feeds, "mnuFileImport")
            Assert.Equal({"Shop"}, tree.Nodes(0).Nodes.Cast(Of TreeNode)().Select(Function(n) n.Text).ToArray())
            Dim notXml As String = Path.Combine(Folder, "notes.txt")
            File.WriteAllText(notXml, "not feeds")
            AnswerFileDialog(notXml)
            Dim refused = AnswerClose("MessageBox")
            Click(feeds, "mnuFileImport")
            Assert.NotNull(refused())

            tree.SelectedNode = tree.Nodes(0).Nodes(0)
            Click(feeds, "mnuFileGetLatestClear")
            Assert.Equal(0, list.Items.Count)
        Finally
            AppUI.Settings.General.LastFolder = before
        End Try
    End Sub

    ''' <summary>
    ''' Options > PDF: an edit cancelled leaves the settings' PDF settings as they were; one kept with
    ''' OK is in them.
    ''' </summary>
    <Fact>
    Public Sub PdfOptionsKeepAnEditOnOkAndNotOnCancel()
        Dim settings = AppUI.Settings
        Dim before As String = settings.PDFSettings.HeaderText
        Dim edit As Action(Of String) = Sub(button)
                                            Answer(Function(f) f.Text = "Settings & Options",
                                                   Sub(f)
                                                       AllControls(f).OfType(Of OptionsPDF)().Single().PDFSettings.HeaderText = "menus " & button
                                                       AllControls(f).OfType(Of Button)().First(Function(b) b.Text = button).PerformClick()
                                                   End Sub)
                                            AppUI.ShowSettingsAndOptions()
                                        End Sub
        Try
            edit("Cancel")
            Assert.Equal(before, settings.PDFSettings.HeaderText)
            edit("OK")
            Assert.Equal("menus OK", settings.PDFSettings.HeaderText)
        Finally
            settings.PDFSettings.HeaderText = before
            settings.SaveAll()
        End Try
    End Sub

End Class
