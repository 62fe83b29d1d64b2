Namespace ErrorReporting
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ErrorReportForm
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As Object
	Public _designerTag As Object
	Public WithEvents cmdPrint As System.Windows.Forms.Button
	Public WithEvents cmdSendErrorReport As System.Windows.Forms.Button
	Public WithEvents cmdErrorLog As System.Windows.Forms.Button
	Public WithEvents cmdClose As System.Windows.Forms.Button
	Public WithEvents cmdCopy As System.Windows.Forms.Button
	Public WithEvents cmdHelp As System.Windows.Forms.Button
	Public WithEvents ErrorDetails As System.Windows.Forms.TextBox
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	Public WithEvents lblSendReportMessage As System.Windows.Forms.Label
	Public WithEvents lblMessage As System.Windows.Forms.Label
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ErrorReportForm))
		Me.components = New System.ComponentModel.Container()
		Me._designerTag = New System.Windows.Forms.ToolTip(components)
		Me.cmdPrint = New System.Windows.Forms.Button
		Me.cmdSendErrorReport = New System.Windows.Forms.Button
		Me.cmdErrorLog = New System.Windows.Forms.Button
		Me.cmdClose = New System.Windows.Forms.Button
		Me.cmdCopy = New System.Windows.Forms.Button
		Me.cmdHelp = New System.Windows.Forms.Button
		Me.ErrorDetails = New System.Windows.Forms.TextBox
		Me.lblSendReportMessage = New System.Windows.Forms.Label
		Me.lblMessage = New System.Windows.Forms.Label
		Me.SuspendLayout()
		Me._designerTag.Active = True
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.Text = "RemitWiz Error on %PC%"
		Me.ClientSize = New System.Drawing.Size(420, 495)
		Me.Location = New System.Drawing.Point(3, 22)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.ShowInTaskbar = False
		Me.ControlBox = True
		Me.Enabled = True
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.HelpButton = False
		Me.WindowState = System.Windows.Forms.FormWindowState.Normal
		Me.ImeMode = System.Windows.Forms.ImeMode.NoControl
		Me.Name = "ErrorReportForm"
		Me.cmdPrint.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.cmdPrint.Text = "&Print"
		Me.cmdPrint.Size = New System.Drawing.Size(85, 33)
		Me.cmdPrint.Location = New System.Drawing.Point(80, 384)
		Me.cmdPrint.TabIndex = 7
		Me.cmdPrint.BackColor = System.Drawing.SystemColors.Control
		Me.cmdPrint.CausesValidation = True
		Me.cmdPrint.Enabled = True
		Me.cmdPrint.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdPrint.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdPrint.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdPrint.TabStop = True
		Me.cmdPrint.Name = "cmdPrint"
		Me.cmdSendErrorReport.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.cmdSendErrorReport.Text = "Send &Report"
		Me.cmdSendErrorReport.Size = New System.Drawing.Size(85, 33)
		Me.cmdSendErrorReport.Location = New System.Drawing.Point(283, 384)
		Me.cmdSendErrorReport.TabIndex = 2
		Me.cmdSendErrorReport.BackColor = System.Drawing.SystemColors.Control
		Me.cmdSendErrorReport.CausesValidation = True
		Me.cmdSendErrorReport.Enabled = True
		Me.cmdSendErrorReport.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdSendErrorReport.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdSendErrorReport.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdSendErrorReport.TabStop = True
		Me.cmdSendErrorReport.Name = "cmdSendErrorReport"
		Me.cmdErrorLog.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.cmdErrorLog.Text = "View &Log"
		Me.cmdErrorLog.Size = New System.Drawing.Size(85, 33)
		Me.cmdErrorLog.Location = New System.Drawing.Point(374, 384)
		Me.cmdErrorLog.TabIndex = 6
		Me.cmdErrorLog.BackColor = System.Drawing.SystemColors.Control
		Me.cmdErrorLog.CausesValidation = True
		Me.cmdErrorLog.Enabled = True
		Me.cmdErrorLog.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdErrorLog.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdErrorLog.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdErrorLog.TabStop = True
		Me.cmdErrorLog.Name = "cmdErrorLog"
		Me.cmdClose.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.cmdClose.Text = "&Close"
		Me.cmdClose.Size = New System.Drawing.Size(85, 33)
		Me.cmdClose.Location = New System.Drawing.Point(8, 384)
		Me.cmdClose.TabIndex = 4
		Me.cmdClose.BackColor = System.Drawing.SystemColors.Control
		Me.cmdClose.CausesValidation = True
		Me.cmdClose.Enabled = True
		Me.cmdClose.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdClose.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdClose.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdClose.TabStop = True
		Me.cmdClose.Name = "cmdClose"
		Me.cmdCopy.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.cmdCopy.Text = "&Copy"
		Me.cmdCopy.Size = New System.Drawing.Size(85, 33)
		Me.cmdCopy.Location = New System.Drawing.Point(182, 384)
		Me.cmdCopy.TabIndex = 5
		Me.cmdCopy.BackColor = System.Drawing.SystemColors.Control
		Me.cmdCopy.CausesValidation = True
		Me.cmdCopy.Enabled = True
		Me.cmdCopy.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdCopy.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdCopy.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdCopy.TabStop = True
		Me.cmdCopy.Name = "cmdCopy"
		Me.cmdHelp.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.cmdHelp.Text = "&Help"
		Me.cmdHelp.Size = New System.Drawing.Size(65, 33)
		Me.cmdHelp.Location = New System.Drawing.Point(342, 454)
		Me.cmdHelp.TabIndex = 3
		Me.cmdHelp.BackColor = System.Drawing.SystemColors.Control
		Me.cmdHelp.CausesValidation = True
		Me.cmdHelp.Enabled = True
		Me.cmdHelp.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdHelp.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdHelp.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdHelp.TabStop = True
		Me.cmdHelp.Name = "cmdHelp"
		Me.ErrorDetails.AutoSize = False
		Me.ErrorDetails.AcceptsReturn = True
		Me.ErrorDetails.BackColor = System.Drawing.SystemColors.Window
		Me.ErrorDetails.ForeColor = System.Drawing.SystemColors.WindowText
		Me.ErrorDetails.Size = New System.Drawing.Size(409, 247)
		Me.ErrorDetails.Location = New System.Drawing.Point(8, 128)
		Me.ErrorDetails.TabIndex = 0
		Me.ErrorDetails.CausesValidation = True
		Me.ErrorDetails.Enabled = True
		Me.ErrorDetails.ReadOnly = False
		Me.ErrorDetails.HideSelection = True
		Me.ErrorDetails.Maxlength = 0
		Me.ErrorDetails.MultiLine = True
		Me.ErrorDetails.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.ErrorDetails.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
		Me.ErrorDetails.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ErrorDetails.ScrollBars = System.Windows.Forms.ScrollBars.Both
		Me.ErrorDetails.TabStop = True
		Me.ErrorDetails.Visible = True
		Me.ErrorDetails.WordWrap = False
		Me.ErrorDetails.Name = "ErrorDetails"
		Me.lblSendReportMessage.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.lblSendReportMessage.Text = "Please Wait, Sending report ..."
		Me.lblSendReportMessage.Font = New System.Drawing.Font("Arial", 18!, System.Drawing.FontStyle.Regular Or System.Drawing.FontStyle.Italic Or System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblSendReportMessage.ForeColor = System.Drawing.Color.Red
		Me.lblSendReportMessage.Size = New System.Drawing.Size(388, 31)
		Me.lblSendReportMessage.Location = New System.Drawing.Point(8, 392)
		Me.lblSendReportMessage.TabIndex = 8
		Me.lblSendReportMessage.BackColor = System.Drawing.Color.Transparent
		Me.lblSendReportMessage.Enabled = True
		Me.lblSendReportMessage.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblSendReportMessage.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblSendReportMessage.UseMnemonic = True
		Me.lblSendReportMessage.Visible = True
		Me.lblSendReportMessage.AutoSize = False
		Me.lblSendReportMessage.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lblSendReportMessage.Name = "lblSendReportMessage"
		Me.lblMessage.TextAlign = System.Drawing.ContentAlignment.TopLeft
		Me.lblMessage.Text = "Label1"
		Me.lblMessage.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular Or System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblMessage.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblMessage.Size = New System.Drawing.Size(353, 127)
		Me.lblMessage.Location = New System.Drawing.Point(64, 0)
		Me.lblMessage.TabIndex = 1
		Me.lblMessage.BackColor = System.Drawing.Color.Transparent
		Me.lblMessage.Enabled = True
		Me.lblMessage.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblMessage.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblMessage.UseMnemonic = True
		Me.lblMessage.Visible = True
		Me.lblMessage.AutoSize = False
		Me.lblMessage.BorderStyle = System.Windows.Forms.BorderStyle.None
		Me.lblMessage.Name = "lblMessage"
		Me.Controls.Add(cmdPrint)
		Me.Controls.Add(cmdSendErrorReport)
		Me.Controls.Add(cmdErrorLog)
		Me.Controls.Add(cmdClose)
		Me.Controls.Add(cmdCopy)
		Me.Controls.Add(cmdHelp)
		Me.Controls.Add(ErrorDetails)
		Me.Controls.Add(lblSendReportMessage)
		Me.Controls.Add(lblMessage)
		Me.ResumeLayout(False)
	End Sub
#End Region 
End Class
End Namespace
