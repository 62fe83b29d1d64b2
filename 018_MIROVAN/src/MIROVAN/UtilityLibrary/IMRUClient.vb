' Implementers receive a file name through OpenMRUFile and decide for themselves how to open it.
Namespace MIROVAN.UtilityLibrary
    Public Interface IMRUClient
        Sub OpenMRUFile(ByVal fileName As String)
    End Interface
End Namespace
