Imports MIROVAN.ContentEditor
Imports MIROVAN.DataAssetEngine
Imports MIROVAN.DataReportEngine
Imports Microsoft.VisualBasic.ControlChars
Imports ICSharpCode.TextEditor
Imports ICSharpCode.TextEditor.Document
Imports Microsoft.VisualBasic.VbStrConv
Imports System.Web
Imports MIROVAN.UtilityLibrary
Imports MIROVAN.DataEngine
Imports MIROVAN.ContentEditor.Common
Imports MIROVAN.DataEngine.Core
Imports MIROVAN.XmlEditor


Partial Public Class XQueryDesignerForm
    Inherits System.Windows.Forms.Form
    Implements IMRUClient

    ''' <summary>
    ''' The Public separators can be reached from outside the form, unlike the Private ones further
    ''' down.
    ''' </summary>
    Public WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents expandOneLevelToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripSeparator21 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents saveDiagramToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents CopyXPathToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripSeparator22 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents ToolStripSeparator27 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents ToolStripSeparator36 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents OpenDataTreeViewContextMenu As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents OpenXMLTreeViewContextMenu As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripSeparator37 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents ToolStripSeparator46 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents DataToolStripMenuStop As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents ToolStripSeparator48 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents ToolStripSeparator49 As System.Windows.Forms.ToolStripSeparator

    ''' <summary>
    ''' The field has the same name as its type. Handles clauses on this field get events only from
    ''' the instance the field currently holds.
    ''' </summary>
    Private WithEvents SelectionManager As SelectionManager
    ''' <summary>
    ''' Represents the connection string.
    ''' </summary>
    Public Property ConnectionString As String
    ''' <summary> 
    ''' Gets or sets the data source type for the dataset.
    ''' </summary>
    Public Property DataSourceType As DataSourceTypes
    ''' <summary>
    ''' Gets or sets the data source of the dataset.
    ''' </summary>
    Public Property DataSource As Object

    ''' <summary>
    ''' The property has the same name as its type. It has no initializer, so it is Nothing until a
    ''' caller assigns it.
    ''' </summary>
    Public Property DataQueryProject As MIROVAN.DataAssetEngine.DataQueryProject

    ''' <summary>
    ''' Represents the 'source-data'.
    ''' </summary>
    Public Property DataXML As String
    ''' <summary>
    ''' Represend the 'source-schema'.
    ''' </summary>
    Public Property DataXSD As String
    ''' <summary>
    ''' Represent the 'context-data'
    ''' </summary>
    Public Property ContextXML As String
    ''' <summary>
    ''' List of names of each context
    ''' </summary>
    Public Property ContextItems As List(Of String)
    ''' <summary>
    ''' Represents the total number of contexts.
    ''' </summary>
    Public Property ContextCount As Integer
    ''' <summary>
    ''' Represent the output, used for inserting
    ''' extracting data.
    ''' </summary>
    Public Property ResultXML As String
    ''' <summary>
    ''' Represent the output in XDM format. Used for displaying
    ''' the result on the designer's XMLResultEditor.
    ''' </summary>
    Public Property ResultXDM As Saxon.Api.XdmValue
    ''' <summary>
    ''' Displays a message after executing the query.
    ''' </summary>
    Public Property StatusMessage As String
    ''' <summary>
    ''' Indicate if executing the query resulted in an error.
    ''' </summary>
    Public Property ExecuteError As Boolean
    ''' <summary>
    ''' Error message if execution failed.
    ''' </summary>
    Public Property ErrorMessage As String
    ''' <summary>
    ''' Indicate whether or not if a schema inferrence
    ''' is performed on the source XML data.
    ''' </summary>
    Public Property XmlSchemaInferred As Boolean
    ''' <summary>
    ''' Records the current namespace of the source
    ''' document provided by the base dataset.
    ''' </summary>
    Public Property DataNamespace As DataNamespace

    ''' <summary>
    ''' None of these list properties has an initializer, so each stays Nothing until it is
    ''' assigned. Assign a list before adding items, or a NullReferenceException follows.
    ''' </summary>
    Public Property Queries As List(Of QueryList)

    Public Property Fields As List(Of MyList)

    Public Property Expressions As List(Of MyList)

    ''' <summary>
    ''' The property has the same name as its type. Like the lists above, it is Nothing until it is
    ''' assigned.
    ''' </summary>
    Public Property DataProcessing As DataProcessing

    ''' <summary>
    ''' Opens a query file (from File > Open or File > Recent) into the command editor as the
    ''' form's file; it joins the recent files.
    ''' </summary>
    Public Sub OpenMRUFile(ByVal fileName As String) Implements MIROVAN.UtilityLibrary.IMRUClient.OpenMRUFile
        txtCommandText.Text = System.IO.File.ReadAllText(fileName)
        _FileName = fileName
        If _mruManager IsNot Nothing Then _mruManager.Add(fileName)
    End Sub

    ''' <summary>
    ''' File > Recent lists the recent query files, kept in the registry; a file no longer there
    ''' leaves the list, named in the status.
    ''' </summary>
    Private Sub mnuFile_DropDownOpening(ByVal sender As Object, ByVal e As EventArgs) Handles mnuFile.DropDownOpening
        mnuFileRecent.DropDownItems.Clear()
        If _mruManager Is Nothing Then Return
        For Each item As MRUFileItem In _mruManager.Items
            mnuFileRecent.DropDownItems.Add(New ToolStripMenuItem(item.FileName) With {.Tag = item.FileName})
        Next
    End Sub

    Private Sub mnuFileRecent_DropDownItemClicked(ByVal sender As Object, ByVal e As ToolStripItemClickedEventArgs) Handles mnuFileRecent.DropDownItemClicked
        Dim fileName As String = CStr(e.ClickedItem.Tag)
        If System.IO.File.Exists(fileName) Then
            OpenMRUFile(fileName)
        Else
            _mruManager.Remove(fileName)
            lblStatus.Text = "The file is not found: " & fileName
        End If
    End Sub

    ''' <summary>
    ''' Shows the source XML in the data tree when the window opens, and reads the recent files.
    ''' </summary>
    Private Sub XQueryDesignerForm_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        LoadDataTree()
        _mruManager = New MRUFileManager()
        _mruManager.Initialize("Software\MIROVAN\DataAssetDesigner\XQueryDesigner\MRU")
        _mruManager.LoadFromRegistry()
    End Sub

    Private Sub LoadDataTree()
        If String.IsNullOrEmpty(DataXML) Then
            XmlDataTree.XmlDocument = Nothing
            Return
        End If
        Dim doc As New System.Xml.XmlDocument()
        doc.LoadXml(DataXML)
        XmlDataTree.XmlDocument = doc
        ' The XPath bar above the tree finds its paths in the same document.
        XPathNavBar.XmlTreeView = XmlDataTree
        XPathNavBar.XmlDocument = doc
    End Sub

    ''' <summary>
    ''' Runs the query of the command editor over the source XML and shows the result; an error
    ''' goes to the status and the message log.
    ''' </summary>
    Private Sub btnExecute_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnExecute.Click, DataToolStripMenuExecute.Click, QueryExecuteContextMenuItem.Click
        ExecuteError = False
        ErrorMessage = Nothing
        Try
            Dim count As Integer = 0
            ResultXML = MIROVAN.DataAssetEngine.XQueryProcessor.Evaluate(txtCommandText.Text, DataXML, count)
            XmlDataResults.Text = ResultXML
            StatusMessage = String.Format("{0} item(s) returned.", count)
        Catch ex As Exception
            ExecuteError = True
            ErrorMessage = ex.Message
            StatusMessage = "Error: " & ex.Message
        End Try
        lblStatus.Text = StatusMessage
        txtMessageLog.Text &= StatusMessage & vbCrLf
    End Sub

    ''' <summary>
    ''' Opens an XML file as the source data.
    ''' </summary>
    Private Sub mnuFileOpenDataSource_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuFileOpenDataSource.Click, btnOpenDataSource.Click, OpenXMLTreeViewContextMenu.Click
        Using dlg As New OpenFileDialog With {.Filter = "XML files (*.xml)|*.xml|All files (*.*)|*.*"}
            If dlg.ShowDialog(Me) <> DialogResult.OK Then Return
            DataXML = System.IO.File.ReadAllText(dlg.FileName)
            LoadDataTree()
            ToolStripStatusConnected.Text = dlg.FileName
        End Using
    End Sub

    Private Sub mnuFileCloseDataSource_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuFileCloseDataSource.Click, btnCloseDataSource.Click
        DataXML = Nothing
        LoadDataTree()
        ToolStripStatusConnected.Text = "Not connected"
    End Sub

    ''' <summary>
    ''' Opens a query file into the command editor.
    ''' </summary>
    Private Sub mnuFileOpen_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuFileOpen.Click, OpenToolStripButton.Click, OpenXQueryToolStripMenuItem.Click
        Using dlg As New OpenFileDialog With {.Filter = "XQuery files (*.xq;*.xquery)|*.xq;*.xquery|All files (*.*)|*.*"}
            If dlg.ShowDialog(Me) <> DialogResult.OK Then Return
            OpenMRUFile(dlg.FileName)
        End Using
    End Sub

    Private Sub mnuFileSave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuFileSave.Click, SaveToolStripButton.Click, mnuFileSaveAs.Click, QuerySaveContextMenuItem.Click
        If String.IsNullOrEmpty(_FileName) OrElse sender Is mnuFileSaveAs Then
            Using dlg As New SaveFileDialog With {.Filter = "XQuery files (*.xq)|*.xq|All files (*.*)|*.*"}
                If dlg.ShowDialog(Me) <> DialogResult.OK Then Return
                _FileName = dlg.FileName
            End Using
        End If
        System.IO.File.WriteAllText(_FileName, txtCommandText.Text)
        If _mruManager IsNot Nothing Then _mruManager.Add(_FileName)
    End Sub

    ''' <summary>
    ''' Saves the result of the last run as XML.
    ''' </summary>
    Private Sub mnuFileExportXML_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuFileExportXML.Click, mnuFileExportResults.Click, XMLContextMenuSave.Click
        Using dlg As New SaveFileDialog With {.Filter = "XML files (*.xml)|*.xml|All files (*.*)|*.*"}
            If dlg.ShowDialog(Me) <> DialogResult.OK Then Return
            System.IO.File.WriteAllText(dlg.FileName, ResultXML)
        End Using
    End Sub

    ''' <summary>
    ''' Adds the function picked in the Insert Function window to the end of the query.
    ''' </summary>
    Private Sub InsertFunctionToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles InsertFunctionToolStripMenuItem.Click, FunctionToolStripMenuButton.Click, QueryFunctionContextMenuItem.Click
        Using dlg As New InsertFunctionForm()
            If dlg.ShowDialog(Me) = DialogResult.OK AndAlso Not String.IsNullOrEmpty(dlg.SelectedFunction) Then
                txtCommandText.Text &= dlg.SelectedFunction & "()"
            End If
        End Using
    End Sub

    ''' <summary>
    ''' Adds the query picked from the designer's Queries in the Insert Query window to the query.
    ''' </summary>
    Private Sub InsertXQueryToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles InsertXQueryToolStripMenuItem.Click
        Using dlg As New InsertQueryForm With {.Queries = Queries, .QueryType = InsertQueryForm.QueryTypes.XQuery}
            If dlg.ShowDialog(Me) <> DialogResult.OK Then Return
            Dim picked As QueryList = Queries.FirstOrDefault(Function(q) CStr(q.Key) = dlg.SelectedItem)
            If picked IsNot Nothing Then txtCommandText.Text &= picked.Query
        End Using
    End Sub

    ''' <summary>
    ''' Checks that the query of the editor compiles, without running it.
    ''' </summary>
    Private Sub btnCheckXQuery_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCheckXQuery.Click
        Try
            System.Xml.XPath.XPathExpression.Compile(txtCommandText.Text)
            lblStatus.Text = "The query is valid."
        Catch ex As Exception
            lblStatus.Text = "Error: " & ex.Message
        End Try
        txtMessageLog.Text &= lblStatus.Text & vbCrLf
    End Sub

    ''' <summary>
    ''' Shows the path of the node selected in the data tree; Insert XPath adds it to the query.
    ''' </summary>
    Private Sub XmlDataTree_AfterSelect(ByVal sender As Object, ByVal e As TreeViewEventArgs) Handles XmlDataTree.AfterSelect
        Dim node As TreeNode = If(e.Node.Nodes.Count = 0 AndAlso e.Node.Parent IsNot Nothing, e.Node.Parent, e.Node)
        txtXPath.Text = "/" & node.FullPath & If(node Is e.Node, "", "/text()")
    End Sub

    Private mExecutingXPath As Boolean

    ''' <summary>
    ''' The XPath bar's Go (or Enter): selects the first node of the data tree that the path finds;
    ''' an invalid path goes to the status and the message log.
    ''' </summary>
    Private Sub XPathNavBar_XPathChanged(ByVal sender As Object, ByVal e As MIROVAN.EnhControls.XPathChangedEventArgs) Handles XPathNavBar.XPathChanged
        ' ExecuteXPath raises XPathChanged again once it has moved the selection.
        If mExecutingXPath Then Return
        mExecutingXPath = True
        Try
            XPathNavBar.ExecuteXPath(e.XPath)
        Catch ex As Exception
            lblStatus.Text = "Error: " & ex.Message
            txtMessageLog.Text &= lblStatus.Text & vbCrLf
        Finally
            mExecutingXPath = False
        End Try
    End Sub

    Private Sub InsertXPath_Click(ByVal sender As Object, ByVal e As EventArgs) Handles InsertXPathXMLTreeViewContextMenu.Click, InsertXPathToolStripMenuItem.Click, XPathInsertContextMenuItem.Click, InsertXPathToolStripButton.Click
        txtCommandText.Text &= txtXPath.Text
    End Sub

    Private Sub btnCopyXPath_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCopyXPath.Click, CopyXPathXMLTreeViewContextMenu.Click
        If txtXPath.Text <> "" Then Clipboard.SetText(txtXPath.Text)
    End Sub

    ''' <summary>
    ''' File > New starts an empty query with no file; File > Close also closes the data source.
    ''' </summary>
    Private Sub mnuFileNew_Click(ByVal sender As Object, ByVal e As EventArgs) Handles newToolStripMenuItem.Click, NewToolStripButton.Click, mnuFileClose.Click
        txtCommandText.Text = ""
        _FileName = Nothing
        If sender Is mnuFileClose Then mnuFileCloseDataSource_Click(sender, e)
    End Sub

    Private Sub ClearResult_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ClearResultToolStripMenuItem.Click, ClearToolStripButton.Click
        ResultXML = Nothing
        XmlDataResults.Text = ""
    End Sub

    ''' <summary>
    ''' The text box an Edit command acts on: within the editor its context menu was opened on, or
    ''' the focused one; the query editor's when no text box has the focus.
    ''' </summary>
    Private Function EditTarget(ByVal sender As Object) As TextBoxBase
        Dim box As TextBoxBase = TryCast(EditCommands.Target(sender, Me), TextBoxBase)
        If box IsNot Nothing AndAlso (box.Focused OrElse TypeOf DirectCast(sender, ToolStripItem).Owner Is ContextMenuStrip) Then Return box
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
        Dim finder As New frmFindText(sender Is mnuEditReplace OrElse sender Is QueryReplaceContextMenuItem)
        finder.TextEditor = If(TryCast(EditTarget(sender).Parent, ICSharpCode.TextEditor.TextEditorControl), DirectCast(txtCommandText.Controls(0), ICSharpCode.TextEditor.TextEditorControl))
        finder.Show(Me)
    End Sub

    ''' <summary>
    ''' Insert > Symbol, Date and GUID add 003's character map's characters, 003's date picker's
    ''' date or a new GUID to the end of the query.
    ''' </summary>
    Private Sub InsertSymbol_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SymbolToolStripMenuItem.Click
        Using map As New CharacterMapForm()
            If map.ShowDialog(Me) = DialogResult.OK Then txtCommandText.Text &= map.SelectedChars
        End Using
    End Sub

    Private Sub InsertDate_Click(ByVal sender As Object, ByVal e As EventArgs) Handles DateToolStripMenuItem.Click
        Using picker As New InsertDateForm()
            If picker.ShowDialog(Me) = DialogResult.OK Then txtCommandText.Text &= picker.SelectedDate
        End Using
    End Sub

    Private Sub InsertGUID_Click(ByVal sender As Object, ByVal e As EventArgs) Handles GUIDToolStripMenuItem.Click
        txtCommandText.Text &= Guid.NewGuid().ToString()
    End Sub

    ''' <summary>
    ''' The data tree's Expand, Collapse, Expand All and Collapse All, Refresh (also the tool bar's:
    ''' the tree again from the data) and its printing through 015's ControlPrinting.
    ''' </summary>
    Private Sub XmlDataTreeMenu_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ExpandXMLTreeViewContextMenu.Click, ExpandAllXMLTreeViewContextMenu.Click, CollapseXMLTreeViewContextMenu.Click, CollapseAllXMLTreeViewContextMenu.Click, RefreshXMLTreeViewContextMenu.Click, RefreshToolStripButton.Click, PrintXMLTreeViewContextMenu.Click, PrintPreviewXMLTreeViewContextMenu.Click, CopySelectedToolStripMenuItem.Click, CopyNodeXMLToolStripMenuItem.Click
        If sender Is RefreshXMLTreeViewContextMenu OrElse sender Is RefreshToolStripButton Then LoadDataTree()
        If sender Is PrintXMLTreeViewContextMenu Then Call New MIROVAN.EnhControls.ControlPrinting().Print(XmlDataTree)
        If sender Is PrintPreviewXMLTreeViewContextMenu Then Call New MIROVAN.EnhControls.ControlPrinting().PrintPreview(XmlDataTree)
        EditCommands.TreeCommand(XmlDataTree, sender)
    End Sub

    ''' <summary>
    ''' The data tree's Find: 004's find window; each Find Next selects the next node, after the
    ''' one found last, whose text holds the words looked for.
    ''' </summary>
    Private Sub FindXMLTreeViewContextMenu_Click(ByVal sender As Object, ByVal e As EventArgs) Handles FindXMLTreeViewContextMenu.Click
        Dim search As New frmSearchText("", "Find")
        search.SearchControl = XmlDataTree
        search.Show(Me)
    End Sub

    ''' <summary>
    ''' Page Setup, Print and Print Preview of the text that Edit commands act on, through 015's
    ''' TextReport printing.
    ''' </summary>
    Private m_TextPrinting As MIROVAN.EnhControls.TextReport

    Private Sub PrintText_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuFilePageSetup.Click, mnuFilePrint.Click, PrintToolStripButton.Click, QueryPrintContextMenuItem.Click, XMLContextMenuPrint.Click, TextPrintToolStripMenuItem.Click, XMLViewPrintToolStripMenuItem.Click, mnuFilePreviewReport.Click, PrintPreviewToolStripButton.Click, QueryPreviewContextMenuItem.Click, XMLContextMenuPrintPreview.Click, TextPreviewToolStripMenuItem.Click, XMLViewPreviewToolStripMenuItem.Click
        If m_TextPrinting Is Nothing Then m_TextPrinting = New MIROVAN.EnhControls.TextReport()
        m_TextPrinting.PrintText(EditTarget(sender).Text, sender)
    End Sub

    Private Sub mnuHelp_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuHelpAbout.Click, mnuHelpHardwareID.Click
        If sender Is mnuHelpAbout Then MIROVAN.DataAssetDesigner.ISetup.ShowAbout() Else MIROVAN.DataAssetDesigner.ISetup.ShowHardwareID()
    End Sub

    ''' <summary>
    ''' Data > Send > Query and Results: the query's text, or the last result's XML, in a new e-mail
    ''' message (018's Email.Send).
    ''' </summary>
    Private Sub mnuDataSend_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuDataSendQuery.Click, mnuDataSendResults.Click
        Dim query As Boolean = sender Is mnuDataSendQuery
        MIROVAN.UtilityLibrary.Email.Send(Subject:=If(query, "XQuery", "XQuery results"), MessageBody:=If(query, txtCommandText.Text, ResultXML))
        lblStatus.Text = "E-mail message made: " & If(query, "XQuery", "XQuery results")
    End Sub

    ''' <summary>
    ''' View > Data Tree and Tables show their page; Tools > XML Editor opens the XML explorer.
    ''' </summary>
    Private Sub mnuView_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _mnuView_1.Click, _mnuView_15.Click
        tabDataView.SelectedTab = If(sender Is _mnuView_1, tabXML, tabTables)
    End Sub

    Private Sub ToolsItemXMLEditor_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolsItemXMLEditor.Click
        Dim explorer As New XMLExplorerForm
        explorer.Show(Me)
    End Sub

    Private Sub mnuFileExit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuFileExit.Click, ExitToolStripButton.Click, btnCancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' OK closes the designer with DialogResult OK for its caller.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOK.Click
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

End Class
