<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class OptionsExecution
    Inherits OptionsBase

    'Component overrides dispose to clean up the component list.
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
        Me.components = New System.ComponentModel.Container
        Me.chkEnableDataCommandAutoExecute = New System.Windows.Forms.CheckBox
        Me.chkEnableExecutionPlanAutoExecute = New System.Windows.Forms.CheckBox
        Me.lblExecution = New System.Windows.Forms.Label
        Me.Label41 = New System.Windows.Forms.Label
        Me.imgClock = New System.Windows.Forms.PictureBox
        Me.chkScheduleUpdateViews = New System.Windows.Forms.CheckBox
        Me.lblScheduling = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        CType(Me.imgClock, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'chkEnableDataCommandAutoExecute
        '
        Me.chkEnableDataCommandAutoExecute.AutoSize = True
        Me.chkEnableDataCommandAutoExecute.Checked = True
        Me.chkEnableDataCommandAutoExecute.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkEnableDataCommandAutoExecute.Location = New System.Drawing.Point(43, 138)
        Me.chkEnableDataCommandAutoExecute.Name = "chkEnableDataCommandAutoExecute"
        Me.chkEnableDataCommandAutoExecute.Size = New System.Drawing.Size(274, 24)
        Me.chkEnableDataCommandAutoExecute.TabIndex = 68
        Me.chkEnableDataCommandAutoExecute.Text = "Enable automatic execution of Data Command"
        Me.chkEnableDataCommandAutoExecute.UseVisualStyleBackColor = True
        '
        'chkEnableExecutionPlanAutoExecute
        '
        Me.chkEnableExecutionPlanAutoExecute.AutoSize = True
        Me.chkEnableExecutionPlanAutoExecute.Checked = True
        Me.chkEnableExecutionPlanAutoExecute.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkEnableExecutionPlanAutoExecute.Location = New System.Drawing.Point(43, 168)
        Me.chkEnableExecutionPlanAutoExecute.Name = "chkEnableExecutionPlanAutoExecute"
        Me.chkEnableExecutionPlanAutoExecute.Size = New System.Drawing.Size(296, 24)
        Me.chkEnableExecutionPlanAutoExecute.TabIndex = 67
        Me.chkEnableExecutionPlanAutoExecute.Text = "Enable automatic execution of Execution Plan"
        Me.chkEnableExecutionPlanAutoExecute.UseVisualStyleBackColor = True
        '
        'lblExecution
        '
        Me.lblExecution.AutoSize = True
        Me.lblExecution.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold)
        Me.lblExecution.Location = New System.Drawing.Point(38, 111)
        Me.lblExecution.Margin = New System.Windows.Forms.Padding(4, 1, 4, 0)
        Me.lblExecution.Name = "lblExecution"
        Me.lblExecution.Size = New System.Drawing.Size(104, 25)
        Me.lblExecution.TabIndex = 65
        Me.lblExecution.Text = "Execution"
        Me.lblExecution.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Font = New System.Drawing.Font("Segoe UI", 20.0!, System.Drawing.FontStyle.Regular)
        Me.Label41.Location = New System.Drawing.Point(80, 38)
        Me.Label41.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(157, 41)
        Me.Label41.TabIndex = 64
        Me.Label41.Text = "Options - Runtime"
        '
        'imgClock
        '
        Me.imgClock.Image = Global.MIROVAN.IndigoDQM.My.Resources.ImageResourcesOptions.gear_48x48
        Me.imgClock.InitialImage = Nothing
        Me.imgClock.Location = New System.Drawing.Point(29, 23)
        Me.imgClock.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.imgClock.Name = "imgClock"
        Me.imgClock.Size = New System.Drawing.Size(48, 48)
        Me.imgClock.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.imgClock.TabIndex = 63
        Me.imgClock.TabStop = False
        '
        'chkScheduleUpdateViews
        '
        Me.chkScheduleUpdateViews.AutoSize = True
        Me.chkScheduleUpdateViews.Checked = True
        Me.chkScheduleUpdateViews.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkScheduleUpdateViews.Location = New System.Drawing.Point(43, 225)
        Me.chkScheduleUpdateViews.Name = "chkScheduleUpdateViews"
        Me.chkScheduleUpdateViews.Size = New System.Drawing.Size(272, 24)
        Me.chkScheduleUpdateViews.TabIndex = 70
        Me.chkScheduleUpdateViews.Text = "Automatically update a View as it's data changes"
        Me.chkScheduleUpdateViews.UseVisualStyleBackColor = True
        '
        'lblScheduling
        '
        Me.lblScheduling.AutoSize = True
        Me.lblScheduling.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold)
        Me.lblScheduling.Location = New System.Drawing.Point(38, 198)
        Me.lblScheduling.Margin = New System.Windows.Forms.Padding(4, 1, 4, 0)
        Me.lblScheduling.Name = "lblScheduling"
        Me.lblScheduling.Size = New System.Drawing.Size(107, 25)
        Me.lblScheduling.TabIndex = 69
        Me.lblScheduling.Text = "Scheduling"
        Me.lblScheduling.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 20.0!, System.Drawing.FontStyle.Regular)
        Me.Label1.Location = New System.Drawing.Point(80, 38)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(157, 41)
        Me.Label1.TabIndex = 71
        Me.Label1.Text = "Options - Runtime"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = Global.MIROVAN.IndigoDQM.My.Resources.ImageResourcesOptions.MultiLanguage_256x256
        Me.PictureBox1.Location = New System.Drawing.Point(382, 300)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(0, 0)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabIndex = 72
        Me.PictureBox1.TabStop = False
        '
        'OptionsExecution
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.chkScheduleUpdateViews)
        Me.Controls.Add(Me.lblScheduling)
        Me.Controls.Add(Me.chkEnableDataCommandAutoExecute)
        Me.Controls.Add(Me.chkEnableExecutionPlanAutoExecute)
        Me.Controls.Add(Me.lblExecution)
        Me.Controls.Add(Me.Label41)
        Me.Controls.Add(Me.imgClock)
        Me.Margin = New System.Windows.Forms.Padding(5, 5, 5, 5)
        Me.Name = "OptionsExecution"
        Me.Size = New System.Drawing.Size(706, 739)
        CType(Me.imgClock, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents chkEnableDataCommandAutoExecute As System.Windows.Forms.CheckBox
    Public WithEvents chkEnableExecutionPlanAutoExecute As System.Windows.Forms.CheckBox
    Public WithEvents lblExecution As System.Windows.Forms.Label
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Public WithEvents imgClock As System.Windows.Forms.PictureBox
    Public WithEvents chkScheduleUpdateViews As System.Windows.Forms.CheckBox
    Public WithEvents lblScheduling As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents PictureBox1 As System.Windows.Forms.PictureBox

End Class
