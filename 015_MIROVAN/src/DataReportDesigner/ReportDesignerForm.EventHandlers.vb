' Lets the designer form edit a report held as XML. The report text is parsed into
' m_reportDocument, and LoadReportTree mirrors its elements as tree nodes whose Tag is the
' element. Each edit (new item, paste, cut, move, property grid, item editors) changes those
' elements and then calls ReportDocumentChanged, which writes the text back into ReportXML and the
' XML tab and rebuilds the tree. Text typed in the XML tab only takes effect through
' ApplyReportXMLText, which runs when that tab is left and before save, build and validate.
' Printing shares a line list and a cursor between PreparePrint and OnPrintPage.
' ReportItemProperties shows one element in the property grid, with its values typed after the
' report engine's class of that name.
#Region " Imports "


Imports System.Drawing.Text
Imports System.Data.OleDb
Imports System.Windows.Forms.Design
Imports System.ComponentModel

Imports MIROVAN.UtilityLibrary
Imports MIROVAN.DataReportEngine
Imports MIROVAN.DataReportEngine.ReportConstants
Imports MIROVAN.DataReportEngine.Utility
Imports MIROVAN.DataReportEngine.TabularData
Imports MIROVAN.DataReportEngine.Printing
Imports VB = Microsoft.VisualBasic
Imports System.Runtime

#End Region 'Imports

Namespace DataReportDesigner
Partial Public Class ReportDesignerForm
    Inherits Form
    Implements UtilityLibrary.IMRUClient

#Region " Methods "

#Region " Event Handlers "

    Private Sub OnStandardReportsMenuClick(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    Private Sub OnShapeSelectClick(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    ''' <summary>
    ''' Creates the recent-files manager only the first time the form is shown; later Shown events
    ''' just refresh the menus.
    ''' </summary>
    Private Sub OnDesignerShown() Handles Me.Shown
        If MRU Is Nothing Then
            MRU = New MIROVAN.UtilityLibrary.MRUFileManager()
            ' The manager's own menu filling shortens paths through shlwapi, which Mono lacks; the
            ' recent files menu is filled from its Items when it opens.
            MRU.Initialize("Software\MIROVAN\IndigoDRD\ReportDesigner\MRU")
            ' Fills the manager's Items from the registry; OnRecentFilesOpening reads those Items
            ' each time the File menu opens.
            MRU.LoadFromRegistry()
        End If
        RefreshMenus()
    End Sub

    Private Sub OnFunctionsReferenceMenuClick(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    Private Sub OnIntegratedToolScriptsMenuClick(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    Private Sub OnUserMenuClick(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    Private Sub OnUserCustomizeMenuClick(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    Private Sub OnContactMenuClick(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    Private Sub OnNewPageMenuClick(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    Private Sub OnDeletePageMenuClick(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    Private Sub OnSelectPageMenuClick(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    Private Sub OnManagePagesMenuClick(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    Private Sub OnUseEditBufferMenuClick(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    Private Sub OnSortPageItemMenuClick(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    Private Sub OnDesignPreferencesMenuClick(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    Private Sub EditReportItemFolder(ByVal context As ITypeDescriptorContext, ByVal editorService As IWindowsFormsEditorService, ByRef folder As ReportItemFolder, ByRef result As DialogResult)
    End Sub

    Private Sub OnRestoreFormattingMenuClick(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    Private Sub OnDesignerFormClosed()
    End Sub

    Private Sub OnDesignerFormClosing()
    End Sub

    Private Sub OnReportLayoutPropertyGridResize(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    Private Sub OnDesignerResize()
    End Sub

    Private Sub OnPrintCurrentPageMenuClick(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    Private Sub RefreshFormatter()
    End Sub

    Private Sub ResetFormatter()
    End Sub

    Private Sub UpdateFormatter()
    End Sub

    Private Sub OnPrintPreviewAllPagesMenuClick(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    Private Sub OnPrintAllPagesMenuClick(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    Private Sub OnPageLayoutMenuClick(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    ''' <summary>
    ''' PreparePrint runs first so the dialog edits the same PrintDocument that preview and print
    ''' use later; the page settings the dialog changes stay on m_printDocument because that object
    ''' is kept and reused.
    ''' </summary>
    Private Sub OnPageSetupMenuClick(ByVal sender As Object, ByVal e As EventArgs) Handles mnuFilePageSetup.Click
        PreparePrint()
        PageSetupDialog1.Document = m_printDocument
        PageSetupDialog1.ShowDialog(Me)
    End Sub

    Private Sub ApplyPageSetup()
    End Sub

    Private Sub OnPrintSetupMenuClick(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    ''' <summary>
    ''' The preview dialog renders by raising PrintPage on m_printDocument, so it shows the lines
    ''' PreparePrint just loaded, starting from the first.
    ''' </summary>
    Private Sub OnPrintPreviewMenuClick(ByVal sender As Object, ByVal e As EventArgs) Handles mnuFilePreviewReport.Click, PrintPreviewToolStripButton.Click
        PreparePrint()
        Using preview As New PrintPreviewDialog()
            preview.Document = m_printDocument
            preview.ShowDialog(Me)
        End Using
    End Sub

    ''' <summary>
    ''' PrintReport calls PreparePrint again after the dialog closes, so the lines are reloaded and
    ''' the cursor is back at zero before Print starts.
    ''' </summary>
    Private Sub OnPrintMenuClick(ByVal sender As Object, ByVal e As EventArgs) Handles mnuFilePrint.Click
        PreparePrint()
        Using dialog As New PrintDialog()
            dialog.Document = m_printDocument
            If dialog.ShowDialog(Me) = DialogResult.OK Then PrintReport()
        End Using
    End Sub

    Private Sub ClearPrintFormatter()
    End Sub

    Private Sub OnSubreportMenuClick(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    ''' <summary>
    ''' Moves the chosen constant, query or rule into a report item folder picked in the item
    ''' folder move window: the report's own folders (its ReportFolders) or the application's.
    ''' </summary>
    Private Sub OnReportFolderMenuClick(ByVal sender As Object, ByVal e As EventArgs) Handles MoveTreeContextMenu.Click, mnuEditMoveToolStripMenuItem.Click
        ' The element's name picks the folder kind by its position in the array below:
        ' "ReportConstant" gives 0, "ReportQuery" 1, "ReportCondition" 2, and any other name, or
        ' no selection, gives -1. That index is also used as a ReportItemFolder.FolderTypes value
        ' and as an index into ReportItemFolderTypes, so the three orders must agree.
        Dim element As Xml.XmlElement = SelectedElement
        Dim folderType As Integer = If(element Is Nothing, -1, Array.IndexOf(New String() {"ReportConstant", "ReportQuery", "ReportCondition"}, element.Name))
        If folderType < 0 Then
            ToolStripStatus.Text = "Select a constant, query or rule to move into a folder."
            Exit Sub
        End If
        ' Creates an engine report object only to carry the folders into the move window; the
        ' report XML itself is not loaded into it.
        Dim report As New MIROVAN.DataReportEngine.Reporting()
        report.ReportFolders = ReportFoldersOf(m_reportDocument)
        Dim folders As ReportItemFolders = report.ReportItems.Folders
        ' The move window needs at least one folder of the item's kind; otherwise the user gets a
        ' status message and nothing changes.
        If Not folders.Cast(Of ReportItemFolder).Any(Function(f) f.FolderType = CType(folderType, ReportItemFolder.FolderTypes)) Then
            ToolStripStatus.Text = "The report has no " & CType(folderType, ReportItemFolder.FolderTypes).ToString().ToLower() & " folder to move the item into."
            Exit Sub
        End If
        ' Creates an empty engine item of the matching class and adds it to the report so the move
        ' window has an item to assign. Its FolderGUID afterwards tells which folder was picked.
        Dim item As Object = Activator.CreateInstance(ReportItemFolderTypes(folderType))
        report.ReportItems.Add(item)
        Using form As New ReportItemFolderMove()
            form.Reporting = report
            form.FolderType = CType(folderType, ReportItemFolder.FolderTypes)
            form.SetData()
            form.ShowDialog(Me)
        End Using
        ' FolderGUID is read late-bound from an Object; an empty value means no folder was picked,
        ' and the XML is left untouched.
        If String.IsNullOrEmpty(item.FolderGUID) Then Exit Sub
        ' Reuses the first FolderGUID child when there is one, so moving the item again overwrites
        ' the value instead of adding a second child.
        Dim folderGUID As Xml.XmlElement = element("FolderGUID")
        If folderGUID Is Nothing Then folderGUID = CType(element.AppendChild(m_reportDocument.CreateElement("FolderGUID")), Xml.XmlElement)
        folderGUID.InnerText = item.FolderGUID
        ' Writes the changed document back to the report text and reselects the moved element in
        ' the rebuilt tree.
        ReportDocumentChanged(element)
        ToolStripStatus.Text = "Moved to folder " & folders.GetItem(item.FolderGUID).Name & "."
    End Sub

    ''' <summary>
    ''' The order must match the element-name array in OnReportFolderMenuClick: constant, query,
    ''' condition.
    ''' </summary>
    Private Shared ReadOnly ReportItemFolderTypes As Type() = {GetType(ReportConstant), GetType(ReportQuery), GetType(ReportCondition)}

    ''' <summary>
    ''' The report item folders the report XML holds (ReportFolders/ReportItemFolder: Name,
    ''' FolderType, Description, and its GUID as ItemKey), or Nothing when it holds none.
    ''' </summary>
    Private Shared Function ReportFoldersOf(ByVal document As Xml.XmlDocument) As ReportItemFolders
        ' The path starts at the root element whatever its name, and reads only ReportItemFolder
        ' elements directly under its ReportFolders child.
        Dim elements As Xml.XmlNodeList = document.SelectNodes("/*/ReportFolders/ReportItemFolder")
        ' Returns Nothing rather than an empty collection when the XML has no folders.
        If elements.Count = 0 Then Return Nothing
        Dim folders As New ReportItemFolders()
        For Each folderElement As Xml.XmlElement In elements
            Dim folder As New ReportItemFolder()
            ' ItemKey is read first and GUID is the fallback, so a folder that has both keeps its
            ' ItemKey.
            Dim key As Xml.XmlNode = If(folderElement.SelectSingleNode("ItemKey"), folderElement.SelectSingleNode("GUID"))
            ' A folder with no key, or an empty one, gets a freshly generated GUID each time this
            ' function runs.
            folder.ItemKey = If(key Is Nothing OrElse key.InnerText = "", Guid.NewGuid().ToString(), key.InnerText)
            Dim folderType As Xml.XmlNode = folderElement.SelectSingleNode("FolderType")
            ' The enum text is matched without regard to case ("query" matches Query). Text that
            ' names no member makes Enum.Parse throw. With no FolderType element, the folder keeps
            ' its default type.
            If folderType IsNot Nothing Then folder.FolderType = CType([Enum].Parse(GetType(ReportItemFolder.FolderTypes), folderType.InnerText, True), ReportItemFolder.FolderTypes)
            folders.Add(folder)
            folder.Name = folderElement.SelectSingleNode("Name")?.InnerText
            folder.Description = folderElement.SelectSingleNode("Description")?.InnerText
        Next
        Return folders
    End Function

    Private Sub RefreshReportFolders()
    End Sub

    Private Sub OnPrintButtonClick(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    Public Sub PrintReport()
        PreparePrint()
        m_printDocument.Print()
    End Sub

    ''' <summary>
    ''' Sets up the print document over the report's output text (the report XML while nothing is
    ''' built), from its first line.
    ''' </summary>
    Private Sub PreparePrint()
        ' The PrintPage handler is attached only when the document is created, so repeated calls
        ' never add it twice.
        If m_printDocument Is Nothing Then
            m_printDocument = New System.Drawing.Printing.PrintDocument()
            AddHandler m_printDocument.PrintPage, AddressOf OnPrintPage
        End If
        ' Printer settings held in g_printerSettings replace the document's own whenever they are
        ' set.
        If g_printerSettings IsNot Nothing Then m_printDocument.PrinterSettings = g_printerSettings
        m_printDocument.DocumentName = If(String.IsNullOrEmpty(ReportFileName), "Report", IO.Path.GetFileName(ReportFileName))
        ' Built output is printed when the viewer has content; before any build, the raw report
        ' XML is printed instead.
        Dim text As String = If(DRSReportViewer IsNot Nothing AndAlso DRSReportViewer.HasContent, DRSReportViewer.ReportText, ReportXML)
        ' CRLF is first turned into LF so each line break splits exactly once. "a\r\nb\n" gives
        ' "a", "b" and "", and a Nothing text gives a single empty line.
        m_printLines = If(text, "").Replace(vbCrLf, vbLf).Split(CChar(vbLf))
        ' Rewinds the cursor so every print or preview starts at the first line.
        m_printLine = 0
    End Sub

    ''' <summary>
    ''' The lines to print, filled by PreparePrint and read page by page by OnPrintPage.
    ''' </summary>
    Private m_printLines() As String
    ''' <summary>
    ''' Index of the next line to print, carried from one PrintPage call to the next.
    ''' </summary>
    Private m_printLine As Integer

    ''' <summary>
    ''' Fills the margin area from the top, one form-font line at a time. With margins from 100 to
    ''' 1000 and a 15-unit line height, lines go at y = 100, 115, … 985, which is 60 lines per page.
    ''' </summary>
    Private Sub OnPrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        Dim y As Single = e.MarginBounds.Top
        Dim lineHeight As Single = Me.Font.GetHeight(e.Graphics)
        While m_printLine < m_printLines.Length AndAlso y + lineHeight <= e.MarginBounds.Bottom
            e.Graphics.DrawString(m_printLines(m_printLine), Me.Font, Brushes.Black, e.MarginBounds.Left, y)
            y += lineHeight
            m_printLine += 1
        End While
        ' Asks for another page while lines remain; the next PrintPage call continues at
        ' m_printLine.
        e.HasMorePages = m_printLine < m_printLines.Length
        ' Rewinding after the last page lets a second pass over the same document, such as
        ' printing from the preview, start again at line one.
        If Not e.HasMorePages Then m_printLine = 0
    End Sub

    Private Sub EditShapeText(ByVal editorService As IWindowsFormsEditorService, ByRef shapeText As ReportShapeText, ByRef result As DialogResult)
    End Sub

    Private Sub OnTextButtonClick(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    Private Sub OnTextSelectMenuClick(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    ''' <summary>
    ''' New Report Item > Calendar (and Edit Report Item on a calendar): the chosen calendar, or a
    ''' new one under the chosen section, gets the date picked in the date editor as its selected
    ''' and visible date.
    ''' </summary>
    Private Sub OnCalendaringButtonClick(ByVal sender As Object, ByVal e As EventArgs) Handles NewReportCalendarButton.Click, NewReportCalendarToolStripMenuItem.Click
        ' Gets either the selected calendar (when called from Edit Report Item) or a newly added
        ' one. If the user cancels the date editor, a newly added calendar stays in the report.
        Dim item As Xml.XmlElement = EditedItem(sender, "ReportCalendar")
        If item Is Nothing Then Exit Sub
        Using editor As New MIROVAN.ContentEditor.InsertDateForm()
            If editor.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
            ' The picked date is parsed in the current culture and stored as yyyy-MM-dd, so the
            ' text in the XML does not depend on the culture. For example, 5 March 2024 is stored
            ' as 2024-03-05.
            Dim picked As String = Date.Parse(editor.SelectedDate).ToString("yyyy-MM-dd")
            ' Creates SelectedDate/Value and VisibleDate/Value when missing and sets both to the
            ' same date.
            SetItemValue(item, "SelectedDate/Value", picked)
            SetItemValue(item, "VisibleDate/Value", picked)
        End Using
        ReportDocumentChanged(item)
    End Sub

    Private Sub OnCalendaringSelectMenuClick(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    Private Sub OnBarCodeButtonClick(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    ''' <summary>
    ''' New Report Item > Image (and Edit Report Item on an image): the image file picked is shown
    ''' in the image properties editor; on OK it is embedded in the chosen or new image as its Base64.
    ''' </summary>
    Private Sub OnImageButtonClick(ByVal sender As Object, ByVal e As EventArgs) Handles NewReportImageButton.Click, NewImageToolStripMenuItem.Click
        ' As with calendars, a new image item is added before the file is picked, and it remains
        ' if either dialog is cancelled.
        Dim item As Xml.XmlElement = EditedItem(sender, "ReportImage")
        If item Is Nothing Then Exit Sub
        Dim fileName As String
        Using dialog As New OpenFileDialog()
            dialog.Filter = "Images (*.png;*.jpg;*.gif;*.bmp)|*.png;*.jpg;*.jpeg;*.gif;*.bmp|All files (*.*)|*.*"
            If dialog.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
            fileName = dialog.FileName
        End Using
        ' The file is read once; the same bytes feed both the preview and the Base64 text, so the
        ' stored image is the file byte for byte, not re-encoded.
        Dim bytes As Byte() = IO.File.ReadAllBytes(fileName)
        ' Image.FromStream throws when the file is not an image the platform can read. Leaving the
        ' Using block disposes both the image and the editor, including on cancel.
        Using image As Image = Image.FromStream(New IO.MemoryStream(bytes)), editor As New MIROVAN.ContentEditor.ImagePropertiesForm()
            editor.Image = image
            If editor.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
        End Using
        ' ImageType tells readers of the element that the picture is held inline as Base64 text.
        SetItemValue(item, "ImageType", "Base64")
        SetItemValue(item, "Base64", Convert.ToBase64String(bytes))
        ReportDocumentChanged(item)
    End Sub

    ''' <summary>
    ''' Edit Report Item on a data table: its table is picked in the field editor from the tables
    ''' of the open data source.
    ''' </summary>
    Private Sub OnTableButtonClick(ByVal sender As Object, ByVal e As EventArgs)
        ' Reached only from OnEditReportItemClick, whose ReportDataTable case ensures an element
        ' is selected.
        Dim item As Xml.XmlElement = SelectedElement
        If m_dataSet Is Nothing Then
            ToolStripStatus.Text = "Open a data source to pick the data table's table from."
            Exit Sub
        End If
        Using editor As New MIROVAN.ContentEditor.InsertFieldForm()
            editor.FieldType = MIROVAN.ContentEditor.InsertFieldForm.FieldTypes.Data
            ' Offers the names of all tables in the open data set as the choices.
            editor.Fields = m_dataSet.Tables.Cast(Of DataTable)().Select(Function(t) CObj(t.TableName)).ToList()
            editor.LoadData()
            ' An OK with nothing selected counts as a cancel, so TableName is never set to an
            ' empty string here.
            If editor.ShowDialog(Me) <> DialogResult.OK OrElse String.IsNullOrEmpty(editor.SelectedField) Then Exit Sub
            SetItemValue(item, "TableName", editor.SelectedField)
        End Using
        ReportDocumentChanged(item)
    End Sub

    Private Sub EditCalendaring(ByVal editorService As IWindowsFormsEditorService, ByRef calendaring As ReportCalendaring, ByRef result As DialogResult)
    End Sub

    Private Sub OnTableSelectMenuClick(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    Private Sub OnReportPartButtonClick(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    Private Sub OnCsvCodeMenuClick(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    Private Sub EditBarCode(ByVal editorService As IWindowsFormsEditorService, ByRef barCode As ReportBarCode, ByRef result As DialogResult)
    End Sub

    Private Sub EditQRCode(ByVal editorService As IWindowsFormsEditorService, ByRef qrCode As ReportQRCode, ByRef result As DialogResult)
    End Sub

    Private Sub OnDataWindowsPrintClick(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    Private Sub EditCustomShape(ByVal editorService As IWindowsFormsEditorService, ByRef text As String, ByRef result As DialogResult)
    End Sub

    ''' <summary>
    ''' Tools > Text Editor (and Edit Report Item on a paragraph): the chosen item's content in the
    ''' content editor; on OK the edited text is its content.
    ''' </summary>
    Private Sub OnTextEditorButtonClick(ByVal sender As Object, ByVal e As EventArgs) Handles ToolsItemTextEditor.Click
        Dim item As Xml.XmlElement = SelectedElement
        ' Editing is allowed only when the property wrapper exposes a Content property, either
        ' because the engine class has a simple Content property or because the element already
        ' has a Content child holding only text.
        If item Is Nothing OrElse TypeDescriptor.GetProperties(New ReportItemProperties(item)).Find("Content", False) Is Nothing Then
            ToolStripStatus.Text = "Select a paragraph to edit its text."
            Exit Sub
        End If
        ' The editor opens on the current Content text, or on an empty string when there is no
        ' Content child.
        Using editor As New MIROVAN.ContentEditor.InsertContentForm(If(item("Content")?.InnerText, ""))
            If editor.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
            SetItemValue(item, "Content", editor.Content.Text)
        End Using
        ReportDocumentChanged(item)
    End Sub

    ''' <summary>
    ''' Edit > Edit Report Item (tree: Edit): opens the editor for the chosen item's kind.
    ''' </summary>
    Private Sub OnEditReportItemClick(ByVal sender As Object, ByVal e As EventArgs) Handles mnuEditReportItem.Click, EditTreeContextMenuItem.Click
        ' Picks the editor from the element name. The original sender is passed on so EditedItem
        ' recognizes an Edit Report Item call and works on the selected element instead of adding
        ' one.
        Select Case If(SelectedElement Is Nothing, "", SelectedElement.Name)
            Case "ReportParagraph" : OnTextEditorButtonClick(sender, e)
            Case "ReportCalendar" : OnCalendaringButtonClick(sender, e)
            Case "ReportDataTable" : OnTableButtonClick(sender, e)
            Case "ReportImage" : OnImageButtonClick(sender, e)
            Case Else : ToolStripStatus.Text = "The chosen item has no editor: set its values in the item properties."
        End Select
    End Sub

    ''' <summary>
    ''' The item an editor works on: the chosen item when it is of the kind (or when the editor was
    ''' opened by Edit Report Item), else a new one of the kind added as its New menu item does.
    ''' </summary>
    Private Function EditedItem(ByVal sender As Object, ByVal kind As String) As Xml.XmlElement
        ' With no valid report document, no editor can work and no item is added.
        If m_reportDocument Is Nothing Then Return Nothing
        If sender Is mnuEditReportItem OrElse sender Is EditTreeContextMenuItem Then Return SelectedElement
        ' Otherwise this behaves like the New menu item. The sender's Text names the kind; for
        ' example, a button with Text "Calendar" adds a ReportCalendar, which
        ' ReportDocumentChanged then selects.
        OnNewReportItemClick(sender, EventArgs.Empty)
        ' If no item could be added, the selection is unchanged; it is returned only when it
        ' already happens to be of the requested kind.
        Return If(SelectedElement IsNot Nothing AndAlso SelectedElement.Name = kind, SelectedElement, Nothing)
    End Function

    ''' <summary>
    ''' Writes a value of an item at its path of child elements, creating those that are missing.
    ''' </summary>
    Private Sub SetItemValue(ByVal item As Xml.XmlElement, ByVal path As String, ByVal value As String)
        ' Walks the path one name at a time. "SelectedDate/Value" finds or creates <SelectedDate>,
        ' then finds or creates <Value> inside it, and sets that element's text. At each step the
        ' first child with the name is used.
        Dim element As Xml.XmlElement = item
        For Each name As String In path.Split("/"c)
            Dim child As Xml.XmlElement = element(name)
            If child Is Nothing Then child = CType(element.AppendChild(m_reportDocument.CreateElement(name)), Xml.XmlElement)
            element = child
        Next
        ' Setting InnerText replaces everything the final element held, including any child
        ' elements.
        element.InnerText = value
    End Sub

    Private Sub EditText(ByVal editorService As IWindowsFormsEditorService, ByRef text As String, ByRef result As DialogResult)
    End Sub

    Private Sub EditAnnotationText(ByVal editorService As IWindowsFormsEditorService, ByRef text As String, ByRef result As DialogResult)
    End Sub

    Private Sub OnScriptEditorButtonClick(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    Private Sub OnJavascriptEditorClick(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    Private Sub RefreshScriptEditor()
    End Sub

    Private Sub OnSubreportTestMenuClick(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    Private Sub OnSubreportReportMenuClick(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    Private Sub OnWizardClick(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    Private Sub OnComboKeysMenuClick(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    Private Sub OnResetFiltersMenuClick(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    Private Sub OnLoadLocalFileMenuClick(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    Private Sub OnFindAppReportClick(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    Private Sub OnIntegratedReportsMenuClick(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    Private Sub OnDesignerFunctionsReferenceMenuClick(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    Private Sub OnDesignerIntegratedToolScriptsMenuClick(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    Private Sub OnDesignerContactMenuClick(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    Private Sub OnAddNewPageMenuClick(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    Private Sub OnDeleteCurrentPageMenuClick(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    Private Sub OnDesignerSelectPageMenuClick(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    Private Sub OnDesignerSortPageItemsMenuClick(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    Private Sub OnDesignerDesignPreferencesMenuClick(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    Private Sub OnDesignerPrintCurrentPageMenuClick(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    Private Sub OnDesignerPageLayoutMenuClick(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    Private Sub OnMenuItemClick1(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    ''' <summary>
    ''' Shows the report XML: the item tree, the report XML tab, the title and the status.
    ''' </summary>
    Private Sub RefreshDesigner()
        ' A fresh document on every call; tree nodes built from an earlier document no longer
        ' match its elements.
        m_reportDocument = New Xml.XmlDocument()
        Try
            ' Empty or whitespace-only report text becomes a document holding only an empty
            ' Reporting root, so new reports can be edited at once.
            If String.IsNullOrWhiteSpace(ReportXML) Then
                m_reportDocument.AppendChild(m_reportDocument.CreateElement("Reporting"))
            Else
                m_reportDocument.LoadXml(ReportXML)
            End If
            ToolStripStatus.Text = "Ready"
        Catch ex As Xml.XmlException
            ' Invalid XML leaves no document. Handlers that check m_reportDocument for Nothing
            ' then do nothing, and the tree stays empty.
            m_reportDocument = Nothing
            ToolStripStatus.Text = "The report XML is not valid: " & ex.Message
        End Try
        ' The XML tab shows the raw text even when it is invalid, so the user can correct it
        ' there.
        XmlReport.Text = If(ReportXML, "")
        LoadReportTree()
        RefreshStatus()
        RefreshMenus()
    End Sub

    Private Sub EditExpressionText(ByVal editorService As IWindowsFormsEditorService, ByRef text As String, ByRef result As DialogResult)
    End Sub

    Private Sub EditScriptText(ByVal editorService As IWindowsFormsEditorService, ByRef text As String, ByRef result As DialogResult)
    End Sub

    Private Sub UpdateDesignerView(Optional ByVal refreshAll As Boolean = False)
    End Sub

    Private Sub InitializeDesignerState()
    End Sub

    Private Sub OnMenuItemClick2(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    Private Sub OnMenuItemClick3(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    Private Sub OnMenuItemClick4(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    Private Sub ResetDesignerState()
    End Sub

    Private Sub OnMenuItemClick5(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    Private Sub OnMenuItemClick6(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    Private Sub OnMenuItemClick7(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    Private Sub OnMenuItemClick8(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    Private Sub OnMenuItemClick9(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    Private Sub OnMenuItemClick10(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    Private Sub RefreshToolbars()
        ' The root node has no parent and cannot be moved, so the move buttons need a selected
        ' node below it.
        Dim hasItem As Boolean = trvReport.SelectedNode IsNot Nothing AndAlso trvReport.SelectedNode.Parent IsNot Nothing
        MoveUpToolStripButton.Enabled = hasItem
        MoveDownToolStripButton.Enabled = hasItem
        NewReportItemButton.Enabled = m_reportDocument IsNot Nothing
        btnCloseDataSource.Enabled = m_dataSet IsNot Nothing
    End Sub

    Private Sub RefreshMenus()
        ' Cut, copy, delete, move and folder move all need a selected item other than the root,
        ' matching the checks in their handlers.
        Dim hasItem As Boolean = trvReport.SelectedNode IsNot Nothing AndAlso trvReport.SelectedNode.Parent IsNot Nothing
        For Each item As ToolStripItem In New ToolStripItem() {mnuCutToolStripMenuItem, mnuCopyToolStripMenuItem, mnuDeleteReportItem, mnuMoveUpToolStripMenuItem, mnuMoveDownToolStripMenuItem, CutTreeContextMenu, CopyTreeContextMenu, DeleteTreeContextMenu, MoveUpTreeContextMenu, MoveDownTreeContextMenu, mnuEditMoveToolStripMenuItem, MoveTreeContextMenu}
            item.Enabled = hasItem
        Next
        ' Paste needs something copied and a valid document to paste into.
        mnuPasteToolStripMenuItem.Enabled = ReportCutCopyNode IsNot Nothing AndAlso m_reportDocument IsNot Nothing
        PasteTreeContextMenu.Enabled = mnuPasteToolStripMenuItem.Enabled
        mnuNewReportItem.Enabled = m_reportDocument IsNot Nothing
        mnuFileCloseDataSource.Enabled = m_dataSet IsNot Nothing
        ShowBuildLogToolStripMenuItem.Enabled = Reporting IsNot Nothing
        mnuFileSavePDF.Enabled = Reporting IsNot Nothing
        mnuFilePublishReport.Enabled = Reporting IsNot Nothing
        mnuFilePublishPDF.Enabled = Reporting IsNot Nothing
        ' Building a section PDF also needs at least one section in the last built report.
        mnuBuildSectionPDF.Enabled = Reporting IsNot Nothing AndAlso Reporting.ReportSections.Count > 0
        RefreshToolbars()
    End Sub

    Private Sub RefreshStatus()
        Dim name As String = If(String.IsNullOrEmpty(ReportFileName), "New Report", IO.Path.GetFileName(ReportFileName))
        ' Shows the file name, not the full path, plus " *" while dirty. With no prefix and the
        ' file a.xml, the title is "Report Designer - [a.xml *]".
        Me.Text = If(String.IsNullOrEmpty(FormTitlePrefix), "Report Designer", FormTitlePrefix) & " - [" & name & If(IsDirty, " *", "") & "]"
        ToolStripStatusFileName.Text = If(ReportFileName, "")
        ToolStripStatusConnected.Text = If(m_dataSet Is Nothing, "Not Connected", "Connected: " & m_dataSet.DataSetName)
    End Sub

    Private Sub EditNoteText(ByVal editorService As IWindowsFormsEditorService, ByRef text As String, ByRef result As DialogResult)
    End Sub

    Private Sub EditImage(ByVal editorService As IWindowsFormsEditorService, ByRef image As Image, ByRef result As DialogResult)
    End Sub

    Private Sub EditTextWithSize(ByVal editorService As IWindowsFormsEditorService, ByRef text As String, ByRef result As DialogResult, ByVal multiline As Boolean, ByVal editorSize As Size)
    End Sub

#Region " Report File, Items, Data and Build "

    ''' <summary>
    ''' The report XML as a document: the item tree's nodes hold its elements (Nothing while the
    ''' report XML is not valid).
    ''' </summary>
    Private m_reportDocument As Xml.XmlDocument
    ''' <summary>
    ''' The report's open data source (Nothing while none is open).
    ''' </summary>
    Private m_dataSet As DataSet

    ''' <summary>
    ''' Closing the report is handled the same way as starting a new, empty one.
    ''' </summary>
    Private Sub OnNewFileClick(ByVal sender As Object, ByVal e As EventArgs) Handles newToolStripMenuItem.Click, mnuFileCloseReport.Click
        NewFile("")
    End Sub

    Private Sub OnOpenReportClick(ByVal sender As Object, ByVal e As EventArgs) Handles mnuFileOpenReport.Click, OpenToolStripButton.Click
        Using dialog As New OpenFileDialog()
            ' Reuses the Save dialog's filter so opening and saving offer the same file types.
            dialog.Filter = saveFileDialog1.Filter
            If dialog.ShowDialog(Me) = DialogResult.OK Then OpenMRUFile(dialog.FileName)
        End Using
    End Sub

    ''' <summary>
    ''' The recent-files submenu is rebuilt from MRU.Items each time the File menu opens; each
    ''' entry's Tag holds the full path that OnRecentFileClick reads.
    ''' </summary>
    Private Sub OnRecentFilesOpening(ByVal sender As Object, ByVal e As EventArgs) Handles mnuFile.DropDownOpening
        mnuFileRecent.DropDownItems.Clear()
        If MRU Is Nothing Then Exit Sub
        For Each item As MRUFileItem In MRU.Items
            mnuFileRecent.DropDownItems.Add(New ToolStripMenuItem(item.FileName) With {.Tag = item.FileName})
        Next
    End Sub

    Private Sub OnRecentFileClick(ByVal sender As Object, ByVal e As ToolStripItemClickedEventArgs) Handles mnuFileRecent.DropDownItemClicked
        Dim filename As String = TryCast(e.ClickedItem.Tag, String)
        If filename Is Nothing Then Exit Sub
        ' A recent file that no longer exists is removed from the list and is not opened.
        If Not IO.File.Exists(filename) Then
            MRU.Remove(filename)
            ToolStripStatus.Text = "The file is not found: " & filename
            Exit Sub
        End If
        OpenMRUFile(filename)
    End Sub

    Private Sub OnSaveClick(ByVal sender As Object, ByVal e As EventArgs) Handles mnuFileSave.Click, SaveToolStripButton.Click
        ' A report that has never been saved goes through Save As to get a file name.
        If String.IsNullOrEmpty(ReportFileName) Then
            OnSaveAsClick(sender, e)
        Else
            SaveFile(ReportFileName)
        End If
    End Sub

    Private Sub OnSaveAsClick(ByVal sender As Object, ByVal e As EventArgs) Handles mnuFileSaveAs.Click
        saveFileDialog1.FileName = If(ReportFileName, "")
        If saveFileDialog1.ShowDialog(Me) = DialogResult.OK Then SaveFile(saveFileDialog1.FileName)
    End Sub

    ''' <summary>
    ''' Writes the report XML to the file and makes it the report's file.
    ''' </summary>
    Public Sub SaveFile(ByVal filename As String)
        ' Text typed in the XML tab is applied first, so the file holds what the user sees.
        ApplyReportXMLText()
        IO.File.WriteAllText(filename, If(ReportXML, ""))
        ReportFileName = filename
        If MRU IsNot Nothing Then MRU.Add(filename)
        SetIsDirty(True)
    End Sub

    Private Sub OnSaveHTMLClick(ByVal sender As Object, ByVal e As EventArgs) Handles mnuFileSaveHTML.Click
        Using dialog As New SaveFileDialog()
            dialog.Filter = "HTML files (*.html)|*.html|All files (*.*)|*.*"
            If dialog.ShowDialog(Me) = DialogResult.OK Then IO.File.WriteAllText(dialog.FileName, If(DRSReportViewer.ReportText, ""))
        End Using
    End Sub

    ''' <summary>
    ''' Saves the built report as a PDF; publishing it also writes its HTML beside the PDF.
    ''' </summary>
    Private Sub OnSavePDFClick(ByVal sender As Object, ByVal e As EventArgs) Handles mnuFileSavePDF.Click, mnuFilePublishPDF.Click
        Using dialog As New SaveFileDialog()
            dialog.Filter = "PDF files (*.pdf)|*.pdf|All files (*.*)|*.*"
            ' The second argument is True for Save PDF and False for Publish PDF.
            If dialog.ShowDialog(Me) = DialogResult.OK Then Reporting.SavePDF(dialog.FileName, sender Is mnuFileSavePDF)
        End Using
    End Sub

    ''' <summary>
    ''' Saves the PDF of the built report's section that holds the chosen item (the first section
    ''' when the chosen item is in none).
    ''' </summary>
    Private Sub OnBuildSectionPDFClick(ByVal sender As Object, ByVal e As EventArgs) Handles mnuBuildSectionPDF.Click
        Dim element As Xml.XmlNode = SelectedElement
        ' Climbs from the selected element until it reaches the element sitting directly in
        ' ReportSections. A paragraph in the second section's items climbs to that section. Past
        ' the root, ParentNode becomes Nothing and the loop ends with Nothing.
        Do While element IsNot Nothing AndAlso Not (element.ParentNode IsNot Nothing AndAlso element.ParentNode.Name = "ReportSections")
            element = element.ParentNode
        Loop
        ' The section's position among the element children of ReportSections is used as the index
        ' into the built report's sections; the second section gives 1. No enclosing section gives
        ' 0.
        Dim index As Integer = If(element Is Nothing, 0, element.ParentNode.SelectNodes("*").Cast(Of Xml.XmlNode)().ToList().IndexOf(element))
        Using dialog As New SaveFileDialog()
            dialog.Filter = "PDF files (*.pdf)|*.pdf|All files (*.*)|*.*"
            If dialog.ShowDialog(Me) = DialogResult.OK Then IO.File.WriteAllBytes(dialog.FileName, Reporting.GetPDF(Reporting.ReportSections(index)))
        End Using
    End Sub

    Private Sub OnExitClick(ByVal sender As Object, ByVal e As EventArgs) Handles mnuFileExit.Click, ExitToolStripButton.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Fills the item tree from the report document: one node per element that holds elements,
    ''' named by its element and its Name; elements holding only text are the item's properties.
    ''' </summary>
    Private Sub LoadReportTree(Optional ByVal selectElement As Xml.XmlElement = Nothing)
        ' BeginUpdate and EndUpdate stop the tree from repainting while it is cleared and
        ' refilled.
        trvReport.BeginUpdate()
        trvReport.Nodes.Clear()
        ' Clearing the selection first means a selection made during the fill can only come from
        ' selectElement.
        trvReport.SelectedNode = Nothing
        If m_reportDocument IsNot Nothing AndAlso m_reportDocument.DocumentElement IsNot Nothing Then
            Dim root As TreeNode = AddReportNode(trvReport.Nodes, m_reportDocument.DocumentElement, selectElement)
            root.Expand()
            ' With no matching element, the root becomes the selection so the property grid always
            ' shows something.
            If trvReport.SelectedNode Is Nothing Then trvReport.SelectedNode = root
        End If
        trvReport.EndUpdate()
        ' EnsureVisible is called after EndUpdate so the scroll reaches the selection in the
        ' finished tree.
        If trvReport.SelectedNode IsNot Nothing Then trvReport.SelectedNode.EnsureVisible()
        ShowItemProperties()
    End Sub

    Private Function AddReportNode(ByVal nodes As TreeNodeCollection, ByVal element As Xml.XmlElement, ByVal selectElement As Xml.XmlElement) As TreeNode
        ' The node's Tag holds the element itself, which SelectedElement and every edit handler
        ' read back.
        Dim node As TreeNode = nodes.Add(ReportNodeText(element))
        node.Tag = element
        AddReportNodes(node, element, selectElement)
        ' The match is by reference, so selectElement must belong to the current m_reportDocument.
        ' After RefreshDesigner reparses, earlier elements no longer match.
        If element Is selectElement Then
            trvReport.SelectedNode = node
            node.Expand()
        End If
        Return node
    End Function

    ''' <summary>
    ''' Adds the items an element holds; the ReportSections and ReportItems lists that hold them
    ''' are no items of their own.
    ''' </summary>
    Private Sub AddReportNodes(ByVal node As TreeNode, ByVal element As Xml.XmlElement, ByVal selectElement As Xml.XmlElement)
        ' Visits children in document order, so tree order follows XML order.
        For Each child As Xml.XmlNode In element.ChildNodes
            Dim childElement = TryCast(child, Xml.XmlElement)
            ' Children holding only text, such as <Name>, are values shown in the property grid,
            ' not tree nodes.
            If childElement Is Nothing OrElse Not IsReportItem(childElement) Then Continue For
            ' ReportSections and ReportItems get no node of their own; their items appear directly
            ' under the owning item's node.
            If IsItemList(childElement) Then
                AddReportNodes(node, childElement, selectElement)
            Else
                AddReportNode(node.Nodes, childElement, selectElement)
            End If
        Next
    End Sub

    Private Shared Function IsItemList(ByVal element As Xml.XmlElement) As Boolean
        Return element.Name = "ReportSections" OrElse element.Name = "ReportItems"
    End Function

    ''' <summary>
    ''' The item that holds an item (not the list it sits in).
    ''' </summary>
    Private Shared Function ParentItem(ByVal element As Xml.XmlElement) As Xml.XmlElement
        ' For a paragraph inside a section's ReportItems, returns the section. For the root
        ' element, whose parent is the document, returns Nothing.
        Dim parent = TryCast(element.ParentNode, Xml.XmlElement)
        If parent IsNot Nothing AndAlso IsItemList(parent) Then parent = TryCast(parent.ParentNode, Xml.XmlElement)
        Return parent
    End Function

    ''' <summary>
    ''' The list a new or pasted item of the given element name goes in: a section in the report's
    ''' sections, any other item in the items of the selected section or group (the engine builds
    ''' only theirs), or beside another selected item. Nothing (with a message) when no section or
    ''' other item is selected to hold it.
    ''' </summary>
    Private Function ItemListFor(ByVal elementName As String) As Xml.XmlElement
        ' m_reportDocument must not be Nothing; both callers check this before calling.
        Dim root As Xml.XmlElement = m_reportDocument.DocumentElement
        ' Sections always go under the root; other items start from the selection.
        Dim owner As Xml.XmlElement = If(elementName = "ReportSection", root, SelectedElement)
        Dim listName As String = If(elementName = "ReportSection", "ReportSections", "ReportItems")
        ' Climbs until it reaches a section, a group or the root. With a paragraph selected inside
        ' a group, the new item goes into that group's ReportItems.
        Do While listName = "ReportItems" AndAlso owner IsNot Nothing AndAlso owner IsNot root AndAlso owner.Name <> "ReportSection" AndAlso owner.Name <> "ReportGroup"
            owner = ParentItem(owner)
        Loop
        ' AndAlso binds tighter than OrElse. Non-section items are refused when there is no
        ' selection or when the climb reaches the root, since items cannot sit directly under the
        ' report.
        If owner Is Nothing OrElse owner Is root AndAlso listName = "ReportItems" OrElse owner.Name = "Report" AndAlso ParentItem(owner) Is root Then
            ToolStripStatus.Text = "Select a section or another report item to hold the new item."
            Return Nothing
        End If
        ' The list element is created the first time an owner receives an item.
        Dim list As Xml.XmlElement = owner(listName)
        If list Is Nothing Then list = CType(owner.AppendChild(m_reportDocument.CreateElement(listName)), Xml.XmlElement)
        Return list
    End Function

    ''' <summary>
    ''' An element counts as an item when it has any child element. &lt;Name&gt;x&lt;/Name&gt; is
    ''' not an item; a section holding &lt;Name&gt; is. OnNewReportItemClick adds Name so a new item
    ''' shows in the tree.
    ''' </summary>
    Private Shared Function IsReportItem(ByVal element As Xml.XmlElement) As Boolean
        Return element.SelectSingleNode("*") IsNot Nothing
    End Function

    Private Shared Function ReportNodeText(ByVal element As Xml.XmlElement) As String
        Dim name As Xml.XmlNode = element.SelectSingleNode("Name")
        ' Falls back to the bare element name when Name is missing, empty or holds elements.
        ' Otherwise a section named Intro shows as "ReportSection: Intro".
        If name Is Nothing OrElse name.SelectSingleNode("*") IsNot Nothing OrElse name.InnerText = "" Then Return element.Name
        Return element.Name & ": " & name.InnerText
    End Function

    Private ReadOnly Property SelectedElement As Xml.XmlElement
        Get
            ' Also Nothing when the node's Tag is not an element.
            If trvReport.SelectedNode Is Nothing Then Return Nothing
            Return TryCast(trvReport.SelectedNode.Tag, Xml.XmlElement)
        End Get
    End Property

    Private Sub OnReportTreeAfterSelect(ByVal sender As Object, ByVal e As TreeViewEventArgs) Handles trvReport.AfterSelect
        ShowItemProperties()
        RefreshMenus()
    End Sub

    Private Sub ShowItemProperties()
        ' A new wrapper is built on each selection, so the grid always reads the element's current
        ' children.
        ItemProperties.SelectedObject = If(SelectedElement Is Nothing, Nothing, New ReportItemProperties(SelectedElement))
        lblReportItem.Text = If(trvReport.SelectedNode Is Nothing, "Report Item", trvReport.SelectedNode.Text)
    End Sub

    ''' <summary>
    ''' After a change to the report document: the report XML, its tab and the tree follow it.
    ''' </summary>
    Private Sub ReportDocumentChanged(Optional ByVal selectElement As Xml.XmlElement = Nothing)
        ' ReportXML is set before the XML tab text, so both hold the same text and
        ' ApplyReportXMLText will not reparse it.
        ReportXML = FormatReportXML(m_reportDocument)
        XmlReport.Text = ReportXML
        ' Marks the report text as changed by the designer.
        XmlReportModified = True
        ' The tree is rebuilt from scratch and the selection goes to selectElement, or to the root
        ' when it is Nothing.
        LoadReportTree(selectElement)
        RefreshStatus()
        RefreshMenus()
    End Sub

    Private Shared Function FormatReportXML(ByVal document As Xml.XmlDocument) As String
        ' The output keeps an XML declaration only when the document starts with one. Because the
        ' writer targets a StringWriter, that declaration names utf-16.
        Dim settings As New Xml.XmlWriterSettings With {.Indent = True, .OmitXmlDeclaration = document.FirstChild Is Nothing OrElse document.FirstChild.NodeType <> Xml.XmlNodeType.XmlDeclaration}
        Dim text As New IO.StringWriter()
        Using writer = Xml.XmlWriter.Create(text, settings)
            document.Save(writer)
        End Using
        Return text.ToString()
    End Function

    Private Sub OnItemPropertyValueChanged(ByVal s As Object, ByVal e As PropertyValueChangedEventArgs) Handles ItemProperties.PropertyValueChanged
        ' The grid's ValueProperty has already written the value into the element; this writes the
        ' document back to the text and reselects the element.
        ReportDocumentChanged(SelectedElement)
    End Sub

    ''' <summary>
    ''' Report XML edited in its tab is taken as the report when the tab is left.
    ''' </summary>
    Private Sub OnReportViewDeselecting(ByVal sender As Object, ByVal e As TabControlCancelEventArgs) Handles tabReportView.Deselecting
        If e.TabPage Is tabReportXML Then ApplyReportXMLText()
    End Sub

    Private Sub ApplyReportXMLText()
        ' Unchanged text is not reparsed, so the tree's selection and the element references stay
        ' valid.
        If XmlReport.Text = If(ReportXML, "") Then Exit Sub
        ReportXML = XmlReport.Text
        ' Reparsing replaces m_reportDocument and rebuilds the tree; invalid text leaves no
        ' document, and the status shows the parse error.
        RefreshDesigner()
        XmlReportModified = True
        RefreshStatus()
    End Sub

    ''' <summary>
    ''' Adds a new report item of the kind the menu item names under the selected item.
    ''' </summary>
    Private Sub OnNewReportItemClick(ByVal sender As Object, ByVal e As EventArgs) Handles NewReportSectionToolStripMenuItem.Click, NewReportSectionButton.Click, NewReportGroupToolStripMenuItem.Click, NewReportGroupButton.Click, NewReportParagraphToolStripMenuItem.Click, NewReportParagraphButton.Click, NewReportDataTableToolStripMenuItem.Click, NewReportDataTableButton.Click, NewReportChartToolStripMenuItem.Click, NewReportChartButton.Click, NewQueryToolStripMenuItem.Click, NewReportQueryButton.Click, NewConstantToolStripMenuItem.Click, NewReportConstantButton.Click, NewRuleToolStripMenuItem.Click, NewReportRuleButton.Click, NewSubReportToolStripMenuItem.Click, NewSubReportButton.Click
        If m_reportDocument Is Nothing Then Exit Sub
        ' The element is named after the engine's class of the item (a rule is a ReportCondition).
        Dim kind As String = "Report" & CType(sender, ToolStripItem).Text.Replace(" ", "").Replace("Rule", "Condition")
        Dim parent As Xml.XmlElement = ItemListFor(kind)
        If parent Is Nothing Then Exit Sub
        Dim item As Xml.XmlElement = m_reportDocument.CreateElement(kind)
        ' The name is the kind without its "Report" prefix plus one more than the number of
        ' same-kind items already in the list. The third paragraph in a section becomes
        ' "Paragraph3". After deletions a name can repeat.
        item.AppendChild(m_reportDocument.CreateElement("Name")).InnerText = kind.Substring(6) & (parent.SelectNodes(kind).Count + 1).ToString()
        ' New items go at the end of the list.
        parent.AppendChild(item)
        ReportDocumentChanged(item)
    End Sub

    Private Sub OnCopyItemClick(ByVal sender As Object, ByVal e As EventArgs) Handles mnuCopyToolStripMenuItem.Click, CopyTreeContextMenu.Click, mnuCutToolStripMenuItem.Click, CutTreeContextMenu.Click
        Dim item As Xml.XmlElement = SelectedElement
        ' The root element can be neither copied nor cut.
        If item Is Nothing OrElse item Is m_reportDocument.DocumentElement Then Exit Sub
        ' A deep clone is held in a detached TreeNode, so later edits or deletion of the original
        ' do not change what will be pasted.
        ReportCutCopyNode = New TreeNode(trvReport.SelectedNode.Text) With {.Tag = item.CloneNode(True)}
        If sender Is mnuCutToolStripMenuItem OrElse sender Is CutTreeContextMenu Then
            Dim parent = ParentItem(item)
            ' Cut removes the item at once and selects its parent item in the rebuilt tree.
            item.ParentNode.RemoveChild(item)
            ReportDocumentChanged(parent)
        Else
            ' Copy leaves the document alone; it only refreshes the menus so Paste becomes
            ' enabled.
            RefreshMenus()
        End If
    End Sub

    Private Sub OnPasteItemClick(ByVal sender As Object, ByVal e As EventArgs) Handles mnuPasteToolStripMenuItem.Click, PasteTreeContextMenu.Click
        If ReportCutCopyNode Is Nothing OrElse m_reportDocument Is Nothing Then Exit Sub
        ' The paste target is chosen by the copied element's name, just as for a new item of that
        ' kind.
        Dim parent As Xml.XmlElement = ItemListFor(CType(ReportCutCopyNode.Tag, Xml.XmlNode).Name)
        If parent Is Nothing Then Exit Sub
        ' ImportNode makes a fresh deep copy in the current document. Each paste adds another
        ' copy, and a clone taken from a document that has since been reparsed can still be
        ' pasted.
        Dim item = CType(parent.AppendChild(m_reportDocument.ImportNode(CType(ReportCutCopyNode.Tag, Xml.XmlNode), True)), Xml.XmlElement)
        ReportDocumentChanged(item)
    End Sub

    Private Sub OnDeleteItemClick(ByVal sender As Object, ByVal e As EventArgs) Handles mnuDeleteReportItem.Click, DeleteTreeContextMenu.Click
        Dim item As Xml.XmlElement = SelectedElement
        ' The root element cannot be deleted.
        If item Is Nothing OrElse item Is m_reportDocument.DocumentElement Then Exit Sub
        Dim parent = ParentItem(item)
        item.ParentNode.RemoveChild(item)
        ReportDocumentChanged(parent)
    End Sub

    ''' <summary>
    ''' Moves the selected item before the item above it, or after the item below it.
    ''' </summary>
    Private Sub OnMoveItemClick(ByVal sender As Object, ByVal e As EventArgs) Handles mnuMoveUpToolStripMenuItem.Click, MoveUpTreeContextMenu.Click, MoveUpToolStripButton.Click, mnuMoveDownToolStripMenuItem.Click, MoveDownTreeContextMenu.Click, MoveDownToolStripButton.Click
        Dim item As Xml.XmlElement = SelectedElement
        If item Is Nothing OrElse item Is m_reportDocument.DocumentElement Then Exit Sub
        Dim up As Boolean = sender Is mnuMoveUpToolStripMenuItem OrElse sender Is MoveUpTreeContextMenu OrElse sender Is MoveUpToolStripButton
        ' The neighbour is taken from the tree, where items from different lists can be siblings
        ' because lists are flattened.
        Dim node As TreeNode = If(up, trvReport.SelectedNode.PrevNode, trvReport.SelectedNode.NextNode)
        ' Moves only within the same XML parent; a neighbour from another list, or none at all,
        ' leaves the order unchanged.
        If node Is Nothing OrElse CType(node.Tag, Xml.XmlNode).ParentNode IsNot item.ParentNode Then Exit Sub
        Dim parent As Xml.XmlNode = item.ParentNode
        ' The item is removed first, then put back before or after the neighbour, which swaps the
        ' two.
        parent.RemoveChild(item)
        If up Then
            parent.InsertBefore(item, CType(node.Tag, Xml.XmlNode))
        Else
            parent.InsertAfter(item, CType(node.Tag, Xml.XmlNode))
        End If
        ReportDocumentChanged(item)
    End Sub

    ''' <summary>
    ''' Opens an XML data file as the report's data source: its tables in the data source grid,
    ''' its document in the data tab.
    ''' </summary>
    Private Sub OnOpenDataSourceClick(ByVal sender As Object, ByVal e As EventArgs) Handles mnuFileOpenDataSource.Click, btnOpenDataSource.Click
        Using dialog As New OpenFileDialog()
            dialog.Filter = "XML data files (*.xml)|*.xml|All files (*.*)|*.*"
            If dialog.ShowDialog(Me) = DialogResult.OK Then OpenDataSource(dialog.FileName)
        End Using
    End Sub

    Public Sub OpenDataSource(ByVal filename As String)
        ' The data set is named after the file without its extension, so sales.xml shows as
        ' "Connected: sales".
        Dim data As New DataSet(IO.Path.GetFileNameWithoutExtension(filename))
        ' ReadXml infers the tables from the file when no schema is given. A file it cannot read
        ' throws before any state changes, so the previous data source stays.
        data.ReadXml(filename)
        Dim document As New Xml.XmlDocument()
        ' The same file is also loaded as a plain XML document for the data tree view.
        document.Load(filename)
        m_dataSet = data
        DataSourceProperties.SelectedObject = data
        XmlDataTree.XmlDocument = document
        RefreshStatus()
        RefreshMenus()
    End Sub

    Private Sub OnCloseDataSourceClick(ByVal sender As Object, ByVal e As EventArgs) Handles mnuFileCloseDataSource.Click, btnCloseDataSource.Click
        m_dataSet = Nothing
        DataSourceProperties.SelectedObject = Nothing
        XmlDataTree.XmlDocument = Nothing
        RefreshStatus()
        RefreshMenus()
    End Sub

    ''' <summary>
    ''' Builds the report through the report engine on the open data and shows its HTML output.
    ''' </summary>
    Private Sub OnBuildClick(ByVal sender As Object, ByVal e As EventArgs) Handles mnuBuildRun.Click, mnuBuildReload.Click, ExecuteToolStripButton.Click
        ' Text typed in the XML tab is applied first, so the build uses the text the user sees.
        ApplyReportXMLText()
        ' m_inBuild stays True for the whole build and is cleared in Finally, even after Exit Sub
        ' or an exception.
        m_inBuild = True
        Try
            ' A new engine object for every build, so nothing from the last build carries over
            ' into this one.
            rptEngineObject = New MIROVAN.DataReportEngine.Reporting()
            ' Reporting is set before loading, so the build log can show a report that failed to
            ' load.
            Reporting = rptEngineObject
            If Not rptEngineObject.LoadReport(If(ReportXML, "")) Then
                ToolStripStatus.Text = "The report could not be loaded: see the build log."
                Exit Sub
            End If
            ' Uses the open data source when there is one; otherwise the engine loads data by its
            ' own means.
            If m_dataSet IsNot Nothing Then rptEngineObject.LoadData(m_dataSet) Else rptEngineObject.LoadData()
            rptEngineObject.Build()
            Dim html As String = rptEngineObject.GetHTML()
            reportExecuted = True
            DRSReportViewer.LoadHTML(If(html, ""))
            tabReportView.SelectedTab = tabOutputHTML
            ToolStripStatus.Text = If(String.IsNullOrEmpty(html), "Built: the report engine gave no output.", "Built.")
            ' An open build log is refreshed with this build; a closed one is left closed.
            If BuildLogform IsNot Nothing AndAlso Not BuildLogform.IsDisposed Then
                BuildLogform.Report = Reporting.Report
                BuildLogform.LoadData()
            End If
        Catch ex As Exception
            ' Keeps the failure for later inspection; the status shows only its message.
            _LastException = ex
            ToolStripStatus.Text = "Build failed: " & ex.Message
        Finally
            m_inBuild = False
            RefreshMenus()
        End Try
    End Sub

    Private Sub OnValidateClick(ByVal sender As Object, ByVal e As EventArgs) Handles mnuBuildValidate.Click
        ApplyReportXMLText()
        ' "Valid" means only that the text parses as XML; on a parse error RefreshDesigner has
        ' already set the status to the error.
        If m_reportDocument IsNot Nothing Then ToolStripStatus.Text = "The report XML is valid."
    End Sub

    Private Sub OnShowBuildLogClick(ByVal sender As Object, ByVal e As EventArgs) Handles ShowBuildLogToolStripMenuItem.Click
        ' The log window is reused while it is open and recreated once it has been disposed.
        If BuildLogform Is Nothing OrElse BuildLogform.IsDisposed Then BuildLogform = New ReportBuildLogForm()
        If Reporting IsNot Nothing Then BuildLogform.Report = Reporting.Report
        BuildLogform.LoadData()
        BuildLogform.Show(Me)
        BuildLogform.BringToFront()
    End Sub

    Private Sub OnChartDesignerClick(ByVal sender As Object, ByVal e As EventArgs) Handles ToolsItemChartDesigner.Click
        ' The chart gets the report's data as the designer has it: the open data source, else the
        ' data the last Build read.
        AppUI.ShowChartDesigner(, If(m_dataSet, If(Reporting Is Nothing, Nothing, TryCast(Reporting.Report.DataSource, DataSet))))
    End Sub

    Private Sub OnFragmentLibraryClick(ByVal sender As Object, ByVal e As EventArgs) Handles ToolsItemFragmentLibrary.Click
        AppUI.ShowReportFragmentLibrary(Me)
    End Sub

    Private Sub OnReportTemplatesClick(ByVal sender As Object, ByVal e As EventArgs) Handles ToolsItemReportTemplates.Click
        AppUI.ShowReportTemplateManagement(Me)
    End Sub

    Private Sub OnEncryptionToolClick(ByVal sender As Object, ByVal e As EventArgs) Handles mnuSecurityEncryptionTool.Click
        AppUI.ShowEncryptionTool(If(ReportFileName, ""), Reporting)
    End Sub

    Private Sub OnDecryptionToolClick(ByVal sender As Object, ByVal e As EventArgs) Handles mnuSecurityDecryptionTool.Click
        AppUI.ShowDecryptionTool(Reporting)
    End Sub

#End Region

#End Region 'Event Handlers

#End Region ' Methods 

End Class

''' <summary>
''' A report item of the designer's tree as the item property grid shows it: each simple (text,
''' number, Boolean, enum) property of the engine's class of the item, as the engine reads it from a
''' child element of that name, and each other value the element holds (a child element with text
''' only); an edit is written back into the element, creating the child element when it is missing.
''' </summary>
Friend Class ReportItemProperties
    Inherits CustomTypeDescriptor

    Public ReadOnly Property Element As Xml.XmlElement

    Public Sub New(ByVal element As Xml.XmlElement)
        Me.Element = element
    End Sub

    ''' <summary>
    ''' Builds the property list fresh on every call, first from the engine class and then from the
    ''' element's remaining text values.
    ''' </summary>
    Public Overrides Function GetProperties() As PropertyDescriptorCollection
        Dim list As New List(Of PropertyDescriptor)
        Dim item As Object = EngineItem()
        If item IsNot Nothing Then
            For Each engineProperty As PropertyDescriptor In TypeDescriptor.GetProperties(item)
                ' Only writable, browsable properties of simple types are offered, because only
                ' those can be held as a child's text.
                If engineProperty.IsReadOnly OrElse Not engineProperty.IsBrowsable OrElse Not IsSimpleType(engineProperty.PropertyType) Then Continue For
                Dim child As Xml.XmlElement = Element(engineProperty.Name)
                ' A property whose same-named child holds elements is a nested structure, not a
                ' text value, so the grid does not offer it.
                If child IsNot Nothing AndAlso child.SelectSingleNode("*") IsNot Nothing Then Continue For
                ' The value a new engine object reports becomes the default shown while the
                ' element has no child of that name.
                list.Add(New ValueProperty(Element, engineProperty.Name, engineProperty, engineProperty.GetValue(item)))
            Next
        End If
        ' Remaining text-only children become string properties. For
        ' <ReportParagraph><Name>P1</Name><Foo>x</Foo></ReportParagraph>, Foo appears beside the
        ' engine's properties.
        For Each child As Xml.XmlElement In Element.ChildNodes.OfType(Of Xml.XmlElement)()
            ' The name check keeps an engine property and a child of the same name from appearing
            ' twice.
            If child.SelectSingleNode("*") Is Nothing AndAlso Not list.Exists(Function(p) p.Name = child.Name) Then list.Add(New ValueProperty(Element, child.Name, Nothing, Nothing))
        Next
        Return New PropertyDescriptorCollection(list.ToArray())
    End Function

    ''' <summary>
    ''' A new object of the engine's class that the element names (by its element name or
    ''' xsi:type, as the engine's LoadReport reads it), or Nothing where the engine has none.
    ''' </summary>
    Private Function EngineItem() As Object
        ' An xsi:type attribute names the class first; without it, the element's local name is
        ' used.
        Dim typeName As String = Element.GetAttribute("type", "http://www.w3.org/2001/XMLSchema-instance")
        If String.IsNullOrEmpty(typeName) Then typeName = Element.LocalName
        ' The class is looked up by name in the engine's own namespace, in the assembly that
        ' defines ReportBase.
        Dim itemType As Type = GetType(ReportBase).Assembly.GetType("MIROVAN.DataReportEngine." & typeName)
        ' Abstract classes, classes with no public parameterless constructor and unknown names
        ' give no engine object; the element's text children still appear.
        If itemType Is Nothing OrElse itemType.IsAbstract OrElse itemType.GetConstructor(Type.EmptyTypes) Is Nothing Then Return Nothing
        ' A constructor that throws also gives Nothing, so the grid falls back to the element's
        ' own values.
        Try
            Return Activator.CreateInstance(itemType)
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' The kinds of value the engine reads from a child element's text.
    ''' </summary>
    Private Shared Function IsSimpleType(ByVal type As Type) As Boolean
        ' Primitive types include Boolean, the integer types, Single, Double and Char.
        Return type Is GetType(String) OrElse type.IsPrimitive OrElse type.IsEnum OrElse type Is GetType(Decimal) OrElse type Is GetType(DateTime)
    End Function

    ''' <summary>
    ''' Attribute filters are ignored; the grid always gets the full list.
    ''' </summary>
    Public Overrides Function GetProperties(ByVal attributes() As Attribute) As PropertyDescriptorCollection
        Return GetProperties()
    End Function

    ''' <summary>
    ''' The wrapper owns every property, so GetValue and SetValue receive it as the component.
    ''' </summary>
    Public Overrides Function GetPropertyOwner(ByVal pd As PropertyDescriptor) As Object
        Return Me
    End Function

    ''' <summary>
    ''' The grid shows the element's name as the selected object's class.
    ''' </summary>
    Public Overrides Function GetClassName() As String
        Return Element.Name
    End Function

    ''' <summary>
    ''' One value of the item, kept as the text of the child element of its name; typed and
    ''' described as the engine's property of that name where there is one.
    ''' </summary>
    Private Class ValueProperty
        Inherits PropertyDescriptor

        ''' <summary>
        ''' The item element whose children hold the values.
        ''' </summary>
        Private ReadOnly m_element As Xml.XmlElement
        ''' <summary>
        ''' The engine's property of the same name, or Nothing for a value the engine class does not
        ''' declare.
        ''' </summary>
        Private ReadOnly m_engineProperty As PropertyDescriptor
        ''' <summary>
        ''' The value shown while the element has no child of this name.
        ''' </summary>
        Private ReadOnly m_default As Object

        Public Sub New(ByVal element As Xml.XmlElement, ByVal name As String, ByVal engineProperty As PropertyDescriptor, ByVal defaultValue As Object)
            ' The base constructor needs the attributes before the fields exist, hence the shared
            ' helper.
            MyBase.New(name, ValueAttributes(element, engineProperty))
            m_element = element
            m_engineProperty = engineProperty
            m_default = defaultValue
        End Sub

        Private Shared Function ValueAttributes(ByVal element As Xml.XmlElement, ByVal engineProperty As PropertyDescriptor) As Attribute()
            ' Values the engine does not declare are grouped under a category named after the
            ' element.
            If engineProperty Is Nothing Then Return New Attribute() {New CategoryAttribute(element.Name)}
            Return New Attribute() {New CategoryAttribute(engineProperty.Category), New DescriptionAttribute(engineProperty.Description), New DisplayNameAttribute(engineProperty.DisplayName)}
        End Function

        Public Overrides ReadOnly Property ComponentType As Type
            Get
                Return GetType(ReportItemProperties)
            End Get
        End Property

        Public Overrides ReadOnly Property IsReadOnly As Boolean
            Get
                Return False
            End Get
        End Property

        Public Overrides ReadOnly Property PropertyType As Type
            Get
                ' Values the engine does not declare are edited as plain text.
                Return If(m_engineProperty Is Nothing, GetType(String), m_engineProperty.PropertyType)
            End Get
        End Property

        ''' <summary>
        ''' Looked up on every access, so a child created by SetValue is found at once.
        ''' </summary>
        Private ReadOnly Property Value As Xml.XmlElement
            Get
                Return m_element(Name)
            End Get
        End Property

        Public Overrides Function CanResetValue(ByVal component As Object) As Boolean
            Return False
        End Function

        Public Overrides Sub ResetValue(ByVal component As Object)
        End Sub

        Public Overrides Function ShouldSerializeValue(ByVal component As Object) As Boolean
            ' The grid shows a value in bold only when the element actually holds a child for it.
            Return Value IsNot Nothing
        End Function

        Public Overrides Function GetValue(ByVal component As Object) As Object
            ' With no child of this name, the engine's default is shown.
            If Value Is Nothing Then Return m_default
            If PropertyType Is GetType(String) Then Return Value.InnerText
            Try
                ' The type's converter reads the text in the invariant culture, so "1.5" parses
                ' the same whatever the user's culture. Text it cannot convert shows the default
                ' instead.
                Return Converter.ConvertFromInvariantString(Value.InnerText)
            Catch ex As Exception
                Return m_default
            End Try
        End Function

        Public Overrides Sub SetValue(ByVal component As Object, ByVal value As Object)
            Dim child As Xml.XmlElement = Me.Value
            ' The child element is created the first time the value is set.
            If child Is Nothing Then child = CType(m_element.AppendChild(m_element.OwnerDocument.CreateElement(Name)), Xml.XmlElement)
            ' Non-string values are written with the invariant converter, and Nothing as an empty
            ' string, so GetValue can read them back.
            child.InnerText = If(value Is Nothing, "", If(TypeOf value Is String, CStr(value), Converter.ConvertToInvariantString(value)))
            ' Raises ValueChanged for any handlers attached to this property.
            OnValueChanged(component, EventArgs.Empty)
        End Sub
    End Class

End Class

#Region " RDLCItemCopy "

''' <summary>
''' Marked Serializable so the runtime's binary serialization accepts it; that succeeds only when
''' the items it carries can be serialized too.
''' </summary>
<Serializable()> _
Public Class ReportItemCopy
#Region " Properties "

    Public Property ReportItems As ReportItems

    Public Property FormHandle As Long

#End Region ' Properties

End Class

#End Region ' RDLCItemCopy


End Namespace
