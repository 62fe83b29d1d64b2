<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class OptionsResults
    Inherits MIROVAN.IndigoDQM.OptionsBase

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
        '
        'OptionsResults
        '
        Me.DoubleBuffered = True
        Me.Name = "OptionsResults"
        Me.Size = New System.Drawing.Size(856, 532)

    End Sub

    Public WithEvents chbXMLShowLineNumbers As System.Windows.Forms.CheckBox
    Public WithEvents txtXMLTabIndent As System.Windows.Forms.TextBox
    Public WithEvents chbXMLShowTabs As System.Windows.Forms.CheckBox
    Public WithEvents chbXMLShowSpaces As System.Windows.Forms.CheckBox
    Public WithEvents chbXMLShowMatchingBrackets As System.Windows.Forms.CheckBox
    Public WithEvents chbXMLShowEOLMarkers As System.Windows.Forms.CheckBox
    Public WithEvents lblXMLResults As System.Windows.Forms.Label
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Public WithEvents imgClock As System.Windows.Forms.PictureBox
    Public WithEvents lblCSVResults As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents picCSV As System.Windows.Forms.PictureBox
    Public WithEvents chbCSVShowLineNumbers As System.Windows.Forms.CheckBox
    Public WithEvents chbCSVShowMatchingBrackets As System.Windows.Forms.CheckBox
    Public WithEvents chbCSVShowEOLMarkers As System.Windows.Forms.CheckBox
    Public WithEvents txtCSVTabIndent As System.Windows.Forms.TextBox
    Public WithEvents chbShowXMLResults As System.Windows.Forms.CheckBox
    Public WithEvents chbShowCSVResults As System.Windows.Forms.CheckBox
    Public WithEvents chbCSVShowTabs As System.Windows.Forms.CheckBox
    Public WithEvents lblDataResults As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Public WithEvents chkShowResultsDataGrid As System.Windows.Forms.CheckBox
    Public WithEvents chkShowResultsHTMLReport As System.Windows.Forms.CheckBox
    Public WithEvents chkShowResultsRSSReport As System.Windows.Forms.CheckBox
    Public WithEvents chbShowXMLWithFolding As System.Windows.Forms.CheckBox
    Public WithEvents chbShowXMLIndented As System.Windows.Forms.CheckBox
    Public WithEvents lblJSonResults As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Public WithEvents chbShowJSonResults As System.Windows.Forms.CheckBox
    Public WithEvents chkJSonResultsWordWrap As System.Windows.Forms.CheckBox
End Class
