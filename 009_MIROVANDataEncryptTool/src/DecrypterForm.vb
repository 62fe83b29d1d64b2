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
    ''' Opening a recently used file loads its encrypted contents.
    ''' </summary>
    Public Sub OpenMRUFile(ByVal fileName As String) Implements IMRUClient.OpenMRUFile
        m_fileName = fileName
        DataRaw = File.ReadAllText(fileName)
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
