Namespace DataReportDesigner
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ReportBuildLogDetailsForm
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

    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents cmdOK As System.Windows.Forms.Button
    Public WithEvents cmdCancel As System.Windows.Forms.Button
    Public WithEvents lblDateStamp As System.Windows.Forms.Label
    Public WithEvents lblGUID As System.Windows.Forms.Label
    Public WithEvents lblDetails As System.Windows.Forms.Label
    Public WithEvents lblNumber As System.Windows.Forms.Label
    Public WithEvents lblName As System.Windows.Forms.Label
    Public WithEvents _Line1_15 As Microsoft.VisualBasic.PowerPacks.LineShape
    Public WithEvents _Line1_14 As Microsoft.VisualBasic.PowerPacks.LineShape
    Public WithEvents lblLog As System.Windows.Forms.Label
    Public WithEvents txtDateStamp As System.Windows.Forms.TextBox
    Public WithEvents txtGUID As System.Windows.Forms.TextBox
    Public WithEvents cmdCopy As System.Windows.Forms.Button
    Public WithEvents cmdDown As System.Windows.Forms.Button
    Public WithEvents cmdUp As System.Windows.Forms.Button
    Public WithEvents txtNumber As System.Windows.Forms.TextBox
    Public WithEvents txtDetails As System.Windows.Forms.TextBox
    Public WithEvents txtName As System.Windows.Forms.TextBox
    Public WithEvents picIcon As System.Windows.Forms.PictureBox
    Public WithEvents _tabDetails_TabPage0 As System.Windows.Forms.TabPage
    Public WithEvents tabDetails As System.Windows.Forms.TabControl
    Public WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Public WithEvents UserControlFastCode11 As UserControlFastCode1
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ReportBuildLogDetailsForm))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.UserControlFastCode11 = New UserControlFastCode1()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.lblDateStamp = New System.Windows.Forms.Label()
        Me.lblGUID = New System.Windows.Forms.Label()
        Me.lblDetails = New System.Windows.Forms.Label()
        Me.lblNumber = New System.Windows.Forms.Label()
        Me.lblName = New System.Windows.Forms.Label()
        Me._Line1_15 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me._Line1_14 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.lblLog = New System.Windows.Forms.Label()
        Me.txtDateStamp = New System.Windows.Forms.TextBox()
        Me.txtGUID = New System.Windows.Forms.TextBox()
        Me.cmdCopy = New System.Windows.Forms.Button()
        Me.cmdDown = New System.Windows.Forms.Button()
        Me.cmdUp = New System.Windows.Forms.Button()
        Me.txtNumber = New System.Windows.Forms.TextBox()
        Me.txtDetails = New System.Windows.Forms.TextBox()
        Me.txtName = New System.Windows.Forms.TextBox()
        Me.picIcon = New System.Windows.Forms.PictureBox()
        Me._tabDetails_TabPage0 = New System.Windows.Forms.TabPage()
        Me.tabDetails = New System.Windows.Forms.TabControl()
        Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.lblStatus = New System.Windows.Forms.Label()
        Me.txtStatus = New System.Windows.Forms.TextBox()
        Me._tabDetails_TabPage0.SuspendLayout()
        Me.tabDetails.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdOK
        '
        Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOK.Location = New System.Drawing.Point(292, 319)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdOK.Size = New System.Drawing.Size(81, 33)
        Me.cmdOK.TabIndex = 12
        Me.cmdOK.Text = "OK"
        Me.cmdOK.UseVisualStyleBackColor = False
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancel.Location = New System.Drawing.Point(375, 319)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancel.Size = New System.Drawing.Size(81, 33)
        Me.cmdCancel.TabIndex = 10
        Me.cmdCancel.Text = "Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = False
        '
        'lblDateStamp
        '
        Me.lblDateStamp.BackColor = System.Drawing.SystemColors.Control
        Me.lblDateStamp.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDateStamp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDateStamp.Location = New System.Drawing.Point(16, 8)
        Me.lblDateStamp.Name = "lblDateStamp"
        Me.lblDateStamp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDateStamp.Size = New System.Drawing.Size(152, 18)
        Me.lblDateStamp.TabIndex = 31
        Me.lblDateStamp.Text = "Start Time &Stamp:"
        Me.lblDateStamp.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblGUID
        '
        Me.lblGUID.BackColor = System.Drawing.SystemColors.Control
        Me.lblGUID.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblGUID.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblGUID.Location = New System.Drawing.Point(16, 56)
        Me.lblGUID.Name = "lblGUID"
        Me.lblGUID.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblGUID.Size = New System.Drawing.Size(152, 18)
        Me.lblGUID.TabIndex = 30
        Me.lblGUID.Text = "GUID:"
        Me.lblGUID.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblDetails
        '
        Me.lblDetails.BackColor = System.Drawing.SystemColors.Control
        Me.lblDetails.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDetails.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDetails.Location = New System.Drawing.Point(16, 235)
        Me.lblDetails.Name = "lblDetails"
        Me.lblDetails.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDetails.Size = New System.Drawing.Size(152, 18)
        Me.lblDetails.TabIndex = 2
        Me.lblDetails.Text = "&Details:"
        Me.lblDetails.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblNumber
        '
        Me.lblNumber.BackColor = System.Drawing.SystemColors.Control
        Me.lblNumber.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblNumber.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNumber.Location = New System.Drawing.Point(16, 104)
        Me.lblNumber.Name = "lblNumber"
        Me.lblNumber.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblNumber.Size = New System.Drawing.Size(152, 18)
        Me.lblNumber.TabIndex = 3
        Me.lblNumber.Text = "&Tag Number:"
        Me.lblNumber.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblName
        '
        Me.lblName.BackColor = System.Drawing.SystemColors.Control
        Me.lblName.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblName.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblName.Location = New System.Drawing.Point(16, 80)
        Me.lblName.Name = "lblName"
        Me.lblName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblName.Size = New System.Drawing.Size(152, 18)
        Me.lblName.TabIndex = 0
        Me.lblName.Text = "Report &Name:"
        Me.lblName.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        '_Line1_15
        '
        Me._Line1_15.Name = "_Line1_15"
        Me._Line1_15.X1 = 16
        Me._Line1_15.X2 = 445
        Me._Line1_15.Y1 = 312
        Me._Line1_15.Y2 = 312
        '
        '_Line1_14
        '
        Me._Line1_14.Name = "_Line1_14"
        Me._Line1_14.X1 = 16
        Me._Line1_14.X2 = 445
        Me._Line1_14.Y1 = 311
        Me._Line1_14.Y2 = 311
        '
        'lblLog
        '
        Me.lblLog.BackColor = System.Drawing.SystemColors.Control
        Me.lblLog.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblLog.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLog.Location = New System.Drawing.Point(16, 32)
        Me.lblLog.Name = "lblLog"
        Me.lblLog.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLog.Size = New System.Drawing.Size(152, 18)
        Me.lblLog.TabIndex = 1
        Me.lblLog.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtDateStamp
        '
        Me.txtDateStamp.AcceptsReturn = True
        Me.txtDateStamp.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.txtDateStamp.BackColor = System.Drawing.SystemColors.Window
        Me.txtDateStamp.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDateStamp.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDateStamp.Location = New System.Drawing.Point(176, 8)
        Me.txtDateStamp.MaxLength = 0
        Me.txtDateStamp.Name = "txtDateStamp"
        Me.txtDateStamp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDateStamp.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtDateStamp.Size = New System.Drawing.Size(265, 20)
        Me.txtDateStamp.TabIndex = 5
        '
        'txtGUID
        '
        Me.txtGUID.AcceptsReturn = True
        Me.txtGUID.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.txtGUID.BackColor = System.Drawing.SystemColors.Window
        Me.txtGUID.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtGUID.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtGUID.Location = New System.Drawing.Point(176, 56)
        Me.txtGUID.MaxLength = 0
        Me.txtGUID.Name = "txtGUID"
        Me.txtGUID.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtGUID.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtGUID.Size = New System.Drawing.Size(265, 20)
        Me.txtGUID.TabIndex = 4
        '
        'cmdCopy
        '
        Me.cmdCopy.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCopy.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCopy.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCopy.Location = New System.Drawing.Point(16, 319)
        Me.cmdCopy.Name = "cmdCopy"
        Me.cmdCopy.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCopy.Size = New System.Drawing.Size(81, 33)
        Me.cmdCopy.TabIndex = 11
        Me.cmdCopy.Text = "Copy"
        Me.cmdCopy.UseVisualStyleBackColor = False
        '
        'cmdDown
        '
        Me.cmdDown.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDown.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdDown.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDown.Location = New System.Drawing.Point(96, 319)
        Me.cmdDown.Name = "cmdDown"
        Me.cmdDown.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdDown.Size = New System.Drawing.Size(81, 33)
        Me.cmdDown.TabIndex = 14
        Me.cmdDown.Text = "Down"
        Me.cmdDown.UseVisualStyleBackColor = False
        '
        'cmdUp
        '
        Me.cmdUp.BackColor = System.Drawing.SystemColors.Control
        Me.cmdUp.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdUp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdUp.Location = New System.Drawing.Point(176, 319)
        Me.cmdUp.Name = "cmdUp"
        Me.cmdUp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdUp.Size = New System.Drawing.Size(81, 33)
        Me.cmdUp.TabIndex = 13
        Me.cmdUp.Text = "Up"
        Me.cmdUp.UseVisualStyleBackColor = False
        '
        'txtNumber
        '
        Me.txtNumber.AcceptsReturn = True
        Me.txtNumber.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.txtNumber.BackColor = System.Drawing.SystemColors.Window
        Me.txtNumber.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtNumber.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtNumber.Location = New System.Drawing.Point(176, 104)
        Me.txtNumber.MaxLength = 0
        Me.txtNumber.Name = "txtNumber"
        Me.txtNumber.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtNumber.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtNumber.Size = New System.Drawing.Size(265, 20)
        Me.txtNumber.TabIndex = 1
        '
        'txtDetails
        '
        Me.txtDetails.AcceptsReturn = True
        Me.txtDetails.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.txtDetails.BackColor = System.Drawing.SystemColors.Window
        Me.txtDetails.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDetails.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDetails.Location = New System.Drawing.Point(176, 229)
        Me.txtDetails.Multiline = True
        Me.txtDetails.Name = "txtDetails"
        Me.txtDetails.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDetails.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtDetails.Size = New System.Drawing.Size(265, 72)
        Me.txtDetails.TabIndex = 3
        '
        'txtName
        '
        Me.txtName.AcceptsReturn = True
        Me.txtName.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.txtName.BackColor = System.Drawing.SystemColors.Window
        Me.txtName.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtName.Location = New System.Drawing.Point(176, 80)
        Me.txtName.MaxLength = 0
        Me.txtName.Name = "txtName"
        Me.txtName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtName.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtName.Size = New System.Drawing.Size(265, 20)
        Me.txtName.TabIndex = 0
        '
        'picIcon
        '
        Me.picIcon.BackColor = System.Drawing.SystemColors.Control
        Me.picIcon.Cursor = System.Windows.Forms.Cursors.Default
        Me.picIcon.Image = CType(resources.GetObject("picIcon.Image"), System.Drawing.Image)
        Me.picIcon.Location = New System.Drawing.Point(16, 8)
        Me.picIcon.Name = "picIcon"
        Me.picIcon.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picIcon.Size = New System.Drawing.Size(40, 28)
        Me.picIcon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picIcon.TabIndex = 32
        Me.picIcon.TabStop = False
        '
        '_tabDetails_TabPage0
        '
        Me._tabDetails_TabPage0.BackColor = System.Drawing.SystemColors.Control
        Me._tabDetails_TabPage0.Controls.Add(Me.txtStatus)
        Me._tabDetails_TabPage0.Controls.Add(Me.lblStatus)
        Me._tabDetails_TabPage0.Controls.Add(Me.cmdOK)
        Me._tabDetails_TabPage0.Controls.Add(Me.cmdCancel)
        Me._tabDetails_TabPage0.Controls.Add(Me.lblDateStamp)
        Me._tabDetails_TabPage0.Controls.Add(Me.lblGUID)
        Me._tabDetails_TabPage0.Controls.Add(Me.lblDetails)
        Me._tabDetails_TabPage0.Controls.Add(Me.lblNumber)
        Me._tabDetails_TabPage0.Controls.Add(Me.lblName)
        Me._tabDetails_TabPage0.Controls.Add(Me.lblLog)
        Me._tabDetails_TabPage0.Controls.Add(Me.txtDateStamp)
        Me._tabDetails_TabPage0.Controls.Add(Me.txtGUID)
        Me._tabDetails_TabPage0.Controls.Add(Me.cmdCopy)
        Me._tabDetails_TabPage0.Controls.Add(Me.cmdDown)
        Me._tabDetails_TabPage0.Controls.Add(Me.cmdUp)
        Me._tabDetails_TabPage0.Controls.Add(Me.txtNumber)
        Me._tabDetails_TabPage0.Controls.Add(Me.txtDetails)
        Me._tabDetails_TabPage0.Controls.Add(Me.txtName)
        Me._tabDetails_TabPage0.Controls.Add(Me.picIcon)
        Me._tabDetails_TabPage0.Controls.Add(Me.UserControlFastCode11)
        '
        'UserControlFastCode11
        '
        Me.UserControlFastCode11.Location = New System.Drawing.Point(16, 352)
        Me.UserControlFastCode11.Name = "UserControlFastCode11"
        Me.UserControlFastCode11.Size = New System.Drawing.Size(440, 64)
        Me._tabDetails_TabPage0.Location = New System.Drawing.Point(4, 22)
        Me._tabDetails_TabPage0.Name = "_tabDetails_TabPage0"
        Me._tabDetails_TabPage0.Padding = New System.Windows.Forms.Padding(3)
        Me._tabDetails_TabPage0.Size = New System.Drawing.Size(471, 424)
        Me._tabDetails_TabPage0.TabIndex = 0
        Me._tabDetails_TabPage0.Text = "Info"
        '
        'tabDetails
        '
        Me.tabDetails.Controls.Add(Me._tabDetails_TabPage0)
        Me.tabDetails.Location = New System.Drawing.Point(0, 0)
        Me.tabDetails.Name = "tabDetails"
        Me.tabDetails.SelectedIndex = 0
        Me.tabDetails.Size = New System.Drawing.Size(479, 450)
        Me.tabDetails.TabIndex = 0
        '
        'ShapeContainer1
        '
        Me.ShapeContainer1.Location = New System.Drawing.Point(0, 0)
        Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me._Line1_15, Me._Line1_14})
        Me.ShapeContainer1.Size = New System.Drawing.Size(483, 454)
        Me.ShapeContainer1.TabIndex = 6
        Me.ShapeContainer1.TabStop = False
        '
        'lblStatus
        '
        Me.lblStatus.BackColor = System.Drawing.SystemColors.Control
        Me.lblStatus.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblStatus.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblStatus.Location = New System.Drawing.Point(16, 128)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblStatus.Size = New System.Drawing.Size(152, 18)
        Me.lblStatus.TabIndex = 36
        Me.lblStatus.Text = "Status:"
        Me.lblStatus.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtStatus
        '
        Me.txtStatus.AcceptsReturn = True
        Me.txtStatus.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.txtStatus.BackColor = System.Drawing.SystemColors.Window
        Me.txtStatus.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtStatus.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtStatus.Location = New System.Drawing.Point(176, 128)
        Me.txtStatus.MaxLength = 0
        Me.txtStatus.Name = "txtStatus"
        Me.txtStatus.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtStatus.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtStatus.Size = New System.Drawing.Size(265, 20)
        Me.txtStatus.TabIndex = 37
        '
        'ReportBuildLogDetailsForm
        '
        Me.ClientSize = New System.Drawing.Size(483, 454)
        Me.Controls.Add(Me.tabDetails)
        Me.Controls.Add(Me.ShapeContainer1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(187, 184)
        Me.Name = "ReportBuildLogDetailsForm"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Log Item Details"
        Me._tabDetails_TabPage0.ResumeLayout(False)
        Me._tabDetails_TabPage0.PerformLayout()
        Me.tabDetails.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents lblStatus As System.Windows.Forms.Label
    Public WithEvents txtStatus As System.Windows.Forms.TextBox
End Class
End Namespace
