Namespace DataReportDesigner
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ReportItemFolderSelect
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


    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.FolderImages = New System.Windows.Forms.ImageList(Me.components)
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.FolderSelect1 = New MIROVAN.DataReportDesigner.ReportItemFolderList()
        Me.pnlMove = New System.Windows.Forms.Panel()
        Me.tlpMove = New System.Windows.Forms.TableLayoutPanel()
        Me.lblCurrentFolder = New System.Windows.Forms.Button()
        Me.lblSource = New System.Windows.Forms.Label()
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
        Me.cmdOK.Location = New System.Drawing.Point(3, 61)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(194, 23)
        Me.cmdOK.TabIndex = 2
        Me.cmdOK.Text = "OK"
        Me.cmdOK.UseVisualStyleBackColor = True
        '
        'cmdCancel
        '
        Me.cmdCancel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmdCancel.Location = New System.Drawing.Point(203, 61)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(194, 23)
        Me.cmdCancel.TabIndex = 3
        Me.cmdCancel.Text = "Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'FolderImages
        '
        Me.FolderImages.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.FolderImages.ImageSize = New System.Drawing.Size(16, 16)
        Me.FolderImages.TransparentColor = System.Drawing.Color.Transparent
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.FolderSelect1)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.pnlMove)
        Me.SplitContainer1.Size = New System.Drawing.Size(400, 400)
        Me.SplitContainer1.SplitterDistance = 309
        Me.SplitContainer1.TabIndex = 0
        '
        'FolderSelect1
        '
        Me.FolderSelect1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FolderSelect1.Location = New System.Drawing.Point(0, 0)
        Me.FolderSelect1.Name = "FolderSelect1"
        Me.FolderSelect1.Size = New System.Drawing.Size(400, 309)
        Me.FolderSelect1.TabIndex = 0
        '
        'pnlMove
        '
        Me.pnlMove.Controls.Add(Me.tlpMove)
        Me.pnlMove.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlMove.Location = New System.Drawing.Point(0, 0)
        Me.pnlMove.Name = "pnlMove"
        Me.pnlMove.Size = New System.Drawing.Size(400, 87)
        Me.pnlMove.TabIndex = 0
        '
        'tlpMove
        '
        Me.tlpMove.ColumnCount = 2
        Me.tlpMove.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpMove.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpMove.Controls.Add(Me.lblSource, 0, 0)
        Me.tlpMove.Controls.Add(Me.lblCurrentFolder, 0, 1)
        Me.tlpMove.Controls.Add(Me.cmdOK, 0, 2)
        Me.tlpMove.Controls.Add(Me.cmdCancel, 1, 2)
        Me.tlpMove.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpMove.Location = New System.Drawing.Point(0, 0)
        Me.tlpMove.Name = "tlpMove"
        Me.tlpMove.RowCount = 3
        Me.tlpMove.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.tlpMove.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.tlpMove.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.tlpMove.Size = New System.Drawing.Size(400, 87)
        Me.tlpMove.TabIndex = 0
        '
        'lblSource
        '
        Me.tlpMove.SetColumnSpan(Me.lblSource, 2)
        Me.lblSource.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblSource.Location = New System.Drawing.Point(3, 0)
        Me.lblSource.Name = "lblSource"
        Me.lblSource.Size = New System.Drawing.Size(394, 29)
        Me.lblSource.TabIndex = 0
        Me.lblSource.Text = "Select a folder"
        Me.lblSource.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblCurrentFolder
        '
        Me.tlpMove.SetColumnSpan(Me.lblCurrentFolder, 2)
        Me.lblCurrentFolder.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblCurrentFolder.FlatAppearance.BorderSize = 0
        Me.lblCurrentFolder.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblCurrentFolder.Location = New System.Drawing.Point(3, 32)
        Me.lblCurrentFolder.Name = "lblCurrentFolder"
        Me.lblCurrentFolder.Size = New System.Drawing.Size(394, 23)
        Me.lblCurrentFolder.TabIndex = 1
        Me.lblCurrentFolder.Text = "Current Folder:"
        Me.lblCurrentFolder.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblCurrentFolder.UseVisualStyleBackColor = True
        '
        'ReportItemFolderSelect
        '
        Me.AcceptButton = Me.cmdOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(400, 400)
        Me.Controls.Add(Me.SplitContainer1)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ReportItemFolderSelect"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Select Folder"
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        Me.pnlMove.ResumeLayout(False)
        Me.tlpMove.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Public WithEvents cmdOK As System.Windows.Forms.Button
    Public WithEvents cmdCancel As System.Windows.Forms.Button
    Public WithEvents FolderImages As System.Windows.Forms.ImageList
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents FolderSelect1 As MIROVAN.DataReportDesigner.ReportItemFolderList
    Friend WithEvents pnlMove As System.Windows.Forms.Panel
    Friend WithEvents tlpMove As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblCurrentFolder As System.Windows.Forms.Button
    Friend WithEvents lblSource As System.Windows.Forms.Label
End Class
End Namespace
