<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class OptionsDataStore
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
        Me.DataStoreProperties = New MIROVAN.EnhPropertyGrid.EnhPropertyGrid
        Me.label25 = New System.Windows.Forms.Label
        Me.lblDataStores = New System.Windows.Forms.Label
        Me.Label41 = New System.Windows.Forms.Label
        Me.imgClock = New System.Windows.Forms.PictureBox
        Me.DataUriTextBox = New System.Windows.Forms.TextBox
        Me.BrowseButton = New System.Windows.Forms.Button
        Me.lblActiveStore = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        CType(Me.imgClock, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DataStoreProperties
        '
        Me.DataStoreProperties.Location = New System.Drawing.Point(29, 200)
        Me.DataStoreProperties.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.DataStoreProperties.Name = "DataStoreProperties"
        Me.DataStoreProperties.SelectedObject = Nothing
        Me.DataStoreProperties.Size = New System.Drawing.Size(649, 507)
        Me.DataStoreProperties.TabIndex = 0
        Me.DataStoreProperties.UseThemedRendering = False
        '
        'label25
        '
        Me.label25.Location = New System.Drawing.Point(24, 159)
        Me.label25.Name = "label25"
        Me.label25.Size = New System.Drawing.Size(323, 25)
        Me.label25.TabIndex = 69
        Me.label25.Text = "Configure default data store for this model."
        '
        'lblDataStores
        '
        Me.lblDataStores.AutoSize = True
        Me.lblDataStores.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold)
        Me.lblDataStores.Location = New System.Drawing.Point(23, 123)
        Me.lblDataStores.Margin = New System.Windows.Forms.Padding(4, 1, 4, 0)
        Me.lblDataStores.Name = "lblDataStores"
        Me.lblDataStores.Size = New System.Drawing.Size(126, 25)
        Me.lblDataStores.TabIndex = 68
        Me.lblDataStores.Text = "Data Stores"
        Me.lblDataStores.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Font = New System.Drawing.Font("Segoe UI", 20.0!, System.Drawing.FontStyle.Regular)
        Me.Label41.Location = New System.Drawing.Point(87, 42)
        Me.Label41.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(196, 41)
        Me.Label41.TabIndex = 64
        Me.Label41.Text = "Options - Data"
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
        'DataUriTextBox
        '
        Me.DataUriTextBox.Enabled = False
        Me.DataUriTextBox.Location = New System.Drawing.Point(29, 88)
        Me.DataUriTextBox.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.DataUriTextBox.Name = "DataUriTextBox"
        Me.DataUriTextBox.Size = New System.Drawing.Size(544, 26)
        Me.DataUriTextBox.TabIndex = 73
        '
        'BrowseButton
        '
        Me.BrowseButton.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.BrowseButton.Location = New System.Drawing.Point(581, 87)
        Me.BrowseButton.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.BrowseButton.Name = "BrowseButton"
        Me.BrowseButton.Size = New System.Drawing.Size(96, 29)
        Me.BrowseButton.TabIndex = 74
        Me.BrowseButton.Text = "Browse..."
        Me.BrowseButton.UseVisualStyleBackColor = False
        '
        'lblActiveStore
        '
        Me.lblActiveStore.Location = New System.Drawing.Point(27, 66)
        Me.lblActiveStore.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblActiveStore.Name = "lblActiveStore"
        Me.lblActiveStore.Size = New System.Drawing.Size(576, 19)
        Me.lblActiveStore.TabIndex = 75
        Me.lblActiveStore.Text = "Active Data & Encryption Profile:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Label2.Location = New System.Drawing.Point(26, 128)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 1, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(285, 25)
        Me.Label2.TabIndex = 76
        Me.Label2.Text = "Data & Encryption Profile Properties"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'OptionsDataStore
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lblActiveStore)
        Me.Controls.Add(Me.BrowseButton)
        Me.Controls.Add(Me.DataUriTextBox)
        Me.Controls.Add(Me.label25)
        Me.Controls.Add(Me.lblDataStores)
        Me.Controls.Add(Me.Label41)
        Me.Controls.Add(Me.imgClock)
        Me.Controls.Add(Me.DataStoreProperties)
        Me.Margin = New System.Windows.Forms.Padding(5, 5, 5, 5)
        Me.Name = "OptionsDataStore"
        Me.Size = New System.Drawing.Size(706, 739)
        CType(Me.imgClock, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents DataStoreProperties As MIROVAN.EnhPropertyGrid.EnhPropertyGrid
    Private WithEvents label25 As System.Windows.Forms.Label
    Public WithEvents lblDataStores As System.Windows.Forms.Label
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Public WithEvents imgClock As System.Windows.Forms.PictureBox
    Friend WithEvents DataUriTextBox As System.Windows.Forms.TextBox
    Friend WithEvents BrowseButton As System.Windows.Forms.Button
    Public WithEvents lblActiveStore As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label

End Class
