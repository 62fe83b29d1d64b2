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
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.lblDataResults = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.chkShowResultsDataGrid = New System.Windows.Forms.CheckBox
        Me.chkShowResultsHTMLReport = New System.Windows.Forms.CheckBox
        Me.chkShowResultsRSSReport = New System.Windows.Forms.CheckBox
        Me.imgClock = New System.Windows.Forms.PictureBox
        Me.lblXMLResults = New System.Windows.Forms.Label
        Me.Label41 = New System.Windows.Forms.Label
        Me.chbShowXMLResults = New System.Windows.Forms.CheckBox
        Me.chbShowXMLWithFolding = New System.Windows.Forms.CheckBox
        Me.chbShowXMLIndented = New System.Windows.Forms.CheckBox
        Me.chbXMLShowEOLMarkers = New System.Windows.Forms.CheckBox
        Me.chbXMLShowSpaces = New System.Windows.Forms.CheckBox
        Me.chbXMLShowTabs = New System.Windows.Forms.CheckBox
        Me.chbXMLShowLineNumbers = New System.Windows.Forms.CheckBox
        Me.chbXMLShowMatchingBrackets = New System.Windows.Forms.CheckBox
        Me.txtXMLTabIndent = New System.Windows.Forms.TextBox
        Me.picCSV = New System.Windows.Forms.PictureBox
        Me.lblCSVResults = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.chbShowCSVResults = New System.Windows.Forms.CheckBox
        Me.chbCSVShowEOLMarkers = New System.Windows.Forms.CheckBox
        Me.chbCSVShowTabs = New System.Windows.Forms.CheckBox
        Me.chbCSVShowLineNumbers = New System.Windows.Forms.CheckBox
        Me.chbCSVShowMatchingBrackets = New System.Windows.Forms.CheckBox
        Me.txtCSVTabIndent = New System.Windows.Forms.TextBox
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.lblJSonResults = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.chbShowJSonResults = New System.Windows.Forms.CheckBox
        Me.chkJSonResultsWordWrap = New System.Windows.Forms.CheckBox
        Me.SuspendLayout()
        '
        'PictureBox1
        '
        Me.PictureBox1.Location = New System.Drawing.Point(16, 12)
        Me.PictureBox1.Size = New System.Drawing.Size(16, 16)
        '
        'lblDataResults
        '
        Me.lblDataResults.AutoSize = True
        Me.lblDataResults.Font = New System.Drawing.Font(Me.Font, System.Drawing.FontStyle.Bold)
        Me.lblDataResults.Location = New System.Drawing.Point(38, 12)
        Me.lblDataResults.Name = "lblDataResults"
        Me.lblDataResults.Text = "Data Results"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(38, 34)
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "Choose the pages that show the results."
        '
        'chkShowResultsDataGrid
        '
        Me.chkShowResultsDataGrid.AutoSize = True
        Me.chkShowResultsDataGrid.Location = New System.Drawing.Point(38, 58)
        Me.chkShowResultsDataGrid.Name = "chkShowResultsDataGrid"
        Me.chkShowResultsDataGrid.Text = "Show results in the data grid"
        '
        'chkShowResultsHTMLReport
        '
        Me.chkShowResultsHTMLReport.AutoSize = True
        Me.chkShowResultsHTMLReport.Location = New System.Drawing.Point(38, 82)
        Me.chkShowResultsHTMLReport.Name = "chkShowResultsHTMLReport"
        Me.chkShowResultsHTMLReport.Text = "Show results as an HTML report"
        '
        'chkShowResultsRSSReport
        '
        Me.chkShowResultsRSSReport.AutoSize = True
        Me.chkShowResultsRSSReport.Location = New System.Drawing.Point(38, 106)
        Me.chkShowResultsRSSReport.Name = "chkShowResultsRSSReport"
        Me.chkShowResultsRSSReport.Text = "Show results as an RSS report"
        '
        'imgClock
        '
        Me.imgClock.Location = New System.Drawing.Point(16, 106)
        Me.imgClock.Size = New System.Drawing.Size(16, 16)
        '
        'lblXMLResults
        '
        Me.lblXMLResults.AutoSize = True
        Me.lblXMLResults.Font = New System.Drawing.Font(Me.Font, System.Drawing.FontStyle.Bold)
        Me.lblXMLResults.Location = New System.Drawing.Point(38, 106)
        Me.lblXMLResults.Name = "lblXMLResults"
        Me.lblXMLResults.Text = "XML Results"
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(38, 128)
        Me.Label41.Name = "Label41"
        Me.Label41.Text = "The XML results page and its editor."
        '
        'chbShowXMLResults
        '
        Me.chbShowXMLResults.AutoSize = True
        Me.chbShowXMLResults.Location = New System.Drawing.Point(38, 152)
        Me.chbShowXMLResults.Name = "chbShowXMLResults"
        Me.chbShowXMLResults.Text = "Show XML results"
        '
        'chbShowXMLWithFolding
        '
        Me.chbShowXMLWithFolding.AutoSize = True
        Me.chbShowXMLWithFolding.Location = New System.Drawing.Point(38, 176)
        Me.chbShowXMLWithFolding.Name = "chbShowXMLWithFolding"
        Me.chbShowXMLWithFolding.Text = "Show with folding"
        '
        'chbShowXMLIndented
        '
        Me.chbShowXMLIndented.AutoSize = True
        Me.chbShowXMLIndented.Location = New System.Drawing.Point(38, 200)
        Me.chbShowXMLIndented.Name = "chbShowXMLIndented"
        Me.chbShowXMLIndented.Text = "Show indented"
        '
        'chbXMLShowEOLMarkers
        '
        Me.chbXMLShowEOLMarkers.AutoSize = True
        Me.chbXMLShowEOLMarkers.Location = New System.Drawing.Point(38, 224)
        Me.chbXMLShowEOLMarkers.Name = "chbXMLShowEOLMarkers"
        Me.chbXMLShowEOLMarkers.Text = "Show end of line markers"
        '
        'chbXMLShowSpaces
        '
        Me.chbXMLShowSpaces.AutoSize = True
        Me.chbXMLShowSpaces.Location = New System.Drawing.Point(38, 248)
        Me.chbXMLShowSpaces.Name = "chbXMLShowSpaces"
        Me.chbXMLShowSpaces.Text = "Show spaces"
        '
        'chbXMLShowTabs
        '
        Me.chbXMLShowTabs.AutoSize = True
        Me.chbXMLShowTabs.Location = New System.Drawing.Point(38, 272)
        Me.chbXMLShowTabs.Name = "chbXMLShowTabs"
        Me.chbXMLShowTabs.Text = "Show tabs"
        '
        'chbXMLShowLineNumbers
        '
        Me.chbXMLShowLineNumbers.AutoSize = True
        Me.chbXMLShowLineNumbers.Location = New System.Drawing.Point(38, 296)
        Me.chbXMLShowLineNumbers.Name = "chbXMLShowLineNumbers"
        Me.chbXMLShowLineNumbers.Text = "Show line numbers"
        '
        'chbXMLShowMatchingBrackets
        '
        Me.chbXMLShowMatchingBrackets.AutoSize = True
        Me.chbXMLShowMatchingBrackets.Location = New System.Drawing.Point(38, 320)
        Me.chbXMLShowMatchingBrackets.Name = "chbXMLShowMatchingBrackets"
        Me.chbXMLShowMatchingBrackets.Text = "Show matching brackets"
        '
        'txtXMLTabIndent
        '
        Me.txtXMLTabIndent.Location = New System.Drawing.Point(38, 346)
        Me.txtXMLTabIndent.Size = New System.Drawing.Size(40, 20)
        Me.txtXMLTabIndent.Name = "txtXMLTabIndent"
        '
        'picCSV
        '
        Me.picCSV.Location = New System.Drawing.Point(430, 12)
        Me.picCSV.Size = New System.Drawing.Size(16, 16)
        '
        'lblCSVResults
        '
        Me.lblCSVResults.AutoSize = True
        Me.lblCSVResults.Font = New System.Drawing.Font(Me.Font, System.Drawing.FontStyle.Bold)
        Me.lblCSVResults.Location = New System.Drawing.Point(452, 12)
        Me.lblCSVResults.Name = "lblCSVResults"
        Me.lblCSVResults.Text = "CSV Results"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(452, 34)
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "The CSV results page and its editor."
        '
        'chbShowCSVResults
        '
        Me.chbShowCSVResults.AutoSize = True
        Me.chbShowCSVResults.Location = New System.Drawing.Point(452, 58)
        Me.chbShowCSVResults.Name = "chbShowCSVResults"
        Me.chbShowCSVResults.Text = "Show CSV results"
        '
        'chbCSVShowEOLMarkers
        '
        Me.chbCSVShowEOLMarkers.AutoSize = True
        Me.chbCSVShowEOLMarkers.Location = New System.Drawing.Point(452, 82)
        Me.chbCSVShowEOLMarkers.Name = "chbCSVShowEOLMarkers"
        Me.chbCSVShowEOLMarkers.Text = "Show end of line markers"
        '
        'chbCSVShowTabs
        '
        Me.chbCSVShowTabs.AutoSize = True
        Me.chbCSVShowTabs.Location = New System.Drawing.Point(452, 106)
        Me.chbCSVShowTabs.Name = "chbCSVShowTabs"
        Me.chbCSVShowTabs.Text = "Show tabs"
        '
        'chbCSVShowLineNumbers
        '
        Me.chbCSVShowLineNumbers.AutoSize = True
        Me.chbCSVShowLineNumbers.Location = New System.Drawing.Point(452, 130)
        Me.chbCSVShowLineNumbers.Name = "chbCSVShowLineNumbers"
        Me.chbCSVShowLineNumbers.Text = "Show line numbers"
        '
        'chbCSVShowMatchingBrackets
        '
        Me.chbCSVShowMatchingBrackets.AutoSize = True
        Me.chbCSVShowMatchingBrackets.Location = New System.Drawing.Point(452, 154)
        Me.chbCSVShowMatchingBrackets.Name = "chbCSVShowMatchingBrackets"
        Me.chbCSVShowMatchingBrackets.Text = "Show matching brackets"
        '
        'txtCSVTabIndent
        '
        Me.txtCSVTabIndent.Location = New System.Drawing.Point(452, 180)
        Me.txtCSVTabIndent.Size = New System.Drawing.Size(40, 20)
        Me.txtCSVTabIndent.Name = "txtCSVTabIndent"
        '
        'PictureBox2
        '
        Me.PictureBox2.Location = New System.Drawing.Point(430, 180)
        Me.PictureBox2.Size = New System.Drawing.Size(16, 16)
        '
        'lblJSonResults
        '
        Me.lblJSonResults.AutoSize = True
        Me.lblJSonResults.Font = New System.Drawing.Font(Me.Font, System.Drawing.FontStyle.Bold)
        Me.lblJSonResults.Location = New System.Drawing.Point(452, 180)
        Me.lblJSonResults.Name = "lblJSonResults"
        Me.lblJSonResults.Text = "JSON Results"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(452, 202)
        Me.Label4.Name = "Label4"
        Me.Label4.Text = "The JSON results page."
        '
        'chbShowJSonResults
        '
        Me.chbShowJSonResults.AutoSize = True
        Me.chbShowJSonResults.Location = New System.Drawing.Point(452, 226)
        Me.chbShowJSonResults.Name = "chbShowJSonResults"
        Me.chbShowJSonResults.Text = "Show JSON results"
        '
        'chkJSonResultsWordWrap
        '
        Me.chkJSonResultsWordWrap.AutoSize = True
        Me.chkJSonResultsWordWrap.Location = New System.Drawing.Point(452, 250)
        Me.chkJSonResultsWordWrap.Name = "chkJSonResultsWordWrap"
        Me.chkJSonResultsWordWrap.Text = "Word wrap"
        '
        'OptionsResults
        '
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.lblDataResults)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.chkShowResultsDataGrid)
        Me.Controls.Add(Me.chkShowResultsHTMLReport)
        Me.Controls.Add(Me.chkShowResultsRSSReport)
        Me.Controls.Add(Me.imgClock)
        Me.Controls.Add(Me.lblXMLResults)
        Me.Controls.Add(Me.Label41)
        Me.Controls.Add(Me.chbShowXMLResults)
        Me.Controls.Add(Me.chbShowXMLWithFolding)
        Me.Controls.Add(Me.chbShowXMLIndented)
        Me.Controls.Add(Me.chbXMLShowEOLMarkers)
        Me.Controls.Add(Me.chbXMLShowSpaces)
        Me.Controls.Add(Me.chbXMLShowTabs)
        Me.Controls.Add(Me.chbXMLShowLineNumbers)
        Me.Controls.Add(Me.chbXMLShowMatchingBrackets)
        Me.Controls.Add(Me.txtXMLTabIndent)
        Me.Controls.Add(Me.picCSV)
        Me.Controls.Add(Me.lblCSVResults)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.chbShowCSVResults)
        Me.Controls.Add(Me.chbCSVShowEOLMarkers)
        Me.Controls.Add(Me.chbCSVShowTabs)
        Me.Controls.Add(Me.chbCSVShowLineNumbers)
        Me.Controls.Add(Me.chbCSVShowMatchingBrackets)
        Me.Controls.Add(Me.txtCSVTabIndent)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.lblJSonResults)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.chbShowJSonResults)
        Me.Controls.Add(Me.chkJSonResultsWordWrap)
        Me.DoubleBuffered = True
        Me.Name = "OptionsResults"
        Me.Size = New System.Drawing.Size(856, 532)
        Me.ResumeLayout(False)
        Me.PerformLayout()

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
