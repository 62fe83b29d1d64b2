Namespace MIROVAN.UtilityLibrary

    ''' <summary>
    ''' Small helpers grouped by subject; Files splits file paths.
    ''' </summary>
    Public NotInheritable Class Utility

        Private Sub New()
        End Sub

        Public NotInheritable Class Files

            Private Sub New()
            End Sub

            ''' <summary>
            ''' The file name and extension of a path, e.g. "photo.jpg" for "C:\pics\photo.jpg".
            ''' </summary>
            Public Shared Function GetFileName(ByVal path As String) As String
                Return IO.Path.GetFileName(path)
            End Function

            ''' <summary>
            ''' The extension of a path with its dot, e.g. ".jpg"; empty when it has none.
            ''' </summary>
            Public Shared Function GetFileExtension(ByVal path As String) As String
                Return IO.Path.GetExtension(path)
            End Function

        End Class

    End Class

End Namespace
