' Lists two serialization choices, Shallow as 0 and Deep as 1.
Namespace MIROVAN.RSSFeedEngine
    Public Enum SerializationMethod
        Shallow = 0
        Deep = 1
    End Enum
End Namespace
