Namespace DataReportDesigner
Partial Class ReportDesignerForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip()
        Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.newToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileOpenReport = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileRecent = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileSaveReportToolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFileSave = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileSaveAs = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileCloseReport = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileConnectDataToolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFileOpenDataSource = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileCloseDataSource = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileSaveHTMLToolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFileSaveHTML = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFilePrintToolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFilePageSetup = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFilePreviewReport = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFilePrint = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileRecentSeperator = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFileExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEdit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuNewReportItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator14 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuCutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCopyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPasteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDeleteReportItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuMoveUpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMoveDownToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEditMoveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuBuild = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuBuildRun = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuBuildReload = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuBuildValidate = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ShowBuildLogToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuToolsMain = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsItemChartDesigner = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsItemFragmentLibrary = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsItemReportTemplates = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSecurity = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSecurityEncryptionTool = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSecurityDecryptionTool = New System.Windows.Forms.ToolStripMenuItem()
        Me.NewReportSectionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NewReportGroupToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NewReportParagraphToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NewReportDataTableToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NewReportChartToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NewQueryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NewConstantToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NewImageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NewRuleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NewSubReportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip = New System.Windows.Forms.ToolStrip()
        Me.OpenToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.SaveToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.EditToolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.NewReportItemButton = New System.Windows.Forms.ToolStripDropDownButton()
        Me.MoveUpToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.MoveDownToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ExecuteToolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.ExecuteToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.PrintPreviewToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ConnectionToolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.btnOpenDataSource = New System.Windows.Forms.ToolStripButton()
        Me.btnCloseDataSource = New System.Windows.Forms.ToolStripButton()
        Me.AppsToolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.ExitToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.NewReportItemContextMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.NewReportSectionButton = New System.Windows.Forms.ToolStripMenuItem()
        Me.NewReportGroupButton = New System.Windows.Forms.ToolStripMenuItem()
        Me.NewReportParagraphButton = New System.Windows.Forms.ToolStripMenuItem()
        Me.NewReportDataTableButton = New System.Windows.Forms.ToolStripMenuItem()
        Me.NewReportChartButton = New System.Windows.Forms.ToolStripMenuItem()
        Me.NewReportQueryButton = New System.Windows.Forms.ToolStripMenuItem()
        Me.NewReportConstantButton = New System.Windows.Forms.ToolStripMenuItem()
        Me.NewReportImageButton = New System.Windows.Forms.ToolStripMenuItem()
        Me.NewReportRuleButton = New System.Windows.Forms.ToolStripMenuItem()
        Me.NewSubReportButton = New System.Windows.Forms.ToolStripMenuItem()
        Me.TreeViewContextMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CutTreeContextMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.CopyTreeContextMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.PasteTreeContextMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteTreeContextMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.TreeCopyPasteToolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.MoveUpTreeContextMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.MoveDownTreeContextMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.MoveTreeContextMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEditReportItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditTreeContextMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NewReportCalendarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NewReportCalendarButton = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsItemTextEditor = New System.Windows.Forms.ToolStripMenuItem()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer()
        Me.SplitContainer3 = New System.Windows.Forms.SplitContainer()
        Me.trvReport = New System.Windows.Forms.TreeView()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblReportItem = New System.Windows.Forms.Label()
        Me.ItemProperties = New System.Windows.Forms.PropertyGrid()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblDataSource = New System.Windows.Forms.Label()
        Me.DataSourceProperties = New System.Windows.Forms.PropertyGrid()
        Me.tabReportView = New System.Windows.Forms.TabControl()
        Me.tabOutputHTML = New System.Windows.Forms.TabPage()
        Me.tabReportXML = New System.Windows.Forms.TabPage()
        Me.tabDataTree = New System.Windows.Forms.TabPage()
        Me.DRSReportViewer = New MIROVAN.DataReportDesigner.HTMLDataReportViewer()
        Me.XmlReport = New ICSharpCode.XmlEditor.XmlEditorControl()
        Me.XmlDataTree = New MIROVAN.EnhControls.XMLTreeView()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatus = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusFileName = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusConnected = New System.Windows.Forms.ToolStripStatusLabel()
        Me.saveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.PageSetupDialog1 = New System.Windows.Forms.PageSetupDialog()
        Me.MainMenu1.SuspendLayout()
        Me.ToolStrip.SuspendLayout()
        Me.NewReportItemContextMenu.SuspendLayout()
        Me.TreeViewContextMenu.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        CType(Me.SplitContainer3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer3.Panel1.SuspendLayout()
        Me.SplitContainer3.Panel2.SuspendLayout()
        Me.SplitContainer3.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.tabReportView.SuspendLayout()
        Me.tabOutputHTML.SuspendLayout()
        Me.tabReportXML.SuspendLayout()
        Me.tabDataTree.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MainMenu1
        '
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile, Me.mnuEdit, Me.mnuBuild, Me.mnuToolsMain, Me.mnuSecurity})
        Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.Size = New System.Drawing.Size(1024, 24)
        Me.MainMenu1.TabIndex = 0
        '
        'mnuFile
        '
        Me.mnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.newToolStripMenuItem, Me.mnuFileOpenReport, Me.mnuFileRecent, Me.mnuFileSaveReportToolStripSeparator, Me.mnuFileSave, Me.mnuFileSaveAs, Me.mnuFileCloseReport, Me.mnuFileConnectDataToolStripSeparator, Me.mnuFileOpenDataSource, Me.mnuFileCloseDataSource, Me.mnuFileSaveHTMLToolStripSeparator, Me.mnuFileSaveHTML, Me.mnuFilePrintToolStripSeparator, Me.mnuFilePageSetup, Me.mnuFilePreviewReport, Me.mnuFilePrint, Me.mnuFileRecentSeperator, Me.mnuFileExit})
        Me.mnuFile.Name = "mnuFile"
        Me.mnuFile.Size = New System.Drawing.Size(46, 20)
        Me.mnuFile.Text = "&File"
        '
        'newToolStripMenuItem
        '
        Me.newToolStripMenuItem.Name = "newToolStripMenuItem"
        Me.newToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.newToolStripMenuItem.Text = "&New"
        '
        'mnuFileOpenReport
        '
        Me.mnuFileOpenReport.Name = "mnuFileOpenReport"
        Me.mnuFileOpenReport.Size = New System.Drawing.Size(200, 22)
        Me.mnuFileOpenReport.Text = "&Open Report..."
        '
        'mnuFileRecent
        '
        Me.mnuFileRecent.Name = "mnuFileRecent"
        Me.mnuFileRecent.Size = New System.Drawing.Size(200, 22)
        Me.mnuFileRecent.Text = "Recent Files"
        '
        'mnuFileSaveReportToolStripSeparator
        '
        Me.mnuFileSaveReportToolStripSeparator.Name = "mnuFileSaveReportToolStripSeparator"
        Me.mnuFileSaveReportToolStripSeparator.Size = New System.Drawing.Size(197, 6)
        '
        'mnuFileSave
        '
        Me.mnuFileSave.Name = "mnuFileSave"
        Me.mnuFileSave.Size = New System.Drawing.Size(200, 22)
        Me.mnuFileSave.Text = "&Save"
        Me.mnuFileSave.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        '
        'mnuFileSaveAs
        '
        Me.mnuFileSaveAs.Name = "mnuFileSaveAs"
        Me.mnuFileSaveAs.Size = New System.Drawing.Size(200, 22)
        Me.mnuFileSaveAs.Text = "Save &As..."
        '
        'mnuFileCloseReport
        '
        Me.mnuFileCloseReport.Name = "mnuFileCloseReport"
        Me.mnuFileCloseReport.Size = New System.Drawing.Size(200, 22)
        Me.mnuFileCloseReport.Text = "&Close Report"
        '
        'mnuFileConnectDataToolStripSeparator
        '
        Me.mnuFileConnectDataToolStripSeparator.Name = "mnuFileConnectDataToolStripSeparator"
        Me.mnuFileConnectDataToolStripSeparator.Size = New System.Drawing.Size(197, 6)
        '
        'mnuFileOpenDataSource
        '
        Me.mnuFileOpenDataSource.Name = "mnuFileOpenDataSource"
        Me.mnuFileOpenDataSource.Size = New System.Drawing.Size(200, 22)
        Me.mnuFileOpenDataSource.Text = "Open Data Source..."
        '
        'mnuFileCloseDataSource
        '
        Me.mnuFileCloseDataSource.Name = "mnuFileCloseDataSource"
        Me.mnuFileCloseDataSource.Size = New System.Drawing.Size(200, 22)
        Me.mnuFileCloseDataSource.Text = "Close Data Source"
        '
        'mnuFileSaveHTMLToolStripSeparator
        '
        Me.mnuFileSaveHTMLToolStripSeparator.Name = "mnuFileSaveHTMLToolStripSeparator"
        Me.mnuFileSaveHTMLToolStripSeparator.Size = New System.Drawing.Size(197, 6)
        '
        'mnuFileSaveHTML
        '
        Me.mnuFileSaveHTML.Name = "mnuFileSaveHTML"
        Me.mnuFileSaveHTML.Size = New System.Drawing.Size(200, 22)
        Me.mnuFileSaveHTML.Text = "Save HTML..."
        '
        'mnuFileSavePDF
        '
        Me.mnuFileSavePDF = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileSavePDF.Name = "mnuFileSavePDF"
        Me.mnuFileSavePDF.Size = New System.Drawing.Size(200, 22)
        Me.mnuFileSavePDF.Text = "Save PDF..."
        Me.mnuFile.DropDownItems.Insert(Me.mnuFile.DropDownItems.IndexOf(Me.mnuFileSaveHTML) + 1, Me.mnuFileSavePDF)
        '
        'mnuFilePublishReport
        '
        Me.mnuFilePublishReport = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFilePublishPDF = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFilePublishReport.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFilePublishPDF})
        Me.mnuFilePublishReport.Name = "mnuFilePublishReport"
        Me.mnuFilePublishReport.Size = New System.Drawing.Size(200, 22)
        Me.mnuFilePublishReport.Text = "Publish Report"
        Me.mnuFile.DropDownItems.Insert(Me.mnuFile.DropDownItems.IndexOf(Me.mnuFileSavePDF) + 1, Me.mnuFilePublishReport)
        '
        'mnuFilePublishPDF
        '
        Me.mnuFilePublishPDF.Name = "mnuFilePublishPDF"
        Me.mnuFilePublishPDF.Size = New System.Drawing.Size(200, 22)
        Me.mnuFilePublishPDF.Text = "PDF..."
        '
        'mnuFilePrintToolStripSeparator
        '
        Me.mnuFilePrintToolStripSeparator.Name = "mnuFilePrintToolStripSeparator"
        Me.mnuFilePrintToolStripSeparator.Size = New System.Drawing.Size(197, 6)
        '
        'mnuFilePageSetup
        '
        Me.mnuFilePageSetup.Name = "mnuFilePageSetup"
        Me.mnuFilePageSetup.Size = New System.Drawing.Size(200, 22)
        Me.mnuFilePageSetup.Text = "Page Set&up..."
        '
        'mnuFilePreviewReport
        '
        Me.mnuFilePreviewReport.Name = "mnuFilePreviewReport"
        Me.mnuFilePreviewReport.Size = New System.Drawing.Size(200, 22)
        Me.mnuFilePreviewReport.Text = "Print Pre&view"
        '
        'mnuFilePrint
        '
        Me.mnuFilePrint.Name = "mnuFilePrint"
        Me.mnuFilePrint.Size = New System.Drawing.Size(200, 22)
        Me.mnuFilePrint.Text = "&Print..."
        '
        'mnuFileRecentSeperator
        '
        Me.mnuFileRecentSeperator.Name = "mnuFileRecentSeperator"
        Me.mnuFileRecentSeperator.Size = New System.Drawing.Size(197, 6)
        '
        'mnuFileExit
        '
        Me.mnuFileExit.Name = "mnuFileExit"
        Me.mnuFileExit.Size = New System.Drawing.Size(200, 22)
        Me.mnuFileExit.Text = "E&xit"
        '
        'mnuEdit
        '
        Me.mnuEdit.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuNewReportItem, Me.mnuEditReportItem, Me.ToolStripSeparator14, Me.mnuCutToolStripMenuItem, Me.mnuCopyToolStripMenuItem, Me.mnuPasteToolStripMenuItem, Me.mnuDeleteReportItem, Me.ToolStripSeparator10, Me.mnuMoveUpToolStripMenuItem, Me.mnuMoveDownToolStripMenuItem, Me.mnuEditMoveToolStripMenuItem})
        Me.mnuEdit.Name = "mnuEdit"
        Me.mnuEdit.Size = New System.Drawing.Size(46, 20)
        Me.mnuEdit.Text = "&Edit"
        '
        'mnuNewReportItem
        '
        Me.mnuNewReportItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewReportSectionToolStripMenuItem, Me.NewReportGroupToolStripMenuItem, Me.NewReportParagraphToolStripMenuItem, Me.NewReportDataTableToolStripMenuItem, Me.NewReportChartToolStripMenuItem, Me.NewQueryToolStripMenuItem, Me.NewConstantToolStripMenuItem, Me.NewImageToolStripMenuItem, Me.NewReportCalendarToolStripMenuItem, Me.NewRuleToolStripMenuItem, Me.NewSubReportToolStripMenuItem})
        Me.mnuNewReportItem.Name = "mnuNewReportItem"
        Me.mnuNewReportItem.Size = New System.Drawing.Size(200, 22)
        Me.mnuNewReportItem.Text = "&New Report Item"
        '
        'ToolStripSeparator14
        '
        Me.ToolStripSeparator14.Name = "ToolStripSeparator14"
        Me.ToolStripSeparator14.Size = New System.Drawing.Size(197, 6)
        '
        'mnuCutToolStripMenuItem
        '
        Me.mnuCutToolStripMenuItem.Name = "mnuCutToolStripMenuItem"
        Me.mnuCutToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.mnuCutToolStripMenuItem.Text = "Cu&t"
        '
        'mnuCopyToolStripMenuItem
        '
        Me.mnuCopyToolStripMenuItem.Name = "mnuCopyToolStripMenuItem"
        Me.mnuCopyToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.mnuCopyToolStripMenuItem.Text = "&Copy"
        '
        'mnuPasteToolStripMenuItem
        '
        Me.mnuPasteToolStripMenuItem.Name = "mnuPasteToolStripMenuItem"
        Me.mnuPasteToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.mnuPasteToolStripMenuItem.Text = "&Paste"
        '
        'mnuDeleteReportItem
        '
        Me.mnuDeleteReportItem.Name = "mnuDeleteReportItem"
        Me.mnuDeleteReportItem.Size = New System.Drawing.Size(200, 22)
        Me.mnuDeleteReportItem.Text = "&Delete"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(197, 6)
        '
        'mnuMoveUpToolStripMenuItem
        '
        Me.mnuMoveUpToolStripMenuItem.Name = "mnuMoveUpToolStripMenuItem"
        Me.mnuMoveUpToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.mnuMoveUpToolStripMenuItem.Text = "Move &Up"
        '
        'mnuMoveDownToolStripMenuItem
        '
        Me.mnuMoveDownToolStripMenuItem.Name = "mnuMoveDownToolStripMenuItem"
        Me.mnuMoveDownToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.mnuMoveDownToolStripMenuItem.Text = "Move Do&wn"
        '
        'mnuEditMoveToolStripMenuItem
        '
        Me.mnuEditMoveToolStripMenuItem.Name = "mnuEditMoveToolStripMenuItem"
        Me.mnuEditMoveToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.mnuEditMoveToolStripMenuItem.Text = "Move to &Folder..."
        '
        'mnuBuild
        '
        Me.mnuBuild.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuBuildRun, Me.mnuBuildReload, Me.mnuBuildValidate, Me.ToolStripSeparator1, Me.ShowBuildLogToolStripMenuItem})
        Me.mnuBuild.Name = "mnuBuild"
        Me.mnuBuild.Size = New System.Drawing.Size(46, 20)
        Me.mnuBuild.Text = "&Build"
        '
        'mnuBuildSectionPDF
        '
        Me.mnuBuildSectionPDF = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuBuildSectionPDF.Name = "mnuBuildSectionPDF"
        Me.mnuBuildSectionPDF.Size = New System.Drawing.Size(200, 22)
        Me.mnuBuildSectionPDF.Text = "Section PDF..."
        Me.mnuBuild.DropDownItems.Insert(Me.mnuBuild.DropDownItems.IndexOf(Me.mnuBuildValidate) + 1, Me.mnuBuildSectionPDF)
        '
        'mnuBuildRun
        '
        Me.mnuBuildRun.Name = "mnuBuildRun"
        Me.mnuBuildRun.Size = New System.Drawing.Size(200, 22)
        Me.mnuBuildRun.Text = "&Run"
        Me.mnuBuildRun.ShortcutKeys = System.Windows.Forms.Keys.F5
        '
        'mnuBuildReload
        '
        Me.mnuBuildReload.Name = "mnuBuildReload"
        Me.mnuBuildReload.Size = New System.Drawing.Size(200, 22)
        Me.mnuBuildReload.Text = "Re&load"
        '
        'mnuBuildValidate
        '
        Me.mnuBuildValidate.Name = "mnuBuildValidate"
        Me.mnuBuildValidate.Size = New System.Drawing.Size(200, 22)
        Me.mnuBuildValidate.Text = "&Validate"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(197, 6)
        '
        'ShowBuildLogToolStripMenuItem
        '
        Me.ShowBuildLogToolStripMenuItem.Name = "ShowBuildLogToolStripMenuItem"
        Me.ShowBuildLogToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.ShowBuildLogToolStripMenuItem.Text = "Show Build &Log"
        '
        'mnuToolsMain
        '
        Me.mnuToolsMain.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolsItemChartDesigner, Me.ToolsItemFragmentLibrary, Me.ToolsItemReportTemplates, Me.ToolsItemTextEditor})
        Me.mnuToolsMain.Name = "mnuToolsMain"
        Me.mnuToolsMain.Size = New System.Drawing.Size(46, 20)
        Me.mnuToolsMain.Text = "&Tools"
        '
        'ToolsItemChartDesigner
        '
        Me.ToolsItemChartDesigner.Name = "ToolsItemChartDesigner"
        Me.ToolsItemChartDesigner.Size = New System.Drawing.Size(200, 22)
        Me.ToolsItemChartDesigner.Text = "&Chart Designer"
        '
        'ToolsItemFragmentLibrary
        '
        Me.ToolsItemFragmentLibrary.Name = "ToolsItemFragmentLibrary"
        Me.ToolsItemFragmentLibrary.Size = New System.Drawing.Size(200, 22)
        Me.ToolsItemFragmentLibrary.Text = "&Fragment Library"
        '
        'ToolsItemReportTemplates
        '
        Me.ToolsItemReportTemplates.Name = "ToolsItemReportTemplates"
        Me.ToolsItemReportTemplates.Size = New System.Drawing.Size(200, 22)
        Me.ToolsItemReportTemplates.Text = "Report &Templates"
        '
        'mnuSecurity
        '
        Me.mnuSecurity.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuSecurityEncryptionTool, Me.mnuSecurityDecryptionTool})
        Me.mnuSecurity.Name = "mnuSecurity"
        Me.mnuSecurity.Size = New System.Drawing.Size(46, 20)
        Me.mnuSecurity.Text = "&Security"
        '
        'mnuSecurityEncryptionTool
        '
        Me.mnuSecurityEncryptionTool.Name = "mnuSecurityEncryptionTool"
        Me.mnuSecurityEncryptionTool.Size = New System.Drawing.Size(200, 22)
        Me.mnuSecurityEncryptionTool.Text = "&Encryption Tool"
        '
        'mnuSecurityDecryptionTool
        '
        Me.mnuSecurityDecryptionTool.Name = "mnuSecurityDecryptionTool"
        Me.mnuSecurityDecryptionTool.Size = New System.Drawing.Size(200, 22)
        Me.mnuSecurityDecryptionTool.Text = "&Decryption Tool"
        '
        'NewReportSectionToolStripMenuItem
        '
        Me.NewReportSectionToolStripMenuItem.Name = "NewReportSectionToolStripMenuItem"
        Me.NewReportSectionToolStripMenuItem.Size = New System.Drawing.Size(160, 22)
        Me.NewReportSectionToolStripMenuItem.Text = "Section"
        '
        'NewReportGroupToolStripMenuItem
        '
        Me.NewReportGroupToolStripMenuItem.Name = "NewReportGroupToolStripMenuItem"
        Me.NewReportGroupToolStripMenuItem.Size = New System.Drawing.Size(160, 22)
        Me.NewReportGroupToolStripMenuItem.Text = "Group"
        '
        'NewReportParagraphToolStripMenuItem
        '
        Me.NewReportParagraphToolStripMenuItem.Name = "NewReportParagraphToolStripMenuItem"
        Me.NewReportParagraphToolStripMenuItem.Size = New System.Drawing.Size(160, 22)
        Me.NewReportParagraphToolStripMenuItem.Text = "Paragraph"
        '
        'NewReportDataTableToolStripMenuItem
        '
        Me.NewReportDataTableToolStripMenuItem.Name = "NewReportDataTableToolStripMenuItem"
        Me.NewReportDataTableToolStripMenuItem.Size = New System.Drawing.Size(160, 22)
        Me.NewReportDataTableToolStripMenuItem.Text = "Data Table"
        '
        'NewReportChartToolStripMenuItem
        '
        Me.NewReportChartToolStripMenuItem.Name = "NewReportChartToolStripMenuItem"
        Me.NewReportChartToolStripMenuItem.Size = New System.Drawing.Size(160, 22)
        Me.NewReportChartToolStripMenuItem.Text = "Chart"
        '
        'NewQueryToolStripMenuItem
        '
        Me.NewQueryToolStripMenuItem.Name = "NewQueryToolStripMenuItem"
        Me.NewQueryToolStripMenuItem.Size = New System.Drawing.Size(160, 22)
        Me.NewQueryToolStripMenuItem.Text = "Query"
        '
        'NewConstantToolStripMenuItem
        '
        Me.NewConstantToolStripMenuItem.Name = "NewConstantToolStripMenuItem"
        Me.NewConstantToolStripMenuItem.Size = New System.Drawing.Size(160, 22)
        Me.NewConstantToolStripMenuItem.Text = "Constant"
        '
        'NewImageToolStripMenuItem
        '
        Me.NewImageToolStripMenuItem.Name = "NewImageToolStripMenuItem"
        Me.NewImageToolStripMenuItem.Size = New System.Drawing.Size(160, 22)
        Me.NewImageToolStripMenuItem.Text = "Image"
        '
        'NewRuleToolStripMenuItem
        '
        Me.NewRuleToolStripMenuItem.Name = "NewRuleToolStripMenuItem"
        Me.NewRuleToolStripMenuItem.Size = New System.Drawing.Size(160, 22)
        Me.NewRuleToolStripMenuItem.Text = "Rule"
        '
        'NewSubReportToolStripMenuItem
        '
        Me.NewSubReportToolStripMenuItem.Name = "NewSubReportToolStripMenuItem"
        Me.NewSubReportToolStripMenuItem.Size = New System.Drawing.Size(160, 22)
        Me.NewSubReportToolStripMenuItem.Text = "Sub Report"
        '
        'ToolStrip
        '
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OpenToolStripButton, Me.SaveToolStripButton, Me.EditToolStripSeparator, Me.NewReportItemButton, Me.MoveUpToolStripButton, Me.MoveDownToolStripButton, Me.ExecuteToolStripSeparator, Me.ExecuteToolStripButton, Me.PrintPreviewToolStripButton, Me.ConnectionToolStripSeparator, Me.btnOpenDataSource, Me.btnCloseDataSource, Me.AppsToolStripSeparator, Me.ExitToolStripButton})
        Me.ToolStrip.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.Size = New System.Drawing.Size(1024, 25)
        Me.ToolStrip.TabIndex = 1
        '
        'OpenToolStripButton
        '
        Me.OpenToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.OpenToolStripButton.Name = "OpenToolStripButton"
        Me.OpenToolStripButton.Size = New System.Drawing.Size(36, 22)
        Me.OpenToolStripButton.Text = "Open"
        '
        'SaveToolStripButton
        '
        Me.SaveToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.SaveToolStripButton.Name = "SaveToolStripButton"
        Me.SaveToolStripButton.Size = New System.Drawing.Size(36, 22)
        Me.SaveToolStripButton.Text = "Save"
        '
        'EditToolStripSeparator
        '
        Me.EditToolStripSeparator.Name = "EditToolStripSeparator"
        Me.EditToolStripSeparator.Size = New System.Drawing.Size(6, 25)
        '
        'NewReportItemButton
        '
        Me.NewReportItemButton.DropDown = Me.NewReportItemContextMenu
        Me.NewReportItemButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.NewReportItemButton.Name = "NewReportItemButton"
        Me.NewReportItemButton.Size = New System.Drawing.Size(64, 22)
        Me.NewReportItemButton.Text = "New Item"
        '
        'MoveUpToolStripButton
        '
        Me.MoveUpToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.MoveUpToolStripButton.Name = "MoveUpToolStripButton"
        Me.MoveUpToolStripButton.Size = New System.Drawing.Size(22, 22)
        Me.MoveUpToolStripButton.Text = "Up"
        '
        'MoveDownToolStripButton
        '
        Me.MoveDownToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.MoveDownToolStripButton.Name = "MoveDownToolStripButton"
        Me.MoveDownToolStripButton.Size = New System.Drawing.Size(36, 22)
        Me.MoveDownToolStripButton.Text = "Down"
        '
        'ExecuteToolStripSeparator
        '
        Me.ExecuteToolStripSeparator.Name = "ExecuteToolStripSeparator"
        Me.ExecuteToolStripSeparator.Size = New System.Drawing.Size(6, 25)
        '
        'ExecuteToolStripButton
        '
        Me.ExecuteToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ExecuteToolStripButton.Name = "ExecuteToolStripButton"
        Me.ExecuteToolStripButton.Size = New System.Drawing.Size(43, 22)
        Me.ExecuteToolStripButton.Text = "Build"
        '
        'PrintPreviewToolStripButton
        '
        Me.PrintPreviewToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.PrintPreviewToolStripButton.Name = "PrintPreviewToolStripButton"
        Me.PrintPreviewToolStripButton.Size = New System.Drawing.Size(57, 22)
        Me.PrintPreviewToolStripButton.Text = "Preview"
        '
        'ConnectionToolStripSeparator
        '
        Me.ConnectionToolStripSeparator.Name = "ConnectionToolStripSeparator"
        Me.ConnectionToolStripSeparator.Size = New System.Drawing.Size(6, 25)
        '
        'btnOpenDataSource
        '
        Me.btnOpenDataSource.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btnOpenDataSource.Name = "btnOpenDataSource"
        Me.btnOpenDataSource.Size = New System.Drawing.Size(71, 22)
        Me.btnOpenDataSource.Text = "Open Data"
        '
        'btnCloseDataSource
        '
        Me.btnCloseDataSource.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btnCloseDataSource.Name = "btnCloseDataSource"
        Me.btnCloseDataSource.Size = New System.Drawing.Size(78, 22)
        Me.btnCloseDataSource.Text = "Close Data"
        '
        'AppsToolStripSeparator
        '
        Me.AppsToolStripSeparator.Name = "AppsToolStripSeparator"
        Me.AppsToolStripSeparator.Size = New System.Drawing.Size(6, 25)
        '
        'ExitToolStripButton
        '
        Me.ExitToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ExitToolStripButton.Name = "ExitToolStripButton"
        Me.ExitToolStripButton.Size = New System.Drawing.Size(36, 22)
        Me.ExitToolStripButton.Text = "Exit"
        '
        'NewReportItemContextMenu
        '
        Me.NewReportItemContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewReportSectionButton, Me.NewReportGroupButton, Me.NewReportParagraphButton, Me.NewReportDataTableButton, Me.NewReportChartButton, Me.NewReportQueryButton, Me.NewReportConstantButton, Me.NewReportImageButton, Me.NewReportCalendarButton, Me.NewReportRuleButton, Me.NewSubReportButton})
        Me.NewReportItemContextMenu.Name = "NewReportItemContextMenu"
        Me.NewReportItemContextMenu.OwnerItem = Me.NewReportItemButton
        Me.NewReportItemContextMenu.Size = New System.Drawing.Size(161, 224)
        '
        'NewReportSectionButton
        '
        Me.NewReportSectionButton.Name = "NewReportSectionButton"
        Me.NewReportSectionButton.Size = New System.Drawing.Size(160, 22)
        Me.NewReportSectionButton.Text = "Section"
        '
        'NewReportGroupButton
        '
        Me.NewReportGroupButton.Name = "NewReportGroupButton"
        Me.NewReportGroupButton.Size = New System.Drawing.Size(160, 22)
        Me.NewReportGroupButton.Text = "Group"
        '
        'NewReportParagraphButton
        '
        Me.NewReportParagraphButton.Name = "NewReportParagraphButton"
        Me.NewReportParagraphButton.Size = New System.Drawing.Size(160, 22)
        Me.NewReportParagraphButton.Text = "Paragraph"
        '
        'NewReportDataTableButton
        '
        Me.NewReportDataTableButton.Name = "NewReportDataTableButton"
        Me.NewReportDataTableButton.Size = New System.Drawing.Size(160, 22)
        Me.NewReportDataTableButton.Text = "Data Table"
        '
        'NewReportChartButton
        '
        Me.NewReportChartButton.Name = "NewReportChartButton"
        Me.NewReportChartButton.Size = New System.Drawing.Size(160, 22)
        Me.NewReportChartButton.Text = "Chart"
        '
        'NewReportQueryButton
        '
        Me.NewReportQueryButton.Name = "NewReportQueryButton"
        Me.NewReportQueryButton.Size = New System.Drawing.Size(160, 22)
        Me.NewReportQueryButton.Text = "Query"
        '
        'NewReportConstantButton
        '
        Me.NewReportConstantButton.Name = "NewReportConstantButton"
        Me.NewReportConstantButton.Size = New System.Drawing.Size(160, 22)
        Me.NewReportConstantButton.Text = "Constant"
        '
        'NewReportImageButton
        '
        Me.NewReportImageButton.Name = "NewReportImageButton"
        Me.NewReportImageButton.Size = New System.Drawing.Size(160, 22)
        Me.NewReportImageButton.Text = "Image"
        '
        'NewReportRuleButton
        '
        Me.NewReportRuleButton.Name = "NewReportRuleButton"
        Me.NewReportRuleButton.Size = New System.Drawing.Size(160, 22)
        Me.NewReportRuleButton.Text = "Rule"
        '
        'NewSubReportButton
        '
        Me.NewSubReportButton.Name = "NewSubReportButton"
        Me.NewSubReportButton.Size = New System.Drawing.Size(160, 22)
        Me.NewSubReportButton.Text = "Sub Report"
        '
        'TreeViewContextMenu
        '
        Me.TreeViewContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EditTreeContextMenuItem, Me.CutTreeContextMenu, Me.CopyTreeContextMenu, Me.PasteTreeContextMenu, Me.DeleteTreeContextMenu, Me.TreeCopyPasteToolStripSeparator, Me.MoveUpTreeContextMenu, Me.MoveDownTreeContextMenu, Me.MoveTreeContextMenu})
        Me.TreeViewContextMenu.Name = "TreeViewContextMenu"
        Me.TreeViewContextMenu.Size = New System.Drawing.Size(141, 142)
        '
        'CutTreeContextMenu
        '
        Me.CutTreeContextMenu.Name = "CutTreeContextMenu"
        Me.CutTreeContextMenu.Size = New System.Drawing.Size(140, 22)
        Me.CutTreeContextMenu.Text = "Cu&t"
        '
        'CopyTreeContextMenu
        '
        Me.CopyTreeContextMenu.Name = "CopyTreeContextMenu"
        Me.CopyTreeContextMenu.Size = New System.Drawing.Size(140, 22)
        Me.CopyTreeContextMenu.Text = "&Copy"
        '
        'PasteTreeContextMenu
        '
        Me.PasteTreeContextMenu.Name = "PasteTreeContextMenu"
        Me.PasteTreeContextMenu.Size = New System.Drawing.Size(140, 22)
        Me.PasteTreeContextMenu.Text = "&Paste"
        '
        'DeleteTreeContextMenu
        '
        Me.DeleteTreeContextMenu.Name = "DeleteTreeContextMenu"
        Me.DeleteTreeContextMenu.Size = New System.Drawing.Size(140, 22)
        Me.DeleteTreeContextMenu.Text = "&Delete"
        '
        'TreeCopyPasteToolStripSeparator
        '
        Me.TreeCopyPasteToolStripSeparator.Name = "TreeCopyPasteToolStripSeparator"
        Me.TreeCopyPasteToolStripSeparator.Size = New System.Drawing.Size(137, 6)
        '
        'MoveUpTreeContextMenu
        '
        Me.MoveUpTreeContextMenu.Name = "MoveUpTreeContextMenu"
        Me.MoveUpTreeContextMenu.Size = New System.Drawing.Size(140, 22)
        Me.MoveUpTreeContextMenu.Text = "Move &Up"
        '
        'MoveDownTreeContextMenu
        '
        Me.MoveDownTreeContextMenu.Name = "MoveDownTreeContextMenu"
        Me.MoveDownTreeContextMenu.Size = New System.Drawing.Size(140, 22)
        Me.MoveDownTreeContextMenu.Text = "Move Do&wn"
        '
        'MoveTreeContextMenu
        '
        Me.MoveTreeContextMenu.Name = "MoveTreeContextMenu"
        Me.MoveTreeContextMenu.Size = New System.Drawing.Size(140, 22)
        Me.MoveTreeContextMenu.Text = "Move to &Folder..."
        '
        'mnuEditReportItem
        '
        Me.mnuEditReportItem.Name = "mnuEditReportItem"
        Me.mnuEditReportItem.Size = New System.Drawing.Size(200, 22)
        Me.mnuEditReportItem.Text = "&Edit Report Item..."
        '
        'EditTreeContextMenuItem
        '
        Me.EditTreeContextMenuItem.Name = "EditTreeContextMenuItem"
        Me.EditTreeContextMenuItem.Size = New System.Drawing.Size(140, 22)
        Me.EditTreeContextMenuItem.Text = "&Edit..."
        '
        'NewReportCalendarToolStripMenuItem
        '
        Me.NewReportCalendarToolStripMenuItem.Name = "NewReportCalendarToolStripMenuItem"
        Me.NewReportCalendarToolStripMenuItem.Size = New System.Drawing.Size(160, 22)
        Me.NewReportCalendarToolStripMenuItem.Text = "Calendar"
        '
        'NewReportCalendarButton
        '
        Me.NewReportCalendarButton.Name = "NewReportCalendarButton"
        Me.NewReportCalendarButton.Size = New System.Drawing.Size(160, 22)
        Me.NewReportCalendarButton.Text = "Calendar"
        '
        'ToolsItemTextEditor
        '
        Me.ToolsItemTextEditor.Name = "ToolsItemTextEditor"
        Me.ToolsItemTextEditor.Size = New System.Drawing.Size(200, 22)
        Me.ToolsItemTextEditor.Text = "Te&xt Editor"
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Panel1.Controls.Add(Me.SplitContainer2)
        Me.SplitContainer1.Panel2.Controls.Add(Me.tabReportView)
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 49)
        Me.SplitContainer1.Size = New System.Drawing.Size(1024, 657)
        Me.SplitContainer1.TabIndex = 2
        '
        'SplitContainer2
        '
        Me.SplitContainer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer2.Name = "SplitContainer2"
        Me.SplitContainer2.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.SplitContainer2.Panel1.Controls.Add(Me.trvReport)
        Me.SplitContainer2.Panel2.Controls.Add(Me.SplitContainer3)
        Me.SplitContainer2.Size = New System.Drawing.Size(320, 657)
        '
        'SplitContainer3
        '
        Me.SplitContainer3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer3.Name = "SplitContainer3"
        Me.SplitContainer3.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.SplitContainer3.Panel1.Controls.Add(Me.TableLayoutPanel2)
        Me.SplitContainer3.Panel2.Controls.Add(Me.TableLayoutPanel1)
        Me.SplitContainer3.Size = New System.Drawing.Size(320, 353)
        Me.SplitContainer1.SplitterDistance = 320
        Me.SplitContainer2.SplitterDistance = 300
        Me.SplitContainer3.SplitterDistance = 200
        Me.SplitContainer1.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        '
        'trvReport
        '
        Me.trvReport.ContextMenuStrip = Me.TreeViewContextMenu
        Me.trvReport.Dock = System.Windows.Forms.DockStyle.Fill
        Me.trvReport.HideSelection = False
        Me.trvReport.Name = "trvReport"
        Me.trvReport.TabIndex = 0
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 1
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.lblReportItem, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.ItemProperties, 0, 1)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 2
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        '
        'lblReportItem
        '
        Me.lblReportItem.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblReportItem.Name = "lblReportItem"
        Me.lblReportItem.Text = "Report Item"
        Me.lblReportItem.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ItemProperties
        '
        Me.ItemProperties.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ItemProperties.Name = "ItemProperties"
        Me.ItemProperties.ToolbarVisible = False
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.lblDataSource, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.DataSourceProperties, 0, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        '
        'lblDataSource
        '
        Me.lblDataSource.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblDataSource.Name = "lblDataSource"
        Me.lblDataSource.Text = "Data Source"
        Me.lblDataSource.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DataSourceProperties
        '
        Me.DataSourceProperties.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataSourceProperties.Name = "DataSourceProperties"
        Me.DataSourceProperties.ToolbarVisible = False
        '
        'tabReportView
        '
        Me.tabReportView.Controls.Add(Me.tabOutputHTML)
        Me.tabReportView.Controls.Add(Me.tabReportXML)
        Me.tabReportView.Controls.Add(Me.tabDataTree)
        Me.tabReportView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabReportView.Name = "tabReportView"
        Me.tabReportView.SelectedIndex = 0
        Me.tabReportView.TabIndex = 0
        '
        'tabOutputHTML
        '
        Me.tabOutputHTML.Controls.Add(Me.DRSReportViewer)
        Me.tabOutputHTML.Name = "tabOutputHTML"
        Me.tabOutputHTML.Text = "HTML Output"
        Me.tabOutputHTML.UseVisualStyleBackColor = True
        '
        'DRSReportViewer
        '
        Me.DRSReportViewer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DRSReportViewer.Name = "DRSReportViewer"
        '
        'tabReportXML
        '
        Me.tabReportXML.Controls.Add(Me.XmlReport)
        Me.tabReportXML.Name = "tabReportXML"
        Me.tabReportXML.Text = "Report XML"
        Me.tabReportXML.UseVisualStyleBackColor = True
        '
        'XmlReport
        '
        Me.XmlReport.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XmlReport.Name = "XmlReport"
        '
        'tabDataTree
        '
        Me.tabDataTree.Controls.Add(Me.XmlDataTree)
        Me.tabDataTree.Name = "tabDataTree"
        Me.tabDataTree.Text = "Data"
        Me.tabDataTree.UseVisualStyleBackColor = True
        '
        'XmlDataTree
        '
        Me.XmlDataTree.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XmlDataTree.Name = "XmlDataTree"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatus, Me.ToolStripStatusFileName, Me.ToolStripStatusConnected})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 706)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(1024, 22)
        Me.StatusStrip1.TabIndex = 3
        '
        'ToolStripStatus
        '
        Me.ToolStripStatus.Name = "ToolStripStatus"
        Me.ToolStripStatus.Spring = True
        Me.ToolStripStatus.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripStatus.Text = "Ready"
        '
        'ToolStripStatusFileName
        '
        Me.ToolStripStatusFileName.Name = "ToolStripStatusFileName"
        Me.ToolStripStatusFileName.Text = ""
        '
        'ToolStripStatusConnected
        '
        Me.ToolStripStatusConnected.Name = "ToolStripStatusConnected"
        Me.ToolStripStatusConnected.Text = "Not Connected"
        '
        'saveFileDialog1
        '
        Me.saveFileDialog1.Filter = "Report files (*.xml)|*.xml|All files (*.*)|*.*"
        '
        'ReportDesignerForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1024, 728)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.ToolStrip)
        Me.Controls.Add(Me.MainMenu1)
        Me.MainMenuStrip = Me.MainMenu1
        Me.Name = "ReportDesignerForm"
        Me.Text = "Report Designer"
        Me.MainMenu1.ResumeLayout(False)
        Me.ToolStrip.ResumeLayout(False)
        Me.NewReportItemContextMenu.ResumeLayout(False)
        Me.TreeViewContextMenu.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.tabReportView.ResumeLayout(False)
        Me.tabOutputHTML.ResumeLayout(False)
        Me.tabReportXML.ResumeLayout(False)
        Me.tabDataTree.ResumeLayout(False)
        Me.SplitContainer3.Panel1.ResumeLayout(False)
        Me.SplitContainer3.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer3.ResumeLayout(False)
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer2.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
End Namespace
