#Region "Imports Statements"
Imports MIROVAN.DataReportEngine.JSClient
Imports MIROVAN.DataReportEngine.Charts
Imports MIROVAN.UtilityLibrary
Imports MIROVAN.DrawingLibrary
Imports MIROVAN.DataReportEngine
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Drawing.Imaging
Imports System.Drawing.Printing
Imports System.ComponentModel
Imports System.ComponentModel.Design
#End Region


Namespace DataReportDesigner
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class ReportChartDesignForm
    Inherits System.Windows.Forms.Form
    Implements IMRUClient

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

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

    'NOTE: The following procedure is required by the Windows Form Designer
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip()
        Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileNewChart = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileOpenChart = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileSaveChart = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileSaveChartAs = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFileExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEdit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEditChart = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEditChartSeries = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEditChartAreas = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEditChartTitles = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEditChartLegends = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEditChartAnnotations = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEditChartFields = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEditDataManipulator = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEditDataStatistics = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEditCopy = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileSaveImage = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuViewMain = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuViewRefresh = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip = New System.Windows.Forms.ToolStrip()
        Me.NewToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.OpenToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.SaveToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.RefreshToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ExitToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.ChartAppearanceProperties = New System.Windows.Forms.PropertyGrid()
        Me.btnEditSeries = New System.Windows.Forms.Button()
        Me.btnEditAreas = New System.Windows.Forms.Button()
        Me.tabChartView = New System.Windows.Forms.TabControl()
        Me.tabChartPreview = New System.Windows.Forms.TabPage()
        Me.DataChart = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.LabelMessage = New System.Windows.Forms.TextBox()
        Me.tabChartXML = New System.Windows.Forms.TabPage()
        Me.XmlChartEditor = New ICSharpCode.XmlEditor.XmlEditorControl()
        Me.pnlOKCancel = New System.Windows.Forms.Panel()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.StatusBarStrip = New System.Windows.Forms.StatusStrip()
        Me.FileNameStatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.SuspendLayout()
        '
        'MainMenu1
        '
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile, Me.mnuEdit, Me.mnuViewMain})
        Me.MainMenu1.Name = "MainMenu1"
        Me.mnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFileNewChart, Me.mnuFileOpenChart, Me.mnuFileSaveChart, Me.mnuFileSaveChartAs, Me.mnuFileSaveImage, Me.ToolStripSeparator9, Me.mnuFileExit})
        Me.mnuFile.Name = "mnuFile"
        Me.mnuFile.Text = "&File"
        Me.mnuFileNewChart.Name = "mnuFileNewChart"
        Me.mnuFileNewChart.Text = "&New Chart"
        Me.mnuFileOpenChart.Name = "mnuFileOpenChart"
        Me.mnuFileOpenChart.Text = "&Open Chart..."
        Me.mnuFileSaveChart.Name = "mnuFileSaveChart"
        Me.mnuFileSaveChart.Text = "&Save Chart"
        Me.mnuFileSaveChartAs.Name = "mnuFileSaveChartAs"
        Me.mnuFileSaveChartAs.Text = "Save Chart &As..."
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.mnuFileExit.Name = "mnuFileExit"
        Me.mnuFileExit.Text = "E&xit"
        Me.mnuEdit.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuEditChart, Me.mnuEditChartSeries, Me.mnuEditChartAreas, Me.mnuEditChartTitles, Me.mnuEditChartLegends, Me.mnuEditChartAnnotations, Me.mnuEditChartFields, Me.mnuEditDataManipulator, Me.mnuEditDataStatistics, Me.mnuEditCopy})
        Me.mnuEdit.Name = "mnuEdit"
        Me.mnuEdit.Text = "&Edit"
        Me.mnuEditChart.Name = "mnuEditChart"
        Me.mnuEditChart.Text = "&Chart"
        Me.mnuEditChartSeries.Name = "mnuEditChartSeries"
        Me.mnuEditChartSeries.Text = "Chart &Series"
        Me.mnuEditChartAreas.Name = "mnuEditChartAreas"
        Me.mnuEditChartAreas.Text = "Chart &Areas"
        Me.mnuEditChartTitles.Name = "mnuEditChartTitles"
        Me.mnuEditChartTitles.Text = "Chart &Titles"
        Me.mnuEditChartLegends.Name = "mnuEditChartLegends"
        Me.mnuEditChartLegends.Text = "Chart &Legends"
        Me.mnuEditChartAnnotations.Name = "mnuEditChartAnnotations"
        Me.mnuEditChartAnnotations.Text = "Chart A&nnotations"
        Me.mnuEditChartFields.Name = "mnuEditChartFields"
        Me.mnuEditChartFields.Text = "Chart &Fields"
        Me.mnuEditDataManipulator.Name = "mnuEditDataManipulator"
        Me.mnuEditDataManipulator.Text = "Data &Manipulator"
        Me.mnuEditDataStatistics.Name = "mnuEditDataStatistics"
        Me.mnuEditDataStatistics.Text = "Data S&tatistics"
        Me.mnuEditCopy.Name = "mnuEditCopy"
        Me.mnuEditCopy.Text = "&Copy Image"
        Me.mnuFileSaveImage.Name = "mnuFileSaveImage"
        Me.mnuFileSaveImage.Text = "Save &Image..."
        Me.mnuViewMain.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuViewRefresh})
        Me.mnuViewMain.Name = "mnuViewMain"
        Me.mnuViewMain.Text = "&View"
        Me.mnuViewRefresh.Name = "mnuViewRefresh"
        Me.mnuViewRefresh.Text = "&Refresh"
        '
        'ToolStrip
        '
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewToolStripButton, Me.OpenToolStripButton, Me.SaveToolStripButton, Me.RefreshToolStripButton, Me.ExitToolStripButton})
        Me.ToolStrip.Name = "ToolStrip"
        Me.NewToolStripButton.Name = "NewToolStripButton"
        Me.NewToolStripButton.Text = "New"
        Me.OpenToolStripButton.Name = "OpenToolStripButton"
        Me.OpenToolStripButton.Text = "Open"
        Me.SaveToolStripButton.Name = "SaveToolStripButton"
        Me.SaveToolStripButton.Text = "Save"
        Me.RefreshToolStripButton.Name = "RefreshToolStripButton"
        Me.RefreshToolStripButton.Text = "Refresh"
        Me.ExitToolStripButton.Name = "ExitToolStripButton"
        Me.ExitToolStripButton.Text = "Exit"
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Panel1.Controls.Add(Me.ChartAppearanceProperties)
        Me.SplitContainer1.Panel1.Controls.Add(Me.btnEditAreas)
        Me.SplitContainer1.Panel1.Controls.Add(Me.btnEditSeries)
        Me.SplitContainer1.Panel2.Controls.Add(Me.tabChartView)
        Me.SplitContainer1.Size = New System.Drawing.Size(784, 460)
        Me.SplitContainer1.SplitterDistance = 280
        '
        'ChartAppearanceProperties
        '
        Me.ChartAppearanceProperties.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ChartAppearanceProperties.Name = "ChartAppearanceProperties"
        '
        'btnEditSeries
        '
        Me.btnEditSeries.Dock = System.Windows.Forms.DockStyle.Top
        Me.btnEditSeries.Name = "btnEditSeries"
        Me.btnEditSeries.Text = "Edit Series"
        '
        'btnEditAreas
        '
        Me.btnEditAreas.Dock = System.Windows.Forms.DockStyle.Top
        Me.btnEditAreas.Name = "btnEditAreas"
        Me.btnEditAreas.Text = "Edit Areas"
        '
        'tabChartView
        '
        Me.tabChartView.Controls.Add(Me.tabChartPreview)
        Me.tabChartView.Controls.Add(Me.tabChartXML)
        Me.tabChartView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabChartView.Name = "tabChartView"
        Me.tabChartPreview.Controls.Add(Me.DataChart)
        Me.tabChartPreview.Controls.Add(Me.LabelMessage)
        Me.tabChartPreview.Name = "tabChartPreview"
        Me.tabChartPreview.Text = "Chart Preview"
        Me.DataChart.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataChart.Name = "DataChart"
        Me.LabelMessage.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LabelMessage.Multiline = True
        Me.LabelMessage.Name = "LabelMessage"
        Me.LabelMessage.ReadOnly = True
        Me.LabelMessage.Size = New System.Drawing.Size(400, 48)
        Me.tabChartXML.Controls.Add(Me.XmlChartEditor)
        Me.tabChartXML.Name = "tabChartXML"
        Me.tabChartXML.Text = "Chart XML"
        Me.XmlChartEditor.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XmlChartEditor.Name = "XmlChartEditor"
        '
        'pnlOKCancel
        '
        Me.pnlOKCancel.Controls.Add(Me.btnOK)
        Me.pnlOKCancel.Controls.Add(Me.btnCancel)
        Me.pnlOKCancel.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlOKCancel.Name = "pnlOKCancel"
        Me.pnlOKCancel.Size = New System.Drawing.Size(784, 36)
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Location = New System.Drawing.Point(616, 6)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Text = "OK"
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(700, 6)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Text = "Cancel"
        '
        'StatusBarStrip
        '
        Me.StatusBarStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileNameStatusLabel})
        Me.StatusBarStrip.Name = "StatusBarStrip"
        Me.FileNameStatusLabel.Name = "FileNameStatusLabel"
        '
        'ReportChartDesignForm
        '
        Me.ClientSize = New System.Drawing.Size(784, 561)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.pnlOKCancel)
        Me.Controls.Add(Me.ToolStrip)
        Me.Controls.Add(Me.MainMenu1)
        Me.Controls.Add(Me.StatusBarStrip)
        Me.MainMenuStrip = Me.MainMenu1
        Me.Name = "ReportChartDesignForm"
        Me.Text = "Report Chart Designer"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    ''' <summary>
    ''' These fields are declared WithEvents, so any Handles clause naming one is bound to whatever
    ''' object the field holds at the moment. Assigning a new control to a field detaches those
    ''' handlers from the old object and attaches them to the new one. Renaming a field means
    ''' renaming every Handles clause and designer reference to it.
    ''' </summary>
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents pnlOKCancel As System.Windows.Forms.Panel
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
    Friend WithEvents mnuFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileSaveImage As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuFilePreviewReport As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFilePrint As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFilePageSetup As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuFileSend As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SendImageToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _mnuFileItem_13 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuFileExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuViewMain As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuViewRefresh As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHelp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHelpContents As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHelpIndex As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHelpSearch As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _mnuHelpItem_4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuHelpReadMe As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHelpTechSupport As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHelpMIROVAN As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _mnuHelpItem_8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuHelpHardwareID As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHelpLicenseInfo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuHelpAbout As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents SaveToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents SaveToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PrintToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents PrintPreviewToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents EditChartToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents MappingToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents RefreshToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents PropertiesToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ExitToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnuEdit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEditCopy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PageSetupDialog1 As System.Windows.Forms.PageSetupDialog
    Friend WithEvents ChartContextMenuStrip As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents SaveImageToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CopyImageToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator17 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PrintImageToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PreviewImageToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator18 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CancelToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SplitContainer2 As System.Windows.Forms.SplitContainer
    ''' <summary>
    ''' Despite its name, this is a ToolStripMenuItem rather than a ToolStripButton. Code using it
    ''' gets menu item members such as DropDownItems and ShortcutKeys, not button-only ones.
    ''' </summary>
    Friend WithEvents PropertiesToolStripButton As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DataChart As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents RefreshChartToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblChartData As System.Windows.Forms.Label
    Friend WithEvents ChartAppearanceProperties As System.Windows.Forms.PropertyGrid
    Friend WithEvents btnEditAreas As System.Windows.Forms.Button
    Friend WithEvents _imgList As System.Windows.Forms.ImageList
    Friend WithEvents EditChartToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuEditChart As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuFileOpenChart As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileSaveChart As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents OpenToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnuFileNewChart As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NewToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnuFileRecent As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuFileSaveChartAs As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator12 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ReportViewLayoutPanel As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents tabChartView As System.Windows.Forms.TabControl
    Friend WithEvents tabChartPreview As System.Windows.Forms.TabPage
    Friend WithEvents tabChartXML As System.Windows.Forms.TabPage
    ''' <summary>
    ''' The chart XML editor is the ICSharpCode XmlEditorControl, not a plain TextBox. Text access
    ''' and undo go through that control's own document model.
    ''' </summary>
    Friend WithEvents XmlChartEditor As ICSharpCode.XmlEditor.XmlEditorControl
    Friend WithEvents SmallIcons As System.Windows.Forms.ImageList
    Friend WithEvents tabChartData As System.Windows.Forms.TabControl
    Friend WithEvents tabDataTree As System.Windows.Forms.TabPage
    ''' <summary>
    ''' This is the MIROVAN.EnhControls.XMLTreeView, not the standard TreeView. Members used on it
    ''' come from that type.
    ''' </summary>
    Friend WithEvents XmlDataTree As MIROVAN.EnhControls.XMLTreeView
    Friend WithEvents ShowDataToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator28 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents XMLTreeViewContextMenuStrip As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CopyXPathXMLTreeViewContextMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator20 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents RefreshXMLTreeViewContextMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator21 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DataXMLContextMenuStrip As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents DataXMLOpenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator22 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents DataXMLSaveToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DataXMLCopyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator23 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents DataXMLSelectAllToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator24 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents DataXMLPrintToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DataXMLPrintPreviewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator25 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents DataXMLFindToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator26 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem10 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ChartXMLContextMenuStrip As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents UndoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RedoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UndoToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TextCutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CopyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PasteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator27 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SelectAllToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator29 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PrintToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PrintPreviewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator31 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents FindChartXMLToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator32 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents RefreshChartXMLToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator33 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents SaveChartXMLToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator14 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CopyXPathToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CopySelectedToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FindXMLTreeViewContextMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator15 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ExpandXMLTreeViewContextMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExpandAllXMLTreeViewContextMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator45 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CollapseXMLTreeViewContextMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CollapseAllXMLTreeViewContextMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator44 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator16 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuFileProperties As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator19 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PropertiesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ShowRDLToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PrintToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents DataFilterToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents FilterToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents DataToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DataFilterToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuViewDataGrid As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDataClearFilters As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ClearFilterToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents FilterDesignerToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents FilterDesignerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnOpenDataSource As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnCloseDataSource As System.Windows.Forms.ToolStripButton
    Friend WithEvents ConnectionToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuFileCloseDataSource As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileOpenDataSource As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ConnectToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuFileCloseChart As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator50 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PrintXMLTreeViewContextMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PrintPreviewXMLTreeViewContextMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenDataTreeViewContextMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenXQueryTreeViewContextMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenXMLTreeViewContextMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CopyNodeXMLToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuViewDataXML As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuViewDataXSD As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator13 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuDataDistinct As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DistinctToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents StatusBarStrip As System.Windows.Forms.StatusStrip
    Friend WithEvents FileNameStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents DataNameToolStripStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ComputerNameToolStripStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents SplitContainer3 As System.Windows.Forms.SplitContainer
    Friend WithEvents picChart As System.Windows.Forms.PictureBox
    Friend WithEvents LabelMessage As System.Windows.Forms.TextBox
    Friend WithEvents btnEditSeries As System.Windows.Forms.Button
    Friend WithEvents btnEditImages As System.Windows.Forms.Button
    Friend WithEvents btnEditTitles As System.Windows.Forms.Button
    Friend WithEvents btnEditLegends As System.Windows.Forms.Button
    Friend WithEvents lblChartView As System.Windows.Forms.Label
    Friend WithEvents lblReportItem As System.Windows.Forms.Label
    Friend WithEvents lblHR As System.Windows.Forms.Label
    Friend WithEvents ToolStripSeparator30 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuDataOpenXQuery As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PreviewCSVToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents XQueryDesignerToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnuViewCSV As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator34 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuFileOpenProject As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileSaveProject As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileSaveProjectAs As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileCloseProject As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditDataTableToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents EditDataMappingToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FieldToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DateToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SymbolToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InsertFieldToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InsertFieldToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnEditFields As System.Windows.Forms.Button
    Friend WithEvents EditToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator37 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ExpressionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InsertExpressionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEditChartExpressions As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnEditExpressions As System.Windows.Forms.Button
    Friend WithEvents EditDataManipulatorToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditDataStatisticsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditRawToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

    ''' <summary>
    ''' The MRU manager stays Nothing until it is assigned. Any use before then raises
    ''' NullReferenceException. The form implements IMRUClient, so it can be handed to code that
    ''' expects an IMRUClient.
    ''' </summary>
    Private m_MruManager As MIROVAN.UtilityLibrary.MRUFileManager

#Region "    Declarations    "

    ''' <summary>
    ''' String fields in this block start as Nothing, not as an empty string. Calling an instance
    ''' member on one, such as Length or Trim, before assignment throws.
    ''' </summary>
    Private m_ChartFileName As String
    ''' <summary>
    ''' Boolean fields in this block start as False until set.
    ''' </summary>
    Private m_IsDirty As Boolean
    Private m_IsLoading As Boolean
    ''' <summary>
    ''' These printer settings are held apart from the PrintDocument field. A change to one is not
    ''' seen by the other unless the code copies it across.
    ''' </summary>
    Private m_PrinterSettings As PrinterSettings
    Private m_IsClosing As Boolean
    Private m_ChartXml As String
    Private m_ChartChanged As Boolean
    Private m_ChartBase As ReportChartingBase
    Private m_DataLoaded As Boolean
    Private m_FilterApplied As Boolean
    ''' <summary>
    ''' The filtered rows are held only as IEnumerable(Of DataRow). If the value is a deferred
    ''' query, each For Each runs it again against the table as it is at that moment. The result can
    ''' then differ after the table changes. Counting the rows also requires a full enumeration.
    ''' </summary>
    Private m_FilteredRows As IEnumerable(Of DataRow)
    ''' <summary>
    ''' Until it is assigned, this enum field holds the DataSourceTypes value whose underlying
    ''' number is zero.
    ''' </summary>
    Private m_DataSourceType As DataConnect.Core.DataSourceTypes
    Private m_DataSourceName As String
    Private m_IsDistinct As Boolean
    Private m_ProjectFileName As String
    Private m_Reporting As Reporting
    ''' <summary>
    ''' Two ReportChartingBase fields are kept, the working chart and a second one. If the type is a
    ''' class, assigning one field to the other makes both refer to the same object. Edits through
    ''' either would then show in both.
    ''' </summary>
    Private m_OriginalChart As ReportChartingBase
    Private m_XmlData As String
    Private m_XsdSchema As String
    ''' <summary>
    ''' This field stays Nothing until assigned, like the other object fields here.
    ''' </summary>
    Private m_DataNamespace As DataEngine.Core.DataNamespace
    ''' <summary>
    ''' A DataTable can belong to only one DataSet at a time. Adding m_DataTable to m_DataSet while
    ''' it already sits in another DataSet raises ArgumentException, so it must be removed from the
    ''' other set first.
    ''' </summary>
    Private m_DataSet As DataSet
    Private m_DataTable As DataTable
    Private m_Project As DataChartProject


    ''' <summary>
    ''' Selected fields and expressions are typed only as Object. Every element has to be cast
    ''' before type-specific use, and a wrong cast fails only at run time.
    ''' </summary>
    Private m_SelectedFields As IEnumerable(Of Object)
    Private m_SelectedExpressions As IEnumerable(Of Object)
    Private m_Titles As Titles

#End Region

End Class
End Namespace
