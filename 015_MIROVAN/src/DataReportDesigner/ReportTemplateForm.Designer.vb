Namespace DataReportDesigner
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ReportTemplateForm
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
        Me.tabMain = New System.Windows.Forms.TabControl()
        Me.tabDetails = New System.Windows.Forms.TabPage()
        Me.tabNotes = New System.Windows.Forms.TabPage()
        Me.lblName = New System.Windows.Forms.Label()
        Me.txtName = New System.Windows.Forms.TextBox()
        Me.lblDescription = New System.Windows.Forms.Label()
        Me.txtDescription = New System.Windows.Forms.TextBox()
        Me.lblReference = New System.Windows.Forms.Label()
        Me.txtReference = New System.Windows.Forms.TextBox()
        Me.chkEnabled = New System.Windows.Forms.CheckBox()
        Me.lblReportSource = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.optEmbedded = New System.Windows.Forms.RadioButton()
        Me.optShared = New System.Windows.Forms.RadioButton()
        Me.lblReportFile = New System.Windows.Forms.Label()
        Me.txtFile = New System.Windows.Forms.TextBox()
        Me.btnReadRDL = New System.Windows.Forms.Button()
        Me.lblReportNotes = New System.Windows.Forms.Label()
        Me.txtNotes = New MIROVAN.EnhControls.TextReport()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.tabMain.SuspendLayout()
        Me.tabDetails.SuspendLayout()
        Me.tabNotes.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'tabMain
        '
        Me.tabMain.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tabMain.Controls.Add(Me.tabDetails)
        Me.tabMain.Controls.Add(Me.tabNotes)
        Me.tabMain.Location = New System.Drawing.Point(8, 8)
        Me.tabMain.Name = "tabMain"
        Me.tabMain.SelectedIndex = 0
        Me.tabMain.Size = New System.Drawing.Size(528, 300)
        Me.tabMain.TabIndex = 0
        '
        'tabDetails
        '
        Me.tabDetails.Controls.Add(Me.lblName)
        Me.tabDetails.Controls.Add(Me.txtName)
        Me.tabDetails.Controls.Add(Me.lblDescription)
        Me.tabDetails.Controls.Add(Me.txtDescription)
        Me.tabDetails.Controls.Add(Me.lblReference)
        Me.tabDetails.Controls.Add(Me.txtReference)
        Me.tabDetails.Controls.Add(Me.chkEnabled)
        Me.tabDetails.Controls.Add(Me.lblReportSource)
        Me.tabDetails.Controls.Add(Me.Panel1)
        Me.tabDetails.Controls.Add(Me.lblReportFile)
        Me.tabDetails.Controls.Add(Me.txtFile)
        Me.tabDetails.Controls.Add(Me.btnReadRDL)
        Me.tabDetails.Name = "tabDetails"
        Me.tabDetails.Text = "Details"
        Me.tabDetails.TabIndex = 0
        '
        'lblName
        '
        Me.lblName.Location = New System.Drawing.Point(12, 16)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(100, 20)
        Me.lblName.Text = "Name:"
        '
        'txtName
        '
        Me.txtName.Location = New System.Drawing.Point(120, 14)
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(380, 20)
        Me.txtName.TabIndex = 1
        '
        'lblDescription
        '
        Me.lblDescription.Location = New System.Drawing.Point(12, 44)
        Me.lblDescription.Name = "lblDescription"
        Me.lblDescription.Size = New System.Drawing.Size(100, 20)
        Me.lblDescription.Text = "Description:"
        '
        'txtDescription
        '
        Me.txtDescription.Location = New System.Drawing.Point(120, 42)
        Me.txtDescription.Multiline = True
        Me.txtDescription.Name = "txtDescription"
        Me.txtDescription.Size = New System.Drawing.Size(380, 56)
        Me.txtDescription.TabIndex = 2
        '
        'lblReference
        '
        Me.lblReference.Location = New System.Drawing.Point(12, 108)
        Me.lblReference.Name = "lblReference"
        Me.lblReference.Size = New System.Drawing.Size(100, 20)
        Me.lblReference.Text = "Reference:"
        '
        'txtReference
        '
        Me.txtReference.Location = New System.Drawing.Point(120, 106)
        Me.txtReference.Name = "txtReference"
        Me.txtReference.Size = New System.Drawing.Size(380, 20)
        Me.txtReference.TabIndex = 3
        '
        'chkEnabled
        '
        Me.chkEnabled.Location = New System.Drawing.Point(120, 132)
        Me.chkEnabled.Name = "chkEnabled"
        Me.chkEnabled.Size = New System.Drawing.Size(200, 20)
        Me.chkEnabled.TabIndex = 4
        Me.chkEnabled.Text = "Enabled"
        '
        'lblReportSource
        '
        Me.lblReportSource.Location = New System.Drawing.Point(12, 162)
        Me.lblReportSource.Name = "lblReportSource"
        Me.lblReportSource.Size = New System.Drawing.Size(100, 20)
        Me.lblReportSource.Text = "Report Source:"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.optEmbedded)
        Me.Panel1.Controls.Add(Me.optShared)
        Me.Panel1.Location = New System.Drawing.Point(120, 158)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(380, 26)
        '
        'optEmbedded
        '
        Me.optEmbedded.Location = New System.Drawing.Point(0, 3)
        Me.optEmbedded.Name = "optEmbedded"
        Me.optEmbedded.Size = New System.Drawing.Size(120, 20)
        Me.optEmbedded.TabIndex = 5
        Me.optEmbedded.Text = "Embedded"
        '
        'optShared
        '
        Me.optShared.Location = New System.Drawing.Point(130, 3)
        Me.optShared.Name = "optShared"
        Me.optShared.Size = New System.Drawing.Size(120, 20)
        Me.optShared.TabIndex = 6
        Me.optShared.Text = "Shared File"
        '
        'lblReportFile
        '
        Me.lblReportFile.Location = New System.Drawing.Point(12, 194)
        Me.lblReportFile.Name = "lblReportFile"
        Me.lblReportFile.Size = New System.Drawing.Size(100, 20)
        Me.lblReportFile.Text = "Report File:"
        '
        'txtFile
        '
        Me.txtFile.Location = New System.Drawing.Point(120, 192)
        Me.txtFile.Name = "txtFile"
        Me.txtFile.Size = New System.Drawing.Size(380, 20)
        Me.txtFile.TabIndex = 7
        '
        'btnReadRDL
        '
        Me.btnReadRDL.Location = New System.Drawing.Point(120, 220)
        Me.btnReadRDL.Name = "btnReadRDL"
        Me.btnReadRDL.Size = New System.Drawing.Size(120, 24)
        Me.btnReadRDL.TabIndex = 8
        Me.btnReadRDL.Text = "Read RDL"
        '
        'tabNotes
        '
        Me.tabNotes.Controls.Add(Me.txtNotes)
        Me.tabNotes.Controls.Add(Me.lblReportNotes)
        Me.tabNotes.Name = "tabNotes"
        Me.tabNotes.Text = "Notes"
        Me.tabNotes.TabIndex = 1
        '
        'lblReportNotes
        '
        Me.lblReportNotes.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblReportNotes.Name = "lblReportNotes"
        Me.lblReportNotes.Size = New System.Drawing.Size(100, 20)
        Me.lblReportNotes.Text = "Report Template Notes:"
        '
        'txtNotes
        '
        Me.txtNotes.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtNotes.Name = "txtNotes"
        Me.txtNotes.TabIndex = 0
        '
        'cmdOK
        '
        Me.cmdOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdOK.Location = New System.Drawing.Point(374, 316)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(78, 26)
        Me.cmdOK.TabIndex = 10
        Me.cmdOK.Text = "OK"
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(458, 316)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(78, 26)
        Me.cmdCancel.TabIndex = 11
        Me.cmdCancel.Text = "Cancel"
        '
        'ImageList1
        '
        Me.ImageList1.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.ImageList1.ImageSize = New System.Drawing.Size(16, 16)
        '
        'ReportTemplateForm
        '
        Me.AcceptButton = Me.cmdOK
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(544, 350)
        Me.Controls.Add(Me.tabMain)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.cmdCancel)
        Me.Name = "ReportTemplateForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Report Template"
        Me.tabMain.ResumeLayout(False)
        Me.tabDetails.ResumeLayout(False)
        Me.tabDetails.PerformLayout()
        Me.tabNotes.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)
    End Sub
    Public WithEvents tabMain As System.Windows.Forms.TabControl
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
    Friend WithEvents FolderSelect1 As MIROVAN.DataReportDesigner.ReportFolderList
    Public WithEvents lblLocation As System.Windows.Forms.Label
    Public WithEvents btnAddFolder As System.Windows.Forms.Button
    Public WithEvents lblReference As System.Windows.Forms.Label
    Public WithEvents txtReference As System.Windows.Forms.TextBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents optShared As System.Windows.Forms.RadioButton
    Friend WithEvents optEmbedded As System.Windows.Forms.RadioButton
    Public WithEvents lblReportSource As System.Windows.Forms.Label
    Friend WithEvents btnReportText As System.Windows.Forms.Button
    Public WithEvents btnURI As System.Windows.Forms.Button
    Public WithEvents btnFile As System.Windows.Forms.Button
    Public WithEvents lblReportFile As System.Windows.Forms.Label
    Public WithEvents txtFile As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents btnReadRDL As System.Windows.Forms.Button
    Friend WithEvents chkEnabled As System.Windows.Forms.CheckBox

End Class
End Namespace
