Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports MIROVAN.DataAssetDesigner

''' <summary>
''' The password manager's and the file package manager's items that reach their window, its list
''' and the recent files; a printed list's rows; one Base64 image window with two drawing designers
''' open; the field and content windows' items.
''' </summary>
Public Class PasswordsPackagesTests
    Inherits LicensedTest
    Implements IDisposable

    Private ReadOnly m_Folder As String = Path.Combine(Path.GetTempPath(), "passwordspackages-" & Guid.NewGuid().ToString("N"))

    Public Sub New()
        Directory.CreateDirectory(m_Folder)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        CloseOpenForms()
        Directory.Delete(m_Folder, True)
    End Sub

    ''' <summary>Picks the file in the next Recent Files window and presses OK.</summary>
    Private Shared Sub AnswerRecent(ByVal fileName As String, ByVal listed As List(Of String))
        Answer(Function(f) TypeOf f Is MIROVAN.UtilityLibrary.RecentFilesForm,
               Sub(window)
                   Dim list As ListView = Member(Of ListView)(window, "lsvItems")
                   listed.AddRange(list.Items.Cast(Of ListViewItem)().Select(Function(i) CStr(i.Tag)))
                   list.Items.Cast(Of ListViewItem)().First(Function(i) CStr(i.Tag) = fileName).Selected = True
                   AllControls(window).OfType(Of Button)().First(Function(b) b.Text.Replace("&", "") = "OK").PerformClick()
               End Sub)
    End Sub

    ''' <summary>
    ''' As Management > Passwords opens it: Refresh lists the passwords, Invert Selection, Copy,
    ''' Select All and Export List act on the list, About shows its box, Exit closes; after a
    ''' restart File > Recent lists the saved vaults that still exist and opens the one picked.
    ''' </summary>
    <Fact>
    Public Sub PasswordManager_ItemsReachTheListAndRecentOpensASavedVault()
        Dim vault As String = Path.Combine(m_Folder, "vault.xml")
        Dim gone As String = Path.Combine(m_Folder, "gone.xml")
        Dim csv As String = Path.Combine(m_Folder, "list.csv")
        Dim manager As New PasswordManagementForm
        manager.Show()
        For Each name As String In {"alpha", "bravo", "charlie"}
            manager.PasswordStore.Add(New MIROVAN.PasswordVault.DataPassword With {.Name = name, .UserLogin = name & "-user"})
        Next
        Click(manager, "RefreshToolStripButton")
        Assert.Equal("Items: 3", manager.StatusItemsCount.Text)

        manager.lsvItems.Items(0).Selected = True
        Click(manager, "mnuEditInvertSelection")
        Click(manager, "mnuEditCopy")
        Assert.Equal("bravo" & vbCrLf & "charlie", Clipboard.GetText())
        Click(manager, "mnuEditSelectAll")
        Assert.Equal(3, manager.lsvItems.SelectedItems.Count)
        AnswerFileDialog(csv)
        Click(manager, "mnuFileExportList")
        Assert.Equal("alpha,,|bravo,,|charlie,,|", File.ReadAllText(csv).Replace(vbCrLf, "|"))

        Dim about As String = Nothing
        Answer(Function(f) f.GetType().Name.Contains("MessageBox"),
               Sub(box)
                   about = box.Text
                   AllControls(box).OfType(Of Button)().First().PerformClick()
               End Sub)
        Click(manager, "mnuHelpAbout")
        Assert.StartsWith("About ", about)

        For Each file As String In {gone, vault}
            AnswerFileDialog(file)
            Click(manager, "mnuFileSaveAs")
        Next
        IO.File.Delete(gone)
        Click(manager, "mnuFileExit")
        Assert.True(manager.IsDisposed)

        Dim restarted As New PasswordManagementForm
        restarted.Show()
        Dim listed As New List(Of String)
        AnswerRecent(vault, listed)
        Click(restarted, "mnuFileRecent")
        Assert.Contains(vault, listed)
        Assert.DoesNotContain(gone, listed)
        Assert.Equal({"alpha", "bravo", "charlie"}, restarted.PasswordStore.Select(Function(p) p.Name).ToArray())
        Assert.Equal(vault, restarted.StatusDataSourceName.Text)
    End Sub

    ''' <summary>
    ''' The tree's Edit renames the chosen folder in the folder window.
    ''' </summary>
    <Fact>
    Public Sub PasswordManager_TreeEditRenamesTheFolder()
        Dim manager As New PasswordManagementForm
        manager.Show()
        For Each name As String In {"Mail", "Mail2"}
            Answer(Function(f) TypeOf f Is PasswordFolderForm AndAlso f.Visible,
                   Sub(window)
                       DirectCast(window, PasswordFolderForm).txtName.Text = name
                       DirectCast(window, PasswordFolderForm).cmdOK.PerformClick()
                   End Sub)
            Click(manager, If(name = "Mail", "NewFolderToolStripButton", "TreeEditContextMenuItem"))
        Next
        Assert.Equal("Mail2", manager.trvExplorer.Nodes.Cast(Of TreeNode)().Single().Text)
        Assert.Equal("Mail2", DirectCast(manager.trvExplorer.Nodes(0).Tag, MIROVAN.PasswordVault.DataPasswordFolder).Name)
    End Sub

    ''' <summary>
    ''' A list printed through its document's own print events draws its rows (a blank page before).
    ''' </summary>
    <Fact>
    Public Sub EnhListView_PrintedPageShowsTheRows()
        Using list As New MIROVAN.EnhControls.EnhListView, page As New Drawing.Bitmap(850, 1100)
            list.Columns.Add("Name", 100)
            For Each name As String In {"alpha", "bravo"}
                list.Items.Add(name)
            Next
            Dim document = DirectCast(GetType(MIROVAN.EnhControls.EnhListView).GetField("PrintDocument1", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(list), Drawing.Printing.PrintDocument)
            Dim raise = Sub(name As String, args As EventArgs) GetType(Drawing.Printing.PrintDocument).GetMethod(name, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(document, {args})
            Using g As Drawing.Graphics = Drawing.Graphics.FromImage(page)
                g.Clear(Drawing.Color.White)
                raise("OnBeginPrint", New Drawing.Printing.PrintEventArgs())
                Dim args As New Drawing.Printing.PrintPageEventArgs(g, New Drawing.Rectangle(50, 50, 750, 1000), New Drawing.Rectangle(0, 0, 850, 1100), Nothing)
                raise("OnPrintPage", args)
                Assert.False(args.HasMorePages)
            End Using
            Dim dark As Integer = 0
            For x As Integer = 0 To page.Width - 1 Step 2
                For y As Integer = 0 To page.Height - 1 Step 2
                    If page.GetPixel(x, y).GetBrightness() < 0.5 Then dark += 1
                Next
            Next
            Assert.True(dark > 50, dark & " dark pixels")
        End Using
    End Sub

    ''' <summary>
    ''' As Management > File Packages opens it: Edit > Search finds a file of the list; after a
    ''' restart File > Recent opens the package saved.
    ''' </summary>
    <Fact>
    Public Sub FilePackageManager_SearchFindsAFileAndRecentOpensTheSavedPackage()
        File.WriteAllText(Path.Combine(m_Folder, "a.csv"), "x")
        File.WriteAllText(Path.Combine(m_Folder, "b.txt"), "y")
        Dim package As String = Path.Combine(m_Folder, "p.fpk")
        Dim packages As New FilePackageManagerForm
        packages.Show()
        packages.cbPaths.Text = m_Folder
        packages.btnGo.PerformClick()
        Click(packages, "mnuEditSearch")
        Dim find As frmSearchText = Application.OpenForms.OfType(Of frmSearchText)().Single()
        find.cboWord.Text = "b.t"
        find.btnFindNext.PerformClick()
        Assert.Equal({"b.txt"}, packages.FileListView.SelectedItems.Cast(Of ListViewItem)().Select(Function(i) i.Text).ToArray())
        find.Close()

        packages.txtPackageName.Text = "saved package"
        AnswerFileDialog(package)
        Click(packages, "mnuFileSaveAs")
        packages.Close()

        Dim restarted As New FilePackageManagerForm
        restarted.Show()
        AnswerRecent(package, New List(Of String))
        Click(restarted, "mnuFileRecent")
        Assert.Equal("saved package", restarted.txtPackageName.Text)
        Assert.Equal(package, restarted.FileNameStatusLabel.Text)
    End Sub

    ''' <summary>
    ''' With two drawing designers open (as the main and the tools window open them), the Base64
    ''' tool asks in one Base64 image window, and its OK adds the image.
    ''' </summary>
    <Fact>
    Public Sub DrawingDesigner_TwoOpenAskForBase64Once()
        Dim designer As New MIROVAN.ContentEditor.DrawingDesignerForm
        designer.Show()
        Dim other As New MIROVAN.ContentEditor.DrawingDesignerForm
        other.Show()
        Dim png As String
        Using image As New Drawing.Bitmap(4, 3), stream As New MemoryStream()
            image.Save(stream, Drawing.Imaging.ImageFormat.Png)
            png = Convert.ToBase64String(stream.ToArray())
        End Using
        Dim asked As Integer = 0
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick,
            Sub()
                For Each window In Application.OpenForms.OfType(Of MIROVAN.ContentEditor.InsertContentForm)().Where(Function(f) f.Visible AndAlso f.Text = "Base64 Image").ToList()
                    asked += 1
                    window.Content.Text = png
                    DirectCast(window.Controls.Find("btnOK", True)(0), Button).PerformClick()
                Next
            End Sub
        timer.Start()
        Dim canvas = DirectCast(designer.Controls.Find("CanvasCtl", True)(0), MIROVAN.DrawingLibrary.CanvasCtl)
        Click(designer, "ImageFromBase64Btn")
        Mouse(canvas, "OnMouseDown", 20, 20)
        Mouse(canvas, "OnMouseUp", 120, 90)
        timer.Stop()
        Assert.Equal(1, asked)
        Assert.Equal(png, DirectCast(canvas.Canvas.Shapes.Cast(Of Object)().Single(), MIROVAN.DrawingLibrary.Base64Image).Image)
    End Sub

    ''' <summary>
    ''' The field window: Insert Item picks the chosen field as OK does; the tool bar's Cancel
    ''' closes it with Cancel. The content window: Undo takes back the typing.
    ''' </summary>
    <Fact>
    Public Sub InsertFieldAndContent_ItemsPickCancelAndUndo()
        For Each item As String In {"InsertItemToolStripMenuItem", "ExitToolStripButton"}
            Using dialog As New MIROVAN.ContentEditor.InsertFieldForm With {.FieldType = MIROVAN.ContentEditor.InsertFieldForm.FieldTypes.Field, .Fields = {"qty", "item"}}
                dialog.LoadData()
                Answer(Function(f) f Is dialog,
                       Sub(window)
                           For Each row As ListViewItem In Member(Of MIROVAN.EnhControls.EnhListView)(window, "lsvItems").Items
                               row.Selected = row.Text = "item"
                           Next
                           Click(window, item)
                       End Sub)
                Dim result As DialogResult = dialog.ShowDialog()
                Assert.Equal(If(item = "ExitToolStripButton", DialogResult.Cancel, DialogResult.OK), result)
                If result = DialogResult.OK Then Assert.Equal("item", dialog.SelectedField)
            End Using
        Next

        Using content As New MIROVAN.ContentEditor.InsertContentForm("first")
            content.Show()
            content.Content.SelectAll()
            content.Content.SelectedText = "second"
            Click(content, "UndoToolStripMenuItem")
            Assert.Equal("first", content.Content.Text)
        End Using
    End Sub

End Class
