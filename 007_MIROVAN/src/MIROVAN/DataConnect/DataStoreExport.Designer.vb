Namespace MIROVAN.DataConnect
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<Global.System.ComponentModel.LicenseProvider(GetType(LicensingModel.DataStoreLicenseProvider))> _
Partial Class DataStoreExport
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DataStoreExport))
        Me.Wizard1 = New MIROVAN.EnhControls.Wizard
        Me.Step2 = New System.Windows.Forms.Panel
        Me.Step3 = New System.Windows.Forms.Panel
        Me.pnlOKCancel = New System.Windows.Forms.Panel
        Me.btnHelp = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnFinish = New System.Windows.Forms.Button
        Me.btnNext = New System.Windows.Forms.Button
        Me.btnPrevious = New System.Windows.Forms.Button
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.btnBrowseFile = New System.Windows.Forms.Button
        Me.lblDataURI = New System.Windows.Forms.Label
        Me.DataUriTextBox = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.SmallIcons = New System.Windows.Forms.ImageList(Me.components)
        Me.lblHR = New System.Windows.Forms.Label
        Me.picHorBanner = New System.Windows.Forms.Panel
        Me.picLogo = New System.Windows.Forms.PictureBox
        Me.lblWelcome = New System.Windows.Forms.Label
        Me.lblWizardTitle = New System.Windows.Forms.Label
        Me.pnlWizard = New System.Windows.Forms.Panel
        Me.lblStep1 = New System.Windows.Forms.Label
        Me.lblStep3 = New System.Windows.Forms.Label
        Me.lblConfirm = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Step1 = New System.Windows.Forms.Panel
        Me.Label4 = New System.Windows.Forms.Label
        Me.lblSelection = New System.Windows.Forms.Label
        Me.lsvItems = New MIROVAN.EnhControls.EnhListView
        Me.lblStep2 = New System.Windows.Forms.Label
        Me.chkSelectAll = New System.Windows.Forms.CheckBox
        Me.btnURIProperties = New System.Windows.Forms.Button
        Me.pnlSummary = New System.Windows.Forms.Panel
        Me.txtSummary = New System.Windows.Forms.TextBox
        Me.ListContextMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ListContextMenuSelectAll = New System.Windows.Forms.ToolStripMenuItem
        Me.ListContextMenuClear = New System.Windows.Forms.ToolStripMenuItem
        Me.toolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator
        Me.ListContextMenuRefresh = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator34 = New System.Windows.Forms.ToolStripSeparator
        Me.CancelToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.TableLayoutPanel1.SuspendLayout()
        Me.pnlWizard.SuspendLayout()
        Me.Step1.SuspendLayout()
        Me.pnlSummary.SuspendLayout()
        Me.ListContextMenu.SuspendLayout()
        Me.SuspendLayout()
        '
        'Wizard1
        '
        Me.Wizard1.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Wizard1.ClipForm = True
        Me.Wizard1.Finished = False
        Me.Wizard1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Wizard1.ParentForm = Nothing
        Me.Wizard1.ShowFinish = True
        '
        'Step2
        '
        Me.Step2.Dock = System.Windows.Forms.DockStyle.Left
        Me.Step2.Location = New System.Drawing.Point(0, 0)
        Me.Step2.Name = "Step2"
        Me.Step2.Size = New System.Drawing.Size(100, 200)
        Me.Step2.TabIndex = 0
        '
        'Step3
        '
        Me.Step3.Dock = System.Windows.Forms.DockStyle.Left
        Me.Step3.Location = New System.Drawing.Point(0, 0)
        Me.Step3.Name = "Step3"
        Me.Step3.Size = New System.Drawing.Size(100, 200)
        Me.Step3.TabIndex = 0
        '
        'pnlOKCancel
        '
        Me.pnlOKCancel.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlOKCancel.Location = New System.Drawing.Point(0, 0)
        Me.pnlOKCancel.Name = "pnlOKCancel"
        Me.pnlOKCancel.Size = New System.Drawing.Size(672, 44)
        Me.pnlOKCancel.TabIndex = 40
        '
        'btnHelp
        '
        Me.btnHelp.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnHelp.Location = New System.Drawing.Point(428, 16)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(100, 24)
        Me.btnHelp.TabIndex = 2
        Me.btnHelp.Text = "Help"
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(316, 16)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(100, 24)
        Me.btnCancel.TabIndex = 1
        Me.btnCancel.Text = "Cancel"
        '
        'btnFinish
        '
        Me.btnFinish.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom _
                    Or System.Windows.Forms.AnchorStyles.Left _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnFinish.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnFinish.Location = New System.Drawing.Point(72, 16)
        Me.btnFinish.Name = "btnFinish"
        Me.btnFinish.Size = New System.Drawing.Size(100, 24)
        Me.btnFinish.TabIndex = 1
        Me.btnFinish.Text = "Export Now"
        '
        'btnNext
        '
        Me.btnNext.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom _
                    Or System.Windows.Forms.AnchorStyles.Left _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnNext.Location = New System.Drawing.Point(540, 16)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Size = New System.Drawing.Size(116, 24)
        Me.btnNext.TabIndex = 0
        Me.btnNext.Text = "Next"
        '
        'btnPrevious
        '
        Me.btnPrevious.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom _
                    Or System.Windows.Forms.AnchorStyles.Left _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnPrevious.Enabled = False
        Me.btnPrevious.Location = New System.Drawing.Point(412, 16)
        Me.btnPrevious.Name = "btnPrevious"
        Me.btnPrevious.Size = New System.Drawing.Size(120, 24)
        Me.btnPrevious.TabIndex = 0
        Me.btnPrevious.Text = "< Previous"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.TableLayoutPanel1.Controls.Add(Me.btnBrowseFile, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.lblDataURI, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.DataUriTextBox, 0, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(140, 77)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(451, 41)
        Me.TableLayoutPanel1.TabIndex = 10
        '
        'btnBrowseFile
        '
        Me.btnBrowseFile.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnBrowseFile.Location = New System.Drawing.Point(375, 18)
        Me.btnBrowseFile.Name = "btnBrowseFile"
        Me.btnBrowseFile.Size = New System.Drawing.Size(72, 24)
        Me.btnBrowseFile.TabIndex = 2
        Me.btnBrowseFile.Text = "Browse..."
        '
        'lblDataURI
        '
        Me.lblDataURI.Location = New System.Drawing.Point(3, 0)
        Me.lblDataURI.Name = "lblDataURI"
        Me.lblDataURI.Size = New System.Drawing.Size(257, 16)
        Me.lblDataURI.TabIndex = 3
        Me.lblDataURI.Text = "Select a DataURI target for exporting:"
        '
        'DataUriTextBox
        '
        Me.DataUriTextBox.AcceptsReturn = True
        Me.DataUriTextBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataUriTextBox.Location = New System.Drawing.Point(3, 19)
        Me.DataUriTextBox.Name = "DataUriTextBox"
        Me.DataUriTextBox.Size = New System.Drawing.Size(369, 22)
        Me.DataUriTextBox.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label3.Location = New System.Drawing.Point(140, 2)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(451, 75)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = _
            "You are about to export datasources from the currently selected data source pro" & _
            "vider. Please select a DataURI target to exportto. Once selected, please verify " & _
            "your selection on the confirmation step."
        '
        'SmallIcons
        '
        Me.SmallIcons.ImageStream = CType(resources.GetObject("SmallIcons.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.SmallIcons.TransparentColor = System.Drawing.Color.Transparent
        Me.SmallIcons.Images.SetKeyName(0, "Preview Document.png")
        '
        'lblHR
        '
        Me.lblHR.BackColor = System.Drawing.Color.Black
        Me.lblHR.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblHR.Location = New System.Drawing.Point(0, 77)
        Me.lblHR.Name = "lblHR"
        Me.lblHR.Size = New System.Drawing.Size(672, 1)
        Me.lblHR.TabIndex = 3
        '
        'picHorBanner
        '
        Me.picHorBanner.BackColor = System.Drawing.SystemColors.Info
        Me.picHorBanner.Dock = System.Windows.Forms.DockStyle.Top
        Me.picHorBanner.Location = New System.Drawing.Point(0, 0)
        Me.picHorBanner.Name = "picHorBanner"
        Me.picHorBanner.Size = New System.Drawing.Size(672, 77)
        Me.picHorBanner.TabIndex = 2
        '
        'picLogo
        '
        Me.picLogo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.picLogo.Location = New System.Drawing.Point(579, 0)
        Me.picLogo.Name = "picLogo"
        Me.picLogo.Size = New System.Drawing.Size(72, 72)
        Me.picLogo.TabIndex = 0
        Me.picLogo.TabStop = False
        '
        'lblWelcome
        '
        Me.lblWelcome.Location = New System.Drawing.Point(144, -8)
        Me.lblWelcome.Name = "lblWelcome"
        Me.lblWelcome.Size = New System.Drawing.Size(100, 16)
        Me.lblWelcome.TabIndex = 5
        '
        'lblWizardTitle
        '
        Me.lblWizardTitle.Location = New System.Drawing.Point(72, -4)
        Me.lblWizardTitle.Name = "lblWizardTitle"
        Me.lblWizardTitle.Size = New System.Drawing.Size(100, 16)
        Me.lblWizardTitle.TabIndex = 5
        '
        'pnlWizard
        '
        Me.pnlWizard.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlWizard.Controls.Add(Me.lblStep1)
        Me.pnlWizard.Controls.Add(Me.lblStep3)
        Me.pnlWizard.Controls.Add(Me.lblConfirm)
        Me.pnlWizard.Controls.Add(Me.Label1)
        Me.pnlWizard.Dock = System.Windows.Forms.DockStyle.Left
        Me.pnlWizard.Location = New System.Drawing.Point(0, 78)
        Me.pnlWizard.Name = "pnlWizard"
        Me.pnlWizard.Size = New System.Drawing.Size(140, 366)
        Me.pnlWizard.TabIndex = 7
        '
        'lblStep1
        '
        Me.lblStep1.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.lblStep1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblStep1.ForeColor = System.Drawing.SystemColors.Info
        Me.lblStep1.Location = New System.Drawing.Point(24, 24)
        Me.lblStep1.Name = "lblStep1"
        Me.lblStep1.Size = New System.Drawing.Size(112, 24)
        Me.lblStep1.TabIndex = 0
        Me.lblStep1.Text = "  Step 1: Export To..."
        Me.lblStep1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblStep3
        '
        Me.lblStep3.BackColor = System.Drawing.SystemColors.ControlLight
        Me.lblStep3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.lblStep3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblStep3.Location = New System.Drawing.Point(25, 54)
        Me.lblStep3.Name = "lblStep3"
        Me.lblStep3.Size = New System.Drawing.Size(110, 26)
        Me.lblStep3.TabIndex = 1
        Me.lblStep3.Text = "  Step 2: Select"
        Me.lblStep3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblConfirm
        '
        Me.lblConfirm.BackColor = System.Drawing.SystemColors.ControlLight
        Me.lblConfirm.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.lblConfirm.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblConfirm.Location = New System.Drawing.Point(25, 84)
        Me.lblConfirm.Name = "lblConfirm"
        Me.lblConfirm.Size = New System.Drawing.Size(110, 26)
        Me.lblConfirm.TabIndex = 2
        Me.lblConfirm.Text = "  Step 3: Confirm"
        Me.lblConfirm.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Info
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(8, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(122, 128)
        Me.Label1.TabIndex = 2
        '
        'Step1
        '
        Me.Step1.Controls.Add(Me.Label4)
        Me.Step1.Controls.Add(Me.lblSelection)
        Me.Step1.Controls.Add(Me.lsvItems)
        Me.Step1.Controls.Add(Me.lblStep2)
        Me.Step1.Controls.Add(Me.chkSelectAll)
        Me.Step1.Controls.Add(Me.btnURIProperties)
        Me.Step1.Controls.Add(Me.Label3)
        Me.Step1.Controls.Add(Me.TableLayoutPanel1)
        Me.Step1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Step1.Location = New System.Drawing.Point(140, 78)
        Me.Step1.Name = "Step1"
        Me.Step1.Size = New System.Drawing.Size(532, 366)
        Me.Step1.TabIndex = 6
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(9, 46)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label4.Size = New System.Drawing.Size(88, 16)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "6 items selected."
        '
        'lblSelection
        '
        Me.lblSelection.BackColor = System.Drawing.SystemColors.Control
        Me.lblSelection.ForeColor = System.Drawing.SystemColors.ControlDark
        Me.lblSelection.Location = New System.Drawing.Point(211, 6)
        Me.lblSelection.Name = "lblSelection"
        Me.lblSelection.Size = New System.Drawing.Size(296, 16)
        Me.lblSelection.TabIndex = 8
        Me.lblSelection.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lsvItems
        '
        Me.lsvItems.AllowColumnReorder = True
        Me.lsvItems.CheckBoxes = True
        Me.lsvItems.ContextMenuStrip = Me.ListContextMenu
        Me.lsvItems.FullRowSelect = True
        Me.lsvItems.Location = New System.Drawing.Point(6, 65)
        Me.lsvItems.Name = "lsvItems"
        Me.lsvItems.Size = New System.Drawing.Size(501, 291)
        Me.lsvItems.TabIndex = 4
        Me.lsvItems.View = System.Windows.Forms.View.Details
        '
        'lblStep2
        '
        Me.lblStep2.Location = New System.Drawing.Point(3, 2)
        Me.lblStep2.Name = "lblStep2"
        Me.lblStep2.Size = New System.Drawing.Size(477, 21)
        Me.lblStep2.TabIndex = 5
        Me.lblStep2.Text = "2. Then select the available datasource(s) to export and click the next button to" & _
            " confirm your choice and fulfill the request."
        '
        'chkSelectAll
        '
        Me.chkSelectAll.Location = New System.Drawing.Point(8, 26)
        Me.chkSelectAll.Name = "chkSelectAll"
        Me.chkSelectAll.Size = New System.Drawing.Size(104, 24)
        Me.chkSelectAll.TabIndex = 5
        Me.chkSelectAll.Text = "Select All"
        Me.chkSelectAll.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chkSelectAll.Visible = False
        '
        'btnURIProperties
        '
        Me.btnURIProperties.Location = New System.Drawing.Point(212, 24)
        Me.btnURIProperties.Name = "btnURIProperties"
        Me.btnURIProperties.Size = New System.Drawing.Size(208, 24)
        Me.btnURIProperties.TabIndex = 3
        Me.btnURIProperties.Text = "View Connection Properties..."
        '
        'pnlSummary
        '
        Me.pnlSummary.Controls.Add(Me.txtSummary)
        Me.pnlSummary.Location = New System.Drawing.Point(32, 19)
        Me.pnlSummary.Name = "pnlSummary"
        Me.pnlSummary.Size = New System.Drawing.Size(400, 131)
        Me.pnlSummary.TabIndex = 0
        '
        'txtSummary
        '
        Me.txtSummary.BackColor = System.Drawing.SystemColors.Window
        Me.txtSummary.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.txtSummary.Location = New System.Drawing.Point(0, 69)
        Me.txtSummary.Multiline = True
        Me.txtSummary.Name = "txtSummary"
        Me.txtSummary.ReadOnly = True
        Me.txtSummary.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtSummary.Size = New System.Drawing.Size(400, 62)
        Me.txtSummary.TabIndex = 4
        '
        'ListContextMenu
        '
        Me.ListContextMenu.GripStyle = System.Windows.Forms.ToolStripGripStyle.Visible
        Me.ListContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ListContextMenuSelectAll, Me.ListContextMenuClear, Me.toolStripMenuItem1, Me.ListContextMenuRefresh, Me.ToolStripSeparator34, Me.CancelToolStripMenuItem1})
        Me.ListContextMenu.Name = "ListContextMenu"
        Me.ListContextMenu.ShowImageMargin = False
        Me.ListContextMenu.Size = New System.Drawing.Size(144, 104)
        '
        'ListContextMenuSelectAll
        '
        Me.ListContextMenuSelectAll.Name = "ListContextMenuSelectAll"
        Me.ListContextMenuSelectAll.Size = New System.Drawing.Size(143, 22)
        Me.ListContextMenuSelectAll.Text = "Select All"
        '
        'ListContextMenuClear
        '
        Me.ListContextMenuClear.Name = "ListContextMenuClear"
        Me.ListContextMenuClear.ShortcutKeys = System.Windows.Forms.Keys.Delete
        Me.ListContextMenuClear.Size = New System.Drawing.Size(143, 22)
        Me.ListContextMenuClear.Text = "Clear Selection"
        '
        'toolStripMenuItem1
        '
        Me.toolStripMenuItem1.Name = "toolStripMenuItem1"
        Me.toolStripMenuItem1.Size = New System.Drawing.Size(140, 6)
        '
        'ListContextMenuRefresh
        '
        Me.ListContextMenuRefresh.Name = "ListContextMenuRefresh"
        Me.ListContextMenuRefresh.Size = New System.Drawing.Size(143, 22)
        Me.ListContextMenuRefresh.Text = "Refresh"
        '
        'ToolStripSeparator34
        '
        Me.ToolStripSeparator34.Name = "ToolStripSeparator34"
        Me.ToolStripSeparator34.Size = New System.Drawing.Size(140, 6)
        '
        'CancelToolStripMenuItem1
        '
        Me.CancelToolStripMenuItem1.Name = "CancelToolStripMenuItem1"
        Me.CancelToolStripMenuItem1.Size = New System.Drawing.Size(143, 22)
        Me.CancelToolStripMenuItem1.Text = "Cancel"
        '
        'DataStoreExport
        '
        Me.AcceptButton = Me.btnFinish
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(672, 444)
        Me.Controls.Add(Me.Step1)
        Me.Controls.Add(Me.pnlWizard)
        Me.Controls.Add(Me.lblWizardTitle)
        Me.Controls.Add(Me.lblWelcome)
        Me.Controls.Add(Me.picLogo)
        Me.Controls.Add(Me.picHorBanner)
        Me.Controls.Add(Me.lblHR)
        Me.Controls.Add(Me.pnlOKCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DataStoreExport"
        Me.Text = "Export to DataURI..."
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.pnlWizard.ResumeLayout(False)
        Me.Step1.ResumeLayout(False)
        Me.Step1.PerformLayout()
        Me.pnlSummary.ResumeLayout(False)
        Me.pnlSummary.PerformLayout()
        Me.ListContextMenu.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Wizard1 As MIROVAN.EnhControls.Wizard
    Friend WithEvents Step2 As System.Windows.Forms.Panel
    Friend WithEvents Step3 As System.Windows.Forms.Panel
    Private WithEvents pnlOKCancel As System.Windows.Forms.Panel
    Private WithEvents btnHelp As System.Windows.Forms.Button
    Private WithEvents btnCancel As System.Windows.Forms.Button
    Private WithEvents btnFinish As System.Windows.Forms.Button
    Friend WithEvents btnNext As System.Windows.Forms.Button
    Friend WithEvents btnPrevious As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnBrowseFile As System.Windows.Forms.Button
    Friend WithEvents lblDataURI As System.Windows.Forms.Label
    Friend WithEvents DataUriTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents SmallIcons As System.Windows.Forms.ImageList
    Friend WithEvents lblHR As System.Windows.Forms.Label
    Public WithEvents picHorBanner As System.Windows.Forms.Panel
    Public WithEvents picLogo As System.Windows.Forms.PictureBox
    Friend WithEvents lblWelcome As System.Windows.Forms.Label
    Friend WithEvents lblWizardTitle As System.Windows.Forms.Label
    Friend WithEvents pnlWizard As System.Windows.Forms.Panel
    Friend WithEvents lblStep1 As System.Windows.Forms.Label
    Friend WithEvents lblStep3 As System.Windows.Forms.Label
    Friend WithEvents lblConfirm As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Step1 As System.Windows.Forms.Panel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblSelection As System.Windows.Forms.Label
    Friend WithEvents lsvItems As MIROVAN.EnhControls.EnhListView
    Friend WithEvents lblStep2 As System.Windows.Forms.Label
    Friend WithEvents chkSelectAll As System.Windows.Forms.CheckBox
    Friend WithEvents btnURIProperties As System.Windows.Forms.Button
    Friend WithEvents pnlSummary As System.Windows.Forms.Panel
    Friend WithEvents txtSummary As System.Windows.Forms.TextBox
    Private WithEvents ListContextMenu As System.Windows.Forms.ContextMenuStrip
    Private WithEvents ListContextMenuSelectAll As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ListContextMenuClear As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents toolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ListContextMenuRefresh As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripSeparator34 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CancelToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem

End Class
End Namespace
