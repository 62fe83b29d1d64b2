Namespace UtilityLibrary
    ''' <summary>
    ''' The comparison state of one position of a compared list.
    ''' </summary>
    Public Class DiffState
        Public Property Status As DiffStatus = DiffStatus.Unknown
    End Class
End Namespace
