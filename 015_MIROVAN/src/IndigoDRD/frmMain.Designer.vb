Imports MIROVAN.DataReportDesigner

Namespace IndigoDRD
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
    Inherits Form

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.SmallIcons = New System.Windows.Forms.ImageList()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip()
        Me.TrayIcon = New System.Windows.Forms.NotifyIcon()
        Me.PopUpContextMenuStrip = New System.Windows.Forms.ContextMenuStrip()
        Me.OpenToolsPopupMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExitApplicationPopupMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReportDesignerPopupMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReportManagerPopupMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PopUpContextMenuStrip.SuspendLayout()
        Me.SuspendLayout()
        '
        'SmallIcons
        '
        Me.SmallIcons.ImageStream = CType(resources.GetObject("SmallIcons.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.SmallIcons.TransparentColor = System.Drawing.Color.Transparent
        Me.SmallIcons.Images.SetKeyName(0, "")
        '
        'ToolTip1
        '
        Me.ToolTip1.IsBalloon = True
        '
        'TrayIcon
        '
        Me.TrayIcon.ContextMenuStrip = Me.PopUpContextMenuStrip
        Me.TrayIcon.Text = "Indigo Data Quality Manager"
        Me.TrayIcon.Visible = True
        '
        'PopUpContextMenuStrip
        '
        Me.PopUpContextMenuStrip.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(227, Byte), Integer), CType(CType(214, Byte), Integer))
        Me.PopUpContextMenuStrip.Font = New System.Drawing.Font("Calibri", 11.0!)
        Me.PopUpContextMenuStrip.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.PopUpContextMenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OpenToolsPopupMenuItem, Me.ToolStripSeparator5, Me.ExitApplicationPopupMenuItem})
        Me.PopUpContextMenuStrip.Name = "ColumnContextMenuStrip"
        Me.PopUpContextMenuStrip.Size = New System.Drawing.Size(257, 123)
        '
        'OpenToolsPopupMenuItem
        '
        Me.OpenToolsPopupMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ReportDesignerPopupMenuItem, Me.ReportManagerPopupMenuItem})
        Me.OpenToolsPopupMenuItem.Name = "OpenToolsPopupMenuItem"
        Me.OpenToolsPopupMenuItem.Size = New System.Drawing.Size(256, 38)
        Me.OpenToolsPopupMenuItem.Text = "Open Tools"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(253, 6)
        '
        'ExitApplicationPopupMenuItem
        '
        Me.ExitApplicationPopupMenuItem.Name = "ExitApplicationPopupMenuItem"
        Me.ExitApplicationPopupMenuItem.Size = New System.Drawing.Size(256, 38)
        Me.ExitApplicationPopupMenuItem.Text = "Exit Application"
        '
        'ReportDesignerPopupMenuItem
        '
        Me.ReportDesignerPopupMenuItem.Name = "ReportDesignerPopupMenuItem"
        Me.ReportDesignerPopupMenuItem.Size = New System.Drawing.Size(221, 38)
        Me.ReportDesignerPopupMenuItem.Text = "Rule Builder"
        '
        'ReportManagerPopupMenuItem
        '
        Me.ReportManagerPopupMenuItem.Name = "ReportManagerPopupMenuItem"
        Me.ReportManagerPopupMenuItem.Size = New System.Drawing.Size(221, 38)
        Me.ReportManagerPopupMenuItem.Text = "Report Manager"
        '
        'Form1
        '
        Me.ClientSize = New System.Drawing.Size(560, 432)
        Me.ControlBox = False
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(5, 5, 5, 5)
        Me.Name = "Form1"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.PopUpContextMenuStrip.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Public WithEvents SmallIcons As ImageList
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents TrayIcon As NotifyIcon
    Friend WithEvents PopUpContextMenuStrip As ContextMenuStrip
    Friend WithEvents OpenToolsPopupMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As ToolStripSeparator
    Friend WithEvents ExitApplicationPopupMenuItem As ToolStripMenuItem
    Friend WithEvents ReportDesignerPopupMenuItem As ToolStripMenuItem
    Friend WithEvents ReportManagerPopupMenuItem As ToolStripMenuItem
End Class
End Namespace
