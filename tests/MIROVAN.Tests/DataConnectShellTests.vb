Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports MIROVAN.DataConnect
Imports MIROVAN.DataConnect.Core
Imports Xunit

''' <summary>
''' The data connection controls and dialog test what they describe (PostgreSQL and
''' MariaDB on loopback, files and folders written here), and the application shell's dialogs.
''' </summary>
Public Class DataConnectShellTests
    Inherits LicensedTest

    ''' <summary>
    ''' These are connection strings for local database servers, and the tests that use them need
    ''' those servers running.
    ''' </summary>
    Private Const MariaDb As String = "Server=127.0.0.1;Port=3306;Database=mirovan;Uid=mirovan;Pwd=mirovan"
    Private Const Postgres As String = "Host=127.0.0.1;Port=5432;Database=mirovan;Username=mirovan;Password=mirovan"

    ' Runs the action while closing each message box it shows; gives back caption and text of each.
    Private Shared Function MessagesShownBy(ByVal action As Action) As List(Of String)
        Dim seen As New List(Of String)
        ' A WinForms timer ticks on the UI thread, so it fires inside the modal loops that action
        ' starts and can close their boxes. It ticks every 100 ms.
        Using timer As New Timer With {.Interval = 100}
            AddHandler timer.Tick,
                Sub()
                    ' OpenForms is copied first because closing a form changes that collection
                    ' during the loop.
                    For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                        ' Message boxes are matched by type name. The caption and every string
                        ' field are joined with | so tests can search the text.
                        If f.GetType().Name.Contains("MessageBox") Then
                            Dim text As String = f.Text
                            For Each field As FieldInfo In f.GetType().GetFields(BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public)
                                If field.FieldType Is GetType(String) Then text &= "|" & CStr(field.GetValue(f))
                            Next
                            seen.Add(text)
                            ' Closing the box ends its modal loop, which lets action go on.
                            f.Close()
                        End If
                    Next
                End Sub
            timer.Start()
            action()
        End Using
        Return seen
    End Function

    Private Shared Function TempPath(ByVal name As String) As String
        ' Each call makes its own GUID folder, so every file named here sits alone in its folder.
        Dim folder As String = Path.Combine(Path.GetTempPath(), "dataconnect-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        Return Path.Combine(folder, name)
    End Function

    <Fact>
    Public Sub DatabaseConnectionControl_KeepsEachFieldAndConnectsToMariaDb()
        Using control As New DatabaseConnectionUI.DatabaseConnectionForm()
            ' Setting ConnectionString splits it into server, database, user and password fields.
            ' Reading it back rebuilds the string with the port kept.
            control.ConnectionString = MariaDb
            Assert.Equal("127.0.0.1", control.ServerName)
            Assert.Equal("mirovan", control.DataBase)
            Assert.Equal("mirovan", control.UserID)
            Assert.Equal("mirovan", control.Password)
            Assert.Contains("port=3306", control.ConnectionString.ToLowerInvariant())
            Assert.True(control.IsValid)
            Dim results As New List(Of Boolean)
            Dim shown = MessagesShownBy(
                Sub()
                    ' A successful test shows no message box. Only the failure shows one, carrying
                    ' the server's access-denied text.
                    results.Add(control.TestConnection())
                    ' Editing the password box changes the connection string used by the next
                    ' test.
                    control.PasswordTextBox.Text = "wrong"
                    results.Add(control.TestConnection())
                End Sub)
            Assert.Equal({True, False}, results.ToArray())
            Assert.Equal(1, shown.Count)
            Assert.Contains("Access denied", shown(0))
        End Using
    End Sub

    <Fact>
    Public Sub FileSourceControls_TestTheFileOrFolderTheyName()
        Dim csv As String = TempPath("orders.csv")
        File.WriteAllText(csv, "id,name" & vbLf & "1,pen" & vbLf & "2,ink")
        Dim xml As String = TempPath("orders.xml")
        File.WriteAllText(xml, "<orders><order id=""1""/><order id=""2""/></orders>")
        Dim broken As String = TempPath("broken.xml")
        File.WriteAllText(broken, "<orders><order>")
        Dim xlsx As String = TempPath("orders.xlsx")
        Using book As New ClosedXML.Excel.XLWorkbook()
            Dim sheet = book.AddWorksheet("Orders")
            sheet.Cell(1, 1).Value = "id" : sheet.Cell(2, 1).Value = 1 : sheet.Cell(3, 1).Value = 2
            book.SaveAs(xlsx)
        End Using

        Using csvControl As New DataCsvUriUI.DataCsvReaderForm(), dirControl As New DataDirXmlUI.DataDirToXmlForm(),
              xmlControl As New DataUriXmlForms.XmlDataUriDialog(), xlsxControl As New DataUriXlsxForms.XlsxDataUriDialog(),
              xlsControl As New DataUriXlsbForms.XlsbDataUriDialog()
            csvControl.ConnectionString = csv
            ' DataBase is the file name without its extension.
            Assert.Equal("orders", csvControl.DataBase)
            Assert.Equal(csv, csvControl.GetCsvReader().File)
            ' The folder source is the directory that holds the CSV file.
            dirControl.ConnectionString = Path.GetDirectoryName(csv)
            Assert.Equal(Path.GetDirectoryName(csv), dirControl.GetXmlBuilder().Path)
            xmlControl.ConnectionString = xml
            Assert.Equal("orders", xmlControl.DataBase)
            xlsxControl.ConnectionString = xlsx
            Assert.Equal(xlsx, xlsxControl.ConnectionString)

            Dim results As New List(Of Boolean)
            Dim shown = MessagesShownBy(
                Sub()
                    results.Add(csvControl.TestConnection())
                    results.Add(dirControl.TestConnection())
                    results.Add(xmlControl.TestConnection())
                    results.Add(xlsxControl.TestConnection())
                    ' Passing tests show nothing, and each of the four failures shows one box. The
                    ' CSV and folder boxes name the path; the broken XML box says the test failed.
                    csvControl.ConnectionString = "/no/such.csv" : results.Add(csvControl.TestConnection())
                    dirControl.ConnectionString = "/no/dir" : results.Add(dirControl.TestConnection())
                    xmlControl.ConnectionString = broken : results.Add(xmlControl.TestConnection())
                    xlsControl.ConnectionString = "/no/such.xls" : results.Add(xlsControl.TestConnection())
                End Sub)
            Assert.Equal({True, True, True, True, False, False, False, False}, results.ToArray())
            Assert.Equal(4, shown.Count)
            Assert.Contains("such.csv", shown(0))
            Assert.Contains("/no/dir", shown(1))
            Assert.Contains("Test Connection Failed", shown(2))
        End Using
    End Sub

    <Fact>
    Public Sub DataConnectDialog_TestsTheConnectionItDescribes()
        ' Unlike the controls, the dialog also reports success, so the three calls give three
        ' boxes in call order.
        Dim shown = MessagesShownBy(
            Sub()
                ' Call is needed to run a method on a New expression as a statement.
                Call New DataConnectDialog(DataSourceTypes.Postgre, Postgres).TestConnection()
                Call New DataConnectDialog(DataSourceTypes.MySQL, MariaDb.Replace("Pwd=mirovan", "Pwd=wrong")).TestConnection()
                Call New DataConnectDialog(DataSourceTypes.CSV, "/no/such.csv").TestConnection()
            End Sub)
        Assert.Equal(3, shown.Count)
        Assert.Contains("Succeeded", shown(0))
        Assert.Contains("Failed", shown(1))
        Assert.Contains("Access denied", shown(1))
        Assert.Contains("such.csv", shown(2))
    End Sub

    <Fact>
    Public Sub WaitWindow_RunsTheWorkerWhileShownAndReturnsItsResult()
        Dim shownWhileWorking As Boolean = False
        ' Show runs the handler while the wait form is visible and returns e.Result. The trailing
        ' arguments 40 and 2 arrive in e.Arguments and add up to 42.
        Dim result As Object = MIROVAN.UtilityLibrary.WaitWindow.Show(
            Sub(sender As Object, e As MIROVAN.UtilityLibrary.WaitWindowEventArgs)
                shownWhileWorking = Application.OpenForms.OfType(Of AppShell.WaitForm)().Any(Function(f) f.Visible)
                e.Window.Message = "Adding..."
                e.Result = CInt(e.Arguments(0)) + CInt(e.Arguments(1))
            End Sub, "Working...", 40, 2)
        Assert.Equal(42, result)
        Assert.True(shownWhileWorking)

        ' An exception thrown in the handler comes out of Show with its type and message kept.
        Dim thrown = Assert.Throws(Of InvalidOperationException)(
            Sub() MIROVAN.UtilityLibrary.WaitWindow.Show(Sub(sender As Object, e As MIROVAN.UtilityLibrary.WaitWindowEventArgs) Throw New InvalidOperationException("no data")))
        Assert.Equal("no data", thrown.Message)
    End Sub

    <Fact>
    Public Sub ErrorDialogAndReport_ShowTheErrorAndStoreTheChosenButton()
        Dim failure As Exception
        ' Throwing and catching gives the exception a stack trace for the details box.
        Try
            Throw New IO.FileNotFoundException("orders.csv is missing")
        Catch ex As Exception
            failure = ex
        End Try
        ' _reportData is set before Show so the dialog fills its labels on load, and DoEvents lets
        ' that load run.
        Using dialog As New ErrorDialogs.ErrorDialog() With {._reportData = failure}
            dialog.Show()
            Application.DoEvents()
            Assert.Equal("orders.csv is missing", dialog.lblMessage.Text)
            Assert.Contains("FileNotFoundException", dialog.txtErrorDetails.Text)
            ' Under the test runner there is no entry assembly; the program's name is then the caller's.
            Assert.Equal("MIROVAN.App Error", dialog.Text)
            ' The flag is set first so the test can see that answering the dialog clears it.
            MIROVAN.CoreLib.ucIsActive = True
            ' The fourth response button records Retry as the selected response.
            dialog._cmdResponse_4.PerformClick()
            Assert.Equal(MIROVAN.UtilityLibrary.ErrorConstants.ErrorUserSelect.Error_Retry, dialog._selectedResponse)
            Assert.False(MIROVAN.CoreLib.ucIsActive)
        End Using
        Using report As New ErrorReporting.ErrorReportForm() With {._errorInfo = failure}
            report.Show()
            report.Activate()
            Application.DoEvents()
            Assert.Equal("orders.csv is missing", report.lblMessage.Text)
            Assert.Contains("FileNotFoundException", report.ErrorDetails.Text)
            ' The report's caption adds the machine name.
            Assert.Equal("MIROVAN.App Error on " & Environment.MachineName, report.Text)
        End Using
    End Sub

    <Fact>
    Public Sub RecentFilesForm_OpensPinsAndDeletesEntries()
        Dim files = {TempPath("a.txt"), TempPath("b.txt"), TempPath("c.txt")}
        For Each f In files
            File.WriteAllText(f, f)
        Next
        Dim manager As New MIROVAN.UtilityLibrary.MRUFileManager()
        ' A GUID-named key keeps this list apart from other runs.
        manager.Initialize("Software\MIROVAN.Tests\DataConnectShell-" & Guid.NewGuid().ToString("N"))
        For Each f In files
            manager.Add(f)
        Next
        Using form As New MIROVAN.UtilityLibrary.RecentFilesForm() With {.MRUFile = manager}
            form.Show()
            Dim names = Function() form.RecentListView.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text).ToArray()
            Dim menu = Function(text As String) form.RecentListView.ContextMenuStrip.Items.Cast(Of ToolStripItem)().First(Function(i) i.Text = text)
            ' Entries show the file name without its extension, most recent first.
            Assert.Equal({"c", "b", "a"}, names())

            form.RecentListView.Items(2).Selected = True
            ' Pin to Top moves the selected entry, a, to the front.
            menu("Pin to Top").PerformClick()
            Assert.Equal({"a", "c", "b"}, names())

            form.RecentListView.Items(1).Selected = True
            ' Delete removes the entry from both the list and the manager.
            menu("Delete").PerformClick()
            Assert.Equal({"a", "b"}, names())
            Assert.DoesNotContain(files(2), manager.Items.Select(Function(i) i.FileName))

            form.RecentListView.Items(1).Selected = True
            ' Open closes the form with OK and moves the chosen file, b, to the front of the
            ' manager's items.
            menu("Open").PerformClick()
            Assert.Equal(DialogResult.OK, form.DialogResult)
            Assert.Equal(files(1), manager.Items(0).FileName)
        End Using
    End Sub

    <Fact>
    Public Sub LicenceForms_AreLaidOutAndFilled()
        Using about As New LicenseDialog.LicenseForm()
            about.Show()
            ' The control count only checks that the layout was built.
            Assert.True(about.Controls.Count >= 20)
            Assert.Equal(GetType(LicenseDialog.LicenseForm).Assembly.GetName().Version.ToString(), about.txtVersion.Text)
            Assert.StartsWith("About ", about.Text)
            ' The licence system's stand-in holds no licence, so none is shown.
            Assert.Equal("Not licensed", about.txtLicenseType.Text)
        End Using
        Using request As New MIROVAN.UtilityLibrary.frmLicenseRequest(), coreRequest As New MIROVAN.DataConnect.Core.frmLicenseRequest()
            request.Show()
            coreRequest.Show()
            ' Both request forms print the device ID built with all five flags set to True.
            Dim deviceId As String = New MIROVAN.DataConnect.DeviceID(True, True, True, True, True).ToString()
            Assert.Contains("Machine: " & Environment.MachineName, request.txtRequest.Text)
            Assert.Contains("Device ID: " & deviceId, request.txtRequest.Text)
            Assert.Contains("Device ID: " & deviceId, coreRequest.txtRequest.Text)
        End Using
    End Sub

    <Fact>
    Public Sub ServerAndSqlPages_ReadTheirConnectionStringsBack()
        Using host As New Form(), server As New DataSourceUI.ServerConnectionSource(),
              sql As New SqlConnectionDialogs.SqlConnectionProperties(), vista As New SqlConnectionPages.ConnectionPropertiesPage()
            host.Controls.Add(server)
            host.Show()
            Application.DoEvents()
            ' The page rewrites Host as DataSource and describes the connection as
            ' database@server.
            server.ConnectionString = "Host=127.0.0.1;Port=3050;Database=sales;User=SYSDBA;Password=pw"
            Assert.Equal("sales@127.0.0.1", server.GetConnectionDescription())
            Assert.Equal("DataSource=127.0.0.1;Port=3050;Database=sales;User=SYSDBA;Password=pw", server.ConnectionString)

            ' The port follows a comma in Data Source and stays part of ServerName.
            sql.ConnectionString = "Data Source=127.0.0.1,1;Initial Catalog=sales;User ID=sa;Password=pw;Connect Timeout=2"
            Assert.True(sql.Controls.Count > 0)
            Assert.Equal("127.0.0.1,1", sql.ServerName)
            Assert.Equal("sales", sql.DataBase)
            Assert.Equal("sa", sql.UserID)
            Assert.Contains("Connect Timeout=2", sql.ConnectionString)
            ' For this page the file path given in Data Source is the server name.
            vista.ConnectionString = "Data Source=/no/such.vdb5;Password=pw"
            Assert.Equal("/no/such.vdb5", vista.ServerName)
            Assert.Contains("password=pw", vista.ConnectionString.ToLowerInvariant())

            Dim results As New List(Of Boolean)
            Dim shown = MessagesShownBy(
                Sub()
                    results.Add(sql.TestConnection())
                    results.Add(vista.TestConnection())
                End Sub)
            ' SQL Server doesn't run here; the page says why the connection failed.
            Assert.Equal({False, False}, results.ToArray())
            Assert.Equal(2, shown.Count)
            Assert.Contains("Test Connection Failed", shown(0))
            Assert.Contains("such.vdb5", shown(1))
        End Using
    End Sub

    <Fact>
    Public Sub ConnectionStringHelpers_ListTheRegisteredOdbcDataSources()
        Dim name As String = "DataConnectShell-" & Guid.NewGuid().ToString("N")
        ' A data source is registered under the user's ODBC key, so GetODBCDataSources lists it
        ' with the driver as its description. Finally removes the entry.
        Using key = Microsoft.Win32.Registry.CurrentUser.CreateSubKey("SOFTWARE\ODBC\ODBC.INI\ODBC Data Sources")
            key.SetValue(name, "PostgreSQL Unicode")
        End Using
        Try
            Dim sources As DataTable = DataConnectStringHelper.GetODBCDataSources()
            ' The GUID-based name holds no quote, so it goes straight into the filter expression.
            Dim row = sources.Select("SOURCES_NAME = '" & name & "'").Single()
            Assert.Equal("PostgreSQL Unicode", row("SOURCES_DESCRIPTION"))
            Assert.NotNull(DataConnectStringHelper.GetODBCDrivers())
        Finally
            Using key = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("SOFTWARE\ODBC\ODBC.INI\ODBC Data Sources", True)
                key.DeleteValue(name)
            End Using
        End Try
    End Sub

    <Fact>
    Public Sub OdbcAndScraperControls_KeepTheirStringsAndTestThem()
        Dim page As String = TempPath("page.html")
        File.WriteAllText(page, "<html><body><a href=""a.html"">a</a><a href=""b.html"">b</a></body></html>")
        Using odbc As New DataSourceDialogs.DataSourceConnectionControl(), scraper As New DataUriScraperEditorDesigner.DataUriScraperEditorControl()
            ' A DSN string puts the DSN in ServerName and UID in the user box. Editing that box
            ' changes the rebuilt string.
            odbc.ConnectionString = "DSN=sales;UID=clerk;PWD=pw"
            Assert.Equal("sales", odbc.ServerName)
            Assert.Equal("clerk", odbc.UserNameTextBox.Text)
            odbc.UserNameTextBox.Text = "manager"
            Assert.Contains("uid=manager", odbc.ConnectionString.ToLowerInvariant())
            ' A Driver string instead gives the driver as ServerName and switches the control to
            ' the DSN-less tab.
            odbc.ConnectionString = "Driver={PostgreSQL Unicode};Server=127.0.0.1;Database=mirovan"
            Assert.Equal("PostgreSQL Unicode", odbc.ServerName)
            Assert.Equal("mirovan", odbc.DataBase)
            Assert.Same(odbc.DSNLessTabPage, odbc.MainTabControl.SelectedTab)

            scraper.ConnectionString = page
            ' The scraper's source is the HTML file path.
            Assert.Equal(page, scraper.GetScraperBuilder().File)
            Dim results As New List(Of Boolean)
            Dim shown = MessagesShownBy(
                Sub()
                    ' The existing page passes without a box. The ODBC failure and the missing
                    ' page each show one box, in that order.
                    results.Add(scraper.TestConnection())
                    results.Add(odbc.TestConnection())
                    scraper.ConnectionString = "/no/such.html"
                    results.Add(scraper.TestConnection())
                End Sub)
            ' ODBC has no driver manager here; the control says why the connection failed.
            Assert.Equal({True, False, False}, results.ToArray())
            Assert.Equal(2, shown.Count)
            Assert.Contains("Test Connection Failed", shown(0))
            Assert.Contains("such.html", shown(1))
        End Using
    End Sub

End Class
