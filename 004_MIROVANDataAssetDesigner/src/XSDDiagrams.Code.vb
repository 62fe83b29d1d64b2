' Lets the user view and edit an XML schema. A panel loads the schema from a disk file or from an
' embedded resource, and the schema's text is shown in an editor. Compiling the panel's schema set
' draws each global element into a diagram and adds it to a list. Compile problems reach an error
' box through the set's validation event, and the diagram is rebuilt only when compilation
' succeeds. Saving points the panel at the path picked in a dialog before it writes, and closing
' offers to save changes, staying open on Cancel.
Imports System.IO
Imports System.Text
Imports System.Xml
Imports System.Xml.Schema

Imports MIROVAN.DataEngine.Core
Imports MIROVAN.DataEnginePro.Core
Imports MIROVAN.DataEncryptTool
Imports MIROVAN.DataURIHelper
Imports MIROVAN.DataReportEngine
Imports MIROVAN.DataReportEngine.MSReportHelper

Imports MIROVAN.UtilityLibrary
Imports MIROVAN.XmlEditor
Imports MIROVAN.EnhControls

Partial Public Class XSDDiagrams
	Inherits Form
	Implements IMRUClient

#Region "Implement IMRUClient Interface"

#Region "Properties"
	''' <summary>
	''' Declared WithEvents so that ValidationEventHandler receives the messages raised while this
	''' set compiles.
	''' </summary>
	Private WithEvents XmlSchemaSet As XmlSchemaSet

	''' <summary>
	''' Written by SaveFileIfModified and read by the closing handler to decide whether the form
	''' stays open.
	''' </summary>
	Private _saveCancelled As Boolean

	Public Property XmlSchemaInferred As Boolean = True

	Public Property DataNamespace As DataNamespace

	Public Event RequestAnyElement As RequestAnyElementEventHandler
#End Region

#End Region

	''' <summary>
	''' Because the field is WithEvents, assigning the panel's set here also wires
	''' ValidationEventHandler to the same schemas that the panel loads.
	''' </summary>
	Public Sub New()

		' This call is required by the Windows Form Designer.
		InitializeComponent()

		' Add any initialization after the InitializeComponent() call.
		' The schemas the panel loads are the set that CompileXSD compiles.
		Me.XmlSchemaSet = Me.pnlXsd.XmlSchemas

	End Sub

#Region "Properties"

	''' <summary>
	''' Reads give True and the setter discards the value; ShowCancel, ShowClose, DisableOpen and
	''' IsReadOnly below behave the same way.
	''' </summary>
	Public Property ShowOKCancel As Boolean
		Get
			Return True
		End Get
		Set(ByVal value As Boolean)

		End Set
	End Property

	Public Property ShowCancel As Boolean
		Get
			Return True
		End Get
		Set(ByVal value As Boolean)

		End Set
	End Property

	Public Property ShowClose As Boolean
		Get
			Return True
		End Get
		Set(ByVal value As Boolean)

		End Set
	End Property

	Public Property DisableOpen As Boolean
		Get
			Return True
		End Get
		Set(ByVal value As Boolean)

		End Set
	End Property

	Public Property IsReadOnly As Boolean
		Get
			Return True
		End Get
		Set(ByVal value As Boolean)

		End Set
	End Property

	''' <summary>
	''' The getter returns the editor's text, but the setter passes the value to LoadXSD, which
	''' treats it as a file name or embedded resource name rather than as schema text.
	''' </summary>
	Public Property XSDContent As String
		Get
			Return Me.XSDEditor.Text
		End Get
		Set(ByVal value As String)
			Me.LoadXSD(value)
		End Set
	End Property

	''' <summary>
	''' Each read first copies the panel's current file name, so the result follows whatever the
	''' panel last loaded or saved.
	''' </summary>
	Public ReadOnly Property FileName As String
		Get
			Me.RefreshFileName()
			Return _FileName
		End Get
	End Property

	Private Sub RefreshFileName()

		' The panel holds the name of the file its schema came from.
		Me._FileName = Me.pnlXsd.FileName

	End Sub

#End Region

#Region "REMOVED RECENT FILES PROPERTY"

#Region "REMOVED FUNCTIONALITY"

	Private Sub OpenRecentToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

	End Sub

	Private Sub ResetFileList()

	End Sub

#End Region

#End Region

	Private Sub XSDDiagrams_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed

	End Sub

	Private Sub XSDDiagrams_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

		' This call must come first because SaveFileIfModified resets the cancel flag before it
		' asks; Cancel then keeps the form open, while Yes and No let it close.
		Me.SaveFileIfModified(Me.FileName)
		e.Cancel = Me._saveCancelled

	End Sub

	Private Sub TreeView1DoubleClick(ByVal sender As Object, ByVal e As EventArgs)


		Return
	End Sub

	Private Sub BindingNavigatorPositionItem_TextChanged(sender As Object, e As EventArgs)

	End Sub

	Private Sub TreeView1SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs)

	End Sub

	Private Sub NewToolStripMenuButtonClick(ByVal sender As Object, ByVal e As EventArgs)

		' With the content cleared, SaveFile opens a save dialog seeded from the current file
		' name.
		Me.ClearContent()
		Me.SaveFile(Me.FileName)

	End Sub

#Region "Open|Save"

	Private Sub OpenToolStripMenuButtonClick(ByVal sender As Object, ByVal e As EventArgs) Handles mnuFileOpen.Click, OpenToolStripButton.Click

		Dim dlg As New OpenFileDialog
		dlg.Filter = "Xml Scheme File(*.xsd)|*.xsd|All Files(*.*)|*.*"

		If dlg.ShowDialog = Windows.Forms.DialogResult.OK Then

			' Cleared before loading because validation messages are only ever appended, so stale
			' errors would otherwise stay next to the new file's errors.
			Me.edSchemaErrors.Clear()
			Me.LoadXSD(dlg.FileName)
			' Compiling right after loading fills the error box and redraws the diagram for the
			' new schema.
			Me.CompileXSD()

		End If

	End Sub

	Private Sub SaveToolStripMenuButtonClick(sender As Object, e As EventArgs)
		SaveFile(Me.FileName)

	End Sub

	Private Sub SaveFileIfModified(ByVal fileName As String)

		Dim result As MsgBoxResult
		' Reset on every call so that a Cancel from an earlier prompt cannot block a later close
		' when nothing is modified.
		Me._saveCancelled = False

		If Me.pnlXsd.IsModified = True Then

			Using New CenterWinDialog(Me)
				' Only Yes saves; No carries on without saving and Cancel is reported to the caller.
				result = MessageBox.Show("Save Modified File " & Me.FileName & "?", "Confirm Save",
										 MessageBoxButtons.YesNoCancel)

			End Using

			' The DialogResult from MessageBox is compared with MsgBoxResult values; Yes and
			' Cancel have the same numeric values in both enums.
			If result = MsgBoxResult.Yes Then

				Me.SaveFile(Me.FileName)

			End If
			Me._saveCancelled = (result = MsgBoxResult.Cancel)

		End If

	End Sub

	Private Sub SaveFile(ByVal fileName As String)

		Dim dlg As SaveFileDialog

		' An existing name seeds the dialog with that file's folder and name; an empty name starts
		' in the application folder.
		If fileName <> "" Then

			Dim file As New FileInfo(fileName)
			dlg = New SaveFileDialog
			dlg.InitialDirectory = file.DirectoryName
			dlg.FileName = file.Name

		Else

			dlg = New SaveFileDialog
			dlg.InitialDirectory = Application.StartupPath
			dlg.FileName = ""

		End If

		dlg.Filter = "Xml Scheme File(*.xsd)|*.xsd|All Files(*.*)|*.*"
		dlg.FilterIndex = 0
		dlg.OverwritePrompt = True

		If dlg.ShowDialog = Windows.Forms.DialogResult.OK Then

			' The panel writes to its own FileName, so the chosen path has to be set before
			' SaveFile is called; on Cancel nothing is written and the stored name is unchanged.
			Me.pnlXsd.FileName = dlg.FileName

			Me.pnlXsd.SaveFile()

			Me.pnlXsd.FileName = dlg.FileName

			Me._FileName = Me.pnlXsd.FileName

		End If
		dlg.Dispose()

		' Called with the name passed in, not with the path chosen in the dialog.
		Me.OpenMRUFile(fileName)

	End Sub

	Public Sub LoadXSD(ByVal fname As String, Optional refreshdoc As Boolean = False)

		' Each load starts from an empty schema set, so compiling afterwards only sees the newly
		' loaded schema.
		Me.pnlXsd.XmlSchemas.Clear()

		' A name that is not a file on disk is treated as an embedded resource, which is resolved
		' to a URI and loaded from there.
		If Not File.Exists(fname) Then

			Dim EmbeddedAssemblyUri = DataAssetEngine.RetrieveEmbeddedAssembly(fname)

			Me.DiagramURI = EmbeddedAssemblyUri
			Me._FileName = EmbeddedAssemblyUri

			' On a first load the panel is marked unmodified; a refresh keeps whatever modified
			' state the panel reports after loading.
			If refreshdoc = False Then

				Me.pnlXsd.LoadXmlSchema(EmbeddedAssemblyUri, "", True)
				Me.pnlXsd.IsModified = False

			Else

				Me.pnlXsd.LoadXmlSchema(EmbeddedAssemblyUri, "", True)

			End If

			' The embedded branch leaves the document path and the editor text unchanged, because
			' SetTextboxCode can only read a file on disk.
			Return

		End If

		Dim fileInfo As New FileInfo(fname)
		' A first load passes the full path with the flag False; a refresh passes the name as
		' given with the flag True and keeps the modified state.
		If refreshdoc = False Then

			Me.pnlXsd.LoadXmlSchema(fileInfo.FullName, "", False)
			Me.pnlXsd.IsModified = False

		Else

			Me.pnlXsd.LoadXmlSchema(fname, "", True)

		End If

		Me._FileName = fname
		Me._DocFilePath = fname

		Me.OpenMRUFile(fname)

		' Must follow the assignment of the document path above, since SetTextboxCode reads the
		' text of the file at that path.
		Me.SetTextboxCode()

	End Sub

	Private Sub SetTextboxCode()

		Me.XSDEditor.Text = File.ReadAllText(Me._DocFilePath)

	End Sub

	Private Sub ClearTextboxCode()

	End Sub

	''' <summary>
	''' Tell the MRU client to open a file with this name
	''' </summary>
	''' <param name="fname"></param>
	''' <remarks></remarks>
	Public Sub OpenMRUFile(ByVal fname As String) Implements IMRUClient.OpenMRUFile

	End Sub

	Public Sub ClearContent()

	End Sub

#End Region

#Region "Printing"

	Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

		PrintPreviewDialog1.Document = Drawing1.Document

		PrintPreviewDialog1.ShowDialog()

	End Sub

	''' <summary>
	''' True resets the drawing and False only repaints it; printXSD calls this with False after
	''' printing.
	''' </summary>
	Private Sub Fit_to_Page(Optional ByVal FitPage As Boolean = True)

		If FitPage = True Then

			Drawing1.Reset()

		Else

			Drawing1.Refresh()

		End If

	End Sub

	Private Sub FitToPage(ByVal sender As System.Object, ByVal e As System.EventArgs)

		Fit_to_Page(True)

	End Sub

#Region "Zomm"

	Private Sub Zoom4xToolStripMenuItemClick(ByVal sender As Object, ByVal e As EventArgs)

		Drawing1.Zoom = 4

	End Sub

	Private Sub Zoom2xToolStripMenuItemClick(ByVal sender As Object, ByVal e As EventArgs)

		Drawing1.Zoom = 2

	End Sub

	Private Sub Zoom1xToolStripMenuItemClick(ByVal sender As Object, ByVal e As EventArgs)

		Drawing1.Zoom = 1

	End Sub

	Private Sub HideFormsButtonClick(ByVal sender As Object, ByVal e As EventArgs)

	End Sub

#End Region

#End Region

#Region "Validate"

	Private Sub ValidateClick(ByVal sender As Object, ByVal e As EventArgs) Handles mnuFormatValidate.Click

		CompileXSD()

	End Sub

#End Region

	Private Sub DrawingMouseDragOverTakeScreenShot(ByVal sender As Object, ByVal drgevent As System.Windows.Forms.DragEventArgs)

	End Sub

	Private Sub DrawingMouseDragDropTakeScreenShot(ByVal sender As Object, ByVal drgevent As System.Windows.Forms.DragEventArgs)

	End Sub

	Private Sub DrawingDoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)


	End Sub

	Public Sub CompileXSD()

		' Compile raises the validation event for each problem, so errors reach the error box
		' before IsCompiled is checked.
		XmlSchemaSet.Compile()

		If XmlSchemaSet.IsCompiled Then

			AddSchema(XmlSchemaSet)

		End If

	End Sub

	''' <summary>
	''' Draws the global elements of a compiled schema set, each with its attributes and children,
	''' and lists them.
	''' </summary>
	Private Sub AddSchema(ByVal schemas As XmlSchemaSet)

		' Each compile builds a new schema, diagram and name index, and clears the list, so
		' recompiling replaces the old drawing instead of adding to it.
		m_Schema = New XSDDiagram.Schema
		m_Diagram = New XSDDiagram.Rendering.Diagram
		m_ElementsByName = New Dictionary(Of String, XSDDiagram.XSDObject)
		Me.listViewElements.Items.Clear()

		For Each element As XmlSchemaElement In schemas.GlobalElements.Values

			AddSchemaElement(element, Nothing, Nothing, Nothing)

		Next

		Me.Drawing1.Diagram = m_Diagram
		m_DiagramLoaded = True
		Fit_to_Page(True)

	End Sub

	Private Sub AddSchemaElement(ByVal element As XmlSchemaElement, ByVal parent As XmlSchemaObject, ByVal node As TreeNode, ByVal bounds As LayoutBounds)

		Dim item As XSDDiagram.XSDObject = m_Schema.Add(element)
		' If two elements share a name, the later one replaces the earlier one in the index, but
		' both are still drawn and listed.
		m_ElementsByName(item.Name) = item
		m_Diagram.Add(item)
		Me.listViewElements.Items.Add(New ListViewItem(New String() {item.Name, item.Type, item.Namespace}))

	End Sub

	Private Sub AddSchemaElements(ByVal items As XmlSchemaObjectCollection, ByVal parent As XmlSchemaObject, ByVal node As TreeNode, ByVal bounds As LayoutBounds)

		For Each item As XmlSchemaObject In items

			' DirectCast throws InvalidCastException for any item in the collection that is not an
			' XmlSchemaElement.
			AddSchemaElement(DirectCast(item, XmlSchemaElement), parent, node, bounds)

		Next

	End Sub

	Private Function GetComplexType(ByVal element As XmlSchemaElement, ByVal node As TreeNode) As XmlSchemaComplexType

		Return Nothing

	End Function

	Public Shared Function TextToNodeArray(ByVal text As String) As XmlNode()

		'
		' We have to read this node into a document fragment to be able to return it
		'
		Dim document As XmlDocument = New XmlDocument()
		Dim documentFragment As XmlDocumentFragment = document.CreateDocumentFragment()
		' The text is split on line feeds and rebuilt with a line feed before each line; for
		' example, "<a/>" LF "<b/>" becomes LF "<a/>" LF "<b/>". A carriage return in front of a
		' line feed stays at the end of its line.
		Dim lines As String() = text.Split(ChrW(10))
		Dim builder As StringBuilder = New StringBuilder()
		Dim index As Integer = 0

		While (index < lines.Length)

			builder.Append(ChrW(10))
			builder.Append(lines(index))
			index += 1

		End While

		' Assigning InnerXml parses the text, so malformed markup throws an XmlException here.
		documentFragment.InnerXml = builder.ToString()
		Dim nodes = documentFragment.ChildNodes
		' When the fragment has no child nodes, the upper bound is -1 and the result is a
		' zero-length array.
		Dim result As XmlNode() = New XmlNode(nodes.Count - 1) {}
		For i As Integer = 0 To nodes.Count - 1 : result(i) = nodes(i) : Next
		Return result

	End Function

	Private Sub ValidationEventHandler(ByVal sender As Object, ByVal e As ValidationEventArgs) Handles XmlSchemaSet.ValidationEventHandler

		' The flag is set on the first message, and messages keep appending until the next file is
		' opened.
		Me.m_HasErrors = True
		Me.edSchemaErrors.AppendText(e.Message & Environment.NewLine)

	End Sub

	Private Sub ClearContentToolStripMenuItem_Click(sender As Object, e As EventArgs)
		ClearContent()

	End Sub

	Private Sub PrintToolStripButton_Click(sender As Object, e As EventArgs) Handles PrintToolStripButton.Click, mnuFilePrint.Click

		btnPrint_Click(sender, e)

	End Sub

	Private Sub PrintDocument1_BeginPrint(ByVal document As System.Drawing.Printing.PrintDocument)

	End Sub

	Private Sub printXSD(Optional ByVal FitPage As Boolean = False)

		Dim npct As Single

		' We have to determine the number of pages with all the margin issues we have
		pdDoc.DefaultPageSettings.Margins.Top = 100
		' The right margin is not set, so it keeps the page settings' default.
		pdDoc.DefaultPageSettings.Margins.Bottom = 100
		pdDoc.DefaultPageSettings.Margins.Left = 120
		Fit_to_Page(FitPage)
		' Standard page size is 8.5 x 11 @ 100% or 850 x 1100
		NumberOfPges(0, 0, 850, 1100, Drawing1.size.Width, Drawing1.size.height, Drawing1.Zoom, npct, PgsAcross, PgsDown)

		' The array holds two integers for each page, with the first pair set to zero.
		PgArray = Array.CreateInstance(GetType(Int32), PgsAcross * PgsDown * 2)
		PgArray(0) = 0
		PgArray(1) = 0

		AllPages = PgsAcross * PgsDown

		npgs = 0
		PNumberLabel = "Page "

		If PrintPreviewDialog1.ShowDialog() = DialogResult.OK Then

			pdDoc.Print()

		End If

		' The array is cleared whether or not the preview was confirmed, and the drawing is
		' repainted afterwards.
		Array.Clear(PgArray, 0, PgsAcross * PgsDown * 2)
		Fit_to_Page(False)

	End Sub

	''' <summary>
	''' How many pages of pageWidth by pageHeight the drawing (width by height at the given zoom,
	''' from left, top) takes across and down at full size, and the percentage that fits it on one.
	''' </summary>
	Private Sub NumberOfPges(ByVal left As Integer, ByVal top As Integer, ByVal pageWidth As Integer, ByVal pageHeight As Integer,
							 ByVal width As Integer, ByVal height As Integer, ByVal zoom As Single,
							 ByRef percent As Single, ByRef across As Integer, ByRef down As Integer)

		' Dividing by the zoom gives the drawing's extent at full size, and Math.Max keeps each
		' extent at least 1 so that both counts are at least 1. With width 2000, height 1500, zero
		' offsets and zoom 2, the extents are 1000 by 750.
		Dim fullWidth As Single = Math.Max(1.0F, (width - left) / zoom)
		Dim fullHeight As Single = Math.Max(1.0F, (height - top) / zoom)
		' Continuing the example on 850 by 1100 pages gives Ceiling(1000 / 850) = 2 pages across
		' and Ceiling(750 / 1100) = 1 page down.
		across = CInt(Math.Ceiling(fullWidth / pageWidth))
		down = CInt(Math.Ceiling(fullHeight / pageHeight))
		' The tighter ratio decides the scale; the example gives Min(0.85, 1.47) = 0.85, so 85
		' percent. Drawings that already fit on one page are capped at 100 percent.
		percent = Math.Min(100.0F, 100.0F * Math.Min(pageWidth / fullWidth, pageHeight / fullHeight))

	End Sub

	Private Sub PrintExcellsorToolStripMenuItem_Click(sender As Object, e As EventArgs)

		printXSD()

	End Sub

#Region "Highlight Assembly"

	Private Sub DefaultColor()

		Return

	End Sub

#End Region

End Class
