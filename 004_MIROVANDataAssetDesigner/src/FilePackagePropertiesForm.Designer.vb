<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FilePackagePropertiesForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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
    End Sub
    Public WithEvents tabDetails As System.Windows.Forms.TabControl
    Public WithEvents tabDetails_TabPage0 As System.Windows.Forms.TabPage
    Public WithEvents imgIcon As System.Windows.Forms.PictureBox
    Public WithEvents lblDetails As System.Windows.Forms.Label
    Public WithEvents lblLocation As System.Windows.Forms.Label
    Public WithEvents lblExtension As System.Windows.Forms.Label
    Public WithEvents lblSize As System.Windows.Forms.Label
    Public WithEvents lblName As System.Windows.Forms.Label
    Public WithEvents txtLocation As System.Windows.Forms.TextBox
    Public WithEvents txtExtension As System.Windows.Forms.TextBox
    Public WithEvents txtSize As System.Windows.Forms.TextBox
    Public WithEvents txtName As System.Windows.Forms.TextBox
    Public WithEvents cmdOK As System.Windows.Forms.Button
    Public WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents lblHR As System.Windows.Forms.Label
    Friend WithEvents chkReadOnly As System.Windows.Forms.CheckBox
    Friend WithEvents chkHidden As System.Windows.Forms.CheckBox
    Public WithEvents lblType As System.Windows.Forms.Label
    Public WithEvents txtType As System.Windows.Forms.TextBox
    Public WithEvents lblCreated As System.Windows.Forms.Label
    Public WithEvents txtCreated As System.Windows.Forms.TextBox
    Public WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents lblFileAttributes As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents lblAccessed As System.Windows.Forms.Label
    Public WithEvents txtAccessed As System.Windows.Forms.TextBox
    Public WithEvents lblModified As System.Windows.Forms.Label
    Public WithEvents txtModified As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents lblPackageAttributes As System.Windows.Forms.Label
    Public WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents chkIncluded As System.Windows.Forms.CheckBox
    Friend WithEvents chkEncrypted As System.Windows.Forms.CheckBox
End Class
