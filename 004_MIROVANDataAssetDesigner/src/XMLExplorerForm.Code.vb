' Loads an XML document, either from a file path or from the DataXML text the caller sets, into an
' XML tree, a text editor and a tree of top-level schema elements. LoadData is the main path: it
' reads the file when a path is set, LoadXml fills the tree and the editor, and LoadSchema infers
' an XSD when DataXSD is empty. The editor text is the working copy, read by Refresh, Validate,
' Save, Export, OK and the XQuery designer. m_DocumentPath is shared by open, save, close and the
' recent-files handlers, and it decides whether Save asks for a name; the recent-files manager is
' built when the form loads.
Imports System.Xml
Imports System.Xml.Schema
Imports System.Drawing.Printing

Partial Public Class XMLExplorerForm
    Inherits System.Windows.Forms.Form
    Implements MIROVAN.UtilityLibrary.IMRUClient

#Region "Controls"

    ''' <summary>
    ''' The Handles clauses below bind to these fields. mnuDataExportCSV and mnuDataExportXLSX
    ''' choose the CSV and XLSX formats in mnuDataExport_Click, and FindToolStripMenuItem and
    ''' ReplaceToolStripMenuItem open the finder in find or replace mode.
    ''' </summary>
    Public WithEvents mnuDataExportCSV As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuDataExportXLSX As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents ToolStripSeparator14 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents FindToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents ReplaceToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' _lblStatus receives the result of ValidateXml, btnOK commits the editor text, and btnCancel
    ''' shares the plain Close handler with Exit.
    ''' </summary>
    Private WithEvents pnlOKCancel As System.Windows.Forms.Panel
    Private WithEvents _lblStatus As System.Windows.Forms.Label
    Private WithEvents btnCancel As System.Windows.Forms.Button
    Private WithEvents btnOK As System.Windows.Forms.Button

#End Region

#Region "Class Properites"

    ''' <summary>
    ''' A new instance is assigned on each export click, replacing the one from the previous export.
    ''' </summary>
    Private WithEvents DataExportForm As DataExportForm

    Private WithEvents SelectionManager As ICSharpCode.TextEditor.Document.SelectionManager

    Public Property DataName As String
    Public Property DataSource As Object
    ''' <summary>
    ''' The XML text given by the caller or read from m_DocumentPath; RefreshData and btnOK_Click
    ''' overwrite it with the editor text.
    ''' </summary>
    Public Property DataXML() As String
    ''' <summary>
    ''' An empty value makes LoadSchema infer a schema from DataXML and store it here; LoadData
    ''' clears it when a file is opened so that the new file gets its own schema.
    ''' </summary>
    Public Property DataXSD() As String
    Public Property DataNamespace As MIROVAN.DataEngine.Core.DataNamespace
    Public Property DataProcessing As MIROVAN.DataAssetEngine.DataProcessing
    Public Property DataDiagram() As Boolean = True
    Public Property ConnectionString As String
    Public Property DataSourceType As MIROVAN.DataEngine.Core.DataSourceTypes
    Public Property OverrideText As String
    Public Property DisableNewFileTitle As Boolean = True
    Public Property DisableJSon As Boolean = True
    Public Property DisableExport As Boolean = True
    Public Property FileExtensions() As String

#End Region

#Region "Form Load Events"

    Sub New()
        InitializeComponent()
    End Sub

#End Region

#Region "Operation Events"

    Private Sub XMLExplorer_SizeChanged(sender As Object, e As System.EventArgs) Handles Me.SizeChanged
    End Sub

    Private Sub XMLValidationEventHandler(sender As Object, e As System.Xml.Schema.ValidationEventArgs)
        m_CtpIsValid = False
        m_LastError = String.Format("Line {0}, position {1}: {2}", e.Exception.LineNumber, e.Exception.LinePosition, e.Message)
    End Sub

    Private Sub XMLExplorerForm_Closed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
    End Sub

    ''' <summary>
    ''' FormClosing runs before FormClosed. Setting e.Cancel to True keeps the form open, and
    ''' FormClosed is then not raised.
    ''' </summary>
    Private Sub XMLExplorerForm_Closing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
    End Sub

#End Region

#Region "Button / Button Style Size Events"

    Private Sub sldSideScroll_GotFocus(sender As Object, e As System.EventArgs)
    End Sub

    Private Sub sldTextSize_GotFocus(sender As Object, e As System.EventArgs)
    End Sub

#End Region

#Region "Dialog Properties"

    Public Property ShowOKCancel As Boolean = True
    Public Property ShowCancel As Boolean = True
    Public Property ShowClose As Boolean = True

    Public Property CanConnect As Boolean = True
    Public Property IsReadOnly As Boolean = True

#End Region

#Region "Execute / Run Thread Events"

    Private Sub SetDialogButtons()
    End Sub

    Private Sub SetDialogLayout()
    End Sub

    Private Sub RunProcessing(Optional ByVal bProgressThread As Boolean = True)
    End Sub

    Private Sub StartProcessing()
    End Sub

    Private Sub StopProcessing()
    End Sub

    ''' <summary>
    ''' Infers the schema of the data when none was given, and lists its elements.
    ''' </summary>
    Private Sub LoadSchema()
        ' The tree is cleared first, so it is left empty even when there is no data to load.
        trvSchema.Nodes.Clear()
        If String.IsNullOrEmpty(DataXML) Then Return
        ' The loop writes each inferred schema over DataXSD, so when inference yields several
        ' schemas, as for several target namespaces, the last one written is the one kept.
        If String.IsNullOrEmpty(DataXSD) Then
            Dim schemas As XmlSchemaSet = New XmlSchemaInference().InferSchema(XmlReader.Create(New IO.StringReader(DataXML)))
            For Each schema As XmlSchema In schemas.Schemas()
                Using writer As New IO.StringWriter()
                    schema.Write(writer)
                    DataXSD = writer.ToString()
                End Using
            Next
        End If
        ' Read is given no validation callback, so a malformed DataXSD throws here instead of
        ' being reported.
        m_CtpSchema = XmlSchema.Read(New IO.StringReader(DataXSD), Nothing)
        ' Only global elements are listed. For a document rooted at <orders>, the inferred schema
        ' declares orders at the top and nests its children as local elements, so the tree shows
        ' one node, orders.
        For Each element As XmlSchemaElement In m_CtpSchema.Items.OfType(Of XmlSchemaElement)()
            trvSchema.Nodes.Add(element.Name)
        Next
    End Sub

    ''' <summary>
    ''' Parsing comes first, so malformed text throws XmlException before either the tree or the
    ''' editor is changed, and both keep their old contents.
    ''' </summary>
    Private Sub LoadXml()
        Dim doc As New XmlDocument()
        doc.LoadXml(DataXML)
        XmlDataTree.XmlDocument = doc
        XmlEditor.Text = DataXML
    End Sub

    ''' <summary>
    ''' Checks the text of the editor against the schema of the data.
    ''' </summary>
    Private Sub ValidateXml()
        ' The state is reset before every run, so an earlier result cannot carry over into this
        ' one.
        m_CtpIsValid = True
        m_LastError = Nothing
        Try
            Dim settings As New XmlReaderSettings With {.ValidationType = ValidationType.Schema}
            ' With no DataXSD the schema set is empty, and the check comes down to the reader's
            ' parse; malformed text throws XmlException, which is caught below.
            If Not String.IsNullOrEmpty(DataXSD) Then settings.Schemas.Add(XmlSchema.Read(New IO.StringReader(DataXSD), Nothing))
            AddHandler settings.ValidationEventHandler, AddressOf XMLValidationEventHandler
            ' Reading the whole stream is what triggers validation; the loop body is empty because
            ' only the handler's side effects matter.
            Using reader As XmlReader = XmlReader.Create(New IO.StringReader(XmlEditor.Text), settings)
                While reader.Read()
                End While
            End Using
        Catch ex As XmlException
            ' A parse error stops the read at once; the XmlException message already carries the
            ' line and position.
            m_CtpIsValid = False
            m_LastError = ex.Message
        End Try
        _lblStatus.Text = If(m_CtpIsValid, "The document is valid.", m_LastError)
    End Sub

    Private Sub ShowDiagram()
    End Sub

    Private Sub ShowData()
    End Sub

    Public Sub RefreshData()
        ' DataXML is assigned before LoadXml, so it holds the edited text even if LoadXml then
        ' throws on it; the schema tree is not rebuilt here.
        DataXML = XmlEditor.Text
        LoadXml()
    End Sub

    ''' <summary>
    ''' Loads the document of the path, or the data given, into the tree, the editor and the schema.
    ''' </summary>
    Public Sub LoadData()
        ' A set path takes priority over DataXML. DataXSD is cleared so LoadSchema infers a schema
        ' from the file instead of reusing one for other data.
        If Not String.IsNullOrEmpty(m_DocumentPath) Then
            DataXML = IO.File.ReadAllText(m_DocumentPath)
            DataXSD = Nothing
            FileNameStatusLabel.Text = m_DocumentPath
        End If
        ' With no data, nothing is loaded and the controls keep what they show.
        If String.IsNullOrEmpty(DataXML) Then Return
        ' LoadXml runs before LoadSchema, so malformed XML throws before the schema tree is
        ' rebuilt.
        LoadXml()
        LoadSchema()
    End Sub

    Private Sub UpdateTitle()
    End Sub

    Private Sub UpdateStatus()
    End Sub

    Private Sub UpdateMenus()
    End Sub

    Private Sub UpdateExportMenus()
    End Sub

    Private Sub UpdateJSonMenus()
    End Sub

    Private Sub UpdateDocumentLength()
    End Sub

    Private Sub UpdateEditMenus()
    End Sub

    Private Sub UpdateFindMenus()
    End Sub

    Private Sub UpdateTimers()
    End Sub

    ''' <summary>
    ''' Closes the document: the tree, the editor and the schema are emptied.
    ''' </summary>
    Private Sub ClearData()
        ' The path is cleared so that the next Save asks for a file name.
        m_DocumentPath = Nothing
        DataXML = Nothing
        DataXSD = Nothing
        XmlDataTree.XmlDocument = Nothing
        XmlEditor.Text = ""
        trvSchema.Nodes.Clear()
        FileNameStatusLabel.Text = ""
    End Sub

    Private Sub SaveData()
        ' Without a path, a save dialog sets one; cancelling returns before anything is written.
        If String.IsNullOrEmpty(m_DocumentPath) Then
            Using dlg As New SaveFileDialog With {.Filter = "XML files (*.xml)|*.xml|All files (*.*)|*.*"}
                If dlg.ShowDialog(Me) <> DialogResult.OK Then Return
                m_DocumentPath = dlg.FileName
            End Using
        End If
        ' The editor text is written, not DataXML, which stays unchanged by a save.
        IO.File.WriteAllText(m_DocumentPath, XmlEditor.Text)
        FileNameStatusLabel.Text = m_DocumentPath
        m_MRUManager.Add(m_DocumentPath)
    End Sub

    Private Sub XMLExplorerForm_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        ' The recent-files manager exists only after Load, and the File menu and recent-file
        ' handlers rely on it. LoadData then shows whatever the caller set in DataXML or the path
        ' before showing the form.
        m_MRUManager = New MIROVAN.UtilityLibrary.MRUFileManager()
        m_MRUManager.Initialize("Software\MIROVAN\DataAssetDesigner\XMLExplorer\MRU")
        m_MRUManager.LoadFromRegistry()
        LoadData()
    End Sub

    Private Sub mnuFileOpen_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuFileOpen.Click, OpenToolStripButton.Click, mnuFileOpenDataSource.Click, btnOpenDataSource.Click, OpenXMLTreeViewContextMenu.Click
        Using dlg As New OpenFileDialog With {.Filter = "XML files (*.xml)|*.xml|All files (*.*)|*.*"}
            If dlg.ShowDialog(Me) <> DialogResult.OK Then Return
            ' The path is set before LoadData so that LoadData reads the chosen file; cancelling
            ' keeps the current document.
            m_DocumentPath = dlg.FileName
        End Using
        LoadData()
        ' The path joins the recent list only after LoadData returns, so a load that throws does
        ' not add it.
        m_MRUManager.Add(m_DocumentPath)
    End Sub

    Private Sub mnuFileSave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuFileSave.Click, SaveToolStripButton.Click, TextSaveToolStripMenuItem.Click
        SaveData()
    End Sub

    Private Sub mnuFileSaveAs_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuFileSaveAs.Click
        ' Clearing the path makes SaveData prompt. If the prompt is cancelled the path stays
        ' empty, so a later Save also prompts.
        m_DocumentPath = Nothing
        SaveData()
    End Sub

    Private Sub mnuViewRefresh_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuViewRefresh.Click, RefreshToolStripButton.Click, RefreshXMLTreeViewContextMenu.Click
        RefreshData()
    End Sub

    Private Sub mnuFormatValidate_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuFormatValidate.Click, ValidateToolStripButton.Click
        ValidateXml()
    End Sub

    ''' <summary>
    ''' Exports the data of the editor through the export dialog, in the format of the item clicked.
    ''' </summary>
    Private Sub mnuDataExport_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuDataExportXML.Click, SaveXMLToolStripMenuItem.Click, mnuDataExportJSon.Click, SaveJSonToolStripMenuItem.Click, mnuDataExportCSV.Click, SaveCSVToolStripMenuItem.Click, mnuDataExportXLSX.Click, SaveXLSToolStripMenuItem.Click, SaveXMLTreeViewContextMenu.Click, JSonToolStripButton.Click, ToolsItemJSonConvert.Click
        Dim ds As New DataSet()
        ' DataSet.ReadXml infers tables and columns from the editor text, and that DataSet is what
        ' the export dialog receives.
        ds.ReadXml(New IO.StringReader(XmlEditor.Text))
        DataExportForm = New DataExportForm With {.DataSet = ds}
        ' The format is chosen by which control raised the click; any sender not listed, such as
        ' the XML items, falls to XML.
        If sender Is mnuDataExportJSon OrElse sender Is SaveJSonToolStripMenuItem OrElse sender Is JSonToolStripButton OrElse sender Is ToolsItemJSonConvert Then
            DataExportForm.ExportFormat = "JSON"
        ElseIf sender Is mnuDataExportCSV OrElse sender Is SaveCSVToolStripMenuItem Then
            DataExportForm.ExportFormat = "CSV"
        ElseIf sender Is mnuDataExportXLSX OrElse sender Is SaveXLSToolStripMenuItem Then
            DataExportForm.ExportFormat = "XLSX"
        Else
            DataExportForm.ExportFormat = "XML"
        End If
        DataExportForm.ShowDialog(Me)
    End Sub

    ''' <summary>
    ''' Shows the path of the node selected in the tree.
    ''' </summary>
    Private Sub XmlDataTree_AfterSelect(ByVal sender As Object, ByVal e As TreeViewEventArgs) Handles XmlDataTree.AfterSelect
        ' A leaf with a parent is taken as a text node, so the parent's path is shown with /text()
        ' appended. For a leaf 42 under price under order, with the tree's PathSeparator set to /,
        ' this gives /order/price/text().
        Dim node As TreeNode = If(e.Node.Nodes.Count = 0 AndAlso e.Node.Parent IsNot Nothing, e.Node.Parent, e.Node)
        txtXPath.Text = "/" & node.FullPath & If(node Is e.Node, "", "/text()")
    End Sub

    Private Sub btnCopyXPath_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCopyXPath.Click, CopyXPathToolStripMenuItem.Click
        ' An empty path is not copied, because Clipboard.SetText rejects an empty string.
        If txtXPath.Text <> "" Then Clipboard.SetText(txtXPath.Text)
    End Sub

    ''' <summary>
    ''' Opens the XQuery designer on the document of the editor.
    ''' </summary>
    Private Sub ToolsItemXQueryDesigner_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolsItemXQueryDesigner.Click, OpenXQueryTreeViewContextMenu.Click
        ' The designer receives the editor text as it is at the moment of the click and is shown
        ' modeless, so later edits do not reach it.
        Dim designer As New XQueryDesignerForm With {.DataXML = XmlEditor.Text}
        designer.Show(Me)
    End Sub

    Private Sub mnuFileClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuFileClose.Click, mnuFileCloseDataSource.Click, btnCloseDataSource.Click, mnuFileNew.Click, NewToolStripButton.Click
        ClearData()
    End Sub

    ''' <summary>
    ''' OK keeps the text of the editor as the window's DataXML and closes it with DialogResult OK.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOK.Click
        DataXML = XmlEditor.Text
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' The Edit commands act on the editor's text box.
    ''' </summary>
    Private Sub mnuEdit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuEditUndo.Click, UndoToolStripButton.Click, UndoToolStripMenuItem.Click, mnuEditRedo.Click, RedoToolStripButton.Click, RedoToolStripMenuItem.Click, mnuEditCut.Click, CutToolStripButton.Click, TextCutToolStripMenuItem.Click, mnuEditCopy.Click, CopyToolStripButton.Click, TextCopyToolStripMenuItem.Click, mnuEditPaste.Click, PasteToolStripButton.Click, PasteToolStripMenuItem.Click, mnuEditDelete.Click, DeleteToolStripButton.Click, DeleteToolStripMenuItem.Click, mnuEditSelectAll.Click, TextSelectToolStripMenuItem.Click
        ' The commands act on the first RichTextBox inside the editor's child controls. The action
        ' is chosen by the item's caption, and any caption other than the listed words, including
        ' one with an & mnemonic, falls to Select All.
        Dim box As RichTextBox = XmlEditor.Controls.OfType(Of RichTextBox)().First()
        Select Case DirectCast(sender, ToolStripItem).Text
            Case "Undo" : box.Undo()
            Case "Redo" : box.Redo()
            Case "Cut" : box.Cut()
            Case "Copy" : box.Copy()
            ' Only the plain-text clipboard format is pasted, so rich formatting does not enter
            ' the XML.
            Case "Paste" : box.Paste(DataFormats.GetFormat(DataFormats.Text))
            ' Setting the selection to empty removes it; with no selection, nothing changes.
            Case "Delete" : box.SelectedText = ""
            Case Else : box.SelectAll()
        End Select
    End Sub

    ''' <summary>
    ''' Insert puts the date picked (with the time for Date and Time), the characters picked in the
    ''' character map, or a new GUID where the editor's caret is.
    ''' </summary>
    Private Sub mnuInsert_Click(ByVal sender As Object, ByVal e As EventArgs) Handles DateToolStripMenuItem.Click, DateTimeToolStripButton.Click, SymbolToolStripMenuItem.Click, InsertSymbolToolStripButton.Click, GUIDToolStripMenuItem.Click
        ' A GUID is the default and is replaced for symbol or date items; cancelling either dialog
        ' returns before anything is inserted.
        Dim text As String = Guid.NewGuid().ToString()
        If sender Is SymbolToolStripMenuItem OrElse sender Is InsertSymbolToolStripButton Then
            Using map As New MIROVAN.ContentEditor.CharacterMapForm()
                If map.ShowDialog(Me) <> DialogResult.OK Then Return
                text = map.SelectedChars
            End Using
        ElseIf sender IsNot GUIDToolStripMenuItem Then
            Using editor As New MIROVAN.ContentEditor.InsertDateForm()
                If editor.ShowDialog(Me) <> DialogResult.OK Then Return
                ' Only DateToolStripMenuItem appends the current long time;
                ' DateTimeToolStripButton inserts the picked date alone.
                text = editor.SelectedDate & If(sender Is DateToolStripMenuItem, " " & Date.Now.ToLongTimeString(), "")
            End Using
        End If
        ' Assigning SelectedText replaces the current selection, or inserts at the caret when
        ' nothing is selected.
        XmlEditor.Controls.OfType(Of RichTextBox)().First().SelectedText = text
    End Sub

    ''' <summary>
    ''' Find, and Replace, in the editor's text.
    ''' </summary>
    Private Sub mnuEditFind_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuEditFind.Click, FindToolStripButton.Click, FindToolStripMenuItem.Click, FindXMLTreeViewContextMenu.Click, mnuEditReplace.Click, ReplaceToolStripMenuItem.Click
        ' The Replace items open the finder in replace mode. Each click creates a new modeless
        ' finder bound to the editor.
        Dim find As New frmFindText(sender Is mnuEditReplace OrElse sender Is ReplaceToolStripMenuItem) With {.TextEditor = XmlEditor}
        find.Show(Me)
    End Sub

    ''' <summary>
    ''' The editor's text through the text report's page setup, print preview and print.
    ''' </summary>
    Private Sub mnuFilePrint_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuFilePageSetup.Click, mnuFilePrint.Click, PrintToolStripButton.Click, TextPrintToolStripMenuItem.Click, mnuFilePrintPreview.Click, PrintPreviewToolStripButton.Click, TextPreviewToolStripMenuItem.Click
        ' The clicked item is passed along with the text, so one handler serves page setup,
        ' preview and print.
        m_PrintReport.PrintText(XmlEditor.Text, sender)
    End Sub

    ''' <summary>
    ''' The XML tree: Expand and Collapse open or close the chosen node, Expand All and Collapse All
    ''' the whole tree; Copy Selected Text and Copy Node XML take the chosen node's text or XML.
    ''' </summary>
    Private Sub XmlDataTree_MenuClick(ByVal sender As Object, ByVal e As EventArgs) Handles ExpandXMLTreeViewContextMenu.Click, ExpandAllXMLTreeViewContextMenu.Click, CollapseXMLTreeViewContextMenu.Click, CollapseAllXMLTreeViewContextMenu.Click, CopySelectedTextToolStripMenuItem.Click, CopyNodeXMLToolStripMenuItem.Click
        ' The clicked item is passed on to TreeCommand, which acts on the XML tree.
        EditCommands.TreeCommand(XmlDataTree, sender)
    End Sub

    ''' <summary>
    ''' The schema tree: Refresh Tree lists the schema's elements again, Copy Tree Selected takes the
    ''' chosen element's name.
    ''' </summary>
    Private Sub trvSchema_MenuClick(ByVal sender As Object, ByVal e As EventArgs) Handles RefreshTreeContextMenu.Click, CopyTreeSelectedToolStripMenuItem.Click
        ' Refresh reruns LoadSchema with the current DataXSD, so it lists the same schema again;
        ' it only re-infers when DataXSD is empty.
        If sender Is RefreshTreeContextMenu Then LoadSchema()
        If sender Is CopyTreeSelectedToolStripMenuItem AndAlso trvSchema.SelectedNode IsNot Nothing Then Clipboard.SetText(trvSchema.SelectedNode.Text)
    End Sub

    Private Sub PrintXMLTreeViewContextMenu_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PrintXMLTreeViewContextMenu.Click, PrintPreviewXMLTreeViewContextMenu.Click
        ' The XML tree through the control printing's print and print preview.
        Dim printing As New MIROVAN.EnhControls.ControlPrinting()
        ' Print and Print Preview share this handler, and the sender picks between them.
        If sender Is PrintXMLTreeViewContextMenu Then printing.Print(XmlDataTree) Else printing.PrintPreview(XmlDataTree)
    End Sub

    Private Sub mnuViewHideStatusBar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuViewHideStatusBar.Click
        ' The status bar is hidden while the menu item is checked and shown while it is not.
        StatusBarStrip.Visible = Not mnuViewHideStatusBar.Checked
    End Sub

    Private Sub mnuHelpAbout_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuHelpAbout.Click, mnuHelpHardwareID.Click
        ' About and Hardware ID share this handler, and the sender picks which one is shown.
        If sender Is mnuHelpAbout Then ISetup.ShowAbout() Else ISetup.ShowHardwareID()
    End Sub

    ''' <summary>
    ''' File > Recent lists the files opened and saved last; a file picked opens, one no longer
    ''' there leaves the list.
    ''' </summary>
    Private Sub mnuFile_DropDownOpening(ByVal sender As Object, ByVal e As EventArgs) Handles mnuFile.DropDownOpening
        ' The list is rebuilt each time the File menu opens, so it reflects every add and remove
        ' since; each item's Tag carries the file name for the click handler.
        mnuFileRecent.DropDownItems.Clear()
        For Each item As MIROVAN.UtilityLibrary.MRUFileItem In m_MRUManager.Items
            mnuFileRecent.DropDownItems.Add(New ToolStripMenuItem(item.FileName) With {.Tag = item.FileName})
        Next
    End Sub

    Private Sub mnuFileRecent_DropDownItemClicked(ByVal sender As Object, ByVal e As ToolStripItemClickedEventArgs) Handles mnuFileRecent.DropDownItemClicked
        Dim fileName As String = CStr(e.ClickedItem.Tag)
        ' A file that no longer exists is dropped from the recent list and reported on the status
        ' bar instead of being opened.
        If Not IO.File.Exists(fileName) Then
            m_MRUManager.Remove(fileName)
            FileNameStatusLabel.Text = "The file is not found: " & fileName
            Return
        End If
        OpenMRUFile(fileName)
    End Sub

    ''' <summary>
    ''' Cancel closes without copying the editor text to DataXML, unlike OK.
    ''' </summary>
    Private Sub mnuFileExit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuFileExit.Click, ExitToolStripButton.Click, btnCancel.Click
        Me.Close()
    End Sub

#End Region

    'Print Streaming Assets Dialog

    Private Sub OptionsPrintPages_Click(sender As Object, e As System.EventArgs)
    End Sub

    Private Sub PrintAction_Click(sender As Object, e As System.EventArgs)
    End Sub

    Private Sub BasicPageStream()
    End Sub

    Private Sub XMLFilePrinting(document As PrintDocument)
    End Sub

    Private Sub PreviewPageStream()
    End Sub

    Private Sub XMLFilePreviewing(document As PrintDocument)
    End Sub

    Private Sub ShowClipboard_Click(sender As Object, e As System.EventArgs)
    End Sub

    Private Sub CommitFiles_Click(sender As Object, e As System.EventArgs)
    End Sub

    Private Sub PushCommit_Click(sender As Object, e As System.EventArgs)
    End Sub

    Private Sub CloseFile_Click(sender As Object, e As System.EventArgs)
    End Sub

    Private Sub CancelProcessing_Click(sender As Object, e As System.EventArgs)
    End Sub

    ''' <summary>
    ''' Opens a document picked from the recent files list.
    ''' </summary>
    Public Sub OpenMRUFile(ByVal fileName As String) Implements MIROVAN.UtilityLibrary.IMRUClient.OpenMRUFile
        ' LoadData reads the file because the path is set first; this method does not add the file
        ' to the recent list itself.
        m_DocumentPath = fileName
        Me.LoadData()
    End Sub

End Class
