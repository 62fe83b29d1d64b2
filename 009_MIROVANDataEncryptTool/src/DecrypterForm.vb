#Region "Imports Statements"
Imports System.Security.Cryptography
Imports System.IO
Imports System.Drawing.Printing


Imports Microsoft.Win32

Imports MIROVAN.UtilityLibrary

#End Region

Partial Public Class DecrypterForm
    Inherits System.Windows.Forms.Form
    Implements IMRUClient


#Region "Data Members"

    Private recentFiles As MRUFileManager

    ''' <summary>
    ''' Being WithEvents, any Handles clauses on this field follow a newly assigned instance.
    ''' </summary>
    Public WithEvents DataEncryption As DataEncryption

    Private m_dataRaw As String
    Private m_fileName As String
    Private m_printDocument As PrintDocument
    Private m_printerSettings As PrinterSettings
    Private m_state As Boolean
    Private m_text1 As String
    Private m_text2 As String
    Private m_text3 As String

    Public _wfes As System.Windows.Forms.Design.IWindowsFormsEditorService
#End Region

#Region "Form Class Declarations"

    ' Use this property to determine if there are encryption errors
    Public Property EncryptionError() As Boolean = True
    Public Property DataRaw() As String
    Public Property DataDecrypted() As String
    Public Property StatusMessage() As String
    Public Property StatusDetails() As String

#End Region

#Region "Form Constructor"

    ''' <summary>
    ''' The 800 by 600 size is set after InitializeComponent so it overrides the designer's size;
    ''' set earlier, the designer size would win.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.Size = New Size(800, 600)

        ' Create the data encryption object
        DataEncryption = New DataEncryption

    End Sub

    ''' <summary>
    ''' An encrypted text handed in through DataRaw (or read by OpenMRUFile) before the form opens
    ''' is shown on the Data Encrypted tab, where Decrypt reads it.
    ''' </summary>
    Private Sub DecrypterForm_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        If DataRaw IsNot Nothing Then txtDataEncrypted.Text = DataRaw
    End Sub

#End Region

#Region "LoadData Interfaces"

    ''' <summary>
    ''' Defaults to True; callers opt out by setting False, as with IsReadOnly and DisableOpen.
    ''' </summary>
    Public Property ShowOKCancel() As Boolean = True

    Public Property ShowCancel() As Boolean = True


    ''' <summary>
    ''' Determines if the Open File Button or Menu should be disabled
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property DisableOpen() As Boolean = True

    Public Property IsReadOnly() As Boolean = True

    Public Property DataContent() As String


    ''' <summary>
    ''' Gets the file name
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property FileName As String
        Get
            ' Returns Nothing while no file name has been stored.
            Return m_fileName
        End Get
    End Property

#End Region

#Region "MRU File"

    ''' <summary>
    ''' Opening a recently used file loads its encrypted contents onto the Data Encrypted tab.
    ''' </summary>
    Public Sub OpenMRUFile(ByVal fileName As String) Implements IMRUClient.OpenMRUFile
        m_fileName = fileName
        DataRaw = File.ReadAllText(fileName)
        txtDataEncrypted.Text = DataRaw
        tabDataView.SelectedTab = tabDataEncrypted
    End Sub

    ''' <summary>
    ''' The recent files, kept under the user's registry key (Decrypter) for the next start.
    ''' </summary>
    Private Function RecentFilesManager() As MRUFileManager
        If recentFiles Is Nothing Then
            recentFiles = New MRUFileManager()
            recentFiles.Initialize("Software\MIROVAN\DataEncryptTool\Decrypter\MRU")
            recentFiles.OwnerForm = Me
            recentFiles.LoadFromRegistry()
        End If
        Return recentFiles
    End Function

    Private Sub FileOpen_Click(ByVal sender As Object, ByVal e As EventArgs) Handles OpenToolStripButton.Click, mnuFileOpen.Click
        Using dialog As New System.Windows.Forms.OpenFileDialog()
            If dialog.ShowDialog(Me) <> DialogResult.OK Then Return
            RecentFilesManager().Add(dialog.FileName)
            OpenMRUFile(dialog.FileName)
        End Using
    End Sub

    ''' <summary>
    ''' The recent files list; the file picked there opens through OpenMRUFile.
    ''' </summary>
    Private Sub FileRecent_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuFileRecent.Click
        Dim recent As New RecentFilesForm
        recent.MRUFile = RecentFilesManager()
        recent.Show(Me)
    End Sub

#End Region

#Region "Data Decrypt"

    ''' <summary>
    ''' Decrypts the text of the Data Encrypted tab with the DataEncryption component and shows the
    ''' plain text on the Data Content tab. A failure is kept in EncryptionError and the status.
    ''' </summary>
    Private Sub btnDecrypt_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnDecrypt.Click, DataDecryptToolStripMenu.Click, TextDecryptContextMenuItem.Click
        DataRaw = txtDataEncrypted.Text
        Try
            DataDecrypted = MIROVAN.UtilityLibrary.DataEncryption.DecryptData(DataRaw, MIROVAN.UtilityLibrary.DataEncryption.DataEncryptionPassword)
            EncryptionError = False
            StatusMessage = "Data decrypted"
            txtDataContent.Text = DataDecrypted
            tabDataView.SelectedTab = tabDataPlain
        Catch ex As Exception
            EncryptionError = True
            StatusMessage = "Data not decrypted"
            StatusDetails = ex.Message
        End Try
        StateStatusLabel.Text = StatusMessage
    End Sub

#End Region

#Region "File Save Print Close"

    ''' <summary>
    ''' The text box of the tab shown, which the Edit, Save, Print and Send items act on.
    ''' </summary>
    Private ReadOnly Property ShownText As MIROVAN.EnhControls.RichTextEditor
        Get
            Return If(tabDataView.SelectedTab Is tabDataPlain, txtDataContent, txtDataEncrypted)
        End Get
    End Property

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

    Private Sub FileSave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuFileSave.Click, mnuFileSaveAs.Click, SaveToolStripButton.Click, TextSaveContextMenuItem.Click, SaveTextViewToolStripMenuItem.Click
        ShownTextReport().SaveText()
    End Sub

    ''' <summary>
    ''' Decrypts the Data Encrypted text and saves the plain text, which the Data Content tab then shows.
    ''' </summary>
    Private Sub DecryptAndSave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuFileDecryptAndSave.Click, btnDecryptAndSave.Click
        btnDecrypt_Click(sender, e)
        If Not EncryptionError Then FileSave_Click(sender, e)
    End Sub

    Private Sub FilePageSetup_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuFilePageSetup.Click
        ShownTextReport().PageSetup()
    End Sub

    Private Sub FilePrint_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuFilePrint.Click, PrintToolStripButton.Click, TextPrintContextMenuItem.Click, PrintTextViewToolStripMenuItem.Click
        ShownTextReport().Print()
    End Sub

    Private Sub FilePrintPreview_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuFilePrintPreview.Click, btnPrintPreview.Click, TextPreviewContextMenuItem.Click, PrintPreviewToolStripMenuItem.Click
        ShownTextReport().PrintPreview()
    End Sub

    Private Sub FileClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuFileClose.Click, mnuFileExit.Click, ExitToolStripButton.Click, btnCancel.Click
        Close()
    End Sub

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOK.Click
        DialogResult = DialogResult.OK
        Close()
    End Sub

    ''' <summary>
    ''' The shown tab's text in a new e-mail message named after the tab.
    ''' </summary>
    Private Sub DataSend_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuDataSend.Click, btnEMail.Click
        Email.Send(Subject:=tabDataView.SelectedTab.Text, MessageBody:=ShownText.Text)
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

    Private Sub EditDelete_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuEditDelete.Click, DeleteToolStripButton.Click, TextDeleteContextMenuItem.Click
        ' Delete, this item's key, deletes the next character where nothing is selected.
        If ShownText.SelectionLength = 0 Then ShownText.SelectionLength = 1
        ShownText.SelectedText = ""
    End Sub

#End Region

#Region "Encrypt and Decrypt files"

    Private Sub DecryptFile_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuDecryptFile.Click, DecryptFileToolStripButton.Click
        UI.ShowFileDecrypt(Me)
    End Sub

    Private Sub EncryptFile_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuSecurityFileEncryptionTool.Click
        UI.ShowFileEncrypt(Me)
    End Sub

    ''' <summary>
    ''' The encryption tool, given this window's plain text.
    ''' </summary>
    Private Sub EncryptData_Click(ByVal sender As Object, ByVal e As EventArgs) Handles EncryptDataToolStripMenuItem.Click
        Dim encrypter As New EncrypterForm
        encrypter.DataContent = txtDataContent.Text
        encrypter.Show(Me)
    End Sub

    Private Sub HelpHardwareID_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuHelpHardwareID.Click
        MIROVAN.DataAssetDesigner.ISetup.ShowHardwareID()
    End Sub

#End Region

#Region "LostFocus_Highlight Interface"

    ''' <summary>
    ''' Always returns True.
    ''' </summary>
    Private Function LostFocus_Highligh() As Boolean
        Return True
    End Function

#End Region

#Region "FormClosed Interfaces"


#End Region

End Class
