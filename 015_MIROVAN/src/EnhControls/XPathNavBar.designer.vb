Namespace EnhControls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class XPathNavBar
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.lblNext = New System.Windows.Forms.Label()
        Me.lblPrevious = New System.Windows.Forms.Label()
        Me.lblRoot = New System.Windows.Forms.Label()
        Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.txtXPath = New System.Windows.Forms.TextBox()
        Me.lblXPath = New System.Windows.Forms.Label()
        Me.btnGo = New System.Windows.Forms.Button()
        Me.Line = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.btnCopyXPath = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblNext
        '
        Me.lblNext.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblNext.BackColor = System.Drawing.Color.Transparent
        Me.lblNext.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblNext.Image = Global.MIROVAN.My.Resources.Resources.full_arrow
        Me.lblNext.Location = New System.Drawing.Point(189, 4)
        Me.lblNext.Name = "lblNext"
        Me.lblNext.Size = New System.Drawing.Size(18, 18)
        Me.lblNext.TabIndex = 11
        Me.lblNext.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblNext.Visible = False
        '
        'lblPrevious
        '
        Me.lblPrevious.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblPrevious.BackColor = System.Drawing.Color.Transparent
        Me.lblPrevious.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblPrevious.Image = Global.MIROVAN.My.Resources.Resources.LeftGreenArrow
        Me.lblPrevious.Location = New System.Drawing.Point(210, 4)
        Me.lblPrevious.Name = "lblPrevious"
        Me.lblPrevious.Size = New System.Drawing.Size(18, 18)
        Me.lblPrevious.TabIndex = 10
        Me.lblPrevious.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblPrevious.Visible = False
        '
        'lblRoot
        '
        Me.lblRoot.BackColor = System.Drawing.Color.Transparent
        Me.lblRoot.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblRoot.Image = Global.MIROVAN.My.Resources.Resources.root_16_shadow
        Me.lblRoot.Location = New System.Drawing.Point(2, 3)
        Me.lblRoot.Name = "lblRoot"
        Me.lblRoot.Size = New System.Drawing.Size(20, 20)
        Me.lblRoot.TabIndex = 8
        Me.lblRoot.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblRoot.Visible = False
        '
        'ShapeContainer1
        '
        Me.ShapeContainer1.Location = New System.Drawing.Point(0, 0)
        Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.Line})
        Me.ShapeContainer1.Size = New System.Drawing.Size(540, 26)
        Me.ShapeContainer1.TabIndex = 12
        Me.ShapeContainer1.TabStop = False
        '
        'txtXPath
        '
        Me.txtXPath.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtXPath.Location = New System.Drawing.Point(234, 3)
        Me.txtXPath.Name = "txtXPath"
        Me.txtXPath.Size = New System.Drawing.Size(265, 20)
        Me.txtXPath.TabIndex = 15
        '
        'lblXPath
        '
        Me.lblXPath.Location = New System.Drawing.Point(3, 28)
        Me.lblXPath.Name = "lblXPath"
        Me.lblXPath.Size = New System.Drawing.Size(464, 100)
        Me.lblXPath.TabIndex = 16
        '
        'btnGo
        '
        Me.btnGo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnGo.Location = New System.Drawing.Point(501, 3)
        Me.btnGo.Name = "btnGo"
        Me.btnGo.Size = New System.Drawing.Size(34, 20)
        Me.btnGo.TabIndex = 17
        Me.btnGo.Text = "Go"
        Me.btnGo.UseVisualStyleBackColor = True
        '
        'Line
        '
        Me.Line.BorderColor = System.Drawing.SystemColors.ButtonShadow
        Me.Line.X1 = 4
        Me.Line.X2 = 535
        Me.Line.Y1 = 25
        Me.Line.Y2 = 25
        '
        'btnCopyXPath
        '
        Me.btnCopyXPath.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCopyXPath.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnCopyXPath.Image = Global.MIROVAN.My.Resources.Resources._226_16x16
        Me.btnCopyXPath.Location = New System.Drawing.Point(2, 3)
        Me.btnCopyXPath.Name = "btnCopyXPath"
        Me.btnCopyXPath.Size = New System.Drawing.Size(24, 20)
        Me.btnCopyXPath.TabIndex = 18
        Me.btnCopyXPath.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnCopyXPath.Visible = False
        '
        'XPathNavBar
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Controls.Add(Me.btnCopyXPath)
        Me.Controls.Add(Me.btnGo)
        Me.Controls.Add(Me.lblXPath)
        Me.Controls.Add(Me.txtXPath)
        Me.Controls.Add(Me.lblRoot)
        Me.Controls.Add(Me.lblPrevious)
        Me.Controls.Add(Me.lblNext)
        Me.Controls.Add(Me.ShapeContainer1)
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "XPathNavBar"
        Me.Size = New System.Drawing.Size(540, 26)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblNext As System.Windows.Forms.Label
    Friend WithEvents lblPrevious As System.Windows.Forms.Label
    Friend WithEvents lblRoot As System.Windows.Forms.Label
    Private WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents txtXPath As System.Windows.Forms.TextBox
    Friend WithEvents lblXPath As System.Windows.Forms.Label
    Friend WithEvents btnGo As System.Windows.Forms.Button
    Public WithEvents Line As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents btnCopyXPath As System.Windows.Forms.Button

End Class
End Namespace
