Namespace DataURIHelper

    ''' <summary>
    ''' Checks on data URI text.
    ''' </summary>
    Public Module DataURIFiles

        ''' <summary>
        ''' True when the text is an absolute URI of a local file ("file:///C:/data/list.xml").
        ''' </summary>
        Public Function DataURIIsFile(ByVal uriString As String) As Boolean
            Dim value As Uri = Nothing
            Return Uri.TryCreate(uriString, UriKind.Absolute, value) AndAlso value.IsFile
        End Function

    End Module

End Namespace
