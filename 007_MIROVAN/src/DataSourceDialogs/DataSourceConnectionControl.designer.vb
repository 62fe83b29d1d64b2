Namespace DataSourceDialogs
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated(), Global.System.ComponentModel.ToolboxItem(False)> _
Partial Friend Class DataSourceConnectionControl
    Inherits ConnectionTestControl

    Private components As Object

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        MyBase.Dispose(disposing)
    End Sub
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.MainTabControl = New System.Windows.Forms.TabControl()
        Me.DSNTabPage = New System.Windows.Forms.TabPage()
        Me.DSNLessTabPage = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.DSNCombo = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.UserNameTextBox = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.PasswordTextBox = New System.Windows.Forms.TextBox()
        Me.RefreshDSNButton = New System.Windows.Forms.Button()
        Me.BuildDSNButton = New System.Windows.Forms.Button()
        Me.CnnStrDSNTextBox = New System.Windows.Forms.TextBox()
        Me.CnnStrLinkLabel = New System.Windows.Forms.LinkLabel()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.DriversCombo = New System.Windows.Forms.ComboBox()
        Me.CnnStrTextBox = New System.Windows.Forms.TextBox()
        Me.BuildButton = New System.Windows.Forms.Button()
        Me.PlusMinusImageList = New System.Windows.Forms.ImageList()
        Me.MainTabControl.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1 (data source name, user, password)
        '
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 120.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 80.0!))
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(400, 90)
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 29.0!))
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Data &source name:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.DSNCombo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DSNCombo.Name = "DSNCombo"
        Me.TableLayoutPanel1.Controls.Add(Me.Label1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.DSNCombo, 1, 0)
        Me.RefreshDSNButton.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RefreshDSNButton.Name = "RefreshDSNButton"
        Me.RefreshDSNButton.Text = "&Refresh"
        Me.TableLayoutPanel1.Controls.Add(Me.RefreshDSNButton, 2, 0)
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 29.0!))
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "&User name:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.UserNameTextBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UserNameTextBox.Name = "UserNameTextBox"
        Me.TableLayoutPanel1.Controls.Add(Me.Label2, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.UserNameTextBox, 1, 1)
        Me.BuildDSNButton.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BuildDSNButton.Name = "BuildDSNButton"
        Me.BuildDSNButton.Text = "&Build..."
        Me.TableLayoutPanel1.Controls.Add(Me.BuildDSNButton, 2, 1)
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 29.0!))
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "&Password:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.PasswordTextBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PasswordTextBox.Name = "PasswordTextBox"
        Me.TableLayoutPanel1.Controls.Add(Me.Label3, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.PasswordTextBox, 1, 2)
        Me.PasswordTextBox.UseSystemPasswordChar = True
        '
        'CnnStrLinkLabel, CnnStrDSNTextBox (the connection string the page builds)
        '
        Me.CnnStrLinkLabel.Dock = System.Windows.Forms.DockStyle.Top
        Me.CnnStrLinkLabel.Name = "CnnStrLinkLabel"
        Me.CnnStrLinkLabel.Text = "Connection string"
        Me.CnnStrDSNTextBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CnnStrDSNTextBox.Multiline = True
        Me.CnnStrDSNTextBox.Name = "CnnStrDSNTextBox"
        '
        'DSNTabPage
        '
        Me.DSNTabPage.Controls.Add(Me.CnnStrDSNTextBox)
        Me.DSNTabPage.Controls.Add(Me.CnnStrLinkLabel)
        Me.DSNTabPage.Controls.Add(Me.TableLayoutPanel1)
        Me.DSNTabPage.Name = "DSNTabPage"
        Me.DSNTabPage.Text = "Data Source Name"
        '
        'DSNLessTabPage
        '
        Me.Label7.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label7.Name = "Label7"
        Me.Label7.Text = "&Driver:"
        Me.DriversCombo.Dock = System.Windows.Forms.DockStyle.Top
        Me.DriversCombo.Name = "DriversCombo"
        Me.CnnStrTextBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CnnStrTextBox.Multiline = True
        Me.CnnStrTextBox.Name = "CnnStrTextBox"
        Me.BuildButton.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.BuildButton.Name = "BuildButton"
        Me.BuildButton.Text = "&Build..."
        Me.DSNLessTabPage.Controls.Add(Me.CnnStrTextBox)
        Me.DSNLessTabPage.Controls.Add(Me.BuildButton)
        Me.DSNLessTabPage.Controls.Add(Me.DriversCombo)
        Me.DSNLessTabPage.Controls.Add(Me.Label7)
        Me.DSNLessTabPage.Name = "DSNLessTabPage"
        Me.DSNLessTabPage.Text = "Connection String"
        '
        'MainTabControl
        '
        Me.MainTabControl.Controls.Add(Me.DSNTabPage)
        Me.MainTabControl.Controls.Add(Me.DSNLessTabPage)
        Me.MainTabControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MainTabControl.Name = "MainTabControl"
        '
        'DataSourceConnectionControl
        '
        Me.Controls.Add(Me.MainTabControl)
        Me.Name = "DataSourceConnectionControl"
        Me.Size = New System.Drawing.Size(420, 240)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.MainTabControl.ResumeLayout(False)
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents DSNLessTabPage As System.Windows.Forms.TabPage
    Friend WithEvents DriversCombo As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents BuildButton As System.Windows.Forms.Button
    Friend WithEvents CnnStrTextBox As System.Windows.Forms.TextBox
    Friend WithEvents DSNTabPage As System.Windows.Forms.TabPage
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents UserNameTextBox As System.Windows.Forms.TextBox
    Friend WithEvents DSNCombo As System.Windows.Forms.ComboBox
    Friend WithEvents RefreshDSNButton As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents PasswordTextBox As System.Windows.Forms.TextBox
    Friend WithEvents BuildDSNButton As System.Windows.Forms.Button
    Friend WithEvents CnnStrDSNTextBox As System.Windows.Forms.TextBox
    Friend WithEvents MainTabControl As System.Windows.Forms.TabControl
    Friend WithEvents CnnStrLinkLabel As System.Windows.Forms.LinkLabel
    Friend WithEvents PlusMinusImageList As System.Windows.Forms.ImageList

End Class

End Namespace
