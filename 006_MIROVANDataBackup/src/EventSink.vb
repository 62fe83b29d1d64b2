' Shared event hub for backup settings and the backup file editor; every member is Shared, so
' subscribers attach to the type itself and need no instance.
Imports System.Windows.Forms

Imports MIROVAN.DataURIHelper
Public Class EventSink

    Private Shared activeFormValue As Form

    ''' <summary>
    ''' The getter always returns Nothing, and the setter ignores the value passed to it.
    ''' </summary>
    Public Shared Property ActiveForm() As Form
        Get
            Return Nothing
        End Get
        Set(ByVal value As Form)
        End Set
    End Property

    Public Shared Event BackupSettingsChanged()

    Public Shared Event BackupSettingsOpen()

    ''' <summary>
    ''' ByRef parameters let a handler pass the builder and dialog result back to whoever
    ''' raises it.
    ''' </summary>
    Public Shared Event OpenFileBackupEditor(ByVal editorService As System.Windows.Forms.Design.IWindowsFormsEditorService, ByRef builder As DataBPKBuilderWrite, ByRef result As DialogResult)

    Public Shared Sub OnBackupSettingsChanged()

    End Sub

    Public Shared Sub OnBackupSettingsOpen()

    End Sub

    ''' <summary>
    ''' Takes builder and result ByRef to match the OpenFileBackupEditor event signature.
    ''' </summary>
    Public Shared Sub OnOpenFileBackupEditor(ByVal editorService As System.Windows.Forms.Design.IWindowsFormsEditorService, ByRef builder As DataBPKBuilderWrite, ByRef result As DialogResult)

    End Sub

End Class
