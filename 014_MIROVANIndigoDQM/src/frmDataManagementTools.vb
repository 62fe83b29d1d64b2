' Lets the user open an XML data file into a details list, export and import the shared data asset
' store, and open many other tool windows from the menus and buttons. Opening a file runs
' OpenFile, then GetSourceDirectory, which records a dialog key, then ShowFileDialog, which stores
' the chosen path in mFileName and remembers its folder under that key, then LoadData, which reads
' the file into mData and rebuilds lsvItems and the status labels. The other handlers share
' mFileName and mData: RefreshData reloads from the first, CloseFile clears both, and the report
' viewer and spreadsheet export read the second. GetSourceDirectory must run before
' ShowFileDialog, because the folder is remembered only under the key it sets. Tool tips for the
' title bar and the list go through one FormToolTips instance, driven by the ToolTips setting.
Imports MIROVAN.UtilityLibrary

Partial Public Class frmDataManagementTools

#Region " Form Level Variables "

    Private mLoadastable As Boolean
    Private mSettingsChanged As Boolean
    Private mSettingsFileRead As Boolean

    ''' <summary>
    ''' Declared WithEvents so that its FormClosed event runs AppIsClosing. StartPerformanceMonitor
    ''' keeps one instance and replaces it only after it has been closed.
    ''' </summary>
    Private WithEvents frmPerformanceMonitor As PrefMon.frmPerformanceMonitor

    ''' <summary>
    ''' OnPrefDisplayChanged reads its ToolTips value to decide whether the title bar and the list
    ''' get tool tips.
    ''' </summary>
    Public WithEvents Settings As MIROVAN.IndigoDQM.Configuration.Settings
    Public WithEvents AppEvents As AppEvents

#End Region

#Region " Form Manipulations / Events "

    Private Sub OnRuntimeError(ByVal sender As Object, ByVal e As System.EventArgs) Handles AppEvents.RuntimeError
    End Sub

    Private Sub HandleDQMEvents(ByVal sender As Object, ByVal e As System.EventArgs) Handles AppEvents.StoreNameChange
        Dim aSender As AppEvents = DirectCast(sender, AppEvents)

    End Sub


    Private Sub frmDataTools_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        Select Case e.CloseReason
            Case CloseReason.UserClosing

        End Select

    End Sub

#End Region

#Region " Systems Level Notifications "

    Private Sub OnShown(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

#End Region

#Region " Performance Monitor "

    Private Sub StartPerformanceMonitor(ByVal sender As Object, ByVal e As System.EventArgs)
        ' A closed form is disposed, and calling Show on a disposed form throws. So a new monitor
        ' is built when none exists yet or the last one was closed, and an open one is just
        ' brought up again.
        If frmPerformanceMonitor Is Nothing OrElse frmPerformanceMonitor.IsDisposed Then
            frmPerformanceMonitor = New PrefMon.frmPerformanceMonitor

        End If
        frmPerformanceMonitor.Show()

    End Sub
#End Region

    Private Sub OnPrefDisplayChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        ' ToolTips is compared with the TriState values vbTrue (-1) and vbFalse (0). Any other
        ' value, such as UseDefault (-2), matches neither case and leaves the current tips
        ' unchanged.
        Select Case Settings.ToolTips
            Case vbTrue
                ' The title bar's tip appears after 220 ms with the default pop and reshow delays.
                ' The last positional argument is showAlways = False, so its tip shows only while
                ' the window is active. The list keeps the default showAlways = True.
                objUI.SetToolTips(TitleBar1, 220, , , , , , , , , False)
                objUI.SetToolTips(lsvItems, 220)
            Case vbFalse
                ' The fifth argument is remove = True, which disposes the control's tip. For the
                ' list it also turns item tips off.
                objUI.SetToolTips(TitleBar1, , , , True)
                objUI.SetToolTips(lsvItems, , , , True)
        End Select

    End Sub

    Private Sub frmDataTools_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Dim mStoreList As String = String.Empty
        Dim mPath As String = String.Empty

    End Sub

    Private Sub RibbonButton27_Click(sender As System.Object, e As System.EventArgs)

    End Sub

    Private Sub frmDataManagementTools_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed

    End Sub

#Region " Load / Refresh Form "

    Private Sub RefreshList(ByVal sender As Object, ByVal ac As System.EventArgs) Handles mnuViewRefresh.Click,
            RefreshListContextMenuItem.Click, RefreshToolStripButton.Click

        RefreshData()

    End Sub

    Public Sub RefreshData()
        ' The open file's items, read again.
        If Not String.IsNullOrEmpty(mFileName) Then LoadData()
    End Sub

    Public Sub LoadData()
        ' The open XML file's records as a table: a column per field, an item per record.
        Dim data As New DataSet
        Try
            ' ReadXml infers tables from the file's structure. For example,
            ' <Items><Item><Name>A</Name><Size>3</Size></Item></Items> gives a table named Item
            ' with columns Name and Size and one row. A file that is not well-formed XML throws
            ' XmlException.
            data.ReadXml(mFileName)
        Catch ex As System.Xml.XmlException
            ' A file that isn't XML leaves the list as it was; the error dialog says why.
            Dim ERR As New frmError
            ERR.txtCaption.Text = "Data File Load Failed"
            ERR.txtMessage.Text = "The file " & mFileName & " could not be read as XML data"
            ERR.txtDetails.Text = ex.Message
            ERR.ShowDialog(Me)
            Return
        End Try
        ' mData is replaced only after a successful read, so the list, mData and the status labels
        ' never describe two different files.
        mData = data
        ' BeginUpdate holds off redrawing until EndUpdate, so adding many rows repaints the list
        ' once instead of once per row.
        lsvItems.BeginUpdate()
        lsvItems.Items.Clear()
        ' Columns are cleared along with the items because the next file can have different
        ' fields. The old headers would otherwise stay on the new rows.
        lsvItems.Columns.Clear()
        lsvItems.View = View.Details
        ' Only the first inferred table is listed. XML with nested record elements gives further
        ' tables, and those don't appear here. An XML file with no records leaves an empty list
        ' with zero items.
        If data.Tables.Count > 0 Then
            Dim table As DataTable = data.Tables(0)
            For Each column As DataColumn In table.Columns
                lsvItems.Columns.Add(column.ColumnName, 120)
            Next
            For Each row As DataRow In table.Rows
                ' The first column becomes the item text and each later column becomes a subitem,
                ' in column order, so each value sits under its header. For the Item example the
                ' row shows "A" and then "3". A field that a record lacks is DBNull, whose
                ' ToString is empty text.
                Dim item As New ListViewItem(row(0).ToString())
                For index As Integer = 1 To table.Columns.Count - 1
                    item.SubItems.Add(row(index).ToString())
                Next
                lsvItems.Items.Add(item)
            Next
        End If
        lsvItems.EndUpdate()
        ' Shows the row count, for example "12 Items" after loading a table of 12 records.
        ItemsCountToolStripStatusLabel.Text = lsvItems.Items.Count & " Items"
        StoreNameToolStripStatusLabel.Text = mFileName
    End Sub

#End Region

#Region " Tool Buttons "

    Private Sub RibbonButton10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

#End Region

#Region " Menu Handlers "

    Private Sub OpenFile(ByVal sender As Object, ByVal ac As System.EventArgs) Handles mnuFileOpen.Click, OpenItemToolStripButton.Click, OpenListContextMenuItem.Click


        ' The key is just the two captions joined, so every open from these three controls shares
        ' one remembered folder. GetSourceDirectory is evaluated as the argument before
        ' ShowFileDialog runs, which sets the key in time for ShowFileDialog to store the chosen
        ' folder.
        Dim result = Me.ShowFileDialog(True, GetSourceDirectory(mnuFileExportDataStore.Text & ToolsItemDataStoreSource.Text))
        ' On Cancel nothing is loaded, and mFileName and the list keep the previous file.
        Select Case result.Equals(DialogResult.OK)
            Case True

                LoadData()
        End Select


    End Sub

    Private Sub CloseFile(ByVal sender As Object, ByVal ac As System.EventArgs) Handles mnuFileClose.Click
        ' The open file's items leave the list; Close waits for the next file.
        mFileName = Nothing
        mData = Nothing
        lsvItems.Items.Clear()
        lsvItems.Columns.Clear()
        ItemsCountToolStripStatusLabel.Text = "0 Items"
        StoreNameToolStripStatusLabel.Text = ""
        ' mFileName is now Nothing, so this disables Close until another file opens.
        LoadAppFileMenuItems()
    End Sub

    ''' <summary>
    ''' The data store's items as one XML file the user names, as the main window's Export Data
    ''' Store writes it.
    ''' </summary>
    Private Sub ExportDataStore(ByVal sender As Object, ByVal ac As System.EventArgs) Handles mnuFileExportDataStore.Click
        ' The suggested name is the store's data name plus ".xml". On Cancel nothing is written.
        Using dialog As New SaveFileDialog With {.Filter = "XML files (*.xml)|*.xml|All files (*.*)|*.*", .FileName = AppData.DataAssetStore.GetDataName() & ".xml"}
            If dialog.ShowDialog(Me) = DialogResult.OK Then AppData.DataAssetStore.SaveXML(dialog.FileName)
        End Using
    End Sub

    ''' <summary>
    ''' The items of a file the store exported join the store, which saves them; a file that is no
    ''' XML is named in the error window.
    ''' </summary>
    Private Sub ImportDataStore(ByVal sender As Object, ByVal ac As System.EventArgs) Handles mnuFileImportDataStore.Click
        Using dialog As New OpenFileDialog With {.Filter = "XML files (*.xml)|*.xml|All files (*.*)|*.*"}
            If dialog.ShowDialog(Me) <> DialogResult.OK Then Return
            Try
                AppData.DataAssetStore.LoadXML(dialog.FileName)
                ' LoadXML brings the items into the store, and Save then persists them. If LoadXML
                ' throws, Save is skipped and nothing is persisted.
                AppData.DataAssetStore.Save()
                ' An open reporting view rereads the store so it shows the imported items. A view
                ' that is closed or disposed is left alone.
                If AppUI.ReportingDataView IsNot Nothing AndAlso Not AppUI.ReportingDataView.IsDisposed Then AppUI.ReportingDataView.RefreshData()
            Catch ex As System.Xml.XmlException
                Dim ERR As New frmError
                ERR.txtCaption.Text = "Data Store Import Failed"
                ERR.txtMessage.Text = "The file " & dialog.FileName & " could not be read as XML data"
                ERR.txtDetails.Text = ex.Message
                ERR.ShowDialog(Me)
            End Try
        End Using
    End Sub

#End Region

#Region " Performance Monitor Stuff "

    Private Sub ShowAboutPerformanceMonitor(ByVal sender As Object, ByVal ac As System.EventArgs)

    End Sub

    Private Sub OpenPerformanceMonitor(ByVal sender As Object, ByVal ac As System.EventArgs)


    End Sub

    Private Sub PausePerformanceMonitor(ByVal sender As Object, ByVal ac As System.EventArgs)

    End Sub

#End Region

#Region " View Stuff "

    Private Sub ShowListAsLargeIcons(ByVal sender As Object, ByVal ac As System.EventArgs) Handles mnuViewLargeIcons.Click, LargeIconsToolStripButton.Click
        lsvItems.View = View.LargeIcon
    End Sub

    Private Sub ShowListAsSmallIcons(ByVal sender As Object, ByVal ac As System.EventArgs)

    End Sub

    Private Sub mnuSmallIcons_Click(ByVal sender As Object, ByVal ac As System.EventArgs)

    End Sub

    Private Sub mnuList_Click(ByVal sender As Object, ByVal ac As System.EventArgs)

    End Sub

    Private Sub mnuDetails_Click(ByVal sender As Object, ByVal ac As System.EventArgs) Handles mnuListDetails.Click, DetailsIconsToolStripButton.Click
        lsvItems.View = View.Details
    End Sub


    Private Sub ViewMainToolbar(ByVal sender As Object, ByVal ac As System.EventArgs) Handles mnuViewMain.Click

    End Sub

    Private Sub HideStatusBar(ByVal sender As Object, ByVal ac As System.EventArgs) Handles mnuViewHideStatusBar.Click
        ' The check is flipped first, and the bar is then shown exactly while the item is checked.
        mnuViewHideStatusBar.Checked = Not mnuViewHideStatusBar.Checked
        StatusBarStrip.Visible = mnuViewHideStatusBar.Checked
    End Sub

    Private Sub Themes_Click(ByVal sender As Object, ByVal ac As System.EventArgs)

    End Sub

    Private Sub mnuViewGroupByVariable_Click(ByVal sender As Object, ByVal ac As System.EventArgs)

    End Sub

    Public Sub ShowPerformanceMonitor()

    End Sub

    ''' <summary>
    ''' Runs when the performance monitor window closes. It sets the Close item again from whether a
    ''' file is open.
    ''' </summary>
    Private Sub AppIsClosing(ByVal sender As Object, ByVal ac As System.Windows.Forms.FormClosedEventArgs) Handles frmPerformanceMonitor.FormClosed
        LoadAppFileMenuItems()

    End Sub

    Private Sub ShowErrorLog(ByVal sender As Object, ByVal ac As System.EventArgs) Handles _mnuToolsErrorLog.Click
        ' The system log, with the errors of the query and plan runs, shows in System Status.
        AppUI.ShowSystemStatus()
    End Sub

    Private Sub ShowTextEditor(ByVal sender As Object, ByVal ac As System.EventArgs) Handles ToolsItemTextEditor.Click, ToolsItemUtilityTextEditor.Click
        ' Plain text opens and saves as such in the rich text editor.
        AppUI.ShowRTFEditor()
    End Sub

    Private Sub ShowXmlEditor(ByVal sender As Object, ByVal ac As System.EventArgs) Handles ToolsItemXMLEditor.Click, ToolsItemXSLEditor.Click, ToolsItemXSDEditor.Click
        ' XSL and XSD files are XML, edited, checked and saved in the XML explorer's editor.
        Dim explorer As New XMLExplorerForm
        explorer.Show(Me)
    End Sub

    Private Sub ContentEd(ByVal sender As Object, ByVal ac As System.EventArgs) Handles ToolsItemContentEditor.Click
        AppUI.ShowHTMLEditor()
    End Sub

    Private Sub ScriptEd(ByVal sender As Object, ByVal ac As System.EventArgs) Handles ToolsItemScriptEditor.Click, ToolsItemPythonEditor.Click, ToolsItemCSVEditor.Click
        ' Scripts, Python and CSV files are plain text, opened and saved as such in the rich text editor.
        AppUI.ShowRTFEditor()
    End Sub

    Private Sub ExpressEd(ByVal sender As Object, ByVal ac As System.EventArgs) Handles ToolsItemExpressionEditor.Click

    End Sub

    Private Sub goQueryDesigner(sender As Object, ac As System.EventArgs) Handles ToolsItemXQueryDesigner.Click
        Dim designer As New XQueryDesignerForm
        designer.Show(Me)
    End Sub

    Private Sub goXPathQueryDesigner(sender As Object, ac As System.EventArgs) Handles ToolsItemQueryDesigner.Click
        Dim designer As New DataQueryDesignerForm
        designer.Show(Me)
    End Sub

    Private Sub LayoutDataToTables(sender As Object, ac As System.EventArgs) Handles ToolsItemReportDesigner.Click
        AppUI.ShowReportDesigner()
    End Sub

    Private Sub ShowReportViewer(sender As Object, ac As System.EventArgs) Handles ToolsItemReportViewer.Click
        ' The open file's data.
        Dim viewer As New ReportViewerDialog
        ' mData is Nothing before the first load and after Close. The viewer then opens without
        ' its DataSet being set.
        If mData IsNot Nothing Then viewer.DataSet = mData
        viewer.Show(Me)
    End Sub

#End Region

#Region " Tool Stuff "

    Private Sub BackupDataStore(ByVal sender As Object, ByVal ac As System.EventArgs) Handles ToolStripMenuBackupDataStore.Click
        ' Backup and Restore open the same form, each time a new instance bound to the shared data
        ' asset store.
        Dim form As New MIROVAN.DataBackup.DataSourceBackupForm With {.DataStore = AppData.DataAssetStore}
        form.Show(Me)
    End Sub

    Private Sub RestoreDataStore(ByVal sender As Object, ByVal ac As System.EventArgs) Handles ToolStripMenuRestoreDataStore.Click
        Dim form As New MIROVAN.DataBackup.DataSourceBackupForm With {.DataStore = AppData.DataAssetStore}
        form.Show(Me)
    End Sub

#End Region


#Region " Database Utilities "

    Private Sub setChartDataToExcel(ByVal sender As Object, ByVal ac As System.EventArgs)

    End Sub

    Private Sub ListChartToExcel(ByVal sender As Object, ByVal ac As System.EventArgs) Handles ListContextMenuItem12.Click
        ' The list's table, as an Excel workbook under the name chosen.
        If mData Is Nothing OrElse mData.Tables.Count = 0 Then Return
        ' The suggested name comes from the first table, so a table named Item is offered as
        ' Item.xlsx.
        Using dialog As New SaveFileDialog With {.Filter = "Excel files (*.xlsx)|*.xlsx", .FileName = mData.Tables(0).TableName & ".xlsx"}
            If dialog.ShowDialog(Me) <> DialogResult.OK Then Return
            Using book As New ClosedXML.Excel.XLWorkbook
                ' The ClosedXML workbook gets one worksheet named after the table, with a header
                ' row of column names and the table's rows below it.
                book.Worksheets.Add(mData.Tables(0), mData.Tables(0).TableName)
                book.SaveAs(dialog.FileName)
            End Using
        End Using
    End Sub

    Private Sub LogChartDataToExcel(ByVal sender As Object, ByVal ac As System.EventArgs)

    End Sub

    Private Sub SetChartToExcel(ByVal sender As Object, ByVal ac As System.EventArgs)
        SetComputerNames()

    End Sub

    Private Sub setItemImpactToExcel(ByVal sender As Object, ByVal ac As System.EventArgs)
    End Sub

#End Region

#Region " Management "

    Private Sub ManageFilePackages(ByVal sender As Object, ByVal ac As System.EventArgs) Handles mnuManagementFilePackage.Click
        Dim packages As New FilePackageManagerForm
        packages.Show(Me)
    End Sub

    Private Sub raDateRange(ByVal sender As Object, ByVal ac As System.EventArgs)

    End Sub

    Private Sub raTimeRange(ByVal sender As Object, ByVal ac As System.EventArgs)

    End Sub

    Private Sub ReportRunner(ByVal sender As Object, ByVal ac As System.EventArgs)

    End Sub

    Private Sub SetComputerNames()


    End Sub


    Private Sub Do_Runtime_Error(ByVal sender As Object, ByVal e As System.EventArgs)


    End Sub

#End Region

    Private Sub ShowSystemStatus(ByVal sender As Object, ByVal ac As System.EventArgs) Handles SystemStatusToolStripMenuItem.Click, SystemStatusToolStripButton.Click
        AppUI.ShowSystemStatus()
    End Sub


    Private Sub ShowSystemReport(ByVal sender As Object, ByVal ac As System.EventArgs) Handles SystemReportToolStripMenuItem.Click, SystemReportToolStripButton.Click
        AppUI.ShowSystemStatus()
    End Sub

    Private Sub ViewAESEncryptionSettings(ByVal sender As Object, ByVal ac As EventArgs) Handles mnuSecurityAESSettings.Click
        AppUI.ShowEncryptionSettings()
    End Sub

    Private Sub ToolsItemDataTreeView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolsItemDataTreeView.Click, ToolsItemDataViewEditor.Click, ToolsItemDataSheetsEditor.Click
        ' All three menu items open the same kind of window, a new DataViewForm each time.
        Dim view As New DataViewForm
        view.Show(Me)
    End Sub

    Private Sub ToolsItemXSDDiagrams_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolsItemXSDDiagrams.Click
        Dim diagrams As New XSDDiagrams
        diagrams.Show(Me)
    End Sub

    Private Sub ToolsItemDataFiltering_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolsItemDataFiltering.Click
        ' Data Filtering opens the same DataViewForm as the tree view items.
        Dim view As New DataViewForm
        view.Show(Me)
    End Sub

    Private Sub KataDrop(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        Select Case e.KeyCode
            Case Keys.H
                If e.Modifiers = Keys.Alt Then


                End If

            Case Keys.D0
                ' Pressing 0 writes a separator line to the debug output. Debug.WriteLine is
                ' conditional on DEBUG, so release builds write nothing.
                Call Debug.WriteLine(".............................")


        End Select


    End Sub

#Region " WebScrapingProject "

    Private Sub FinishSave(sender As Object, e As EventArgs)

    End Sub

#End Region

#Region " Windows Opened From The Menus "

    ''' <summary>
    ''' The menu items that name one of the program's windows open it through AppUI.
    ''' </summary>
    Private Sub ShowReportingView(ByVal sender As Object, ByVal ac As System.EventArgs) Handles ToolsReportingViewToolStripMenuItem.Click
        AppUI.ShowReportingView()
    End Sub

    Private Sub ShowDataAdmin(ByVal sender As Object, ByVal ac As System.EventArgs) Handles ToolsDataAdminToolStripMenuItem.Click
        AppUI.ShowDataAdmin()
    End Sub

    Private Sub ShowRSSFeeds(ByVal sender As Object, ByVal ac As System.EventArgs) Handles RSSFeedsToolStripMenuItem.Click
        AppUI.ShowRSSFeeds()
    End Sub

    Private Sub ShowHTMLEditor(ByVal sender As Object, ByVal ac As System.EventArgs) Handles ToolsItemHTMLEditor.Click
        AppUI.ShowHTMLEditor()
    End Sub

    Private Sub ShowRTFEditor(ByVal sender As Object, ByVal ac As System.EventArgs) Handles ToolsItemRTFEditor.Click
        AppUI.ShowRTFEditor()
    End Sub

    Private Sub ShowEncryptionTool(ByVal sender As Object, ByVal ac As System.EventArgs) Handles mnuSecurityEncryptionTool.Click
        ' The first optional argument is left to its default, and this form is passed second.
        AppUI.ShowEncryptionTool(, Me)
    End Sub

    Private Sub ShowDecryptionTool(ByVal sender As Object, ByVal ac As System.EventArgs) Handles mnuSecurityDecryptionTool.Click
        AppUI.ShowDecryptionTool(Me)
    End Sub

    Private Sub ShowFileEncryptionTool(ByVal sender As Object, ByVal ac As System.EventArgs) Handles mnuSecurityFileEncryptionTool.Click
        AppUI.ShowFileEncryptionTool(Me)
    End Sub

    Private Sub ShowJSonQueryDesigner(ByVal sender As Object, ByVal ac As System.EventArgs) Handles ToolsItemJSonQueryDesigner.Click, ToolsItemJSonEditor.Click
        Dim designer As New JSonQueryDesignerForm
        designer.Show(Me)
    End Sub

    Private Sub ShowXMLExplorer(ByVal sender As Object, ByVal ac As System.EventArgs) Handles ToolsItemXMLExplorer.Click
        Dim explorer As New XMLExplorerForm
        explorer.Show(Me)
    End Sub

    Private Sub ShowWebScrapingDesigner(ByVal sender As Object, ByVal ac As System.EventArgs) Handles ToolsItemWebScrapingDesigner.Click
        Dim designer As New WebscrapeDesignForm
        designer.Show(Me)
    End Sub

    Private Sub ShowPasswords(ByVal sender As Object, ByVal ac As System.EventArgs) Handles mnuManagementPassword.Click
        Dim passwords As New PasswordManagementForm
        passwords.Show(Me)
    End Sub

    Private Sub ShowAbout(ByVal sender As Object, ByVal ac As System.EventArgs) Handles mnuHelpAbout.Click
        MIROVAN.DataAssetDesigner.ISetup.ShowAbout()
    End Sub

    Private Sub ShowHardwareID(ByVal sender As Object, ByVal ac As System.EventArgs) Handles mnuHelpHardwareID.Click
        MIROVAN.DataAssetDesigner.ISetup.ShowHardwareID()
    End Sub

    Private Sub ShowLicenseInformation(ByVal sender As Object, ByVal ac As System.EventArgs) Handles mnuHelpLicenseInfo.Click
        Dim license As New LicenseDialog.LicenseForm
        license.Show(Me)
    End Sub

    Private Sub ShowTextComparer(ByVal sender As Object, ByVal ac As System.EventArgs) Handles ToolsItemTextComparer.Click
        Dim comparer As New MIROVAN.ContentEditor.TextComparerFilesForm
        comparer.Show(Me)
    End Sub

    Private Sub ShowDrawingDesigner(ByVal sender As Object, ByVal ac As System.EventArgs) Handles ToolsItemDrawingDesigner.Click
        Dim designer As New MIROVAN.ContentEditor.DrawingDesignerForm
        designer.Show(Me)
    End Sub

    Private Sub ShowSettingsAndOptions(ByVal sender As Object, ByVal ac As System.EventArgs) Handles ToolsItemSettingsAndOptions.Click, OptionsToolStripButton.Click
        AppUI.ShowSettingsAndOptions(Me)
    End Sub

    Private Sub ShowDataStoreOptions(ByVal sender As Object, ByVal ac As System.EventArgs) Handles ToolsItemDataStores.Click, ToolsItemDataStoreSource.Click
        ' Opens the same settings window as Options, with the OptionsDataStore type passed as
        ' well.
        AppUI.ShowSettingsAndOptions(Me, GetType(OptionsDataStore))
    End Sub

    Private Sub CloseWindow(ByVal sender As Object, ByVal ac As System.EventArgs) Handles mnuFileExit.Click, ExitToolStripButton.Click
        ' Close raises FormClosing and then Closed, and the handlers above run in that order.
        Me.Close()
    End Sub

#End Region

#Region " File Dialogs, File Menu and Tool Tips "

    ''' <summary>
    ''' The folder that each kind of file dialog last opened in, by the key its caller names it by.
    ''' </summary>
    Private Shared ReadOnly SourceDirectories As New Dictionary(Of String, String)
    ''' <summary>
    ''' GetSourceDirectory sets this key and ShowFileDialog reads it. It stays set afterwards, so a
    ''' later dialog saves its folder under the last key named. SourceDirectories is Shared, so a
    ''' folder remembered in one window of this type also serves any other window of this type.
    ''' </summary>
    Private SourceDirectoryKey As String
    ''' <summary>
    ''' Stays Nothing until a file dialog returns OK and goes back to Nothing on Close. RefreshData
    ''' and LoadAppFileMenuItems test it for null or empty.
    ''' </summary>
    Private mFileName As String
    ''' <summary>
    ''' Holds the DataSet from the last successful LoadData. The report viewer and the spreadsheet
    ''' export read it.
    ''' </summary>
    Private mData As DataSet

    ''' <summary>
    ''' Shows or removes the tool tips of the window's controls, as the ToolTips setting says.
    ''' </summary>
    Private ReadOnly objUI As New FormToolTips

    ''' <summary>
    ''' The folder the file dialog named by key last opened in; the Personal folder the first time.
    ''' The next ShowFileDialog remembers the folder chosen under this key.
    ''' </summary>
    Private Function GetSourceDirectory(ByVal key As String) As String
        Dim folder As String = Nothing
        SourceDirectoryKey = key
        ' A key not seen before starts in the Personal folder. For example, the first open starts
        ' there. If the user then picks a file in folder D, the next open with the same key starts
        ' in D.
        If Not SourceDirectories.TryGetValue(key, folder) Then
            folder = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
        End If
        Return folder
    End Function

    ''' <summary>
    ''' Asks for a file to open (or a name to save under) in folder. On OK the file is the window's
    ''' file and its folder is remembered for the next dialog of the same kind.
    ''' </summary>
    Private Function ShowFileDialog(ByVal open As Boolean, ByVal folder As String) As DialogResult
        ' OpenFileDialog is cast to FileDialog so that both branches of If share a type, and one
        ' variable serves either kind. Using disposes the dialog when the function returns.
        Using dialog As FileDialog = If(open, CType(New OpenFileDialog, FileDialog), New SaveFileDialog)
            dialog.InitialDirectory = folder
            dialog.Filter = "XML files (*.xml)|*.xml|All files (*.*)|*.*"
            Dim result As DialogResult = dialog.ShowDialog(Me)
            If result = DialogResult.OK Then
                ' The path is stored before the caller runs LoadData, which reads it from
                ' mFileName.
                mFileName = dialog.FileName
                If SourceDirectoryKey IsNot Nothing Then
                    ' The indexer adds the key or overwrites its earlier folder, so only the most
                    ' recent choice is kept.
                    SourceDirectories(SourceDirectoryKey) = IO.Path.GetDirectoryName(dialog.FileName)
                End If
                LoadAppFileMenuItems()
            End If
            Return result
        End Using
    End Function

    ''' <summary>
    ''' The File menu's items that depend on an open file: Close only while one is open.
    ''' </summary>
    Private Sub LoadAppFileMenuItems()
        ' Close is disabled for Nothing and for an empty name alike.
        mnuFileClose.Enabled = Not String.IsNullOrEmpty(mFileName)
    End Sub

    ''' <summary>
    ''' One tool tip per control. SetToolTips gives a control its tip (its own text) with the delays
    ''' given, or removes it.
    ''' </summary>
    Private NotInheritable Class FormToolTips

        ''' <summary>
        ''' Holds one ToolTip per control, so calling again for the same control reconfigures its
        ''' tip instead of stacking a second one. A removed tip is disposed and its entry dropped.
        ''' </summary>
        Private ReadOnly Tips As New Dictionary(Of Control, ToolTip)

        Public Sub SetToolTips(ByVal target As Control,
                               Optional ByVal initialDelay As Integer = 500,
                               Optional ByVal autoPopDelay As Integer = 5000,
                               Optional ByVal reshowDelay As Integer = 100,
                               Optional ByVal remove As Boolean = False,
                               Optional ByVal isBalloon As Boolean = False,
                               Optional ByVal toolTipTitle As String = "",
                               Optional ByVal toolTipIcon As ToolTipIcon = ToolTipIcon.None,
                               Optional ByVal backColor As Color = Nothing,
                               Optional ByVal foreColor As Color = Nothing,
                               Optional ByVal showAlways As Boolean = True)
            Dim tip As ToolTip = Nothing
            If remove Then
                ' Removing from a control that has no tip changes nothing here. A ListView still
                ' has its item tips turned off below.
                If Tips.TryGetValue(target, tip) Then
                    tip.RemoveAll()
                    tip.Dispose()
                    Tips.Remove(target)
                End If
                If TypeOf target Is ListView Then DirectCast(target, ListView).ShowItemToolTips = False
                Return
            End If
            ' The first call for a control creates and registers its tip. Later calls reuse it and
            ' only change its settings.
            If Not Tips.TryGetValue(target, tip) Then
                tip = New ToolTip
                Tips.Add(target, tip)
            End If
            tip.InitialDelay = initialDelay
            tip.AutoPopDelay = autoPopDelay
            tip.ReshowDelay = reshowDelay
            tip.IsBalloon = isBalloon
            tip.ToolTipTitle = toolTipTitle
            tip.ToolTipIcon = toolTipIcon
            ' An omitted color defaults to Color.Empty, so the tip keeps the colors it already
            ' has.
            If Not backColor.IsEmpty Then tip.BackColor = backColor
            If Not foreColor.IsEmpty Then tip.ForeColor = foreColor
            tip.ShowAlways = showAlways
            ' The tip's text is the control's own Text at the time of the call. If the Text
            ' changes later, the tip keeps the old text until SetToolTips runs again.
            tip.SetToolTip(target, target.Text)
            ' A ListView shows its items' own ToolTipText only while ShowItemToolTips is True, so
            ' this turns item tips on along with the control's tip.
            If TypeOf target Is ListView Then DirectCast(target, ListView).ShowItemToolTips = True
        End Sub

    End Class

#End Region

End Class
