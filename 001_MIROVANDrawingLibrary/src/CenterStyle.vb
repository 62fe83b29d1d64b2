''' <summary>
''' Specifies the shape of the clock center.
''' </summary>
''' <remarks></remarks>
Public Enum CenterStyle
    ''' <summary>
    ''' Regular circle
    ''' </summary>
    ''' <remarks></remarks>
    Regular
    ''' <summary>
    ''' Star 8 in it's center
    ''' </summary>
    ''' <remarks></remarks>
    Star8
    ''' <summary>
    ''' Octagon in it's center
    ''' </summary>
    ''' <remarks></remarks>
    Octagon
End Enum
