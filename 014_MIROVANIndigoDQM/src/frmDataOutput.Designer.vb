<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDataOutput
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.tabDetails = New System.Windows.Forms.TabControl()
        Me.tabPlan = New System.Windows.Forms.TabPage()
        Me.imgFeed = New System.Windows.Forms.PictureBox()
        Me.lblDetails = New System.Windows.Forms.Label()
        Me.lblName = New System.Windows.Forms.Label()
        Me.txtName = New System.Windows.Forms.TextBox()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.lblHR = New System.Windows.Forms.Label()
        Me.lblDescription = New System.Windows.Forms.Label()
        Me.txtDescription = New System.Windows.Forms.TextBox()
        Me.tabNotes = New System.Windows.Forms.TabPage()
        Me.txtNotes = New MIROVAN.EnhControls.TextReport()
        Me.btnNotes = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.CommonDialogOpen = New System.Windows.Forms.OpenFileDialog()
        Me.FolderSelect1 = New MIROVAN.DataAssetDesigner.DataFolderList()
        Me.lblLocation = New System.Windows.Forms.Label()
        Me.lblReference = New System.Windows.Forms.Label()
        Me.txtReference = New System.Windows.Forms.TextBox()
        Me.btnAddFolder = New System.Windows.Forms.Button()
        Me.lblPlanDetailsHelp = New System.Windows.Forms.Label()
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader()
        Me.TextContextMenuStrip = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.TextSaveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TextCopyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator16 = New System.Windows.Forms.ToolStripSeparator()
        Me.TextSelectToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator17 = New System.Windows.Forms.ToolStripSeparator()
        Me.TextPrintToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TextPreviewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SmallIcons = New System.Windows.Forms.ImageList(Me.components)
        Me.tabOutput = New System.Windows.Forms.TabPage()
        Me.btnSaveResultXMLFile = New System.Windows.Forms.Button()
        Me.lblSaveResultXMLFile = New System.Windows.Forms.Label()
        Me.txtSaveResultXMLLocation = New System.Windows.Forms.TextBox()
        Me.pnlSaveResultXML = New System.Windows.Forms.Panel()
        Me.optSaveResultXMLFile = New System.Windows.Forms.RadioButton()
        Me.optSaveResultXMLDirectory = New System.Windows.Forms.RadioButton()
        Me.chkSaveResultXML = New System.Windows.Forms.CheckBox()
        Me.PictureBox9 = New System.Windows.Forms.PictureBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.PictureBox6 = New System.Windows.Forms.PictureBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.lblDataOutputs = New System.Windows.Forms.Label()
        Me.chkSaveResultXSD = New System.Windows.Forms.CheckBox()
        Me.btnProperties = New System.Windows.Forms.Button()
        Me.btnSaveResultXMLURI = New System.Windows.Forms.Button()
        Me.TextOpenXQueryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnSaveResultJSonURI = New System.Windows.Forms.Button()
        Me.btnSaveResultJSonFile = New System.Windows.Forms.Button()
        Me.lblSaveResultJSonFile = New System.Windows.Forms.Label()
        Me.txtSaveResultJSonLocation = New System.Windows.Forms.TextBox()
        Me.pnlSaveResultJSon = New System.Windows.Forms.Panel()
        Me.optSaveResultJSonFile = New System.Windows.Forms.RadioButton()
        Me.optSaveResultJSonDirectory = New System.Windows.Forms.RadioButton()
        Me.chkSaveResultJSon = New System.Windows.Forms.CheckBox()
        Me.chkSaveResultXLSX = New System.Windows.Forms.CheckBox()
        Me.btnSaveResultXLSXURI = New System.Windows.Forms.Button()
        Me.btnSaveResultXLSXFile = New System.Windows.Forms.Button()
        Me.lblSaveResultXLSXFile = New System.Windows.Forms.Label()
        Me.txtSaveResultXLSXLocation = New System.Windows.Forms.TextBox()
        Me.pnlSaveResultXLSX = New System.Windows.Forms.Panel()
        Me.optSaveResultXLSXFile = New System.Windows.Forms.RadioButton()
        Me.optSaveResultXLSXDirectory = New System.Windows.Forms.RadioButton()
        Me.TextOpenXMLToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnHTMLReportLocationURI = New System.Windows.Forms.Button()
        Me.btnRSSFeedLocationURI = New System.Windows.Forms.Button()
        Me.chkSaveHTMLReportToPDF = New System.Windows.Forms.CheckBox()
        Me.chkSaveRSSFeedWithXSLT = New System.Windows.Forms.CheckBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.PictureBox13 = New System.Windows.Forms.PictureBox()
        Me.PictureBox12 = New System.Windows.Forms.PictureBox()
        Me.lblRSSFeed = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.btnRSSFeedLocation = New System.Windows.Forms.Button()
        Me.lblRSSFeedLocation = New System.Windows.Forms.Label()
        Me.txtSaveRSSFeedLocation = New System.Windows.Forms.TextBox()
        Me.pnlSaveRSSReportOptions = New System.Windows.Forms.Panel()
        Me.optSaveRSSFeedFile = New System.Windows.Forms.RadioButton()
        Me.optSaveRSSFeedDirectory = New System.Windows.Forms.RadioButton()
        Me.chkSaveRSSFeed = New System.Windows.Forms.CheckBox()
        Me.btnHTMLReportLocation = New System.Windows.Forms.Button()
        Me.lblHTMLReportLocation = New System.Windows.Forms.Label()
        Me.txtSaveHTMLReportLocation = New System.Windows.Forms.TextBox()
        Me.pnlSaveHTMLReportOptions = New System.Windows.Forms.Panel()
        Me.optSaveHTMLReportFile = New System.Windows.Forms.RadioButton()
        Me.optSaveHTMLReportDirectory = New System.Windows.Forms.RadioButton()
        Me.chkSaveHTMLReport = New System.Windows.Forms.CheckBox()
        Me.btnSaveResultCSVURI = New System.Windows.Forms.Button()
        Me.chkResultCSVWithHeader = New System.Windows.Forms.CheckBox()
        Me.btnSaveResultCSVFile = New System.Windows.Forms.Button()
        Me.lblSaveResultCSVFile = New System.Windows.Forms.Label()
        Me.txtSaveResultCSVLocation = New System.Windows.Forms.TextBox()
        Me.pnlSaveResultCSV = New System.Windows.Forms.Panel()
        Me.optSaveResultCSVFile = New System.Windows.Forms.RadioButton()
        Me.optSaveResultCSVDirectory = New System.Windows.Forms.RadioButton()
        Me.chkSaveResultCSV = New System.Windows.Forms.CheckBox()
        Me.lblResultCSVTableName = New System.Windows.Forms.Label()
        Me.txtResultCSVTableName = New System.Windows.Forms.TextBox()
        Me.tabMigrate = New System.Windows.Forms.TabPage()
        Me.pnlDataDestination = New System.Windows.Forms.Panel()
        Me.btnMigrateEditDestination = New System.Windows.Forms.Button()
        Me.lblDataDestinationType = New System.Windows.Forms.Label()
        Me.txtDataDestinationType = New System.Windows.Forms.TextBox()
        Me.pnlTableMapping = New System.Windows.Forms.Panel()
        Me.lblDataMappingInfo = New System.Windows.Forms.Label()
        Me.lblMappingHelp = New System.Windows.Forms.Label()
        Me.cboDestinationTableName = New System.Windows.Forms.ComboBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.btnLoadSchema = New System.Windows.Forms.Button()
        Me.imgDataMapping = New System.Windows.Forms.PictureBox()
        Me.lblDataMapping = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.btnAddDataDestination = New System.Windows.Forms.Button()
        Me.cboDataDestination = New System.Windows.Forms.ComboBox()
        Me.imgDataDestination = New System.Windows.Forms.PictureBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.pnlDataDestinationInstance = New System.Windows.Forms.Panel()
        Me.optDataDestinationShared = New System.Windows.Forms.RadioButton()
        Me.optDataDestinationPrivate = New System.Windows.Forms.RadioButton()
        Me.chkEncryptDataDestinationConnectionString = New System.Windows.Forms.CheckBox()
        Me.btnDataDestinationConnection = New System.Windows.Forms.Button()
        Me.txtDataDestinationConnectionString = New System.Windows.Forms.TextBox()
        Me.chkEnableDataMigrationLog = New System.Windows.Forms.CheckBox()
        Me.chkEnableDataMigrationWarning = New System.Windows.Forms.CheckBox()
        Me.chkDataMigrationEnabled = New System.Windows.Forms.CheckBox()
        Me.lblMigrateInformation = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.PictureBox8 = New System.Windows.Forms.PictureBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.btnTestConnection = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblName
        '
        Me.lblName.Location = New System.Drawing.Point(12, 20)
        Me.lblName.Size = New System.Drawing.Size(90, 20)
        Me.lblName.Name = "lblName"
        Me.lblName.Text = "Name"
        '
        'txtName
        '
        Me.txtName.Location = New System.Drawing.Point(110, 17)
        Me.txtName.Size = New System.Drawing.Size(420, 20)
        Me.txtName.Name = "txtName"
        '
        'lblDescription
        '
        Me.lblDescription.Location = New System.Drawing.Point(12, 50)
        Me.lblDescription.Size = New System.Drawing.Size(90, 20)
        Me.lblDescription.Name = "lblDescription"
        Me.lblDescription.Text = "Description"
        '
        'txtDescription
        '
        Me.txtDescription.Location = New System.Drawing.Point(110, 47)
        Me.txtDescription.Size = New System.Drawing.Size(420, 60)
        Me.txtDescription.Name = "txtDescription"
        Me.txtDescription.Multiline = True
        '
        'lblReference
        '
        Me.lblReference.Location = New System.Drawing.Point(12, 120)
        Me.lblReference.Size = New System.Drawing.Size(90, 20)
        Me.lblReference.Name = "lblReference"
        Me.lblReference.Text = "Reference"
        '
        'txtReference
        '
        Me.txtReference.Location = New System.Drawing.Point(110, 117)
        Me.txtReference.Size = New System.Drawing.Size(200, 20)
        Me.txtReference.Name = "txtReference"
        '
        'lblLocation
        '
        Me.lblLocation.Location = New System.Drawing.Point(12, 150)
        Me.lblLocation.Size = New System.Drawing.Size(90, 40)
        Me.lblLocation.Name = "lblLocation"
        Me.lblLocation.Text = "Location"
        '
        'FolderSelect1
        '
        Me.FolderSelect1.Location = New System.Drawing.Point(110, 147)
        Me.FolderSelect1.Size = New System.Drawing.Size(420, 160)
        Me.FolderSelect1.Name = "FolderSelect1"
        '
        'btnAddFolder
        '
        Me.btnAddFolder.Location = New System.Drawing.Point(540, 147)
        Me.btnAddFolder.Size = New System.Drawing.Size(100, 25)
        Me.btnAddFolder.Name = "btnAddFolder"
        Me.btnAddFolder.Text = "New Folder"
        Me.tabPlan.Text = "Details"
        Me.tabPlan.Name = "tabPlan"
        '
        'chkSaveResultXML
        '
        Me.chkSaveResultXML.Location = New System.Drawing.Point(12, 10)
        Me.chkSaveResultXML.Size = New System.Drawing.Size(150, 22)
        Me.chkSaveResultXML.Name = "chkSaveResultXML"
        Me.chkSaveResultXML.Text = "Save XML results"
        '
        'chkSaveResultXSD
        '
        Me.chkSaveResultXSD.Location = New System.Drawing.Point(170, 10)
        Me.chkSaveResultXSD.Size = New System.Drawing.Size(150, 22)
        Me.chkSaveResultXSD.Name = "chkSaveResultXSD"
        Me.chkSaveResultXSD.Text = "Save the XSD schema"
        '
        'pnlSaveResultXML
        '
        Me.pnlSaveResultXML.Location = New System.Drawing.Point(470, 10)
        Me.pnlSaveResultXML.Size = New System.Drawing.Size(190, 24)
        Me.pnlSaveResultXML.Name = "pnlSaveResultXML"
        '
        'optSaveResultXMLFile
        '
        Me.optSaveResultXMLFile.Location = New System.Drawing.Point(0, 2)
        Me.optSaveResultXMLFile.Size = New System.Drawing.Size(80, 20)
        Me.optSaveResultXMLFile.Name = "optSaveResultXMLFile"
        Me.optSaveResultXMLFile.Text = "File"
        '
        'optSaveResultXMLDirectory
        '
        Me.optSaveResultXMLDirectory.Location = New System.Drawing.Point(85, 2)
        Me.optSaveResultXMLDirectory.Size = New System.Drawing.Size(100, 20)
        Me.optSaveResultXMLDirectory.Name = "optSaveResultXMLDirectory"
        Me.optSaveResultXMLDirectory.Text = "Directory"
        '
        'lblSaveResultXMLFile
        '
        Me.lblSaveResultXMLFile.Location = New System.Drawing.Point(12, 40)
        Me.lblSaveResultXMLFile.Size = New System.Drawing.Size(60, 20)
        Me.lblSaveResultXMLFile.Name = "lblSaveResultXMLFile"
        Me.lblSaveResultXMLFile.Text = "Location"
        '
        'txtSaveResultXMLLocation
        '
        Me.txtSaveResultXMLLocation.Location = New System.Drawing.Point(80, 37)
        Me.txtSaveResultXMLLocation.Size = New System.Drawing.Size(460, 20)
        Me.txtSaveResultXMLLocation.Name = "txtSaveResultXMLLocation"
        '
        'btnSaveResultXMLFile
        '
        Me.btnSaveResultXMLFile.Location = New System.Drawing.Point(545, 36)
        Me.btnSaveResultXMLFile.Size = New System.Drawing.Size(35, 23)
        Me.btnSaveResultXMLFile.Name = "btnSaveResultXMLFile"
        Me.btnSaveResultXMLFile.Text = "..."
        '
        'btnSaveResultXMLURI
        '
        Me.btnSaveResultXMLURI.Location = New System.Drawing.Point(585, 36)
        Me.btnSaveResultXMLURI.Size = New System.Drawing.Size(45, 23)
        Me.btnSaveResultXMLURI.Name = "btnSaveResultXMLURI"
        Me.btnSaveResultXMLURI.Text = "URI"
        '
        'chkSaveResultJSon
        '
        Me.chkSaveResultJSon.Location = New System.Drawing.Point(12, 72)
        Me.chkSaveResultJSon.Size = New System.Drawing.Size(150, 22)
        Me.chkSaveResultJSon.Name = "chkSaveResultJSon"
        Me.chkSaveResultJSon.Text = "Save JSON results"
        '
        'pnlSaveResultJSon
        '
        Me.pnlSaveResultJSon.Location = New System.Drawing.Point(470, 72)
        Me.pnlSaveResultJSon.Size = New System.Drawing.Size(190, 24)
        Me.pnlSaveResultJSon.Name = "pnlSaveResultJSon"
        '
        'optSaveResultJSonFile
        '
        Me.optSaveResultJSonFile.Location = New System.Drawing.Point(0, 2)
        Me.optSaveResultJSonFile.Size = New System.Drawing.Size(80, 20)
        Me.optSaveResultJSonFile.Name = "optSaveResultJSonFile"
        Me.optSaveResultJSonFile.Text = "File"
        '
        'optSaveResultJSonDirectory
        '
        Me.optSaveResultJSonDirectory.Location = New System.Drawing.Point(85, 2)
        Me.optSaveResultJSonDirectory.Size = New System.Drawing.Size(100, 20)
        Me.optSaveResultJSonDirectory.Name = "optSaveResultJSonDirectory"
        Me.optSaveResultJSonDirectory.Text = "Directory"
        '
        'lblSaveResultJSonFile
        '
        Me.lblSaveResultJSonFile.Location = New System.Drawing.Point(12, 102)
        Me.lblSaveResultJSonFile.Size = New System.Drawing.Size(60, 20)
        Me.lblSaveResultJSonFile.Name = "lblSaveResultJSonFile"
        Me.lblSaveResultJSonFile.Text = "Location"
        '
        'txtSaveResultJSonLocation
        '
        Me.txtSaveResultJSonLocation.Location = New System.Drawing.Point(80, 99)
        Me.txtSaveResultJSonLocation.Size = New System.Drawing.Size(460, 20)
        Me.txtSaveResultJSonLocation.Name = "txtSaveResultJSonLocation"
        '
        'btnSaveResultJSonFile
        '
        Me.btnSaveResultJSonFile.Location = New System.Drawing.Point(545, 98)
        Me.btnSaveResultJSonFile.Size = New System.Drawing.Size(35, 23)
        Me.btnSaveResultJSonFile.Name = "btnSaveResultJSonFile"
        Me.btnSaveResultJSonFile.Text = "..."
        '
        'btnSaveResultJSonURI
        '
        Me.btnSaveResultJSonURI.Location = New System.Drawing.Point(585, 98)
        Me.btnSaveResultJSonURI.Size = New System.Drawing.Size(45, 23)
        Me.btnSaveResultJSonURI.Name = "btnSaveResultJSonURI"
        Me.btnSaveResultJSonURI.Text = "URI"
        '
        'chkSaveResultCSV
        '
        Me.chkSaveResultCSV.Location = New System.Drawing.Point(12, 134)
        Me.chkSaveResultCSV.Size = New System.Drawing.Size(150, 22)
        Me.chkSaveResultCSV.Name = "chkSaveResultCSV"
        Me.chkSaveResultCSV.Text = "Save CSV results"
        '
        'chkResultCSVWithHeader
        '
        Me.chkResultCSVWithHeader.Location = New System.Drawing.Point(170, 134)
        Me.chkResultCSVWithHeader.Size = New System.Drawing.Size(150, 22)
        Me.chkResultCSVWithHeader.Name = "chkResultCSVWithHeader"
        Me.chkResultCSVWithHeader.Text = "With header"
        '
        'pnlSaveResultCSV
        '
        Me.pnlSaveResultCSV.Location = New System.Drawing.Point(470, 134)
        Me.pnlSaveResultCSV.Size = New System.Drawing.Size(190, 24)
        Me.pnlSaveResultCSV.Name = "pnlSaveResultCSV"
        '
        'optSaveResultCSVFile
        '
        Me.optSaveResultCSVFile.Location = New System.Drawing.Point(0, 2)
        Me.optSaveResultCSVFile.Size = New System.Drawing.Size(80, 20)
        Me.optSaveResultCSVFile.Name = "optSaveResultCSVFile"
        Me.optSaveResultCSVFile.Text = "File"
        '
        'optSaveResultCSVDirectory
        '
        Me.optSaveResultCSVDirectory.Location = New System.Drawing.Point(85, 2)
        Me.optSaveResultCSVDirectory.Size = New System.Drawing.Size(100, 20)
        Me.optSaveResultCSVDirectory.Name = "optSaveResultCSVDirectory"
        Me.optSaveResultCSVDirectory.Text = "Directory"
        '
        'lblSaveResultCSVFile
        '
        Me.lblSaveResultCSVFile.Location = New System.Drawing.Point(12, 164)
        Me.lblSaveResultCSVFile.Size = New System.Drawing.Size(60, 20)
        Me.lblSaveResultCSVFile.Name = "lblSaveResultCSVFile"
        Me.lblSaveResultCSVFile.Text = "Location"
        '
        'txtSaveResultCSVLocation
        '
        Me.txtSaveResultCSVLocation.Location = New System.Drawing.Point(80, 161)
        Me.txtSaveResultCSVLocation.Size = New System.Drawing.Size(460, 20)
        Me.txtSaveResultCSVLocation.Name = "txtSaveResultCSVLocation"
        '
        'btnSaveResultCSVFile
        '
        Me.btnSaveResultCSVFile.Location = New System.Drawing.Point(545, 160)
        Me.btnSaveResultCSVFile.Size = New System.Drawing.Size(35, 23)
        Me.btnSaveResultCSVFile.Name = "btnSaveResultCSVFile"
        Me.btnSaveResultCSVFile.Text = "..."
        '
        'btnSaveResultCSVURI
        '
        Me.btnSaveResultCSVURI.Location = New System.Drawing.Point(585, 160)
        Me.btnSaveResultCSVURI.Size = New System.Drawing.Size(45, 23)
        Me.btnSaveResultCSVURI.Name = "btnSaveResultCSVURI"
        Me.btnSaveResultCSVURI.Text = "URI"
        '
        'chkSaveResultXLSX
        '
        Me.chkSaveResultXLSX.Location = New System.Drawing.Point(12, 196)
        Me.chkSaveResultXLSX.Size = New System.Drawing.Size(150, 22)
        Me.chkSaveResultXLSX.Name = "chkSaveResultXLSX"
        Me.chkSaveResultXLSX.Text = "Save XLSX results"
        '
        'pnlSaveResultXLSX
        '
        Me.pnlSaveResultXLSX.Location = New System.Drawing.Point(470, 196)
        Me.pnlSaveResultXLSX.Size = New System.Drawing.Size(190, 24)
        Me.pnlSaveResultXLSX.Name = "pnlSaveResultXLSX"
        '
        'optSaveResultXLSXFile
        '
        Me.optSaveResultXLSXFile.Location = New System.Drawing.Point(0, 2)
        Me.optSaveResultXLSXFile.Size = New System.Drawing.Size(80, 20)
        Me.optSaveResultXLSXFile.Name = "optSaveResultXLSXFile"
        Me.optSaveResultXLSXFile.Text = "File"
        '
        'optSaveResultXLSXDirectory
        '
        Me.optSaveResultXLSXDirectory.Location = New System.Drawing.Point(85, 2)
        Me.optSaveResultXLSXDirectory.Size = New System.Drawing.Size(100, 20)
        Me.optSaveResultXLSXDirectory.Name = "optSaveResultXLSXDirectory"
        Me.optSaveResultXLSXDirectory.Text = "Directory"
        '
        'lblSaveResultXLSXFile
        '
        Me.lblSaveResultXLSXFile.Location = New System.Drawing.Point(12, 226)
        Me.lblSaveResultXLSXFile.Size = New System.Drawing.Size(60, 20)
        Me.lblSaveResultXLSXFile.Name = "lblSaveResultXLSXFile"
        Me.lblSaveResultXLSXFile.Text = "Location"
        '
        'txtSaveResultXLSXLocation
        '
        Me.txtSaveResultXLSXLocation.Location = New System.Drawing.Point(80, 223)
        Me.txtSaveResultXLSXLocation.Size = New System.Drawing.Size(460, 20)
        Me.txtSaveResultXLSXLocation.Name = "txtSaveResultXLSXLocation"
        '
        'btnSaveResultXLSXFile
        '
        Me.btnSaveResultXLSXFile.Location = New System.Drawing.Point(545, 222)
        Me.btnSaveResultXLSXFile.Size = New System.Drawing.Size(35, 23)
        Me.btnSaveResultXLSXFile.Name = "btnSaveResultXLSXFile"
        Me.btnSaveResultXLSXFile.Text = "..."
        '
        'btnSaveResultXLSXURI
        '
        Me.btnSaveResultXLSXURI.Location = New System.Drawing.Point(585, 222)
        Me.btnSaveResultXLSXURI.Size = New System.Drawing.Size(45, 23)
        Me.btnSaveResultXLSXURI.Name = "btnSaveResultXLSXURI"
        Me.btnSaveResultXLSXURI.Text = "URI"
        '
        'chkSaveHTMLReport
        '
        Me.chkSaveHTMLReport.Location = New System.Drawing.Point(12, 258)
        Me.chkSaveHTMLReport.Size = New System.Drawing.Size(150, 22)
        Me.chkSaveHTMLReport.Name = "chkSaveHTMLReport"
        Me.chkSaveHTMLReport.Text = "Save HTML report"
        '
        'chkSaveHTMLReportToPDF
        '
        Me.chkSaveHTMLReportToPDF.Location = New System.Drawing.Point(170, 258)
        Me.chkSaveHTMLReportToPDF.Size = New System.Drawing.Size(150, 22)
        Me.chkSaveHTMLReportToPDF.Name = "chkSaveHTMLReportToPDF"
        Me.chkSaveHTMLReportToPDF.Text = "Save to PDF"
        '
        'pnlSaveHTMLReportOptions
        '
        Me.pnlSaveHTMLReportOptions.Location = New System.Drawing.Point(470, 258)
        Me.pnlSaveHTMLReportOptions.Size = New System.Drawing.Size(190, 24)
        Me.pnlSaveHTMLReportOptions.Name = "pnlSaveHTMLReportOptions"
        '
        'optSaveHTMLReportFile
        '
        Me.optSaveHTMLReportFile.Location = New System.Drawing.Point(0, 2)
        Me.optSaveHTMLReportFile.Size = New System.Drawing.Size(80, 20)
        Me.optSaveHTMLReportFile.Name = "optSaveHTMLReportFile"
        Me.optSaveHTMLReportFile.Text = "File"
        '
        'optSaveHTMLReportDirectory
        '
        Me.optSaveHTMLReportDirectory.Location = New System.Drawing.Point(85, 2)
        Me.optSaveHTMLReportDirectory.Size = New System.Drawing.Size(100, 20)
        Me.optSaveHTMLReportDirectory.Name = "optSaveHTMLReportDirectory"
        Me.optSaveHTMLReportDirectory.Text = "Directory"
        '
        'lblHTMLReportLocation
        '
        Me.lblHTMLReportLocation.Location = New System.Drawing.Point(12, 288)
        Me.lblHTMLReportLocation.Size = New System.Drawing.Size(60, 20)
        Me.lblHTMLReportLocation.Name = "lblHTMLReportLocation"
        Me.lblHTMLReportLocation.Text = "Location"
        '
        'txtSaveHTMLReportLocation
        '
        Me.txtSaveHTMLReportLocation.Location = New System.Drawing.Point(80, 285)
        Me.txtSaveHTMLReportLocation.Size = New System.Drawing.Size(460, 20)
        Me.txtSaveHTMLReportLocation.Name = "txtSaveHTMLReportLocation"
        '
        'btnHTMLReportLocation
        '
        Me.btnHTMLReportLocation.Location = New System.Drawing.Point(545, 284)
        Me.btnHTMLReportLocation.Size = New System.Drawing.Size(35, 23)
        Me.btnHTMLReportLocation.Name = "btnHTMLReportLocation"
        Me.btnHTMLReportLocation.Text = "..."
        '
        'btnHTMLReportLocationURI
        '
        Me.btnHTMLReportLocationURI.Location = New System.Drawing.Point(585, 284)
        Me.btnHTMLReportLocationURI.Size = New System.Drawing.Size(45, 23)
        Me.btnHTMLReportLocationURI.Name = "btnHTMLReportLocationURI"
        Me.btnHTMLReportLocationURI.Text = "URI"
        '
        'chkSaveRSSFeed
        '
        Me.chkSaveRSSFeed.Location = New System.Drawing.Point(12, 320)
        Me.chkSaveRSSFeed.Size = New System.Drawing.Size(150, 22)
        Me.chkSaveRSSFeed.Name = "chkSaveRSSFeed"
        Me.chkSaveRSSFeed.Text = "Save RSS feed"
        '
        'chkSaveRSSFeedWithXSLT
        '
        Me.chkSaveRSSFeedWithXSLT.Location = New System.Drawing.Point(170, 320)
        Me.chkSaveRSSFeedWithXSLT.Size = New System.Drawing.Size(150, 22)
        Me.chkSaveRSSFeedWithXSLT.Name = "chkSaveRSSFeedWithXSLT"
        Me.chkSaveRSSFeedWithXSLT.Text = "With XSLT"
        '
        'pnlSaveRSSReportOptions
        '
        Me.pnlSaveRSSReportOptions.Location = New System.Drawing.Point(470, 320)
        Me.pnlSaveRSSReportOptions.Size = New System.Drawing.Size(190, 24)
        Me.pnlSaveRSSReportOptions.Name = "pnlSaveRSSReportOptions"
        '
        'optSaveRSSFeedFile
        '
        Me.optSaveRSSFeedFile.Location = New System.Drawing.Point(0, 2)
        Me.optSaveRSSFeedFile.Size = New System.Drawing.Size(80, 20)
        Me.optSaveRSSFeedFile.Name = "optSaveRSSFeedFile"
        Me.optSaveRSSFeedFile.Text = "File"
        '
        'optSaveRSSFeedDirectory
        '
        Me.optSaveRSSFeedDirectory.Location = New System.Drawing.Point(85, 2)
        Me.optSaveRSSFeedDirectory.Size = New System.Drawing.Size(100, 20)
        Me.optSaveRSSFeedDirectory.Name = "optSaveRSSFeedDirectory"
        Me.optSaveRSSFeedDirectory.Text = "Directory"
        '
        'lblRSSFeedLocation
        '
        Me.lblRSSFeedLocation.Location = New System.Drawing.Point(12, 350)
        Me.lblRSSFeedLocation.Size = New System.Drawing.Size(60, 20)
        Me.lblRSSFeedLocation.Name = "lblRSSFeedLocation"
        Me.lblRSSFeedLocation.Text = "Location"
        '
        'txtSaveRSSFeedLocation
        '
        Me.txtSaveRSSFeedLocation.Location = New System.Drawing.Point(80, 347)
        Me.txtSaveRSSFeedLocation.Size = New System.Drawing.Size(460, 20)
        Me.txtSaveRSSFeedLocation.Name = "txtSaveRSSFeedLocation"
        '
        'btnRSSFeedLocation
        '
        Me.btnRSSFeedLocation.Location = New System.Drawing.Point(545, 346)
        Me.btnRSSFeedLocation.Size = New System.Drawing.Size(35, 23)
        Me.btnRSSFeedLocation.Name = "btnRSSFeedLocation"
        Me.btnRSSFeedLocation.Text = "..."
        '
        'btnRSSFeedLocationURI
        '
        Me.btnRSSFeedLocationURI.Location = New System.Drawing.Point(585, 346)
        Me.btnRSSFeedLocationURI.Size = New System.Drawing.Size(45, 23)
        Me.btnRSSFeedLocationURI.Name = "btnRSSFeedLocationURI"
        Me.btnRSSFeedLocationURI.Text = "URI"
        '
        'lblResultCSVTableName
        '
        Me.lblResultCSVTableName.Location = New System.Drawing.Point(330, 134)
        Me.lblResultCSVTableName.Size = New System.Drawing.Size(70, 20)
        Me.lblResultCSVTableName.Name = "lblResultCSVTableName"
        Me.lblResultCSVTableName.Text = "Table name"
        '
        'txtResultCSVTableName
        '
        Me.txtResultCSVTableName.Location = New System.Drawing.Point(400, 134)
        Me.txtResultCSVTableName.Size = New System.Drawing.Size(60, 20)
        Me.txtResultCSVTableName.Name = "txtResultCSVTableName"
        Me.tabOutput.Text = "Outputs"
        Me.tabOutput.Name = "tabOutput"
        '
        'txtNotes
        '
        Me.txtNotes.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtNotes.Name = "txtNotes"
        Me.tabNotes.Text = "Notes"
        Me.tabNotes.Name = "tabNotes"
        '
        'chkDataMigrationEnabled
        '
        Me.chkDataMigrationEnabled.Location = New System.Drawing.Point(12, 12)
        Me.chkDataMigrationEnabled.Size = New System.Drawing.Size(300, 22)
        Me.chkDataMigrationEnabled.Name = "chkDataMigrationEnabled"
        Me.chkDataMigrationEnabled.Text = "Migrate the results to a data destination"
        '
        'lblDataDestinationType
        '
        Me.lblDataDestinationType.Location = New System.Drawing.Point(12, 45)
        Me.lblDataDestinationType.Size = New System.Drawing.Size(120, 20)
        Me.lblDataDestinationType.Name = "lblDataDestinationType"
        Me.lblDataDestinationType.Text = "Destination"
        '
        'cboDataDestination
        '
        Me.cboDataDestination.Location = New System.Drawing.Point(140, 42)
        Me.cboDataDestination.Size = New System.Drawing.Size(300, 21)
        Me.cboDataDestination.Name = "cboDataDestination"
        '
        'txtDataDestinationConnectionString
        '
        Me.txtDataDestinationConnectionString.Location = New System.Drawing.Point(140, 72)
        Me.txtDataDestinationConnectionString.Size = New System.Drawing.Size(450, 20)
        Me.txtDataDestinationConnectionString.Name = "txtDataDestinationConnectionString"
        '
        'Label21
        '
        Me.Label21.Location = New System.Drawing.Point(12, 105)
        Me.Label21.Size = New System.Drawing.Size(120, 20)
        Me.Label21.Name = "Label21"
        Me.Label21.Text = "Table name"
        '
        'cboDestinationTableName
        '
        Me.cboDestinationTableName.Location = New System.Drawing.Point(140, 102)
        Me.cboDestinationTableName.Size = New System.Drawing.Size(300, 21)
        Me.cboDestinationTableName.Name = "cboDestinationTableName"
        '
        'chkEnableDataMigrationLog
        '
        Me.chkEnableDataMigrationLog.Location = New System.Drawing.Point(12, 135)
        Me.chkEnableDataMigrationLog.Size = New System.Drawing.Size(300, 22)
        Me.chkEnableDataMigrationLog.Name = "chkEnableDataMigrationLog"
        Me.chkEnableDataMigrationLog.Text = "Log the migration"
        '
        'chkEnableDataMigrationWarning
        '
        Me.chkEnableDataMigrationWarning.Location = New System.Drawing.Point(12, 160)
        Me.chkEnableDataMigrationWarning.Size = New System.Drawing.Size(300, 22)
        Me.chkEnableDataMigrationWarning.Name = "chkEnableDataMigrationWarning"
        Me.chkEnableDataMigrationWarning.Text = "Warn before the migration"
        Me.tabMigrate.Text = "Migrate"
        Me.tabMigrate.Name = "tabMigrate"
        '
        'tabDetails
        '
        Me.tabDetails.Location = New System.Drawing.Point(0, 0)
        Me.tabDetails.Size = New System.Drawing.Size(680, 440)
        Me.tabDetails.Anchor = CType(System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.tabDetails.Name = "tabDetails"
        '
        'cmdOK
        '
        Me.cmdOK.Location = New System.Drawing.Point(510, 448)
        Me.cmdOK.Size = New System.Drawing.Size(75, 25)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Text = "OK"
        Me.cmdOK.Anchor = CType(System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        '
        'cmdCancel
        '
        Me.cmdCancel.Location = New System.Drawing.Point(595, 448)
        Me.cmdCancel.Size = New System.Drawing.Size(75, 25)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Text = "Cancel"
        Me.cmdCancel.Anchor = CType(System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.tabPlan.Controls.Add(Me.lblName)
        Me.tabPlan.Controls.Add(Me.txtName)
        Me.tabPlan.Controls.Add(Me.lblDescription)
        Me.tabPlan.Controls.Add(Me.txtDescription)
        Me.tabPlan.Controls.Add(Me.lblReference)
        Me.tabPlan.Controls.Add(Me.txtReference)
        Me.tabPlan.Controls.Add(Me.lblLocation)
        Me.tabPlan.Controls.Add(Me.FolderSelect1)
        Me.tabPlan.Controls.Add(Me.btnAddFolder)
        Me.tabOutput.Controls.Add(Me.chkSaveResultXSD)
        Me.tabOutput.Controls.Add(Me.chkSaveResultXML)
        Me.tabOutput.Controls.Add(Me.pnlSaveResultXML)
        Me.tabOutput.Controls.Add(Me.lblSaveResultXMLFile)
        Me.tabOutput.Controls.Add(Me.txtSaveResultXMLLocation)
        Me.tabOutput.Controls.Add(Me.btnSaveResultXMLFile)
        Me.tabOutput.Controls.Add(Me.btnSaveResultXMLURI)
        Me.tabOutput.Controls.Add(Me.chkSaveResultJSon)
        Me.tabOutput.Controls.Add(Me.pnlSaveResultJSon)
        Me.tabOutput.Controls.Add(Me.lblSaveResultJSonFile)
        Me.tabOutput.Controls.Add(Me.txtSaveResultJSonLocation)
        Me.tabOutput.Controls.Add(Me.btnSaveResultJSonFile)
        Me.tabOutput.Controls.Add(Me.btnSaveResultJSonURI)
        Me.tabOutput.Controls.Add(Me.chkResultCSVWithHeader)
        Me.tabOutput.Controls.Add(Me.chkSaveResultCSV)
        Me.tabOutput.Controls.Add(Me.pnlSaveResultCSV)
        Me.tabOutput.Controls.Add(Me.lblSaveResultCSVFile)
        Me.tabOutput.Controls.Add(Me.txtSaveResultCSVLocation)
        Me.tabOutput.Controls.Add(Me.btnSaveResultCSVFile)
        Me.tabOutput.Controls.Add(Me.btnSaveResultCSVURI)
        Me.tabOutput.Controls.Add(Me.chkSaveResultXLSX)
        Me.tabOutput.Controls.Add(Me.pnlSaveResultXLSX)
        Me.tabOutput.Controls.Add(Me.lblSaveResultXLSXFile)
        Me.tabOutput.Controls.Add(Me.txtSaveResultXLSXLocation)
        Me.tabOutput.Controls.Add(Me.btnSaveResultXLSXFile)
        Me.tabOutput.Controls.Add(Me.btnSaveResultXLSXURI)
        Me.tabOutput.Controls.Add(Me.chkSaveHTMLReportToPDF)
        Me.tabOutput.Controls.Add(Me.chkSaveHTMLReport)
        Me.tabOutput.Controls.Add(Me.pnlSaveHTMLReportOptions)
        Me.tabOutput.Controls.Add(Me.lblHTMLReportLocation)
        Me.tabOutput.Controls.Add(Me.txtSaveHTMLReportLocation)
        Me.tabOutput.Controls.Add(Me.btnHTMLReportLocation)
        Me.tabOutput.Controls.Add(Me.btnHTMLReportLocationURI)
        Me.tabOutput.Controls.Add(Me.chkSaveRSSFeedWithXSLT)
        Me.tabOutput.Controls.Add(Me.chkSaveRSSFeed)
        Me.tabOutput.Controls.Add(Me.pnlSaveRSSReportOptions)
        Me.tabOutput.Controls.Add(Me.lblRSSFeedLocation)
        Me.tabOutput.Controls.Add(Me.txtSaveRSSFeedLocation)
        Me.tabOutput.Controls.Add(Me.btnRSSFeedLocation)
        Me.tabOutput.Controls.Add(Me.btnRSSFeedLocationURI)
        Me.tabOutput.Controls.Add(Me.lblResultCSVTableName)
        Me.tabOutput.Controls.Add(Me.txtResultCSVTableName)
        Me.pnlSaveResultXML.Controls.Add(Me.optSaveResultXMLFile)
        Me.pnlSaveResultXML.Controls.Add(Me.optSaveResultXMLDirectory)
        Me.pnlSaveResultJSon.Controls.Add(Me.optSaveResultJSonFile)
        Me.pnlSaveResultJSon.Controls.Add(Me.optSaveResultJSonDirectory)
        Me.pnlSaveResultCSV.Controls.Add(Me.optSaveResultCSVFile)
        Me.pnlSaveResultCSV.Controls.Add(Me.optSaveResultCSVDirectory)
        Me.pnlSaveResultXLSX.Controls.Add(Me.optSaveResultXLSXFile)
        Me.pnlSaveResultXLSX.Controls.Add(Me.optSaveResultXLSXDirectory)
        Me.pnlSaveHTMLReportOptions.Controls.Add(Me.optSaveHTMLReportFile)
        Me.pnlSaveHTMLReportOptions.Controls.Add(Me.optSaveHTMLReportDirectory)
        Me.pnlSaveRSSReportOptions.Controls.Add(Me.optSaveRSSFeedFile)
        Me.pnlSaveRSSReportOptions.Controls.Add(Me.optSaveRSSFeedDirectory)
        Me.tabNotes.Controls.Add(Me.txtNotes)
        Me.tabMigrate.Controls.Add(Me.chkDataMigrationEnabled)
        Me.tabMigrate.Controls.Add(Me.lblDataDestinationType)
        Me.tabMigrate.Controls.Add(Me.cboDataDestination)
        Me.tabMigrate.Controls.Add(Me.txtDataDestinationConnectionString)
        Me.tabMigrate.Controls.Add(Me.Label21)
        Me.tabMigrate.Controls.Add(Me.cboDestinationTableName)
        Me.tabMigrate.Controls.Add(Me.chkEnableDataMigrationLog)
        Me.tabMigrate.Controls.Add(Me.chkEnableDataMigrationWarning)
        Me.tabDetails.Controls.Add(Me.tabPlan)
        Me.tabDetails.Controls.Add(Me.tabOutput)
        Me.tabDetails.Controls.Add(Me.tabNotes)
        Me.tabDetails.Controls.Add(Me.tabMigrate)
        '
        'frmDataOutput
        '
        Me.AcceptButton = Me.cmdOK
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(680, 480)
        Me.Controls.Add(Me.tabDetails)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.cmdCancel)
        Me.Name = "frmDataOutput"
        Me.Text = "Data Output"
        Me.ResumeLayout(False)

    End Sub

    Public WithEvents tabDetails As System.Windows.Forms.TabControl
    Public WithEvents tabPlan As System.Windows.Forms.TabPage
    Public WithEvents imgFeed As System.Windows.Forms.PictureBox
    Public WithEvents lblDetails As System.Windows.Forms.Label
    Public WithEvents lblName As System.Windows.Forms.Label
    Public WithEvents txtName As System.Windows.Forms.TextBox
    Public WithEvents cmdOK As System.Windows.Forms.Button
    Public WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents lblHR As System.Windows.Forms.Label
    Public WithEvents lblDescription As System.Windows.Forms.Label
    Public WithEvents txtDescription As System.Windows.Forms.TextBox
    Friend WithEvents tabNotes As System.Windows.Forms.TabPage
    Public WithEvents txtNotes As MIROVAN.EnhControls.TextReport
    Public WithEvents btnNotes As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents CommonDialogOpen As System.Windows.Forms.OpenFileDialog
    Friend WithEvents FolderSelect1 As MIROVAN.DataAssetDesigner.DataFolderList
    Public WithEvents lblLocation As System.Windows.Forms.Label
    Public WithEvents lblReference As System.Windows.Forms.Label
    Public WithEvents txtReference As System.Windows.Forms.TextBox
    Public WithEvents btnAddFolder As System.Windows.Forms.Button
    Friend WithEvents lblPlanDetailsHelp As System.Windows.Forms.Label
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents TextContextMenuStrip As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents TextSaveToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TextCopyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator16 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TextSelectToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator17 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TextPrintToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TextPreviewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents SmallIcons As System.Windows.Forms.ImageList
    Friend WithEvents tabOutput As System.Windows.Forms.TabPage
    Public WithEvents btnSaveResultXMLFile As System.Windows.Forms.Button
    Public WithEvents lblSaveResultXMLFile As System.Windows.Forms.Label
    Public WithEvents txtSaveResultXMLLocation As System.Windows.Forms.TextBox
    Friend WithEvents pnlSaveResultXML As System.Windows.Forms.Panel
    Friend WithEvents optSaveResultXMLFile As System.Windows.Forms.RadioButton
    Friend WithEvents optSaveResultXMLDirectory As System.Windows.Forms.RadioButton
    Friend WithEvents chkSaveResultXML As System.Windows.Forms.CheckBox
    Public WithEvents PictureBox9 As System.Windows.Forms.PictureBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Public WithEvents PictureBox6 As System.Windows.Forms.PictureBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Public WithEvents lblDataOutputs As System.Windows.Forms.Label
    Friend WithEvents chkSaveResultXSD As System.Windows.Forms.CheckBox
    Friend WithEvents btnProperties As System.Windows.Forms.Button
    Public WithEvents btnSaveResultXMLURI As System.Windows.Forms.Button
    Private WithEvents TextOpenXQueryToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents btnSaveResultJSonURI As System.Windows.Forms.Button
    Public WithEvents btnSaveResultJSonFile As System.Windows.Forms.Button
    Public WithEvents lblSaveResultJSonFile As System.Windows.Forms.Label
    Public WithEvents txtSaveResultJSonLocation As System.Windows.Forms.TextBox
    Friend WithEvents pnlSaveResultJSon As System.Windows.Forms.Panel
    Friend WithEvents optSaveResultJSonFile As System.Windows.Forms.RadioButton
    Friend WithEvents optSaveResultJSonDirectory As System.Windows.Forms.RadioButton
    Friend WithEvents chkSaveResultJSon As System.Windows.Forms.CheckBox
    Friend WithEvents chkSaveResultXLSX As System.Windows.Forms.CheckBox
    Public WithEvents btnSaveResultXLSXURI As System.Windows.Forms.Button
    Public WithEvents btnSaveResultXLSXFile As System.Windows.Forms.Button
    Public WithEvents lblSaveResultXLSXFile As System.Windows.Forms.Label
    Public WithEvents txtSaveResultXLSXLocation As System.Windows.Forms.TextBox
    Friend WithEvents pnlSaveResultXLSX As System.Windows.Forms.Panel
    Friend WithEvents optSaveResultXLSXFile As System.Windows.Forms.RadioButton
    Friend WithEvents optSaveResultXLSXDirectory As System.Windows.Forms.RadioButton
    Private WithEvents TextOpenXMLToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents btnHTMLReportLocationURI As System.Windows.Forms.Button
    Public WithEvents btnRSSFeedLocationURI As System.Windows.Forms.Button
    Friend WithEvents chkSaveHTMLReportToPDF As System.Windows.Forms.CheckBox
    Friend WithEvents chkSaveRSSFeedWithXSLT As System.Windows.Forms.CheckBox
    Public WithEvents Label28 As System.Windows.Forms.Label
    Public WithEvents PictureBox13 As System.Windows.Forms.PictureBox
    Public WithEvents PictureBox12 As System.Windows.Forms.PictureBox
    Public WithEvents lblRSSFeed As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Public WithEvents btnRSSFeedLocation As System.Windows.Forms.Button
    Public WithEvents lblRSSFeedLocation As System.Windows.Forms.Label
    Public WithEvents txtSaveRSSFeedLocation As System.Windows.Forms.TextBox
    Friend WithEvents pnlSaveRSSReportOptions As System.Windows.Forms.Panel
    Friend WithEvents optSaveRSSFeedFile As System.Windows.Forms.RadioButton
    Friend WithEvents optSaveRSSFeedDirectory As System.Windows.Forms.RadioButton
    Friend WithEvents chkSaveRSSFeed As System.Windows.Forms.CheckBox
    Public WithEvents btnHTMLReportLocation As System.Windows.Forms.Button
    Public WithEvents lblHTMLReportLocation As System.Windows.Forms.Label
    Public WithEvents txtSaveHTMLReportLocation As System.Windows.Forms.TextBox
    Friend WithEvents pnlSaveHTMLReportOptions As System.Windows.Forms.Panel
    Friend WithEvents optSaveHTMLReportFile As System.Windows.Forms.RadioButton
    Friend WithEvents optSaveHTMLReportDirectory As System.Windows.Forms.RadioButton
    Friend WithEvents chkSaveHTMLReport As System.Windows.Forms.CheckBox
    Public WithEvents btnSaveResultCSVURI As System.Windows.Forms.Button
    Friend WithEvents chkResultCSVWithHeader As System.Windows.Forms.CheckBox
    Public WithEvents btnSaveResultCSVFile As System.Windows.Forms.Button
    Public WithEvents lblSaveResultCSVFile As System.Windows.Forms.Label
    Public WithEvents txtSaveResultCSVLocation As System.Windows.Forms.TextBox
    Friend WithEvents pnlSaveResultCSV As System.Windows.Forms.Panel
    Friend WithEvents optSaveResultCSVFile As System.Windows.Forms.RadioButton
    Friend WithEvents optSaveResultCSVDirectory As System.Windows.Forms.RadioButton
    Friend WithEvents chkSaveResultCSV As System.Windows.Forms.CheckBox
    Public WithEvents lblResultCSVTableName As System.Windows.Forms.Label
    Public WithEvents txtResultCSVTableName As System.Windows.Forms.TextBox
    Friend WithEvents tabMigrate As System.Windows.Forms.TabPage
    Friend WithEvents pnlDataDestination As System.Windows.Forms.Panel
    Public WithEvents btnMigrateEditDestination As System.Windows.Forms.Button
    Public WithEvents lblDataDestinationType As System.Windows.Forms.Label
    Public WithEvents txtDataDestinationType As System.Windows.Forms.TextBox
    Friend WithEvents pnlTableMapping As System.Windows.Forms.Panel
    Friend WithEvents lblDataMappingInfo As System.Windows.Forms.Label
    Friend WithEvents lblMappingHelp As System.Windows.Forms.Label
    Public WithEvents cboDestinationTableName As System.Windows.Forms.ComboBox
    Public WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents btnLoadSchema As System.Windows.Forms.Button
    Public WithEvents imgDataMapping As System.Windows.Forms.PictureBox
    Public WithEvents lblDataMapping As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Public WithEvents btnAddDataDestination As System.Windows.Forms.Button
    Friend WithEvents cboDataDestination As System.Windows.Forms.ComboBox
    Public WithEvents imgDataDestination As System.Windows.Forms.PictureBox
    Public WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents pnlDataDestinationInstance As System.Windows.Forms.Panel
    Friend WithEvents optDataDestinationShared As System.Windows.Forms.RadioButton
    Friend WithEvents optDataDestinationPrivate As System.Windows.Forms.RadioButton
    Friend WithEvents chkEncryptDataDestinationConnectionString As System.Windows.Forms.CheckBox
    Friend WithEvents btnDataDestinationConnection As System.Windows.Forms.Button
    Public WithEvents txtDataDestinationConnectionString As System.Windows.Forms.TextBox
    Friend WithEvents chkEnableDataMigrationLog As System.Windows.Forms.CheckBox
    Friend WithEvents chkEnableDataMigrationWarning As System.Windows.Forms.CheckBox
    Friend WithEvents chkDataMigrationEnabled As System.Windows.Forms.CheckBox
    Friend WithEvents lblMigrateInformation As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Public WithEvents PictureBox8 As System.Windows.Forms.PictureBox
    Public WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents btnTestConnection As System.Windows.Forms.Button
End Class
