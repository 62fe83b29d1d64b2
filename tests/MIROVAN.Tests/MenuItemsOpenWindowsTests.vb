Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports MIROVAN.IndigoDQM

''' <summary>
''' The menu items of IndigoDQM's main window and tools window and of IndigoDRD's report manager
''' that open the windows carrying their purpose, clicked as a user clicks them.
''' </summary>
Public Class MenuItemsOpenWindowsTests
    Inherits LicensedTest
    Implements IDisposable

    Private ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), "menuwindows-" & Guid.NewGuid().ToString("N"))

    Public Sub New()
        Directory.CreateDirectory(Folder)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each form As Form In Application.OpenForms.Cast(Of Form)().ToList()
            form.Close()
        Next
        Directory.Delete(Folder, True)
    End Sub

    Private Shared Function Opened(ByVal typeName As String) As Form
        Return Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(f) f.GetType().Name = typeName AndAlso f.Visible)
    End Function

    ''' <summary>
    ''' Acts on the next modal window whose type name holds the text given, as a user would, and
    ''' keeps that window's title.
    ''' </summary>
    Private Overloads Shared Function Answer(ByVal typeName As String, ByVal act As Action(Of Form), Optional ByVal title As String = Nothing) As Func(Of String)
        Dim seen As String = Nothing
        Dim timer As New Timer With {.Interval = 200}
        AddHandler timer.Tick,
            Sub()
                Dim form As Form = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(f) f.GetType().FullName.Contains(typeName) AndAlso f.Visible AndAlso (title Is Nothing OrElse f.Text = title))
                If form Is Nothing Then Return
                timer.Stop()
                seen = form.Text
                act(form)
            End Sub
        timer.Start()
        Return Function() seen
    End Function

    ''' <summary>
    ''' Main window: on a CSV query's results, Data > Export Data writes them through the export
    ''' dialog, File > Save Schema writes their schema, Data Filters shows them in the data view,
    ''' View > Tree Results as a tree, Edit > Select All and Copy take the query text, Help > About
    ''' names the program; the Tools items open the drawing designer and the editor windows.
    ''' </summary>
    <Fact>
    Public Sub MainWindowMenusOpenTheWindowsOfTheirPurposeOnTheResults()
        Dim source As String = Path.Combine(Folder, "people.csv")
        File.WriteAllText(source, "Name,City" & vbCrLf & "Ann,Oslo" & vbCrLf & "Bob,Lyon" & vbCrLf & "Cy,Rome" & vbCrLf)
        AppUI.ShowDataAdmin()
        Dim main As frmDataAdmin = AppUI.ReportingDataView
        Try
            ' No results yet: the code's own check.
            Click(main, "DataExportMenu")
            Assert.Equal("There are no results to export", Member(Of ToolStripItem)(main, "ToolStripStatusLabel").Text)

            Dim tree = Member(Of TreeView)(main, "DataQueriesTreeView")
            Dim node = tree.Nodes(0).Nodes.Add("people", "people")
            node.Tag = New MIROVAN.DataAssetEngine.DataCommandQuery(MIROVAN.DataEngine.Core.DataSourceTypes.CSV, source)
            tree.SelectedNode = node
            Dim query = Member(Of TextBoxBase)(main, "CommandTextReport")
            query.Text = "SELECT Name, City FROM people.csv"
            Click(main, "ExecuteQueryToolStripButton")

            Dim exported As String = Path.Combine(Folder, "export.csv")
            Answer("DataExportForm", Sub(f)
                                         Member(Of ComboBox)(f, "cboFormat").SelectedItem = "CSV"
                                         Member(Of TextBox)(f, "txtFileName").Text = exported
                                         Member(Of Button)(f, "btnOK").PerformClick()
                                     End Sub)
            Click(main, "DataExportMenu")
            Assert.Equal({"Name,City", "Ann,Oslo", "Bob,Lyon", "Cy,Rome"}, File.ReadAllLines(exported))

            Dim schema As String = Path.Combine(Folder, "people.xsd")
            Answer("CommonDialog", Sub(f)
                                       Dim controls = AllControls(f)
                                       controls.OfType(Of ComboBox)().First(Function(c) c.Visible AndAlso c.DropDownStyle = ComboBoxStyle.DropDown).Text = schema
                                       controls.OfType(Of Button)().First(Function(b) b.Text.Replace("&", "") = "Save").PerformClick()
                                   End Sub)
            Click(main, "mnuFileSaveSchema")
            Assert.Contains("xs:schema", File.ReadAllText(schema))

            Click(main, "DataFiltersMenu")
            Dim view = Opened("DataViewForm")
            Assert.Equal(3, DirectCast(Member(Of Object)(view, "DataSource"), DataSet).Tables(0).Rows.Count)

            Click(main, "ViewResultsTreeMenu")
            Dim results = Member(Of TreeView)(main, "XmlDataTreeView")
            Assert.True(results.Visible)
            Assert.Contains("Oslo", String.Join("|", results.Nodes(0).Nodes.Cast(Of TreeNode)().SelectMany(Function(n) n.Nodes.Cast(Of TreeNode)()).SelectMany(Function(n) n.Nodes.Cast(Of TreeNode)()).Select(Function(n) n.Text)))
            Click(main, "ViewResultsDataMenu")
            Assert.False(results.Visible)

            main.Activate()
            main.ActiveControl = query
            Click(main, "EditSelectAllMenu")
            Assert.Equal(query.TextLength, query.SelectionLength)
            Click(main, "mnuEditCopy")
            Assert.Equal(query.Text, Clipboard.GetText())

            Dim about = Answer("MessageBox", Sub(f) f.Close())
            Click(main, "HelpAboutMenu")
            Assert.StartsWith("About MIROVAN", about())

            For Each item In {Tuple.Create("ToolsDrawingDesignerMenu", "DrawingDesignerForm"), Tuple.Create("ToolsXsdEditorMenu", "XMLExplorerForm"), Tuple.Create("ToolsJsonEditorMenu", "JSonQueryDesignerForm")}
                Click(main, item.Item1)
                Assert.True(Opened(item.Item2) IsNot Nothing, item.Item1 & " opens " & item.Item2)
            Next
            Click(main, "ToolsTextEditorMenu")
            Assert.NotNull(Application.OpenForms("RTFEditorForm"))
        Finally
            main.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Main window: Send > Results without results says so; Send > Query and Send > Results put the
    ''' query's text and its results (CSV) in a new e-mail message named after the query.
    ''' </summary>
    <Fact>
    Public Sub SendPutsTheQueryAndItsResultsInAnEmailMessage()
        Dim source As String = Path.Combine(Folder, "cities.csv")
        File.WriteAllText(source, "City,Land" & vbCrLf & "Oslo,Norway" & vbCrLf & "Lyon,France" & vbCrLf)
        AppUI.ShowDataAdmin()
        Dim main As frmDataAdmin = AppUI.ReportingDataView
        Try
            Dim tree = Member(Of TreeView)(main, "DataQueriesTreeView")
            Dim node = tree.Nodes(0).Nodes.Add("cities", "cities")
            node.Tag = New MIROVAN.DataAssetEngine.DataCommandQuery(MIROVAN.DataEngine.Core.DataSourceTypes.CSV, source) With {.QueryName = "Cities"}
            tree.SelectedNode = node
            Member(Of TextBoxBase)(main, "CommandTextReport").Text = "SELECT City, Land FROM cities.csv"
            Click(main, "FileSendResultsMenu")
            Assert.Equal("There are no results to send", Member(Of ToolStripItem)(main, "ToolStripStatusLabel").Text)

            Click(main, "FileSendQueryMenu")
            Dim message = NewestMessage()
            Assert.Equal({"Cities", "SELECT City, Land FROM cities.csv"}, message)

            Click(main, "ExecuteQueryToolStripButton")
            Click(main, "FileSendResultsMenu")
            message = NewestMessage()
            Assert.Equal("Cities results", message(0))
            Assert.Contains("Lyon,France", message(1))
        Finally
            main.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Tools window: Web Scraping Designer, Passwords, the XSL editor, File Packages and Data Stores
    ''' open the windows the main window opens for the same items.
    ''' </summary>
    <Fact>
    Public Sub ToolsWindowItemsOpenTheirWindows()
        AppUI.ShowDataManagementTools()
        Dim tools As frmDataManagementTools = AppUI.DataManagementTools
        For Each item In {Tuple.Create("ToolsItemWebScrapingDesigner", "WebscrapeDesignForm"), Tuple.Create("mnuManagementPassword", "PasswordManagementForm"), Tuple.Create("ToolsItemXSLEditor", "XMLExplorerForm"), Tuple.Create("mnuManagementFilePackage", "FilePackageManagerForm")}
            Click(tools, item.Item1)
            Assert.True(Opened(item.Item2) IsNot Nothing, item.Item1 & " opens " & item.Item2)
        Next
        Dim title = Answer("Form", Sub(f) f.Close(), "Settings & Options")
        Click(tools, "ToolsItemDataStores")
        Assert.Equal("Settings & Options", title())
    End Sub

    ''' <summary>
    ''' Report manager: File > Most Recent Files lists the report designer's recent files; Security
    ''' > Xtreme Encryption asks for the file to encrypt; the data editors open the data view.
    ''' </summary>
    <Fact>
    Public Sub ReportManagerListsTheDesignersRecentFilesAndOpensItsTools()
        Dim files = {Path.Combine(Folder, "a.xml"), Path.Combine(Folder, "b.xml")}
        For Each name In files
            File.WriteAllText(name, "<report/>")
        Next
        Dim designerList As New MIROVAN.UtilityLibrary.MRUFileManager()
        designerList.Initialize("Software\MIROVAN\IndigoDRD\ReportDesigner\MRU")
        designerList.LoadFromRegistry()
        For Each name In files
            designerList.Add(name)
        Next
        Using manager As New MIROVAN.DataReportDesigner.ReportManagementTools()
            manager.Show()
            Click(manager, "mnuFileRecent")
            Dim recent = MIROVAN.DataReportDesigner.AppUI.ReportRecentFiles
            Dim listed = AllControls(recent).OfType(Of ListView)().Single().Items.Cast(Of ListViewItem)().Select(Function(i) CStr(i.Tag)).ToList()
            Assert.Contains(files(0), listed)
            Assert.Contains(files(1), listed)

            Dim title = Answer("CommonDialog", Sub(f) f.Close())
            Click(manager, "mnuSecurityFileEncryptionTool")
            Assert.Equal("Encrypt File", title())

            Click(manager, "ToolsItemDataSheetsEditor")
            Assert.NotNull(Opened("DataViewForm"))
        End Using
    End Sub

End Class
