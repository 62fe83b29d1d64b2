Namespace UtilityLibrary
    ''' <summary>
    ''' A file read for comparison: derived classes give its items by index through IDiffList.
    ''' </summary>
    Public MustInherit Class CompareFile
        Implements IDiffList

        Public Sub New()
        End Sub

        ''' <summary>
        ''' The file the items were read from.
        ''' </summary>
        Public Property Filename As String

        Public MustOverride Function Count() As Integer Implements IDiffList.Count

        Public MustOverride Function GetByIndex(ByVal index As Integer) As IComparable Implements IDiffList.GetByIndex

        ''' <summary>
        ''' Reads the whole file and keeps its name.
        ''' </summary>
        Protected Function ReadData(ByVal filename As String) As Byte()
            Me.Filename = filename
            Return IO.File.ReadAllBytes(filename)
        End Function

    End Class
End Namespace
