<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TextComparerFilesForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(TextComparerFilesForm))
        Me.groupBox1 = New System.Windows.Forms.GroupBox()
        Me.rbSlow = New System.Windows.Forms.RadioButton()
        Me.rbMedium = New System.Windows.Forms.RadioButton()
        Me.rbFast = New System.Windows.Forms.RadioButton()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnFile2 = New System.Windows.Forms.Button()
        Me.txtFile2 = New System.Windows.Forms.TextBox()
        Me.txtFile1 = New System.Windows.Forms.TextBox()
        Me.btnFile1 = New System.Windows.Forms.Button()
        Me.lblFile2 = New System.Windows.Forms.Label()
        Me.lblFile1 = New System.Windows.Forms.Label()
        Me.btnCompare = New System.Windows.Forms.Button()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.groupBox1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'groupBox1
        '
        Me.groupBox1.AccessibleDescription = Nothing
        Me.groupBox1.AccessibleName = Nothing
        resources.ApplyResources(Me.groupBox1, "groupBox1")
        Me.groupBox1.BackgroundImage = Nothing
        Me.groupBox1.Controls.Add(Me.rbSlow)
        Me.groupBox1.Controls.Add(Me.rbMedium)
        Me.groupBox1.Controls.Add(Me.rbFast)
        Me.groupBox1.Font = Nothing
        Me.groupBox1.Name = "groupBox1"
        Me.groupBox1.TabStop = False
        '
        'rbSlow
        '
        Me.rbSlow.AccessibleDescription = Nothing
        Me.rbSlow.AccessibleName = Nothing
        resources.ApplyResources(Me.rbSlow, "rbSlow")
        Me.rbSlow.BackgroundImage = Nothing
        Me.rbSlow.Font = Nothing
        Me.rbSlow.Name = "rbSlow"
        Me.rbSlow.TabStop = True
        Me.rbSlow.UseVisualStyleBackColor = True
        '
        'rbMedium
        '
        Me.rbMedium.AccessibleDescription = Nothing
        Me.rbMedium.AccessibleName = Nothing
        resources.ApplyResources(Me.rbMedium, "rbMedium")
        Me.rbMedium.BackgroundImage = Nothing
        Me.rbMedium.Font = Nothing
        Me.rbMedium.Name = "rbMedium"
        Me.rbMedium.TabStop = True
        Me.rbMedium.UseVisualStyleBackColor = True
        '
        'rbFast
        '
        Me.rbFast.AccessibleDescription = Nothing
        Me.rbFast.AccessibleName = Nothing
        resources.ApplyResources(Me.rbFast, "rbFast")
        Me.rbFast.BackgroundImage = Nothing
        Me.rbFast.Font = Nothing
        Me.rbFast.Name = "rbFast"
        Me.rbFast.TabStop = True
        Me.rbFast.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.AccessibleDescription = Nothing
        Me.btnClose.AccessibleName = Nothing
        resources.ApplyResources(Me.btnClose, "btnClose")
        Me.btnClose.BackgroundImage = Nothing
        Me.btnClose.Font = Nothing
        Me.btnClose.Name = "btnClose"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'btnFile2
        '
        Me.btnFile2.AccessibleDescription = Nothing
        Me.btnFile2.AccessibleName = Nothing
        resources.ApplyResources(Me.btnFile2, "btnFile2")
        Me.btnFile2.BackgroundImage = Nothing
        Me.btnFile2.Font = Nothing
        Me.btnFile2.Name = "btnFile2"
        Me.btnFile2.UseVisualStyleBackColor = True
        '
        'txtFile2
        '
        Me.txtFile2.AccessibleDescription = Nothing
        Me.txtFile2.AccessibleName = Nothing
        resources.ApplyResources(Me.txtFile2, "txtFile2")
        Me.txtFile2.BackgroundImage = Nothing
        Me.txtFile2.Font = Nothing
        Me.txtFile2.Name = "txtFile2"
        '
        'txtFile1
        '
        Me.txtFile1.AccessibleDescription = Nothing
        Me.txtFile1.AccessibleName = Nothing
        resources.ApplyResources(Me.txtFile1, "txtFile1")
        Me.txtFile1.BackgroundImage = Nothing
        Me.txtFile1.Font = Nothing
        Me.txtFile1.Name = "txtFile1"
        '
        'btnFile1
        '
        Me.btnFile1.AccessibleDescription = Nothing
        Me.btnFile1.AccessibleName = Nothing
        resources.ApplyResources(Me.btnFile1, "btnFile1")
        Me.btnFile1.BackgroundImage = Nothing
        Me.btnFile1.Font = Nothing
        Me.btnFile1.Name = "btnFile1"
        Me.btnFile1.UseVisualStyleBackColor = True
        '
        'lblFile2
        '
        Me.lblFile2.AccessibleDescription = Nothing
        Me.lblFile2.AccessibleName = Nothing
        resources.ApplyResources(Me.lblFile2, "lblFile2")
        Me.lblFile2.Font = Nothing
        Me.lblFile2.Name = "lblFile2"
        '
        'lblFile1
        '
        Me.lblFile1.AccessibleDescription = Nothing
        Me.lblFile1.AccessibleName = Nothing
        resources.ApplyResources(Me.lblFile1, "lblFile1")
        Me.lblFile1.Font = Nothing
        Me.lblFile1.Name = "lblFile1"
        '
        'btnCompare
        '
        Me.btnCompare.AccessibleDescription = Nothing
        Me.btnCompare.AccessibleName = Nothing
        resources.ApplyResources(Me.btnCompare, "btnCompare")
        Me.btnCompare.BackgroundImage = Nothing
        Me.btnCompare.Font = Nothing
        Me.btnCompare.Name = "btnCompare"
        Me.btnCompare.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        Me.PictureBox1.AccessibleDescription = Nothing
        Me.PictureBox1.AccessibleName = Nothing
        resources.ApplyResources(Me.PictureBox1, "PictureBox1")
        Me.PictureBox1.Image = Global.MIROVAN.ContentEditor.My.Resources.Resources.Splash_480x480
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.TabStop = False
        '
        'TextComparerFilesForm
        '
        Me.AcceptButton = Me.btnCompare
        Me.AccessibleDescription = Nothing
        Me.AccessibleName = Nothing
        resources.ApplyResources(Me, "$this")
        Me.BackgroundImage = Nothing
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnFile2)
        Me.Controls.Add(Me.txtFile2)
        Me.Controls.Add(Me.txtFile1)
        Me.Controls.Add(Me.btnFile1)
        Me.Controls.Add(Me.lblFile2)
        Me.Controls.Add(Me.lblFile1)
        Me.Controls.Add(Me.btnCompare)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.groupBox1)
        Me.Font = Nothing
        Me.Icon = Nothing
        Me.Name = "TextComparerFilesForm"
        Me.groupBox1.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents groupBox1 As System.Windows.Forms.GroupBox
    Private WithEvents rbSlow As System.Windows.Forms.RadioButton
    Private WithEvents rbMedium As System.Windows.Forms.RadioButton
    Private WithEvents rbFast As System.Windows.Forms.RadioButton
    Private WithEvents btnClose As System.Windows.Forms.Button
    Private WithEvents btnFile2 As System.Windows.Forms.Button
    Private WithEvents txtFile2 As System.Windows.Forms.TextBox
    Private WithEvents txtFile1 As System.Windows.Forms.TextBox
    Private WithEvents btnFile1 As System.Windows.Forms.Button
    Private WithEvents lblFile2 As System.Windows.Forms.Label
    Private WithEvents lblFile1 As System.Windows.Forms.Label
    Private WithEvents btnCompare As System.Windows.Forms.Button
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
End Class
