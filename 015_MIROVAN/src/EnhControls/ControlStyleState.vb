Namespace EnhControls
    ''' <summary>
    ''' The size of a control before printing resizes it, kept so that it can be put back.
    ''' </summary>
    Public Structure ControlStyleState
        Public Size As Size
    End Structure
End Namespace
