Imports FastColoredTextBoxNS
Imports System.Web
Imports System.Web.HttpUtility
Imports System.Data.OleDb
Imports MIROVAN.EnhControls
Imports System.Windows.Forms.Design
Imports System.ComponentModel.Design
Imports System.CodeDom.Compiler
Imports System.CodeDom
Imports Microsoft.Win32
Imports MIROVAN.DataReportDesigner.FastColoredTextBoxNS
Imports MIROVAN.DataReportDesigner.ICSharpCode.TextEditor.Document
Imports MIROVAN.DataReportDesigner.ICSharpCode.TextEditor

Namespace DataReportDesigner
''' <summary>
''' Hub window whose menus and toolbar open the suite's editors, designers, viewers, converters and
''' security tools. It hides instead of closing while the start menu is in use, and closes at once
''' on phones and tablets.
''' </summary>
Public Class ReportManagementTools
    Implements UtilityLibrary.IMRUClient

    Public Property FormTitle As String

    Public Property AppClose As Boolean

    Dim DataClosing As Boolean
    Dim TreeClosing As Boolean
    Dim WE8Closing As Boolean
    Dim ToolsClosing As Boolean

    ''' <summary>
    ''' The program's data store whose reports the list shows, as RefreshData last loaded it.
    ''' </summary>
    Dim ReportStore As DataAssetEngine.DataStore

    Sub New()
        InitializeComponent()
    End Sub

    Private Sub ReportManagementTools_Disposed(sender As Object, e As System.EventArgs) Handles Me.Disposed
        ' Disposal on a phone calls ClosePhone again, after the calls from FormClosing and
        ' FormClosed.
        If IsMobile = True Then
            Me.ClosePhone()
            Exit Sub
        ElseIf IsTablet = True Then
            Exit Sub
        End If
    End Sub

    Private Sub ReportManagementTools_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        If IsMobile = True Then
            Me.ClosePhone()
            Exit Sub
        ElseIf IsTablet = True Then
            Exit Sub
        End If

    End Sub

    Private Sub ReportManagementTools_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If IsMobile = True Then
            ' On a phone, ClosePhone runs here and again from FormClosed and Disposed, so a single
            ' close can call it up to three times.
            Me.ClosePhone()
            Exit Sub
        ElseIf IsTablet = True Then
            Exit Sub
        End If
        If AppUI.Settings.UsingStartMenu = True Then
            ' Cancel is set before the guards below, so while the start menu is in use every close
            ' request is refused, even one that arrives after the form is already hidden.
            e.Cancel = True
            ' If any one of these three flags is set, Hide is skipped and the form keeps whatever
            ' visibility it already has.
            If DataClosing = True Then Exit Sub
            If TreeClosing = True Then Exit Sub
            If WE8Closing = True Then Exit Sub
            ' DataClosing is set only while Hide runs, so each refused close hides the form.
            DataClosing = True
            Me.Hide()
            DataClosing = False
        End If

    End Sub

    Private Sub ReportManagementTools_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        If IsMobile = True Then
            ' Closing inside Load means LoadData never runs on phones or tablets, and the window
            ' closes before it is first shown.
            Me.Close()
            Exit Sub
        ElseIf IsTablet = True Then
            Me.Close()
            Exit Sub
        End If

        ' Reached only when the device is neither a phone nor a tablet.
        LoadData()

    End Sub

    ''' <summary>
    ''' The menu items whose tools this window opens are enabled. Support's management tool is the
    ''' licensing add-in's, which says so when it can't be loaded.
    ''' </summary>
    Private Sub InitializeForm()
        mnuViewLargeIcons.Enabled = True
        mnuListDetails.Enabled = True
        mnuLicensingReportFile.Enabled = True
        mnuLicensingManagement.Enabled = True
        mnuHelpLicenseInfo.Enabled = True
    End Sub

    Private Sub InitHotKEY()

    End Sub

    Private Sub RemoveHotKey()

    End Sub

    ''' <summary>
    ''' The columns of the details view: one per report value the list shows.
    ''' </summary>
    Private Sub InitializeColumns()
        lsvItems.Columns.Clear()
        lsvItems.Columns.Add("Report", 200)
        lsvItems.Columns.Add("Description", 250)
        lsvItems.Columns.Add("Type", 100)
        lsvItems.Columns.Add("Modified", 130)
    End Sub

    ''' <summary>
    ''' The list shows large icons or details, as the View menu has it checked.
    ''' </summary>
    Private Sub InitView()
        lsvItems.LargeImageList = LargeIcons
        lsvItems.SmallImageList = SmallIcons
        lsvItems.View = If(mnuListDetails.Checked, View.Details, View.LargeIcon)
    End Sub

    ''' <summary>
    ''' The list's context menu opens the selected report or refreshes the list.
    ''' </summary>
    Private Sub InitializeContextMenu()
        OpenListContextMenuItem.Text = "&Open"
        RefreshListContextMenuItem.Text = "&Refresh"
    End Sub

    Private Sub InitializeToolbar()

    End Sub

    Private Sub InitializeImageList()

    End Sub

    Private Sub RemoveSelectedItems()

    End Sub

    Private Sub UpdateItemCount()
        ItemsCountToolStripStatusLabel.Text = String.Format("{0} reports", lsvItems.Items.Count)
    End Sub

    ''' <summary>
    ''' The status bar names the data store (by its kind where it has no name) and this computer.
    ''' </summary>
    Private Sub UpdateStoreDescription()
        StoreNameToolStripStatusLabel.Text = If(String.IsNullOrEmpty(ReportStore.Name), ReportStore.DataSourceType.ToString(), ReportStore.Name)
        ComputerNameToolStripStatusLabel.Text = Environment.MachineName
    End Sub

    ''' <summary>
    ''' One list item per report of the store: its name, description, type and when it was last
    ''' changed (blank when never); the item keeps its report.
    ''' </summary>
    Private Sub UpdateResults()
        lsvItems.BeginUpdate()
        lsvItems.Items.Clear()
        If ReportStore.DataReports IsNot Nothing Then
            For Each report As DataAssetEngine.DataReport In ReportStore.DataReports
                Dim item As New ListViewItem(report.ReportName, 0)
                item.SubItems.Add(report.Description)
                item.SubItems.Add(report.ReportType.ToString())
                item.SubItems.Add(If(report.ModifiedDate = Date.MinValue, "", report.ModifiedDate.ToString("g")))
                item.Tag = report
                lsvItems.Items.Add(item)
            Next
        End If
        lsvItems.EndUpdate()
        UpdateItemCount()
    End Sub

    ''' <summary>
    ''' Opens the selected report in the report designer, with the report's own XML.
    ''' </summary>
    Private Sub ShowItemProperties()
        If lsvItems.SelectedItems.Count = 0 Then Exit Sub
        Dim report = CType(lsvItems.SelectedItems(0).Tag, DataAssetEngine.DataReport)
        AppUI.ShowReportDesigner(report.ReportText)
    End Sub

    Private Sub View_MouseEnter(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' Loads the reports of the program's data store anew and shows them.
    ''' </summary>
    Public Sub RefreshData()
        ReportStore = New DataAssetEngine.DataStore
        ReportStore.Initialize()
        ReportStore.LoadDataReports()
        UpdateResults()
        UpdateStoreDescription()
    End Sub

    ''' <summary>
    ''' On a phone the tools window leaves the screen when it closes.
    ''' </summary>
    Private Sub ClosePhone()
        Me.Hide()
    End Sub

    ''' <summary>
    ''' Shows the tools window in front (True) or hides it (False).
    ''' </summary>
    Public Sub DisplayTools(ByVal visible As Boolean)
        If visible Then
            Me.Show()
            Me.BringToFront()
        Else
            Me.Hide()
        End If
    End Sub

    Public Sub LoadData()

        ' Select Case True takes the first case that is True, so IsHandheld is checked before
        ' IsTablet; both give a borderless form. LoadData is public, so these branches apply when
        ' it is called from outside Load.
        Select Case True
            Case IsHandheld
                Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
            Case IsTablet
                Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
            Case Else
                Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        End Select

        ' The window caption carries the application name, while the title bar control shows a
        ' fixed label.
        Me.Text = DefAppName & " - [Data Management Tools]"
        Me.TitleBar1.Text = "Data Management - Tools"
        Me.lblDescription.Text = "Data Store and Validation Management, Tools"

        ReadDataSettings(Me)

        InitializeForm()
        InitializeContextMenu()
        InitializeColumns()
        InitView()
        RefreshData()

    End Sub

    Private Sub mnuFileExit_Click(sender As Object, e As EventArgs) Handles mnuFileExit.Click
        ' This goes through FormClosing, so while the start menu is in use Exit only hides the
        ' form.
        Me.Close()
    End Sub

    Private Sub OpenListContextMenuItem_Click(sender As Object, e As EventArgs) Handles OpenListContextMenuItem.Click
        ShowItemProperties()
    End Sub

    ''' <summary>
    ''' A double-click or Enter on a report raises the list's ItemActivate (its DoubleClick, raised
    ''' too, is left unhandled so the report opens once).
    ''' </summary>
    Private Sub lsvItems_ItemActivate(ByVal ID As Integer) Handles lsvItems.ItemActivate
        ShowItemProperties()
    End Sub

    Private Sub ShowDetailsToolStripButton_Click(sender As Object, e As EventArgs) Handles DetailsIconsToolStripButton.Click
        SetLargeIcons(False)
    End Sub

    Private Sub RefreshToolStripButton_Click(sender As Object, e As EventArgs) Handles RefreshToolStripButton.Click, mnuViewRefresh.Click, RefreshListContextMenuItem.Click
        RefreshData()
    End Sub

    Private Sub LoadXmlDriverList()

    End Sub

    Private Sub LargeIconsToolStripButton_Click(sender As Object, e As EventArgs) Handles LargeIconsToolStripButton.Click
        SetLargeIcons(True)
    End Sub

    Private Sub ExitToolStripButton_Click(sender As Object, e As EventArgs) Handles ExitToolStripButton.Click
        Me.Close()
    End Sub

    Private Sub OpenItemToolStripButton_Click(sender As Object, e As EventArgs) Handles OpenItemToolStripButton.Click
        ShowItemProperties()
    End Sub

    Private Sub mnuFileClose_Click(sender As Object, e As EventArgs) Handles mnuFileClose.Click
        Me.Close()
    End Sub

    Private Sub mnuViewLargeIcons_Click(sender As Object, e As EventArgs) Handles mnuViewLargeIcons.Click
        SetLargeIcons(True)
    End Sub

    Private Sub mnuListDetails_Click(sender As Object, e As EventArgs) Handles mnuListDetails.Click
        SetLargeIcons(False)
    End Sub

    Private Sub ToolsItemContentEditor_Click(sender As Object, e As EventArgs) Handles ToolsItemContentEditor.Click
        ContentEditor.EditorWindows.ShowHTMLEditor()
    End Sub

    Private Sub ToolsItemHTMLEditor_Click(sender As Object, e As EventArgs) Handles ToolsItemHTMLEditor.Click
        ContentEditor.EditorWindows.ShowHTMLEditor()
    End Sub

    Private Sub ToolsItemTextEditor_Click(sender As Object, e As EventArgs) Handles ToolsItemTextEditor.Click
        ' Plain text opens and saves as such in the rich text editor.
        ContentEditor.EditorWindows.ShowRTFEditor()
    End Sub

    Private Sub ToolsItemXMLEditor_Click(sender As Object, e As EventArgs) Handles ToolsItemXMLEditor.Click, ToolsItemXSLEditor.Click
        ' XSL and XSD files are XML, edited, checked and saved in the XML explorer's editor.
        AppUI.ShowDataAssetTool("XMLExplorerForm", Me)
    End Sub

    Private Sub ToolsItemScriptEditor_Click(sender As Object, e As EventArgs) Handles ToolsItemScriptEditor.Click
        ' A JavaScript file is plain text, opened and saved as such in the rich text editor.
        ContentEditor.EditorWindows.ShowRTFEditor()
    End Sub

    Private Sub ToolsItemPythonEditor_Click(sender As Object, e As EventArgs) Handles ToolsItemPythonEditor.Click
        ' An IronPython script is plain text, opened and saved as such in the rich text editor.
        ContentEditor.EditorWindows.ShowRTFEditor()
    End Sub

    Private Sub ToolsItemExpressionEditor_Click(sender As Object, e As EventArgs) Handles ToolsItemExpressionEditor.Click
    End Sub

    Private Sub ToolsItemReportDesigner_Click(sender As Object, e As EventArgs) Handles ToolsItemReportDesigner.Click
        AppUI.ShowReportDesigner()
    End Sub

    Private Sub ToolsItemReportViewer_Click(sender As Object, e As EventArgs) Handles ToolsItemReportViewer.Click
    End Sub

    Private Sub ToolsItemXQueryDesigner_Click(sender As Object, e As EventArgs) Handles ToolsItemXQueryDesigner.Click
        AppUI.ShowDataAssetTool("XQueryDesignerForm", Me)
    End Sub

    Private Sub ToolsItemDataFiltering_Click(sender As Object, e As EventArgs) Handles ToolsItemDataFiltering.Click
        AppUI.ShowDataAssetTool("DataViewForm", Me)
    End Sub

    Private Sub ToolsItemBase64Image_Click(sender As Object, e As EventArgs) Handles ToolsItemBase64Image.Click
    End Sub

    Private Sub ToolsItemDataViewEditor_Click(sender As Object, e As EventArgs) Handles ToolsItemDataViewEditor.Click
        AppUI.ShowDataAssetTool("DataViewForm", Me)
    End Sub

    Private Sub ToolsItemCSVEditor_Click(sender As Object, e As EventArgs) Handles ToolsItemCSVEditor.Click
        ' A CSV file is plain text, opened and saved as such in the rich text editor.
        ContentEditor.EditorWindows.ShowRTFEditor()
    End Sub

    Private Sub ToolsItemDataTreeView_Click(sender As Object, e As EventArgs) Handles ToolsItemDataTreeView.Click
        AppUI.ShowDataAssetTool("DataViewForm", Me)
    End Sub

    Private Sub ToolsItemXSDEditor_Click(sender As Object, e As EventArgs) Handles ToolsItemXSDEditor.Click
        AppUI.ShowDataAssetTool("XMLExplorerForm", Me)
    End Sub

    Private Sub ToolsItemDrawingDesigner_Click(sender As Object, e As EventArgs) Handles ToolsItemDrawingDesigner.Click
        Dim designer As New ContentEditor.DrawingDesignerForm
        designer.Show(Me)
    End Sub

    Private Sub ToolsItemJSonEditor_Click(sender As Object, e As EventArgs) Handles ToolsItemJSonEditor.Click
        AppUI.ShowDataAssetTool("JSonQueryDesignerForm", Me)
    End Sub

    Private Sub ToolsItemRTFEditor_Click(sender As Object, e As EventArgs) Handles ToolsItemRTFEditor.Click
        ContentEditor.EditorWindows.ShowRTFEditor()
    End Sub

    Private Sub ToolsItemCSSEditor_Click(sender As Object, e As EventArgs) Handles ToolsItemCSSEditor.Click
        ' A style sheet is plain text, opened and saved as such in the rich text editor.
        ContentEditor.EditorWindows.ShowRTFEditor()
    End Sub

    Private Sub ToolsItemXSDDiagrams_Click(sender As Object, e As EventArgs) Handles ToolsItemXSDDiagrams.Click
        AppUI.ShowDataAssetTool("XSDDiagrams", Me)
    End Sub

    Private Sub ToolsItemChartDesigner_Click(sender As Object, e As EventArgs) Handles ToolsItemChartDesigner.Click
        AppUI.ShowChartDesigner()
    End Sub

    Private Sub mnuSecurityEncryptionTool_Click(sender As Object, e As EventArgs) Handles mnuSecurityEncryptionTool.Click
        AppUI.ShowEncryptionTool()
    End Sub

    Private Sub mnuSecurityDecryptionTool_Click(sender As Object, e As EventArgs) Handles mnuSecurityDecryptionTool.Click
        AppUI.ShowDecryptionTool()
    End Sub

    Private Sub mnuSecurityAESSettings_Click(sender As Object, e As EventArgs) Handles mnuSecurityAESSettings.Click
        AppUI.ShowEncryptionSettings()
    End Sub

    Private Sub mnuLicensingReportFile_Click(sender As Object, e As EventArgs) Handles mnuLicensingReportFile.Click
        AppUI.ShowReportLicenseFile(Me)
    End Sub

    Private Sub ToolsItemTextComparer_Click(sender As Object, e As EventArgs) Handles ToolsItemTextComparer.Click
        Dim comparer As New ContentEditor.TextComparerFilesForm
        comparer.Show(Me)
    End Sub

    Private Sub ToolsItemReportTemplates_Click(sender As Object, e As EventArgs) Handles ToolsItemReportTemplates.Click
        AppUI.ShowReportTemplateManagement(Me)
    End Sub

    Private Sub mnuLicensingManagement_Click(sender As Object, e As EventArgs) Handles mnuLicensingManagement.Click
        AppUI.ShowLicenseRequest()
    End Sub

    Private Sub ToolsItemJSonQueryDesigner_Click(sender As Object, e As EventArgs) Handles ToolsItemJSonQueryDesigner.Click
        AppUI.ShowDataAssetTool("JSonQueryDesignerForm", Me)
    End Sub

    Private Sub ToolsItemQueryDesigner_Click(sender As Object, e As EventArgs) Handles ToolsItemQueryDesigner.Click
        AppUI.ShowDataAssetTool("DataQueryDesignerForm", Me)
    End Sub

    Private Sub ToolsItemFragmentLibrary_Click(sender As Object, e As EventArgs) Handles ToolsItemFragmentLibrary.Click
        AppUI.ShowReportFragmentLibrary(Me)
    End Sub

    Private Sub ToolsItemReportExplorer_Click(sender As Object, e As EventArgs) Handles ToolsItemReportExplorer.Click
    End Sub

    Private Sub ToolsItemXMLExplorer_Click(sender As Object, e As EventArgs) Handles ToolsItemXMLExplorer.Click
        AppUI.ShowDataAssetTool("XMLExplorerForm", Me)
    End Sub

    Private Sub mnuFileRecent_Click(sender As Object, e As EventArgs) Handles mnuFileRecent.Click
        AppUI.ShowRecentReportFiles(Me)
    End Sub

    ''' <summary>
    ''' Opens a report file picked in the recent files list in the report designer.
    ''' </summary>
    Public Sub OpenMRUFile(ByVal fileName As String) Implements UtilityLibrary.IMRUClient.OpenMRUFile
        AppUI.ShowReportDesigner()
        AppUI.ReportDesigner.OpenMRUFile(fileName)
    End Sub

    Private Sub ToolsItemDataTableDesigner_Click(sender As Object, e As EventArgs) Handles ToolsItemDataTableDesigner.Click
    End Sub

    Private Sub ToolsItemDigitalStopwatch_Click(sender As Object, e As EventArgs) Handles ToolsItemDigitalStopwatch.Click
    End Sub

    Private Sub mnuSecurityFileEncryptionTool_Click(sender As Object, e As EventArgs) Handles mnuSecurityFileEncryptionTool.Click
        AppUI.ShowFileEncryptionTool(Me)
    End Sub

    Private Sub ToolsItemWebScrapingDesigner_Click(sender As Object, e As EventArgs) Handles ToolsItemWebScrapingDesigner.Click
        AppUI.ShowDataAssetTool("WebscrapeDesignForm", Me)
    End Sub

    Private Sub ToolsItemDataSheetsEditor_Click(sender As Object, e As EventArgs) Handles ToolsItemDataSheetsEditor.Click
        AppUI.ShowDataAssetTool("DataViewForm", Me)
    End Sub

    Private Sub ToolsItemTextCleaner_Click(sender As Object, e As EventArgs) Handles ToolsItemTextCleaner.Click
    End Sub

    Private Sub ToolsItemPDFViewer_Click(sender As Object, e As EventArgs) Handles ToolsItemPDFViewer.Click
    End Sub

    Private Sub mnuManagementTemplates_Click(sender As Object, e As EventArgs) Handles mnuManagementTemplates.Click
        AppUI.ShowReportTemplateManagement(Me)
    End Sub

    Private Sub mnuManagementPublish_Click(sender As Object, e As EventArgs) Handles mnuManagementPublish.Click
        AppUI.ShowReportPublishManagement(Me)
    End Sub

    Private Sub mnuManagementFilePackage_Click(sender As Object, e As EventArgs) Handles mnuManagementFilePackage.Click
        AppUI.ShowDataAssetTool("FilePackageManagerForm", Me)
    End Sub

    Private Sub mnuManagementPassword_Click(sender As Object, e As EventArgs) Handles mnuManagementPassword.Click
        AppUI.ShowDataAssetTool("PasswordManagementForm", Me)
    End Sub

    Private Sub ToolsItemUtilityTextEditor_Click(sender As Object, e As EventArgs) Handles ToolsItemUtilityTextEditor.Click
        ' A log is plain text, opened and saved as such in the rich text editor.
        ContentEditor.EditorWindows.ShowRTFEditor()
    End Sub

    Private Sub RSSFeedsToolStripMenuItem_Click(sender As Object, e As EventArgs)
    End Sub

    Private Sub ReportManagerToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ReportManagerToolStripMenuItem.Click
        AppUI.ShowReportTemplateManagement(Me)
    End Sub

    Private Sub mnuHelpAbout_Click(sender As Object, e As EventArgs) Handles mnuHelpAbout.Click
        ISetup.ShowAbout()
    End Sub

    Private Sub mnuHelpHardwareID_Click(sender As Object, e As EventArgs) Handles mnuHelpHardwareID.Click
        ISetup.ShowHardwareID()
    End Sub

    Private Sub mnuHelpLicenseInfo_Click(sender As Object, e As EventArgs) Handles mnuHelpLicenseInfo.Click
        ISetup.ShowLicenseInfo()
    End Sub

    ''' <summary>
    ''' Large icons (True) or details (False): the View menu and the tool bar check the one shown,
    ''' and the list follows.
    ''' </summary>
    Private Sub SetLargeIcons(ByVal large As Boolean)
        mnuViewLargeIcons.Checked = large
        LargeIconsToolStripButton.Checked = large
        mnuListDetails.Checked = Not large
        DetailsIconsToolStripButton.Checked = Not large
        InitView()
    End Sub

End Class
End Namespace
