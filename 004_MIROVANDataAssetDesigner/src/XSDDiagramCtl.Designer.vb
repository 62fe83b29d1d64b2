<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class XSDDiagramCtl

    Private components As System.ComponentModel.IContainer

    Private WithEvents hScrollBar As System.Windows.Forms.HScrollBar
    Private WithEvents vScrollBar As System.Windows.Forms.VScrollBar
    Friend WithEvents XSDDiagram As MIROVAN.DataAssetDesigner.XSDDiagramBase

#Region "Component Designer generated code"

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub dispose(ByVal disposing As Boolean)
        If disposing Then
            If (Not Me.components Is Nothing) Then
                Me.components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    <DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.hScrollBar = New System.Windows.Forms.HScrollBar()
        Me.vScrollBar = New System.Windows.Forms.VScrollBar()
        Me.XSDDiagram = New MIROVAN.DataAssetDesigner.XSDDiagramBase()
        Me.SuspendLayout()
        '
        'hScrollBar
        '
        Me.hScrollBar.Location = New System.Drawing.Point(-3, 171)
        Me.hScrollBar.Name = "hScrollBar"
        Me.hScrollBar.Size = New System.Drawing.Size(240, 16)
        Me.hScrollBar.TabIndex = 9
        '
        'vScrollBar
        '
        Me.vScrollBar.Dock = System.Windows.Forms.DockStyle.Right
        Me.vScrollBar.Location = New System.Drawing.Point(237, 0)
        Me.vScrollBar.Name = "vScrollBar"
        Me.vScrollBar.Size = New System.Drawing.Size(16, 171)
        Me.vScrollBar.TabIndex = 8
        '
        'XSDDiagram
        '
        Me.XSDDiagram.Location = New System.Drawing.Point(5, 5)
        Me.XSDDiagram.Name = "XSDDiagram"
        Me.XSDDiagram.Size = New System.Drawing.Size(161, 138)
        Me.XSDDiagram.TabIndex = 13
        '
        'XSDDiagramCtl
        '
        Me.BackColor = System.Drawing.SystemColors.Window
        Me.Controls.Add(Me.XSDDiagram)
        Me.Controls.Add(Me.vScrollBar)
        Me.Controls.Add(Me.hScrollBar)
        Me.Name = "XSDDiagramCtl"
        Me.Size = New System.Drawing.Size(253, 187)
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
