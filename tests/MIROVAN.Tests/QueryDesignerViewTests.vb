Imports System.IO
Imports System.Windows.Forms
Imports MIROVAN.DataAssetDesigner

''' <summary>
''' The items of the data query designer, the data view and the insert query and insert function
''' windows that reach what their window does, clicked as a user clicks them. Test
''' files are written into a temporary folder of the test.
''' </summary>
Public Class QueryDesignerViewTests
    Inherits LicensedTest
    Implements IDisposable

    Private ReadOnly m_Folder As String = Path.Combine(Path.GetTempPath(), "querydesignerview-" & Guid.NewGuid().ToString("N"))

    Public Sub New()
        Directory.CreateDirectory(m_Folder)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        CloseOpenForms()
        Directory.Delete(m_Folder, True)
    End Sub

    Private Function InFolder(ByVal name As String, Optional ByVal text As String = Nothing) As String
        Dim file As String = Path.Combine(m_Folder, name)
        If text IsNot Nothing Then IO.File.WriteAllText(file, text)
        Return file
    End Function

    ''' <summary>
    ''' A CSV source's query runs; File > Save As writes the project to the file named, File >
    ''' Recent opens it again in a new designer, where Find opens on the command, and the tool bar's
    ''' Exit closes the designer.
    ''' </summary>
    <Fact>
    Public Sub QueryDesigner_SaveAsRecentAndExit()
        Dim orders As String = InFolder("orders.csv", "item,qty" & vbLf & "Sprocket,6" & vbLf & "Bolt,2" & vbLf & "Nut,9" & vbLf)
        Dim project As String = InFolder("orders-query.xml")
        Dim designer As New DataQueryDesignerForm
        designer.Show()
        AnswerFileDialog(orders)
        Click(designer, "btnOpenDataSource")
        designer.txtCommandText.Text = "SELECT item FROM orders WHERE qty > 3"
        Click(designer, "DataToolStripMenuExecute")
        Assert.Equal("2 row(s)", Member(Of ToolStripItem)(designer, "ResultsStripRowCount").Text)
        Dim tree As TreeView = Member(Of TreeView)(designer, "XmlDataTree")
        tree.SelectedNode = tree.Nodes(0)
        Click(designer, "ToolStripMenuItem2")
        Assert.Contains("<item>Nut</item>", Clipboard.GetText())
        Click(designer, "ToolStripMenuItem3")
        Assert.Equal("SprocketNut", Clipboard.GetText().Replace(vbCr, "").Replace(vbLf, "").Replace(" ", ""))
        AnswerFileDialog(project)
        Click(designer, "mnuFileSaveAs")
        Assert.Equal(project, designer.FileName)
        Assert.Contains("qty &gt; 3", File.ReadAllText(project))
        Click(designer, "ExitToolStripButton")
        Assert.True(designer.IsDisposed)

        Dim again As New DataQueryDesignerForm
        again.Show()
        Click(again, "mnuFileRecent")
        Dim recent As Form = Application.OpenForms.Cast(Of Form)().Last(Function(f) f.GetType().Name = "RecentFilesForm")
        Dim list As ListView = Member(Of ListView)(recent, "lsvItems")
        list.Items(0).Selected = True
        Member(Of Button)(recent, "btnOK").PerformClick()
        Assert.Equal(project, again.FileName)
        Assert.Equal("SELECT item FROM orders WHERE qty > 3", again.txtCommandText.Text)
        Click(again, "FindToolStripButton")
        Assert.Same(again.txtCommandText.Controls(0), Application.OpenForms.OfType(Of frmFindText)().Last().TextEditor)
        Click(again, "mnuFileClose")
        Assert.True(again.IsDisposed)
    End Sub

    ''' <summary>
    ''' Save As answered with Cancel writes nothing; Clear takes the result and keeps the command;
    ''' Edit > Copy, Select All and Replace act on the focused command editor; GUID adds a GUID.
    ''' </summary>
    <Fact>
    Public Sub QueryDesigner_CancelledSaveAsClearAndEditItems()
        Dim designer As New DataQueryDesignerForm
        designer.Show()
        designer.txtCommandText.Text = "SELECT 1"
        Answer(Function(f) f.GetType().FullName.Contains("CommonDialog"), Sub(dialog) AllControls(dialog).OfType(Of Button)().First(Function(b) b.Text.Replace("&", "") = "Cancel").PerformClick())
        Click(designer, "mnuFileSaveAs")
        Assert.Equal("", designer.FileName)
        Assert.Empty(Directory.GetFiles(m_Folder))

        Click(designer, "ClearToolStripButton")
        Assert.Equal("SELECT 1", designer.txtCommandText.Text)
        designer.Activate()
        designer.ActiveControl = designer.txtCommandText
        Click(designer, "mnuEditSelectAll")
        Click(designer, "CopyToolStripButton")
        Assert.Equal("SELECT 1", Clipboard.GetText())
        Click(designer, "mnuEditReplace")
        Assert.True(Member(Of TextBox)(Application.OpenForms.OfType(Of frmFindText)().Last(), "txtReplacewith").Visible)
        Click(designer, "GUIDToolStripMenuItem")
        Assert.True(Guid.TryParse(designer.txtCommandText.Text.Substring(8), Nothing))
    End Sub

    ''' <summary>
    ''' The tool bar's Open shows an XML file, Save As writes the data set with an edit to another
    ''' file, File > Open shows that file, Execute reads it again from the disk, Find XML finds a node
    ''' of the data tree, whose text and XML the tree's Copy items copy, File > Close closes the view;
    ''' Save with nothing open asks for no file.
    ''' </summary>
    <Fact>
    Public Sub DataView_OpenSaveAsExecuteAndClose()
        Dim orders As String = InFolder("orders.xml", "<orders><order><item>Sprocket</item><qty>6</qty></order><order><item>Bolt</item><qty>2</qty></order><order><item>Nut</item><qty>9</qty></order></orders>")
        Dim copy As String = InFolder("orders-copy.xml")
        Dim view As New DataViewForm
        view.Show()
        Click(view, "SaveToolStripButton")
        Assert.False(File.Exists(copy))
        AnswerFileDialog(orders)
        Click(view, "OpenToolStripButton")
        Dim table As DataTable = DirectCast(view.DataSource, DataSet).Tables(0)
        Assert.Equal(3, table.Rows.Count)
        table.Rows(1)("qty") = "5"
        AnswerFileDialog(copy)
        Click(view, "mnuFileSaveAs")
        Assert.Contains("<qty>5</qty>", File.ReadAllText(copy))

        Click(view, "mnuFileCloseDataSource")
        AnswerFileDialog(copy)
        Click(view, "mnuFileOpen")
        File.WriteAllText(copy, File.ReadAllText(copy).Replace("Nut", "Washer"))
        Click(view, "ExecuteToolStripButton")
        Assert.Equal("Washer", DirectCast(view.DataSource, DataSet).Tables(0).Rows(2)("item"))
        Click(view, "FindXMLTreeViewContextMenu")
        Dim find As frmSearchText = Application.OpenForms.OfType(Of frmSearchText)().Last()
        find.FindText = "Washer"
        find.Search()
        Assert.Equal("orders/order/item/Washer", view.XmlDataTree.SelectedNode.FullPath)
        Click(view, "CopySelectedTextToolStripMenuItem")
        Assert.Equal("Washer", Clipboard.GetText())
        view.XmlDataTree.SelectedNode = view.XmlDataTree.SelectedNode.Parent
        Click(view, "CopyNodeXMLToolStripMenuItem")
        Assert.Equal("<item>Washer</item>", Clipboard.GetText())
        Click(view, "mnuFileClose")
        Assert.True(view.IsDisposed)
    End Sub

    ''' <summary>
    ''' The insert query window's Insert button takes the chosen query and Exit cancels; the insert
    ''' function window's Copy copies the chosen name.
    ''' </summary>
    <Fact>
    Public Sub InsertWindows_InsertExitAndCopy()
        Dim queries As New List(Of MIROVAN.DataAssetEngine.QueryList) From {New MIROVAN.DataAssetEngine.QueryList("Orders", 7), New MIROVAN.DataAssetEngine.QueryList("Items", 8)}
        Dim insert As New InsertQueryForm With {.Queries = queries}
        insert.Show()
        Member(Of MIROVAN.EnhControls.EnhListView)(insert, "lsvItems").Items(1).Selected = True
        Click(insert, "btnInsert")
        Assert.Equal(DialogResult.OK, insert.DialogResult)
        Assert.Equal("8", insert.SelectedItem)
        Click(insert, "ExitToolStripButton")
        Assert.Equal(DialogResult.Cancel, insert.DialogResult)
        Assert.Equal("", insert.SelectedItem)

        Dim functions As New InsertFunctionForm
        functions.Show()
        Member(Of MIROVAN.EnhControls.EnhListView)(functions, "lsvItems").Items(0).Selected = True
        Click(functions, "CopyToolStripButton")
        Assert.Contains(Member(Of MIROVAN.EnhControls.EnhListView)(functions, "lsvItems").Items(0).Text, Clipboard.GetText())
    End Sub

End Class
