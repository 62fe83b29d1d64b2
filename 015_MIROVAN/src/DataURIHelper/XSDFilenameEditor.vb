' Property-grid editor for schema file paths. The grid shows a button that opens a file dialog
' seeded with the current path, and the chosen name becomes the new value. The XSD builders use it
' for File and the XML builders use it for SchemaFile.
Imports System.ComponentModel
Imports System.Drawing.Design
Imports System.IO
Imports System.Windows.Forms
Imports System.Windows.Forms.Design

Namespace DataURIHelper
    Public Class XSDFilenameEditor
        Inherits UITypeEditor

        ''' <summary>
        ''' Modal style makes the grid show an ellipsis button, and clicking it calls EditValue.
        ''' </summary>
        Public Overrides Function GetEditStyle(ByVal context As ITypeDescriptorContext) As UITypeEditorEditStyle
            Return UITypeEditorEditStyle.Modal
        End Function

        <RefreshProperties(RefreshProperties.All)> _
        Public Overrides Function EditValue(ByVal context As ITypeDescriptorContext, ByVal provider As IServiceProvider, ByVal value As Object) As Object

            Dim settings As String = ""
            Dim src As String


            ' A null value becomes Nothing. No initial directory is then set, and Path.GetFileName
            ' returns Nothing, so no name is preselected.
            src = CStr(value)

            Dim edSvc As IWindowsFormsEditorService = CType(provider.GetService(GetType(IWindowsFormsEditorService)), IWindowsFormsEditorService)
            Dim ofdTest As OpenFileDialog = New OpenFileDialog
            ' A file that does not exist yet is allowed, so a new schema name can be typed, but
            ' its folder must already exist.
            ofdTest.CheckFileExists = False
            ofdTest.CheckPathExists = True
            If Not String.IsNullOrEmpty(src) Then
                ofdTest.InitialDirectory = Path.GetDirectoryName(src)
            End If

            ' The folder of the incoming path goes to InitialDirectory, and only its file name part is
            ' preselected.
            Dim s = Path.GetFileName(src)
            ofdTest.FileName = s

            If (ofdTest.ShowDialog() = DialogResult.OK) Then
                settings = ofdTest.FileName
            Else
                settings = src
            End If
            ' The chosen name has already been copied into settings, so the dialog can be disposed
            ' before returning.
            ofdTest.Dispose()

            ' Cancelling returns the previous value.
            Return settings
        End Function

    End Class
End Namespace
