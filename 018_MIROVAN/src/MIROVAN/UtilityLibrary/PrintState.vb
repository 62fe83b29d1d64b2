Namespace MIROVAN.UtilityLibrary

    ''' <summary>
    ''' The page ControlPrinting is printing: the first page of the image, or a page after it.
    ''' </summary>
    Public Enum PrintState
        FirstPage = 0
        NextPage = 1
    End Enum

End Namespace
