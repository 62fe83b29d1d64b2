''' <summary>
''' The folders the program works in.
''' </summary>
Public Class AppFolders

    ''' <summary>
    ''' Where the viewers write the files they hand on to other programs (the system's temporary
    ''' folder), ending in a separator.
    ''' </summary>
    Public Shared ReadOnly Property WorkingFolder As String
        Get
            Return IO.Path.GetTempPath()
        End Get
    End Property

End Class
