Namespace MIROVAN.UtilityLibrary

    ''' <summary>
    ''' Property values that every instance of a library class shares, one field per class and
    ''' property (named Class_Property).
    ''' </summary>
    Friend Module MyPropertyInfo

        ''' <summary>
        ''' Downloader.AsyncTimeOut, in seconds. It starts at 100, the timeout WebRequest uses by
        ''' default.
        ''' </summary>
        Public Downloader_nAsyncTimeOut As Integer = 100

    End Module

End Namespace
