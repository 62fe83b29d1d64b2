<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFeedStore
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.CommonDialogOpen = New System.Windows.Forms.OpenFileDialog()
        Me.tabFeedStore = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.RSSFeedStorePropertyGrid = New MIROVAN.EnhPropertyGrid.EnhPropertyGrid()
        Me.btnPathName = New System.Windows.Forms.Button()
        Me.txtPathName = New System.Windows.Forms.TextBox()
        Me.lblProvider = New System.Windows.Forms.Label()
        Me.btnClearLocal = New System.Windows.Forms.Button()
        Me.btnOpen = New System.Windows.Forms.Button()
        Me.tabFeedStore.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdOK
        '
        Me.cmdOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdOK.Location = New System.Drawing.Point(236, 424)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(75, 23)
        Me.cmdOK.TabIndex = 1
        Me.cmdOK.Text = "OK"
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.Location = New System.Drawing.Point(317, 424)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(75, 23)
        Me.cmdCancel.TabIndex = 2
        Me.cmdCancel.Text = "Cancel"
        '
        'tabFeedStore
        '
        Me.tabFeedStore.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tabFeedStore.Controls.Add(Me.TabPage1)
        Me.tabFeedStore.Location = New System.Drawing.Point(8, 8)
        Me.tabFeedStore.Name = "tabFeedStore"
        Me.tabFeedStore.SelectedIndex = 0
        Me.tabFeedStore.Size = New System.Drawing.Size(384, 408)
        Me.tabFeedStore.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.lblProvider)
        Me.TabPage1.Controls.Add(Me.txtPathName)
        Me.TabPage1.Controls.Add(Me.btnPathName)
        Me.TabPage1.Controls.Add(Me.btnOpen)
        Me.TabPage1.Controls.Add(Me.btnClearLocal)
        Me.TabPage1.Controls.Add(Me.RSSFeedStorePropertyGrid)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(376, 382)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Feed store"
        '
        'lblProvider
        '
        Me.lblProvider.AutoSize = True
        Me.lblProvider.Location = New System.Drawing.Point(6, 12)
        Me.lblProvider.Name = "lblProvider"
        Me.lblProvider.Size = New System.Drawing.Size(57, 13)
        Me.lblProvider.TabIndex = 0
        Me.lblProvider.Text = "Local path"
        '
        'txtPathName
        '
        Me.txtPathName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtPathName.Location = New System.Drawing.Point(6, 30)
        Me.txtPathName.Name = "txtPathName"
        Me.txtPathName.Size = New System.Drawing.Size(300, 20)
        Me.txtPathName.TabIndex = 1
        '
        'btnPathName
        '
        Me.btnPathName.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnPathName.Location = New System.Drawing.Point(312, 28)
        Me.btnPathName.Name = "btnPathName"
        Me.btnPathName.Size = New System.Drawing.Size(58, 23)
        Me.btnPathName.TabIndex = 2
        Me.btnPathName.Text = "..."
        '
        'btnOpen
        '
        Me.btnOpen.Location = New System.Drawing.Point(6, 56)
        Me.btnOpen.Name = "btnOpen"
        Me.btnOpen.Size = New System.Drawing.Size(120, 23)
        Me.btnOpen.TabIndex = 3
        Me.btnOpen.Text = "Open"
        '
        'btnClearLocal
        '
        Me.btnClearLocal.Location = New System.Drawing.Point(132, 56)
        Me.btnClearLocal.Name = "btnClearLocal"
        Me.btnClearLocal.Size = New System.Drawing.Size(120, 23)
        Me.btnClearLocal.TabIndex = 4
        Me.btnClearLocal.Text = "Clear"
        '
        'RSSFeedStorePropertyGrid
        '
        Me.RSSFeedStorePropertyGrid.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RSSFeedStorePropertyGrid.Location = New System.Drawing.Point(6, 86)
        Me.RSSFeedStorePropertyGrid.Name = "RSSFeedStorePropertyGrid"
        Me.RSSFeedStorePropertyGrid.Size = New System.Drawing.Size(364, 290)
        Me.RSSFeedStorePropertyGrid.TabIndex = 5
        '
        'frmFeedStore
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(400, 455)
        Me.Controls.Add(Me.tabFeedStore)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.cmdCancel)
        Me.Name = "frmFeedStore"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Feed Store"
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.tabFeedStore.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Private components As System.ComponentModel.IContainer
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents cmdOK As System.Windows.Forms.Button
    Public WithEvents cmdCancel As System.Windows.Forms.Button
    Public CommonDialogOpen As System.Windows.Forms.OpenFileDialog
    Friend WithEvents tabFeedStore As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents RSSFeedStorePropertyGrid As MIROVAN.EnhPropertyGrid.EnhPropertyGrid
    Public WithEvents btnPathName As System.Windows.Forms.Button
    Public WithEvents txtPathName As System.Windows.Forms.TextBox
    Public WithEvents lblProvider As System.Windows.Forms.Label
    Friend WithEvents btnClearLocal As System.Windows.Forms.Button
    Friend WithEvents btnOpen As System.Windows.Forms.Button
End Class
