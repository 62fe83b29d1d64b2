Imports System.Reflection
Imports System.Windows.Forms
Imports MIROVAN.IndigoDQM

''' <summary>
''' IndigoDQM's reports, folders, options, schedules and reporting view, opened from the main
''' window's menus as a user opens them.
''' </summary>
Public Class PlansOptionsTests
    Inherits LicensedTest
    Implements IDisposable

    ''' <summary>
    ''' Main is the data administration window the constructor takes from AppUI; Dispose closes it
    ''' last, and OnNextForm skips it so a dialog search never returns the main window itself.
    ''' </summary>
    Private ReadOnly Main As frmDataAdmin

    ''' <summary>
    ''' xUnit builds a new instance of the class for each test, so ShowDataAdmin runs and Main is
    ''' read from AppUI.ReportingDataView before every test.
    ''' </summary>
    Public Sub New()
        AppUI.ShowDataAdmin()
        Main = AppUI.ReportingDataView
    End Sub

    ''' <summary>
    ''' OpenForms is copied to a list first because closing a form removes it from
    ''' Application.OpenForms, and changing that collection while looping over it would throw; Main
    ''' is skipped here and closed after the dialogs.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        For Each form As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If form IsNot Main Then form.Close()
        Next
        Main.Close()
    End Sub

    ''' <summary>
    ''' Reads a member by name, public or not, looking at properties before fields, so tests can
    ''' reach designer controls that are not public; a name matching neither makes GetField return
    ''' Nothing, and a value of another type makes DirectCast throw InvalidCastException.
    ''' </summary>
    Private Function Member(Of T)(ByVal owner As Object, ByVal name As String) As T
        Dim flags As BindingFlags = BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic
        Dim prop As PropertyInfo = owner.GetType().GetProperty(name, flags)
        ' Properties are tried first because VB compiles a WithEvents control as a property of
        ' that name over a hidden backing field, so the designer name finds it as a property.
        If prop IsNot Nothing Then Return DirectCast(prop.GetValue(owner), T)
        Return DirectCast(owner.GetType().GetField(name, flags).GetValue(owner), T)
    End Function

    ''' <summary>
    ''' PerformClick runs the item's Click handlers synchronously, so a modal dialog they open
    ''' blocks this call until the dialog closes; that is why every OnNextForm or message-box helper
    ''' is armed before the click.
    ''' </summary>
    Private Overloads Sub Click(ByVal name As String)
        Member(Of ToolStripItem)(Main, name).PerformClick()
    End Sub

    ''' <summary>
    ''' Acts on the next window of type T once it is shown (a modal dialog), as a user does.
    ''' </summary>
    Private Sub OnNextForm(Of T As Form)(ByVal act As Action(Of T))
        ' A Windows Forms Timer ticks on the UI thread through the message loop, so it keeps
        ' firing inside the nested loop that a modal ShowDialog runs; that is how the action
        ' reaches a dialog while the click that opened it is still blocked.
        Dim timer As New Timer With {.Interval = 200}
        AddHandler timer.Tick,
            Sub()
                ' Takes the most recently opened visible form of type T other than Main; Visible
                ' skips forms created but not yet shown, and with T as Form any visible window
                ' other than Main matches, whatever its class.
                Dim form As T = Application.OpenForms.OfType(Of T)().LastOrDefault(Function(f) f.Visible AndAlso f IsNot Main)
                If form Is Nothing Then Return
                ' The timer stops before act runs, because act may open further modal windows and
                ' block; a tick during that block would otherwise run act again on the same form.
                timer.Stop()
                act(form)
            End Sub
        timer.Start()
    End Sub

    ''' <summary>
    ''' Presses the first button found among the direct controls of the next form whose type name
    ''' contains "MessageBox", for dismissing a warning that a dialog's OK handler shows; it must be
    ''' armed before the click that shows the box.
    ''' </summary>
    Private Shared Sub PressMessageBoxOK()
        Dim timer As New Timer With {.Interval = 200}
        AddHandler timer.Tick,
            Sub()
                ' Matching on part of the type name lets any form class with MessageBox in its
                ' name count as the box.
                Dim box As Form = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(f) f.GetType().Name.Contains("MessageBox"))
                If box Is Nothing Then Return
                timer.Stop()
                box.Controls.OfType(Of Button)().First().PerformClick()
            End Sub
        timer.Start()
    End Sub

    ''' <summary>Presses OK on the next message box, handing back its text.</summary>
    Private Shared Sub ReadMessageBox(ByVal seen As Action(Of String))
        ' Works like PressMessageBoxOK but matches the exact type name MessageBoxForm and reads
        ' its private msgbox_text field before pressing, so seen sets the test's captured variable
        ' before the box closes and before the blocked click returns.
        Dim timer As New Timer With {.Interval = 200}
        AddHandler timer.Tick,
            Sub()
                Dim box As Form = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(f) f.GetType().Name = "MessageBoxForm")
                If box Is Nothing Then Return
                timer.Stop()
                seen(CStr(box.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(box)))
                box.Controls.OfType(Of Button)().First().PerformClick()
            End Sub
        timer.Start()
    End Sub

    <Fact>
    Public Sub NewDataReportMakesAReportThatTheStoreKeepsAndEditChangesIt()
        ' The report is created in the live application store; the Guid in its name makes it
        ' unique across runs, so Single below finds only this test's report and the Finally can
        ' delete it by name.
        Dim store = AppData.DataAssetStore
        Dim name As String = "sales " & Guid.NewGuid().ToString("N")
        Dim nameless As Boolean = False
        ' Armed before the menu click because the report dialog is modal; inside it
        ' PressMessageBoxOK is armed first to dismiss the warning that the nameless OK shows.
        OnNextForm(Of frmDataReport)(
            Sub(dialog)
                ' First OK without a name: the dialog warns and stays open.
                PressMessageBoxOK()
                dialog.cmdOK.PerformClick()
                ' Still Visible after the nameless OK means the dialog refused to close.
                nameless = dialog.Visible
                dialog.txtName.Text = name
                dialog.txtDescription.Text = "monthly sales"
                dialog.txtReference.Text = "R-2"
                ' The radio choices made here are read back below as Report_XSLT and Shared_File
                ' on the saved report.
                Member(Of RadioButton)(dialog, "optReportXSLT").Checked = True
                Member(Of RadioButton)(dialog, "optSharedReport").Checked = True
                dialog.txtReportFile.Text = "/tmp/sales.xslt"
                dialog.cmdOK.PerformClick()
            End Sub)
        Click("FileNewDataReportMenu")
        Assert.True(nameless)

        ' Single requires exactly one report with the unique name, so a dialog that saved nothing
        ' or saved twice fails here.
        Dim report = store.DataReports.Single(Function(r) r.ReportName = name)
        Try
            Assert.Equal("monthly sales", report.Description)
            Assert.Equal(MIROVAN.DataAssetEngine.DataReport.ReportTypes.Report_XSLT, report.ReportType)
            Assert.Equal(MIROVAN.DataAssetEngine.DataStore.ResourceSources.Shared_File, report.ReportSource)
            Assert.Equal("/tmp/sales.xslt", report.ReportFile)
            ' A separate DataStoreScheduling loaded from storage shows the reference was written
            ' out, not only kept in memory.
            Dim reloaded As New MIROVAN.DataAssetEngine.DataStoreScheduling
            reloaded.Load()
            Assert.Equal("R-2", reloaded.DataReports.Single(Function(r) r.ReportName = name).Reference)
            ' The report must be a child of the reports tree's first node whose Tag is the same
            ' object the store holds.
            Assert.Contains(Member(Of TreeView)(Main, "DataReportsTreeView").Nodes(0).Nodes.Cast(Of TreeNode)(), Function(n) n.Tag Is report)

            ' Edit on the chosen report shows its details and keeps the change.
            Member(Of PropertyGrid)(Main, "DataSourcePropertyGrid").SelectedObject = report
            ' shownName captures the name the edit dialog opened with, proving Edit loaded the
            ' report selected in the property grid; the description is then read from the same
            ' report object, so Edit must change it in place.
            Dim shownName As String = Nothing
            OnNextForm(Of frmDataReport)(
                Sub(dialog)
                    shownName = dialog.txtName.Text
                    dialog.txtDescription.Text = "weekly sales"
                    dialog.cmdOK.PerformClick()
                End Sub)
            Click("FileEditMenu")
            Assert.Equal(name, shownName)
            Assert.Equal("weekly sales", report.Description)
        Finally
            ' Runs whether or not the asserts passed, so a failing run leaves no report in the
            ' store.
            store.DeleteDataReport(name)
        End Try
    End Sub

    <Fact>
    Public Sub SettingsAndOptionsSavesEachPageAndTheResultsPagesFollow()
        ' Settings is the live settings object; the Finally restores both values it changes, saves
        ' them and reapplies them so later tests see them as before.
        Dim settings = AppUI.Settings
        Dim results As TabControl = Member(Of TabControl)(Main, "ResultsTabControl")
        Dim xmlPage As TabPage = Member(Of TabPage)(Main, "XmlResultsTabPage")
        Dim wasPlanAuto As Boolean = settings.EnableExecutionPlanAutoExecute
        Dim tabTexts As String = Nothing
        Try
            ' Precondition: XML results start shown with their tab present, since the test turns
            ' them off and expects the tab to go.
            Assert.True(settings.ShowXMLResults)
            Assert.Contains(xmlPage, results.TabPages.Cast(Of TabPage)())
            ' OnNextForm of Form matches any visible window other than Main, so it finds the
            ' options window without naming its class; it relies on that window being the newest
            ' one open.
            OnNextForm(Of Form)(
                Sub(host)
                    ' Single requires exactly one TabControl directly on the host; pages 0 and 1
                    ' are taken as Execution and Results, which the tabTexts check confirms.
                    Dim tabs As TabControl = host.Controls.OfType(Of TabControl)().Single()
                    tabTexts = String.Join(",", tabs.TabPages.Cast(Of TabPage)().Select(Function(t) t.Text))
                    Dim execution = tabs.TabPages(0).Controls.OfType(Of OptionsExecution)().Single()
                    ' The Execution page must open showing the current setting before the test
                    ' flips it.
                    Assert.Equal(wasPlanAuto, execution.chkEnableExecutionPlanAutoExecute.Checked)
                    execution.chkEnableExecutionPlanAutoExecute.Checked = Not wasPlanAuto
                    tabs.TabPages(1).Controls.OfType(Of OptionsResults)().Single().chbShowXMLResults.Checked = False
                    ' AcceptButton is the host's OK; the asserts after the click show it applies
                    ' the settings at once.
                    DirectCast(host.AcceptButton, Button).PerformClick()
                End Sub)
            Click("ToolsSettingsMenu")

            ' This order is what the indices 0 and 1 used above rely on.
            Assert.Equal("Execution,Results,PDF,Encryption,DataStore,Defaults", tabTexts)
            Assert.Equal(Not wasPlanAuto, settings.EnableExecutionPlanAutoExecute)
            Assert.False(settings.ShowXMLResults)
            ' Turning ShowXMLResults off removes XmlResultsTabPage from the results tabs as soon
            ' as OK is pressed.
            Assert.DoesNotContain(xmlPage, results.TabPages.Cast(Of TabPage)())
            ' The settings file keeps them.
            Dim reread As New MIROVAN.IndigoDQM.Configuration.Settings
            ' A fresh Settings read with LoadAll shows both changes reached the settings file.
            reread.LoadAll()
            Assert.False(reread.ShowXMLResults)
            Assert.Equal(Not wasPlanAuto, reread.EnableExecutionPlanAutoExecute)

            ' Cancel keeps the settings as they were.
            OnNextForm(Of Form)(
                Sub(host)
                    ' The Results checkbox is turned back on and CancelButton pressed;
                    ' ShowXMLResults staying False shows Cancel drops the edit, and
                    ' OptionsToolStripButton opens the same window as the menu.
                    host.Controls.OfType(Of TabControl)().Single().TabPages(1).Controls.OfType(Of OptionsResults)().Single().chbShowXMLResults.Checked = True
                    DirectCast(host.CancelButton, Button).PerformClick()
                End Sub)
            Click("OptionsToolStripButton")
            Assert.False(settings.ShowXMLResults)
        Finally
            ' Restoring runs even if an assert failed; ApplySettings rebuilds the results tabs
            ' from the restored values.
            settings.ShowXMLResults = True
            settings.EnableExecutionPlanAutoExecute = wasPlanAuto
            settings.SaveAll()
            AppUI.ApplySettings()
        End Try
        ' Checked after the Finally, so it tests what ApplySettings rebuilt: the XML page is back
        ' at index 1 of the results tabs.
        Assert.Equal(1, results.TabPages.IndexOf(xmlPage))
    End Sub

    <Fact>
    Public Sub ExecutionSchedulesListsTheStoreSchedulesAndWhetherEachIsDue()
        Dim store = AppData.DataAssetStore
        ' The three schedules cover the three states reported: Enabled with Schedule_Once an hour
        ' ago is due, one a year ahead is not due, and Enabled False is disabled even though its
        ' start time has passed.
        Dim due As New MIROVAN.DataAssetEngine.DataSchedule With {.Name = "nightly export",
            .Schedule = New MIROVAN.DataAssetEngine.DataScheduleBase With {.Enabled = True, .Task = MIROVAN.DataAssetEngine.DataScheduleBase.ScheduleTasks.Schedule_Once, .StartTime = Now.AddHours(-1)}}
        Dim later As New MIROVAN.DataAssetEngine.DataSchedule With {.Name = "next year",
            .Schedule = New MIROVAN.DataAssetEngine.DataScheduleBase With {.Enabled = True, .Task = MIROVAN.DataAssetEngine.DataScheduleBase.ScheduleTasks.Schedule_Once, .StartTime = Now.AddYears(1)}}
        Dim off As New MIROVAN.DataAssetEngine.DataSchedule With {.Name = "switched off",
            .Schedule = New MIROVAN.DataAssetEngine.DataScheduleBase With {.Enabled = False, .StartTime = Now.AddHours(-1)}}
        ' Added to the live store and removed in the Finally, so the store is left as found even
        ' if the click throws.
        For Each item In {due, later, off}
            store.DataSchedules.Add(item)
        Next
        Dim text As String = Nothing
        Try
            ' The schedule list appears in a message box; ReadMessageBox captures its text and
            ' closes it, so text is set once the click returns.
            ReadMessageBox(Sub(t) text = t)
            Click("ViewExecutionSchedulesMenu")
        Finally
            For Each item In {due, later, off}
                store.DataSchedules.Remove(item)
            Next
        End Try
        ' Each line reads "name: state", as "nightly export: due" for the schedule due an hour
        ' ago.
        Assert.Contains("nightly export: due", text)
        Assert.Contains("next year: not due", text)
        Assert.Contains("switched off: disabled", text)
    End Sub

    <Fact>
    Public Sub ReportingViewPutsTheReportsAndTheReportPageInFront()
        ' Reporting mode changes the title, brings the reports explorer tab and the report results
        ' tab to front and checks its menu item; ToolsDataAdminMenu then restores the admin title
        ' and unchecks it.
        Click("ViewReportingModeMenu")
        Assert.Equal("Indigo DQM - Reporting View", Main.Text)
        Assert.Same(Member(Of TabPage)(Main, "DataReportsTabPage"), Member(Of TabControl)(Main, "ExplorerTabControl").SelectedTab)
        Assert.Same(Member(Of TabPage)(Main, "DataReportTabPage"), Member(Of TabControl)(Main, "ResultsTabControl").SelectedTab)
        Assert.True(Member(Of ToolStripMenuItem)(Main, "ViewReportingModeMenu").Checked)

        Click("ToolsDataAdminMenu")
        Assert.Equal("Indigo DQM - Data Administration", Main.Text)
        Assert.False(Member(Of ToolStripMenuItem)(Main, "ViewReportingModeMenu").Checked)
    End Sub

    <Fact>
    Public Sub NewDataOutputMakesAnOutputThatTheStoreKeeps()
        ' Same steps as the report test: a nameless OK that must be refused, then the fields, then
        ' checks on the live and the reloaded store, with deletion in the Finally.
        Dim store = AppData.DataAssetStore
        Dim name As String = "export " & Guid.NewGuid().ToString("N")
        Dim nameless As Boolean = False
        OnNextForm(Of frmDataOutput)(
            Sub(dialog)
                PressMessageBoxOK()
                dialog.cmdOK.PerformClick()
                nameless = dialog.Visible
                dialog.txtName.Text = name
                dialog.txtDescription.Text = "nightly files"
                ' CSV saving is switched on with the directory option and XML saving off; the
                ' directory option is read back as Data_Output_Directory.
                Member(Of CheckBox)(dialog, "chkSaveResultCSV").Checked = True
                Member(Of RadioButton)(dialog, "optSaveResultCSVDirectory").Checked = True
                dialog.txtSaveResultCSVLocation.Text = "/tmp/exports"
                Member(Of CheckBox)(dialog, "chkSaveResultXML").Checked = False
                dialog.cmdOK.PerformClick()
            End Sub)
        Click("FileNewDataOutputMenu")
        Assert.True(nameless)

        Dim output = store.DataOutputs.Single(Function(o) o.OutputName = name)
        Try
            Assert.Equal("nightly files", output.Description)
            Assert.True(output.SaveResultCSV)
            Assert.False(output.SaveResultXML)
            Assert.Equal(MIROVAN.DataAssetEngine.DataQuery.SaveResultOptions.Data_Output_Directory, output.SaveResultCSVOption)
            Dim reloaded As New MIROVAN.DataAssetEngine.DataStoreScheduling
            reloaded.Load()
            ' The location is checked only on the reloaded store, showing it was saved.
            Assert.Equal("/tmp/exports", reloaded.DataOutputs.Single(Function(o) o.OutputName = name).SaveResultCSVLocation)
            Assert.Contains(Member(Of TreeView)(Main, "DataOutputsTreeView").Nodes(0).Nodes.Cast(Of TreeNode)(), Function(n) n.Tag Is output)
        Finally
            store.DeleteDataOutput(name)
        End Try
    End Sub

    <Fact>
    Public Sub ExecuteOnAChosenPlanRunsItWithItsProgressWindowAndLog()
        ' The CSV has three rows with qty 5, 2 and 7, so "qty > 3" keeps pen and pad and "big
        ' orders" logs 2 rows while "all ids" logs 3.
        Dim folder As String = IO.Path.Combine(IO.Path.GetTempPath(), "plansoptions-" & Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(folder)
        Dim csv As String = IO.Path.Combine(folder, "orders.csv")
        IO.File.WriteAllText(csv, "id,item,qty" & vbLf & "1,pen,5" & vbLf & "2,ink,2" & vbLf & "3,pad,7" & vbLf)
        Dim queries As New MIROVAN.DataAssetEngine.DataCommandQueries
        queries.Add(New MIROVAN.DataAssetEngine.DataCommandQuery(MIROVAN.DataEngine.Core.DataSourceTypes.CSV, csv) With {.QueryName = "big orders", .GUID = "g1", .CommandText = "SELECT item FROM orders WHERE qty > 3"})
        queries.Add(New MIROVAN.DataAssetEngine.DataCommandQuery(MIROVAN.DataEngine.Core.DataSourceTypes.CSV, csv) With {.QueryName = "all ids", .GUID = "g2", .CommandText = "SELECT id FROM orders"})
        ' The plan is never added to the store; it is run only because it is the object selected
        ' in the property grid.
        Dim plan As New MIROVAN.DataAssetEngine.DataExecutionPlan With {.PlanName = "orders plan", .DataCommandQueries = queries}
        Dim progressShown As Boolean = False
        ' ExecuteProgress fires during the run; the handler records whether a visible progress
        ' window existed at any such moment, and OrElse keeps the flag True once seen.
        AddHandler plan.ExecuteProgress, Sub(s, e) progressShown = progressShown OrElse Application.OpenForms.OfType(Of MIROVAN.DataAssetDesigner.frmExecutionProgress)().Any(Function(f) f.Visible)
        Try
            Member(Of PropertyGrid)(Main, "DataSourcePropertyGrid").SelectedObject = plan
            Click("ExecuteQueryToolStripButton")

            Assert.True(progressShown)
            ' Once the run ends no progress window may remain open.
            Assert.Empty(Application.OpenForms.OfType(Of MIROVAN.DataAssetDesigner.frmExecutionProgress)())
            Dim logView As Object = Member(Of Object)(Main, "ExecutionLogListView")
            ' logView is typed Object, so Items is reached late-bound; column 1 of each row holds
            ' the "name: n rows" text.
            Dim log = CType(logView.Items, IEnumerable).Cast(Of ListViewItem)().Select(Function(i) i.SubItems(1).Text).ToList()
            Assert.Contains("big orders: 2 rows", log)
            Assert.Contains("all ids: 3 rows", log)
            Assert.False(plan.HasError, plan.ExecuteError)

            ' A plan whose query fails ends with its error.
            queries.Add(New MIROVAN.DataAssetEngine.DataCommandQuery(MIROVAN.DataEngine.Core.DataSourceTypes.CSV, csv) With {.QueryName = "broken", .GUID = "g3", .CommandText = "SELECT nope FROM"})
            ' The third query has invalid SQL; running the plan again must end with HasError set
            ' and the status label naming the failing query.
            Click("ExecuteQueryToolStripButton")
            Assert.True(plan.HasError)
            Assert.Contains("broken", Member(Of ToolStripItem)(Main, "ToolStripStatusLabel").Text)
        Finally
            ' Deleting the folder removes the CSV; the plan never entered the store, so nothing
            ' else needs undoing.
            IO.Directory.Delete(folder, True)
        End Try
    End Sub

    <Fact>
    Public Sub ADuePlanRunsOnItsScheduleAndTheMainWindowShowsTheStoreAnew()
        Dim store = AppData.DataAssetStore
        Dim folder As String = IO.Path.Combine(IO.Path.GetTempPath(), "plansoptions-" & Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(folder)
        Dim csv As String = IO.Path.Combine(folder, "orders.csv")
        IO.File.WriteAllText(csv, "id,item,qty" & vbLf & "1,pen,5" & vbLf & "2,ink,2" & vbLf)
        Dim queries As New MIROVAN.DataAssetEngine.DataCommandQueries
        queries.Add(New MIROVAN.DataAssetEngine.DataCommandQuery(MIROVAN.DataEngine.Core.DataSourceTypes.CSV, csv) With {.QueryName = "ids", .GUID = "g1", .CommandText = "SELECT id FROM orders"})
        Dim plan As New MIROVAN.DataAssetEngine.DataExecutionPlan With {.PlanName = "scheduled orders", .DataCommandQueries = queries}
        plan.DataSchedule.Enabled = True
        plan.DataSchedule.Task = MIROVAN.DataAssetEngine.DataScheduleBase.ScheduleTasks.Schedule_Once
        ' A start one minute in the past makes the plan due at once, while waiting, a year ahead,
        ' must not run during the test.
        plan.DataSchedule.StartTime = Now.AddMinutes(-1)
        Dim waiting As New MIROVAN.DataAssetEngine.DataExecutionPlan With {.PlanName = "next year", .DataCommandQueries = queries}
        waiting.DataSchedule.Enabled = True
        waiting.DataSchedule.Task = MIROVAN.DataAssetEngine.DataScheduleBase.ScheduleTasks.Schedule_Once
        waiting.DataSchedule.StartTime = Now.AddYears(1)
        ' added goes into the store directly, not through a window, so it shows in the queries
        ' tree only after the main window reloads the store; shown finds it by reference on Tag.
        Dim added As New MIROVAN.DataAssetEngine.DataCommandQuery With {.QueryName = "added " & Guid.NewGuid().ToString("N")}
        Dim tree As TreeView = Member(Of TreeView)(Main, "DataQueriesTreeView")
        Dim shown As Func(Of Boolean) = Function() tree.Nodes(0).Nodes.Cast(Of TreeNode)().Any(Function(n) n.Tag Is added)
        store.DataExecutionPlans.Add(plan)
        store.DataExecutionPlans.Add(waiting)
        store.DataCommandQueries.Add(added)
        Try
            ' Precondition: the tree must not show the query before the scheduler has run.
            Assert.False(shown())
            ' Polls for up to 15 seconds: DoEvents lets UI-thread timers and handlers run while
            ' this thread waits, Sleep(50) keeps the loop from spinning, and it stops early once
            ' the plan has run and the tree shows the query.
            Dim until As Date = Now.AddSeconds(15)
            Do While Now < until AndAlso Not (plan.DataSchedule.ExecutedCount > 0 AndAlso shown())
                Application.DoEvents()
                Threading.Thread.Sleep(50)
            Loop
        Finally
            store.DataExecutionPlans.Remove(plan)
            store.DataExecutionPlans.Remove(waiting)
            store.DataCommandQueries.Remove(added)
            IO.Directory.Delete(folder, True)
        End Try
        ' Exactly one run is expected for Schedule_Once even though the loop may keep pumping
        ' after the due time.
        Assert.Equal(1, plan.DataSchedule.ExecutedCount)
        Assert.False(plan.HasError, plan.ExecuteError)
        Assert.Equal(0, waiting.DataSchedule.ExecutedCount)
        Assert.True(shown())
    End Sub

    <Fact>
    Public Sub NewDataExecutionPlanTakesQueriesAndOutputsFromTheSelectWindowsAndTheStoreKeepsIt()
        Dim store = AppData.DataAssetStore
        ' tag ends every name, so the searches below match only this test's items and the Finally
        ' can delete them by name.
        Dim tag As String = Guid.NewGuid().ToString("N")
        Dim folder As String = IO.Path.Combine(IO.Path.GetTempPath(), "plansoptions-" & tag)
        IO.Directory.CreateDirectory(folder)
        Dim csv As String = IO.Path.Combine(folder, "orders.csv")
        IO.File.WriteAllText(csv, "id,item,qty" & vbLf & "1,pen,5" & vbLf & "2,ink,2" & vbLf & "3,pad,7" & vbLf)
        Dim big As New MIROVAN.DataAssetEngine.DataCommandQuery(MIROVAN.DataEngine.Core.DataSourceTypes.CSV, csv) With {.QueryName = "plan big " & tag, .CommandText = "SELECT item FROM orders WHERE qty > 3"}
        Dim ids As New MIROVAN.DataAssetEngine.DataCommandQuery(MIROVAN.DataEngine.Core.DataSourceTypes.CSV, csv) With {.QueryName = "plan ids " & tag, .CommandText = "SELECT id FROM orders"}
        Dim output As New MIROVAN.DataAssetEngine.DataOutput With {.OutputName = "plan out " & tag}
        store.DataCommandQueries.Add(big)
        store.DataCommandQueries.Add(ids)
        ' The queries and the output are saved to the store before the dialog opens, so the select
        ' windows can list them.
        store.SaveDataCommandQueries()
        store.DataOutputs.Add(output)
        store.SaveDataOutputs()
        Dim name As String = "plan " & tag
        ' All these are set inside the nested handlers and asserted only after the outer click
        ' returns.
        Dim nameless As Boolean = False, emptySearch As String = Nothing
        Dim found As Boolean = False, listed As String() = Nothing, changed As Boolean = False
        Dim overflow As String = Nothing, refused As Boolean = False
        Try
            OnNextForm(Of frmDataExecutionPlan)(
                Sub(dialog)
                    ' OK without a name warns and keeps the window open.
                    PressMessageBoxOK()
                    Member(Of Button)(dialog, "cmdOK").PerformClick()
                    nameless = dialog.Visible
                    Member(Of TextBox)(dialog, "txtName").Text = name
                    ' A timeout too large to keep is refused with the reason; the window stays
                    ' open with its change still to save.
                    Member(Of ComboBox)(dialog, "cboCommandTimeout").Text = "99999999999"
                    ' Armed before OK so the refusal message is captured; refused then needs the
                    ' dialog still open and FolderChanged True.
                    ReadMessageBox(Sub(text) overflow = text)
                    Member(Of Button)(dialog, "cmdOK").PerformClick()
                    refused = dialog.Visible AndAlso dialog.FolderChanged
                    Member(Of ComboBox)(dialog, "cboCommandTimeout").Text = "60"
                    Member(Of TextBox)(dialog, "ucAssetDescription").Text = "orders run"
                    ' Armed before DataCommandsAddContextMenu is pressed, since that opens the
                    ' query select window modally over the plan dialog; its action runs inside
                    ' that nested modal loop.
                    OnNextForm(Of frmSelectDataQueries)(
                        Sub(choose)
                            Dim lsv As Object = Member(Of Object)(choose, "lsvItems")
                            ' A search by name lists the queries whose name fits it.
                            found = choose.Search("plan * " & tag)
                            listed = CType(lsv.Items, IEnumerable).Cast(Of ListViewItem)().Select(Function(i) i.Text).ToArray()
                            For Each row As ListViewItem In CType(lsv.Items, IEnumerable)
                                ' Selecting rows by the tag ending picks only this test's two
                                ' queries.
                                row.Selected = row.Text.EndsWith(tag)
                            Next
                            Member(Of Button)(choose, "btnSelect").PerformClick()
                        End Sub)
                    Member(Of ToolStripItem)(dialog, "DataCommandsAddContextMenu").PerformClick()
                    OnNextForm(Of frmSelectDataOutputs)(
                        Sub(choose)
                            ' A search with nothing to look for is refused with a message.
                            ReadMessageBox(Sub(text) emptySearch = text)
                            ' The first search, with the name box empty, brings up the "Filter is
                            ' Empty" message; searching for the tag then leaves the single row
                            ' that Single requires.
                            Member(Of Button)(choose, "cmdSearch").PerformClick()
                            Member(Of TextBox)(choose, "txtName").Text = tag
                            Member(Of Button)(choose, "cmdSearch").PerformClick()
                            Dim lsv As Object = Member(Of Object)(choose, "lsvItems")
                            CType(lsv.Items, IEnumerable).Cast(Of ListViewItem)().Single().Selected = True
                            Member(Of Button)(choose, "btnSelect").PerformClick()
                        End Sub)
                    Member(Of ToolStripItem)(dialog, "DataOutputsAddContextMenu").PerformClick()
                    ' CheckChanged is read after both additions and before OK saves.
                    changed = dialog.CheckChanged()
                    Member(Of Button)(dialog, "cmdOK").PerformClick()
                End Sub)
            Click("FileNewDataExecutionPlanMenu")
            Assert.True(nameless)
            Assert.True(refused)
            Assert.Contains("overflow", overflow)
            Assert.Contains("Filter is Empty", emptySearch)
            Assert.True(found)
            Assert.Equal({big.QueryName, ids.QueryName}, listed.OrderBy(Function(n) n).ToArray())
            Assert.True(changed)
            Dim plan = store.DataExecutionPlans.Single(Function(p) p.PlanName = name)
            Assert.Equal("orders run", plan.Description)
            Assert.Equal(60, plan.CommandTimeout)
            ' Ordered by ExecutionOrder, the plan items must point at big and then ids by their
            ' GUIDs.
            Assert.Equal({big.GUID, ids.GUID}, plan.PlanItems.Cast(Of MIROVAN.DataAssetEngine.DataExecutionPlanItem)().OrderBy(Function(i) i.ExecutionOrder).Select(Function(i) i.DataCommandQueryGUID).ToArray())
            Dim reloaded As New MIROVAN.DataAssetEngine.DataStoreScheduling
            reloaded.Load()
            Dim saved = reloaded.DataExecutionPlans.Single(Function(p) p.PlanName = name)
            Assert.Equal(2, saved.PlanItems.Count)
            ' LoadDataOutputs must succeed on the reloaded plan, and its one output item must
            ' point at this test's output.
            Assert.True(saved.LoadDataOutputs())
            Assert.Equal(output.GUID, saved.DataOutputItems.Cast(Of MIROVAN.DataAssetEngine.DataOutputItem)().Single().DataOutputGUID)

            ' Edit shows the plan with its queries and outputs; the plan it keeps runs its queries.
            Member(Of PropertyGrid)(Main, "DataSourcePropertyGrid").SelectedObject = plan
            Dim shown As String() = Nothing
            OnNextForm(Of frmDataExecutionPlan)(
                Sub(dialog)
                    ' shown holds the name and the item counts of ListView1 and
                    ' ucDataCommandsGrid, which must be 2 and 1.
                    shown = {Member(Of TextBox)(dialog, "txtName").Text, Member(Of ListView)(dialog, "ListView1").Items.Count.ToString(), Member(Of ListView)(dialog, "ucDataCommandsGrid").Items.Count.ToString()}
                    Member(Of TextBox)(dialog, "ucAssetDescription").Text = "orders run, edited"
                    Member(Of Button)(dialog, "cmdOK").PerformClick()
                End Sub)
            Click("FileEditMenu")
            Assert.Equal({name, "2", "1"}, shown)
            ' The plan is looked up again after Edit; Single still requires exactly one plan with
            ' the name.
            plan = store.DataExecutionPlans.Single(Function(p) p.PlanName = name)
            Assert.Equal("orders run, edited", plan.Description)
            Member(Of PropertyGrid)(Main, "DataSourcePropertyGrid").SelectedObject = plan
            Click("ExecuteQueryToolStripButton")
            Assert.False(plan.HasError, plan.ExecuteError)
            Dim log = CType(Member(Of Object)(Main, "ExecutionLogListView").Items, IEnumerable).Cast(Of ListViewItem)().Select(Function(i) i.SubItems(1).Text).ToList()
            ' From the same CSV, big returns the 2 rows with qty 5 and 7 and ids returns all 3.
            Assert.Contains(big.QueryName & ": 2 rows", log)
            Assert.Contains(ids.QueryName & ": 3 rows", log)
        Finally
            ' The plan is deleted before the output and queries it refers to, all by their tagged
            ' names.
            store.DeleteDataExecutionPlan(name)
            store.DeleteDataOutput(output.OutputName)
            store.DeleteDataCommandQuery(big.QueryName)
            store.DeleteDataCommandQuery(ids.QueryName)
            IO.Directory.Delete(folder, True)
        End Try
    End Sub

    <Fact>
    Public Sub APlanWhoseOutputsFileIsDamagedOpensWithTheReasonAndNotAsLoaded()
        ' The plan's data folder is built from its GUID, and a DataOutputItems.xml with unclosed
        ' elements is written there so that loading the outputs fails.
        Dim plan As New MIROVAN.DataAssetEngine.DataExecutionPlan With {.GUID = Guid.NewGuid().ToString(), .PlanName = "plan damaged"}
        Dim folder As String = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), "MIROVAN", "DataAssetEngine", "Data", plan.GUID)
        IO.Directory.CreateDirectory(folder)
        IO.File.WriteAllText(IO.Path.Combine(folder, "DataOutputItems.xml"), "<DataOutputItems><DataOutputItem>")
        ' loaded starts True, so the assert passes only if the dialog reports HasLoaded as False.
        Dim reason As String = Nothing, loaded As Boolean = True
        Try
            ' Both handlers are armed before ShowDataExecutionPlan: one captures the reason from
            ' the message box, the other reads HasLoaded and cancels the plan dialog.
            ReadMessageBox(Sub(text) reason = text)
            OnNextForm(Of frmDataExecutionPlan)(
                Sub(dialog)
                    loaded = dialog.HasLoaded
                    Member(Of Button)(dialog, "cmdCancel").PerformClick()
                End Sub)
            ' The dialog is opened by calling the main window directly rather than through a menu.
            Main.ShowDataExecutionPlan(plan)
            Assert.False(loaded)
            Assert.False(String.IsNullOrEmpty(reason))
        Finally
            ' Removing the GUID folder deletes the damaged file so it cannot affect later runs.
            IO.Directory.Delete(folder, True)
        End Try
    End Sub

End Class
