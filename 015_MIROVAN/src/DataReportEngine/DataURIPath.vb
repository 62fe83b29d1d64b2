Namespace DataReportEngine

    ''' <summary>
    ''' The separator that joins the parts of a data URI path, and the directory that relative data
    ''' URIs are read against.
    ''' </summary>
    Public Module DataURIPath

        ''' <summary>
        ''' Joins the parts of a path (URI, query, fragment); two of them ("||") part parameters.
        ''' </summary>
        Public Const ParameterSeparator As Char = "|"c

        ''' <summary>
        ''' The directory relative data URIs are read against; encoding a URI sets it to the
        ''' current directory.
        ''' </summary>
        Public Property BaseDocumentDirectory As String = String.Empty

    End Module

    ''' <summary>
    ''' A data URI read from its text, for checking whether the text is a valid URI.
    ''' </summary>
    Public Class DataURI

        Private ReadOnly m_Uri As Uri

        Public Sub New(ByVal uriString As String)
            Uri.TryCreate(uriString, UriKind.Absolute, m_Uri)
        End Sub

        ''' <summary>
        ''' True when the text is an absolute URI written in its well-formed form.
        ''' </summary>
        Public Function IsValid() As Boolean
            Return m_Uri IsNot Nothing AndAlso m_Uri.IsWellFormedOriginalString()
        End Function

    End Class

End Namespace
