Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports MIROVAN.IndigoDQM
Imports Xunit

''' <summary>
''' The connection dialog opens on the source it is given and hands back its server,
''' database and user; the Firebird control's test really connects; the licence form's Licence…
''' button; the XPath bar's root.
''' </summary>
Public Class ConnectDialogTests
    Inherits LicensedTest
    Implements IDisposable

    ''' <summary>
    ''' Both strings point at a local server on the usual default ports, 3306 for MySQL-style
    ''' servers and 5432 for PostgreSQL. MariaDb uses Server/Uid/Pwd keys and is paired with the
    ''' "MySQL" type. Postgres uses Host/Username/Password keys and is paired with "Postgre".
    ''' </summary>
    Private Const MariaDb As String = "Server=127.0.0.1;Port=3306;Database=mirovan;Uid=mirovan;Pwd=mirovan"
    Private Const Postgres As String = "Host=127.0.0.1;Port=5432;Database=mirovan;Username=mirovan;Password=mirovan"

    ''' <summary>
    ''' The data admin window opened for this test. Dispose closes every other form first and this
    ''' one last.
    ''' </summary>
    Private ReadOnly Main As frmDataAdmin

    ''' <summary>
    ''' xUnit builds a new instance for each test, so each test starts from a freshly shown data
    ''' admin window.
    ''' </summary>
    Public Sub New()
        AppUI.ShowDataAdmin()
        Main = AppUI.ReportingDataView
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' OpenForms is copied with ToList because closing a form removes it from the collection
        ' during the loop.
        For Each form As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If form IsNot Main Then form.Close()
        Next
        Main.Close()
    End Sub

    Private Shared Function Opened(Of T As Form)() As T
        ' LastOrDefault picks the most recently opened form of that type. It gives Nothing when
        ' none is open, which is what the readiness checks test for.
        Return Application.OpenForms.OfType(Of T)().LastOrDefault()
    End Function

    ''' <summary>
    ''' Plays the steps, each when its window is there (a step that opens a dialog waits in it);
    ''' after a minute whatever is left open but the main window is closed.
    ''' </summary>
    Private Sub RunSteps(ByVal ParamArray steps As Tuple(Of Func(Of Boolean), Action)())
        ' One stopwatch is started here and passed down through every recursive call, so the
        ' one-minute limit covers the whole sequence, not each step.
        RunSteps(New Queue(Of Tuple(Of Func(Of Boolean), Action))(steps), Stopwatch.StartNew())
    End Sub

    ''' <summary>
    ''' Each tick tests only the head step's readiness. Control passes from one step to the next by
    ''' starting a fresh timer, so a step that blocks in a modal dialog does not stall the steps
    ''' queued after it. The WinForms Timer ticks on the UI thread, so the steps run only while some
    ''' message loop is pumping, such as the modal loop of a dialog the test's own click opened.
    ''' </summary>
    Private Sub RunSteps(ByVal queue As Queue(Of Tuple(Of Func(Of Boolean), Action)), ByVal clock As Stopwatch)
        ' A timer of its own for the steps after each one: a step that opens a dialog waits in it.
        Dim timer As New Timer With {.Interval = 200}
        AddHandler timer.Tick,
            Sub()
                If queue.Count = 0 Then
                    timer.Stop()
                ElseIf clock.Elapsed.TotalSeconds > 60 Then
                    ' Once the limit passes, every form except Main is closed. This ends any modal
                    ' loop, so the test's click returns and its asserts see whatever values were
                    ' captured, possibly still Nothing.
                    timer.Stop()
                    For Each form As Form In Application.OpenForms.Cast(Of Form)().Where(Function(f) f IsNot Main).ToList()
                        form.Close()
                    Next
                ElseIf queue.Peek().Item1.Invoke() Then
                    ' Stopping before acting keeps a later tick, arriving during the action's
                    ' nested message loop, from running the same step twice.
                    timer.Stop()
                    Dim act As Action = queue.Dequeue().Item2
                    ' The successor timer starts before the action on purpose. If the action shows
                    ' a modal dialog, Invoke does not return until it closes, yet the remaining
                    ' steps must act inside that dialog.
                    RunSteps(queue, clock)
                    act.Invoke()
                End If
            End Sub
        timer.Start()
    End Sub

    ''' <summary>
    ''' Pairs a readiness check with its action so that step lists read as a sequence of "when this,
    ''' do that".
    ''' </summary>
    Private Shared Function [Step](ByVal ready As Func(Of Boolean), ByVal act As Action) As Tuple(Of Func(Of Boolean), Action)
        Return Tuple.Create(ready, act)
    End Function

    ''' <summary>What the connection dialog shows: its type and its connection string.</summary>
    Private Shared Function DialogShows() As String
        Dim dialog As Form = Opened(Of MIROVAN.DataConnect.DataConnectionForm)()
        Return AllControls(dialog).OfType(Of ComboBox)().Single().SelectedItem.ToString() & "|" & AllControls(dialog).OfType(Of TextBox)().Single().Text
    End Function

    ''' <summary>Chooses the type and types the string in the connection dialog, then presses the button.</summary>
    Private Shared Sub AnswerDialog(ByVal type As String, ByVal connection As String, ByVal button As String)
        Dim dialog As Form = Opened(Of MIROVAN.DataConnect.DataConnectionForm)()
        Dim types = AllControls(dialog).OfType(Of ComboBox)().Single()
        ' Passing Nothing leaves that control as the dialog opened it. An unknown type name makes
        ' FindIndex return -1, which clears the combo's selection.
        If type IsNot Nothing Then types.SelectedIndex = types.Items.Cast(Of Object)().ToList().FindIndex(Function(t) t.ToString() = type)
        If connection IsNot Nothing Then AllControls(dialog).OfType(Of TextBox)().Single().Text = connection
        ' The button is matched by its exact caption, for example "OK" or "Cancel".
        AllControls(dialog).OfType(Of Button)().First(Function(b) b.Text = button).PerformClick()
    End Sub

    Private Shared Function DialogOpen() As Boolean
        Return Opened(Of MIROVAN.DataConnect.DataConnectionForm)() IsNot Nothing
    End Function

    Private Shared Function MessageBoxOpen() As Form
        ' Message boxes are recognised by type name, and the latest one is taken when several are
        ' open.
        Return Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(f) f.GetType().Name.Contains("MessageBox"))
    End Function

    Private Shared Function MessageBoxText(ByVal box As Form) As String
        ' The body text is read from the non-public "msgbox_text" field. Where that field does not
        ' exist, only the caption is returned, followed by ": ".
        Dim text = box.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic)
        Return box.Text & ": " & If(text Is Nothing, "", CStr(text.GetValue(box)))
    End Function

    <Fact>
    Public Sub EditConnectionStringOpensOnTheSourceAndFillsServerAndDatabase()
        ' These locals are filled by the steps while the menu click below is running, and checked
        ' only after it returns.
        Dim window As frmDataSource = Nothing
        Dim reopened As String = Nothing
        Dim answer As String = Nothing
        Dim afterCancel As String = Nothing
        ' The steps edit the connection through the dialog, reopen it to see what it shows, cancel
        ' a second edit, test the connection and close the source window. All of them run inside
        ' the window opened by File > New Data Source.
        RunSteps(
            [Step](Function() Opened(Of frmDataSource)() IsNot Nothing AndAlso Opened(Of frmDataSource)().Visible,
                   Sub()
                       window = Opened(Of frmDataSource)()
                       Member(Of Button)(window, "btnEditConnection").PerformClick()
                   End Sub),
            [Step](AddressOf DialogOpen, Sub() AnswerDialog("Postgre", Postgres, "OK")),
            [Step](Function() Not DialogOpen() AndAlso window.txtConnectionString.Text = Postgres, Sub() Member(Of Button)(window, "btnEditConnection").PerformClick()),
            [Step](AddressOf DialogOpen,
                   Sub()
                       reopened = DialogShows()
                       AnswerDialog("MySQL", MariaDb, "Cancel")
                   End Sub),
            [Step](Function() Not DialogOpen(),
                   Sub()
                       afterCancel = window.txtType.Text & "|" & window.txtServerName.Text & "|" & window.txtDatabase.Text & "|" & window.txtConnectionString.Text
                       ' This really connects to the PostgreSQL server in Postgres, so the success
                       ' message expected below needs that server running.
                       Member(Of Button)(window, "btnTestConnection").PerformClick()
                   End Sub),
            [Step](Function() MessageBoxOpen() IsNot Nothing,
                   Sub()
                       answer = MessageBoxText(MessageBoxOpen())
                       ' The box is dismissed with its first button so that the next step, which
                       ' waits for no box to be open, can go on.
                       AllControls(MessageBoxOpen()).OfType(Of Button)().First().PerformClick()
                   End Sub),
            [Step](Function() MessageBoxOpen() Is Nothing, Sub() window.cmdCancel.PerformClick()))

        ' The asserts depend on this click returning only after the last step has pressed
        ' cmdCancel on the source window.
        Member(Of ToolStripItem)(Main, "FileNewDataSourceMenu").PerformClick()

        ' The dialog opened again on the source's type and string; Cancel kept them.
        Assert.Equal("Postgre|" & Postgres, reopened)
        Assert.Equal("Postgre|127.0.0.1|mirovan|" & Postgres, afterCancel)
        Assert.Equal("Test Connection: Test Connection Succeeded", answer)
    End Sub

    <Fact>
    Public Sub ToolsConnectShowsServerAndDatabaseAndReopensOnTheConnection()
        Dim second As String = Nothing
        ' This step is queued before the click, because the click opens the dialog it answers.
        RunSteps([Step](AddressOf DialogOpen, Sub() AnswerDialog("MySQL", MariaDb, "OK")))
        Member(Of ToolStripItem)(Main, "ToolsConnectMenu").PerformClick()
        ' The status label joins the server and the database with one space.
        Assert.Equal("127.0.0.1 mirovan", Member(Of ToolStripItem)(Main, "QuerySourceStatusLabel").Text)

        RunSteps(
            [Step](AddressOf DialogOpen,
                   Sub()
                       second = DialogShows()
                       ' With Nothing for both values, OK confirms the connection exactly as the
                       ' dialog reopened it.
                       AnswerDialog(Nothing, Nothing, "OK")
                   End Sub))
        Member(Of ToolStripItem)(Main, "ToolsConnectMenu").PerformClick()

        Assert.Equal("MySQL|" & MariaDb, second)
        Assert.Equal("127.0.0.1 mirovan", Member(Of ToolStripItem)(Main, "QuerySourceStatusLabel").Text)
    End Sub

    ''' <summary>
    ''' A database source's server, database, user and password come from its keys, a file source's
    ''' folder and file from its path; an empty string names none.
    ''' </summary>
    <Theory>
    <InlineData(MIROVAN.DataConnect.Core.DataSourceTypes.Postgre, Postgres, "127.0.0.1|mirovan|mirovan|mirovan")>
    <InlineData(MIROVAN.DataConnect.Core.DataSourceTypes.MySQL, "Server=db1;Database=sales;Uid=ann;Pwd=pw1", "db1|sales|ann|pw1")>
    <InlineData(MIROVAN.DataConnect.Core.DataSourceTypes.CSV, "/data/in/people.csv", "/data/in|people.csv||")>
    <InlineData(MIROVAN.DataConnect.Core.DataSourceTypes.CSV, "", "|||")>
    Public Sub DialogHandsBackWhatTheConnectionStringNames(ByVal type As MIROVAN.DataConnect.Core.DataSourceTypes, ByVal connection As String, ByVal expected As String)
        ' The dialog reads its values from a form wrapped around a connection of the given type.
        ' For a CSV path such as "/data/in/people.csv", the folder and file are split apart and
        ' user and password stay empty. For an empty string, all four values are empty, giving
        ' "|||".
        Dim chosen As New MIROVAN.DataConnect.Core.DataConnectionBase(type) With {.ConnectionString = connection}
        Using form As New MIROVAN.DataConnect.DataConnectionForm(chosen)
            Dim dialog As New MIROVAN.DataConnect.DataConnectDialog()
            dialog.PopulateData(form)
            Assert.Equal(expected, dialog.ServerName & "|" & dialog.Database & "|" & dialog.UserID & "|" & dialog.Password)
        End Using
    End Sub

    <Fact>
    Public Sub FirebirdSourceTestFailsWithTheReasonItCannotConnect()
        Dim shown As String = Nothing
        ' The control is put on a shown host form so that it is created as it would be on screen.
        Using host As New Form(), server As New DataSourceUI.ServerConnectionSource()
            host.Controls.Add(server)
            host.Show()
            server.ConnectionString = "Host=127.0.0.1;Port=3050;Database=sales;User=SYSDBA;Password=pw"
            Dim valid As Boolean = True
            ' The step is queued before IsValid is read, because reading it shows the test result
            ' box, and the step records and closes that box.
            RunSteps([Step](Function() MessageBoxOpen() IsNot Nothing,
                            Sub()
                                shown = MessageBoxText(MessageBoxOpen())
                                MessageBoxOpen().Close()
                            End Sub))
            valid = server.IsValid
            Assert.False(valid)
        End Using
        ' No Firebird provider is registered here: the test says so rather than succeeding.
        Assert.StartsWith("Test Connection: Test Connection Failed" & Environment.NewLine, shown)
        ' Allowing up to two characters for the newline, this requires a non-empty reason after
        ' it.
        Assert.True(shown.Length > "Test Connection: Test Connection Failed".Length + 2)
    End Sub

    <Fact>
    Public Sub LicenceButtonOpensTheLicenceRequestAndTheLicenceStaysRefused()
        Dim request As String = Nothing
        Dim about As LicenseDialog.LicenseForm = Nothing
        ' The request window opens from the licence form's button. The step records its text and
        ' closes it, so the click at cmdLicense returns.
        RunSteps(
            [Step](Function() Opened(Of MIROVAN.UtilityLibrary.frmLicenseRequest)() IsNot Nothing,
                   Sub()
                       request = Opened(Of MIROVAN.UtilityLibrary.frmLicenseRequest)().txtRequest.Text
                       Opened(Of MIROVAN.UtilityLibrary.frmLicenseRequest)().Close()
                   End Sub))
        Member(Of ToolStripItem)(Main, "HelpLicenseInfoMenu").PerformClick()
        ' The licence form is looked up right after the menu click, so the click must leave it
        ' open and return.
        about = Opened(Of LicenseDialog.LicenseForm)()
        about.cmdLicense.PerformClick()

        Assert.Contains("Machine: " & Environment.MachineName, request)
        Assert.Equal("Not licensed", about.txtLicenseType.Text)
    End Sub

    <Fact>
    Public Sub XPathBarRootGoesToTheRootNode()
        Dim document As New System.Xml.XmlDocument()
        ' There are two order elements, and only the second has an item, so the XPath below
        ' selects a node deeper than the root.
        document.LoadXml("<orders><order><qty>1</qty></order><order><item>Ink</item></order></orders>")
        Using tree As New MIROVAN.EnhControls.XMLTreeView(), bar As New MIROVAN.EnhControls.XPathNavBar()
            tree.XmlDocument = document
            bar.XmlDocument = document
            bar.XmlTreeView = tree
            bar.ExecuteXPath("/orders/order[2]/item")

            Dim root As Label = AllControls(bar).OfType(Of Label)().Single(Function(l) l.Name = "lblRoot")
            ' Label has no PerformClick, so its protected OnClick is called by reflection to raise
            ' Click as a user click would.
            root.GetType().GetMethod("OnClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(root, {EventArgs.Empty})

            ' The root node is the tree's first top-level node, whose text is the document
            ' element's name, "orders".
            Assert.Same(tree.Nodes(0), tree.SelectedNode)
            Assert.Equal("orders", tree.SelectedNode.Text)
        End Using
    End Sub

End Class
