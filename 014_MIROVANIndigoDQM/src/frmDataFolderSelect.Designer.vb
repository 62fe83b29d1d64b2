<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDataFolderSelect
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDataFolderSelect))
        Me.cmdOK = New System.Windows.Forms.Button
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer
        Me.FolderSelect1 = New MIROVAN.DataAssetDesigner.DataFolderList
        Me.pnlMove = New System.Windows.Forms.Panel
        Me.tlpMove = New System.Windows.Forms.TableLayoutPanel
        Me.lblCurrentFolder = New System.Windows.Forms.Button
        Me.lblMoveFolder = New System.Windows.Forms.Button
        Me.lblMoveTo = New System.Windows.Forms.Button
        Me.lblSource = New System.Windows.Forms.Label
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.pnlMove.SuspendLayout()
        Me.tlpMove.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdOK
        '
        resources.ApplyResources(Me.cmdOK, "cmdOK")
        Me.cmdOK.Name = "cmdOK"
        '
        'cmdCancel
        '
        resources.ApplyResources(Me.cmdCancel, "cmdCancel")
        Me.cmdCancel.Name = "cmdCancel"
        '
        'SplitContainer1
        '
        resources.ApplyResources(Me.SplitContainer1, "SplitContainer1")
        Me.SplitContainer1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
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
        '
        'FolderSelect1
        '
        Me.FolderSelect1.AllowDrop = True
        Me.FolderSelect1.CanUserEditName = True
        Me.FolderSelect1.DataFolderID = 0
        Me.FolderSelect1.DataFolderType = MIROVAN.DataAssetEngine.DataFolder.FolderTypes.SnippetManager
        resources.ApplyResources(Me.FolderSelect1, "FolderSelect1")
        Me.FolderSelect1.MoveMode = False
        Me.FolderSelect1.Name = "FolderSelect1"
        '
        'pnlMove
        '
        Me.pnlMove.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlMove.Controls.Add(Me.tlpMove)
        resources.ApplyResources(Me.pnlMove, "pnlMove")
        Me.pnlMove.Name = "pnlMove"
        '
        'tlpMove
        '
        resources.ApplyResources(Me.tlpMove, "tlpMove")
        Me.tlpMove.Controls.Add(Me.lblCurrentFolder, 1, 1)
        Me.tlpMove.Controls.Add(Me.lblMoveFolder, 1, 2)
        Me.tlpMove.Controls.Add(Me.lblMoveTo, 0, 2)
        Me.tlpMove.Controls.Add(Me.lblSource, 0, 1)
        Me.tlpMove.Name = "tlpMove"
        '
        'lblCurrentFolder
        '
        Me.lblCurrentFolder.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.lblCurrentFolder.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        resources.ApplyResources(Me.lblCurrentFolder, "lblCurrentFolder")
        Me.lblCurrentFolder.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblCurrentFolder.Name = "lblCurrentFolder"
        '
        'lblMoveFolder
        '
        Me.lblMoveFolder.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.lblMoveFolder.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        resources.ApplyResources(Me.lblMoveFolder, "lblMoveFolder")
        Me.lblMoveFolder.Name = "lblMoveFolder"
        '
        'lblMoveTo
        '
        resources.ApplyResources(Me.lblMoveTo, "lblMoveTo")
        Me.lblMoveTo.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMoveTo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblMoveTo.Name = "lblMoveTo"
        '
        'lblSource
        '
        resources.ApplyResources(Me.lblSource, "lblSource")
        Me.lblSource.Name = "lblSource"
        '
        'frmDataFolderSelect
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdOK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDataFolderSelect"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        Me.pnlMove.ResumeLayout(False)
        Me.tlpMove.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents cmdOK As System.Windows.Forms.Button
    Public WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents FolderSelect1 As MIROVAN.DataAssetDesigner.DataFolderList
    Friend WithEvents pnlMove As System.Windows.Forms.Panel
    Friend WithEvents tlpMove As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblCurrentFolder As System.Windows.Forms.Button
    Friend WithEvents lblMoveFolder As System.Windows.Forms.Button
    Friend WithEvents lblMoveTo As System.Windows.Forms.Button
    Friend WithEvents lblSource As System.Windows.Forms.Label
End Class
