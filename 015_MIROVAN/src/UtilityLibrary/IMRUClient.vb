' Sets out the callback an implementer provides to open a file given its name.
Namespace UtilityLibrary
    Public Interface IMRUClient
        Sub OpenMRUFile(ByVal filename As String)
    End Interface
End Namespace
