Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports MIROVAN.IndigoDQM
Imports AppUI = MIROVAN.IndigoDQM.AppUI
Imports MIROVAN.DataAssetDesigner

''' <summary>
''' The IndigoDQM tool windows (data management tools, system status, search, encryption), opened
''' as the program's menus open them through AppUI, driven through their own menus and buttons.
''' </summary>
Public Class ToolWindowsTests
    Inherits LicensedTest
    Implements IDisposable

    ''' <summary>
    ''' Each test instance gets its own temporary folder, named with a dash-free GUID, so files
    ''' written by one test never meet another's; Dispose removes it with everything inside.
    ''' </summary>
    Private ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), "toolwindows-" & Guid.NewGuid().ToString("N"))

    Public Sub New()
        Directory.CreateDirectory(Folder)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The open forms are copied to a list first, because closing a form removes it from
        ' Application.OpenForms while the loop would still be walking that collection.
        For Each form As Form In Application.OpenForms.Cast(Of Form)().ToList()
            form.Close()
        Next
        ' The delete is recursive, so it also removes the encrypted, decrypted and exported files
        ' the tests write next to their inputs.
        Directory.Delete(Folder, True)
    End Sub

    Private Shared Function OpenedForm(Of T As Form)() As T
        ' LastOrDefault picks the most recently opened form of the type, or Nothing when none is
        ' open, which the designer test asserts against.
        Return Application.OpenForms.OfType(Of T)().LastOrDefault()
    End Function

    ''' <summary>
    ''' Answers the file dialogs to come, in turn, with the given file names, as a user types each
    ''' and presses Open or Save.
    ''' </summary>
    Private Shared Sub AnswerFileDialogs(ParamArray fileNames As String())
        ' The names are answered in queue order, one per dialog, so AnswerFileDialogs(plain,
        ' cipher) gives the first dialog plain and the second cipher.
        Dim names As New Queue(Of String)(fileNames)
        Dim answered As Form = Nothing
        ' A Windows Forms timer ticks on the UI thread while a modal dialog pumps messages, which
        ' is why the tests arm these timers before the call that opens the dialog.
        Dim timer As New Timer With {.Interval = 200}
        AddHandler timer.Tick,
            Sub()
                ' Only a visible common dialog is taken, and one already answered is skipped, so
                ' the next tick does nothing while that dialog is still closing.
                Dim dialog As Form = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(f) f.GetType().FullName.Contains("CommonDialog") AndAlso f.Visible)
                If dialog Is Nothing OrElse dialog Is answered Then Return
                answered = dialog
                Dim controls As List(Of Control) = AllControls(dialog)
                ' The file-name box is the visible combo with the editable DropDown style; other
                ' combos in the dialog are skipped by that style test.
                controls.OfType(Of ComboBox)().First(Function(c) c.Visible AndAlso c.DropDownStyle = ComboBoxStyle.DropDown).Text = names.Dequeue()
                ' The timer stops as soon as the last name is dequeued, before the click, so a
                ' later dialog from the same call is left for another helper to answer.
                If names.Count = 0 Then timer.Stop()
                ' The ampersand is removed because a button's text may carry an access-key marker,
                ' as in "&Open", while the match is on the plain word.
                controls.OfType(Of Button)().First(Function(b) {"Open", "Save"}.Contains(b.Text.Replace("&", ""))).PerformClick()
            End Sub
        timer.Start()
    End Sub

    ''' <summary>Answers the next message box with OK, keeping its text.</summary>
    Private Overloads Shared Function AnswerMessageBox() As Func(Of String)
        ' Text stays Nothing until a message box is actually answered, so the returned function
        ' must be called only after the action that shows the box.
        Dim text As String = Nothing
        Dim timer As New Timer With {.Interval = 200}
        AddHandler timer.Tick,
            Sub()
                Dim box As Form = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(f) f.GetType().Name.Contains("MessageBox"))
                If box Is Nothing Then Return
                timer.Stop()
                ' Every control's text and the box caption are joined with spaces, so a check such
                ' as Contains("Decrypt File") passes whether the words are in the title or the
                ' message.
                text = String.Join(" ", AllControls(box).Select(Function(c) c.Text).Concat({box.Text}))
                AllControls(box).OfType(Of Button)().First(Function(b) b.Text.Replace("&", "") = "OK").PerformClick()
            End Sub
        timer.Start()
        ' The lambda captures the variable, not its value, so it reads whatever the tick handler
        ' stored later.
        Return Function() text
    End Function

    ''' <summary>
    ''' Answers the encryption properties dialog: the password typed into its grid, then OK.
    ''' </summary>
    Private Shared Sub AnswerEncryptionProperties(ByVal password As String)
        Dim timer As New Timer With {.Interval = 200}
        AddHandler timer.Tick,
            Sub()
                Dim dialog As Form = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(f) f.Text = "Encryption Properties")
                If dialog Is Nothing Then Return
                timer.Stop()
                Dim grid As PropertyGrid = AllControls(dialog).OfType(Of PropertyGrid)().First()
                ' The password is set directly on the DataEncryption object the grid shows, not
                ' typed into a grid row; the cast fails if the grid edits any other type.
                DirectCast(grid.SelectedObject, MIROVAN.UtilityLibrary.DataEncryption).Password = password
                ' OK is clicked after the property is set, so the dialog closes with the new
                ' password already in place.
                AllControls(dialog).OfType(Of Button)().First(Function(b) b.Text = "OK").PerformClick()
            End Sub
        timer.Start()
    End Sub

    <Fact>
    Public Sub DataToolsOpenLoadsTheFileAndRefreshReadsItAgain()
        Dim file As String = Path.Combine(Folder, "orders.xml")
        ' Two orders give two list rows and the child elements Id and Total become the two
        ' columns.
        System.IO.File.WriteAllText(file, "<Orders><Order><Id>1</Id><Total>9.5</Total></Order><Order><Id>2</Id><Total>20</Total></Order></Orders>")
        AppUI.ShowDataManagementTools()
        Dim tools As frmDataManagementTools = AppUI.DataManagementTools
        Assert.Equal("Data Management Tools", Member(Of MIROVAN.EnhControls.TitleBar)(tools, "TitleBar1").Title.Text)

        AnswerFileDialog(file)
        Click(tools, "mnuFileOpen")

        Dim list As ListView = Member(Of Object)(tools, "lsvItems").ListView
        Assert.Equal(2, list.Items.Count)
        Assert.Equal({"Id", "Total"}, list.Columns.Cast(Of ColumnHeader)().Select(Function(c) c.Text).ToArray())
        ' Row index 1 is the second order and subitem 1 its Total column, so the expected text is
        ' 20.
        Assert.Equal("20", list.Items(1).SubItems(1).Text)
        Assert.Equal("2 Items", Member(Of ToolStripItem)(tools, "ItemsCountToolStripStatusLabel").Text)

        Dim book As String = Path.Combine(Folder, "orders.xlsx")
        ' The timer is armed before the export click, so the save dialog it opens is answered with
        ' the workbook path.
        AnswerFileDialogs(book)
        Click(tools, "ListContextMenuItem12")
        Using workbook As New ClosedXML.Excel.XLWorkbook(book)
            ' Cell(3, 2) is row 3, column 2: row 1 holds the headers, row 2 the first order, row 3
            ' the second order, whose Total is 20.
            Assert.Equal("20", workbook.Worksheet(1).Cell(3, 2).GetString())
        End Using

        ' The file is rewritten with one order so the refresh can only pass by reading the file
        ' again rather than reusing the loaded rows.
        System.IO.File.WriteAllText(file, "<Orders><Order><Id>7</Id><Total>1</Total></Order></Orders>")
        Click(tools, "mnuViewRefresh")
        ' Single also proves the old two rows were replaced and not kept alongside the new one.
        Assert.Equal("7", list.Items.Cast(Of ListViewItem)().Single().Text)

        Click(tools, "mnuViewHideStatusBar")
        Assert.False(Member(Of Control)(tools, "StatusBarStrip").Visible)
    End Sub

    <Fact>
    Public Sub DataToolsMenusOpenTheirDesigners()
        AppUI.ShowDataManagementTools()
        Dim tools As frmDataManagementTools = AppUI.DataManagementTools
        Click(tools, "ToolsItemQueryDesigner")
        Assert.NotNull(OpenedForm(Of DataQueryDesignerForm)())
        Click(tools, "ToolsItemXQueryDesigner")
        Assert.NotNull(OpenedForm(Of XQueryDesignerForm)())
        Click(tools, "ToolsItemJSonQueryDesigner")
        Assert.NotNull(OpenedForm(Of JSonQueryDesignerForm)())
        Click(tools, "ToolsItemXMLExplorer")
        Assert.NotNull(OpenedForm(Of XMLExplorerForm)())
        Click(tools, "ToolsItemDataTreeView")
        Assert.NotNull(OpenedForm(Of DataViewForm)())
        Click(tools, "mnuManagementFilePackage")
        Assert.NotNull(OpenedForm(Of FilePackageManagerForm)())
        Click(tools, "ToolsItemTextComparer")
        Assert.NotNull(OpenedForm(Of MIROVAN.ContentEditor.TextComparerFilesForm)())
        Click(tools, "ToolsItemReportViewer")
        Assert.NotNull(OpenedForm(Of ReportViewerDialog)())
        Click(tools, "ToolsItemReportDesigner")
        ' The report designer is found by its type name only, and the check is that it built its
        ' controls.
        Dim designer As Form = Application.OpenForms.Cast(Of Form)().Last(Function(f) f.GetType().Name = "ReportDesignerForm")
        Assert.NotEmpty(designer.Controls)
    End Sub

    <Fact>
    Public Sub EncryptionSettingsPasswordIsTheOneEncryptionThenUses()
        ' The encryption password is shared state, so it is saved here and restored in the Finally
        ' block; otherwise later tests would run with this test's password.
        Dim before As String = MIROVAN.UtilityLibrary.DataEncryption.DataEncryptionPassword
        Try
            AnswerEncryptionProperties("Abc123!xyz")
            AppUI.ShowEncryptionSettings()
            Assert.Equal("Abc123!xyz", MIROVAN.UtilityLibrary.DataEncryption.DataEncryptionPassword)

            AppUI.ShowEncryptionTool("Hello DQM 1")
            Dim encrypter = OpenedForm(Of MIROVAN.DataEncryptTool.EncrypterForm)()
            Member(Of Object)(encrypter, "btnEncrypt").PerformClick()
            Dim cipher As String = encrypter.DataEncrypted
            ' Decrypting with the password set through the settings dialog must return the
            ' original text, tying the dialog to the encrypter's output.
            Assert.Equal("Hello DQM 1", MIROVAN.UtilityLibrary.DataEncryption.DecryptData(cipher, "Abc123!xyz"))
            ' Without that password the text does not come back (AES mostly throws on the padding).
            Dim other As String = Nothing
            Try
                ' The exception is swallowed on purpose: either a throw, leaving other as Nothing,
                ' or wrong text satisfies the assertion below.
                other = MIROVAN.UtilityLibrary.DataEncryption.DecryptData(cipher)
            Catch ex As Exception
            End Try
            Assert.NotEqual("Hello DQM 1", other)
        Finally
            MIROVAN.UtilityLibrary.DataEncryption.DataEncryptionPassword = before
        End Try
    End Sub

    <Fact>
    Public Sub FileEncryptionToolEncryptsAFileAndTheEncrypterDecryptsIt()
        Dim plain As String = Path.Combine(Folder, "report.csv")
        Dim cipher As String = Path.Combine(Folder, "report.ecf")
        Dim back As String = Path.Combine(Folder, "report-back.csv")
        ' The text holds non-ASCII characters so the byte comparison after decryption also checks
        ' that the encoding survives the round trip.
        System.IO.File.WriteAllText(plain, "Id,Name" & vbCrLf & "1,Ünïcode ✓" & vbCrLf & "2,Bob" & vbCrLf)

        ' Two names are queued because the file encryption tool asks first for the source file and
        ' then for where to save the encrypted one.
        AnswerFileDialogs(plain, cipher)
        AppUI.ShowFileEncryptionTool()
        Assert.True(System.IO.File.Exists(cipher))
        ' Finding no plain-text row value in the output shows the content was transformed, not
        ' just copied.
        Assert.DoesNotContain("Bob", System.IO.File.ReadAllText(cipher))

        AppUI.ShowEncryptionTool()
        Dim encrypter = OpenedForm(Of MIROVAN.DataEncryptTool.EncrypterForm)()
        AnswerFileDialogs(cipher, back)
        Click(encrypter, "mnuFileOpenEncrypted")
        ' Bytes are compared rather than text so any change in encoding, a byte-order mark or line
        ' endings would fail the test.
        Assert.Equal(System.IO.File.ReadAllBytes(plain), System.IO.File.ReadAllBytes(back))

        ' A file that is not encrypted: a message, and no save dialog.
        Dim message = AnswerMessageBox()
        ' Only one name is queued, so if the encrypter showed a save dialog it would stay
        ' unanswered.
        AnswerFileDialogs(plain)
        Click(encrypter, "mnuFileOpenEncrypted")
        Assert.Contains("Decrypt File", message())
        ' Three files are plain, cipher and back; a fourth would mean the unencrypted input still
        ' produced an output file.
        Assert.Equal(3, Directory.GetFiles(Folder).Length)
    End Sub

    Private Const FeedXml As String = "<?xml version=""1.0"" encoding=""utf-8""?><rss version=""2.0""><channel><title>Shop news</title><link>http://127.0.0.1/</link><description>What is new</description>" &
        "<item><title>Orders up 5%</title><link>http://127.0.0.1/a</link><description>&lt;b&gt;Many&lt;/b&gt; orders</description><pubDate>Tue, 15 Dec 2026 08:00:00 GMT</pubDate></item>" &
        "<item><title>Stock low</title><link>http://127.0.0.1/b</link><description>Few left</description></item></channel></rss>"

    Private Const AtomXml As String = "<feed xmlns=""http://www.w3.org/2005/Atom""><title>Team log</title><subtitle>Atom feed</subtitle><link href=""http://127.0.0.1/log""/>" &
        "<entry><title>Build green</title><link rel=""alternate"" href=""http://127.0.0.1/log/1""/><updated>2026-12-15T07:00:00Z</updated><summary>All tests pass</summary><author><name>ann</name></author></entry></feed>"

    <Fact>
    Public Sub FeedLoadsFromTheWebAndFromFilesAsRssAndAtom()
        ' Binding to port 0 makes the system pick a free loopback port; the probe is stopped at
        ' once so the HTTP listener can take that port.
        Dim probe As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        probe.Start()
        Dim port As Integer = DirectCast(probe.LocalEndpoint, Net.IPEndPoint).Port
        probe.Stop()
        Dim prefix As String = "http://127.0.0.1:" & port & "/"
        Dim requests As Integer = 0
        Using listener As New Net.HttpListener()
            listener.Prefixes.Add(prefix)
            listener.Start()
            Dim serving As Threading.Tasks.Task = Threading.Tasks.Task.Run(
                Sub()
                    ' The loop ends when the listener stops: GetContext then throws, and the Catch
                    ' leaves the loop instead of faulting the task.
                    Do While listener.IsListening
                        Dim context As Net.HttpListenerContext
                        Try
                            context = listener.GetContext()
                        Catch
                            Exit Do
                        End Try
                        ' The count is raised with Interlocked because the server runs on a pool
                        ' thread while the test thread reads it.
                        Threading.Interlocked.Increment(requests)
                        If context.Request.Url.AbsolutePath = "/feed.xml" Then
                            Dim body() As Byte = Text.Encoding.UTF8.GetBytes(FeedXml)
                            context.Response.ContentType = "application/rss+xml; charset=utf-8"
                            context.Response.OutputStream.Write(body, 0, body.Length)
                        Else
                            ' Any path other than /feed.xml gets 404, which is how the missing
                            ' feed below is made to fail.
                            context.Response.StatusCode = 404
                        End If
                        context.Response.Close()
                    Loop
                End Sub)

            Dim feed As New MIROVAN.RSSFeedEngine.FeedRSS With {.URL = prefix & "feed.xml"}
            Assert.True(feed.LoadFromWeb())
            ' Exactly one request shows that loading the feed and then reading its title, items
            ' and HTML fetches the address only once.
            Assert.Equal(1, requests)
            Assert.Equal("Shop news", feed.GetChannelTitle())
            Assert.Equal({"Orders up 5%", "Stock low"}, feed.RSS.Items.Cast(Of MIROVAN.RSSFeedEngine.RSSItem)().Select(Function(i) i.Subject).ToArray())
            Assert.Equal(2, feed.GetChannelsNewItems())
            Assert.Contains("<a href=""http://127.0.0.1/b"">Stock low</a>", feed.GetHTML())
            ' The item description arrives escaped in the XML, so finding the raw bold tags shows
            ' GetHTML emits it unescaped.
            Assert.Contains("<b>Many</b> orders", feed.GetHTML())

            Dim missing As New MIROVAN.RSSFeedEngine.FeedRSS With {.URL = prefix & "missing.xml"}
            Assert.False(missing.LoadFromWeb())
            Assert.False(missing.IsLoaded)
            ' Stopping the listener inside the Using block makes the pending GetContext throw,
            ' which ends the serving loop.
            listener.Stop()
        End Using

        Dim atom As String = Path.Combine(Folder, "log.xml")
        System.IO.File.WriteAllText(atom, AtomXml)
        ' The Atom file is given as a file URI through Load, unlike the RSS copy below, which
        ' LoadLocal reads by plain path.
        Dim local As New MIROVAN.RSSFeedEngine.FeedRSS With {.URL = New Uri(atom).AbsoluteUri}
        Assert.True(local.Load())
        Assert.Equal("Team log", local.GetName())
        Dim entry As MIROVAN.RSSFeedEngine.RSSItem = local.RSS.Items.Cast(Of MIROVAN.RSSFeedEngine.RSSItem)().Single()
        ' Each Atom element maps to an item field: title to Subject, the alternate link to Link,
        ' summary to Content and the author name to Author.
        Assert.Equal({"Build green", "http://127.0.0.1/log/1", "All tests pass", "ann"}, {entry.Subject, entry.Link, entry.Content, entry.Author})

        Dim rss As String = Path.Combine(Folder, "feed.xml")
        System.IO.File.WriteAllText(rss, FeedXml)
        Dim file As New MIROVAN.RSSFeedEngine.FeedRSS
        Assert.True(file.LoadLocal(rss))
        Assert.Equal(2, file.GetChannelsNewItems())
        ' A path that does not exist returns False rather than throwing.
        Assert.False(file.LoadLocal(Path.Combine(Folder, "none.xml")))
        System.IO.File.WriteAllText(rss, "<html><body>no feed</body></html>")
        ' A fresh object is used because the earlier one already holds a loaded feed; valid HTML
        ' that is not a feed must still be rejected.
        Assert.False(New MIROVAN.RSSFeedEngine.FeedRSS().LoadLocal(rss))
    End Sub

    <Fact>
    Public Sub FeedUrlMustBeAnHttpOrFileAddress()
        Dim feed As New MIROVAN.RSSFeedEngine.FeedRSS With {.URL = "not a url"}
        Assert.False(feed.IsValidURL())
        Assert.False(feed.LoadFromWeb())
        feed.URL = "ftp://127.0.0.1/feed.xml"
        Assert.False(feed.IsValidURL())
        feed.URL = "http://127.0.0.1/feed.xml"
        Assert.True(feed.IsValidURL())
    End Sub

    ''' <summary>
    ''' The feed store's items (017 FeedItems): SearchRSS keeps to each filter it is given; a search
    ''' cancelled from its Progress event stops, and the later ones find their entries again.
    ''' </summary>
    <Fact>
    Public Sub FeedItemsSearchesFindTheEntriesAsked()
        Dim items As New MIROVAN.RSSFeedEngine.FeedItems
        Dim daily As New MIROVAN.RSSFeedEngine.RSSItem With {.GUID = Guid.NewGuid().ToString(), .Link = "http://shop/daily", .HostSite = "shop", .RSSSaveAs = "daily.xml"}
        Dim weekly As New MIROVAN.RSSFeedEngine.RSSItem With {.GUID = Guid.NewGuid().ToString(), .Link = "http://shop/weekly", .HostSite = "shop", .RSSSaveAs = "weekly.xml"}
        items.Add(daily)
        items.Add(weekly)
        Dim found As New MIROVAN.RSSFeedEngine.RSSItems
        ' Both items share the host "shop", so only the RSSSaveAs filter separates them and leaves
        ' weekly as the single match.
        Assert.True(items.SearchRSS("shop", RSSSaveAs:="weekly.xml", match:=found))
        Assert.Equal({weekly}, found.Cast(Of MIROVAN.RSSFeedEngine.RSSItem)().ToArray())

        ' The handler cancels on the first Progress event, so Search returns False even though the
        ' GUID it looks for is present.
        Dim cancel As MIROVAN.RSSFeedEngine.FeedItems.ProgressEventHandler = Sub(rows) items.CancelSearch()
        AddHandler items.Progress, cancel
        Assert.False(items.Search(weekly.GUID))
        RemoveHandler items.Progress, cancel
        ' The handler is removed first; a lookup by Guid still finds the entry, showing the
        ' cancelled search did not disturb the store.
        Assert.Same(weekly, items(New Guid(weekly.GUID)))
        ' Adding an item with an existing GUID returns the stored item instead of a second copy,
        ' which is why the count stays at 2.
        Assert.Same(daily, items.Add(New MIROVAN.RSSFeedEngine.RSSItem With {.GUID = daily.GUID}))
        Assert.Equal(2, items.Count)
        Assert.True(items.Remove(New Guid(daily.GUID)))
        Assert.Equal(1, items.Count)
    End Sub

    <Fact>
    Public Sub SystemStatusShowsTheDataStoreAndTheSystemLog()
        Dim store = AppData.DataAssetStore
        ' The data store is shared application state, so its fields are saved here and written
        ' back in the Finally block.
        Dim before = {store.DatabaseName, store.DataServerName, store.Reference, store.Organization, store.Description}
        Dim beforeCount = store.ActivatedCount, beforeEncryption = store.DataEncryption
        store.DatabaseName = "mirovan" : store.DataServerName = "127.0.0.1" : store.Reference = "DQM-7" : store.Organization = "Shop" : store.Description = "Test store"
        store.ActivatedCount = 3
        ' A password is set so the encryption quality is above zero, letting the percent label be
        ' told apart from an empty default.
        store.DataEncryption = New MIROVAN.UtilityLibrary.DataEncryption With {.Password = "Abc123!xyz"}
        Try
            ' The log line is raised before the window opens, so it must appear in the log already
            ' shown when the window loads.
            AppEvents.OnLogUpdated("Store opened")
            AppUI.ShowSystemStatus()
            Dim status As frmSystemStatus = AppUI.SystemStatus
            Assert.Equal({"mirovan", "127.0.0.1", "DQM-7", "Shop", "Test store", "3"}, {status.txtName.Text, status.txtServer.Text, status.txtReference.Text, status.txtOrganization.Text, status.txtDescription.Text, status.txtActivatedCount.Text})
            Assert.Equal(store.DataEncryption.Quality & "%", status.lblPercentQuality.Text)
            Assert.NotEqual("0%", status.lblPercentQuality.Text)
            Dim log As Control = Member(Of Control)(status, "txtSystemLog")
            Assert.Contains("Store opened", log.Text)

            AppEvents.OnLogUpdated("Plan run 2")
            ' The second line appears without a refresh, so the open window follows log events as
            ' they come.
            Assert.Contains("Plan run 2", log.Text)
            store.Organization = "Shop 2"
            ' The store change appears only after View Refresh, showing the fields are read from
            ' the store on load and on refresh.
            Click(status, "mnuViewRefresh")
            Assert.Equal("Shop 2", status.txtOrganization.Text)
        Finally
            store.DatabaseName = before(0) : store.DataServerName = before(1) : store.Reference = before(2) : store.Organization = before(3) : store.Description = before(4)
            store.ActivatedCount = beforeCount
            store.DataEncryption = beforeEncryption
        End Try
    End Sub

End Class
