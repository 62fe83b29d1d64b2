''' <summary>
''' Helpers that the designer's windows share: the program's name, opening a file in the program
''' the system gives it, showing an error, finding a free name for a copy of a file, and the
''' file dialogs through which the properties window loads and saves its item.
''' </summary>
Public Module Toolkit

    ''' <summary>
    ''' The program's name, as window captions show it.
    ''' </summary>
    Public ReadOnly Property DefAppName As String
        Get
            Return Application.ProductName
        End Get
    End Property

    ''' <summary>
    ''' Opens the file (or address) in the program that the system associates with it.
    ''' </summary>
    Public Sub RunExternal(ByVal path As String)
        Process.Start(path)
    End Sub

    ''' <summary>
    ''' Shows the message with the exception's message after it, when there is one.
    ''' </summary>
    Public Sub ShowError(ByVal message As String, ByVal ex As Exception)
        If ex IsNot Nothing Then message &= ": " & ex.Message
        MessageBox.Show(message, "Error Information", MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Sub

    ''' <summary>
    ''' The first of "name (2).ext", "name (3).ext", ... beside the file that no file has yet.
    ''' </summary>
    Public Function GetUniqueCopy(ByVal path As String) As String
        Dim folder As String = IO.Path.GetDirectoryName(path)
        Dim name As String = IO.Path.GetFileNameWithoutExtension(path)
        Dim extension As String = IO.Path.GetExtension(path)
        Dim number As Integer = 2
        Dim copy As String = IO.Path.Combine(folder, name & " (" & number & ")" & extension)
        Do While IO.File.Exists(copy)
            number += 1
            copy = IO.Path.Combine(folder, name & " (" & number & ")" & extension)
        Loop
        Return copy
    End Function

    ''' <summary>
    ''' Asks for a file to open; the chosen file, or "" when the dialog is cancelled. With
    ''' BinariseData the binary documents are offered first; DefaultExtensionType is the extension
    ''' added to a name typed without one.
    ''' </summary>
    Public Function DisplayFileOpenDialog(ByVal owner As Control, Optional ByVal BinariseData As Boolean = False, Optional ByVal DefaultExtensionType As String = "") As String
        Using dialog As New OpenFileDialog()
            dialog.Filter = If(BinariseData, "Binary Document|*.bin|XML Document|*.xml|JSON Document|*.json|All Files|*.*", "All Files|*.*")
            dialog.DefaultExt = DefaultExtensionType
            If dialog.ShowDialog(If(owner Is Nothing, Nothing, owner.FindForm())) = DialogResult.OK Then Return dialog.FileName
        End Using
        Return ""
    End Function

    ''' <summary>
    ''' Asks for a file under the given filter and writes the item to it; the file written, or ""
    ''' when the dialog is cancelled.
    ''' </summary>
    Public Function DisplayFileSaveDialog(ByVal item As UtilityLibrary.EngineClassBase, ByVal filter As String) As String
        Using dialog As New SaveFileDialog()
            dialog.Filter = filter
            If dialog.ShowDialog() <> DialogResult.OK Then Return ""
            item.Serialize(dialog.FileName)
            Return dialog.FileName
        End Using
    End Function

    ''' <summary>
    ''' The data a properties window loads into its item: the text of the file, or, with no file,
    ''' the context data's own.
    ''' </summary>
    Public Function BinaryDataToDataClass(ByVal context As UtilityLibrary.EngineClassBase, ByVal file As String) As String
        If String.IsNullOrEmpty(file) Then Return If(context Is Nothing, "", context.Serialize())
        Return IO.File.ReadAllText(file)
    End Function

End Module
