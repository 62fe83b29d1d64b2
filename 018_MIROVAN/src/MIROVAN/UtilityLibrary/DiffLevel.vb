' Three diff levels valued 0 through 2, so FastImperfect is the default when unset.
Namespace MIROVAN.UtilityLibrary
    Public Enum DiffLevel
        FastImperfect = 0
        Medium = 1
        SlowPerfect = 2
    End Enum
End Namespace
