Imports System.IO
Imports System.Windows.Forms
Imports MIROVAN.IndigoDQM
Imports Designers = MIROVAN.DataAssetDesigner

''' <summary>
''' The items joined to the code that carries them, from IndigoDQM's main window: the
''' JSON results text's Save and Word Wrap, and the Insert Function window's second Find....
''' </summary>
Public Class JsonTextFindTests
    Inherits LicensedTest
    Implements IDisposable

    Private ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), "jsontextfind-" & Guid.NewGuid().ToString("N"))

    Public Sub New()
        Directory.CreateDirectory(Folder)
        AppUI.ShowDataAdmin()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        CloseOpenForms()
        Directory.Delete(Folder, True)
    End Sub

    ''' <summary>
    ''' Main window, a query's JSON results: Save writes the text to the file its dialog names, in
    ''' UTF-8; Word Wrap turns the text's wrapping on and off, the item checked as it stands.
    ''' </summary>
    <Fact>
    Public Sub JsonResultsText_SaveWritesItAndWordWrapToggles()
        Dim source As String = Path.Combine(Folder, "people.csv")
        File.WriteAllText(source, "Name,Qty" & vbCrLf & "Zoë,5" & vbCrLf & "Bob,2" & vbCrLf)
        Dim main As frmDataAdmin = AppUI.ReportingDataView
        Dim queries As TreeView = Member(Of TreeView)(main, "DataQueriesTreeView")
        Dim node As TreeNode = queries.Nodes(0).Nodes.Add("people", "people")
        node.Tag = New MIROVAN.DataAssetEngine.DataCommandQuery(MIROVAN.DataEngine.Core.DataSourceTypes.CSV, source)
        queries.SelectedNode = node
        main.CommandTextReport.Text = "SELECT Name FROM people.csv"
        Click(main, "ExecuteQueryToolStripButton")
        Dim json As MIROVAN.EnhControls.TextReport = main.JsonDataResultsReport
        Assert.Contains("""Bob""", json.Text)

        Dim saved As String = Path.Combine(Folder, "people.json")
        AnswerFileDialog(saved)
        ClickOn(main, json, "TextSaveMenu")
        Assert.Equal(json.Text, File.ReadAllText(saved, Text.Encoding.UTF8))
        Assert.Contains("Zoë", File.ReadAllText(saved, Text.Encoding.UTF8))

        Dim before As Boolean = json.WordWrap
        Dim item As ToolStripMenuItem = Member(Of ToolStripMenuItem)(main, "ToolsMenuItem6")
        Assert.Equal(before, item.Checked)
        ClickOn(main, json, "ToolsMenuItem6")
        Assert.Equal({Not before, Not before}, {json.WordWrap, item.Checked})
        ClickOn(main, json, "ToolsMenuItem6")
        Assert.Equal({before, before}, {json.WordWrap, item.Checked})
    End Sub

    ''' <summary>
    ''' Tools > XQuery Designer > Insert > Insert Function, the list menu's second Find...: the find
    ''' window chooses the function holding the word, and names a word none holds in its status bar.
    ''' </summary>
    <Fact>
    Public Sub InsertFunctionSecondFind_ChoosesTheFunctionHoldingTheWord()
        Click(AppUI.ReportingDataView, "ToolsXQueryDesignerMenu")
        Dim designer As Designers.XQueryDesignerForm = Application.OpenForms.OfType(Of Designers.XQueryDesignerForm)().Last()
        Dim chosen As String = Nothing, status As String = Nothing, findShown As Boolean = True
        Answer(Function(f) TypeOf f Is Designers.InsertFunctionForm,
               Sub(dialog)
                   Click(dialog, "FindToolStripButton")
                   Dim find As Designers.frmSearchText = Application.OpenForms.OfType(Of Designers.frmSearchText)().Last()
                   find.FindText = "squeeze"
                   find.btnFindNext.PerformClick()
                   chosen = DirectCast(dialog, Designers.InsertFunctionForm).lsvItems.SelectedItems(0).Text
                   find.FindText = "zzzz"
                   find.btnFindNext.PerformClick()
                   status = Member(Of ToolStripItem)(find, "ToolStripStatusLabel1").Text
                   find.Close()
                   findShown = find.Visible
                   dialog.Close()
               End Sub)
        Click(designer, "InsertFunctionToolStripMenuItem")
        Assert.Equal({"squeeze", "'zzzz' was not found."}, {chosen, status})
        Assert.False(findShown) ' its close box closes it
    End Sub

End Class
