Imports System.IO
Imports System.Windows.Forms
Imports Drd = MIROVAN.DataReportDesigner
Imports MIROVAN.EnhControls
Imports MIROVAN.IndigoDQM

''' <summary>
''' The lists (015 EnhListView), opened as a user opens them: a right-click opens the
''' menu the window set on the list; a list without one opens the list's own menu, whose Copy,
''' Select, Invert Selection, Export as..., Move, Sort and Clear List items act on it.
''' </summary>
Public Class ListMenusTests
    Inherits LicensedTest
    Implements IDisposable

    Private ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), "listmenus-" & Guid.NewGuid().ToString("N"))
    Private ReadOnly OldStore As String = Drd.ReportTemplateManagementForm.DefaultStoreFile

    Public Sub New()
        Directory.CreateDirectory(Folder)
        AppUI.ShowDataAdmin()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        CloseOpenForms()
        Drd.ReportTemplateManagementForm.DefaultStoreFile = OldStore
        Directory.Delete(Folder, True)
    End Sub

    ''' <summary>
    ''' The template manager's list (its window sets no menu on it), opened from IndigoDRD's report
    ''' manager on a store of the templates a, b and c.
    ''' </summary>
    Private Function TemplateList() As EnhListView
        Dim templates As New Drd.ReportTemplates()
        For Each name As String In {"row a", "row b", "row c"}
            templates.Add(New Drd.ReportTemplate() With {.GUID = Guid.NewGuid().ToString(), .ReportName = name, .FolderGUID = ""})
        Next
        Drd.ReportTemplateManagementForm.DefaultStoreFile = Path.Combine(Folder, "Templates.xml")
        Drd.ReportTemplates.WriteStore(Drd.ReportTemplateManagementForm.DefaultStoreFile, New Drd.ReportTemplateFolders(), templates)
        Dim tools As New Drd.ReportManagementTools()
        tools.Show()
        tools.mnuManagementTemplates.PerformClick()
        Return Drd.AppUI.ReportTemplateManagement.lsvItems
    End Function

    ''' <summary>Clicks an item of the list's own menu by its path of texts (Select>Select All).</summary>
    Private Shared Sub ClickOwn(ByVal list As EnhListView, ByVal path As String)
        Dim item As Menu = list.ListView.ContextMenu
        For Each text As String In path.Split(">"c)
            item = item.MenuItems.Cast(Of MenuItem)().First(Function(i) i.Text = text)
        Next
        DirectCast(item, MenuItem).PerformClick()
    End Sub

    Private Shared Function Rows(ByVal list As EnhListView) As String
        Return String.Join(" ", list.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text.Substring(4) & If(i.Selected, "*", "")))
    End Function

    ''' <summary>
    ''' A right-click on the list (its message on the list that fills the control) opens the menu its
    ''' window set: the execution log's, the password manager's, both file package lists', the tools
    ''' window's and the RSS window's. The search window's list, with none, keeps its own menu.
    ''' </summary>
    <Fact>
    Public Sub RightClick_OpensTheMenuTheWindowSetOnTheList()
        For Each join As String() In {New String() {"", "ExecutionLogListView", "LogContextMenu"}, New String() {"ManagementPasswordMenu", "lsvItems", "ListContextMenu"},
                New String() {"ManagementFilePackageMenu", "FileListView", "FileListContextMenu"}, New String() {"ManagementFilePackageMenu", "PackageListView", "PackageFileListContextMenu"},
                New String() {"ToolsDataConsoleMenu", "lsvItems", "ListContextMenu"}, New String() {"RssFeedsMenu", "lsvItems", "ListContextMenu"}}
            Dim window As Form = If(join(0) = "", AppUI.ReportingDataView, OpenedFromMain(Of Form)(join(0)))
            Dim list As EnhListView = Member(Of EnhListView)(window, join(1))
            Dim menu As ContextMenuStrip = Member(Of ContextMenuStrip)(window, join(2))
            Assert.Null(list.ListView.ContextMenu)
            RightClick(list.ListView)
            Assert.True(menu.Visible, join(2))
            Assert.Same(list.ListView, menu.SourceControl)
            menu.Close()
        Next
        Assert.Contains("Copy-Space Delimited", Member(Of EnhListView)(OpenedFromMain(Of Form)("SearchDataQueriesMenu"), "lsvItems").ListView.ContextMenu.MenuItems.Cast(Of MenuItem)().Select(Function(i) i.Text))
    End Sub

    ''' <summary>The list's own Copy-Space and Copy-Comma Delimited copy its rows' texts.</summary>
    <Fact>
    Public Sub OwnMenuCopy_CopiesTheRowsDelimited()
        Dim list As EnhListView = TemplateList()
        ClickOwn(list, "Copy-Space Delimited")
        Assert.Equal("row a row b row c", Clipboard.GetText())
        ClickOwn(list, "Copy-Comma Delimited")
        Assert.Equal("row a,row b,row c", Clipboard.GetText())
    End Sub

    ''' <summary>The list's own Select First, Select All and Invert Selection choose its rows.</summary>
    <Fact>
    Public Sub OwnMenuSelect_ChoosesTheRows()
        Dim list As EnhListView = TemplateList()
        list.Items(1).Selected = True
        ClickOwn(list, "Invert Selection")
        Assert.Equal("a* b c*", Rows(list))
        list.Items(0).Selected = False
        ClickOwn(list, "Select>Select First")
        Assert.Equal("a* b c*", Rows(list))
        ClickOwn(list, "Select>Select All")
        Assert.Equal("a* b* c*", Rows(list))
    End Sub

    ''' <summary>The list's own Export as... Text and CSV write its rows to the file the dialog names.</summary>
    <Fact>
    Public Sub OwnMenuExport_WritesTheRows()
        Dim list As EnhListView = TemplateList()
        Dim text As String = Path.Combine(Folder, "list.txt")
        AnswerFileDialog(text)
        ClickOwn(list, "Export as...>Text")
        Assert.Equal("row a" & vbCrLf & "row b" & vbCrLf & "row c" & vbCrLf, File.ReadAllText(text))
        Dim csv As String = Path.Combine(Folder, "list.csv")
        AnswerFileDialog(csv)
        ClickOwn(list, "Export as...>CSV")
        Assert.Equal("row a,," & vbCrLf & "row b,," & vbCrLf & "row c,," & vbCrLf, File.ReadAllText(csv))
    End Sub

    ''' <summary>
    ''' The list's own Move Up, Move Down, Move To Top and Move To Bottom move the chosen rows, which
    ''' stay chosen; a row already at the top stays there.
    ''' </summary>
    <Fact>
    Public Sub OwnMenuMove_MovesTheChosenRows()
        Dim list As EnhListView = TemplateList()
        list.Items(2).Selected = True
        ClickOwn(list, "Move>Move Up")
        Assert.Equal("a c* b", Rows(list))
        ClickOwn(list, "Move>Move Up")
        ClickOwn(list, "Move>Move Up")
        Assert.Equal("c* a b", Rows(list))
        ClickOwn(list, "Move>Move Down")
        Assert.Equal("a c* b", Rows(list))
        list.Items(2).Selected = True
        ClickOwn(list, "Move>Move To Bottom")
        Assert.Equal("a c* b*", Rows(list))
        ClickOwn(list, "Move>Move To Top")
        Assert.Equal("c* b* a", Rows(list))
    End Sub

    ''' <summary>
    ''' The list's own Sort > A to Z and Z to A order its rows, and Move still moves a chosen row after
    ''' a sort; Clear List empties the list, and Select First on it then chooses nothing.
    ''' </summary>
    <Fact>
    Public Sub OwnMenuSortClear_OrdersAndEmptiesTheList()
        Dim list As EnhListView = TemplateList()
        ClickOwn(list, "Sort>Z to A")
        Assert.Equal("c b a", Rows(list))
        list.Items(2).Selected = True
        ClickOwn(list, "Move>Move To Top")
        Assert.Equal("a* c b", Rows(list))
        ClickOwn(list, "Sort>A to Z")
        Assert.Equal("a* b c", Rows(list))
        ClickOwn(list, "Clear List")
        ClickOwn(list, "Select>Select First")
        Assert.Empty(list.Items)
    End Sub

End Class
