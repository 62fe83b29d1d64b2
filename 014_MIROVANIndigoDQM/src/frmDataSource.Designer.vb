<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDataSource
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDataSource))
        Me.tabDataSource = New System.Windows.Forms.TabControl()
        Me.tabDetails = New System.Windows.Forms.TabPage()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.lblName = New System.Windows.Forms.Label()
        Me.lblDetails = New System.Windows.Forms.Label()
        Me.imgFeed = New System.Windows.Forms.PictureBox()
        Me.txtName = New System.Windows.Forms.TextBox()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.lblHR = New System.Windows.Forms.Label()
        Me.lblConnection = New System.Windows.Forms.Label()
        Me.txtConnectionString = New System.Windows.Forms.TextBox()
        Me.btnEditConnection = New System.Windows.Forms.Button()
        Me.lblDatabase = New System.Windows.Forms.Label()
        Me.txtDatabase = New System.Windows.Forms.TextBox()
        Me.lblServerName = New System.Windows.Forms.Label()
        Me.txtServerName = New System.Windows.Forms.TextBox()
        Me.chkEncryptConnectionString = New System.Windows.Forms.CheckBox()
        Me.btnProperties = New System.Windows.Forms.Button()
        Me.FolderSelect1 = New MIROVAN.DataAssetDesigner.DataFolderList()
        Me.lblLocation = New System.Windows.Forms.Label()
        Me.btnAddFolder = New System.Windows.Forms.Button()
        Me.txtDescription = New System.Windows.Forms.TextBox()
        Me.lblDescription = New System.Windows.Forms.Label()
        Me.tabNotes = New System.Windows.Forms.TabPage()
        Me.txtNotes = New MIROVAN.EnhControls.TextReport()
        Me.btnNotes = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.lblDataSourceNotes = New System.Windows.Forms.Label()
        Me.lblType = New System.Windows.Forms.Label()
        Me.txtType = New System.Windows.Forms.TextBox()
        Me.tabDataRaw = New System.Windows.Forms.TabPage()
        Me.lblDataLinkType = New System.Windows.Forms.Label()
        Me.optDataLinkRaw = New System.Windows.Forms.RadioButton()
        Me.optDataLinkConnectionString = New System.Windows.Forms.RadioButton()
        Me.txtDataRawText = New ICSharpCode.XmlEditor.XmlEditorControl()
        Me.btnDataRawText = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblDataRaw = New System.Windows.Forms.Label()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.chkDataRawEncrypted = New System.Windows.Forms.CheckBox()
        Me.lblReference = New System.Windows.Forms.Label()
        Me.txtReference = New System.Windows.Forms.TextBox()
        Me.imageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.pnlDataRawSource = New System.Windows.Forms.Panel()
        Me.optDataRawFile = New System.Windows.Forms.RadioButton()
        Me.optDataRawText = New System.Windows.Forms.RadioButton()
        Me.btnDataRawURI = New System.Windows.Forms.Button()
        Me.btnDataRawFile = New System.Windows.Forms.Button()
        Me.txtDataRawFile = New System.Windows.Forms.TextBox()
        Me.cboDataRawType = New System.Windows.Forms.ComboBox()
        Me.lblDataRawType = New System.Windows.Forms.Label()
        Me.TextContextMenuStrip = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.TextOpenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.UndoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RedoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UndoToolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.TextCutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TextCopyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PasteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator16 = New System.Windows.Forms.ToolStripSeparator()
        Me.TextSelectToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator17 = New System.Windows.Forms.ToolStripSeparator()
        Me.CancelToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.lblTypeInfo = New System.Windows.Forms.Label()
        Me.DeleteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnTestConnection = New System.Windows.Forms.Button()
        Me.chkEnabled = New System.Windows.Forms.CheckBox()
        Me.tabDataSource.SuspendLayout()
        Me.tabDetails.SuspendLayout()
        CType(Me.imgFeed, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabNotes.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabDataRaw.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlDataRawSource.SuspendLayout()
        Me.TextContextMenuStrip.SuspendLayout()
        Me.SuspendLayout()
        '
        'tabDataSource
        '
        Me.tabDataSource.Controls.Add(Me.tabDetails)
        Me.tabDataSource.Controls.Add(Me.tabNotes)
        Me.tabDataSource.Controls.Add(Me.tabDataRaw)
        Me.tabDataSource.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabDataSource.ImageList = Me.imageList1
        Me.tabDataSource.Location = New System.Drawing.Point(5, 5)
        Me.tabDataSource.Name = "tabDataSource"
        Me.tabDataSource.SelectedIndex = 0
        Me.tabDataSource.Size = New System.Drawing.Size(704, 552)
        Me.tabDataSource.TabIndex = 0
        '
        'tabDetails
        '
        Me.tabDetails.Controls.Add(Me.chkEnabled)
        Me.tabDetails.Controls.Add(Me.lblName)
        Me.tabDetails.Controls.Add(Me.lblDetails)
        Me.tabDetails.Controls.Add(Me.imgFeed)
        Me.tabDetails.Controls.Add(Me.txtName)
        Me.tabDetails.Controls.Add(Me.cmdOK)
        Me.tabDetails.Controls.Add(Me.cmdCancel)
        Me.tabDetails.Controls.Add(Me.lblHR)
        Me.tabDetails.Controls.Add(Me.lblConnection)
        Me.tabDetails.Controls.Add(Me.txtConnectionString)
        Me.tabDetails.Controls.Add(Me.btnEditConnection)
        Me.tabDetails.Controls.Add(Me.btnTestConnection)
        Me.tabDetails.Controls.Add(Me.lblDatabase)
        Me.tabDetails.Controls.Add(Me.txtDatabase)
        Me.tabDetails.Controls.Add(Me.lblServerName)
        Me.tabDetails.Controls.Add(Me.txtServerName)
        Me.tabDetails.Controls.Add(Me.chkEncryptConnectionString)
        Me.tabDetails.Controls.Add(Me.btnProperties)
        Me.tabDetails.Controls.Add(Me.FolderSelect1)
        Me.tabDetails.Controls.Add(Me.lblLocation)
        Me.tabDetails.Controls.Add(Me.btnAddFolder)
        Me.tabDetails.Controls.Add(Me.txtDescription)
        Me.tabDetails.Controls.Add(Me.lblDescription)
        Me.tabDetails.ImageIndex = 0
        Me.tabDetails.Location = New System.Drawing.Point(4, 23)
        Me.tabDetails.Name = "tabDetails"
        Me.tabDetails.Padding = New System.Windows.Forms.Padding(3)
        Me.tabDetails.Size = New System.Drawing.Size(696, 525)
        Me.tabDetails.TabIndex = 0
        Me.tabDetails.Text = "Information"
        Me.tabDetails.UseVisualStyleBackColor = True
        '
        'ToolTip1
        '
        Me.ToolTip1.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
        '
        'lblName
        '
        Me.lblName.AutoSize = True
        Me.lblName.Location = New System.Drawing.Point(23, 19)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(51, 13)
        Me.lblName.TabIndex = 0
        Me.lblName.Text = "Displayed"
        '
        'lblDetails
        '
        Me.lblDetails.AutoSize = True
        Me.lblDetails.Location = New System.Drawing.Point(21, 0)
        Me.lblDetails.Name = "lblDetails"
        Me.lblDetails.Size = New System.Drawing.Size(73, 13)
        Me.lblDetails.TabIndex = 0
        Me.lblDetails.Text = "Name and Title"
        '
        'imgFeed
        '
        Me.imgFeed.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.imgFeed.InitialImage = Nothing
        Me.imgFeed.Location = New System.Drawing.Point(7, 0)
        Me.imgFeed.Name = "imgFeed"
        Me.imgFeed.Size = New System.Drawing.Size(16, 16)
        Me.imgFeed.TabIndex = 0
        Me.imgFeed.TabStop = False
        '
        'txtName
        '
        Me.txtName.Location = New System.Drawing.Point(24, 32)
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(312, 20)
        Me.txtName.TabIndex = 1
        '
        'cmdOK
        '
        Me.cmdOK.Location = New System.Drawing.Point(548, 499)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(70, 22)
        Me.cmdOK.TabIndex = 0
        Me.cmdOK.Text = "OK"
        Me.cmdOK.UseVisualStyleBackColor = True
        Me.cmdOK.Visible = False
        '
        'cmdCancel
        '
        Me.cmdCancel.Location = New System.Drawing.Point(622, 499)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(70, 22)
        Me.cmdCancel.TabIndex = 0
        Me.cmdCancel.Text = "Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = True
        Me.cmdCancel.Visible = False
        '
        'lblHR
        '
        Me.lblHR.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblHR.Location = New System.Drawing.Point(22, 297)
        Me.lblHR.Name = "lblHR"
        Me.lblHR.Size = New System.Drawing.Size(587, 2)
        Me.lblHR.TabIndex = 0
        Me.lblHR.Text = "Label5"
        '
        'lblConnection
        '
        Me.lblConnection.AutoSize = True
        Me.lblConnection.Location = New System.Drawing.Point(22, 191)
        Me.lblConnection.Name = "lblConnection"
        Me.lblConnection.Size = New System.Drawing.Size(85, 13)
        Me.lblConnection.TabIndex = 0
        Me.lblConnection.Text = "Connection String"
        '
        'txtConnectionString
        '
        Me.txtConnectionString.Enabled = False
        Me.txtConnectionString.Location = New System.Drawing.Point(23, 207)
        Me.txtConnectionString.Multiline = True
        Me.txtConnectionString.Name = "txtConnectionString"
        Me.txtConnectionString.Size = New System.Drawing.Size(585, 70)
        Me.txtConnectionString.TabIndex = 1
        '
        'btnEditConnection
        '
        Me.btnEditConnection.Location = New System.Drawing.Point(462, 284)
        Me.btnEditConnection.Name = "btnEditConnection"
        Me.btnEditConnection.Size = New System.Drawing.Size(146, 23)
        Me.btnEditConnection.TabIndex = 2
        Me.btnEditConnection.Text = "Edit Connection String"
        Me.btnEditConnection.UseVisualStyleBackColor = True
        '
        'lblDatabase
        '
        Me.lblDatabase.AutoSize = True
        Me.lblDatabase.Location = New System.Drawing.Point(358, 110)
        Me.lblDatabase.Name = "lblDatabase"
        Me.lblDatabase.Size = New System.Drawing.Size(53, 13)
        Me.lblDatabase.TabIndex = 0
        Me.lblDatabase.Text = "Database"
        '
        'txtDatabase
        '
        Me.txtDatabase.Location = New System.Drawing.Point(359, 126)
        Me.txtDatabase.Name = "txtDatabase"
        Me.txtDatabase.Size = New System.Drawing.Size(249, 20)
        Me.txtDatabase.TabIndex = 1
        '
        'lblServerName
        '
        Me.lblServerName.AutoSize = True
        Me.lblServerName.Location = New System.Drawing.Point(23, 110)
        Me.lblServerName.Name = "lblServerName"
        Me.lblServerName.Size = New System.Drawing.Size(73, 13)
        Me.lblServerName.TabIndex = 0
        Me.lblServerName.Text = "Server Name"
        '
        'txtServerName
        '
        Me.txtServerName.Location = New System.Drawing.Point(24, 126)
        Me.txtServerName.Name = "txtServerName"
        Me.txtServerName.Size = New System.Drawing.Size(312, 20)
        Me.txtServerName.TabIndex = 1
        '
        'chkEncryptConnectionString
        '
        Me.chkEncryptConnectionString.Location = New System.Drawing.Point(21, 285)
        Me.chkEncryptConnectionString.Name = "chkEncryptConnectionString"
        Me.chkEncryptConnectionString.Size = New System.Drawing.Size(143, 21)
        Me.chkEncryptConnectionString.TabIndex = 3
        Me.chkEncryptConnectionString.Text = "Encrypt Connection String"
        Me.chkEncryptConnectionString.UseVisualStyleBackColor = True
        '
        'btnProperties
        '
        Me.btnProperties.Enabled = False
        Me.btnProperties.Location = New System.Drawing.Point(21, 506)
        Me.btnProperties.Name = "btnProperties"
        Me.btnProperties.Size = New System.Drawing.Size(70, 22)
        Me.btnProperties.TabIndex = 0
        Me.btnProperties.Text = "Properties"
        Me.btnProperties.UseVisualStyleBackColor = True
        '
        'FolderSelect1
        '
        Me.FolderSelect1.Location = New System.Drawing.Point(361, 32)
        Me.FolderSelect1.Name = "FolderSelect1"
        Me.FolderSelect1.Size = New System.Drawing.Size(248, 34)
        Me.FolderSelect1.TabIndex = 3
        '
        'lblLocation
        '
        Me.lblLocation.AutoSize = True
        Me.lblLocation.Location = New System.Drawing.Point(359, 16)
        Me.lblLocation.Name = "lblLocation"
        Me.lblLocation.Size = New System.Drawing.Size(84, 13)
        Me.lblLocation.TabIndex = 2
        Me.lblLocation.Text = "Parent Folder ID"
        '
        'btnAddFolder
        '
        Me.btnAddFolder.Location = New System.Drawing.Point(622, 32)
        Me.btnAddFolder.Name = "btnAddFolder"
        Me.btnAddFolder.Size = New System.Drawing.Size(32, 22)
        Me.btnAddFolder.TabIndex = 4
        Me.btnAddFolder.Text = "..."
        Me.btnAddFolder.UseVisualStyleBackColor = True
        '
        'txtDescription
        '
        Me.txtDescription.Location = New System.Drawing.Point(24, 79)
        Me.txtDescription.Name = "txtDescription"
        Me.txtDescription.Size = New System.Drawing.Size(584, 20)
        Me.txtDescription.TabIndex = 1
        '
        'lblDescription
        '
        Me.lblDescription.AutoSize = True
        Me.lblDescription.Location = New System.Drawing.Point(22, 63)
        Me.lblDescription.Name = "lblDescription"
        Me.lblDescription.Size = New System.Drawing.Size(60, 13)
        Me.lblDescription.TabIndex = 0
        Me.lblDescription.Text = "Description"
        '
        'tabNotes
        '
        Me.tabNotes.Controls.Add(Me.txtNotes)
        Me.tabNotes.Controls.Add(Me.btnNotes)
        Me.tabNotes.Controls.Add(Me.Label1)
        Me.tabNotes.Controls.Add(Me.PictureBox1)
        Me.tabNotes.Controls.Add(Me.lblDataSourceNotes)
        Me.tabNotes.Controls.Add(Me.lblType)
        Me.tabNotes.Controls.Add(Me.txtType)
        Me.tabNotes.ImageIndex = 3
        Me.tabNotes.Location = New System.Drawing.Point(4, 23)
        Me.tabNotes.Name = "tabNotes"
        Me.tabNotes.Padding = New System.Windows.Forms.Padding(3)
        Me.tabNotes.Size = New System.Drawing.Size(696, 525)
        Me.tabNotes.TabIndex = 1
        Me.tabNotes.Text = "Notes"
        Me.tabNotes.UseVisualStyleBackColor = True
        '
        'txtNotes
        '
        Me.txtNotes.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.txtNotes.Location = New System.Drawing.Point(3, 113)
        Me.txtNotes.Name = "txtNotes"
        Me.txtNotes.Padding = New System.Windows.Forms.Padding(6)
        Me.txtNotes.ReadOnly = True
        Me.txtNotes.Size = New System.Drawing.Size(690, 409)
        Me.txtNotes.TabIndex = 5
        '
        'btnNotes
        '
        Me.btnNotes.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnNotes.Location = New System.Drawing.Point(608, 88)
        Me.btnNotes.Name = "btnNotes"
        Me.btnNotes.Size = New System.Drawing.Size(83, 22)
        Me.btnNotes.TabIndex = 4
        Me.btnNotes.Text = "Edit Notes"
        Me.btnNotes.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(30, 72)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(31, 13)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Type"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = Global.MIROVAN.IndigoDQM.My.Resources.Resources.NotesBook16
        Me.PictureBox1.Location = New System.Drawing.Point(7, 52)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox1.TabIndex = 3
        Me.PictureBox1.TabStop = False
        '
        'lblDataSourceNotes
        '
        Me.lblDataSourceNotes.AutoSize = True
        Me.lblDataSourceNotes.Location = New System.Drawing.Point(5, 17)
        Me.lblDataSourceNotes.Name = "lblDataSourceNotes"
        Me.lblDataSourceNotes.Size = New System.Drawing.Size(114, 13)
        Me.lblDataSourceNotes.TabIndex = 2
        Me.lblDataSourceNotes.Text = "Data Asset Type Notes"
        '
        'lblType
        '
        Me.lblType.AutoSize = True
        Me.lblType.Location = New System.Drawing.Point(6, 38)
        Me.lblType.Name = "lblType"
        Me.lblType.Size = New System.Drawing.Size(31, 13)
        Me.lblType.TabIndex = 1
        Me.lblType.Text = "Type"
        '
        'txtType
        '
        Me.txtType.Enabled = False
        Me.txtType.Location = New System.Drawing.Point(7, 88)
        Me.txtType.Name = "txtType"
        Me.txtType.Size = New System.Drawing.Size(594, 20)
        Me.txtType.TabIndex = 0
        '
        'tabDataRaw
        '
        Me.tabDataRaw.Controls.Add(Me.lblDataLinkType)
        Me.tabDataRaw.Controls.Add(Me.optDataLinkRaw)
        Me.tabDataRaw.Controls.Add(Me.optDataLinkConnectionString)
        Me.tabDataRaw.Controls.Add(Me.txtDataRawText)
        Me.tabDataRaw.Controls.Add(Me.btnDataRawText)
        Me.tabDataRaw.Controls.Add(Me.Label3)
        Me.tabDataRaw.Controls.Add(Me.lblDataRaw)
        Me.tabDataRaw.Controls.Add(Me.PictureBox2)
        Me.tabDataRaw.Controls.Add(Me.chkDataRawEncrypted)
        Me.tabDataRaw.Controls.Add(Me.lblReference)
        Me.tabDataRaw.Controls.Add(Me.txtReference)
        Me.tabDataRaw.Controls.Add(Me.pnlDataRawSource)
        Me.tabDataRaw.Controls.Add(Me.cboDataRawType)
        Me.tabDataRaw.Controls.Add(Me.lblDataRawType)
        Me.tabDataRaw.ImageIndex = 1
        Me.tabDataRaw.Location = New System.Drawing.Point(4, 23)
        Me.tabDataRaw.Name = "tabDataRaw"
        Me.tabDataRaw.Padding = New System.Windows.Forms.Padding(3)
        Me.tabDataRaw.Size = New System.Drawing.Size(696, 525)
        Me.tabDataRaw.TabIndex = 2
        Me.tabDataRaw.Text = "Raw Data"
        Me.tabDataRaw.UseVisualStyleBackColor = True
        '
        'lblDataLinkType
        '
        Me.lblDataLinkType.AutoSize = True
        Me.lblDataLinkType.Enabled = False
        Me.lblDataLinkType.Location = New System.Drawing.Point(436, 10)
        Me.lblDataLinkType.Name = "lblDataLinkType"
        Me.lblDataLinkType.Size = New System.Drawing.Size(104, 13)
        Me.lblDataLinkType.TabIndex = 13
        Me.lblDataLinkType.Text = "Data Reference Type"
        Me.lblDataLinkType.Visible = False
        '
        'optDataLinkRaw
        '
        Me.optDataLinkRaw.AutoSize = True
        Me.optDataLinkRaw.Location = New System.Drawing.Point(458, 49)
        Me.optDataLinkRaw.Name = "optDataLinkRaw"
        Me.optDataLinkRaw.Size = New System.Drawing.Size(79, 17)
        Me.optDataLinkRaw.TabIndex = 8
        Me.optDataLinkRaw.Text = "Raw Source"
        Me.optDataLinkRaw.UseVisualStyleBackColor = True
        Me.optDataLinkRaw.Visible = False
        '
        'optDataLinkConnectionString
        '
        Me.optDataLinkConnectionString.AutoSize = True
        Me.optDataLinkConnectionString.Location = New System.Drawing.Point(458, 29)
        Me.optDataLinkConnectionString.Name = "optDataLinkConnectionString"
        Me.optDataLinkConnectionString.Size = New System.Drawing.Size(105, 17)
        Me.optDataLinkConnectionString.TabIndex = 8
        Me.optDataLinkConnectionString.Text = "DataSource Link"
        Me.optDataLinkConnectionString.UseVisualStyleBackColor = True
        Me.optDataLinkConnectionString.Visible = False
        '
        'txtDataRawText
        '
        Me.txtDataRawText.AcceptsTab = True
        Me.txtDataRawText.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDataRawText.CharWidth = 8.25!
        Me.txtDataRawText.ContextMenuStrip = Me.TextContextMenuStrip
        Me.txtDataRawText.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.txtDataRawText.Enabled = False
        Me.txtDataRawText.FileName = Nothing
        Me.txtDataRawText.FontName = "Courier New"
        Me.txtDataRawText.Indent = False
        Me.txtDataRawText.Location = New System.Drawing.Point(3, 200)
        Me.txtDataRawText.Name = "txtDataRawText"
        Me.txtDataRawText.ObjectReference = Nothing
        Me.txtDataRawText.ParentReference = Nothing
        Me.txtDataRawText.ShowLineNumbers = True
        Me.txtDataRawText.ShowSpaces = False
        Me.txtDataRawText.ShowToolBar = True
        Me.txtDataRawText.ShowTree = True
        Me.txtDataRawText.Size = New System.Drawing.Size(690, 322)
        Me.txtDataRawText.TabIndex = 3
        Me.txtDataRawText.UseHighlighting = True
        Me.txtDataRawText.Value = Nothing
        '
        'btnDataRawText
        '
        Me.btnDataRawText.Image = Global.MIROVAN.IndigoDQM.My.Resources.Resources.beziactions_save
        Me.btnDataRawText.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnDataRawText.Location = New System.Drawing.Point(601, 176)
        Me.btnDataRawText.Name = "btnDataRawText"
        Me.btnDataRawText.Size = New System.Drawing.Size(91, 20)
        Me.btnDataRawText.TabIndex = 7
        Me.btnDataRawText.Text = "Save to XML"
        Me.btnDataRawText.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnDataRawText.UseVisualStyleBackColor = True
        Me.btnDataRawText.Visible = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(358, 50)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(0, 13)
        Me.Label3.TabIndex = 0
        '
        'lblDataRaw
        '
        Me.lblDataRaw.AutoSize = True
        Me.lblDataRaw.Location = New System.Drawing.Point(136, 50)
        Me.lblDataRaw.Name = "lblDataRaw"
        Me.lblDataRaw.Size = New System.Drawing.Size(34, 13)
        Me.lblDataRaw.TabIndex = 0
        Me.lblDataRaw.Text = "Raw "
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = Global.MIROVAN.IndigoDQM.My.Resources.Resources.XMLDataTable
        Me.PictureBox2.Location = New System.Drawing.Point(119, 49)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox2.TabIndex = 4
        Me.PictureBox2.TabStop = False
        '
        'chkDataRawEncrypted
        '
        Me.chkDataRawEncrypted.AutoSize = True
        Me.chkDataRawEncrypted.Location = New System.Drawing.Point(462, 5)
        Me.chkDataRawEncrypted.Name = "chkDataRawEncrypted"
        Me.chkDataRawEncrypted.Size = New System.Drawing.Size(114, 17)
        Me.chkDataRawEncrypted.TabIndex = 5
        Me.chkDataRawEncrypted.Text = "DataSource is EFS"
        Me.chkDataRawEncrypted.UseVisualStyleBackColor = True
        '
        'lblReference
        '
        Me.lblReference.AutoSize = True
        Me.lblReference.Location = New System.Drawing.Point(11, 111)
        Me.lblReference.Name = "lblReference"
        Me.lblReference.Size = New System.Drawing.Size(60, 13)
        Me.lblReference.TabIndex = 2
        Me.lblReference.Text = "Reference "
        '
        'txtReference
        '
        Me.txtReference.Enabled = False
        Me.txtReference.Location = New System.Drawing.Point(11, 127)
        Me.txtReference.Name = "txtReference"
        Me.txtReference.Size = New System.Drawing.Size(152, 20)
        Me.txtReference.TabIndex = 1
        '
        'imageList1
        '
        Me.imageList1.ImageStream = CType(resources.GetObject("imageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imageList1.TransparentColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.imageList1.Images.SetKeyName(0, "")
        Me.imageList1.Images.SetKeyName(1, "")
        Me.imageList1.Images.SetKeyName(2, "")
        Me.imageList1.Images.SetKeyName(3, "")
        '
        'pnlDataRawSource
        '
        Me.pnlDataRawSource.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlDataRawSource.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlDataRawSource.Controls.Add(Me.optDataRawFile)
        Me.pnlDataRawSource.Controls.Add(Me.optDataRawText)
        Me.pnlDataRawSource.Controls.Add(Me.btnDataRawURI)
        Me.pnlDataRawSource.Controls.Add(Me.btnDataRawFile)
        Me.pnlDataRawSource.Controls.Add(Me.txtDataRawFile)
        Me.pnlDataRawSource.Location = New System.Drawing.Point(0, 0)
        Me.pnlDataRawSource.Margin = New System.Windows.Forms.Padding(0)
        Me.pnlDataRawSource.Name = "pnlDataRawSource"
        Me.pnlDataRawSource.Size = New System.Drawing.Size(696, 474)
        Me.pnlDataRawSource.TabIndex = 12
        '
        'optDataRawFile
        '
        Me.optDataRawFile.Appearance = System.Windows.Forms.Appearance.Button
        Me.optDataRawFile.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.optDataRawFile.Image = Global.MIROVAN.IndigoDQM.My.Resources.Resources.text
        Me.optDataRawFile.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.optDataRawFile.Location = New System.Drawing.Point(2, 1)
        Me.optDataRawFile.Name = "optDataRawFile"
        Me.optDataRawFile.Size = New System.Drawing.Size(151, 25)
        Me.optDataRawFile.TabIndex = 0
        Me.optDataRawFile.TabStop = True
        Me.optDataRawFile.Text = "Load from File"
        Me.optDataRawFile.UseVisualStyleBackColor = True
        '
        'optDataRawText
        '
        Me.optDataRawText.Appearance = System.Windows.Forms.Appearance.Button
        Me.optDataRawText.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.optDataRawText.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.optDataRawText.Image = Global.MIROVAN.IndigoDQM.My.Resources.Resources.text
        Me.optDataRawText.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.optDataRawText.Location = New System.Drawing.Point(2, 28)
        Me.optDataRawText.Name = "optDataRawText"
        Me.optDataRawText.Size = New System.Drawing.Size(151, 26)
        Me.optDataRawText.TabIndex = 0
        Me.optDataRawText.TabStop = True
        Me.optDataRawText.Text = "Load Raw Text from URI"
        Me.optDataRawText.UseVisualStyleBackColor = True
        '
        'btnDataRawURI
        '
        Me.btnDataRawURI.Location = New System.Drawing.Point(163, 28)
        Me.btnDataRawURI.Name = "btnDataRawURI"
        Me.btnDataRawURI.Size = New System.Drawing.Size(25, 26)
        Me.btnDataRawURI.TabIndex = 0
        Me.btnDataRawURI.Text = "..."
        Me.btnDataRawURI.UseVisualStyleBackColor = True
        '
        'btnDataRawFile
        '
        Me.btnDataRawFile.Location = New System.Drawing.Point(163, 1)
        Me.btnDataRawFile.Name = "btnDataRawFile"
        Me.btnDataRawFile.Size = New System.Drawing.Size(25, 26)
        Me.btnDataRawFile.TabIndex = 0
        Me.btnDataRawFile.Text = "..."
        Me.btnDataRawFile.UseVisualStyleBackColor = True
        '
        'txtDataRawFile
        '
        Me.txtDataRawFile.Enabled = False
        Me.txtDataRawFile.Location = New System.Drawing.Point(197, 1)
        Me.txtDataRawFile.Name = "txtDataRawFile"
        Me.txtDataRawFile.Size = New System.Drawing.Size(478, 20)
        Me.txtDataRawFile.TabIndex = 1
        '
        'cboDataRawType
        '
        Me.cboDataRawType.FormattingEnabled = True
        Me.cboDataRawType.Items.AddRange(New Object() {"XML Data", "Text Data", "Web", "Excel", "CSV RFC4180 Seperated", "Database Compact", "Database Latest", "Database 2012", "Database 2008 R2", "Database 2008", "Database 2005", "Database 2000", "Binary Data"})
        Me.cboDataRawType.Location = New System.Drawing.Point(11, 25)
        Me.cboDataRawType.Name = "cboDataRawType"
        Me.cboDataRawType.Size = New System.Drawing.Size(152, 21)
        Me.cboDataRawType.TabIndex = 11
        '
        'lblDataRawType
        '
        Me.lblDataRawType.AutoSize = True
        Me.lblDataRawType.Location = New System.Drawing.Point(11, 9)
        Me.lblDataRawType.Name = "lblDataRawType"
        Me.lblDataRawType.Size = New System.Drawing.Size(62, 13)
        Me.lblDataRawType.TabIndex = 10
        Me.lblDataRawType.Text = "Source Type"
        '
        'TextContextMenuStrip
        '
        Me.TextContextMenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TextOpenToolStripMenuItem, Me.ToolStripSeparator5, Me.UndoToolStripMenuItem, Me.RedoToolStripMenuItem, Me.UndoToolStripSeparator, Me.TextCutToolStripMenuItem, Me.TextCopyToolStripMenuItem, Me.PasteToolStripMenuItem, Me.ToolStripSeparator16, Me.TextSelectToolStripMenuItem, Me.ToolStripSeparator17, Me.CancelToolStripMenuItem})
        Me.TextContextMenuStrip.Name = "TextContextMenuStrip"
        Me.TextContextMenuStrip.Size = New System.Drawing.Size(113, 220)
        '
        'TextOpenToolStripMenuItem
        '
        Me.TextOpenToolStripMenuItem.Name = "TextOpenToolStripMenuItem"
        Me.TextOpenToolStripMenuItem.Size = New System.Drawing.Size(112, 22)
        Me.TextOpenToolStripMenuItem.Text = "Open"
        Me.TextOpenToolStripMenuItem.Visible = False
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(109, 6)
        Me.ToolStripSeparator5.Visible = False
        '
        'UndoToolStripMenuItem
        '
        Me.UndoToolStripMenuItem.Name = "UndoToolStripMenuItem"
        Me.UndoToolStripMenuItem.Size = New System.Drawing.Size(112, 22)
        Me.UndoToolStripMenuItem.Text = "Undo"
        '
        'RedoToolStripMenuItem
        '
        Me.RedoToolStripMenuItem.Name = "RedoToolStripMenuItem"
        Me.RedoToolStripMenuItem.Size = New System.Drawing.Size(112, 22)
        Me.RedoToolStripMenuItem.Text = "Redo"
        '
        'UndoToolStripSeparator
        '
        Me.UndoToolStripSeparator.Name = "UndoToolStripSeparator"
        Me.UndoToolStripSeparator.Size = New System.Drawing.Size(109, 6)
        '
        'TextCutToolStripMenuItem
        '
        Me.TextCutToolStripMenuItem.Name = "TextCutToolStripMenuItem"
        Me.TextCutToolStripMenuItem.Size = New System.Drawing.Size(112, 22)
        Me.TextCutToolStripMenuItem.Text = "Cut"
        '
        'TextCopyToolStripMenuItem
        '
        Me.TextCopyToolStripMenuItem.Name = "TextCopyToolStripMenuItem"
        Me.TextCopyToolStripMenuItem.Size = New System.Drawing.Size(112, 22)
        Me.TextCopyToolStripMenuItem.Text = "Copy"
        '
        'PasteToolStripMenuItem
        '
        Me.PasteToolStripMenuItem.Name = "PasteToolStripMenuItem"
        Me.PasteToolStripMenuItem.Size = New System.Drawing.Size(112, 22)
        Me.PasteToolStripMenuItem.Text = "Paste"
        '
        'ToolStripSeparator16
        '
        Me.ToolStripSeparator16.Name = "ToolStripSeparator16"
        Me.ToolStripSeparator16.Size = New System.Drawing.Size(109, 6)
        '
        'TextSelectToolStripMenuItem
        '
        Me.TextSelectToolStripMenuItem.Name = "TextSelectToolStripMenuItem"
        Me.TextSelectToolStripMenuItem.Size = New System.Drawing.Size(112, 22)
        Me.TextSelectToolStripMenuItem.Text = "Select All"
        '
        'ToolStripSeparator17
        '
        Me.ToolStripSeparator17.Name = "ToolStripSeparator17"
        Me.ToolStripSeparator17.Size = New System.Drawing.Size(109, 6)
        '
        'CancelToolStripMenuItem
        '
        Me.CancelToolStripMenuItem.Enabled = False
        Me.CancelToolStripMenuItem.Name = "CancelToolStripMenuItem"
        Me.CancelToolStripMenuItem.Size = New System.Drawing.Size(112, 22)
        Me.CancelToolStripMenuItem.Text = "Cancel"
        '
        'lblTypeInfo
        '
        Me.lblTypeInfo.Location = New System.Drawing.Point(0, 0)
        Me.lblTypeInfo.Name = "lblTypeInfo"
        Me.lblTypeInfo.Size = New System.Drawing.Size(100, 23)
        Me.lblTypeInfo.TabIndex = 0
        '
        'DeleteToolStripMenuItem
        '
        Me.DeleteToolStripMenuItem.Name = "DeleteToolStripMenuItem"
        Me.DeleteToolStripMenuItem.Size = New System.Drawing.Size(32, 19)
        '
        'btnTestConnection
        '
        Me.btnTestConnection.Image = Global.MIROVAN.IndigoDQM.My.Resources.Resources.beziactions_connect
        Me.btnTestConnection.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnTestConnection.Location = New System.Drawing.Point(510, 145)
        Me.btnTestConnection.Name = "btnTestConnection"
        Me.btnTestConnection.Size = New System.Drawing.Size(98, 22)
        Me.btnTestConnection.TabIndex = 2
        Me.btnTestConnection.Text = "Test Connection"
        Me.btnTestConnection.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnTestConnection.UseVisualStyleBackColor = True
        '
        'chkEnabled
        '
        Me.chkEnabled.AutoSize = True
        Me.chkEnabled.Location = New System.Drawing.Point(361, 79)
        Me.chkEnabled.Name = "chkEnabled"
        Me.chkEnabled.Size = New System.Drawing.Size(65, 17)
        Me.chkEnabled.TabIndex = 35
        Me.chkEnabled.Text = "Enabled"
        Me.chkEnabled.UseVisualStyleBackColor = True
        '
        'frmDataSource
        '
        Me.ClientSize = New System.Drawing.Size(714, 562)
        Me.Controls.Add(Me.tabDataSource)
        Me.Name = "frmDataSource"
        Me.Padding = New System.Windows.Forms.Padding(5)
        Me.tabDataSource.ResumeLayout(False)
        Me.tabDetails.ResumeLayout(False)
        Me.tabDetails.PerformLayout()
        CType(Me.imgFeed, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabNotes.ResumeLayout(False)
        Me.tabNotes.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabDataRaw.ResumeLayout(False)
        Me.tabDataRaw.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlDataRawSource.ResumeLayout(False)
        Me.pnlDataRawSource.PerformLayout()
        Me.TextContextMenuStrip.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents tabDataSource As System.Windows.Forms.TabControl
    Public WithEvents tabDetails As System.Windows.Forms.TabPage
    Public WithEvents lblName As System.Windows.Forms.Label
    Public WithEvents lblDetails As System.Windows.Forms.Label
    Public WithEvents imgFeed As System.Windows.Forms.PictureBox
    Public WithEvents txtName As System.Windows.Forms.TextBox
    Public WithEvents cmdOK As System.Windows.Forms.Button
    Public WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents lblHR As System.Windows.Forms.Label
    Public WithEvents lblConnection As System.Windows.Forms.Label
    Public WithEvents txtConnectionString As System.Windows.Forms.TextBox
    Friend WithEvents btnEditConnection As System.Windows.Forms.Button
    Public WithEvents lblDatabase As System.Windows.Forms.Label
    Public WithEvents txtDatabase As System.Windows.Forms.TextBox
    Public WithEvents lblServerName As System.Windows.Forms.Label
    Public WithEvents txtServerName As System.Windows.Forms.TextBox
    Friend WithEvents chkEncryptConnectionString As System.Windows.Forms.CheckBox
    Friend WithEvents btnProperties As System.Windows.Forms.Button
    Friend WithEvents FolderSelect1 As MIROVAN.DataAssetDesigner.DataFolderList
    Public WithEvents lblLocation As System.Windows.Forms.Label
    Public WithEvents btnAddFolder As System.Windows.Forms.Button
    Public WithEvents txtDescription As System.Windows.Forms.TextBox
    Public WithEvents lblDescription As System.Windows.Forms.Label
    Friend WithEvents tabNotes As System.Windows.Forms.TabPage
    Friend WithEvents txtNotes As MIROVAN.EnhControls.TextReport
    Public WithEvents btnNotes As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Public WithEvents lblDataSourceNotes As System.Windows.Forms.Label
    Public WithEvents lblType As System.Windows.Forms.Label
    Public WithEvents txtType As System.Windows.Forms.TextBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents tabDataRaw As System.Windows.Forms.TabPage
    Public WithEvents lblDataLinkType As System.Windows.Forms.Label
    Friend WithEvents optDataLinkRaw As System.Windows.Forms.RadioButton
    Friend WithEvents optDataLinkConnectionString As System.Windows.Forms.RadioButton
    Friend WithEvents txtDataRawText As ICSharpCode.XmlEditor.XmlEditorControl
    Public WithEvents btnDataRawText As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents lblDataRaw As System.Windows.Forms.Label
    Public WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents chkDataRawEncrypted As System.Windows.Forms.CheckBox
    Public WithEvents lblReference As System.Windows.Forms.Label
    Public WithEvents txtReference As System.Windows.Forms.TextBox
    Private WithEvents imageList1 As System.Windows.Forms.ImageList
    Friend WithEvents pnlDataRawSource As System.Windows.Forms.Panel
    Friend WithEvents optDataRawFile As System.Windows.Forms.RadioButton
    Friend WithEvents optDataRawText As System.Windows.Forms.RadioButton
    Public WithEvents btnDataRawURI As System.Windows.Forms.Button
    Public WithEvents btnDataRawFile As System.Windows.Forms.Button
    Public WithEvents txtDataRawFile As System.Windows.Forms.TextBox
    Public WithEvents cboDataRawType As System.Windows.Forms.ComboBox
    Public WithEvents lblDataRawType As System.Windows.Forms.Label
    Friend WithEvents TextContextMenuStrip As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents TextOpenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents UndoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RedoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UndoToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TextCutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TextCopyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PasteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator16 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TextSelectToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator17 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CancelToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents lblTypeInfo As System.Windows.Forms.Label
    Friend WithEvents DeleteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnTestConnection As System.Windows.Forms.Button
    Friend WithEvents chkEnabled As System.Windows.Forms.CheckBox
End Class
