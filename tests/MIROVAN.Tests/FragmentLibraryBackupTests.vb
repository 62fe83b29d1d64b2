Imports System.IO
Imports System.Windows.Forms
Imports MIROVAN.DataReportDesigner
Imports MIROVAN.DataEngine.Core

''' <summary>
''' The items of the fragment library and the backup window join what their windows and
''' the parts they reference already do.
''' </summary>
Public Class FragmentLibraryBackupTests
    Inherits LicensedTest
    Implements IDisposable

    Private ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), "fragmentsbackup-" & Guid.NewGuid().ToString("N"))

    Public Sub New()
        Directory.CreateDirectory(Folder)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        CloseOpenForms()
        Directory.Delete(Folder, True)
    End Sub

    ''' <summary>
    ''' The fragment library, opened as the Tools menu opens it: Edit > Copy copies the chosen
    ''' name, the tree's Delete Folder deletes the folder (with all it holds), not the chosen item,
    ''' Save As writes the store to the new file, which the tool bar's Open reads back; Exit closes
    ''' it.
    ''' </summary>
    <Fact>
    Public Sub FragmentLibrary_CopyDeleteFolderSaveAsOpenAndExit()
        Dim defaultStore As String = ReportFragmentLibraryForm.DefaultStoreFile
        ReportFragmentLibraryForm.DefaultStoreFile = Path.Combine(Folder, "Fragments.ENF")
        ReportFragmentLibraryForm.WriteStore(ReportFragmentLibraryForm.DefaultStoreFile,
            {New ReportFragmentFolder() With {.GUID = "g-a", .FolderName = "A", .ParentGUID = ""}, New ReportFragmentFolder() With {.GUID = "g-b", .FolderName = "B", .ParentGUID = "g-a"}},
            {New ReportFragment() With {.GUID = "f-1", .FragmentName = "head", .FolderGUID = "g-a"}, New ReportFragment() With {.GUID = "f-2", .FragmentName = "foot", .FolderGUID = "g-a"}})
        Try
            AppUI.ShowReportFragmentLibrary()
            Dim form As ReportFragmentLibraryForm = Application.OpenForms.OfType(Of ReportFragmentLibraryForm)().Last()
            Dim tree As TreeView = form.trvFolders
            tree.SelectedNode = tree.Nodes(0).Nodes(0)
            form.lsvItems.Items(2).Selected = True
            form.mnuEditCopy.PerformClick()
            Assert.Equal("foot", Clipboard.GetText())

            form.TreeDeleteContextMenuItem.PerformClick()
            Assert.Equal(0, tree.Nodes(0).Nodes.Count)

            Dim other As String = Path.Combine(Folder, "Other.ENF")
            AnswerFileDialog(other)
            form.mnuFileSaveAs.PerformClick()
            Assert.Equal(other, form.StorePathName)
            AnswerFileDialog(ReportFragmentLibraryForm.DefaultStoreFile)
            form.OpenToolStripButton.PerformClick()
            Assert.Equal({"B", "head", "foot"}, tree.Nodes(0).Nodes(0).Nodes.Cast(Of TreeNode)().Select(Function(n) n.Text).ToArray())
            AnswerFileDialog(other)
            form.OpenToolStripButton.PerformClick()
            Assert.Equal("Other.ENF", tree.Nodes(0).Text)
            Assert.Equal(0, tree.Nodes(0).Nodes.Count)

            form.ExitToolStripButton.PerformClick()
            Assert.True(form.IsDisposed)
        Finally
            ReportFragmentLibraryForm.DefaultStoreFile = defaultStore
        End Try
    End Sub

    ''' <summary>
    ''' The backup window on a file source, as the main window opens it: after a backup, View
    ''' Results shows the log, the log's Save writes it, and File > Recent opens the package that
    ''' File > Open opened.
    ''' </summary>
    <Fact>
    Public Sub BackupWindow_ViewResultsLogSaveAndRecent()
        Dim files As String = Path.Combine(Folder, "files")
        Directory.CreateDirectory(files)
        File.WriteAllText(Path.Combine(files, "orders.csv"), "id,item" & vbLf & "1,pen" & vbLf)
        Dim form As New MIROVAN.DataBackup.DataSourceBackupForm With {.DataSourceConnection = New MIROVAN.DataAssetEngine.DataSourceConnection(DataSourceTypes.Dir_To_XML, files)}
        form.Show()
        Dim location As String = Path.Combine(Folder, "bk")
        form.txtBackupLocation.Text = location
        Member(Of ToolStripItem)(form, "btnExecute").PerformClick()
        While form.IsExecuting
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        End While
        Member(Of ToolStripItem)(form, "_btnViewResults").PerformClick()
        Assert.Same(Member(Of TabPage)(form, "tabLog"), Member(Of TabControl)(form, "tabBackup").SelectedTab)

        Dim log As String = Path.Combine(Folder, "backup.txt")
        AnswerFileDialog(log)
        Member(Of ToolStripItem)(form, "TextSaveToolStripMenuItem").PerformClick()
        Assert.Contains("1 items backed up", File.ReadAllText(log))

        Dim package As String = Path.Combine(location, MIROVAN.DataBackup.BackupPackage.PackageFileName)
        AnswerFileDialog(package)
        Member(Of ToolStripItem)(form, "mnuFileOpen").PerformClick()
        form.txtBackupLocation.Text = Folder
        Answer(Function(f) TypeOf f Is MIROVAN.UtilityLibrary.RecentFilesForm,
               Sub(recent)
                   Dim list As ListView = AllControls(recent).OfType(Of ListView)().First()
                   list.Items(0).Selected = True
                   AllControls(recent).OfType(Of Button)().First(Function(b) b.Text.Replace("&", "") = "OK").PerformClick()
               End Sub)
        Member(Of ToolStripItem)(form, "mnuFileRecent").PerformClick()
        Assert.Equal(location, form.txtBackupLocation.Text)
    End Sub

End Class
