' Names the browser emulation levels, the settings and outcomes of a diff, and a Shallow or Deep
' choice.
Namespace UtilityLibrary
#Region " Enumerations "

    ''' <summary>
    ''' The values are not consecutive (7000, 8000, 8888 and so on), so they cannot be stepped
    ''' through or used as indices.
    ''' </summary>
    Public Enum BrowserEmulationVersion As Integer
        [Default] = 0
        Version7 = 7000
        Version8 = 8000
        Version8Standards = 8888
        Version9 = 9000
        Version9Standards = 9999
        Version10 = 10000
        Version10Standards = 10001
        Version11 = 11000
        Version11Edge = 11001
    End Enum

    Public Enum DiffLevel As Integer
        FastImperfect = 0
        Medium = 1
        SlowPerfect = 2
    End Enum

    Public Enum DiffResultSpanStatus As Integer
        NoChange = 0
        Changed = 1
        Deleted = 2
        Added = 3
    End Enum

    ''' <summary>
    ''' No member is 0, so an unset field of this type matches none of them.
    ''' </summary>
    Public Enum DiffStatus As Integer
        Matched = 1
        NoMatch = -1
        Unknown = -2
    End Enum

    Public Enum SerializationMethod As Integer
        Shallow = 0
        Deep = 1
    End Enum

#End Region
End Namespace
