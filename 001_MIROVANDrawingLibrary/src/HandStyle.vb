''' <summary>
''' Indicates the shape of the clock hand
''' </summary>
''' <remarks></remarks>
Public Enum HandStyle
    ''' <summary>
    ''' With a single line.
    ''' </summary>
    ''' <remarks></remarks>
    Regular
    ''' <summary>
    ''' Pointed clock hand.
    ''' </summary>
    ''' <remarks></remarks>
    Pointed
End Enum
