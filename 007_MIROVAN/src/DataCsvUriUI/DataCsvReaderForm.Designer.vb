Namespace DataCsvUriUI
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<Global.System.ComponentModel.ToolboxItem(False)> _
<System.ComponentModel.LicenseProviderAttribute(GetType(LicensingModel.DataStoreLicenseProvider))> _
Partial Class DataCsvReaderForm
    Inherits ConnectionTestControl

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso (Not components Is Nothing) Then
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DataCsvReaderForm))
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
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 134.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.DataUriTextBox, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.lblDataURI, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.BrowseButton, 1, 1)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'DataUriTextBox
        '
        resources.ApplyResources(Me.DataUriTextBox, "DataUriTextBox")
        Me.DataUriTextBox.Name = "DataUriTextBox"
        '
        'lblDataURI
        '
        resources.ApplyResources(Me.lblDataURI, "lblDataURI")
        Me.TableLayoutPanel1.SetColumnSpan(Me.lblDataURI, 2)
        Me.lblDataURI.Name = "lblDataURI"
        '
        'BrowseButton
        '
        resources.ApplyResources(Me.BrowseButton, "BrowseButton")
        Me.BrowseButton.Name = "BrowseButton"
        Me.ToolTip1.SetToolTip(Me.BrowseButton, resources.GetString("BrowseButton.ToolTip"))
        '
        'DataCsvReaderForm
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "DataCsvReaderForm"
        Me.ToolTip1.SetToolTip(Me, resources.GetString("$this.ToolTip"))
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
