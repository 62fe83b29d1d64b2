Namespace EnhControls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DataNavBar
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DataNavBar))
        Me.lblNext = New System.Windows.Forms.Label()
        Me.lblPrevious = New System.Windows.Forms.Label()
        Me.cboPageSize = New System.Windows.Forms.ComboBox()
        Me.lblFirst = New System.Windows.Forms.Label()
        Me.lblLast = New System.Windows.Forms.Label()
        Me.lblResults = New System.Windows.Forms.Label()
        Me.lblDetails = New System.Windows.Forms.Label()
        Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.LineShape1 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.lblRefresh = New System.Windows.Forms.Label()
        Me.lblCancel = New System.Windows.Forms.Label()
        Me.lblDown = New System.Windows.Forms.Label()
        Me.lblUp = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'lblNext
        '
        Me.lblNext.Image = CType(resources.GetObject("lblNext.Image"), System.Drawing.Image)
        Me.lblNext.Location = New System.Drawing.Point(132, 1)
        Me.lblNext.Name = "lblNext"
        Me.lblNext.Size = New System.Drawing.Size(24, 24)
        Me.lblNext.TabIndex = 6
        '
        'lblPrevious
        '
        Me.lblPrevious.Image = CType(resources.GetObject("lblPrevious.Image"), System.Drawing.Image)
        Me.lblPrevious.Location = New System.Drawing.Point(82, 1)
        Me.lblPrevious.Name = "lblPrevious"
        Me.lblPrevious.Size = New System.Drawing.Size(24, 24)
        Me.lblPrevious.TabIndex = 5
        '
        'cboPageSize
        '
        Me.cboPageSize.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPageSize.Location = New System.Drawing.Point(214, 3)
        Me.cboPageSize.Name = "cboPageSize"
        Me.cboPageSize.Size = New System.Drawing.Size(67, 21)
        Me.cboPageSize.TabIndex = 7
        '
        'lblFirst
        '
        Me.lblFirst.Image = CType(resources.GetObject("lblFirst.Image"), System.Drawing.Image)
        Me.lblFirst.Location = New System.Drawing.Point(44, 1)
        Me.lblFirst.Name = "lblFirst"
        Me.lblFirst.Size = New System.Drawing.Size(24, 24)
        Me.lblFirst.TabIndex = 4
        '
        'lblLast
        '
        Me.lblLast.Image = CType(resources.GetObject("lblLast.Image"), System.Drawing.Image)
        Me.lblLast.Location = New System.Drawing.Point(168, 1)
        Me.lblLast.Name = "lblLast"
        Me.lblLast.Size = New System.Drawing.Size(24, 24)
        Me.lblLast.TabIndex = 7
        '
        'lblResults
        '
        Me.lblResults.Location = New System.Drawing.Point(401, 6)
        Me.lblResults.Name = "lblResults"
        Me.lblResults.Size = New System.Drawing.Size(80, 13)
        Me.lblResults.TabIndex = 8
        Me.lblResults.Text = "Results 1-2 of 5"
        Me.lblResults.Visible = False
        '
        'lblDetails
        '
        Me.lblDetails.Location = New System.Drawing.Point(287, 6)
        Me.lblDetails.Name = "lblDetails"
        Me.lblDetails.Size = New System.Drawing.Size(102, 13)
        Me.lblDetails.TabIndex = 8
        Me.lblDetails.Text = "Page 1 of 1"
        '
        'ShapeContainer1
        '
        Me.ShapeContainer1.Location = New System.Drawing.Point(0, 0)
        Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.LineShape1})
        Me.ShapeContainer1.Size = New System.Drawing.Size(753, 27)
        Me.ShapeContainer1.TabIndex = 2
        Me.ShapeContainer1.TabStop = False
        '
        'LineShape1
        '
        Me.LineShape1.Name = "LineShape1"
        Me.LineShape1.X1 = 0
        Me.LineShape1.X2 = 1020
        Me.LineShape1.Y1 = 0
        Me.LineShape1.Y2 = 0
        '
        'lblRefresh
        '
        Me.lblRefresh.Image = CType(resources.GetObject("lblRefresh.Image"), System.Drawing.Image)
        Me.lblRefresh.Location = New System.Drawing.Point(7, 1)
        Me.lblRefresh.Name = "lblRefresh"
        Me.lblRefresh.Size = New System.Drawing.Size(24, 24)
        Me.lblRefresh.TabIndex = 3
        '
        'lblCancel
        '
        Me.lblCancel.Image = CType(resources.GetObject("lblCancel.Image"), System.Drawing.Image)
        Me.lblCancel.Location = New System.Drawing.Point(482, 1)
        Me.lblCancel.Name = "lblCancel"
        Me.lblCancel.Size = New System.Drawing.Size(24, 24)
        Me.lblCancel.TabIndex = 2
        Me.lblCancel.Visible = False
        '
        'lblDown
        '
        Me.lblDown.Image = CType(resources.GetObject("lblDown.Image"), System.Drawing.Image)
        Me.lblDown.Location = New System.Drawing.Point(719, 1)
        Me.lblDown.Name = "lblDown"
        Me.lblDown.Size = New System.Drawing.Size(24, 24)
        Me.lblDown.TabIndex = 1
        '
        'lblUp
        '
        Me.lblUp.Image = CType(resources.GetObject("lblUp.Image"), System.Drawing.Image)
        Me.lblUp.Location = New System.Drawing.Point(689, 1)
        Me.lblUp.Name = "lblUp"
        Me.lblUp.Size = New System.Drawing.Size(24, 24)
        Me.lblUp.TabIndex = 0
        '
        'DataNavBar
        '
        Me.Controls.Add(Me.ShapeContainer1)
        Me.Controls.Add(Me.lblUp)
        Me.Controls.Add(Me.lblDown)
        Me.Controls.Add(Me.lblCancel)
        Me.Controls.Add(Me.lblRefresh)
        Me.Controls.Add(Me.lblDetails)
        Me.Controls.Add(Me.lblResults)
        Me.Controls.Add(Me.lblLast)
        Me.Controls.Add(Me.lblFirst)
        Me.Controls.Add(Me.cboPageSize)
        Me.Controls.Add(Me.lblPrevious)
        Me.Controls.Add(Me.lblNext)
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "DataNavBar"
        Me.Size = New System.Drawing.Size(752, 27)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblNext As System.Windows.Forms.Label
    Friend WithEvents lblPrevious As System.Windows.Forms.Label
    Friend WithEvents cboPageSize As System.Windows.Forms.ComboBox
    Friend WithEvents lblFirst As System.Windows.Forms.Label
    Friend WithEvents lblLast As System.Windows.Forms.Label
    Friend WithEvents lblResults As System.Windows.Forms.Label
    Friend WithEvents lblDetails As System.Windows.Forms.Label
    Private WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Private WithEvents LineShape1 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents lblRefresh As System.Windows.Forms.Label
    Friend WithEvents lblCancel As System.Windows.Forms.Label
    Friend WithEvents lblDown As System.Windows.Forms.Label
    Friend WithEvents lblUp As System.Windows.Forms.Label
End Class
End Namespace
