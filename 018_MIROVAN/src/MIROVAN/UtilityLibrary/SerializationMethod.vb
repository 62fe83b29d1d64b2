' Two serialization modes, with Shallow as 0 and therefore the default, and Deep as 1.
Namespace MIROVAN.UtilityLibrary
    Public Enum SerializationMethod
        Shallow = 0
        Deep = 1
    End Enum
End Namespace
