<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DecrypterForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.pnlOKCancel = New System.Windows.Forms.Panel()
        Me._lblStatus = New System.Windows.Forms.Label()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me._imgList = New System.Windows.Forms.ImageList(Me.components)
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip()
        Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileOpen = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileSave = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFilePrintPreview = New System.Windows.Forms.ToolStripMenuItem()
        Me._mnuFileItem_13 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFileExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuViewMain = New System.Windows.Forms.ToolStripMenuItem()
        Me._mnuView_15 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHelp = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHelpContents = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHelpIndex = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHelpSearch = New System.Windows.Forms.ToolStripMenuItem()
        Me._mnuHelpItem_4 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuHelpReadMe = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHelpTechSupport = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHelpMIROVAN = New System.Windows.Forms.ToolStripMenuItem()
        Me._mnuHelpItem_8 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuHelpHardwareID = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHelpLicenseInfo = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuHelpAbout = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveToolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.btnPrintPreview = New System.Windows.Forms.ToolStripButton()
        Me.btnRefresh = New System.Windows.Forms.ToolStripButton()
        Me._toolStrip = New System.Windows.Forms.ToolStrip()
        Me.mnuEdit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEditCopy = New System.Windows.Forms.ToolStripMenuItem()
        Me._mnuEditItem_3 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuEditSelectAll = New System.Windows.Forms.ToolStripMenuItem()
        Me._mnuEditItem_5 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuEditFind = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExitToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.DataTextContextMenuStrip = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.TextSaveContextMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TextCopyContextMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator16 = New System.Windows.Forms.ToolStripSeparator()
        Me.TextSelectContextMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator17 = New System.Windows.Forms.ToolStripSeparator()
        Me.TextPrintContextMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TextPreviewContextMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator18 = New System.Windows.Forms.ToolStripSeparator()
        Me.CancelToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.TextCutContextMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TextUndoContextMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TextRedoContextMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UndoToolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.OpenToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.SaveToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.TextPasteContextMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PageSetupDialog1 = New System.Windows.Forms.PageSetupDialog()
        Me.mnuFilePrint = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFilePageSetup = New System.Windows.Forms.ToolStripMenuItem()
        Me.PrintToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.FindToolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me._mnuView_1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.StateStatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.mnuEditCut = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEditPaste = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEditUndo = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEditRedo = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEditUndoSeperator = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFileSaveAs = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileNew = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator22 = New System.Windows.Forms.ToolStripSeparator()
        Me.TextFindContextMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileRecent = New System.Windows.Forms.ToolStripMenuItem()
        Me.FileNewOpenToolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.NewToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.PrintToolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.FindToolStripButton = New System.Windows.Forms.ToolStripMenuItem()
        Me.UndoToolStripButton = New System.Windows.Forms.ToolStripMenuItem()
        Me.RedoToolStripButton = New System.Windows.Forms.ToolStripMenuItem()
        Me.UndoRedoToolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.CutToolStripButton = New System.Windows.Forms.ToolStripMenuItem()
        Me.CopyToolStripButton = New System.Windows.Forms.ToolStripMenuItem()
        Me.PasteToolStripButton = New System.Windows.Forms.ToolStripMenuItem()
        Me.CutCopyToolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.tabDataView = New System.Windows.Forms.TabControl()
        Me.tabDataPlain = New System.Windows.Forms.TabPage()
        Me.tabDataEncrypted = New System.Windows.Forms.TabPage()
        Me.btnDecrypt = New System.Windows.Forms.ToolStripButton()
        Me.mnuFileRecentSeperator = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuToolsMain = New System.Windows.Forms.ToolStripMenuItem()
        Me.EncryptDataToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolsItemSettingsAndOptions = New System.Windows.Forms.ToolStripMenuItem()
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.mnuData = New System.Windows.Forms.ToolStripMenuItem()
        Me.DataDecryptToolStripMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator27 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuDataSend = New System.Windows.Forms.ToolStripMenuItem()
        Me.TextDecryptContextMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.txtDataEncrypted = New MIROVAN.EnhControls.RichTextEditor()
        Me.txtDataContent = New MIROVAN.EnhControls.RichTextEditor()
        Me.SmallIcons = New System.Windows.Forms.ImageList(Me.components)
        Me.ViewTextContextMenuStrip = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.SaveTextViewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CopyTextViewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.SelectAllTextViewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator()
        Me.PrintTextViewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PrintPreviewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SendDecryptedFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnDecryptAndSave = New System.Windows.Forms.ToolStripButton()
        Me.mnuFileDecryptAndSave = New System.Windows.Forms.ToolStripMenuItem()
        Me.DocumentLengthStatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.WaitDial1 = New MIROVAN.EnhControls.WaitDial()
        Me.btnPrintHTMLPreview = New System.Windows.Forms.ToolStripButton()
        Me.mnuFileHTMLPreview = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator15 = New System.Windows.Forms.ToolStripSeparator()
        Me.PropertiesToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.PropertiesToolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.btnEMail = New System.Windows.Forms.ToolStripButton()
        Me.mnuDecryptFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.DecryptFileToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.FileNameStatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.DecryptToolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFileProperties = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.TextDeleteContextMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEditDelete = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteToolStripButton = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewHTMLToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFileClose = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuSecurityFileEncryptionTool = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator14 = New System.Windows.Forms.ToolStripSeparator()
        Me.pnlOKCancel.SuspendLayout()
        Me.MainMenu1.SuspendLayout()
        Me.DataTextContextMenuStrip.SuspendLayout()
        Me._toolStrip.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.tabDataView.SuspendLayout()
        Me.tabDataPlain.SuspendLayout()
        Me.tabDataEncrypted.SuspendLayout()
        Me.ViewTextContextMenuStrip.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlOKCancel
        '
        Me.pnlOKCancel.Controls.Add(Me._lblStatus)
        Me.pnlOKCancel.Controls.Add(Me.btnCancel)
        Me.pnlOKCancel.Controls.Add(Me.btnOK)
        Me.pnlOKCancel.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlOKCancel.Location = New System.Drawing.Point(0, 524)
        Me.pnlOKCancel.Name = "pnlOKCancel"
        Me.pnlOKCancel.Size = New System.Drawing.Size(756, 46)
        Me.pnlOKCancel.TabIndex = 1
        '
        '_lblStatus
        '
        Me._lblStatus.AutoSize = True
        Me._lblStatus.Location = New System.Drawing.Point(223, 13)
        Me._lblStatus.Name = "_lblStatus"
        Me._lblStatus.Size = New System.Drawing.Size(37, 13)
        Me._lblStatus.TabIndex = 17
        Me._lblStatus.Text = "Label1"
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(109, 9)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 24)
        Me.btnCancel.TabIndex = 1
        Me.btnCancel.Text = "Cancel"
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(14, 9)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 24)
        Me.btnOK.TabIndex = 0
        Me.btnOK.Text = "&OK"
        '
        '_imgList
        '
        Me._imgList.TransparentColor = System.Drawing.Color.Red
        '
        'MainMenu1
        '
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile, Me.mnuEdit, Me.mnuData, Me.mnuViewMain, Me.mnuToolsMain, Me.mnuHelp})
        Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.Size = New System.Drawing.Size(756, 24)
        Me.MainMenu1.TabIndex = 15
        '
        'mnuFile
        '
        Me.mnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFileSave, Me.mnuFileSaveAs, Me.mnuFilePageSetup, Me.mnuFilePrint, Me.ToolStripSeparator9, Me.mnuFileRecent, Me.mnuFileRecentSeperator, Me.mnuFileClose, Me.ToolStripSeparator8, Me.mnuFileExit})
        Me.mnuFile.Name = "mnuFile"
        Me.mnuFile.Size = New System.Drawing.Size(37, 20)
        Me.mnuFile.Text = "&File"
        '
        'mnuFileOpen
        '
        Me.mnuFileOpen.Name = "mnuFileOpen"
        Me.mnuFileOpen.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.mnuFileOpen.Size = New System.Drawing.Size(179, 22)
        Me.mnuFileOpen.Text = "Show File..."
        '
        'mnuFileSave
        '
        Me.mnuFileSave.Name = "mnuFileSave"
        Me.mnuFileSave.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.mnuFileSave.Size = New System.Drawing.Size(179, 22)
        Me.mnuFileSave.Text = "&Save"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(176, 6)
        '
        'mnuFilePrintPreview
        '
        Me.mnuFilePrintPreview.Name = "mnuFilePrintPreview"
        Me.mnuFilePrintPreview.Size = New System.Drawing.Size(179, 22)
        Me.mnuFilePrintPreview.Text = "Print Preview"
        '
        '_mnuFileItem_13
        '
        Me._mnuFileItem_13.Name = "_mnuFileItem_13"
        Me._mnuFileItem_13.Size = New System.Drawing.Size(176, 6)
        '
        'mnuFileExit
        '
        Me.mnuFileExit.Name = "mnuFileExit"
        Me.mnuFileExit.Size = New System.Drawing.Size(179, 22)
        Me.mnuFileExit.Text = "E&xit"
        '
        'mnuViewMain
        '
        Me.mnuViewMain.Name = "mnuViewMain"
        Me.mnuViewMain.Size = New System.Drawing.Size(44, 20)
        Me.mnuViewMain.Text = "View"
        '
        '_mnuView_15
        '
        Me._mnuView_15.Name = "_mnuView_15"
        Me._mnuView_15.Size = New System.Drawing.Size(32, 19)
        '
        'mnuHelp
        '
        Me.mnuHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuHelpHardwareID, Me.mnuHelpLicenseInfo, Me.ToolStripSeparator4})
        Me.mnuHelp.Name = "mnuHelp"
        Me.mnuHelp.Size = New System.Drawing.Size(44, 20)
        Me.mnuHelp.Text = "&Help"
        '
        'mnuHelpContents
        '
        Me.mnuHelpContents.Name = "mnuHelpContents"
        Me.mnuHelpContents.Size = New System.Drawing.Size(207, 22)
        Me.mnuHelpContents.Text = "&Contents"
        '
        'mnuHelpIndex
        '
        Me.mnuHelpIndex.Name = "mnuHelpIndex"
        Me.mnuHelpIndex.Size = New System.Drawing.Size(207, 22)
        Me.mnuHelpIndex.Text = "&Index..."
        '
        'mnuHelpSearch
        '
        Me.mnuHelpSearch.Name = "mnuHelpSearch"
        Me.mnuHelpSearch.Size = New System.Drawing.Size(207, 22)
        Me.mnuHelpSearch.Text = "&Search..."
        '
        '_mnuHelpItem_4
        '
        Me._mnuHelpItem_4.Name = "_mnuHelpItem_4"
        Me._mnuHelpItem_4.Size = New System.Drawing.Size(204, 6)
        '
        'mnuHelpReadMe
        '
        Me.mnuHelpReadMe.Name = "mnuHelpReadMe"
        Me.mnuHelpReadMe.Size = New System.Drawing.Size(207, 22)
        Me.mnuHelpReadMe.Text = "<...make y&our version here>"
        '
        'mnuHelpTechSupport
        '
        Me.mnuHelpTechSupport.Name = "mnuHelpTechSupport"
        Me.mnuHelpTechSupport.Size = New System.Drawing.Size(207, 22)
        Me.mnuHelpTechSupport.Text = "Technical Support"
        '
        'mnuHelpMIROVAN
        '
        Me.mnuHelpMIROVAN.Name = "mnuHelpMIROVAN"
        Me.mnuHelpMIROVAN.Size = New System.Drawing.Size(207, 22)
        Me.mnuHelpMIROVAN.Text = "<https://www.vendor.example>"
        '
        '_mnuHelpItem_8
        '
        Me._mnuHelpItem_8.Name = "_mnuHelpItem_8"
        Me._mnuHelpItem_8.Size = New System.Drawing.Size(204, 6)
        '
        'mnuHelpHardwareID
        '
        Me.mnuHelpHardwareID.Name = "mnuHelpHardwareID"
        Me.mnuHelpHardwareID.Size = New System.Drawing.Size(207, 22)
        Me.mnuHelpHardwareID.Text = "Hardware ID..."
        '
        'mnuHelpLicenseInfo
        '
        Me.mnuHelpLicenseInfo.Name = "mnuHelpLicenseInfo"
        Me.mnuHelpLicenseInfo.Size = New System.Drawing.Size(207, 22)
        Me.mnuHelpLicenseInfo.Text = "&License Information..."
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(204, 6)
        '
        'mnuHelpAbout
        '
        Me.mnuHelpAbout.Name = "mnuHelpAbout"
        Me.mnuHelpAbout.Size = New System.Drawing.Size(207, 22)
        Me.mnuHelpAbout.Text = "&About MRU DEMO..."
        '
        'SaveToolStripSeparator
        '
        Me.SaveToolStripSeparator.Name = "SaveToolStripSeparator"
        Me.SaveToolStripSeparator.Size = New System.Drawing.Size(6, 25)
        '
        'btnPrintPreview
        '
        Me.btnPrintPreview.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnPrintPreview.Image = Global.MIROVAN.DataEncryptTool.My.Resources.Resources.Preview
        Me.btnPrintPreview.ImageTransparentColor = System.Drawing.Color.Black
        Me.btnPrintPreview.Name = "btnPrintPreview"
        Me.btnPrintPreview.Size = New System.Drawing.Size(23, 22)
        Me.btnPrintPreview.Text = "Print Previe&w"
        '
        'btnRefresh
        '
        Me.btnRefresh.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.Size = New System.Drawing.Size(33, 20)
        Me.btnRefresh.Text = "ret&urn"
        '
        '_toolStrip
        '
        Me._toolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnDecrypt})
        Me._toolStrip.Location = New System.Drawing.Point(0, 24)
        Me._toolStrip.Name = "_toolStrip"
        Me._toolStrip.Size = New System.Drawing.Size(756, 25)
        Me._toolStrip.TabIndex = 0
        '
        'mnuEdit
        '
        Me.mnuEdit.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuEditCut, Me.mnuEditCopy, Me.mnuEditPaste, Me.mnuEditUndo, Me.mnuEditRedo, Me.mnuEditUndoSeperator, Me.mnuEditSelectAll, Me.mnuEditDelete, Me._mnuEditItem_5, Me.mnuEditFind})
        Me.mnuEdit.Name = "mnuEdit"
        Me.mnuEdit.Size = New System.Drawing.Size(39, 20)
        Me.mnuEdit.Text = "&Edit"
        Me.mnuEdit.Visible = False
        '
        'mnuEditCopy
        '
        Me.mnuEditCopy.Name = "mnuEditCopy"
        Me.mnuEditCopy.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.mnuEditCopy.Size = New System.Drawing.Size(192, 22)
        Me.mnuEditCopy.Text = "&Copy Text Selection"
        '
        '_mnuEditItem_3
        '
        Me._mnuEditItem_3.Name = "_mnuEditItem_3"
        Me._mnuEditItem_3.Size = New System.Drawing.Size(189, 6)
        '
        'mnuEditSelectAll
        '
        Me.mnuEditSelectAll.Name = "mnuEditSelectAll"
        Me.mnuEditSelectAll.Size = New System.Drawing.Size(192, 22)
        Me.mnuEditSelectAll.Text = "Select All"
        '
        '_mnuEditItem_5
        '
        Me._mnuEditItem_5.Name = "_mnuEditItem_5"
        Me._mnuEditItem_5.Size = New System.Drawing.Size(189, 6)
        '
        'mnuEditFind
        '
        Me.mnuEditFind.Name = "mnuEditFind"
        Me.mnuEditFind.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F), System.Windows.Forms.Keys)
        Me.mnuEditFind.Size = New System.Drawing.Size(192, 22)
        Me.mnuEditFind.Text = "&Find"
        '
        'ExitToolStripButton
        '
        Me.ExitToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ExitToolStripButton.Image = Global.MIROVAN.DataEncryptTool.My.Resources.Resources.[Exit]
        Me.ExitToolStripButton.ImageTransparentColor = System.Drawing.Color.Black
        Me.ExitToolStripButton.Name = "ExitToolStripButton"
        Me.ExitToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.ExitToolStripButton.Text = "E&xit"
        '
        'DataTextContextMenuStrip
        '
        Me.DataTextContextMenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TextDecryptContextMenuItem, Me.TextFindContextMenuItem, Me.TextSaveContextMenuItem, Me.TextCopyContextMenuItem, Me.ToolStripSeparator16, Me.TextSelectContextMenuItem, Me.ToolStripSeparator17, Me.TextPrintContextMenuItem, Me.TextPreviewContextMenuItem, Me.ToolStripSeparator18, Me.CancelToolStripMenuItem, Me.ToolStripSeparator5, Me.TextCutContextMenuItem, Me.TextUndoContextMenuItem, Me.TextRedoContextMenuItem, Me.UndoToolStripSeparator, Me.OpenToolStripButton, Me.SaveToolStripButton, Me.TextPasteContextMenuItem})
        Me.DataTextContextMenuStrip.Name = "SystemLogContextMenuStrip"
        Me.DataTextContextMenuStrip.Size = New System.Drawing.Size(155, 270)
        '
        'TextSaveContextMenuItem
        '
        Me.TextSaveContextMenuItem.Name = "TextSaveContextMenuItem"
        Me.TextSaveContextMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.TextSaveContextMenuItem.Size = New System.Drawing.Size(154, 22)
        Me.TextSaveContextMenuItem.Text = "&Save"
        '
        'TextCopyContextMenuItem
        '
        Me.TextCopyContextMenuItem.Name = "TextCopyContextMenuItem"
        Me.TextCopyContextMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.TextCopyContextMenuItem.Size = New System.Drawing.Size(154, 22)
        Me.TextCopyContextMenuItem.Text = "&Copy"
        '
        'ToolStripSeparator16
        '
        Me.ToolStripSeparator16.Name = "ToolStripSeparator16"
        Me.ToolStripSeparator16.Size = New System.Drawing.Size(151, 6)
        '
        'TextSelectContextMenuItem
        '
        Me.TextSelectContextMenuItem.Name = "TextSelectContextMenuItem"
        Me.TextSelectContextMenuItem.Size = New System.Drawing.Size(154, 22)
        Me.TextSelectContextMenuItem.Text = "Select &All"
        '
        'ToolStripSeparator17
        '
        Me.ToolStripSeparator17.Name = "ToolStripSeparator17"
        Me.ToolStripSeparator17.Size = New System.Drawing.Size(151, 6)
        '
        'TextPrintContextMenuItem
        '
        Me.TextPrintContextMenuItem.Name = "TextPrintContextMenuItem"
        Me.TextPrintContextMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
        Me.TextPrintContextMenuItem.Size = New System.Drawing.Size(154, 22)
        Me.TextPrintContextMenuItem.Text = "&Print"
        '
        'TextPreviewContextMenuItem
        '
        Me.TextPreviewContextMenuItem.Name = "TextPreviewContextMenuItem"
        Me.TextPreviewContextMenuItem.Size = New System.Drawing.Size(154, 22)
        Me.TextPreviewContextMenuItem.Text = "Print Pre&view"
        '
        'ToolStripSeparator18
        '
        Me.ToolStripSeparator18.Name = "ToolStripSeparator18"
        Me.ToolStripSeparator18.Size = New System.Drawing.Size(151, 6)
        '
        'CancelToolStripMenuItem
        '
        Me.CancelToolStripMenuItem.Name = "CancelToolStripMenuItem"
        Me.CancelToolStripMenuItem.Size = New System.Drawing.Size(154, 22)
        Me.CancelToolStripMenuItem.Text = "CANCEL"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(151, 6)
        '
        'TextCutContextMenuItem
        '
        Me.TextCutContextMenuItem.Name = "TextCutContextMenuItem"
        Me.TextCutContextMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.X), System.Windows.Forms.Keys)
        Me.TextCutContextMenuItem.Size = New System.Drawing.Size(154, 22)
        Me.TextCutContextMenuItem.Text = "Cu&t"
        '
        'TextUndoContextMenuItem
        '
        Me.TextUndoContextMenuItem.Name = "TextUndoContextMenuItem"
        Me.TextUndoContextMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Z), System.Windows.Forms.Keys)
        Me.TextUndoContextMenuItem.Size = New System.Drawing.Size(154, 22)
        Me.TextUndoContextMenuItem.Text = "&Undo"
        '
        'TextRedoContextMenuItem
        '
        Me.TextRedoContextMenuItem.Name = "TextRedoContextMenuItem"
        Me.TextRedoContextMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Y), System.Windows.Forms.Keys)
        Me.TextRedoContextMenuItem.Size = New System.Drawing.Size(154, 22)
        Me.TextRedoContextMenuItem.Text = "&Redo"
        '
        'UndoToolStripSeparator
        '
        Me.UndoToolStripSeparator.Name = "UndoToolStripSeparator"
        Me.UndoToolStripSeparator.Size = New System.Drawing.Size(151, 6)
        '
        'OpenToolStripButton
        '
        Me.OpenToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.OpenToolStripButton.Image = Global.MIROVAN.DataEncryptTool.My.Resources.Resources._Open
        Me.OpenToolStripButton.ImageTransparentColor = System.Drawing.Color.Black
        Me.OpenToolStripButton.Name = "OpenToolStripButton"
        Me.OpenToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.OpenToolStripButton.Text = "&Open"
        '
        'SaveToolStripButton
        '
        Me.SaveToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.SaveToolStripButton.Image = Global.MIROVAN.DataEncryptTool.My.Resources.Resources.Save
        Me.SaveToolStripButton.ImageTransparentColor = System.Drawing.Color.Black
        Me.SaveToolStripButton.Name = "SaveToolStripButton"
        Me.SaveToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.SaveToolStripButton.Text = "&Save"
        '
        'TextPasteContextMenuItem
        '
        Me.TextPasteContextMenuItem.Name = "TextPasteContextMenuItem"
        Me.TextPasteContextMenuItem.Size = New System.Drawing.Size(154, 22)
        Me.TextPasteContextMenuItem.Text = "&Paste"
        '
        'mnuFilePrint
        '
        Me.mnuFilePrint.Name = "mnuFilePrint"
        Me.mnuFilePrint.Size = New System.Drawing.Size(179, 22)
        Me.mnuFilePrint.Text = "&Print"
        '
        'mnuFilePageSetup
        '
        Me.mnuFilePageSetup.Name = "mnuFilePageSetup"
        Me.mnuFilePageSetup.Size = New System.Drawing.Size(179, 22)
        Me.mnuFilePageSetup.Text = "Page Set&up..."
        '
        'PrintToolStripButton
        '
        Me.PrintToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.PrintToolStripButton.Image = Global.MIROVAN.DataEncryptTool.My.Resources.Resources.Print
        Me.PrintToolStripButton.ImageTransparentColor = System.Drawing.Color.Black
        Me.PrintToolStripButton.Name = "PrintToolStripButton"
        Me.PrintToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.PrintToolStripButton.Text = "&Print"
        '
        'FindToolStripSeparator
        '
        Me.FindToolStripSeparator.Name = "FindToolStripSeparator"
        Me.FindToolStripSeparator.Size = New System.Drawing.Size(6, 25)
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StateStatusLabel, Me.DocumentLengthStatusLabel})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 570)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(756, 22)
        Me.StatusStrip1.TabIndex = 4
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        '_mnuView_1
        '
        Me._mnuView_1.Name = "_mnuView_1"
        Me._mnuView_1.Size = New System.Drawing.Size(32, 17)
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'StateStatusLabel
        '
        Me.StateStatusLabel.Name = "StateStatusLabel"
        Me.StateStatusLabel.Size = New System.Drawing.Size(11, 17)
        Me.StateStatusLabel.Text = ".."
        '
        'mnuEditCut
        '
        Me.mnuEditCut.Name = "mnuEditCut"
        Me.mnuEditCut.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.X), System.Windows.Forms.Keys)
        Me.mnuEditCut.Size = New System.Drawing.Size(192, 22)
        Me.mnuEditCut.Text = "Cu&t Text Selection"
        '
        'mnuEditPaste
        '
        Me.mnuEditPaste.Name = "mnuEditPaste"
        Me.mnuEditPaste.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.V), System.Windows.Forms.Keys)
        Me.mnuEditPaste.Size = New System.Drawing.Size(192, 22)
        Me.mnuEditPaste.Text = "&Paste Text"
        '
        'mnuEditUndo
        '
        Me.mnuEditUndo.Name = "mnuEditUndo"
        Me.mnuEditUndo.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Z), System.Windows.Forms.Keys)
        Me.mnuEditUndo.Size = New System.Drawing.Size(192, 22)
        Me.mnuEditUndo.Text = "&Undo"
        '
        'mnuEditRedo
        '
        Me.mnuEditRedo.Name = "mnuEditRedo"
        Me.mnuEditRedo.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Y), System.Windows.Forms.Keys)
        Me.mnuEditRedo.Size = New System.Drawing.Size(192, 22)
        Me.mnuEditRedo.Text = "&Redo"
        '
        'mnuEditUndoSeperator
        '
        Me.mnuEditUndoSeperator.Name = "mnuEditUndoSeperator"
        Me.mnuEditUndoSeperator.Size = New System.Drawing.Size(189, 6)
        '
        'mnuFileSaveAs
        '
        Me.mnuFileSaveAs.Name = "mnuFileSaveAs"
        Me.mnuFileSaveAs.Size = New System.Drawing.Size(179, 22)
        Me.mnuFileSaveAs.Text = "Save &As..."
        '
        'mnuFileNew
        '
        Me.mnuFileNew.Name = "mnuFileNew"
        Me.mnuFileNew.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.mnuFileNew.Size = New System.Drawing.Size(179, 22)
        Me.mnuFileNew.Text = "&New"
        '
        'ToolStripSeparator22
        '
        Me.ToolStripSeparator22.Name = "ToolStripSeparator22"
        Me.ToolStripSeparator22.Size = New System.Drawing.Size(6, 25)
        '
        'TextFindContextMenuItem
        '
        Me.TextFindContextMenuItem.Name = "TextFindContextMenuItem"
        Me.TextFindContextMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F), System.Windows.Forms.Keys)
        Me.TextFindContextMenuItem.Size = New System.Drawing.Size(42, 20)
        Me.TextFindContextMenuItem.Text = "&Find"
        '
        'mnuFileRecent
        '
        Me.mnuFileRecent.Name = "mnuFileRecent"
        Me.mnuFileRecent.Size = New System.Drawing.Size(33, 20)
        Me.mnuFileRecent.Text = "&MRU"
        '
        'FileNewOpenToolStripSeparator
        '
        Me.FileNewOpenToolStripSeparator.Name = "FileNewOpenToolStripSeparator"
        Me.FileNewOpenToolStripSeparator.Size = New System.Drawing.Size(6, 25)
        '
        'NewToolStripButton
        '
        Me.NewToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.NewToolStripButton.Image = Global.MIROVAN.DataEncryptTool.My.Resources.Resources.[New]
        Me.NewToolStripButton.ImageTransparentColor = System.Drawing.Color.Black
        Me.NewToolStripButton.Name = "NewToolStripButton"
        Me.NewToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.NewToolStripButton.Text = "&New"
        '
        'PrintToolStripSeparator
        '
        Me.PrintToolStripSeparator.Name = "PrintToolStripSeparator"
        Me.PrintToolStripSeparator.Size = New System.Drawing.Size(6, 25)
        '
        'FindToolStripButton
        '
        Me.FindToolStripButton.Image = Global.MIROVAN.DataEncryptTool.My.Resources.Resources.Find1
        Me.FindToolStripButton.Name = "FindToolStripButton"
        Me.FindToolStripButton.Size = New System.Drawing.Size(23, 20)
        Me.FindToolStripButton.Text = "&Find"
        Me.FindToolStripButton.ToolTipText = "Find (Ctrl+F)"
        '
        'UndoToolStripButton
        '
        Me.UndoToolStripButton.Image = Global.MIROVAN.DataEncryptTool.My.Resources.Resources.Undo
        Me.UndoToolStripButton.Name = "UndoToolStripButton"
        Me.UndoToolStripButton.Size = New System.Drawing.Size(23, 20)
        Me.UndoToolStripButton.Text = "U&ndo"
        Me.UndoToolStripButton.ToolTipText = "Undo change"
        '
        'RedoToolStripButton
        '
        Me.RedoToolStripButton.Image = Global.MIROVAN.DataEncryptTool.My.Resources.Resources.Redo
        Me.RedoToolStripButton.Name = "RedoToolStripButton"
        Me.RedoToolStripButton.Size = New System.Drawing.Size(23, 20)
        Me.RedoToolStripButton.Text = "&Redo"
        Me.RedoToolStripButton.ToolTipText = "Redo change"
        '
        'UndoRedoToolStripSeparator
        '
        Me.UndoRedoToolStripSeparator.Name = "UndoRedoToolStripSeparator"
        Me.UndoRedoToolStripSeparator.Size = New System.Drawing.Size(6, 25)
        '
        'CutToolStripButton
        '
        Me.CutToolStripButton.Image = Global.MIROVAN.DataEncryptTool.My.Resources.Resources.Cut
        Me.CutToolStripButton.Name = "CutToolStripButton"
        Me.CutToolStripButton.Size = New System.Drawing.Size(23, 20)
        Me.CutToolStripButton.Text = "Cu&t"
        Me.CutToolStripButton.ToolTipText = "Cut Ctl+X"
        '
        'CopyToolStripButton
        '
        Me.CopyToolStripButton.Image = Global.MIROVAN.DataEncryptTool.My.Resources.Resources.Copy
        Me.CopyToolStripButton.Name = "CopyToolStripButton"
        Me.CopyToolStripButton.Size = New System.Drawing.Size(23, 20)
        Me.CopyToolStripButton.Text = "Cop&y"
        Me.CopyToolStripButton.ToolTipText = "Copy Ctl+C"
        '
        'PasteToolStripButton
        '
        Me.PasteToolStripButton.Image = Global.MIROVAN.DataEncryptTool.My.Resources.Resources.Paste
        Me.PasteToolStripButton.Name = "PasteToolStripButton"
        Me.PasteToolStripButton.Size = New System.Drawing.Size(23, 20)
        Me.PasteToolStripButton.Text = "&Paste"
        Me.PasteToolStripButton.ToolTipText = "Paste Ctl+V"
        '
        'CutCopyToolStripSeparator
        '
        Me.CutCopyToolStripSeparator.Name = "CutCopyToolStripSeparator"
        Me.CutCopyToolStripSeparator.Size = New System.Drawing.Size(6, 25)
        '
        'tabDataView
        '
        Me.tabDataView.Controls.Add(Me.tabDataEncrypted)
        Me.tabDataView.Controls.Add(Me.tabDataPlain)
        Me.tabDataView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabDataView.Name = "tabDataView"
        Me.tabDataView.SelectedIndex = 0
        Me.tabDataView.Size = New System.Drawing.Size(756, 546)
        Me.tabDataView.TabIndex = 6
        '
        'tabDataPlain
        '
        Me.tabDataPlain.Controls.Add(Me.txtDataContent)
        Me.tabDataPlain.Location = New System.Drawing.Point(4, 22)
        Me.tabDataPlain.Name = "tabDataPlain"
        Me.tabDataPlain.Padding = New System.Windows.Forms.Padding(3)
        Me.tabDataPlain.Size = New System.Drawing.Size(756, 518)
        Me.tabDataPlain.TabIndex = 1
        Me.tabDataPlain.Text = "Data Content"
        '
        'tabDataEncrypted
        '
        Me.tabDataEncrypted.Controls.Add(Me.txtDataEncrypted)
        Me.tabDataEncrypted.Location = New System.Drawing.Point(4, 22)
        Me.tabDataEncrypted.Name = "tabDataEncrypted"
        Me.tabDataEncrypted.Size = New System.Drawing.Size(748, 520)
        Me.tabDataEncrypted.TabIndex = 0
        Me.tabDataEncrypted.Text = "Data Encrypted"
        '
        'btnDecrypt
        '
        Me.btnDecrypt.Image = Global.MIROVAN.DataEncryptTool.My.Resources.Resources.Unlock
        Me.btnDecrypt.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnDecrypt.Name = "btnDecrypt"
        Me.btnDecrypt.Size = New System.Drawing.Size(63, 20)
        Me.btnDecrypt.Text = "Decrypt"
        Me.btnDecrypt.ToolTipText = "Decrypt this data"
        '
        'mnuFileRecentSeperator
        '
        Me.mnuFileRecentSeperator.Name = "mnuFileRecentSeperator"
        Me.mnuFileRecentSeperator.Size = New System.Drawing.Size(176, 6)
        '
        'mnuToolsMain
        '
        Me.mnuToolsMain.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EncryptDataToolStripMenuItem, Me.ToolStripSeparator11, Me.ToolsItemSettingsAndOptions})
        Me.mnuToolsMain.Name = "mnuToolsMain"
        Me.mnuToolsMain.Size = New System.Drawing.Size(46, 20)
        Me.mnuToolsMain.Text = "&Tools"
        '
        'EncryptDataToolStripMenuItem
        '
        Me.EncryptDataToolStripMenuItem.Name = "EncryptDataToolStripMenuItem"
        Me.EncryptDataToolStripMenuItem.Size = New System.Drawing.Size(188, 22)
        Me.EncryptDataToolStripMenuItem.Text = "Enc&rypt Data..."
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(185, 6)
        '
        'ToolsItemSettingsAndOptions
        '
        Me.ToolsItemSettingsAndOptions.Name = "ToolsItemSettingsAndOptions"
        Me.ToolsItemSettingsAndOptions.Size = New System.Drawing.Size(188, 22)
        Me.ToolsItemSettingsAndOptions.Text = "Properties..."
        '
        'BackgroundWorker1
        '
        Me.BackgroundWorker1.WorkerReportsProgress = True
        '
        'mnuData
        '
        Me.mnuData.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DataDecryptToolStripMenu, Me.ToolStripSeparator27, Me.mnuFileDecryptAndSave, Me.mnuDecryptFile, Me.mnuDataSend})
        Me.mnuData.Name = "mnuData"
        Me.mnuData.Size = New System.Drawing.Size(43, 20)
        Me.mnuData.Text = "&Data"
        '
        'DataDecryptToolStripMenu
        '
        Me.DataDecryptToolStripMenu.Name = "DataDecryptToolStripMenu"
        Me.DataDecryptToolStripMenu.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.L), System.Windows.Forms.Keys)
        Me.DataDecryptToolStripMenu.Size = New System.Drawing.Size(207, 22)
        Me.DataDecryptToolStripMenu.Text = "Decrypt Data"
        '
        'ToolStripSeparator27
        '
        Me.ToolStripSeparator27.Name = "ToolStripSeparator27"
        Me.ToolStripSeparator27.Size = New System.Drawing.Size(204, 6)
        '
        'mnuDataSend
        '
        Me.mnuDataSend.Name = "mnuDataSend"
        Me.mnuDataSend.Size = New System.Drawing.Size(207, 22)
        Me.mnuDataSend.Text = "Send as Email"
        '
        'TextDecryptContextMenuItem
        '
        Me.TextDecryptContextMenuItem.Name = "TextDecryptContextMenuItem"
        Me.TextDecryptContextMenuItem.Size = New System.Drawing.Size(207, 22)
        Me.TextDecryptContextMenuItem.Text = "&Decrypt"
        '
        'txtDataEncrypted
        '
        Me.txtDataEncrypted.AbstractRichTextBox = Me.txtDataEncrypted
        Me.txtDataEncrypted.Dock = System.Windows.Forms.DockStyle.Fill
        '
        '
        '
        Me.txtDataEncrypted.DocumentFontStyle = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.txtDataEncrypted.DocumentLength = CType(0, Long)
        Me.txtDataEncrypted.EmbedFiles = False
        Me.txtDataEncrypted.IsDirty = False
        Me.txtDataEncrypted.Name = "txtDataEncrypted"
        Me.txtDataEncrypted.ContextMenuStrip = Me.DataTextContextMenuStrip
        '
        'txtDataContent
        '
        Me.txtDataContent.AbstractRichTextBox = Me.txtDataContent
        Me.txtDataContent.AllowDrop = True
        Me.txtDataContent.Dock = System.Windows.Forms.DockStyle.Fill
        '
        '
        '
        Me.txtDataContent.DocumentFontStyle = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.txtDataContent.DocumentLength = CType(0, Long)
        Me.txtDataContent.EmbedFiles = False
        Me.txtDataContent.IsDirty = False
        Me.txtDataContent.Name = "txtDataContent"
        Me.txtDataContent.ContextMenuStrip = Me.ViewTextContextMenuStrip
        '
        'SmallIcons
        '
        Me.SmallIcons.TransparentColor = System.Drawing.Color.Transparent
        '
        'ViewTextContextMenuStrip
        '
        Me.ViewTextContextMenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SaveTextViewToolStripMenuItem, Me.CopyTextViewToolStripMenuItem, Me.ToolStripSeparator10, Me.SelectAllTextViewToolStripMenuItem, Me.ToolStripSeparator12, Me.PrintTextViewToolStripMenuItem, Me.PrintPreviewToolStripMenuItem, Me.ToolStripSeparator13, Me.ToolStripMenuItem7, Me.SendDecryptedFileToolStripMenuItem})
        Me.ViewTextContextMenuStrip.Name = "SystemLogContextMenuStrip"
        Me.ViewTextContextMenuStrip.Size = New System.Drawing.Size(139, 176)
        '
        'SaveTextViewToolStripMenuItem
        '
        Me.SaveTextViewToolStripMenuItem.Name = "SaveTextViewToolStripMenuItem"
        Me.SaveTextViewToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.SaveTextViewToolStripMenuItem.Size = New System.Drawing.Size(138, 22)
        Me.SaveTextViewToolStripMenuItem.Text = "&Save"
        '
        'CopyTextViewToolStripMenuItem
        '
        Me.CopyTextViewToolStripMenuItem.Name = "CopyTextViewToolStripMenuItem"
        Me.CopyTextViewToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.CopyTextViewToolStripMenuItem.Size = New System.Drawing.Size(138, 22)
        Me.CopyTextViewToolStripMenuItem.Text = "&Copy"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(135, 6)
        '
        'SelectAllTextViewToolStripMenuItem
        '
        Me.SelectAllTextViewToolStripMenuItem.Name = "SelectAllTextViewToolStripMenuItem"
        Me.SelectAllTextViewToolStripMenuItem.Size = New System.Drawing.Size(138, 22)
        Me.SelectAllTextViewToolStripMenuItem.Text = "Select &All"
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        Me.ToolStripSeparator12.Size = New System.Drawing.Size(135, 6)
        '
        'PrintTextViewToolStripMenuItem
        '
        Me.PrintTextViewToolStripMenuItem.Name = "PrintTextViewToolStripMenuItem"
        Me.PrintTextViewToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
        Me.PrintTextViewToolStripMenuItem.Size = New System.Drawing.Size(138, 22)
        Me.PrintTextViewToolStripMenuItem.Text = "&Print"
        '
        'PrintPreviewToolStripMenuItem
        '
        Me.PrintPreviewToolStripMenuItem.Name = "PrintPreviewToolStripMenuItem"
        Me.PrintPreviewToolStripMenuItem.Size = New System.Drawing.Size(138, 22)
        Me.PrintPreviewToolStripMenuItem.Text = "Print Pre&view"
        '
        'ToolStripSeparator13
        '
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        Me.ToolStripSeparator13.Size = New System.Drawing.Size(135, 6)
        '
        'ToolStripMenuItem7
        '
        Me.ToolStripMenuItem7.Name = "ToolStripMenuItem7"
        Me.ToolStripMenuItem7.Size = New System.Drawing.Size(138, 22)
        Me.ToolStripMenuItem7.Text = "CANCEL"
        '
        'SendDecryptedFileToolStripMenuItem
        '
        Me.SendDecryptedFileToolStripMenuItem.Name = "SendDecryptedFileToolStripMenuItem"
        Me.SendDecryptedFileToolStripMenuItem.Size = New System.Drawing.Size(138, 22)
        Me.SendDecryptedFileToolStripMenuItem.Text = "SAVE"
        '
        'btnDecryptAndSave
        '
        Me.btnDecryptAndSave.Image = Global.MIROVAN.DataEncryptTool.My.Resources.Resources.Unlock
        Me.btnDecryptAndSave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnDecryptAndSave.Name = "btnDecryptAndSave"
        Me.btnDecryptAndSave.Size = New System.Drawing.Size(110, 20)
        Me.btnDecryptAndSave.Text = "Decrypt+Save"
        Me.btnDecryptAndSave.ToolTipText = "Decrypt and save this data"
        '
        'mnuFileDecryptAndSave
        '
        Me.mnuFileDecryptAndSave.Name = "mnuFileDecryptAndSave"
        Me.mnuFileDecryptAndSave.Size = New System.Drawing.Size(207, 22)
        Me.mnuFileDecryptAndSave.Text = "Decrypt And Save As..."
        '
        'DocumentLengthStatusLabel
        '
        Me.DocumentLengthStatusLabel.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
                    Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
                    Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.DocumentLengthStatusLabel.Margin = New System.Windows.Forms.Padding(0, 3, 16, 2)
        Me.DocumentLengthStatusLabel.Name = "DocumentLengthStatusLabel"
        Me.DocumentLengthStatusLabel.Size = New System.Drawing.Size(86, 17)
        Me.DocumentLengthStatusLabel.Text = "Doc Length: 0"
        '
        'WaitDial1
        '
        Me.WaitDial1.BackColor = System.Drawing.Color.Transparent
        Me.WaitDial1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WaitDial1.Enabled = False
        Me.WaitDial1.IsWaiting = False
        Me.WaitDial1.Location = New System.Drawing.Point(0, 0)
        Me.WaitDial1.Name = "WaitDial1"
        Me.WaitDial1.Size = New System.Drawing.Size(756, 546)
        Me.WaitDial1.TabIndex = 8
        Me.WaitDial1.Visible = False
        '
        'btnPrintHTMLPreview
        '
        Me.btnPrintHTMLPreview.BackColor = System.Drawing.Color.Transparent
        Me.btnPrintHTMLPreview.Image = Global.MIROVAN.DataEncryptTool.My.Resources.Resources.HTML
        Me.btnPrintHTMLPreview.Name = "btnPrintHTMLPreview"
        Me.btnPrintHTMLPreview.Size = New System.Drawing.Size(55, 20)
        Me.btnPrintHTMLPreview.Text = "HTML"
        Me.btnPrintHTMLPreview.ToolTipText = "HTML Preview"
        '
        'mnuFileHTMLPreview
        '
        Me.mnuFileHTMLPreview.Name = "mnuFileHTMLPreview"
        Me.mnuFileHTMLPreview.Size = New System.Drawing.Size(179, 22)
        Me.mnuFileHTMLPreview.Text = "Show %HTML View"
        '
        'ToolStripSeparator15
        '
        Me.ToolStripSeparator15.Name = "ToolStripSeparator15"
        Me.ToolStripSeparator15.Size = New System.Drawing.Size(176, 6)
        '
        'PropertiesToolStripButton
        '
        Me.PropertiesToolStripButton.Name = "PropertiesToolStripButton"
        Me.PropertiesToolStripButton.Size = New System.Drawing.Size(38, 20)
        Me.PropertiesToolStripButton.Text = "&Info"
        Me.PropertiesToolStripButton.ToolTipText = "Properties"
        '
        'PropertiesToolStripSeparator
        '
        Me.PropertiesToolStripSeparator.Name = "PropertiesToolStripSeparator"
        Me.PropertiesToolStripSeparator.Size = New System.Drawing.Size(6, 25)
        '
        'btnEMail
        '
        Me.btnEMail.Image = Global.MIROVAN.DataEncryptTool.My.Resources.Resources.mail_attach_icon
        Me.btnEMail.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.btnEMail.Name = "btnEMail"
        Me.btnEMail.Size = New System.Drawing.Size(60, 20)
        Me.btnEMail.Text = "eMail"
        Me.btnEMail.ToolTipText = "EMail data to support"
        '
        'mnuDecryptFile
        '
        Me.mnuDecryptFile.Name = "mnuDecryptFile"
        Me.mnuDecryptFile.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.D), System.Windows.Forms.Keys)
        Me.mnuDecryptFile.Size = New System.Drawing.Size(207, 22)
        Me.mnuDecryptFile.Text = "Decrypt &File..."
        '
        'DecryptFileToolStripButton
        '
        Me.DecryptFileToolStripButton.BackColor = System.Drawing.Color.Transparent
        Me.DecryptFileToolStripButton.Image = Global.MIROVAN.DataEncryptTool.My.Resources.Resources.OpenFileLoad
        Me.DecryptFileToolStripButton.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.DecryptFileToolStripButton.Name = "DecryptFileToolStripButton"
        Me.DecryptFileToolStripButton.Size = New System.Drawing.Size(110, 20)
        Me.DecryptFileToolStripButton.Text = "Decrypt File..."
        '
        'FileNameStatusLabel
        '
        Me.FileNameStatusLabel.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
                    Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
                    Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.FileNameStatusLabel.BorderStyle = System.Windows.Forms.Border3DStyle.Etched
        Me.FileNameStatusLabel.Name = "FileNameStatusLabel"
        Me.FileNameStatusLabel.Size = New System.Drawing.Size(100, 17)
        Me.FileNameStatusLabel.Text = "*filename*"
        '
        'DecryptToolStripSeparator
        '
        Me.DecryptToolStripSeparator.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.DecryptToolStripSeparator.Name = "DecryptToolStripSeparator"
        Me.DecryptToolStripSeparator.Size = New System.Drawing.Size(6, 25)
        '
        'mnuFileProperties
        '
        Me.mnuFileProperties.Name = "mnuFileProperties"
        Me.mnuFileProperties.Size = New System.Drawing.Size(179, 22)
        Me.mnuFileProperties.Text = "&Properties..."
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(176, 6)
        '
        'TextDeleteContextMenuItem
        '
        Me.TextDeleteContextMenuItem.Name = "TextDeleteContextMenuItem"
        Me.TextDeleteContextMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Delete), System.Windows.Forms.Keys)
        Me.TextDeleteContextMenuItem.Size = New System.Drawing.Size(192, 22)
        Me.TextDeleteContextMenuItem.Text = "Delete Selection"
        '
        'mnuEditDelete
        '
        Me.mnuEditDelete.Name = "mnuEditDelete"
        Me.mnuEditDelete.ShortcutKeys = System.Windows.Forms.Keys.Delete
        Me.mnuEditDelete.Size = New System.Drawing.Size(192, 22)
        Me.mnuEditDelete.Text = "Delete"
        '
        'DeleteToolStripButton
        '
        Me.DeleteToolStripButton.Image = Global.MIROVAN.DataEncryptTool.My.Resources.Resources.erase1
        Me.DeleteToolStripButton.Name = "DeleteToolStripButton"
        Me.DeleteToolStripButton.Size = New System.Drawing.Size(23, 20)
        Me.DeleteToolStripButton.Text = "Delete [Ctl+Delete]"
        '
        'ViewHTMLToolStripMenuItem
        '
        Me.ViewHTMLToolStripMenuItem.Name = "ViewHTMLToolStripMenuItem"
        Me.ViewHTMLToolStripMenuItem.Size = New System.Drawing.Size(179, 22)
        Me.ViewHTMLToolStripMenuItem.Text = "View HTML"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(204, 6)
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(185, 6)
        '
        'mnuFileClose
        '
        Me.mnuFileClose.Name = "mnuFileClose"
        Me.mnuFileClose.Size = New System.Drawing.Size(179, 22)
        Me.mnuFileClose.Text = "&Close"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(176, 6)
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(176, 6)
        '
        'mnuSecurityFileEncryptionTool
        '
        Me.mnuSecurityFileEncryptionTool.Name = "mnuSecurityFileEncryptionTool"
        Me.mnuSecurityFileEncryptionTool.Size = New System.Drawing.Size(207, 22)
        Me.mnuSecurityFileEncryptionTool.Text = "Security File Encryption Tool..."
        '
        'ToolStripSeparator14
        '
        Me.ToolStripSeparator14.Name = "ToolStripSeparator14"
        Me.ToolStripSeparator14.Size = New System.Drawing.Size(204, 6)
        '
        'DecrypterForm
        '
        Me.AllowDrop = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(756, 592)
        Me.Controls.Add(Me.tabDataView)
        Me.Controls.Add(Me._toolStrip)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.pnlOKCancel)
        Me.Controls.Add(Me.MainMenu1)
        Me.Controls.Add(Me.WaitDial1)
        Me.HelpProvider1.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.TopicId)
        Me.KeyPreview = True
        Me.MainMenuStrip = Me.MainMenu1
        Me.Name = "DecrypterForm"
        Me.Text = "DecryptedForm"
        Me.pnlOKCancel.ResumeLayout(False)
        Me.pnlOKCancel.PerformLayout()
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        Me._toolStrip.ResumeLayout(False)
        Me._toolStrip.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.DataTextContextMenuStrip.ResumeLayout(False)
        Me.tabDataView.ResumeLayout(False)
        Me.tabDataPlain.ResumeLayout(False)
        Me.tabDataEncrypted.ResumeLayout(False)
        Me.ViewTextContextMenuStrip.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents pnlOKCancel As System.Windows.Forms.Panel
    Private WithEvents _lblStatus As System.Windows.Forms.Label
    Private WithEvents btnCancel As System.Windows.Forms.Button
    Private WithEvents btnOK As System.Windows.Forms.Button
    Private WithEvents _imgList As System.Windows.Forms.ImageList
    Public WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
    Public WithEvents mnuFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileOpen As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuFileSave As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuFilePrintPreview As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _mnuFileItem_13 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuFileExit As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuViewMain As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _mnuView_15 As System.Windows.Forms.ToolStripMenuItem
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
    Private WithEvents SaveToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Private WithEvents btnPrintPreview As System.Windows.Forms.ToolStripButton
    Private WithEvents btnRefresh As System.Windows.Forms.ToolStripButton
    Private WithEvents _toolStrip As System.Windows.Forms.ToolStrip
    Public WithEvents mnuEdit As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuEditCopy As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _mnuEditItem_3 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuEditSelectAll As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _mnuEditItem_5 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuEditFind As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents DataTextContextMenuStrip As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents TextSaveContextMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TextCopyContextMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator16 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TextSelectContextMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator17 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TextPrintContextMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TextPreviewContextMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator18 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CancelToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TextCutContextMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TextUndoContextMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TextRedoContextMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UndoToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents OpenToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents SaveToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents TextPasteContextMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PageSetupDialog1 As System.Windows.Forms.PageSetupDialog
    Public WithEvents mnuFilePrint As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuFilePageSetup As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PrintToolStripButton As System.Windows.Forms.ToolStripButton
    Private WithEvents PropertiesToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
    Public WithEvents _mnuView_1 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuEditCut As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEditPaste As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuEditUndo As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuEditRedo As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuEditUndoSeperator As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuFileSaveAs As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuFileNew As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator22 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents TextFindContextMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuFileRecent As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents FileNewOpenToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents NewToolStripButton As System.Windows.Forms.ToolStripButton
    Private WithEvents PrintToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents FindToolStripButton As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UndoToolStripButton As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RedoToolStripButton As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UndoRedoToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CutToolStripButton As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CopyToolStripButton As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PasteToolStripButton As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CutCopyToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tabDataView As System.Windows.Forms.TabControl
    Friend WithEvents tabDataPlain As System.Windows.Forms.TabPage
    Friend WithEvents tabDataEncrypted As System.Windows.Forms.TabPage
    Private WithEvents btnDecrypt As System.Windows.Forms.ToolStripButton
    Private WithEvents DecryptToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuFileRecentSeperator As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuToolsMain As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EncryptDataToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator11 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents ToolsItemSettingsAndOptions As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Public WithEvents mnuData As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents DataDecryptToolStripMenu As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents ToolStripSeparator27 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuDataSend As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TextDecryptContextMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents txtDataEncrypted As MIROVAN.EnhControls.RichTextEditor
    Friend WithEvents txtDataContent As MIROVAN.EnhControls.RichTextEditor
    Public WithEvents SmallIcons As System.Windows.Forms.ImageList
    Friend WithEvents ViewTextContextMenuStrip As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents SaveTextViewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CopyTextViewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SelectAllTextViewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator12 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PrintTextViewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PrintPreviewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator13 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem7 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SendDecryptedFileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents btnDecryptAndSave As System.Windows.Forms.ToolStripButton
    Public WithEvents ToolStripSeparator14 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuFileDecryptAndSave As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WaitDial1 As MIROVAN.EnhControls.WaitDial
    Private WithEvents btnPrintHTMLPreview As System.Windows.Forms.ToolStripButton
    Public WithEvents mnuFileHTMLPreview As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents ToolStripSeparator15 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents FindToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PropertiesToolStripButton As System.Windows.Forms.ToolStripButton
    Private WithEvents btnEMail As System.Windows.Forms.ToolStripButton
    Public WithEvents mnuDecryptFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DecryptFileToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents StateStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents FileNameStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents DocumentLengthStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuFileProperties As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeleteToolStripButton As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEditDelete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TextDeleteContextMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents ViewHTMLToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuFileClose As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuSecurityFileEncryptionTool As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
End Class
