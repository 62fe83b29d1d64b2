' Gives a property grid a modal file dialog for string properties. EditValue reads the dialog
' settings from the property's FileDialogFilter, OpenFolder, OpenFile and SaveFile attributes and
' picks a save or open dialog. It seeds the dialog with the current path when that file exists. It
' returns the chosen file name, or the untouched value if the user does not confirm.
Imports System.ComponentModel
Imports System.IO
Imports System.IO.Path
Imports System.Windows.Forms

<LicenseProvider(GetType(DataURILicenseProvider))> _
Public Class UIFilenameEditor
    Inherits System.Drawing.Design.UITypeEditor

    Shared Sub New()
        LicenseManager.Validate(GetType(UIFilenameEditor))
    End Sub

    Public Overrides Function GetEditStyle(ByVal context As ITypeDescriptorContext) As System.Drawing.Design.UITypeEditorEditStyle
        Return System.Drawing.Design.UITypeEditorEditStyle.Modal
    End Function

    <RefreshProperties(RefreshProperties.All)> _
    Public Overrides Function EditValue(ByVal context As ITypeDescriptorContext, ByVal provider As System.IServiceProvider, ByVal value As Object) As Object
        ' DirectCast throws if the property value is neither a String nor Nothing.
        Dim CurrentFile As String = DirectCast(value, String)
        Dim customAttributes As AttributeCollection = context.PropertyDescriptor.Attributes
        'Customization
        Dim ddt As FileDialogFilterAttribute = Nothing
        Dim otr As OpenFolderAttribute = Nothing
        Dim ofr As OpenFileAttribute = Nothing
        Dim ssr As SaveFileAttribute = Nothing
        Dim ShowNewFolder As Boolean = False
        Dim CheckFileExists As Boolean = False
        Dim OverwritePrompt As Boolean = True
        Dim Base As FileDialog = Nothing
        Dim Filter As String = Nothing
        Dim FileExists As Boolean = False

        With customAttributes
            ' Each lookup may yield Nothing, so the reads below are guarded and the locals keep
            ' their defaults.
            ddt = DirectCast(.Item(GetType(FileDialogFilterAttribute)), FileDialogFilterAttribute)

            otr = DirectCast(.Item(GetType(OpenFolderAttribute)), OpenFolderAttribute)

            ofr = DirectCast(.Item(GetType(OpenFileAttribute)), OpenFileAttribute)

            ssr = DirectCast(.Item(GetType(SaveFileAttribute)), SaveFileAttribute)

            If ddt IsNot Nothing Then
                Filter = ddt.Filter
            End If
            If otr IsNot Nothing Then
                ShowNewFolder = otr.ShowNewFolderButton
            End If
            If ofr IsNot Nothing Then
                CheckFileExists = ofr.CheckFileExists
            End If
            If ssr IsNot Nothing Then
                OverwritePrompt = ssr.OverwritePrompt
            End If
        End With

        ' The SaveFile attribute alone decides the dialog type; without it an open dialog is used,
        ' even when OpenFolder is present.
        If ssr IsNot Nothing Then
            Base = New SaveFileDialog
        Else
            Base = New OpenFileDialog
        End If

        Dim result As DialogResult = DialogResult.None

        If CurrentFile IsNot Nothing AndAlso Not String.IsNullOrEmpty(CurrentFile) Then
            ' Only an existing file seeds the dialog. For example, C:\data\a.txt gives
            ' InitialDirectory C:\data and FileName a.txt, while a missing or empty path opens the
            ' dialog with its own defaults.
            FileExists = File.Exists(CurrentFile)

        End If


        If Filter IsNot Nothing Then
            Base.Filter = Filter

        End If

        If FileExists Then
            Base.CheckFileExists = CheckFileExists
            'Customization
            If TypeOf Base Is SaveFileDialog Then
                DirectCast(Base, SaveFileDialog).OverwritePrompt = OverwritePrompt
            End If
            Base.InitialDirectory = GetDirectoryName(CurrentFile)
            Base.FileName = GetFileName(CurrentFile)

            result = Base.ShowDialog()
        Else
            Base.CheckFileExists = CheckFileExists
            'Customization
            If TypeOf Base Is SaveFileDialog Then
                DirectCast(Base, SaveFileDialog).OverwritePrompt = OverwritePrompt
            End If
            result = Base.ShowDialog()


        End If

        ' Cancel, or any other non-OK result, returns the original value so the property stays
        ' unchanged; the dialog is disposed on both paths.
        If result <> DialogResult.OK Then
            Base.Dispose()
            Return value
        End If

        Dim SelectedFile As String = Base.FileName
        Base.Dispose()
        Return SelectedFile

    End Function

End Class
