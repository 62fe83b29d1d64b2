Namespace DataReportDesigner
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ReportFolderSelect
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ReportFolderSelect))
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.FolderImages = New System.Windows.Forms.ImageList(Me.components)
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.FolderSelect1 = New MIROVAN.DataReportDesigner.ReportFolderList()
        Me.pnlMove = New System.Windows.Forms.Panel()
        Me.tlpMove = New System.Windows.Forms.TableLayoutPanel()
        Me.lblCurrentFolder = New System.Windows.Forms.Button()
        Me.lblSource = New System.Windows.Forms.Label()
        Me.tlpButtons = New System.Windows.Forms.TableLayoutPanel()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.pnlMove.SuspendLayout()
        Me.tlpMove.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdOK
        '
        Me.cmdOK.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmdOK.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdOK.Location = New System.Drawing.Point(2, 2)
        Me.cmdOK.Margin = New System.Windows.Forms.Padding(2)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(88, 22)
        Me.cmdOK.TabIndex = 0
        Me.cmdOK.Text = "Move"
        Me.cmdOK.UseVisualStyleBackColor = True
        '
        'cmdCancel
        '
        Me.cmdCancel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmdCancel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdCancel.Location = New System.Drawing.Point(94, 2)
        Me.cmdCancel.Margin = New System.Windows.Forms.Padding(2)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(88, 22)
        Me.cmdCancel.TabIndex = 1
        Me.cmdCancel.Text = "Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'FolderImages
        '
        Me.FolderImages.ImageStream = CType(resources.GetObject("FolderImages.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.FolderImages.TransparentColor = System.Drawing.Color.Transparent
        Me.FolderImages.Images.SetKeyName(0, "Folder.png")
        Me.FolderImages.Images.SetKeyName(1, "Source.png")
        Me.FolderImages.Images.SetKeyName(2, "Selected.png")
        Me.FolderImages.Images.SetKeyName(3, "Files.png")
        Me.FolderImages.Images.SetKeyName(4, "Resources.png")
        Me.FolderImages.Images.SetKeyName(5, "Templates.png")
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer1.IsSplitterFixed = True
        Me.SplitContainer1.Location = New System.Drawing.Point(4, 4)
        Me.SplitContainer1.Margin = New System.Windows.Forms.Padding(2)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.pnlMove)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.FolderSelect1)
        Me.SplitContainer1.Size = New System.Drawing.Size(362, 400)
        Me.SplitContainer1.SplitterDistance = 149
        Me.SplitContainer1.SplitterWidth = 3
        Me.SplitContainer1.TabIndex = 16
        Me.SplitContainer1.Tag = "NoTranslate"
        '
        'FolderSelect1
        '
        Me.FolderSelect1.AllowNew = True
        Me.FolderSelect1.DataSource = Nothing
        Me.FolderSelect1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FolderSelect1.Location = New System.Drawing.Point(0, 0)
        Me.FolderSelect1.Margin = New System.Windows.Forms.Padding(4)
        Me.FolderSelect1.Name = "FolderSelect1"
        Me.FolderSelect1.Size = New System.Drawing.Size(362, 233)
        Me.FolderSelect1.TabIndex = 0
        '
        'pnlMove
        '
        Me.pnlMove.Controls.Add(Me.tlpMove)
        Me.pnlMove.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlMove.Location = New System.Drawing.Point(0, 0)
        Me.pnlMove.Margin = New System.Windows.Forms.Padding(2)
        Me.pnlMove.Name = "pnlMove"
        Me.pnlMove.Size = New System.Drawing.Size(362, 149)
        Me.pnlMove.TabIndex = 15
        Me.pnlMove.Tag = "NoTranslate"
        '
        'tlpMove
        '
        Me.tlpMove.BackColor = System.Drawing.Color.Transparent
        Me.tlpMove.ColumnCount = 2
        Me.tlpMove.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpMove.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpMove.Controls.Add(Me.lblCurrentFolder, 0, 2)
        Me.tlpMove.Controls.Add(Me.lblSource, 0, 0)
        Me.tlpMove.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpMove.Location = New System.Drawing.Point(0, 0)
        Me.tlpMove.Margin = New System.Windows.Forms.Padding(0)
        Me.tlpMove.Name = "tlpMove"
        Me.tlpMove.Padding = New System.Windows.Forms.Padding(1)
        Me.tlpMove.RowCount = 5
        Me.tlpMove.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.tlpMove.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpMove.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.tlpMove.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.tlpMove.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpMove.Size = New System.Drawing.Size(362, 149)
        Me.tlpMove.TabIndex = 4
        '
        'lblCurrentFolder
        '
        Me.lblCurrentFolder.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblCurrentFolder.FlatAppearance.BorderSize = 0
        Me.lblCurrentFolder.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblCurrentFolder.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblCurrentFolder.Location = New System.Drawing.Point(2, 37)
        Me.lblCurrentFolder.Margin = New System.Windows.Forms.Padding(2)
        Me.lblCurrentFolder.Name = "lblCurrentFolder"
        Me.lblCurrentFolder.Size = New System.Drawing.Size(338, 21)
        Me.lblCurrentFolder.TabIndex = 15
        Me.lblCurrentFolder.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblSource
        '
        Me.lblSource.AutoEllipsis = True
        Me.lblSource.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblSource.Location = New System.Drawing.Point(2, 2)
        Me.lblSource.Margin = New System.Windows.Forms.Padding(2)
        Me.lblSource.Name = "lblSource"
        Me.lblSource.Size = New System.Drawing.Size(338, 33)
        Me.lblSource.TabIndex = 12
        Me.lblSource.Text = "Move report:"
        Me.lblSource.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tlpButtons
        '
        Me.tlpButtons.ColumnCount = 2
        Me.tlpButtons.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 92.0!))
        Me.tlpButtons.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 92.0!))
        Me.tlpButtons.Controls.Add(Me.cmdOK, 0, 0)
        Me.tlpButtons.Controls.Add(Me.cmdCancel, 1, 0)
        Me.tlpButtons.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.tlpButtons.Name = "tlpButtons"
        Me.tlpButtons.RowCount = 1
        Me.tlpButtons.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.tlpButtons.Size = New System.Drawing.Size(362, 26)
        Me.tlpButtons.TabIndex = 17
        '
        'ReportFolderSelect
        '
        Me.AcceptButton = Me.cmdOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(370, 437)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.tlpButtons)
        Me.Margin = New System.Windows.Forms.Padding(2)
        Me.Name = "ReportFolderSelect"
        Me.Padding = New System.Windows.Forms.Padding(4)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Select Report Folder"
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.pnlMove.ResumeLayout(False)
        Me.tlpMove.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents cmdOK As System.Windows.Forms.Button
    Public WithEvents cmdCancel As System.Windows.Forms.Button
    Public WithEvents FolderImages As System.Windows.Forms.ImageList
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents FolderSelect1 As ReportFolderList
    Friend WithEvents pnlMove As System.Windows.Forms.Panel
    Friend WithEvents tlpMove As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblCurrentFolder As System.Windows.Forms.Button
    Friend WithEvents lblSource As System.Windows.Forms.Label
    Friend WithEvents tlpButtons As System.Windows.Forms.TableLayoutPanel
End Class
End Namespace
