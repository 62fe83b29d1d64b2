Imports System.ComponentModel

Namespace DataUriScraperBuilderDesigner
<System.ComponentModel.LicenseProvider(GetType(LicensingModel.DataStoreLicenseProvider))> _
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated(), _
ToolboxItem(False)> _
Partial Class DataUriScraperBuilderControl
    Inherits ConnectionTestControl


    'Required by the Windows Form Designer
    Private components As Object


    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                DirectCast(components, System.IDisposable).Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try

    End Sub

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.BrowseButton = New System.Windows.Forms.Button()
        Me.lblDataURI = New System.Windows.Forms.Label()
        Me.DataUriTextBox = New System.Windows.Forms.TextBox()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolTip1
        '
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 19.19192!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 80.80808!))
        Me.TableLayoutPanel1.Controls.Add(Me.BrowseButton, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lblDataURI, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.DataUriTextBox, 1, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 4
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 36.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 27.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(450, 280)
        Me.TableLayoutPanel1.TabIndex = 0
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
        'lblDataURI
        '
        Me.lblDataURI.AutoSize = True
        Me.lblDataURI.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblDataURI.Location = New System.Drawing.Point(90, 71)
        Me.lblDataURI.Name = "lblDataURI"
        Me.lblDataURI.Size = New System.Drawing.Size(0, 13)
        Me.lblDataURI.TabIndex = 2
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
        'DataUriScraperBuilderControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "DataUriScraperBuilderControl"
        Me.Size = New System.Drawing.Size(450, 280)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents BrowseButton As System.Windows.Forms.Button
    Friend WithEvents lblDataURI As System.Windows.Forms.Label
    Friend WithEvents DataUriTextBox As System.Windows.Forms.TextBox

End Class
End Namespace
