Imports System.Drawing
Imports System.Reflection
Imports System.Windows.Forms
Imports MIROVAN.IndigoDQM

''' <summary>
''' IndigoDQM's folders (New > Folder, Move), the data report dialog's layout and the option
''' pages, opened from the main window's menus as a user opens them.
''' </summary>
Public Class FoldersAndReportDialogTests
    Inherits LicensedTest
    Implements IDisposable

    ''' <summary>
    ''' The main IndigoDQM window, opened by the constructor and closed last in Dispose.
    ''' </summary>
    Private ReadOnly Main As frmDataAdmin

    Public Sub New()
        ' ShowDataAdmin opens the main window, which AppUI then exposes as ReportingDataView.
        AppUI.ShowDataAdmin()
        Main = AppUI.ReportingDataView
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The open forms are copied with ToList first, because closing a form changes
        ' Application.OpenForms while it is being walked; Main is skipped here so it closes after
        ' the other windows.
        For Each form As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If form IsNot Main Then form.Close()
        Next
        Main.Close()
    End Sub

    ''' <summary>
    ''' Reads a member by name through reflection, public or not: a property with that name wins,
    ''' otherwise the field is read, and a name matching neither makes GetField return Nothing so
    ''' the call fails.
    ''' </summary>
    Private Function Member(Of T)(ByVal owner As Object, ByVal name As String) As T
        Dim flags As BindingFlags = BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic
        Dim prop As PropertyInfo = owner.GetType().GetProperty(name, flags)
        If prop IsNot Nothing Then Return DirectCast(prop.GetValue(owner), T)
        Return DirectCast(owner.GetType().GetField(name, flags).GetValue(owner), T)
    End Function

    ''' <summary>
    ''' Acts on the next window of type T once it is shown (a modal dialog), as a user does.
    ''' </summary>
    Private Sub OnNextForm(Of T As Form)(ByVal act As Action(Of T))
        ' The timer polls every 200 ms because the click that opens the dialog only returns once
        ' it closes; Tick runs on the UI thread inside the dialog's message loop.
        Dim timer As New Timer With {.Interval = 200}
        AddHandler timer.Tick,
            Sub()
                ' The last visible form of type T other than Main is taken; until one appears,
                ' Tick returns and the timer keeps running.
                Dim form As T = Application.OpenForms.OfType(Of T)().LastOrDefault(Function(f) f.Visible AndAlso f IsNot Main)
                If form Is Nothing Then Return
                ' Stopped before act runs, so a later tick cannot act on the same window again.
                timer.Stop()
                Try
                    act(form)
                Catch ex As Exception
                    form.Close()
                End Try
            End Sub
        timer.Start()
    End Sub

    Private Function FolderTree(ByVal dialog As Form) As TreeView
        ' The folder picker FolderSelect1 must hold exactly one TreeView among its direct
        ' controls.
        Return Member(Of Control)(dialog, "FolderSelect1").Controls.OfType(Of TreeView)().Single()
    End Function

    ''' <summary>
    ''' New &gt; Folder makes a report folder that the store keeps with its description after a
    ''' reload; Move then puts a new report into it in memory, in storage and in the tree.
    ''' </summary>
    <Fact>
    Public Sub NewFolderIsKeptInTheStoreAndMovePutsAReportInIt()
        Dim store = AppData.DataAssetStore
        Dim name As String = "folder " & Guid.NewGuid().ToString("N")
        Dim reportName As String = "moved " & Guid.NewGuid().ToString("N")
        Dim reports As TreeView = Member(Of TreeView)(Main, "DataReportsTreeView")
        ' The Data Reports tab is selected first, because the FolderType check below expects New
        ' Folder to make a report folder.
        Member(Of TabControl)(Main, "ExplorerTabControl").SelectedTab = Member(Of TabPage)(Main, "DataReportsTabPage")
        OnNextForm(Of frmDataFolder)(
            Sub(dialog)
                dialog.txtName.Text = name
                dialog.txtDesription.Text = "monthly"
                dialog.cmdOK.PerformClick()
            End Sub)
        Member(Of ToolStripItem)(Main, "NewDataFolderMenu").PerformClick()

        Dim folder = store.DataReportFolders.Single(Function(f) f.FolderName = name)
        Dim report As New MIROVAN.DataAssetEngine.DataReport With {.ReportName = reportName}
        Try
            Assert.Equal(MIROVAN.DataAssetEngine.DataFolder.FolderTypes.Data_Report_Folder, folder.FolderType)
            ' A separate DataStoreScheduling loaded from storage checks what was saved, not just
            ' the in-memory store.
            Dim reloaded As New MIROVAN.DataAssetEngine.DataStoreScheduling
            reloaded.Load()
            Assert.Equal("monthly", reloaded.DataReportFolders.Single(Function(f) f.FolderName = name).Description)
            ' The folders and reports are children of top-level node 0; the new folder's node is
            ' found through its Tag.
            Dim folderNode As TreeNode = reports.Nodes(0).Nodes.Cast(Of TreeNode)().Single(Function(n) n.Tag Is folder)

            ' Move: the chosen report goes into the folder chosen in the move dialog.
            store.DataReports.Add(report)
            ' The report is saved and the main window refreshed so that it shows as a node that
            ' can be selected.
            store.SaveDataReports()
            Main.RefreshData()
            reports.SelectedNode = reports.Nodes(0).Nodes.Cast(Of TreeNode)().Single(Function(n) n.Tag Is report)
            OnNextForm(Of frmDataFolderSelect)(
                Sub(dialog)
                    Dim tree As TreeView = FolderTree(dialog)
                    ' Nodes.Find with True searches every level of the tree for nodes whose key
                    ' equals the folder GUID.
                    tree.SelectedNode = tree.Nodes.Find(folder.GUID, True).Single()
                    dialog.cmdOK.PerformClick()
                End Sub)
            Member(Of ToolStripItem)(Main, "EditMoveMenu").PerformClick()
            Assert.Equal(folder.GUID, report.DataFolderGUID)
            ' Loading again rereads storage, so the moved report's folder GUID must have been
            ' saved.
            reloaded.Load()
            Assert.Equal(folder.GUID, reloaded.DataReports.Single(Function(r) r.ReportName = reportName).DataFolderGUID)
            folderNode = reports.Nodes(0).Nodes.Cast(Of TreeNode)().Single(Function(n) n.Tag Is folder)
            Assert.Contains(folderNode.Nodes.Cast(Of TreeNode)(), Function(n) n.Tag Is report)
        Finally
            ' Cleanup runs even after a failed assertion: the report is deleted by name, and the
            ' folder is removed from the list and then its row is deleted.
            store.DeleteDataReport(reportName)
            store.DataReportFolders.Remove(folder)
            ' A save leaves the rows of items not in its list, so the folder's row goes by its GUID.
            Dim dal As New MIROVAN.DataEngine.Core.DataAccessLayer(MIROVAN.DataEngine.Core.DataSourceTypes.Postgre, store.ConnectionString)
            dal.AddParameter("@item_guid", folder.GUID)
            dal.ExecuteNonQuery("DELETE FROM data_folders WHERE item_guid = @item_guid")
            dal.Close()
        End Try
    End Sub

    ''' <summary>
    ''' The data report dialog from File &gt; New must show its save-options panel fully inside the
    ''' client area and not overlapping the name box.
    ''' </summary>
    <Fact>
    Public Sub TheDataReportDialogShowsItsNameBoxClearOfTheSaveOptions()
        Dim covered As Boolean = True
        OnNextForm(Of frmDataReport)(
            Sub(dialog)
                Dim nameBox As Rectangle = dialog.txtName.RectangleToScreen(dialog.txtName.ClientRectangle)
                Dim options As Control = Member(Of Control)(dialog, "pnlReportSave")
                ' covered starts True so a dialog that never showed fails the test; it turns False
                ' only when the panel lies wholly inside the dialog and clear of the name box, all
                ' compared in screen coordinates.
                covered = options.RectangleToScreen(options.ClientRectangle).IntersectsWith(nameBox) OrElse
                          Not dialog.RectangleToScreen(dialog.ClientRectangle).Contains(options.RectangleToScreen(options.ClientRectangle))
                dialog.cmdCancel.PerformClick()
            End Sub)
        Member(Of ToolStripItem)(Main, "FileNewDataReportMenu").PerformClick()
        Assert.False(covered)
    End Sub

End Class
