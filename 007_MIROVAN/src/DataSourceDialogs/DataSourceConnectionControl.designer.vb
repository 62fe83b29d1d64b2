Namespace DataSourceDialogs
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated(), Global.System.ComponentModel.ToolboxItem(False)> _
Partial Friend Class DataSourceConnectionControl
    Inherits ConnectionTestControl

    Private components As Object

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)

    End Sub
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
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
