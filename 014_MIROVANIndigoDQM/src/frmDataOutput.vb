' Edits one DataOutput object in a modal Windows Forms dialog. It covers the output's name and
' descriptive text, and for each result kind (XML with XSD, JSON, CSV, XLSX, HTML report with PDF,
' RSS feed) whether to save it, whether to a directory or a single file, and where. It also holds
' the data migration destination settings. On Load, LoadData copies the DataOutput property into
' the controls, and OK runs ValidateDataOutput and then SaveData, which writes the controls back
' into that same object. LoadSaveOption, SaveOption and BrowseLocation are shared by every result
' kind and translate between the SaveResultOptions value and the pair of radio buttons. The caller
' assigns DataOutput before showing the form and reads it back after the dialog returns OK.
Imports System
Imports System.Xml.Xsl
Imports System.Xml.XPath
Imports System.ServiceModel
Imports Microsoft.Win32
Imports System.Security.Cryptography
Imports System.Drawing.Drawing2D
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.Button
Imports System.Net.Mail
Imports MIROVAN.DataConnect.Core
Imports MIROVAN.DataAssetEngine
Imports MIROVAN.ContentConvertor
Imports MIROVAN.DataURIHelper
Imports MIROVAN.DataReportEngine
Imports MIROVAN.XmlEditor
Imports ICSharpCode.XmlEditor
Imports ICSharpCode.TextEditor
Imports MIROVAN.UtilityLibrary
Imports MIROVAN.DataEnginePro.Core
Imports MIROVAN.RSSFeedEngine
Public Class frmDataOutput
    ''' <summary>
    ''' True only while LoadData is copying DataOutput into the controls; it is set at the start of
    ''' that copy and cleared at its end.
    ''' </summary>
    Private mbIsLoading As Boolean
    ''' <summary>
    ''' True only while SaveData is copying the controls into DataOutput; it is set before the first
    ''' field and cleared after HasSaved is set.
    ''' </summary>
    Private mbIsSaving As Boolean
    Private miDataDestinationID As Integer

    Public Property ParentGUID() As String

    ''' <summary>
    ''' Starts True and is set True again whenever a folder node is clicked in BrowseForFolder.
    ''' </summary>
    Private mbIsChanged As Boolean = True
    Public Property FolderChanged() As Boolean
        Get
            Return True
        End Get
        Set(ByVal bIsChanged As Boolean)

        End Set
    End Property
    Public Property DataOutputID() As Integer

    Public Property DataOutputGUID() As String

    ''' <summary>
    ''' The object being edited. LoadData only reads it, and SaveData assigns its fields in place,
    ''' creating a new instance only when this is Nothing, so a caller that passed an object in gets
    ''' its changes through that same reference.
    ''' </summary>
    Public Property DataOutput() As DataOutput

    Public Property DefaultDataOutput() As DataOutput

    Public Property OriginalData() As DataOutput

    Public Property DataDestinationType() As DataSourceTypes

    Public Property IsCopy() As Boolean

    Public Property HasLoaded() As Boolean

    ''' <summary>
    ''' Set True only by SaveData, so after the dialog closes it tells the caller whether the
    ''' controls were copied back into DataOutput.
    ''' </summary>
    Public Property HasSaved() As Boolean

    Public Property IsDirty() As Boolean

    Public Property IsNew() As Boolean
    ''' <summary>
    ''' The wait cursor stays on from Load until the Shown handler below resets it to the arrow, so
    ''' it covers the control filling done by LoadData.
    ''' </summary>
    Private Sub Addins_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        MyBase.Cursor = System.Windows.Forms.Cursors.WaitCursor
        LoadData()
    End Sub
    Private Sub Addins_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        MyBase.Cursor = System.Windows.Forms.Cursors.Arrow
    End Sub
    ''' <summary>
    ''' Validation runs first: if it fails, the handler returns without setting DialogResult, so a
    ''' modal dialog stays open for the user to correct the name. Only after SaveData succeeds does
    ''' DialogResult become OK, which closes the modal form.
    ''' </summary>
    Private Sub cmdOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        WriteDebug("frmDataOutput.cmdOK_Click")
        If Not ValidateDataOutput() Then Return
        SaveData()
        Me.DialogResult = DialogResult.OK
    End Sub
    ''' <summary>
    ''' SaveData is not called here, so any edits in the controls are discarded and DataOutput keeps
    ''' the values it had when the dialog opened.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        WriteDebug("frmDataOutput.cmdCancel_Click")
        Me.DialogResult = DialogResult.Cancel
    End Sub

    Private Sub Addins_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        WriteDebug("frmDataOutput.Form_Closed")
    End Sub

    ''' <summary>
    ''' The form is hidden, but e.Cancel is not set, so the close still goes ahead afterwards.
    ''' </summary>
    Private Sub Addins_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        WriteDebug("frmDataOutput.Form_Closing")
        'Close the form
        Me.Hide()
    End Sub
    Private Sub Form_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        WriteDebug("frmDataOutput.Form_Resize")
    End Sub

    Private Sub btnAddFolder_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAddFolder.Click
        WriteDebug("frmDataOutput.btnAddFolder_Click")
    End Sub

    ''' <summary>
    ''' Raised by FolderSelect1.NodeClick. The node passed in e is not read; the path comes from
    ''' SelectedNode, so the label shows whatever node the list reports as selected when the event
    ''' fires.
    ''' </summary>
    Private Sub BrowseForFolder(ByVal e As TreeNode) Handles FolderSelect1.NodeClick
        WriteDebug("frmDataOutput.BrowseForFolder")
        Me.lblLocation.Text = Me.FolderSelect1.GetFolderPath(Me.FolderSelect1.SelectedNode)
        ' Records that a folder was picked; the flag is only ever set True in the shown code.
        mbIsChanged = True
    End Sub
    Private Sub ResultTextMenu_Opening(ByVal sender As Object, ByVal e As System.EventArgs)
        WriteDebug("frmDataOutput.ResultTextMenu_Opening")
    End Sub
    Private Sub mnuText_Save(ByVal sender As Object, ByVal e As System.EventArgs)
        WriteDebug("frmDataOutput.mnuText_Save")
    End Sub

    Private Sub mnuText_Print(ByVal sender As Object, ByVal e As System.EventArgs)
        WriteDebug("frmDataOutput.mnuText_Print")
    End Sub
    Private Sub mnuText_Preview(ByVal sender As Object, ByVal e As System.EventArgs)
        WriteDebug("frmDataOutput.mnuText_Preview")
    End Sub

    Private Sub mnuText_Copy(ByVal sender As Object, ByVal e As System.EventArgs)
        WriteDebug("frmDataOutput.mnuText_Copy")
    End Sub

    Private Sub mnuText_SelectAll(ByVal sender As Object, ByVal e As System.EventArgs)
        WriteDebug("frmDataOutput.mnuText_SelectAll")
    End Sub
    Private Sub mnuText_OpenXMLEditor(ByVal sender As Object, ByVal e As System.EventArgs)
        WriteDebug("frmDataOutput.mnuText_OpenXMLEditor")

    End Sub
    Private Sub mnuText_OpenXQueryEditor(ByVal sender As Object, ByVal e As System.EventArgs)
        WriteDebug("frmDataOutput.mnuText_OpenXQueryEditor")

    End Sub
    Private Sub PopulateXMLXQueryMenu(ByVal e As ICSharpCode.XmlEditor.XmlEditorControl)
        WriteDebug("frmDataOutput.PopulateXMLXQueryMenu")

    End Sub

    Public Function CheckChanged() As Boolean
        WriteDebug("frmDataOutput.CheckChanged")
        Return (True)
    End Function

    Private Sub SetDefaultOutputSettings()
        WriteDebug("SetDefaultOutputSettings")

    End Sub
    Private Sub SetDefaultViews()
        WriteDebug("SetDefaultViews")

    End Sub
    Private Sub SetDefaultToolBar()
        WriteDebug("SetDefaultToolBar")

    End Sub
    Private Sub SetDefaultMigrateSettings()
        WriteDebug("SetDefaultMigrateSettings")

    End Sub
    ''' <summary>
    ''' When DataOutput is Nothing this returns before touching any control, so the dialog shows
    ''' whatever values the designer set. Otherwise each result kind is loaded as its save checkbox,
    ''' then its directory/file choice and location through LoadSaveOption.
    ''' </summary>
    Public Sub LoadData()
        WriteDebug("frmDataOutput.LoadData")
        If DataOutput Is Nothing Then Return
        mbIsLoading = True
        txtName.Text = DataOutput.OutputName
        txtDescription.Text = DataOutput.Description
        txtReference.Text = DataOutput.Reference
        txtNotes.Text = DataOutput.Notes
        ' The title follows the stored name, not the text box: OutputName "Sales" gives "Data
        ' Output - Sales", while Nothing or "" gives "New Data Output".
        Me.Text = If(String.IsNullOrEmpty(DataOutput.OutputName), "New Data Output", "Data Output - " & DataOutput.OutputName)
        chkSaveResultXML.Checked = DataOutput.SaveResultXML
        chkSaveResultXSD.Checked = DataOutput.SaveResultXSD
        ' The XSD checkbox has no location of its own; it uses the XML result's option and
        ' location loaded here.
        LoadSaveOption(DataOutput.SaveResultXMLOption, DataOutput.SaveResultXMLLocation, optSaveResultXMLDirectory, optSaveResultXMLFile, txtSaveResultXMLLocation)
        chkSaveResultJSon.Checked = DataOutput.SaveResultJSon
        LoadSaveOption(DataOutput.SaveResultJSonOption, DataOutput.SaveResultJSonLocation, optSaveResultJSonDirectory, optSaveResultJSonFile, txtSaveResultJSonLocation)
        chkSaveResultCSV.Checked = DataOutput.SaveResultCSV
        txtResultCSVTableName.Text = DataOutput.SaveResultCSVTableName
        LoadSaveOption(DataOutput.SaveResultCSVOption, DataOutput.SaveResultCSVLocation, optSaveResultCSVDirectory, optSaveResultCSVFile, txtSaveResultCSVLocation)
        chkSaveResultXLSX.Checked = DataOutput.SaveResultXLSX
        LoadSaveOption(DataOutput.SaveResultXLSXOption, DataOutput.SaveResultXLSXLocation, optSaveResultXLSXDirectory, optSaveResultXLSXFile, txtSaveResultXLSXLocation)
        chkSaveHTMLReport.Checked = DataOutput.SaveHTMLReport
        chkSaveHTMLReportToPDF.Checked = DataOutput.SaveHTMLReportToPDF
        ' The PDF checkbox likewise shares the HTML report's directory/file choice and location.
        LoadSaveOption(DataOutput.SaveHTMLReportOption, DataOutput.SaveHTMLReportLocation, optSaveHTMLReportDirectory, optSaveHTMLReportFile, txtSaveHTMLReportLocation)
        chkSaveRSSFeed.Checked = DataOutput.SaveRSSFeed
        chkSaveRSSFeedWithXSLT.Checked = DataOutput.SaveRSSFeedWithXSLT
        LoadSaveOption(DataOutput.SaveRSSFeedOption, DataOutput.SaveRSSFeedLocation, optSaveRSSFeedDirectory, optSaveRSSFeedFile, txtSaveRSSFeedLocation)
        chkDataMigrationEnabled.Checked = DataOutput.DataMigrationEnabled
        txtDataDestinationConnectionString.Text = DataOutput.DataDestinationConnectionString
        ' The stored table name is assigned as Text, so it appears in the combo box even if it is
        ' not among the combo's items.
        cboDestinationTableName.Text = DataOutput.DataDestinationTableName
        chkEnableDataMigrationLog.Checked = DataOutput.EnableDataMigrationLog
        chkEnableDataMigrationWarning.Checked = DataOutput.EnableDataMigrationWarning
        mbIsLoading = False
    End Sub

    ''' <summary>
    ''' One result's save option (file or directory) and location into its controls.
    ''' </summary>
    Private Sub LoadSaveOption(ByVal saveOption As DataQuery.SaveResultOptions, ByVal location As String, ByVal optDirectory As System.Windows.Forms.RadioButton, ByVal optFile As System.Windows.Forms.RadioButton, ByVal txtLocation As System.Windows.Forms.TextBox)
        ' Only Data_Output_Directory checks the directory button. Data_Output_File, or any other
        ' value of the enum, leaves it unchecked and so selects the file button on the next line.
        optDirectory.Checked = saveOption = DataQuery.SaveResultOptions.Data_Output_Directory
        ' Derived from the directory button rather than from saveOption, so exactly one of the two
        ' buttons ends up checked whatever the stored value was.
        optFile.Checked = Not optDirectory.Checked
        txtLocation.Text = location
    End Sub

    ''' <summary>
    ''' The "..." button of a result: a folder (Directory) or a file to save to, into its location box.
    ''' </summary>
    Private Sub BrowseLocation(ByVal optDirectory As System.Windows.Forms.RadioButton, ByVal txtLocation As System.Windows.Forms.TextBox)
        ' The kind of dialog is decided when the button is clicked: a checked directory button
        ' opens a folder picker, otherwise a save-file picker. In both cases the current text
        ' seeds the dialog, and Cancel leaves the location box unchanged.
        If optDirectory.Checked Then
            ' The Using blocks dispose each dialog once it closes, whether or not the user
            ' confirmed.
            Using dialog As New FolderBrowserDialog With {.SelectedPath = txtLocation.Text}
                If dialog.ShowDialog(Me) = DialogResult.OK Then txtLocation.Text = dialog.SelectedPath
            End Using
        Else
            Using dialog As New System.Windows.Forms.SaveFileDialog With {.FileName = txtLocation.Text}
                If dialog.ShowDialog(Me) = DialogResult.OK Then txtLocation.Text = dialog.FileName
            End Using
        End If
    End Sub

    ''' <summary>
    ''' Reverses LoadSaveOption: a checked directory button gives Data_Output_Directory, and
    ''' anything else gives Data_Output_File. For example, a stored Data_Output_Directory loads as
    ''' the directory button and saves back unchanged, while a stored value that is neither of the
    ''' two is saved as Data_Output_File.
    ''' </summary>
    Private Function SaveOption(ByVal optDirectory As System.Windows.Forms.RadioButton) As DataQuery.SaveResultOptions
        Return If(optDirectory.Checked, DataQuery.SaveResultOptions.Data_Output_Directory, DataQuery.SaveResultOptions.Data_Output_File)
    End Function
    Private Sub LoadViewData(Optional ByVal e As DataOutput = Nothing)
        WriteDebug("frmDataOutput.LoadViewData")

    End Sub
    Private Sub LoadMappingData()
        WriteDebug("frmDataOutput.LoadMappingData")

    End Sub
    Private Sub LoadPlanData()
        WriteDebug("frmDataOutput.LoadPlanData")

    End Sub
    Private Sub LoadTaskData()
        WriteDebug("frmDataOutput.LoadTaskData")

    End Sub
    Private Sub LoadCollaborateData()
        WriteDebug("frmDataOutput.LoadCollaborateData")

    End Sub
    Private Sub LoadNotesData()
        WriteDebug("frmDataOutput.LoadNotesData")

    End Sub
    Private Sub LoadMigrateData()
        WriteDebug("frmDataOutput.LoadMigrateData")

    End Sub
    Private Sub LoadMigrateMappingData()
        WriteDebug("frmDataOutput.LoadMigrateMappingData")
    End Sub
    Private Sub LoadDataDestinationList()
        WriteDebug("frmDataOutput.LoadDataDestinationList")
    End Sub
    ''' <summary>
    ''' Every field shown in the dialog is overwritten from its control, including ones the user
    ''' never touched. Because a missing DataOutput is created first, the property is never Nothing
    ''' after this runs.
    ''' </summary>
    Public Sub SaveData()
        WriteDebug("frmDataOutput.SaveData")
        If DataOutput Is Nothing Then DataOutput = New DataOutput
        mbIsSaving = True
        ' Only the name is trimmed, matching the trimmed check in ValidateDataOutput: "  Sales "
        ' is stored as "Sales". Description, reference, notes and the location boxes are stored
        ' exactly as typed.
        DataOutput.OutputName = txtName.Text.Trim
        DataOutput.Description = txtDescription.Text
        DataOutput.Reference = txtReference.Text
        DataOutput.Notes = txtNotes.Text
        DataOutput.SaveResultXML = chkSaveResultXML.Checked
        DataOutput.SaveResultXSD = chkSaveResultXSD.Checked
        ' Each result kind's option is read from its directory button alone, through SaveOption,
        ' so the file button's own state is never consulted.
        DataOutput.SaveResultXMLOption = SaveOption(optSaveResultXMLDirectory)
        DataOutput.SaveResultXMLLocation = txtSaveResultXMLLocation.Text
        DataOutput.SaveResultJSon = chkSaveResultJSon.Checked
        DataOutput.SaveResultJSonOption = SaveOption(optSaveResultJSonDirectory)
        DataOutput.SaveResultJSonLocation = txtSaveResultJSonLocation.Text
        DataOutput.SaveResultCSV = chkSaveResultCSV.Checked
        ' The CSV table name is stored as typed, independent of whether CSV saving is checked.
        DataOutput.SaveResultCSVTableName = txtResultCSVTableName.Text
        DataOutput.SaveResultCSVOption = SaveOption(optSaveResultCSVDirectory)
        DataOutput.SaveResultCSVLocation = txtSaveResultCSVLocation.Text
        DataOutput.SaveResultXLSX = chkSaveResultXLSX.Checked
        DataOutput.SaveResultXLSXOption = SaveOption(optSaveResultXLSXDirectory)
        DataOutput.SaveResultXLSXLocation = txtSaveResultXLSXLocation.Text
        DataOutput.SaveHTMLReport = chkSaveHTMLReport.Checked
        DataOutput.SaveHTMLReportToPDF = chkSaveHTMLReportToPDF.Checked
        DataOutput.SaveHTMLReportOption = SaveOption(optSaveHTMLReportDirectory)
        DataOutput.SaveHTMLReportLocation = txtSaveHTMLReportLocation.Text
        DataOutput.SaveRSSFeed = chkSaveRSSFeed.Checked
        DataOutput.SaveRSSFeedWithXSLT = chkSaveRSSFeedWithXSLT.Checked
        DataOutput.SaveRSSFeedOption = SaveOption(optSaveRSSFeedDirectory)
        DataOutput.SaveRSSFeedLocation = txtSaveRSSFeedLocation.Text
        ' The migration settings are copied whether or not migration is enabled, so a disabled
        ' migration keeps its connection string and table name for later.
        DataOutput.DataMigrationEnabled = chkDataMigrationEnabled.Checked
        DataOutput.DataDestinationConnectionString = txtDataDestinationConnectionString.Text
        ' The combo box's Text is saved, so a table name typed by hand is kept even if it is not
        ' one of the list items.
        DataOutput.DataDestinationTableName = cboDestinationTableName.Text
        DataOutput.EnableDataMigrationLog = chkEnableDataMigrationLog.Checked
        DataOutput.EnableDataMigrationWarning = chkEnableDataMigrationWarning.Checked
        HasSaved = True
        mbIsSaving = False
    End Sub
    Private Sub SaveViewData(Optional ByVal e As DataOutput = Nothing)
        WriteDebug("frmDataOutput.SaveViewData")

    End Sub
    ''' <summary>
    ''' Returns True for any name with at least one non-space character. A name of only spaces trims
    ''' to "" and fails: the warning is shown, focus moves to the name box, and cmdOK_Click returns
    ''' without saving or closing.
    ''' </summary>
    Private Function ValidateDataOutput() As Boolean
        WriteDebug("frmDataOutput.ValidateDataOutput")
        ' An output needs a name.
        If txtName.Text.Trim <> "" Then Return True
        MessageBox.Show(Me, "Enter a name for the data output.", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        txtName.Focus()
        Return False
    End Function
    Private Sub SaveNotesData()
        WriteDebug("frmDataOutput.SaveNotesData")

    End Sub
    Private Sub SavePlanData()
        WriteDebug("frmDataOutput.SavePlanData")

    End Sub
    Private Sub SaveCollaborateData()
        WriteDebug("frmDataOutput.SaveCollaborateData")

    End Sub
    Private Sub SaveMigrateData()
        WriteDebug("frmDataOutput.SaveMigrateData")

    End Sub
    ''' <summary>
    ''' Each browse button passes its own result's directory button and location box to
    ''' BrowseLocation, so the picker matches that result's current directory/file choice.
    ''' </summary>
    Private Sub btnSaveResultXMLFile_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSaveResultXMLFile.Click
        WriteDebug("frmDataOutput.btnSaveDataResultXMLFile_Click")
        BrowseLocation(optSaveResultXMLDirectory, txtSaveResultXMLLocation)

    End Sub
    Private Sub btnSaveDataResultXSDFile_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        WriteDebug("frmDataOutput.btnSaveDataResultXSDFile_Click")

    End Sub
    Private Sub btnSaveResultXMLURI_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSaveResultXMLURI.Click
        WriteDebug("frmDataOutput.btnSaveDataResultXMLURI_Click")

    End Sub
    Private Sub btnSaveResultJSonFile_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSaveResultJSonFile.Click
        WriteDebug("frmDataOutput.btnSaveDataResultJSonFile_Click")
        ' The JSON result's pair of controls, used the same way as the XML pair above.
        BrowseLocation(optSaveResultJSonDirectory, txtSaveResultJSonLocation)

    End Sub
    Private Sub btnSaveResultJSonURI_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSaveResultJSonURI.Click
        WriteDebug("frmDataOutput.btnSaveDataResultJSonURI_Click")

    End Sub
    Private Sub btnSaveDataResultXLSXFile_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSaveResultXLSXFile.Click
        WriteDebug("frmDataOutput.btnSaveDataResultXLSXFile_Click")
        ' The XLSX result's pair; the choice between folder and file is read at the moment of the
        ' click.
        BrowseLocation(optSaveResultXLSXDirectory, txtSaveResultXLSXLocation)

    End Sub
    Private Sub btnSaveDataResultXLSXURI_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSaveResultXLSXURI.Click

        WriteDebug("frmDataOutput.btnSaveDataResultXLSXURI_Click")

    End Sub
    Private Sub btnSaveHTMLReportLocation_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnHTMLReportLocation.Click
        WriteDebug("frmDataOutput.btnSaveHTMLReportLocation_Click")
        ' The HTML report's pair; a location chosen here also serves the PDF option, which shares
        ' it.
        BrowseLocation(optSaveHTMLReportDirectory, txtSaveHTMLReportLocation)

    End Sub

    Private Sub btnSaveHTMLReportLocationURI_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnHTMLReportLocationURI.Click

        WriteDebug("frmDataOutput.btnSaveHTMLReportLocationURI_Click")
    End Sub

    Private Sub btnSaveRSSFeedLocation_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRSSFeedLocation.Click
        WriteDebug("frmDataOutput.btnSaveRSSFeedLocation_Click")
        ' The RSS feed's pair; the XSLT option shares this location as well.
        BrowseLocation(optSaveRSSFeedDirectory, txtSaveRSSFeedLocation)

    End Sub

    Private Sub btnSaveRSSFeedLocationURI_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRSSFeedLocationURI.Click
        WriteDebug("frmDataOutput.btnSaveRSSFeedLocationURI_Click")

    End Sub

    Private Sub btnSaveResultCSVFile_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSaveResultCSVFile.Click
        WriteDebug("frmDataOutput.btnSaveResultCSVFile_Click")
        ' The CSV result's pair; the CSV table name box is separate and is not affected by
        ' browsing.
        BrowseLocation(optSaveResultCSVDirectory, txtSaveResultCSVLocation)

    End Sub

    Private Sub btnSaveResultCSVURI_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSaveResultCSVURI.Click
        WriteDebug("frmDataOutput.btnSaveResultCSVURI_Click")

    End Sub
    Private Sub btnProperties_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        WriteDebug("frmDataOutput.btnProperties_Click")
    End Sub
    Private Sub chkSaveResultXML_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        WriteDebug("frmDataOutput.chkSaveResultXML_CheckedChanged")
    End Sub
    Private Sub chkSaveResultJSon_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        WriteDebug("frmDataOutput.chkSaveResultJSon_CheckedChanged")
    End Sub
    Private Sub chkSaveResultXLSX_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        WriteDebug("frmDataOutput.chkSaveResultXLSX_CheckedChanged")
    End Sub
    Private Sub chkSaveResultCSV_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        WriteDebug("frmDataOutput.chkSaveResultCSV_CheckedChanged")
    End Sub
    Private Sub chkSaveHTMLReport_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        WriteDebug("frmDataOutput.chkSaveHTMLReport_CheckedChanged")
    End Sub
    Private Sub chkSaveRSSFeed_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        WriteDebug("frmDataOutput.chkSaveRSSFeed_CheckedChanged")
    End Sub
    Private Sub btnSaveNotes_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNotes.Click
        WriteDebug("frmDataOutput.btnSaveNotes_click")

    End Sub
    Private Sub txtName_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        WriteDebug("frmDataOutput.txtName_TextChanged")
    End Sub
    Private Sub btnLoadSchema_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnLoadSchema.Click
        WriteDebug("frmDataOutput.btnLoadSchema_click")

    End Sub
    Private Sub chkDataMigrationEnabled_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        WriteDebug("frmDataOutput.chkDataMigrationEnabled_CheckedChanged")
    End Sub
    Private Sub optDataDestinationShared_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        WriteDebug("frmDataOutput.optDataDestinationShared_CheckedChanged")
    End Sub
    Private Sub optDataDestinationPrivate_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        WriteDebug("frmDataOutput.optDataDestinationPrivate_CheckedChanged")
    End Sub
    Public Sub LoadSchema()
        WriteDebug("frmDataOutput.LoadSchema")

    End Sub

    Private Sub DestinationTable_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        WriteDebug("frmDataOutput.DestinationTable_SelectedIndexChanged")
    End Sub
    Private Sub btnAddSource_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAddDataDestination.Click
        WriteDebug("frmDataOutput.btnAddSource_click")

    End Sub
    Private Sub btnEditSource_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnMigrateEditDestination.Click
        WriteDebug("frmDataOutput.btnEditSource_click")

    End Sub
    Private Sub btnSourceConnection_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDataDestinationConnection.Click
        WriteDebug("frmDataOutput.btnSourceConnection_click")

    End Sub
    Private Function TestDestinationConnection() As Boolean
        WriteDebug("frmDataOutput.TestSourceConnection")
        Return True
    End Function
    Private Sub btnTestConnection_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnTestConnection.Click
        WriteDebug("frmDataOutput.btnTestConnection_click")

    End Sub
    Private Function ValidateDataMigration() As Boolean
        WriteDebug("frmDataOutput.ValidateDataMigration")
        Return True
    End Function

    Private Sub HelpMappingButton_Click(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub
    Private Sub lblMappingHelp_LinkClicked(ByVal sender As Object, ByVal e As System.EventArgs)
        WriteDebug("frmDataOutput.lblMappingHelp_LinkClicked")
    End Sub
    Private Sub lblPlanDetailsHelp_LinkClicked(ByVal sender As Object, ByVal e As System.EventArgs)
        WriteDebug("frmDataOutput.lblPlanDetailsHelp_LinkClicked")
    End Sub
    Private Sub txtDestinationTable_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        WriteDebug("frmDataOutput.txtDestinationTable_KeyPress")
    End Sub
    Private Sub cboDataDestination_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboDataDestination.SelectedIndexChanged
        WriteDebug("frmDataOutput.cboDataDestination_SelectedIndexChanged")
    End Sub

    ''' <summary>
    ''' Writes the trace line of a step of the dialog (the member that ran) to the debug output.
    ''' </summary>
    Private Shared Sub WriteDebug(ByVal message As String)
        ' Debug.WriteLine is marked conditional on the DEBUG constant, so these trace lines appear
        ' only in builds that define it. Each line is written with "frmDataOutput" as its
        ' category.
        Debug.WriteLine(message, "frmDataOutput")
    End Sub

End Class
