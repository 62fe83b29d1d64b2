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
        'frmDataOutput
        '
        Me.Name = "frmDataOutput"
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
