<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDataExecutionPlanLogDetails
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

    Public WithEvents cmdOK As System.Windows.Forms.Button
    Public WithEvents cmdCancel As System.Windows.Forms.Button
    Public WithEvents lblDataResults As System.Windows.Forms.Label
    Public WithEvents imgDetails As System.Windows.Forms.PictureBox
    Public WithEvents btnXML As System.Windows.Forms.Button
    Public WithEvents btnCopyXML As System.Windows.Forms.Button
    Public WithEvents tabResults As System.Windows.Forms.TabPage
    Public WithEvents tabLog As System.Windows.Forms.TabControl
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDataExecutionPlanLogDetails))
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.lblDataResults = New System.Windows.Forms.Label()
        Me.imgDetails = New System.Windows.Forms.PictureBox()
        Me.btnXML = New System.Windows.Forms.Button()
        Me.btnCopyXML = New System.Windows.Forms.Button()
        Me.tabResults = New System.Windows.Forms.TabPage()
        Me.tabLog = New System.Windows.Forms.TabControl()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.tabGeneral = New System.Windows.Forms.TabPage()
        Me.lblHR = New System.Windows.Forms.Label()
        Me.lblLogDetails = New System.Windows.Forms.Label()
        Me.cmdCopy = New System.Windows.Forms.Button()
        Me.cmdDown = New System.Windows.Forms.Button()
        Me.cmdUp = New System.Windows.Forms.Button()
        Me.imgLog = New System.Windows.Forms.PictureBox()
        Me.lblXML = New System.Windows.Forms.Label()
        Me.btnRunReport = New System.Windows.Forms.Button()
        Me.tabDetails = New System.Windows.Forms.TabPage()
        Me.lblDescription = New System.Windows.Forms.Label()
        Me.lblLogXML = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lblLogInformation = New System.Windows.Forms.Label()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.txtDescription = New System.Windows.Forms.TextBox()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.txtLogLevel = New System.Windows.Forms.TextBox()
        Me.txtLocalIPAddress = New System.Windows.Forms.TextBox()
        Me.txtLocalComputer = New System.Windows.Forms.TextBox()
        Me.txtExecutedBy = New System.Windows.Forms.TextBox()
        Me.lblName = New System.Windows.Forms.Label()
        Me.lblLogID = New System.Windows.Forms.Label()
        Me.lblPlanID = New System.Windows.Forms.Label()
        Me.lblExecutedBy = New System.Windows.Forms.Label()
        Me.lblLocalComputer = New System.Windows.Forms.Label()
        Me.lblLocalIPAddress = New System.Windows.Forms.Label()
        Me.lblLevel = New System.Windows.Forms.Label()
        Me.lblDetails = New System.Windows.Forms.Label()
        Me.txtLogID = New System.Windows.Forms.TextBox()
        Me.txtName = New System.Windows.Forms.TextBox()
        Me.txtPlanID = New System.Windows.Forms.TextBox()
        Me.txtDetails = New System.Windows.Forms.TextBox()
        Me.XMLContextMenuStrip = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.XMLSaveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.XMLCopyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator16 = New System.Windows.Forms.ToolStripSeparator()
        Me.XMLSelectAllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator17 = New System.Windows.Forms.ToolStripSeparator()
        Me.XMLPrintToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.XMLPreviewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnOpenPlan = New System.Windows.Forms.Button()
        Me.ToolStripSeparator18 = New System.Windows.Forms.ToolStripSeparator()
        Me.XMLCancelToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.lblExecutionStart = New System.Windows.Forms.Label()
        Me.txtExecutionStart = New System.Windows.Forms.TextBox()
        Me.lblExecutionFinish = New System.Windows.Forms.Label()
        Me.txtExecutionFinish = New System.Windows.Forms.TextBox()
        Me.txtElapsedTime = New System.Windows.Forms.TextBox()
        Me.lblElapsedTime = New System.Windows.Forms.Label()
        Me.lblNotes = New System.Windows.Forms.Label()
        Me.txtNotes = New System.Windows.Forms.TextBox()
        Me.txtCommandText = New MIROVAN.EnhControls.TextReport()
        Me.lblCommandText = New System.Windows.Forms.Label()
        Me.btnClear = New System.Windows.Forms.Button()
        Me.lblSnapshotsWarning = New System.Windows.Forms.Label()
        Me.lblMessage = New System.Windows.Forms.Label()
        Me.txtMessage = New System.Windows.Forms.TextBox()
        Me.btnRunHTMLReport = New System.Windows.Forms.Button()
        Me.btnProperties = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.lblResultsMessage = New System.Windows.Forms.Label()
        Me.btnOpenMessage = New System.Windows.Forms.Button()
        Me.btnOpenNotes = New System.Windows.Forms.Button()
        Me.txtLogXML = New ICSharpCode.XmlEditor.XmlEditorControl()
        Me.txtResultXML = New ICSharpCode.XmlEditor.XmlEditorControl()
        Me.XQueryOpenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.TextContextMenuStrip = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.TextOpenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.TextSaveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TextCopyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.TextSelectToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.CancelToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.XMLOpenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.EncryptTextToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tabResults.SuspendLayout()
        Me.tabLog.SuspendLayout()
        Me.tabGeneral.SuspendLayout()
        Me.tabDetails.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.XMLContextMenuStrip.SuspendLayout()
        Me.TextContextMenuStrip.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdOK
        '
        Me.cmdOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.cmdOK.Location = New System.Drawing.Point(638, 472)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(88, 24)
        Me.cmdOK.TabIndex = 20
        Me.cmdOK.Text = "OK"
        Me.cmdOK.UseVisualStyleBackColor = True
        '
        'cmdCancel
        '
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(734, 472)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(88, 24)
        Me.cmdCancel.TabIndex = 21
        Me.cmdCancel.Text = "Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'lblDataResults
        '
        Me.lblDataResults.BackColor = System.Drawing.Color.Transparent
        Me.lblDataResults.Location = New System.Drawing.Point(64, 8)
        Me.lblDataResults.Name = "lblDataResults"
        Me.lblDataResults.Size = New System.Drawing.Size(120, 16)
        Me.lblDataResults.TabIndex = 0
        Me.lblDataResults.Text = "Message"
        '
        'imgDetails
        '
        Me.imgDetails.BackColor = System.Drawing.Color.Transparent
        Me.imgDetails.Image = CType(resources.GetObject("imgDetails.Image"), System.Drawing.Image)
        Me.imgDetails.Location = New System.Drawing.Point(40, 8)
        Me.imgDetails.Name = "imgDetails"
        Me.imgDetails.Size = New System.Drawing.Size(16, 16)
        Me.imgDetails.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.imgDetails.TabIndex = 0
        Me.imgDetails.TabStop = False
        '
        'btnXML
        '
        Me.btnXML.Image = CType(resources.GetObject("btnXML.Image"), System.Drawing.Image)
        Me.btnXML.Location = New System.Drawing.Point(296, 8)
        Me.btnXML.Name = "btnXML"
        Me.btnXML.Size = New System.Drawing.Size(24, 24)
        Me.btnXML.TabIndex = 20
        Me.ToolTip1.SetToolTip(Me.btnXML, "New XML File")
        '
        'btnCopyXML
        '
        Me.btnCopyXML.Image = Global.MIROVAN.IndigoDQM.My.Resources.Resources.user_1
        Me.btnCopyXML.Location = New System.Drawing.Point(328, 8)
        Me.btnCopyXML.Name = "btnCopyXML"
        Me.btnCopyXML.Size = New System.Drawing.Size(24, 24)
        Me.btnCopyXML.TabIndex = 21
        Me.ToolTip1.SetToolTip(Me.btnCopyXML, "Copy XML")
        '
        'tabResults
        '
        Me.tabResults.BackColor = System.Drawing.Color.FromArgb(CType(CType(236, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(251, Byte), Integer))
        Me.tabResults.Controls.Add(Me.btnOpenMessage)
        Me.tabResults.Controls.Add(Me.lblResultsMessage)
        Me.tabResults.Controls.Add(Me.btnCopyXML)
        Me.tabResults.Controls.Add(Me.imgDetails)
        Me.tabResults.Controls.Add(Me.lblDataResults)
        Me.tabResults.Controls.Add(Me.btnXML)
        Me.tabResults.Controls.Add(Me.txtResultXML)
        Me.tabResults.Location = New System.Drawing.Point(4, 22)
        Me.tabResults.Name = "tabResults"
        Me.tabResults.Padding = New System.Windows.Forms.Padding(3)
        Me.tabResults.Size = New System.Drawing.Size(814, 442)
        Me.tabResults.TabIndex = 2
        Me.tabResults.Text = "Messages"
        '
        'tabLog
        '
        Me.tabLog.Controls.Add(Me.tabGeneral)
        Me.tabLog.Controls.Add(Me.tabResults)
        Me.tabLog.Controls.Add(Me.tabDetails)
        Me.tabLog.Location = New System.Drawing.Point(8, 8)
        Me.tabLog.Name = "tabLog"
        Me.tabLog.SelectedIndex = 0
        Me.tabLog.Size = New System.Drawing.Size(822, 468)
        Me.tabLog.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(512, 24)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(120, 16)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Log Information"
        '
        'tabGeneral
        '
        Me.tabGeneral.BackColor = System.Drawing.Color.FromArgb(CType(CType(236, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(251, Byte), Integer))
        Me.tabGeneral.Controls.Add(Me.lblHR)
        Me.tabGeneral.Controls.Add(Me.lblLogDetails)
        Me.tabGeneral.Controls.Add(Me.cmdCopy)
        Me.tabGeneral.Controls.Add(Me.cmdDown)
        Me.tabGeneral.Controls.Add(Me.cmdUp)
        Me.tabGeneral.Controls.Add(Me.imgLog)
        Me.tabGeneral.Controls.Add(Me.lblXML)
        Me.tabGeneral.Controls.Add(Me.btnRunReport)
        Me.tabGeneral.Location = New System.Drawing.Point(4, 22)
        Me.tabGeneral.Name = "tabGeneral"
        Me.tabGeneral.Padding = New System.Windows.Forms.Padding(3)
        Me.tabGeneral.Size = New System.Drawing.Size(814, 442)
        Me.tabGeneral.TabIndex = 0
        Me.tabGeneral.Text = "General"
        '
        'lblHR
        '
        Me.lblHR.BackColor = System.Drawing.Color.FromArgb(CType(CType(208, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(229, Byte), Integer))
        Me.lblHR.Location = New System.Drawing.Point(8, 40)
        Me.lblHR.Name = "lblHR"
        Me.lblHR.Size = New System.Drawing.Size(400, 1)
        Me.lblHR.TabIndex = 14
        Me.lblHR.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblLogDetails
        '
        Me.lblLogDetails.BackColor = System.Drawing.Color.Transparent
        Me.lblLogDetails.Location = New System.Drawing.Point(64, 8)
        Me.lblLogDetails.Name = "lblLogDetails"
        Me.lblLogDetails.Size = New System.Drawing.Size(120, 16)
        Me.lblLogDetails.TabIndex = 0
        Me.lblLogDetails.Text = "Plan Log Details"
        '
        'cmdCopy
        '
        Me.cmdCopy.Image = Global.MIROVAN.IndigoDQM.My.Resources.Resources.user_1
        Me.cmdCopy.Location = New System.Drawing.Point(360, 8)
        Me.cmdCopy.Name = "cmdCopy"
        Me.cmdCopy.Size = New System.Drawing.Size(24, 24)
        Me.cmdCopy.TabIndex = 10
        Me.ToolTip1.SetToolTip(Me.cmdCopy, "Copy Data")
        '
        'cmdDown
        '
        Me.cmdDown.Image = Global.MIROVAN.IndigoDQM.My.Resources.Resources.down
        Me.cmdDown.Location = New System.Drawing.Point(392, 8)
        Me.cmdDown.Name = "cmdDown"
        Me.cmdDown.Size = New System.Drawing.Size(24, 24)
        Me.cmdDown.TabIndex = 12
        Me.ToolTip1.SetToolTip(Me.cmdDown, "Move Record to Bottom")
        '
        'cmdUp
        '
        Me.cmdUp.Image = Global.MIROVAN.IndigoDQM.My.Resources.Resources.up
        Me.cmdUp.Location = New System.Drawing.Point(328, 8)
        Me.cmdUp.Name = "cmdUp"
        Me.cmdUp.Size = New System.Drawing.Size(24, 24)
        Me.cmdUp.TabIndex = 11
        Me.ToolTip1.SetToolTip(Me.cmdUp, "Move Record to Top")
        '
        'imgLog
        '
        Me.imgLog.BackColor = System.Drawing.Color.Transparent
        Me.imgLog.Image = CType(resources.GetObject("imgLog.Image"), System.Drawing.Image)
        Me.imgLog.Location = New System.Drawing.Point(40, 8)
        Me.imgLog.Name = "imgLog"
        Me.imgLog.Size = New System.Drawing.Size(16, 16)
        Me.imgLog.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.imgLog.TabIndex = 6
        Me.imgLog.TabStop = False
        '
        'lblXML
        '
        Me.lblXML.Location = New System.Drawing.Point(8, 56)
        Me.lblXML.Name = "lblXML"
        Me.lblXML.Size = New System.Drawing.Size(496, 32)
        Me.lblXML.TabIndex = 13
        Me.lblXML.Text = "Open the XML Data tab to view the log results."
        '
        'btnRunReport
        '
        Me.btnRunReport.Location = New System.Drawing.Point(8, 96)
        Me.btnRunReport.Name = "btnRunReport"
        Me.btnRunReport.Size = New System.Drawing.Size(104, 24)
        Me.btnRunReport.TabIndex = 16
        Me.btnRunReport.Text = "Show Plan Log"
        Me.btnRunReport.Visible = False
        '
        'tabDetails
        '
        Me.tabDetails.BackColor = System.Drawing.Color.FromArgb(CType(CType(236, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(251, Byte), Integer))
        Me.tabDetails.Controls.Add(Me.btnOpenNotes)
        Me.tabDetails.Controls.Add(Me.lblCommandText)
        Me.tabDetails.Controls.Add(Me.lblNotes)
        Me.tabDetails.Controls.Add(Me.txtNotes)
        Me.tabDetails.Controls.Add(Me.txtCommandText)
        Me.tabDetails.Controls.Add(Me.lblElapsedTime)
        Me.tabDetails.Controls.Add(Me.txtElapsedTime)
        Me.tabDetails.Controls.Add(Me.txtExecutionFinish)
        Me.tabDetails.Controls.Add(Me.lblExecutionFinish)
        Me.tabDetails.Controls.Add(Me.txtExecutionStart)
        Me.tabDetails.Controls.Add(Me.lblExecutionStart)
        Me.tabDetails.Controls.Add(Me.lblDescription)
        Me.tabDetails.Controls.Add(Me.txtDescription)
        Me.tabDetails.Controls.Add(Me.lblLogXML)
        Me.tabDetails.Controls.Add(Me.Label6)
        Me.tabDetails.Controls.Add(Me.lblLogInformation)
        Me.tabDetails.Controls.Add(Me.PictureBox2)
        Me.tabDetails.Controls.Add(Me.TableLayoutPanel1)
        Me.tabDetails.Controls.Add(Me.lblDetails)
        Me.tabDetails.Controls.Add(Me.txtLogXML)
        Me.tabDetails.Location = New System.Drawing.Point(4, 22)
        Me.tabDetails.Name = "tabDetails"
        Me.tabDetails.Size = New System.Drawing.Size(814, 442)
        Me.tabDetails.TabIndex = 1
        Me.tabDetails.Text = "Plan Log Details"
        '
        'lblDescription
        '
        Me.lblDescription.Location = New System.Drawing.Point(32, 96)
        Me.lblDescription.Name = "lblDescription"
        Me.lblDescription.Size = New System.Drawing.Size(128, 16)
        Me.lblDescription.TabIndex = 5
        Me.lblDescription.Text = "&Description"
        '
        'lblLogXML
        '
        Me.lblLogXML.Location = New System.Drawing.Point(32, 160)
        Me.lblLogXML.Name = "lblLogXML"
        Me.lblLogXML.Size = New System.Drawing.Size(128, 16)
        Me.lblLogXML.TabIndex = 7
        Me.lblLogXML.Text = "Log &XML"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.FromArgb(CType(CType(208, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(229, Byte), Integer))
        Me.Label6.Location = New System.Drawing.Point(8, 288)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(400, 1)
        Me.Label6.TabIndex = 34
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblLogInformation
        '
        Me.lblLogInformation.BackColor = System.Drawing.Color.Transparent
        Me.lblLogInformation.Location = New System.Drawing.Point(64, 8)
        Me.lblLogInformation.Name = "lblLogInformation"
        Me.lblLogInformation.Size = New System.Drawing.Size(120, 16)
        Me.lblLogInformation.TabIndex = 0
        Me.lblLogInformation.Text = "Log Information"
        '
        'PictureBox2
        '
        Me.PictureBox2.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(40, 8)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox2.TabIndex = 4
        Me.PictureBox2.TabStop = False
        '
        'txtDescription
        '
        Me.txtDescription.Location = New System.Drawing.Point(168, 96)
        Me.txtDescription.Name = "txtDescription"
        Me.txtDescription.Size = New System.Drawing.Size(232, 20)
        Me.txtDescription.TabIndex = 6
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(236, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(251, Byte), Integer))
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.Controls.Add(Me.txtLogLevel, 1, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.txtLocalIPAddress, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.txtLocalComputer, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.txtExecutedBy, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.lblName, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lblLogID, 0, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.lblPlanID, 0, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.lblExecutedBy, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.lblLocalComputer, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.lblLocalIPAddress, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.lblLevel, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.lblDetails, 0, 7)
        Me.TableLayoutPanel1.Controls.Add(Me.txtLogID, 1, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.txtName, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.txtPlanID, 1, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.txtDetails, 1, 7)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(32, 304)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 8
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(424, 80)
        Me.TableLayoutPanel1.TabIndex = 16
        '
        'txtLogLevel
        '
        Me.txtLogLevel.Enabled = False
        Me.txtLogLevel.Location = New System.Drawing.Point(136, 60)
        Me.txtLogLevel.Name = "txtLogLevel"
        Me.txtLogLevel.Size = New System.Drawing.Size(100, 20)
        Me.txtLogLevel.TabIndex = 3
        '
        'txtLocalIPAddress
        '
        Me.txtLocalIPAddress.Enabled = False
        Me.txtLocalIPAddress.Location = New System.Drawing.Point(136, 36)
        Me.txtLocalIPAddress.Name = "txtLocalIPAddress"
        Me.txtLocalIPAddress.Size = New System.Drawing.Size(100, 20)
        Me.txtLocalIPAddress.TabIndex = 2
        '
        'txtLocalComputer
        '
        Me.txtLocalComputer.Enabled = False
        Me.txtLocalComputer.Location = New System.Drawing.Point(136, 12)
        Me.txtLocalComputer.Name = "txtLocalComputer"
        Me.txtLocalComputer.Size = New System.Drawing.Size(100, 20)
        Me.txtLocalComputer.TabIndex = 1
        '
        'txtExecutedBy
        '
        Me.txtExecutedBy.Enabled = False
        Me.txtExecutedBy.Location = New System.Drawing.Point(136, 48)
        Me.txtExecutedBy.Name = "txtExecutedBy"
        Me.txtExecutedBy.Size = New System.Drawing.Size(100, 20)
        Me.txtExecutedBy.TabIndex = 6
        '
        'lblName
        '
        Me.lblName.Location = New System.Drawing.Point(4, 0)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(100, 20)
        Me.lblName.TabIndex = 0
        Me.lblName.Text = "Date Logged"
        Me.lblName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblLogID
        '
        Me.lblLogID.Location = New System.Drawing.Point(4, 84)
        Me.lblLogID.Name = "lblLogID"
        Me.lblLogID.Size = New System.Drawing.Size(100, 20)
        Me.lblLogID.TabIndex = 10
        Me.lblLogID.Text = "Log ID"
        Me.lblLogID.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblPlanID
        '
        Me.lblPlanID.Location = New System.Drawing.Point(4, 108)
        Me.lblPlanID.Name = "lblPlanID"
        Me.lblPlanID.Size = New System.Drawing.Size(100, 20)
        Me.lblPlanID.TabIndex = 11
        Me.lblPlanID.Text = "Execution Plan ID"
        Me.lblPlanID.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblExecutedBy
        '
        Me.lblExecutedBy.Location = New System.Drawing.Point(4, 48)
        Me.lblExecutedBy.Name = "lblExecutedBy"
        Me.lblExecutedBy.Size = New System.Drawing.Size(100, 20)
        Me.lblExecutedBy.TabIndex = 5
        Me.lblExecutedBy.Text = "Executed by"
        Me.lblExecutedBy.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblLocalComputer
        '
        Me.lblLocalComputer.Location = New System.Drawing.Point(4, 12)
        Me.lblLocalComputer.Name = "lblLocalComputer"
        Me.lblLocalComputer.Size = New System.Drawing.Size(100, 20)
        Me.lblLocalComputer.TabIndex = 3
        Me.lblLocalComputer.Text = "Local Computer"
        Me.lblLocalComputer.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblLocalIPAddress
        '
        Me.lblLocalIPAddress.Location = New System.Drawing.Point(4, 36)
        Me.lblLocalIPAddress.Name = "lblLocalIPAddress"
        Me.lblLocalIPAddress.Size = New System.Drawing.Size(100, 20)
        Me.lblLocalIPAddress.TabIndex = 4
        Me.lblLocalIPAddress.Text = "Local IP Address"
        Me.lblLocalIPAddress.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblLevel
        '
        Me.lblLevel.Location = New System.Drawing.Point(4, 60)
        Me.lblLevel.Name = "lblLevel"
        Me.lblLevel.Size = New System.Drawing.Size(100, 20)
        Me.lblLevel.TabIndex = 2
        Me.lblLevel.Text = "Log Level"
        Me.lblLevel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblDetails
        '
        Me.lblDetails.Location = New System.Drawing.Point(4, 132)
        Me.lblDetails.Name = "lblDetails"
        Me.lblDetails.Size = New System.Drawing.Size(100, 20)
        Me.lblDetails.TabIndex = 13
        Me.lblDetails.Text = "Other Information"
        Me.lblDetails.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtLogID
        '
        Me.txtLogID.Enabled = False
        Me.txtLogID.Location = New System.Drawing.Point(136, 84)
        Me.txtLogID.Name = "txtLogID"
        Me.txtLogID.Size = New System.Drawing.Size(100, 20)
        Me.txtLogID.TabIndex = 7
        '
        'txtName
        '
        Me.txtName.Enabled = False
        Me.txtName.Location = New System.Drawing.Point(136, 0)
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(100, 20)
        Me.txtName.TabIndex = 0
        '
        'txtPlanID
        '
        Me.txtPlanID.Enabled = False
        Me.txtPlanID.Location = New System.Drawing.Point(136, 108)
        Me.txtPlanID.Name = "txtPlanID"
        Me.txtPlanID.Size = New System.Drawing.Size(100, 20)
        Me.txtPlanID.TabIndex = 8
        '
        'txtDetails
        '
        Me.txtDetails.Enabled = False
        Me.txtDetails.Location = New System.Drawing.Point(136, 132)
        Me.txtDetails.Name = "txtDetails"
        Me.txtDetails.Size = New System.Drawing.Size(100, 20)
        Me.txtDetails.TabIndex = 9
        '
        'XMLContextMenuStrip
        '
        Me.XMLContextMenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.XMLSaveToolStripMenuItem, Me.XMLCopyToolStripMenuItem, Me.ToolStripSeparator16, Me.XMLSelectAllToolStripMenuItem, Me.ToolStripSeparator17, Me.XMLPrintToolStripMenuItem, Me.XMLPreviewToolStripMenuItem, Me.ToolStripSeparator18, Me.XMLCancelToolStripMenuItem})
        Me.XMLContextMenuStrip.Name = "XMLContextMenuStrip"
        Me.XMLContextMenuStrip.Size = New System.Drawing.Size(273, 182)
        '
        'XMLSaveToolStripMenuItem
        '
        Me.XMLSaveToolStripMenuItem.Name = "XMLSaveToolStripMenuItem"
        Me.XMLSaveToolStripMenuItem.Size = New System.Drawing.Size(272, 22)
        Me.XMLSaveToolStripMenuItem.Text = "Save As..."
        '
        'XMLCopyToolStripMenuItem
        '
        Me.XMLCopyToolStripMenuItem.Name = "XMLCopyToolStripMenuItem"
        Me.XMLCopyToolStripMenuItem.Size = New System.Drawing.Size(272, 22)
        Me.XMLCopyToolStripMenuItem.Text = "Copy"
        '
        'ToolStripSeparator16
        '
        Me.ToolStripSeparator16.Name = "ToolStripSeparator16"
        Me.ToolStripSeparator16.Size = New System.Drawing.Size(269, 6)
        '
        'XMLSelectAllToolStripMenuItem
        '
        Me.XMLSelectAllToolStripMenuItem.Name = "XMLSelectAllToolStripMenuItem"
        Me.XMLSelectAllToolStripMenuItem.Size = New System.Drawing.Size(272, 22)
        Me.XMLSelectAllToolStripMenuItem.Text = "Select All"
        '
        'ToolStripSeparator17
        '
        Me.ToolStripSeparator17.Name = "ToolStripSeparator17"
        Me.ToolStripSeparator17.Size = New System.Drawing.Size(269, 6)
        '
        'XMLPrintToolStripMenuItem
        '
        Me.XMLPrintToolStripMenuItem.Name = "XMLPrintToolStripMenuItem"
        Me.XMLPrintToolStripMenuItem.Size = New System.Drawing.Size(272, 22)
        Me.XMLPrintToolStripMenuItem.Text = "Print"
        '
        'XMLPreviewToolStripMenuItem
        '
        Me.XMLPreviewToolStripMenuItem.Name = "XMLPreviewToolStripMenuItem"
        Me.XMLPreviewToolStripMenuItem.Size = New System.Drawing.Size(272, 22)
        Me.XMLPreviewToolStripMenuItem.Text = "Print Preview..."
        '
        'btnOpenPlan
        '
        Me.btnOpenPlan.Image = Global.MIROVAN.IndigoDQM.My.Resources.Resources.preview
        Me.btnOpenPlan.Location = New System.Drawing.Point(82, 256)
        Me.btnOpenPlan.Name = "btnOpenPlan"
        Me.btnOpenPlan.Size = New System.Drawing.Size(184, 24)
        Me.btnOpenPlan.TabIndex = 14
        Me.btnOpenPlan.Text = "&Open Execution Plan"
        '
        'ToolStripSeparator18
        '
        Me.ToolStripSeparator18.Name = "ToolStripSeparator18"
        Me.ToolStripSeparator18.Size = New System.Drawing.Size(269, 6)
        '
        'XMLCancelToolStripMenuItem
        '
        Me.XMLCancelToolStripMenuItem.Name = "XMLCancelToolStripMenuItem"
        Me.XMLCancelToolStripMenuItem.Size = New System.Drawing.Size(272, 22)
        Me.XMLCancelToolStripMenuItem.Text = "Cancel"
        '
        'lblExecutionStart
        '
        Me.lblExecutionStart.Location = New System.Drawing.Point(32, 120)
        Me.lblExecutionStart.Name = "lblExecutionStart"
        Me.lblExecutionStart.Size = New System.Drawing.Size(104, 16)
        Me.lblExecutionStart.TabIndex = 17
        Me.lblExecutionStart.Text = "Execution Start"
        '
        'txtExecutionStart
        '
        Me.txtExecutionStart.Enabled = False
        Me.txtExecutionStart.Location = New System.Drawing.Point(168, 120)
        Me.txtExecutionStart.Name = "txtExecutionStart"
        Me.txtExecutionStart.Size = New System.Drawing.Size(232, 20)
        Me.txtExecutionStart.TabIndex = 18
        '
        'lblExecutionFinish
        '
        Me.lblExecutionFinish.Location = New System.Drawing.Point(32, 144)
        Me.lblExecutionFinish.Name = "lblExecutionFinish"
        Me.lblExecutionFinish.Size = New System.Drawing.Size(104, 16)
        Me.lblExecutionFinish.TabIndex = 19
        Me.lblExecutionFinish.Text = "Execution Finish"
        '
        'txtExecutionFinish
        '
        Me.txtExecutionFinish.Enabled = False
        Me.txtExecutionFinish.Location = New System.Drawing.Point(168, 144)
        Me.txtExecutionFinish.Name = "txtExecutionFinish"
        Me.txtExecutionFinish.Size = New System.Drawing.Size(232, 20)
        Me.txtExecutionFinish.TabIndex = 20
        '
        'txtElapsedTime
        '
        Me.txtElapsedTime.Enabled = False
        Me.txtElapsedTime.Location = New System.Drawing.Point(168, 168)
        Me.txtElapsedTime.Name = "txtElapsedTime"
        Me.txtElapsedTime.Size = New System.Drawing.Size(232, 20)
        Me.txtElapsedTime.TabIndex = 22
        '
        'lblElapsedTime
        '
        Me.lblElapsedTime.Location = New System.Drawing.Point(32, 168)
        Me.lblElapsedTime.Name = "lblElapsedTime"
        Me.lblElapsedTime.Size = New System.Drawing.Size(104, 16)
        Me.lblElapsedTime.TabIndex = 21
        Me.lblElapsedTime.Text = "Elapsed Time"
        '
        'lblNotes
        '
        Me.lblNotes.Location = New System.Drawing.Point(32, 184)
        Me.lblNotes.Name = "lblNotes"
        Me.lblNotes.Size = New System.Drawing.Size(128, 16)
        Me.lblNotes.TabIndex = 23
        Me.lblNotes.Text = "Exception Notes"
        '
        'txtNotes
        '
        Me.txtNotes.Location = New System.Drawing.Point(168, 184)
        Me.txtNotes.MaxLength = 2147483647
        Me.txtNotes.Multiline = True
        Me.txtNotes.Name = "txtNotes"
        Me.txtNotes.Size = New System.Drawing.Size(232, 56)
        Me.txtNotes.TabIndex = 24
        '
        'txtCommandText
        '
        Me.txtCommandText.IsReadOnly = True
        Me.txtCommandText.Location = New System.Drawing.Point(512, 160)
        Me.txtCommandText.Name = "txtCommandText"
        Me.txtCommandText.Size = New System.Drawing.Size(296, 248)
        Me.txtCommandText.TabIndex = 34
        Me.txtCommandText.TextValue = ""
        '
        'lblCommandText
        '
        Me.lblCommandText.Location = New System.Drawing.Point(512, 144)
        Me.lblCommandText.Name = "lblCommandText"
        Me.lblCommandText.Size = New System.Drawing.Size(104, 16)
        Me.lblCommandText.TabIndex = 35
        Me.lblCommandText.Text = "Actions Log"
        '
        'btnClear
        '
        Me.btnClear.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnClear.Location = New System.Drawing.Point(8, 8)
        Me.btnClear.Name = "btnClear"
        Me.btnClear.Size = New System.Drawing.Size(88, 24)
        Me.btnClear.TabIndex = 0
        Me.btnClear.Text = "Clear All Logs"
        Me.btnClear.UseVisualStyleBackColor = True
        '
        'lblSnapshotsWarning
        '
        Me.lblSnapshotsWarning.AutoSize = True
        Me.lblSnapshotsWarning.Location = New System.Drawing.Point(104, 40)
        Me.lblSnapshotsWarning.Name = "lblSnapshotsWarning"
        Me.lblSnapshotsWarning.Size = New System.Drawing.Size(65, 13)
        Me.lblSnapshotsWarning.TabIndex = 26
        Me.lblSnapshotsWarning.Text = "(Log Editor)"
        '
        'lblMessage
        '
        Me.lblMessage.BackColor = System.Drawing.Color.Transparent
        Me.lblMessage.Location = New System.Drawing.Point(512, 64)
        Me.lblMessage.Name = "lblMessage"
        Me.lblMessage.Size = New System.Drawing.Size(120, 16)
        Me.lblMessage.TabIndex = 37
        Me.lblMessage.Text = "Msg Situation"
        '
        'txtMessage
        '
        Me.txtMessage.Location = New System.Drawing.Point(512, 80)
        Me.txtMessage.Multiline = True
        Me.txtMessage.Name = "txtMessage"
        Me.txtMessage.Size = New System.Drawing.Size(296, 48)
        Me.txtMessage.TabIndex = 38
        '
        'btnRunHTMLReport
        '
        Me.btnRunHTMLReport.Image = Global.MIROVAN.IndigoDQM.My.Resources.Resources.html
        Me.btnRunHTMLReport.Location = New System.Drawing.Point(240, 8)
        Me.btnRunHTMLReport.Name = "btnRunHTMLReport"
        Me.btnRunHTMLReport.Size = New System.Drawing.Size(88, 24)
        Me.btnRunHTMLReport.TabIndex = 19
        Me.btnRunHTMLReport.Text = "Report"
        Me.btnRunHTMLReport.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnProperties
        '
        Me.btnProperties.BackColor = System.Drawing.Color.FromArgb(CType(CType(236, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(251, Byte), Integer))
        Me.btnProperties.Image = CType(resources.GetObject("btnProperties.Image"), System.Drawing.Image)
        Me.btnProperties.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnProperties.Location = New System.Drawing.Point(102, 8)
        Me.btnProperties.Name = "btnProperties"
        Me.btnProperties.Size = New System.Drawing.Size(120, 24)
        Me.btnProperties.TabIndex = 2
        Me.btnProperties.Text = "Plan Log Properties"
        Me.btnProperties.UseVisualStyleBackColor = False
        '
        'lblResultsMessage
        '
        Me.lblResultsMessage.BackColor = System.Drawing.Color.Transparent
        Me.lblResultsMessage.Location = New System.Drawing.Point(40, 40)
        Me.lblResultsMessage.Name = "lblResultsMessage"
        Me.lblResultsMessage.Size = New System.Drawing.Size(80, 16)
        Me.lblResultsMessage.TabIndex = 22
        Me.lblResultsMessage.Text = "Results"
        '
        'btnOpenMessage
        '
        Me.btnOpenMessage.Image = Global.MIROVAN.IndigoDQM.My.Resources.Resources.preview
        Me.btnOpenMessage.Location = New System.Drawing.Point(120, 36)
        Me.btnOpenMessage.Name = "btnOpenMessage"
        Me.btnOpenMessage.Size = New System.Drawing.Size(232, 24)
        Me.btnOpenMessage.TabIndex = 42
        Me.btnOpenMessage.Text = "View Results"
        '
        'btnOpenNotes
        '
        Me.btnOpenNotes.Image = Global.MIROVAN.IndigoDQM.My.Resources.Resources.preview
        Me.btnOpenNotes.Location = New System.Drawing.Point(94, 246)
        Me.btnOpenNotes.Name = "btnOpenNotes"
        Me.btnOpenNotes.Size = New System.Drawing.Size(306, 24)
        Me.btnOpenNotes.TabIndex = 40
        Me.btnOpenNotes.Text = "View Full Notes"
        '
        'txtLogXML
        '
        Me.txtLogXML._ConvertEncoding = False
        Me.txtLogXML.Encoding = CType(resources.GetObject("txtLogXML.Encoding"), System.Text.Encoding)
        Me.txtLogXML.FileName = Nothing
        Me.txtLogXML.IsReadOnly = False
        Me.txtLogXML.Location = New System.Drawing.Point(8, 8)
        Me.txtLogXML.Margin = New System.Windows.Forms.Padding(0)
        Me.txtLogXML.Name = "XmlEditor"
        Me.txtLogXML.ShowHRuler = False
        Me.txtLogXML.ShowInvalidLines = False
        Me.txtLogXML.ShowLineNumbers = True
        Me.txtLogXML.ShowVRuler = False
        Me.txtLogXML.Size = New System.Drawing.Size(800, 448)
        Me.txtLogXML.TabIndex = 8
        '
        'txtResultXML
        '
        Me.txtResultXML._ConvertEncoding = False
        Me.txtResultXML.Encoding = CType(resources.GetObject("txtResultXML.Encoding"), System.Text.Encoding)
        Me.txtResultXML.FileName = Nothing
        Me.txtResultXML.IsReadOnly = False
        Me.txtResultXML.Location = New System.Drawing.Point(8, 83)
        Me.txtResultXML.Margin = New System.Windows.Forms.Padding(0)
        Me.txtResultXML.Name = "txtResultXML"
        Me.txtResultXML.ShowHRuler = False
        Me.txtResultXML.ShowInvalidLines = False
        Me.txtResultXML.ShowLineNumbers = True
        Me.txtResultXML.ShowVRuler = False
        Me.txtResultXML.Size = New System.Drawing.Size(800, 351)
        Me.txtResultXML.TabIndex = 9
        '
        'XQueryOpenToolStripMenuItem
        '
        Me.XQueryOpenToolStripMenuItem.Name = "XQueryOpenToolStripMenuItem"
        Me.XQueryOpenToolStripMenuItem.Size = New System.Drawing.Size(272, 22)
        Me.XQueryOpenToolStripMenuItem.Text = "Open Execution Plan"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(269, 6)
        '
        'TextContextMenuStrip
        '
        Me.TextContextMenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TextOpenToolStripMenuItem, Me.ToolStripSeparator2, Me.TextSaveToolStripMenuItem, Me.TextCopyToolStripMenuItem, Me.ToolStripSeparator3, Me.TextSelectToolStripMenuItem, Me.ToolStripSeparator4, Me.CancelToolStripMenuItem})
        Me.TextContextMenuStrip.Name = "XMLContextMenuStrip"
        Me.TextContextMenuStrip.Size = New System.Drawing.Size(153, 132)
        '
        'TextOpenToolStripMenuItem
        '
        Me.TextOpenToolStripMenuItem.Name = "TextOpenToolStripMenuItem"
        Me.TextOpenToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.TextOpenToolStripMenuItem.Text = "Open..."
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(149, 6)
        '
        'TextSaveToolStripMenuItem
        '
        Me.TextSaveToolStripMenuItem.Name = "TextSaveToolStripMenuItem"
        Me.TextSaveToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.TextSaveToolStripMenuItem.Text = "Save As..."
        '
        'TextCopyToolStripMenuItem
        '
        Me.TextCopyToolStripMenuItem.Name = "TextCopyToolStripMenuItem"
        Me.TextCopyToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.TextCopyToolStripMenuItem.Text = "Copy"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(149, 6)
        '
        'TextSelectToolStripMenuItem
        '
        Me.TextSelectToolStripMenuItem.Name = "TextSelectToolStripMenuItem"
        Me.TextSelectToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.TextSelectToolStripMenuItem.Text = "Select All"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(149, 6)
        '
        'CancelToolStripMenuItem
        '
        Me.CancelToolStripMenuItem.Name = "CancelToolStripMenuItem"
        Me.CancelToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.CancelToolStripMenuItem.Text = "Cancel"
        '
        'XMLOpenToolStripMenuItem
        '
        Me.XMLOpenToolStripMenuItem.Name = "XMLOpenToolStripMenuItem"
        Me.XMLOpenToolStripMenuItem.Size = New System.Drawing.Size(272, 22)
        Me.XMLOpenToolStripMenuItem.Text = "Open..."
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(269, 6)
        '
        'EncryptTextToolStripMenuItem
        '
        Me.EncryptTextToolStripMenuItem.Name = "EncryptTextToolStripMenuItem"
        Me.EncryptTextToolStripMenuItem.Size = New System.Drawing.Size(272, 22)
        Me.EncryptTextToolStripMenuItem.Text = "Encrypt Text Reports..."
        '
        'frmDataExecutionPlanLogDetails
        '
        Me.AcceptButton = Me.cmdOK
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.SystemColors.Window
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(834, 502)
        Me.Controls.Add(Me.lblSnapshotsWarning)
        Me.Controls.Add(Me.txtMessage)
        Me.Controls.Add(Me.lblMessage)
        Me.Controls.Add(Me.btnClear)
        Me.Controls.Add(Me.btnProperties)
        Me.Controls.Add(Me.btnRunHTMLReport)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.tabLog)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDataExecutionPlanLogDetails"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = " - Plan Log Details"
        Me.tabResults.ResumeLayout(False)
        Me.tabLog.ResumeLayout(False)
        Me.tabGeneral.ResumeLayout(False)
        Me.tabDetails.ResumeLayout(False)
        Me.tabDetails.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.XMLContextMenuStrip.ResumeLayout(False)
        Me.TextContextMenuStrip.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents tabGeneral As System.Windows.Forms.TabPage
    Friend WithEvents lblHR As System.Windows.Forms.Label
    Public WithEvents lblLogDetails As System.Windows.Forms.Label
    Public WithEvents cmdCopy As System.Windows.Forms.Button
    Public WithEvents cmdDown As System.Windows.Forms.Button
    Public WithEvents cmdUp As System.Windows.Forms.Button
    Public WithEvents imgLog As System.Windows.Forms.PictureBox
    Public WithEvents lblXML As System.Windows.Forms.Label
    Public WithEvents btnRunReport As System.Windows.Forms.Button
    Public WithEvents tabDetails As System.Windows.Forms.TabPage
    Public WithEvents lblDescription As System.Windows.Forms.Label
    Public WithEvents lblLogXML As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents lblLogInformation As System.Windows.Forms.Label
    Public WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Public WithEvents txtDescription As System.Windows.Forms.TextBox
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents txtLogLevel As System.Windows.Forms.TextBox
    Public WithEvents txtLocalIPAddress As System.Windows.Forms.TextBox
    Public WithEvents txtLocalComputer As System.Windows.Forms.TextBox
    Public WithEvents txtExecutedBy As System.Windows.Forms.TextBox
    Public WithEvents lblName As System.Windows.Forms.Label
    Public WithEvents lblLogID As System.Windows.Forms.Label
    Public WithEvents lblPlanID As System.Windows.Forms.Label
    Public WithEvents lblExecutedBy As System.Windows.Forms.Label
    Public WithEvents lblLocalComputer As System.Windows.Forms.Label
    Public WithEvents lblLocalIPAddress As System.Windows.Forms.Label
    Public WithEvents lblLevel As System.Windows.Forms.Label
    Public WithEvents lblDetails As System.Windows.Forms.Label
    Public WithEvents txtLogID As System.Windows.Forms.TextBox
    Public WithEvents txtName As System.Windows.Forms.TextBox
    Public WithEvents txtPlanID As System.Windows.Forms.TextBox
    Public WithEvents txtDetails As System.Windows.Forms.TextBox
    Friend WithEvents XMLContextMenuStrip As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents XMLSaveToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents XMLCopyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator16 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents XMLSelectAllToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator17 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents XMLPrintToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents XMLPreviewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents btnOpenPlan As System.Windows.Forms.Button
    Friend WithEvents ToolStripSeparator18 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents XMLCancelToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents lblExecutionStart As System.Windows.Forms.Label
    Public WithEvents txtExecutionStart As System.Windows.Forms.TextBox
    Public WithEvents lblExecutionFinish As System.Windows.Forms.Label
    Public WithEvents txtExecutionFinish As System.Windows.Forms.TextBox
    Public WithEvents txtElapsedTime As System.Windows.Forms.TextBox
    Public WithEvents lblElapsedTime As System.Windows.Forms.Label
    Public WithEvents lblNotes As System.Windows.Forms.Label
    Public WithEvents txtNotes As System.Windows.Forms.TextBox
    Friend WithEvents txtCommandText As MIROVAN.EnhControls.TextReport
    Public WithEvents lblCommandText As System.Windows.Forms.Label
    Public WithEvents btnClear As System.Windows.Forms.Button
    Friend WithEvents lblSnapshotsWarning As System.Windows.Forms.Label
    Public WithEvents lblMessage As System.Windows.Forms.Label
    Public WithEvents txtMessage As System.Windows.Forms.TextBox
    Public WithEvents btnRunHTMLReport As System.Windows.Forms.Button
    Friend WithEvents btnProperties As System.Windows.Forms.Button
    Public WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents lblResultsMessage As System.Windows.Forms.Label
    Public WithEvents btnOpenMessage As System.Windows.Forms.Button
    Public WithEvents btnOpenNotes As System.Windows.Forms.Button
    Friend WithEvents txtLogXML As ICSharpCode.XmlEditor.XmlEditorControl
    Friend WithEvents txtResultXML As ICSharpCode.XmlEditor.XmlEditorControl
    Private WithEvents XQueryOpenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TextContextMenuStrip As System.Windows.Forms.ContextMenuStrip
    Private WithEvents TextOpenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TextSaveToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TextCopyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TextSelectToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CancelToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents XMLOpenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents EncryptTextToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
