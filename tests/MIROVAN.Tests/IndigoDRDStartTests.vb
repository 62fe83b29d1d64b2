Imports System.Reflection
Imports System.Windows.Forms
Imports MIROVAN.DataReportDesigner

''' <summary>
''' IndigoDRD's start, its tray menu and its report manager, started as the program starts them.
''' </summary>
Public Class IndigoDRDStartTests
    Inherits LicensedTest

    Private Shared ReadOnly Flags As BindingFlags = BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public

    ''' <summary>
    ''' Makes the program's own application object and has it create its main form and splash.
    ''' </summary>
    Private Shared Function StartForms() As Tuple(Of Global.MIROVAN.IndigoDRD.frmMain, Form)
        Dim program As Assembly = GetType(Global.MIROVAN.IndigoDRD.frmMain).Assembly
        Dim appType As Type = program.GetType("MIROVAN.My.MyApplication", True)
        Dim app As Object = Activator.CreateInstance(appType, True)
        appType.GetMethod("OnCreateMainForm", Flags).Invoke(app, Nothing)
        appType.GetMethod("OnCreateSplashScreen", Flags).Invoke(app, Nothing)
        Return Tuple.Create(TryCast(appType.GetProperty("MainForm", Flags).GetValue(app), Global.MIROVAN.IndigoDRD.frmMain),
                            TryCast(appType.GetProperty("SplashScreen", Flags).GetValue(app), Form))
    End Function

    Private Shared Function Field(Of T)(ByVal owner As Object, ByVal name As String) As T
        Return CType(owner.GetType().GetProperty(name, Flags).GetValue(owner), T)
    End Function

    Private Shared Sub PumpUntil(ByVal condition As Func(Of Boolean), ByVal seconds As Double)
        Dim stopAt As Date = Date.Now.AddSeconds(seconds)
        Do While Not condition() AndAlso Date.Now < stopAt
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
    End Sub

    ''' <summary>
    ''' Runs action, which shows a message box, and returns the box's caption and text (caption,
    ''' a line feed, text) after closing it.
    ''' </summary>
    Private Shared Function CaptureMessage(ByVal action As Action) As String
        Dim seen As String = Nothing
        Using poll As New Timer()
            poll.Interval = 200
            AddHandler poll.Tick, Sub()
                                      For Each f As Form In Application.OpenForms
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
        Return seen
    End Function

    Private Shared Function OpenForm(ByVal typeName As String) As Form
        For Each f As Form In Application.OpenForms
            If f.GetType().FullName = typeName AndAlso f.Visible Then Return f
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Closes every open window but the given ones.
    ''' </summary>
    Private Shared Sub CloseOthers(ByVal ParamArray keep As Form())
        Dim open As New List(Of Form)
        For Each f As Form In Application.OpenForms
            open.Add(f)
        Next
        For Each f As Form In open
            If Array.IndexOf(keep, f) < 0 Then f.Close() : f.Dispose()
        Next
    End Sub

    ''' <summary>
    ''' The tray form stays hidden when shown; its Report Manager opens the manager with its report
    ''' list set up from the data store (columns, count, store and computer in the status bar); View
    ''' and the tool bar switch the list between large icons and details; Refresh loads it again;
    ''' File > Close closes it, and the designer opens after it.
    ''' </summary>
    <Fact>
    Public Sub ReportManager_OpensFromTheTrayAndItsListViewsRefreshAndClose()
        Dim forms = StartForms()
        Dim main = forms.Item1
        Try
            main.Show()
            Assert.False(main.Visible)
            main.ReportManagerPopupMenuItem.PerformClick()
            Dim manager = AppUI.ReportManagementTools
            Assert.True(manager.Visible)
            Dim list = manager.lsvItems
            Assert.Equal(New String() {"Report", "Description", "Type", "Modified"}, list.Columns.Cast(Of ColumnHeader)().Select(Function(c) c.Text).ToArray())
            Assert.Equal(View.LargeIcon, list.View)
            Assert.Equal(String.Format("{0} reports", list.Items.Count), manager.ItemsCountToolStripStatusLabel.Text)
            Assert.Equal(Environment.MachineName, manager.ComputerNameToolStripStatusLabel.Text)
            Assert.Equal(3, manager.StatusBarStrip.Items.Count)

            manager.mnuListDetails.PerformClick()
            Assert.Equal(View.Details, list.View)
            Assert.True(manager.mnuListDetails.Checked AndAlso manager.DetailsIconsToolStripButton.Checked)
            Assert.False(manager.mnuViewLargeIcons.Checked OrElse manager.LargeIconsToolStripButton.Checked)
            manager.LargeIconsToolStripButton.PerformClick()
            Assert.Equal(View.LargeIcon, list.View)
            Assert.True(manager.mnuViewLargeIcons.Checked)
            manager.DetailsIconsToolStripButton.PerformClick()
            Assert.Equal(View.Details, list.View)

            manager.ComputerNameToolStripStatusLabel.Text = ""
            manager.RefreshToolStripButton.PerformClick()
            Assert.Equal(Environment.MachineName, manager.ComputerNameToolStripStatusLabel.Text)
            manager.ComputerNameToolStripStatusLabel.Text = ""
            Assert.Equal("&Refresh", manager.RefreshListContextMenuItem.Text)
            manager.RefreshListContextMenuItem.PerformClick()
            Assert.Equal(Environment.MachineName, manager.ComputerNameToolStripStatusLabel.Text)

            ' Nothing selected: opening an item does nothing.
            manager.OpenItemToolStripButton.PerformClick()
            Assert.Null(OpenForm("MIROVAN.DataReportDesigner.ReportDesignerForm"))

            manager.mnuFileClose.PerformClick()
            Assert.False(manager.Visible)

            ' With the manager closed, the tray's designer still opens.
            main.ReportDesignerPopupMenuItem.PerformClick()
            Assert.True(AppUI.ReportDesigner.Visible)
        Finally
            CloseOthers()
            main.Dispose()
            forms.Item2.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' While the program runs from its tray menu, closing the manager only hides it, each time:
    ''' shown again from the tray and closed again, it hides again.
    ''' </summary>
    <Fact>
    Public Sub ReportManager_OnTheStartMenuHidesOnEveryClose()
        Dim forms = StartForms()
        Dim main = forms.Item1
        AppUI.Settings.UsingStartMenu = True
        Try
            main.Show()
            main.ReportManagerPopupMenuItem.PerformClick()
            Dim manager = AppUI.ReportManagementTools
            manager.mnuFileClose.PerformClick()
            Assert.False(manager.Visible)
            main.ReportManagerPopupMenuItem.PerformClick()
            Assert.Same(manager, AppUI.ReportManagementTools)
            Assert.True(manager.Visible)
            manager.mnuFileClose.PerformClick()
            Assert.False(manager.Visible)
            Assert.False(manager.IsDisposed)
        Finally
            AppUI.Settings.UsingStartMenu = False
            CloseOthers()
            main.Dispose()
            forms.Item2.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' The manager lists the reports of the program's data store (a PostgreSQL store made for the
    ''' test): name, description, count and store in the status bar; opening an item opens the
    ''' designer with the report's XML. A store it can't reach leaves the list empty.
    ''' </summary>
    <Fact>
    Public Sub ReportManager_ListsTheDataStoresReportsAndOpensOne()
        Const server As String = "Host=127.0.0.1;Port=5432;Username=mirovan;Password=mirovan;Database=mirovan"
        Dim name As String = "drd_" & Guid.NewGuid().ToString("N").Substring(0, 8)
        Dim dal As New Global.MIROVAN.DataEngine.Core.DataAccessLayer(Global.MIROVAN.DataEngine.Core.DataSourceTypes.Postgre, server)
        dal.ExecuteNonQuery("CREATE DATABASE " & name)
        dal.Close()
        Dim connection As String = server.Replace("Database=mirovan", "Database=" & name) & ";Pooling=false"
        Try
            Global.MIROVAN.DataAssetEngine.DataStore.Open(Global.MIROVAN.DataEngine.Core.DataSourceTypes.Postgre, connection)
            Dim store As New Global.MIROVAN.DataAssetEngine.DataStore
            store.Initialize()
            store.DataReports.Add(New Global.MIROVAN.DataAssetEngine.DataReport() With {.ReportName = "Sales", .Description = "Sales by region", .ReportText = "<Report><Name>Sales</Name></Report>"})
            store.DataReports.Add(New Global.MIROVAN.DataAssetEngine.DataReport() With {.ReportName = "Staff", .Description = "Staff by age", .ReportText = "<Report><Name>Staff</Name></Report>"})
            Assert.True(store.SaveDataReports())

            Using manager As New ReportManagementTools()
                manager.Show()
                Dim list = manager.lsvItems
                Assert.Equal({"Sales", "Staff"}, list.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text).ToArray())
                Assert.Equal("Staff by age", list.Items(1).SubItems(1).Text)
                Assert.Equal("2 reports", manager.ItemsCountToolStripStatusLabel.Text)
                Assert.Equal("Postgre", manager.StoreNameToolStripStatusLabel.Text)

                list.Items(1).Selected = True
                manager.OpenItemToolStripButton.PerformClick()
                Assert.Equal("<Report><Name>Staff</Name></Report>", AppUI.ReportDesigner.ReportXML)
                AppUI.ReportDesigner.Dispose()

                ' A double-click on a report in the list opens it as well.
                Dim inner As ListView = list.Controls.OfType(Of ListView)().First()
                inner.Items(1).Selected = False
                inner.Items(0).Selected = True
                inner.FocusedItem = inner.Items(0)
                GetType(Control).GetMethod("OnMouseDoubleClick", Flags).Invoke(inner, New Object() {New MouseEventArgs(MouseButtons.Left, 2, 5, 5, 0)})
                Assert.Equal("<Report><Name>Sales</Name></Report>", AppUI.ReportDesigner.ReportXML)
                AppUI.ReportDesigner.Dispose()

                Global.MIROVAN.DataAssetEngine.DataStore.Open(Global.MIROVAN.DataEngine.Core.DataSourceTypes.Postgre, connection.Replace("Password=mirovan", "Password=wrong"))
                manager.RefreshToolStripButton.PerformClick()
                Assert.Equal(0, list.Items.Count)
                Assert.Equal("0 reports", manager.ItemsCountToolStripStatusLabel.Text)
            End Using
        Finally
            Global.MIROVAN.DataAssetEngine.DataStore.Open(Global.MIROVAN.DataEngine.Core.DataSourceTypes.None, Nothing)
            dal = New Global.MIROVAN.DataEngine.Core.DataAccessLayer(Global.MIROVAN.DataEngine.Core.DataSourceTypes.Postgre, server)
            dal.ExecuteNonQuery("DROP DATABASE " & name)
            dal.Close()
        End Try
    End Sub

    ''' <summary>
    ''' The manager's Tools, Management, Security, Support and File items open the windows that
    ''' carry their purpose, in this program and in the libraries beside it; the Security menu is on
    ''' the menu strip.
    ''' </summary>
    <Fact>
    Public Sub ReportManager_MenuItemsOpenTheirWindows()
        Using manager As New ReportManagementTools()
            manager.Show()
            Assert.Contains(manager.mnuSecurity, manager.MainMenu1.Items.Cast(Of ToolStripItem)())
            Dim cases As New List(Of Tuple(Of ToolStripMenuItem, String)) From {
                Tuple.Create(manager.ToolsItemReportDesigner, "MIROVAN.DataReportDesigner.ReportDesignerForm"),
                Tuple.Create(manager.ToolsItemChartDesigner, "MIROVAN.DataReportDesigner.ReportChartDesignForm"),
                Tuple.Create(manager.ToolsItemFragmentLibrary, "MIROVAN.DataReportDesigner.ReportFragmentLibraryForm"),
                Tuple.Create(manager.ToolsItemXQueryDesigner, "MIROVAN.DataAssetDesigner.XQueryDesignerForm"),
                Tuple.Create(manager.ToolsItemJSonQueryDesigner, "MIROVAN.DataAssetDesigner.JSonQueryDesignerForm"),
                Tuple.Create(manager.ToolsItemXMLExplorer, "MIROVAN.DataAssetDesigner.XMLExplorerForm"),
                Tuple.Create(manager.ToolsItemTextComparer, "MIROVAN.ContentEditor.TextComparerFilesForm"),
                Tuple.Create(manager.ToolsItemDrawingDesigner, "MIROVAN.ContentEditor.DrawingDesignerForm"),
                Tuple.Create(manager.mnuManagementTemplates, "MIROVAN.DataReportDesigner.ReportTemplateManagementForm"),
                Tuple.Create(manager.mnuManagementPassword, "MIROVAN.DataAssetDesigner.PasswordManagementForm"),
                Tuple.Create(manager.mnuManagementFilePackage, "MIROVAN.DataAssetDesigner.FilePackageManagerForm"),
                Tuple.Create(manager.mnuSecurityEncryptionTool, "MIROVAN.DataEncryptTool.EncrypterForm"),
                Tuple.Create(manager.mnuSecurityDecryptionTool, "MIROVAN.DataEncryptTool.DecrypterForm"),
                Tuple.Create(manager.mnuLicensingReportFile, "MIROVAN.DataReportDesigner.ReportPropertiesForm"),
                Tuple.Create(manager.mnuFileRecent, "MIROVAN.UtilityLibrary.RecentFilesForm")}
            Try
                For Each c In cases
                    c.Item1.PerformClick()
                    Application.DoEvents()
                    Assert.True(OpenForm(c.Item2) IsNot Nothing, c.Item1.Name & " opens " & c.Item2)
                Next
            Finally
                CloseOthers(manager)
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Help > About, ID and Licensing show the program's name, version and hardware ID through
    ''' ISetup; Support > Management Tool without its licensing add-in says it can't load the form.
    ''' </summary>
    <Fact>
    Public Sub ReportManager_HelpAndSupportShowTheirMessages()
        Using manager As New ReportManagementTools()
            manager.Show()
            Dim about As String = CaptureMessage(Sub() manager.mnuHelpAbout.PerformClick())
            Assert.StartsWith("About MIROVAN.IndigoDRD" & vbLf & "MIROVAN.IndigoDRD", about)
            Assert.Contains("Version " & GetType(ISetup).Assembly.GetName().Version.ToString(), about)

            Dim id As String = CaptureMessage(Sub() manager.mnuHelpHardwareID.PerformClick())
            Assert.Matches("HardwareID = [0-9A-F]{8}(-[0-9A-F]{8}){3}", id)
            Dim licensing As String = CaptureMessage(Sub() manager.mnuHelpLicenseInfo.PerformClick())
            Assert.Contains("Application: MIROVAN.IndigoDRD", licensing)
            Assert.Contains(id.Substring(id.IndexOf("HardwareID = ") + 13), licensing)

            Dim failed As String = CaptureMessage(Sub() manager.mnuLicensingManagement.PerformClick())
            Assert.EndsWith("Unable to load the License Request Form!", failed)
        End Using
    End Sub

    ''' <summary>
    ''' The splash shows the program's name, version and copyright from the application's
    ''' information, and closes by itself after its time while the tray form stays hidden.
    ''' </summary>
    <Fact>
    Public Sub Splash_ShowsNameVersionCopyrightAndClosesByItself()
        Dim forms = StartForms()
        Dim splash As Form = forms.Item2
        Try
            forms.Item1.Show()
            splash.Show()
            Dim info As New Microsoft.VisualBasic.ApplicationServices.AssemblyInfo(If(Assembly.GetEntryAssembly(), splash.GetType().Assembly))
            Assert.Equal(info.ProductName, Field(Of Label)(splash, "lblProductName").Text)
            Assert.Equal("Version " & info.Version.ToString(), Field(Of Label)(splash, "lblVersion").Text)
            Assert.Equal(info.Copyright, Field(Of Label)(splash, "lblCopyright").Text)
            Assert.True(splash.Visible)
            PumpUntil(Function() splash.IsDisposed, 10)
            Assert.True(splash.IsDisposed)
            Assert.False(forms.Item1.IsDisposed)
        Finally
            forms.Item1.Dispose()
            splash.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' The tray's Exit Application raises FormHandler's AppClosed, takes the tray icon away and
    ''' closes the main form, which ends the program.
    ''' </summary>
    <Fact>
    Public Sub TrayExit_RaisesAppClosedAndClosesTheMainForm()
        Dim forms = StartForms()
        Dim main = forms.Item1
        Dim closed As Integer = 0
        Dim handler As FormHandler.AppClosedEventHandler = Sub() closed += 1
        AddHandler FormHandler.AppClosed, handler
        Try
            main.Show()
            main.ExitApplicationPopupMenuItem.PerformClick()
            Application.DoEvents()
            Assert.Equal(1, closed)
            Assert.False(main.TrayIcon.Visible)
            Assert.True(main.IsDisposed)
        Finally
            RemoveHandler FormHandler.AppClosed, handler
            main.Dispose()
            forms.Item2.Dispose()
        End Try
    End Sub

End Class
