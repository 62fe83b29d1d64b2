Imports System.IO
Imports System.Windows.Forms
Imports MIROVAN.DataAssetDesigner
Imports MIROVAN.DataBackup
Imports MIROVAN.DataEngine.Core
Imports MIROVAN.DataReportDesigner

''' <summary>
''' The password folder window's name, notes and Cancel; the build log's entry numbers;
''' the backup list's rows; the encrypter's status.
''' </summary>
Public Class FolderLogBackupTests
    Inherits LicensedTest
    Implements IDisposable

    ''' <summary>
    ''' Connection string for the server's default database; the backup test creates its own
    ''' database through it and then swaps the Database part to reach that one.
    ''' </summary>
    Private Const PostgreConnection As String = "Host=127.0.0.1;Port=5432;Username=mirovan;Password=mirovan;Database=mirovan"

    ''' <summary>
    ''' Each test instance gets its own temporary directory, named with a new GUID in the 32-digit
    ''' "N" form, so runs do not share files.
    ''' </summary>
    Private ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), "folderlogbackup-" & Guid.NewGuid().ToString("N"))

    ''' <summary>
    ''' Created up front because the backup test writes its package under this directory.
    ''' </summary>
    Public Sub New()
        Directory.CreateDirectory(Folder)
    End Sub

    ''' <summary>
    ''' The test's open forms are closed first, then the temporary directory is deleted recursively
    ''' with everything the tests wrote.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        CloseOpenForms()
        Directory.Delete(Folder, True)
    End Sub

    ''' <summary>
    ''' New Folder: an emptied name is refused, the notes typed are the folder's; the tree's Edit
    ''' shows them, and Cancel with no edit closes without the unsaved-changes question.
    ''' </summary>
    <Fact>
    Public Sub PasswordFolder_RefusesAnEmptiedNameKeepsNotesAndCancelsQuietly()
        Dim manager As New PasswordManagementForm
        manager.Show()
        Dim refused As Boolean = False
        ' The handler is registered before the New Folder click so it is in place when the folder
        ' window shows; it makes both the refused attempt and the accepted one in that same
        ' window.
        Answer(Function(f) TypeOf f Is PasswordFolderForm AndAlso f.Visible,
               Sub(window)
                   Dim folderWindow = DirectCast(window, PasswordFolderForm)
                   ' Typing and then clearing gives an emptied name rather than a box that was
                   ' never touched.
                   folderWindow.txtName.Text = "x"
                   folderWindow.txtName.Text = ""
                   ' OK is queued for the refusal message ahead of the click that raises it.
                   AnswerMessageBox("OK")
                   folderWindow.cmdOK.PerformClick()
                   ' DialogResult staying None means the OK click did not close the window.
                   refused = folderWindow.DialogResult = DialogResult.None
                   folderWindow.txtName.Text = "Travel"
                   folderWindow.txtNotes.Text = "passport in the drawer"
                   folderWindow.cmdOK.PerformClick()
               End Sub)
        Click(manager, "NewFolderToolStripButton")
        Assert.True(refused)
        ' The new folder must be the tree's only top-level node, with the folder object in its
        ' Tag; Single fails the test if there are none or several.
        Dim folder = DirectCast(manager.trvExplorer.Nodes.Cast(Of TreeNode)().Single().Tag, MIROVAN.PasswordVault.DataPasswordFolder)
        Assert.Equal({"Travel", "passport in the drawer"}, {folder.Name, folder.Notes})

        ' shown catches the notes the Edit window displays; asked records whether any message box
        ' came up before that window was disposed.
        Dim shown As String = Nothing, asked As Boolean = False
        Answer(Function(f) TypeOf f Is PasswordFolderForm AndAlso f.Visible,
               Sub(window)
                   shown = DirectCast(window, PasswordFolderForm).txtNotes.Text
                   ' A question would show while the window still stands; none is expected.
                   Answer(Function(f) f.GetType().Name.Contains("MessageBox") AndAlso Not window.IsDisposed,
                          Sub(box)
                              asked = True
                              ' Replace drops the mnemonic ampersand so "&No" matches; answering
                              ' No lets the test carry on if the question does show, and asked
                              ' still fails the assertion.
                              AllControls(box).OfType(Of Button)().First(Function(b) b.Text.Replace("&", "") = "No").PerformClick()
                          End Sub)
                   DirectCast(window, PasswordFolderForm).cmdCancel.PerformClick()
               End Sub)
        Click(manager, "TreeEditContextMenuItem")
        Assert.Equal("passport in the drawer", shown)
        Assert.False(asked)
    End Sub

    ''' <summary>
    ''' New Folder: Cancel after typing a name asks about the unsaved changes; Yes keeps the folder
    ''' as OK does.
    ''' </summary>
    <Fact>
    Public Sub PasswordFolder_CancelAnsweredYesKeepsTheTypedFolder()
        Dim manager As New PasswordManagementForm
        manager.Show()
        Answer(Function(f) TypeOf f Is PasswordFolderForm AndAlso f.Visible,
               Sub(window)
                   Dim folderWindow = DirectCast(window, PasswordFolderForm)
                   folderWindow.txtName.Text = "Travel"
                   ' Yes is queued for the unsaved-changes question that the Cancel click below
                   ' raises.
                   AnswerMessageBox("Yes")
                   ' A window still open after the answer is closed with No, so the test ends.
                   Dim check As New Timer With {.Interval = 2000}
                   AddHandler check.Tick,
                       Sub()
                           check.Stop()
                           ' The timer fires once; if the window already closed after Yes, it does
                           ' nothing.
                           If folderWindow.IsDisposed OrElse Not folderWindow.Visible Then Return
                           AnswerMessageBox("No")
                           folderWindow.cmdCancel.PerformClick()
                       End Sub
                   check.Start()
                   ' Cancel is clicked after the timer starts, so the fallback is armed while the
                   ' question is showing.
                   folderWindow.cmdCancel.PerformClick()
               End Sub)
        Click(manager, "NewFolderToolStripButton")
        ' Exactly one top-level node named Travel shows the folder was kept, and kept once.
        Assert.Equal({"Travel"}, manager.trvExplorer.Nodes.Cast(Of TreeNode)().Select(Function(n) n.Text).ToArray())
    End Sub

    ''' <summary>
    ''' Build > Show Build Log lists each entry under the number the build log gives it, and its
    ''' details show that number.
    ''' </summary>
    <Fact>
    Public Sub BuildLog_ShowsEachEntrysNumber()
        MIROVAN.DataReportDesigner.AppUI.ShowReportDesigner()
        Dim designer = MIROVAN.DataReportDesigner.AppUI.ReportDesigner
        ' The report holds a paragraph and a data table whose TableName is drd_absent; building it
        ' must produce the four log entries checked below.
        designer.NewFile("<Reporting><Report><Name>R</Name></Report><ReportSections><ReportSection><Name>S</Name><ReportItems><ReportParagraph><Content>One</Content></ReportParagraph><ReportDataTable><Name>T</Name><TableName>drd_absent</TableName></ReportDataTable></ReportItems></ReportSection></ReportSections></Reporting>")
        designer.mnuBuildRun.PerformClick()
        designer.ShowBuildLogToolStripMenuItem.PerformClick()
        ' Last takes the most recently opened build log window if more than one is open.
        Dim log As ReportBuildLogForm = Application.OpenForms.OfType(Of ReportBuildLogForm)().Last()
        ' Each log key starts with the entry number and a space, so splitting on the space and
        ' taking part 0 yields it; a key beginning "00003 " gives "00003".
        Dim keys = log.Report.Log.Keys.Select(Function(k) k.Split(" "c)(0)).ToArray()
        Assert.Equal({"00001", "00002", "00003", "00004"}, keys)
        ' The list view's second column, SubItems(1), must show the same numbers in the same
        ' order.
        Assert.Equal(keys, log.lsvBuildLog.Items.Cast(Of ListViewItem)().Select(Function(i) i.SubItems(1).Text).ToArray())
        ' Index 2 is the third entry, so its details must show 00003.
        log.lsvBuildLog.Items(2).Selected = True
        log.DetailsToolStripMenuItem.PerformClick()
        Assert.Equal("00003", log.rptInfoForm.txtNumber.Text)
    End Sub

    ''' <summary>
    ''' After a backup, File > Open of its package lists each table's rows.
    ''' </summary>
    <Fact>
    Public Sub Backup_OpenedPackageListsEachTablesRows()
        ' The database name is "backuplist_" plus the first eight hex digits of a new GUID, so
        ' each run works on its own database.
        Dim name As String = "backuplist_" & Guid.NewGuid().ToString("N").Substring(0, 8)
        Dim server As New DataAccessLayer(DataSourceTypes.Postgre, PostgreConnection)
        server.ExecuteNonQuery("CREATE DATABASE " & name)
        ' The server-level connection only creates the database and is closed before the new
        ' database is opened.
        server.Close()
        ' Pooling=false stops pooled connections to the new database from staying open, since
        ' PostgreSQL refuses DROP DATABASE while sessions are connected to it.
        Dim connection As String = PostgreConnection.Replace("Database=mirovan", "Database=" & name) & ";Pooling=false"
        Try
            Dim dal As New DataAccessLayer(DataSourceTypes.Postgre, connection)
            ' crew gets three rows and ships two, the counts the opened package must list.
            dal.ExecuteNonQuery("CREATE TABLE crew (name VARCHAR(20)); INSERT INTO crew VALUES ('Ada'), ('Bo'), ('Cy')")
            dal.ExecuteNonQuery("CREATE TABLE ships (name VARCHAR(20)); INSERT INTO ships VALUES ('Nordvik'), ('Westby')")
            dal.Close()
            Dim form As New DataSourceBackupForm With {.DataSourceConnection = New MIROVAN.DataAssetEngine.DataSourceConnection(DataSourceTypes.Postgre, connection)}
            form.Show()
            form.txtBackupLocation.Text = Path.Combine(Folder, "backup")
            Click(form, "btnExecute")
            ' Messages are pumped while IsExecuting is True so the backup can finish; the loop
            ' stops after 60 seconds so a stuck run cannot hang the test.
            Dim until As DateTime = DateTime.Now.AddSeconds(60)
            While form.IsExecuting AndAlso DateTime.Now < until
                Application.DoEvents()
            End While
            ' The package sits in the backup location under BackupPackage.PackageFileName; its
            ' path is queued for the file dialog before File > Open asks for it.
            AnswerFileDialog(Path.Combine(Folder, "backup", BackupPackage.PackageFileName))
            Click(form, "mnuFileOpen")
            ' Each row reads as the item text plus its third column, SubItems(2), for example
            ' "crew 3".
            Dim rows = Member(Of MIROVAN.EnhControls.EnhListView)(form, "lsvItems").Items.Cast(Of ListViewItem)().Select(Function(i) i.Text & " " & i.SubItems(2).Text)
            Assert.Equal({"crew 3", "ships 2"}, rows.ToArray())
            form.Close()
        Finally
            ' The DROP runs in Finally through a fresh server connection, so the database is
            ' removed even when an assertion fails.
            server = New DataAccessLayer(DataSourceTypes.Postgre, PostgreConnection)
            server.ExecuteNonQuery("DROP DATABASE " & name)
            server.Close()
        End Try
    End Sub

    ''' <summary>
    ''' The encrypter's Encrypt Data says on its status bar that the data is encrypted.
    ''' </summary>
    <Fact>
    Public Sub Encrypter_StatusBarSaysDataEncrypted()
        MIROVAN.IndigoDQM.AppUI.ShowEncryptionTool("h2 secret: Kai 7")
        ' Single requires exactly one encrypter window to be open after the call.
        Dim encrypter = Application.OpenForms.OfType(Of MIROVAN.DataEncryptTool.EncrypterForm)().Single()
        Click(encrypter, "DataEncryptToolStripMenu")
        ' StateStatusLabel is read through Member as a ToolStripItem, and its text must be exactly
        ' "Data encrypted".
        Assert.Equal("Data encrypted", Member(Of ToolStripItem)(encrypter, "StateStatusLabel").Text)
    End Sub

End Class
