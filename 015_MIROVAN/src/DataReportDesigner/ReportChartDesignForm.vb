' Edits a chart definition made of chart areas, series, titles, legends and text annotations,
' previews it on a chart control, and saves it as XML. The five private lists are the definition:
' the property grid edits their objects, and the menu items step through each list or add to it.
' After each change WriteChartXml turns the lists into XML, which updates ChartXML and the XML
' tab. LoadData(xml) goes the other way, reading XML into the lists. The preview is rebuilt from
' freshly read copies, bound to DataTable when one is set and drawn on sample points otherwise.
' Saving writes the serialized lists to a file, asking for a name the first time, and the chart's
' image can be saved to a file or copied to the clipboard.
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

    Public Property DataSourceType As DataConnect.Core.DataSourceTypes
    Public Property ConnectionString As String
    Public Property Reporting As DataReportEngine.Reporting
    ' data chart variables
    Public Property ReportChart As DataReportEngine.ReportChartingBase
    ''' <summary>
    ''' Set from the text given to LoadData(xml) and replaced by every WriteChartXml call, so after
    ''' any edit it holds the lists' serialized form rather than the text first loaded.
    ''' </summary>
    Public Property ChartXML As String
    Public Property DataXML As String
    Public Property DataNamespace As DataEngine.Core.DataNamespace

    'plotting
    Public Property DataSet As DataSet
    ''' <summary>
    ''' When set, LoadData binds the preview to it instead of drawing sample points. Its column
    ''' names also serve as fields when Fields is Nothing.
    ''' </summary>
    Public Property DataTable As DataTable
    Public Property DataChartProject As DataChartProject

    'expressions and fields
    Public Property Expressions As IEnumerable(Of Object)
    ''' <summary>
    ''' When not Nothing, this is the only source of field names for the field picker, even when it
    ''' is empty.
    ''' </summary>
    Public Property Fields As IEnumerable(Of Object)

    ' chart elements
    Public Property ChartTitles As MIROVAN.DataReportEngine.Charts.Titles
    ' the chart definition as the grid edits it and ChartXML holds it: its areas, series, titles,
    ' legends and annotations
    Private ReadOnly m_ChartAreas As New List(Of ChartArea)
    ''' <summary>
    ''' These lists hold the objects the grid edits. The preview chart gets separate copies read
    ''' back from the XML, so none of these objects is ever in DataChart's collections.
    ''' </summary>
    Private ReadOnly m_ChartSeries As New List(Of DataVisualization.Charting.Series)
    Private ReadOnly m_ChartTitles As New List(Of DataVisualization.Charting.Title)
    Private ReadOnly m_ChartLegends As New List(Of DataVisualization.Charting.Legend)
    Private ReadOnly m_ChartAnnotations As New List(Of DataVisualization.Charting.Annotation)
    Public ReadOnly Property Series As DataVisualization.Charting.SeriesCollection
        Get
            ' These are the preview chart's series, which each LoadData call rebuilds. Changes
            ' made through them are not in the editing lists and are lost at the next preview.
            Return DataChart.Series
        End Get
    End Property

    Public Property CanConnect As Boolean
    Public Property ShowOKCancel As Boolean

    Private Sub ReportChartDesignForm_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        ' Only the caption is set when the form loads; the chart definition is read only when
        ' LoadData(xml) is called.
        LoadChart()
    End Sub

    Private Sub ReportChartDesignForm_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs)

    End Sub

    Private Sub ReportChartDesignForm_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs)

    End Sub

    Private Sub ReportChartDesignForm_Activated(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub InitializeForm()

    End Sub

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

	''' <summary>
	''' Previews the chart definition on the report data (DataTable) or, without it, on sample
	''' points. Where the chart control can't draw (Mono's charting is not implemented), the
	''' message says so.
	''' </summary>
	Public Sub LoadData()
        Try
            ' The preview's collections are emptied and refilled with new objects, so no element
            ' is left over from an earlier preview and the chart shares no object with the grid.
            DataChart.Series.Clear()
            DataChart.ChartAreas.Clear()
            DataChart.Titles.Clear()
            DataChart.Legends.Clear()
            DataChart.Annotations.Clear()
            ' WriteChartXml runs first, so every preview also refreshes ChartXML and the XML tab
            ' from the editing lists.
            ReadChartXml(WriteChartXml(), DataChart.ChartAreas, DataChart.Series, DataChart.Titles, DataChart.Legends, DataChart.Annotations)
            If Me.DataTable IsNot Nothing Then
                DataChart.DataSource = Me.DataTable
                DataChart.DataBind()
            Else
                For Each item As DataVisualization.Charting.Series In DataChart.Series
                    ' Each series gets five sample points with X from 1 to 5 and Y scaled by the
                    ' series' index plus one. The second series (index 1) gets (1,2), (2,4) up to
                    ' (5,10), which keeps the series apart.
                    For point As Integer = 1 To 5
                        item.Points.AddXY(point, point * (DataChart.Series.IndexOf(item) + 1))
                    Next
                Next
            End If
            SetStatus(String.Format("Preview: {0} series in {1} areas", DataChart.Series.Count, DataChart.ChartAreas.Count), Color.Black)
        Catch ex As Exception
            SetStatus("The chart preview can't be drawn here: " & ex.Message, Color.Red)
        End Try
    End Sub

	''' <summary>
	''' Loads a chart definition (ChartXML) into the areas and series the grid edits, and previews it.
	''' </summary>
	Public Sub LoadData(ByVal xml As String)
        Me.ChartXML = xml
        Try
            ' ReadChartXml empties the lists before parsing, so on bad XML they stay empty and
            ' nothing is previewed. Only XmlException is handled here: a value a property
            ' converter rejects propagates to the caller.
            ReadChartXml(xml, m_ChartAreas, m_ChartSeries, m_ChartTitles, m_ChartLegends, m_ChartAnnotations)
            LoadData()
        Catch ex As Xml.XmlException
            SetStatus("The chart definition is not valid XML: " & ex.Message, Color.Red)
        End Try
        ' The tab shows the text as given, while a successful preview has already stored the
        ' re-serialized form in ChartXML. The two can differ in attribute order and in
        ' default-valued attributes, which serialization drops.
        XmlChartEditor.Text = xml
        ' The grid starts on the first series, else the first area, else nothing. CObj gives the
        ' nested If a common Object type.
        ChartAppearanceProperties.SelectedObject = If(m_ChartSeries.Count > 0, CObj(m_ChartSeries(0)), If(m_ChartAreas.Count > 0, m_ChartAreas(0), Nothing))
    End Sub

    ''' <summary>
    ''' Fills areas, series, titles, legends and annotations from a chart definition: a Chart element
    ''' holding ChartAreas/ChartArea, Series/Series, Titles/Title, Legends/Legend and
    ''' Annotations/TextAnnotation elements, each property an attribute (as the chart serializer
    ''' writes them).
    ''' </summary>
    Private Shared Sub ReadChartXml(ByVal xml As String, ByVal areas As IList(Of ChartArea), ByVal series As IList(Of DataVisualization.Charting.Series), ByVal titles As IList(Of DataVisualization.Charting.Title), ByVal legends As IList(Of DataVisualization.Charting.Legend), ByVal annotations As IList(Of DataVisualization.Charting.Annotation))
        areas.Clear()
        series.Clear()
        titles.Clear()
        legends.Clear()
        annotations.Clear()
        ' Null, empty or whitespace text leaves all five collections empty instead of failing to
        ' parse.
        If String.IsNullOrWhiteSpace(xml) Then Exit Sub
        ' The root's name is not checked, and a missing group yields no items rather than an
        ' error.
        Dim chart As XElement = XDocument.Parse(xml).Root
        For Each element As XElement In chart.Elements("ChartAreas").Elements("ChartArea")
            areas.Add(SetChartElement(New ChartArea(), element))
        Next
        For Each element As XElement In chart.Elements("Series").Elements("Series")
            series.Add(SetChartElement(New DataVisualization.Charting.Series(), element))
        Next
        For Each element As XElement In chart.Elements("Titles").Elements("Title")
            titles.Add(SetChartElement(New DataVisualization.Charting.Title(), element))
        Next
        For Each element As XElement In chart.Elements("Legends").Elements("Legend")
            legends.Add(SetChartElement(New DataVisualization.Charting.Legend(), element))
        Next
        ' Only TextAnnotation elements are read; annotations under any other element name are
        ' skipped.
        For Each element As XElement In chart.Elements("Annotations").Elements("TextAnnotation")
            annotations.Add(SetChartElement(New TextAnnotation(), element))
        Next
    End Sub

    Private Shared Function SetChartElement(Of T)(ByVal item As T, ByVal element As XElement) As T
        ' Each attribute is matched by name to a property of the item, and unknown or read-only
        ' ones are ignored. The value is converted in the invariant culture, so ChartType="Line"
        ' on a Series becomes SeriesChartType.Line. A rejected value throws, leaving the earlier
        ' attributes already applied.
        For Each attribute As XAttribute In element.Attributes()
            Dim prop As System.ComponentModel.PropertyDescriptor = System.ComponentModel.TypeDescriptor.GetProperties(item)(attribute.Name.LocalName)
            If prop IsNot Nothing AndAlso Not prop.IsReadOnly Then prop.SetValue(item, prop.Converter.ConvertFromInvariantString(attribute.Value))
        Next
        Return item
    End Function

    ''' <summary>
    ''' The chart definition of the areas and series (each property that differs from a new one's
    ''' and converts to text, as an attribute); it is kept in ChartXML and shown in the XML tab.
    ''' </summary>
    Private Function WriteChartXml() As String
        ' ChartAreas and Series are always written, even when empty; the other three groups are
        ' written only when they have items, and ReadChartXml reads a missing group as empty.
        Dim chart As New XElement("Chart",
                                  New XElement("ChartAreas", m_ChartAreas.Select(Function(area) GetChartElement("ChartArea", area, New ChartArea()))),
                                  New XElement("Series", m_ChartSeries.Select(Function(item) GetChartElement("Series", item, New DataVisualization.Charting.Series()))))
        If m_ChartTitles.Count > 0 Then chart.Add(New XElement("Titles", m_ChartTitles.Select(Function(item) GetChartElement("Title", item, New DataVisualization.Charting.Title()))))
        If m_ChartLegends.Count > 0 Then chart.Add(New XElement("Legends", m_ChartLegends.Select(Function(item) GetChartElement("Legend", item, New DataVisualization.Charting.Legend()))))
        If m_ChartAnnotations.Count > 0 Then chart.Add(New XElement("Annotations", m_ChartAnnotations.Select(Function(item) GetChartElement("TextAnnotation", item, New TextAnnotation()))))
        ' As well as returning the text, this overwrites ChartXML and the XML tab. XML typed in
        ' the tab but not applied with Refresh is therefore replaced whenever the lists are
        ' serialized.
        Me.ChartXML = chart.ToString()
        XmlChartEditor.Text = Me.ChartXML
        Return Me.ChartXML
    End Function

    Private Shared Function GetChartElement(ByVal name As String, ByVal item As Object, ByVal defaultItem As Object) As XElement
        Dim element As New XElement(name)
        For Each prop As System.ComponentModel.PropertyDescriptor In System.ComponentModel.TypeDescriptor.GetProperties(item)
            ' Only properties that SetChartElement can restore are written: settable, browsable,
            ' and with a converter that reads strings.
            If prop.IsReadOnly OrElse Not prop.IsBrowsable OrElse Not prop.Converter.CanConvertFrom(GetType(String)) Then Continue For
            Try
                Dim value As Object = prop.GetValue(item)
                If value Is Nothing Then Continue For
                Dim text As String = prop.Converter.ConvertToInvariantString(value)
                Dim defaultValue As Object = prop.GetValue(defaultItem)
                ' A value is left out when its text equals that of a freshly made item. A Series
                ' set to Line writes ChartType="Line", while one still at the new Series' Column
                ' writes no ChartType.
                If defaultValue IsNot Nothing AndAlso text = prop.Converter.ConvertToInvariantString(defaultValue) Then Continue For
                element.SetAttributeValue(prop.Name, text)
            Catch ex As Exception
                ' a property the chart can't give as text stays out of the definition
            End Try
        Next
        Return element
    End Function

    ''' <summary>
    ''' The item after the one the grid shows; past the last one, a new item made and added.
    ''' </summary>
    Private Function NextChartItem(Of T)(ByVal items As List(Of T), ByVal makeItem As Func(Of T)) As T
        ' This gives -1 when the grid shows an object of another type or one that is not in the
        ' list, so the next step then starts at index 0.
        Dim index As Integer = If(TypeOf ChartAppearanceProperties.SelectedObject Is T, items.IndexOf(CType(ChartAppearanceProperties.SelectedObject, T)), -1)
        ' With Title1 and Title2 and the grid on Title1 (index 0), 1 < 2 returns Title2; on
        ' Title2, 2 < 2 fails and a third title is made. Repeated clicks step through the items
        ' and then keep adding, never wrapping.
        If index + 1 < items.Count Then Return items(index + 1)
        ' makeItem runs before Add, so a name built from the list's count uses the count before
        ' this item: two titles give Title3. Because names come only from the count, one can
        ' repeat a loaded name.
        Dim item As T = makeItem()
        items.Add(item)
        ' Only adding an item marks the definition dirty and re-serializes it; stepping to an
        ' existing item changes nothing.
        m_IsDirty = True
        WriteChartXml()
        Return item
    End Function

    Private Sub ChartAppearanceProperties_PropertyValueChanged(ByVal s As Object, ByVal e As PropertyValueChangedEventArgs) Handles ChartAppearanceProperties.PropertyValueChanged
        ' Each grid edit re-serializes all the lists, but the preview is redrawn only by LoadData.
        m_IsDirty = True
        WriteChartXml()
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
        LabelMessage.ForeColor = color
        LabelMessage.Text = message
    End Sub

    Private Sub LoadFields()

    End Sub

    ''' <summary>
    ''' Writes the chart definition to its file (asks for one when it has none).
    ''' </summary>
    Public Sub SaveData()
        ' Without a file name, ExportData asks for one and calls back here. A cancelled dialog
        ' leaves the definition unsaved and the dirty flag unchanged.
        If String.IsNullOrEmpty(m_ChartFileName) Then
            ExportData()
            Exit Sub
        End If
        ' The file gets the serialized lists, not the XML tab's text. A write error propagates to
        ' the caller with the dirty flag still set.
        IO.File.WriteAllText(m_ChartFileName, WriteChartXml())
        m_IsDirty = False
        FileNameStatusLabel.Text = m_ChartFileName
    End Sub

    Private Sub SaveMenu_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuFileSaveChart.Click, SaveToolStripButton.Click
        SaveData()
    End Sub

    ''' <summary>
    ''' Takes the definition as edited in the XML tab, then previews it.
    ''' </summary>
    Private Sub RefreshMenu_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuViewRefresh.Click, RefreshToolStripButton.Click
        LoadData(XmlChartEditor.Text)
    End Sub

    Private Sub ExportData()
        Using dialog As New SaveFileDialog()
            dialog.Filter = "Chart files (*.xml)|*.xml|All files (*.*)|*.*"
            If dialog.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
            ' The name is stored before SaveData is called, so that call writes the file instead
            ' of asking again.
            m_ChartFileName = dialog.FileName
        End Using
        SaveData()
    End Sub

    Private Sub ImportData()
        Using dialog As New OpenFileDialog()
            dialog.Filter = "Chart files (*.xml)|*.xml|All files (*.*)|*.*"
            ' The picked path is passed to OpenMRUFile; a cancelled dialog does nothing.
            If dialog.ShowDialog(Me) = DialogResult.OK Then OpenMRUFile(dialog.FileName)
        End Using
    End Sub

    ''' <summary>
    ''' Copies the chart's image to the clipboard (Mono's chart control gives no image: the status
    ''' says so).
    ''' </summary>
    Public Sub CopyToClipboard()
        Try
            Using stream As New IO.MemoryStream()
                ' The chart is rendered to memory as a BMP, and a Bitmap made from that stream
                ' goes to the clipboard.
                DataChart.SaveImage(stream, ChartImageFormat.Bmp)
                Clipboard.SetImage(New Bitmap(stream))
            End Using
            SetStatus("The chart image is copied.", Color.Black)
        Catch ex As Exception
            SetStatus("The chart image can't be copied here: " & ex.Message, Color.Red)
        End Try
    End Sub

    ''' <summary>
    ''' Saves the chart's image to the file picked (its format from the file's extension); False when
    ''' none is picked or the chart gives no image (Mono's chart control has none).
    ''' </summary>
    Public Function SaveImage() As Boolean
        Using dialog As New SaveFileDialog()
            dialog.Filter = "PNG image (*.png)|*.png|JPEG image (*.jpg)|*.jpg|Bitmap (*.bmp)|*.bmp|GIF image (*.gif)|*.gif"
            If dialog.ShowDialog(Me) <> DialogResult.OK Then Return False
            Dim format As ChartImageFormat = ChartImageFormat.Png
            ' The format follows the file's extension in lower case, not the chosen filter.
            ' "chart.JPEG" gives Jpeg, and an unknown or missing extension gives PNG.
            Select Case IO.Path.GetExtension(dialog.FileName).ToLowerInvariant()
                Case ".jpg", ".jpeg" : format = ChartImageFormat.Jpeg
                Case ".bmp" : format = ChartImageFormat.Bmp
                Case ".gif" : format = ChartImageFormat.Gif
            End Select
            Try
                DataChart.SaveImage(dialog.FileName, format)
                SetStatus("The chart image is saved to " & dialog.FileName, Color.Black)
                Return True
            Catch ex As Exception
                SetStatus("The chart image can't be saved here: " & ex.Message, Color.Red)
                Return False
            End Try
        End Using
    End Function

    Private Sub mnuFileSaveImage_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuFileSaveImage.Click
        SaveImage()
    End Sub

    Private Sub mnuEditCopy_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuEditCopy.Click
        CopyToClipboard()
    End Sub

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
        ' The new title's text and name are the same, e.g. Title3 when two titles exist.
        ChartAppearanceProperties.SelectedObject = NextChartItem(m_ChartTitles, Function() New DataVisualization.Charting.Title("Title" & (m_ChartTitles.Count + 1)) With {.Name = "Title" & (m_ChartTitles.Count + 1)})
	End Sub

	Private Sub mnuEditChartAnnotations_Click(ByVal sender As Object,ByVal e As EventArgs) Handles mnuEditChartAnnotations.Click
        ' T is given as Annotation so that the list's element type is used while the factory
        ' returns a TextAnnotation, the only kind ReadChartXml restores.
        ChartAppearanceProperties.SelectedObject = NextChartItem(Of DataVisualization.Charting.Annotation)(m_ChartAnnotations, Function() New TextAnnotation() With {.Name = "Annotation" & (m_ChartAnnotations.Count + 1), .Text = "Annotation" & (m_ChartAnnotations.Count + 1)})
	End Sub

	Private Sub mnuEditChartExpressions_Click(ByVal sender As Object,ByVal e As EventArgs) Handles mnuEditChartExpressions.Click

	End Sub
	''' <summary>
	''' Picks, in the field window, one of the chart's fields (or of its data table's columns) as the
	''' Y values of the series in the grid (the first series, made where there is none).
	''' </summary>
	Private Sub mnuEditChartFields_Click(ByVal sender As Object,ByVal e As EventArgs) Handles mnuEditChartFields.Click
        ' Column names are used only when Fields is Nothing and a table is set.
        Dim fieldNames As IEnumerable(Of Object) = If(Me.Fields, If(Me.DataTable Is Nothing, Nothing, Me.DataTable.Columns.Cast(Of DataColumn)().Select(Function(c) CObj(c.ColumnName)).ToList()))
        If fieldNames Is Nothing OrElse Not fieldNames.Any() Then
            SetStatus("The chart has no fields: give it a data table first.", Color.Red)
            Exit Sub
        End If
        ' This is Nothing whenever the grid shows something other than a series.
        Dim item = TryCast(ChartAppearanceProperties.SelectedObject, DataVisualization.Charting.Series)
        Using editor As New MIROVAN.ContentEditor.InsertFieldForm()
            editor.FieldType = MIROVAN.ContentEditor.InsertFieldForm.FieldTypes.Field
            editor.Fields = fieldNames
            editor.LoadData()
            ' A cancelled dialog or an empty choice exits before any series is made or changed.
            If editor.ShowDialog(Me) <> DialogResult.OK OrElse String.IsNullOrEmpty(editor.SelectedField) Then Exit Sub
            If item Is Nothing Then
                ' The grid shows no series here, so the series step selects the first series or
                ' makes one (with an area if none exists), and the cast takes it back from the
                ' grid.
                mnuEditChartSeries_Click(sender, e)
                item = CType(ChartAppearanceProperties.SelectedObject, DataVisualization.Charting.Series)
            End If
            ' Only the Y value member is set. The column is read when LoadData binds the preview
            ' to DataTable.
            item.YValueMembers = editor.SelectedField
        End Using
        m_IsDirty = True
        WriteChartXml()
        ' The property was set in code, so the grid must refresh to stop showing the value it read
        ' before.
        ChartAppearanceProperties.Refresh()
	End Sub

	Private Sub mnuEditChartAreas_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuEditChartAreas.Click, btnEditAreas.Click
        ChartAppearanceProperties.SelectedObject = NextChartItem(m_ChartAreas, Function() New ChartArea("ChartArea" & (m_ChartAreas.Count + 1)))
	End Sub
	Private Sub mnuEditChartSeries_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuEditChartSeries.Click, btnEditSeries.Click
        ' A new series needs an area to name, so one is added when there is none. That area
        ' reaches ChartXML at the next WriteChartXml call.
        If m_ChartAreas.Count = 0 Then m_ChartAreas.Add(New ChartArea("ChartArea1"))
        ' Each new series is placed in the first area, by name.
        ChartAppearanceProperties.SelectedObject = NextChartItem(m_ChartSeries, Function() New DataVisualization.Charting.Series("Series" & (m_ChartSeries.Count + 1)) With {.ChartArea = m_ChartAreas(0).Name})
	End Sub
	Private Sub mnuEditChartLegends_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuEditChartLegends.Click
        ChartAppearanceProperties.SelectedObject = NextChartItem(m_ChartLegends, Function() New DataVisualization.Charting.Legend("Legend" & (m_ChartLegends.Count + 1)))
	End Sub
	Private Sub mnuEditChartImages_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuEditChartImages.Click

	End Sub

    ''' <summary>
    ''' The chart's data statistics in the grid (Mono's chart control has none: the status says so).
    ''' </summary>
    Private Sub mnuEditDataStatistics_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuEditDataStatistics.Click
        Try
            ChartAppearanceProperties.SelectedObject = DataChart.DataManipulator.Statistics
        Catch ex As Exception
            SetStatus("The chart's data statistics can't be shown here: " & ex.Message, Color.Red)
        End Try
	End Sub

    Private Sub LoadMetricNamespace()

    End Sub

    Private Sub mnuEditDataManipulator_Click(ByVal sender As Object,ByVal e As EventArgs) Handles mnuEditDataManipulator.Click
        ' The preview chart's own data manipulator goes to the grid; it is not part of the
        ' serialized definition.
        ChartAppearanceProperties.SelectedObject = DataChart.DataManipulator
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
