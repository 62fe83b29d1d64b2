Imports System.Reflection
Imports System.Windows.Forms
Imports MIROVAN.DataReportDesigner

''' <summary>
''' IndigoDRD's template management, its template editor and its report publishing windows,
''' opened as the report manager's menu opens them.
''' </summary>
Public Class TemplatesPublishingTests
    Inherits LicensedTest

    ''' <summary>
    ''' Minimal report definition written to the RDL file and compared verbatim with what the
    ''' template store and the designer later hold, so any change to the text on the way through
    ''' fails those checks.
    ''' </summary>
    Private Const Rdl As String = "<Report><Name>Quarterly</Name></Report>"

    ''' <summary>
    ''' Once a visible window of type T opens (a dialog the next call shows), runs handle on it.
    ''' </summary>
    Private Shared Function OnWindow(ByVal typeName As String, ByVal handle As Action(Of Form)) As Timer
        ' A WinForms timer ticks only while messages are pumped, which the call that shows a modal
        ' dialog does, so this 100 ms poll can find the dialog while that call is still blocked
        ' inside it.
        Dim poll As New Timer() With {.Interval = 100}
        ' Matches on the runtime type's simple name, so windows whose types are not referenced
        ' here, such as the message box form, can be found; a form that is open but not yet
        ' visible is skipped.
        AddHandler poll.Tick, Sub()
                                  For Each f As Form In Application.OpenForms
                                      If f.GetType().Name = typeName AndAlso f.Visible Then
                                          ' The poll is stopped before handle runs so the timer
                                          ' cannot fire again while handle pumps messages
                                          ' (clicking OK, or waiting on a nested message box) and
                                          ' run handle a second time on the same window.
                                          poll.Stop()
                                          handle(f)
                                          ' Leaves the loop at once, because handle may have
                                          ' closed the form and changed Application.OpenForms
                                          ' under the enumerator.
                                          Exit For
                                      End If
                                  Next
                              End Sub
        poll.Start()
        ' The caller owns the timer and disposes it, normally with Using, which stops the polling
        ' if the expected window never appears.
        Return poll
    End Function

    ''' <summary>
    ''' Runs action, which shows a message box, and returns the box's text after closing it with
    ''' the given answer.
    ''' </summary>
    Private Overloads Shared Function Answer(ByVal action As Action, ByVal result As DialogResult) As String
        ' Stays Nothing when no message box was shown while action ran.
        Dim seen As String = Nothing
        Using poll = OnWindow("MessageBoxForm", Sub(f)
                                                    ' The box's text is read from a non-public field by
                                                    ' reflection; if the field is not found, the text is
                                                    ' reported as empty instead of throwing.
                                                    Dim textField = f.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic)
                                                    seen = If(textField Is Nothing, "", CStr(textField.GetValue(f)))
                                                    ' Setting DialogResult before Close makes the modal
                                                    ' call that showed the box return this answer to the
                                                    ' code being tested.
                                                    f.DialogResult = result
                                                    f.Close()
                                                End Sub)
            ' action runs inside the Using so the poll is live while the box is modal; leaving the
            ' block disposes the timer whether or not a box came up.
            action()
        End Using
        Return seen
    End Function

    Private Shared Function Names(ByVal list As Global.MIROVAN.EnhControls.EnhListView) As String()
        ' Item texts in list order, so an assertion on this array also checks the order of the
        ' rows.
        Return list.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text).ToArray()
    End Function

    ''' <summary>
    ''' The manager lists the store's templates by folder; New makes a template in the selected
    ''' folder with the editor (its RDL read from a file), Edit changes it, Open shows its
    ''' definition in the designer and Delete takes a template out; the store file keeps each change.
    ''' </summary>
    <Fact>
    Public Sub TemplateManagement_ListsByFolderAndMakesEditsOpensAndDeletesTemplates()
        ' The GUID gives every run its own folder for the store and the RDL file; the whole folder
        ' is removed in Finally.
        Dim folderPath As String = IO.Path.Combine(IO.Path.GetTempPath(), "templates_" & Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(folderPath)
        Dim store As String = IO.Path.Combine(folderPath, "Templates.xml")
        Dim rdlFile As String = IO.Path.Combine(folderPath, "quarterly.rdl")
        IO.File.WriteAllText(rdlFile, Rdl)
        ' An empty ParentGUID and FolderGUID put the Sales folder and the Plain template at the
        ' root, so the root view lists only Plain and the Sales view lists only Monthly.
        Dim sales As New ReportTemplateFolder() With {.GUID = Guid.NewGuid().ToString(), .FolderName = "Sales", .ParentGUID = ""}
        Dim folders As New ReportTemplateFolders()
        folders.Add(sales)
        Dim templates As New ReportTemplates()
        templates.Add(New ReportTemplate() With {.GUID = Guid.NewGuid().ToString(), .ReportName = "Plain", .FolderGUID = ""})
        templates.Add(New ReportTemplate() With {.GUID = Guid.NewGuid().ToString(), .ReportName = "Monthly", .Description = "By month", .FolderGUID = sales.GUID})
        ' The store is written before the manager opens, so the manager loads one folder and two
        ' templates from disk.
        ReportTemplates.WriteStore(store, folders, templates)
        ' DefaultStoreFile is shared static state; the old value is kept here and put back in
        ' Finally so other tests keep their own store.
        Dim oldStore As String = ReportTemplateManagementForm.DefaultStoreFile
        ReportTemplateManagementForm.DefaultStoreFile = store
        Try
            Using tools As New ReportManagementTools()
                tools.Show()
                ' The manager is opened through the report management tools' menu and then reached
                ' through AppUI.ReportTemplateManagement.
                tools.mnuManagementTemplates.PerformClick()
                Dim manager = AppUI.ReportTemplateManagement
                Assert.True(manager.Visible)
                Dim list = manager.lsvItems
                Assert.Equal({"Plain"}, Names(list))
                Assert.Equal({"Name", "Description", "Source", "Date"}, list.Columns.Cast(Of ColumnHeader)().Select(Function(c) c.Text).ToArray())
                Assert.Equal(store, manager.StorePathToolStripStatusLabel.Text)
                ' Sales is expected as the first child of the first root node.
                Dim salesNode = manager.trvFolders.Nodes(0).Nodes(0)
                Assert.Equal("Sales", salesNode.Text)
                manager.trvFolders.SelectedNode = salesNode
                Assert.Equal({"Monthly"}, Names(list))
                ' The count covers only the templates listed for the selected folder: one here,
                ' although the store holds two.
                Assert.Equal("1 templates", manager.ItemCountToolStripStatusLabel.Text)

                ' New: the editor makes a template in the Sales folder, its RDL read from a file.
                Using OnWindow("ReportTemplateForm", Sub(f)
                                                         Dim editor = DirectCast(f, ReportTemplateForm)
                                                         editor.txtName.Text = "Quarterly"
                                                         editor.txtDescription.Text = "By quarter"
                                                         editor.txtFile.Text = rdlFile
                                                         ' btnReadRDL has to run before OK so the file's text
                                                         ' becomes the template's ReportText, which the store
                                                         ' check below compares with Rdl.
                                                         editor.btnReadRDL.PerformClick()
                                                         editor.cmdOK.PerformClick()
                                                     End Sub)
                    manager.NewToolStripButton.PerformClick()
                End Using
                ' The new template lands in the selected Sales folder and is listed after Monthly;
                ' the column set stays at four.
                Assert.Equal({"Monthly", "Quarterly"}, Names(list))
                Assert.Equal(4, list.Columns.Count)
                Assert.Equal("By quarter", list.Items(1).SubItems(1).Text)
                ' A separate collection read from the store file shows what was saved, not only
                ' what the list shows; it is reloaded after each later change.
                Dim saved As New ReportTemplates()
                saved.LoadFolders(store)
                Dim quarterly = saved.Single(Function(t) t.ReportName = "Quarterly")
                Assert.Equal(sales.GUID, quarterly.FolderGUID)
                Assert.Equal(Rdl, quarterly.ReportText)

                ' Edit changes the selected template.
                list.Items(1).Selected = True
                ' The editor opens on the selected row, so its name box already holds Quarterly.
                Using OnWindow("ReportTemplateForm", Sub(f)
                                                         Dim editor = DirectCast(f, ReportTemplateForm)
                                                         Assert.Equal("Quarterly", editor.txtName.Text)
                                                         editor.txtDescription.Text = "Each quarter"
                                                         editor.cmdOK.PerformClick()
                                                     End Sub)
                    ' The menu's Edit is used here and the toolbar's Edit button below, so both
                    ' entry points are covered.
                    manager.mnuFileEdit.PerformClick()
                End Using
                Assert.Equal("Each quarter", list.Items(1).SubItems(1).Text)
                saved.LoadFolders(store)
                Assert.Equal("Each quarter", saved.Single(Function(t) t.ReportName = "Quarterly").Description)

                ' Closing the editor with a change asks to save it; Yes saves it.
                list.Items(1).Selected = True
                Dim asked As String = Nothing
                ' The editor is closed with Close instead of OK. The nested Answer can find the
                ' save prompt only because OnWindow stopped this outer poll before running the
                ' handler.
                Using OnWindow("ReportTemplateForm", Sub(f)
                                                         DirectCast(f, ReportTemplateForm).txtReference.Text = "Q-1"
                                                         asked = Answer(Sub() f.Close(), DialogResult.Yes)
                                                     End Sub)
                    manager.EditToolStripButton.PerformClick()
                End Using
                Assert.Contains("save changes", asked)
                saved.LoadFolders(store)
                ' Answering Yes wrote the Reference typed before closing to the store.
                Assert.Equal("Q-1", saved.Single(Function(t) t.ReportName = "Quarterly").Reference)

                ' Open shows the template's definition in the designer.
                list.Items(1).Selected = True
                ' Open is not a dialog. The click returns with the designer already holding the
                ' template's RDL.
                manager.mnuFileOpen.PerformClick()
                Assert.Equal(Rdl, AppUI.ReportDesigner.ReportXML)
                ' Disposed here so the designer window does not stay open for the later steps.
                AppUI.ReportDesigner.Dispose()

                ' Delete asks first; No keeps the template, Yes takes it out.
                list.Items(0).Selected = True
                ' Quarterly is still selected from the Open step, so it is deselected; with only
                ' Monthly selected, the delete prompt names Monthly.
                list.Items(1).Selected = False
                ' No leaves both rows in place.
                Assert.Contains("Monthly", Answer(Sub() manager.mnuFileDelete.PerformClick(), DialogResult.No))
                Assert.Equal({"Monthly", "Quarterly"}, Names(list))
                list.Items(0).Selected = True
                ' The same delete through the toolbar button, answered Yes, removes Monthly from
                ' the list and from the store.
                Answer(Sub() manager.DeleteToolStripButton.PerformClick(), DialogResult.Yes)
                Assert.Equal({"Quarterly"}, Names(list))
                saved.LoadFolders(store)
                ' The store still has Plain, which is hidden only while Sales is selected, ahead
                ' of Quarterly.
                Assert.Equal({"Plain", "Quarterly"}, saved.Select(Function(t) t.ReportName).ToArray())
                manager.mnuFileExit.PerformClick()
                ' Exit disposes the manager rather than only hiding it.
                Assert.True(manager.IsDisposed)
            End Using
        Finally
            ReportTemplateManagementForm.DefaultStoreFile = oldStore
            ' The recursive delete also removes the store file and the RDL file written into the
            ' folder.
            IO.Directory.Delete(folderPath, True)
        End Try
    End Sub

    ''' <summary>
    ''' The template editor shows a template's values and checks its input: no name, a missing RDL
    ''' file or a file that is no XML are refused with a message and change nothing.
    ''' </summary>
    <Fact>
    Public Sub TemplateEditor_RefusesANamelessTemplateAndAnUnreadableRdl()
        ' GetTempFileName creates an empty file, so the text below overwrites an existing file,
        ' which Finally deletes.
        Dim badFile As String = IO.Path.GetTempFileName()
        IO.File.WriteAllText(badFile, "not a report")
        Try
            Using editor As New ReportTemplateForm()
                ' The template is assigned before Show, so the boxes are filled from it when the
                ' form loads; a template that carries ReportText is shown with the embedded option
                ' set.
                editor.ReportTemplate = New ReportTemplate() With {.ReportName = "Sales", .Description = "By region", .ReportText = Rdl}
                editor.Show()
                Assert.Equal("Sales", editor.txtName.Text)
                Assert.Equal("By region", editor.txtDescription.Text)
                Assert.True(editor.optEmbedded.Checked)

                ' A name of one space counts as no name. CheckChanged shows a message mentioning
                ' the name and returns False.
                editor.txtName.Text = " "
                ' Starts as True so the assertion proves that CheckChanged really returned False.
                Dim ok As Boolean = True
                Assert.Contains("name", Answer(Sub() ok = editor.CheckChanged(), DialogResult.OK))
                Assert.False(ok)

                ' A path that does not exist and a file whose text is not XML both give the same
                ' could-not-be-read message.
                editor.txtFile.Text = badFile & ".missing"
                Assert.Contains("could not be read", Answer(Sub() editor.btnReadRDL.PerformClick(), DialogResult.OK))
                editor.txtFile.Text = badFile
                Assert.Contains("could not be read", Answer(Sub() editor.btnReadRDL.PerformClick(), DialogResult.OK))
                ' After both failed reads the text still equals Rdl, so a failed read leaves the
                ' template's definition unchanged.
                Assert.Equal(Rdl, editor.ReportTemplateText)
                ' Marks the edits as not pending before the Using block disposes the editor.
                editor.IsDirty = False
            End Using
        Finally
            IO.File.Delete(badFile)
        End Try
    End Sub

    ''' <summary>
    ''' The publish manager (AppUI.ShowReportPublishManagement) lists the publishes it is given;
    ''' Publish builds the selected one's report and writes its HTML to its publish file, logging
    ''' the run (a definition that can't be read is logged as an error and said); Delete asks first;
    ''' the store file keeps the publishes and their logs, so Refresh shows them again.
    ''' </summary>
    <Fact>
    Public Sub PublishManagement_PublishesAReportLogsEachRunAndDeletes()
        Dim folderPath As String = IO.Path.Combine(IO.Path.GetTempPath(), "publishing_" & Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(folderPath)
        Dim definitionFile As String = IO.Path.Combine(folderPath, "sales.drs")
        ' The definition has one paragraph, Quarter sales, which publishing is expected to write
        ' as a p element in the HTML file.
        IO.File.WriteAllText(definitionFile, "<Reporting><Report><Name>Sales</Name><Title>Sales by region</Title></Report><ReportSections><ReportSection><ReportItems><ReportParagraph><Content>Quarter sales</Content></ReportParagraph></ReportItems></ReportSection></ReportSections></Reporting>")
        Dim output As String = IO.Path.Combine(folderPath, "sales.html")
        Dim oldStore As String = ReportPublishManagementForm.DefaultStoreFile
        ' The store path lies inside the temp folder, so the publishes and logs the manager writes
        ' are deleted with it.
        ReportPublishManagementForm.DefaultStoreFile = IO.Path.Combine(folderPath, "store")
        Try
            ' Opens the manager and leaves it on AppUI.ReportPublishManagement; with the new store
            ' path it starts with no publishes.
            AppUI.ShowReportPublishManagement()
            Dim manager = AppUI.ReportPublishManagement
            Try
                Assert.True(manager.Visible)
                Dim list = manager.lsvItems
                Assert.Equal(0, list.Items.Count)
                ' Sales reads its definition from the shared file and writes to output;
                ' PublishLogging makes each run add a log row.
                manager.NewItem(New ReportPublish() With {.ReportName = "Sales", .Description = "Sales by region", .ReportSource = Global.MIROVAN.DataAssetEngine.DataStore.ResourceSources.Shared_File, .ReportFile = definitionFile, .PublishEnabled = True, .PublishLogging = True, .PublishLocation = ReportPublish.PublishLocations.File, .PublishFile = New Global.MIROVAN.DataReportEngine.PublishFile(New Uri(output))})
                ' Broken holds unclosed XML as its own report text, so publishing it must fail
                ' before its HTML file is written.
                manager.NewItem(New ReportPublish() With {.ReportName = "Broken", .ReportText = "<Reporting><ReportSections>", .PublishEnabled = True, .PublishLogging = True, .PublishFile = New Global.MIROVAN.DataReportEngine.PublishFile(New Uri(IO.Path.Combine(folderPath, "broken.html")))})
                Assert.Equal({"Sales", "Broken"}, Names(list))
                ' NewItem both lists a publish and updates the count: two publishes, in the order
                ' added.
                Assert.Equal("2 publishes", manager.ItemCountToolStripStatusLabel.Text)

                list.Items(0).Selected = True
                ' The asserts right after the click expect the HTML file and its log row to exist
                ' once the click returns.
                manager.PublishToolStripButton.PerformClick()
                Assert.Contains("<p>Quarter sales</p>", IO.File.ReadAllText(output))
                Assert.Equal(1, manager.lsvLog.Items.Count)
                Assert.Equal("Success", manager.lsvLog.Items(0).SubItems(1).Text)
                ' The row's fifth column must hold a value after the run.
                Assert.NotEqual("", list.Items(0).SubItems(4).Text)

                ' Sales is deselected first so only Broken is published.
                list.Items(0).Selected = False
                list.Items(1).Selected = True
                ' The failure shows up twice: as a message box answered OK, and as an Error row at
                ' the top of the log list, which now shows Broken's log.
                Assert.Contains("could not be published", Answer(Sub() manager.mnuFilePublish.PerformClick(), DialogResult.OK))
                Assert.Equal("Error", manager.lsvLog.Items(0).SubItems(1).Text)
                Assert.False(IO.File.Exists(IO.Path.Combine(folderPath, "broken.html")))

                ' Broken is still the selected row when the delete prompt is answered Yes.
                list.Items(1).Selected = True
                Answer(Sub() manager.DeleteToolStripButton.PerformClick(), DialogResult.Yes)
                Assert.Equal({"Sales"}, Names(list))

                ' Refresh reloads from the store file. Sales and its one log entry coming back,
                ' without Broken, show that the publishes, the log and the delete were all saved.
                manager.RefreshToolStripButton.PerformClick()
                Assert.Equal({"Sales"}, Names(list))
                list.Items(0).Selected = True
                Assert.Equal(1, manager.lsvLog.Items.Count)
                ' The log's fourth column names the file the run wrote.
                Assert.Contains(output, manager.lsvLog.Items(0).SubItems(3).Text)
                manager.mnuFileExit.PerformClick()
                Assert.True(manager.IsDisposed)
            Finally
                ' Also runs when an assertion fails before Exit; disposing a form that Exit
                ' already disposed does no harm.
                manager.Dispose()
            End Try
        Finally
            ReportPublishManagementForm.DefaultStoreFile = oldStore
            IO.Directory.Delete(folderPath, True)
        End Try
    End Sub

    ''' <summary>
    ''' The publish manager's Edit opens the publishing window over its publishes, each checked when
    ''' enabled; Publish with none checked says so; Publish keeps each check as the publish's Publish
    ''' Enabled and publishes the checked ones on its worker, and the manager saves them to its store.
    ''' </summary>
    <Fact>
    Public Sub PublishingWindow_KeepsChecksAsEnabledAndPublishesTheCheckedOnes()
        Dim folderPath As String = IO.Path.Combine(IO.Path.GetTempPath(), "publishwindow_" & Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(folderPath)
        Dim oldStore As String = ReportPublishManagementForm.DefaultStoreFile
        ' Same store set-up as the publish management test: a store path in this run's folder,
        ' restored and deleted in Finally.
        ReportPublishManagementForm.DefaultStoreFile = IO.Path.Combine(folderPath, "store")
        Try
            AppUI.ShowReportPublishManagement()
            Dim manager = AppUI.ReportPublishManagement
            Try
                For Each name As String In {"North", "South"}
                    ' Each publish has its own inline definition with a paragraph naming it and
                    ' its own HTML file, and both start enabled.
                    manager.NewItem(New ReportPublish() With {.ReportName = name, .ReportText = "<Reporting><ReportSections><ReportSection><ReportItems><ReportParagraph><Content>" & name & " sales</Content></ReportParagraph></ReportItems></ReportSection></ReportSections></Reporting>", .PublishEnabled = True, .PublishLogging = True, .PublishFile = New Global.MIROVAN.DataReportEngine.PublishFile(New Uri(IO.Path.Combine(folderPath, name & ".html")))})
                Next
                Dim seen As New List(Of String)
                ' Edit shows the publishing window modally, so all of its steps happen in this
                ' handler; seen collects three snapshots that are compared at the end.
                Using poll = OnWindow("ReportPublishingForm", Sub(f)
                                                                  Dim w = DirectCast(f, ReportPublishingForm)
                                                                  ' First snapshot: each row is checked as its publish
                                                                  ' is enabled, giving North=True,South=True.
                                                                  seen.Add(String.Join(",", w.lsvItems.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text & "=" & i.Checked)))
                                                                  ' Checking and then clearing Select All unchecks
                                                                  ' every row, so the next Execute has nothing to
                                                                  ' publish and only sets the status text.
                                                                  w.chkSelectAll.Checked = True
                                                                  w.chkSelectAll.Checked = False
                                                                  w.btnExecute.PerformClick()
                                                                  seen.Add(w.ToolStripStatusLabel1.Text)
                                                                  ' Only North is checked for the second Execute,
                                                                  ' which publishes it and stores South's unchecked
                                                                  ' row as PublishEnabled False.
                                                                  w.lsvItems.Items(0).Checked = True
                                                                  w.btnExecute.PerformClick()
                                                                  ' Publishing runs on a worker. The loop pumps
                                                                  ' messages so the worker's completion can reach the
                                                                  ' window, and gives up after a minute.
                                                                  Dim until As Date = Now.AddSeconds(60)
                                                                  Do While w.Publishing AndAlso Now < until
                                                                      Application.DoEvents()
                                                                      Threading.Thread.Sleep(20)
                                                                  Loop
                                                                  ' Third snapshot: the status text followed by
                                                                  ' North's third column, giving Published 1 of 1.
                                                                  ' Success.
                                                                  seen.Add(w.ToolStripStatusLabel1.Text & " " & w.lsvItems.Items(0).SubItems(2).Text)
                                                                  w.btnClose.PerformClick()
                                                              End Sub)
                    manager.EditToolStripButton.PerformClick()
                End Using
                ' The three snapshots in order: the initial checks, the nothing-checked message
                ' and the finished run.
                Assert.Equal({"North=True,South=True", "No report publish is checked.", "Published 1 of 1. Success"}, seen)
                Assert.Contains("<p>North sales</p>", IO.File.ReadAllText(IO.Path.Combine(folderPath, "North.html")))
                ' South was unchecked, so its file was never written.
                Assert.False(IO.File.Exists(IO.Path.Combine(folderPath, "South.html")))
                ' The store the manager saved is read back: North enabled, South disabled, and one
                ' log entry for North.
                Dim stored As New ReportPublishes()
                stored.LoadFolders(manager.StorePathName)
                Assert.Equal({True, False}, stored.Select(Function(p) p.PublishEnabled).ToArray())
                Assert.Equal(1, stored(0).Logs.Count)
            Finally
                manager.Dispose()
            End Try
        Finally
            ReportPublishManagementForm.DefaultStoreFile = oldStore
            IO.Directory.Delete(folderPath, True)
        End Try
    End Sub

End Class
