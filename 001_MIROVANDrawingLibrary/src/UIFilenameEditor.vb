Imports System
Imports System.Drawing.Design
Imports System.ComponentModel
Imports System.Windows
Imports System.Windows.Forms
Imports System.IO
''' <summary>
''' Property-grid editor that opens a folder, open-file or save-file dialog chosen from the
''' property's attributes, seeds it from the current string value, and returns the picked path.
''' </summary>
Public Class UIFilenameEditor
	Inherits UITypeEditor
	Public Sub New()
	End Sub
    Public Overrides Function GetEditStyle(ByVal context As System.ComponentModel.ITypeDescriptorContext) As UITypeEditorEditStyle
        ' Modal puts the ellipsis button on the grid row; without a context and instance the
        ' editor offers no UI.
        If (Not (context) Is Nothing) AndAlso (Not (context.Instance) Is Nothing) Then
            Return UITypeEditorEditStyle.Modal
        End If
        Return UITypeEditorEditStyle.None
    End Function
    <RefreshProperties(RefreshProperties.All)> _
    Public Overrides Function EditValue(context As ITypeDescriptorContext, provider As IServiceProvider, value As Object) As Object
        ' Without a context, provider and instance no dialog is built, and the call is handed to
        ' the base editor.
        If ((context Is Nothing) OrElse (provider Is Nothing)) OrElse (context.Instance Is Nothing) Then
            Return MyBase.EditValue(provider, value)
        End If

        Dim _service As CommonDialog = Nothing
     
        Dim initialPath As String = [String].Empty
        Dim initialDirectory As String = [String].Empty

        If TypeOf value Is String Then
            initialPath = CStr(value)
        End If
        Dim attributeFolder As OpenFolderAttribute = TryCast(context.PropertyDescriptor.Attributes(GetType(OpenFolderAttribute)), OpenFolderAttribute)

        ' OpenFolderAttribute takes precedence over OpenFileAttribute, which takes precedence over
        ' SaveFileAttribute; a property with none of them gets an open dialog that accepts names
        ' of files that do not exist.
        If attributeFolder IsNot Nothing Then
            _service = New FolderBrowserDialog()
            DirectCast(_service, FolderBrowserDialog).ShowNewFolderButton = attributeFolder.ShowNewFolderButton
        Else
            Dim atribOpenFile As OpenFileAttribute = TryCast(context.PropertyDescriptor.Attributes(GetType(OpenFileAttribute)), OpenFileAttribute)
            Dim atribSaveFile As SaveFileAttribute = TryCast(context.PropertyDescriptor.Attributes(GetType(SaveFileAttribute)), SaveFileAttribute)
            If atribOpenFile IsNot Nothing Then
                _service = New OpenFileDialog()
                DirectCast(_service, OpenFileDialog).CheckFileExists = atribOpenFile.CheckFileExists
            ElseIf atribSaveFile IsNot Nothing Then
                _service = New SaveFileDialog()
                DirectCast(_service, SaveFileDialog).OverwritePrompt = atribSaveFile.OverwritePrompt
            Else
                _service = New OpenFileDialog()
                DirectCast(_service, OpenFileDialog).CheckFileExists = False
            End If
        End If

        If Not String.IsNullOrEmpty(initialPath) Then

            Try
                ' Uri parsing picks the starting folder: an absolute path with an extension, e.g.
                ' C:\img\a.png, starts in C:\img; one without an extension is used as the folder
                ' itself; a relative path throws and leaves the folder empty.
                Dim uriPath As Uri = New Uri(initialPath)

                If uriPath.IsFile AndAlso (System.IO.Path.HasExtension(initialPath)) Then
                    initialDirectory = System.IO.Path.GetDirectoryName(initialPath)
                Else
                    initialDirectory = initialPath
                End If
            Catch ex As Exception
                initialDirectory = String.Empty
            End Try
        End If

        If TypeOf _service Is FileDialog Then
            Dim dialogFilter As FileDialogFilterAttribute = DirectCast(context.PropertyDescriptor.Attributes(GetType(FileDialogFilterAttribute)), FileDialogFilterAttribute)
            Dim dialog As FileDialog = DirectCast(_service, FileDialog)
            ' The title uses the grid's display name, e.g. "Select Image File" for a property
            ' displayed as Image File.
            dialog.Title = "Select " & context.PropertyDescriptor.DisplayName

            dialog.FileName = initialPath
            dialog.InitialDirectory = initialDirectory

            If dialogFilter IsNot Nothing Then
                dialog.Filter = dialogFilter.Filter
            End If

            ' With no filter supplied by a FileDialogFilterAttribute, the dialog falls back to an
            ' all-files filter.
            If [String].IsNullOrEmpty(dialog.Filter) Then
                dialog.Filter = "All files (*.*)|*.*"
            End If

            ' value changes only on OK; Cancel returns the original value untouched.
            If dialog.ShowDialog() = DialogResult.OK Then
                value = dialog.FileName
            End If
            dialog = Nothing
        ElseIf TypeOf _service Is FolderBrowserDialog Then
            Dim dialog As FolderBrowserDialog = DirectCast(_service, FolderBrowserDialog)
            dialog.Description = "Select Folder"

            dialog.SelectedPath = initialDirectory

            If dialog.ShowDialog() = DialogResult.OK Then
                value = dialog.SelectedPath
            End If
            dialog = Nothing
        End If
        ' Each branch above leaves _service set, so the dialog is disposed here; setting the local
        ' dialog to Nothing only dropped an alias.
        _service.Dispose()
        Return value

    End Function

End Class
