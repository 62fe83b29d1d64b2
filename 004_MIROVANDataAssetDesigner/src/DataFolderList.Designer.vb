<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DataFolderList
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DataFolderList))
        Me.txtSelected = New System.Windows.Forms.TextBox()
        Me.cmdExpand = New System.Windows.Forms.Button()
        Me.cboSelected = New System.Windows.Forms.Panel()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me._mnuPopupItem_0 = New System.Windows.Forms.ToolStripMenuItem()
        Me._mnuPopupItem_1 = New System.Windows.Forms.ToolStripSeparator()
        Me._mnuPopupItem_2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPopup = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ConextMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.picFolder = New System.Windows.Forms.PictureBox()
        Me.FolderTree = New System.Windows.Forms.TreeView()
        Me.FolderImages = New System.Windows.Forms.ImageList(Me.components)
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtSelected
        '
        Me.txtSelected.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtSelected.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtSelected.Enabled = False
        Me.txtSelected.Location = New System.Drawing.Point(25, 5)
        Me.txtSelected.Name = "txtSelected"
        Me.txtSelected.ReadOnly = True
        Me.txtSelected.Size = New System.Drawing.Size(177, 13)
        Me.txtSelected.TabIndex = 12
        '
        'cmdExpand
        '
        Me.cmdExpand.BackColor = System.Drawing.Color.Transparent
        Me.cmdExpand.BackgroundImage = CType(resources.GetObject("cmdExpand.BackgroundImage"), System.Drawing.Image)
        Me.cmdExpand.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.cmdExpand.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.cmdExpand.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdExpand.Location = New System.Drawing.Point(208, 5)
        Me.cmdExpand.Name = "cmdExpand"
        Me.cmdExpand.Size = New System.Drawing.Size(17, 13)
        Me.cmdExpand.TabIndex = 13
        Me.cmdExpand.TabStop = False
        Me.cmdExpand.UseVisualStyleBackColor = False
        '
        'cboSelected
        '
        Me.cboSelected.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.cboSelected.ContextMenuStrip = Me.ContextMenuStrip1
        Me.cboSelected.Dock = System.Windows.Forms.DockStyle.Top
        Me.cboSelected.Location = New System.Drawing.Point(0, 0)
        Me.cboSelected.Name = "cboSelected"
        Me.cboSelected.Size = New System.Drawing.Size(407, 23)
        Me.cboSelected.TabIndex = 11
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.ImageScalingSize = New System.Drawing.Size(16, 16)
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me._mnuPopupItem_0, Me._mnuPopupItem_1, Me._mnuPopupItem_2, Me.mnuPopup})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(181, 82)
        '
        '_mnuPopupItem_0
        '
        Me._mnuPopupItem_0.Name = "_mnuPopupItem_0"
        Me._mnuPopupItem_0.Size = New System.Drawing.Size(180, 22)
        Me._mnuPopupItem_0.Text = "ContextMenuItem1"
        '
        '_mnuPopupItem_1
        '
        Me._mnuPopupItem_1.Name = "_mnuPopupItem_1"
        Me._mnuPopupItem_1.Size = New System.Drawing.Size(177, 6)
        '
        '_mnuPopupItem_2
        '
        Me._mnuPopupItem_2.Name = "_mnuPopupItem_2"
        Me._mnuPopupItem_2.Size = New System.Drawing.Size(180, 22)
        Me._mnuPopupItem_2.Text = "ConextMenuItem2"
        '
        'mnuPopup
        '
        Me.mnuPopup.Name = "mnuPopup"
        Me.mnuPopup.Size = New System.Drawing.Size(180, 22)
        Me.mnuPopup.Text = "mnuPopup"
        '
        'ContextMenuItem1
        '
        Me.ContextMenuItem1.Name = "ContextMenuItem1"
        Me.ContextMenuItem1.Size = New System.Drawing.Size(152, 22)
        Me.ContextMenuItem1.Text = "ContextMenuItem1"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(149, 6)
        '
        'ConextMenuItem2
        '
        Me.ConextMenuItem2.Name = "ConextMenuItem2"
        Me.ConextMenuItem2.Size = New System.Drawing.Size(152, 22)
        Me.ConextMenuItem2.Text = "ConextMenuItem2"
        '
        'picFolder
        '
        Me.picFolder.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.picFolder.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picFolder.Image = CType(resources.GetObject("picFolder.Image"), System.Drawing.Image)
        Me.picFolder.Location = New System.Drawing.Point(4, 4)
        Me.picFolder.Name = "picFolder"
        Me.picFolder.Size = New System.Drawing.Size(19, 15)
        Me.picFolder.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.picFolder.TabIndex = 14
        Me.picFolder.TabStop = False
        '
        'FolderTree
        '
        Me.FolderTree.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FolderTree.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.FolderTree.ImageList = Me.FolderImages
        Me.FolderTree.Location = New System.Drawing.Point(4, 23)
        Me.FolderTree.Name = "FolderTree"
        Me.FolderTree.Size = New System.Drawing.Size(401, 170)
        Me.FolderTree.TabIndex = 15
        '
        'FolderImages
        '
        Me.FolderImages.ColorDepth = System.Windows.Forms.ColorDepth.Depth24Bit
        Me.FolderImages.ImageStream = CType(resources.GetObject("FolderImages.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.FolderImages.TransparentColor = System.Drawing.Color.Transparent
        Me.FolderImages.Images.SetKeyName(0, "0")
        Me.FolderImages.Images.SetKeyName(1, "1")
        Me.FolderImages.Images.SetKeyName(2, "2")
        Me.FolderImages.Images.SetKeyName(3, "3")
        '
        'DataFolderList
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.FolderTree)
        Me.Controls.Add(Me.picFolder)
        Me.Controls.Add(Me.cboSelected)
        Me.Controls.Add(Me.cmdExpand)
        Me.Controls.Add(Me.txtSelected)
        Me.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Name = "DataFolderList"
        Me.Size = New System.Drawing.Size(407, 197)
        Me.ContextMenuStrip1.ResumeLayout(False)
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
