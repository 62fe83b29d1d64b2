' Four span statuses valued 0 through 3, and NoChange is 0, so it is the default of an unset
' field.
Namespace MIROVAN.UtilityLibrary
    Public Enum DiffResultSpanStatus
        NoChange = 0
        Changed = 1
        Deleted = 2
        Added = 3
    End Enum
End Namespace
