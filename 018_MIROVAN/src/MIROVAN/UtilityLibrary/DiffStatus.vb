' Three match statuses with no member at 0, so an unset DiffStatus holds a value that matches no
' named member.
Namespace MIROVAN.UtilityLibrary
    Public Enum DiffStatus
        Matched = 1
        NoMatch = -1
        Unknown = -2
    End Enum
End Namespace
