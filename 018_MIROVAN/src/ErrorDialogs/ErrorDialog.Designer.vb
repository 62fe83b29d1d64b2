Namespace ErrorDialogs
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ErrorDialog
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
	Public WithEvents cmdHelp As System.Windows.Forms.Button
	Public WithEvents cmdExpand As System.Windows.Forms.Button
	Public WithEvents cmdErrorLog As System.Windows.Forms.Button
	Public WithEvents txtErrorDetails As System.Windows.Forms.TextBox
	Public WithEvents _cmdResponse_4 As System.Windows.Forms.Button
	Public WithEvents _cmdResponse_5 As System.Windows.Forms.Button
	Public WithEvents _cmdResponse_3 As System.Windows.Forms.Button
	Public WithEvents lblMessage As System.Windows.Forms.Label
	Public WithEvents Image1 As System.Windows.Forms.PictureBox
	Public WithEvents lblContact As System.Windows.Forms.Label
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ErrorDialog))
		Me.components = New System.ComponentModel.Container()
		Me._designerTag = New System.Windows.Forms.ToolTip(components)
		Me.cmdHelp = New System.Windows.Forms.Button
		Me.cmdExpand = New System.Windows.Forms.Button
		Me.cmdErrorLog = New System.Windows.Forms.Button
		Me.txtErrorDetails = New System.Windows.Forms.TextBox
		Me._cmdResponse_4 = New System.Windows.Forms.Button
		Me._cmdResponse_5 = New System.Windows.Forms.Button
		Me._cmdResponse_3 = New System.Windows.Forms.Button
		Me.lblMessage = New System.Windows.Forms.Label
		Me.Image1 = New System.Windows.Forms.PictureBox
		Me.lblContact = New System.Windows.Forms.Label
		Me.SuspendLayout()
		Me._designerTag.Active = True
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ControlBox = True
		Me.Enabled = True
		Me.KeyPreview = False
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.HelpButton = False
		Me.WindowState = System.Windows.Forms.FormWindowState.Normal
		Me.Name = "ErrorDialog"
		Me.ClientSize = New System.Drawing.Size(450, 165)
		Me.cmdHelp.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.cmdHelp.Text = "&Help"
		Me.cmdHelp.Size = New System.Drawing.Size(85, 25)
		Me.cmdHelp.Location = New System.Drawing.Point(224, 104)
		Me.cmdHelp.TabIndex = 6
		Me.cmdHelp.BackColor = System.Drawing.SystemColors.Control
		Me.cmdHelp.CausesValidation = True
		Me.cmdHelp.Enabled = True
		Me.cmdHelp.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdHelp.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdHelp.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdHelp.TabStop = True
		Me.cmdHelp.Name = "cmdHelp"
		Me.cmdExpand.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.cmdExpand.Text = "&Details >>"
		Me.cmdExpand.Size = New System.Drawing.Size(85, 25)
		Me.cmdExpand.Location = New System.Drawing.Point(360, 104)
		Me.cmdExpand.TabIndex = 2
		Me.cmdExpand.BackColor = System.Drawing.SystemColors.Control
		Me.cmdExpand.CausesValidation = True
		Me.cmdExpand.Enabled = True
		Me.cmdExpand.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdExpand.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdExpand.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdExpand.TabStop = True
		Me.cmdExpand.Name = "cmdExpand"
		Me.cmdErrorLog.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.cmdErrorLog.Text = "View &Log"
		Me.cmdErrorLog.Size = New System.Drawing.Size(85, 25)
		Me.cmdErrorLog.Location = New System.Drawing.Point(360, 133)
		Me.cmdErrorLog.TabIndex = 5
		Me.cmdErrorLog.BackColor = System.Drawing.SystemColors.Control
		Me.cmdErrorLog.CausesValidation = True
		Me.cmdErrorLog.Enabled = True
		Me.cmdErrorLog.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdErrorLog.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdErrorLog.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdErrorLog.TabStop = True
		Me.cmdErrorLog.Name = "cmdErrorLog"
		Me.txtErrorDetails.AutoSize = False
		Me.txtErrorDetails.AcceptsReturn = True
		Me.txtErrorDetails.BackColor = System.Drawing.SystemColors.Window
		Me.txtErrorDetails.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtErrorDetails.Size = New System.Drawing.Size(337, 141)
		Me.txtErrorDetails.Location = New System.Drawing.Point(0, 160)
		Me.txtErrorDetails.TabIndex = 8
		Me.txtErrorDetails.CausesValidation = True
		Me.txtErrorDetails.Enabled = True
		Me.txtErrorDetails.ReadOnly = False
		Me.txtErrorDetails.HideSelection = True
		Me.txtErrorDetails.Maxlength = 0
		Me.txtErrorDetails.MultiLine = True
		Me.txtErrorDetails.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtErrorDetails.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
		Me.txtErrorDetails.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtErrorDetails.ScrollBars = System.Windows.Forms.ScrollBars.Both
		Me.txtErrorDetails.TabStop = True
		Me.txtErrorDetails.Visible = True
		Me.txtErrorDetails.WordWrap = False
		Me.txtErrorDetails.Name = "txtErrorDetails"
		Me._cmdResponse_4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me._cmdResponse_4.Text = "&Retry"
		Me._cmdResponse_4.Size = New System.Drawing.Size(85, 25)
		Me._cmdResponse_4.Location = New System.Drawing.Point(-1, 104)
		Me._cmdResponse_4.TabIndex = 0
		Me._cmdResponse_4.BackColor = System.Drawing.SystemColors.Control
		Me._cmdResponse_4.CausesValidation = True
		Me._cmdResponse_4.Enabled = True
		Me._cmdResponse_4.ForeColor = System.Drawing.SystemColors.ControlText
		Me._cmdResponse_4.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdResponse_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdResponse_4.TabStop = True
		Me._cmdResponse_4.Name = "_cmdResponse_4"
		Me._cmdResponse_5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me._cmdResponse_5.Text = "&Copy"
		Me._cmdResponse_5.Size = New System.Drawing.Size(85, 25)
		Me._cmdResponse_5.Location = New System.Drawing.Point(88, 104)
		Me._cmdResponse_5.TabIndex = 4
		Me._cmdResponse_5.BackColor = System.Drawing.SystemColors.Control
		Me._cmdResponse_5.CausesValidation = True
		Me._cmdResponse_5.Enabled = True
		Me._cmdResponse_5.ForeColor = System.Drawing.SystemColors.ControlText
		Me._cmdResponse_5.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdResponse_5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdResponse_5.TabStop = True
		Me._cmdResponse_5.Name = "_cmdResponse_5"
		Me._cmdResponse_3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me._cmdResponse_3.Text = "&Close"
		Me._cmdResponse_3.Size = New System.Drawing.Size(85, 25)
		Me._cmdResponse_3.Location = New System.Drawing.Point(177, 81)
		Me._cmdResponse_3.TabIndex = 3
		Me._cmdResponse_3.BackColor = System.Drawing.SystemColors.Control
		Me._cmdResponse_3.CausesValidation = True
		Me._cmdResponse_3.Enabled = True
		Me._cmdResponse_3.ForeColor = System.Drawing.SystemColors.ControlText
		Me._cmdResponse_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdResponse_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdResponse_3.TabStop = True
		Me._cmdResponse_3.Name = "_cmdResponse_3"
		Me.lblMessage.BackColor = System.Drawing.Color.Transparent
		Me.lblMessage.Enabled = True
		Me.lblMessage.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblMessage.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblMessage.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblMessage.UseMnemonic = True
		Me.lblMessage.Visible = True
		Me.lblMessage.BorderStyle = System.Windows.Forms.BorderStyle.None
		Me.lblMessage.Text = "Unable to find calculator.dll. Please ensure the file is in the application dire" & _
	"ctory or system32 folder."
		Me.lblMessage.Font = New System.Drawing.Font("MS Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblMessage.Size = New System.Drawing.Size(257, 79)
		Me.lblMessage.Location = New System.Drawing.Point(67, 8)
		Me.lblMessage.TabIndex = 1
		Me.lblMessage.AutoSize = False
		Me.lblMessage.Name = "lblMessage"
		Me.Image1.Size = New System.Drawing.Size(32, 32)
		Me.Image1.Location = New System.Drawing.Point(6, 8)
		Me.Image1.Image = CType(resources.GetObject("Image1.Image"), System.Drawing.Image)
		Me.Image1.Enabled = True
		Me.Image1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Image1.Visible = True
		Me.Image1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
		Me.Image1.Name = "Image1"
		Me.lblContact.Text = "lblContact"
		Me.lblContact.Size = New System.Drawing.Size(65, 17)
		Me.lblContact.Location = New System.Drawing.Point(368, 5)
		Me.lblContact.TabIndex = 7
		Me.lblContact.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.lblContact.BackColor = System.Drawing.SystemColors.Control
		Me.lblContact.Enabled = True
		Me.lblContact.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblContact.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblContact.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblContact.UseMnemonic = True
		Me.lblContact.Visible = True
		Me.lblContact.AutoSize = False
		Me.lblContact.BorderStyle = System.Windows.Forms.BorderStyle.None
		Me.lblContact.Name = "lblContact"
		Me.Controls.Add(cmdHelp)
		Me.Controls.Add(cmdExpand)
		Me.Controls.Add(cmdErrorLog)
		Me.Controls.Add(txtErrorDetails)
		Me.Controls.Add(_cmdResponse_4)
		Me.Controls.Add(_cmdResponse_5)
		Me.Controls.Add(_cmdResponse_3)
		Me.Controls.Add(lblMessage)
		Me.Controls.Add(Image1)
		Me.Controls.Add(lblContact)
		Me.ResumeLayout(False)
	End Sub
	Public WithEvents cmdDebug As System.Windows.Forms.Button
#End Region 
End Class
End Namespace
