Namespace DataUriXlsbForms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class XlsbDataUriDialog
    Inherits ConnectionTestControl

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
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.DataUriTextBox = New System.Windows.Forms.TextBox()
        Me.lblDataURI = New System.Windows.Forms.Label()
        Me.BrowseButton = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.DataUriTextBox, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.lblDataURI, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.BrowseButton, 1, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(379, 45)
        Me.TableLayoutPanel1.TabIndex = 5
        '
        'DataUriTextBox
        '
        Me.DataUriTextBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataUriTextBox.Location = New System.Drawing.Point(3, 23)
        Me.DataUriTextBox.Name = "DataUriTextBox"
        Me.DataUriTextBox.Size = New System.Drawing.Size(183, 20)
        Me.DataUriTextBox.TabIndex = 3
        '
        'lblDataURI
        '
        Me.lblDataURI.AutoSize = True
        Me.TableLayoutPanel1.SetColumnSpan(Me.lblDataURI, 2)
        Me.lblDataURI.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblDataURI.Location = New System.Drawing.Point(3, 3)
        Me.lblDataURI.Name = "lblDataURI"
        Me.lblDataURI.Size = New System.Drawing.Size(373, 20)
        Me.lblDataURI.TabIndex = 4
        Me.lblDataURI.Text = "&File Path"
        Me.lblDataURI.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.lblDataURI, "The path to and name of the XSL(97-2006) File")
        '
        'BrowseButton
        '
        Me.BrowseButton.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BrowseButton.Image = Global.My.Resources.Resources.magnifier_16x16
        Me.BrowseButton.Location = New System.Drawing.Point(192, 23)
        Me.BrowseButton.Name = "BrowseButton"
        Me.BrowseButton.Size = New System.Drawing.Size(184, 18)
        Me.BrowseButton.TabIndex = 5
        Me.ToolTip1.SetToolTip(Me.BrowseButton, "Browse for an Microsoft Excel file...")
        Me.BrowseButton.UseVisualStyleBackColor = True
        '
        'XlsbDataUriDialog
        '
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "XlsbDataUriDialog"
        Me.Padding = New System.Windows.Forms.Padding(3)
        Me.Size = New System.Drawing.Size(385, 51)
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
