Imports System.IO
Imports System.Windows.Forms
Imports XQueryDesignerForm = MIROVAN.DataAssetDesigner.XQueryDesignerForm
Imports MIROVAN.DataReportDesigner

''' <summary>
''' The build log's Cancel and Escape close it; a text saved from the RTF editor under an
''' upper-case ".RTF" stays rich text; the insert function and insert query windows' Copy takes the
''' chosen rows.
''' </summary>
Public Class BuildLogRtfCopyTests
    Inherits LicensedTest
    Implements IDisposable

    Public Sub Dispose() Implements IDisposable.Dispose
        CloseOpenForms()
    End Sub

    ''' <summary>
    ''' Build > Show Build Log, then an entry double-clicked (Details) and Cancel, then the log's
    ''' Cancel: both close; shown again the log lists the build, and Escape closes it too.
    ''' </summary>
    <Fact>
    Public Sub BuildLog_CancelAndEscapeCloseIt()
        AppUI.ShowReportDesigner()
        Dim designer = AppUI.ReportDesigner
        designer.NewFile("<Reporting><Report><Name>R</Name></Report><ReportSections><ReportSection><Name>S</Name><ReportItems><ReportParagraph><Content>One</Content></ReportParagraph><ReportDataTable><Name>T</Name><TableName>absent_table</TableName></ReportDataTable></ReportItems></ReportSection></ReportSections></Reporting>")
        designer.mnuBuildRun.PerformClick()
        designer.ShowBuildLogToolStripMenuItem.PerformClick()
        Dim log As ReportBuildLogForm = Application.OpenForms.OfType(Of ReportBuildLogForm)().Single()
        log.lsvBuildLog.Items(0).Selected = True
        log.lsvBuildLog.Items(0).Focused = True
        ' A double-click on the list (its message on the list that fills the control) opens Details.
        Mouse(log.lsvBuildLog.ListView, "OnMouseDoubleClick", 5, 5)
        Dim details = Application.OpenForms.OfType(Of ReportBuildLogDetailsForm)().Single()
        details.cmdCancel.PerformClick()
        Assert.False(details.Visible) ' the details window's Cancel closes it too
        log.btnClose.PerformClick()
        Assert.True(log.IsDisposed)
        Assert.Empty(Application.OpenForms.OfType(Of ReportBuildLogForm)())

        designer.ShowBuildLogToolStripMenuItem.PerformClick()
        log = Application.OpenForms.OfType(Of ReportBuildLogForm)().Single()
        Assert.Equal("Error 1", log.btnErrors.Text)
        GetType(Form).GetMethod("ProcessDialogKey", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(log, {Keys.Escape})
        Assert.True(log.IsDisposed)
    End Sub

    ''' <summary>
    ''' The report manager's Tools > RTF Editor, File > Save As "….RTF": the file is rich text, and
    ''' File > Open gives the text back whole.
    ''' </summary>
    <Fact>
    Public Sub RtfEditor_UpperCaseRtfNameIsWrittenAndReadAsRichText()
        Dim rtfFile As String = Path.Combine(Path.GetTempPath(), "rtfeditor-" & Guid.NewGuid().ToString("N") & ".RTF")
        Dim text As String = "Bärenhöhle Übermaß" & vbLf & "Grüße"
        Try
            Using manager As New ReportManagementTools()
                manager.Show()
                manager.ToolsItemRTFEditor.PerformClick()
                Dim editorForm As Form = Application.OpenForms("RTFEditorForm")
                Dim fileMenu = DirectCast(editorForm.MainMenuStrip.Items("FileMenu"), ToolStripMenuItem)
                editorForm.Controls("Editor").Text = text
                AnswerFileDialog(rtfFile)
                fileMenu.DropDownItems("FileSaveAsMenu").PerformClick()
                Assert.StartsWith("{\rtf", File.ReadAllText(rtfFile))
                Assert.Contains("B\'E4renh\'F6hle \'DCberma\'DF", File.ReadAllText(rtfFile))

                editorForm.Controls("Editor").Text = ""
                AnswerFileDialog(rtfFile)
                fileMenu.DropDownItems("FileOpenMenu").PerformClick()
                Assert.Equal(text, editorForm.Controls("Editor").Text.TrimEnd(ChrW(10)))
            End Using
        Finally
            File.Delete(rtfFile)
        End Try
    End Sub

    ''' <summary>
    ''' The XQuery designer's Insert Function and Insert Query windows: Copy puts the chosen names on
    ''' the clipboard, a line each; with nothing chosen it leaves the clipboard as it was.
    ''' </summary>
    <Fact>
    Public Sub InsertWindows_CopyPutsTheChosenRowsALineEach()
        Using designer As New XQueryDesignerForm()
            designer.Queries = New List(Of MIROVAN.DataAssetEngine.QueryList) From {
                New MIROVAN.DataAssetEngine.QueryList("Count", 1, "count(//order)"),
                New MIROVAN.DataAssetEngine.QueryList("Sum", 2, "sum(//qty)"),
                New MIROVAN.DataAssetEngine.QueryList("Last", 3, "//order[last()]")}
            designer.Show()
            For Each item As ToolStripItem In {designer.FunctionToolStripMenuButton, designer.InsertXQueryToolStripMenuItem}
                Dim chosen As String() = Nothing, copied As String = Nothing, copiedWithNone As String = Nothing
                designer.BeginInvoke(New MethodInvoker(
                    Sub()
                        Dim window As Form = Application.OpenForms.Cast(Of Form)().Last()
                        Dim list = Member(Of MIROVAN.EnhControls.EnhListView)(window, "lsvItems")
                        list.Items(0).Selected = True
                        list.Items(2).Selected = True
                        chosen = {list.Items(0).Text, list.Items(2).Text}
                        Click(window, "CopyToolStripButton")
                        copied = Clipboard.GetText()
                        list.SelectedItems.Clear()
                        Click(window, "CopyToolStripButton")
                        copiedWithNone = Clipboard.GetText()
                        window.Close()
                    End Sub))
                item.PerformClick()
                Assert.Equal(chosen, copied.Split({vbCrLf}, StringSplitOptions.RemoveEmptyEntries))
                Assert.Equal(copied, copiedWithNone)
            Next
        End Using
    End Sub

End Class
