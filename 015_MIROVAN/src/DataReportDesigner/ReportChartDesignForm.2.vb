Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports System.Windows.Forms.DataVisualization.Charting

Imports System.Management
Imports System.Windows.Forms

Imports MIROVAN.DataConnect
Imports MIROVAN.DataEngine
Imports MIROVAN.DataEngine.Core

Imports MIROVAN.DataReportEngine

Imports MIROVAN.UtilityLibrary

Namespace DataReportDesigner
Partial Public Class ReportChartDesignForm
    Inherits System.Windows.Forms.Form
    Implements IMRUClient

    Public WithEvents ProjectToolStripSeparator As ToolStripSeparator
    Public WithEvents mnuEditDataMapping As ToolStripMenuItem
    Private WithEvents mnuInsert As ToolStripMenuItem
    Public WithEvents ToolStripSeparator35 As ToolStripSeparator
    Public WithEvents ToolStripSeparator36 As ToolStripSeparator
    Public WithEvents mnuEditChartAreas As ToolStripMenuItem
    Public WithEvents mnuEditChartSeries As ToolStripMenuItem
    Public WithEvents mnuEditChartLegends As ToolStripMenuItem
    Public WithEvents mnuEditChartTitles As ToolStripMenuItem
    Public WithEvents mnuEditChartImages As ToolStripMenuItem
    Public WithEvents mnuEditChartFields As ToolStripMenuItem
    Public WithEvents mnuEditDataManipulator As ToolStripMenuItem
    Public WithEvents mnuEditDataStatistics As ToolStripMenuItem
    Public WithEvents mnuEditChartAnnotations As ToolStripMenuItem
    Public WithEvents mnuEditRaw As ToolStripMenuItem
    Private WithEvents PrintDocument As System.Drawing.Printing.PrintDocument

    ''' <summary>
    ''' SetConnection takes a value of this type together with a connection string, matching this
    ''' property and ConnectionString.
    ''' </summary>
    Public Property DataSourceType As DataConnect.Core.DataSourceTypes
    Public Property ConnectionString As String
    Public Property Reporting As DataReportEngine.Reporting
    ' data chart variables
    Public Property ReportChart As DataReportEngine.ReportChartingBase
    ''' <summary>
    ''' Plain auto-properties: assigning XML text here neither parses nor checks it, so malformed or
    ''' empty text is accepted.
    ''' </summary>
    Public Property ChartXML As String
    Public Property DataXML As String
    Public Property DataNamespace As DataEngine.Core.DataNamespace

    'plotting
    Public Property DataSet As DataSet
    Public Property DataTable As DataTable
    Public Property DataChartProject As DataChartProject

    'expressions and fields
    Public Property Expressions As IEnumerable(Of Object)
    Public Property Fields As IEnumerable(Of Object)

    ' chart elements
    Public Property ChartTitles As MIROVAN.DataReportEngine.Charts.Titles
    ''' <summary>
    ''' Read-only and returns the chart control's own SeriesCollection object rather than a copy, so
    ''' adding, removing or editing series through this property changes the displayed chart
    ''' directly. There is no setter because the collection belongs to the control.
    ''' </summary>
    Public ReadOnly Property Series As DataVisualization.Charting.SeriesCollection
        Get
            Return DataChart.Series
        End Get
    End Property

    ''' <summary>
    ''' Auto-properties with no side effects: setting CanConnect or ShowOKCancel does not by itself
    ''' show, hide or enable any control.
    ''' </summary>
    Public Property CanConnect As Boolean
    Public Property ShowOKCancel As Boolean

    Private Sub ReportChartDesignForm_Load(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub ReportChartDesignForm_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs)

    End Sub

    Private Sub ReportChartDesignForm_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs)

    End Sub

    Private Sub ReportChartDesignForm_Activated(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub InitializeForm()

    End Sub

    ''' <summary>
    ''' Returns True unconditionally, so a caller that branches on this result always takes the
    ''' connected path.
    ''' </summary>
    Private Function CheckConnection() As Boolean
        Return True
    End Function

    Private Sub LoadMenus()

    End Sub

    Private Sub LoadToolbars()

    End Sub

    Private Sub LoadDataSources()

    End Sub

    Private Sub SetConnection(ByVal dataSourceType As DataConnect.Core.DataSourceTypes, ByVal connectionString As String)

    End Sub

    Private Sub LoadProject()

    End Sub

    Private Sub LoadDataNamespace()

    End Sub

	#Region " Load Data "

	Public Sub LoadData()

    End Sub

	Public Sub LoadData(ByVal xml As String)

    End Sub

        ' fill the grid with data
	Private Sub LoadGrid()

	End Sub

    ''' <summary>
    ''' Only the window caption is updated here. When no ReportChart is assigned, the caption is
    ''' left as it was rather than cleared. Example: a chart named "Sales" gives the caption
    ''' "Sales - Report Chart".
    ''' </summary>
    Public Sub LoadChart()
        If Not (Me.ReportChart Is Nothing) Then
            Me.Text = String.Format("{0} - Report Chart", Me.ReportChart.Name)
        End If
    End Sub

    Private Sub LoadExpressions()

    End Sub

	#End Region

    Private Sub SetStatus(ByVal message As String, ByVal color As Color)

    End Sub

    Private Sub LoadFields()

    End Sub

    Public Sub SaveData()

    End Sub

    Private Sub SaveMenu_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub RefreshMenu_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub ExportData()

    End Sub

    Private Sub ImportData()

    End Sub

    Public Sub CopyToClipboard()

    End Sub

    ''' <summary>
    ''' Reports success unconditionally, so a True result does not by itself show that an image was
    ''' written.
    ''' </summary>
    Public Function SaveImage() As Boolean
        Return True
    End Function

#Region " Print Functionality "

    Private Sub SharePrintPage(ByVal e As System.Drawing.Printing.PrintDocument)

    End Sub

    Private Sub ShareEndPrint()

    End Sub

    Private Sub ResetPrinting()

    End Sub

#End Region

	#Region "	Menu Functionality "

	Private Sub InsertExpressionToolStripMenuItem_Click(ByVal sender As Object,ByVal e As EventArgs)

	End Sub

    Private Sub btnEditExpressions_Click(ByVal sender As Object,ByVal e As EventArgs)

    End Sub

	Private Sub mnuEditChartTitles_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuEditChartTitles.Click

	End Sub

	Private Sub mnuEditChartAnnotations_Click(ByVal sender As Object,ByVal e As EventArgs) Handles mnuEditChartAnnotations.Click

	End Sub

	Private Sub mnuEditChartExpressions_Click(ByVal sender As Object,ByVal e As EventArgs) Handles mnuEditChartExpressions.Click

	End Sub
	Private Sub mnuEditChartFields_Click(ByVal sender As Object,ByVal e As EventArgs) Handles mnuEditChartFields.Click

	End Sub

	Private Sub mnuEditChartAreas_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuEditChartAreas.Click

	End Sub
	Private Sub mnuEditChartSeries_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuEditChartSeries.Click

	End Sub
	Private Sub mnuEditChartLegends_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuEditChartLegends.Click

	End Sub
	Private Sub mnuEditChartImages_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuEditChartImages.Click

	End Sub

    Private Sub mnuEditDataStatistics_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuEditDataStatistics.Click

	End Sub

    Private Sub LoadMetricNamespace()

    End Sub

    Private Sub mnuEditDataManipulator_Click(ByVal sender As Object,ByVal e As EventArgs) Handles mnuEditDataManipulator.Click

    End Sub

	Private Sub EditDataManipulatorToolStripMenuItem_Click(ByVal sender As Object,ByVal e As EventArgs)

	End Sub

    Private Sub mnuEditRaw_Click(ByVal sender As Object,ByVal e As EventArgs)

    End Sub

	Private Sub EditRawToolStripMenuItem_Click(ByVal sender As Object,ByVal e As EventArgs)

	End Sub

    Private Sub EditDataStatisticsToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub mnuEditDataMapping_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub EditDataMappingToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub EditDataTableToolStripButton_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub btnEditFields_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

	#End Region

    Private Sub UpdateMenus()

    End Sub

	End Class
End Namespace
