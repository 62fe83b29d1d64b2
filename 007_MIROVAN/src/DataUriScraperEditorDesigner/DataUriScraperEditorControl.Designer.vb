Imports System.ComponentModel

Namespace DataUriScraperEditorDesigner
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated(), _
ToolboxItem(False)> _
<System.ComponentModel.LicenseProvider(GetType(LicensingModel.DataStoreLicenseProvider))> _
Partial Class DataUriScraperEditorControl
    Inherits ConnectionTestControl


    'Required by the Windows Form Designer
    Private components As Object

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso Me.components IsNot Nothing Then
            DirectCast(Me.components, System.IDisposable).Dispose()
        End If
        MyBase.Dispose(disposing)

    End Sub

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DataUriScraperEditorControl))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.DataUriTextBox = New System.Windows.Forms.TextBox()
        Me.lblDataURI = New System.Windows.Forms.Label()
        Me.BrowseButton = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 19.19192!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 80.80808!))
        Me.TableLayoutPanel1.Controls.Add(Me.DataUriTextBox, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.lblDataURI, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.BrowseButton, 0, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 4
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 36.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 27.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 191.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(450, 282)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'DataUriTextBox
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.DataUriTextBox, 2)
        Me.DataUriTextBox.Dock = System.Windows.Forms.DockStyle.Top
        Me.DataUriTextBox.Location = New System.Drawing.Point(90, 43)
        Me.DataUriTextBox.Name = "DataUriTextBox"
        Me.DataUriTextBox.Size = New System.Drawing.Size(313, 20)
        Me.DataUriTextBox.TabIndex = 1
        '
        'lblDataURI
        '
        Me.lblDataURI.AutoSize = True
        Me.lblDataURI.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblDataURI.Location = New System.Drawing.Point(90, 71)
        Me.lblDataURI.Name = "lblDataURI"
        Me.lblDataURI.Size = New System.Drawing.Size(0, 13)
        Me.lblDataURI.TabIndex = 2
        '
        'BrowseButton
        '
        Me.BrowseButton.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.BrowseButton.Location = New System.Drawing.Point(3, 4)
        Me.BrowseButton.Name = "BrowseButton"
        Me.BrowseButton.Size = New System.Drawing.Size(81, 34)
        Me.BrowseButton.TabIndex = 0
        Me.BrowseButton.Text = "Browse"
        '
        'ToolTip1
        '
        '
        'DataUriScraperEditorControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "DataUriScraperEditorControl"
        Me.Size = New System.Drawing.Size(450, 282)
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
