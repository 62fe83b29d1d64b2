Namespace DataReportDesigner
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ReportItemFolderMove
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
        Me.pnlMove = New System.Windows.Forms.Panel()
        Me.tlpMove = New System.Windows.Forms.TableLayoutPanel()
        Me.lblCurrentFolder = New System.Windows.Forms.Button()
        Me.lblMoveFolder = New System.Windows.Forms.Button()
        Me.lblMoveTo = New System.Windows.Forms.Button()
        Me.lblSource = New System.Windows.Forms.Label()
        Me.FolderSelect1 = New MIROVAN.DataReportDesigner.ReportItemFolderList()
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
        Me.cmdOK.Location = New System.Drawing.Point(3, 90)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(194, 23)
        Me.cmdOK.TabIndex = 4
        Me.cmdOK.Text = "OK"
        Me.cmdOK.UseVisualStyleBackColor = True
        '
        'cmdCancel
        '
        Me.cmdCancel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmdCancel.Location = New System.Drawing.Point(203, 90)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(194, 23)
        Me.cmdCancel.TabIndex = 5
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
        Me.SplitContainer1.Size = New System.Drawing.Size(400, 420)
        Me.SplitContainer1.SplitterDistance = 300
        Me.SplitContainer1.TabIndex = 0
        '
        'pnlMove
        '
        Me.pnlMove.Controls.Add(Me.tlpMove)
        Me.pnlMove.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlMove.Location = New System.Drawing.Point(0, 0)
        Me.pnlMove.Name = "pnlMove"
        Me.pnlMove.Size = New System.Drawing.Size(400, 116)
        Me.pnlMove.TabIndex = 0
        '
        'tlpMove
        '
        Me.tlpMove.ColumnCount = 2
        Me.tlpMove.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpMove.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpMove.Controls.Add(Me.lblSource, 0, 0)
        Me.tlpMove.Controls.Add(Me.lblCurrentFolder, 0, 1)
        Me.tlpMove.Controls.Add(Me.lblMoveTo, 0, 2)
        Me.tlpMove.Controls.Add(Me.lblMoveFolder, 1, 2)
        Me.tlpMove.Controls.Add(Me.cmdOK, 0, 3)
        Me.tlpMove.Controls.Add(Me.cmdCancel, 1, 3)
        Me.tlpMove.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpMove.Location = New System.Drawing.Point(0, 0)
        Me.tlpMove.Name = "tlpMove"
        Me.tlpMove.RowCount = 4
        Me.tlpMove.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.tlpMove.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.tlpMove.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.tlpMove.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.tlpMove.Size = New System.Drawing.Size(400, 116)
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
        Me.lblSource.Text = "Move the selected item to another folder"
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
        'lblMoveTo
        '
        Me.lblMoveTo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblMoveTo.FlatAppearance.BorderSize = 0
        Me.lblMoveTo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblMoveTo.Location = New System.Drawing.Point(3, 61)
        Me.lblMoveTo.Name = "lblMoveTo"
        Me.lblMoveTo.Size = New System.Drawing.Size(194, 23)
        Me.lblMoveTo.TabIndex = 2
        Me.lblMoveTo.Text = "Move To:"
        Me.lblMoveTo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblMoveTo.UseVisualStyleBackColor = True
        '
        'lblMoveFolder
        '
        Me.lblMoveFolder.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblMoveFolder.FlatAppearance.BorderSize = 0
        Me.lblMoveFolder.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblMoveFolder.Location = New System.Drawing.Point(203, 61)
        Me.lblMoveFolder.Name = "lblMoveFolder"
        Me.lblMoveFolder.Size = New System.Drawing.Size(194, 23)
        Me.lblMoveFolder.TabIndex = 3
        Me.lblMoveFolder.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblMoveFolder.UseVisualStyleBackColor = True
        '
        'FolderSelect1
        '
        Me.FolderSelect1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FolderSelect1.Location = New System.Drawing.Point(0, 0)
        Me.FolderSelect1.Name = "FolderSelect1"
        Me.FolderSelect1.Size = New System.Drawing.Size(400, 300)
        Me.FolderSelect1.TabIndex = 0
        '
        'ReportItemFolderMove
        '
        Me.AcceptButton = Me.cmdOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(400, 420)
        Me.Controls.Add(Me.SplitContainer1)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ReportItemFolderMove"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Move Report Item"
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
    Friend WithEvents pnlMove As System.Windows.Forms.Panel
    Friend WithEvents tlpMove As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblCurrentFolder As System.Windows.Forms.Button
    Friend WithEvents lblMoveFolder As System.Windows.Forms.Button
    Friend WithEvents lblMoveTo As System.Windows.Forms.Button
    Friend WithEvents lblSource As System.Windows.Forms.Label
    Friend WithEvents FolderSelect1 As MIROVAN.DataReportDesigner.ReportItemFolderList
End Class
End Namespace
