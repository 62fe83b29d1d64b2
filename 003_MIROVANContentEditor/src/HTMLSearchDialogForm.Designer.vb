<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class HTMLSearchDialogForm
	Inherits System.Windows.Forms.Form
	
	'Form 重写 Dispose，以清理组件列表。
	<System.Diagnostics.DebuggerNonUserCode()> _
	Protected Overrides Overloads Sub Dispose(ByVal disposing As Boolean)
		Try
		Finally
			MyBase.Dispose(disposing)
		End Try
	End Sub
	
	'Windows 窗体设计器所必需的
	Private components As System.ComponentModel.IContainer
	
	Private WithEvents downButton As System.Windows.Forms.RadioButton
	Private WithEvents matchCase As System.Windows.Forms.CheckBox
	Private WithEvents btnCancel As System.Windows.Forms.Button
	Private WithEvents btnFind As System.Windows.Forms.Button
	Private WithEvents searchString As System.Windows.Forms.TextBox
	Private WithEvents groupBox1 As System.Windows.Forms.GroupBox
	Private WithEvents upButton As System.Windows.Forms.RadioButton
	Private WithEvents matchWholeWord As System.Windows.Forms.CheckBox
	Private WithEvents label1 As System.Windows.Forms.Label
	
	'注意: 以下过程是 Windows 窗体设计器所必需的。
	'可以使用 Windows 窗体设计器修改它。
	'不要使用代码编辑器修改它。
	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
		Me.downButton = New System.Windows.Forms.RadioButton()
		Me.matchCase = New System.Windows.Forms.CheckBox()
		Me.btnCancel = New System.Windows.Forms.Button()
		Me.btnFind = New System.Windows.Forms.Button()
		Me.searchString = New System.Windows.Forms.TextBox()
		Me.groupBox1 = New System.Windows.Forms.GroupBox()
		Me.upButton = New System.Windows.Forms.RadioButton()
		Me.matchWholeWord = New System.Windows.Forms.CheckBox()
		Me.label1 = New System.Windows.Forms.Label()
		Me.groupBox1.SuspendLayout
		Me.SuspendLayout
		'
		'downButton
		'
		Me.downButton.Checked = true
		Me.downButton.Location = New System.Drawing.Point(56, 16)
		Me.downButton.Name = "downButton"
		Me.downButton.Size = New System.Drawing.Size(50, 16)
		Me.downButton.TabIndex = 9
		Me.downButton.TabStop = true
		Me.downButton.Text = "向下"
		'
		'matchCase
		'
		Me.matchCase.Location = New System.Drawing.Point(11, 16)
		Me.matchCase.Name = "matchCase"
		Me.matchCase.Size = New System.Drawing.Size(118, 16)
		Me.matchCase.TabIndex = 10
		Me.matchCase.Text = "大小写匹配(&&C)"
		'
		'btnCancel
		'
		Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.btnCancel.Location = New System.Drawing.Point(281, 47)
		Me.btnCancel.Name = "btnCancel"
		Me.btnCancel.Size = New System.Drawing.Size(88, 23)
		Me.btnCancel.TabIndex = 6
		Me.btnCancel.Text = "取消"
		'
		'btnFind
		'
		Me.btnFind.Location = New System.Drawing.Point(281, 14)
		Me.btnFind.Name = "btnFind"
		Me.btnFind.Size = New System.Drawing.Size(88, 23)
		Me.btnFind.TabIndex = 5
		Me.btnFind.Text = "查找下一个(&&F)"
		'
		'searchString
		'
		Me.searchString.Location = New System.Drawing.Point(88, 16)
		Me.searchString.Name = "searchString"
		Me.searchString.Size = New System.Drawing.Size(176, 21)
		Me.searchString.TabIndex = 4
		'
		'groupBox1
		'
		Me.groupBox1.Controls.Add(Me.downButton)
		Me.groupBox1.Controls.Add(Me.upButton)
		Me.groupBox1.Location = New System.Drawing.Point(264, 61)
		Me.groupBox1.Name = "groupBox1"
		Me.groupBox1.Size = New System.Drawing.Size(112, 40)
		Me.groupBox1.TabIndex = 3
		Me.groupBox1.TabStop = false
		Me.groupBox1.Text = "方向"
		'
		'upButton
		'
		Me.upButton.Location = New System.Drawing.Point(6, 16)
		Me.upButton.Name = "upButton"
		Me.upButton.Size = New System.Drawing.Size(47, 16)
		Me.upButton.TabIndex = 7
		Me.upButton.Text = "向上"
		'
		'matchWholeWord
		'
		Me.matchWholeWord.Location = New System.Drawing.Point(11, 38)
		Me.matchWholeWord.Name = "matchWholeWord"
		Me.matchWholeWord.Size = New System.Drawing.Size(118, 24)
		Me.matchWholeWord.TabIndex = 8
		Me.matchWholeWord.Text = "全字匹配(&&W)"
		'
		'label1
		'
		Me.label1.Location = New System.Drawing.Point(16, 16)
		Me.label1.Name = "label1"
		Me.label1.Size = New System.Drawing.Size(72, 21)
		Me.label1.TabIndex = 2
		Me.label1.Text = "查找字符串(&&N)"
		Me.label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'HTMLSearchDialogForm
		'
		Me.AcceptButton = Me.btnFind
		Me.CancelButton = Me.btnCancel
		Me.ClientSize = New System.Drawing.Size(381, 113)
		Me.Controls.Add(Me.groupBox1)
		Me.Controls.Add(Me.matchWholeWord)
		Me.Controls.Add(Me.btnCancel)
		Me.Controls.Add(Me.btnFind)
		Me.Controls.Add(Me.searchString)
		Me.Controls.Add(Me.label1)
		Me.Controls.Add(Me.matchCase)
		Me.ForeColor = System.Drawing.Color.Black
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
		Me.Name = "HTMLSearchDialogForm"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "文本查找"
		Me.groupBox1.ResumeLayout(false)
		Me.ResumeLayout(false)
		Me.PerformLayout
	End Sub
End Class
