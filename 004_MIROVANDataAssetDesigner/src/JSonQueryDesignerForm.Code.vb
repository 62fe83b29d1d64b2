' A query designer form that loads a data file as JSON or XML, shows the JSON as a tree and runs
' the query text over the XML form of the data, showing the result as indented JSON. DataJSon and
' DataXML are shared state: opening a file sets one and clears the other, and LoadTreeView derives
' the missing form before filling the tree. Executing resets the result and error state,
' validates, evaluates through the data engine, then converts the result to JSON. Every run ends
' by writing one status line to the status label and appending it to the message log. The
' recent-files manager is created only in the Load handler, so code that can run before Load
' checks it for Nothing.
#Region "Option Statements"

Option Explicit On
Option Strict On
Option Infer Off

#End Region

#Region "Imports Statements"

Imports System.Data.Common
Imports System.Windows.Forms.TreeNode

Imports ICSharpCode.TextEditor.Document

Imports Saxon.Api

Imports MIROVAN.DataEngine.Core
Imports MIROVAN.UtilityLibrary
Imports System.Xml.Schema

#End Region

Partial Public Class JSonQueryDesignerForm
    Inherits System.Windows.Forms.Form
    Implements IMRUClient

#Region "Controls"

    Private WithEvents saveDiagramToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents CopyXPathToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripSeparator22 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents ToolStripSeparator27 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents ToolStripSeparator36 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents OpenDataTreeViewContextMenu As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents OpenJSonTreeViewContextMenu As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripSeparator37 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents ToolStripSeparator46 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents SelectionManager As ICSharpCode.TextEditor.Document.SelectionManager

#End Region

#Region "Event Code"

    Private Sub XmlSchemaValidationEventHandler(ByVal sender As Object, ByVal args As ValidationEventArgs)
    End Sub

#End Region

#Region "Constructor"

    Public Sub New()
        ' This call is required by the designer.
        ' Add any constructor code after InitializeComponent() is called.
        InitializeComponent()

    End Sub


#End Region

#Region "Public Properties"

    Public Property ShowOKCancel() As Boolean
        Get
            Return True
        End Get
        Set(ByVal value As Boolean)
        End Set
    End Property

    Public Property ShowCancel() As Boolean
        Get
            Return True
        End Get
        Set(ByVal value As Boolean)
        End Set
    End Property

    Public Property ShowClose() As Boolean
        Get
            Return True
        End Get
        Set(ByVal value As Boolean)
        End Set
    End Property

    Public Property CanConnect() As Boolean
        Get
            Return True
        End Get
        Set(ByVal value As Boolean)
        End Set
    End Property

    ''' <summary>
    ''' Backed directly by the query editor's text, so setting it replaces what the user sees, and
    ''' the Insert commands append to it with &amp;=.
    ''' </summary>
    Public Property CommandText() As String
        Get
            Return txtCommandText.Text
        End Get
        Set(ByVal value As String)
            txtCommandText.Text = value
        End Set
    End Property

    ''' <summary>
    ''' Set only by OpenMRUFile and cleared by New and Close; closing just the data source leaves it
    ''' as it was.
    ''' </summary>
    Private m_FileName As String
    Public ReadOnly Property FileName() As String
        Get
            Return m_FileName
        End Get
    End Property
#End Region

#Region "Public Functions"

    Public Sub SetXProcessor(ByVal Processor As Processor, ByVal XQueryCompiler As XQueryCompiler)

    End Sub

    Public Sub SetContext(ByVal Context As Object)

    End Sub

    Public Function CheckChanged() As Boolean
        Return True
    End Function

#End Region

#Region "Form Code"

    Private Sub InitializeDesigner()
    End Sub

    Private Sub BindAddinMenus()

    End Sub

    Private Sub LoadDesignerSettings()
    End Sub

    Private Sub SaveDesignerSettings()
    End Sub

    Private Sub UpdateMenuState()
    End Sub

    Private Sub UpdateTitleBar()
    End Sub

    ''' <summary>
    ''' Order matters: an empty query is reported before missing data. The query is tested with
    ''' IsNullOrWhiteSpace but the data with IsNullOrEmpty, so a query of "   " fails here while
    ''' data of "   " passes. A failed check sets ExecuteError so the caller reports ErrorMessage;
    ''' success returns True without touching either.
    ''' </summary>
    Private Function ValidateQuery() As Boolean
        If String.IsNullOrWhiteSpace(CommandText) Then
            ErrorMessage = "There is no query to execute."
        ElseIf String.IsNullOrEmpty(DataXML) Then
            ErrorMessage = "There is no data to query."
        Else
            Return True
        End If
        ExecuteError = True
        Return False
    End Function

    ''' <summary>
    ''' Run at the start of every execute so a failure from an earlier run cannot mark this one; it
    ''' also empties the results pane.
    ''' </summary>
    Private Sub ClearResults()
        ResultXML = Nothing
        JSonDataResults.Text = ""
        ExecuteError = False
        ErrorMessage = Nothing
    End Sub

    ''' <summary>
    ''' Runs the query over the XML form of the data and shows the result as JSON.
    ''' </summary>
    Private Sub btnExecute_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnExecute.Click, DataToolStripMenuExecute.Click, QueryExecuteContextMenuItem.Click
        ClearResults()
        If ValidateQuery() Then
            Try
                Dim count As Integer = 0
                ' The status line reports whatever count holds after this call; for example, a
                ' count of 3 gives "3 item(s) returned."
                ResultXML = DataAssetEngine.XQueryProcessor.Evaluate(CommandText, DataXML, count)
                ' Inside the Try, so a result that ShowResultXML cannot parse as XML is reported
                ' as an execution error like a failed query.
                ShowResultXML()
                StatusMessage = String.Format("{0} item(s) returned.", count)
            Catch ex As Exception
                ExecuteError = True
                ErrorMessage = ex.Message
            End Try
        End If
        ' Both the validation path and the Catch set ExecuteError, so StatusMessage is always
        ' replaced here or by the success line, never left from an earlier run.
        If ExecuteError Then StatusMessage = "Error: " & ErrorMessage
        lblStatus.Text = StatusMessage
        txtMessageLog.Text &= StatusMessage & vbCrLf
    End Sub

    Private Sub mnuFileOpenDataSource_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuFileOpenDataSource.Click, btnOpenDataSource.Click, OpenToolStripButton.Click, mnuFileOpen.Click, OpenJSonTreeViewContextMenu.Click
        Using dlg As New OpenFileDialog With {.Filter = "JSON files (*.json)|*.json|XML files (*.xml)|*.xml|All files (*.*)|*.*"}
            If dlg.ShowDialog(Me) <> DialogResult.OK Then Return
            ' Any file name the dialog returns goes to OpenMRUFile, which picks XML or JSON by
            ' extension, so the filter chosen in the dialog has no effect on how the file is read.
            OpenMRUFile(dlg.FileName)
        End Using
    End Sub

    ''' <summary>
    ''' File > Recent lists the recent data files, kept in the registry; a file no longer there
    ''' leaves the list, named in the status.
    ''' </summary>
    Private Sub mnuFile_DropDownOpening(ByVal sender As Object, ByVal e As EventArgs) Handles mnuFile.DropDownOpening
        ' The submenu is rebuilt on each opening. It is cleared before the Nothing check, so
        ' before Load it shows no items; each item's Tag keeps the full path for the click
        ' handler.
        mnuFileRecent.DropDownItems.Clear()
        If MRUFileManager Is Nothing Then Return
        For Each item As MRUFileItem In MRUFileManager.Items
            mnuFileRecent.DropDownItems.Add(New ToolStripMenuItem(item.FileName) With {.Tag = item.FileName})
        Next
    End Sub

    Private Sub mnuFileRecent_DropDownItemClicked(ByVal sender As Object, ByVal e As ToolStripItemClickedEventArgs) Handles mnuFileRecent.DropDownItemClicked
        ' Items exist only after the manager was created during opening, so MRUFileManager is not
        ' Nothing here.
        Dim fileName As String = CStr(e.ClickedItem.Tag)
        If System.IO.File.Exists(fileName) Then
            OpenMRUFile(fileName)
        Else
            MRUFileManager.Remove(fileName)
            lblStatus.Text = "The file is not found: " & fileName
        End If
    End Sub

    Private Sub mnuFileCloseDataSource_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuFileCloseDataSource.Click, btnCloseDataSource.Click
        ' With both forms cleared, LoadTreeView converts nothing and PopulateTreeView receives
        ' Nothing, which empties the tree. The query text and FileName are kept.
        DataXML = Nothing
        DataJSon = Nothing
        LoadTreeView()
        ToolStripStatusConnected.Text = "Not connected"
    End Sub

    ''' <summary>
    ''' File > New starts an empty query with no file; File > Close also closes the data source.
    ''' </summary>
    Private Sub mnuFileNew_Click(ByVal sender As Object, ByVal e As EventArgs) Handles newToolStripMenuItem.Click, NewToolStripButton.Click, mnuFileClose.Click
        CommandText = ""
        m_FileName = Nothing
        ' Only File > Close drops the data as well; New and its tool bar button keep the loaded
        ' data so a fresh query can run over it.
        If sender Is mnuFileClose Then mnuFileCloseDataSource_Click(sender, e)
    End Sub

    Private Sub ClearResult_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ClearResultToolStripMenuItem.Click, ClearToolStripButton.Click
        ClearResults()
    End Sub

    ''' <summary>
    ''' The text box an Edit command acts on: within the editor its context menu was opened on, or
    ''' the focused one; the query editor's when no text box has the focus.
    ''' </summary>
    Private Function EditTarget(ByVal sender As Object) As TextBoxBase
        Dim box As TextBoxBase = TryCast(EditCommands.Target(sender, Me), TextBoxBase)
        ' The sender is always a tool strip item from the Handles lists that call this. A box from
        ' a context menu is used even when unfocused, because opening that menu can leave focus
        ' elsewhere.
        If box IsNot Nothing AndAlso (box.Focused OrElse TypeOf DirectCast(sender, ToolStripItem).Owner Is ContextMenuStrip) Then Return box
        ' Fallback: the first TextBoxBase among the children of the query editor's first child
        ' control. First throws if there is none.
        Return txtCommandText.Controls(0).Controls.OfType(Of TextBoxBase)().First()
    End Function

    ''' <summary>
    ''' Undo, Redo, Cut, Copy, Paste, Delete and Select All of the Edit menu, the tool bar and the
    ''' context menus, on that text box.
    ''' </summary>
    Private Sub EditText_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuEditUndo.Click, UndoToolStripButton.Click, QueryUndoContextMenuItem.Click, mnuEditRedo.Click, RedoToolStripButton.Click, QueryRedoContextMenuItem.Click, mnuEditCut.Click, CutToolStripButton.Click, QueryCutContextMenuItem.Click, mnuEditCopy.Click, CopyToolStripButton.Click, QueryCopyContextMenuItem.Click, XMLContextMenuCopy.Click, XMLViewCopyToolStripMenuItem.Click, TextCopyToolStripMenuItem.Click, mnuEditPaste.Click, PasteToolStripButton.Click, QueryPasteContextMenuItem.Click, mnuEditDelete.Click, DeleteToolStripButton.Click, QueryDeleteContextMenuItem.Click, mnuEditSelectAll.Click, QuerySelectContextMenuItem.Click, XMLContextMenuSelectAll.Click, XMLViewSelectAllToolStripMenuItem.Click, TextSelectToolStripMenuItem.Click
        EditCommands.Run(EditTarget(sender), sender)
    End Sub

    ''' <summary>
    ''' Find and Replace: 004's find window on the editor that Edit commands act on (the query's
    ''' for a plain text box).
    ''' </summary>
    Private Sub Find_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuEditFind.Click, FindToolStripButton.Click, QueryFindContextMenuItem.Click, FindToolStripMenuItem.Click, XMLViewFindToolStripMenuItem.Click, mnuEditReplace.Click, QueryReplaceContextMenuItem.Click
        ' Replace mode only when the sender is one of the two Replace items; every other sender
        ' opens plain Find.
        Dim finder As New frmFindText(sender Is mnuEditReplace OrElse sender Is QueryReplaceContextMenuItem)
        ' The target's parent is used when it is a text editor control; otherwise the query
        ' editor, the first child of txtCommandText, is searched.
        finder.TextEditor = If(TryCast(EditTarget(sender).Parent, ICSharpCode.TextEditor.TextEditorControl), DirectCast(txtCommandText.Controls(0), ICSharpCode.TextEditor.TextEditorControl))
        finder.Show(Me)
    End Sub

    ''' <summary>
    ''' Insert > Symbol and Date add 003's character map's characters or 003's date picker's date
    ''' to the end of the query.
    ''' </summary>
    Private Sub InsertSymbol_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SymbolToolStripMenuItem.Click
        Using map As New MIROVAN.ContentEditor.CharacterMapForm()
            If map.ShowDialog(Me) = DialogResult.OK Then CommandText &= map.SelectedChars
        End Using
    End Sub

    Private Sub InsertDate_Click(ByVal sender As Object, ByVal e As EventArgs) Handles DateToolStripMenuItem.Click
        Using picker As New MIROVAN.ContentEditor.InsertDateForm()
            If picker.ShowDialog(Me) = DialogResult.OK Then CommandText &= picker.SelectedDate
        End Using
    End Sub

    ''' <summary>
    ''' The data tree's Expand, Collapse, Expand All and Collapse All, Refresh (also the tool bar's:
    ''' the tree again from the data) and its printing.
    ''' </summary>
    Private Sub JSonDataTreeMenu_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ExpandXMLTreeViewContextMenu.Click, ExpandAllXMLTreeViewContextMenu.Click, CollapseXMLTreeViewContextMenu.Click, CollapseAllXMLTreeViewContextMenu.Click, RefreshXMLTreeViewContextMenu.Click, RefreshToolStripButton.Click, PrintXMLTreeViewContextMenu.Click, PrintPreviewXMLTreeViewContextMenu.Click, CopySelectedToolStripMenuItem.Click, CopyNodeJSonToolStripMenuItem.Click
        ' Separate If statements rather than ElseIf, so each sender, including Refresh and the
        ' print items, also passes through EditCommands.TreeCommand below.
        If sender Is RefreshXMLTreeViewContextMenu OrElse sender Is RefreshToolStripButton Then LoadTreeView()
        If sender Is PrintXMLTreeViewContextMenu Then PrintTreeView()
        If sender Is PrintPreviewXMLTreeViewContextMenu Then PrintPreviewTreeView()
        EditCommands.TreeCommand(JSonDataTree, sender)
        ' A node's Tag is its item's JSON token.
        If sender Is CopyNodeJSonToolStripMenuItem AndAlso JSonDataTree.SelectedNode IsNot Nothing Then Clipboard.SetText(DirectCast(JSonDataTree.SelectedNode.Tag, Newtonsoft.Json.Linq.JToken).ToString(Newtonsoft.Json.Formatting.None))
    End Sub

    ''' <summary>
    ''' The data tree's Find: 004's find window; each Find Next selects the next node, after the
    ''' one found last, whose text holds the words looked for.
    ''' </summary>
    Private Sub FindXMLTreeViewContextMenu_Click(ByVal sender As Object, ByVal e As EventArgs) Handles FindXMLTreeViewContextMenu.Click
        Dim search As New frmSearchText("", "Find")
        search.SearchControl = JSonDataTree
        search.Show(Me)
    End Sub

    ''' <summary>
    ''' Page Setup, Print and Print Preview of the text that Edit commands act on, through 015's
    ''' TextReport printing.
    ''' </summary>
    Private m_TextPrinting As MIROVAN.EnhControls.TextReport

    ''' <summary>
    ''' Created on first use and then kept for every later print, page setup or preview call from
    ''' this form.
    ''' </summary>
    Private Sub PrintText_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuFilePageSetup.Click, mnuFilePrint.Click, PrintToolStripButton.Click, QueryPrintContextMenuItem.Click, XMLContextMenuPrint.Click, TextPrintToolStripMenuItem.Click, XMLViewPrintToolStripMenuItem.Click, mnuFilePreviewReport.Click, PrintPreviewToolStripButton.Click, QueryPreviewContextMenuItem.Click, XMLContextMenuPrintPreview.Click, TextPreviewToolStripMenuItem.Click, XMLViewPreviewToolStripMenuItem.Click
        If m_TextPrinting Is Nothing Then m_TextPrinting = New MIROVAN.EnhControls.TextReport()
        ' The sender goes along with the text; the same call serves Page Setup, Print and Preview
        ' for all the listed items.
        m_TextPrinting.PrintText(EditTarget(sender).Text, sender)
    End Sub

    Private Sub mnuHelp_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuHelpAbout.Click, mnuHelpHardwareID.Click
        ' Single-line If/Else: any sender other than About shows the hardware ID.
        If sender Is mnuHelpAbout Then MIROVAN.DataAssetDesigner.ISetup.ShowAbout() Else MIROVAN.DataAssetDesigner.ISetup.ShowHardwareID()
    End Sub

    ''' <summary>
    ''' Data > Send > Query and Results: the query's text, or the last result's JSON, in a new
    ''' e-mail message (018's Email.Send).
    ''' </summary>
    Private Sub mnuDataSend_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuDataSendQuery.Click, mnuDataSendResults.Click
        Dim query As Boolean = sender Is mnuDataSendQuery
        MIROVAN.UtilityLibrary.Email.Send(Subject:=If(query, "JSON query", "JSON query results"), MessageBody:=If(query, CommandText, JSonDataResults.Text))
        lblStatus.Text = "E-mail message made: " & If(query, "JSON query", "JSON query results")
    End Sub

    ''' <summary>
    ''' View > Data Tree and Tables show their page; Tools > XML Editor opens the XML explorer.
    ''' </summary>
    Private Sub mnuView_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _mnuView_1.Click, _mnuView_15.Click
        ' _mnuView_1 selects the tree page; any other sender, which here can only be _mnuView_15,
        ' selects the tables page.
        tabDataView.SelectedTab = If(sender Is _mnuView_1, tabXML, tabTables)
    End Sub

    Private Sub ToolsItemXMLEditor_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolsItemXMLEditor.Click
        Dim explorer As New XMLExplorerForm
        explorer.Show(Me)
    End Sub

    ''' <summary>
    ''' Checks that the query of the editor compiles, without running it.
    ''' </summary>
    Private Sub btnCheckXQuery_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCheckXQuery.Click
        Try
            ' Parsed by System.Xml's XPath 1.0 compiler, not by the processor that Execute uses,
            ' so the two can judge a query differently. This check never changes ExecuteError or
            ' ErrorMessage.
            System.Xml.XPath.XPathExpression.Compile(txtCommandText.Text)
            lblStatus.Text = "The query is valid."
        Catch ex As Exception
            lblStatus.Text = "Error: " & ex.Message
        End Try
        txtMessageLog.Text &= lblStatus.Text & vbCrLf
    End Sub

    Private Sub mnuFileExit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuFileExit.Click, ExitToolStripButton.Click, btnCancel.Click
        ' btnCancel shares this handler and closes without setting DialogResult, so a caller of
        ' ShowDialog gets Cancel, unlike with OK below.
        Me.Close()
    End Sub

    ''' <summary>
    ''' OK closes the designer with DialogResult OK for its caller.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOK.Click
        ' Set before Close so a caller waiting in ShowDialog receives OK.
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub SaveToolStripButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SaveToolStripButton.Click, mnuFileSave.Click, mnuFileSaveAs.Click, mnuFileExportJSon.Click, QuerySaveContextMenuItem.Click, XMLContextMenuSave.Click
        ' Save, Save As, Export and both context Save items all write the results pane's JSON, not
        ' the query.
        ExportJSon()
    End Sub

    Private Function filterFieldTreeData(ByVal filter As String) As String
        Return Nothing
    End Function

#Disable Warning IDE1006 ' Naming Styles
    Private Sub btnTestConnection_Click(ByVal sender As Object, ByVal e As EventArgs)


    End Sub

    Private Sub btnViewFieldType_Click(ByVal sender As Object, ByVal e As EventArgs)


    End Sub

    Private Sub DiagramRefreshToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    Private Sub DiagramFindToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    Private Sub DiagramZoomInStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    Private Sub DiagramZoomOutStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    Private Sub ContextMenu_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
    End Sub

    Private Sub DesignGrid_DragDrop(ByVal sender As Object, ByVal e As DragEventArgs)
    End Sub

    Private Sub FieldTreeView_ItemDrag(ByVal sender As Object, ByVal e As ItemDragEventArgs)
    End Sub

    Private Sub FieldTreeView_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs)
    End Sub

    Private Sub FieldTreeView_NodeMouseClick(ByVal sender As Object, ByVal e As TreeNodeMouseClickEventArgs)
    End Sub

    Private Sub FieldTreeView_NodeMouseDoubleClick(ByVal sender As Object, ByVal e As TreeNodeMouseClickEventArgs)
    End Sub

    Private Sub AddFieldNodes(ByVal node As TreeNode, ByVal fields As DataTable)
    End Sub

    Private Sub AddParameterNodes(ByVal node As TreeNode, ByVal parameters As DbParameterCollection)
    End Sub

    Private Function FindNode(ByVal key As String) As TreeNode
        Return Nothing
    End Function

    Private Function FindChildNode(ByVal nodes As TreeNodeCollection, ByVal key As String) As TreeNode
        Return Nothing
    End Function

    Private Sub ShowDataXML()
    End Sub

    Private Sub ShowDataXSD()
    End Sub

    Private Sub ShowDataJSon()
    End Sub

    Private Sub ShowResultXML()
        Dim doc As New System.Xml.XmlDocument()
        ' Wrapping gives one root element, so a result of several top-level items still loads. For
        ' example, "<a>1</a><a>2</a>" becomes {"result":{"a":["1","2"]}} because Json.NET turns
        ' repeated elements into an array, and a plain value "5" becomes {"result":"5"}.
        doc.LoadXml("<result>" & ResultXML & "</result>")
        JSonDataResults.Text = Newtonsoft.Json.JsonConvert.SerializeXmlNode(doc, Newtonsoft.Json.Formatting.Indented)
    End Sub

    Private Sub CopyXPath()
        ' Copy takes only the selection, so the whole path is selected first; it stays selected
        ' afterwards.
        txtXPath.SelectAll()
        txtXPath.Copy()
    End Sub

    Private Sub btnCopyXPath_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCopyXPath.Click
        CopyXPath()
    End Sub

    ''' <summary>
    ''' Saves the JSON of the last result to a file.
    ''' </summary>
    Private Sub ExportJSon()
        Using dlg As New SaveFileDialog With {.Filter = "JSON files (*.json)|*.json|All files (*.*)|*.*"}
            If dlg.ShowDialog(Me) <> DialogResult.OK Then Return
            ' Writes the pane's current text, which is empty when no query has run or after Clear.
            System.IO.File.WriteAllText(dlg.FileName, JSonDataResults.Text)
            lblStatus.Text = "Saved " & dlg.FileName
        End Using
    End Sub

    Private Sub SaveDiagram()
    End Sub

    Private Sub PrintDiagram()
    End Sub

    Private Sub PrintPreviewDiagram()
    End Sub

    ''' <summary>
    ''' The data tree through 015's ControlPrinting.
    ''' </summary>
    Private Sub PrintTreeView()
        ' A new printer object is made for each call, so no print settings carry over between tree
        ' prints.
        Call New MIROVAN.EnhControls.ControlPrinting().Print(JSonDataTree)
    End Sub

    Private Sub PrintPreviewTreeView()
        Call New MIROVAN.EnhControls.ControlPrinting().PrintPreview(JSonDataTree)
    End Sub

    Private Sub OpenDataTreeView()
    End Sub

    Private Sub OpenJSonTreeView()
    End Sub

    Private Function GetConnectionString() As String
        Return Nothing
    End Function

    Private Sub PopulateTreeView(Optional ByVal sourceString As String = "")
        ' Both Nothing and "" clear the tree; any other text goes to the tree's LoadJson.
        If String.IsNullOrEmpty(sourceString) Then
            JSonDataTree.Nodes.Clear()
        Else
            JSonDataTree.LoadJson(sourceString)
        End If
    End Sub

    ''' <summary>
    ''' Fills the tree from the JSON data, making the JSON from the XML data or the XML the
    ''' queries run over from the JSON, whichever is missing.
    ''' </summary>
    Private Sub LoadTreeView()
        ' At most one conversion runs. When both forms are present, as after a refresh, they are
        ' kept as they are; when both are empty, the tree is cleared.
        If String.IsNullOrEmpty(DataJSon) AndAlso Not String.IsNullOrEmpty(DataXML) Then
            Dim doc As New System.Xml.XmlDocument()
            doc.LoadXml(DataXML)
            ' DocumentElement keeps the root name in the JSON, so <data><x>1</x></data> becomes
            ' {"data":{"x":"1"}}.
            DataJSon = Newtonsoft.Json.JsonConvert.SerializeXmlNode(doc.DocumentElement, Newtonsoft.Json.Formatting.Indented)
        ElseIf String.IsNullOrEmpty(DataXML) AndAlso Not String.IsNullOrEmpty(DataJSon) Then
            ' The JSON is wrapped in an element named root, so {"x":1} becomes
            ' <root><x>1</x></root>, and queries over opened JSON must start from root.
            DataXML = Newtonsoft.Json.JsonConvert.DeserializeXmlNode(DataJSon, "root").OuterXml
        End If
        PopulateTreeView(DataJSon)
    End Sub

    Private Sub ValidateXML()

    End Sub

    Private Sub JSonQueryDesignerForm_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        ' Runs before the recent-files manager exists, so the tree shows any data a caller set
        ' before showing the form.
        LoadTreeView()
        MRUFileManager = New MIROVAN.UtilityLibrary.MRUFileManager()
        ' The recent list is kept under this registry key, read once here and updated by later Add
        ' and Remove calls.
        MRUFileManager.Initialize("Software\MIROVAN\DataAssetDesigner\JSonQueryDesigner\MRU")
        MRUFileManager.LoadFromRegistry()
    End Sub

    Private Sub JSonQueryDesignerForm_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs)
    End Sub

    Private Sub JSonQueryDesignerForm_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs)
    End Sub

    Private Sub JSonQueryDesignerForm_Shown(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    Private Sub JSonQueryDesignerForm_Activated(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    Private Sub RefreshDiagram()
    End Sub

    Private Sub mnuViewDataXSD_Click(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    Private Sub ShowDataJSonToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    Private Sub GUIDToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles GUIDToolStripMenuItem.Click
        CommandText &= Guid.NewGuid().ToString()
    End Sub

    Private Sub TitleBar1_DoubleClick(ByVal sender As Object, ByVal e As EventArgs)
    End Sub


#End Region

#Region "Properties"

    Public Property ConnectionString As String
        Get
            Return Nothing
        End Get
        Set(ByVal value As String)
        End Set
    End Property


    Public Property DataSourceType As DataSourceTypes
        Get
            Return Nothing
        End Get
        Set(ByVal value As DataSourceTypes)
        End Set
    End Property

    Public Property DataSource As Object
        Get
            Return Nothing
        End Get
        Set(ByVal value As Object)
        End Set
    End Property


    Private m_DataXML As String
    Public Property DataXML As String
        Get
            Return m_DataXML
        End Get
        Set(ByVal value As String)
            m_DataXML = value
        End Set
    End Property


    Public Property DataXSD As String
        Get
            Return Nothing
        End Get
        Set(ByVal value As String)
        End Set
    End Property


    Private m_DataJSon As String
    Public Property DataJSon As String
        Get
            Return m_DataJSon
        End Get
        Set(ByVal value As String)
            m_DataJSon = value
        End Set
    End Property


    Private m_ResultXML As String
    Public Property ResultXML As String
        Get
            Return m_ResultXML
        End Get
        Set(ByVal value As String)
            m_ResultXML = value
        End Set
    End Property


    Public Property ResultXDM As Saxon.Api.XdmValue
        Get
            Return Nothing
        End Get
        Set(ByVal value As Saxon.Api.XdmValue)
        End Set
    End Property


    Private m_StatusMessage As String
    Public Property StatusMessage As String
        Get
            Return m_StatusMessage
        End Get
        Set(ByVal value As String)
            m_StatusMessage = value
        End Set
    End Property


    Private m_ExecuteError As Boolean
    Public Property ExecuteError As Boolean
        Get
            Return m_ExecuteError
        End Get
        Set(ByVal value As Boolean)
            m_ExecuteError = value
        End Set
    End Property


    Private m_ErrorMessage As String
    Public Property ErrorMessage As String
        Get
            Return m_ErrorMessage
        End Get
        Set(ByVal value As String)
            m_ErrorMessage = value
        End Set
    End Property


    Public Property XmlSchemaInferred As Boolean
        Get
            Return True
        End Get
        Set(ByVal value As Boolean)
        End Set
    End Property


#End Region

    Public Property DataNamespace As DataEngine.Core.DataNamespace
        Get
            Return Nothing
        End Get
        Set(ByVal value As DataEngine.Core.DataNamespace)
        End Set
    End Property

    Public Property Queries As List(Of DataAssetEngine.QueryList)
        Get
            Return Nothing
        End Get
        Set(ByVal value As List(Of DataAssetEngine.QueryList))
        End Set
    End Property

    Public Property Fields As List(Of MyList)
        Get
            Return Nothing
        End Get
        Set(ByVal value As List(Of MyList))
        End Set
    End Property

    Public Property DataProcessing As DataAssetEngine.DataProcessing
        Get
            Return Nothing
        End Get
        Set(ByVal value As DataAssetEngine.DataProcessing)
        End Set
    End Property


    Public Property DisableNewFileTitle As Boolean
        Get
            Return True
        End Get
        Set(ByVal value As Boolean)
        End Set
    End Property


    ''' <summary>
    ''' Opens a data file (JSON, or XML by its extension; from File > Open or File > Recent) as the
    ''' form's file, which FileName then reports; it joins the recent files.
    ''' </summary>
    Public Sub OpenMRUFile(ByVal fileName As String) Implements MIROVAN.UtilityLibrary.IMRUClient.OpenMRUFile
        ' The extension test ignores case, so "DATA.XML" reads as XML. Any other extension,
        ' including .txt, is read as JSON.
        If fileName.EndsWith(".xml", StringComparison.OrdinalIgnoreCase) Then
            DataXML = System.IO.File.ReadAllText(fileName)
            ' The other form is cleared so LoadTreeView derives it from this file instead of
            ' keeping the previous file's data.
            DataJSon = Nothing
        Else
            DataJSon = System.IO.File.ReadAllText(fileName)
            DataXML = Nothing
        End If
        LoadTreeView()
        ToolStripStatusConnected.Text = fileName
        m_FileName = fileName
        ' Guarded because a caller can open a file before Load has created the manager; such a
        ' file then does not join the recent list.
        If MRUFileManager IsNot Nothing Then MRUFileManager.Add(fileName)
    End Sub

End Class
