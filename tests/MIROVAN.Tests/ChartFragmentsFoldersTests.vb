Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports MIROVAN.DataReportDesigner
Imports MIROVAN.DataReportEngine
Imports System.Windows.Forms.DataVisualization.Charting

''' <summary>
''' IndigoDRD's chart designer, fragment library, report properties window layout and folder
''' windows, opened as their callers open them.
''' </summary>
Public Class ChartFragmentsFoldersTests
    Inherits LicensedTest

    ''' <summary>
    ''' Covers instance members of any visibility, so private designer-made controls can be read by
    ''' name.
    ''' </summary>
    Private Shared ReadOnly Flags As BindingFlags = BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic

    ''' <summary>
    ''' A property is tried first, then a field; if neither exists, GetField returns Nothing and the
    ''' call throws, and a wrong T fails the DirectCast.
    ''' </summary>
    Private Shared Function Member(Of T)(ByVal owner As Object, ByVal name As String) As T
        Dim prop As PropertyInfo = owner.GetType().GetProperty(name, Flags)
        If prop IsNot Nothing Then Return DirectCast(prop.GetValue(owner), T)
        Return DirectCast(owner.GetType().GetField(name, Flags).GetValue(owner), T)
    End Function

    Private Shared Function TempFolder() As String
        ' The name is unique for each call, so every test works in a folder of its own.
        Dim folder As String = Path.Combine(Path.GetTempPath(), "chartfragments_" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        Return folder
    End Function

    ''' <summary>
    ''' Answers the next folder window with the given name, as a user types it and presses OK.
    ''' </summary>
    Private Shared Sub AnswerFolderForm(ByVal name As String)
        ' A Windows Forms Timer ticks on the UI thread, so it still runs while the folder window's
        ' modal loop holds the click that opened it; it checks every 200 ms and stops once it has
        ' answered, so it answers only one window.
        Dim timer As New Timer With {.Interval = 200}
        AddHandler timer.Tick,
            Sub()
                ' LastOrDefault takes the newest window when several are open, and the Visible
                ' check waits until it is actually shown.
                Dim form As ReportFolderForm = Application.OpenForms.OfType(Of ReportFolderForm)().LastOrDefault()
                If form Is Nothing OrElse Not form.Visible Then Return
                timer.Stop()
                form.txtName.Text = name
                ' The reference follows from the name, for example "Sales" gives "REF-Sales",
                ' which the fragment test reads back after reopening.
                form.txtReference.Text = "REF-" & name
                form.cmdOK.PerformClick()
            End Sub
        timer.Start()
    End Sub

    ''' <summary>
    ''' Answers the next move window by picking the folder of that name and pressing Move.
    ''' </summary>
    Private Shared Sub AnswerFolderMove(ByVal folderName As String)
        Dim timer As New Timer With {.Interval = 200}
        AddHandler timer.Tick,
            Sub()
                Dim form As ReportFolderMove = Application.OpenForms.OfType(Of ReportFolderMove)().LastOrDefault()
                If form Is Nothing OrElse Not form.Visible Then Return
                timer.Stop()
                ' The search covers every level of the tree by text; First throws if no node has
                ' that text.
                Dim tree As TreeView = form.FolderSelect1.FolderTree
                tree.SelectedNode = AllNodes(tree.Nodes).First(Function(n) n.Text = folderName)
                form.cmdOK.PerformClick()
            End Sub
        timer.Start()
    End Sub

    ''' <summary>
    ''' Depth-first, with each node before its children; for the first test's store this gives
    ''' Folders, Sales, Regional, Staff.
    ''' </summary>
    Private Shared Function AllNodes(ByVal nodes As TreeNodeCollection) As List(Of TreeNode)
        Dim found As New List(Of TreeNode)
        For Each node As TreeNode In nodes
            found.Add(node)
            found.AddRange(AllNodes(node.Nodes))
        Next
        Return found
    End Function

    ''' <summary>
    ''' The folder picker lists the fragment store's folders under their parents and hands back the
    ''' one picked; the move window's Cancel returns Cancel and takes no folder.
    ''' </summary>
    <Fact>
    Public Sub ReportFolderSelectAndMove_ListFoldersAndReturnThePicked()
        Dim store As String = Path.Combine(TempFolder(), "Fragments.ENF")
        ' Folders are linked by ParentGUID: an empty value means the top level, and Regional
        ' points at Sales.
        Dim sales As New ReportFragmentFolder() With {.GUID = "g-sales", .ID = 7, .FolderName = "Sales", .ParentGUID = ""}
        Dim regional As New ReportFragmentFolder() With {.GUID = "g-regional", .ID = 8, .FolderName = "Regional", .ParentGUID = "g-sales"}
        Dim staff As New ReportFragmentFolder() With {.GUID = "g-staff", .ID = 9, .FolderName = "Staff", .ParentGUID = ""}
        ' Regional is written before its parent, yet the tree shows it under Sales, so the picker
        ' nests folders by ParentGUID rather than by their order in the file.
        ReportFragmentLibraryForm.WriteStore(store, {regional, sales, staff}, New ReportFragment() {})
        ' The picker reads the store file as an XML data source.
        Dim source As New Global.MIROVAN.DataEngine.Core.DataSource(Global.MIROVAN.DataEngine.Core.DataSourceTypes.XML, store)

        Using form As New Global.MIROVAN.DataReportDesigner.ReportFolderSelect()
            form.FolderType = ReportFolderForm.FolderTypes.Fragment
            form.DataSource = source
            form.Show()
            Dim tree As TreeView = form.FolderSelect1.FolderTree
            ' "Folders" is the root node the picker puts above the stored folders.
            Assert.Equal({"Folders", "Sales", "Regional", "Staff"}, AllNodes(tree.Nodes).Select(Function(n) n.Text).ToArray())
            ' Index 2 of the flattened list is Regional.
            tree.SelectedNode = AllNodes(tree.Nodes)(2)
            form.cmdOK.PerformClick()
            Assert.Equal(DialogResult.OK, form.DialogResult)
            Assert.Equal("Regional", form.FolderSelected)
            Assert.Equal("g-regional", form.FolderGUID)
            Assert.Equal(8, form.FolderID)
            ' Level 2 matches Regional's depth below the Folders root: Sales is one level down and
            ' Regional two.
            Assert.Equal(2, form.FolderLevel)
        End Using

        Using form As New ReportFolderMove()
            form.FolderType = ReportFolderForm.FolderTypes.Fragment
            form.DataSource = source
            ' ShowDialog blocks, so the answer comes from a timer once the window is visible; a
            ' node is picked before Cancel to show that Cancel throws the pick away.
            Dim timer As New Timer With {.Interval = 200}
            AddHandler timer.Tick, Sub()
                                       If Not form.Visible Then Return
                                       timer.Stop()
                                       form.FolderSelect1.FolderTree.SelectedNode = form.FolderSelect1.FolderTree.Nodes(0).Nodes(1)
                                       form.cmdCancel.PerformClick()
                                   End Sub
            timer.Start()
            Assert.Equal(DialogResult.Cancel, form.ShowDialog())
            ' FolderGUID stays empty even though a node was selected.
            Assert.Equal("", form.FolderGUID)
        End Using
    End Sub

    Private Shared Function NodeTexts(ByVal nodes As TreeNodeCollection) As String()
        Return nodes.Cast(Of TreeNode)().Select(Function(n) n.Text).ToArray()
    End Function

    ''' <summary>
    ''' The fragment library, opened as the Tools menu opens it: folders made (named in the folder
    ''' window) and edited, a fragment made from a file, the folder's items listed, a folder
    ''' deleted, the store saved and read again; a store file that isn't XML is reported.
    ''' </summary>
    <Fact>
    Public Sub FragmentLibrary_MakesEditsDeletesAndSavesFoldersAndFragments()
        Dim folder As String = TempFolder()
        Dim fragmentFile As String = Path.Combine(folder, "header.xml")
        IO.File.WriteAllText(fragmentFile, "<Paragraph>Sales header</Paragraph>")
        ' The default store path is pointed at a temp file and put back in the Finally, so the
        ' library never touches the real store.
        Dim defaultStore As String = ReportFragmentLibraryForm.DefaultStoreFile
        ReportFragmentLibraryForm.DefaultStoreFile = Path.Combine(folder, "store", "Fragments.ENF")
        Try
            CheckFragmentLibrary(fragmentFile)
        Finally
            ReportFragmentLibraryForm.DefaultStoreFile = defaultStore
        End Try
    End Sub

    Private Sub CheckFragmentLibrary(ByVal fragmentFile As String)
        AppUI.ShowReportFragmentLibrary()
        ' Last takes the window this call just opened.
        Dim form As ReportFragmentLibraryForm = Application.OpenForms.OfType(Of ReportFragmentLibraryForm)().Last()
        Try
            Dim tree As TreeView = form.trvFolders
            Dim root As TreeNode = tree.Nodes(0)
            Assert.Equal("Fragments.ENF", root.Text)
            ' The store file doesn't exist yet, so the root takes the file's name and has no
            ' folders.
            Assert.Equal(0, root.Nodes.Count)

            AnswerFolderForm("Sales")
            ' Each answer is set up before its click, because the click waits until the folder
            ' window closes.
            form.mnuFileNewFolder.PerformClick()
            AnswerFolderForm("Staff")
            form.mnuFileNewFolder.PerformClick()
            Assert.Equal({"Sales", "Staff"}, NodeTexts(tree.Nodes(0).Nodes))

            ' With Sales selected, the new folder and the new fragment both go under it.
            tree.SelectedNode = tree.Nodes(0).Nodes(0)
            AnswerFolderForm("Regional")
            form.mnuFileNewFolder.PerformClick()
            AnswerFileDialog(fragmentFile)
            ' The fragment is named after its file without the extension, "header", and keeps the
            ' file's text as its ReportText.
            form.mnuFileNewItem.PerformClick()
            Dim sales As TreeNode = tree.Nodes(0).Nodes(0)
            Assert.Equal({"Regional", "header"}, NodeTexts(sales.Nodes))
            tree.SelectedNode = sales
            Assert.Equal({"Regional", "header"}, form.lsvItems.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text).ToArray())
            Assert.Equal("<Paragraph>Sales header</Paragraph>", DirectCast(sales.Nodes(1).Tag, ReportFragment).ReportText)

            AnswerFolderForm("Sales 2026")
            ' The edit entry reopens the folder window for the selected Sales folder; the answer
            ' renames it and sets its reference to "REF-Sales 2026".
            form.TreeEditContextMenuItem.PerformClick()
            Assert.Equal("Sales 2026", tree.Nodes(0).Nodes(0).Text)

            ' the fragment moved to the store's top through the move window
            tree.SelectedNode = tree.Nodes(0).Nodes(0)
            ' Item 1 in the folder's list is the header fragment, after the Regional folder.
            form.lsvItems.Items(1).Selected = True
            AnswerFolderMove("Folders")
            form.MoveToolStripButton.PerformClick()
            ' Moved to the top, the fragment sits after the two folders.
            Assert.Equal({"Sales 2026", "Staff", "header"}, NodeTexts(tree.Nodes(0).Nodes))

            tree.SelectedNode = tree.Nodes(0).Nodes(1)
            ' Index 1 is Staff, so Staff is the folder deleted.
            form.mnuFileDelete.PerformClick()
            Assert.Equal({"Sales 2026", "header"}, NodeTexts(tree.Nodes(0).Nodes))
            ' Save writes the store, so the window opened below has to read these changes back
            ' from the file.
            form.mnuFileSave.PerformClick()
        Finally
            form.Close()
        End Try

        AppUI.ShowReportFragmentLibrary()
        form = Application.OpenForms.OfType(Of ReportFragmentLibraryForm)().Last()
        Try
            Assert.Equal({"Sales 2026", "header"}, NodeTexts(form.trvFolders.Nodes(0).Nodes))
            Dim sales As TreeNode = form.trvFolders.Nodes(0).Nodes(0)
            ' The renamed folder kept the reference from the edit and still holds Regional, while
            ' header stays at the top.
            Assert.Equal("REF-Sales 2026", DirectCast(sales.Tag, ReportFragmentFolder).Reference)
            Assert.Equal({"Regional"}, NodeTexts(sales.Nodes))
        Finally
            form.Close()
        End Try

        ' a store file that is no store is reported, and the library starts empty
        IO.File.WriteAllText(ReportFragmentLibraryForm.DefaultStoreFile, "not a store")
        ' The window shows its message box while it opens, so CaptureMessage has to poll while
        ' this call is running.
        Dim message As String = CaptureMessage(Sub() AppUI.ShowReportFragmentLibrary())
        form = Application.OpenForms.OfType(Of ReportFragmentLibraryForm)().Last()
        ' Closed before the asserts so the window goes away even if one of them fails.
        form.Close()
        Assert.Contains("can't be read", message)
        ' After the unreadable store, the library starts with an empty root.
        Assert.Equal(0, form.trvFolders.Nodes(0).Nodes.Count)
    End Sub

    ''' <summary>
    ''' Runs action, which shows a message box, and returns the box's text after closing it.
    ''' </summary>
    Private Shared Function CaptureMessage(ByVal action As Action) As String
        Dim seen As String = Nothing
        ' The timer is a Windows Forms one, so its tick runs on the UI thread inside the message
        ' box's loop; the Using disposes it once action returns.
        Using poll As New Timer()
            poll.Interval = 200
            AddHandler poll.Tick, Sub()
                                      For Each f As Form In Application.OpenForms
                                          ' The box is found by type name; its title and, when
                                          ' that field exists, the private text field are joined
                                          ' with a line feed, so a Contains check matches either
                                          ' part.
                                          If f.GetType().Name = "MessageBoxForm" Then
                                              Dim textField = f.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic)
                                              seen = f.Text & vbLf & If(textField Is Nothing, "", CStr(textField.GetValue(f)))
                                              poll.Stop()
                                              f.Close()
                                              Exit For
                                          End If
                                      Next
                                  End Sub
            poll.Start()
            action()
        End Using
        ' Stays Nothing if no such box appeared while action ran.
        Return seen
    End Function

    ''' <summary>
    ''' The chart designer, opened as the report manager's Tools menu opens it: series and areas
    ''' made and edited through the grid and the XML tab, saved, opened again; a broken definition
    ''' is reported; the preview runs to what the chart control can draw here.
    ''' </summary>
    <Fact>
    Public Sub ChartDesigner_EditsSavesAndOpensDefinition()
        Dim file As String = Path.Combine(TempFolder(), "sales chart.xml")
        AppUI.ShowChartDesigner()
        Dim form As ReportChartDesignForm = Application.OpenForms.OfType(Of ReportChartDesignForm)().Last()
        Try
            Dim grid As PropertyGrid = form.ChartAppearanceProperties
            ' The designer starts with Series1, so Edit Series followed by the new-series entry
            ' leaves the grid on Series2, placed in ChartArea1.
            form.btnEditSeries.PerformClick()
            form.mnuEditChartSeries.PerformClick()
            Dim second As Series = DirectCast(grid.SelectedObject, Series)
            Assert.Equal("Series2", second.Name)
            Assert.Equal("ChartArea1", second.ChartArea)
            Assert.Contains("Name=""Series2""", form.ChartXML)

            ' the XML tab's edit is taken on Refresh, and previewed
            form.XmlChartEditor.Text = form.ChartXML.Replace("Name=""Series2""", "Name=""Series2"" ChartType=""Pie""")
            form.RefreshToolStripButton.PerformClick()
            Dim preview As String = form.LabelMessage.Text
            ' Either message passes, because whether the preview draws depends on what the chart
            ' control can render in this environment.
            Assert.True(preview.StartsWith("Preview: 2 series in 1 areas") OrElse preview.StartsWith("The chart preview can't be drawn here"), preview)

            AnswerFileDialog(file)
            form.mnuFileSaveChartAs.PerformClick()
            ' The saved file keeps the XML tab's edit, and the status bar shows the file's path.
            Assert.Contains("ChartType=""Pie""", IO.File.ReadAllText(file))
            Assert.Equal(file, form.FileNameStatusLabel.Text)

            ' New Chart clears the grid and removes Series1 from the XML.
            form.mnuFileNewChart.PerformClick()
            Assert.Null(grid.SelectedObject)
            Assert.DoesNotContain("Series1", form.ChartXML)

            AnswerFileDialog(file)
            form.OpenToolStripButton.PerformClick()
            ' After opening, the grid shows Series1 first; Edit Series moves it on to Series2,
            ' which kept its Pie type.
            Assert.Equal("Series1", DirectCast(grid.SelectedObject, Series).Name)
            form.btnEditSeries.PerformClick()
            Dim opened As Series = DirectCast(grid.SelectedObject, Series)
            Assert.Equal("Series2", opened.Name)
            Assert.Equal(SeriesChartType.Pie, opened.ChartType)
            form.btnEditAreas.PerformClick()
            Assert.Equal("ChartArea1", DirectCast(grid.SelectedObject, ChartArea).Name)

            ' a broken definition is reported, not thrown
            form.XmlChartEditor.Text = "<Chart><Series>"
            ' View > Refresh parses the broken text and reports it in the label instead of
            ' throwing.
            form.mnuViewRefresh.PerformClick()
            Assert.StartsWith("The chart definition is not valid XML", form.LabelMessage.Text)
        Finally
            form.Close()
        End Try
    End Sub

    ''' <summary>
    ''' The properties window's buttons, bars and panes sit side by side, none over another.
    ''' </summary>
    <Fact>
    Public Sub ReportProperties_ControlsDoNotOverlap()
        Using form As New ReportPropertiesForm()
            form.Show()
            Application.DoEvents()
            ' Only the form's direct, visible children are compared, each pair in both orders.
            Dim shown As Control() = form.Controls.Cast(Of Control)().Where(Function(c) c.Visible).ToArray()
            For Each first As Control In shown
                For Each other As Control In shown
                    ' The message names both controls, for example "a overlaps b".
                    If first IsNot other Then Assert.False(first.Bounds.IntersectsWith(other.Bounds), first.Name & " overlaps " & other.Name)
                Next
            Next
        End Using
    End Sub

    ''' <summary>
    ''' The item folder picker lists the folders of its type and hands back the one picked on OK.
    ''' </summary>
    <Fact>
    Public Sub ReportItemFolderSelect_ListsFoldersOfTypeAndReturnsPicked()
        Dim made As New List(Of ReportItemFolder)
        For Each entry In {Tuple.Create("Sales queries", ReportItemFolder.FolderTypes.Queries),
                           Tuple.Create("Staff queries", ReportItemFolder.FolderTypes.Queries),
                           Tuple.Create("Rates", ReportItemFolder.FolderTypes.Constants)}
            ' The folders go into the shared MainWindow.AppReportFolders list that the picker
            ' reads; each gets its name after it is added.
            Dim folder As New ReportItemFolder() With {.FolderType = entry.Item2}
            MainWindow.AppReportFolders.Add(folder)
            folder.Name = entry.Item1
            made.Add(folder)
        Next
        ' The Finally removes the added folders, so other tests that read the shared list don't
        ' see them.
        Try
            Using form As New ReportItemFolderSelect()
                form.Reporting = New Reporting()
                ' Only Queries folders are listed, so Rates, a Constants folder, is left out.
                form.FolderType = ReportItemFolder.FolderTypes.Queries
                ' SetData runs before Show and fills the tree from the shared list for the chosen
                ' type.
                form.SetData()
                form.Show()
                Dim tree As TreeView = form.FolderSelect1.FolderTree
                Assert.Equal({"Sales queries", "Staff queries"}, tree.Nodes.Cast(Of TreeNode)().Select(Function(n) n.Text).ToArray())
                tree.SelectedNode = tree.Nodes(1)
                form.cmdOK.PerformClick()
                Assert.Equal("Staff queries", form.FolderSelected)
                Assert.Equal(made(1).GUID, form.FolderGUID)
                ' Staff queries is the second of the two listed folders, and its FolderID is 1.
                Assert.Equal(1, form.FolderID)
            End Using
        Finally
            For Each folder As ReportItemFolder In made
                MainWindow.AppReportFolders.Remove(folder)
            Next
        End Try
    End Sub

End Class
