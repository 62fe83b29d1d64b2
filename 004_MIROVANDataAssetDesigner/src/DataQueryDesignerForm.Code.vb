Imports System.ComponentModel

Imports MIROVAN.UtilityLibrary

''' <summary>
''' DataQueryDesignerForm Class.
''' </summary>
Partial Public Class DataQueryDesignerForm
    Inherits System.Windows.Forms.Form

    Implements IMRUClient


#Region " Member Variables "

    Private WithEvents SelectionManager As ICSharpCode.TextEditor.Document.SelectionManager

    ''' <summary>
    ''' Prints the text of the designer's editors, with its own page setup.
    ''' </summary>
    Private ReadOnly TextPrinter As New MIROVAN.EnhControls.TextReport

#End Region


#Region " Properties "

    ''' <summary>
    ''' Gets or sets the Data Query Project.
    ''' </summary>
    Property DataQueryProject() As MIROVAN.DataAssetEngine.DataQueryFilterProject
        Get
            Return DataQuery_ProjectEditor.Project
        End Get
        Set(ByVal Value As MIROVAN.DataAssetEngine.DataQueryFilterProject)
            ' Assigning Nothing stores a new empty project instead, so the editor is never handed
            ' Nothing through this property.
            If Value Is Nothing Then
                Value = New DataAssetEngine.DataQueryFilterProject
            End If
            DataQuery_ProjectEditor.Project = Value
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets the DataInterface Property.
    ''' </summary>
    ''' <value>The DataInterface Property.</value>
    ''' <returns>The DataInterface Property.</returns>
    Public Property DataCommand() As MIROVAN.DataAssetEngine.DataCommandQuery

        Get
            Return DataQuery_ProjectEditor.DataInterface
        End Get
        Set(ByVal Value As MIROVAN.DataAssetEngine.DataCommandQuery)
            ' Unlike DataQueryProject, the value is passed on as given, including Nothing.
            DataQuery_ProjectEditor.DataInterface = Value
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets the Data Schema.
    ''' </summary>
    Public Property DataSchema() As MIROVAN.DataAssetEngine.DataSchema

        Get
            ' The schema is read from the schema editor. NewProject assigns a schema to the
            ' project editor, not to this one.
            Return DataQuery_SchemaEditor.DataSchema
        End Get
        Set(ByVal value As MIROVAN.DataAssetEngine.DataSchema)
            DataQuery_SchemaEditor.DataSchema = value
        End Set
    End Property

    ''' <summary>
    ''' Defaults to True for every new form.
    ''' </summary>
    Public Property XmlSchemaInferred As Boolean = True

    ''' <summary>
    ''' Gets or Sets the Data XML.
    ''' </summary>
    Public Property DataXML As String
        Get
            Return DataQuery_DataViewer.XML
        End Get
        Set(value As String)
            DataQuery_DataViewer.XML = value
        End Set
    End Property

    ''' <summary>
    ''' Starts as an empty string, so DataXSD returns "" rather than Nothing before it is set.
    ''' Unlike DataXML, which lives in the data viewer, the XSD is kept on the form itself.
    ''' </summary>
    Private _DataXSD As String = ""
    ''' <summary>
    ''' Gets or Sets the Data XSD.
    ''' </summary>
    Public Property DataXSD As String
        Get
            Return _DataXSD
        End Get
        Set(value As String)
            _DataXSD = value
        End Set
    End Property

    ''' <summary>
    ''' Gets or Sets the Data Namespace.
    ''' </summary>
    Public Property DataNamespace As MIROVAN.DataEngine.Core.DataNamespace
        Get
            ' The namespace, source type and connection string are all held by the project editor.
            ' This form keeps no copy of them.
            Return DataQuery_ProjectEditor.DataNamespace
        End Get
        Set(value As MIROVAN.DataEngine.Core.DataNamespace)
            DataQuery_ProjectEditor.DataNamespace = value
        End Set
    End Property

    ''' <summary>
    ''' Gets or Sets the Data Source Type.
    ''' </summary>
    Public Property DataSourceType As MIROVAN.DataEngine.Core.DataSourceTypes
        Get
            Return DataQuery_ProjectEditor.DataSourceType
        End Get
        Set(value As MIROVAN.DataEngine.Core.DataSourceTypes)
            DataQuery_ProjectEditor.DataSourceType = value
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets the Connection String based on the Connection Editor.
    ''' </summary>
    ''' <value>The string that identifies how to connect to the database</value>
    ''' <returns>The string that identifies how to connect to the database</returns>
    Property ConnectionString As String
        Get
            ' Return the Connection String.
            Return DataQuery_ProjectEditor.ConnectionString
        End Get
        Set(value As String)
            DataQuery_ProjectEditor.ConnectionString = value
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets the Data Processing.
    ''' </summary>
    Public Property DataProcessing As MIROVAN.DataAssetEngine.DataProcessing
        Get
            Return Nothing
        End Get
        Set(ByVal Value As MIROVAN.DataAssetEngine.DataProcessing)

            DataQuery_ProjectEditor.DataProcessed = Value

        End Set
    End Property

    ''' <summary>
    ''' Gets or sets the Fields.
    ''' </summary>
    Public Property Fields As List(Of MyList)
        Get
            ' Fields and Expressions are held by the builder editor. Setting them here replaces
            ' that editor's lists.
            Return DataQuery_BuilderEditor.Fields
        End Get
        Set(ByVal Value As List(Of MyList))
            DataQuery_BuilderEditor.Fields = Value
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets the Expressions.
    ''' </summary>
    Property Expressions As List(Of MyList)
        Get
            Return DataQuery_BuilderEditor.Expressions
        End Get
        Set(ByVal Value As List(Of MyList))
            DataQuery_BuilderEditor.Expressions = Value
        End Set
    End Property

    ''' <summary>
    ''' Data Filter Collection.
    ''' </summary>
    <BaseName("TableName")> _
    <TitleAttribute("Data Filter")> _
    <EditorAttribute(GetType(ScreenCollectionEditor), GetType(System.Drawing.Design.UITypeEditor))> _
    Property DataFilters() As DataAssetEngine.DataSetFilters
        Get
            ' Reads through DataQuery_ProjectEditor.Project, so a project must be set first.
            ' NewProject and the DataQueryProject setter both assign a non-null project. The
            ' EditorAttribute above makes a property grid open ScreenCollectionEditor for this
            ' collection.
            Return DataQuery_ProjectEditor.Project.DataFilters
        End Get
        Set(ByVal value As DataAssetEngine.DataSetFilters)
            DataQuery_ProjectEditor.Project.DataFilters = value
        End Set
    End Property

#End Region


#Region " Methods "

    Private Sub Validations(ByVal sender As Object, ByVal e As System.Xml.Schema.ValidationEventArgs)

    End Sub

#Region " Constructor "

    ''' <summary>
    ''' Designer Form constructor.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Runs after InitializeComponent, once the designer-created controls exist.
        delegate_ProjectStatus = 0

    End Sub

#End Region

    ''' <summary>
    ''' Return whether the object is to have both OK and Cancel buttons.
    ''' </summary>
    Property ShowOKCancel As Boolean = True

    ''' <summary>
    ''' Returns whether the object can connect to it's source.
    ''' </summary>
    Property CanConnect As Boolean = True

    ''' <summary>
    ''' Gets the Data Command Text.
    ''' </summary>
    Property CommandText As String
        Get
            ' The command text lives on the current project, not on the form. It needs a project
            ' to be set, the same as DataFilters.
            Return DataQuery_ProjectEditor.Project.QueryText
        End Get
        Set(value As String)
            DataQuery_ProjectEditor.Project.QueryText = value
        End Set
    End Property

    ''' <summary>
    ''' Returns the file name.
    ''' </summary>
    ReadOnly Property FileName As String
        Get
            ' There is no setter. The value always mirrors the text box, so changing the text box
            ' changes FileName.
            Return FileNameTextBox.Text
        End Get
    End Property

    Function CheckChanged() As Boolean
        Return True
    End Function

    Private Sub SaveSDT()
    End Sub

    Private Sub LoadSDT()
    End Sub

    Private Sub TextEditorControl1_ActiveTextAreaControlLostFocus(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    Private Sub TextEditorControl1_ActiveTextAreaControlGotFocus(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    Private Sub BeginUpdateToolStripButton_Click(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    Private Sub EndUpdateToolStripButton_Click(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    Private Sub ConnectToolStripButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOpenDataSource.Click, mnuFileOpenDataSource.Click
        Using dlg As New OpenFileDialog With {.Filter = "Data files (*.csv;*.xml;*.json;*.xlsx;*.xls)|*.csv;*.xml;*.json;*.xlsx;*.xls|All files (*.*)|*.*"}
            If dlg.ShowDialog(Me) <> DialogResult.OK Then Return
            Select Case IO.Path.GetExtension(dlg.FileName).ToLowerInvariant()
                Case ".xml" : DataSourceType = DataEngine.Core.DataSourceTypes.XML
                Case ".json" : DataSourceType = DataEngine.Core.DataSourceTypes.JSon
                Case ".xlsx" : DataSourceType = DataEngine.Core.DataSourceTypes.XLSX
                Case ".xls" : DataSourceType = DataEngine.Core.DataSourceTypes.XLS
                Case Else : DataSourceType = DataEngine.Core.DataSourceTypes.CSV
            End Select
            ConnectionString = dlg.FileName
        End Using
        ConnectDataSource()
    End Sub

    Private Sub DisconnectToolStripButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCloseDataSource.Click, mnuFileCloseDataSource.Click
        DisconnectDataSource()
    End Sub

    Private Sub OpenProjectToolStripButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuFileOpenProject.Click, mnuFileOpen.Click, OpenToolStripButton.Click
        Using dlg As New OpenFileDialog With {.Filter = "Query projects (*.xml)|*.xml|All files (*.*)|*.*"}
            If dlg.ShowDialog(Me) = DialogResult.OK Then OpenFile(dlg.FileName)
        End Using
    End Sub

    ''' <summary>
    ''' Saves the project (its source, connection and command) as XML to the file named by the
    ''' sender when it is a String (SaveFile), else to the project's file, asking for one if none.
    ''' </summary>
    Private Sub SaveProjectToolStripButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuFileSaveProject.Click, mnuFileSave.Click, SaveToolStripButton.Click, QuerySaveToolStripMenuItem.Click
        Dim path As String = If(TryCast(sender, String), FileName)
        If String.IsNullOrEmpty(path) Then
            Using dlg As New SaveFileDialog With {.Filter = "Query projects (*.xml)|*.xml|All files (*.*)|*.*"}
                If dlg.ShowDialog(Me) <> DialogResult.OK Then Return
                path = dlg.FileName
            End Using
        End If
        SaveEditors()
        Using writer As New IO.StreamWriter(path)
            Dim serializer As New Xml.Serialization.XmlSerializer(GetType(DataAssetEngine.DataQueryFilterProject))
            serializer.Serialize(writer, DataQueryProject)
        End Using
        FileNameTextBox.Text = path
        DataQueryFileMRU.Add(path)
        ProjectStatus = 0
    End Sub

    Private Sub ContextMenuStrip_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
    End Sub

    Private Sub Layout1_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs)
    End Sub

    Private Sub Layout2_ItemDrag(ByVal sender As Object, ByVal e As ItemDragEventArgs)
    End Sub

    Private Sub Layout1_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
    End Sub

    Private Sub TreeView1_NodeMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs)
    End Sub

    Private Sub TableViewTreeView_NodeMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs)
    End Sub

    Private Sub InsertTableIntoXML(ByVal node As System.Windows.Forms.TreeNode, ByVal table As DataTable)
    End Sub

    Private Sub InsertParametersCollectionIntoXML(ByVal node As System.Windows.Forms.TreeNode, ByVal parameters As System.Data.Common.DbParameterCollection)
    End Sub

    Private Function CreateElement(ByVal name As String) As System.Windows.Forms.TreeNode
        Return Nothing
    End Function

    Private Function FindNodeInSubTree(ByVal nodes As System.Windows.Forms.TreeNodeCollection, ByVal name As String) As System.Windows.Forms.TreeNode
        Return Nothing
    End Function

    ''' <summary>
    ''' Loads the schema.
    ''' </summary>
    ''' <summary>
    ''' Lists the tables of the result with their columns, and shows its XML and schema.
    ''' </summary>
    Public Sub LoadSchema()
        trvSchema.Nodes.Clear()
        Dim ds As DataSet = TryCast(bindingSource.DataSource, DataSet)
        If ds Is Nothing Then Return
        For Each table As DataTable In ds.Tables
            Dim node As TreeNode = trvSchema.Nodes.Add(table.TableName, table.TableName)
            For Each column As DataColumn In table.Columns
                node.Nodes.Add(column.ColumnName, column.ColumnName & " (" & column.DataType.Name & ")")
            Next
        Next
        trvSchema.ExpandAll()
        Dim doc As New Xml.XmlDocument()
        doc.LoadXml(ds.GetXml())
        XmlDataTree.XmlDocument = doc
        XmlDataSchema.Text = DataXSD
    End Sub

    ''' <summary>
    ''' Refreshes the Schema.
    ''' </summary>
    Private Sub RefreshSchema()

    End Sub

    ''' <summary>
    ''' Loads MRUs.
    ''' </summary>
    Private Sub LoadMRU()
        DataQueryFileMRU.Initialize("Software\MIROVAN\DataAssetDesigner\DataQueryDesigner\MRU")
        DataQueryFileMRU.OwnerForm = Me
        DataQueryFileMRU.LoadFromRegistry()
    End Sub

    ''' <summary>
    ''' The recent projects; the one picked there opens here (OpenMRUFile).
    ''' </summary>
    Private Sub mnuFileRecent_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuFileRecent.Click
        Dim recent As New RecentFilesForm With {.MRUFile = DataQueryFileMRU}
        recent.Show(Me)
    End Sub

    Private Sub SaveMRU()

    End Sub

    Private Sub LoadSettings()
    End Sub

    Private Sub SaveSettings()
    End Sub

    Private Sub UpdateMenus()
    End Sub

    Private Sub UpdateToolbars()
    End Sub

    Private Sub UpdateStatusBar()
    End Sub

    Private Sub ShowProjectEditor()
    End Sub

    Private Sub ShowSchemaEditor()
    End Sub

    Private Sub ShowDataEditor()
    End Sub

    Private Sub ShowBuilderEditor()
    End Sub

    Private Sub ClearEditors()
    End Sub

    Private Sub LoadEditors()
    End Sub

    Private Sub SaveEditors()
        CommandText = txtCommandText.Text
        DataQueryProject.DataSourceType = DataSourceType
        DataQueryProject.ConnectionString = ConnectionString
        ' The designer's query takes the command on its source (a query in its place, with its
        ' name, when the source differs).
        If DataCommand Is Nothing OrElse DataCommand.ResultDataType <> DataSourceType OrElse DataCommand.ConnectionString <> ConnectionString Then
            Dim query As New DataAssetEngine.DataCommandQuery(DataSourceType, ConnectionString)
            If DataCommand IsNot Nothing Then query.QueryName = DataCommand.QueryName : query.GUID = DataCommand.GUID
            DataCommand = query
        End If
        DataCommand.CommandText = CommandText
    End Sub

    Private Sub ResetEditors()
    End Sub

    Private Function GetFileTitle(ByVal fileName As String) As String
        Return Nothing
    End Function

    Private Sub ClearProject()
    End Sub

    ''' <summary>
    ''' Create a new project.
    ''' </summary>
    Private Sub NewProject(Optional ByVal e As String = "")

        ' Set Row Title Header Text.  If no file is open, then don't
        ' display any text.
        RowTitleFolderNameLabel.Text = ""
        ' FileName reads this text box, so after NewProject FileName returns "".
        FileNameTextBox.Text = ""
        DataSourceNameTextBox.Text = ""
        ' Set before the editor objects are replaced, and again at the end of the method.
        ProjectStatus = 0
        ' Clears the current-file entry so no recently used file is marked as open for the new
        ' project.
        DataQueryFileMRU.CurrentFile = ""

        ' All three are replaced with new instances, so nothing from the previous project remains
        ' in the project editor. The e argument does not affect the result.
        DataQuery_ProjectEditor.DataSource = New MIROVAN.DataAssetEngine.DataSetBase
        DataQuery_ProjectEditor.DataSchema = New MIROVAN.DataAssetEngine.DataSchema
        DataQuery_ProjectEditor.Project = New MIROVAN.DataAssetEngine.DataQueryFilterProject

        ' Show the User.
        DataQuery_DataViewer.Select()
        ' Select gives the data viewer focus. BringToFront moves it to the top of its parent's
        ' z-order, so it is visible over any editors that share the same area.
        DataQuery_DataViewer.BringToFront()

        ' The project has been reset.
        ProjectStatus = 0

    End Sub

    Private Sub DataQueryDesignerForm_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        If DataQueryProject Is Nothing Then NewProject()
        LoadMRU()
        LoadDataCommand()
        txtCommandText.Text = CommandText
        If Not String.IsNullOrEmpty(ConnectionString) Then ConnectDataSource()
    End Sub

    Private Sub NewToolStripButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles NewToolStripButton.Click, newToolStripMenuItem.Click
        NewProject()
        txtCommandText.Text = ""
    End Sub

    ''' <summary>
    ''' Takes the source, connection and command of the query given, else of DataCommand.
    ''' </summary>
    Private Sub LoadDataCommand(Optional ByVal query As MIROVAN.DataAssetEngine.DataCommandQuery = Nothing)
        If query Is Nothing Then query = DataCommand
        If query Is Nothing Then Return
        DataSourceType = query.ResultDataType
        ConnectionString = query.ConnectionString
        CommandText = query.CommandText
    End Sub

    Private Sub CloseProject(ByVal e As Object, Optional ByRef as1 As Boolean = False)
    End Sub

    ''' <summary>
    ''' Takes the data source; a database is opened and its tables with their columns are listed.
    ''' </summary>
    Private Sub ConnectDataSource()
        DataSourceNameTextBox.Text = ConnectionString
        ToolStripStatusConnected.Text = DataSourceType.ToString() & ": " & ConnectionString
        Dim source As New MIROVAN.DataEngine.Core.DataSource(DataSourceType, ConnectionString)
        If Not source.IsDataBase Then Return
        If Not source.Open() Then
            lblStatus.Text = "Error: the data source could not be opened."
            txtMessageLog.Text &= lblStatus.Text & vbCrLf
            Return
        End If
        Try
            trvSchema.Nodes.Clear()
            For Each table As DataRow In source.DBConnection.GetSchema("Tables").Rows
                Dim name As String = CStr(table("table_name"))
                If Not trvSchema.Nodes.ContainsKey(name) Then trvSchema.Nodes.Add(name, name)
            Next
            For Each column As DataRow In source.DBConnection.GetSchema("Columns").Rows
                Dim node As TreeNode = trvSchema.Nodes(CStr(column("table_name")))
                If node IsNot Nothing Then node.Nodes.Add(CStr(column("column_name")), CStr(column("column_name")) & " (" & CStr(column("data_type")) & ")")
            Next
            lblStatus.Text = String.Format("Connected: {0} table(s).", trvSchema.Nodes.Count)
        Finally
            source.Close()
        End Try
    End Sub

    Private Sub DisconnectDataSource()
        ConnectionString = Nothing
        DataSourceType = DataEngine.Core.DataSourceTypes.None
        DataSourceNameTextBox.Text = ""
        ToolStripStatusConnected.Text = "Not connected"
    End Sub

    ''' <summary>
    ''' Runs the command of the editor on the data source through the engine's data command query
    ''' and shows its result: the rows, their XML, JSON and schema; an error goes to the message log.
    ''' </summary>
    Private Sub ExecuteQuery()
        CommandText = txtCommandText.Text
        ' The query given keeps the command when it runs on the same source; else a new one runs.
        Dim query As DataAssetEngine.DataCommandQuery = DataCommand
        If query Is Nothing OrElse query.ResultDataType <> DataSourceType OrElse query.ConnectionString <> ConnectionString Then
            query = New DataAssetEngine.DataCommandQuery(DataSourceType, ConnectionString)
            DataCommand = query
        End If
        query.CommandText = CommandText
        If query.Execute() AndAlso TypeOf query.ResultData Is DataSet Then
            Dim ds As DataSet = DirectCast(query.ResultData, DataSet)
            bindingSource.DataSource = ds
            If ds.Tables.Count > 0 Then bindingSource.DataMember = ds.Tables(0).TableName
            DataTableResultsGrid.DataSource = Nothing
            DataTableResultsGrid.DataSource = bindingSource
            DataXML = query.ResultXML
            DataXSD = query.ResultXSD
            XmlDataResults.Text = query.ResultXML
            JSonDataResults.Text = query.ResultJSon
            ResultsStripRowCount.Text = String.Format("{0} row(s)", query.ResultRows)
            LoadSchema()
            lblStatus.Text = "Executed."
        Else
            lblStatus.Text = "Error: " & query.ExecuteError
        End If
        txtMessageLog.Text &= lblStatus.Text & vbCrLf
    End Sub

    Private Sub btnExecute_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnExecute.Click, DataToolStripMenuExecute.Click, QueryExecuteToolStripMenuRun.Click
        ExecuteQuery()
    End Sub

    ''' <summary>
    ''' Opens the XQuery designer on the XML of the result.
    ''' </summary>
    Private Sub ToolsItemXQueryDesigner_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolsItemXQueryDesigner.Click, btnXQuery.Click, XQueryOpenToolStripMenuItem.Click
        Dim designer As New XQueryDesignerForm With {.DataXML = DataXML}
        designer.Show(Me)
    End Sub

    ''' <summary>
    ''' Checks the command of the editor for the data source without running it.
    ''' </summary>
    Private Sub btnCheckSql_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCheckSql.Click
        Dim query As New DataAssetEngine.DataCommandQuery(DataSourceType, ConnectionString)
        lblStatus.Text = If(query.Check(txtCommandText.Text), "The command is valid.", "Error: " & query.ExecuteError)
        txtMessageLog.Text &= lblStatus.Text & vbCrLf
    End Sub

    ''' <summary>
    ''' Exports the result through the export dialog, in the format of the item clicked.
    ''' </summary>
    Private Sub mnuFileExport_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuDataExport.Click, DataGridContextMenuSave.Click, mnuFileExportXML.Click, mnuFileExportGridXML.Click, mnuFileExportCSV.Click, mnuFileExportGridCSV.Click, mnuFileExportJSon.Click, mnuFileExportGridJson.Click, mnuFileExportXLSX.Click, mnuFileExportGridXLSX.Click
        If TypeOf bindingSource.DataSource IsNot DataSet Then Return
        _exportForm = New DataExportForm With {.DataSet = DirectCast(bindingSource.DataSource, DataSet), .TableName = bindingSource.DataMember}
        If sender Is mnuFileExportCSV OrElse sender Is mnuFileExportGridCSV Then
            _exportForm.ExportFormat = "CSV"
        ElseIf sender Is mnuFileExportJSon OrElse sender Is mnuFileExportGridJson Then
            _exportForm.ExportFormat = "JSON"
        ElseIf sender Is mnuFileExportXLSX OrElse sender Is mnuFileExportGridXLSX Then
            _exportForm.ExportFormat = "XLSX"
        Else
            _exportForm.ExportFormat = "XML"
        End If
        _exportForm.ShowDialog(Me)
    End Sub

    ''' <summary>
    ''' Prints, previews or sets up the page for the text of the editor the item belongs to: the
    ''' message log, the XML results, the schema, the grid's result (as XML), else the command.
    ''' </summary>
    Private Sub PrintText_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuFilePageSetup.Click, mnuFilePrint.Click, mnuFilePreviewReport.Click, PrintToolStripButton.Click, QueryPrintToolStripMenuItem.Click, QueryPreviewToolStripMenuItem.Click, TextPrintToolStripMenuItem.Click, TextPreviewToolStripMenuItem.Click, XMLContextMenuPrint.Click, XMLContextMenuPrintPreview.Click, PrintSchemaToolStripMenuItem.Click, PreviewSchemaToolStripMenuItem.Click, DataGridContextMenuPrint.Click, DataGridContextMenuPrintPreview.Click
        Dim text As String = txtCommandText.Text
        If sender Is TextPrintToolStripMenuItem OrElse sender Is TextPreviewToolStripMenuItem Then
            text = txtMessageLog.Text
        ElseIf sender Is XMLContextMenuPrint OrElse sender Is XMLContextMenuPrintPreview Then
            text = XmlDataResults.Text
        ElseIf sender Is PrintSchemaToolStripMenuItem OrElse sender Is PreviewSchemaToolStripMenuItem Then
            text = XmlDataSchema.Text
        ElseIf sender Is DataGridContextMenuPrint OrElse sender Is DataGridContextMenuPrintPreview Then
            text = DataXML
        End If
        TextPrinter.PrintText(text, sender)
    End Sub

    ''' <summary>
    ''' Undo, Redo, Cut, Copy, Paste, Delete and Select All on the text box an Edit command acts on,
    ''' or on the results grid (Copy and Select All).
    ''' </summary>
    Private Sub EditText_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuEditUndo.Click, mnuEditRedo.Click, mnuEditCut.Click, mnuEditCopy.Click, mnuEditPaste.Click, mnuEditDelete.Click, mnuEditSelectAll.Click, UndoToolStripButton.Click, RedoToolStripButton.Click, CutToolStripButton.Click, CopyToolStripButton.Click, PasteToolStripButton.Click, DeleteToolStripButton.Click, QueryUndoToolStripMenuItem.Click, QueryRedoToolStripMenuItem.Click, QueryCutToolStripMenuItem.Click, QueryCopyToolStripMenuItem.Click, QueryPasteToolStripMenuItem.Click, QueryDeleteToolStripMenuItem.Click, QuerySelectToolStripMenuItem.Click, TextCopyToolStripMenuItem.Click, TextSelectToolStripMenuItem.Click, XMLContextMenuCopy.Click, XMLContextMenuSelectAll.Click, CopySchemaToolStripMenuItem.Click, SelectAllSchemaToolStripMenuItem.Click, DataGridContextMenuCopy.Click, DataGridContextMenuSelectAll.Click
        EditCommands.Run(EditCommands.Target(sender, Me), sender)
    End Sub

    ''' <summary>
    ''' The find, or find and replace, window on the text editor an Edit command acts on (the
    ''' command's when none has the focus).
    ''' </summary>
    Private Sub mnuEditFind_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuEditFind.Click, mnuEditReplace.Click, FindToolStripButton.Click, QueryFindToolStripMenuItem.Click, QueryReplaceToolStripMenuItem.Click
        Dim editor As Control = EditCommands.Target(sender, Me)
        Do While editor IsNot Nothing AndAlso Not TypeOf editor Is ICSharpCode.TextEditor.TextEditorControl
            editor = editor.Parent
        Loop
        If editor Is Nothing Then editor = txtCommandText.Controls(0)
        Dim find As New frmFindText(sender Is mnuEditReplace OrElse sender Is QueryReplaceToolStripMenuItem) With {.TextEditor = DirectCast(editor, ICSharpCode.TextEditor.TextEditorControl)}
        find.Show(Me)
    End Sub

    ''' <summary>
    ''' The find window on the table tree or the XML tree.
    ''' </summary>
    Private Sub FindTree_Click(ByVal sender As Object, ByVal e As EventArgs) Handles FindTreeViewContextMenu.Click, FindXMLTreeViewContextMenu.Click
        Dim search As New frmSearchText("", "Find") With {.SearchControl = If(sender Is FindTreeViewContextMenu, trvSchema, XmlDataTree)}
        search.Show(Me)
    End Sub

    ''' <summary>
    ''' The XML tree's Copy Selected, Copy Node XML and Copy Node Text take the chosen node's text,
    ''' XML or inner text, as the XML explorer's tree does.
    ''' </summary>
    Private Sub XmlDataTreeCopy_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CopySelectedToolStripMenuItem.Click, ToolStripMenuItem2.Click, ToolStripMenuItem3.Click
        EditCommands.TreeCommand(XmlDataTree, sender)
    End Sub

    Private Sub btnCopyXPath_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCopyXPath.Click
        txtXPath.SelectAll()
        txtXPath.Copy()
    End Sub

    ''' <summary>
    ''' Saves the schema, or the XML, of the result to the file the save dialog names.
    ''' </summary>
    Private Sub SaveSchema_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SaveXSDToolStripMenuItem.Click, SaveSchemaToolStripMenuItem.Click, XMLContextMenuSave.Click
        Dim xml As Boolean = sender Is XMLContextMenuSave
        Using dlg As New SaveFileDialog With {.Filter = If(xml, "XML files (*.xml)|*.xml", "XSD files (*.xsd)|*.xsd") & "|All files (*.*)|*.*"}
            If dlg.ShowDialog(Me) = DialogResult.OK Then IO.File.WriteAllText(dlg.FileName, If(xml, DataXML, DataXSD))
        End Using
    End Sub

    Private Sub SizeGridColumns_Click(ByVal sender As Object, ByVal e As EventArgs) Handles AutoSizeColumnHeaderToolStripMenuItem.Click, AutoSizeCellWidthToolStripMenuItem.Click
        DataTableResultsGrid.AutoResizeColumns(If(sender Is AutoSizeColumnHeaderToolStripMenuItem, DataGridViewAutoSizeColumnsMode.ColumnHeader, DataGridViewAutoSizeColumnsMode.AllCells))
    End Sub

    ''' <summary>
    ''' Lists the tables again: the result's, else the database's; Hide This Table takes the chosen
    ''' table off the list.
    ''' </summary>
    Private Sub RefreshSchema_Click(ByVal sender As Object, ByVal e As EventArgs) Handles RefreshToolStripButton.Click, mnuViewRefresh.Click, RefreshSchemaToolStripMenuItem.Click, RefreshTreeContextMenu.Click, RefreshXMLTreeViewContextMenu.Click, _mnuShowAllTables.Click, _mnuHideThisTable.Click
        If sender Is _mnuHideThisTable Then
            If trvSchema.SelectedNode IsNot Nothing AndAlso trvSchema.SelectedNode.Parent Is Nothing Then trvSchema.SelectedNode.Remove()
        ElseIf TypeOf bindingSource.DataSource Is DataSet Then
            LoadSchema()
        ElseIf Not String.IsNullOrEmpty(ConnectionString) Then
            ConnectDataSource()
        End If
    End Sub

    ''' <summary>
    ''' The result and the messages go; the command stays.
    ''' </summary>
    Private Sub ClearResult_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ClearResultToolStripMenuItem.Click, ClearToolStripButton.Click
        If DataCommand IsNot Nothing Then DataCommand.ClearResult()
        DataTableResultsGrid.DataSource = Nothing
        bindingSource.DataSource = Nothing
        DataXML = Nothing
        DataXSD = ""
        XmlDataResults.Text = ""
        JSonDataResults.Text = ""
        ResultsStripRowCount.Text = ""
        txtMessageLog.Text = ""
        lblStatus.Text = ""
    End Sub

    ''' <summary>
    ''' Edit > GUID adds a new GUID to the end of the command.
    ''' </summary>
    Private Sub GUIDToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles GUIDToolStripMenuItem.Click
        txtCommandText.Text &= Guid.NewGuid().ToString()
    End Sub

    Private Sub ReloadProject_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ReloadToolStripButton.Click, mnuViewReload.Click
        If Not String.IsNullOrEmpty(FileName) Then OpenFile(FileName)
    End Sub

    ''' <summary>
    ''' Shows the page of the item: the tables, the result's grid or XML, the schema, the results.
    ''' </summary>
    Private Sub ShowPage_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _mnuView_1.Click, ShowDataToolStripMenuItem.Click, ShowDataXMLToolStripMenuItem.Click, mnuViewDataXSD.Click, _btnViewResults.Click
        If sender Is _mnuView_1 Then tabSchemaView.SelectedTab = tabTables
        If sender Is mnuViewDataXSD Then tabQueryView.SelectedTab = tabSchema
        If sender Is ShowDataToolStripMenuItem OrElse sender Is _btnViewResults Then tabOutput.SelectedTab = tabDataView : tabResults.SelectedTab = tabDataResults
        If sender Is ShowDataXMLToolStripMenuItem Then tabOutput.SelectedTab = tabDataView : tabResults.SelectedTab = tabXMLResults
    End Sub

    ''' <summary>
    ''' The result in the data view, where it is filtered.
    ''' </summary>
    Private Sub mnuDataFilters_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuDataFilters.Click, DataFilterToolStripButton.Click, DataGridContextMenuDataFilter.Click
        If TypeOf bindingSource.DataSource IsNot DataSet Then Return
        Dim view As New DataViewForm With {.DataSource = bindingSource.DataSource}
        view.Show(Me)
    End Sub

    ''' <summary>
    ''' The result's XML in the XML explorer, its JSON in the JSON query designer.
    ''' </summary>
    Private Sub btnOpenXML_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOpenXML.Click, XMLOpenToolStripMenuItem.Click, btnOpenJson.Click
        If sender Is btnOpenJson Then
            Dim designer As New JSonQueryDesignerForm With {.DataJSon = JSonDataResults.Text}
            designer.Show(Me)
        Else
            Dim explorer As New XMLExplorerForm With {.DataXML = DataXML}
            explorer.Show(Me)
        End If
    End Sub

    ''' <summary>
    ''' The command, or the result as CSV, in a new e-mail message.
    ''' </summary>
    Private Sub mnuDataSend_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuDataSendQuery.Click, mnuDataSendResults.Click
        Dim query As Boolean = sender Is mnuDataSendQuery
        If Not query AndAlso (DataCommand Is Nothing OrElse DataCommand.ResultData Is Nothing) Then Return
        MIROVAN.UtilityLibrary.Email.Send(Subject:=If(query, "Query", "Query results"), MessageBody:=If(query, txtCommandText.Text, DataCommand.ResultCSV))
    End Sub

    Private Sub mnuHelpAbout_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuHelpAbout.Click
        MIROVAN.DataAssetDesigner.ISetup.ShowAbout()
    End Sub

    Private Sub mnuHelpHardwareID_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuHelpHardwareID.Click
        MIROVAN.DataAssetDesigner.ISetup.ShowHardwareID()
    End Sub

    Private Sub ExecuteProcessing()
    End Sub

    Private Sub ProjectEditorToolStripDropDownButton_Click(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    Private Sub DataQueryDesignerForm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs)
    End Sub

    ''' <summary>
    ''' Handles the closing form event.
    ''' </summary>
    Private Sub DataQueryDesignerForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs)


    End Sub

    Private Sub SchemaEditorToolStripDropDownButton_Click(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    Private Sub TextEditorControl1_ActiveTextAreaControlDoubleClick(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    Private Sub Layout1_Refresh()
    End Sub

    Private Sub GroupControl2_DoubleClick(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    Private Sub DataEditorToolStripDropDownButton_Click(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    Private Sub BuilderEditorToolStripDropDownButton_Click(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    Private Sub SaveToolStripButton_Click(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    Private Sub SaveProject()
    End Sub

    ''' <summary>
    ''' Saves the project to the file the save dialog names.
    ''' </summary>
    Private Sub SaveProjectAs()
        Using dlg As New SaveFileDialog With {.Filter = "Query projects (*.xml)|*.xml|All files (*.*)|*.*", .FileName = FileName}
            If dlg.ShowDialog(Me) = DialogResult.OK Then SaveFile(dlg.FileName)
        End Using
    End Sub

    Private Sub mnuFileSaveAs_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuFileSaveAs.Click, mnuFileSaveProjectAs.Click
        SaveProjectAs()
    End Sub

    Private Sub CloseProjectToolStripButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuFileCloseProject.Click
        NewToolStripButton_Click(sender, e)
    End Sub

    Private Sub WordWrapToolStripButton_Click(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    Private Sub GetStatusReportToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub SendToServerToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub UpdateTitle()
    End Sub

    Private Function ValidateProject() As Boolean
        Return True
    End Function

    Private Sub ApplyChanges()
    End Sub

    ''' <summary>
    ''' OK keeps the editors in the designer's query and closes the designer; Cancel and File > Exit
    ''' close it.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOK.Click
        SaveEditors()
        DialogResult = DialogResult.OK
        Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCancel.Click, mnuFileExit.Click, ExitToolStripButton.Click, mnuFileClose.Click
        DialogResult = DialogResult.Cancel
        Close()
    End Sub

    Private Function SaveChanges() As Boolean
        Return True
    End Function

    Private Sub DiscardChanges()
    End Sub

    Private Sub SaveFile(ByVal fileName As String)
        ' The file name is passed as the sender argument of the click handler, with
        ' EventArgs.Empty as the event data.
        SaveProjectToolStripButton_Click(fileName, System.EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' Opens a file.
    ''' </summary>
    ''' <param name="fileName">The file name that is about to be opened.</param>
    ''' <summary>
    ''' Opens a saved project: its source, connection and command.
    ''' </summary>
    Public Sub OpenFile(ByVal fileName As String)
        Using reader As New IO.StreamReader(fileName)
            Dim serializer As New Xml.Serialization.XmlSerializer(GetType(DataAssetEngine.DataQueryFilterProject))
            DataQueryProject = DirectCast(serializer.Deserialize(reader), DataAssetEngine.DataQueryFilterProject)
        End Using
        DataSourceType = CType(DataQueryProject.DataSourceType, DataEngine.Core.DataSourceTypes)
        ConnectionString = DataQueryProject.ConnectionString
        txtCommandText.Text = CommandText
        FileNameTextBox.Text = fileName
        DataQueryFileMRU.Add(fileName)
        ConnectDataSource()
        ProjectStatus = 0
    End Sub

    Private Sub RefreshProject()
    End Sub

    Private Sub ReloadProject()
    End Sub


#End Region

    ''' <summary>
    ''' Opens a file picked from the recent files list.
    ''' </summary>
    Public Sub OpenMRUFile(ByVal fileName As String) Implements MIROVAN.UtilityLibrary.IMRUClient.OpenMRUFile
        Me.OpenFile(fileName)
    End Sub

End Class
