''' <summary>
''' Helpers that the designer's report viewers share: opening a file in the program the system
''' gives it, showing an error, and finding a free name for a copy of a file.
''' </summary>
Public Module Toolkit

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

End Module
