Partial Public Class EncrypterForm
    Implements MIROVAN.UtilityLibrary.IMRUClient

    Private _mruman As MIROVAN.UtilityLibrary.MRUFileManager
    Private _strCurrentDirectory As String

    Private prdoc As Drawing.Printing.PrintDocument
    Private pssetting As Drawing.Printing.PrinterSettings

    Private _blnEnableAutoSave As Boolean
    Private _blnPrintAutoLoadContents As Boolean
    Private _blnisDirty As Boolean
    Private _strLastfile As String
    Private _blnFlag1 As Boolean
    Private _blnFlag2 As Boolean

    Private _strTDSFolder As String
    Private _strIsdsSearch As String
    Private _strPolFolder As String
    Private _strPolSearch As String
    Private _blnFlag3 As Boolean

    Private _strGridSortColumn As String
    Private _strGridSortDirOrder As String

    Private _strPolasMasterKey As String
    Private _strTDSMasterKey As String

    Public _wfes As System.Windows.Forms.Design.IWindowsFormsEditorService


    ''' <summary>
    ''' This is the dataencryption component. It is visible on
    ''' the main form. It performs the main encryption/decrption work.
    ''' </summary>
    Public WithEvents DataEncryption As MIROVAN.UtilityLibrary.DataEncryption

    Public Property EncryptionError As Boolean          ' True if last encryption error occurred

    ''' <summary>
    ''' The raw data contained in the tab DataPlain.
    ''' Handled in plain text.
    ''' </summary>
    Public Property DataRaw As String                   ' The plain text raw data

    ''' <summary>
    ''' The encrypted data contained in the tab DataEncrypted.
    ''' </summary>
    Public Property DataEncrypted As String             ' The data encrypted

    ''' <summary>
    ''' Starts as an empty string rather than Nothing, so it can be shown or concatenated before any
    ''' status is set.
    ''' </summary>
    Public Property StatusMessage As String = ""
    ''' <summary>
    ''' Same empty-string start as StatusMessage, so the details can be read safely before anything
    ''' is recorded.
    ''' </summary>
    Public Property StatusDetails As String = ""

#Region "Form Open + Initialize"

    ''' <summary>
    ''' InitializeComponent must run first so the designer controls exist before anything here uses
    ''' them. DataEncryption is declared WithEvents, so assigning it attaches any Handles
    ''' DataEncryption handlers, and none of them fire before this assignment.
    ''' </summary>
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

        ' Do we show the OK and Cancel buttons on the dialog?
        ShowOKCancel = True

        ' Creaate the data encryption object
        DataEncryption = New MIROVAN.UtilityLibrary.DataEncryption

    End Sub

    ''' <summary>
    ''' By default show the OK and Cancel buttons. This flag is used
    ''' when the form needs to be called as a modal form and user input is
    ''' expected. This is to support a <i class="MacroNames">MsgBoxEx</i>
    ''' like model.
    ''' </summary>
    ''' <remarks>
    ''' By default show the OK and Cancel buttons. This flag is used
    ''' when the form needs to be called as a modal form and user input is
    ''' expected. This is to support a <i class="MacroNames">MsgBoxEx</i>
    ''' like model.
    ''' </remarks>
    Public Property ShowOKCancel() As Boolean = True

    ''' <summary>
    ''' By default show the Cancel button. This flag is used
    ''' when the form needs to be called as a modal form and user input is
    ''' expected. This is to support a <i class="MacroNames">MsgBoxEx</i>
    ''' like model.
    ''' </summary>
    Public Property ShowCancel() As Boolean = True

    ''' <summary>
    ''' If true then disable the Open button. Used by
    ''' <i class="MacroNames">GetDecryptedData</i>
    ''' in the datapassword class.
    ''' </summary>
    Public Property DisableOpen() As Boolean

    ''' <summary>
    ''' If true then open data file specified by the file name in the
    ''' FileName property and load the encrypted data into the DataEncrypted property.
    ''' This would generally be set to True in a nested call from the datapassword form.
    ''' </summary>
    Public Property IsReadOnly() As Boolean

    ''' <summary>
    ''' The contents of the plain text data file - this may change
    ''' while the file is open. Delegates to <i class="FieldNames">DataRaw</i>.
    ''' Note this is a bit cheeky - it can be used to read the contents
    ''' but does not affect (or interfere with) it when writing
    ''' the file.
    ''' </summary>
    Public Property DataContent As String
        Get
            ' No separate copy is kept. DataContent and DataRaw are one value, so a read here
            ' always returns the current DataRaw.
            Return DataRaw
        End Get
        Set(ByVal value As String)
            ' Writing DataContent replaces DataRaw itself, so every reader of DataRaw sees the new
            ' text.
            DataRaw = value
        End Set
    End Property

    ''' <summary>
    ''' The name of the current data file
    ''' </summary>
    Public ReadOnly Property FileName As String

    ''' <summary>
    ''' A text handed in through DataContent (DataRaw) before the form opens is shown on the Data
    ''' Content tab, where Encrypt reads it.
    ''' </summary>
    Private Sub EncrypterForm_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        If DataRaw IsNot Nothing Then txtDataContent.Text = DataRaw
    End Sub

#End Region

#Region "File Open + Save - MRU File"

    ''' <summary>
    ''' The MIROVAN.UtilityLibrary.IMRUClient interface requires this method: the file's text is
    ''' the Data Content to encrypt.
    ''' </summary>
    Public Sub OpenMRUFile(ByVal fileName As String) Implements MIROVAN.UtilityLibrary.IMRUClient.OpenMRUFile
        txtDataContent.Text = IO.File.ReadAllText(fileName)
        tabDataView.SelectedTab = tabDataPlain
    End Sub

    ''' <summary>
    ''' The recent files, kept under the user's registry key (Encrypter) for the next start.
    ''' </summary>
    Private Function RecentFilesManager() As MIROVAN.UtilityLibrary.MRUFileManager
        If _mruman Is Nothing Then
            _mruman = New MIROVAN.UtilityLibrary.MRUFileManager()
            _mruman.Initialize("Software\MIROVAN\DataEncryptTool\Encrypter\MRU")
            _mruman.OwnerForm = Me
            _mruman.LoadFromRegistry()
        End If
        Return _mruman
    End Function

    Private Sub FileOpen_Click(ByVal sender As Object, ByVal e As EventArgs) Handles OpenToolStripButton.Click, mnuFileOpen.Click
        Using dialog As New OpenFileDialog()
            If dialog.ShowDialog(Me) <> DialogResult.OK Then Return
            RecentFilesManager().Add(dialog.FileName)
            OpenMRUFile(dialog.FileName)
        End Using
    End Sub

    ''' <summary>
    ''' The recent files list; the file picked there opens through OpenMRUFile.
    ''' </summary>
    Private Sub FileRecent_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuFileRecent.Click
        Dim recent As New MIROVAN.UtilityLibrary.RecentFilesForm
        recent.MRUFile = RecentFilesManager()
        recent.Show(Me)
    End Sub

#End Region

#Region "File New Open Save Close Exit"

    ''' <summary>
    ''' The text box of the tab shown, which the Edit, Save, Print and Send items act on.
    ''' </summary>
    Private ReadOnly Property ShownText As EnhControls.RichTextEditor
        Get
            Return If(tabDataView.SelectedTab Is tabDataEncrypted, txtDataEncrypted, txtDataContent)
        End Get
    End Property

    Private Sub FileSave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuFileSave.Click, mnuFileSaveAs.Click, SaveToolStripButton.Click, TextSaveToolStripMenuItem.Click, SaveTextViewToolStripMenuItem.Click
        ShownTextReport().SaveText()
    End Sub

    ''' <summary>
    ''' Encrypts the Data Content text and saves the cipher text, which the Data Encrypted tab then shows.
    ''' </summary>
    Private Sub EncryptAndSave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuFileEncryptAndSave.Click, btnEncryptAndSave.Click
        btnEncrypt_Click(sender, e)
        If Not EncryptionError Then FileSave_Click(sender, e)
    End Sub

    Private Sub FileClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuFileClose.Click, mnuFileExit.Click, ExitToolStripButton.Click, btnCancel.Click
        Close()
    End Sub

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOK.Click
        DialogResult = DialogResult.OK
        Close()
    End Sub

#End Region

#Region "Edit"

    Private Sub EditCut_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuEditCut.Click, CutToolStripButton.Click, TextCutContextMenuItem.Click
        ShownText.Cut()
    End Sub

    Private Sub EditCopy_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuEditCopy.Click, CopyToolStripButton.Click, TextCopyContextMenuItem.Click, CopyTextViewToolStripMenuItem.Click
        ShownText.Copy()
    End Sub

    Private Sub EditPaste_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuEditPaste.Click, PasteToolStripButton.Click, TextPasteContextMenuItem.Click
        ShownText.Paste()
    End Sub

    Private Sub EditUndo_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuEditUndo.Click, UndoToolStripButton.Click, TextUndoContextMenuItem.Click
        ShownText.Undo()
    End Sub

    Private Sub EditRedo_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuEditRedo.Click, RedoToolStripButton.Click, TextRedoContextMenuItem.Click
        ShownText.Redo()
    End Sub

    Private Sub EditSelectAll_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuEditSelectAll.Click, TextSelectContextMenuItem.Click, SelectAllTextViewToolStripMenuItem.Click
        ShownText.SelectAll()
    End Sub

#End Region

#Region "Data Encrypt and Decrypt"

    ''' <summary>
    ''' Encrypts the text of the Data Content tab with the DataEncryption component and shows the
    ''' cipher text on the Data Encrypted tab. A failure is kept in EncryptionError and the status.
    ''' </summary>
    Private Sub btnEncrypt_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnEncrypt.Click, DataEncryptToolStripMenu.Click
        DataRaw = txtDataContent.Text
        Try
            DataEncrypted = MIROVAN.UtilityLibrary.DataEncryption.EncryptData(DataRaw, MIROVAN.UtilityLibrary.DataEncryption.DataEncryptionPassword)
            EncryptionError = False
            StatusMessage = "Data encrypted"
            txtDataEncrypted.Text = DataEncrypted
            tabDataView.SelectedTab = tabDataEncrypted
        Catch ex As Exception
            EncryptionError = True
            StatusMessage = "Data not encrypted"
            StatusDetails = ex.Message
        End Try
        StateStatusLabel.Text = StatusMessage
    End Sub

#End Region

#Region "Encrypt and Decrypt files"

    Private Sub EncryptFile_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuEncryptFile.Click, EncryptFileToolStripButton.Click, mnuSecurityFileEncryptionTool.Click
        MIROVAN.UtilityLibrary.UI.ShowFileEncrypt(Me)
    End Sub

    Private Sub DecryptFile_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuFileOpenEncrypted.Click, btnDecrypt.Click
        MIROVAN.UtilityLibrary.UI.ShowFileDecrypt(Me)
    End Sub

    ''' <summary>
    ''' The decryption tool, given this window's cipher text.
    ''' </summary>
    Private Sub DecryptData_Click(ByVal sender As Object, ByVal e As EventArgs) Handles DecryptDataToolStripMenuItem.Click
        Dim decrypter As New DecrypterForm
        decrypter.DataRaw = txtDataEncrypted.Text
        decrypter.Show(Me)
    End Sub

    Private Sub HelpHardwareID_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuHelpHardwareID.Click
        MIROVAN.DataAssetDesigner.ISetup.ShowHardwareID()
    End Sub

#End Region

#Region "Send data as email"

    ''' <summary>
    ''' The shown tab's text in a new e-mail message named after the tab.
    ''' </summary>
    Private Sub DataSend_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuDataSend.Click, btnEMail.Click
        MIROVAN.UtilityLibrary.Email.Send(Subject:=tabDataView.SelectedTab.Text, MessageBody:=ShownText.Text)
    End Sub

#End Region

#Region "Datagrid selector"

#End Region

#Region "Database Transaction Support"


#End Region

#Region "Database Initialization"

#End Region

#Region "My Events Declarations"


#End Region

#Region "Print and print preview"

    ''' <summary>
    ''' One report keeps the page setup for the prints that follow.
    ''' </summary>
    Private ReadOnly textPrinter As New MIROVAN.EnhControls.TextReport

    ''' <summary>
    ''' The report (015 TextReport) that saves, sets up, prints and previews the shown tab's text.
    ''' </summary>
    Private Function ShownTextReport() As MIROVAN.EnhControls.TextReport
        textPrinter.Text = ShownText.Text
        Return textPrinter
    End Function

    Private Sub FilePageSetup_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuFilePageSetup.Click
        ShownTextReport().PageSetup()
    End Sub

    Private Sub FilePrint_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuFilePrint.Click, PrintToolStripButton.Click, TextPrintToolStripMenuItem.Click, PrintTextViewToolStripMenuItem.Click
        ShownTextReport().Print()
    End Sub

    Private Sub FilePrintPreview_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuFilePrintPreview.Click, btnPrintPreview.Click, TextPreviewToolStripMenuItem.Click, PrintPreviewToolStripMenuItem.Click
        ShownTextReport().PrintPreview()
    End Sub

#End Region


#Region "Delete Selected Item"

    Private Sub EditDelete_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuEditDelete.Click, DeleteToolStripButton.Click, TextDeleteContextMenuItem.Click
        ' Delete, this item's key, deletes the next character where nothing is selected.
        If ShownText.SelectionLength = 0 Then ShownText.SelectionLength = 1
        ShownText.SelectedText = ""
    End Sub

#End Region

#Region "MDI File Open and Close From Main MDI Form"


#End Region


#Region "Background Worker"

#End Region

#Region "UI Form Layout"

#End Region

End Class
