Namespace DataReportDesigner
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ReportManagementTools
    Inherits System.Windows.Forms.Form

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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ReportManagementTools))
        Me.StatusBarStrip = New System.Windows.Forms.StatusStrip()
        Me.ToolStrip = New System.Windows.Forms.ToolStrip()
        Me.RefreshToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.SystemToolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.ViewToolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.LargeIconsToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.SmallIcons = New System.Windows.Forms.ImageList(Me.components)
        Me.DetailsIconsToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.OpenToolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.OpenItemToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ExitToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.LargeIcons = New System.Windows.Forms.ImageList(Me.components)
        Me.ItemsCountToolStripStatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.StoreNameToolStripStatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ComputerNameToolStripStatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TitleBar1 = New MIROVAN.EnhControls.TitleBar()
        Me.chkAlwaysShow = New System.Windows.Forms.CheckBox()
        Me.lblDescription = New System.Windows.Forms.Button()
        Me.lblHR = New System.Windows.Forms.Label()
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip()
        Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileOpen = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileClose = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator16 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFileRecent = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator20 = New System.Windows.Forms.ToolStripSeparator()
        Me.RSSFeedsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReportManagerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator14 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFileExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuViewMain = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuViewLargeIcons = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuListDetails = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuViewHideStatusBar = New System.Windows.Forms.ToolStripMenuItem()
        Me._mnuView_12 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuViewRefresh = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTools = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsItemReportExplorer = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator15 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolsItemXMLExplorer = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsItemDataViewEditor = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsItemFragmentLibrary = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator17 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolsItemDataTableDesigner = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsItemXSDEditor = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsItemDrawingDesigner = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsItemChartDesigner = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator18 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolsItemUtilityTextEditor = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsItemDataTreeView = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsItemTextCleaner = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsItemExpressionEditor = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsItemTextComparer = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolsItemPDFViewer = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsItemReportViewer = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsItemWebScrapingDesigner = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolsItemQueryDesigner = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsItemReportDesigner = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsItemJSonQueryDesigner = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsItemDataSheetsEditor = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsItemXQueryDesigner = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsItemDataFiltering = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsItemBase64Image = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolsItemCSVEditor = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsItemJSonEditor = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsItemXMLEditor = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsItemXSLEditor = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsItemCSSEditor = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsItemXSDDiagrams = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsItemRTFEditor = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolsItemPythonEditor = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsItemScriptEditor = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsItemContentEditor = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsItemHTMLEditor = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsItemTextEditor = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSecurity = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSecurityEncryptionTool = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSecurityFileEncryptionTool = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSecurityDecryptionTool = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSecurityAESSettings = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuManagement = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuManagementTemplates = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuManagementPublish = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuManagementFilePackage = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuManagementPassword = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolsItemDigitalStopwatch = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator19 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuLicensing = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuLicensingReportFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuLicensingManagement = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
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
        Me.mnuHelpAbout = New System.Windows.Forms.ToolStripMenuItem()
        Me.lsvItems = New MIROVAN.EnhControls.EnhListView()
        Me.ListContextMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.OpenListContextMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TreeContextMenuItem6 = New System.Windows.Forms.ToolStripSeparator()
        Me.RefreshListContextMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TreeContextMenuItem9 = New System.Windows.Forms.ToolStripSeparator()
        Me.ListContextMenuItem12 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MainMenu1.SuspendLayout()
        Me.ListContextMenu.SuspendLayout()
        Me.SuspendLayout()
        '
        'StatusBarStrip
        '
        Me.StatusBarStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ItemsCountToolStripStatusLabel, Me.StoreNameToolStripStatusLabel, Me.ComputerNameToolStripStatusLabel})
        Me.StatusBarStrip.Location = New System.Drawing.Point(0, 391)
        Me.StatusBarStrip.Name = "StatusBarStrip"
        Me.StatusBarStrip.Size = New System.Drawing.Size(700, 22)
        Me.StatusBarStrip.TabIndex = 1
        Me.StatusBarStrip.Text = "StatusBarStrip"
        '
        'ToolStrip
        '
        Me.ToolStrip.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RefreshToolStripButton, Me.ToolStripSeparator2, Me.SystemToolStripSeparator, Me.ViewToolStripSeparator, Me.LargeIconsToolStripButton, Me.DetailsIconsToolStripButton, Me.OpenToolStripSeparator, Me.OpenItemToolStripButton, Me.ExitToolStripButton})
        Me.ToolStrip.Location = New System.Drawing.Point(5, 27)
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.Size = New System.Drawing.Size(370, 27)
        Me.ToolStrip.TabIndex = 3
        '
        'RefreshToolStripButton
        '
        Me.RefreshToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.RefreshToolStripButton.Image = CType(resources.GetObject("RefreshToolStripButton.Image"), System.Drawing.Image)
        Me.RefreshToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.RefreshToolStripButton.Name = "RefreshToolStripButton"
        Me.RefreshToolStripButton.Size = New System.Drawing.Size(24, 24)
        Me.RefreshToolStripButton.Text = "Refresh the data"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 27)
        '
        'SystemToolStripSeparator
        '
        Me.SystemToolStripSeparator.Name = "SystemToolStripSeparator"
        Me.SystemToolStripSeparator.Size = New System.Drawing.Size(6, 27)
        '
        'ViewToolStripSeparator
        '
        Me.ViewToolStripSeparator.Name = "ViewToolStripSeparator"
        Me.ViewToolStripSeparator.Size = New System.Drawing.Size(6, 27)
        '
        'LargeIconsToolStripButton
        '
        Me.LargeIconsToolStripButton.Checked = True
        Me.LargeIconsToolStripButton.CheckState = System.Windows.Forms.CheckState.Checked
        Me.LargeIconsToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.LargeIconsToolStripButton.ImageIndex = 0
        Me.ToolStrip.ImageList = Me.SmallIcons
        Me.LargeIconsToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.LargeIconsToolStripButton.Name = "LargeIconsToolStripButton"
        Me.LargeIconsToolStripButton.Size = New System.Drawing.Size(24, 24)
        Me.LargeIconsToolStripButton.Text = "Show large icons"
        '
        'SmallIcons
        '
        Me.SmallIcons.ImageStream = CType(resources.GetObject("SmallIcons.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.SmallIcons.TransparentColor = System.Drawing.Color.Transparent
        Me.SmallIcons.Images.SetKeyName(0, "en-us.ico")
        Me.SmallIcons.Images.SetKeyName(1, "es-ES.ico")
        Me.SmallIcons.Images.SetKeyName(2, "es-US.ico")
        Me.SmallIcons.Images.SetKeyName(3, "pt-BR.ico")
        Me.SmallIcons.Images.SetKeyName(4, "pt-PT.ico")
        Me.SmallIcons.Images.SetKeyName(5, "ko-KR.ico")
        Me.SmallIcons.Images.SetKeyName(6, "zh-HK.ico")
        '
        'DetailsIconsToolStripButton
        '
        Me.DetailsIconsToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.DetailsIconsToolStripButton.Image = CType(resources.GetObject("DetailsIconsToolStripButton.Image"), System.Drawing.Image)
        Me.DetailsIconsToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.DetailsIconsToolStripButton.Name = "DetailsIconsToolStripButton"
        Me.DetailsIconsToolStripButton.Size = New System.Drawing.Size(24, 24)
        Me.DetailsIconsToolStripButton.Text = "Show details"
        '
        'OpenToolStripSeparator
        '
        Me.OpenToolStripSeparator.Name = "OpenToolStripSeparator"
        Me.OpenToolStripSeparator.Size = New System.Drawing.Size(6, 27)
        '
        'OpenItemToolStripButton
        '
        Me.OpenItemToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.OpenItemToolStripButton.Image = CType(resources.GetObject("OpenItemToolStripButton.Image"), System.Drawing.Image)
        Me.OpenItemToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.OpenItemToolStripButton.Name = "OpenItemToolStripButton"
        Me.OpenItemToolStripButton.Size = New System.Drawing.Size(24, 24)
        Me.OpenItemToolStripButton.Text = "Open item properties"
        '
        'ExitToolStripButton
        '
        Me.ExitToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ExitToolStripButton.Image = CType(resources.GetObject("ExitToolStripButton.Image"), System.Drawing.Image)
        Me.ExitToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ExitToolStripButton.Name = "ExitToolStripButton"
        Me.ExitToolStripButton.Size = New System.Drawing.Size(24, 24)
        Me.ExitToolStripButton.Text = "Exit = Alt+F4"
        '
        'LargeIcons
        '
        Me.LargeIcons.ImageStream = CType(resources.GetObject("LargeIcons.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.LargeIcons.TransparentColor = System.Drawing.Color.Transparent
        Me.LargeIcons.Images.SetKeyName(0, "en-us.ico")
        Me.LargeIcons.Images.SetKeyName(1, "es-ES.ico")
        Me.LargeIcons.Images.SetKeyName(2, "es-US.ico")
        Me.LargeIcons.Images.SetKeyName(3, "pt-BR.ico")
        Me.LargeIcons.Images.SetKeyName(4, "pt-PT.ico")
        Me.LargeIcons.Images.SetKeyName(5, "ko-KR.ico")
        Me.LargeIcons.Images.SetKeyName(6, "zh-HK.ico")
        '
        'ItemsCountToolStripStatusLabel
        '
        Me.ItemsCountToolStripStatusLabel.Margin = New System.Windows.Forms.Padding(0, 3, 5, 2)
        Me.ItemsCountToolStripStatusLabel.Name = "ItemsCountToolStripStatusLabel"
        Me.ItemsCountToolStripStatusLabel.Size = New System.Drawing.Size(17, 17)
        Me.ItemsCountToolStripStatusLabel.Text = "{0}"
        '
        'StoreNameToolStripStatusLabel
        '
        Me.StoreNameToolStripStatusLabel.AutoToolTip = True
        Me.StoreNameToolStripStatusLabel.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
                    Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
                    Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.StoreNameToolStripStatusLabel.BorderStyle = System.Windows.Forms.Border3DStyle.Sunken
        Me.StoreNameToolStripStatusLabel.Name = "StoreNameToolStripStatusLabel"
        Me.StoreNameToolStripStatusLabel.Size = New System.Drawing.Size(79, 17)
        Me.StoreNameToolStripStatusLabel.Text = "Store Selected"
        Me.StoreNameToolStripStatusLabel.ToolTipText = "Current Data Store"
        '
        'ComputerNameToolStripStatusLabel
        '
        Me.ComputerNameToolStripStatusLabel.AutoToolTip = True
        Me.ComputerNameToolStripStatusLabel.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
                    Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
                    Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.ComputerNameToolStripStatusLabel.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me.ComputerNameToolStripStatusLabel.Name = "ComputerNameToolStripStatusLabel"
        Me.ComputerNameToolStripStatusLabel.Size = New System.Drawing.Size(79, 17)
        Me.ComputerNameToolStripStatusLabel.Text = "Computer"
        Me.ComputerNameToolStripStatusLabel.ToolTipText = "Current Computer Name"
        '
        'TitleBar1
        '
        Me.TitleBar1.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.TitleBar1.Dock = System.Windows.Forms.DockStyle.Top
        Me.TitleBar1.DoubleBuffered = True
        Me.TitleBar1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TitleBar1.ForeColor = System.Drawing.Color.White
        Me.TitleBar1.Location = New System.Drawing.Point(0, 0)
        Me.TitleBar1.Name = "TitleBar1"
        Me.TitleBar1.Size = New System.Drawing.Size(700, 24)
        Me.TitleBar1.TabIndex = 2
        Me.TitleBar1.Text = "Data Store Folders"
        Me.TitleBar1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chkAlwaysShow
        '
        Me.chkAlwaysShow.AutoSize = True
        Me.chkAlwaysShow.Checked = True
        Me.chkAlwaysShow.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkAlwaysShow.Location = New System.Drawing.Point(381, 36)
        Me.chkAlwaysShow.Name = "chkAlwaysShow"
        Me.chkAlwaysShow.Size = New System.Drawing.Size(307, 17)
        Me.chkAlwaysShow.TabIndex = 5
        Me.chkAlwaysShow.Text = "Always show reports in this folder when this tool is opened."
        Me.chkAlwaysShow.UseVisualStyleBackColor = True
        '
        'lblDescription
        '
        Me.lblDescription.Enabled = False
        Me.lblDescription.Location = New System.Drawing.Point(0, 77)
        Me.lblDescription.Name = "lblDescription"
        Me.lblDescription.Size = New System.Drawing.Size(693, 25)
        Me.lblDescription.TabIndex = 6
        Me.lblDescription.Text = "FileName"
        '
        'lblHR
        '
        Me.lblHR.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblHR.Location = New System.Drawing.Point(3, 68)
        Me.lblHR.Name = "lblHR"
        Me.lblHR.Size = New System.Drawing.Size(689, 2)
        Me.lblHR.TabIndex = 6
        Me.lblHR.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'MainMenu1
        '
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile, Me.mnuViewMain, Me.mnuTools, Me.mnuSecurity, Me.mnuManagement, Me.mnuLicensing, Me.mnuHelp})
        Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.Size = New System.Drawing.Size(700, 24)
        Me.MainMenu1.TabIndex = 0
        '
        'mnuFile
        '
        Me.mnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFileOpen, Me.mnuFileClose, Me.ToolStripSeparator16, Me.mnuFileRecent, Me.ToolStripSeparator20, Me.RSSFeedsToolStripMenuItem, Me.ReportManagerToolStripMenuItem, Me.ToolStripSeparator14, Me.mnuFileExit})
        Me.mnuFile.Name = "mnuFile"
        Me.mnuFile.Size = New System.Drawing.Size(37, 20)
        Me.mnuFile.Text = "&File"
        '
        'mnuFileOpen
        '
        Me.mnuFileOpen.Enabled = False
        Me.mnuFileOpen.Name = "mnuFileOpen"
        Me.mnuFileOpen.Size = New System.Drawing.Size(158, 22)
        Me.mnuFileOpen.Text = "&Open..."
        '
        'mnuFileClose
        '
        Me.mnuFileClose.Name = "mnuFileClose"
        Me.mnuFileClose.Size = New System.Drawing.Size(158, 22)
        Me.mnuFileClose.Text = "&Close"
        '
        'ToolStripSeparator16
        '
        Me.ToolStripSeparator16.Name = "ToolStripSeparator16"
        Me.ToolStripSeparator16.Size = New System.Drawing.Size(155, 6)
        '
        'mnuFileRecent
        '
        Me.mnuFileRecent.DropDown.AccessibleRole = System.Windows.Forms.AccessibleRole.Indicator
        Me.mnuFileRecent.Name = "mnuFileRecent"
        Me.mnuFileRecent.Size = New System.Drawing.Size(158, 22)
        Me.mnuFileRecent.Text = "Most &Recent Files"
        '
        'ToolStripSeparator20
        '
        Me.ToolStripSeparator20.Name = "ToolStripSeparator20"
        Me.ToolStripSeparator20.Size = New System.Drawing.Size(155, 6)
        '
        'RSSFeedsToolStripMenuItem
        '
        Me.RSSFeedsToolStripMenuItem.Enabled = False
        Me.RSSFeedsToolStripMenuItem.Name = "RSSFeedsToolStripMenuItem"
        Me.RSSFeedsToolStripMenuItem.Size = New System.Drawing.Size(158, 22)
        Me.RSSFeedsToolStripMenuItem.Text = "&RSS Feeds..."
        '
        'ReportManagerToolStripMenuItem
        '
        Me.ReportManagerToolStripMenuItem.Name = "ReportManagerToolStripMenuItem"
        Me.ReportManagerToolStripMenuItem.Size = New System.Drawing.Size(158, 22)
        Me.ReportManagerToolStripMenuItem.Text = "Rep&ort Templates"
        '
        'ToolStripSeparator14
        '
        Me.ToolStripSeparator14.Name = "ToolStripSeparator14"
        Me.ToolStripSeparator14.Size = New System.Drawing.Size(155, 6)
        '
        'mnuFileExit
        '
        Me.mnuFileExit.Name = "mnuFileExit"
        Me.mnuFileExit.Size = New System.Drawing.Size(158, 22)
        Me.mnuFileExit.Text = "E&xit"
        '
        'mnuViewMain
        '
        Me.mnuViewMain.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuViewLargeIcons, Me.mnuListDetails, Me.mnuViewHideStatusBar, Me._mnuView_12, Me.mnuViewRefresh})
        Me.mnuViewMain.Name = "mnuViewMain"
        Me.mnuViewMain.Size = New System.Drawing.Size(44, 20)
        Me.mnuViewMain.Text = "&View"
        '
        'mnuViewLargeIcons
        '
        Me.mnuViewLargeIcons.Checked = True
        Me.mnuViewLargeIcons.CheckState = System.Windows.Forms.CheckState.Checked
        Me.mnuViewLargeIcons.Enabled = False
        Me.mnuViewLargeIcons.Name = "mnuViewLargeIcons"
        Me.mnuViewLargeIcons.Size = New System.Drawing.Size(148, 22)
        Me.mnuViewLargeIcons.Text = "&Large Icons"
        '
        'mnuListDetails
        '
        Me.mnuListDetails.Enabled = False
        Me.mnuListDetails.Name = "mnuListDetails"
        Me.mnuListDetails.Size = New System.Drawing.Size(148, 22)
        Me.mnuListDetails.Text = "Details"
        '
        'mnuViewHideStatusBar
        '
        Me.mnuViewHideStatusBar.Checked = True
        Me.mnuViewHideStatusBar.CheckState = System.Windows.Forms.CheckState.Checked
        Me.mnuViewHideStatusBar.Enabled = False
        Me.mnuViewHideStatusBar.Name = "mnuViewHideStatusBar"
        Me.mnuViewHideStatusBar.Size = New System.Drawing.Size(148, 22)
        Me.mnuViewHideStatusBar.Text = "&Status Bar"
        '
        '_mnuView_12
        '
        Me._mnuView_12.Name = "_mnuView_12"
        Me._mnuView_12.Size = New System.Drawing.Size(145, 6)
        '
        'mnuViewRefresh
        '
        Me.mnuViewRefresh.Name = "mnuViewRefresh"
        Me.mnuViewRefresh.ShortcutKeys = System.Windows.Forms.Keys.F5
        Me.mnuViewRefresh.Size = New System.Drawing.Size(148, 22)
        Me.mnuViewRefresh.Text = "&Refresh"
        '
        'mnuTools
        '
        Me.mnuTools.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolsItemReportExplorer, Me.ToolStripSeparator15, Me.ToolsItemXMLExplorer, Me.ToolStripSeparator16, Me.ToolsItemDataViewEditor, Me.ToolsItemFragmentLibrary, Me.ToolStripSeparator17, Me.ToolsItemDataTableDesigner, Me.ToolsItemXSDEditor, Me.ToolsItemDrawingDesigner, Me.ToolsItemChartDesigner, Me.ToolStripSeparator18, Me.ToolsItemUtilityTextEditor, Me.ToolsItemDataTreeView, Me.ToolsItemTextCleaner, Me.ToolsItemExpressionEditor, Me.ToolsItemTextComparer, Me.ToolStripSeparator3, Me.ToolsItemPDFViewer, Me.ToolsItemReportViewer, Me.ToolsItemWebScrapingDesigner, Me.ToolStripSeparator9, Me.ToolsItemQueryDesigner, Me.ToolsItemReportDesigner, Me.ToolsItemJSonQueryDesigner, Me.ToolsItemDataSheetsEditor, Me.ToolsItemXQueryDesigner, Me.ToolsItemDataFiltering, Me.ToolsItemBase64Image, Me.ToolStripSeparator5, Me.ToolsItemCSVEditor, Me.ToolsItemJSonEditor, Me.ToolsItemXMLEditor, Me.ToolsItemXSLEditor, Me.ToolsItemCSSEditor, Me.ToolsItemXSDDiagrams, Me.ToolsItemRTFEditor, Me.ToolStripSeparator4, Me.ToolsItemPythonEditor, Me.ToolsItemScriptEditor, Me.ToolsItemContentEditor, Me.ToolsItemHTMLEditor, Me.ToolsItemTextEditor})
        Me.mnuTools.Name = "mnuTools"
        Me.mnuTools.Size = New System.Drawing.Size(46, 20)
        Me.mnuTools.Text = "&Tools"
        '
        'ToolsItemReportExplorer
        '
        Me.ToolsItemReportExplorer.Name = "ToolsItemReportExplorer"
        Me.ToolsItemReportExplorer.Size = New System.Drawing.Size(211, 22)
        Me.ToolsItemReportExplorer.Text = "&Report Explorer"
        '
        'ToolStripSeparator15
        '
        Me.ToolStripSeparator15.Name = "ToolStripSeparator15"
        Me.ToolStripSeparator15.Size = New System.Drawing.Size(208, 6)
        '
        'ToolsItemXMLExplorer
        '
        Me.ToolsItemXMLExplorer.Name = "ToolsItemXMLExplorer"
        Me.ToolsItemXMLExplorer.Size = New System.Drawing.Size(211, 22)
        Me.ToolsItemXMLExplorer.Text = "&XML Explorer"
        '
        'ToolStripSeparator16
        '
        Me.ToolStripSeparator16.Name = "ToolStripSeparator16"
        Me.ToolStripSeparator16.Size = New System.Drawing.Size(208, 6)
        '
        'ToolsItemDataViewEditor
        '
        Me.ToolsItemDataViewEditor.Name = "ToolsItemDataViewEditor"
        Me.ToolsItemDataViewEditor.Size = New System.Drawing.Size(211, 22)
        Me.ToolsItemDataViewEditor.Text = "&Data Entry Form Designer"
        '
        'ToolsItemFragmentLibrary
        '
        Me.ToolsItemFragmentLibrary.Name = "ToolsItemFragmentLibrary"
        Me.ToolsItemFragmentLibrary.Size = New System.Drawing.Size(211, 22)
        Me.ToolsItemFragmentLibrary.Text = "Expression Library"
        Me.ToolsItemFragmentLibrary.Visible = False
        '
        'ToolStripSeparator17
        '
        Me.ToolStripSeparator17.Name = "ToolStripSeparator17"
        Me.ToolStripSeparator17.Size = New System.Drawing.Size(208, 6)
        '
        'ToolsItemDataTableDesigner
        '
        Me.ToolsItemDataTableDesigner.Name = "ToolsItemDataTableDesigner"
        Me.ToolsItemDataTableDesigner.Size = New System.Drawing.Size(211, 22)
        Me.ToolsItemDataTableDesigner.Text = "Data Table Designer"
        '
        'ToolsItemXSDEditor
        '
        Me.ToolsItemXSDEditor.Name = "ToolsItemXSDEditor"
        Me.ToolsItemXSDEditor.Size = New System.Drawing.Size(211, 22)
        Me.ToolsItemXSDEditor.Text = "XSD Schema Designer"
        '
        'ToolsItemDrawingDesigner
        '
        Me.ToolsItemDrawingDesigner.Name = "ToolsItemDrawingDesigner"
        Me.ToolsItemDrawingDesigner.Size = New System.Drawing.Size(211, 22)
        Me.ToolsItemDrawingDesigner.Text = "Shape Designer"
        '
        'ToolsItemChartDesigner
        '
        Me.ToolsItemChartDesigner.Name = "ToolsItemChartDesigner"
        Me.ToolsItemChartDesigner.Size = New System.Drawing.Size(211, 22)
        Me.ToolsItemChartDesigner.Text = "Chart Designer"
        '
        'ToolStripSeparator18
        '
        Me.ToolStripSeparator18.Name = "ToolStripSeparator18"
        Me.ToolStripSeparator18.Size = New System.Drawing.Size(208, 6)
        '
        'ToolsItemUtilityTextEditor
        '
        Me.ToolsItemUtilityTextEditor.Name = "ToolsItemUtilityTextEditor"
        Me.ToolsItemUtilityTextEditor.Size = New System.Drawing.Size(211, 22)
        Me.ToolsItemUtilityTextEditor.Text = "Log Editor"
        '
        'ToolsItemDataTreeView
        '
        Me.ToolsItemDataTreeView.Name = "ToolsItemDataTreeView"
        Me.ToolsItemDataTreeView.Size = New System.Drawing.Size(211, 22)
        Me.ToolsItemDataTreeView.Text = "Data Tree Editor"
        '
        'ToolsItemTextCleaner
        '
        Me.ToolsItemTextCleaner.Name = "ToolsItemTextCleaner"
        Me.ToolsItemTextCleaner.Size = New System.Drawing.Size(211, 22)
        Me.ToolsItemTextCleaner.Text = "Text De-formatter"
        '
        'ToolsItemExpressionEditor
        '
        Me.ToolsItemExpressionEditor.Name = "ToolsItemExpressionEditor"
        Me.ToolsItemExpressionEditor.Size = New System.Drawing.Size(211, 22)
        Me.ToolsItemExpressionEditor.Text = "Expression Designer"
        '
        'ToolsItemTextComparer
        '
        Me.ToolsItemTextComparer.Name = "ToolsItemTextComparer"
        Me.ToolsItemTextComparer.Size = New System.Drawing.Size(211, 22)
        Me.ToolsItemTextComparer.Text = "Text Comparer"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(208, 6)
        '
        'ToolsItemPDFViewer
        '
        Me.ToolsItemPDFViewer.Name = "ToolsItemPDFViewer"
        Me.ToolsItemPDFViewer.Size = New System.Drawing.Size(211, 22)
        Me.ToolsItemPDFViewer.Text = "&PDF Viewer"
        '
        'ToolsItemReportViewer
        '
        Me.ToolsItemReportViewer.Name = "ToolsItemReportViewer"
        Me.ToolsItemReportViewer.Size = New System.Drawing.Size(211, 22)
        Me.ToolsItemReportViewer.Text = "Report Viewer Control"
        '
        'ToolsItemWebScrapingDesigner
        '
        Me.ToolsItemWebScrapingDesigner.Name = "ToolsItemWebScrapingDesigner"
        Me.ToolsItemWebScrapingDesigner.Size = New System.Drawing.Size(211, 22)
        Me.ToolsItemWebScrapingDesigner.Text = "Web Scraper"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(208, 6)
        '
        'ToolsItemQueryDesigner
        '
        Me.ToolsItemQueryDesigner.Name = "ToolsItemQueryDesigner"
        Me.ToolsItemQueryDesigner.Size = New System.Drawing.Size(211, 22)
        Me.ToolsItemQueryDesigner.Text = "Data Retrieval Designer"
        '
        'ToolsItemReportDesigner
        '
        Me.ToolsItemReportDesigner.Name = "ToolsItemReportDesigner"
        Me.ToolsItemReportDesigner.Size = New System.Drawing.Size(211, 22)
        Me.ToolsItemReportDesigner.Text = "Document Designer"
        '
        'ToolsItemJSonQueryDesigner
        '
        Me.ToolsItemJSonQueryDesigner.Name = "ToolsItemJSonQueryDesigner"
        Me.ToolsItemJSonQueryDesigner.Size = New System.Drawing.Size(211, 22)
        Me.ToolsItemJSonQueryDesigner.Text = "JSON Query Designer"
        '
        'ToolsItemDataSheetsEditor
        '
        Me.ToolsItemDataSheetsEditor.Name = "ToolsItemDataSheetsEditor"
        Me.ToolsItemDataSheetsEditor.Size = New System.Drawing.Size(211, 22)
        Me.ToolsItemDataSheetsEditor.Text = "Data &Sheets Designer"
        '
        'ToolsItemXQueryDesigner
        '
        Me.ToolsItemXQueryDesigner.Name = "ToolsItemXQueryDesigner"
        Me.ToolsItemXQueryDesigner.Size = New System.Drawing.Size(211, 22)
        Me.ToolsItemXQueryDesigner.Text = "&XQuery Designer"
        '
        'ToolsItemDataFiltering
        '
        Me.ToolsItemDataFiltering.Name = "ToolsItemDataFiltering"
        Me.ToolsItemDataFiltering.Size = New System.Drawing.Size(211, 22)
        Me.ToolsItemDataFiltering.Text = "Data Filtering Utility"
        '
        'ToolsItemBase64Image
        '
        Me.ToolsItemBase64Image.Name = "ToolsItemBase64Image"
        Me.ToolsItemBase64Image.Size = New System.Drawing.Size(211, 22)
        Me.ToolsItemBase64Image.Text = "Image && Base64 Conversion"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(208, 6)
        '
        'ToolsItemCSVEditor
        '
        Me.ToolsItemCSVEditor.Name = "ToolsItemCSVEditor"
        Me.ToolsItemCSVEditor.Size = New System.Drawing.Size(211, 22)
        Me.ToolsItemCSVEditor.Text = "CSV Editor"
        '
        'ToolsItemJSonEditor
        '
        Me.ToolsItemJSonEditor.Name = "ToolsItemJSonEditor"
        Me.ToolsItemJSonEditor.Size = New System.Drawing.Size(211, 22)
        Me.ToolsItemJSonEditor.Text = "JSON Editor"
        '
        'ToolsItemXMLEditor
        '
        Me.ToolsItemXMLEditor.Name = "ToolsItemXMLEditor"
        Me.ToolsItemXMLEditor.Size = New System.Drawing.Size(211, 22)
        Me.ToolsItemXMLEditor.Text = "XML Editor"
        '
        'ToolsItemXSLEditor
        '
        Me.ToolsItemXSLEditor.Name = "ToolsItemXSLEditor"
        Me.ToolsItemXSLEditor.Size = New System.Drawing.Size(211, 22)
        Me.ToolsItemXSLEditor.Text = "XSL Transformation Editor"
        '
        'ToolsItemCSSEditor
        '
        Me.ToolsItemCSSEditor.Name = "ToolsItemCSSEditor"
        Me.ToolsItemCSSEditor.Size = New System.Drawing.Size(211, 22)
        Me.ToolsItemCSSEditor.Text = "CSS Editor"
        '
        'ToolsItemXSDDiagrams
        '
        Me.ToolsItemXSDDiagrams.Name = "ToolsItemXSDDiagrams"
        Me.ToolsItemXSDDiagrams.Size = New System.Drawing.Size(211, 22)
        Me.ToolsItemXSDDiagrams.Text = "XSD Diagram Viewer"
        '
        'ToolsItemRTFEditor
        '
        Me.ToolsItemRTFEditor.Name = "ToolsItemRTFEditor"
        Me.ToolsItemRTFEditor.Size = New System.Drawing.Size(211, 22)
        Me.ToolsItemRTFEditor.Text = "RTF Editor"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(208, 6)
        '
        'ToolsItemPythonEditor
        '
        Me.ToolsItemPythonEditor.Name = "ToolsItemPythonEditor"
        Me.ToolsItemPythonEditor.Size = New System.Drawing.Size(211, 22)
        Me.ToolsItemPythonEditor.Text = "IronPython Editor"
        '
        'ToolsItemScriptEditor
        '
        Me.ToolsItemScriptEditor.Name = "ToolsItemScriptEditor"
        Me.ToolsItemScriptEditor.Size = New System.Drawing.Size(211, 22)
        Me.ToolsItemScriptEditor.Text = "JavaScript Editor"
        '
        'ToolsItemContentEditor
        '
        Me.ToolsItemContentEditor.Name = "ToolsItemContentEditor"
        Me.ToolsItemContentEditor.Size = New System.Drawing.Size(211, 22)
        Me.ToolsItemContentEditor.Text = "Content Editor"
        '
        'ToolsItemHTMLEditor
        '
        Me.ToolsItemHTMLEditor.Name = "ToolsItemHTMLEditor"
        Me.ToolsItemHTMLEditor.Size = New System.Drawing.Size(211, 22)
        Me.ToolsItemHTMLEditor.Text = "HTML Editor"
        '
        'ToolsItemTextEditor
        '
        Me.ToolsItemTextEditor.Name = "ToolsItemTextEditor"
        Me.ToolsItemTextEditor.Size = New System.Drawing.Size(211, 22)
        Me.ToolsItemTextEditor.Text = "Text Editor"
        '
        'mnuSecurity
        '
        Me.mnuSecurity.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuSecurityEncryptionTool, Me.mnuSecurityFileEncryptionTool, Me.mnuSecurityDecryptionTool, Me.mnuSecurityAESSettings})
        Me.mnuSecurity.Name = "mnuSecurity"
        Me.mnuSecurity.Size = New System.Drawing.Size(55, 20)
        Me.mnuSecurity.Text = "&Security"
        '
        'mnuSecurityEncryptionTool
        '
        Me.mnuSecurityEncryptionTool.Name = "mnuSecurityEncryptionTool"
        Me.mnuSecurityEncryptionTool.Size = New System.Drawing.Size(187, 22)
        Me.mnuSecurityEncryptionTool.Text = "Simple &Encryption"
        '
        'mnuSecurityFileEncryptionTool
        '
        Me.mnuSecurityFileEncryptionTool.Name = "mnuSecurityFileEncryptionTool"
        Me.mnuSecurityFileEncryptionTool.Size = New System.Drawing.Size(187, 22)
        Me.mnuSecurityFileEncryptionTool.Text = "Xt&reme Encryption"
        '
        'mnuSecurityDecryptionTool
        '
        Me.mnuSecurityDecryptionTool.Name = "mnuSecurityDecryptionTool"
        Me.mnuSecurityDecryptionTool.Size = New System.Drawing.Size(187, 22)
        Me.mnuSecurityDecryptionTool.Text = "File &Decryption"
        '
        'mnuSecurityAESSettings
        '
        Me.mnuSecurityAESSettings.Name = "mnuSecurityAESSettings"
        Me.mnuSecurityAESSettings.Size = New System.Drawing.Size(187, 22)
        Me.mnuSecurityAESSettings.Text = "&AES Settings..."
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(6, 20)
        '
        'mnuManagement
        '
        Me.mnuManagement.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuManagementTemplates, Me.mnuManagementPublish, Me.mnuManagementFilePackage, Me.mnuManagementPassword, Me.ToolStripSeparator13, Me.ToolsItemDigitalStopwatch, Me.ToolStripSeparator19})
        Me.mnuManagement.Name = "mnuManagement"
        Me.mnuManagement.Size = New System.Drawing.Size(65, 20)
        Me.mnuManagement.Text = "Manage&ment"
        '
        'mnuManagementTemplates
        '
        Me.mnuManagementTemplates.Name = "mnuManagementTemplates"
        Me.mnuManagementTemplates.Size = New System.Drawing.Size(235, 22)
        Me.mnuManagementTemplates.Text = "&Template Management Tool..."
        '
        'mnuManagementPublish
        '
        Me.mnuManagementPublish.Enabled = False
        Me.mnuManagementPublish.Name = "mnuManagementPublish"
        Me.mnuManagementPublish.Size = New System.Drawing.Size(235, 22)
        Me.mnuManagementPublish.Text = "&Report Distribution..."
        Me.mnuManagementPublish.Visible = False
        '
        'mnuManagementFilePackage
        '
        Me.mnuManagementFilePackage.Name = "mnuManagementFilePackage"
        Me.mnuManagementFilePackage.Size = New System.Drawing.Size(235, 22)
        Me.mnuManagementFilePackage.Text = "File Package Management Tool..."
        '
        'mnuManagementPassword
        '
        Me.mnuManagementPassword.Name = "mnuManagementPassword"
        Me.mnuManagementPassword.Size = New System.Drawing.Size(235, 22)
        Me.mnuManagementPassword.Text = "Password Management Tool..."
        '
        'ToolStripSeparator13
        '
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        Me.ToolStripSeparator13.Size = New System.Drawing.Size(232, 6)
        '
        'ToolsItemDigitalStopwatch
        '
        Me.ToolsItemDigitalStopwatch.Name = "ToolsItemDigitalStopwatch"
        Me.ToolsItemDigitalStopwatch.Size = New System.Drawing.Size(235, 22)
        Me.ToolsItemDigitalStopwatch.Text = "Digital &Stopwatch"
        '
        'ToolStripSeparator19
        '
        Me.ToolStripSeparator19.Name = "ToolStripSeparator19"
        Me.ToolStripSeparator19.Size = New System.Drawing.Size(232, 6)
        '
        'mnuLicensing
        '
        Me.mnuLicensing.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuLicensingReportFile, Me.mnuLicensingManagement, Me.ToolStripSeparator8})
        Me.mnuLicensing.Name = "mnuLicensing"
        Me.mnuLicensing.Size = New System.Drawing.Size(60, 20)
        Me.mnuLicensing.Text = "&Support"
        '
        'mnuLicensingReportFile
        '
        Me.mnuLicensingReportFile.Enabled = False
        Me.mnuLicensingReportFile.Name = "mnuLicensingReportFile"
        Me.mnuLicensingReportFile.Size = New System.Drawing.Size(167, 22)
        Me.mnuLicensingReportFile.Text = "Create Support File..."
        '
        'mnuLicensingManagement
        '
        Me.mnuLicensingManagement.Enabled = False
        Me.mnuLicensingManagement.Name = "mnuLicensingManagement"
        Me.mnuLicensingManagement.Size = New System.Drawing.Size(167, 22)
        Me.mnuLicensingManagement.Text = "Management Tool..."
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(6, 20)
        '
        'mnuHelp
        '
        Me.mnuHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuHelpContents, Me.mnuHelpIndex, Me.mnuHelpSearch, Me._mnuHelpItem_4, Me.mnuHelpReadMe, Me.mnuHelpTechSupport, Me.mnuHelpMIROVAN, Me._mnuHelpItem_8, Me.mnuHelpHardwareID, Me.mnuHelpLicenseInfo, Me.ToolStripSeparator8, Me.mnuHelpAbout})
        Me.mnuHelp.Name = "mnuHelp"
        Me.mnuHelp.Size = New System.Drawing.Size(40, 20)
        Me.mnuHelp.Text = "&Help"
        '
        'mnuHelpContents
        '
        Me.mnuHelpContents.Enabled = False
        Me.mnuHelpContents.Name = "mnuHelpContents"
        Me.mnuHelpContents.ShortcutKeys = System.Windows.Forms.Keys.F1
        Me.mnuHelpContents.Size = New System.Drawing.Size(120, 22)
        Me.mnuHelpContents.Text = "&Contents"
        '
        'mnuHelpIndex
        '
        Me.mnuHelpIndex.Enabled = False
        Me.mnuHelpIndex.Name = "mnuHelpIndex"
        Me.mnuHelpIndex.Size = New System.Drawing.Size(120, 22)
        Me.mnuHelpIndex.Text = "&Index"
        '
        'mnuHelpSearch
        '
        Me.mnuHelpSearch.Enabled = False
        Me.mnuHelpSearch.Name = "mnuHelpSearch"
        Me.mnuHelpSearch.Size = New System.Drawing.Size(120, 22)
        Me.mnuHelpSearch.Text = "&Search"
        '
        '_mnuHelpItem_4
        '
        Me._mnuHelpItem_4.Name = "_mnuHelpItem_4"
        Me._mnuHelpItem_4.Size = New System.Drawing.Size(117, 6)
        '
        'mnuHelpReadMe
        '
        Me.mnuHelpReadMe.Name = "mnuHelpReadMe"
        Me.mnuHelpReadMe.Size = New System.Drawing.Size(120, 22)
        Me.mnuHelpReadMe.Text = "Read&Me"
        '
        'mnuHelpTechSupport
        '
        Me.mnuHelpTechSupport.Name = "mnuHelpTechSupport"
        Me.mnuHelpTechSupport.Size = New System.Drawing.Size(120, 22)
        Me.mnuHelpTechSupport.Text = "Support"
        '
        'mnuHelpMIROVAN
        '
        Me.mnuHelpMIROVAN.Name = "mnuHelpMIROVAN"
        Me.mnuHelpMIROVAN.Size = New System.Drawing.Size(120, 22)
        Me.mnuHelpMIROVAN.Text = "MIROVAN on Web"
        '
        '_mnuHelpItem_8
        '
        Me._mnuHelpItem_8.Name = "_mnuHelpItem_8"
        Me._mnuHelpItem_8.Size = New System.Drawing.Size(117, 6)
        '
        'mnuHelpHardwareID
        '
        Me.mnuHelpHardwareID.Name = "mnuHelpHardwareID"
        Me.mnuHelpHardwareID.Size = New System.Drawing.Size(120, 22)
        Me.mnuHelpHardwareID.Text = "&ID..."
        '
        'mnuHelpLicenseInfo
        '
        Me.mnuHelpLicenseInfo.Enabled = False
        Me.mnuHelpLicenseInfo.Name = "mnuHelpLicenseInfo"
        Me.mnuHelpLicenseInfo.Size = New System.Drawing.Size(120, 22)
        Me.mnuHelpLicenseInfo.Text = "Licensing..."
        '
        'mnuHelpAbout
        '
        Me.mnuHelpAbout.Name = "mnuHelpAbout"
        Me.mnuHelpAbout.Size = New System.Drawing.Size(120, 22)
        Me.mnuHelpAbout.Text = "&About..."
        '
        'lsvItems
        '
        Me.lsvItems.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lsvItems.ContextMenuStrip = Me.ListContextMenu
        Me.lsvItems.FullRowSelect = True
        Me.lsvItems.Location = New System.Drawing.Point(0, 100)
        Me.lsvItems.MultiSelect = False
        Me.lsvItems.Name = "lsvItems"
        Me.lsvItems.Size = New System.Drawing.Size(698, 287)
        Me.lsvItems.TabIndex = 3
        Me.lsvItems.TileSize = New System.Drawing.Size(48, 48)
        Me.lsvItems.UseCompatibleStateImageBehavior = False
        '
        'ListContextMenu
        '
        Me.ListContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OpenListContextMenuItem, Me.TreeContextMenuItem6, Me.RefreshListContextMenuItem, Me.TreeContextMenuItem9, Me.ListContextMenuItem12})
        Me.ListContextMenu.Name = "ListContextMenu"
        Me.ListContextMenu.ShowImageMargin = False
        Me.ListContextMenu.Size = New System.Drawing.Size(99, 82)
        '
        'OpenListContextMenuItem
        '
        Me.OpenListContextMenuItem.Name = "OpenListContextMenuItem"
        Me.OpenListContextMenuItem.Size = New System.Drawing.Size(98, 22)
        '
        'TreeContextMenuItem6
        '
        Me.TreeContextMenuItem6.Name = "TreeContextMenuItem6"
        Me.TreeContextMenuItem6.Size = New System.Drawing.Size(95, 6)
        '
        'RefreshListContextMenuItem
        '
        Me.RefreshListContextMenuItem.Name = "RefreshListContextMenuItem"
        Me.RefreshListContextMenuItem.Size = New System.Drawing.Size(98, 22)
        '
        'TreeContextMenuItem9
        '
        Me.TreeContextMenuItem9.Name = "TreeContextMenuItem9"
        Me.TreeContextMenuItem9.Size = New System.Drawing.Size(95, 6)
        '
        'ListContextMenuItem12
        '
        Me.ListContextMenuItem12.Name = "ListContextMenuItem12"
        Me.ListContextMenuItem12.Size = New System.Drawing.Size(98, 22)
        '
        'ReportManagementTools
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(700, 413)
        Me.Controls.Add(Me.chkAlwaysShow)
        Me.Controls.Add(Me.lblDescription)
        Me.Controls.Add(Me.lblHR)
        Me.Controls.Add(Me.ToolStrip)
        Me.Controls.Add(Me.StatusBarStrip)
        Me.Controls.Add(Me.lsvItems)
        Me.Controls.Add(Me.TitleBar1)
        Me.Controls.Add(Me.MainMenu1)
        Me.KeyPreview = True
        Me.MainMenuStrip = Me.MainMenu1
        Me.Name = "ReportManagementTools"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Report Management Tools"
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        Me.ListContextMenu.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lsvItems As MIROVAN.EnhControls.EnhListView
    Friend WithEvents StatusBarStrip As System.Windows.Forms.StatusStrip
    Friend WithEvents ItemsCountToolStripStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents StoreNameToolStripStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
    Public WithEvents mnuFile As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuFileExit As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuViewMain As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuViewHideStatusBar As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _mnuView_12 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuViewRefresh As System.Windows.Forms.ToolStripMenuItem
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
    Friend WithEvents RefreshToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ExitToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ListContextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents TreeContextMenuItem6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents RefreshListContextMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TreeContextMenuItem9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents OpenListContextMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ListContextMenuItem12 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileOpen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TitleBar1 As MIROVAN.EnhControls.TitleBar
    Friend WithEvents LargeIconsToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents DetailsIconsToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ViewToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ComputerNameToolStripStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents mnuFileClose As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuViewLargeIcons As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuListDetails As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SystemToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuTools As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsItemContentEditor As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsItemHTMLEditor As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsItemTextEditor As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsItemXMLEditor As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenItemToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents OpenToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents _mnuToolsItem_9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolsItemScriptEditor As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents chkAlwaysShow As System.Windows.Forms.CheckBox
    Public WithEvents SmallIcons As System.Windows.Forms.ImageList
    Public WithEvents LargeIcons As System.Windows.Forms.ImageList
    Friend WithEvents ToolsItemPythonEditor As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsItemExpressionEditor As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolsItemXSLEditor As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsItemReportDesigner As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsItemReportViewer As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolsItemXQueryDesigner As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsItemDataFiltering As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsItemBase64Image As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolsItemDataViewEditor As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsItemCSVEditor As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsItemDataTreeView As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsItemXSDEditor As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolsItemDrawingDesigner As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsItemJSonEditor As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsItemRTFEditor As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolsItemCSSEditor As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsItemXSDDiagrams As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator12 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolsItemChartDesigner As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSecurity As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSecurityEncryptionTool As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSecurityDecryptionTool As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSecurityAESSettings As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuLicensing As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuLicensingReportFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsItemTextComparer As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblDescription As System.Windows.Forms.Button
    Friend WithEvents lblHR As System.Windows.Forms.Label
    Friend WithEvents ToolsItemReportTemplates As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuLicensingManagement As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator14 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolsItemJSonQueryDesigner As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsItemQueryDesigner As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsItemFragmentLibrary As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsItemReportExplorer As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator15 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolsItemXMLExplorer As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator16 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuFileRecent As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsItemDataTableDesigner As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator17 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolsItemDigitalStopwatch As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSecurityFileEncryptionTool As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsItemWebScrapingDesigner As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsItemDataSheetsEditor As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsItemTextCleaner As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsItemPDFViewer As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator19 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuManagement As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuManagementTemplates As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuManagementPublish As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuManagementFilePackage As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuManagementPassword As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator13 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolsItemUtilityTextEditor As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents RSSFeedsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents ToolStripSeparator18 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents ReportManagerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents ToolStripSeparator20 As System.Windows.Forms.ToolStripSeparator

End Class
End Namespace
