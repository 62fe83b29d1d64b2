Imports MIROVAN.DataAssetEngine
Imports MIROVAN.DataAssetDesigner

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDataReport
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDataReport))
        Me.tabReport = New System.Windows.Forms.TabControl()
        Me.tabDetails = New System.Windows.Forms.TabPage()
        Me.chkEnabled = New System.Windows.Forms.CheckBox()
        Me.btnReadRDL = New System.Windows.Forms.Button()
        Me.lblName = New System.Windows.Forms.Label()
        Me.lblDetails = New System.Windows.Forms.Label()
        Me.txtName = New System.Windows.Forms.TextBox()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.lblHR = New System.Windows.Forms.Label()
        Me.lblDescription = New System.Windows.Forms.Label()
        Me.btnProperties = New System.Windows.Forms.Button()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.txtDescription = New System.Windows.Forms.TextBox()
        Me.tabNotes = New System.Windows.Forms.TabPage()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.lblReportNotes = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnNotes = New System.Windows.Forms.Button()
        Me.txtNotes = New MIROVAN.EnhControls.TextReport()
        Me.FolderSelect1 = New MIROVAN.DataAssetDesigner.DataFolderList()
        Me.lblLocation = New System.Windows.Forms.Label()
        Me.btnAddFolder = New System.Windows.Forms.Button()
        Me.lblReference = New System.Windows.Forms.Label()
        Me.txtReference = New System.Windows.Forms.TextBox()
        Me.lblReportType = New System.Windows.Forms.Label()
        Me.pnlRDLReportType = New System.Windows.Forms.Panel()
        Me.optReportXSLT = New System.Windows.Forms.RadioButton()
        Me.optReportDRS = New System.Windows.Forms.RadioButton()
        Me.optReportSQL = New System.Windows.Forms.RadioButton()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.optSharedReport = New System.Windows.Forms.RadioButton()
        Me.optEmbeddedReport = New System.Windows.Forms.RadioButton()
        Me.lblReportSource = New System.Windows.Forms.Label()
        Me.btnReportText = New System.Windows.Forms.Button()
        Me.btnReportURI = New System.Windows.Forms.Button()
        Me.btnReportFile = New System.Windows.Forms.Button()
        Me.lblReportFile = New System.Windows.Forms.Label()
        Me.txtReportFile = New System.Windows.Forms.TextBox()
        Me.pnlReportSave = New System.Windows.Forms.Panel()
        Me.PictureBox9 = New System.Windows.Forms.PictureBox()
        Me.lblDataSave = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.chkSaveHTMLReportToPDF = New System.Windows.Forms.CheckBox()
        Me.pnlSaveHTMLReportOptions = New System.Windows.Forms.Panel()
        Me.optSaveHTMLReportFile = New System.Windows.Forms.RadioButton()
        Me.optSaveHTMLReportDirectory = New System.Windows.Forms.RadioButton()
        Me.chkSaveHTMLReport = New System.Windows.Forms.CheckBox()
        Me.btnHTMLReportLocationURI = New System.Windows.Forms.Button()
        Me.btnHTMLReportLocation = New System.Windows.Forms.Button()
        Me.lblHTMLReportLocation = New System.Windows.Forms.Label()
        Me.txtSaveHTMLReportLocation = New System.Windows.Forms.TextBox()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.ImageList1 = New System.Windows.Forms.ImageList()
        Me.tabReport.SuspendLayout()
        Me.tabDetails.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabNotes.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlRDLReportType.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.pnlReportSave.SuspendLayout()
        CType(Me.PictureBox9, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlSaveHTMLReportOptions.SuspendLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tabReport
        '
        Me.tabReport.Controls.Add(Me.tabDetails)
        Me.tabReport.Controls.Add(Me.tabNotes)
        Me.tabReport.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabReport.Location = New System.Drawing.Point(0, 0)
        Me.tabReport.Name = "tabReport"
        Me.tabReport.SelectedIndex = 0
        Me.tabReport.Size = New System.Drawing.Size(634, 582)
        Me.tabReport.TabIndex = 0
        '
        'tabDetails
        '
        Me.tabDetails.BackColor = System.Drawing.SystemColors.Control
        Me.tabDetails.Controls.Add(Me.PictureBox3)
        Me.tabDetails.Controls.Add(Me.chkEnabled)
        Me.tabDetails.Controls.Add(Me.btnReadRDL)
        Me.tabDetails.Controls.Add(Me.lblName)
        Me.tabDetails.Controls.Add(Me.lblDetails)
        Me.tabDetails.Controls.Add(Me.txtName)
        Me.tabDetails.Controls.Add(Me.cmdOK)
        Me.tabDetails.Controls.Add(Me.cmdCancel)
        Me.tabDetails.Controls.Add(Me.lblHR)
        Me.tabDetails.Controls.Add(Me.lblDescription)
        Me.tabDetails.Controls.Add(Me.btnProperties)
        Me.tabDetails.Controls.Add(Me.PictureBox2)
        Me.tabDetails.Controls.Add(Me.txtDescription)
        Me.tabDetails.Location = New System.Drawing.Point(4, 29)
        Me.tabDetails.Name = "tabDetails"
        Me.tabDetails.Padding = New System.Windows.Forms.Padding(3)
        Me.tabDetails.Size = New System.Drawing.Size(626, 549)
        Me.tabDetails.TabIndex = 2
        Me.tabDetails.Text = "DETAILS"
        '
        'chkEnabled
        '
        Me.chkEnabled.AutoSize = True
        Me.chkEnabled.Checked = True
        Me.chkEnabled.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkEnabled.Location = New System.Drawing.Point(513, 515)
        Me.chkEnabled.Name = "chkEnabled"
        Me.chkEnabled.Size = New System.Drawing.Size(92, 23)
        Me.chkEnabled.TabIndex = 5
        Me.chkEnabled.Text = "ENABLED"
        Me.chkEnabled.UseVisualStyleBackColor = True
        '
        'btnReadRDL
        '
        Me.btnReadRDL.ImageKey = "document-report-2.ico"
        Me.btnReadRDL.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnReadRDL.ImageList = Me.ImageList1
        Me.btnReadRDL.Location = New System.Drawing.Point(3, 515)
        Me.btnReadRDL.Name = "btnReadRDL"
        Me.btnReadRDL.Size = New System.Drawing.Size(138, 26)
        Me.btnReadRDL.TabIndex = 4
        Me.btnReadRDL.Text = "READ FROM RDL"
        Me.btnReadRDL.UseVisualStyleBackColor = True
        '
        'lblName
        '
        Me.lblName.AutoSize = True
        Me.lblName.Location = New System.Drawing.Point(4, 357)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(57, 19)
        Me.lblName.TabIndex = 7
        Me.lblName.Text = "NAME"
        '
        'lblDetails
        '
        Me.lblDetails.AutoSize = True
        Me.lblDetails.Location = New System.Drawing.Point(56, 9)
        Me.lblDetails.Name = "lblDetails"
        Me.lblDetails.Size = New System.Drawing.Size(520, 57)
        Me.lblDetails.TabIndex = 1
        Me.lblDetails.Text = "To Change the name, description, comments or other information, click the Edit bu" &
    "tton. To set the report file location and details, click the Properties button. "
        '
        'txtName
        '
        Me.txtName.AcceptsReturn = True
        Me.txtName.Location = New System.Drawing.Point(78, 356)
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(542, 26)
        Me.txtName.TabIndex = 6
        '
        'cmdOK
        '
        Me.cmdOK.Image = Global.MIROVAN.IndigoDQM.My.Resources.Resources.img_16x16_button_tick
        Me.cmdOK.Location = New System.Drawing.Point(355, 520)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(118, 26)
        Me.cmdOK.TabIndex = 2
        Me.cmdOK.Text = "SAVE"
        Me.cmdOK.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdOK.UseVisualStyleBackColor = True
        '
        'cmdCancel
        '
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Image = Global.MIROVAN.IndigoDQM.My.Resources.Resources.img_16x16_button_reject
        Me.cmdCancel.Location = New System.Drawing.Point(481, 520)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(118, 25)
        Me.cmdCancel.TabIndex = 3
        Me.cmdCancel.Text = "CLOSE"
        Me.cmdCancel.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'lblHR
        '
        Me.lblHR.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblHR.Location = New System.Drawing.Point(3, 381)
        Me.lblHR.Name = "lblHR"
        Me.lblHR.Size = New System.Drawing.Size(633, 2)
        Me.lblHR.TabIndex = 3
        '
        'lblDescription
        '
        Me.lblDescription.AutoSize = True
        Me.lblDescription.Location = New System.Drawing.Point(4, 387)
        Me.lblDescription.Name = "lblDescription"
        Me.lblDescription.Size = New System.Drawing.Size(53, 19)
        Me.lblDescription.TabIndex = 2
        Me.lblDescription.Text = "NOTES"
        '
        'btnProperties
        '
        Me.btnProperties.Image = Global.MIROVAN.IndigoDQM.My.Resources.Resources.img_16x16_wand
        Me.btnProperties.Location = New System.Drawing.Point(3, 193)
        Me.btnProperties.Name = "btnProperties"
        Me.btnProperties.Size = New System.Drawing.Size(618, 28)
        Me.btnProperties.TabIndex = 3
        Me.btnProperties.Text = "PROPERTIES"
        Me.btnProperties.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnProperties.UseVisualStyleBackColor = True
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = Global.MIROVAN.IndigoDQM.My.Resources.Resources.img_48x48easyform
        Me.PictureBox2.Location = New System.Drawing.Point(3, 3)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(50, 50)
        Me.PictureBox2.TabIndex = 0
        Me.PictureBox2.TabStop = False
        '
        'txtDescription
        '
        Me.txtDescription.AcceptsReturn = True
        Me.txtDescription.Location = New System.Drawing.Point(3, 411)
        Me.txtDescription.Multiline = True
        Me.txtDescription.Name = "txtDescription"
        Me.txtDescription.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtDescription.Size = New System.Drawing.Size(620, 99)
        Me.txtDescription.TabIndex = 1
        '
        'tabNotes
        '
        Me.tabNotes.BackColor = System.Drawing.SystemColors.Control
        Me.tabNotes.Controls.Add(Me.PictureBox1)
        Me.tabNotes.Controls.Add(Me.lblReportNotes)
        Me.tabNotes.Controls.Add(Me.Label1)
        Me.tabNotes.Controls.Add(Me.btnNotes)
        Me.tabNotes.Controls.Add(Me.txtNotes)
        Me.tabNotes.Location = New System.Drawing.Point(4, 29)
        Me.tabNotes.Name = "tabNotes"
        Me.tabNotes.Padding = New System.Windows.Forms.Padding(3)
        Me.tabNotes.Size = New System.Drawing.Size(626, 549)
        Me.tabNotes.TabIndex = 3
        Me.tabNotes.Text = "NOTES"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = Global.MIROVAN.IndigoDQM.My.Resources.Resources.img_48x48_notes
        Me.PictureBox1.Location = New System.Drawing.Point(3, 3)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(50, 50)
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'lblReportNotes
        '
        Me.lblReportNotes.AutoSize = True
        Me.lblReportNotes.Location = New System.Drawing.Point(56, 9)
        Me.lblReportNotes.Name = "lblReportNotes"
        Me.lblReportNotes.Size = New System.Drawing.Size(320, 19)
        Me.lblReportNotes.TabIndex = 1
        Me.lblReportNotes.Text = "REPORT NOTES & COMMENTS"
        '
        'Label1
        '
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1.Location = New System.Drawing.Point(3, 60)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(618, 2)
        Me.Label1.TabIndex = 2
        '
        'btnNotes
        '
        Me.btnNotes.Image = Global.MIROVAN.IndigoDQM.My.Resources.Resources.img_16x16_printer
        Me.btnNotes.Location = New System.Drawing.Point(9, 520)
        Me.btnNotes.Name = "btnNotes"
        Me.btnNotes.Size = New System.Drawing.Size(143, 26)
        Me.btnNotes.TabIndex = 3
        Me.btnNotes.Text = "PRINT NOTES"
        Me.btnNotes.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnNotes.UseVisualStyleBackColor = True
        '
        'txtNotes
        '
        Me.txtNotes.DocumentText = resources.GetString("txtNotes.DocumentText")
        Me.txtNotes.Location = New System.Drawing.Point(9, 65)
        Me.txtNotes.MinimumSize = New System.Drawing.Size(20, 20)
        Me.txtNotes.Name = "txtNotes"
        Me.txtNotes.Size = New System.Drawing.Size(611, 449)
        Me.txtNotes.TabIndex = 4
        '
        'FolderSelect1
        '
        Me.FolderSelect1.CanShowURI = True
        Me.FolderSelect1.EnableDragDrop = False
        Me.FolderSelect1.EnableFolderAdd = True
        Me.FolderSelect1.EnableFolderExplore = True
        Me.FolderSelect1.EnablePropertyView = True
        Me.FolderSelect1.Location = New System.Drawing.Point(150, 280)
        Me.FolderSelect1.Name = "FolderSelect1"
        Me.FolderSelect1.Size = New System.Drawing.Size(465, 59)
        Me.FolderSelect1.TabIndex = 3
        '
        'lblLocation
        '
        Me.lblLocation.AutoSize = True
        Me.lblLocation.Location = New System.Drawing.Point(58, 299)
        Me.lblLocation.Name = "lblLocation"
        Me.lblLocation.Size = New System.Drawing.Size(88, 19)
        Me.lblLocation.TabIndex = 2
        Me.lblLocation.Text = "FOLDER"
        '
        'btnAddFolder
        '
        Me.btnAddFolder.Image = CType(resources.GetObject("btnAddFolder.Image"), System.Drawing.Image)
        Me.btnAddFolder.Location = New System.Drawing.Point(374, 48)
        Me.btnAddFolder.Name = "btnAddFolder"
        Me.btnAddFolder.Size = New System.Drawing.Size(32, 30)
        Me.btnAddFolder.TabIndex = 3
        Me.btnAddFolder.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnAddFolder.UseVisualStyleBackColor = True
        '
        'lblReference
        '
        Me.lblReference.AutoSize = True
        Me.lblReference.Location = New System.Drawing.Point(58, 81)
        Me.lblReference.Name = "lblReference"
        Me.lblReference.Size = New System.Drawing.Size(88, 19)
        Me.lblReference.TabIndex = 8
        Me.lblReference.Text = "REFERENCE"
        '
        'txtReference
        '
        Me.txtReference.Location = New System.Drawing.Point(152, 78)
        Me.txtReference.Name = "txtReference"
        Me.txtReference.Size = New System.Drawing.Size(465, 26)
        Me.txtReference.TabIndex = 2
        '
        'lblReportType
        '
        Me.lblReportType.AutoSize = True
        Me.lblReportType.Location = New System.Drawing.Point(58, 120)
        Me.lblReportType.Name = "lblReportType"
        Me.lblReportType.Size = New System.Drawing.Size(88, 19)
        Me.lblReportType.TabIndex = 10
        Me.lblReportType.Text = "REPORT TYPE"
        '
        'pnlRDLReportType
        '
        Me.pnlRDLReportType.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlRDLReportType.Controls.Add(Me.optReportXSLT)
        Me.pnlRDLReportType.Controls.Add(Me.optReportDRS)
        Me.pnlRDLReportType.Controls.Add(Me.optReportSQL)
        Me.pnlRDLReportType.Location = New System.Drawing.Point(150, 120)
        Me.pnlRDLReportType.Name = "pnlRDLReportType"
        Me.pnlRDLReportType.Size = New System.Drawing.Size(203, 115)
        Me.pnlRDLReportType.TabIndex = 12
        '
        'optReportXSLT
        '
        Me.optReportXSLT.AutoSize = True
        Me.optReportXSLT.Location = New System.Drawing.Point(8, 67)
        Me.optReportXSLT.Name = "optReportXSLT"
        Me.optReportXSLT.Size = New System.Drawing.Size(97, 19)
        Me.optReportXSLT.TabIndex = 2
        Me.optReportXSLT.TabStop = True
        Me.optReportXSLT.Text = "LANGUAGE"
        Me.optReportXSLT.UseVisualStyleBackColor = True
        '
        'optReportDRS
        '
        Me.optReportDRS.AutoSize = True
        Me.optReportDRS.Location = New System.Drawing.Point(8, 40)
        Me.optReportDRS.Name = "optReportDRS"
        Me.optReportDRS.Size = New System.Drawing.Size(188, 19)
        Me.optReportDRS.TabIndex = 1
        Me.optReportDRS.TabStop = True
        Me.optReportDRS.Text = "INDIGO DATA ASSET"
        Me.optReportDRS.UseVisualStyleBackColor = True
        '
        'optReportSQL
        '
        Me.optReportSQL.AutoSize = True
        Me.optReportSQL.Location = New System.Drawing.Point(8, 13)
        Me.optReportSQL.Name = "optReportSQL"
        Me.optReportSQL.Size = New System.Drawing.Size(76, 19)
        Me.optReportSQL.TabIndex = 0
        Me.optReportSQL.TabStop = True
        Me.optReportSQL.Text = "DEFAULT"
        Me.optReportSQL.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.optSharedReport)
        Me.Panel1.Controls.Add(Me.optEmbeddedReport)
        Me.Panel1.Location = New System.Drawing.Point(362, 120)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(258, 115)
        Me.Panel1.TabIndex = 15
        '
        'optSharedReport
        '
        Me.optSharedReport.BackColor = System.Drawing.SystemColors.Control
        Me.optSharedReport.Location = New System.Drawing.Point(8, 40)
        Me.optSharedReport.Name = "optSharedReport"
        Me.optSharedReport.Size = New System.Drawing.Size(242, 19)
        Me.optSharedReport.TabIndex = 1
        Me.optSharedReport.TabStop = True
        Me.optSharedReport.Text = "SHARED PARENT REPORT"
        Me.optSharedReport.UseVisualStyleBackColor = True
        '
        'optEmbeddedReport
        '
        Me.optEmbeddedReport.AutoSize = True
        Me.optEmbeddedReport.Location = New System.Drawing.Point(8, 13)
        Me.optEmbeddedReport.Name = "optEmbeddedReport"
        Me.optEmbeddedReport.Size = New System.Drawing.Size(141, 19)
        Me.optEmbeddedReport.TabIndex = 0
        Me.optEmbeddedReport.TabStop = True
        Me.optEmbeddedReport.Text = "EMBEDDED XML"
        Me.optEmbeddedReport.UseVisualStyleBackColor = True
        '
        'lblReportSource
        '
        Me.lblReportSource.AutoSize = True
        Me.lblReportSource.Location = New System.Drawing.Point(58, 239)
        Me.lblReportSource.Name = "lblReportSource"
        Me.lblReportSource.Size = New System.Drawing.Size(88, 19)
        Me.lblReportSource.TabIndex = 16
        Me.lblReportSource.Text = "REPORT URI"
        '
        'btnReportText
        '
        Me.btnReportText.Image = Global.MIROVAN.IndigoDQM.My.Resources.Resources.img_16x16_page
        Me.btnReportText.Location = New System.Drawing.Point(374, 203)
        Me.btnReportText.Name = "btnReportText"
        Me.btnReportText.Size = New System.Drawing.Size(104, 26)
        Me.btnReportText.TabIndex = 4
        Me.btnReportText.Text = "REPORT TEXT"
        Me.btnReportText.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnReportText.UseVisualStyleBackColor = True
        '
        'btnReportURI
        '
        Me.btnReportURI.Image = Global.MIROVAN.IndigoDQM.My.Resources.Resources.img_16x16_page
        Me.btnReportURI.Location = New System.Drawing.Point(251, 203)
        Me.btnReportURI.Name = "btnReportURI"
        Me.btnReportURI.Size = New System.Drawing.Size(117, 26)
        Me.btnReportURI.TabIndex = 3
        Me.btnReportURI.Text = "EXPLORE URI"
        Me.btnReportURI.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnReportURI.UseVisualStyleBackColor = True
        '
        'btnReportFile
        '
        Me.btnReportFile.Image = Global.MIROVAN.IndigoDQM.My.Resources.Resources.img_16x16_folder_page_clean
        Me.btnReportFile.Location = New System.Drawing.Point(484, 237)
        Me.btnReportFile.Name = "btnReportFile"
        Me.btnReportFile.Size = New System.Drawing.Size(131, 26)
        Me.btnReportFile.TabIndex = 2
        Me.btnReportFile.Text = "SELECT FILE"
        Me.btnReportFile.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnReportFile.UseVisualStyleBackColor = True
        '
        'lblReportFile
        '
        Me.lblReportFile.AutoSize = True
        Me.lblReportFile.Location = New System.Drawing.Point(58, 176)
        Me.lblReportFile.Name = "lblReportFile"
        Me.lblReportFile.Size = New System.Drawing.Size(88, 19)
        Me.lblReportFile.TabIndex = 18
        Me.lblReportFile.Text = "REPORT FILE"
        '
        'txtReportFile
        '
        Me.txtReportFile.Location = New System.Drawing.Point(150, 173)
        Me.txtReportFile.Name = "txtReportFile"
        Me.txtReportFile.Size = New System.Drawing.Size(465, 26)
        Me.txtReportFile.TabIndex = 17
        '
        'pnlReportSave
        '
        Me.pnlReportSave.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlReportSave.Controls.Add(Me.PictureBox9)
        Me.pnlReportSave.Controls.Add(Me.lblDataSave)
        Me.pnlReportSave.Controls.Add(Me.Label12)
        Me.pnlReportSave.Controls.Add(Me.chkSaveHTMLReportToPDF)
        Me.pnlReportSave.Controls.Add(Me.pnlSaveHTMLReportOptions)
        Me.pnlReportSave.Controls.Add(Me.chkSaveHTMLReport)
        Me.pnlReportSave.Controls.Add(Me.btnHTMLReportLocationURI)
        Me.pnlReportSave.Controls.Add(Me.btnHTMLReportLocation)
        Me.pnlReportSave.Controls.Add(Me.lblHTMLReportLocation)
        Me.pnlReportSave.Controls.Add(Me.txtSaveHTMLReportLocation)
        Me.pnlReportSave.Location = New System.Drawing.Point(7, 580)
        Me.pnlReportSave.Name = "pnlReportSave"
        Me.pnlReportSave.Size = New System.Drawing.Size(621, 196)
        Me.pnlReportSave.TabIndex = 20
        '
        'PictureBox9
        '
        Me.PictureBox9.Image = CType(resources.GetObject("PictureBox9.Image"), System.Drawing.Image)
        Me.PictureBox9.Location = New System.Drawing.Point(2, 4)
        Me.PictureBox9.Name = "PictureBox9"
        Me.PictureBox9.Size = New System.Drawing.Size(50, 50)
        Me.PictureBox9.TabIndex = 48
        Me.PictureBox9.TabStop = False
        '
        'lblDataSave
        '
        Me.lblDataSave.AutoSize = True
        Me.lblDataSave.Location = New System.Drawing.Point(55, 10)
        Me.lblDataSave.Name = "lblDataSave"
        Me.lblDataSave.Size = New System.Drawing.Size(346, 19)
        Me.lblDataSave.TabIndex = 49
        Me.lblDataSave.Text = "RENDERED REPORT SAVELOCATION"
        '
        'Label12
        '
        Me.Label12.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label12.Location = New System.Drawing.Point(1, 61)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(618, 2)
        Me.Label12.TabIndex = 50
        '
        'chkSaveHTMLReportToPDF
        '
        Me.chkSaveHTMLReportToPDF.Image = CType(resources.GetObject("chkSaveHTMLReportToPDF.Image"), System.Drawing.Image)
        Me.chkSaveHTMLReportToPDF.Location = New System.Drawing.Point(78, 71)
        Me.chkSaveHTMLReportToPDF.Name = "chkSaveHTMLReportToPDF"
        Me.chkSaveHTMLReportToPDF.Size = New System.Drawing.Size(286, 26)
        Me.chkSaveHTMLReportToPDF.TabIndex = 12
        Me.chkSaveHTMLReportToPDF.Text = "CONVERT HTML REPORT TO PDF"
        Me.chkSaveHTMLReportToPDF.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.chkSaveHTMLReportToPDF.UseVisualStyleBackColor = True
        '
        'pnlSaveHTMLReportOptions
        '
        Me.pnlSaveHTMLReportOptions.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlSaveHTMLReportOptions.Controls.Add(Me.optSaveHTMLReportFile)
        Me.pnlSaveHTMLReportOptions.Controls.Add(Me.optSaveHTMLReportDirectory)
        Me.pnlSaveHTMLReportOptions.Location = New System.Drawing.Point(367, 71)
        Me.pnlSaveHTMLReportOptions.Name = "pnlSaveHTMLReportOptions"
        Me.pnlSaveHTMLReportOptions.Size = New System.Drawing.Size(248, 46)
        Me.pnlSaveHTMLReportOptions.TabIndex = 18
        '
        'optSaveHTMLReportFile
        '
        Me.optSaveHTMLReportFile.AutoSize = True
        Me.optSaveHTMLReportFile.Location = New System.Drawing.Point(8, 14)
        Me.optSaveHTMLReportFile.Name = "optSaveHTMLReportFile"
        Me.optSaveHTMLReportFile.Size = New System.Drawing.Size(74, 23)
        Me.optSaveHTMLReportFile.TabIndex = 0
        Me.optSaveHTMLReportFile.TabStop = True
        Me.optSaveHTMLReportFile.Text = "FILE"
        Me.optSaveHTMLReportFile.UseVisualStyleBackColor = True
        '
        'optSaveHTMLReportDirectory
        '
        Me.optSaveHTMLReportDirectory.AutoSize = True
        Me.optSaveHTMLReportDirectory.Location = New System.Drawing.Point(91, 13)
        Me.optSaveHTMLReportDirectory.Name = "optSaveHTMLReportDirectory"
        Me.optSaveHTMLReportDirectory.Size = New System.Drawing.Size(142, 23)
        Me.optSaveHTMLReportDirectory.TabIndex = 1
        Me.optSaveHTMLReportDirectory.TabStop = True
        Me.optSaveHTMLReportDirectory.Text = "DIRECTORY"
        Me.optSaveHTMLReportDirectory.UseVisualStyleBackColor = True
        '
        'chkSaveHTMLReport
        '
        Me.chkSaveHTMLReport.Image = CType(resources.GetObject("chkSaveHTMLReport.Image"), System.Drawing.Image)
        Me.chkSaveHTMLReport.Location = New System.Drawing.Point(47, 71)
        Me.chkSaveHTMLReport.Name = "chkSaveHTMLReport"
        Me.chkSaveHTMLReport.Size = New System.Drawing.Size(233, 26)
        Me.chkSaveHTMLReport.TabIndex = 9
        Me.chkSaveHTMLReport.Text = "SAVE RENDERED HTML REPORT"
        Me.chkSaveHTMLReport.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.chkSaveHTMLReport.UseVisualStyleBackColor = True
        '
        'btnHTMLReportLocationURI
        '
        Me.btnHTMLReportLocationURI.Image = Global.MIROVAN.IndigoDQM.My.Resources.Resources.img_16x16_page
        Me.btnHTMLReportLocationURI.Location = New System.Drawing.Point(238, 163)
        Me.btnHTMLReportLocationURI.Name = "btnHTMLReportLocationURI"
        Me.btnHTMLReportLocationURI.Size = New System.Drawing.Size(118, 26)
        Me.btnHTMLReportLocationURI.TabIndex = 11
        Me.btnHTMLReportLocationURI.Text = "EXPLORE URI"
        Me.btnHTMLReportLocationURI.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnHTMLReportLocationURI.UseVisualStyleBackColor = True
        '
        'btnHTMLReportLocation
        '
        Me.btnHTMLReportLocation.Image = Global.MIROVAN.IndigoDQM.My.Resources.Resources.img_16x16_folder_add
        Me.btnHTMLReportLocation.Location = New System.Drawing.Point(362, 163)
        Me.btnHTMLReportLocation.Name = "btnHTMLReportLocation"
        Me.btnHTMLReportLocation.Size = New System.Drawing.Size(128, 26)
        Me.btnHTMLReportLocation.TabIndex = 10
        Me.btnHTMLReportLocation.Text = "SELECTION"
        Me.btnHTMLReportLocation.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnHTMLReportLocation.UseVisualStyleBackColor = True
        '
        'lblHTMLReportLocation
        '
        Me.lblHTMLReportLocation.AutoSize = True
        Me.lblHTMLReportLocation.Location = New System.Drawing.Point(58, 136)
        Me.lblHTMLReportLocation.Name = "lblHTMLReportLocation"
        Me.lblHTMLReportLocation.Size = New System.Drawing.Size(80, 19)
        Me.lblHTMLReportLocation.TabIndex = 46
        Me.lblHTMLReportLocation.Text = "LOCATION"
        '
        'txtSaveHTMLReportLocation
        '
        Me.txtSaveHTMLReportLocation.Location = New System.Drawing.Point(150, 133)
        Me.txtSaveHTMLReportLocation.Name = "txtSaveHTMLReportLocation"
        Me.txtSaveHTMLReportLocation.Size = New System.Drawing.Size(465, 26)
        Me.txtSaveHTMLReportLocation.TabIndex = 8
        '
        'PictureBox3
        '
        Me.PictureBox3.Image = CType(resources.GetObject("PictureBox3.Image"), System.Drawing.Image)
        Me.PictureBox3.Location = New System.Drawing.Point(567, 0)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(50, 50)
        Me.PictureBox3.TabIndex = 11
        Me.PictureBox3.TabStop = False
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "document-report-2.ico")
        '
        'frmDataReport
        '
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(634, 780)
        Me.Controls.Add(Me.pnlReportSave)
        Me.Controls.Add(Me.FolderSelect1)
        Me.Controls.Add(Me.pnlRDLReportType)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.lblReportSource)
        Me.Controls.Add(Me.btnReportText)
        Me.Controls.Add(Me.btnReportURI)
        Me.Controls.Add(Me.btnReportFile)
        Me.Controls.Add(Me.lblReportFile)
        Me.Controls.Add(Me.txtReportFile)
        Me.Controls.Add(Me.lblReportType)
        Me.Controls.Add(Me.lblReference)
        Me.Controls.Add(Me.txtReference)
        Me.Controls.Add(Me.lblLocation)
        Me.Controls.Add(Me.btnAddFolder)
        Me.Controls.Add(Me.tabReport)
        Me.Name = "frmDataReport"
        Me.Text = "Indig Data Report"
        Me.tabReport.ResumeLayout(False)
        Me.tabDetails.ResumeLayout(False)
        Me.tabDetails.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabNotes.ResumeLayout(False)
        Me.tabNotes.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlRDLReportType.ResumeLayout(False)
        Me.pnlRDLReportType.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.pnlReportSave.ResumeLayout(False)
        Me.pnlReportSave.PerformLayout()
        CType(Me.PictureBox9, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlSaveHTMLReportOptions.ResumeLayout(False)
        Me.pnlSaveHTMLReportOptions.PerformLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents tabReport As System.Windows.Forms.TabControl
    Public WithEvents tabDetails As System.Windows.Forms.TabPage
    Public WithEvents lblName As System.Windows.Forms.Label
    Public WithEvents lblDetails As System.Windows.Forms.Label
    Public WithEvents txtName As System.Windows.Forms.TextBox
    Public WithEvents cmdOK As System.Windows.Forms.Button
    Public WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents lblHR As System.Windows.Forms.Label
    Public WithEvents lblDescription As System.Windows.Forms.Label
    Friend WithEvents btnProperties As System.Windows.Forms.Button
    Public WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Public WithEvents txtDescription As System.Windows.Forms.TextBox
    Friend WithEvents tabNotes As System.Windows.Forms.TabPage
    Public WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Public WithEvents lblReportNotes As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents btnNotes As System.Windows.Forms.Button
    Friend WithEvents txtNotes As MIROVAN.EnhControls.TextReport
    Friend WithEvents FolderSelect1 As MIROVAN.DataAssetDesigner.DataFolderList
    Public WithEvents lblLocation As System.Windows.Forms.Label
    Public WithEvents btnAddFolder As System.Windows.Forms.Button
    Public WithEvents lblReference As System.Windows.Forms.Label
    Public WithEvents txtReference As System.Windows.Forms.TextBox
    Public WithEvents lblReportType As System.Windows.Forms.Label
    Friend WithEvents pnlRDLReportType As System.Windows.Forms.Panel
    Friend WithEvents optReportDRS As System.Windows.Forms.RadioButton
    Friend WithEvents optReportSQL As System.Windows.Forms.RadioButton
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents optSharedReport As System.Windows.Forms.RadioButton
    Friend WithEvents optEmbeddedReport As System.Windows.Forms.RadioButton
    Public WithEvents lblReportSource As System.Windows.Forms.Label
    Friend WithEvents btnReportText As System.Windows.Forms.Button
    Public WithEvents btnReportURI As System.Windows.Forms.Button
    Public WithEvents btnReportFile As System.Windows.Forms.Button
    Public WithEvents lblReportFile As System.Windows.Forms.Label
    Public WithEvents txtReportFile As System.Windows.Forms.TextBox
    Friend WithEvents pnlReportSave As System.Windows.Forms.Panel
    Public WithEvents PictureBox9 As System.Windows.Forms.PictureBox
    Public WithEvents lblDataSave As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents chkSaveHTMLReportToPDF As System.Windows.Forms.CheckBox
    Friend WithEvents pnlSaveHTMLReportOptions As System.Windows.Forms.Panel
    Friend WithEvents optSaveHTMLReportFile As System.Windows.Forms.RadioButton
    Friend WithEvents optSaveHTMLReportDirectory As System.Windows.Forms.RadioButton
    Friend WithEvents chkSaveHTMLReport As System.Windows.Forms.CheckBox
    Public WithEvents btnHTMLReportLocationURI As System.Windows.Forms.Button
    Public WithEvents btnHTMLReportLocation As System.Windows.Forms.Button
    Public WithEvents lblHTMLReportLocation As System.Windows.Forms.Label
    Public WithEvents txtSaveHTMLReportLocation As System.Windows.Forms.TextBox
    Friend WithEvents optReportXSLT As System.Windows.Forms.RadioButton
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents btnReadRDL As System.Windows.Forms.Button
    Friend WithEvents chkEnabled As System.Windows.Forms.CheckBox
End Class
