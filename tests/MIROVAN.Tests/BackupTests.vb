Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports MIROVAN.DataBackup
Imports MIROVAN.DataEngine.Core
Imports MIROVAN.IndigoDQM

''' <summary>
''' Back up and restore a data source and the data store: the backup window opened from
''' IndigoDQM's menus, and the backup package it runs, on databases made for each test on the
''' PostgreSQL and MariaDB servers on loopback and on files in a temp folder.
''' </summary>
Public Class BackupTests
    Inherits LicensedTest
    Implements IDisposable

    ''' <summary>
    ''' CreateDatabase swaps the "Database=mirovan" part of these strings for a new database's name,
    ''' so that text must stay exactly as written.
    ''' </summary>
    Private Const PostgreConnection As String = "Host=127.0.0.1;Port=5432;Username=mirovan;Password=mirovan;Database=mirovan"
    Private Const MariaDBConnection As String = "Server=127.0.0.1;Port=3306;Uid=mirovan;Pwd=mirovan;Database=mirovan"

    ''' <summary>
    ''' xUnit makes a new instance for each test, so each test gets its own folder, and Dispose
    ''' removes it.
    ''' </summary>
    Private ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), "backup-" & Guid.NewGuid().ToString("N"))
    ''' <summary>
    ''' Each created database is kept as (type, server connection, name), so Dispose can drop it
    ''' through the same server connection it was made on.
    ''' </summary>
    Private ReadOnly Databases As New List(Of Tuple(Of DataSourceTypes, String, String))

    Public Sub New()
        Directory.CreateDirectory(Folder)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The forms are copied to a list first, because closing one changes Application.OpenForms
        ' while it is being enumerated; they close before the databases are dropped.
        For Each form As Form In Application.OpenForms.Cast(Of Form)().ToList()
            form.Close()
        Next
        For Each database In Databases
            Dim dal As New DataAccessLayer(database.Item1, database.Item2)
            ' The drop runs on the connection to the default database, not on the test database's
            ' own connection string.
            dal.ExecuteNonQuery("DROP DATABASE " & database.Item3)
            dal.Close()
        Next
        Directory.Delete(Folder, True)
    End Sub

    ''' <summary>
    ''' A new database with two tables (orders: two rows; notes: one row), and its connection
    ''' string (no pooling, so the database can be dropped after).
    ''' </summary>
    Private Function CreateDatabase(ByVal type As DataSourceTypes, ByVal connection As String) As String
        ' Eight hex characters of a GUID give a name such as "backup_3f2a9c1d" that both servers
        ' take unquoted.
        Dim name As String = "backup_" & Guid.NewGuid().ToString("N").Substring(0, 8)
        Dim dal As New DataAccessLayer(type, connection)
        dal.ExecuteNonQuery("CREATE DATABASE " & name)
        dal.Close()
        ' Recorded right after creation, before any table is made, so a failure while filling it
        ' still leaves Dispose a database to drop.
        Databases.Add(Tuple.Create(type, connection, name))
        ' For example "...;Database=backup_3f2a9c1d;Pooling=false"; the Replace finds nothing
        ' unless the server string has exactly "Database=mirovan".
        Dim database As String = connection.Replace("Database=mirovan", "Database=" & name) & ";Pooling=false"
        dal = New DataAccessLayer(type, database)
        dal.ExecuteNonQuery("CREATE TABLE orders (id INTEGER, item VARCHAR(20), price DECIMAL(8,2))")
        ' The NULL price in row 2 lets the restore tests check that a null comes back as a null
        ' and not as zero.
        dal.ExecuteNonQuery("INSERT INTO orders VALUES (1, 'pen', 1.50), (2, 'ink', NULL)")
        dal.ExecuteNonQuery("CREATE TABLE notes (note VARCHAR(40))")
        ' The ampersand checks that a special character survives being written to the backup's
        ' files and read back.
        dal.ExecuteNonQuery("INSERT INTO notes VALUES ('a & b')")
        dal.Close()
        Return database
    End Function

    Private Shared Function Query(ByVal type As DataSourceTypes, ByVal connection As String, ByVal sql As String) As DataTable
        Dim dal As New DataAccessLayer(type, connection)
        Try
            ' Only the first table of the result is returned; the Finally closes the connection
            ' even when the query throws.
            Return dal.ExecuteDataSet(sql).Tables(0)
        Finally
            dal.Close()
        End Try
    End Function

    ''' <summary>Runs the window's messages until its backup or restore has ended.</summary>
    Private Shared Sub WaitForExecuted(ByVal form As DataSourceBackupForm)
        ' Application.DoEvents lets the window handle its messages while IsExecuting is polled, so
        ' work it hands back to its UI thread can finish; after 60 seconds the loop stops and the
        ' Assert fails the test instead of hanging.
        Dim until As DateTime = DateTime.Now.AddSeconds(60)
        While form.IsExecuting AndAlso DateTime.Now < until
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        End While
        Assert.False(form.IsExecuting)
    End Sub

    Private Shared Function ItemTexts(ByVal form As DataSourceBackupForm) As String()
        ' The list is read by its control name, giving for example {"notes", "orders"} once the
        ' tables are loaded.
        Return Member(Of MIROVAN.EnhControls.EnhListView)(form, "lsvItems").Items.Cast(Of ListViewItem)().Select(Function(i) i.Text).ToArray()
    End Function

    <Fact>
    Public Sub DataBackupDataSource_BacksTheChosenSourceUpAndRestoreOfTheWindowPutsItBack()
        Dim connection As String = CreateDatabase(DataSourceTypes.Postgre, PostgreConnection)
        ' The source sits in the store only around the menu click; the Finally removes it so later
        ' tests don't see it, while the window keeps its own reference.
        Dim source As New MIROVAN.DataAssetEngine.DataSourceConnection(DataSourceTypes.Postgre, connection) With {.DataSourceName = "shop"}
        AppUI.ShowDataAdmin()
        Dim main As frmDataAdmin = AppUI.ReportingDataView
        main.DataAssetStore.DataSources.Add(source)
        Try
            ' Refresh rebuilds the tree so the new source appears under the first root node;
            ' Single finds it because its Tag is this very object.
            Click(main, "RefreshToolStripButton")
            Dim tree As TreeView = Member(Of TreeView)(main, "DataSourcesTreeView")
            tree.SelectedNode = tree.Nodes(0).Nodes.Cast(Of TreeNode)().Single(Function(n) n.Tag Is source)
            Click(main, "DataBackupDataSourceMenu")
        Finally
            main.DataAssetStore.DataSources.Remove(source)
        End Try

        ' Single fails when the menu opened no backup window or more than one.
        Dim form As DataSourceBackupForm = Application.OpenForms.OfType(Of DataSourceBackupForm)().Single()
        Assert.Same(source, form.DataSourceConnection)
        Assert.Equal({"notes", "orders"}, ItemTexts(form))
        ' Part 4 of the split string is "Database=backup_…"; Substring(9) drops the nine
        ' characters of "Database=", leaving the bare name.
        Assert.Equal(connection.Split(";"c)(4).Substring(9), form.txtDatabase.Text)
        Assert.Equal("Postgre", form.txtType.Text)
        Assert.Equal("shop", form.txtBackupName.Text)
        ' Calculate fills in the row counts; item 1 is orders (the list reads notes, orders), and
        ' its third column shows its 2 rows.
        Click(form, "btnCalculate")
        Assert.Equal("2", Member(Of MIROVAN.EnhControls.EnhListView)(form, "lsvItems").Items(1).SubItems(2).Text)

        Dim location As String = Path.Combine(Folder, "shop")
        ' After the run, the source's BackupLocation takes this same value, as checked below.
        form.txtBackupLocation.Text = location
        Click(form, "btnExecute")
        WaitForExecuted(form)
        Assert.Contains("2 items backed up", Member(Of Control)(form, "txtMessageLog").Text)
        Assert.Contains("Backed up orders (2 rows)", Member(Of Control)(form, "txtMessageLog").Text)
        Assert.True(File.Exists(Path.Combine(location, "orders.xsd")))
        Assert.True(File.Exists(Path.Combine(location, BackupPackage.PackageFileName)))
        Assert.Equal(location, source.BackupLocation)
        Assert.Equal(Environment.UserName, form.txtLastBackupBy.Text)

        ' The backup's item list opens from File > Open, its folder becoming the location.
        form.txtBackupLocation.Text = Folder
        ' The file dialog's answer is set up before the click that opens it, because that click
        ' does not return until the dialog closes.
        AnswerFileDialog(Path.Combine(location, BackupPackage.PackageFileName))
        Click(form, "mnuFileOpen")
        Assert.Equal(location, form.txtBackupLocation.Text)
        Assert.Equal({"notes", "orders"}, ItemTexts(form))

        ' The source is damaged after the backup: orders is emptied and notes is dropped, so the
        ' restore has to refill one table and recreate the other.
        Dim dal As New DataAccessLayer(DataSourceTypes.Postgre, connection)
        dal.ExecuteNonQuery("DELETE FROM orders")
        dal.ExecuteNonQuery("DROP TABLE notes")
        dal.Close()
        ' The restore asks for confirmation, so the answer is set up before the click.
        AnswerMessageBox("Yes")
        Click(form, "ToolStripMenuRestoreDataSource")
        WaitForExecuted(form)
        Assert.Contains("2 items restored", Member(Of Control)(form, "txtMessageLog").Text)
        Assert.Equal(5, Member(Of MIROVAN.EnhControls.EnhListView)(form, "lsvItems").Columns.Count)
        Dim orders As DataTable = Query(DataSourceTypes.Postgre, connection, "SELECT id, item, price FROM orders ORDER BY id")
        Assert.Equal({"pen", "ink"}, orders.Rows.Cast(Of DataRow)().Select(Function(r) r("item").ToString()).ToArray())
        Assert.Equal(1.5D, Convert.ToDecimal(orders.Rows(0)("price")))
        ' Row 2's missing price came back as DBNull, not as zero.
        Assert.Equal(DBNull.Value, orders.Rows(1)("price"))
        ' The dropped notes table exists again with its text intact.
        Assert.Equal("a & b", Query(DataSourceTypes.Postgre, connection, "SELECT note FROM notes").Rows(0)("note"))
    End Sub

    <Fact>
    Public Sub TheBackupDataStoreItemsOpenTheWindowForTheProgramsStore()
        AppUI.ShowDataAdmin()
        Dim main As frmDataAdmin = AppUI.ReportingDataView
        Click(main, "FileBackupDataStoreMenu")
        Dim form As DataSourceBackupForm = Application.OpenForms.OfType(Of DataSourceBackupForm)().Single()
        ' The data store menu opens the window on the program's own store rather than on a chosen
        ' source.
        Assert.Same(AppData.DataAssetStore, form.DataStore)
        ' Compared as Integers so the check holds whatever enum type each property is declared
        ' with.
        Assert.Equal(CInt(AppData.DataAssetStore.DataSourceType), CInt(form.DataSourceConnection.DataSourceType))
        ' The expected name comes from parsing the store's connection string as a Postgre source,
        ' so this check assumes the store runs on PostgreSQL.
        Assert.Equal(New DataSource(DataSourceTypes.Postgre, AppData.DataAssetStore.ConnectionString).Name, form.txtDatabase.Text)
        Assert.NotEmpty(ItemTexts(form))
        form.Close()

        AppUI.ShowDataManagementTools()
        ' The management tools' restore entry opens the same window, again bound to the program's
        ' store.
        Click(Application.OpenForms.OfType(Of frmDataManagementTools)().Single(), "ToolStripMenuRestoreDataStore")
        Assert.Same(AppData.DataAssetStore, Application.OpenForms.OfType(Of DataSourceBackupForm)().Single().DataStore)
    End Sub

    <Fact>
    Public Sub TheWindowLogsABackupToNoLocationAndASourceItCannotReach()
        ' Only the password is changed, so loading the items fails on login; the window logs an
        ' "Error:" line and lists nothing instead of throwing.
        Dim connection As String = PostgreConnection.Replace("Password=mirovan", "Password=wrong") & ";Pooling=false"
        Dim form As New DataSourceBackupForm With {.DataSourceConnection = New MIROVAN.DataAssetEngine.DataSourceConnection(DataSourceTypes.Postgre, connection)}
        form.Show()
        Assert.Empty(ItemTexts(form))
        Assert.Contains("Error:", Member(Of Control)(form, "txtMessageLog").Text)

        Dim files As String = Path.Combine(Folder, "files")
        Directory.CreateDirectory(files)
        File.WriteAllText(Path.Combine(files, "orders.csv"), "id,item" & vbLf & "1,pen" & vbLf)
        ' A Dir_To_XML source lists the files in its folder as items; here that is only
        ' orders.csv.
        form = New DataSourceBackupForm With {.DataSourceConnection = New MIROVAN.DataAssetEngine.DataSourceConnection(DataSourceTypes.Dir_To_XML, files)}
        form.Show()
        Assert.Equal({"orders.csv"}, ItemTexts(form))
        ' An empty location makes the run fail: the log gets an "Error:" line, the status reads
        ' Failed, and LastBackupDate keeps Date.MinValue, so the failure isn't recorded as a
        ' backup.
        form.txtBackupLocation.Text = ""
        Click(form, "btnExecute")
        WaitForExecuted(form)
        Assert.Contains("Error:", Member(Of Control)(form, "txtMessageLog").Text)
        Assert.Equal("Failed", Member(Of ToolStripItem)(form, "ToolStripStatusLabel1").Text)
        Assert.Equal(Date.MinValue, form.DataSourceConnection.LastBackupDate)
    End Sub

    <Theory>
    <InlineData(DataSourceTypes.MySQL, MariaDBConnection)>
    <InlineData(DataSourceTypes.Postgre, PostgreConnection)>
    Public Sub BackupPackage_BacksUpTheChosenTablesAndRestoresThemIntoAnotherDatabase(ByVal type As DataSourceTypes, ByVal server As String)
        Dim connection As String = CreateDatabase(type, server)
        Dim package As New BackupPackage With {.DataSourceConnection = New MIROVAN.DataAssetEngine.DataSourceConnection(type, connection), .Directory = Path.Combine(Folder, "backup")}
        ' Items come sorted by name, so index 0 is notes; excluding it leaves only orders, and
        ' Backup returns 1, the number of items it backed up.
        package.LoadItems()
        Assert.Equal({"notes", "orders"}, package.Items.Select(Function(i) i.DataName).ToArray())
        package.Items(0).Included = False
        Dim seen As New List(Of String)
        ' ItemExecuted passes one message per item, and seen keeps them in order.
        AddHandler package.ItemExecuted, Sub(item, message) seen.Add(message)
        ' Compressed:=True leaves the backup as the folder's name plus ".zip" and removes the
        ' folder, as the next two asserts show.
        Assert.Equal(1, package.Backup(Compressed:=True))
        Assert.Equal({"Backed up orders (2 rows)"}, seen)
        Assert.True(File.Exists(package.Directory & ".zip"))
        Assert.False(Directory.Exists(package.Directory))

        ' The item list is kept as XML in the backup; the restore reads it from there.
        Dim target As String = CreateDatabase(type, server)
        ' The target starts as a fresh copy with both tables; orders is dropped and notes emptied
        ' so each table shows whether the restore touched it.
        Dim dal As New DataAccessLayer(type, target)
        dal.ExecuteNonQuery("DROP TABLE orders")
        dal.ExecuteNonQuery("DELETE FROM notes")
        dal.Close()
        Dim restore As New BackupPackage With {.DataSourceConnection = New MIROVAN.DataAssetEngine.DataSourceConnection(type, target), .Directory = package.Directory}
        ' With the folder gone, Restore works from the zip and brings back only orders, the one
        ' item included in the saved list; notes stays empty.
        Assert.Equal(1, restore.Restore())
        ' The Included flags come from the saved list, not from the target: notes is False and
        ' orders is True.
        Assert.Equal({False, True}, restore.Items.Select(Function(i) i.Included).ToArray())
        Assert.Equal(2, restore.Items(1).RowCount)
        Dim orders As DataTable = Query(type, target, "SELECT id, item, price FROM orders ORDER BY id")
        Assert.Equal({"pen", "ink"}, orders.Rows.Cast(Of DataRow)().Select(Function(r) r("item").ToString()).ToArray())
        Assert.Equal(1.5D, Convert.ToDecimal(orders.Rows(0)("price")))
        Assert.Equal(DBNull.Value, orders.Rows(1)("price"))
        Assert.Equal(0, Query(type, target, "SELECT note FROM notes").Rows.Count)

        Dim missing As New BackupPackage With {.DataSourceConnection = New MIROVAN.DataAssetEngine.DataSourceConnection(type, target), .Directory = Path.Combine(Folder, "none")}
        ' A Directory with neither a folder nor a zip behind it makes Restore throw
        ' DirectoryNotFoundException.
        Assert.Throws(Of DirectoryNotFoundException)(Function() missing.Restore())
    End Sub

    <Fact>
    Public Sub BackupPackage_CopiesTheFilesOfAFileSourceAndCopiesBackThoseStillChosen()
        Dim files As String = Path.Combine(Folder, "files")
        Directory.CreateDirectory(files)
        Dim csv As String = Path.Combine(files, "orders.csv")
        File.WriteAllText(csv, "id,item" & vbLf & "1,pen" & vbLf)
        File.WriteAllText(Path.Combine(files, "orders.json"), "[{""id"":1}]")
        ' A file source's items are its files, typed by extension: ".json" gives JSon and ".csv"
        ' gives CSV.
        Dim package As New BackupPackage With {.DataSourceConnection = New MIROVAN.DataAssetEngine.DataSourceConnection(DataSourceTypes.Dir_To_XML, files), .Directory = Path.Combine(Folder, "files-backup")}
        package.LoadItems()
        Dim json As BackupItem = package.Items.Single(Function(i) i.DataName = "orders.json")
        Assert.Equal(BackupItem.DataTypes.JSon, json.DataType)
        Assert.Equal(BackupItem.DataTypes.CSV, package.Items.Single(Function(i) i.DataName = "orders.csv").DataType)
        ' Both files are included, so Backup returns 2.
        Assert.Equal(2, package.Backup())
        File.WriteAllText(csv, "changed")
        File.WriteAllText(Path.Combine(files, "orders.json"), "changed")
        ' Unticking json on the same package after Backup is honoured by Restore: it returns 1,
        ' orders.csv gets its old text back, and orders.json keeps "changed".
        json.Included = False
        Assert.Equal(1, package.Restore())
        Assert.Equal("id,item" & vbLf & "1,pen" & vbLf, File.ReadAllText(csv))
        Assert.Equal("changed", File.ReadAllText(Path.Combine(files, "orders.json")))

        ' A single-file CSV source has that file as its only item, copied into the backup folder
        ' under its own name.
        Dim one As New BackupPackage With {.DataSourceConnection = New MIROVAN.DataAssetEngine.DataSourceConnection(DataSourceTypes.CSV, csv), .Directory = Path.Combine(Folder, "csv")}
        one.LoadItems()
        Assert.Equal("orders.csv", one.Items.Single().DataName)
        Assert.Equal(1, one.Backup())
        Assert.Equal("id,item" & vbLf & "1,pen" & vbLf, File.ReadAllText(Path.Combine(Folder, "csv", "orders.csv")))
    End Sub

End Class
