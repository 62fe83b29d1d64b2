Imports MIROVAN
Namespace Global.DelimitedTextControls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class DelimitedTextProvider
    Inherits DataProviderControls.DataProviderControl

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
        Me.components = New System.ComponentModel.Container
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.DataUriTextBox = New System.Windows.Forms.TextBox
        Me.lblDataURI = New System.Windows.Forms.Label
        Me.BrowseButton = New System.Windows.Forms.Button
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 72.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 23.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.DataUriTextBox, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lblDataURI, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.BrowseButton, 2, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(424, 23)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'DataUriTextBox
        '
        Me.DataUriTextBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataUriTextBox.Location = New System.Drawing.Point(75, 3)
        Me.DataUriTextBox.Name = "DataUriTextBox"
        Me.DataUriTextBox.Size = New System.Drawing.Size(323, 20)
        Me.DataUriTextBox.TabIndex = 1
        '
        'lblDataURI
        '
        Me.lblDataURI.AutoSize = True
        Me.lblDataURI.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblDataURI.Location = New System.Drawing.Point(3, 0)
        Me.lblDataURI.Name = "lblDataURI"
        Me.lblDataURI.Size = New System.Drawing.Size(66, 23)
        Me.lblDataURI.TabIndex = 0
        Me.lblDataURI.Text = "Data File:"
        Me.lblDataURI.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'BrowseButton
        '
        Me.BrowseButton.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BrowseButton.Location = New System.Drawing.Point(404, 3)
        Me.BrowseButton.Name = "BrowseButton"
        Me.BrowseButton.Size = New System.Drawing.Size(17, 17)
        Me.BrowseButton.TabIndex = 2
        Me.BrowseButton.Text = "..."
        Me.ToolTip1.SetToolTip(Me.BrowseButton, "Browse for a data file.")
        Me.BrowseButton.UseVisualStyleBackColor = True
        '
        'DelimitedTextProvider
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "DelimitedTextProvider"
        Me.Size = New System.Drawing.Size(424, 23)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents DataUriTextBox As System.Windows.Forms.TextBox
    Friend WithEvents lblDataURI As System.Windows.Forms.Label
    Friend WithEvents BrowseButton As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip

End Class
End Namespace
