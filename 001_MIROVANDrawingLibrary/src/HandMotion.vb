''' <summary>
''' Indicates how the hand is used to point to the current time
''' </summary>
''' <remarks></remarks>
Public Enum HandMotion
    ''' <summary>
    ''' Using the step way
    ''' </summary>
    ''' <remarks></remarks>
    [Step]
    ''' <summary>
    ''' Sweep smoothly
    ''' </summary>
    ''' <remarks></remarks>
    Sweep
End Enum
