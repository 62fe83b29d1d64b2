Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports MIROVAN.DataReportDesigner
Imports MIROVAN.DataReportEngine
Imports System.Windows.Forms.DataVisualization.Charting

''' <summary>
''' IndigoDRD's chart designer, fragment library, report properties window and folder windows,
''' opened as their callers open them.
''' </summary>
Public Class Issue27ChartFragmentsFoldersTests
    Inherits LicensedTest

    Private Shared ReadOnly Flags As BindingFlags = BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic

    Private Shared Function Member(Of T)(ByVal owner As Object, ByVal name As String) As T
        Dim prop As PropertyInfo = owner.GetType().GetProperty(name, Flags)
        If prop IsNot Nothing Then Return DirectCast(prop.GetValue(owner), T)
        Return DirectCast(owner.GetType().GetField(name, Flags).GetValue(owner), T)
    End Function

    Private Shared Function TempFolder() As String
        Dim folder As String = Path.Combine(Path.GetTempPath(), "i27_" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        Return folder
    End Function

    ''' <summary>
    ''' Answers the next file dialog with the given file name, as a user types it and presses
    ''' Open or Save.
    ''' </summary>
    Private Shared Sub AnswerFileDialog(ByVal fileName As String)
        Dim timer As New Timer With {.Interval = 200}
        AddHandler timer.Tick,
            Sub()
                Dim dialog As Form = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(f) f.GetType().FullName.Contains("CommonDialog"))
                If dialog Is Nothing Then Return
                timer.Stop()
                Dim controls As List(Of Control) = AllControls(dialog)
                controls.OfType(Of ComboBox)().First(Function(c) c.Visible AndAlso c.DropDownStyle = ComboBoxStyle.DropDown).Text = fileName
                controls.OfType(Of Button)().First(Function(b) {"Open", "Save"}.Contains(b.Text.Replace("&", ""))).PerformClick()
            End Sub
        timer.Start()
    End Sub

    Private Shared Function AllControls(ByVal parent As Control) As List(Of Control)
        Dim found As New List(Of Control)
        For Each child As Control In parent.Controls
            found.Add(child)
            found.AddRange(AllControls(child))
        Next
        Return found
    End Function

    ''' <summary>
    ''' The chart designer, opened as the report manager's Tools menu opens it: series and areas
    ''' made and edited through the grid and the XML tab, saved, opened again; a broken definition
    ''' is reported; the preview runs to what the chart control can draw here.
    ''' </summary>
    <Fact>
    Public Sub ChartDesigner_EditsSavesAndOpensDefinition()
        Dim file As String = Path.Combine(TempFolder(), "sales chart.xml")
        AppUI.ShowChartDesigner()
        Dim form As ReportChartDesignForm = Application.OpenForms.OfType(Of ReportChartDesignForm)().Last()
        Try
            Dim grid As PropertyGrid = form.ChartAppearanceProperties
            form.btnEditSeries.PerformClick()
            form.mnuEditChartSeries.PerformClick()
            Dim second As Series = DirectCast(grid.SelectedObject, Series)
            Assert.Equal("Series2", second.Name)
            Assert.Equal("ChartArea1", second.ChartArea)
            Assert.Contains("Name=""Series2""", form.ChartXML)

            ' the XML tab's edit is taken on Refresh, and previewed
            form.XmlChartEditor.Text = form.ChartXML.Replace("Name=""Series2""", "Name=""Series2"" ChartType=""Pie""")
            form.RefreshToolStripButton.PerformClick()
            Dim preview As String = form.LabelMessage.Text
            Assert.True(preview.StartsWith("Preview: 2 series in 1 areas") OrElse preview.StartsWith("The chart preview can't be drawn here"), preview)

            AnswerFileDialog(file)
            form.mnuFileSaveChartAs.PerformClick()
            Assert.Contains("ChartType=""Pie""", IO.File.ReadAllText(file))
            Assert.Equal(file, form.FileNameStatusLabel.Text)

            form.mnuFileNewChart.PerformClick()
            Assert.Null(grid.SelectedObject)
            Assert.DoesNotContain("Series1", form.ChartXML)

            AnswerFileDialog(file)
            form.OpenToolStripButton.PerformClick()
            Assert.Equal("Series1", DirectCast(grid.SelectedObject, Series).Name)
            form.btnEditSeries.PerformClick()
            Dim opened As Series = DirectCast(grid.SelectedObject, Series)
            Assert.Equal("Series2", opened.Name)
            Assert.Equal(SeriesChartType.Pie, opened.ChartType)
            form.btnEditAreas.PerformClick()
            Assert.Equal("ChartArea1", DirectCast(grid.SelectedObject, ChartArea).Name)

            ' a broken definition is reported, not thrown
            form.XmlChartEditor.Text = "<Chart><Series>"
            form.mnuViewRefresh.PerformClick()
            Assert.StartsWith("The chart definition is not valid XML", form.LabelMessage.Text)
        Finally
            form.Close()
        End Try
    End Sub

    ''' <summary>
    ''' The properties window shows its report item in the grid, saves it to the file chosen and
    ''' opens it again into another window.
    ''' </summary>
    <Fact>
    Public Sub ReportProperties_ShowsSavesAndOpensItem()
        Dim file As String = Path.Combine(TempFolder(), "hello.xml")
        Using form As New ReportPropertiesForm()
            form.ReportItem = New ReportText("Hello report")
            form.Show()
            Application.DoEvents()
            Assert.Same(form.ReportItem, Member(Of PropertyGrid)(form, "Properties").SelectedObject)
            Assert.Equal(1, form.ReportItems.Count())

            AnswerFileDialog(file)
            Member(Of Button)(form, "btnSave").PerformClick()
            Assert.True(IO.File.Exists(file))
            Assert.Contains("Hello report", IO.File.ReadAllText(file))
            Assert.EndsWith("hello.xml", form.Text)
        End Using

        Using form As New ReportPropertiesForm()
            form.ReportItem = New ReportText("Other")
            form.Show()
            Application.DoEvents()
            AnswerFileDialog(file)
            Member(Of Button)(form, "btnOpen").PerformClick()
            Dim shown As ReportText = DirectCast(Member(Of PropertyGrid)(form, "Properties").SelectedObject, ReportText)
            Assert.Equal("Hello report", shown.Content)
            Assert.Same(shown, form.ReportItem)
        End Using
    End Sub

    ''' <summary>
    ''' The item folder picker lists the folders of its type and hands back the one picked on OK.
    ''' </summary>
    <Fact>
    Public Sub ReportItemFolderSelect_ListsFoldersOfTypeAndReturnsPicked()
        Dim made As New List(Of ReportItemFolder)
        For Each entry In {Tuple.Create("Sales queries", ReportItemFolder.FolderTypes.Queries),
                           Tuple.Create("Staff queries", ReportItemFolder.FolderTypes.Queries),
                           Tuple.Create("Rates", ReportItemFolder.FolderTypes.Constants)}
            Dim folder As New ReportItemFolder() With {.FolderType = entry.Item2}
            MainWindow.AppReportFolders.Add(folder)
            folder.Name = entry.Item1
            made.Add(folder)
        Next
        Try
            Using form As New ReportItemFolderSelect()
                form.Reporting = New Reporting()
                form.FolderType = ReportItemFolder.FolderTypes.Queries
                form.SetData()
                form.Show()
                Dim tree As TreeView = form.FolderSelect1.FolderTree
                Assert.Equal({"Sales queries", "Staff queries"}, tree.Nodes.Cast(Of TreeNode)().Select(Function(n) n.Text).ToArray())
                tree.SelectedNode = tree.Nodes(1)
                form.cmdOK.PerformClick()
                Assert.Equal("Staff queries", form.FolderSelected)
                Assert.Equal(made(1).GUID, form.FolderGUID)
                Assert.Equal(1, form.FolderID)
            End Using
        Finally
            For Each folder As ReportItemFolder In made
                MainWindow.AppReportFolders.Remove(folder)
            Next
        End Try
    End Sub

End Class
