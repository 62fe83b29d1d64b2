<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class PythonPropertiesForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If components IsNot Nothing Then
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.BindingSource1 = New System.Windows.Forms.BindingSource(Me.components)
        Me.lsvVariables = New MIROVAN.EnhControls.EnhListView()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblLogID = New System.Windows.Forms.Label()
        Me.lblGlobalCount = New System.Windows.Forms.Label()
        Me.txtPython = New System.Windows.Forms.TextBox()
        Me.txtGlobalCount = New System.Windows.Forms.TextBox()
        CType(Me.BindingSource1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnClose
        '
        Me.btnClose.BackColor = System.Drawing.SystemColors.Control
        Me.btnClose.CausesValidation = False
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnClose.Location = New System.Drawing.Point(605, 448)
        Me.btnClose.Margin = New System.Windows.Forms.Padding(0)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(92, 23)
        Me.btnClose.TabIndex = 4
        Me.btnClose.Text = "&Close"
        Me.btnClose.UseVisualStyleBackColor = False
        '
        'lsvVariables
        '
        Me.lsvVariables.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lsvVariables.ColumnAutoResizeStyle = System.Windows.Forms.ColumnHeaderAutoResizeStyle.None
        Me.lsvVariables.ContextMenuStrip = Nothing
        Me.TableLayoutPanel1.SetColumnSpan(Me.lsvVariables, 2)
        Me.lsvVariables.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lsvVariables.ForeColor = System.Drawing.Color.Black
        Me.lsvVariables.HoverSelection = False
        Me.lsvVariables.Location = New System.Drawing.Point(3, 228)
        Me.lsvVariables.Name = "lsvVariables"
        Me.lsvVariables.Size = New System.Drawing.Size(691, 214)
        Me.lsvVariables.TabIndex = 7
        Me.lsvVariables.UseCompatibleStateImageBehavior = False
        Me.lsvVariables.View = System.Windows.Forms.View.Details
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 96.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.lblLogID, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lsvVariables, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.lblGlobalCount, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.txtPython, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.txtGlobalCount, 1, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 200.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(697, 445)
        Me.TableLayoutPanel1.TabIndex = 9
        '
        'lblLogID
        '
        Me.lblLogID.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblLogID.Location = New System.Drawing.Point(0, 0)
        Me.lblLogID.Margin = New System.Windows.Forms.Padding(0)
        Me.lblLogID.Name = "lblLogID"
        Me.lblLogID.Size = New System.Drawing.Size(96, 23)
        Me.lblLogID.TabIndex = 8
        Me.lblLogID.Text = "Python:"
        Me.lblLogID.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblGlobalCount
        '
        Me.lblGlobalCount.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblGlobalCount.Location = New System.Drawing.Point(0, 200)
        Me.lblGlobalCount.Margin = New System.Windows.Forms.Padding(0)
        Me.lblGlobalCount.Name = "lblGlobalCount"
        Me.lblGlobalCount.Size = New System.Drawing.Size(96, 23)
        Me.lblGlobalCount.TabIndex = 22
        Me.lblGlobalCount.Text = "Count:"
        Me.lblGlobalCount.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtPython
        '
        Me.txtPython.AcceptsReturn = True
        Me.txtPython.BackColor = System.Drawing.Color.White
        Me.txtPython.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPython.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtPython.Location = New System.Drawing.Point(99, 2)
        Me.txtPython.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txtPython.Multiline = True
        Me.txtPython.Name = "txtPython"
        Me.txtPython.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtPython.Size = New System.Drawing.Size(595, 194)
        Me.txtPython.TabIndex = 6
        '
        'txtGlobalCount
        '
        Me.txtGlobalCount.BackColor = System.Drawing.Color.White
        Me.txtGlobalCount.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtGlobalCount.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtGlobalCount.Location = New System.Drawing.Point(99, 202)
        Me.txtGlobalCount.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txtGlobalCount.Name = "txtGlobalCount"
        Me.txtGlobalCount.Size = New System.Drawing.Size(595, 20)
        Me.txtGlobalCount.TabIndex = 13
        '
        'PythonPropertiesForm
        '
        Me.AcceptButton = Me.btnClose
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(697, 473)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "PythonPropertiesForm"
        Me.Text = "Properties"
        CType(Me.BindingSource1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents BindingSource1 As System.Windows.Forms.BindingSource
    Friend WithEvents lsvVariables As EnhControls.EnhListView
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Public WithEvents lblLogID As Label
    Public WithEvents lblGlobalCount As Label
    Public WithEvents txtPython As TextBox
    Public WithEvents txtGlobalCount As TextBox
End Class
