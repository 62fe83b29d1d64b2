Namespace DataReportDesigner
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ReportItemFolderList
    Inherits System.Windows.Forms.UserControl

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

    Friend WithEvents txtSelected As System.Windows.Forms.TextBox
    Friend WithEvents cmdExpand As System.Windows.Forms.Button
    Friend WithEvents cboSelected As System.Windows.Forms.Panel
    Friend WithEvents _mnuPopupItem_0 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _mnuPopupItem_1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents _mnuPopupItem_2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPopup As System.Windows.Forms.ToolStripMenuItem

    'NOTE: The following procedure is required by the Windows Form Designer
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.FolderTree = New System.Windows.Forms.TreeView()
        Me.FolderImages = New System.Windows.Forms.ImageList(Me.components)
        Me.SuspendLayout()
        '
        'FolderImages
        '
        Me.FolderImages.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.FolderImages.ImageSize = New System.Drawing.Size(16, 16)
        '
        'FolderTree
        '
        Me.FolderTree.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FolderTree.HideSelection = False
        Me.FolderTree.ImageList = Me.FolderImages
        Me.FolderTree.Name = "FolderTree"
        Me.FolderTree.TabIndex = 0
        '
        'ReportItemFolderList
        '
        Me.Controls.Add(Me.FolderTree)
        Me.Name = "ReportItemFolderList"
        Me.Size = New System.Drawing.Size(300, 200)
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ContextMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ConextMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents picFolder As System.Windows.Forms.PictureBox
    Public WithEvents FolderTree As System.Windows.Forms.TreeView
    Public WithEvents FolderImages As System.Windows.Forms.ImageList
End Class
End Namespace
