Namespace EnhControls
    ''' <summary>
    ''' The flags a new FlagCheckedListBox lists until its EnumType is set.
    ''' </summary>
    <Flags()>
    Public Enum MIROVAN_DirectionEnum As Integer
        None = 0
        Left = 1
        Right = 2
        Up = 4
        Down = 8
    End Enum

    Partial Public Class FlagCheckedListBox
        ''' <summary>
        ''' The value GetCurrentValue gives while no filter is set.
        ''' </summary>
        Private Const DefaultMIROVAN_DirectionEnum As Integer = MIROVAN_DirectionEnum.None
    End Class
End Namespace
