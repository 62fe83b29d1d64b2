''' <summary>
''' Determines how the clock tick must be drawed.
''' </summary>
''' <remarks></remarks>
Public Enum MarkerStyle
    ''' <summary>
    ''' Just a line
    ''' </summary>
    ''' <remarks></remarks>
    Regular
    ''' <summary>
    ''' Draw an big circle
    ''' </summary>
    ''' <remarks></remarks>
    Ring
    ''' <summary>
    ''' The tick will be a small triangle.
    ''' </summary>
    ''' <remarks></remarks>
    Triangle
End Enum
