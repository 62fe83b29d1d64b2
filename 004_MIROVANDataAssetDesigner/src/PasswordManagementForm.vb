Imports MIROVAN.UtilityLibrary
Imports MIROVAN.PasswordVault
Imports MIROVAN.ContentEditor
Imports MIROVAN.EnhControls

Partial Public Class PasswordManagementForm
    Implements IMRUClient

#Region "Variable Declarations"

    ''' <summary>
    ''' WithEvents binds this form's Handles clauses to whichever object the field holds: assigning
    ''' a new instance moves those handlers to it, and Nothing detaches them.
    ''' </summary>
    Public WithEvents DataEncryption As DataEncryption
    Public Property PasswordStore As DataPasswordStore
    Public Property PDFSettings As ContentConvertor.PDFDocument.Settings

    Public Property FileExtensions As String

#Region "MRU File Manager"

    Private MRUFileManager As MRUFileManager
    Private mstrMRUPath As String                '   path to MRU file
    Private mblnDefaultMRUPath As Boolean        '  the MRU file into the application directory
    Private pblnLoadFile As Boolean
    Private m_KeyStore As String

#End Region


    Private mblnIsDirty As Boolean               '   True if data is dirty and therefore needs initialization
    Private mblnClosing As Boolean               '   true while shutting down, no update event should be fired during this time
    ''' <summary>
    ''' Short holds only -32768 to 32767, so wider screen coordinates must be narrowed before they
    ''' are stored.
    ''' </summary>
    Private mintLeftMouseX As Short              '   X coordinate where the left mouse pressed on the screen for the last time
    Private mintTopMouseY As Short               '   Y coordinate where the left mouse pressed on the screen for the last time



    Private strPDFFilter As String




    Dim mblnCutItem As Boolean
    Dim strCopyString As String

    Dim strPDFPassword As String

#End Region

    ''' <summary>
    ''' Takes a password store file picked from the recent files list as the form's store.
    ''' </summary>
    Public Sub OpenMRUFile(ByVal fileName As String) Implements MIROVAN.UtilityLibrary.IMRUClient.OpenMRUFile
        m_KeyStore = fileName
    End Sub

    ''' <summary>
    ''' Names a new folder in the folder window and adds it under the selected folder of the tree.
    ''' </summary>
    Private Sub NewFolder_Click(ByVal sender As Object, ByVal e As EventArgs) Handles NewFolderToolStripButton.Click, NewFolderToolStripMenuItem.Click, NewFolderContextMenuItem.Click
        Dim folder As New MIROVAN.PasswordVault.DataPasswordFolder With {.GUID = Guid.NewGuid().ToString()}
        Using dlg As New PasswordFolderForm With {.Folder = folder}
            If dlg.ShowDialog(Me) <> DialogResult.OK Then Return
        End Using
        Dim nodes As TreeNodeCollection = If(trvExplorer.SelectedNode Is Nothing, trvExplorer.Nodes, trvExplorer.SelectedNode.Nodes)
        trvExplorer.SelectedNode = nodes.Add(folder.GUID, folder.Name)
        trvExplorer.SelectedNode.Tag = folder
    End Sub

End Class
