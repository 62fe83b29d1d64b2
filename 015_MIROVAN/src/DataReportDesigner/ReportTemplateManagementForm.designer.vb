Namespace DataReportDesigner
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ReportTemplateManagementForm
    Inherits System.Windows.Forms.Form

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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip()
        Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileNew = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileNewItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileNewFolder = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileOpen = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileEdit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileDelete = New System.Windows.Forms.ToolStripMenuItem()
        Me._mnuFileItem_3 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFilePrintPreview = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFilePrint = New System.Windows.Forms.ToolStripMenuItem()
        Me._mnuFileItem_13 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFileExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuViewMain = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuViewRefresh = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip = New System.Windows.Forms.ToolStrip()
        Me.NewToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.EditToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.DeleteToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.PrintToolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.PrintToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.PrintPreviewToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.FindToolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.RefreshToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ExitToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.trvFolders = New System.Windows.Forms.TreeView()
        Me.lsvItems = New MIROVAN.EnhControls.EnhListView()
        Me.StatusStrip = New System.Windows.Forms.StatusStrip()
        Me.ItemCountToolStripStatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.StorePathToolStripStatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.MainMenu1.SuspendLayout()
        Me.ToolStrip.SuspendLayout()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.StatusStrip.SuspendLayout()
        Me.SuspendLayout()
        '
        'MainMenu1
        '
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile, Me.mnuViewMain})
        Me.MainMenu1.Name = "MainMenu1"
        '
        'mnuFile
        '
        Me.mnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFileNew, Me.mnuFileOpen, Me.mnuFileEdit, Me.mnuFileDelete, Me._mnuFileItem_3, Me.mnuFilePrintPreview, Me.mnuFilePrint, Me._mnuFileItem_13, Me.mnuFileExit})
        Me.mnuFile.Name = "mnuFile"
        Me.mnuFile.Text = "&File"
        Me.mnuFileNew.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFileNewItem, Me.mnuFileNewFolder})
        Me.mnuFileNew.Name = "mnuFileNew"
        Me.mnuFileNew.Text = "&New"
        Me.mnuFileNewItem.Name = "mnuFileNewItem"
        Me.mnuFileNewItem.Text = "Report &Template..."
        Me.mnuFileNewFolder.Name = "mnuFileNewFolder"
        Me.mnuFileNewFolder.Text = "&Folder..."
        Me.mnuFileOpen.Name = "mnuFileOpen"
        Me.mnuFileOpen.Text = "&Open"
        Me.mnuFileEdit.Name = "mnuFileEdit"
        Me.mnuFileEdit.Text = "&Edit..."
        Me.mnuFileDelete.Name = "mnuFileDelete"
        Me.mnuFileDelete.Text = "&Delete"
        Me._mnuFileItem_3.Name = "_mnuFileItem_3"
        Me.mnuFilePrintPreview.Name = "mnuFilePrintPreview"
        Me.mnuFilePrintPreview.Text = "Print Pre&view..."
        Me.mnuFilePrint.Name = "mnuFilePrint"
        Me.mnuFilePrint.Text = "&Print..."
        Me._mnuFileItem_13.Name = "_mnuFileItem_13"
        Me.mnuFileExit.Name = "mnuFileExit"
        Me.mnuFileExit.Text = "E&xit"
        '
        'mnuViewMain
        '
        Me.mnuViewMain.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuViewRefresh})
        Me.mnuViewMain.Name = "mnuViewMain"
        Me.mnuViewMain.Text = "&View"
        Me.mnuViewRefresh.Name = "mnuViewRefresh"
        Me.mnuViewRefresh.Text = "&Refresh"
        '
        'ToolStrip
        '
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewToolStripButton, Me.EditToolStripButton, Me.DeleteToolStripButton, Me.PrintToolStripSeparator, Me.PrintToolStripButton, Me.PrintPreviewToolStripButton, Me.FindToolStripSeparator, Me.RefreshToolStripButton, Me.ExitToolStripButton})
        Me.ToolStrip.Name = "ToolStrip"
        Me.NewToolStripButton.Name = "NewToolStripButton"
        Me.NewToolStripButton.Text = "New"
        Me.EditToolStripButton.Name = "EditToolStripButton"
        Me.EditToolStripButton.Text = "Edit"
        Me.DeleteToolStripButton.Name = "DeleteToolStripButton"
        Me.DeleteToolStripButton.Text = "Delete"
        Me.PrintToolStripSeparator.Name = "PrintToolStripSeparator"
        Me.PrintToolStripButton.Name = "PrintToolStripButton"
        Me.PrintToolStripButton.Text = "Print"
        Me.PrintPreviewToolStripButton.Name = "PrintPreviewToolStripButton"
        Me.PrintPreviewToolStripButton.Text = "Preview"
        Me.FindToolStripSeparator.Name = "FindToolStripSeparator"
        Me.RefreshToolStripButton.Name = "RefreshToolStripButton"
        Me.RefreshToolStripButton.Text = "Refresh"
        Me.ExitToolStripButton.Name = "ExitToolStripButton"
        Me.ExitToolStripButton.Text = "Exit"
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Panel1.Controls.Add(Me.trvFolders)
        Me.SplitContainer1.Panel2.Controls.Add(Me.lsvItems)
        Me.SplitContainer1.Size = New System.Drawing.Size(760, 460)
        Me.SplitContainer1.SplitterDistance = 220
        '
        'trvFolders
        '
        Me.trvFolders.Dock = System.Windows.Forms.DockStyle.Fill
        Me.trvFolders.HideSelection = False
        Me.trvFolders.Name = "trvFolders"
        '
        'lsvItems
        '
        Me.lsvItems.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lsvItems.Name = "lsvItems"
        '
        'StatusStrip
        '
        Me.StatusStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ItemCountToolStripStatusLabel, Me.StorePathToolStripStatusLabel})
        Me.StatusStrip.Name = "StatusStrip"
        Me.ItemCountToolStripStatusLabel.Name = "ItemCountToolStripStatusLabel"
        Me.StorePathToolStripStatusLabel.Name = "StorePathToolStripStatusLabel"
        Me.StorePathToolStripStatusLabel.Spring = True
        Me.StorePathToolStripStatusLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ReportTemplateManagementForm
        '
        Me.ClientSize = New System.Drawing.Size(760, 540)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.ToolStrip)
        Me.Controls.Add(Me.MainMenu1)
        Me.Controls.Add(Me.StatusStrip)
        Me.MainMenuStrip = Me.MainMenu1
        Me.Name = "ReportTemplateManagementForm"
        Me.Text = "Report Template Management"
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        Me.StatusStrip.ResumeLayout(False)
        Me.StatusStrip.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents trvFolders As System.Windows.Forms.TreeView
    Public WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
    Public WithEvents mnuFile As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuFileNew As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuFileNewItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuFileNewFolder As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuFileEdit As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuFileDelete As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _mnuFileItem_3 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuFilePrintPreview As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuFilePrint As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _mnuFileItem_13 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuFileExit As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuEdit As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuEditCopy As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _mnuEditItem_3 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuEditFind As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuViewMain As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuViewHideStatusBar As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _mnuView_12 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuViewRefresh As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuTools As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuToolsNewStore As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents imlTreeView As System.Windows.Forms.ImageList
    Public WithEvents SmallIcons As System.Windows.Forms.ImageList
    Public WithEvents LargeIcons As System.Windows.Forms.ImageList
    Public WithEvents CommonDialogSave As System.Windows.Forms.SaveFileDialog
    Friend WithEvents StatusStrip As System.Windows.Forms.StatusStrip
    Friend WithEvents ItemCountToolStripStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents StorePathToolStripStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents mnuHelp As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuHelpContents As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuHelpIndex As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuHelpSearch As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _mnuHelpItem_4 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuHelpReadMe As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuHelpTechSupport As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuHelpMIROVAN As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _mnuHelpItem_8 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuHelpHardwareID As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHelpLicenseInfo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuHelpAbout As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents NewToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents EditToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents PrintToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents PrintPreviewToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents FindToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TreeContextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents TreeNewContextMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TreeEditContextMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TreeDeleteContextMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TreeContextMenuItem4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TreeContextMenuItem6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TreeRefreshContextMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TreeContextMenuItem9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TreePropertiesContextMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TreeContextMenuItem11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ListContextMenuItem12 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents RefreshToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents NewItemToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NewFolderToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PropertiesToolStripButton As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ListContextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents SelectAllToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InvertSelectionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents RefreshListContextMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FindToolStripButton As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuFilePageSetup As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SettingsToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents OptionsToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents PropertiesToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripStatusLabel3 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents DeleteToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents TitleBar As MIROVAN.EnhControls.TitleBar
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ExportListContextMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents ToolStripSeparator11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents EditToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CopyToolStripButton As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator13 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TreeCopyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents ToolStripSeparator14 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuEditSelectAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEditInvertSelection As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExportToolStripButton As System.Windows.Forms.ToolStripButton
    Public WithEvents TreeFindToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents FindListContextMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator16 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MoveToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents MoveToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuEditMove As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator20 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuFileExport As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuFileImport As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImportToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator21 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TreeExportContextMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TreeImportContextMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TreeMoveToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PrintToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Public WithEvents ToolStripSeparator26 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuFileProperties As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImportToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents lsvItems As MIROVAN.EnhControls.EnhListView
    Friend WithEvents NewItemContextMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditItemContextMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeleteItemContextMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CopyItemContextMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StoreToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Public WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuFileOpen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents OpenToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents StoreOpionsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuFileSave As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ItemPropertiesContextMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileClose As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents TemplateSelectorToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TemplateSelectorToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents SelectorToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Public WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MoveItemContextMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents DesignerItemContextMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuEditDesigner As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents DesignerToolStripSeparator As System.Windows.Forms.ToolStripSeparator
End Class
End Namespace
